Option Compare Text

Imports Teleservices.structures_publiques_dmp

''' <summary>
''' Main window of the DMP when it runs on its own (lancerDMP): the selected patient's DMP
''' status, documents, sending and web access.
''' </summary>
Public Class frmMain

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The patient label shows nom followed by prenom, with one space between them.
        lblPatient.Text = nom & " " & prenom
    End Sub

    Private Sub btStatut_Click(sender As Object, e As EventArgs) Handles btStatut.Click
        Dim frm As New frmStatutDMP
        ' The status is read from dmpInterface on each click and passed through infosdmp before
        ' the dialog opens.
        frm.infosdmp = dmpInterface.statutDMP
        frm.ShowDialog()
    End Sub

    Private Sub btDocuments_Click(sender As Object, e As EventArgs) Handles btDocuments.Click
        Dim frm As New RechercheDocumentsDMP
        ' Initialize runs before ShowDialog, so the search window is prepared before it appears.
        frm.Initialize()
        frm.ShowDialog()
    End Sub

    Private Sub btEnvoyer_Click(sender As Object, e As EventArgs) Handles btEnvoyer.Click
        ' Reset before each send started from here, so the form starts with no previous document
        ' instance.
        ancienneInstanceDocument = ""
        Dim frm As New frmNouveauDocumentDmp
        ' No title, type or replacement data is set, so the form opens for a new document.
        frm.ShowDialog()
    End Sub

    Private Sub btAccesWeb_Click(sender As Object, e As EventArgs) Handles btAccesWeb.Click
        dmpInterface.accesDirectWebPs()
    End Sub

    Private Sub btDerniersPatients_Click(sender As Object, e As EventArgs) Handles btDerniersPatients.Click
        Dim frm As New ListeDerniersPatientsDMP
        frm.ShowDialog()
    End Sub

    Private Sub btFermer_Click(sender As Object, e As EventArgs) Handles btFermer.Click
        Close()
    End Sub
End Class
