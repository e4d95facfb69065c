Option Compare Text

Imports System.Xml
Imports DMPLibrary
Imports DMPLibrary.ServicesDMP
Imports Teleservices

''' <summary>
''' Sends the document named by the "document" DMP parameter to the current patient's DMP: a new
''' document, or the replacement of infosDocument when it is set.
''' </summary>
Public Class frmNouveauDocumentDmp
    ''' <summary>
    ''' Access mode of the next send; set on the type by the caller before showing the form.
    ''' </summary>
    Public Shared purposeOfUse As VIHF.tPurposeOfUse = VIHF.tPurposeOfUse.Normal
    ''' <summary>
    ''' Passed to initialiserEnvoiDocument together with purposeOfUse on each send.
    ''' </summary>
    Public Shared raisonBrisDeGlace As String = ""

    ''' <summary>
    ''' Used as the proposed title only when titreDocumentAModifier is empty.
    ''' </summary>
    Public titreDocument As String = ""
    ''' <summary>
    ''' Type code of the document (JDV_J66 table).
    ''' </summary>
    Public typeDocument As String = ""
    ''' <summary>
    ''' Title of the DMP document being replaced, with infosDocument.
    ''' </summary>
    Public titreDocumentAModifier As String = ""
    ''' <summary>
    ''' In this form it is read only for its type code, which fills typeDocument when that is empty.
    ''' </summary>
    Public infosDocument As XDSDocumentBaseService.tDocumentInfos

    Private Sub frmNouveauDocumentDmp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The type table is loaded once and kept in the shared typesDoc for later opens.
        If structures_publiques_generales.typesDoc Is Nothing Then
            structures_publiques_generales.typesDoc = Tools.Tables.chargerTable("JDV_J66-TypeCode-DMP.xml")
        End If
        ' An explicit typeDocument takes priority over the type of infosDocument.
        If typeDocument.Length = 0 AndAlso Not String.IsNullOrEmpty(infosDocument.codeTypeDeDocument) Then typeDocument = infosDocument.codeTypeDeDocument
        cbTypeDoc.Items.Clear()
        For i As Integer = 0 To structures_publiques_generales.typesDoc.Length - 1
            ' Entries of Nothing in the table are skipped.
            If structures_publiques_generales.typesDoc(i) IsNot Nothing Then
                Dim index As Integer = cbTypeDoc.Items.Add(New typeDocumentItem(structures_publiques_generales.typesDoc(i).code, structures_publiques_generales.typesDoc(i).displayName))
                ' Under Option Compare Text this match ignores case. If several codes match, the
                ' last one stays selected.
                If structures_publiques_generales.typesDoc(i).code = typeDocument Then cbTypeDoc.SelectedIndex = index
            End If
        Next
        ' A replacement title takes priority over titreDocument, and the window caption then names
        ' the replaced document.
        If titreDocumentAModifier.Length > 0 Then
            tbTitre.Text = titreDocumentAModifier
            Text = "DMP - Remplacement de : " & titreDocumentAModifier
        Else
            tbTitre.Text = titreDocument
        End If
        ' The comment and file path are prefilled from the values saved by the last send.
        tbCommentaire.Text = getDMPParameter("commentaireDocument")
        tbFichier.Text = getDMPParameter("document")
        lblBrisDeGlace.Visible = (purposeOfUse = VIHF.tPurposeOfUse.BrizDeGlace)
    End Sub

    Private Sub btParcourir_Click(sender As Object, e As EventArgs) Handles btParcourir.Click
        Using dlg As New OpenFileDialog
            dlg.Filter = "Documents (*.pdf;*.xml;*.txt;*.rtf;*.jpg;*.tif)|*.pdf;*.xml;*.txt;*.rtf;*.jpg;*.tif|Tous les fichiers (*.*)|*.*"
            If dlg.ShowDialog(Me) = DialogResult.OK Then tbFichier.Text = dlg.FileName
        End Using
    End Sub

    Private Sub btEnvoyer_Click(sender As Object, e As EventArgs) Handles btEnvoyer.Click
        ' File.Exists returns False for an empty path, so an empty file box also shows this
        ' message.
        If tbTitre.Text.Trim.Length = 0 Or cbTypeDoc.SelectedItem Is Nothing Or Not IO.File.Exists(tbFichier.Text) Then
            MessageBox.Show("Le titre, le type et le fichier du document sont nécessaires")
            Exit Sub
        End If
        ' The parameters are saved before sending, so they are kept and prefilled next time even
        ' if the send fails.
        setDMPParameter("document", tbFichier.Text)
        setDMPParameter("titreDocument", tbTitre.Text.Trim)
        setDMPParameter("commentaireDocument", tbCommentaire.Text)
        Dim codeType As String = CType(cbTypeDoc.SelectedItem, typeDocumentItem).code
        ' One timestamp serves as the identifier, the CDA time (in UTC) and the local time passed
        ' with the document, so all three match.
        Dim maintenant As Date = Date.Now

        Cursor.Current = Cursors.WaitCursor
        ' The identifier is twelve digits: day, month, two-digit year, hour, minute and second.
        ' The check boxes pass the confidentiality and visibility choices.
        Dim alim As Alimentation = initialiserEnvoiDocument(maintenant.ToString("ddMMyyHHmmss"), codeType, Nothing, cbConnexionSecrete.Checked, cbVisiblePatient.Checked, cbVisiblePS.Checked, cbCacherRepresentants.Checked, purposeOfUse, raisonBrisDeGlace, False)
        ' Nothing means the send could not be prepared, so the cursor is reset before the message.
        If alim Is Nothing Then
            Cursor.Current = Cursors.Default
            MessageBox.Show("impossible d'envoyer le document")
            Exit Sub
        End If
        ' The CDA document is loaded from alim.documentPath and passed on only when the service
        ' starts with DMPOk.
        Dim resultat As tErreursDMP = alim.initialiserService(getInfosDocumentLocal())
        If resultat.CodeErreur = "DMPOk" Then
            Dim document As XmlDocument = alim.loadCDADocument(alim.documentPath, maintenant.ToUniversalTime(), Nothing, False)
            ' resultat now holds the result of this second call, so the check below covers
            ' whichever step ran last.
            resultat = mettreEnFileDEnvoiDocumentCDADansDMP(alim, document, maintenant)
        End If
        Cursor.Current = Cursors.Default
        If resultat.CodeErreur = "DMPOk" Then
            If afficherMessagesDMP Then MessageBox.Show("Document Envoyé")
            DialogResult = DialogResult.OK
            Close()
        Else
            ' On error the form stays open, so the user can correct the fields and send again.
            MessageBox.Show("Erreur d'envoi vers le DMP : " & resultat.LibelleErreur)
        End If
    End Sub

    ''' <summary>
    ''' Entry of cbTypeDoc: shows the name and the code of a document type.
    ''' </summary>
    Private Class typeDocumentItem
        Public code As String
        Public libelle As String
        Public Sub New(ByVal code As String, ByVal libelle As String)
            Me.code = code
            Me.libelle = libelle
        End Sub
        Public Overrides Function ToString() As String
            ' The combo text is the name followed by the code in brackets: a libelle of "Note"
            ' with code "X1" shows "Note (X1)".
            Return libelle & " (" & code & ")"
        End Function
    End Class
End Class
