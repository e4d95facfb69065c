Option Compare Text

Imports DMPLibrary
Imports DMPLibrary.ServicesDMP

''' <summary>
''' Changes the DMP status of the documents in listeDocs (archive, unarchive, mask, delete).
''' </summary>
Public Class frmMajStatutDocument
    ''' <summary>
    ''' Access mode of the next change; set on the type by the caller before showing the form.
    ''' </summary>
    Public Shared purposeOfUse As VIHF.tPurposeOfUse = VIHF.tPurposeOfUse.Normal
    ''' <summary>
    ''' Copied into dmp.raisonBrisDeGlace by btValider_Click, and only when purposeOfUse is
    ''' BrizDeGlace.
    ''' </summary>
    Public Shared raisonBrisDeGlace As String = ""

    ''' <summary>
    ''' Filled by the caller before the form loads. During Load, entries for local documents may be
    ''' replaced by their DMP entry.
    ''' </summary>
    Public listeDocs As New List(Of XDSDocumentBaseService.tDocumentInfos)
    Private formDocument As frmDocument

    ''' <summary>
    ''' Changes offered, in the order of cbStatut.
    ''' </summary>
    Private ReadOnly changements() As XDSDocumentBaseService.eChangeAttribut = {
        XDSDocumentBaseService.eChangeAttribut.Change_Archiver,
        XDSDocumentBaseService.eChangeAttribut.Change_Desarchiver,
        XDSDocumentBaseService.eChangeAttribut.Change_MasquePS,
        XDSDocumentBaseService.eChangeAttribut.Change_DemasquePS,
        XDSDocumentBaseService.eChangeAttribut.Change_DemasquePatient,
        XDSDocumentBaseService.eChangeAttribut.Change_Supprimer}

    Public Sub New(ByVal parent As frmDocument)
        InitializeComponent()
        ' The parent is kept so Load can make it the owner. A parent of Nothing is accepted, and
        ' the form then has no owner.
        formDocument = parent
    End Sub

    Private Sub frmMajStatutDocument_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If formDocument IsNot Nothing Then Owner = formDocument
        ' The labels follow the order of changements, because btValider_Click uses the selected
        ' index to pick the change. A new label needs its change at the same position.
        cbStatut.Items.AddRange(New Object() {"Archiver", "Désarchiver", "Masquer aux professionnels de santé", "Rendre visible aux professionnels de santé", "Rendre visible au patient", "Supprimer"})
        cbStatut.SelectedIndex = 0
        lstDocuments.Items.Clear()
        ' A local document (Mmain.majStatutDocumentDmp_Interne) is named by "oid^instance.1": its entry on the DMP
        ' (uuid, status) is the one sent with that instance.
        For i As Integer = 0 To listeDocs.Count - 1
            Dim doc As XDSDocumentBaseService.tDocumentInfos = listeDocs(i)
            ' Only entries with no uuid and an oid containing "^" are looked up on the DMP.
            If String.IsNullOrEmpty(doc.uuid) AndAlso fonctionsCommunes.videsinothing(doc.oid).Contains("^") Then
                Dim nom As String = doc.nomDocument
                ' The part after the first "^" is the instance: an oid of "1.2^3.4.1" gives
                ' "3.4.1", and the next line searches for "3.4".
                Dim instance As String = doc.oid.Split("^"c)(1)
                If instance.EndsWith(".1") AndAlso trouverDocumentDMP(instance.Substring(0, instance.Length - 2), doc) Then
                    ' The local name is put back after the lookup, so the list and any error
                    ' message still show it.
                    doc.nomDocument = nom
                    ' Writing doc back at index i is what lets btValider_Click see the DMP entry,
                    ' because it reads listeDocs.
                    listeDocs(i) = doc
                End If
            End If
        Next
        For Each doc As XDSDocumentBaseService.tDocumentInfos In listeDocs
            lstDocuments.Items.Add(doc.nomDocument & " (" & XDSDocumentBaseService.getLibelleStatut(doc.status) & ")")
        Next
        ' The warning label appears only in break-glass mode.
        lblBrisDeGlace.Visible = (purposeOfUse = VIHF.tPurposeOfUse.BrizDeGlace)
    End Sub

    Private Sub btValider_Click(sender As Object, e As EventArgs) Handles btValider.Click
        ' Nothing is done when there are no documents or no change is selected.
        If listeDocs.Count = 0 Or cbStatut.SelectedIndex < 0 Then Exit Sub
        Dim changement As XDSDocumentBaseService.eChangeAttribut = changements(cbStatut.SelectedIndex)
        If changement = XDSDocumentBaseService.eChangeAttribut.Change_Supprimer Then
            ' Any answer other than Yes cancels the deletion and leaves the form open.
            If MessageBox.Show("Supprimer définitivement ces documents du DMP ?", "DMP", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        End If
        ' The global mode and reason are saved here and restored after the loop, so the
        ' break-glass setting applies only to this batch.
        Dim modeBrisDeGlace As Boolean = mode_bris_de_glace
        Dim raisonPrecedente As String = dmp.raisonBrisDeGlace
        If purposeOfUse = VIHF.tPurposeOfUse.BrizDeGlace Then
            mode_bris_de_glace = True
            dmp.raisonBrisDeGlace = raisonBrisDeGlace
        End If
        Dim erreurs As String = ""
        Cursor.Current = Cursors.WaitCursor
        For Each doc As XDSDocumentBaseService.tDocumentInfos In listeDocs
            ' Each document is updated on its own, so one failure does not stop the others. Each
            ' failure adds a line with the document name and its message.
            Dim resultat As tErreursDMP = majStatutDocumentDmp(doc, changement)
            If resultat.CodeErreur <> "DMPOk" Then erreurs &= vbCrLf & doc.nomDocument & " : " & resultat.LibelleErreur
        Next
        Cursor.Current = Cursors.Default
        mode_bris_de_glace = modeBrisDeGlace
        dmp.raisonBrisDeGlace = raisonPrecedente
        If erreurs.Length > 0 Then
            ' All failures appear in one message, one per line. The success message appears only
            ' when afficherMessagesDMP is set.
            MessageBox.Show("Mise à jour du statut impossible :" & erreurs)
        ElseIf afficherMessagesDMP Then
            MessageBox.Show("Statut mis à jour")
        End If
        ' The result is OK even when some updates failed.
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
