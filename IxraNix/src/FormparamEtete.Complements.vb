Partial Class FormparamEtete

    ''' <summary>The colour table of the header lines: index n of \cfn, in the order qbrtc maps the 16 colours.</summary>
    Private Const tbcolor_entete As String = "{\colortbl;\red0\green0\blue0;\red0\green0\blue255;\red0\green255\blue255;\red0\green255\blue0;\red255\green0\blue255;\red255\green0\blue0;\red255\green255\blue0;\red255\green255\blue255;\red0\green0\blue128;\red0\green128\blue128;\red0\green128\blue0;\red128\green0\blue128;\red128\green0\blue0;\red128\green128\blue0;\red128\green128\blue128;\red192\green192\blue192;}"

    ''' <summary>The inverse of qbrtc: the QuickBasic colour of an RTF colour-table index.</summary>
    Public Function rtcqb(ByVal vrtc As Short) As Short
        ' Inverts qbrtc by trying each legacy code 0 to 15 in turn and returning the first whose
        ' table index equals vrtc; for example qbrtc(4) is 13, so rtcqb(13) gives 4.
        For l_i As Short = 0 To 15
            If qbrtc(l_i) = vrtc Then Return l_i
        Next
        ' An index outside 1 to 16, such as one read from a line with no \cf, falls through to
        ' code 0, which qbrtc maps back to index 1.
        Return 0
    End Function

    ''' <summary>
    ''' Reads one key of the ini file named by Filenameini, returning defaut when the key is absent.
    ''' </summary>
    Private Function lireini(ByVal section As String, ByVal cle As String, ByVal defaut As String) As String
        Dim Buffer As String = Space(2048)
        ' The call returns the number of characters copied, so Left trims the unused spaces of the
        ' buffer; values longer than the buffer come back cut short.
        Dim l As Integer = GetPrivateProfileString(section, cle, defaut, Buffer, 2047, Filenameini)
        Return Strings.Left(Buffer, l)
    End Function

    ''' <summary>
    ''' Val of the stored text must equal exactly 1 to check the box, so a saved indeterminate state
    ''' "2" or any unreadable text loads as unchecked.
    ''' </summary>
    Private Sub cocher(ByVal c As CheckBox, ByVal section As String, ByVal cle As String)
        c.CheckState = IIf(Val(lireini(section, cle, "0")) = 1, CheckState.Checked, CheckState.Unchecked)
    End Sub

    ''' <summary>
    ''' Any value other than "yes", including the "no" default for a missing key, selects the second
    ''' button.
    ''' </summary>
    Private Sub choisir(ByVal oui As RadioButton, ByVal non As RadioButton, ByVal valeur As String)
        If valeur = "yes" Then oui.Checked = True Else non.Checked = True
    End Sub

    ''' <summary>Fills the screen from the keys that savini and save_entête write.</summary>
    Public Sub loadini()
        ' vinload stays True for the whole load, and the Finally block clears it even when a
        ' control rejects a stored value.
        vinload = True
        Try
            Button1.ImageIndex = Val(lireini("certificat", "lw1View", "0"))
            Button2.ImageIndex = Val(lireini("courrier", "lw1View", "0"))
            Button3.ImageIndex = Val(lireini("courrier", "lw2View", "0"))
            Button4.ImageIndex = Val(lireini("cro", "lw1View", "0"))
            Button5.ImageIndex = Val(lireini("cro", "lw2View", "0"))
            Button6.ImageIndex = Val(lireini("correspondance", "lw1View", "0"))
            TextBoxLexique.Text = lireini("lexique", "liste", "")
            cocher(CheckimpO, "ordonnance", "formatIMP")
            cocher(CheckimpC, "consultation", "formatIMP")

            ' The header lines: the full RTF (Ft0..Ft14) when it was saved, else the short form (t0..t14).
            Dim rtb() As RichTextBox = {RTB0, RTB1, RTB2, RTB3, RTB4, RTB5, RTB6, RTB7, RTB8, RTB9, RTB10, RTB11, RTB12, RTB13, RTB14}
            For i As Integer = 0 To 14
                Dim court As String = lireini("Entête", "t" & i, "")
                Dim complet As String = lireini("Entête", "Ft" & i, "")
                ' Tag is reset to colour code 0 first, so a line with no stored value, or one
                ' whose RTF is rejected, keeps black instead of the previous colour.
                rtb(i).Tag = 0
                ' A stored line that is not valid RTF leaves that line empty.
                Try
                    If complet <> "" Then
                        ' The full RTF replaces the box content, and court only supplies the
                        ' colour code and alignment.
                        maj_ligne_ET_rtf(rtb(i), court, tbcolor_entete, complet)
                    Else
                        ' An empty l_text keeps the text decoded from the short fragment itself.
                        maj_ligne_ET(rtb(i), court, tbcolor_entete, "")
                    End If
                Catch ex As ArgumentException
                End Try
            Next
            Check_impRTF.Checked = (Val(lireini("Entête", "formatIMP", "0")) = 1)

            choisir(Option9, Option8, lireini("correspondance", "ttxdef", "no"))
            cocher(Checkcorresdef, "correspondance", "chkindiq")
            ' These Triparident keys are compared as text, so only the exact string "1" selects
            ' the first button, unlike cocher, which goes through Val.
            If lireini("correspondance", "Triparident", "0") = "1" Then OptionScorres.Checked = True Else OptionAcorres.Checked = True
            If lireini("correspondance", "Triparident_T", "0") = "1" Then RadioButton1.Checked = True Else RadioButton2.Checked = True
            cocher(Checkcreersipas4, "correspondance", "creerconsult")
            cocher(Checkcreersyste4, "correspondance", "creersyste")
            cocher(CheckNomFichier, "correspondance", "nomdocnomfichier")
            TextMotif4.Text = lireini("correspondance", "motif", "")
            Text43.Text = lireini("exe", "scanexe", "")
            ' FindStringExact gives -1 when no item matches, for example the "vide" that savini
            ' writes for an empty choice, and that clears the selection.
            Combo_type.SelectedIndex = Combo_type.FindStringExact(lireini("correspondance", "typedef", "vide"))
            cocher(cbWIA, "correspondance", "utiliserWIA")

            choisir(Option7, Option6, lireini("certificat", "ttxdef", "no"))
            cocher(Checkcertifdef, "certificat", "chkindiq")
            cocher(Checkcreersipas3, "certificat", "creerconsult")
            cocher(Checkcreersyste3, "certificat", "creersyste")
            TextMotif3.Text = lireini("certificat", "motif", "")

            ' The four title boxes below are filled even when this box is unchecked, because
            ' savini leaves their keys in place in that case.
            SSCheck1.Checked = (lireini("cro", "titrecrodif", "0") = "1")
            _Text3_0.Text = lireini("cro", "titrecro", "")
            _Text3_1.Text = lireini("cro", "titrecro_n", "")
            _Text3_2.Text = lireini("cro", "titrecro_a", "")
            _Text3_3.Text = lireini("cro", "titrecro_t", "")

            cocher(CheckCourrierdef, "courrier", "chkindiq")
            cocher(Checkcrodef, "cro", "chkindiq")
            cocher(Checkcroassis, "cro", "chkassis")
            cocher(Checkcourrierassis, "courrier", "chkassis")
            cocher(Checkcrosaisie, "cro", "chksaisie")
            cocher(Checkcourriersaisie, "courrier", "chksaisie")
            cocher(cbINSAutoCourrier, "courrier", "insAutoCourrier")
            If lireini("courrier", "Triparident", "0") = "1" Then OptionScourrier.Checked = True Else OptionAcourrier.Checked = True
            If lireini("cro", "Triparident", "0") = "1" Then OptionScro.Checked = True Else OptionAcro.Checked = True

            choisir(Option11, Option10, lireini("courrier", "ttxdef", "no"))
            Checktitrecourrier.Checked = (lireini("courrier", "nomdutype", "no") = "yes")
            choisir(Option13, Option12, lireini("cro", "ttxdef", "no"))
            Checktitrecro.Checked = (lireini("cro", "nomdutype", "no") = "yes")
            choisir(Option16, Option17, lireini("dossier", "ttxdef", "no"))

            ' savini stores SelectedIndex, so -1 means no recipient; the check skips an index past
            ' the end of the list and leaves the current selection.
            Dim idx As Integer = Val(lireini("courrier", "destidef", "-1"))
            If idx < Combo21.Items.Count Then Combo21.SelectedIndex = idx
            idx = Val(lireini("cro", "destidef", "-1"))
            If idx < Combo22.Items.Count Then Combo22.SelectedIndex = idx

            ' savini writes "*" for an empty list, so "*", which is also the default for a missing
            ' key, loads as an empty box.
            text_R_CRO.Text = lireini("cro", "liste", "*")
            If text_R_CRO.Text = "*" Then text_R_CRO.Text = ""
            text_R_Courrier.Text = lireini("courrier", "liste", "*")
            If text_R_Courrier.Text = "*" Then text_R_Courrier.Text = ""
            TextTitre.Text = lireini("courrier", "titre", "")
            TextTitre2.Text = lireini("cro", "titre", "")
            cocher(Checkgenerer, "courrier", "question")
            cocher(Checkgenerer2, "cro", "question")
            cocher(Checkcreersipas, "courrier", "creerconsult")
            cocher(Checkcreersipas2, "cro", "creerconsult")
            cocher(Checkcreersyste, "courrier", "creersyste")
            cocher(Checkcreersyste2, "cro", "creersyste")
            TextMotif.Text = lireini("courrier", "motif", "")
            TextMotif2.Text = lireini("cro", "motif", "")

            ' The three stored values map one-to-one onto the three buttons, matching savini,
            ' where "aucun" wins over "yes"; any unknown value selects Option19.
            Select Case lireini("ficheflash", "ttxdef", "no")
                Case "aucun"
                    Option20.Checked = True
                Case "yes"
                    Option18.Checked = True
                Case Else
                    Option19.Checked = True
            End Select
        Finally
            vinload = False
        End Try
    End Sub
End Class
