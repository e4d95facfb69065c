Imports DMPLibrary.ServicesDMP
Imports Xunit

''' <summary>
''' Document list of RechercheDocumentsDMP: visibility filter, row-to-document index, sort order.
''' </summary>
Public Class RechercheDocumentsDMPTests

    ''' <summary>
    ''' Each test document gets the ebXML Approved status and an empty comment, and its type code
    ''' defaults to "11488-4", so only a document given another code (C's "DOCPAT01" below) differs
    ''' in type.
    ''' </summary>
    Private Shared Function doc(nom As String, dateCreation As Date, visibilite As String, Optional codeType As String = "11488-4") As XDSDocumentBaseService.tDocumentInfos
        Dim d As New XDSDocumentBaseService.tDocumentInfos
        d.nomDocument = nom
        d.dateCreation = dateCreation
        d.visibilite = visibilite
        d.codeTypeDeDocument = codeType
        d.status = "urn:oasis:names:tc:ebxml-regrep:StatusType:Approved"
        d.commentaireDocument = ""
        Return d
    End Function

    <Fact>
    Public Sub AfficheDocuments_FiltreVisibiliteEtIndexDesLignes()
        Dim lv As New ListView
        ' dejaCharge and listeDocs are shared fields of RechercheDocumentsDMP that outlive a test,
        ' so each test resets dejaCharge before filling the list.
        RechercheDocumentsDMP.dejaCharge = Nothing
        RechercheDocumentsDMP.listeDocs = New List(Of XDSDocumentBaseService.tDocumentInfos) From {
            doc("A", New Date(2024, 1, 1), "MASQUE_PS"),
            doc("B", New Date(2024, 1, 2), ""),
            doc("C", New Date(2024, 1, 3), "MASQUE_PS", "DOCPAT01"),
            doc("D", New Date(2024, 1, 4), "INVISIBLE_PATIENT")}

        ' Only documents masked to professionals are asked for: B and D are left out, and the
        ' rows point to documents 0 and 2.
        RechercheDocumentsDMP.afficheDocuments(lv, New List(Of String) From {"MASQUE_PS^^^1.2.250.1.213.1.1.4.13"})
        ' The filter entry carries the code followed by "^^^" and an OID, while the documents hold
        ' only the bare code, and A and C still match.
        Assert.Equal(2, lv.Items.Count)
        Assert.Equal(New List(Of Integer) From {0, 2}, RechercheDocumentsDMP.listeIndex)
        ' A row's Tag is its position among the shown rows, and listeIndex maps it back to
        ' listeDocs: row 1 gives listeIndex(1) = 2, which is C.
        Assert.Equal("C", RechercheDocumentsDMP.listeDocs(RechercheDocumentsDMP.listeIndex(CInt(lv.Items(1).Tag))).nomDocument)
        ' A patient's own document (DOCPAT) is shown in light blue.
        Assert.Equal(Color.LightBlue, lv.Items(1).BackColor)

        ' With no visibility asked for, every document is shown.
        RechercheDocumentsDMP.afficheDocuments(lv, New List(Of String))
        ' An empty filter list shows all four documents, so listeIndex is the identity 0 to 3.
        Assert.Equal(4, lv.Items.Count)
        Assert.Equal(New List(Of Integer) From {0, 1, 2, 3}, RechercheDocumentsDMP.listeIndex)
    End Sub

    <Fact>
    Public Sub AfficheDocuments_LibelleDeVisibiliteParLaTableDeCorrespondance()
        Dim lv As New ListView
        RechercheDocumentsDMP.dejaCharge = Nothing
        RechercheDocumentsDMP.listeDocs = New List(Of XDSDocumentBaseService.tDocumentInfos) From {
            doc("A", New Date(2024, 1, 1), "MASQUE_PS"),
            doc("B", New Date(2024, 1, 2), "INVISIBLE_PATIENT")}
        ' correspVisibilite is shared, so the original table is kept and put back in Finally even
        ' if afficheDocuments throws.
        Dim ancienne = dmp.correspVisibilite
        Try
            dmp.correspVisibilite = New Dictionary(Of String, String) From {{"MASQUE_PS", "Masqué aux PS"}}
            RechercheDocumentsDMP.afficheDocuments(lv, New List(Of String))
        Finally
            dmp.correspVisibilite = ancienne
        End Try
        ' Column 5 is the visibility: a known code takes its label, an unknown one stays as is.
        Assert.Equal("Masqué aux PS", lv.Items(0).SubItems(5).Text)
        Assert.Equal("INVISIBLE_PATIENT", lv.Items(1).SubItems(5).Text)
    End Sub

    <Fact>
    Public Sub InitializeListView_TrieLesDocumentsDuPlusRecentAuPlusAncien()
        ' The ListView is hosted in a shown form before initializeListView runs, and Using
        ' disposes the form with it at the end.
        Using frm As New Form
            Dim lv As New ListView
            frm.Controls.Add(lv)
            frm.Show()
            RechercheDocumentsDMP.dejaCharge = Nothing
            RechercheDocumentsDMP.initializeListView(lv)
            RechercheDocumentsDMP.listeDocs = New List(Of XDSDocumentBaseService.tDocumentInfos) From {
                doc("ancien", New Date(2023, 5, 1, 12, 0, 0), ""),
                doc("recent", New Date(2024, 6, 1, 12, 0, 0), ""),
                doc("moyen", New Date(2023, 12, 1, 12, 0, 0), "")}
            RechercheDocumentsDMP.afficheDocuments(lv, New List(Of String))
            ' listeDocs holds the dates out of order (2023-05, 2024-06, 2023-12), and column 2
            ' reads back newest first, which is recent, then moyen, then ancien.
            Assert.Equal({"recent", "moyen", "ancien"}, lv.Items.Cast(Of ListViewItem).Select(Function(it) it.SubItems(2).Text).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub AfficheDocuments_DocumentDejaIntegreNonListe()
        Dim lv As New ListView
        ' dejaCharge gets each document's title, type code and date, and here it reports only B as
        ' already loaded.
        RechercheDocumentsDMP.dejaCharge = Function(titre, codeType, dateFic) titre = "B"
        Try
            RechercheDocumentsDMP.listeDocs = New List(Of XDSDocumentBaseService.tDocumentInfos) From {
                doc("A", New Date(2024, 1, 1), ""),
                doc("B", New Date(2024, 1, 2), ""),
                doc("C", New Date(2024, 1, 3), "")}
            RechercheDocumentsDMP.afficheDocuments(lv, New List(Of String))
        Finally
            ' Reset in Finally so a failed assertion cannot leave B hidden for the next test.
            RechercheDocumentsDMP.dejaCharge = Nothing
        End Try
        ' B is already in the record: the rows are A and C, documents 0 and 2.
        Assert.Equal(New List(Of Integer) From {0, 2}, RechercheDocumentsDMP.listeIndex)
    End Sub
End Class
