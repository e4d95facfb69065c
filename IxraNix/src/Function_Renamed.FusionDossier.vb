' Merges one patient record into another and gathers helpers for opening the follow-up screen,
' splitting paths, filling and formatting RichTextBox controls, resizing TableLayoutPanel rows and
' moving through ListView items. The merge works in a fixed order: it copies the linked tables
' through CopieEnregistrement and CopieEnregistrement_BIO, merges referring doctors and free
' texts, duplicates descriptive objects, merges the patient row field by field, and finally marks
' the slave record as archived. Settings are read from the INI file named by Filenameini. Text
' reaches RichTextBox controls through add_richtextbox, which hands RTF to inserer_rtf, which in
' turn converts non-ASCII characters with rtf_unicode.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Teleservices.fonctionsCommunes
Partial Module Function_Renamed
#Region "Fonctions commentées inutilisées depuis des lustres : Pb de Compatibilité de structures"

    ''' <summary>
    ''' Returns -1 when every step succeeds; any early Exit Function leaves the Short at its default
    ''' 0, so callers can test for a nonzero result. Steps that have already run are not undone when
    ''' a later step fails.
    ''' </summary>
    Public Function fusiondossier(ByVal idMaitre As String,
                                  ByVal idSlave As String) As Short

        Dim tb, tb2, tb3 As DAO.Recordset
        Dim champs As DAO.Field()
        Dim c As Integer
        Dim trouve As Boolean

        ' Linked tables are copied one by one from idSlave to idMaitre, keyed on each table's
        ' identifier column; the first copy that fails stops the merge.
        If Not CopieEnregistrement("consultation", "identconsultation", _
                                   idMaitre, idSlave) Then
            Exit Function
        End If

        If Not CopieEnregistrement("ordonnance", "identordonnance", _
                                   idMaitre, idSlave) Then
            Exit Function
        End If

        ' The biology exams go through the _BIO variant of the copy rather than
        ' CopieEnregistrement.
        If Not CopieEnregistrement_BIO("BioExamen", "id_ex", _
                                   idMaitre, idSlave) Then
            Exit Function
        End If

        If Not CopieEnregistrement("courrier", "identcourrier", _
                                   idMaitre, idSlave) Then
            Exit Function
        End If

        If Not CopieEnregistrement("cro", "identcro", _
                                   idMaitre, idSlave) Then
            Exit Function
        End If

        If Not CopieEnregistrement("correspondance", "identcorrespondance", _
                                   idMaitre, idSlave) Then
            Exit Function
        End If

        ' Converting through CLng normalises the ids before they are concatenated into SQL; for
        ' example "000123" becomes "123". An id that is not numeric raises a conversion error
        ' here, after the linked tables have already been copied.
        Dim numSlave As String = CStr(CLng(idSlave))
        Dim numMaitre As String = CStr(CLng(idMaitre))

        'medecins traitant

        tb2 = mydb.OpenRecordset("select * from medtraitant where identgene  = " + numSlave, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        ' The master rows are a snapshot taken before the loop, so doctors added below are not in
        ' tb when later slave rows are compared.
        tb = mydb.OpenRecordset("select * from medtraitant where identgene   = " + numMaitre, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        If Not tb2.EOF Then
            LogSynchro("Traitement de la table Medecin traitant")
        End If
        ' For each referring doctor of the slave, the whole master list is scanned from the start;
        ' a new row pointing at the master is added only when no master row has the same
        ' identconfrere.
        Do While Not tb2.EOF
            trouve = False

            If Not tb.EOF Then tb.MoveFirst()

            Do While Not tb.EOF
                If tb.Fields("identconfrere").Value = tb2.Fields("identconfrere").Value Then trouve = True
                tb.MoveNext()
            Loop
            If trouve = False Then
                tb3 = mydb.OpenRecordset("select * from medtraitant", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                LogSynchro("Ajout Medecin traitant : " & tb2.Fields("identconfrere").Value)
                tb3.AddNew()
                tb3.Fields("identgene").Value = idMaitre
                tb3.Fields("identconfrere").Value = tb2.Fields("identconfrere").Value
                tb3.Fields("texte").Value = tb2.Fields("texte").Value

                tb3.Update()
            End If
            tb2.MoveNext()
        Loop

        tb2.Close()
        tb.Close()
        'tld / textes libres personnels
        tb2 = mydb.OpenRecordset("select * from tld where identifiant = " + numSlave, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        tb = mydb.OpenRecordset("select * from tld where identifiant   = " + numMaitre, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If Not tb2.EOF Then
            LogSynchro("Traitement de la table TLD")
        End If
        Do While Not tb2.EOF

            ' A slave free-text row is added only while the master recordset is at EOF, so the
            ' slave's texts are copied only when the master had no TLD row at all; otherwise each
            ' slave row just logs "Dejà TLD".
            If tb.EOF Then
                LogSynchro("Ajout TLD")
                tb3 = mydb.OpenRecordset("select * from tld", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                tb3.AddNew()
                tb3.Fields("identifiant").Value = idMaitre
                tb3.Fields("texte").Value = videsinull(tb2.Fields("texte"))
                tb3.Fields("texte2").Value = videsinull(tb2.Fields("texte2"))
                tb3.Fields("rtf").Value = videsinull(tb2.Fields("rtf"))
                tb3.Fields("rtf2").Value = videsinull(tb2.Fields("rtf2"))
                tb3.Fields("cip").Value = videsinull(tb2.Fields("cip"))
                tb3.Update()
            Else
                LogSynchro("Dejà TLD")
            End If

            tb2.MoveNext()
        Loop
        tb2.Close()
        tb.Close()

        'PATIENT
        LogSynchro("Traitement de la table PATIENT")
        ' MoveFirst is called before the EOF test, so this step expects the slave patient row to
        ' exist.
        tb2 = mydb.OpenRecordset("select * from patient where identifiant  = " + numSlave, DAO.RecordsetTypeEnum.dbOpenDynaset)
        tb2.MoveFirst()

        If Not tb2.EOF Then

            'Transfert des objets
            tb3 = mydb.OpenRecordset("select * from objet where  identpatient  = " + numSlave + " and attachobjet = ""fichedescriptive"" order by identobjet", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            ' Objects attached as "fichedescriptive" are duplicated to the master in identobjet
            ' order; if duplicobjet returns False, the function exits with 0 and the patient row
            ' is left unmerged.
            While Not tb3.EOF
                LogSynchro("Module " & tb3.Fields("typeobjet").Value & " du " & tb3.Fields("datemaj").Value)
                If duplicobjet(tb3.Fields("identobjet").Value, 0, CInt(idMaitre)) = False Then
                    Exit Function
                End If
                tb3.MoveNext()
            End While
            tb3.Close()
            tb3 = Nothing

            LogSynchro("Copie des enregistrements de la table PATIENT Slave")
            LogSynchro(" rsSlave.Fields.Count = " & tb2.Fields.Count)
            LogSynchro("Transfert des enregistrements de la table PATIENT vers Maitre")
            tb = mydb.OpenRecordset("select * from patient where identifiant  = " + numMaitre, DAO.RecordsetTypeEnum.dbOpenDynaset)
            tb.MoveFirst()
            tb.Edit()
            ' Fields are paired by index c, which relies on both "select * from patient"
            ' recordsets returning the same column order. Three rules apply: type 12 fields are
            ' concatenated (master, CRLF, slave); updatable type 2 or 9 fields take the slave
            ' value whenever it is not empty; other updatable fields take the slave value only
            ' when the master value is empty.
            For c = 0 To tb.Fields.Count - 1
                If tb.Fields(c).Type = 12 Then
                    ' Each merge appends a line break, even when one side is empty; for example,
                    ' an empty master and a slave "abc" give CRLF & "abc".
                    tb.Fields(c).Value = videsinull(tb.Fields(c)) & vbCrLf & videsinull(tb2.Fields(c))

                Else
                    Dim nom As String
                    If tb.Fields(c).DataUpdatable Then
                        If tb.Fields(c).Type = 2 Or tb.Fields(c).Type = 9 Then
                            If videsinull(tb2.Fields(c)) <> "" Then
                                tb.Fields(c).Value = tb2.Fields(c).Value
                            End If
                        Else
                            ' The two nom assignments have no effect on the result; only the
                            ' emptiness tests decide whether a value is written.
                            If videsinull(tb.Fields(c)) = "" Then
                                nom = tb.Fields(c).Name

                                nom = tb2.Fields(c).Name

                                If videsinull(tb2.Fields(c)) <> "" Then
                                    tb.Fields(c).Value = tb2.Fields(c).Value
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            tb.Update()

            LogSynchro("archiver le dossier à supprimer")
            tb.Close()
            tb = Nothing
            Application.DoEvents()
            ' The slave row is reopened as a dynaset and flagged through its Archivage field
            ' instead of being deleted.
            tb2 = mydb.OpenRecordset("select * from patient where identifiant  = " + numSlave, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            tb2.Edit()
            tb2.Fields("Archivage").Value = bool2string(True)
            tb2.Update()
            tb2.MoveNext()
        Else
            tb.Close()
        End If

        tb2.Close()
        tb2 = Nothing


        ' -1 is the Short value of True.
        Return -1
    End Function

    ''' <summary>
    ''' Opens the screen chosen by the "btsuite" INI setting for the given screen number. Characters
    ''' 5 and 6 of the setting select the action, from 1 to 10; 0 or an unlisted value does nothing.
    ''' </summary>
    Public Sub load_btsuite_ecran(ByVal l_ecran As Short)
        Dim valret As String
        Dim lg_ret As Integer
        Dim Frm As Form
        Dim Res As Double

        valret = Space(255)
        ' Str puts a leading space before a positive number, so for example l_ecran = 3 reads the
        ' key "ecran 3". GetPrivateProfileString returns the number of characters it copied, and
        ' that count is used to trim the space-filled buffer.
        lg_ret = GetPrivateProfileString("btsuite", "ecran" & Str(l_ecran), "010000", valret, 250, Filenameini)
        valret = Left(valret, lg_ret)
        ' With the default "010000", Mid$ gives "00" and the routine exits; a value of "010002"
        ' gives 2 and opens Form3.
        Res = Val(Mid$(valret, 5, 2))

        If Res = 0 Then
            Exit Sub
        ElseIf Res = 1 Then 'agenda
            ' In maximised mode, every MDI child other than Form2 is closed before Form2 is
            ' brought to front and its Activated handler is called directly. Otherwise Form2 is
            ' only restored to its normal window state.
            If g_form_max = True Then
                For Each Frm In MDIForm1.MdiChildren
                    If Frm.Name <> "Form2" Then
                        Frm.Close()
                    End If
                Next Frm
                Form2.BringToFront()
                Form2.Form2_Activated(Form2, New EventArgs())
            Else
                Form2.WindowState = System.Windows.Forms.FormWindowState.Normal
            End If
        ElseIf Res = 2 Then 'dossier patient
            gereform1("Form3", 2, "")
        ElseIf Res = 3 Then 'biologie
            gereform1("Bio_Form", 2, "")
        ElseIf Res = 4 Then 'ordonnance
            gereform1("Form4ord", 2, "")
        ElseIf Res = 5 Then 'certificats
            gereform1("Form5cer", 2, "")
        ElseIf Res = 6 Then 'courrier
            gereform1("Form7cou", 2, "")
        ElseIf Res = 7 Then 'CRO
            gereform1("Form8cro", 2, "")
        ElseIf Res = 8 Then 'correspondance
            gereform1("Form6cor", 2, "")
        ElseIf Res = 9 Then 'comptabilisation
            ' Accounting needs a current patient, so an identgene of "" or "0" stops here before
            ' the wait cursor is set.
            If identgene = "" Or identgene = "0" Then Exit Sub
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            TSB_Button_enabled(MDIForm1.ToolStrip1, "fermer", True)
            valret = Space(255)
            lg_ret = GetPrivateProfileString("comptabilisation", "fisicompta", "yes", valret, 250, Filenameini)
            valret = Left(valret, lg_ret)

            If valret = "yes" Then
                ' The accounting database file at varpathdbc is checked with Dir only when
                ' fisicompta is "yes" (the default) and g_ag2035 is False. If the file is missing,
                ' the cursor is restored and nothing opens; a fisicompta other than "yes" calls
                ' load_compta_autre.
                If Not g_ag2035 Then
                    'Mise en place de la comptabilisation douce
                    'test du fichier de gestion compta
                    If Dir(varpathdbc) = "" Then
                        MsgBox("Base de donnée compta non trouvé." & vbCrLf & varpathdbc, vbCritical, "Attention")
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        Exit Sub
                    End If
                End If
                gereform1("Formcptabilisation", 1, "")
            Else
                load_compta_autre()
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ElseIf Res = 10 Then 'Ecran-flash
            gereform1("Formflash", 0, "")
        End If

    End Sub

    ''' <summary>
    ''' Returns the raw "btsuite" setting for the screen, built from the same key and default as
    ''' load_btsuite_ecran, for example "010000" when the key is absent.
    ''' </summary>
    Public Function load_btsuite_action(ByVal l_ecran As Short) As String
        Dim valret As String
        Dim lg_ret As Integer

        valret = Space(255)
        lg_ret = GetPrivateProfileString("btsuite", "ecran" & Str(l_ecran), "010000", valret, 250, Filenameini)
        load_btsuite_action = Left(valret, lg_ret)

    End Function

    ' fonction permet de rechercher date d'une action ( MAJ )
    Public Function rechedatemodif(ByVal l_critere As String, ByVal l_operateur As String, ByVal l_formatdate As Short) As String


        ' Returns an empty string whatever the criterion, operator or date format.
        rechedatemodif = ""

        Exit Function

    End Function
    ' fonction récupère une extension de variable chemin complet
    Public Function RecupererExtension(ByVal p As String) As String
        Dim Path As String
        Dim nom As String
        Dim ext As String

        Path = ""
        nom = ""
        ext = ""

        RecupererExtension = ""

        ' DecomposerChemin fills Path, nom and ext through its ByRef arguments; the dot is added
        ' back here, so an extension "txt" gives ".txt" and no extension gives "".
        Call DecomposerChemin(p, Path, nom, ext)

        If ext <> "" Then
            RecupererExtension = "." & ext
        End If

    End Function
    ' fonction qui récupère un chemin de fichier
    Public Function RecupererPath(ByVal p As String) As String

        Dim Path, nom, ext As String

        Path = ""
        nom = ""
        ext = ""

        Call DecomposerChemin(p, Path, nom, ext)

        ' Returns the folder part exactly as DecomposerChemin produces it, or "" when it finds
        ' none.
        If Path <> "" Then
            RecupererPath = Path
        Else
            RecupererPath = ""
        End If

    End Function
    'fonction récupère un nom d'exe
    Public Function RecupererNomFichierexe(ByVal p As String) As String
        Dim Path, nom, ext As String
        Path = ""
        nom = ""
        ext = ""

        RecupererNomFichierexe = ""

        Call DecomposerChemin(p, Path, nom, ext)

        ' Rebuilds name plus extension; a name whose extension is empty still gets the dot, for
        ' example "prog.".
        If nom <> "" Then
            RecupererNomFichierexe = nom & "." & ext
        End If

    End Function
    ' fonction qui récupère un nom de fichier
    Public Function RecupererNomFichier(ByVal p As String) As String
        Dim Path, nom, ext As String

        Path = ""
        nom = ""
        ext = ""

        RecupererNomFichier = ""

        Call DecomposerChemin(p, Path, nom, ext)

        ' Returns only the name part, with no extension.
        RecupererNomFichier = nom

    End Function

    '=======================================================================================
    'Nom:add_richtextbox
    'Rôle:ajouter du texte a la suite dans un richedittextbox
    'Retour:
    '=======================================================================================
    'l_control nom du control
    'l_rtf texte à mettre en rtf
    'l_text texte à mettre en txt
    'l_formattext_def
    '0= on conserve la mise en page du texte vers le rtf
    '1 = on applique les paramètres par defaut dans l'appel de l'entête du Rtf
    '2 = on est en rtf nativement
    'nb_saut_av nombre de saut de ligne avant la saisie
    'nb_saut_ap nombre de saut de ligne apres la saisie
    '=======================================================================================
    Public Sub add_richtextbox(ByRef l_control As RichTextBox,
                                      ByVal l_rtf As String,
                                      ByVal l_text As String,
                                      ByVal l_formattext_def As Boolean,
                                      ByVal nb_saut_av As Short,
                                      ByVal nb_saut_ap As Short
                                      )


        Dim i As Integer
        Dim ind As Short
        Dim ltext As String
        Dim l_data As String

        ltext = ""

        ' The text to insert is chosen in priority order: l_rtf when it is given, otherwise
        ' l_text. When l_formattext_def is True, l_text is first wrapped in an RTF header. When
        ' both are empty, nothing is inserted, not even the requested line breaks.
        If l_rtf <> "" Then
            ltext = l_rtf
        Else
            If l_text <> "" Then
                ' The header sets Microsoft Sans Serif at \fs16 (8 points, since RTF sizes are in
                ' half-points) and adds \b for bold when vstyletext is on and g_police_resize is
                ' off.
                If l_formattext_def = True Then
                    l_text = replace_saut_TEXT_RTF(l_text)
                    If vstyletext = True And g_police_resize = False Then
                        ltext = "{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0\fnil\fcharset0 Microsoft Sans Serif;}}\viewkind" &
                                "4\uc1\pard\cf1\lang1036\f0\fs16 \b " &
                                l_text &
                                "\par}"
                    Else
                        ltext = "{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0\fnil\fcharset0 Microsoft Sans Serif;}}\viewkind" &
                          "4\uc1\pard\cf1\lang1036\f0\fs16 " &
                          l_text &
                          "\par}"
                    End If
                Else
                    ltext = l_text
                End If
            End If
        End If

        If ltext <> "" Then

            ' Line breaks are typed at the caret through SelectedText, so they land wherever the
            ' current selection is and replace it.
            For ind = 1 To nb_saut_av
                l_control.SelectedText = vbCrLf
            Next

            If l_rtf <> "" Then
                ' A string that lacks "{\rtf1" is inserted as plain text; a full RTF document goes
                ' through inserer_rtf. In an empty box the caret is then moved to the end.
                If Trim(l_control.Text) = "" Then
                    If InStr(ltext, "{\rtf1", CompareMethod.Binary) = 0 Then
                        l_control.SelectedText = ltext
                    Else
                        inserer_rtf(l_control, ltext)
                    End If
                    l_control.SelectionStart = Len(l_control.Text)
                Else
                    If InStr(ltext, "{\rtf1", CompareMethod.Binary) = 0 Then
                        l_control.SelectedText = ltext
                    Else
                        inserer_rtf(l_control, ltext)
                    End If
                End If
                ' Only in a visible, editable box: if the character just before the caret (Mid$ is
                ' 1-based, so position i is the character at index i-1) is a line feed, it is
                ' selected and deleted, which removes a trailing line break left by the inserted
                ' RTF.
                If l_control.Visible = True Then
                    If l_control.ReadOnly = False Then
                        ' Any error raised while trimming the line feed jumps to L_RETOUR_AR,
                        ' which resumes at the next statement so that insertion carries on.
                        On Error GoTo L_RETOUR_AR
                        i = l_control.SelectionStart

                        If i > 1 Then
                            If Asc(VB.Mid$(l_control.Text, i, 1)) = 10 Then
                                l_control.SelectionStart = i - 1
                                l_control.SelectionLength = 1
                                l_control.Focus()
                                l_control.SelectedText = ""
                            End If
                        End If
                        On Error GoTo 0

                    End If
                End If
            Else
                ' This branch handles l_text only. Formatted text is already a complete RTF
                ' document; raw text is wrapped in a minimal RTF header with French as the default
                ' language.
                If l_formattext_def = True Then
                    inserer_rtf(l_control, ltext)
                Else
                    inserer_rtf(l_control, "{\rtf1\ansi\ansicpg1252\deff0\deflang1036\uc1 " & ltext & "\par}")
                End If
            End If

            For ind = 1 To nb_saut_ap
                l_control.SelectedText = vbCrLf
            Next
            Exit Sub
' L_RETOUR_AR can be reached only through the On Error above; normal flow leaves through Exit Sub
' first.
L_RETOUR_AR:
            Resume Next
        End If

    End Sub

    ' Inserts an RTF at the caret. Mono's RichTextBox fails on an RTF that holds no text (NullReferenceException,
    ' and the box stays broken), where Windows inserts nothing: such an RTF is left out.
    Private Sub inserer_rtf(ByVal l_control As RichTextBox, ByVal l_rtf As String)
        ' The conversion happens before the probe, so the test box and the target parse exactly
        ' the same string; the probe box is disposed when the Using block ends.
        l_rtf = rtf_unicode(l_rtf)
        Using l_essai As New RichTextBox
            l_essai.Rtf = l_rtf
            If l_essai.TextLength = 0 Then Exit Sub
        End Using
        l_control.SelectedRtf = l_rtf
    End Sub

    ' Characters beyond ASCII written as RTF \uN? escapes: Mono's RTF reader turns a raw accented letter
    ' (or the numbering mark Chr(g_asc_num)) into "?", where Windows reads it in the ANSI code page.
    Private Function rtf_unicode(ByVal l_rtf As String) As String
        Dim l_sb As New System.Text.StringBuilder
        For Each c As Char In l_rtf
            If AscW(c) > 127 Then l_sb.Append("\u" & CShort(AscW(c) - If(AscW(c) > 32767, 65536, 0)) & "?") Else l_sb.Append(c)
        Next
        Return l_sb.ToString()
    End Function

    ''' <summary>
    ''' Has no body, so it returns the Boolean default, False.
    ''' </summary>
    Public Function initprinter() As Boolean

    End Function

    Public Function GetWindowsDir() As String
        Return System.Environment.GetFolderPath(System.Environment.SpecialFolder.Windows)
    End Function

    Public Function StringFromBuffer(buffer As String) As String
        Dim nulChar As Integer

        ' Cuts a fixed-size API buffer at its first null character; for example, "abc" &
        ' vbNullChar & "xyz" gives "abc", and a buffer without a null is returned whole.
        nulChar = InStr(buffer, vbNullChar)
        If (nulChar > 0) Then
            StringFromBuffer = Left$(buffer, nulChar - 1)
        Else
            StringFromBuffer = buffer
        End If
    End Function
    ' fonction qui se charge d'ajouter un saut de ligne à un control richtextbox
    Public Sub add_saut_richtextbox(ByRef l_control As Control)

        ' Passes "{\par }" as the rtf argument with no line breaks before or after; it contains no
        ' "{\rtf1", so add_richtextbox takes its plain-text path.
        add_richtextbox(l_control, "{\par }", "", True, 0, 0)

    End Sub
    ' fonction qui se charge d'ajouter un espace avant un mot
    Public Function espace(ByVal vchaine As String) As String

        ' Any nonzero length counts as True, so an empty string is returned unchanged, while "mot"
        ' gives " mot" and " mot" stays as it is.
        If Len(vchaine) Then
            'teste si on commence par un espace
            If Left(vchaine, 1) = " " Then
            Else
                vchaine = " " + vchaine
            End If
        End If

        espace = vchaine
    End Function
    ''' <summary>
    ''' Applies toolbar action l_index to the selection, or to the whole text when l_allselect is
    ''' True. Index 3 does nothing and indexes above 14 change nothing.
    ''' </summary>
    Public Sub formatRTF(ByVal l_index As Short,
                         ByRef l_control As RichTextBox,
                         Optional ByVal l_allselect As Boolean = False)
        Dim a_font As Font
        Dim s As FontStyle

        If Not TypeOf l_control Is RichTextBox Then
            Exit Sub
        End If
        a_font = l_control.SelectionFont
        If l_allselect = True Then
            l_control.SelectionStart = 0
            l_control.SelectionLength = Len(l_control.Text)
        End If


        On Error GoTo L_RETOUR_MULTI_RTF
        Select Case l_index
            Case 0
                ' Xor flips one style bit and keeps the others; for example, Bold plus Italic Xor
                ' Bold leaves Italic, and applying the same index again restores Bold.
                s = a_font.Style Xor FontStyle.Bold
                l_control.SelectionFont = New Font(a_font, s)
            Case 1
                s = a_font.Style Xor FontStyle.Underline
                l_control.SelectionFont = New Font(a_font, s)
            Case 2
                s = a_font.Style Xor FontStyle.Italic
                l_control.SelectionFont = New Font(a_font, s)
            Case 3
            Case 4
                l_control.SelectionAlignment = HorizontalAlignment.Left
            Case 5
                l_control.SelectionAlignment = HorizontalAlignment.Right
            Case 6
                l_control.SelectionAlignment = HorizontalAlignment.Center
            Case 7
                s = a_font.Style Xor FontStyle.Strikeout
                l_control.SelectionFont = New Font(a_font, s)
            Case 8
                MDIForm1.CMDialog1Font.Font = l_control.SelectionFont
                MDIForm1.CMDialog1Font.ShowDialog()
                l_control.SelectionFont = MDIForm1.CMDialog1Font.Font
            Case 9
                MDIForm1.CMDialog1Color.FullOpen = True
                If Not IsDBNull(l_control.SelectionColor) Then MDIForm1.CMDialog1Color.Color = l_control.SelectionColor
                MDIForm1.CMDialog1Color.ShowDialog()
                l_control.SelectionColor = MDIForm1.CMDialog1Color.Color
            Case 10
                MDIForm1.CMDialog1Color.FullOpen = True
                If Not IsDBNull(l_control.SelectionBackColor) Then MDIForm1.CMDialog1Color.Color = l_control.SelectionBackColor
                MDIForm1.CMDialog1Color.ShowDialog()
                l_control.SelectionBackColor = MDIForm1.CMDialog1Color.Color
            Case 11
                l_control.Undo()
            Case 12
                l_control.Redo()
            Case 13
                ' Zoom changes by whole steps: decreasing stops once ZoomFactor is 1 or less, and
                ' increasing stops once it reaches 65.
                If l_control.ZoomFactor > 1 Then l_control.ZoomFactor = l_control.ZoomFactor - 1
            Case 14
                If l_control.ZoomFactor < 65 Then l_control.ZoomFactor = l_control.ZoomFactor + 1
        End Select
        ' After a whole-text selection, SelectionStart is 0, so this collapses the selection to an
        ' empty one at the start.
        If l_allselect = True Then l_control.SelectionLength = l_control.SelectionStart


        Exit Sub

L_RETOUR_MULTI_RTF:
        ' Error 13 resumes at the next statement; any other error skips the rest of the Select,
        ' collapses a whole-text selection and leaves.
        Select Case Err.Number

            Case 13
                Resume Next
        End Select

        If l_allselect = True Then l_control.SelectionLength = l_control.SelectionStart

    End Sub
    ''' <summary>
    ''' Asks the rich edit window RichHwnd for the character format of its selection through
    ''' EM_GETCHARFORMAT with SCF_SELECTION. dwMask and cbSize are set before the call, and the
    ''' address of Format comes from VarPtr.
    ''' </summary>
    Public Function GetFormatRTFSel(RichHwnd As Integer) As CHARFORMAT2
        Dim Format As CHARFORMAT2
        With Format
            .dwMask = 67108864

            .cbSize = Len(Format)
            SendMessageLong(RichHwnd, EM_GETCHARFORMAT, SCF_SELECTION, VarPtr(Format))
        End With
        GetFormatRTFSel = Format
    End Function
    ''' <summary>
    ''' Pins o only long enough to read its address, frees the handle straight away, and returns the
    ''' address as a 32-bit Integer.
    ''' </summary>
    Public Function VarPtr(o As Object) As Integer
        Dim handle As System.Runtime.InteropServices.GCHandle =
               System.Runtime.InteropServices.GCHandle.Alloc(o,
               System.Runtime.InteropServices.GCHandleType.Pinned)
        Dim ptr As Integer = handle.AddrOfPinnedObject.ToInt32()
        handle.Free()

        Return ptr
    End Function

    ''' <summary>
    ''' Enlarges one section of the panel and shrinks the others. For example, with 4 percent rows
    ''' of nonzero height, val_h = 100 - 8*3 = 76, and the other three get 8 each, for a total of
    ''' 100.
    ''' </summary>
    Sub max_ante(ByVal l_TLP_Ante As TableLayoutPanel, ByVal l_id_row As Integer)
        Dim rowCountWithPercentHeight As Integer
        Dim id_row As Integer
        Dim interval_h As Integer
        Dim val_h As Integer

        For Each row In l_TLP_Ante.RowStyles
            Dim styleLigne = CType(row, RowStyle)
            If styleLigne.SizeType = SizeType.Percent And styleLigne.Height > 0 Then
                rowCountWithPercentHeight += 1
            End If
        Next

        interval_h = 8
        ' The first pass counts every percent row with a nonzero height, not only the section rows
        ' handled below.
        val_h = 100 - (interval_h * (rowCountWithPercentHeight - 1))

        'reinitialise
        rowCountWithPercentHeight = 0

        For Each row In l_TLP_Ante.RowStyles
            Dim styleLigne = CType(row, RowStyle)
            id_row += 1
            Select Case id_row
                ' Only the rows at 1-based positions 2, 5, 8 and so on up to 20 are sections. The
                ' l_id_row-th of them gets val_h and the others get 8, while percent rows of
                ' height 0 stay hidden. RowStyle is a class, so setting Height on styleLigne
                ' changes the panel itself.
                Case 2, 5, 8, 11, 14, 17, 20
                    rowCountWithPercentHeight += 1
                    If styleLigne.SizeType = SizeType.Percent And styleLigne.Height > 0 Then
                        If rowCountWithPercentHeight = l_id_row Then
                            styleLigne.Height = val_h
                        Else
                            styleLigne.Height = interval_h
                        End If
                    End If
            End Select

        Next

    End Sub
    ' fonction qui se charge d'allumer x listview items
    Public Sub listviewselectindex(ByRef lw As ListView, ByVal id As Short)

        Dim i, nb As Short
        Dim ind As Object

        ' Needs at least one selected item, since SelectedIndices(0) supplies the starting
        ' position.
        nb = lw.Items.Count
        'recupère pour position
        i = CShort(lw.SelectedIndices(0).ToString)
        ' Sends one Down key per value from the selected index to id inclusive, refocusing the
        ' list each time so that SendKeys reaches it; for example, a selection at 2 with id 5
        ' sends 4 presses. The loop stops early when ind equals the item count.
        For ind = i To id Step 1
            lw.Focus()
            System.Windows.Forms.SendKeys.Send("{DOWN}")
            If nb = ind Then
                Exit For
            End If
        Next ind

    End Sub


#End Region
End Module
