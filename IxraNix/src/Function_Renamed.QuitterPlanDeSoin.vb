Option Strict Off
Option Explicit On

Imports Fisigrille
Imports System.IO.Ports
Imports System.Text.Json
Imports System.Data.SqlClient
Imports Microsoft.Web.WebView2.WinForms
Imports System.ComponentModel
Imports System.Drawing.Text
Imports System.Net.Http
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports Microsoft.VisualBasic.FileIO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Security.Cryptography
Imports System.Security.Permissions
Imports System.Drawing.Imaging
Imports System.Runtime.Remoting
Imports System.Reflection
Imports DAO

Imports vb6 = Microsoft.VisualBasic.Compatibility

Partial Module Function_Renamed

    ''' <summary>
    ''' Fills the combo with the "Texte" column of every row of the table l_nametable, in the order
    ''' the dynaset returns them, after clearing any earlier items; the wait cursor shows while it
    ''' reads and is set back at the end.
    ''' </summary>
    Public Sub loadcombotable(ByRef cba As System.Windows.Forms.ComboBox, ByRef l_nametable As String)
        Dim datas
        Dim textcolum As String
        textcolum = ""
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        cba.Items.Clear()
        datas = mydb.OpenRecordset(l_nametable, dao.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        ' BOF and EOF both true means the table has no rows, so the loop is skipped and the combo
        ' stays empty.
        If Not (datas.BOF And datas.EOF) Then
            Do While datas.EOF = False
                If IsDBNull(datas.Fields("Texte").value) = False Then
                    textcolum = Trim(datas.Fields("Texte").value)
                Else
                    ' A null Texte becomes spaces as long as the previous row's text, so after
                    ' "abc" it becomes three spaces; a null on the first row gives "".
                    textcolum = LSet("", Len(textcolum))
                End If
                cba.Items.Add(textcolum)
                datas.MoveNext()
            Loop
        End If
        datas.Close()

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Waits vecart seconds while pumping the message queue with DoEvents, so the window keeps
    ''' redrawing and handling input during the pause.
    ''' </summary>
    Function minute2(ByRef vecart As Short) As Short
        Dim lfin As Date
        lfin = DateAdd(DateInterval.Second, vecart, Now)
        Do Until Now >= lfin
            System.Windows.Forms.Application.DoEvents()
        Loop
        ' True is converted to the Short return value, so a caller receives -1.
        minute2 = True
    End Function

    ''' <summary>
    ''' Reads the value SubKeyRef under the key KeyName of KeyRoot and returns it as text: strings
    ''' as they are, REG_DWORD as "&amp;h" plus hex digits, REG_BINARY as a run of hex pairs; any
    ''' failing registry call returns Nothing.
    ''' </summary>
    Function GetKeyValue(ByVal KeyRoot As Integer, ByVal KeyName As String, ByVal SubKeyRef As String) As String
        Dim i As Integer
        'Loop Counter
        Dim hDepth As Integer
        Dim tmpVal As String
        'Tempory Storage For A Registry Key Value
        Dim KeyValSize As Integer
        'Size Of Registry Key Variable
        '------------------------------------------------------------
        ' Open RegKey Under KeyRoot {HKEY_LOCAL_MACHINE...}
        '------------------------------------------------------------
        Dim retval_Integer, rc As Integer
        Dim KeyValType As Integer
        Dim hKey As Integer
        Dim retval_String As String
        tmpVal = ""
        retval_String = ""
        KeyValSize = 1024

        ' RegCreateKey opens the key, creating it when it is absent; a non-zero return is an error
        ' code.
        retval_Integer = RegCreateKey(KeyRoot, KeyName, hKey)
        ' Open Registry Key
        If retval_Integer Then
            'erreur registry
            GoTo GetKeyError
        End If

        ' The buffer is filled with 1024 NUL characters and the size is set again because
        ' RegQueryValueEx writes into it and overwrites KeyValSize with the number of bytes it
        ' returned.
        tmpVal = New String(vbNullChar, KeyValSize) ' Allocate Variable Space
        KeyValSize = 1024 ' Mark Variable Size
        '------------------------------------------------------------
        '    ' Retrieve Registry Key Value...
        '------------------------------------------------------------

        rc = RegQueryValueEx(hKey, SubKeyRef, 0, KeyValType, tmpVal, KeyValSize)
        ' Get/Create Key Value
        If rc Then
            'erreur registry
            GoTo GetKeyError
        End If

        ' Tidy Up Data
        If KeyValType <> 3 And KeyValType <> 4 Then ' REG_BINARY, REG_DWORD
            ' Text values are cut at their first NUL, which drops the unused part of the
            ' 1024-character buffer.
            tmpVal = Left(tmpVal, InStr(tmpVal, Chr(0)) - 1)
        End If
        If KeyValType = 1 Or KeyValType = 2 Then ' REG_SZ, REG_EXPAND_SZ
            retval_String = tmpVal
        ElseIf KeyValType = 4 Then ' REG_DWORD
            hDepth = KeyValSize
            ' Bytes are read from last to first because a DWORD is stored little-endian: bytes 01
            ' 00 00 00 with size 4 give "&h00000001".
            For i = hDepth To 1 Step -1
                retval_String = retval_String + Right("0" & Hex(Asc(Mid(tmpVal, i, 1))), 2)
            Next i
            retval_String = "&h" & retval_String
        ElseIf KeyValType = 3 Then ' REG_BINARY
            ' Binary bytes keep their stored order, each written as two hex digits, so bytes 0A FF
            ' give "0AFF".
            For i = 1 To KeyValSize
                retval_String = retval_String & Right("0" & Hex(Asc(Mid(tmpVal, i, 1))), 2)
            Next i
        End If

        GetKeyValue = retval_String
        rc = RegCloseKey(hKey)
        ' Close Registry Key
        Exit Function
        '------------------------------------------------------------
GetKeyError:
        ' The error path still closes hKey before returning Nothing.
        GetKeyValue = Nothing
        rc = RegCloseKey(hKey)
        ' Close Registry Key
    End Function

    ''' <summary>
    ''' Rounds the franc amount to cents, divides it by tauxeuro and rounds the quotient to cents
    ''' again, so both the input and the result carry at most two decimals.
    ''' </summary>
    Function franceuro(ByVal entree As Double) As Double
        entree = arrondi1(entree)
        franceuro = arrondi1(entree / tauxeuro)
    End Function
    Function arrondi1(ByVal montantentree As Double) As Double
        ' ToString("0.00") rounds to two decimals using the current culture's decimal separator,
        ' and the implicit conversion back to Double reads that same culture, so 10.456 gives
        ' "10.46" and then 10.46.
        arrondi1 = montantentree.ToString("0.00")    'cette formule est la seue qui convient pour avoir les centimes en ecart selon le lieu installé
    End Function
    Function eurofranc(ByVal entree As Double) As Double
        ' Same scheme as franceuro in the other direction: the euro amount is rounded to cents,
        ' multiplied by tauxeuro, and the product is rounded again.
        eurofranc = arrondi1(arrondi1(entree) * tauxeuro)
    End Function

    ''' <summary>
    ''' Leaves the program to run the update assistant: after a Yes it writes the program name,
    ''' folder, version and current ini file into FISImaj.ini, starts FISImaj.exe and ends the
    ''' process with End.
    ''' </summary>
    Sub mnufisimaj()
        Dim l_ret, BAtchRetourShell As Integer
        Dim lacrypt As String
        lacrypt = ""
        On Error GoTo erraje
        l_ret = MsgBox("Attention vous allez quitter IxraNix pour lancer cette procédure" & Chr(13) & Chr(13) & Chr(10) & "Etes-vous sur de vouloir poursuivre ?", MsgBoxStyle.YesNo)
        ' 6 is the Yes answer of MsgBox; any other answer leaves the sub without writing anything.
        If l_ret = 6 Then
            BAtchRetourShell = WritePrivateProfileString("arguments", "logiciel", "IxraNix", "FISImaj.ini")
            BAtchRetourShell = WritePrivateProfileString("arguments", "cheminlogiciel", Trim(My.Application.Info.DirectoryPath), "FISImaj.ini")
            Dim l_version As String
            l_version = CType(My.Application.Info.Version.Major, String).PadLeft(2, "0") _
                & CType(My.Application.Info.Version.Minor, String).PadLeft(2, "0") _
                & "." & CType(My.Application.Info.Version.Revision, String).PadLeft(5, "0")
            BAtchRetourShell = WritePrivateProfileString("arguments", "version", l_version, "FISImaj.ini")
            BAtchRetourShell = WritePrivateProfileString("arguments", "fichierini", Filenameini, "FISImaj.ini")
            If Left(My.Application.Info.DirectoryPath, 9) = "\\devserver.example" Then 'c'est pour le developpement
                BAtchRetourShell = Shell("C: \IxraNix\FISImaj.exe", 1)
            Else
                BAtchRetourShell = Shell(My.Application.Info.DirectoryPath & "\FISImaj.exe", 1)
            End If
            End
        End If
        Exit Sub
erraje:
        ' Reached on any run-time error of the sub, including Shell failing to find FISImaj.exe.
        MsgBox("Votre répertoire IxraNix ne contient pas l'assistant de mise à jour." & Chr(13) & "Vérifiez votre configuration.", MsgBoxStyle.Exclamation, "TransCAM")
        Exit Sub
    End Sub

    Sub Lancement_FISImaj()
        Exit Sub
    End Sub
    Function bool2string(ByVal b As Boolean) As String
        If b = True Then
            bool2string = "True"
        Else
            bool2string = "False"
        End If
    End Function
    ''' <summary>
    ''' Appends the same line to logfn.log and fusion.txt under the path jusquainverse returns for
    ''' varpathdb; if either write fails, the line goes to Log with the error message instead.
    ''' </summary>
    Sub LogSynchro(ByVal p As String)
        Try

            ' File number 1 is closed after each write so it is free again for the second file and
            ' for the next call.
            FileOpen(1, (jusquainverse(varpathdb, "\") & "logfn.log"), OpenMode.Append)
            PrintLine(1, p)
            FileClose(1)
            FileOpen(1, (jusquainverse(varpathdb, "\") & "fusion.txt"), OpenMode.Append)
            PrintLine(1, p)
            FileClose(1)
        Catch ex As Exception
            Log("LogSynchro Erreur logging " & p & " : " & vbNewLine & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Checks that the grouping markers of Form2.Grid2 balance: each leading "-(-" in column 0
    ''' counts as an opening and each leading "-)-" in column 3 as a closing, over all rows; the
    ''' result is openings minus closings, 0 when balanced or when the grid is empty.
    ''' </summary>
    Function control_parentheses() As Integer
        Dim l_txt, l_txtfin As String
        Dim l_rang As Object
        Dim l_par_open, l_par_close As Short
        Dim l_index As Integer
        If Form2.Grid2.Items.Count = 0 Then Exit Function
        l_txt = ""
        l_txtfin = ""
        If Form2.Grid2.FocusedItem IsNot Nothing Then l_index = Form2.Grid2.FocusedItem.Index
        For l_rang = 0 To Form2.Grid2.Items.Count - 1
            'selection de la ligne a charger
            l_txt = Trim(Form2.Grid2.Items.Item(l_rang).SubItems(0).Text)
            ' Several markers can be stacked at the start of one cell, so "-(--(-x" counts as two
            ' openings.
            Do While Microsoft.VisualBasic.Left(Trim(l_txt), 3) = "-(-"
                l_txt = Microsoft.VisualBasic.Right(Trim(l_txt), Len(Trim(l_txt)) - 3)
                l_par_open = l_par_open + 1
            Loop
            l_txtfin = Trim(Form2.Grid2.Items.Item(l_rang).SubItems(3).Text)
            Do While Microsoft.VisualBasic.Left(Trim(l_txtfin), 3) = "-)-"
                l_txtfin = Microsoft.VisualBasic.Right(Trim(l_txtfin), Len(Trim(l_txtfin)) - 3)
                l_par_close = l_par_close + 1
            Loop
        Next
        Return l_par_open - l_par_close
    End Function


    ''' <summary>
    ''' When the text ends with a CR or LF, the selection is shortened by one character so it does
    ''' not take in the final paragraph mark.
    ''' </summary>
    Public Sub NoSelectRTFfinPgf(ByRef l_rtf As RichTextBox)
        If l_rtf.Text <> "" Then
            If Asc(Microsoft.VisualBasic.Right(l_rtf.Text, 1)) = 13 Or Asc(Microsoft.VisualBasic.Right(l_rtf.Text, 1)) = 10 Then
                l_rtf.SelectionLength = l_rtf.SelectionLength - 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shuts the session down in order: closes the PSC session for the national id read from the
    ''' MsSante ini file, disposes the chat, starts the card reader worker, closes Vidal, Form2 and
    ''' the databases, saves the user's last ini and id, waits for the worker, then either recolours
    ''' the bar for a user change or exits.
    ''' </summary>
    Sub quitter_ixranix()
        Dim l_rep01, l_maxlength, l_len As Integer
        Dim l_identnationnal As String
        l_identnationnal = Space$(255)
        l_maxlength = 255
        l_len = GetPrivateProfileString("MsSante", "nationalId", "", l_identnationnal, l_maxlength, Teleservices.structures_publiques_generalesVB.teleservices_dossier_patient.getConfigIniMsSante)
        ' GetPrivateProfileString returns the number of characters written, so the 255-space
        ' buffer is cut to that length.
        l_identnationnal = Microsoft.VisualBasic.Left$(l_identnationnal, l_len)
        TLSi_AssertionLibrary2.accesPSC.FermePSC(l_identnationnal)

        If TLSi_AssertionLibrary2.ChatUtil.ServerChat.ServerChatInstance IsNot Nothing Then
            TLSi_AssertionLibrary2.ChatUtil.ServerChat.ServerChatInstance.Dispose()
            TLSi_AssertionLibrary2.ChatUtil.ServerChat.ServerChatInstance = Nothing
        End If
        MDIForm1.chatForm.Dispose()


        Try
            ' Any exception from RunWorkerAsync, such as the worker already being busy, is ignored
            ' so the rest of the shutdown still runs.
            If g_lecteur_vital Then MDIForm1.BackgroundWorker2.RunWorkerAsync()

        Catch ex As Exception

        End Try

        If g_vidal Then VDL_close()
        If is_form_load("Form2", False) = True Then Form2.Close()

        ShowStaticMessageDialog(" Fermeture des bases de données ...", False)
        fermer_les_bases_de_données()
        HideStaticMessageDialog()

        ' Writing -1 as the patient in the ini file means no record is reopened on the next start.
        l_rep01 = WritePrivateProfileString("dossier", "patient", "-1", Filenameini)

        identgene = "0"
        ' The last ini and the user id are saved only when a user is logged in and both file names
        ' are known; G_IdentUser is reset to "0" afterwards.
        If G_IdentUser <> "0" And FileNameUser <> "" And Filenameini <> "" Then
            l_rep01 = WritePrivateProfileString("user", "lastini", Filenameini, FileNameUser)
            l_rep01 = WritePrivateProfileString("user", "iduser", G_IdentUser, FileNameUser)

            G_IdentUser = "0"
        End If


        ShowStaticMessageDialog("IxraNix fermeture en cours ...", True)
        If g_lecteur_vital Then
            ' The UI thread keeps pumping messages until the card reader worker finishes, so its
            ' completion handlers can run before the process exits.
            Do While MDIForm1.BackgroundWorker2.IsBusy
                Application.DoEvents()
            Loop
        End If

        HideStaticMessageDialog()
        If g_ChangeUser Then
            Color_Barre(System.Drawing.SystemColors.MenuBar, True)
        Else
            Try
                If varload <> 0 Then
                    End ' End Vb6
                Else
                    ' When varload is 0, the "EXIT" tag is set on MDIForm1 before
                    ' Application.Exit; if exiting throws, the catch closes MDIForm1 directly.
                    MDIForm1.Tag = "EXIT"
                    Application.Exit()
                End If

            Catch ex As Exception
                MDIForm1.Close()
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Turns each CR LF pair of plain text into the RTF paragraph group "{\par }" and copies every
    ''' other character; the last character is handled after the loop so a final CR or LF is
    ''' dropped.
    ''' </summary>
    Function replace_saut_TEXT_RTF(ByVal l_txt As String) As String
        Dim i As Object
        Dim l_txtbis As String
        l_txtbis = ""
        For i = 1 To Len(l_txt) - 1
            If Mid(l_txt, i, 1) = Chr(13) And Mid(l_txt, i + 1, 1) = Chr(10) Then
                l_txtbis = l_txtbis & "{\par }"
                ' Raising the counter skips the LF of the pair: for "a" CR LF "b" the loop covers
                ' positions 1 to 3, makes "a{\par }", then the check below appends "b".
                i = i + 1
            Else
                l_txtbis = l_txtbis & Mid(l_txt, i, 1)
            End If
        Next i
        If Len(l_txt) > 0 Then
            If Mid(l_txt, Len(l_txt), 1) <> Chr(13) And Mid(l_txt, Len(l_txt), 1) <> Chr(10) Then
                l_txtbis = l_txtbis & Mid(l_txt, Len(l_txt), 1)
            End If
        End If
        replace_saut_TEXT_RTF = l_txtbis
    End Function

    ''' <summary>
    ''' Trims the end of RTF text back to its last "}", then repeatedly removes a "\par " or "\par"
    ''' just before that brace, so "...abc\par \par }" followed by CR LF becomes "...abc}"; the loop
    ''' stops when no such mark precedes the brace or after Len passes.
    ''' </summary>
    Public Function supp_saut_finRTF(ByVal l_txtrtf As String) As String
        Dim i As Object
        Dim l_txtrtfbis As String
        l_txtrtfbis = ""
        For i = 1 To Len(l_txtrtf)
            If Microsoft.VisualBasic.Right(l_txtrtf, 1) <> Chr(125) Then
                l_txtrtf = Microsoft.VisualBasic.Left(l_txtrtf, Len(l_txtrtf) - 1)
            Else
                If Microsoft.VisualBasic.Right(l_txtrtf, 6) = Chr(92) & "par " & Chr(125) Then
                    l_txtrtf = Microsoft.VisualBasic.Left(l_txtrtf, Len(l_txtrtf) - 6) & Chr(125)
                Else
                    If Microsoft.VisualBasic.Right(l_txtrtf, 5) = Chr(92) & "par" & Chr(125) Then
                        l_txtrtf = Microsoft.VisualBasic.Left(l_txtrtf, Len(l_txtrtf) - 5) & Chr(125)
                    Else
                        Exit For
                    End If
                End If
            End If
        Next
        l_txtrtfbis = l_txtrtf
        supp_saut_finRTF = l_txtrtfbis
    End Function
    Public Sub creeSam()
    End Sub
    ''' <summary>
    ''' Adds the column typeprescription to the table named by vtb_comboexamen when it is missing;
    ''' any error is only logged.
    ''' </summary>
    Public Sub creerChampsBaseUser()
        Dim tbBase As TableDef, fdF As Field
        Try
            If Not (checkFieldExist("typeprescription", vtb_comboexamen, mydb)) Then
                ' champs existe pas on lecree
                tbBase = mydb.TableDefs.Item(vtb_comboexamen)
                fdF = tbBase.CreateField("typeprescription")
                ' In DAO, type 10 is dbText, so this makes an optional text column of 15
                ' characters with an empty default.
                fdF.Type = 10
                fdF.Size = 15
                fdF.Required = 0
                fdF.DefaultValue = ""
                tbBase.Fields.Refresh()
                tbBase.Fields.Append(fdF)
                mydb.TableDefs.Refresh()
            End If
        Catch myEx As Exception
            Log("creerChampsBaseUser Erreur : " & vbNewLine & myEx.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Creates the table planDeSoin with a long "identifiant" and a memo "rtf" inside a DAO
    ''' transaction, then indexes identifiant, through SQL Server when g_SQL is set and otherwise as
    ''' a DAO primary index.
    ''' </summary>
    Private Sub CreerTablePlanDeSoin()
        Dim l_enTrans As Boolean = False
        Try

            Dim oTbl As New TableDef
            Dim oFld1 As New Field
            Dim oFld2 As New Field
            Dim oFld3 As New Field
            Dim oFld4 As New Field
            Dim oFld5 As New Field
            Dim oFld6 As New Field
            Dim oFld7 As New Field
            Dim oFld8 As New Field
            Dim oFld9 As New Field
            Dim oIdx1 As Index
            Dim db As Database

            Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
            ' l_enTrans is cleared right after the commit, so the catch rolls back only a failure
            ' while the table is being created; a failure while indexing leaves the committed
            ' table in place.
            l_enTrans = True

            db = mydb
            oTbl = db.CreateTableDef("planDeSoin")

            '--- création des champs de la table
            oFld1 = oTbl.CreateField("identifiant", 4) 'dbLong)
            oTbl.Fields.Append(oFld1)

            oFld2 = oTbl.CreateField("rtf", DataTypeEnum.dbMemo)
            ' AllowZeroLength lets an empty string be stored in rtf as well as a null.
            oFld2.AllowZeroLength = True
            oTbl.Fields.Append(oFld2)

            db.TableDefs.Append(oTbl)
            Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
            l_enTrans = False

            '--- ajout des indexs à la table
            oTbl = db.TableDefs("planDeSoin")

            If g_SQL Then
                Using SqlConn As New SqlClient.SqlConnection(getSqlBaseConnectionString())
                Dim nomInde As String = "identifiant"
                Dim nomTable As String = "planDeSoin"
                Dim req As String
                ' The index is built on a separate SqlConnection opened from
                ' getSqlBaseConnectionString, not through the DAO database object.
                req = "CREATE NONCLUSTERED INDEX [" & nomInde & "] ON " & nomTable & " ([" & nomInde & "] ASC) WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
                Using SqlcMd As New SqlClient.SqlCommand(req, SqlConn)
                SqlConn.Open()
                SqlcMd.ExecuteNonQuery()
                End Using
                End Using
            Else
                oIdx1 = oTbl.CreateIndex("identifiant")
                ' On the Access base the index is primary, which makes identifiant unique and
                ' required.
                oIdx1.Primary = True
                oIdx1.Fields = "identifiant"
                oTbl.Indexes.Append(oIdx1)
            End If

            '--- désallocation des objets
            oFld1 = Nothing
            oFld2 = Nothing
            oFld3 = Nothing
            oFld4 = Nothing
            oFld5 = Nothing
            oFld6 = Nothing
            oFld7 = Nothing
            oFld8 = Nothing
            oFld9 = Nothing
            oIdx1 = Nothing
            oTbl = Nothing
            db = Nothing

        Catch myEx As Exception
            If l_enTrans Then Teleservices.UpgradeSupport.DAODBEngine_definst.Rollback()
            MsgBox("Impossible de créer table planDeSoin.")
        End Try
    End Sub


End Module
