''' <summary>
''' Choice of the identity document the patient showed, which sets the trust level of the
''' identity: 3 for a high-trust document (passport, identity card, residence permit), 2 for a
''' birth record or family book, 1 for another document, 0 for none.
''' </summary>
Public Class Form_INS_CHOIX
    Inherits System.Windows.Forms.Form

    Private Shared ReadOnly documents As String(,) = {
        {"PASSEPORT", "Passeport", "3"},
        {"CNI", "Carte nationale d'identité", "3"},
        {"CARTE_IDENTITE_EUROPEENNE", "Carte d'identité européenne", "3"},
        {"TITRE_SEJOUR", "Titre de séjour", "3"},
        {"ACTE_NAISSANCE", "Extrait d'acte de naissance", "2"},
        {"LIVRET_FAMILLE", "Livret de famille", "2"},
        {"AUTRE", "Autre document", "1"}}

    ''' <summary>Code of the document chosen ("" when cancelled).</summary>
    Public typeDocument As String = ""

    Private cbDocument As New ComboBox
    Private WithEvents btOK As New Button

    ''' <summary>
    ''' Trust level of a document code (or label).
    ''' </summary>
    Public Shared Function getNiveauDocStr(ByVal typeDocument As String) As Short
        If String.IsNullOrEmpty(typeDocument) Then Return 0
        For i As Integer = 0 To documents.GetUpperBound(0)
            If String.Compare(documents(i, 0), typeDocument, True) = 0 OrElse String.Compare(documents(i, 1), typeDocument, True) = 0 Then Return CShort(documents(i, 2))
        Next
        Return 1
    End Function

    Public Sub New()
        Text = "Document d'identité présenté"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(340, 90)
        cbDocument.DropDownStyle = ComboBoxStyle.DropDownList
        cbDocument.Location = New Point(12, 12)
        cbDocument.Size = New Size(316, 22)
        For i As Integer = 0 To documents.GetUpperBound(0)
            cbDocument.Items.Add(documents(i, 1))
        Next
        btOK.Text = "OK"
        btOK.Location = New Point(252, 52)
        Controls.Add(cbDocument)
        Controls.Add(btOK)
        AcceptButton = btOK
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        If cbDocument.SelectedIndex >= 0 Then typeDocument = documents(cbDocument.SelectedIndex, 0)
        DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
