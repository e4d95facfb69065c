Imports IxraNix
Imports System.Runtime.InteropServices


Namespace Global.WIA
    ''' <summary>
    ''' Defines the different device types.
    ''' </summary>
    <Guid("E1FCB780-C848-4076-9637-7609156F47A2"),
    TypeIdentifier("94a0e92d-43c0-494e-ac29-fd45948a5221", "WIA.WiaDeviceType")>
    Public Enum WiaDeviceType
        ''' <summary>
        ''' Specifies an unspecified device type.
        ''' </summary>
        UnspecifiedDeviceType = 0

        ''' <summary>
        ''' Specifies a scanner device type.
        ''' </summary>
        ScannerDeviceType

        ''' <summary>
        ''' Specifies a camera device type.
        ''' </summary>
        CameraDeviceType

        ''' <summary>
        ''' Specifies a video device type.
        ''' </summary>
        VideoDeviceType
    End Enum


    ''' <summary>
    ''' Defines the intents for acquiring an image.
    ''' </summary>
    <Guid("6165F914-C665-442C-B90B-D73DE216BE77"),
    TypeIdentifier("94a0e92d-43c0-494e-ac29-fd45948a5221", "WIA.WiaImageIntent")>
    Public Enum WiaImageIntent
        ''' <summary>
        ''' Specifies an unspecified intent.
        ''' </summary>
        UnspecifiedIntent = 0

        ''' <summary>
        ''' Specifies a color acquire intent.
        ''' </summary>
        ColorIntent

        ''' <summary>
        ''' Specifies a grayscale acquire intent.
        ''' </summary>
        GrayscaleIntent

        ''' <summary>
        ''' Specifies a text acquire intent.
        ''' </summary>
        TextIntent = 4
    End Enum


    ''' <summary>
    ''' Defines the bias for acquiring an image.
    ''' </summary>
    <Guid("19E509B8-519E-48DE-90DC-D732144F7B9A"),
    TypeIdentifier("94a0e92d-43c0-494e-ac29-fd45948a5221", "WIA.WiaImageBias")>
    Public Enum WiaImageBias
        ''' <summary>
        ''' Specifies that minimizing the image size has a higher priority than maximizing the
        ''' image quality.
        ''' </summary>
        MinimizeSize = &H10000

        ''' <summary>
        ''' Specifies that maximizing the image quality has a higher priority than minimizing
        ''' the image size.
        ''' </summary>
        MaximizeQuality = &H20000
    End Enum

    ''' <summary>
    ''' Represents the object to acquire an image or transfer an image between devices.
    ''' </summary>
    <ComImport, Guid("B4760F13-D9F3-4DF8-94B5-D225F86EE9A1"), TypeIdentifier>
    Public Interface ICommonDialog
        ''' <summary>
        ''' Displays a dialog to acquire an image.
        ''' </summary>
        ''' <param name="DeviceType"> [opt, in, default(WiaDeviceType.UnspecifiedDeviceType)] 
        ''' The acquire device type.
        ''' </param>
        ''' <param name="Intent"> [opt, in, default(WiaImageIntent.UnspecifiedIntent)] 
        ''' The intent that specifies the color type.
        ''' </param>
        ''' <param name="Bias"> [opt, in, default(WiaImageBias.MaximizeQuality)] 
        ''' The bias.
        ''' </param>
        ''' <param name="FormatID"> [opt, in, default(FormatID.wiaFormatUndefined)] 
        ''' The image format ID.
        ''' </param>
        ''' <param name="AlwaysSelectDevice"> [opt, in, default(FALSE)] 
        ''' Indicates whether to show the device selection dialog if applicable.
        ''' </param>
        ''' <param name="UseCommonUI"> [opt, in, default(TRUE)] 
        ''' Indicates whether to pop up the common UI.
        ''' </param>
        ''' <param name="CancelError"> [opt, in, default(FALSE)] 
        ''' Indicates whether to raise an error that allows the test to continue when end users 
        ''' click cancel. The default value is FALSE.
        ''' </param>
        ''' <returns>The acquired image.</returns>
        <DispId(&H2)> Function ShowAcquireImage(<[In]> Optional ByVal DeviceType As WiaDeviceType = WiaDeviceType.UnspecifiedDeviceType, <[In]> Optional ByVal Intent As WiaImageIntent = WiaImageIntent.UnspecifiedIntent, <[In]> Optional ByVal Bias As WiaImageBias = WiaImageBias.MaximizeQuality, <[In], MarshalAs(UnmanagedType.BStr)> Optional ByVal FormatID As String = "{00000000-0000-0000-0000-000000000000}", <[In]> Optional ByVal AlwaysSelectDevice As Boolean = False, <[In]> Optional ByVal UseCommonUI As Boolean = True, <[In]> Optional ByVal CancelError As Boolean = False) As <MarshalAs(UnmanagedType.Interface)> ImageFile

    End Interface
End Namespace
