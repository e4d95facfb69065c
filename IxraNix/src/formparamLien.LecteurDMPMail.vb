Imports IxraNix.Declaration
Imports System.ServiceModel.Description

Imports System.Text.Json
imports Teleservices
imports System.ComponentModel
Imports System.Net.Http

Partial Friend Class formparamLien
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' Many handlers below only set btOK.Tag to True; it serves as the unsaved-changes flag that
	''' savini and formparamLien_Load clear.
	''' </summary>
	Private Sub Checka_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checka.CheckStateChanged
        btOK.Tag = True
    End Sub

	Private Sub Checkcps_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkcps.CheckStateChanged
        btOK.Tag = True
    End Sub

	''' <summary>
	''' Index 0 shows the Vitale panel, both labels and the two serial combos. Any other index hides
	''' them and blanks the panel title.
	''' </summary>
	Private Sub ComboLecteur_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboLecteur.SelectedIndexChanged
        Dim Activer As Boolean
        Activer = False
        btOK.Tag = True
        If ComboLecteur.SelectedIndex = 0 Then
            Activer = True
            SSPanel1.Text = "Carte Vitale"
        Else
            SSPanel1.Text = ""
        End If
        SSPanel2.Visible = Activer
        Label11.Visible = Activer
        Label10.Visible = Activer
        comboListeCPS.Visible = Activer
        comboListeVitale.Visible = Activer

    End Sub
	Private Sub SSCheck3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCheck3.Click
        btOK.Tag = True
    End Sub

	''' <summary>
	''' The three DMP boxes and the file button follow the checkbox. INSi can be changed only while
	''' DMP is on, but unchecking DMP does not clear CheckActiverINSI, and savini writes its current
	''' state.
	''' </summary>
	Private Sub CheckActiverDMP_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckActiverDMP.CheckedChanged
		text_bdDMP.Enabled = CheckActiverDMP.Checked
		text_instanceDMP.Enabled = CheckActiverDMP.Checked
		text_posteDMP.Enabled = CheckActiverDMP.Checked
		_Command_des_1.Enabled = CheckActiverDMP.Checked
        If CheckActiverDMP.Checked Then
            CheckActiverINSI.Enabled = True
        Else
            CheckActiverINSI.Enabled = False
        End If
        btOK.Tag = True
	End Sub

	''' <summary>
	''' Both boxes and their Tags are cleared first, so a missing file, a missing parametres table
	''' or a missing row leaves them empty. The Tags hold the values as read from the database.
	''' </summary>
	Private Sub text_bdDMP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles text_bdDMP.TextChanged
        Dim Rst As DAO.Recordset
		Dim db As DAO.Database
        Dim InstancePoste As String
        btOK.Tag = True
        text_instanceDMP.Text = ""
        text_instanceDMP.Tag = ""
        text_posteDMP.Text = ""
        text_posteDMP.Tag = ""

        If My.Computer.FileSystem.FileExists(text_bdDMP.Text) Then
            ' In SQL mode connecterSQL is tried first, and g_WS.OpenDatabase is the fallback when
            ' it returns Nothing.
            If g_SQL Then
                db = gereBaseSqlFISIModule.connecterSQL(text_bdDMP.Text, False, False)
                If db Is Nothing Then db = structures_publiques_generalesVB.g_WS.OpenDatabase(text_bdDMP.Text, False, False)
            Else
                db = UpgradeSupport.getEngine().OpenDatabase(text_bdDMP.Text, False, False)
            End If
            If BaseUtil.checkExistTable(db, "parametres", g_SQL) Then
                Msg = "select * from parametres where nom = 'INSTANCE_LOGICIEL'"
                Rst = db.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                ' BOF and EOF are both true only when the query returned no row. A NULL valeur is
                ' treated the same way.
                If Not (Rst.BOF And Rst.EOF) Then
                    If Not IsDBNull(Rst.Fields("valeur").Value) Then
                        InstancePoste = Trim(CStr(Rst.Fields("valeur").Value))
                        ' The stored value is passed to jusqua and to apres with "." to obtain the
                        ' instance part and the post part.
                        text_instanceDMP.Text = Function_Renamed.jusqua(InstancePoste, ".")
                        text_instanceDMP.Tag = text_instanceDMP.Text
                        text_posteDMP.Text = apres(InstancePoste, ".")
                        text_posteDMP.Tag = text_posteDMP.Text
                    End If

                End If
                Rst.Close()
            End If
            ' The database is closed whether or not the table was found. The recordset was already
            ' closed inside the branch that opened it.
            db.Close()
        End If
	End Sub

	''' <summary>
	''' The file picker opens only when the user answers Yes to the confirmation; any other answer
	''' leaves the path unchanged.
	''' </summary>
	Private Sub _Command_des_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Command_des_1.Click
		g_MSG_titre = FlashScreen.ChargerRessource(103)
		g_MSG1 = FlashScreen.ChargerRessource(302)
		g_MSG2 = FlashScreen.ChargerRessource(303)
		DgDef = 324
		Response = MsgBox(g_MSG1 & vbCrLf & vbCrLf & g_MSG2, DgDef, g_MSG_titre)
		Select Case Response
			Case MsgBoxResult.Yes
				With MDIForm1.CMDialog1Open
					.Filter = "*.mdb|*.mdb|*.*|*.*"
					.Title = Label13.Text
					' The dialog belongs to MDIForm1 and is shared, so its name and folder are
					' either preset from an existing file or blanked to keep values from an
					' earlier use.
					If text_bdDMP.Text <> "" And System.IO.File.Exists(text_bdDMP.Text) Then
						.FileName = RecupererNomFichierexe(text_bdDMP.Text)
						.InitialDirectory = RecupererPath(text_bdDMP.Text)
					Else
						.FileName = ""
						.InitialDirectory = ""
					End If

					If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
						' Assigning the path raises text_bdDMP_TextChanged, which reloads the
						' instance and post numbers from the chosen database.
						text_bdDMP.Text = .FileName
					End If
				End With
			Case MsgBoxResult.No
				Exit Sub
		End Select
	End Sub

	Private Sub text_instanceDMP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles text_instanceDMP.TextChanged
        btOK.Tag = True
    End Sub

	Private Sub text_posteDMP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles text_posteDMP.TextChanged
        btOK.Tag = True
    End Sub

	Private Sub text_instanceDMP_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles text_instanceDMP.KeyPress
		' Any typed character that is not a digit is discarded.
		If Not Char.IsDigit(eventArgs.KeyChar) Then eventArgs.Handled = True
	End Sub
	Private Sub text_posteDMP_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles text_posteDMP.KeyPress
		If Not Char.IsDigit(eventArgs.KeyChar) Then eventArgs.Handled = True
	End Sub
	Private Sub text_posteDMP_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles text_posteDMP.Leave

		' A post number left empty becomes "1" when focus leaves the box.
		If text_posteDMP.Text = "" Then text_posteDMP.Text = "1"

	End Sub

	''' <summary>
	''' The two boxes can be edited only after this double-click. The border change shows that they
	''' are unlocked.
	''' </summary>
	Private Sub PictureBox2_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PictureBox2.DoubleClick
		text_posteDMP.ReadOnly = False
		text_instanceDMP.ReadOnly = False
		PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
	End Sub

	Private Sub CheckBox_MAIL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox_MAIL.Click
        ' The legal notice is shown only when the box is being checked. A No answer unchecks it
        ' again, which raises the CheckedChanged handlers. The SMTP fields are then enabled only
        ' if the link stays on.
        Dim auth As Boolean = CheckBox_MAIL.Checked
        If auth Then
            Title = FlashScreen.ChargerRessource(103)
            Msg = "Nous vous rappelons que tout professionnel de santé est tenu de respecter le cadre juridique "
            Msg = Msg & "de l'échange des données personnelles de santé (article L1110-4 du code de la santé publique)." & ControlChars.Lf & ControlChars.Cr
            Msg = Msg & "Les données de santé à caractère personnel sont des données sensibles, protégées par la loi "
            Msg = Msg & "et dont le traitement est en outre soumis aux principes de la protection des données personnelles "
            Msg = Msg & "tels que définis par la loi Informatique et Libertés." & ControlChars.Lf & ControlChars.Cr & ControlChars.Lf & ControlChars.Cr
            Msg = Msg & "Nous déclinons toute responsabilité pour l'usage et la nature des documents que vous enverez avec ce lien."
            Msg = Msg & vbLf & vbCr & vbLf & vbCr & FlashScreen.ChargerRessource(303)

            DgDef = 20

            Response = MsgBox(Msg, DgDef, Title)
            If Response = CStr(MsgBoxResult.No) Then
                auth = False
                CheckBox_MAIL.Checked = False
            Else
                auth = True
            End If
        End If
        cbSSL.Enabled = auth
        tbMdpSMTP.Enabled = auth
        TextBox_SMTP.Enabled = auth
        TextBox_Port.Enabled = auth
        TextBox_Adresse.Enabled = auth

    End Sub

    Private Sub TextBox_Adresse_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox_Adresse.TextChanged
        btOK.Tag = True
    End Sub

    Private Sub TextBox_Port_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox_Port.TextChanged
        btOK.Tag = True
    End Sub

    Private Sub TextBox_SMTP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox_SMTP.TextChanged
        btOK.Tag = True
    End Sub

    Private Sub CheckBox_MAIL_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox_MAIL.CheckedChanged
        btOK.Tag = True
    End Sub

	Private Sub CheckBox_MAIL_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox_MAIL.CheckStateChanged
        btOK.Tag = True
    End Sub
	Private Sub TextBox_CPS_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        btOK.Tag = True
    End Sub
	Private Sub TextBox_Vitale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        btOK.Tag = True
    End Sub
	Private Sub TextBox_CPS_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
	End Sub
	Private Sub TextBox_Vitale_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
	End Sub

 
	''' <summary>
	''' All MsOrdo choices, both paths and their browse buttons are enabled or disabled together
	''' with the checkbox.
	''' </summary>
	Private Sub CheckBox_msordo_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox_msordo.CheckedChanged
        RadioButton_msordo1.Enabled = CheckBox_msordo.Checked
        RadioButton_msordo2.Enabled = CheckBox_msordo.Checked
        RadioButton_msordo3.Enabled = CheckBox_msordo.Checked
        TextBox_msordo.Enabled = CheckBox_msordo.Checked
        Button_msordo.Enabled = CheckBox_msordo.Checked
        TextBox_exemsordo.Enabled = CheckBox_msordo.Checked
        Button_exemsordo.Enabled = CheckBox_msordo.Checked
        btOK.Tag = True
    End Sub

	Private Sub RadioButton_msordo1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton_msordo1.CheckedChanged
    btOK.Tag = True
  End Sub

	Private Sub RadioButton_msordo2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton_msordo2.CheckedChanged
    btOK.Tag = True
  End Sub

  Private Sub RadioButton_msordo3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton_msordo3.CheckedChanged
    btOK.Tag = True
  End Sub

  Private Sub TabMSordo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    btOK.Tag = True
  End Sub

  Private Sub Button_msordo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_msordo.Click
		' Cancelling or returning an empty path leaves TextBox_msordo unchanged.
		With MDIForm1.CMDialog1FolderBrowser
			.Description = "Dossier de MsOrdo"
			.RootFolder = System.Environment.SpecialFolder.MyComputer
			If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
			If Len(.SelectedPath) = 0 Then Exit Sub
			TextBox_msordo.Text = .SelectedPath
		End With
	End Sub

	Private Sub TextBox_msordo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox_msordo.TextChanged
        btOK.Tag = True
    End Sub
	Private Sub TextBox_exemsordo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox_exemsordo.TextChanged
        btOK.Tag = True
    End Sub

	Private Sub Button_exemsordo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_exemsordo.Click
		' This uses the folder browser, so TextBox_exemsordo receives a folder path.
		With MDIForm1.CMDialog1FolderBrowser
			.Description = "Ligne de commande de la Messagerie Santé"
			.RootFolder = System.Environment.SpecialFolder.MyComputer
			If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
			If Len(.SelectedPath) = 0 Then Exit Sub
			TextBox_exemsordo.Text = .SelectedPath
		End With
	End Sub
	Private Sub CheckActiverINSI_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckActiverINSI.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub Label17_Click(sender As Object, e As EventArgs) Handles Label17.Click

    End Sub

    Private Sub btRecupMails_Click(sender As Object, e As EventArgs) Handles btRecupMails.Click
        Dim configIni As String = teleservices_dossier_patient.getConfigIniMsSante
        accesMSSante.initialiserService(configIni, Nothing, Nothing, Nothing)
        ' GetPrivateProfileString returns the number of characters copied, and Left cuts the space
        ' padding. A stored list longer than the 5000-character buffer comes back cut short.
        Dim mails As String = Space(5000)
        Dim ll As Integer = GetPrivateProfileString("MsSante", "emails", "", mails, mails.Length, configIni)
        mails = Microsoft.VisualBasic.Left(mails, ll)

        ListView1.Clear()
        ListView1.Font = New Font("Arial", 12, FontStyle.Regular)

        ' These starting widths are replaced after filling by 15, 70 and 25 percent of the list
        ' width. For example, a width of 400 gives 60, 280 and 100.
        Me.ListView1.Columns.Add("Activé", 15, HorizontalAlignment.Center)
        Me.ListView1.Columns.Add("Email", 70, HorizontalAlignment.Left)
        Me.ListView1.Columns.Add("Praticien", 25, HorizontalAlignment.Left)


        ListView1.View = View.Details

        Dim ret = accesMSSante.rechercherMailsMedecin()

        ' The stored list read above is passed in so that addresses already known keep their on or
        ' off state in the rebuilt list.
        ajouterMailsListe(ret, mails)
        Me.ListView1.Columns(0).Width = Me.ListView1.Width * 15 / 100
        Me.ListView1.Columns(1).Width = Me.ListView1.Width * 70 / 100
        Me.ListView1.Columns(2).Width = Me.ListView1.Width * 25 / 100

        btOK.Tag = True
    End Sub
    ''' <summary>
    ''' Each directory entry gives one row: an empty first column, the address, then G_IdentUser as
    ''' the practitioner. A row is checked when the old string holds that address either alone or
    ''' followed by ":1". For example, "a@x:1, b@x:0, c@x" checks a@x and c@x but not b@x. The Trim
    ''' lets spaces after commas still match.
    ''' </summary>
    Sub ajouterMailsListe(ByRef ret As List(Of DMPLibrary.Tools.CDAReader.annuaireSante), ByRef oldMailsStr As String)
        For Each recup In ret 'celui en cours
            Dim item As New ListViewItem
            item.SubItems.Add(recup.mailMsSante)
            For Each entree In oldMailsStr.Split(",")
                Dim tblOld() As String = Trim(entree).Split(":")
                If tblOld(0) = recup.mailMsSante AndAlso (tblOld.Length < 2 OrElse tblOld(1) = "1") Then item.Checked = True
            Next
            item.SubItems.Add(G_IdentUser)
            ListView1.Items.Add(item)
        Next
    End Sub

    Sub enregistreMSSante()
        'on enregistre la liste de mail est d'activation
        Dim mailEnreg As String = ""

        'on vérifie s'il y a tjrs la boite principale
        If Me.ListView1.Items.Count = 0 And tbMailMssante.Text.Length > 0 Then
            Dim mails As New List(Of DMPLibrary.Tools.CDAReader.annuaireSante)
            mails.Add(New DMPLibrary.Tools.CDAReader.annuaireSante)
            mails(0).mailMsSante = tbMailMssante.Text
            ajouterMailsListe(mails, "")
        End If

        ' Builds "address:flag[:practitioner]" entries joined by commas, for example
        ' "a@x:1:DR,b@x:0". Rows loaded from an entry without a practitioner have only two
        ' subitems, so no third part is added for them.
        For i = 0 To ListView1.Items.Count - 1
            If i > 0 Then mailEnreg &= ","
            Dim item = ListView1.Items.Item(i)
            If item.Checked = True Then
                mailEnreg &= item.SubItems(1).Text & ":1"
            Else
                mailEnreg &= item.SubItems(1).Text & ":0"
            End If
            If item.SubItems.Count > 2 Then
                mailEnreg &= ":" & item.SubItems(2).Text
            End If
        Next
        ' The address list, login and password go to the MSSanté config file. The return address
        ' also goes there, under a key that has G_IdentUser appended, so each user keeps their
        ' own.
        Dim configIni As String = teleservices_dossier_patient.getConfigIniMsSante
        WritePrivateProfileString("MsSante", "emails", mailEnreg, configIni)
        WritePrivateProfileString("MsSante", "emailsUser", tbMailMssante.Text, configIni)
        WritePrivateProfileString("MsSante", "emailsPass", tbPass.Text, configIni)

        ' The frequency is written only when an entry is selected; getNbJoursMaj turns the index
        ' into the stored value.
        If Not cbFreqMajAutoAnnuaire.SelectedIndex < 0 Then
            x = WritePrivateProfileString("general", "freqMajAutoAnnuaire", getNbJoursMaj(cbFreqMajAutoAnnuaire.SelectedIndex), Filenameini)
        End If
        WritePrivateProfileString("general", "emetteursDeConfiance", tbEmetteurs.Text, Filenameini)

        WritePrivateProfileString("general", "adresseRetourMsSante" & G_IdentUser, tbAdresseRetourMsSante.Text, configIni)

        ' The Integer 1 or 0 from IIf is converted to the string "1" or "0" when passed as the
        ' value.
        WritePrivateProfileString("general", "alerterResultatRecu", IIf(cbResultatRecu.Checked, 1, 0), Filenameini)
        WritePrivateProfileString("general", "prescMsSante", IIf(cbPrescMssante.Checked, 1, 0), Filenameini)
        WritePrivateProfileString("general", "courriersMsSante", IIf(cbCourriersMssante.Checked, 1, 0), Filenameini)
    End Sub

    ''' <summary>
    ''' Fills the MSSanté group from the two ini files. Each stored entry
    ''' "address[:flag[:practitioner]]" becomes a row. A bare address is checked, and so is a flag
    ''' of "1". An entry without a practitioner gets no third subitem.
    ''' </summary>
    Sub afficheMSSante()
        GroupBoxMsSante.Visible = True
        ListView1.Clear()
        ListView1.Font = New Font("Arial", 12, FontStyle.Regular)

        Me.ListView1.Columns.Add("Activé", 15, HorizontalAlignment.Center)
        Me.ListView1.Columns.Add("Email", 70, HorizontalAlignment.Left)
        Me.ListView1.Columns.Add("Praticien", 25, HorizontalAlignment.Left)


        ListView1.View = View.Details
        cbResultatRecu.Checked = IIf(GetPrivateProfileInt("general", "alerterResultatRecu", 0, Filenameini) = 1, True, False)
        cbPrescMssante.Checked = IIf(GetPrivateProfileInt("general", "prescMsSante", 0, Filenameini) = 1, True, False)
        cbCourriersMssante.Checked = IIf(GetPrivateProfileInt("general", "courriersMsSante", 0, Filenameini) = 1, True, False)
        Dim configIni As String = teleservices_dossier_patient.getConfigIniMsSante
        Dim l As Integer
        l = GetPrivateProfileInt("MsSante", "active", 0, configIni)
        Dim mails As String = Space(5000)
        l = GetPrivateProfileString("MsSante", "emails", "", mails, mails.Length, configIni)
        mails = Microsoft.VisualBasic.Left(mails, l)
        Dim D_mails As Boolean = False
        Dim tbl_mail() As String = mails.Split(",")
        For i = 0 To tbl_mail.Length - 1
            ' Entries are trimmed so that "a@x, b@x" splits into clean addresses. Empty entries
            ' and entries with an empty address are skipped.
            tbl_mail(i) = Trim(tbl_mail(i)) 'Trim ajouté le 20-02-2023
            If tbl_mail(i).Length > 0 Then
                Dim tbl() As String = tbl_mail(i).Split(":")
                If tbl(0).Length > 0 Then
                    Dim item As New ListViewItem
                    item.SubItems.Add(tbl(0))
                    D_mails = True
                    If tbl.Length > 1 Then 'on account la présence de la colonne praticien
                        If tbl(1) = "1" Then
                            item.Checked = True
                        Else
                            item.Checked = False
                        End If
                        If tbl.Length > 2 Then
                            item.SubItems.Add(tbl(2))
                        End If
                    Else 'Compatibilité arvec le mode precedent
                        item.Checked = True
                    End If
                    ListView1.Items.Add(item)
                End If
            End If
        Next

        'on recupere les informations pour la recup des mails s'ils ont ete perdus
        Dim configIniHP As String = teleservices_dossier_patient.getConfigIniHPrim

        Dim Emetteurs As String = Space(255)
        l = GetPrivateProfileString("general", "emetteursDeConfiance", "", Emetteurs, 255, configIni)
        tbEmetteurs.Text = Microsoft.VisualBasic.Left(Emetteurs, l)

        Dim chaine As String = Space(255)
        l = GetPrivateProfileString("MsSante", "emailsUser", "", chaine, 255, configIni)
        tbMailMssante.Text = Microsoft.VisualBasic.Left(chaine, l)
        l = GetPrivateProfileString("MsSante", "emailsPass", "", chaine, 255, configIni)
        tbPass.Text = Microsoft.VisualBasic.Left(chaine, l)
        Dim idDOC As String = Space(255)
        l = GetPrivateProfileString("licence", "identdoc", "", idDOC, 250, Filenameini)
        Dim idocStr As String = Microsoft.VisualBasic.Left(idDOC, l)
        ' When the licence section holds an identdoc, the fetch button is disabled and the list
        ' greyed.
        If idocStr.Length > 0 Then 'on deteste le bouton
            btRecupMails.Enabled = False
            ListView1.BackColor = Color.LightGray
        Else
            btRecupMails.Enabled = True
            ListView1.BackColor = Color.White
        End If

        If Not D_mails Then  'on recherche les icit'
            ' When no address was stored, the addresses found for idocStr are added. Nothing
            ' stored matches them, so they normally start unchecked.
            Dim ret = accesMSSante.rechercherMailsMedecinParId(idocStr)

            ajouterMailsListe(ret, mails)
        End If

        Me.ListView1.Columns(0).Width = Me.ListView1.Width * 15 / 100
        Me.ListView1.Columns(1).Width = Me.ListView1.Width * 70 / 100
        Me.ListView1.Columns(2).Width = Me.ListView1.Width * 25 / 100
    End Sub

    Private Sub rbInterne_CheckedChanged(sender As Object, e As EventArgs) Handles rbInterne.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub tbAdresseRetourMsSante_TextChanged(sender As Object, e As EventArgs) Handles tbAdresseRetourMsSante.TextChanged
        btOK.Tag = True
    End Sub

    Private Sub cbFreqMajAutoAnnuaire_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbFreqMajAutoAnnuaire.SelectedIndexChanged
        btOK.Tag = True
    End Sub

    Private Sub cbNumSerieCPS_CheckedChanged(sender As Object, e As EventArgs) Handles cbNumSerieCPS.CheckedChanged
        ' Returns during loading so that loadini can set the box without enumerating readers.
        ' Readers named "Identiv uTrust 4701 F CL Reader 0" or containing "CLESS slot" are left
        ' out. When checked, the combo lists each distinct non-empty reader serial. When
        ' unchecked, it lists reader names plus G_resCPS, which is then selected.
        If ouvreForm Then Exit Sub
        Dim Listecle As New List(Of String)
        Dim lectLinAvecSerial As New List(Of String)
        Dim ListeReaders As List(Of String)


        Dim nfc As TLSi_AssertionLibrary2.NFCReader = New TLSi_AssertionLibrary2.NFCReader(Nothing)
        ListeReaders = nfc.GetReadersList()


        If ListeReaders.Count > 0 Then
            For Each Reader In ListeReaders
                If Reader = "Identiv uTrust 4701 F CL Reader 0" Or Reader.Contains("CLESS slot") Then
                Else
                    lectLinAvecSerial.Add(Reader)
                    If cbNumSerieCPS.Checked Then
                        Dim numSerieLin As String = nfc.GetReaderSerial(Reader)
                        If Not Listecle.Contains(numSerieLin) And numSerieLin.Length > 0 Then
                            Listecle.Add(numSerieLin)
                        End If
                    End If
                End If
            Next
        End If
        comboListeCPS.Items.Clear()
        ' Lets the emptied combo repaint before it is refilled.
        Application.DoEvents()
        If cbNumSerieCPS.Checked Then
            For Each cle In Listecle
                comboListeCPS.Items.Add(cle)
            Next
        Else
            For Each lect In lectLinAvecSerial
                comboListeCPS.Items.Add(lect)
            Next
            If Not comboListeCPS.Items.Contains(G_resCPS) Then
                comboListeCPS.Items.Add(G_resCPS)
            End If
            comboListeCPS.Text = G_resCPS
        End If


        btOK.Tag = True

    End Sub

    Private Sub cbNumSerieVitale_CheckedChanged(sender As Object, e As EventArgs) Handles cbNumSerieVitale.CheckedChanged
        ' This handler mirrors the CPS handler above, using the Vitale combo and G_resVitale.
        If ouvreForm Then Exit Sub
        Dim Listecle As New List(Of String)
        Dim lectLinAvecSerial As New List(Of String)
        Dim ListeReaders As List(Of String)


        Dim nfc As TLSi_AssertionLibrary2.NFCReader = New TLSi_AssertionLibrary2.NFCReader(Nothing)
        ListeReaders = nfc.GetReadersList()


        If ListeReaders.Count > 0 Then
            For Each Reader In ListeReaders
                If Reader = "Identiv uTrust 4701 F CL Reader 0" Or Reader.Contains("CLESS slot") Then
                Else
                    lectLinAvecSerial.Add(Reader)
                    If cbNumSerieVitale.Checked Then
                        Dim numSerieLin As String = nfc.GetReaderSerial(Reader)
                        If Not Listecle.Contains(numSerieLin) And numSerieLin.Length > 0 Then
                            Listecle.Add(numSerieLin)
                        End If
                    End If
                End If
            Next
        End If
        comboListeVitale.Items.Clear()
        Application.DoEvents()
        If cbNumSerieVitale.Checked Then
            For Each cle In Listecle
                comboListeVitale.Items.Add(cle)
            Next
        Else
            For Each lect In lectLinAvecSerial
                comboListeVitale.Items.Add(lect)
            Next
            If Not comboListeVitale.Items.Contains(G_resVitale) Then
                comboListeVitale.Items.Add(G_resVitale)
            End If
            comboListeVitale.Text = G_resVitale
        End If
        btOK.Tag = True
    End Sub

    Private Sub cbIntegrerVSM_CheckedChanged(sender As Object, e As EventArgs) Handles cbIntegrerVSM.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub comboListeCPS_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboListeCPS.SelectedIndexChanged
        btOK.Tag = True
    End Sub

    Private Sub comboListeVitale_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboListeVitale.SelectedIndexChanged
        btOK.Tag = True
    End Sub

    Private Sub ListView1_KeyDown(sender As Object, e As KeyEventArgs) Handles ListView1.KeyDown
        ' Delete removes the selected addresses from the list only. The stored list changes when
        ' savini calls enregistreMSSante, which it does only while RadioButton1 is checked.
        If e.KeyCode = Keys.Delete Then
            If Not ListView1.SelectedItems Is Nothing Then

                For Each item As ListViewItem In ListView1.SelectedItems
                    ListView1.Items.Remove(item)
                    btOK.Tag = True
                Next
            End If
        End If
    End Sub

    Private Sub CheckPSC_CheckedChanged(sender As Object, e As EventArgs) Handles CheckPSC.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub cbEnvoiAutoDMP_CheckedChanged(sender As Object, e As EventArgs) Handles cbEnvoiAutoDMP.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub cbCourriersMssante_CheckedChanged(sender As Object, e As EventArgs) Handles cbCourriersMssante.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub cbPrescMssante_CheckedChanged(sender As Object, e As EventArgs) Handles cbPrescMssante.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub cbResultatRecu_CheckedChanged(sender As Object, e As EventArgs) Handles cbResultatRecu.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub comboListeCPS_TextChanged(sender As Object, e As EventArgs) Handles comboListeCPS.TextChanged
        btOK.Tag = True
    End Sub

    Private Sub comboListeVitale_TextChanged(sender As Object, e As EventArgs) Handles comboListeVitale.TextChanged
        btOK.Tag = True
    End Sub
End Class
