' Handles the events of a settings form. Most handlers only set btOK.Tag to True, marking that a
' setting was changed. Some handlers also keep dependent controls in step with a checkbox, and one
' opens a separate dialog for choosing document types. One action rewrites every patient row
' through the DAO database in Declaration. The initialiserForm flag gates the MSSante radio
' handler.
Imports DMPLibrary.Tools
Imports DMPLibrary.Tools.DMPTools
Imports IxraNix.mesvariableglobales
Imports IxraNix.Declaration
Imports IxraNix.FramWork
Imports IxraNix.webservices

Partial Friend Class formparamLien
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While False, RadioButton1_CheckedChanged returns at once, so setting values during loading
    ''' neither marks a change nor shows or hides the MSSante group.
    ''' </summary>
    Private initialiserForm As Boolean

    Public WithEvents btOK As Button
    Public WithEvents Checklecteur As CheckBox
    Public WithEvents Label14 As Label
    Protected Friend WithEvents CheckBox_nbr_doc_dmp As CheckBox
    Public WithEvents Button_choix_types As Button
    Public WithEvents cbAutoDetectLecteurs As CheckBox

    ' Fermer closes the screen; its closing asks whether to save what was changed.
    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Me.Close()
    End Sub

    Private Sub btAjoutMssante_Click(sender As Object, e As EventArgs) Handles btAjoutMssante.Click
        ' Builds a one-item list holding only the typed MSSante address and passes it to
        ' ajouterMailsListe with an empty correspondent name. The text is not checked here.
        Dim listeMail As List(Of DMPLibrary.Tools.CDAReader.annuaireSante) = New List(Of DMPLibrary.Tools.CDAReader.annuaireSante)
        listeMail.Add(New CDAReader.annuaireSante)
        listeMail(0).mailMsSante = tbMailMssante.Text
        Dim nomCorrespondant As String = ""
        ajouterMailsListe(listeMail, nomCorrespondant)
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        ' An early exit here also skips the btOK.Tag change, not just the group toggle.
        If Not initialiserForm Then
            Exit Sub
        End If
        btOK.Tag = True
        If RadioButton1.Checked Then

            afficheMSSante()
        Else
            GroupBoxMsSante.Visible = False
        End If

    End Sub

    Private Sub rbExterne_CheckedChanged(sender As Object, e As EventArgs) Handles rbExterne.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub cbRecupDocsDMP_CheckedChanged(sender As Object, e As EventArgs) Handles cbRecupDocsDMP.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub tbMailMssante_TextChanged(sender As Object, e As EventArgs) Handles tbMailMssante.TextChanged
        btOK.Tag = True
    End Sub

    Private Sub tbPass_TextChanged(sender As Object, e As EventArgs) Handles tbPass.TextChanged
        btOK.Tag = True
    End Sub

    Private Sub tbEmetteurs_TextChanged(sender As Object, e As EventArgs) Handles tbEmetteurs.TextChanged
        btOK.Tag = True
    End Sub

    ''' <summary>
    ''' Unlike most handlers here, this one does not set btOK.Tag. It only ties
    ''' Button_choix_types.Enabled to this checkbox.
    ''' </summary>
    Private Sub CheckBox_nbr_doc_dmp_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_nbr_doc_dmp.CheckedChanged
        If CheckBox_nbr_doc_dmp.Checked Then
            Me.Button_choix_types.Enabled = True
        Else
            Me.Button_choix_types.Enabled = False
        End If
    End Sub

    Private Sub Button_choix_types_Click(sender As Object, e As EventArgs) Handles Button_choix_types.Click
        Dim choixTypes As Form_param_typesDMP = New Form_param_typesDMP
        ' The Tag is set to "cancel" before the dialog opens. This handler does not read the Tag
        ' back after ShowDialog returns.
        Button_choix_types.Tag = "cancel"
        ' This form goes behind while the modal dialog is open and is brought forward again once
        ' the dialog closes.
        Me.SendToBack()
        choixTypes.Hide()
        choixTypes.ShowDialog()
        Me.BringToFront()
    End Sub

    Private Sub Checklecteur_CheckedChanged(sender As Object, e As EventArgs) Handles Checklecteur.CheckedChanged

        btOK.Tag = True
        ' Checking the reader option checks and enables CheckActiverDMP. Unchecking it clears and
        ' disables CheckActiverDMP, so DMP activation cannot stay on without the reader. Label14's
        ' colour follows the same state.
        If Checklecteur.Checked Then
            CheckActiverDMP.Checked = True
            CheckActiverDMP.Enabled = True
            Label14.ForeColor = Color.SteelBlue
        Else
            CheckActiverDMP.Checked = False
            CheckActiverDMP.Enabled = False
            Label14.ForeColor = Color.DimGray
        End If
    End Sub
    Private Sub rbAPCVQualifie_CheckedChanged(sender As Object, e As EventArgs) Handles rbAPCVQualifie.CheckedChanged
        btOK.Tag = True

    End Sub

    Private Sub rbAPCVRecupere_CheckedChanged(sender As Object, e As EventArgs) Handles rbAPCVRecupere.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub tbMdpSMTP_TextChanged(sender As Object, e As EventArgs) Handles tbMdpSMTP.TextChanged
        btOK.Tag = True
    End Sub

    Private Sub cbSSL_CheckedChanged(sender As Object, e As EventArgs) Handles cbSSL.CheckedChanged
        btOK.Tag = True

    End Sub

    Private Sub tbDelaiDMP_TextChanged(sender As Object, e As EventArgs) Handles tbDelaiDMP.TextChanged
        btOK.Tag = True
    End Sub

    Private Sub btToutAutoriser_Click(sender As Object, e As EventArgs)
        ' Cancel returns before the cursor or the database is touched.
        If MsgBox("Attention si vous continuez, vous pourrez envoyer des documents à tous les patients par défaut.", MsgBoxStyle.OkCancel, "Attention") = MsgBoxResult.Cancel Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim rs As DAO.Recordset = Nothing
        Try
        ' No filter is applied, so every patient row gets its three transmission flags set to
        ' True. Rows are edited and updated one at a time, so an error leaves the earlier rows
        ' already changed.
        rs = Declaration.mydb.OpenRecordset("SELECT * FROM patient")

        While Not rs.EOF
            rs.Edit()
            rs!auto_trans_MSS_pat.Value = True
            rs!auto_trans_MSS_med.Value = True
            rs!auto_trans.Value = True
            rs.Update()
            rs.MoveNext()
        End While

        Finally
            If rs IsNot Nothing Then rs.Close()
            Me.Cursor = Cursors.Arrow
        End Try
    End Sub
    Private Sub cbRofim2_CheckedChanged()
        btOK.Tag = True
    End Sub

    Private Sub cbAutoDetectLecteurs_CheckedChanged(sender As Object, e As EventArgs) Handles cbAutoDetectLecteurs.CheckedChanged
        ' Auto-detection disables manual choice of the CPS and Vitale readers and their
        ' serial-number boxes. Unchecking it re-enables them. Both paths mark a change.
        If cbAutoDetectLecteurs.Checked = True Then
            comboListeCPS.Enabled = False
            comboListeVitale.Enabled = False
            cbNumSerieCPS.Enabled = False
            cbNumSerieVitale.Enabled = False
        Else
            comboListeCPS.Enabled = True
            comboListeVitale.Enabled = True
            cbNumSerieCPS.Enabled = True
            cbNumSerieVitale.Enabled = True
        End If
        btOK.Tag = True
    End Sub

    Private Sub ListView1_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListView1.ItemChecked
        ' Checking or unchecking any list item counts as a change.
        btOK.Tag = True
    End Sub

    Private Sub CheckCIBA_CheckedChanged()
        btOK.Tag = True
    End Sub
End Class
