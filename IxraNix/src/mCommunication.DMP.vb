Option Strict Off
Option Explicit On

Imports DAO

' What the program hands to the DMP screens: the DMP documents of the patient shown, a fetched document filed
' as a received document (correspondance), and whether a DMP document is already filed there.
Partial Module mCommunication

    ''' <summary>
    ''' Opens the search of the current patient's DMP documents (DMP.RechercheDocumentsDMP), where the documents
    ''' checked are fetched and filed with the patient's received documents ("Intégrer").
    ''' </summary>
    Public Sub ouvrirRechercheDocumentsDMP()
        If Not DMP.dmpInterface.selectionnerPatientDMP(identgene, False) Then Exit Sub
        Dim frm As New DMP.RechercheDocumentsDMP
        frm.ajouteFichier = AddressOf ajouterDocumentDMP
        frm.Initialize()
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' RechercheDocumentsDMP.ajouteFichier: files a fetched DMP document with the current patient's received
    ''' documents under its title; returns the file its content is written to (nom gives its extension).
    ''' </summary>
    Public Function ajouterDocumentDMP(ByVal nom As String, ByVal titre As String, ByVal type As String, ByVal codeType As String) As String
        Return DragDrop_ajout_ds_table(nom, "correspondance", titre, True, True)
    End Function

    ''' <summary>
    ''' RechercheDocumentsDMP.dejaCharge: True when the current patient's received documents hold the DMP
    ''' document of this title and date, under the name ajouterDocumentDMP gives it.
    ''' </summary>
    Public Function documentDMPDejaCharge(ByVal titre As String, ByVal codeType As String, ByVal dateFic As Date) As Boolean
        Dim qdf As QueryDef = mydb.CreateQueryDef("", "PARAMETERS pIdent Long, pNom Text ( 100 ); select identcorrespondance from correspondance where Identifiant = pIdent and nom = pNom")
        qdf.Parameters("pIdent").Value = Val(identgene)
        qdf.Parameters("pNom").Value = Left(titre & " (" & dateFic.ToShortDateString & ")", 100)
        Dim rs As Recordset = qdf.OpenRecordset(RecordsetTypeEnum.dbOpenSnapshot)
        Dim charge As Boolean = Not rs.EOF
        rs.Close()
        Return charge
    End Function

    ''' <summary>
    ''' Fills a DMP column (Form3, Form4ord) with the documents last found in the patient's DMP, as the search
    ''' screen lists them.
    ''' </summary>
    Public Sub afficherDocumentsDMP(ByVal liste As ListView)
        DMP.RechercheDocumentsDMP.initializeListView(liste)
        DMP.RechercheDocumentsDMP.afficheDocuments(liste, New List(Of String))
    End Sub

    ''' <summary>Opens the DMP document chosen in a DMP column.</summary>
    Public Sub ouvrirDocumentDMP(ByVal liste As ListView)
        If liste.SelectedItems.Count = 0 Then Exit Sub
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        DMP.RechercheDocumentsDMP.afficheDocumentBasique(liste.SelectedItems(0).Tag)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

End Module
