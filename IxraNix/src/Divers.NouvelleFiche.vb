' Resets the patient window (Form2) and the main window so that a new patient record can be typed
' in. newfiche stops early during a search or in an archive base, then disables menus and toolbar
' buttons and clears the form. The identity, address, insurance and phone fields are cleared only
' when g_nouveautotal is True. It then sets the sex from vnewsexe, writes patient id 0 to the ini
' file, and may prefill the name from the selected row of the patient list. bi_color_listview
' alternates row colours, enabledbtcoche toggles the tick-related toolbar buttons, and nouveaucpta
' fills the billing form from the name fields of Form2.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports Fisigrille
Imports System.Data.Common
Imports DMPa
Imports vidalapi
Imports System.Text.Json
Imports System.IO.File


Partial Module Divers

    ' Description : Création d'une nouvelle fiche
    Sub newfiche()

        ' During a search the call returns at once, so the fields on screen are left as they are.
        If g_en_recherche Then
            Exit Sub   'Rien ne se passe
        End If

        If varchive Then
            MsgBox("Impossible de créer une nouvelle fiche dans une base archive", MsgBoxStyle.Critical, "Attention")
            Exit Sub
        End If

        Dim Vret
        Dim vtel As String
        Dim I As Integer
        Dim tb As System.Windows.Forms.TextBox
        Dim cb As System.Windows.Forms.ComboBox

        Vret = False

        Cursor.Current = Cursors.WaitCursor
        ' When the main window's Tag is above 1, the billing form is closed before the patient
        ' form is reset.
        If MDIForm1.Tag > 1 Then Formcptabilisation.Close()

        ' A nonzero AnteStruct option sets the structured history control's patient id to 0, which
        ' detaches it from the record shown before.
        I = GetPrivateProfileInt("option", "AnteStruct", 0, Filenameini)
        If I <> 0 Then
            Form2.AnteStruct1.FMIdPatient = 0
        End If

        ' Global flag set to 1 while a new record is being entered.
        varnouveau = 1

        Form2.identiteUtilise = ""
        Form2.insUtilise = False

        Form2.Tag = 1   'ok la saisie d'une fiche patient
        Form2.SSTab1.SelectedIndex = 0

        'vide listview
        Form2.ListView1.Items.Clear()

        vide_ico_ins_dmp()

        Form2.New_doc_DMP.Text = ""

        Form2.Command3D2.Enabled = False
        Form2.BTsupprimer.Enabled = False
        MDIForm1._menufichier_13.Enabled = False

        ' The button names form one comma-separated string that TSB_Button_enabled matches against
        ' the toolbar items.
        TSB_Button_enabled(MDIForm1.ToolStrip1, "cocher,decocher,listecocher,recherche,consult,bio,ordo,certif," &
        "courrier,cro,corres,compta,recherche,imprimer,supprimer", False)
        MDIForm1._menuecran_11.Enabled = False
        ' Also disables "fichec", which is not in the list above.
        enabledbtcoche(False)
        MDIForm1._menuecran_0.Enabled = False
        MDIForm1._menuecran_1.Enabled = False
        MDIForm1._menuecran_2.Enabled = False
        MDIForm1._menuecran_3.Enabled = False
        MDIForm1._menuecran_4.Enabled = False
        MDIForm1._menuecran_5.Enabled = False
        MDIForm1._menuecran_8.Enabled = False
        MDIForm1._menuecran_9.Enabled = False
        MDIForm1._menufichier_0.Enabled = False
        If MDIForm1.ToolStripStatusLabel3.Visible = True Then MDIForm1.ToolStripStatusLabel3.Text = ""
        initmenuobjet()
        ' A pending tick label in Labelacoch is copied to Labelcoche and shown, and an empty one
        ' hides Labelcoche.
        If Form2.Labelacoch.Text = "" Then
            Form2.Labelcoche.Text = ""
            Form2.Labelcoche.Visible = False
        Else
            Form2.Labelcoche.Visible = True
            Form2.Labelcoche.Text = Form2.Labelacoch.Text
        End If
        Form2.numdossier.Text = ""
        Form2.ranggem.Text = "1"
        Form2.DatecreTP.Value = Format(Now, "dd/MM/yyyy")
        Form2.DatecreTP.Value = Format(Now, "dd/MM/yyyy")
        Form2.ComboHepatique.SelectedIndex = 0
        Form2._textinf1_5.Text = ""
        Form2._textinf2_5.Text = ""
        Form2._textinf2_6.Text = ""
        Form2.SSCheckAllait.Checked = False
        ' When g_nouveautotal is False, the household data (address, insured person, phones, free
        ' fields) stays in place, so a second person at the same address can be entered without
        ' retyping it.
        If g_nouveautotal = True Then

            'verifier sur le code postal
            tb = Form2.CP
            cb = Form2.ville
            ' The town list is looked up for the postcode box against varpathcdb before both boxes
            ' are cleared further down.
            rechercher_ville(tb, cb, varpathcdb)

            Form2.Asecu.Text = ""
            Form2.Anom.Text = ""
            Form2.Aprenom.Text = ""
            Form2.Aadresse.Text = ""
            Form2.Acp.Text = ""
            Form2.ComboAville.Text = ""
            Form2.Anom.Text = ""
            Form2.Aregime.Text = ""
            Form2.Acaisse.Text = ""
            Form2.Acentre.Text = ""
            Form2.notesitu.Text = ""
            Form2.TextBox_prenoms.Text = ""
            Form2.TextBox_prenom_utilise.Text = ""
            Form2.TextBox_INS.Text = ""
            Form2.TextBox_OID.Text = ""
            Form2.TextBox_INSEE.Text = ""
            Form2._Option3_0.Checked = False
            Form2._Option3_1.Checked = False
            Form2._Option3_2.Checked = False
            Form2._Option3_3.Checked = False
            Form2._Option3_4.Checked = False
            Form2._Option4_0.Checked = False
            Form2._Option4_1.Checked = False
            Form2._Option5_0.Checked = False
            Form2._Option5_1.Checked = False
            Form2._Option5_2.Checked = False
            Form2._Option5_3.Checked = False
            Form2._Option5_4.Checked = False
            Form2.Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
            Form2.Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
            Form2.notesitu.Visible = False
            Form2.datesitu.Visible = False
            Form2.Ldatesitu.Visible = False
            Form2.nom.Text = ""
            Form2.adresse.Text = ""
            Form2.ville.Text = ""
            Form2.CP.Text = ""
            Form2.tel.Text = ""
            Form2.telp.Text = ""
            Form2._Text_free_0.Text = ""
            Form2._combo_free_0.Text = ""
            Form2._Text_free_1.Text = ""
            Form2._combo_free_1.Text = ""
            Form2._Text_free_2.Text = ""
            Form2._combo_free_2.Text = ""
            Form2._Text_free_3.Text = ""
            Form2._combo_free_3.Text = ""
            ' FromOle(0) gives black, which resets the button's text colour.
            Form2.SSCommandplus.ForeColor = System.Drawing.ColorTranslator.FromOle(CInt(&H0S))
            Form2._Text_phone_0.Text = ""
            Form2._Text_phone_1.Text = ""
            Form2._Text_phone_2.Text = ""
            Form2._Text_phone_3.Text = ""
            Form2._Text_phone_4.Text = ""
            Form2._Text_phone_5.Text = ""
            Form2._Text_phone_6.Text = ""
            Form2._Text_phone_7.Text = ""
            Form2.SSCommand6.ForeColor = System.Drawing.ColorTranslator.FromOle(CInt(&H0S))
            Form2.TextBox_prenoms.Text = ""
            Form2.TextBox_prenom_utilise.Text = ""
            Form2.TextBox_INS.Text = ""
            Form2.TextBox_INSEE.Text = ""
            Form2.TextBox_OID.Text = ""
        End If
        Form2.SSCheck4.Checked = False
        Form2.nomjf.Text = ""
        Form2.Prenom.Text = ""
        Form2.dnaiss.Text = ""
        Form2.TextBox_prenoms.Text = ""
        Form2.TextBox_prenom_utilise.Text = ""
        Form2.TextBox_INS.Text = ""
        Form2.TextBox_OID.Text = ""
        Form2.TextBox_INSEE.Text = ""
        Form2.Label_deces.Tag = ""
        Form2.Label_deces.Text = ""
        Form2.Label_deces.Visible = False
        Form2.lnaiss.Text = ""
        Form2.Combopro.Text = ""
        Form2.Combo4.Text = ""
        Form2.divers.Text = ""
        Form2.Combogps.SelectedIndex = 0
        Form2.secu.Text = ""
        Form2.antecedent.Text = ""
        Form2.antechi.Text = ""
        Form2.antefa.Text = ""
        Form2.allergies.Text = ""
        Form2.anteobste.Text = ""
        Form2.antetrans.Text = ""
        Form2.ante5.Text = ""
        Form2.Aclefsecu.Text = ""

        If varoption1 <> "" Then
            Form2.Check3D1.Checked = False
        End If
        Form2.CheckedListBox_trans.Tag = "True"
        ' The first three items of the transmission list always start checked on a new record.
        Form2.CheckedListBox_trans.SetItemChecked(0, True)
        Form2.CheckedListBox_trans.SetItemChecked(1, True)
        Form2.CheckedListBox_trans.SetItemChecked(2, True)
        Form2.SSCheck_trans.Checked = False
        Form2.text2.Text = ""
        Form2.text1.Text = ""
        Form2.Text5.Text = ""
        Form2.SSCheck3.Checked = False

        ' Ini read pattern: a 255-space buffer is filled by the API, which returns the number of
        ' characters copied, and Left trims to that count. Only the exact value "yes" ticks the
        ' ALD box, and the default is "no".
        vtel = Space(255)
        I = GetPrivateProfileString("ordonnance", "BZ", "no", vtel, 255, Filenameini)
        vtel = Strings.Left(vtel, I)
        If vtel = "yes" Then
            Form2.SSCheck_ald_tld.Checked = True
        Else
            Form2.SSCheck_ald_tld.Checked = False
        End If

        vtel = Space(255)
        clear_liste_icones(Form2.panel_new_liste)
        ' &H80000008 is the OLE code for the system window-text colour, which these fields are
        ' reset to.
        Form2.nom.ForeColor = System.Drawing.ColorTranslator.FromOle(CInt(&H80000008))
        Form2.Prenom.ForeColor = System.Drawing.ColorTranslator.FromOle(CInt(&H80000008))
        Form2.dnaiss.ForeColor = System.Drawing.ColorTranslator.FromOle(CInt(&H80000008))
        Form2.lnaiss.ForeColor = System.Drawing.ColorTranslator.FromOle(CInt(&H80000008))
        Form2.tel.ForeColor = System.Drawing.ColorTranslator.FromOle(CInt(&H80000008))
        Form2.telp.ForeColor = System.Drawing.ColorTranslator.FromOle(CInt(&H80000008))
        Form2.adresse.ForeColor = System.Drawing.ColorTranslator.FromOle(CInt(&H80000008))
        Form2.ville.ForeColor = System.Drawing.ColorTranslator.FromOle(CInt(&H80000008))
        Form2.CP.ForeColor = System.Drawing.ColorTranslator.FromOle(CInt(&H80000008))
        Form2.secu.ForeColor = System.Drawing.ColorTranslator.FromOle(CInt(&H80000008))
        Form2.Text = FlashScreen.ChargerRessource(329, "", "", "", "", "")
        ' With a maximised form, the main title becomes the base title followed by " - [form
        ' title]".
        If g_form_max Then MDIForm1.Text = g_MDI_titre & " - [" & Form2.Text & "]"
        If MDIForm1.Statusbar1.Visible = True Then MDIForm1.ToolStripStatusSexe.Text = ""
        MDIForm1.F.Visible = False
        MDIForm1.M.Visible = False
        Form2._textinf1_0.Text = ""
        Form2._textinf1_1.Text = ""
        Form2._textinf1_2.Text = ""
        Form2._textinf1_3.Text = ""
        Form2._textinf1_4.Text = ""
        Form2._textinf2_0.Text = ""
        Form2._textinf2_1.Text = ""
        Form2._textinf2_2.Text = ""
        Form2._textinf2_3.Text = ""
        Form2._textinf2_4.Text = ""

        Form2.SSCheck1.Checked = False
        Form2.SSCheck2.Checked = False
        Form2.CheckALD.CheckState = System.Windows.Forms.CheckState.Unchecked
        Form2.Text13.Text = ""
        Form2.ListView1.Items.Clear()
        ' Focus goes to the surname on a full reset, or to the first name on a partial one. The
        ' flag is then set back to True, so a partial reset lasts for one call only.
        If g_nouveautotal = True Then
            Form2.nom.Focus()
        Else
            Form2.Prenom.Focus()
            g_nouveautotal = True
        End If

        vtel = Space(255)
        ' The default title is "Madame" and at most 250 characters are read. For vnewsexe 0 it is
        ' emptied below, and for any value other than 0 to 3 it stays as read.
        I = GetPrivateProfileString("dossier", "newtitre", "Madame", vtel, 250, Filenameini)
        vtel = Strings.Left(vtel, I)

        ' The CheckedChanged handlers are called directly, because setting Checked raises the
        ' event only when the value changes. This way the handler runs even if the box was already
        ' checked.
        Select Case vnewsexe
            Case 1
                Form2.masculin.Checked = True
                Call Form2.masculin_CheckedChanged(Nothing, New System.EventArgs())
            Case 2
                Form2.feminin.Checked = True
                Call Form2.feminin_CheckedChanged(Nothing, New System.EventArgs())
            Case 3
                Form2.indetermine.Checked = True
                Call Form2.indetermine_CheckedChanged(Nothing, New System.EventArgs())
            Case 0
                Form2.masculin.Checked = False
                Form2.feminin.Checked = False
                Form2.indetermine.Checked = False
                vtel = ""
        End Select

        Form2.Combo4.Text = vtel
        Form2.Panel_liens.Visible = False
        Form2.Bt_liens.Image = Form2.ImageList1.Images(3)
        Form2.Bt_liens.Enabled = False
        Choix_Column_TLP0(False, True, True, False)

        identgene = 0

        ' Writes the current patient id to the ini file as 0, so no patient is recorded as open.
        Vret = WritePrivateProfileString("dossier", "patient", identgene, Filenameini)

        Cursor.Current = Cursors.Default

        ' Prefills the name from the list row that has focus, using the text of its second column,
        ' and stops if the first column is empty.
        If g_listeag And Val(identgene) = 0 Then

            Dim rg As Integer
            Dim vrech As String
            Dim result As String
            Dim longresult As Integer

            Try
                If Form2.ListViewVirtualMode.Items(Form2.ListViewVirtualMode.FocusedItem.Index).Text = "" Then
                    Exit Sub
                End If
                vrech = Form2.ListViewVirtualMode.Items(Form2.ListViewVirtualMode.FocusedItem.Index).SubItems(1).Text
            Catch ex As Exception
                ' With no focused row, FocusedItem is Nothing and the access throws, so the first
                ' row is focused and used instead. Any failure here exits the routine, which also
                ' skips the INS load at the end.
                Try
                    Form2.ListViewVirtualMode.Items(0).Focused = True
                    Form2.ListViewVirtualMode.Items(0).Selected = True
                    If Form2.ListViewVirtualMode.Items(0).Text = "" Then Exit Sub
                    vrech = Form2.ListViewVirtualMode.Items(0).SubItems(1).Text
                Catch ex2 As Exception
                    'pas grave
                    Exit Sub
                End Try
            End Try

            ' Scans from the end for the last space, and rg ends as the length of the text after
            ' it. Example: "DUPONT JEAN" (11 characters) stops at rg=4, giving Left(7)="DUPONT "
            ' (space included) and Right(4)="JEAN". Without a space, e.g. "DUPONT", the loop
            ' reaches longresult 0 and resets rg to 0. In that case the whole text becomes the
            ' surname and the first name stays empty.
            For rg = 0 To Len(vrech)
                longresult = Len(vrech) - rg
                If longresult = 0 Then
                    rg = 0
                    Exit For
                End If
                result = Mid(vrech, longresult, 1)
                If result = " " Then Exit For
            Next
            Form2.nom.Text = majtext(Strings.Left(vrech, Len(vrech) - rg))
            Form2.nom.Focus()
            ' When a first name was found, focus ends on the maiden name field.
            If rg <> 0 Then
                Form2.Prenom.Text = majfirst(Strings.Right(vrech, rg))
                Form2.Prenom.Focus()
                Form2.nomjf.Focus()
            Else
                Form2.Prenom.Focus()
            End If

        End If

        ' The INS data is loaded only when INS is enabled and the user holds the "Modification"
        ' right on Form2.
        If g_INSI And controle_droit(Form2.Name, "Modification") = True Then
            Form2.loadINS()
        End If

    End Sub

    ''' <summary>
    ''' Even indexes get l_color1 and odd indexes get l_color2, so rows 0, 2, 4 share one colour.
    ''' </summary>
    Public Sub bi_color_listview(ByVal l_listview As System.Windows.Forms.ListView, ByVal l_color1 As System.Drawing.Color, ByVal l_color2 As System.Drawing.Color)
        Dim item As ListViewItem
        For Each item In l_listview.Items
            If item.Index Mod 2 = 0 Then
                item.BackColor = l_color1
            Else
                item.BackColor = l_color2
            End If
        Next
    End Sub
    ''' <summary>
    ''' Enables or disables the tick, untick, ticked-list, "fichec" and search toolbar buttons
    ''' together.
    ''' </summary>
    Public Sub enabledbtcoche(ByVal vetat As Boolean)
        TSB_Button_enabled(MDIForm1.ToolStrip1, "cocher,decocher,listecocher,fichec,recherche", vetat)
    End Sub
    ''' <summary>
    ''' Prefills the billing form (its entry in progress dropped) with today's date and the name and first name currently on Form2.
    ''' The save button and menu stay disabled here.
    ''' </summary>
    Public Sub nouveaucpta()
        ' Clears the billing form first, so no data from the previous entry remains under the new
        ' values.
        Formcptabilisation.RAZ_function()
        Formcptabilisation.text2.Value = Format(Now, "dd/MM/yyyy")
        Formcptabilisation.Text1.Text = Form2.nom.Text
        Formcptabilisation.Text3.Text = Form2.Prenom.Text
        Formcptabilisation.Text9.Text = Form2.nom.Text
        ' The second date copies the first, so both hold today.
        Formcptabilisation.Text10.Value = Formcptabilisation.text2.Value
        ' The final Text9 is the surname and first name joined by a space, e.g. "DUPONT" and
        ' "Jean" give "DUPONT Jean".
        Formcptabilisation.Text9.Text = Form2.nom.Text & " " & Form2.Prenom.Text
        Formcptabilisation.Option3d1.Checked = True
        Formcptabilisation.btenregistrer.Enabled = False
        MDIForm1._menufichier_2.Enabled = False
        TSB_Button_enabled(MDIForm1.ToolStrip1, "enregistrer", False)
        ' Puts the current patient id into Text4. Right after newfiche, this id is 0.
        Formcptabilisation.Text4.Text = identgene
        ' Whether the second Option_f_e button is visible is passed to calculpassifcompta.
        calculpassifcompta(Formcptabilisation.Option_f_e(1).Visible)

    End Sub
End Module
