Imports System.Windows.Forms

Public Class TextBoxPourLectureQrCode
    Inherits TextBox
    ''' <summary>
    ''' Shared by every instance, so the resource is loaded only once.
    ''' </summary>
    Private Shared img2 As Image = Nothing


    Sub New()
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        ForeColor = Color.White
        BackColor = Color.Transparent

        If img2 Is Nothing Then
            img2 = My.Resources.lectQrCode
        End If

    End Sub

    ''' <summary>
    ''' For WM_PAINT (&amp;HF) the base painting runs first (it ends the paint request) and the
    ''' image is then stretched over the whole box, so any scanned text is held in Text but never
    ''' drawn.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef e As Message)
        If e.Msg = &HF Then
            MyBase.WndProc(e)
            Using g As Graphics = Graphics.FromHwnd(Handle)
                If img2 IsNot Nothing Then g.DrawImage(img2, 0, 0, Width, Height)
            End Using
        Else
            MyBase.WndProc(e)
        End If
    End Sub
End Class
