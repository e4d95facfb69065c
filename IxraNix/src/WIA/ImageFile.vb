Imports System.Runtime.InteropServices

Namespace Global.WIA
    ''' <summary>
    ''' The picture that ICommonDialog.ShowAcquireImage returns (a scanned or photographed image).
    ''' </summary>
    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch)>
    Public Interface ImageFile
    End Interface
End Namespace
