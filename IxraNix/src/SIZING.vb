Option Strict Off
Option Explicit On

''' <summary>
''' Fonts of a screen that follow its size: with [option] taillepolice (g_police_resize) on, the
''' controls' font is scaled by the ratio of the window's width to the width it was drawn at.
''' </summary>
Public Module SIZING

    Private ReadOnly largeursInitiales As New Dictionary(Of System.Windows.Forms.Form, Integer)
    ''' <summary>
    ''' Font size of each control when it was first scaled. Ratios are always applied to this size,
    ''' not to the current one, so repeated resizes do not compound.
    ''' </summary>
    Private ReadOnly policesInitiales As New Dictionary(Of System.Windows.Forms.Control, Single)

    Public Sub Gere_Resize_police(ByVal l_form As System.Windows.Forms.Form, ByVal l_force As Boolean)
        Try
            If l_form Is Nothing OrElse l_form.WindowState = FormWindowState.Minimized Then Exit Sub
            If Not largeursInitiales.ContainsKey(l_form) Then
                ' The baseline is recorded on the first call even when resizing is off. A later
                ' forced call then measures from that first width, and the Disposed handler drops
                ' the form's entries.
                largeursInitiales(l_form) = Math.Max(1, l_form.ClientSize.Width)
                AddHandler l_form.Disposed, Sub(s, e) oublier(l_form)
            End If
            ' The code exits only when the option is off and the call is not forced.
            If Not g_police_resize And Not l_force Then Exit Sub
            ' Example: a form drawn 800 wide and now 1000 wide gives 1.25, so an 8-point font
            ' becomes 10.
            Dim rapport As Single = CSng(l_form.ClientSize.Width / largeursInitiales(l_form))
            If rapport <= 0 Then Exit Sub
            redimensionner(l_form, rapport)
        Catch ex As Exception
            Divers.Log("Gere_Resize_police : " & ex.Message)
        End Try
    End Sub

    Private Sub redimensionner(ByVal c As System.Windows.Forms.Control, ByVal rapport As Single)
        For Each enfant As System.Windows.Forms.Control In c.Controls
            If Not policesInitiales.ContainsKey(enfant) Then policesInitiales(enfant) = enfant.Font.Size
            ' The size is clamped to 6 to 24 points: a ratio of 4 on 8 points gives 32, which is
            ' held at 24.
            Dim taille As Single = Math.Max(6.0F, Math.Min(24.0F, policesInitiales(enfant) * rapport))
            If Math.Abs(enfant.Font.Size - taille) > 0.25F Then enfant.Font = New Font(enfant.Font.FontFamily, taille, enfant.Font.Style)
            If enfant.HasChildren Then redimensionner(enfant, rapport)
        Next
    End Sub

    Private Sub oublier(ByVal f As System.Windows.Forms.Form)
        largeursInitiales.Remove(f)
        ' ToList copies the keys first, because removing entries while enumerating the
        ' dictionary's keys would throw.
        For Each c In policesInitiales.Keys.Where(Function(k) k.IsDisposed OrElse k.FindForm() Is f).ToList()
            policesInitiales.Remove(c)
        Next
    End Sub

End Module
