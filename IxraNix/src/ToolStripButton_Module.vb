''' <summary>
''' Keeps a WinForms ToolStrip in step with a toolbar description stored in INI files, read and
''' written through the private-profile API calls. The path of the active description is held under
''' the "inifile" key of Filenameini. load_toolbar rebuilds the strip from numbered "stripNN"
''' sections and tags each button "NN,code,icon". save_toolbar writes the strip back in that layout
''' and then reloads the dialog's preview strip. verif_toolbar_dmp inserts a DMP button at the front
''' of the description, and the two TSB_ helpers enable or list buttons by the code part of their
''' Tag.
''' </summary>
Module ToolStripButton_Module

    ' types de retour de la personalisation de la toolbar
    Public g_click As Boolean
    ''' <summary>
    ''' INI section name used by load_toolbar and save_toolbar when they read the "inifile" key from
    ''' Filenameini.
    ''' </summary>
    Public g_lpApplicationName As String = "toolbar"

    ''' <summary>
    ''' Returns True when a "DMP" entry already exists or has just been inserted as strip00. Returns
    ''' False when the description is empty or an exception occurs.
    ''' </summary>
    Public Function verif_toolbar_dmp() As Boolean
        Dim lpReturnedString As String
        Dim lpReturnedpath As String
        Dim lpReturnedString1 As String
        Dim lpReturnedString2 As String
        Dim l_result As Boolean = False
        Dim i, j, nbr As Integer
        Try
            ' The buffer holds 255 spaces, but only 250 is passed as its size, so the API never
            ' writes past it. Left(buffer, returned length) then trims the unused padding.
            lpReturnedString = Space(255)
            ' The shared Declaration.x receives the number of characters copied, and that count is
            ' reused at once to cut the buffer.
            Declaration.x = GetPrivateProfileString("toolbar", "inifile", "", lpReturnedString, 250, Filenameini)
            lpReturnedpath = Left(lpReturnedString, Declaration.x)
            nbr = GetPrivateProfileInt("toolstrip", "nbrs", 0, lpReturnedpath) ' nombre de strip existant
            ' Exit Function here skips every assignment to the return value, so an absent or zero
            ' count yields the Boolean default, False.
            If nbr = 0 Then
                Exit Function
            End If
            ' Forward scan for any section whose "text" key is exactly "DMP" (case-sensitive).
            For i = 0 To nbr - 1
                lpReturnedString = Space(255)
                j = i
                Declaration.x = GetPrivateProfileString("strip" & (i).ToString("00"), "text", "", lpReturnedString, 250, lpReturnedpath)
                lpReturnedString = Left(lpReturnedString, Declaration.x)
                If lpReturnedString = "DMP" Then
                    l_result = True
                    Exit For
                End If
            Next
            ' Insertion shifts every section up by one, walking from the last to the first so that
            ' no section is overwritten before it has been copied. With nbr = 3 the copies are
            ' 02→03, 01→02, then 00→01, which leaves strip00 free.
            If l_result = False Then ' on balaye la toolbar en sens inverse
                For i = 0 To nbr - 1
                    j = nbr - 1 - i ' lecture éventuellement de trop
                    ' Section numbers are always two digits, matching the "strip" & Format(i,
                    ' "00") names that load_toolbar reads.
                    lpReturnedString2 = Format((j), "00")
                    lpReturnedString = Space(255)
                    Declaration.x = GetPrivateProfileString("strip" & lpReturnedString2, "type", "", lpReturnedString, 250, lpReturnedpath)
                    lpReturnedString1 = Left(lpReturnedString, Declaration.x)
                    lpReturnedString = Space(255)
                    Declaration.x = GetPrivateProfileString("strip" & lpReturnedString2, "text", "", lpReturnedString, 250, lpReturnedpath)
                    Dim lpReturnedText As String = Left(lpReturnedString, Declaration.x)
                    lpReturnedString = Space(255)
                    Declaration.x = GetPrivateProfileString("strip" & lpReturnedString2, "ico", "", lpReturnedString, 250, lpReturnedpath)
                    Dim lpReturnedString3 As String = Left(lpReturnedString, Declaration.x)
                    lpReturnedString = Space(255)
                    Declaration.x = GetPrivateProfileString("strip" & lpReturnedString2, "tooltip", "", lpReturnedString, 250, lpReturnedpath)
                    Dim lpReturnedString4 As String = Left(lpReturnedString, Declaration.x)
                    lpReturnedString = Space(255)
                    Declaration.x = GetPrivateProfileString("strip" & lpReturnedString2, "code", "", lpReturnedString, 250, lpReturnedpath)
                    Dim lpReturnedString5 As String = Left(lpReturnedString, Declaration.x)
                    lpReturnedString = Space(255)
                    Declaration.x = GetPrivateProfileString("strip" & lpReturnedString2, "items", "", lpReturnedString, 250, lpReturnedpath)
                    Dim lpReturnedString6 As String = Left(lpReturnedString, Declaration.x)
                    lpReturnedString = Space(255)
                    ' Destination is the next section number. All six keys are copied so the moved
                    ' entry keeps its type, text, icon, tooltip, code and drop-down items.
                    j = j + 1
                    lpReturnedString2 = Format((j), "00")
                    Declaration.x = WritePrivateProfileString("strip" & lpReturnedString2, "type", lpReturnedString1, lpReturnedpath)
                    Declaration.x = WritePrivateProfileString("strip" & lpReturnedString2, "text", lpReturnedText, lpReturnedpath)
                    Declaration.x = WritePrivateProfileString("strip" & lpReturnedString2, "ico", lpReturnedString3, lpReturnedpath)
                    Declaration.x = WritePrivateProfileString("strip" & lpReturnedString2, "tooltip", lpReturnedString4, lpReturnedpath)
                    Declaration.x = WritePrivateProfileString("strip" & lpReturnedString2, "code", lpReturnedString5, lpReturnedpath)
                    Declaration.x = WritePrivateProfileString("strip" & lpReturnedString2, "items", lpReturnedString6, lpReturnedpath)
                Next
                ' Count grows by one for the inserted button; with nbr = 3 the value "04" is
                ' written.
                j = nbr + 1
                lpReturnedString2 = Format((j), "00")
                Declaration.x = WritePrivateProfileString("toolstrip", "nbrs", lpReturnedString2, lpReturnedpath) 'nouveau nbr
                ' The new first entry is a plain Button whose code "dmp" becomes the second field
                ' of its Tag when load_toolbar reads it. Its relative icon path starting with "."
                ' is resolved against the description file's folder.
                Declaration.x = WritePrivateProfileString("strip00", "type", "Button", lpReturnedpath)
                Declaration.x = WritePrivateProfileString("strip00", "text", "DMP", lpReturnedpath)
                Declaration.x = WritePrivateProfileString("strip00", "ico", ".\TB00\48.ico", lpReturnedpath)
                Declaration.x = WritePrivateProfileString("strip00", "tooltip", "Raccourci DMP", lpReturnedpath)
                Declaration.x = WritePrivateProfileString("strip00", "code", "dmp", lpReturnedpath)
                Declaration.x = WritePrivateProfileString("strip00", "items", "", lpReturnedpath)
            End If
            ' Reached both when DMP was found, with no writes at all, and after a successful
            ' insertion.
            verif_toolbar_dmp = True
        Catch ex As Exception
            verif_toolbar_dmp = False
        End Try
    End Function
    ''' <summary>
    ''' Chargement de la toolbar
    ''' </summary>
    ''' <param name="my_toolstrip">referemce à la toolstrip à tiquer</param>
    ''' <param name="l_param"> si Ref envoi la toolbar de reference /si Def envoie la toolbar par defaut</param>
    ''' <remarks>la barre de reference est composés de textbutton avec image horizontal est décrite dans le fichier TBref.ini du répertoire de base de IxraNix</remarks>
    ''' <remarks>la barre par defaut est composés de textbutton avec image horizontal/vertical tous les deux affiché le text vertical (TBdef.ini)</remarks>
    Public Sub load_toolbar(ByRef my_toolstrip As ToolStrip, Optional ByVal l_param As String = "")
        Dim lpReturnedString As String = Space(255)
        Dim lpReturnedpath As String = ""
        Dim lpTempo As String = Space(255)
        Dim x As Long
        Dim i As Long
        Dim l_ibuf As String
        Dim l_name As String

        ' Picks the description file. "Ref" and "Def" use keys in Filenameini, with defaults
        ' TBref.ini or TBdef.ini placed beside the current toolbar file. Any other value follows
        ' the service toolbar path and may create its folder.
        Select Case l_param
            Case "Ref"
                x = GetPrivateProfileString(g_lpApplicationName, "inifile", "", lpReturnedString, 250, Filenameini)
                lpReturnedString = Left(lpReturnedString, x)
                lpReturnedpath = RecupererPath(lpReturnedString)
                lpReturnedString = Space(255)
                x = GetPrivateProfileString(g_lpApplicationName, "inifile_ref", lpReturnedpath & "TBref.ini", lpReturnedString, 250, Filenameini)
                lpReturnedString = Left(lpReturnedString, x)
                ' Once a strip has loaded a reference file, its Tag pins that path, so later "Ref"
                ' loads ignore changes to inifile_ref.
                If my_toolstrip.Tag <> "" Then
                    lpReturnedString = my_toolstrip.Tag
                Else
                    my_toolstrip.Tag = lpReturnedString
                End If
            Case "Def"
                x = GetPrivateProfileString(g_lpApplicationName, "inifile", "", lpReturnedString, 250, Filenameini)
                lpReturnedString = Left(lpReturnedString, x)
                lpReturnedpath = RecupererPath(lpReturnedString)
                lpReturnedString = Space(255)
                x = GetPrivateProfileString(g_lpApplicationName, "inifile_def", lpReturnedpath & "TBdef.ini", lpReturnedString, 250, Filenameini)
                lpReturnedString = Left(lpReturnedString, x)
            Case Else ' ce sont les param de service
                x = GetPrivateProfileString(g_lpApplicationName, "inifile", "", lpReturnedString, 250, Filenameini)
                lpReturnedString = Left(lpReturnedString, x)
                ' When the settings file name contains "user", the toolbar folder is taken
                ' relative to it; otherwise Declaration.varpathelp supplies the base folder.
                If InStr(Filenameini, "user") > 0 Then ' user.ini
                    lpReturnedpath = RecupererPath(Filenameini)
                End If
                If lpReturnedpath = "" Then lpReturnedpath = RecupererPath(Declaration.varpathelp)
                ' A configured path that no longer exists lets the user choose between hiding the
                ' toolbar and rebuilding a default one.
                If Not My.Computer.FileSystem.FileExists(lpReturnedString) Then ' pas de fichier ini
                    Title = FlashScreen.ChargerRessource(359, "", "", "", "", "")
                    Msg = FlashScreen.ChargerRessource(221, lpReturnedString, "la barre d'outils", "", "", "")
                    Msg = Msg & vbLf & vbCr & vbLf & vbCr
                    Msg = Msg & "Voulez vous réinitialiser la barre d'outils ?"
                    ' 36 is the Yes/No buttons (4) plus the question icon (32), and a reply of 7
                    ' is No.
                    DgDef = 36
                    Response = MsgBox(Msg, DgDef, Title)     ' Afficher le message.
                    If Response = CStr(7) Then       ' Vous avez répondu non.
                        ' The strip hidden is always MDIForm1.ToolStrip1, whichever strip was
                        ' passed in.
                        MDIForm1.ToolStrip1.Visible = False
                        Exit Sub
                    Else
                        ' Clearing the path makes the next block write base &
                        ' "toolbar\toolbar.ini" back into Filenameini.
                        lpReturnedString = ""
                        lpReturnedpath = RecupererPath(Declaration.varpathelp)
                    End If
                End If
                If lpReturnedString = "" Then
                    lpReturnedString = lpReturnedpath & "toolbar\toolbar.ini"
                    x = WritePrivateProfileString("toolbar", "inifile", lpReturnedString, Filenameini)
                End If
                ' Loading stops silently, leaving the strip's current items untouched, when the
                ' base folder is absent.
                If Dir(lpReturnedpath, Microsoft.VisualBasic.FileAttribute.Directory) = "" Then
                    Exit Sub
                Else
                    ' The toolbar folder is checked with and without a leading separator. Only
                    ' when both checks fail is it created and filled by copying the "toolbar"
                    ' folder next to the executable.
                    If Dir(lpReturnedpath & "toolbar", Microsoft.VisualBasic.FileAttribute.Directory) = "" Then
                        If Dir(lpReturnedpath & "\toolbar", Microsoft.VisualBasic.FileAttribute.Directory) = "" Then
                            MkDir(lpReturnedpath & "\toolbar")
                            CopyDir(RecupererPath(Application.ExecutablePath) & "\toolbar", lpReturnedpath & "\toolbar") ' récupération de la toolbar par défaut
                            x = WritePrivateProfileString("toolbar", "inifile", lpReturnedString, Filenameini)
                        End If
                    End If
                    ' A missing description file also ends the load before the strip is cleared.
                    If Dir(lpReturnedString, FileAttribute.Normal) = "" Then
                        Exit Sub
                    End If
                End If
        End Select
        ' vide le toolstrip
        For i = my_toolstrip.Items.Count - 1 To 0 Step -1
            Dim oldItem As ToolStripItem = my_toolstrip.Items(CInt(i))
            Dim oldImage As Image = oldItem.Image
            ' Items are disposed from the last index down so the remaining indexes stay valid as
            ' items leave the collection. Their images are disposed too, which releases the files
            ' opened by Image.FromFile.
            oldItem.Dispose()
            If oldImage IsNot Nothing Then oldImage.Dispose()
        Next
        ' Clears anything still left in the collection after the disposal loop.
        my_toolstrip.Items.Clear()
        ' charge l'image de la toolbar
        x = GetPrivateProfileInt("toolbar", "ImageSize", 16, lpReturnedString)
        ' Only 32 and 48 are honoured; any other stored size, including a missing key (default
        ' 16), gives 16×16 images.
        Select Case x
            Case 32
                my_toolstrip.ImageScalingSize = New Size(32, 32)
            Case 48
                my_toolstrip.ImageScalingSize = New Size(48, 48)
            Case Else
                my_toolstrip.ImageScalingSize = New Size(16, 16)
        End Select
        lpTempo = Space(255)
        ' Position is stored as a French label; an unknown or missing value docks the strip at the
        ' top.
        x = GetPrivateProfileString("toolbar", "position", "En haut", lpTempo, 250, lpReturnedString)
        l_ibuf = Left(lpTempo, x)

        ' Define the Indicator value.
        Select Case l_ibuf
            Case "A droite"
                my_toolstrip.Dock = DockStyle.Right
            Case "En bas"
                my_toolstrip.Dock = DockStyle.Bottom
            Case "A gauche"
                my_toolstrip.Dock = DockStyle.Left
            Case Else
                my_toolstrip.Dock = DockStyle.Top
        End Select

        ' x is reused as the section count, and a count of zero ends the load with an empty strip.
        x = GetPrivateProfileInt("toolstrip", "nbrs", 0, lpReturnedString)
        If x = 0 Then ' pas d'atem -> exit
            Exit Sub
        End If
        ' VB evaluates the loop bound once, so the reads below that overwrite x inside the loop do
        ' not change how many sections are visited. Sections with an unknown or empty type add
        ' nothing.
        For i = 0 To x - 1
            lpTempo = Space(255)
            l_name = Format((i), "00")
            x = GetPrivateProfileString("strip" & l_name, "type", "", lpTempo, 250, lpReturnedString)
            lpTempo = Left(lpTempo, x)
            Select Case lpTempo
                Case "Separator"
                    ' Reference toolbars drop separators entirely, so their item count can be
                    ' smaller than the section count.
                    If l_param <> "Ref" Then
                        my_toolstrip.Items.Add(New ToolStripSeparator())
                    End If
                Case "DropDownButton"
                    Dim itemSubB As New ToolStripDropDownButton
                    lpTempo = Space(255)
                    x = GetPrivateProfileString("strip" & l_name, "text", "", lpTempo, 250, lpReturnedString)
                    itemSubB.Text = Left(lpTempo, x)
                    lpTempo = Space(255)
                    ' A missing "ico" key yields "error". No such file exists, so the button just
                    ' has no image.
                    x = GetPrivateProfileString("strip" & l_name, "ico", "error", lpTempo, 250, lpReturnedString)
                    lpTempo = Left(lpTempo, x)
                    If lpTempo <> "" Then
                        If Left(lpTempo, 1) = "." Then
                            ' A path beginning with "." is made relative to the description's
                            ' folder by dropping its first two characters. For example,
                            ' ".\TB00\48.ico" becomes folder & "TB00\48.ico".
                            lpTempo = RecupererPath(lpReturnedString) & Right(lpTempo, Len(lpTempo) - 2)
                        End If
                        If My.Computer.FileSystem.FileExists(lpTempo) Then
                            ' The image is loaded only when the resolved file exists. The file
                            ' stays open until the image is disposed on the next load.
                            itemSubB.Image = System.Drawing.Image.FromFile(lpTempo)
                        End If
                    End If
                    itemSubB.TextImageRelation = TextImageRelation.ImageAboveText
                    ' Temporarily holds the resolved icon path; the code and section number are
                    ' prefixed to it further down.
                    itemSubB.Tag = lpTempo
                    lpTempo = Space(255)
                    x = GetPrivateProfileString("strip" & l_name, "tooltip", "", lpTempo, 250, lpReturnedString)
                    itemSubB.ToolTipText = Left(lpTempo, x)
                    ' récupartion style vertical/horizontal
                    Select Case l_param
                        Case "Def"
                        Case "Ref"
                            ' Reference layout swaps the texts. lpTempo and x still hold the
                            ' tooltip just read, so the tooltip becomes the visible label and the
                            ' short text becomes the hover text.
                            itemSubB.ToolTipText = itemSubB.Text
                            itemSubB.Text = Left(lpTempo, x)
                            itemSubB.ImageAlign = ContentAlignment.MiddleLeft
                            itemSubB.TextAlign = ContentAlignment.MiddleRight
                            itemSubB.TextImageRelation = TextImageRelation.ImageBeforeText
                        Case Else
                            ' For service toolbars, a strip docked left or right puts the image
                            ' before the text instead of above it.
                            Select Case my_toolstrip.Dock
                                Case DockStyle.Left, DockStyle.Right
                                    itemSubB.ImageAlign = ContentAlignment.MiddleLeft
                                    itemSubB.TextAlign = ContentAlignment.MiddleRight
                                    itemSubB.TextImageRelation = TextImageRelation.ImageBeforeText
                                Case Else
                            End Select
                    End Select

                    lpTempo = Space(255)
                    x = GetPrivateProfileString("strip" & l_name, "code", "", lpTempo, 250, lpReturnedString)
                    ' Tag becomes "NN,code,iconpath", for example "03,dmp,<folder>TB00\48.ico".
                    ' save_toolbar and both TSB_ helpers read its second and third fields.
                    itemSubB.Tag = l_name & "," & Left(lpTempo, x) & "," & itemSubB.Tag
                    l_ibuf = itemSubB.Name
                    Select Case l_param
                        Case "Ref"
                            itemSubB.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                        Case Else
                            ' A "text" flag of 0 in the description shows icons only; any other
                            ' number shows icon and label.
                            If GetPrivateProfileInt("toolbar", "text", 0, lpReturnedString) = 0 Then
                                itemSubB.DisplayStyle = ToolStripItemDisplayStyle.Image
                            Else
                                itemSubB.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                            End If
                    End Select
                    lpTempo = Space(255)
                    x = GetPrivateProfileString("strip" & l_name, "items", "", lpTempo, 250, lpReturnedString)
                    If x > 0 Then
                        ' The "items" key is a comma-separated list, and each element becomes a
                        ' drop-down entry with that text, so an entry cannot itself contain a
                        ' comma.
                        For Each v As Object In Split(Left(lpTempo, x), ",")
                            itemSubB.DropDownItems.Add(v)
                        Next
                    End If
                    my_toolstrip.Items.Add(itemSubB)
                Case "Button"
                    Dim item1 As New ToolStripButton
                    lpTempo = Space(255)
                    x = GetPrivateProfileString("strip" & l_name, "text", "", lpTempo, 250, lpReturnedString)
                    item1.Text = Left(lpTempo, x)
                    lpTempo = Space(255)
                    x = GetPrivateProfileString("strip" & l_name, "ico", "error", lpTempo, 250, lpReturnedString)
                    lpTempo = Left(lpTempo, x)
                    If lpTempo <> "" Then
                        If Left(lpTempo, 1) = "." Then
                            lpTempo = RecupererPath(lpReturnedString) & Right(lpTempo, Len(lpTempo) - 2)
                        End If
                        If My.Computer.FileSystem.FileExists(lpTempo) Then
                            item1.Image = System.Drawing.Image.FromFile(lpTempo)
                        End If
                    End If
                    item1.TextImageRelation = TextImageRelation.ImageAboveText
                    item1.Tag = lpTempo
                    lpTempo = Space(255)
                    x = GetPrivateProfileString("strip" & l_name, "tooltip", "", lpTempo, 250, lpReturnedString)
                    item1.ToolTipText = Left(lpTempo, x)
                    ' récupartion style vertical/horizontal
                    Select Case l_param
                        Case "Def"
                        Case "Ref"
                            item1.ToolTipText = item1.Text
                            item1.Text = Left(lpTempo, x)
                            item1.ImageAlign = ContentAlignment.MiddleLeft
                            item1.TextAlign = ContentAlignment.MiddleRight
                            item1.TextImageRelation = TextImageRelation.ImageBeforeText
                        Case Else
                            ' Same dock-dependent layout as for drop-down buttons.
                            Select Case my_toolstrip.Dock
                                Case DockStyle.Left, DockStyle.Right
                                    item1.ImageAlign = ContentAlignment.MiddleLeft
                                    item1.TextAlign = ContentAlignment.MiddleRight
                                    item1.TextImageRelation = TextImageRelation.ImageBeforeText
                                Case Else
                            End Select
                    End Select
                    lpTempo = Space(255)
                    x = GetPrivateProfileString("strip" & l_name, "code", "", lpTempo, 250, lpReturnedString)
                    item1.Tag = l_name & "," & Left(lpTempo, x) & "," & item1.Tag
                    ' Unlike drop-down buttons, plain buttons take their display style from the
                    ' "text" flag even in reference mode.
                    If GetPrivateProfileInt("toolbar", "text", 0, lpReturnedString) = 0 Then
                        item1.DisplayStyle = ToolStripItemDisplayStyle.Image
                    Else
                        item1.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                    End If
                    my_toolstrip.Items.Add(item1)
                Case Else
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Sub qui sauvegarde le contenu du toolstrip dans le fichier ini courant et definie dans le fichier FileNameIni
    ''' </summary>
    ''' <param name="my_toolstrip">objet toolstrip a sauveagarder</param>
    ''' <remarks>La description du toolstrip doit se trouver dans un fichier ini défini dans le fichier FileNameIni.
    ''' si l'objet toolstrip correspond à un toolstrip generique,
    ''' le fichire doit se trouver dans le dossier de IxraNix.
    ''' Pour les autres toolstrip,le fichier doit se trouver dans le dossier du toolstrip.
    ''' le fichier doit etre un fichier texte avec extension ini</remarks>
    Public Sub save_toolbar(ByVal my_toolstrip As ToolStrip)
        Dim lpReturnedString As String = Space(255)
        Dim lpTempo As String = Space(255)
        Dim x As Long
        Dim l_name As String = ""
        Dim j As Integer = 0
        Dim i As Long = Nothing

        ' The description path comes from Filenameini. When it is empty or points to a missing
        ' file, the code below rebuilds it from the settings file's location.
        x = GetPrivateProfileString(g_lpApplicationName, "inifile", "", lpReturnedString, 250, Filenameini)
        lpReturnedString = Left(lpReturnedString, x)

        '++  l'application ne recherche pas dans le repertoire de la toolbar courante
        'ceci est bon pour les services qui ont des toolbars génériques
        'pas bon dans le cas de service spécifique
        ' On va donc rechercher lui-même le dossier toolbar
        ' si une toolbar spécifique a été créée elle est donc sauvegardée ici

        If lpReturnedString = "" Then
            ' First candidate is a toolbar folder beside Filenameini. It is used only if
            ' toolbar.ini already exists there.
            lpReturnedString = RecupererPath(Filenameini)
            lpReturnedString = lpReturnedString & "toolbar\toolbar.ini"
            If Dir(lpReturnedString, FileAttribute.Normal) = "" Then
                ' Otherwise the path left in lpReturnedString by DecomposerChemin is used as the
                ' base. The chosen path is stored back in Filenameini.
                Call Teleservices.fonctionsCommunes.DecomposerChemin(Filenameini, lpReturnedString, l_name, l_name)
                lpReturnedString = lpReturnedString & "toolbar\toolbar.ini"
            End If
            x = WritePrivateProfileString("toolbar", "inifile", lpReturnedString, Filenameini)
        End If
        ' When the configured file is missing, the DecomposerChemin-based path is tried. Saving is
        ' abandoned entirely if that file is missing too.
        If Dir(lpReturnedString, FileAttribute.Normal) = "" Then
            lpReturnedString = Left(lpReturnedString, x)
            Call Teleservices.fonctionsCommunes.DecomposerChemin(Filenameini, lpReturnedString, l_name, l_name)
            lpReturnedString = lpReturnedString & "toolbar\toolbar.ini"
            If Dir(lpReturnedString, FileAttribute.Normal) = "" Then
                Exit Sub
            End If
            x = WritePrivateProfileString("toolbar", "inifile", lpReturnedString, Filenameini)
        End If

        ' Global settings come from the dialog's controls. Their values are the ones load_toolbar
        ' later interprets: image size 16/32/48, the French position label, and a 1/0 text flag.
        x = WritePrivateProfileString("toolbar", "ImageSize", ToolStripButton_Dialog.ComboBox1.Text, lpReturnedString)
        x = WritePrivateProfileString("toolbar", "position", ToolStripButton_Dialog.CBancrage.Text, lpReturnedString)
        If ToolStripButton_Dialog.checkbox1.Checked = True Then
            lpTempo = 1
        Else
            lpTempo = 0
        End If
        x = WritePrivateProfileString("toolbar", "text", lpTempo, lpReturnedString)
        lpTempo = Space(255)
        l_name = Format((i), "00")
        x = GetPrivateProfileString("strip" & l_name, "type", "", lpTempo, 250, lpReturnedString)
        lpTempo = Left(lpTempo, x)
        ' Starting at -1 makes the first item written strip00, matching the numbering load_toolbar
        ' reads.
        i = -1 ' doit commencer par 0
        For Each Item As ToolStripItem In my_toolstrip.Items
            i = i + 1
            l_name = Format((i), "00")
            ' Buttons are expected to carry the "NN,code,icon" Tag built by load_toolbar. Fields 1
            ' and 2 are indexed directly, so a button without them cannot be saved.
            Dim v() As String = Split(Item.Tag, ",")
            Dim iname As String
            Dim itext As String
            Dim iico As String
            Dim itooltip As String
            Dim icode As String
            Dim iitems As String
            Dim istrip As String

            ' Separators are written with empty keys. Drop-down entries are joined back into the
            ' comma list read by load_toolbar. Every other item type is stored as a plain Button.
            Select Case Item.GetType.ToString
                Case "System.Windows.Forms.ToolStripSeparator"
                    iname = "Separator"
                    itext = ""
                    iico = ""
                    itooltip = ""
                    icode = ""
                    iitems = ""
                    istrip = "strip" & l_name
                Case "System.Windows.Forms.ToolStripDropDownButton"
                    iname = "DropDownButton"
                    itext = Item.Text
                    iico = v(2)
                    itooltip = Item.ToolTipText
                    icode = v(1)
                    istrip = "strip" & l_name
                    Dim myitem As ToolStripDropDownButton = Item
                    iitems = ""
                    For j = 0 To myitem.DropDownItems.Count - 1
                        If iitems <> "" Then iitems = iitems & ","
                        iitems = iitems & myitem.DropDownItems(j).Text
                    Next
                Case Else
                    iname = "Button"
                    itext = Item.Text
                    iico = v(2)
                    itooltip = Item.ToolTipText
                    icode = v(1)
                    istrip = "strip" & l_name
                    iitems = ""
            End Select
            x = WritePrivateProfileString(istrip, "type", iname, lpReturnedString)
            x = WritePrivateProfileString(istrip, "text", itext, lpReturnedString)
            ' An icon under the description's folder is rewritten as a relative path that
            ' load_toolbar can resolve. With folder "D:\tb\" (6 chars) and icon
            ' "D:\tb\TB00\48.ico" (17 chars), Right keeps 12 chars, "\TB00\48.ico", giving
            ' ".\TB00\48.ico".
            If iico <> "" Then If findword(UCase(RecupererPath(lpReturnedString)), UCase(iico)) = True Then iico = "." & Right(iico, Len(iico) - Len(RecupererPath(lpReturnedString)) + 1)
            x = WritePrivateProfileString(istrip, "ico", iico, lpReturnedString)
            x = WritePrivateProfileString(istrip, "tooltip", itooltip, lpReturnedString)
            x = WritePrivateProfileString(istrip, "code", icode, lpReturnedString)
            x = WritePrivateProfileString(istrip, "items", iitems, lpReturnedString)
        Next
        ' The count is the number of strip items. Sections left over from a longer earlier toolbar
        ' are not deleted but are ignored, since loading stops at this count.
        x = WritePrivateProfileString("toolstrip", "nbrs", my_toolstrip.Items.Count, lpReturnedString)
        ' Reloads the dialog's preview strip from the file just written, using the service path.
        load_toolbar(ToolStripButton_Dialog.ToolStripExemple, "")
    End Sub
    '++ fonctions générique utilisé pour 
    'buttons
    Public Sub TSB_Button_enabled(ByVal my_toolstrip As ToolStrip, ByVal l_SplitButtontag As String, ByVal l_TrueFalse As Boolean)
        ' l_SplitButtontag is either "tous", meaning every button, or a comma-separated list of
        ' codes such as "imp,dmp".
        Dim ItemDetails() As String = Split(l_SplitButtontag, ",")
        For Each Item As ToolStripItem In my_toolstrip.Items
            Dim i As Integer
            Dim v() As String
            v = Split(Item.Tag, ",")
            Select Case Item.GetType.ToString
                Case "System.Windows.Forms.ToolStripSeparator"
                    '' Code touchant ToolStripSeparatorBar
                    Continue For
                Case "System.Windows.Forms.ToolStripDropDownButton", "System.Windows.Forms.ToolStripButton"
                    ' code touchant à un bouton
                Case Else
                    Continue For
            End Select
            ' Only ToolStripButton and ToolStripDropDownButton reach this point; separators and
            ' other item types are never changed.
            If l_SplitButtontag = "tous" Then
                Item.Enabled = l_TrueFalse
            Else
                For i = 0 To UBound(ItemDetails)
                    ' Items whose Tag has no code field are skipped. A match on any listed code
                    ' sets the state.
                    If v.Length > 1 Then
                        If v(1) = ItemDetails(i) Then Item.Enabled = l_TrueFalse
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Collects the codes of buttons whose Enabled state equals l_TrueFalse. The result is in the
    ''' comma-separated form that TSB_Button_enabled accepts, and it is empty when none match.
    ''' </summary>
    Public Function TSB_Button_Memo(ByVal my_toolstrip As ToolStrip, ByVal l_TrueFalse As Boolean) As String
        Dim retour As String = ""
        For Each Item As ToolStripItem In my_toolstrip.Items
            Dim v() As String
            v = Split(Item.Tag, ",")
            Select Case Item.GetType.ToString
                Case "System.Windows.Forms.ToolStripSeparator"
                    '' Code touchant ToolStripSeparatorBar
                    Continue For
                Case "System.Windows.Forms.ToolStripDropDownButton", "System.Windows.Forms.ToolStripButton"
                    ' code touchant à un bouton
                Case Else
                    Continue For
            End Select
            ' Unlike TSB_Button_enabled, the code field is read without a length check, so every
            ' button is expected to carry a Tag built by load_toolbar.
            If Item.Enabled = l_TrueFalse Then
                If retour <> "" Then retour = retour & ","
                retour = retour & v(1)
            End If
        Next
        Return retour
    End Function
End Module
