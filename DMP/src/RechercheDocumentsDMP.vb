' Searches a patient's DMP document registry and lets the user pick which documents to bring into
' the local record. A search, started from a button through rechercheCommun or in the background
' through rechercheDerniersDocumentsAsynchrone, replaces the shared listeDocs. afficheDocuments
' then rebuilds ListView1 and listeIndex, leaving out documents the host reports as already
' loaded. Each row's Tag indexes listeIndex, which in turn indexes listeDocs, so every row action
' (integrate, view, update, change status) resolves its document through both lists. The host must
' set the dejaCharge, dateDerniereModif, setDateDerniereModif and ajouteFichier delegates before
' the code paths that call them run.
Option Compare Text
Imports System.Threading
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports DMPLibrary
Imports DMPLibrary.ServicesDMP
Imports Teleservices.structures_publiques_generalesVB
Imports Teleservices.structures_publiques_generalesVB.teleservices_librairie

Partial Public Class RechercheDocumentsDMP
    Inherits Form


    ''' <summary>
    ''' Stores the moment of the latest "since last connection" search; rechercheCommun calls it
    ''' with Date.Now once that search has finished.
    ''' </summary>
    Public Delegate Sub setDateDerniereModifMethod(ByVal derniereModif As DateTime)
    ''' <summary>
    ''' Returns the stored last-search moment as text; callers check IsDate on it, and the
    ''' background search also treats the exact text "00:00:00" as no date.
    ''' </summary>
    Public Delegate Function getDateDerniereModifMethod() As String

    ''' <summary>
    ''' Host callback used when integrating a document: it receives a default file name ("Fic.html"
    ''' or "Fic" plus an extension), a title made of the document name and its short creation date,
    ''' the type label and the type code, and it returns the path that the document bytes are then
    ''' written to.
    ''' </summary>
    Public Delegate Function ajouteFichierMethode(ByVal nom As String, _
                                                  ByVal titre As String, _
                                                  ByVal type As String, _
                                                  ByVal codeType As String) _
                                                   As String
    ''' <summary>
    ''' Host callback that afficheDocuments asks, per document (name, type code, creation date),
    ''' whether it is already loaded; a True answer keeps the document out of the list.
    ''' </summary>
    Public Delegate Function dejaChargeMethode(ByVal titre As String, ByVal codeType As String, ByVal dateFic As Date) As Boolean

    ''' <summary>
    ''' Results of the most recent search, shared by every instance and by the background thread;
    ''' each search replaces it, and the folder search leaves the previous value in place when its
    ''' query throws.
    ''' </summary>
    Public Shared listeDocs As List(Of XDSDocumentBaseService.tDocumentInfos)
    ''' <summary>
    ''' Maps list position to listeDocs index, rebuilt by afficheDocuments. Example: with 5
    ''' documents of which 0 and 3 are already loaded, listeIndex is {1, 2, 4}, so the row whose Tag
    ''' is 1 refers to listeDocs(2).
    ''' </summary>
    Public Shared listeIndex As List(Of Integer)
    ''' <summary>
    ''' Shared, because the shared afficheDocuments and the background thread use these two; the two
    ''' instance delegates below are used only from this form's own handlers.
    ''' </summary>
    Public Shared dejaCharge As dejaChargeMethode
    Public Shared dateDerniereModif As getDateDerniereModifMethod
    Public setDateDerniereModif As setDateDerniereModifMethod
    Public ajouteFichier As ajouteFichierMethode
    Public Shared oldRechercherDMPThread As Thread = Nothing
    ''' <summary>
    ''' Holds the thread most recently started by rechercheDerniersDocumentsAsynchrone; each call
    ''' replaces it.
    ''' </summary>
    Public Shared rechercherDMPThread As Thread = Nothing


    ''' <summary>
    ''' dateDuDocument runs a folder search filtered by document date; derniereConnection and
    ''' dateAjoutDansLeDMP run a submission search, the first taking its start date from the stored
    ''' last-search moment.
    ''' </summary>
    Public Enum optionRechercheDMP
        dateDuDocument
        derniereConnection
        dateAjoutDansLeDMP
    End Enum

    ''' <summary>
    ''' Kept so that btMaj and btStatut can repeat the same kind of search once their dialog closes.
    ''' </summary>
    Private lastOptionRecherche As optionRechercheDMP = optionRechercheDMP.dateDuDocument

    ''' <summary>
    ''' The two lookup tables are shared and loaded only when still Nothing, so only the first form
    ''' to initialize reads the XML files. Afterwards the type combo is filled, the date boxes are
    ''' cleared and the list is shown with no visibility filter, which displays whatever listeDocs
    ''' already holds, such as a background search result.
    ''' </summary>
    Public Sub Initialize()
        If structures_publiques_generales.typesDoc Is Nothing Then
            structures_publiques_generales.typesDoc = Tools.Tables.chargerTable("JDV_J66-TypeCode-DMP.xml")
        End If
        If dmp.correspVisibilite Is Nothing Then
            dmp.correspVisibilite = Tools.Tables.chargerTableMap_xml("JDV_J58-ConfidentialityCode-DMP.xml")
        End If

        LblTypeDoc.Visible = True
        cbTypeDoc.Visible = True
        cbTypeDoc.Items.Clear()

        ' Each entry shows as "displayName (code)"; Nothing entries are skipped.
        For Mobjet.i = 0 To structures_publiques_generales.typesDoc.Length - 1
            If structures_publiques_generales.typesDoc(Mobjet.i) Is Nothing = False Then
                cbTypeDoc.Items.Add(structures_publiques_generales.typesDoc(Mobjet.i).displayName _
                                    & " (" & structures_publiques_generales.typesDoc(Mobjet.i).code & ")")
            End If
        Next
        _tdate_0.Text = ""
        _tdate_1.Text = ""
        initializeListView(ListView1)
        afficheDocumentsLoc(New List(Of String))
    End Sub

    ''' <summary>
    ''' Column 0 stays empty on every row, and the zero-width "ID" column carries the listeDocs
    ''' index. Sorting uses column 1, which holds the creation date as text.
    ''' </summary>
    Public Shared Sub initializeListView(ByVal lv As ListView)
        lv.Clear()
        lv.Font = New System.Drawing.Font("Arial", 12.0!, Drawing.FontStyle.Regular)
        lv.Columns.Add("Activé", 15, HorizontalAlignment.Center)
        lv.Columns.Add("DateDocument", 115, HorizontalAlignment.Left)
        lv.Columns.Add("NomDocument", 240, HorizontalAlignment.Left)
        lv.Columns.Add("TypeDocument", 80, HorizontalAlignment.Left)
        lv.Columns.Add("StatutDocument", 80, HorizontalAlignment.Left)
        lv.Columns.Add("VisibiliteDocument", 100, HorizontalAlignment.Left)
        lv.Columns.Add("Commentaire", 300, HorizontalAlignment.Left)
        lv.Columns.Add("ID", 0, HorizontalAlignment.Right)
        lv.View = View.Details
        lv.ListViewItemSorter = New ListViewItemComparer(1)
        lv.Sort()
    End Sub

    ''' <summary>
    ''' Handlers run on the background thread that raises the event, not on the UI thread.
    ''' </summary>
    Public Shared Event rechercherDMPThread_exit()
    ''' <summary>
    ''' A background thread does not keep the process alive once the forms close.
    ''' </summary>
    Public Shared Sub rechercheDerniersDocumentsDMPAsynchrone()
        rechercherDMPThread = New Threading.Thread(AddressOf rechercheDerniersDocumentsThreadDMP)
        rechercherDMPThread.IsBackground = True
        rechercherDMPThread.Start()
    End Sub
    ''' <summary>
    ''' Runs on a background thread with DMP messages turned off, then queries approved documents
    ''' modified between the stored last-search moment and now. Any exception is swallowed, and
    ''' listeDocs keeps its earlier value when the query throws.
    ''' </summary>
    Public Shared Sub rechercheDerniersDocumentsThreadDMP()
        Try
            dmp.afficherMessagesDMP = False
            If dmp.recupererINSC() = False Then Exit Sub
            Dim derniereModif As String

            derniereModif = RechercheDocumentsDMP.dateDerniereModif()
            Dim dateDerniereModifDMP As String = ""
            ' A missing or invalid stored date gives an empty start, so the query has no lower
            ' date bound.
            If IsDate(derniereModif) And derniereModif = "00:00:00" = False Then
                dateDerniereModifDMP = CDate(derniereModif).ToString("yyyyMMddHHmm")
                ' DateDiff counts month boundaries crossed. Example: with dmp.hr_max_mois at 12
                ' and a stored date 18 months back, the start is moved to 12 months before now.
                If DateDiff(DateInterval.Month, CDate(derniereModif), Date.Now) > dmp.hr_max_mois Then
                    dateDerniereModifDMP = Date.Now.AddMonths(-dmp.hr_max_mois).ToString("yyyyMMddHHmm")
                End If
            Else
                dateDerniereModifDMP = ""
            End If
            ' The end bound is the current minute, in the same yyyyMMddHHmm form as the start.
            Dim derniereModifFin As String = Date.Now.ToString("yyyyMMddHHmm")

            Dim listeAuteur As New List(Of String)
            Dim listeVisib As New List(Of String)
            listeVisib.Add("urn:oasis:names:tc:ebxml-regrep:StatusType:Approved")
            ' The author list stays empty, and visibility filtering happens later, in
            ' afficheDocuments.
            RechercheDocumentsDMP.listeDocs = dmp.getListeDocumentsDmpPatient(XDSDocumentBaseService.eTypeRequeteRechercheAttribut.TypeRequeteRechercheFolder, _
                                                                                "", _
                                                                                listeVisib, _
                                                                                listeAuteur, _
                                                                                 "", _
                                                                                dateDerniereModifDMP, derniereModifFin, _
                                                                                DocumentRegistry_Service2.ResponseOptionTypeReturnType.LeafClass)

        Catch ex As Exception

        End Try
        ' Reached after a completed query or a caught exception; listeners are then told the
        ' search has ended.
        dmp.afficherMessagesDMP = True
        RaiseEvent rechercherDMPThread_exit()

    End Sub
    ''' <summary>
    ''' Arithmetic binds tighter than &amp;, so the difference is computed before it is joined to
    ''' the text. Example: 10 documents with 7 listed give "Non Intégrés : 7" and "Intégrés : 3".
    ''' Documents dropped by the visibility filter also count as integrated. When listeDocs is
    ''' Nothing, both labels keep their earlier text.
    ''' </summary>
    Private Sub afficheDocumentsLoc(ByVal visibiliteDoc As List(Of String))
        afficheDocuments(ListView1, visibiliteDoc)

        If RechercheDocumentsDMP.listeDocs Is Nothing = False Then
            lblNonIntegres.Text = "Documents Non Intégrés : " & RechercheDocumentsDMP.listeIndex.Count
            LblIntegres.Text = "Documents Intégrés : " & RechercheDocumentsDMP.listeDocs.Count - RechercheDocumentsDMP.listeIndex.Count

        End If
    End Sub

    ''' <summary>
    ''' Builds the type code, date bounds, status list and visibility flags from the form's
    ''' controls, runs the query that matches the option, then refreshes the list and the
    ''' break-glass display.
    ''' </summary>
    Private Sub rechercheCommun(ByVal optionRecherche As optionRechercheDMP)
        lastOptionRecherche = optionRecherche
        Dim codeTypeDoc As String = ""
        ' When an entry is selected, its index is read straight into typesDoc to get the code;
        ' text typed without a selection is used as the code itself.
        If Me.cbTypeDoc.SelectedIndex >= 0 And Me.cbTypeDoc.Text.Length > 0 Then
            codeTypeDoc = structures_publiques_generales.typesDoc(Me.cbTypeDoc.SelectedIndex).code
        ElseIf Me.cbTypeDoc.Text.Length > 0 Then
            codeTypeDoc = Me.cbTypeDoc.Text
        End If
        ' This option overwrites both date boxes: the start is the stored last-search text and the
        ' end is 24 months later, or empty when the stored value is not a date.
        If optionRecherche = optionRechercheDMP.derniereConnection Then
            Dim derniereModif As String = dateDerniereModif()
            _tdate_0.Text = derniereModif
            If IsDate(derniereModif) = False Then
                _tdate_1.Text = ""
            Else
                _tdate_1.Text = DateAdd(DateInterval.Month, 24, CDate(derniereModif))
            End If
        End If
        Dim dateDebut As String = _tdate_0.Text
        ' A valid date becomes yyyyMMddHHmm. A four-digit number starting with 19 or 20 is passed
        ' on unchanged as a year. Anything else becomes empty, which means no bound.
        If IsDate(dateDebut) Then
            dateDebut = CDate(dateDebut).ToString("yyyyMMddHHmm")
        Else
            If dateDebut.Length = 4 And IsNumeric(dateDebut) And (Microsoft.VisualBasic.Left(dateDebut, 2) = "19" Or Microsoft.VisualBasic.Left(dateDebut, 2) = "20") Then

            Else
                dateDebut = ""
            End If
        End If
        Dim dateFin As String = _tdate_1.Text
        If IsDate(dateFin) Then
            dateFin = CDate(dateFin).ToString("yyyyMMddHHmm")
        Else
            If dateFin.Length = 4 And IsNumeric(dateFin) And (Microsoft.VisualBasic.Left(dateFin, 2) = "19" Or Microsoft.VisualBasic.Left(dateFin, 2) = "20") Then

            Else
                dateFin = ""
            End If
        End If

        ' The range check runs only when the start box holds a real date; an empty or invalid end
        ' counts as now. Example: with hr_max_mois at 12 and a start 14 months back, the search
        ' stops with a message when no type is chosen or the type is "REMB".
        If IsDate(Me._tdate_0.Text) Then
            Dim tdate_1 As Date = Date.Now
            If IsDate(Me._tdate_1.Text) Then
                tdate_1 = Me._tdate_1.Text
            End If
            If DateDiff(DateInterval.Month, CDate(Me._tdate_0.Text), tdate_1) > dmp.hr_max_mois Then
                If codeTypeDoc = "" Or codeTypeDoc = "REMB" Then
                    MessageBox.Show("l'intervale de recherche pour une recherche qui comprend des données de remboursement doit être inférieure à " & dmp.hr_max_mois & " mois")
                    Exit Sub
                End If
            End If
        End If

        ' Approved documents are always requested; the two checkboxes add deprecated and archived
        ' ones.
        Dim listeVisib As New List(Of String)
        listeVisib.Add("urn:oasis:names:tc:ebxml-regrep:StatusType:Approved")
        If Me.CbObsoletes.Checked Then listeVisib.Add("urn:oasis:names:tc:ebxml-regrep:StatusType:Deprecated")
        If Me.cbArchives.Checked Then listeVisib.Add("urn:asip:ci-sis:2010:StatusType:Archived")
        ' These flags go both to the query and to afficheDocuments, which then lists only
        ' documents whose visibility matches one of them; no checked box means no visibility
        ' filter.
        Dim visibiliteDoc As New List(Of String)
        If Me.CbMasquePS.Checked Then visibiliteDoc.Add("MASQUE_PS^^^1.2.250.1.213.1.1.4.13")
        If Me.CbMasquesPatient.Checked Then visibiliteDoc.Add("INVISIBLE_PATIENT^^^1.2.250.1.213.1.1.4.13")
        If Me.CbInvisiblesRep.Checked Then visibiliteDoc.Add("INVISIBLE_REPRESENTANTS_LEGAUX^^^1.2.250.1.213.1.1.4.13")


        ' Two stages: find the submissions in the date range, then fetch each submission's
        ' documents by its uuid. The result is a fresh listeDocs built from every submission in
        ' turn.
        If optionRecherche = optionRechercheDMP.derniereConnection _
            Or optionRecherche = optionRechercheDMP.dateAjoutDansLeDMP Then
            'rechercher les documents en date d'ajout
            '1 rechercher les soumissions ajoutées
            '2 rechercher les documents de ces soumissions
            listeDocs = New List(Of XDSDocumentBaseService.tDocumentInfos)

            Dim listeDocumentsAjoutes As List(Of XDSDocumentBaseService.tDocumentInfos) = dmp.getListeDocumentsDmpPatient(XDSDocumentBaseService.eTypeRequeteRechercheAttribut.TypeRequeteRechercheSubmission, _
                                                                codeTypeDoc, _
                                                                listeVisib, _
                                                                visibiliteDoc, _
                                                                 "", _
                                                                dateDebut, dateFin, _
                                                                DocumentRegistry_Service2.ResponseOptionTypeReturnType.ObjectRef)
            For i As Integer = 0 To listeDocumentsAjoutes.Count - 1
                Dim listeDocs2 As List(Of XDSDocumentBaseService.tDocumentInfos) = _
                    dmp.getListeDocumentsDmpPatient(XDSDocumentBaseService.eTypeRequeteRechercheAttribut.TypeRequeteGetDocPourUnSubmission, _
                                                                        codeTypeDoc, listeVisib, visibiliteDoc, listeDocumentsAjoutes(i).uuid, _
                                                                       dateDebut, dateFin, DocumentRegistry_Service2.ResponseOptionTypeReturnType.LeafClass)
                For j As Integer = 0 To listeDocs2.Count - 1
                    ' Entries of class "Lot" or "Association" are part of the submission's
                    ' content, not documents, so they are not kept.
                    If listeDocs2(j).classeDeDocument <> "Lot" And listeDocs2(j).classeDeDocument <> "Association" Then
                        listeDocs.Add(listeDocs2(j))
                    End If
                Next
            Next
            ' The stored moment moves forward only after every submission query has returned, so
            ' the next "since last connection" search starts from here.
            If optionRecherche = optionRechercheDMP.derniereConnection Then
                setDateDerniereModif(Date.Now)
            End If
        Else
            Try
                RechercheDocumentsDMP.listeDocs = dmp.getListeDocumentsDmpPatient(XDSDocumentBaseService.eTypeRequeteRechercheAttribut.TypeRequeteRechercheFolder, _
                                                                                codeTypeDoc, _
                                                                                listeVisib, _
                                                                                visibiliteDoc, _
                                                                                 "", _
                                                                                dateDebut, dateFin, _
                                                                                DocumentRegistry_Service2.ResponseOptionTypeReturnType.LeafClass)

            Catch ex As Exception
                ' Because the assignment above never took place, the list redisplays the previous
                ' results after this message.
                MsgBox(ex.Message & vbCrLf & ex.StackTrace)
            End Try
        End If

        afficheDocumentsLoc(visibiliteDoc)
        ' Repeated after every search, so the form's look follows dmp.mode_bris_de_glace as it
        ' stands now.
        If dmp.mode_bris_de_glace Then
            lblBrisDeGlace.Visible = True
            Me.BackColor = Color.FromArgb(255, 32, 192, 221)
        Else
            lblBrisDeGlace.Visible = False
            Me.BackColor = SystemColors.Control
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the rows and listeIndex together, so a row's Tag and listeIndex stay in step; row
    ''' k's Tag is k and listeIndex(k) is its listeDocs index.
    ''' </summary>
    Public Shared Sub afficheDocuments(ByVal ListViewLoc As ListView, ByVal visibiliteDoc As List(Of String))
        ListViewLoc.Items.Clear()
        listeIndex = New List(Of Integer)
        If RechercheDocumentsDMP.listeDocs Is Nothing = False Then
            For i As Integer = 0 To RechercheDocumentsDMP.listeDocs.Count - 1
                Dim docTmp As XDSDocumentBaseService.tDocumentInfos = RechercheDocumentsDMP.listeDocs(i)
                Dim charge As Boolean = False
                ' With no dejaCharge delegate, no document counts as already loaded. A document
                ' already loaded is not listed: afficheDocumentsLoc counts it as integrated.
                If RechercheDocumentsDMP.dejaCharge Is Nothing = False Then charge = RechercheDocumentsDMP.dejaCharge(docTmp.nomDocument, docTmp.codeTypeDeDocument, docTmp.dateCreation)
                If charge Then Continue For

                If visibiliteDoc.Count > 0 Then
                    Dim visibiliteDemandee As Boolean = False
                    For j As Integer = 0 To visibiliteDoc.Count - 1
                        ' The flag must equal the document's visibility code plus the fixed
                        ' suffix. Example: a document whose visibilite is "MASQUE_PS" matches only
                        ' the flag added by CbMasquePS.
                        If visibiliteDoc(j) = docTmp.visibilite & "^^^1.2.250.1.213.1.1.4.13" Then
                            visibiliteDemandee = True
                            Exit For
                        End If
                    Next
                    If visibiliteDemandee = False Then
                        Continue For
                    End If
                End If

                Dim item As New ListViewItem
                ' The local creation time is stored as text in the current culture;
                ' ListViewItemComparer parses it back with CDate to sort.
                item.SubItems.Add(docTmp.dateCreation.ToLocalTime())
                item.SubItems.Add(docTmp.nomDocument)
                item.SubItems.Add(docTmp.codeTypeDeDocument)
                item.SubItems.Add(XDSDocumentBaseService.getLibelleStatut(docTmp.status))
                Dim strVisibilite As String = ""
                ' For a String, = Nothing is also True for "", so an empty visibility gives a
                ' blank cell as well. Otherwise the code is replaced by its label from
                ' correspVisibilite when one exists.
                If docTmp.visibilite = Nothing Then
                    strVisibilite = ""
                Else
                    If dmp.correspVisibilite Is Nothing = False Then
                        If dmp.correspVisibilite.ContainsKey(docTmp.visibilite) Then
                            strVisibilite = dmp.correspVisibilite(docTmp.visibilite)
                        Else
                            strVisibilite = docTmp.visibilite
                        End If
                    Else
                        strVisibilite = docTmp.visibilite
                    End If
                End If
                item.SubItems.Add(strVisibilite)
                item.SubItems.Add(docTmp.commentaireDocument)
                item.SubItems.Add(i)
                ' Tag keeps the insertion position even if the sorter reorders the rows, which is
                ' why handlers use Tag and not the row's Index to reach listeIndex.
                item.Tag = ListViewLoc.Items.Count
                item.Checked = False
                ' Documents whose type code begins with "DOCPAT", or whose class is "90", get a
                ' light blue background.
                If Microsoft.VisualBasic.Left(docTmp.codeTypeDeDocument, 6) = "DOCPAT" Or docTmp.classeDeDocument = "90" Then
                    item.BackColor = System.Drawing.Color.LightBlue
                End If
                ListViewLoc.Items.Add(item)
                RechercheDocumentsDMP.listeIndex.Add(i)

            Next
        End If
    End Sub
    Private Sub btRechDerniereConnexion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btRechDerniereConnexion.Click
        rechercheCommun(optionRechercheDMP.derniereConnection)
    End Sub


    Private Sub btRecherche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRecherche.Click
        ' Without an authorization in force, the form closes instead of searching.
        If dmpInterface.statutDMP.statutAutorisation <> tStatutAutorisation.en_vigueur Then
            MsgBox("Vous devez d'abord donner les autorisations d'accès au DMP")
            Me.Close()
        Else
            rechercheCommun(optionRechercheDMP.dateDuDocument)
        End If
    End Sub
    Private Sub btRechDateAjout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRechDateAjout.Click
        rechercheCommun(optionRechercheDMP.dateAjoutDansLeDMP)
    End Sub

    Private Sub btSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSortir.Click
        Me.Close()
    End Sub
    Private Sub btIntégrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btIntégrer.Click
        ' Each checked row is fetched, logged as a download and saved through the host callback. A
        ' failure shows its message and moves on to the next row, and the form closes after all
        ' rows are done.
        For Each objet In Me.ListView1.Items
            Dim item As ListViewItem = CType(objet, ListViewItem)
            If item.Checked Then
                Try

                    Dim ressource As Byte() = dmp.getDocumentDmpPatient(listeDocs(listeIndex(item.Tag)).externalId, listeDocs(listeIndex(item.Tag)).repositoryId)
                    Dim _cdaFile As Tools.CDAReader.CDAFile = dmpInterface.getCDAFile(ressource)
                    ' Or evaluates both sides. A document with neither an embedded file nor HTML
                    ' is skipped without a log entry or a file.
                    If _cdaFile.contenuFichier IsNot Nothing Or _cdaFile.contenuHTML IsNot Nothing Then

                        dmp.logModificationDMP(_cdaFile.patient.id, _
                            listeDocs(listeIndex(item.Tag)).uuid, _
                            listeDocs(listeIndex(item.Tag)).nomDocument, _
                            getInfosPraticienCourant.rppsPs, _
                            dmp.modificationDMP.Telechargement)
                        Dim typeDoc As String = listeDocs(listeIndex(item.Tag)).codeTypeDeDocument
                        ' Maps the type code to its display name; the last matching entry wins,
                        ' and the raw code stays when nothing matches.
                        For Mobjet.i = 0 To structures_publiques_generales.typesDoc.Length - 1
                            If structures_publiques_generales.typesDoc(Mobjet.i).code = listeDocs(listeIndex(item.Tag)).codeTypeDeDocument Then
                                typeDoc = structures_publiques_generales.typesDoc(Mobjet.i).displayName
                            End If
                        Next

                        ' Without an embedded file, the HTML rendering is saved as UTF-8 bytes;
                        ' otherwise the embedded bytes are written with an extension taken from
                        ' the file type.
                        If _cdaFile.contenuFichier Is Nothing Then
                            Dim nomFichier = ajouteFichier("Fic.html", listeDocs(listeIndex(item.Tag)).nomDocument _
                                                                   & " (" & listeDocs(listeIndex(item.Tag)).dateCreation.ToShortDateString & ")", typeDoc, listeDocs(listeIndex(item.Tag)).codeTypeDeDocument)
                            StreamUtil.ExporterDataDansFichier(System.Text.Encoding.UTF8.GetBytes(_cdaFile.contenuHTML), nomFichier)
                        Else
                            Dim nomFichier = ajouteFichier("Fic" & XDSDocumentBaseService.getExtensionFromType(_cdaFile.typeFichier), listeDocs(listeIndex(item.Tag)).nomDocument _
                                                            & " (" & listeDocs(listeIndex(item.Tag)).dateCreation.ToShortDateString & ")", typeDoc, listeDocs(listeIndex(item.Tag)).codeTypeDeDocument)
                            StreamUtil.ExporterDataDansFichier(_cdaFile.contenuFichier, nomFichier)
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            End If
        Next
        Me.Close()
    End Sub

    ''' <summary>
    ''' indexDocument is a row Tag. It warns when the document is hidden from the patient or from
    ''' legal representatives, then fetches and parses it. A document with an embedded file is
    ''' logged as a consultation and shown with afficheCDABasique; any other goes through ouvrirCDA.
    ''' </summary>
    Public Shared Sub afficheDocumentBasique(ByVal indexDocument As Integer)
        If listeDocs(listeIndex(indexDocument)).visibilite.Contains("INVISIBLE_PATIENT") Then MsgBox("Attention, ce document n'est pas visible du patient")
        If listeDocs(listeIndex(indexDocument)).visibilite.Contains("INVISIBLE_REPRESENTANTS_LEGAUX") Then MsgBox("Attention, ce document n'est pas visible des représentants légaux pour préserver le secret du mineur titulaire du DMP")
        Dim nomFic As String = dmp.getDMPParameter("document")

        Dim auteur As String = ""
        If listeDocs(listeIndex(indexDocument)).auteur.Length > 0 Then
            auteur = listeDocs(listeIndex(indexDocument)).auteur.Split("^")(0)
        End If

        Try
            Dim ressource As Byte() = dmp.getDocumentDmpPatient(listeDocs(listeIndex(indexDocument)).externalId, listeDocs(listeIndex(indexDocument)).repositoryId)
            Dim _cdaFile As Tools.CDAReader.CDAFile = dmpInterface.getCDAFile(ressource)
            Dim contientFichier As Boolean = False
            If _cdaFile Is Nothing = False Then
                If _cdaFile.contenuFichier Is Nothing = False Then
                    contientFichier = True
                End If
            End If

            If contientFichier Then
                dmp.logModificationDMP(_cdaFile.patient.id, _
                                listeDocs(listeIndex(indexDocument)).uuid, _
                                listeDocs(listeIndex(indexDocument)).nomDocument, _
                                getInfosPraticienCourant.rppsPs, _
                                dmp.modificationDMP.Consultation)
                Dim typeDoc As String = listeDocs(listeIndex(indexDocument)).codeTypeDeDocument
                If structures_publiques_generales.typesDoc Is Nothing = False Then
                    For Mobjet.i = 0 To structures_publiques_generales.typesDoc.Length - 1
                        If structures_publiques_generales.typesDoc(Mobjet.i).code = listeDocs(listeIndex(indexDocument)).codeTypeDeDocument Then
                            typeDoc = structures_publiques_generales.typesDoc(Mobjet.i).displayName
                        End If
                    Next
                End If
                Dim nomFichier As String = ""
                If _cdaFile.contenuFichier Is Nothing Then
                    nomFichier = Tools.CDAReader.createFichierTempFromCDA(ressource)
                End If

                afficheCDABasique(_cdaFile, nomFichier)
            Else
                ' Shows temp/testCDA.xml, which creerCDATemp writes when pourVisu is False; when
                ' that file does not exist, ouvrirCDA does nothing.
                ouvrirCDA(My.Application.Info.DirectoryPath & "/temp/testCDA.xml")

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a CDA XML file into temp/result.html with the cda_asip.xsl stylesheet, then opens the
    ''' result with Process.Start. Each call overwrites result.html, and errors are shown in a
    ''' message box.
    ''' </summary>
    Public Shared Sub ouvrirCDA(ByVal nomFic As String)

        Try
            If System.IO.File.Exists(nomFic) = False Then Exit Sub
            ' The document() function is enabled and a URL resolver is passed so the stylesheet
            ' can load the external resources it refers to.
            Dim _xsltSettings As System.Xml.Xsl.XsltSettings = New System.Xml.Xsl.XsltSettings
            _xsltSettings.EnableDocumentFunction = True

            Dim _xmlResolver As New System.Xml.XmlUrlResolver

            Dim xslt As New System.Xml.Xsl.XslCompiledTransform(True)
            xslt.Load(My.Application.Info.DirectoryPath & "/temp/cda_asip.xsl", _xsltSettings, _xmlResolver)

            Dim fichierXMLentree As String = nomFic
            ' The input path is kept in fichierXMLentree before nomFic is reused as the output
            ' path.
            nomFic = My.Application.Info.DirectoryPath & "/temp/result.html"
            xslt.Transform(fichierXMLentree, nomFic)

            xslt = Nothing
            Dim proc As New Process()
            proc.StartInfo.FileName = nomFic
            proc.StartInfo.Arguments = ""
            proc.EnableRaisingEvents = False

            proc.Start()


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub btEditeur_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btEditeur.Click
        If Me.ListView1.SelectedItems.Count = 0 Then Exit Sub
        afficheDocumentBasique(Me.ListView1.SelectedItems(0).Tag)
    End Sub

    ''' <summary>
    ''' Downloads the document behind a row Tag and writes it to a temporary file, returning its
    ''' path, or "" when the DMP returns nothing. With pourVisu True, the file comes from
    ''' Tools.CDAReader.createFichierTempFromCDA; otherwise the raw bytes overwrite
    ''' temp/testCDA.xml.
    ''' </summary>
    Public Shared Function creerCDATemp(ByVal pourVisu As Boolean, ByVal indexDocument As Integer) As String
        Dim ressource As Byte() = dmp.getDocumentDmpPatient(listeDocs(listeIndex(indexDocument)).externalId, listeDocs(listeIndex(indexDocument)).repositoryId)
        If ressource Is Nothing Then
            MessageBox.Show("Document non trouvé sur le DMP")
            Return ""
        End If
        If IO.Directory.Exists(CommonServices.cheminInstanceApplication & "/temp") = False Then IO.Directory.CreateDirectory(CommonServices.cheminInstanceApplication & "/temp")
        Dim nomFic As String = ""
        If pourVisu = True Then

            Log("creation xsl")
            nomFic = Tools.CDAReader.createFichierTempFromCDA(ressource)
        Else
            nomFic = Application.StartupPath & "/temp/testCDA.xml"
            Dim f2 As New IO.FileStream(nomFic, IO.FileMode.Create)
            f2.Write(ressource, 0, ressource.Length)
            f2.Close()
        End If

        Return nomFic
    End Function
    Private Sub btCDA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCDA.Click
        If Me.ListView1.SelectedItems.Count = 0 Then Exit Sub
        If listeDocs(listeIndex(Me.ListView1.SelectedItems(0).Tag)).visibilite.Contains("INVISIBLE_PATIENT") Then MsgBox("Attention, ce document n'est pas visible du patient")
        If listeDocs(listeIndex(Me.ListView1.SelectedItems(0).Tag)).visibilite.Contains("INVISIBLE_REPRESENTANTS_LEGAUX") Then MsgBox("Attention, ce document n'est pas visible des représentants légaux pour préserver le secret du mineur titulaire du DMP")
        Try
            ' An empty path means the download failed and a message has already been shown.
            Dim nomFic1 As String = creerCDATemp(True, Me.ListView1.SelectedItems(0).Tag)
            If nomFic1.Length = 0 Then Exit Sub

            Dim proc As New Process()
            proc.StartInfo.FileName = nomFic1
            proc.StartInfo.Arguments = ""
            proc.EnableRaisingEvents = False

            proc.Start()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub btMaj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btMaj.Click
        If Me.ListView1.SelectedItems.Count = 0 Then Exit Sub

        ' Clears the DMP parameters and records the selected document's oid as the instance being
        ' replaced before the new-document dialog opens, pre-filled with that document's title and
        ' details.
        dmp.setDMPParameter("document", "")

        dmp.ancienneInstanceDocument = listeDocs(listeIndex(Me.ListView1.SelectedItems(0).Tag)).oid
        dmp.setDMPParameter("idTableDocument", "")
        dmp.setDMPParameter("idDocumentDansTable", "")

        Dim fNouveauDocumentDMP As New frmNouveauDocumentDmp
        fNouveauDocumentDMP.titreDocumentAModifier = listeDocs(listeIndex(Me.ListView1.SelectedItems(0).Tag)).nomDocument
        fNouveauDocumentDMP.infosDocument = listeDocs(listeIndex(Me.ListView1.SelectedItems(0).Tag))


        frmNouveauDocumentDmp.purposeOfUse = VIHF.tPurposeOfUse.DEFAULT_VALUE_SANSOBJET
        fNouveauDocumentDMP.ShowDialog()
        ' Repeats the last kind of search so the list reflects any change made in the dialog.
        rechercheCommun(lastOptionRecherche)
    End Sub

    Private Sub btStatut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btStatut.Click
        Dim fMajStatutDocument As New frmMajStatutDocument(Me.ParentForm)
        Dim trouve As Boolean = False
        ' Checked rows are collected first. With none checked, the selected row is used and the
        ' same parameter reset as in btMaj is done; with neither, nothing opens.
        For Each objet In ListView1.Items
            Dim item As ListViewItem = CType(objet, ListViewItem)

            If item.Checked Then
                fMajStatutDocument.listeDocs.Add(listeDocs(listeIndex(item.Tag)))
                trouve = True
            End If
        Next
        If trouve = False Then
            If Me.ListView1.SelectedItems.Count = 0 Then Exit Sub

            dmp.setDMPParameter("document", "")

            dmp.ancienneInstanceDocument = RechercheDocumentsDMP.listeDocs(RechercheDocumentsDMP.listeIndex(Me.ListView1.SelectedItems(0).Tag)).oid
            dmp.setDMPParameter("idTableDocument", "")
            dmp.setDMPParameter("idDocumentDansTable", "")
            fMajStatutDocument.listeDocs.Add(listeDocs(listeIndex(Me.ListView1.SelectedItems(0).Tag)))

            frmNouveauDocumentDmp.purposeOfUse = DMPLibrary.VIHF.tPurposeOfUse.DEFAULT_VALUE_SANSOBJET
            fMajStatutDocument.ShowDialog()
            rechercheCommun(lastOptionRecherche)
        Else
            fMajStatutDocument.ShowDialog()
            rechercheCommun(lastOptionRecherche)
        End If
    End Sub

    Private Sub _auto_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _auto_0.Click
        'Aujourd'hui
        Me._tdate_0.Text = Date.Now.ToShortDateString
        Me._tdate_1.Text = Me._tdate_0.Text
    End Sub
    Private Sub _auto_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _auto_1.Click
        'Semaine
        If IsDate(Me._tdate_0.Text) = False Then Exit Sub
        ' Weekday counts Sunday as 1, so subtracting 1 gives Monday 1 through Saturday 6, with
        ' Sunday set to 7. Example: a Wednesday gives 3, and the start moves back 2 days to
        ' Monday; Sunday moves back 6 days.
        Dim joursSemaine As Short = Weekday(CDate(Me._tdate_0.Text)) - 1
        If joursSemaine = 0 Then joursSemaine = 7 'dimanche

        ' The end is six days after the new Monday, so the range is Monday to Sunday.
        Me._tdate_0.Text = CDate(Me._tdate_0.Text).AddDays(-joursSemaine + 1).ToString("dd/MM/yyyy")
        Me._tdate_1.Text = CDate(Me._tdate_0.Text).AddDays(7 - 1).ToString("dd/MM/yyyy")
    End Sub
    Private Sub _auto_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _auto_2.Click
        'Mois
        If IsDate(Me._tdate_0.Text) = False Then Exit Sub
        ' Example: on day 17, moving back 16 days reaches the 1st.
        Dim jourMois As Short = DateAndTime.Day(CDate(Me._tdate_0.Text))
        Me._tdate_0.Text = CDate(Me._tdate_0.Text).AddDays(-jourMois + 1).ToString("dd/MM/yyyy")

        ' The 1st plus one month minus one day is the month's last day, whether that is the 28th,
        ' 29th, 30th or 31st.
        Me._tdate_1.Text = DateAdd(DateInterval.Month, 1, CDate(Me._tdate_0.Text)).AddDays(-1).ToString("dd/MM/yyyy")
    End Sub
    Private Sub _auto_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _auto_3.Click
        'Année
        If IsDate(Me._tdate_0.Text) = False Then Exit Sub
        ' The whole calendar year of the start date becomes the range.
        Dim annee As Short = Year(CDate(Me._tdate_0.Text))
        Me._tdate_0.Text = "01/01/" & annee
        Me._tdate_1.Text = "31/12/" & annee
    End Sub

    Private Sub _auto_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _auto_4.Click
        ' Both boxes must hold valid dates; the range then shifts back one day, and _auto_5 below
        ' shifts it forward one day.
        If IsDate(Me._tdate_0.Text) = False Then Exit Sub
        If IsDate(Me._tdate_1.Text) = False Then Exit Sub
        Me._tdate_0.Text = CDate(Me._tdate_0.Text).AddDays(-1).ToString("dd/MM/yyyy")
        Me._tdate_1.Text = CDate(Me._tdate_1.Text).AddDays(-1).ToString("dd/MM/yyyy")
    End Sub

    Private Sub _auto_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _auto_5.Click
        If IsDate(Me._tdate_0.Text) = False Then Exit Sub
        If IsDate(Me._tdate_1.Text) = False Then Exit Sub
        Me._tdate_0.Text = CDate(Me._tdate_0.Text).AddDays(1).ToString("dd/MM/yyyy")
        Me._tdate_1.Text = CDate(Me._tdate_1.Text).AddDays(1).ToString("dd/MM/yyyy")
    End Sub

    Private Sub RechercheDocumentsDMP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lastOptionRecherche = optionRechercheDMP.dateDuDocument
        ' Hiding the button leaves its handler in place, but the date-added search is no longer
        ' offered on screen.
        Me.btRechDateAjout.Visible = False

        If dmp.mode_bris_de_glace Then
            lblBrisDeGlace.Visible = True
            Me.BackColor = Color.FromArgb(255, 32, 192, 221)
        Else
            lblBrisDeGlace.Visible = False
            Me.BackColor = SystemColors.Control
        End If

    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If Me.ListView1.SelectedItems.Count = 0 Then Exit Sub
        ' A wait cursor is shown while the document downloads and opens.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        afficheDocumentBasique(Me.ListView1.SelectedItems(0).Tag)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ' Trie les éléments par date décroissante sur une colonne.
    Class ListViewItemComparer
        Implements IComparer
        ''' <summary>
        ''' Index of the sub-item whose text is parsed as a date.
        ''' </summary>
        Private col As Integer
        Public Sub New()
            col = 0
        End Sub
        Public Sub New(ByVal column As Integer)
            col = column
        End Sub
        Private Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            ' Never returns 0: an earlier x gives 1 and equal dates give -1, so later dates come
            ' first. CDate throws when the column text is not a date.
            Return IIf(Date.Compare(CDate(CType(x, ListViewItem).SubItems(col).Text), CDate(CType(y, ListViewItem).SubItems(col).Text)) < 0, 1, -1)
        End Function
    End Class ' ListViewItemComparer

End Class
