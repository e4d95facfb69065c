' Stand-in for the WinForms control of Microsoft.Web.WebView2 (the Edge browser control). The served package
' (1.0.4314.35) compiles but its control can't be created under Mono (its paint handler calls user32's
' BeginPaint, and EnsureCoreWebView2Async fails), so this control takes its place with the members the
' program's designer sets: an empty pane in the default background colour; no page is shown.
Imports System.ComponentModel

Namespace Microsoft.Web.WebView2.WinForms

    ''' <summary>The settings the browser would be created with.</summary>
    Public Class CoreWebView2CreationProperties
    End Class

    Public Class WebView2
        Inherits Control
        Implements ISupportInitialize

        Private _fond As Color = Color.White

        Public Property AllowExternalDrop As Boolean = True
        Public Property CreationProperties As CoreWebView2CreationProperties
        Public Property ZoomFactor As Double = 1.0R

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
            BackColor = _fond
        End Sub

        Public Property DefaultBackgroundColor As Color
            Get
                Return _fond
            End Get
            Set(ByVal value As Color)
                _fond = value
                BackColor = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
