' Opens every database the application works with at startup and stores the handles in shared
' module fields. It reads the ini file to choose between SQL Server and local Access files, then
' opens the main base, a history handle, the accounting base, the biology base, the calendar base
' and, when enabled, the Ag2035 banque. The Errnum variable records the current stage, and the
' single Catch uses it to pick the error message. Stages 1 and 2 end the application through
' quitter_ixranix. The other stages only disable a feature or leave messages behind.
Option Strict Off
Option Explicit On
Imports FisUserDataService
Imports System.Diagnostics
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms
Imports System.ServiceModel
Imports Teleservices
Partial Module Function_Renamed
	
	
	
    ''' <summary>
    ''' Takes no arguments and returns nothing. Its results are the shared handles mydb, mydbc,
    ''' BioBd, mydbag, db7 and mAssistantMaj.bddHistorique, plus the flags g_SQL, g_mdb_open and
    ''' g_lienagenda. Any handle that is already open is closed first, so the routine can be run
    ''' again.
    ''' </summary>
    Public Sub ouvrir_les_bases_de_données()

        ' Stage marker that the Catch reads. A value is assigned only just before the stage it
        ' names.
        Dim Errnum As Short
        Dim varresult As Integer
        Dim Bufferini As String = ""
        Dim rcRecord As DAO.Recordset
        Dim varglobalestring As String = ""
        Dim Appli As String

        Try
            g_MSG_titre = FlashScreen.ChargerRessource(103)

            Divers.ShowStaticMessageDialog(FlashScreen.ChargerRessource(393), False)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' Every recordset opened below receives dbSeeChanges through dbOptions. DAO needs this
            ' option for dynasets on SQL Server tables that have identity columns.
            dbOptions = DAO.RecordsetOptionEnum.dbSeeChanges

            g_MSG1 = ""
            g_MSG2 = ""
            g_MSG3 = ""
            ' Errors before the accounting base opens count as stage 1, which is fatal. In SQL
            ' mode this covers creerChampsBase too, because Errnum is only changed on the Access
            ' branch.
            Errnum = 1

            ' Appli gathers a connect-string prefix a few characters at a time. The rest is added
            ' only on the local-file branch below.
            Appli = "M"
            Appli = Appli & "S"
            Appli = Appli & " "
            Appli = Appli & "A"
            Appli = Appli & "c"
            Appli = Appli & "c"

            ' The buffer is filled with 2048 spaces for the API to write into.
            ' GetPrivateProfileString returns the number of characters it copied, and Left keeps
            ' exactly that many, which drops the padding.
            varglobalestring = New String(" "c, 2048)
            If DeclareCS32.GetPrivateProfileInt("path", "UseSQL", 0, structures_publiques_generales.Filenameini) <> 0 Then g_SQL = True
            varresult = DeclareCS32.GetPrivateProfileString("path", "connectmdb", "", varglobalestring, 2048, structures_publiques_generales.Filenameini)
            g_SQL_path = Left(varglobalestring, varresult)

            ' A connect string in the ini file takes priority. Only when connectmdb is empty does
            ' the code look for a server next to the main base folder.
            If (g_SQL_path.Length = 0) Then
                gereBaseSqlFISIModule.verifierSQLServer(System.IO.Path.GetDirectoryName(varpathcdb))
            End If

            ' A workspace is created whenever SQL mode is, or may become, active. g_SQL only turns
            ' True inside this block, so g_WS is always set when the SQL branches below use it.
            If (gereBaseSqlFISIModule.serverFISI.Length > 0 Or g_SQL) Then

                Divers.HideStaticMessageDialog()

                ' The current seconds are appended, so a start at second 07 uses the key ending in
                ' Ixranix07.
                UpgradeSupport.DAODBEngine_definst.IniPath = "HKEY_CURRENT_USER\Software\VB and VBA Program Settings\Microsoft Visual Basic AddIns\Ixranix" & Now().ToString("ss")
                UpgradeSupport.DAODBEngine_definst.DefaultUser = "admin"
                UpgradeSupport.DAODBEngine_definst.DefaultPassword = vbNullString
                g_WS = UpgradeSupport.DAODBEngine_definst.CreateWorkspace("MainWS", "admin", vbNullString)
                ' A value of -1 is True in DAO, so each ODBC connection in this workspace runs its
                ' transactions separately.
                g_WS.IsolateODBCTrans = -1

                ' Runs only when a server was detected and the ini has no explicit connect string.
                ' On success, UseSQL=1 is written to the ini file, so the read above sets g_SQL on
                ' later starts.
                If gereBaseSqlFISIModule.serverFISI.Length > 0 And g_SQL_path.Length = 0 Then
                    If gereBaseSqlFISIModule.chargerCheminsBaseFISI() = True Then
                        g_SQL = True
                        DeclareCS32.WritePrivateProfileString("path", "UseSQL", CStr(1), structures_publiques_generales.Filenameini)
                    End If
                End If

            End If

            If g_SQL Then

                If g_SQL_path.Length > 0 Then
                    ' The connectmdb value is passed unchanged as the ODBC connect argument. The
                    ' name argument is empty because the connection is described entirely by the
                    ' connect string.
                    mydb = g_WS.OpenDatabase("", False, False, g_SQL_path)
                Else

                    Dim connectionString As String = gereBaseSqlFISIModule.getConnectionSqlDatabaseString(varpathcdb, False)

                    ' This test connection uses the False variant of the string. On failure, End
                    ' stops the process at once, without quitter_ixranix.
                    Try
                        Using connection As SqlClient.SqlConnection = New SqlClient.SqlConnection(connectionString)
                            connection.Open()
                            Console.WriteLine("Connexion réussie !")
                        End Using
                    Catch ex As Exception
                        MsgBox("Erreur de connexion à la base SQL Server. Vérifiez les paramètres de connexion." & vbNewLine & ex.Message, MsgBoxStyle.Critical)
                        End
                    End Try


                    ' The connection that is kept uses the True variant of the string. That string
                    ' is stored in g_SQL_path, which later becomes the history path.
                    connectionString = gereBaseSqlFISIModule.getConnectionSqlDatabaseString(varpathcdb, True)
                    g_SQL_path = connectionString

                    mydb = g_WS.OpenDatabase("", False, False, connectionString)
                End If


            Else

                Appli = Appli & "e"
                Appli = Appli & "s"
                Appli = Appli & "s"
                Appli = Appli & ";"
                Appli = Appli & "P"
                ' With securise=1, the side file formed by adding "2.mdb" to the main path is
                ' opened. The password comes from the mDeLaBase SecureString, copied to ANSI text
                ' and appended to the prefix.
                If DeclareCS32.GetPrivateProfileInt("option", "securise", 0, structures_publiques_generales.Filenameini) = 1 Then
                    Appli = Appli & "W"
                    Appli = Appli & "D"
                    Appli = Appli & "="
                    mydb = UpgradeSupport.DAODBEngine_definst.OpenDatabase(varpathcdb & "2.mdb", False, False, Appli & System.Runtime.InteropServices.Marshal.PtrToStringAnsi(System.Runtime.InteropServices.Marshal.SecureStringToGlobalAllocAnsi(mDeLaBase)))
                End If

                g_SQL = False


                mydb = UpgradeSupport.DAODBEngine_definst.OpenDatabase(varpathcdb, False, False)

                ' From this point an Access error falls into Case 8, which includes a failure
                ' inside creerChampsBase.
                Errnum = 8

            End If

            ' In SQL mode the history handle shares mydb. In Access mode a second handle is opened
            ' on the same file through openDatabaseMdbOuSql. If that fails, the code falls back to
            ' sharing mydb and records varpathcdb as the path.
            If g_SQL Then
                mAssistantMaj.bddHistorique = mydb
                mAssistantMaj.bddHistoriquePath = g_SQL_path
            Else
                Try
                    mAssistantMaj.bddHistoriquePath = mydb.Name
                    mAssistantMaj.bddHistorique = OutilsCommunication.openDatabaseMdbOuSql(mAssistantMaj.bddHistoriquePath, False, False)
                Catch ex2 As Exception
                    mAssistantMaj.bddHistorique = mydb
                    mAssistantMaj.bddHistoriquePath = varpathcdb
                End Try
            End If


            ' Runs after the main base and the history handle are open. Its errors are reported
            ' under stage 1 in SQL mode and stage 8 in Access mode.
            creerChampsBase()

            Errnum = 2
            ' Closes any earlier accounting handle so that a repeat call does not leave it open.
            If mydbc Is Nothing = False Then
                
                mydbc.Close()
                mydbc = Nothing
            End If

            If g_SQL Then
                mydbc = g_WS.OpenDatabase(varpathdbc, False, False)
            Else
                mydbc = UpgradeSupport.DAODBEngine_definst.OpenDatabase(varpathdbc, False, False)
            End If

            Errnum = 3
            ' Builds the RANG column only once, when ACTES does not yet have it. On later starts
            ' the whole block is skipped.
            If checkFieldExist("RANG", "ACTES", mydbc) = False Then
                With mydbc.TableDefs("ACTES")
                    ' The column is created as a Long. It is appended to the table definition and
                    ' the collection is refreshed, so the recordset opened next can see it.
                    Dim fldCount As DAO.Field = .CreateField("RANG")
                    fldCount.Type = DAO.DataTypeEnum.dbLong
                    .Fields.Refresh()
                    .Fields.Append(fldCount)
                End With

                mydbc.TableDefs.Refresh()
                rcRecord = mydbc.OpenRecordset("select * from actes", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                Dim I As Integer = 101
                UpgradeSupport.DAODBEngine_definst.BeginTrans()
                ' Inserts 100 rows with IDENTACTE from 101 to 200, inside one engine transaction.
                ' In each row RANG copies IDENTACTE, so the row with 150 gets RANG 150.
                For identActe As Integer = 101 To 200
                    rcRecord.AddNew()
                    rcRecord.Fields("IDENTACTE").Value = identActe
                    rcRecord.Fields("RANG").Value = rcRecord.Fields("IDENTACTE").Value
                    rcRecord.Update()
                    rcRecord.MoveNext()
                Next
                UpgradeSupport.DAODBEngine_definst.CommitTrans()
                rcRecord.Close()
                rcRecord = mydbc.OpenRecordset("select * from actes", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

                'creer rang a partir de identacte
                If Not (rcRecord.BOF And rcRecord.EOF) Then
                    rcRecord.MoveFirst()
                    UpgradeSupport.DAODBEngine_definst.BeginTrans()
                    Do While Not rcRecord.EOF
                        rcRecord.Edit()
                        rcRecord.Fields("RANG").Value = rcRecord.Fields("IDENTACTE").Value
                        rcRecord.Update()
                        rcRecord.MoveNext()
                    Loop
                    UpgradeSupport.DAODBEngine_definst.CommitTrans()
                    rcRecord.Close()
                    rcRecord = mydbc.OpenRecordset("select * from actes", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

                    ' A freshly opened recordset repeats the same copy over all rows, inside its
                    ' own transaction.
                    If Not (rcRecord.BOF And rcRecord.EOF) Then
                        rcRecord.MoveFirst()
                        UpgradeSupport.DAODBEngine_definst.BeginTrans()
                        Do While Not rcRecord.EOF
                            rcRecord.Edit()
                            rcRecord.Fields("RANG").Value = rcRecord.Fields("IDENTACTE").Value
                            rcRecord.Update()
                            rcRecord.MoveNext()
                        Loop
                        UpgradeSupport.DAODBEngine_definst.CommitTrans()
                    End If
                End If

                rcRecord.Close()
            End If


            Errnum = 7

            ' Nothing changes when BioBd is already the main handle. An empty bio path, or one
            ' equal to the main path, makes BioBd share mydb instead of opening a second
            ' connection.
            If (BioBd Is mydb) = False Then

                If varpathdbbio = varpathcdb Or varpathdbbio = "" Then
                    If BioBd Is Nothing = False Then
                        BioBd.Close()
                        BioBd = Nothing
                    End If
                    BioBd = mydb
                Else
                    If BioBd Is Nothing = False Then
                        BioBd.Close()
                        BioBd = Nothing
                    End If
                    If g_SQL Then
                        ' In SQL mode connecterSQL is tried first. When it returns Nothing, the
                        ' path is opened through the workspace instead.
                        BioBd = gereBaseSqlFISIModule.connecterSQL(varpathdbbio, False, False)
                        If BioBd Is Nothing Then
                            BioBd = g_WS.OpenDatabase(varpathdbbio, False, False)
                        End If
                    Else
                        BioBd = UpgradeSupport.DAODBEngine_definst.OpenDatabase(varpathdbbio, False, False)
                    End If
                End If
            End If
            ' This is set only after the main, accounting and biology bases have all opened.
            g_mdb_open = True

            ' Stage 3 never applies to any statement, because the value is replaced on the next
            ' line.
            Errnum = 3

            Errnum = 4
            ' Only this close can fail under stage 4, because the opening below handles its own
            ' errors.
            If mydbag Is Nothing = False Then
                mydbag.Close()
                mydbag = Nothing
            End If
            If g_lienagenda Then

                ' Open errors are handled here, so they never reach stage 4. An open error or a
                ' Nothing result reports the problem and unlinks the calendar.
                Try
                    If g_SQL Then
                        mydbag = g_WS.OpenDatabase(g_bdag, False, False)
                    Else
                        mydbag = UpgradeSupport.DAODBEngine_definst.OpenDatabase(g_bdag, False, False)
                    End If
                    If mydbag Is Nothing Then
                        MsgBox("Erreur de Chargement de la base Agenda : " & g_bdag)
                        g_lienagenda = False : g_lienag = 0
                    End If
                Catch
                    MsgBox("Erreur de Chargement de la base Agenda : " & g_bdag)
                    g_lienagenda = False : g_lienag = 0
                End Try
            End If

            Errnum = 6
            ' Stage 6 is replaced at once, so errors in the Ag2035 section are reported through
            ' Case 5.
            Errnum = 5

            If g_ag2035 Then
                Dim gd_fis As String = ""
                Dim varbasenum As String = ""
                Dim normaladobase7 As ADODB.Connection
                Dim basemdagendauser As ADODB.Recordset = New ADODB.Recordset

                ' A missing or empty banque path only shows a message. db7 is then left as it was.
                If Not My.Computer.FileSystem.FileExists(g_banque) Or g_banque = "" Then

                    g_MSG1 = FlashScreen.ChargerRessource(112, g_banque)
                    g_MSG2 = FlashScreen.ChargerRessource(113)
                    g_MSG3 = FlashScreen.ChargerRessource(117)

                    MsgBox(g_MSG1 & g_MSG2 & g_MSG3, MsgBoxStyle.Critical, g_MSG_titre)
                Else
                    'agenda2035
                    Appnameini = "AG2035"
                    Bufferini = Space(255)
                    ' liendde defaults to "yes" when the key is absent, so the user record is
                    ' updated unless the ini turns it off.
                    Dim varresultini As Integer = DeclareCS32.GetPrivateProfileString(Appnameini, "liendde", "yes", Bufferini, 250, structures_publiques_generales.Filenameini)
                    Bufferini = Left(Bufferini, varresultini)
                    If Bufferini = "yes" Then
                        If Right(UCase(g_banque), 3) = "MDB" Then

                            'Positionnement base sécurité
                            gd_fis = Left(g_banque, Len(g_banque) - 13) & "agfuser.mdb"

                            varbasenum = Mid(g_banque, Len(g_banque) - 12, 2)
                            ' The range test compares strings, not numbers. Dir returning "" means
                            ' agfuser.mdb does not exist, and then the step is skipped.
                            If varbasenum >= "00" And varbasenum <= "99" And Dir(gd_fis) <> "" Then
                                normaladobase7 = New ADODB.Connection
                                normaladobase7 = OuvrirBaseUserAg7(gd_fis)
                                If normaladobase7.State <> 0 Then
                                    ' Val turns "05" into 5, so the query selects the agfuser row
                                    ' with num 5.
                                    basemdagendauser.Open("select * from agfuser where num = " & Val(varbasenum), normaladobase7, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
                                    If basemdagendauser.EOF = False Then
                                        'agenda2035
                                        If basemdagendauser.Fields("applic").Value <> "ixranix" Then
                                            basemdagendauser.Fields("APPLIC").Value = "ixranix"
                                            basemdagendauser.Fields("file").Value = "compta"
                                            basemdagendauser.Fields("NAME1").Value = "nom"
                                            basemdagendauser.Fields("NAME2").Value = "prenom"
                                            basemdagendauser.Update()
                                        End If
                                    End If
                                    basemdagendauser.Close()
                                    normaladobase7.Close()
                                End If
                            End If

                        End If

                    End If

                    ' Any open db7 connection is closed before it is replaced. Only a banque whose
                    ' name ends in MDB gets a new connection.
                    If Right(UCase(g_banque), 3) = "MDB" Then
                        If db7 IsNot Nothing AndAlso db7.State <> 0 Then db7.Close()
                        db7 = New ADODB.Connection
                        db7 = OuvrirBaseAg7(g_banque)
                    End If

                End If

            End If

            ' In SQL mode the dialog was already hidden before the workspace was created.
            If g_SQL = False Then
                Divers.HideStaticMessageDialog()
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception

            Divers.HideStaticMessageDialog()

            ' Stages 1 and 2 show their own message and quit. The other stages only set flags and
            ' messages, and startup continues with whatever was opened before the error.
            Select Case Errnum
                Case 1

                    If g_SQL Then

                        ' In SQL mode the connect string read from the ini file is shown.
                        ' Otherwise the main base path is shown.
                        g_MSG1 = FlashScreen.ChargerRessource(392, Left(varglobalestring, varresult))

                    Else

                        g_MSG1 = FlashScreen.ChargerRessource(392, varpathcdb)

                    End If

                    g_MSG3 = FlashScreen.ChargerRessource(114)

                    MsgBox(g_MSG1 & vbNewLine & ex.Message & vbNewLine & g_MSG3, MsgBoxStyle.Critical, g_MSG_titre & " n:" & CStr(Errnum))

                    G_IdentUser = "0"
                    quitter_ixranix()

                Case 2

                    g_MSG1 = FlashScreen.ChargerRessource(392, varpathdbc)
                    g_MSG2 = FlashScreen.ChargerRessource(315)
                    g_MSG3 = FlashScreen.ChargerRessource(115)


                    MsgBox(("Erreur : " & ex.Message) & "  Indice : " & Errnum & vbNewLine & vbNewLine & g_MSG1 & vbNewLine & vbNewLine & g_MSG2, MsgBoxStyle.Critical, g_MSG_titre & " : Base de comptabilisation.")
                    quitter_ixranix()

                Case 4
                    ' A failure while closing the old calendar handle disables the calendar link.
                    g_lienagenda = False
                    g_MSG1 = FlashScreen.ChargerRessource(112, g_bdag)
                    g_MSG2 = FlashScreen.ChargerRessource(113)
                    g_MSG3 = FlashScreen.ChargerRessource(116)

                Case 3, 5
                    varag2035b = False
                    g_ag2035 = False
                    g_MSG1 = FlashScreen.ChargerRessource(112, "Ag2035")
                    g_MSG2 = "Probleme lors de l'ajout de nouveaux champs," & vbNewLine & "Si vous êtes en reseau fermer IxraNix sur les autres postes et reessayer."
                    g_MSG3 = FlashScreen.ChargerRessource(117)
                Case 6
                    varag2035b = False
                    g_ag2035 = False
                    g_MSG1 = FlashScreen.ChargerRessource(118)
                    g_MSG2 = vbNewLine
                    g_MSG3 = FlashScreen.ChargerRessource(114)
                Case 7

                    g_MSG1 = "Ouverture de base de donnée: " & vbNewLine & " Base biologie erronées!" & vbNewLine & " Contacter votre revendeur."

                Case 8
                    g_MSG1 = FlashScreen.ChargerRessource(112, "IxraNix")
                    g_MSG2 = "Probleme lors de l'ajout de nouveaux champs," & vbNewLine & "Si vous êtes en reseau fermer IxraNix sur les autres postes et reessayer."
                    g_MSG3 = FlashScreen.ChargerRessource(117)

                Case Else
                    varag2035b = False
                    g_ag2035 = False
                    g_MSG1 = FlashScreen.ChargerRessource(112, "Ag2035")
                    g_MSG2 = "Probleme lors de l'ajout de nouveaux champs," & vbNewLine & "Si vous êtes en reseau fermer IxraNix sur les autres postes et reessayer."
                    g_MSG3 = FlashScreen.ChargerRessource(117)
                    ' Clearing g_MSG1 suppresses the detail box below for unexpected stage values.
                    g_MSG1 = ""
            End Select
            ' Any case that left g_MSG1 set shows only the exception text and stack trace. The
            ' g_MSG2 and g_MSG3 texts stay in the shared fields for other code to use.
            If g_MSG1 <> "" Then
                MsgBox(ex.Message & vbNewLine & ex.StackTrace)
            End If

        End Try

    End Sub

End Module
