' The posology assistant that modposo.ChoisirPosologie opens: a panel of buttons read from the
' posology ini file (posoFileName, section posoecran: nombouton<n>, affdebut<n>, afffin<n>, as
' renamebouton writes them). A simple button adds its text; a composed one ("debut x fin") asks
' the number through posovaleur. The posology built is returned in resultat.
Friend Class poso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Buttons are numbered 1 to 24, matching the ini keys nombouton1 to nombouton24.
    ''' </summary>
    Private Const NB_BOUTONS As Integer = 24

    Public WithEvents Panneau As System.Windows.Forms.FlowLayoutPanel
    Public WithEvents tbResultat As System.Windows.Forms.TextBox
    Public WithEvents BTok As System.Windows.Forms.Button
    Public WithEvents BTannuler As System.Windows.Forms.Button
    Public WithEvents BTeffacer As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' The upper bound is NB_BOUTONS, so indexes 1 to 24 fit and slot 0 stays unused.
    ''' </summary>
    Private boutons(NB_BOUTONS) As Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panneau = New System.Windows.Forms.FlowLayoutPanel()
        Me.tbResultat = New System.Windows.Forms.TextBox()
        Me.BTok = New System.Windows.Forms.Button()
        Me.BTannuler = New System.Windows.Forms.Button()
        Me.BTeffacer = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Size = New System.Drawing.Size(560, 20)
        Me.Label1.Text = "Cliquez les éléments de la posologie (clic droit : modifier le bouton)."
        Me.Panneau.Location = New System.Drawing.Point(8, 32)
        Me.Panneau.Size = New System.Drawing.Size(560, 200)
        Me.Panneau.AutoScroll = True
        Me.tbResultat.Location = New System.Drawing.Point(8, 240)
        Me.tbResultat.Size = New System.Drawing.Size(560, 40)
        Me.tbResultat.Multiline = True
        Me.BTeffacer.Location = New System.Drawing.Point(8, 290)
        Me.BTeffacer.Size = New System.Drawing.Size(90, 26)
        Me.BTeffacer.Text = "Effacer"
        Me.BTok.Location = New System.Drawing.Point(382, 290)
        Me.BTok.Size = New System.Drawing.Size(90, 26)
        Me.BTok.Text = "OK"
        Me.BTannuler.Location = New System.Drawing.Point(478, 290)
        Me.BTannuler.Size = New System.Drawing.Size(90, 26)
        Me.BTannuler.Text = "Annuler"
        Me.Controls.AddRange(New Control() {Me.Label1, Me.Panneau, Me.tbResultat, Me.BTeffacer, Me.BTok, Me.BTannuler})
        Me.AcceptButton = Me.BTok
        Me.CancelButton = Me.BTannuler
        Me.ClientSize = New System.Drawing.Size(576, 324)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "poso"
        Me.Text = "Assistant posologie"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Function LireIni(ByVal cle As String) As String
        Dim tampon As String = Space(250)
        ' The buffer holds 250 characters and n is the count copied, so a missing key yields an
        ' empty string.
        Dim n As Integer = GetPrivateProfileString(posoecran, cle, "", tampon, 250, posoFileName)
        Return Microsoft.VisualBasic.Left(tampon, n)
    End Function

    ''' <summary>Captions of the buttons, read from the ini file; an unset button shows its number.</summary>
    Private Sub ChargerBoutons()
        ' Cleared first so that a reload after a rename replaces the buttons instead of adding 24
        ' more.
        Panneau.Controls.Clear()
        For i As Integer = 1 To NB_BOUTONS
            Dim b As New Button()
            b.Size = New System.Drawing.Size(130, 30)
            ' Bouton_MouseUp reads this number back to build the button's ini keys.
            b.Tag = i
            Dim nom As String = LireIni("nombouton" & CStr(i))
            ' An unset button 7 shows "(7)".
            b.Text = IIf(nom <> "", nom, "(" & CStr(i) & ")")
            AddHandler b.MouseUp, AddressOf Bouton_MouseUp
            boutons(i) = b
            Panneau.Controls.Add(b)
        Next
    End Sub

    Private Sub poso_Load(sender As Object, e As EventArgs) Handles Me.Load
        centerform(Me)
        If posoecran = "" Then posoecran = "posologie"
        resultat = ""
        tbResultat.Text = ""
        ChargerBoutons()
    End Sub

    ''' <summary>Left click adds the button's text; right click lets the user set it (renamebouton).</summary>
    Private Sub Bouton_MouseUp(sender As Object, e As MouseEventArgs)
        Dim i As Integer = CInt(CType(sender, Button).Tag)
        ' Set before both branches, so posoindex holds this button's number when renamebouton
        ' opens.
        posoindex = CShort(i)
        If e.Button = MouseButtons.Right Then
            renamebouton.ShowDialog()
            ChargerBoutons()
            Exit Sub
        End If
        Dim debut As String = LireIni("affdebut" & CStr(i))
        Dim fin As String = LireIni("afffin" & CStr(i))
        ' A button with neither part set adds nothing.
        If debut = "" And fin = "" Then Exit Sub
        Dim texte As String = debut
        If fin <> "" Then
            ' A composed button: "debut x fin", x being asked.
            nouvellequantité(1, "")
            ' With debut "prendre", quantity 2, unit "cp" and fin "par jour", this gives "prendre
            ' 2 cp par jour"; a blank unit gives "prendre 2 par jour".
            texte = debut & " " & CStr(posoquantité) & IIf(Trim(posounit) <> "", " " & Trim(posounit), "") & " " & fin
        End If
        ' A space is added only when the box already has text that does not end with one.
        If tbResultat.Text <> "" And Not tbResultat.Text.EndsWith(" ") Then tbResultat.AppendText(" ")
        tbResultat.AppendText(Trim(texte))
    End Sub

    Private Sub BTeffacer_Click(sender As Object, e As EventArgs) Handles BTeffacer.Click
        tbResultat.Text = ""
    End Sub

    Private Sub BTok_Click(sender As Object, e As EventArgs) Handles BTok.Click
        resultat = Trim(tbResultat.Text)
        Me.Close()
    End Sub

    Private Sub BTannuler_Click(sender As Object, e As EventArgs) Handles BTannuler.Click
        ' Cancel and an empty result both leave resultat empty for the caller.
        resultat = ""
        Me.Close()
    End Sub

End Class
