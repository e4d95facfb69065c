Partial Class formparamLien

    ''' <summary>True while loadini fills the screen, so that the change handlers store nothing.</summary>
    Private ouvreForm As Boolean = False

    ''' <summary>
    ''' Sets ouvreForm for the duration of loadini so that cbNumSerieCPS_CheckedChanged and
    ''' cbNumSerieVitale_CheckedChanged return at once instead of querying the card readers while
    ''' the saved values are being put on screen.
    ''' </summary>
    Private Sub formparamLien_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ouvreForm = True
        loadini()
        ouvreForm = False
        ' The other change handlers do not test ouvreForm and set btOK.Tag to True as loadini
        ' fills the controls, so the flag is cleared afterwards to mark the screen as holding no
        ' unsaved change.
        btOK.Tag = False
    End Sub

    ''' <summary>
    ''' Every key written through this helper goes to Filenameini; only enregistreMSSante writes
    ''' some keys to the separate MSSanté config file.
    ''' </summary>
    Private Sub ecrire(ByVal section As String, ByVal cle As String, ByVal valeur As String)
        WritePrivateProfileString(section, cle, valeur, Filenameini)
    End Sub

    ''' <summary>Writes back what loadini reads: network share, card readers, agenda list, mail, DMP, INSi, MSSanté and MsOrdo links.</summary>
    Sub savini()
        ecrire("net", "destdrive", combo20.Text)
        ecrire("net", "sourcepath", Text30.Text)
        ecrire("net", "username", Text31.Text)
        ecrire("net", "password", MaskedTextBox1.Text)

        ' Card readers.
        ecrire("option", "lecteur", IIf(Checklecteur.Checked, "yes", "no"))
        ' The matching global is updated next to each key so that running code sees the new value
        ' without rereading the file.
        g_lecteur_vital = Checklecteur.Checked
        ecrire("option", "MAJ_VIT_MC", IIf(checkmc.Checked, "yes", "no"))
        g_modecache = checkmc.Checked
        ecrire("option", "MAJ_VIT_Ad", IIf(Checka.Checked, "yes", "no"))
        g_maj_adresse = Checka.Checked
        ecrire("option", "MAJ_VIT_Pr", IIf(Checkp.Checked, "yes", "no"))
        g_maj_prenom = Checkp.Checked
        ' SelectedIndex is -1 when nothing is chosen; the key is then not written and keeps
        ' whatever value the file already had.
        If ComboLecteur.SelectedIndex >= 0 Then ecrire("option", "typelecteur", CStr(ComboLecteur.SelectedIndex))
        ecrire("option", "lectureCPS", IIf(Checkcps.Checked, "yes", "no"))
        ' When the serial-number box is unchecked, an empty string is stored rather than the combo
        ' text.
        ecrire("general", "serialCPS", IIf(cbNumSerieCPS.Checked, comboListeCPS.Text, ""))
        ecrire("general", "serialVitale", IIf(cbNumSerieVitale.Checked, comboListeVitale.Text, ""))
        ecrire("general", "detectionAutoLecteurs", IIf(cbAutoDetectLecteurs.Checked, "1", "0"))

        ' Agenda list in the record, only when the agenda is installed.
        If Frame_lienag.Enabled Then
            ' These three keys are written only while Frame_lienag is enabled; otherwise the
            ' values already in the file stay untouched.
            ecrire("dossier", "listeag", IIf(SSCheck10.Checked, "yes", "no"))
            ecrire("dossier", "listeagrdv", IIf(CheckSiRDV.Checked, "1", "0"))
            ecrire("dossier", "listeagcolor", IIf(CheckColorAgenda.Checked, "1", "0"))
        End If

        ' Mail.
        ecrire("MAIL", "lien", IIf(CheckBox_MAIL.Checked, "1", "0"))
        ecrire("MAIL", "SMTP", TextBox_SMTP.Text)
        ecrire("MAIL", "Port", TextBox_Port.Text)
        ecrire("MAIL", "Adresse", TextBox_Adresse.Text)
        ecrire("MAIL", "Smtppassword", tbMdpSMTP.Text)
        ecrire("MAIL", "enableSMTPSSL", IIf(cbSSL.Checked, "1", "0"))
        ecrire("MAIL", "MsSante", IIf(RadioButton1.Checked, "1", "0"))
        ' The address list and other MSSanté settings are saved only when RadioButton1 is checked.
        If RadioButton1.Checked Then enregistreMSSante()

        ' DMP.
        ecrire("DMP", "lien", IIf(CheckActiverDMP.Checked, "1", "0"))
        ecrire("DMP", "mdb", text_bdDMP.Text)
        ecrire("DMP", "webPSType", IIf(rbExterne.Checked, "1", "0"))
        ecrire("DMP", "envoiAutoDMP", IIf(cbEnvoiAutoDMP.Checked, "1", "0"))
        ecrire("DMP", "connectionSecreteParDefaut", IIf(cbConnectionSecreteParDefaut.Checked, "1", "0"))
        ecrire("DMP", "envoiDMPSansAutorisation", IIf(cbEnvoiDMPSansAut.Checked, "1", "0"))
        ' Val keeps only the leading number, so "15j" is stored as "15" and an empty or
        ' non-numeric box as "0".
        ecrire("DMP", "delaiEnvoiDMP", CStr(Val(tbDelaiDMP.Text)))
        ecrire("DMP", "nouveauPatientAppelerVSM", IIf(cbIntegrerVSM.Checked, "1", "0"))
        ecrire("DMP", "recupDocDMP", IIf(cbRecupDocsDMP.Checked, "1", "0"))

        ' INSi and the ApCV status (1 qualified, 2 fetched, 0 neither).
        ecrire("INSI", "lien", IIf(CheckActiverINSI.Checked, "1", "0"))
        ecrire("INSI", "APCV_Statut", IIf(rbAPCVQualifie.Checked, "1", IIf(rbAPCVRecupere.Checked, "2", "0")))

        ' MsOrdo: 0 off, else 1, 2 or 3 as the three choices.
        If CheckBox_msordo.Checked Then
            If RadioButton_msordo1.Checked Then
                ecrire("MsOrdo", "lien", "1")
                g_MsOrdo = 1
            ElseIf RadioButton_msordo3.Checked Then
                ecrire("MsOrdo", "lien", "3")
                g_MsOrdo = 2
            Else
                ecrire("MsOrdo", "lien", "2")
                g_MsOrdo = 3
            End If
        Else
            ecrire("MsOrdo", "lien", "0")
            g_MsOrdo = 0
        End If
        ' Both paths are written even when MsOrdo is off, so they are still there if it is
        ' switched on again.
        ecrire("MsOrdo", "pathini", TextBox_msordo.Text)
        ecrire("MsOrdo", "pathexe", TextBox_exemsordo.Text)

        ecrire("option", "PSC", IIf(CheckPSC.Checked, "1", "0"))
        ecrire("option", "CIBA", IIf(CheckCIBA.Checked, "1", "0"))
        ' Raises the dirty flag on Formparam's OK button, but only when that form is loaded.
        If is_form_load("Formparam", False) Then Formparam.cmdOK.Tag = True
        ' Cleared last because everything on this screen has now been written.
        btOK.Tag = False
    End Sub
End Class
