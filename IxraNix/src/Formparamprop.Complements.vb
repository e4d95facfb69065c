Partial Class Formparamprop

    ''' <summary>The theme files offered by ComboTheme; each entry's Value is its index here.</summary>
    Private arraythemepath() As String
    ''' <summary>The screen last picked in List1 for a "next screen" box.</summary>
    Private l_next As String = ""
    ''' <summary>The "next screen" box that opened List1.</summary>
    Private l_tnext As System.Windows.Forms.TextBox
    ''' <summary>Shows the database protection option; no start-up sets it in this version.</summary>
    Private flg_sherpa As Boolean = False

    ''' <summary>
    ''' Fills ComboTheme with the standard theme and the theme files (varpathmod\theme*.fth, titled by their
    ''' [option] titretheme key), then selects the theme named in the main ini. trouve tells whether it was found.
    ''' The standard theme has no file of its own: reading it gives every default appearance.
    ''' </summary>
    Public Sub loadcombotheme(ByRef trouve As Boolean)
        Dim liste As New List(Of String)
        Dim titres As New List(Of String)
        Dim Buffer As String, Size As Integer
        liste.Add(varpathmod & "standard.fth")
        titres.Add("Thème Standard")
        If varpathmod <> "" AndAlso System.IO.Directory.Exists(varpathmod) Then
            For Each f As String In System.IO.Directory.GetFiles(varpathmod, "theme*.fth")
                Buffer = Space(255)
                Size = GetPrivateProfileString("option", "titretheme", "", Buffer, 255, f)
                Buffer = Strings.Left(Buffer, Size)
                If Buffer = "" Then Buffer = System.IO.Path.GetFileNameWithoutExtension(f)
                liste.Add(f)
                titres.Add(Buffer)
            Next
        End If
        arraythemepath = liste.ToArray()
        ComboTheme.Items.Clear()
        For i As Integer = 0 To titres.Count - 1
            ComboTheme.Items.Add(New ValueDescriptionPair(i, titres(i)))
        Next
        Buffer = Space(255)
        Size = GetPrivateProfileString("option", "titretheme", "", Buffer, 255, Filenameini)
        Buffer = Strings.Left(Buffer, Size)
        If Buffer = "" Then Buffer = "Thème Standard"
        trouve = False
        For i As Integer = 0 To ComboTheme.Items.Count - 1
            If ComboTheme.Items(i).ToString = Buffer Then
                ComboTheme.SelectedIndex = i
                trouve = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>Shows the appearance of the screen picked in List3 (colours, bold font, image, gradient).</summary>
    Private Sub List3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List3.SelectedIndexChanged
        Dim i As Integer = List3.SelectedIndex
        If i < 0 Or arrayprop Is Nothing Then Exit Sub
        If i > UBound(arrayprop) Then Exit Sub
        Dim tag As Object = Me.Tag
        Me.Tag = "load"
        Combo1.BackColor = couleur(arrayprop(i).couleurfond)
        Combo2.BackColor = couleur(arrayprop(i).couleurfont)
        Combo3.BackColor = couleur(arrayprop(i).couleurfondzs)
        Combo4.BackColor = couleur(arrayprop(i).couleurfontzs)
        ' Only the main window and the record have the two list colours.
        Combo_l1.Visible = (i <= 1)
        Combo_l2.Visible = (i <= 1)
        If i <= 1 Then
            Combo_l1.BackColor = couleur(arrayprop(i).couleurl1)
            Combo_l2.BackColor = couleur(arrayprop(i).couleurl2)
        End If
        SSPanel_objet.BackColor = Combo1.BackColor
        SSPanel_objet.ForeColor = Combo2.BackColor
        Label_Picture_degrade.BackColor = Combo1.BackColor
        Label_Picture_degrade.ForeColor = Combo2.BackColor
        Text_Picture_degrade.BackColor = Combo3.BackColor
        Text_Picture_degrade.ForeColor = Combo4.BackColor
        ComboBold.SelectedIndex = IIf(arrayprop(i).boldfont, 1, 0)
        Picture_degrade.Image = Nothing
        Picture_degrade.BackgroundImage = Nothing
        Picture_degrade.BackColor = Combo1.BackColor
        If arrayprop(i).pathimage <> "aucun" And arrayprop(i).pathimage <> "" Then
            Check1.Checked = True
            btparcourir.Enabled = True
            Combo_type_image.Enabled = True
            If arrayprop(i).typeimage >= 0 And arrayprop(i).typeimage < Combo_type_image.Items.Count Then Combo_type_image.SelectedIndex = arrayprop(i).typeimage
            If System.IO.File.Exists(arrayprop(i).pathimage) Then
                Try
                    Picture_degrade.BackgroundImage = System.Drawing.Image.FromFile(arrayprop(i).pathimage)
                Catch
                End Try
            End If
        Else
            Check1.Checked = False
            btparcourir.Enabled = False
            Combo_type_image.Enabled = False
        End If
        panel_depart.BackColor = couleur(arraydegrade(i).couleurfond)
        panel_arrivee.BackColor = couleur(arraydegrade(i).couleurfont)
        Check_degrade.Checked = arraydegrade(i).boldfont
        Combo_sens.Enabled = Check_degrade.Checked
        panel_depart.Enabled = Check_degrade.Checked
        panel_arrivee.Enabled = Check_degrade.Checked
        Label_depart.Enabled = Check_degrade.Checked
        Label_arrivee.Enabled = Check_degrade.Checked
        If Check_degrade.Checked Then
            If Val(arraydegrade(i).pathimage) >= 1 And Val(arraydegrade(i).pathimage) <= Combo_sens.Items.Count Then Combo_sens.SelectedIndex = CInt(Val(arraydegrade(i).pathimage)) - 1
            Dim refPicture_degrade As Object = Picture_degrade
            form_degrade(refPicture_degrade, panel_depart.BackColor, panel_arrivee.BackColor, Combo_sens.SelectedIndex + 1, 1)
            Picture_degrade = CType(refPicture_degrade, System.Windows.Forms.PictureBox)
        End If
        Me.Tag = tag
    End Sub

    ''' <summary>A colour as the ini files store it (an OLE colour, decimal or &amp;H hex).</summary>
    Private Function couleur(ByVal valeur As String) As System.Drawing.Color
        Try
            Return System.Drawing.ColorTranslator.FromOle(CInt(Val(valeur & "")))
        Catch
            Return System.Drawing.SystemColors.Control
        End Try
    End Function

    ''' <summary>
    ''' The practitioner's identity fields are filled from the directory or the CPS card; they stay
    ''' read-only while an identifier is known, until a right click on the search button frees them.
    ''' </summary>
    Private Sub enableParamPraticiens(ByVal actif As Boolean)
        Text_nom.ReadOnly = Not actif
        Text_prenom.ReadOnly = Not actif
        Text_ident.ReadOnly = Not actif
        Text_RPPS.ReadOnly = Not actif
        Text_specialite.ReadOnly = Not actif
        Text_Profession.ReadOnly = Not actif
        Text_Savoir_Faire.ReadOnly = Not actif
        Text_Categorie.ReadOnly = Not actif
    End Sub

    ''' <summary>The profession or speciality of this code in the DMP's author speciality table; Nothing when unknown.</summary>
    Private Function getProfessionFromCode(ByVal code As String) As DMPLibrary.VIHF.Role
        If code Is Nothing OrElse code = "" Then Return Nothing
        For Each r As DMPLibrary.VIHF.Role In DMPLibrary.Tools.Tables.chargerTable("JDV_J56-AuthorSpecialty-DMP.xml")
            If r.code = code Or r.code.EndsWith("_" & code) Then Return r
        Next
        Return Nothing
    End Function

    ''' <summary>The Luhn check digit of a string of digits.</summary>
    Private Function CalculateLuhnKey(ByVal nombre As String) As String
        Dim somme As Integer = 0
        Dim doubler As Boolean = True
        For i As Integer = nombre.Length - 1 To 0 Step -1
            Dim c As Integer = Val(nombre.Substring(i, 1))
            If doubler Then
                c = c * 2
                If c > 9 Then c = c - 9
            End If
            somme = somme + c
            doubler = Not doubler
        Next
        Return CStr((10 - (somme Mod 10)) Mod 10)
    End Function

    ''' <summary>
    ''' Writes the "btsuite" section that loadbtsuite reads: per screen, the save, close, preview and
    ''' direct print flags ("1" where the box shows X) and the two-digit index in List1 of the next screen.
    ''' </summary>
    Public Sub savebtsuite()
        Dim i As Integer, valeur As String, reponse As Integer
        Dim ts() As System.Windows.Forms.TextBox = {Tsave0, Tsave1, Tsave2, Tsave3, Tsave4, Tsave5, Tsave6, Tsave7, Tsave8, Tsave9}
        Dim tc() As System.Windows.Forms.TextBox = {Tclose0, Tclose1, Tclose2, Tclose3, Tclose4, Tclose5, Tclose6, Tclose7, Tclose8, Tclose9}
        Dim tv() As System.Windows.Forms.TextBox = {Tvisu0, Tvisu1, Tvisu2, Tvisu3, Tvisu4, Tvisu5, Tvisu6, Tvisu7, Tvisu8, Tvisu9}
        Dim td() As System.Windows.Forms.TextBox = {Tdirect0, Tdirect1, Tdirect2, Tdirect3, Tdirect4, Tdirect5, Tdirect6, Tdirect7, Tdirect8, Tdirect9}
        Dim tn() As System.Windows.Forms.TextBox = {Tnext0, Tnext1, Tnext2, Tnext3, Tnext4, Tnext5, Tnext6, Tnext7, Tnext8, Tnext9}
        For i = 0 To 9
            valeur = IIf(ts(i).Text = "X", "1", "0") & IIf(tc(i).Text = "X", "1", "0") & IIf(tv(i).Text = "X", "1", "0") & IIf(td(i).Text = "X", "1", "0")
            valeur = valeur & Format(System.Math.Max(List1.Items.IndexOf(tn(i).Text), 0), "00")
            reponse = WritePrivateProfileString("btsuite", "ecran" & Str(i + 1), valeur, Filenameini)
        Next i
    End Sub

    ' The flag boxes of the "next screen" grid: a click switches X on or off; "-" marks a flag that screen lacks.
    Private Sub Tflag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsave0.Click, Tsave1.Click, Tsave2.Click, Tsave3.Click, Tsave4.Click, Tsave5.Click, Tsave6.Click, Tsave7.Click, Tsave8.Click, Tsave9.Click,
            Tclose0.Click, Tclose1.Click, Tclose2.Click, Tclose3.Click, Tclose4.Click, Tclose5.Click, Tclose6.Click, Tclose7.Click, Tclose8.Click, Tclose9.Click,
            Tvisu0.Click, Tvisu1.Click, Tvisu2.Click, Tvisu3.Click, Tvisu4.Click, Tvisu5.Click, Tvisu6.Click, Tvisu7.Click, Tvisu8.Click, Tvisu9.Click,
            Tdirect0.Click, Tdirect1.Click, Tdirect2.Click, Tdirect3.Click, Tdirect4.Click, Tdirect5.Click, Tdirect6.Click, Tdirect7.Click, Tdirect8.Click, Tdirect9.Click
        Dim t As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        If t.Text = "-" Then Exit Sub
        If t.Text = "X" Then t.Text = "" Else t.Text = "X"
        btOK.Tag = True
    End Sub

    ' A "next screen" box opens List1 below it; the screen picked there goes into the box.
    Private Sub Tnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tnext0.Click, Tnext1.Click, Tnext2.Click, Tnext3.Click, Tnext4.Click, Tnext5.Click, Tnext6.Click, Tnext7.Click, Tnext8.Click, Tnext9.Click
        l_tnext = CType(sender, System.Windows.Forms.TextBox)
        l_next = ""
        If List1.Parent IsNot l_tnext.Parent Then l_tnext.Parent.Controls.Add(List1)
        List1.Left = l_tnext.Left
        List1.Top = l_tnext.Bottom
        List1.Visible = True
        List1.BringToFront()
        List1.Focus()
    End Sub

    Private Sub List1_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.VisibleChanged
        If List1.Visible Or l_tnext Is Nothing Then Exit Sub
        If l_next <> "" Then
            l_tnext.Text = l_next
            btOK.Tag = True
        End If
        l_tnext = Nothing
    End Sub

    Private Sub Checkdelai_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Checkdelai.CheckedChanged
        btOK.Tag = True
        TextDelai.Enabled = Checkdelai.Checked
        UpDownDelai.Enabled = Checkdelai.Checked
        _OptionDIP_0.Enabled = Checkdelai.Checked
        _OptionDIP_1.Enabled = Checkdelai.Checked
    End Sub

    Private Sub TextDelai_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDelai.TextChanged
        btOK.Tag = True
    End Sub

    ' The delay is in minutes, from 1 to 120, as the load caps it.
    Private Sub TextDelai_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDelai.Leave
        If Not IsNumeric(TextDelai.Text) Then TextDelai.Text = "5"
        If Val(TextDelai.Text) > 120 Then TextDelai.Text = "120"
        If Val(TextDelai.Text) < 1 Then TextDelai.Text = "1"
        UpDownDelai.Value = CInt(Val(TextDelai.Text))
    End Sub

    Private Sub UpDownDelai_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles UpDownDelai.Scroll
        TextDelai.Text = CStr(e.NewValue)
    End Sub

    Private Sub Combo_l1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_l1.Click
        Check1.Focus()
        On Error GoTo erreur
        MDIForm1.CMDialog1Color.FullOpen = True
        MDIForm1.CMDialog1Color.Color = Combo_l1.BackColor
        MDIForm1.CMDialog1Color.ShowDialog()
        Combo_l1.BackColor = MDIForm1.CMDialog1Color.Color
        arrayprop(List3.SelectedIndex).couleurl1 = System.Drawing.ColorTranslator.ToOle(MDIForm1.CMDialog1Color.Color).ToString
        changetheme()
fin:
        Exit Sub
erreur:
        Resume fin
    End Sub

    Private Sub OptionMax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option1.CheckedChanged, Option2.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub SSCheck7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCheck7.Click
        btOK.Tag = True
    End Sub

    Private Sub SSCheck8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCheck8.Click
        btOK.Tag = True
        ComboTaille.Enabled = SSCheck8.Checked
        ComboBold.Enabled = SSCheck8.Checked
    End Sub

    ' Cancel: closes without saving.
    Private Sub SSCommand2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCommand2.Click
        btOK.Tag = False
        Me.Close()
    End Sub

    Private Sub SSTab1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SSTab1.MouseDown
        If List1.Visible Then List1.Visible = False
    End Sub

    Private Sub SSTab1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSTab1.SelectedIndexChanged
        If List1.Visible Then List1.Visible = False
    End Sub

    Private Sub Text_modifie(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.TextChanged, Text_RPPS.TextChanged, Text_consultant.TextChanged, Text_ident.TextChanged, Text_nom.TextChanged, Text_prenom.TextChanged, Text_ville.TextChanged
        btOK.Tag = True
    End Sub

    ' The RPPS number is digits only.
    Private Sub Text_RPPS_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text_RPPS.KeyPress
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub
End Class
