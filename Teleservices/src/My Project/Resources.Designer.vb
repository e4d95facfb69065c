Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The library's images. They were not delivered with the sources: each is a blank (transparent)
    ''' placeholder embedded from My Project/Resources.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private Function image(ByVal nom As String) As Global.System.Drawing.Bitmap
            Dim flux As Global.System.IO.Stream = GetType(Resources).Assembly.GetManifestResourceStream("Teleservices.Resources." & nom & ".png")
            If flux Is Nothing Then Return New Global.System.Drawing.Bitmap(1, 1)
            Return New Global.System.Drawing.Bitmap(flux)
        End Function

        Friend ReadOnly Property R() As Global.System.Drawing.Bitmap
            Get
                Return image("R")
            End Get
        End Property

        Friend ReadOnly Property ProSanteConnect_PICTO_COULEURS_moyen() As Global.System.Drawing.Bitmap
            Get
                Return image("ProSanteConnect_PICTO_COULEURS_moyen")
            End Get
        End Property

        Friend ReadOnly Property lectQrCode() As Global.System.Drawing.Bitmap
            Get
                Return image("lectQrCode")
            End Get
        End Property

        Friend ReadOnly Property DMTi_libelle_01() As Global.System.Drawing.Bitmap
            Get
                Return image("DMTi_libelle_01")
            End Get
        End Property

    End Module

End Namespace
