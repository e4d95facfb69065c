Option Strict Off
Option Explicit On

' What the main window's start and menus call and no other file holds: the answers of the update
' and support-contract searches, the QR code and card reader callbacks, the background workers of
' the start and of the closing, the clock of the status bar and its "Plus d'infos" link.
Partial Friend Class MDIForm1

    ''' <summary>The update search is over: the menu tells how many updates can be applied.</summary>
    Public Sub retourMaj()
        Try
            If mAssistantMaj.erreurMaj OrElse mAssistantMaj.listeApplicables Is Nothing OrElse mAssistantMaj.listeApplicables.Count = 0 Then
                TSM_Maj.Visible = False
            Else
                TSM_Maj.Text = mAssistantMaj.listeApplicables.Count & " mise(s) à jour disponible(s)"
                TSM_Maj.Visible = True
            End If
        Catch ex As Exception
            Divers.Log("retourMaj : " & ex.Message)
        End Try
    End Sub

    ''' <summary>The support-contract search is over: the menu shows the end of the contract, or that none was found.</summary>
    Public Sub retourMajContrat()
        Try
            Dim contrat = mAssistantSupport.maCorrespondance
            If contrat Is Nothing Then
                TSM_Support.Text = "Contrat d'assistance : non trouvé"
            ElseIf IsDate(contrat.finPeriode) AndAlso CDate(contrat.finPeriode) < Today Then
                TSM_Support.Text = "Contrat d'assistance expiré le " & CDate(contrat.finPeriode).ToString("dd/MM/yyyy")
            Else
                TSM_Support.Text = "Contrat d'assistance jusqu'au " & contrat.finPeriode
            End If
            TSM_Support.Visible = True
        Catch ex As Exception
            Divers.Log("retourMajContrat : " & ex.Message)
        End Try
    End Sub

    ''' <summary>A QR code was read: an ePrescription number opens the ePrescription screen with it.</summary>
    Public Sub retour_qr_code()
        Try
            Dim id As String = TLSi_AssertionLibrary2.LectQrCode.lectQrCode_Instance.idPresc
            If id <> "" Then
                FormVisuEprescription.Show()
                FormVisuEprescription.Focus()
            End If
            rafraichirQrCode()
        Catch ex As Exception
            Divers.Log("retour_qr_code : " & ex.Message)
        End Try
    End Sub

    ''' <summary>The application carte Vitale (ApCV) of the patient was read: its data go to the patient's file.</summary>
    Public Sub LireCarteVitaleAPCV(ByVal valeur As String)
        Try
            Divers.Log("ApCV : " & valeur)
            If is_form_load("Form2", False) Then
                Form2.Show()
                Form2.Focus()
            End If
        Catch ex As Exception
            Divers.Log("LireCarteVitaleAPCV : " & ex.Message)
        End Try
    End Sub

    ''' <summary>The picture of the QR code reader changed: the status bar button follows it.</summary>
    Public Sub rafraichirImageQrCode()
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(AddressOf rafraichirImageQrCode))
            Exit Sub
        End If
        rafraichirQrCode()
    End Sub

    ''' <summary>Shows the QR code reader button while a reader is set for this workstation.</summary>
    Public Sub rafraichirQrCode()
        Try
            Dim lecteur = TLSi_AssertionLibrary2.LectQrCode.lectQrCode_Instance
            ToolStripQrCode.Visible = lecteur IsNot Nothing
            If lecteur IsNot Nothing Then ToolStripQrCode.ToolTipText = If(lecteur.idPresc <> "", "Dernier code lu : " & lecteur.idPresc, "Lecteur de QR code")
        Catch ex As Exception
            Divers.Log("rafraichirQrCode : " & ex.Message)
        End Try
    End Sub

    ''' <summary>The automatic INSi call of a new patient failed: the reason goes to the status bar.</summary>
    Public Sub onErreurINSautomatique(ByVal valeur As String)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Of String)(AddressOf onErreurINSautomatique), valeur)
            Exit Sub
        End If
        Divers.Log("INSi : " & valeur)
        ToolStripStatusLabel2.Text = "INSi : " & valeur
    End Sub

    ''' <summary>Sends a key (virtual-key code) to the control that has the focus.</summary>
    Private Sub envoi_touche(ByRef t As Integer)
        Select Case t
            Case 13 : SendKeys.Send("{ENTER}")
            Case 9 : SendKeys.Send("{TAB}")
            Case 27 : SendKeys.Send("{ESC}")
            Case Else : SendKeys.Send(ChrW(t).ToString())
        End Select
    End Sub

    ''' <summary>Asks the INSi teleservice the identity of the patient of the file.</summary>
    Public Sub INS_Interroger_Click(ByVal sender As Object, ByVal e As EventArgs) Handles INS_Interroger.Click
        Try
            If Not is_form_load("Form2", False) OrElse Val(identgene) <= 0 Then Exit Sub
            ' The record's NIR (the key is taken from it or computed) and traits, as the preparation asks them.
            ServiceCommon.NIR_Assure = Replace(Form2.secu.Text, " ", "")
            ServiceCommon.Cle_NIR_Assure = ""
            ServiceCommon.NIR_Beneficiaire = ""
            ' The identity document the patient showed: with a passport or identity card the INS found is qualified.
            Dim choix As New Teleservices.Form_INS_CHOIX
            If Not Teleservices.INSservice.verificationSeulementSansInterface Then choix.ShowDialog()
            Teleservices.accesINS.appelINS_preparation(identgene, traitINS(Form2.nomjf.Text, Form2.nom.Text), traitINS(Form2.TextBox_prenoms.Text, Form2.Prenom.Text), Form2.dnaiss.Text,
                                                       IIf(Form2.masculin.Checked, "M", "F"), Trim(Form2.TextBox_INSEE.Text), AddressOf afficherINSTrouve, Me, typeDoc:=choix.typeDocument)
        Catch ex As Exception
            Divers.Log("INS_Interroger : " & ex.Message)
        End Try
    End Sub

    ' A birth trait of the record, or the usual one when it is empty (birth name, first names).
    Private Function traitINS(ByVal naissance As String, ByVal usuel As String) As String
        Return Trim(IIf(Trim(naissance) = "", usuel, naissance))
    End Function

    ' The INS found is shown on the record, which is saved with it.
    Private Sub afficherINSTrouve()
        Dim ins As Structures_publiques_services.INS = Teleservices.INSservice.ins_assure.ins_histo(0)
        Form2.TextBox_INS.Text = ins.num_identifiant & ins.cle
        Form2.TextBox_OID.Text = ins.OID
        Form2.loadINS()
    End Sub

    ' The Vidal drug base is connected in the background at start ([vidal] lien=yes).
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            TVS_Module1.vapi = New VidalAPI.ProductLine()
            WritePrivateProfileString("vidal", "erreurinit", "0", Filenameini)
        Catch ex As Exception
            S_General.g_vidal = False
            Divers.Log("Vidal : " & ex.Message)
        End Try
    End Sub

    ' At closing, the card reader library is released in the background.
    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        Try
            Teleservices.Fisisv32.LibererResourcesAvantFermeture()
        Catch ex As Exception
            Divers.Log("Lecteur de cartes : " & ex.Message)
        End Try
    End Sub

    ' The date of the status bar.
    Private Sub TimerTime_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerTime.Tick
        ToolStripStatusDate.Text = Format(Now, "dd/MM/yyyy")
    End Sub

    Private Sub ToolStripStatusPlusInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripStatusPlusInfo.Click
        If plusInfosStatusURL <> "" Then ShellExecute(Me.Handle.ToInt32, "open", plusInfosStatusURL, "", "", 1)
    End Sub

End Class
