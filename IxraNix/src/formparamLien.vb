' Loads link and interface settings from the INI file named by Filenameini into the controls of
' this settings form. On closing, it asks whether to save them through savini. Each string setting
' is read into a space-filled buffer with GetPrivateProfileString, and the returned character
' count is used with Strings.Left to cut off the unused padding; integer settings come from
' GetPrivateProfileInt. Change handlers set btOK.Tag to True as a modified flag, loadini resets it
' to False once all controls are filled, and the FormClosing handler prompts only while it is
' True. Some sections also depend on shared globals such as g_lecteur_vital, g_modecache,
' g_maj_adresse and g_maj_prenom.
Option Strict Off
Option Explicit On
Imports System.Collections.Generic
Imports TLSi_AssertionLibrary2

Partial Friend Class formparamLien
    Inherits System.Windows.Forms.Form

	Public Sub loadini()
		' Resume Next in the handler at the end skips a failing statement and carries on with the
		' next one, so one bad key or control does not stop the rest of the form from being
		' filled.
		On Error GoTo loadinildgs_Err
		
		Dim Value As String
        Dim Length As Integer
		
		' AppnameIni is a shared variable used as the section name for the reads below until it is
		' set to "FMagenda" further down; the other sections are passed as literals.
		AppnameIni = "net"

        ' The buffer must be pre-filled because the API writes into it. The returned length is the
        ' number of characters copied, so Left(Value, Length) drops the leftover spaces: a
        ' 5-character value in a 255-space buffer yields just those 5 characters.
        Value = Space(255)
		Length = GetPrivateProfileString(AppnameIni, "destdrive", " ", Value, 255, Filenameini)
		combo20.Text = Strings.Left(Value, Length)

        Value = Space(255)
		Length = GetPrivateProfileString(AppnameIni, "sourcepath", "\\_\_ ", Value, 255, Filenameini)
		Text30.Text = Strings.Left(Value, Length)
        Value = Space(255)
		Length = GetPrivateProfileString(AppnameIni, "username", "\\_\_ ", Value, 255, Filenameini)
		Text31.Text = Strings.Left(Value, Length)
        Value = Space(255)
		Length = GetPrivateProfileString(AppnameIni, "password", "", Value, 255, Filenameini)
		Value = Strings.Left(Value, Length)
		MaskedTextBox1.Text = Strings.Left(Value, Length)
        ' Value has already been cut to the returned length, so only an exact "yes" ticks
        ' SSCheck3; any other stored text leaves it unticked.
        If Value = "yes" Then
            SSCheck3.Checked = True
        Else
            SSCheck3.Checked = False
        End If

        ' Reader options are enabled only when the shared g_lecteur_vital flag is set. Setting the
        ' checkbox here also raises Checklecteur_CheckStateChanged, which applies the same
        ' enabling and marks the form as modified.
        If g_lecteur_vital = True Then
            checklecteur.CheckState = System.Windows.Forms.CheckState.Checked
            Checka.Enabled = True
            Checkp.Enabled = True
            checkmc.Enabled = True
            ComboLecteur.Enabled = True
            Label1.Enabled = True

            SSPanel1.Enabled = True
            SSPanel2.Enabled = True
            Checkcps.Enabled = True

        Else
            checklecteur.CheckState = System.Windows.Forms.CheckState.Unchecked
            Checka.Enabled = False
            Checkp.Enabled = False
            checkmc.Enabled = False
            ComboLecteur.Enabled = False
            Label1.Enabled = False

            SSPanel1.Enabled = False
            SSPanel2.Enabled = False

            Checkcps.Enabled = False
        End If


        Value = Space(255)

        Dim cpsNum As String = ""
        Dim vitaleNum As String = ""
        ' cpsNum and vitaleNum are passed to getCards and are used below only as extra list
        ' entries when no serial number is configured.
        Teleservices.Vitale_function.getCards(cpsNum, vitaleNum)

        Dim cpsSerial = ""
        Dim vitaleSerial = ""
        Dim pstrvalue As String = Space(255)
        ' The shared "serial" key sets both the CPS and the Vitale serial, then "serialCPS" and
        ' "serialVitale" override each one separately. With serial=A and serialCPS=B, the CPS
        ' serial becomes B and the Vitale serial stays A. A zero return means the key is absent or
        ' empty and keeps the earlier value.
        Dim intNum As Integer = GetPrivateProfileString("general", "serial", "", pstrvalue, 255, Filenameini)
        If intNum > 0 Then
            cpsSerial = Strings.Left(pstrvalue, intNum)
            vitaleSerial = cpsSerial
        End If
        intNum = GetPrivateProfileString("general", "serialCPS", "", pstrvalue, 255, Filenameini)
        If intNum > 0 Then
            cpsSerial = Strings.Left(pstrvalue, intNum)
        End If
        intNum = GetPrivateProfileString("general", "serialVitale", "", pstrvalue, 255, Filenameini)
        If intNum > 0 Then
            vitaleSerial = Strings.Left(pstrvalue, intNum)
        End If
        cbAutoDetectLecteurs.Checked = (GetPrivateProfileInt("general", "detectionAutoLecteurs", 0, Filenameini) = 1)

        Dim listeNumCPS As List(Of String) = New List(Of String)
        Dim listeNoNumCPS As List(Of String) = New List(Of String)

        Dim nfcR As NFCReader = New NFCReader(Nothing)
        Dim readerList As List(Of String) = nfcR.GetReadersList
        If readerList.Count > 0 Then
            ' Each reader goes into the name list except the one matched by its exact name and any
            ' whose name contains "CLESS slot". Its serial is queried only when some serial is
            ' configured, and is added only if non-empty and not already present, so listeNumCPS
            ' holds distinct serials.
            For Each r As String In readerList
                If r = "Identiv uTrust 4701 F CL Reader 0" Or r.Contains("CLESS slot") Then
                    Continue For
                End If
                listeNoNumCPS.Add(r)
                If cpsSerial.Length > 0 Or vitaleSerial.Length > 0 Then
                    Dim numserie = nfcR.GetReaderSerial(r)
                    If Not listeNumCPS.Contains(numserie) And numserie.Length > 0 Then
                        listeNumCPS.Add(numserie)
                    End If
                End If
            Next
        End If

        ' populating cpsListBox
        comboListeCPS.Items.Clear()
        Application.DoEvents()
        ' With a configured CPS serial, the box shows that serial and offers reader serials.
        ' Otherwise it offers reader names plus cpsNum and G_resCPS, each added only if not
        ' already listed. The Vitale combo below is filled the same way from the same two lists.
        If cpsSerial.Length > 0 Then
            comboListeCPS.Text = cpsSerial
            cbNumSerieCPS.Checked = True
            For Each s In listeNumCPS
                comboListeCPS.Items.Add(s)
            Next
        Else
            cbNumSerieCPS.Checked = False
            For Each s In listeNoNumCPS
                comboListeCPS.Items.Add(s)
            Next

            If Not comboListeCPS.Items.Contains(cpsNum) Then
                comboListeCPS.Items.Add(cpsNum)
            End If

            If Not comboListeCPS.Items.Contains(G_resCPS) Then
                comboListeCPS.Items.Add(G_resCPS)
            End If

        End If

        ' populating vitaleListBox
        comboListeVitale.Items.Clear()
        Application.DoEvents()


        If vitaleSerial.Length > 0 Then
            comboListeVitale.Text = vitaleSerial
            cbNumSerieVitale.Checked = True
            For Each s In listeNumCPS
                comboListeVitale.Items.Add(s)
            Next
        Else
            cbNumSerieVitale.Checked = False
            For Each s In listeNoNumCPS
                comboListeVitale.Items.Add(s)
            Next
            If Not comboListeVitale.Items.Contains(G_resVitale) Then
                comboListeVitale.Items.Add(G_resVitale)
            End If
            If Not comboListeVitale.Items.Contains(vitaleNum) Then
                comboListeVitale.Items.Add(vitaleNum)
            End If
        End If

        If g_modecache Then
            checkmc.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            checkmc.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If g_maj_adresse Then
            Checka.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Checka.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If g_maj_prenom Then
            Checkp.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Checkp.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ' The stored reader type index selects the combo entry; any type other than index 0 hides
        ' the serial selection panel, its labels and both reader combos.
        ComboLecteur.SelectedIndex = GetPrivateProfileInt("option", "typelecteur", 0, Filenameini)
        If ComboLecteur.SelectedIndex <> 0 Then
            SSPanel2.Visible = False
            SSPanel1.Text = ""
            Label11.Visible = False
            Label10.Visible = False
            comboListeCPS.Visible = False
            comboListeVitale.Visible = False
        End If

        Value = Space(255)
        Length = GetPrivateProfileString("option", "lectureCPS", "no", Value, 250, Filenameini)
        Value = Strings.Left(Value, Length)
        If Value = "yes" Then
            Checkcps.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Checkcps.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        '************************************************************
        '* Interfaces AG
        '************************************************************

        AppnameIni = "FMagenda"
        Value = Space(255)
        ' The agenda section is used only when its "installe" key is exactly "1". The "listeag"
        ' option under "dossier" then decides whether the RDV and colour checkboxes can be
        ' changed, as SSCheck10_Click also does.
        Length = GetPrivateProfileString(appnameini, "installe", "0", Value, 250, Filenameini)
        If Strings.Left(Value, Length) = "1" Then
            Frame_lienag.Enabled = True 'frame entourant tout

            Value = Space(255)
            Length = GetPrivateProfileString(appnameini, "agendainitiales", "", Value, 250, Filenameini)
            Label46.Text = Strings.Left(Value, Length)

            Value = Space(255)
            Length = GetPrivateProfileString("dossier", "listeag", "no", Value, 250, Filenameini)
            Value = Strings.Left(Value, Length)
            If Value = "yes" Then
                SSCheck10.Checked = True
            Else
                SSCheck10.Checked = False
                CheckSiRDV.Enabled = False
                CheckColorAgenda.Enabled = False
            End If


            Value = Space(255)
            Length = GetPrivateProfileString("dossier", "listeagrdv", "0", Value, 250, Filenameini)
            Value = Strings.Left(Value, Length)
            If Value = "0" Then
                CheckSiRDV.Checked = False
            Else
                CheckSiRDV.Checked = True
            End If

            ' A missing listeagcolor falls back to "1", so the colour option is ticked unless "0"
            ' is stored; listeagrdv above falls back to "0" and so starts unticked.
            Value = Space(255)
            Length = GetPrivateProfileString("dossier", "listeagcolor", "1", Value, 250, Filenameini)
            Value = Strings.Left(Value, Length)
            If Value = "0" Then
                CheckColorAgenda.Checked = False
            Else
                CheckColorAgenda.Checked = True
            End If

        Else
            Frame_lienag.Enabled = False
            SSCheck10.Enabled = False
            CheckColorAgenda.Enabled = True
        End If
        '---------------------------------------------------------------------------------------

        '************************************************************
        '* Gestion du mail
        '************************************************************
        TabPageMail.Visible = True
        Value = Space(255)
        Length = GetPrivateProfileString("MAIL", "lien", "0", Value, 250, Filenameini)
        Value = Strings.Left(Value, Length)
        ' Any MAIL lien value other than "0" ticks the mail box and enables the server, port,
        ' address, password and SSL fields.
        If Value = "0" Then
            CheckBox_MAIL.Checked = False
        Else
            CheckBox_MAIL.Checked = True
            TextBox_SMTP.Enabled = True
            cbSSL.Enabled = True
            tbMdpSMTP.Enabled = True
            TextBox_Port.Enabled = True
            TextBox_Adresse.Enabled = True
        End If

        Value = Space(255)
        Length = GetPrivateProfileString("MAIL", "SMTP", "", Value, 250, Filenameini)
        TextBox_SMTP.Text = Strings.Left(Value, Length)

        Value = Space(255)
        Length = GetPrivateProfileString("MAIL", "Port", "25", Value, 250, Filenameini)
        TextBox_Port.Text = Strings.Left(Value, Length)

        Value = Space(255)
        Length = GetPrivateProfileString("MAIL", "Adresse", "", Value, 250, Filenameini)
        TextBox_Adresse.Text = Strings.Left(Value, Length)

        Length = GetPrivateProfileString("MAIL", "Smtppassword", "", Value, 250, Filenameini)
        tbMdpSMTP.Text = Strings.Left(Value, Length)

        Length = GetPrivateProfileString("MAIL", "enableSMTPSSL", "0", Value, 250, Filenameini)
        cbSSL.Checked = IIf(Strings.Left(Value, Length) = 1, True, False)

        TabPageMail.Visible = True
        '**************************************************************************************

        Value = Space(255)
        Length = GetPrivateProfileString("MAIL", "lien", "0", Value, 250, Filenameini)
        Value = Strings.Left(Value, Length)
        If Value = "0" Then
            CheckBox_MAIL.Checked = False
        Else
            CheckBox_MAIL.Checked = True
        End If

        ' iniTls names a second INI file obtained from the teleservices library; the return
        ' address and the address list below are read from it, not from Filenameini.
        Dim iniTls = Teleservices.structures_publiques_generalesVB.teleservices_dossier_patient.getConfigIniMsSante()

        Label23.Visible = True
        Label24.Visible = True
        tbAdresseRetourMsSante.Visible = True
        cbFreqMajAutoAnnuaire.Visible = True
        ' The stored day count is turned into a combo index by getFreqMajIndex, so 30 days gives
        ' index 2.
        cbFreqMajAutoAnnuaire.SelectedIndex = getFreqMajIndex(GetPrivateProfileInt("general", "freqMajAutoAnnuaire", 0, Filenameini))


        Value = Space(255)
        ' The return address key is suffixed with G_IdentUser, so each user has their own entry; a
        ' non-zero length means that entry exists.
        Length = GetPrivateProfileString("general", "adresseRetourMsSante" & G_IdentUser, "", Value, 255, iniTls)
        If Length <> 0 Then
            tbAdresseRetourMsSante.Text = Strings.Left(Value, Length)
        Else
            ' Otherwise the "emails" list is parsed as comma-separated entries of the form
            ' address:flag, each trimmed, and the first entry whose flag is "1" becomes the
            ' address; "first:0, second:1" gives "second". Entries without a colon are ignored,
            ' and if none is flagged the text box keeps its current value.
            Dim listeAdresseStr As String = Space(5000)
            Length = GetPrivateProfileString("MsSante", "emails", "", listeAdresseStr, listeAdresseStr.Length, iniTls)
            listeAdresseStr = Strings.Left(listeAdresseStr, Length)
            Dim listeAdresse = listeAdresseStr.Split(",")
            For i As Integer = 0 To listeAdresse.Length - 1
                listeAdresse(i) = Trim(listeAdresse(i))
                If listeAdresse(i).Length > 0 Then
                    Dim adresseData = listeAdresse(i).Split(":")
                    If adresseData.Length > 1 Then
                        If adresseData(1) = "1" Then
                            tbAdresseRetourMsSante.Text = adresseData(0)
                            Exit For
                        End If
                    End If
                End If
            Next
        End If

        '************************************************************
        '* DMP
        '************************************************************
        Value = Space(255)
        Length = GetPrivateProfileString("DMP", "lien", "0", Value, 250, Filenameini)
        Value = Strings.Left(Value, Length)
        ' Any DMP lien value other than "0" ticks the DMP box and enables its database, instance
        ' and workstation fields and its button.
        If Value = "0" Then
            CheckActiverDMP.Checked = False
        Else
            CheckActiverDMP.Checked = True
            text_bdDMP.Enabled = True
            text_instanceDMP.Enabled = True
            text_posteDMP.Enabled = True
            _Command_des_1.Enabled = True
        End If

        Value = Space(255)
        ' When no mdb key is stored, the default is the folder returned by RecupererPath for
        ' varpathdb followed by dmp.mdb.
        Length = GetPrivateProfileString("DMP", "mdb", RecupererPath(varpathdb) & "dmp.mdb", Value, 250, Filenameini)
        text_bdDMP.Text = Strings.Left(Value, Length)

        Value = Space(255)
        Length = GetPrivateProfileString("DMP", "webPSType", "0", Value, 250, Filenameini)
        ' Only "1" selects the external option; any other value, or a missing key, selects the
        ' internal one.
        If Strings.Left(Value, Length) = "1" Then
            rbExterne.Checked = True
            rbInterne.Checked = False
        Else
            rbExterne.Checked = False
            rbInterne.Checked = True
        End If

        Value = Space(255)
        Length = GetPrivateProfileString("DMP", "envoiAutoDMP", "0", Value, 250, Filenameini)
        If Strings.Left(Value, Length) = "1" Then
            cbEnvoiAutoDMP.Checked = True
        Else
            cbEnvoiAutoDMP.Checked = False
        End If

        ' Both flags default to 1, so they start ticked when the keys are absent.
        If GetPrivateProfileInt("DMP", "connectionSecreteParDefaut", 1, Filenameini) = 1 Then
            cbConnectionSecreteParDefaut.Checked = True
        Else
            cbConnectionSecreteParDefaut.Checked = False
        End If

        If GetPrivateProfileInt("DMP", "envoiDMPSansAutorisation", 1, Filenameini) = 1 Then
            cbEnvoiDMPSansAut.Checked = True
        Else
            cbEnvoiDMPSansAut.Checked = False
        End If

        Value = Space(255)
        Length = GetPrivateProfileString("DMP", "delaiEnvoiDMP", "0", Value, 250, Filenameini)
        tbDelaiDMP.Text = Strings.Left(Value, Length)

        '**************************************************************************************
        '* ROFIM
        '**************************************************************************************
        SSTab1.TabPages.Remove(TabRofim)

        If GetPrivateProfileInt("INSI", "lien", 1, Filenameini) = 1 Then
            CheckActiverINSI.Checked = True
        Else
            CheckActiverINSI.Checked = False
        End If
        ' APCV_Statut 1 selects the qualified option and 2 the retrieved option; any other value
        ' leaves both radio buttons unchecked.
        If GetPrivateProfileInt("INSI", "APCV_Statut", 0, Filenameini) = 1 Then
            rbAPCVQualifie.Checked = True
            rbAPCVRecupere.Checked = False
        Else
            If GetPrivateProfileInt("INSI", "APCV_Statut", 0, Filenameini) = 2 Then
                rbAPCVQualifie.Checked = False
                rbAPCVRecupere.Checked = True
            Else
                rbAPCVQualifie.Checked = False
                rbAPCVRecupere.Checked = False
            End If
        End If

        If modeHAS Then
            CheckActiverINSI.Checked = True
        End If

        ' Without a reader, DMP is forced off and disabled. This must come before the INSI check
        ' below, which reads CheckActiverDMP.Checked.
        If Not g_lecteur_vital Then
            CheckActiverDMP.Checked = False
            CheckActiverDMP.Enabled = False
            Label14.ForeColor = Color.DimGray
        End If

        If GetPrivateProfileInt("DMP", "nouveauPatientAppelerVSM", 0, Filenameini) = 1 Then
            cbIntegrerVSM.Checked = True
        Else
            cbIntegrerVSM.Checked = False
        End If

        If GetPrivateProfileInt("DMP", "recupDocDMP", 1, Filenameini) = 1 Then
            cbRecupDocsDMP.Checked = True
        Else
            cbRecupDocsDMP.Checked = False
        End If

        'Reinitialization de l'affichage
        TabINSI.Visible = False
        TabINSI.Visible = True
        CheckActiverINSI.Enabled = True

        Value = Space(255)

        ' The INSI tick is read again from the same lien key as a string; any value other than "0"
        ' ticks it, replacing the state set above.
        Length = GetPrivateProfileString("INSI", "lien", "1", Value, 250, Filenameini)
        Value = Strings.Left(Value, Length)
        If Value = "0" Then
            CheckActiverINSI.Checked = False
        Else
            CheckActiverINSI.Checked = True
        End If

        LabelActiverINSI.Visible = False
        ' INSI requires both a reader and an active DMP link. If either is missing, the box is
        ' unticked and disabled, and LabelActiverINSI is shown.
        If Not g_lecteur_vital Or Not CheckActiverDMP.Checked Then
            CheckActiverINSI.Enabled = False
            CheckActiverINSI.Checked = False

            LabelActiverINSI.Visible = True
            Label18.ForeColor = Color.DimGray
        End If

        '*********************************************************************************
        '* Gestion de Messagerie Santé
        '*********************************************************************************
        Value = Space(255)
        Length = GetPrivateProfileString("MsOrdo", "lien", "0", Value, 250, Filenameini)
        Value = Strings.Left(Value, Length)
        ' MsOrdo lien "0" disables all MsOrdo controls and sets g_MsOrdo to 0.
        If Value = "0" Then
            CheckBox_msordo.Checked = False
            RadioButton_msordo1.Enabled = False
            RadioButton_msordo2.Enabled = False
            RadioButton_msordo3.Enabled = False
            TextBox_msordo.Enabled = False
            Button_msordo.Enabled = False
            g_MsOrdo = 0
        Else
            CheckBox_msordo.Checked = True
            RadioButton_msordo1.Enabled = True
            RadioButton_msordo2.Enabled = True
            RadioButton_msordo3.Enabled = True
            TextBox_msordo.Enabled = True
            Button_msordo.Enabled = True

            'RECUPERE LE MODE (POSTE ou SERVEUR)
            Value = Space(255)
            Length = GetPrivateProfileString("MsOrdo", "lien", "2", Value, 250, Filenameini)
            Value = Strings.Left(Value, Length)

            ' The lien value picks the mode. 1 gives the first radio button and g_MsOrdo 1; 3
            ' gives the third and g_MsOrdo 2; anything else gives the second and g_MsOrdo 3. So
            ' the stored number and g_MsOrdo differ for those last two modes.
            Select Case Value
                Case 1
                    RadioButton_msordo1.Checked = True
                    g_MsOrdo = 1
                Case 3
                    RadioButton_msordo3.Checked = True
                    g_MsOrdo = 2
                Case Else
                    RadioButton_msordo2.Checked = True
                    g_MsOrdo = 3
            End Select
        End If

        Value = Space(255)
        Length = GetPrivateProfileString("MsOrdo", "pathini", "c:\Depot\INI", Value, 250, Filenameini)
        TextBox_msordo.Text = Strings.Left(Value, Length)

        Value = Space(255)
        Length = GetPrivateProfileString("MsOrdo", "pathexe", "C:\Program Files (x86)\Messagerie Santé\Messagerie Santé.exe", Value, 250, Filenameini)
        TextBox_exemsordo.Text = Strings.Left(Value, Length)

        ' PSC defaults to off and CIBA to on when their keys are missing.
        CheckPSC.Checked = (GetPrivateProfileInt("option", "PSC", 0, Filenameini) = 1)

        CheckCIBA.Checked = (GetPrivateProfileInt("option", "CIBA", 1, Filenameini) = 1)

        ' Every control assignment above can raise a change handler that sets btOK.Tag to True.
        ' The flag is cleared only here, after loading, so closing without edits asks nothing.
        btOK.Tag = False

        ' MsSante defaults to 1, which selects RadioButton1 and calls afficheMSSante; any other
        ' value selects RadioButton2.
        If (GetPrivateProfileInt("MAIL", "MsSante", 1, Filenameini) = 1) Then
            'Application de Santé
            RadioButton1.Checked = True
            afficheMSSante()

        Else
            RadioButton2.Checked = True
        End If

        Exit Sub
loadinildgs_Err:
        Resume Next
	End Sub
	
	
	''' <summary>
	''' Both prompts run only when btOK.Tag shows that a change was made since loading.
	''' </summary>
	Private Sub formparamLien_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Cancel starts from the incoming value and is written back at the end, so it stays as the
		' caller set it unless a prompt changes it.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		If (btOK.Tag) Then
			If Text30.Text <> "" And Text30.Text <> "\\_\_" And Not System.IO.Directory.Exists(Text30.Text) Then
                ' This is shown for a path, other than empty or the placeholder, that does not exist. Yes saves, keeps
                ' the form open and returns to the first tab. No continues to the save prompt.
                g_MSG_titre = "Attention"
                g_MSG1 = "Le chemin : '" & Text30.Text & "' est incorrect ou inexistant!" & vbLf & vbCr & "Voulez-vous le corriger maintenant ?"
                DgDef = vbYesNo + vbExclamation
                Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
                Select Case Response
                    Case vbYes
                        savini()
                        eventArgs.Cancel = True
                        SSTab1.SelectedIndex = 0
                        Exit Sub
                    Case vbNo
                End Select
            End If
        End If
		' Yes saves through savini and then lets the form close; No closes it without saving.
		If (btOK.Tag) Then
			g_MSG_titre = My.Forms.FlashScreen.ChargerRessource(273)
            g_MSG1 = My.Forms.FlashScreen.ChargerRessource(263)
            DgDef = vbYesNo + vbExclamation
            Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
            Select Case Response
                Case vbYes
                    savini()
                Case vbCancel
                    Cancel = True
                Case vbNo
            End Select
        End If
        eventArgs.Cancel = Cancel

    End Sub
    ''' <summary>
    ''' Maps a stored day count to a frequency combo index using thresholds 7, 30, 180 and 360. 0 to
    ''' 6 days give 0, 7 to 29 give 1, 30 to 179 give 2, 180 to 359 give 3, and 360 or more give 4;
    ''' negative counts give 0.
    ''' </summary>
    Friend Shared Function getFreqMajIndex(nbJours As Integer) As Integer
        If nbJours < 7 Then
            Return 0
        ElseIf nbJours < 30 Then
            Return 1
        ElseIf nbJours < 180 Then
            Return 2
        ElseIf nbJours < 360 Then
            Return 3
        Else
            Return 4
        End If
    End Function

    ''' <summary>
    ''' Turns a combo index back into a day count that getFreqMajIndex maps to the same index; for
    ''' example, index 3 gives 183, which falls in 180 to 359 and returns 3. Any index outside 0 to
    ''' 4 gives 0.
    ''' </summary>
    Private Function getNbJoursMaj(index As Integer) As Integer
        Select Case index
            Case 0
                Return 0
            Case 1
                Return 7
            Case 2
                Return 30
            Case 3
                Return 183
            Case 4
                Return 365
            Case Else
                Return 0
        End Select
    End Function


    ''' <summary>
    ''' Ticking the agenda list option enables the RDV and colour checkboxes and unticking disables
    ''' them, matching what loadini sets when loading.
    ''' </summary>
    Private Sub SSCheck10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCheck10.Click
		btOK.Tag = True
        CheckSiRDV.Enabled = SSCheck10.Checked
        CheckColorAgenda.Enabled = SSCheck10.Checked
    End Sub

    ''' <summary>
    ''' This handler and the text, checkbox and combo handlers that follow only mark the form as
    ''' modified, so FormClosing will offer to save.
    ''' </summary>
    Private Sub CheckColorAgenda_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckColorAgenda.CheckStateChanged
        btOK.Tag = True
    End Sub

    Private Sub Combo20_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
		btOK.Tag = True
	End Sub
	
	Private Sub Text30_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text30.TextChanged
		btOK.Tag = True
	End Sub
	
	Private Sub Text31_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text31.TextChanged
		btOK.Tag = True
	End Sub

	Private Sub MaskedTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaskedTextBox1.TextChanged
		btOK.Tag = True
	End Sub
	
	Private Sub SSCheck3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCheck3.CheckedChanged
		btOK.Tag = True
	End Sub
	
	''' <summary>
	''' An empty string from GetNetworkFolders means the dialog was not confirmed, so the path box
	''' is left unchanged.
	''' </summary>
	Private Sub _Command_des_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim chemin As String = GetNetworkFolders(MDIForm1.CMDialog1FolderBrowser)
		If chemin <> "" Then
			Text30.Text = chemin
		End If
	End Sub


    ''' <summary>
    ''' Writes the dialog's non-public rootFolder field by reflection before showing it, then
    ''' returns the chosen path on OK and an empty string for any other result.
    ''' </summary>
    Public Shared Function GetNetworkFolders(ByVal oFolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog) As String
        ' Type the folder browser dialog to a variable so that we can reflect into it.
        Dim oType As Type = oFolderBrowserDialog.[GetType]()

        ' Get the hidden RootFolder field
        Dim oFieldInfo As System.Reflection.FieldInfo = oType.GetField("rootFolder", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)

        ' Set the folder browser dialog root folder to the Network. This will also return all the computers on the network
        oFieldInfo.SetValue(oFolderBrowserDialog, CType(18, Environment.SpecialFolder))

        ' Show the dialog
        If oFolderBrowserDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Return the selected path
            Return oFolderBrowserDialog.SelectedPath
        End If

        Return ""
    End Function



    ''' <summary>
    ''' Enables or disables every reader-related control to match the checkbox, including the serial
    ''' labels and both reader combos that loadini leaves untouched in its own enabling step.
    ''' </summary>
    Private Sub Checklecteur_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Checklecteur.CheckStateChanged
        Dim Etat As Boolean
        Etat = False
        btOK.Tag = True

        If Checklecteur.CheckState = System.Windows.Forms.CheckState.Checked Then
            Etat = True
        End If

        SSPanel1.Enabled = Etat
        SSPanel2.Enabled = Etat
        Label1.Enabled = Etat
        Checka.Enabled = Etat
        Checkp.Enabled = Etat
        CheckMC.Enabled = Etat
        ComboLecteur.Enabled = Etat
        Checkcps.Enabled = Etat

        SSPanel2.Enabled = Etat
        Label11.Enabled = Etat
        Label10.Enabled = Etat
        comboListeCPS.Enabled = Etat
        comboListeVitale.Enabled = Etat

    End Sub
    Private Sub CheckMC_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckMC.CheckStateChanged
        btOK.Tag = True
    End Sub

    Private Sub Checkp_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Checkp.CheckStateChanged
        btOK.Tag = True
    End Sub

    Private Sub Combo20_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        btOK.Tag = True
    End Sub

End Class
