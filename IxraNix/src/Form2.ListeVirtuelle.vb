' Builds and serves the rows of the virtual patient list in ListView1 and exports the current
' patient query to a delimited text file. The list runs on two event handlers that share a window
' of prebuilt rows (myCache starting at firstItem), guarded by mutexCache. OnCacheVirtualItems
' fills that window ahead of display and OnRetriveVirtualItem reads from it. Both build rows
' through createItemAtIndex from colPersonnes, whose colours and fonts depend on global flags and
' ini settings. The other routines read ini keys through GetPrivateProfileString into a
' space-filled buffer and keep only the returned character count.
Imports System.Drawing.imaging
Imports System.Runtime.InteropServices
Imports DAO
Imports System.Threading

Partial Friend Class Form2
    Inherits System.Windows.Forms.Form

#Region "ListView Virtual" 'ajout pour perfs

    ''' <summary>
    ''' Shared 255-character receive buffer for ini reads; each caller refills it with Space(255)
    ''' before a read, then keeps only the returned length.
    ''' </summary>
    Private varnom As String
    ''' <summary>
    ''' First of the two alternating row back colours; rows with an even index get this one.
    ''' </summary>
    Private f_backcolor1 As Color
    ''' <summary>
    ''' Second alternating back colour, used for odd row indexes.
    ''' </summary>
    Private f_backcolor2 As Color
    ''' <summary>
    ''' When True, createItemAtIndex alternates the two back colours by row parity.
    ''' </summary>
    Private f_backcolorAlternat As Boolean
    ''' <summary>
    ''' When True, and g_listeag is False, row fore colours come from each person's comma-separated
    ''' FCNom list.
    ''' </summary>
    Private f_color As Boolean

    ''' <summary>
    ''' Index in colPersonnes of the row held in myCache(0); cache slot n holds row firstItem + n.
    ''' </summary>
    Private firstItem As Integer
    ''' <summary>
    ''' Window of prebuilt rows. OnCacheVirtualItems writes slots 0 to length-1 into it, so it needs
    ''' at least listViewCacheSize slots.
    ''' </summary>
    Private myCache() As ListViewItem 'noter le () pour specifier que c'est un tableau
    ''' <summary>
    ''' Counts every call to createItemAtIndex, whether the row goes into the cache or is built on
    ''' demand.
    ''' </summary>
    Private RVICPT As Integer
    ''' <summary>
    ''' Number of rows OnCacheVirtualItems tries to build per refill; it is cut short near the end
    ''' of colPersonnes.
    ''' </summary>
    Private Const listViewCacheSize As Integer = 100
    ''' <summary>
    ''' Number of valid slots in myCache. OnRetriveVirtualItem treats only rows below firstItem +
    ''' actualCacheLength as cached.
    ''' </summary>
    Private actualCacheLength As Integer
    'créer un seul objet mutex
    Private mutexCache As Mutex

    ''' <summary>
    ''' Reads a SQL template from the modeleSQL key of the RequetSQL_OUT section. If it is not
    ''' empty, it looks up the confrere whose id is in column 3 of the focused ListView1 row. It
    ''' fills the template, writes the result to the SQL key and runs requestSQL_OUT. The routine
    ''' expects ListView1 to have a focused item.
    ''' </summary>
    Sub CFTDEsub()
        'si modele existe
        Dim ITKFileABS, READinfo, READprenom, READnom, READidentconfrere As String
        Dim result As Short
        Dim Retour As Integer
        Dim READspecialite As String
        Dim mydyna As Recordset

        ' GetPrivateProfileString writes into this pre-sized buffer and returns how many
        ' characters it copied; Left then drops the padding.
        ITKFileABS = Space(255)

        Retour = GetPrivateProfileString("RequetSQL_OUT", "modeleSQL", "", ITKFileABS, 250, Filenameini)
        READinfo = Microsoft.VisualBasic.Left(ITKFileABS, Retour)

        If READinfo <> "" Then

            ' Retour is reused here as the row index of the focused item.
            Retour = Me.ListView1.FocusedItem.Index
            READidentconfrere = Me.ListView1.Items(Retour).SubItems(3).Text

            ' The id text is trimmed and appended without quotes, so the comparison works only for
            ' ids that form a valid literal for the identconfrere column.
            mydyna = mydb.OpenRecordset("select * from confrere where confrere.identconfrere=" & Trim(READidentconfrere), RecordsetTypeEnum.dbOpenSnapshot, dbOptions)

            ' BOF and EOF both True means no matching confrere, in which case nothing is written
            ' and no query runs.
            If Not (mydyna.BOF And mydyna.EOF) Then
                READnom = ""
                READprenom = ""
                ' Null name fields fall back to the empty strings set just above, so the
                ' placeholders are still removed.
                If IsDBNull(mydyna.Fields("nom").Value) = False Then
                    READnom = mydyna.Fields("nom").Value
                End If
                If IsDBNull(mydyna.Fields("prenom").Value) = False Then
                    READprenom = mydyna.Fields("prenom").Value
                End If
                READspecialite = ListView1.Items(Retour).SubItems(1).Text
                mydyna.Close()

                ' CompareMethod.Text makes the match case-insensitive: with nom DUPONT,
                ' "...='%NOM'" becomes "...='DUPONT'". Start 1 and count -1 replace every
                ' occurrence.
                READinfo = Replace(READinfo, "%nom", READnom, 1, -1, CompareMethod.Text)
                READinfo = Replace(READinfo, "%prenom", READprenom, 1, -1, CompareMethod.Text)
                READinfo = Replace(READinfo, "%specialite", READspecialite, 1, -1, CompareMethod.Text)
                'ecrire la requete SQL dans ini
                result = WritePrivateProfileString("RequetSQL_OUT", "SQL", READinfo, Filenameini)

                ' Runs only after the filled query has been written to the ini, since the query is
                ' passed on only through that SQL key.
                requestSQL_OUT()
            End If

        End If
    End Sub
    '----------------------------------------------------------------------------------------------------------- 
    '---------------------------------------export_tb_patient----------------------------------------------------------------------
    '-----------------------------------------------------------------------------------------------------------
    Sub export_tb_patient(Optional ByRef fileexport As String = "") 'option non ferme

        ' Writes the rows of the query stored in Bt_exporterliste.Tag to a text file. Fields are
        ' joined by a separator and each record ends with a terminator, skipping fields whose
        ' names start with "fc". A non-empty fileexport overrides the file name and forces tab
        ' plus "~" without asking for confirmation.
        Dim cpt As Integer
        Dim ITKFileABS As String
        Dim res As Integer
        Dim Separateur As String
        Dim Fin As String

        varnom = Space(255)
        Dim nameFile As String
        '** recuperer le nom du fichier
        res = GetPrivateProfileString("option", "fileexport", Jusquainverse(varpathelp, "\") & "tablexport.txt", varnom, 250, Filenameini)
        nameFile = Microsoft.VisualBasic.Left(varnom, res)
        ' A configured name containing listexport is redirected to the matching tablexport name,
        ' for example ...\listexport.txt becomes ...\tablexport.txt.
        nameFile = Replace(nameFile, "listexport", "tablexport")

        If fileexport <> "" Then
            nameFile = fileexport
        End If
        varnom = Space(255)

        '** recuperer le separateur ,nom du fichier   si pas defini prendre une tabulation
        res = GetPrivateProfileString("option", "sepaexport", "", varnom, 250, Filenameini)
        Separateur = Microsoft.VisualBasic.Left(varnom, res)
        ' An empty or missing sepaexport key gives a tab separator.
        If Separateur = "" Then Separateur = vbTab
        varnom = Space(255)
        '** recuperer le separateur ,nom du fichier   si pas defini T prendre un pipe
        res = GetPrivateProfileString("option", "sepaexport", "~", varnom, 250, Filenameini)
        Fin = Microsoft.VisualBasic.Left(varnom, res)
        If Fin = "" Then Fin = "~"

        ' Calls that pass a file name skip the dialog and always use tab plus "~", whatever the
        ' ini says.
        If fileexport <> "" Then
            Fin = "~"
            Separateur = vbTab
        Else
            'demander confirmation de l'impression des etat
            Title = "Confirmation de l'exportation"
            ' Val takes the leading number of the status label text as the row count shown to the
            ' user; it is only displayed, not checked against the recordset.
            Msg = Val(SSlabelEtatListe.Text) & " lignes vont être exportées." & Chr(13) & "dans le fichier :  '" & nameFile & "'"
            If Separateur = vbTab Then
                Msg = Msg & Chr(13) & "Avec pour séparateur de champs :  'TAB'"
            Else
                Msg = Msg & Chr(13) & "Avec pour séparateur de champs :  " & Separateur
            End If
            Msg = Msg & Chr(13) & "et pour séparateur d'enregistrements : '" & Fin & "'"
            Msg = Msg & Chr(13) & Chr(13) & "Confirmez-vous l'export de la liste des patients sélectionnés ?"
            DgDef = MsgBoxStyle.YesNo + MsgBoxStyle.Question
            Response = MsgBox(Msg, DgDef, Title)
            ' Answering No leaves the file and the recordset untouched.
            If Response = vbNo Then Exit Sub
        End If

        ' From here, any runtime error jumps to gesterr, which closes the recordset and file 1 and
        ' restores the cursor.
        On Error GoTo gesterr
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' mydynalist still holds the list load's recordset, closed when the load ended. Emptied
        ' here, it tells the handler that this export has opened none yet.
        mydynalist = Nothing

        ' The existing file is deleted first, so the Append mode below starts from an empty file.
        If Dir(nameFile) <> "" Then Kill(nameFile) 'Si fichier le supprimer

        Msg = ""

        g_SQL_string = Me.Bt_exporterliste.Tag
        mydynalist = mydb.OpenRecordset(g_SQL_string, RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        If mydynalist.EOF And mydynalist.BOF Then MsgBox("Aucun résultat !", MsgBoxStyle.OkOnly, "Attention")

        ' Header line built from field names. Names starting with "fc" are left out, and a
        ' separator follows every field except the last field of the recordset.
        For cpt = 0 To mydynalist.Fields.Count - 1
            If Microsoft.VisualBasic.Left(mydynalist.Fields(cpt).Name, 2) <> "fc" Then
                Msg = Msg & mydynalist.Fields(cpt).Name
                If cpt <> mydynalist.Fields.Count - 1 Then Msg = Msg & Separateur
            End If
        Next cpt

        ' File number 1 is fixed; the success path and the error handler both close that same
        ' number.
        FileOpen(1, nameFile, OpenMode.Append, OpenAccess.Default, OpenShare.Shared) '
        ' PrintLine adds a line break after the terminator, so each record ends with Fin and a
        ' newline.
        PrintLine(1, Msg & Fin) '
        mydynalist.MoveFirst()

        Do While mydynalist.EOF = False
            Msg = ""
            For cpt = 0 To mydynalist.Fields.Count - 1

                ' Data rows keep the same "fc" filter and separator rule as the header, so columns
                ' line up with the header names.
                If Microsoft.VisualBasic.Left(mydynalist.Fields(cpt).Name, 2) <> "fc" Then

                    ' Null or blank values add nothing, but the separator below is still appended,
                    ' so empty fields keep their column position.
                    If IsDBNull(mydynalist.Fields(cpt).Value) = False Then
                        If Trim(mydynalist.Fields(cpt).Value) <> "" Then

                            Select Case mydynalist.Fields(cpt).Name
                                Case "dnaiss"
                                    ' A birth date stored as "00:00:00" is exported as an empty
                                    ' field; any other value is formatted as day/month/year, for
                                    ' example 03/07/1985.
                                    If mydynalist.Fields(cpt).Value = "00:00:00" Then
                                        ITKFileABS = ""
                                    Else
                                        ITKFileABS = Convert.ToDateTime(mydynalist.Fields(cpt).Value).ToString("dd/MM/yyyy")
                                    End If

                                Case Else
                                    ITKFileABS = mydynalist.Fields(cpt).Value
                            End Select

                            ' The separator and terminator are replaced by spaces inside values so
                            ' a value cannot split a field or record. Double quotes become single
                            ' quotes.
                            ITKFileABS = Replace(ITKFileABS, Separateur, " ")        'au cas où un separator est deja inseree'
                            ITKFileABS = Replace(ITKFileABS, Fin, " ")        'au cas où le caractere de fin de ligne est deja insere
                            ITKFileABS = Replace(ITKFileABS, Chr(34), "'")        'note : remplacer " par ' , car plus tard, le champ sera englobe automatiquement entre guillemets
                            Msg = Msg & ITKFileABS                               'ajouter le champ
                        End If
                    End If
                    If cpt <> mydynalist.Fields.Count - 1 Then Msg = Msg & Separateur
                End If

            Next cpt

            PrintLine(1, Msg & Fin) '

            mydynalist.MoveNext()

        Loop

        ' The file is closed before the recordset; both are closed again in the handler when an
        ' error interrupts the loop.
        FileClose(1)
        mydynalist.Close()
        Cursor.Current = Cursors.Default

        Exit Sub

gesterr:

        ' 70 and 75 are the Visual Basic runtime errors for denied or failed file access, reported
        ' here as the file being open elsewhere. Every other number gets the generic message.
        Select Case Err.Number

            Case 70, 75

                MsgBox("Le fichier: '" & nameFile & "' est en cours d'utilisation !" & vbCr & vbCr & "Fermer le et réessayer", MsgBoxStyle.OkOnly, "Attention erreur : " & Err.Number)
            Case Else
                MsgBox("Contacter votre revendeur", MsgBoxStyle.OkOnly, "Attention erreur : " & Err.Number)
        End Select
        ' The recordset is closed only when the export got as far as opening it, which is why it
        ' was cleared before the query.
        If Not mydynalist Is Nothing Then mydynalist.Close()
        FileClose(1)
        Cursor.Current = Cursors.Default
    End Sub
    '------------------------------------------------------------------------------------------------------------------
    '----------------------------------------gerevitale-------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------------------------------------------
    Sub gerevitale()
        ' The button and both menu entries are enabled only when g_lecteur_vital is True, varchive
        ' is False and this form is not minimized; any other combination disables all three.
        If (g_lecteur_vital = True) And (varchive = False) And Me.WindowState <> FormWindowState.Minimized Then
            ToolStripButton_Module.TSB_Button_enabled(MDIForm1.ToolStrip1, "vitale", True)
            MDIForm1._menufichier_7.Enabled = True
            MDIForm1._menufichier_9.Enabled = True
        Else
            ToolStripButton_Module.TSB_Button_enabled(MDIForm1.ToolStrip1, "vitale", False)
            MDIForm1._menufichier_7.Enabled = False
            MDIForm1._menufichier_9.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Comment la ListView peut récupérer l'objet ListViewItem associé à partir du cache représenté par l'objet MyCache. 
    ''' si l'utilisateur trie ou réaligne les colonnes, ou s'il recherche un élément, le cache sera regenerer avec un mutex
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OnCacheVirtualItems(ByVal sender As Object, ByVal e As CacheVirtualItemsEventArgs)
        'pas besoin de mettre à jour le cache, puisque la plage d'éléments demandés est déjà en cache
        'attendre que le thread libere le mutex
        mutexCache.WaitOne()
        ' Early exit when the requested range already lies inside the cached window, for example
        ' StartIndex 120 to EndIndex 150 with firstItem 100 and 100 slots.
        If Not (myCache Is Nothing) AndAlso e.StartIndex >= firstItem AndAlso e.EndIndex <= firstItem + myCache.Length Then
            Exit Sub 'gerer La condition pour prendre les elements n'etant pas dans le cache
        End If

        ' The window moves to start exactly at the first requested row.
        firstItem = e.StartIndex
        Dim length As Integer = listViewCacheSize
        'verifier la taille maximum du cache par rapport au length (si length dépasse la taille max du cache, reduirer length)
        If e.StartIndex + length > colPersonnes.Count Then
            length = colPersonnes.Count - e.StartIndex
            actualCacheLength = length
        End If

        'préparer le cache pour la nouvelle reponse
        Dim cpt As Object = 0
        'remplir le cache avec les elements demandes
        Try

            ' The loop counter is DMP.Mobjet.i, an external member, rather than a local variable;
            ' each slot gets the row at the same offset from firstItem.
            For DMP.Mobjet.i = 0 To length - 1
                myCache(DMP.Mobjet.i) = createItemAtIndex(DMP.Mobjet.i + firstItem)
            Next
        Catch ex As Exception

        End Try

        'libérer le mutex
        mutexCache.ReleaseMutex()
    End Sub

    'ajoute idée Individulement à partir du colPersonnes des sous éléments
    Private Function createItemAtIndex(ByVal ItemIndex As Integer) As ListViewItem
        ' Builds one six-column row (name, first name, birth date, CP, ID, Sexe) from
        ' colPersonnes(ItemIndex), then applies colours and fonts from the global flags and form
        ' fields. It also records the colours of row 0 in my_Row_color. On any exception it
        ' returns a blank six-column row, so the ListView always receives an item.
        Dim Litem As ListViewItem
        Try
            RVICPT = RVICPT + 1

            'on definit si l'on affiche toutes les informations ou non 
            '- toujours afficher le nom de naissance (si différent utilisé, le nom utilisé est affiché entre crochet et après le nom de naissance
            '- affiche optionnel du prénom utilisé
            Dim AfficherNomNaissance As Boolean = Listcol1.CheckedItems.Contains("Et nom de naissance")
            Dim AfficherPrenomUtilise As Boolean = True
            Dim LareqListItem As String = ""

            ' Only the last checked entry is kept in LareqListItem, and the rest of the method
            ' does not read it.
            For i As Integer = 0 To Me.Listcol1.CheckedItems.Count - 1
                LareqListItem = Listcol1.CheckedItems(i)
            Next

            'definition des informations affiches dans la liste
            Dim valNom As String = colPersonnes(ItemIndex).Nom
            Dim valPrenom As String = colPersonnes(ItemIndex).Prenom

            ' Birth name and used first name are merged into the display only when g_droitINS is
            ' True.
            If g_droitINS Then
                'Si nom de naissance et si demandé, ajout du nom de naissance
                If AfficherNomNaissance And (colPersonnes(ItemIndex).NomNaissance.Length > 0) And (colPersonnes(ItemIndex).NomNaissance <> valNom) Then
                    valNom = colPersonnes(ItemIndex).NomNaissance
                    If colPersonnes(ItemIndex).Nom.Length > 0 Then valNom = valNom & " [" & colPersonnes(ItemIndex).Nom & "]"
                End If

                'Si prénom utilise et si souhaité, ajout du prénom utilisé

                If AfficherPrenomUtilise And colPersonnes(ItemIndex).PrenomUtilise.Length > 0 And colPersonnes(ItemIndex).PrenomUtilise <> valPrenom Then
                    valPrenom = valPrenom & " [" & colPersonnes(ItemIndex).PrenomUtilise & "]"
                End If
            End If

            Dim TmpListitem As New ListViewItem(New String() {valNom, valPrenom, colPersonnes(ItemIndex).DNaiss, colPersonnes(ItemIndex).CP, colPersonnes(ItemIndex).ID, colPersonnes(ItemIndex).Sexe})
            Litem = TmpListitem
            ' Turning this off lets each cell keep its own colour and font, which all the
            ' per-subitem settings below rely on.
            Litem.UseItemStyleForSubItems = False

            If g_listeag = True Then
                Dim tablistcouleur() As String
                ' In this mode FCNom must hold at least one comma-separated OLE colour number;
                ' entry 0 sets the text colour of all six cells.
                tablistcouleur = Split(colPersonnes(ItemIndex).FCNom, ",")
                Litem.ForeColor = ColorTranslator.FromOle(tablistcouleur(0))
                Litem.SubItems(1).ForeColor = ColorTranslator.FromOle(tablistcouleur(0))
                Litem.SubItems(2).ForeColor = ColorTranslator.FromOle(tablistcouleur(0))
                Litem.SubItems(3).ForeColor = ColorTranslator.FromOle(tablistcouleur(0))
                Litem.SubItems(4).ForeColor = ColorTranslator.FromOle(tablistcouleur(0))
                Litem.SubItems(5).ForeColor = ColorTranslator.FromOle(tablistcouleur(0))
                ' listeagcolor defaults to 1: entry 1 of FCNom colours every cell's background
                ' except column 1, which takes entry 2.
                If GetPrivateProfileInt("dossier", "listeagcolor", "1", Filenameini) = 1 Then
                    Litem.BackColor = ColorTranslator.FromOle(tablistcouleur(1))
                    Litem.SubItems(1).BackColor = ColorTranslator.FromOle(tablistcouleur(2))
                    Litem.SubItems(2).BackColor = ColorTranslator.FromOle(tablistcouleur(1))
                    Litem.SubItems(3).BackColor = ColorTranslator.FromOle(tablistcouleur(1))
                    Litem.SubItems(4).BackColor = ColorTranslator.FromOle(tablistcouleur(1))
                    Litem.SubItems(5).BackColor = ColorTranslator.FromOle(tablistcouleur(1))
                Else
                    'backcolor en alterne
                    If f_backcolorAlternat Then
                        ' Parity test: for index 4, 4/2 equals Int(2), so even rows get
                        ' f_backcolor1; for index 5, 2.5 differs from 2, so odd rows get
                        ' f_backcolor2.
                        If ItemIndex / 2 = Int(ItemIndex / 2) Then
                            'backcolor en alterne
                            Litem.BackColor = f_backcolor1
                            Litem.SubItems(1).BackColor = f_backcolor1
                            Litem.SubItems(2).BackColor = f_backcolor1
                            Litem.SubItems(3).BackColor = f_backcolor1
                            Litem.SubItems(4).ForeColor = f_backcolor1
                            Litem.SubItems(5).ForeColor = f_backcolor1
                        Else
                            'backcolor en alterne
                            Litem.BackColor = f_backcolor2
                            Litem.SubItems(1).BackColor = f_backcolor2
                            Litem.SubItems(2).BackColor = f_backcolor2
                            Litem.SubItems(3).BackColor = f_backcolor2
                            Litem.SubItems(4).ForeColor = f_backcolor2
                            Litem.SubItems(5).ForeColor = f_backcolor2
                        End If
                    End If
                End If
            Else
                'si pas listeag
                'backcolor en alterne
                If f_backcolorAlternat Then

                    ' Same even/odd rule as above, applied to all six cells' backgrounds.
                    If ItemIndex / 2 = Int(ItemIndex / 2) Then
                        Litem.BackColor = f_backcolor1
                        Litem.SubItems(1).BackColor = f_backcolor1
                        Litem.SubItems(2).BackColor = f_backcolor1
                        Litem.SubItems(3).BackColor = f_backcolor1
                        Litem.SubItems(4).BackColor = f_backcolor1
                        Litem.SubItems(5).BackColor = f_backcolor1

                    Else
                        Litem.BackColor = f_backcolor2
                        Litem.SubItems(1).BackColor = f_backcolor2
                        Litem.SubItems(2).BackColor = f_backcolor2
                        Litem.SubItems(3).BackColor = f_backcolor2
                        Litem.SubItems(4).BackColor = f_backcolor2
                        Litem.SubItems(5).BackColor = f_backcolor2
                    End If
                End If
                'forecolor en alterne et selon caracteristique A, M, L, etc...
                If f_color Then

                    ' Up to three comma-separated entries are used. Entry 0 colours column 0,
                    ' entry 1 column 1 and entry 2 column 3. For "255,,16711680" the empty entry 1
                    ' is skipped and column 1 keeps its default colour.
                    If colPersonnes(ItemIndex).FCNom <> "" Then
                        Dim tablistcouleur As String()
                        tablistcouleur = Split(colPersonnes(ItemIndex).FCNom, ",")
                        If tablistcouleur.Length > 0 Then
                            ' Empty entries, and entries equal to the literal tested here, leave
                            ' the cell's existing text colour unchanged.
                            If tablistcouleur(0) <> "" And tablistcouleur(0) <> "-2147483640" Then Litem.ForeColor = ColorTranslator.FromOle(tablistcouleur(0))
                        End If

                        If tablistcouleur.Length > 1 Then
                            If tablistcouleur(1) <> "" And tablistcouleur(1) <> "-2147483640" Then Litem.SubItems(1).ForeColor = ColorTranslator.FromOle(tablistcouleur(1))
                        End If
                        If tablistcouleur.Length > 2 Then
                            If tablistcouleur(2) <> "" And tablistcouleur(2) <> "-2147483640" Then Litem.SubItems(3).ForeColor = ColorTranslator.FromOle(tablistcouleur(2))
                        End If
                    End If
                End If

            End If
            ' Font size always follows the nom control. With g_police_resize on but g_police_bold
            ' off, only the item font is bold while cells 0 to 3 use the regular style. Cells 4
            ' and 5 are not given a font in any branch.
            If g_police_resize Then
                If g_police_bold Then
                    Litem.Font = New Font(Litem.Font.Name, Me.nom.Font.Size, FontStyle.Bold)
                    Litem.SubItems(0).Font = New Font(Litem.Font.Name, Me.nom.Font.Size, FontStyle.Bold)
                    Litem.SubItems(1).Font = New Font(Litem.Font.Name, Me.nom.Font.Size, FontStyle.Bold)
                    Litem.SubItems(2).Font = New Font(Litem.Font.Name, Me.nom.Font.Size, FontStyle.Bold)
                    Litem.SubItems(3).Font = New Font(Litem.Font.Name, Me.nom.Font.Size, FontStyle.Bold)
                Else
                    Litem.Font = New Font(Litem.Font.Name, Me.nom.Font.Size, FontStyle.Bold)
                    Litem.SubItems(0).Font = New Font(Litem.Font.Name, Me.nom.Font.Size)
                    Litem.SubItems(1).Font = New Font(Litem.Font.Name, Me.nom.Font.Size)
                    Litem.SubItems(2).Font = New Font(Litem.Font.Name, Me.nom.Font.Size)
                    Litem.SubItems(3).Font = New Font(Litem.Font.Name, Me.nom.Font.Size)
                End If
            Else
                If vstylelist Then
                    Litem.Font = New Font(Litem.Font.Name, Me.nom.Font.Size, FontStyle.Bold)
                    Litem.SubItems(0).Font = New Font(Litem.Font.Name, Me.nom.Font.Size, FontStyle.Bold)
                    Litem.SubItems(1).Font = New Font(Litem.Font.Name, Me.nom.Font.Size, FontStyle.Bold)
                    Litem.SubItems(2).Font = New Font(Litem.Font.Name, Me.nom.Font.Size, FontStyle.Bold)
                    Litem.SubItems(3).Font = New Font(Litem.Font.Name, Me.nom.Font.Size, FontStyle.Bold)
                End If
            End If
            ' The colours of row 0 are copied into the shared my_Row_color so other code can reuse
            ' the default row styling.
            If ItemIndex = 0 Then
                my_Row_color.forecolor1 = Litem.ForeColor
                my_Row_color.forecolor2 = Litem.SubItems(1).ForeColor
                my_Row_color.forecolor3 = Litem.SubItems(2).ForeColor
                my_Row_color.forecolor4 = Litem.SubItems(3).ForeColor
                my_Row_color.forecolor5 = Litem.SubItems(4).ForeColor
                my_Row_color.forecolor6 = Litem.SubItems(5).ForeColor
                my_Row_color.backcolor = Litem.BackColor
            End If
            Return Litem
        Catch ex As Exception
            Dim tempitem As New ListViewItem(New String() {"", "", "", "", "", ""})
            Litem = tempitem
        End Try
        Return Litem
    End Function

    ''' <summary>
    ''' Fournit à la listview virtuelle l'élément demandé
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OnRetriveVirtualItem(ByVal sender As Object, ByVal e As RetrieveVirtualItemEventArgs)
        'rechercher l'objet ListViewItem correspondant dans le cache
        'attendre que le thread libere le mutex
        mutexCache.WaitOne()
        ' Cached rows are served from their slot: with firstItem 200 and 100 valid slots, row 250
        ' comes from myCache(50). Row 320 is built directly and not stored, so a later request
        ' rebuilds it.
        If Not myCache Is Nothing AndAlso e.ItemIndex >= firstItem AndAlso e.ItemIndex < (firstItem + actualCacheLength) Then
            e.Item = myCache(e.ItemIndex - firstItem)
        Else
            'créer directement l'objet : temporaire car sera utile qu'une fois avec l'item
            e.Item = createItemAtIndex(e.ItemIndex)
        End If
        'liberer le mutex
        mutexCache.ReleaseMutex()
    End Sub

    ''' <summary>
    ''' Retrouver le virtualListItem correspondant à la recherche d'un utilisateur
    ''' </summary>
    ''' <remarks>transformer le texte en nombre, obtenir la racine carrée du nombre arrondi au plus proche : Math.Sqrt(X), Math.Round(X)
    '''renvoyer la valeur comme un entier et on definit l'index de la listView avec e.index</remarks>
    Private Sub LVVM_SearchForVirtualItem(ByVal sender As Object, ByVal e As SearchForVirtualItemEventArgs) Handles ListView1.SearchForVirtualItem
        ' The typed text is parsed as a number, and the rounded square root becomes the target
        ' index: "16" gives 4, and "10" gives 3.16, rounded to 3. Math.Round rounds halves to
        ' even, so "6.25" gives 2.5 and then 2. Text that does not parse leaves e.Index unchanged.
        Dim number As Double = 0
        If Double.TryParse(e.Text, number) Then
            number = Math.Sqrt(number) 'Np car pas en relation
            number = Math.Round(number) 'np car pas numeric
            e.Index = CInt(number)
        End If
    End Sub
#End Region

#Region "n.a. depuis 2015"
    ''' <summary>
    ''' Ignores both arguments and always returns an empty string.
    ''' </summary>
    Function publiliste(ByRef filemodele As String, ByRef filedata As String) As String

        Return ""

    End Function
#End Region

#Region "Form2 non utilise"
    Sub requestSQL_IN()

        ' The timer is armed only when actif is 1. The interval defaults to 2000 ms when the key
        ' is missing; an explicit 0 leaves the timer's current interval and still enables it.
        If GetPrivateProfileInt("RequetSQL_IN", "actif", 0, Filenameini) = 1 Then
            If Val(CStr(GetPrivateProfileInt("RequetSQL_IN", "interval", 2000, Filenameini))) <> 0 Then _
            Me.TimerRequetSQL.Interval = Val(CStr(GetPrivateProfileInt("RequetSQL_IN", "interval", 2000, Filenameini)))
            Me.TimerRequetSQL.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Sets up four free-field slots from the dossier section. Labels come from libfree0 to
    ''' libfree3, defaulting to ZoneLibre1 to ZoneLibre4. Each checkfree flag chooses whether the
    ''' slot shows its text box or its combo box.
    ''' </summary>
    Sub loadsupfree()

        Dim idx As Integer
        Dim res As Integer
        varnom = Space(255)

        For idx = 0 To 3
            ' The default name uses idx + 1, so slot 0 is labelled ZoneLibre1 when its key is
            ' missing.
            res = GetPrivateProfileString("dossier", "libfree" & Trim(idx), "ZoneLibre" & CStr(idx + 1), varnom, 250, Filenameini)
            Select Case idx
                Case 0
                    Me._Label_free_0.Text = Microsoft.VisualBasic.Left(varnom, res)
                Case 1
                    Me._Label_free_1.Text = Microsoft.VisualBasic.Left(varnom, res)
                Case 2
                    Me._Label_free_2.Text = Microsoft.VisualBasic.Left(varnom, res)
                Case 3
                    Me._Label_free_3.Text = Microsoft.VisualBasic.Left(varnom, res)
            End Select
        Next idx

        For idx = 0 To 3
            res = GetPrivateProfileString("dossier", "checkfree" & Trim(idx), "0", varnom, 250, Filenameini)
            ' A checkfree value of 0, the default, shows the text box and collapses the combo's
            ' layout column to width 0. Tag 1 marks the control in use.
            If Microsoft.VisualBasic.Left(varnom, res) = 0 Then

                Select Case idx
                    Case 0
                        Me._Text_free_0.Visible = True
                        Me._combo_free_0.Visible = False
                        Me.TLP_free1.ColumnStyles(1).Width = 0
                        Me._Text_free_0.Tag = 1
                    Case 1
                        Me._Text_free_1.Visible = True
                        Me._combo_free_1.Visible = False
                        Me.TLP_free2.ColumnStyles(1).Width = 0
                        Me._Text_free_1.Tag = 1
                    Case 2
                        Me._Text_free_2.Visible = True
                        Me._combo_free_2.Visible = False
                        Me.TLP_free3.ColumnStyles(1).Width = 0
                        Me._Text_free_2.Tag = 1
                    Case 3
                        Me._Text_free_3.Visible = True
                        Me._combo_free_3.Visible = False
                        Me.TLP_free4.ColumnStyles(1).Width = 0
                        Me._Text_free_3.Tag = 1
                End Select

            Else
                ' Any other value shows the combo, collapses the text box's layout column and
                ' fills the combo through loadcombofree for that slot.
                Select Case idx
                    Case 0
                        Me._combo_free_0.Visible = True
                        Me._Text_free_0.Visible = False
                        Me.TLP_free1.ColumnStyles(0).Width = 0
                        Me._combo_free_0.Tag = 1
                    Case 1
                        Me._combo_free_1.Visible = True
                        Me._Text_free_1.Visible = False
                        Me.TLP_free2.ColumnStyles(0).Width = 0
                        Me._combo_free_1.Tag = 1
                    Case 2
                        Me._combo_free_2.Visible = True
                        Me._Text_free_2.Visible = False
                        Me.TLP_free3.ColumnStyles(0).Width = 0
                        Me._combo_free_2.Tag = 1
                    Case 3
                        Me._combo_free_3.Visible = True
                        Me._Text_free_3.Visible = False
                        Me.TLP_free4.ColumnStyles(0).Width = 0
                        Me._combo_free_3.Tag = 1
                End Select
                loadcombofree(Val(idx))
            End If


        Next idx
    End Sub
#End Region


End Class
