Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' Images of the DMP forms. The image files are not part of the project: blank placeholders
    ''' stand in their place (Resources\*.png, embedded as DMP.Resources.&lt;name&gt;.png).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private Function image(ByVal nom As String) As Global.System.Drawing.Bitmap
            Using flux As Global.System.IO.Stream = GetType(Resources).Assembly.GetManifestResourceStream("DMP.Resources." & nom & ".png")
                Return New Global.System.Drawing.Bitmap(flux)
            End Using
        End Function

        Friend ReadOnly Property BoutonDMP_PSautorise20x20() As Global.System.Drawing.Bitmap
            Get
                Return image("BoutonDMP_PSautorise20x20")
            End Get
        End Property

        Friend ReadOnly Property BoutonDMP_PSnonAutorise20x20() As Global.System.Drawing.Bitmap
            Get
                Return image("BoutonDMP_PSnonAutorise20x20")
            End Get
        End Property

        Friend ReadOnly Property BoutonDMP_ferme_20x20() As Global.System.Drawing.Bitmap
            Get
                Return image("BoutonDMP_ferme_20x20")
            End Get
        End Property

        Friend ReadOnly Property BoutonDMP_nonCree20x20() As Global.System.Drawing.Bitmap
            Get
                Return image("BoutonDMP_nonCree20x20")
            End Get
        End Property

        Friend ReadOnly Property Invalid() As Global.System.Drawing.Bitmap
            Get
                Return image("Invalid")
            End Get
        End Property

        Friend ReadOnly Property valid() As Global.System.Drawing.Bitmap
            Get
                Return image("valid")
            End Get
        End Property

        Friend ReadOnly Property dmp_fisi() As Global.System.Drawing.Bitmap
            Get
                Return image("dmp_fisi")
            End Get
        End Property

        Friend ReadOnly Property update2() As Global.System.Drawing.Bitmap
            Get
                Return image("update2")
            End Get
        End Property

        Friend ReadOnly Property loupe2() As Global.System.Drawing.Bitmap
            Get
                Return image("loupe2")
            End Get
        End Property
    End Module
End Namespace
