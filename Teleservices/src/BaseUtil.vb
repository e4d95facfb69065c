' Shared helpers for Jet/DAO databases: they open and close the workspace, databases and
' table-type recordsets, check the schema, and seek, edit, add and copy records, with error
' reporting throughout. Most DAO operations follow one pattern: build a context message, reset
' CptErrDao to 0, run the DAO call, and on failure let ErrDaoNew decide whether to wait and Resume
' the same statement or fall through to MssgErreur. MssgErreur writes to the log, shows a popup
' and can close the application. OuvrirWork must create g_WS before databases are opened through
' it, and workspace_initialise tells zzzFermeWork whether the engine's workspaces must also be
' closed. Option Compare Text makes every string comparison in the module case-insensitive,
' including the checks on field, table and index names.
Option Compare Text

Imports System.Windows.Forms

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.IO

Public Module BaseUtil

#Region " Fonctions relatives à une base de données DAO "

    ''' <summary>
    ''' Retry counter for the DAO error handling. Each guarded operation sets it to 0 before its
    ''' first attempt, and ErrDaoNew adds 1 per retry it grants. A Resume goes back to the failing
    ''' statement, not to the reset, so the count builds up across retries of one operation.
    ''' </summary>
    Public CptErrDao As Int16
    ''' <summary>
    ''' Upper bound checked by ErrDaoNew. A retry is granted while CptErrDao &lt;= MaxCptErrDao, so
    ''' a value of 3 allows four retries (counter values 0, 1, 2 and 3) before giving up.
    ''' </summary>
    Public MaxCptErrDao As Int16

    Public FlgBeepAttenteReseau As Boolean ' flag sur le bruit toutes les secondes en attente réseau après une erreur Dao permanente  

#End Region

#Region " Constantes Erreurs DAO "

    ''' <summary>
    ''' ErrDaoNew treats the six "InUse" codes, plus IdErrDaoExclusif, IdErrDaoEnrEfface and
    ''' IdErrDaoErrReseau, as errors worth waiting on and retrying.
    ''' </summary>
    Public Const IdErrDaobaseInUse0 As Short = 3045
    Public Const IdErrDaobaseInUse2 As Short = 3160
    Public Const IdErrDaobaseInUse5 As Short = 3186
    Public Const IdErrDaobaseInUse1 As Short = 3187
    Public Const IdErrDaobaseInUse4 As Short = 3218
    Public Const IdErrDaobaseInUse3 As Short = 3260
    Public Const IdErrDaoDoublon As Short = 3022
    Public Const IdErrDaoTableNontrouvee As Short = 3011
    Public Const IdErrDaoErrReseau As Short = 3043
    Public Const IdErrDaoBaseCorrompue As Short = 3049
    Public Const IdErrDaoEnrEfface As Short = 3167
    Public Const IdErrDaoFormatInconnu As Short = 3343
    Public Const IdErrDaoExclusif As Short = 3356

#End Region

#Region " Constantes CopieTable "

    ''' <summary>
    ''' Values for IdCopie in zzzCopieTable. 0 copies only numbers absent from the destination. 1
    ''' overwrites or adds every number except 0, 1 and the destination's sep_demo number. 2
    ''' overwrites or adds all of them. 3 only updates the annule field of existing destination
    ''' records, with the same three exclusions as 1.
    ''' </summary>
    Public Const IdCopiePasEcrase As Short = 0
    Public Const IdCopieEcraseSauf01sepdemo As Short = 1
    Public Const IdCopieEcraseTout As Short = 2
    Public Const IdCopieEcraseAnnuleSauf01sepdemo As Short = 3

#End Region

#Region " Fonctions Dao diverses "

    ''' <summary>
    ''' Error number that ErrDaoNew compares against the retryable DAO codes.
    ''' </summary>
    Dim NumErr As Integer

#End Region

#Region " Fonctions Dao ouverture/fermeture Workspace/Base "

    ''' <summary>
    ''' Set to True by zzzOuvrirWork once engine defaults are applied. zzzFermeWork then closes
    ''' every workspace of the engine and resets it to False.
    ''' </summary>
    Public workspace_initialise As Boolean = False

    ''' <summary>
    ''' Linear scan of the table's Fields collection. The comparison is case-insensitive under
    ''' Option Compare Text. A table name missing from TableDefs raises an error to the caller; it
    ''' does not return False.
    ''' </summary>
    Public Function FieldExist(ByVal database As DAO.Database, ByVal table As String, ByVal field_name As String) As Boolean
        For Each field As DAO.Field In database.TableDefs(table).Fields
            If field.Name = field_name Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Same scan as FieldExist, but it hands back the DAO.Field itself, or Nothing when no field of
    ''' that name exists.
    ''' </summary>
    Public Function GetChamp(ByRef database As DAO.Database, ByVal table As String, ByVal champ As String) As DAO.Field
        For Each field As DAO.Field In database.TableDefs(table).Fields
            If field.Name = champ Then
                Return field
            End If
        Next
        Return Nothing
    End Function

    ' return 0 : exist
    ' return 1 : different type
    ' return 2 : not exist (ajouté dans ce cas)
    ' return 3 : differentTaille

    Public Enum checkChampEnum
        exist = 0
        differentType = 1
        notExist = 2
        differentTaille = 3
    End Enum
    ''' <summary>
    ''' Checks one field against an expected type and size, and creates the field when it is absent.
    ''' A taille of 255, the default, disables the size check. A text field of size 50 checked with
    ''' taille 100 gives differentTaille, and checked with the default it gives exist. A type
    ''' mismatch is reported before the size is looked at.
    ''' </summary>
    Public Function CheckChamp(ByRef database As DAO.Database, ByVal table As String, ByVal champ As String, Optional ByVal typeChamp As DAO.DataTypeEnum = DAO.DataTypeEnum.dbText, Optional ByVal taille As Integer = 255) As checkChampEnum
        For Each field As DAO.Field In database.TableDefs(table).Fields
            If field.Name = champ Then
                If field.Type = typeChamp Then
                    If taille <> 255 Then
                        If field.Size <> taille Then
                            Return checkChampEnum.differentTaille
                        End If
                    End If
                    Return checkChampEnum.exist

                Else
                    Return checkChampEnum.differentType
                End If
            End If
        Next
        ' Reached only when no field matched. The field is created with the requested type and
        ' size, and the result notExist tells the caller that the field was added.
        CreerChampBase(database, table, champ, typeChamp, taille)
        Return checkChampEnum.notExist
    End Function

    ''' <summary>
    ''' Configures the shared DBEngine (system database, default user and password, lock limit) and
    ''' creates the workspace returned through Work. Errors inside the Try are reported through
    ''' MssgErreur with program stop.
    ''' </summary>
    Private Function zzzOuvrirWork(ByRef Work As DAO.Workspace, ByRef NomCompletFichierMda As String, ByRef NomUtilisateur As String, ByRef Password As String) As Boolean

        Dim MssgErr As String = ""

        Try

            MssgErr = "Erreur zzzOuvrirwork: " & vbCrLf
            MssgErr = MssgErr & "   - NomCompletFichierMda: " & NomCompletFichierMda & vbCrLf
            MssgErr = MssgErr & "   - NomUtilisateur: " & NomUtilisateur & vbCrLf
            ' Only the label is added, so the password value never reaches the log or the popup.
            MssgErr = MssgErr & "   - Password: " & vbCrLf   ' Sécurité !
            MssgErr = MssgErr & vbCrLf

            With DAODBEngine_definst

                ' permet de passer le parametre sansMDA pour ne pas charger le mda de l'agence
                Dim v As Integer = GetPrivateProfileInt("Options", "sansMDA", 0, Filenameini)
                ' The ini option sansMDA=1 leaves SystemDB untouched, so the engine runs without
                ' the workgroup file passed in.
                If v = 1 Then
                Else
                    .SystemDB = NomCompletFichierMda
                End If

                .DefaultUser = NomUtilisateur
                .DefaultPassword = Password

                ' Set before the workspace is created, so a later zzzFermeWork will walk and close
                ' the engine's workspaces even if CreateWorkspace fails.
                workspace_initialise = True

                ' With sansMDA=1, or with a non-empty serverFISI, the workspace uses the Admin
                ' account with an empty password. Otherwise it uses the given credentials, and its
                ' name is the workgroup file name without its extension (for example a path ending
                ' in secured.mda gives "secured").
                If GetPrivateProfileInt("Options", "sansMDA", 0, Filenameini) = 1 _
                Or serverFISI.Length > 0 Then
                    Work = .CreateWorkspace("DefaultWorkspace", "Admin", "", DAO.WorkspaceTypeEnum.dbUseJet)
                Else
                    Work = .CreateWorkspace(Path.GetFileNameWithoutExtension(NomCompletFichierMda), NomUtilisateur, Password, DAO.WorkspaceTypeEnum.dbUseJet)
                End If

                ' Raises Jet's per-file lock limit so that large edit or copy loops do not run out
                ' of locks.
                .SetOption(DAO.SetOptionEnum.dbMaxLocksPerFile, 15000)

            End With

            zzzOuvrirWork = True
            Exit Function

        Catch exp As Exception

            MssgErr = MssgErr & exp.Message & vbCrLf & exp.StackTrace
            MssgErreur(MssgErr, True, True, True)

        End Try

        zzzOuvrirWork = True

    End Function

    ''' <summary>
    ''' Closes one recordset and clears the caller's reference. A failure to close is reported and
    ''' ends the program.
    ''' </summary>
    Private Sub zzzFermeTable(ByRef tb As DAO.Recordset)

        Dim MssgErr As String = ""

        On Error GoTo L0

        MssgErr = MssgErr & "Erreur zzzFermeTable: "
        MssgErr = MssgErr & "   - table: = " & tb.Name & vbCrLf
        MssgErr = MssgErr & vbCrLf

        tb.Close()
        tb = Nothing
        Exit Sub

L0:     ' erreur technique
        MssgErr = MssgErr & LibelleErr()
        MssgErreur(MssgErr, True, True, True)

    End Sub

    ''' <summary>
    ''' Closes every open recordset of the database and then the database itself. Errors are
    ''' swallowed here, and the caller's reference is cleared in all cases.
    ''' </summary>
    Public Sub zzzFermeBase(ByRef db As DAO.Database)
        Dim MssgErr As String = ""
        If db Is Nothing Then
            Exit Sub
        End If
        Try
            MssgErr = MssgErr & "Erreur zzzFermeBase: "
            MssgErr = MssgErr & "   - Base: = " & db.Name & vbCrLf
            MssgErr = MssgErr & vbCrLf

            ' fermeture des tables ouvertes
            Dim IdTable As Short
            With db
                ' Runs from the last index down, because closing a recordset removes it from the
                ' Recordsets collection; counting upward would skip entries.
                For IdTable = .Recordsets.Count - 1 To 0 Step -1
                    zzzFermeTable(.Recordsets(IdTable))
                Next IdTable
                .Close()
            End With
        Catch ex As Exception

        End Try


        ' Done outside the Try, so the caller always gets Nothing back, even when Close failed.
        db = Nothing

    End Sub

    ''' <summary>
    ''' Closes all databases of the given workspace. If a workspace was initialised, it then closes
    ''' the databases and workspaces held by the engine. Work is set to Nothing at the end. Any
    ''' error is reported and ends the program.
    ''' </summary>
    Public Sub zzzFermeWork(ByRef Work As DAO.Workspace)

        Dim MssgErr As String = ""
        Dim i As Short

        On Error GoTo L0

        MssgErr = MssgErr & "Erreur zzzFermeWork: " & vbCrLf
        MssgErr = MssgErr & vbCrLf

        ' fermeture des bases ouvertes
        Dim IdBase As Short
        With Work
            If Not (Work Is Nothing) Then
                For IdBase = .Databases.Count - 1 To 0 Step -1
                    zzzFermeBase(.Databases(IdBase))
                Next IdBase
            End If
        End With

        ' Without this guard, closing before any zzzOuvrirWork call would touch an engine that was
        ' never configured.
        If workspace_initialise Then
            ' fermeture des workspace ouverts
            For i = 0 To DAODBEngine_definst.Workspaces.Count - 1
                For j As Integer = DAODBEngine_definst.Workspaces(i).Databases.Count - 1 To 0 Step -1
                    zzzFermeBase(DAODBEngine_definst.Workspaces(i).Databases(j))
                Next
                DAODBEngine_definst.Workspaces(i).Close()
            Next
            workspace_initialise = False
        End If

        Work = Nothing

        Exit Sub

L0:     ' erreur technique
        MssgErr = MssgErr & LibelleErr()
        MssgErreur(MssgErr, True, True, True)

    End Sub

    ''' <summary>
    ''' Closes any current workspace first, so g_WS is rebuilt from a clean state. It then opens
    ''' g_WS, and makes a second attempt if the first returns False.
    ''' </summary>
    Public Sub OuvrirWork(ByRef NomCompletFichierMda As String, ByRef NomUtilisateur As String, ByRef DefaultPassword As String)

        zzzFermeWork(g_WS)


        If Not zzzOuvrirWork(g_WS, NomCompletFichierMda, NomUtilisateur, DefaultPassword) Then
            If Not zzzOuvrirWork(g_WS, NomCompletFichierMda, NomUtilisateur, DefaultPassword) Then
            End If
        End If


    End Sub

    ''' <summary>
    ''' Opens the database through openDatabaseMdbOuSql, checks the table using the g_SQL flag, then
    ''' closes it. Any exception, including a failed open, gives False.
    ''' </summary>
    Public Function TableExistByName(ByRef dbname As String, ByRef s_tablename As String) As Boolean
        Try
            Dim db As DAO.Database = openDatabaseMdbOuSql(dbname, False, False)
            TableExistByName = checkExistTable(db, s_tablename, g_SQL)
            db.Close()
            db = Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Exact name match over TableDefs after a refresh. For SQL-linked databases the name is
    ''' compared with the dbo. schema prefix.
    ''' </summary>
    Public Function checkExistTable(ByRef db1 As DAO.Database, ByVal s_tablename As String, Optional ByVal sql As Boolean = False) As Boolean
        checkExistTable = False
        ' Refresh picks up tables created since the collection was last read, so a table just
        ' added is found.
        db1.TableDefs.Refresh()
        If sql Then
            ' Example: "clients" becomes "dbo.clients" when sql is True.
            s_tablename = "dbo." & s_tablename
        End If

        Dim index As Short
        For index = 0 To db1.TableDefs.Count - 1
            If db1.TableDefs(index).Name = s_tablename Then
                checkExistTable = True
                Exit For
            End If
        Next

    End Function
    ''' <summary>
    ''' Sets the bar position when a bar is given. An out-of-range value is ignored because of
    ''' Resume Next.
    ''' </summary>
    Public Sub MajProgressBar(ByRef num As Integer, ByRef ProgressBar As ProgressBar)
        With ProgressBar
            If Not ProgressBar Is Nothing Then
                On Error Resume Next
                .Value = num
            End If
        End With
    End Sub
#End Region

#Region " Fonctions de gestion des fichiers "

    ''' <summary>
    ''' Returns the text with a CRLF added unless it already ends with one. "abc" becomes "abc" +
    ''' CRLF, "a" becomes "a" + CRLF, and an empty string stays empty.
    ''' </summary>
    Public Function AjouteCrLf(ByRef Chaine As String) As String

        AjouteCrLf = Chaine

        If VB.Len(AjouteCrLf) >= 2 Then
            If VB.Right(AjouteCrLf, 2) <> vbCrLf Then
                AjouteCrLf = AjouteCrLf & vbCrLf
            End If
        Else
            If VB.Len(AjouteCrLf) > 0 Then
                AjouteCrLf = AjouteCrLf & vbCrLf
            End If
        End If

    End Function
    ''' <summary>
    ''' Central error sink. Depending on the flags, it writes a log entry prefixed with the active
    ''' form and control names, shows an error popup, and closes the application. Resume Next means
    ''' a failure inside this routine never stops the remaining steps.
    ''' </summary>
    Public Sub MssgErreur(ByVal sMessageErreur As String, Optional ByVal FlgMsgBox As Boolean = True, Optional ByVal FlgJournal As Boolean = True, Optional ByVal FlgFinPgm As Boolean = False)

        On Error Resume Next

        Dim Mssg As String
        '
        ' envoi de l'erreur dans le journal
        '
        If FlgJournal Then
            Mssg = ""
            Dim s As String = ""
            ' Form.ActiveForm and its ActiveControl can be Nothing (no focused form, or no focused
            ' control), so each is checked before its Name is read.
            If Not Form.ActiveForm Is Nothing Then
                s = Form.ActiveForm.Name
            End If
            If s <> "" Then
                Mssg = Mssg & "Screen.ActiveForm: " & s & "  "
            End If
            s = ""
            If Not Form.ActiveForm Is Nothing Then
                If (Not Form.ActiveForm.ActiveControl Is Nothing) Then
                    s = Form.ActiveForm.ActiveControl.Name
                End If
            End If
            If s <> "" Then
                Mssg = Mssg & "Screen.ActiveForm.ActiveControl: " & s & "  "
            End If
            If Mssg <> "" Then
                Mssg = Mssg & vbCrLf
            End If
            Mssg = Mssg & AjouteCrLf(sMessageErreur)
            If FlgFinPgm Then
                Mssg = Mssg & vbCrLf & "ARRET DU PROGRAMME" & vbCrLf
            End If
            ' The log write is skipped when the library object is absent, so the journal step does
            ' not raise an error before the popup and stop steps.
            If teleservices_librairie IsNot Nothing Then
                teleservices_librairie.ajouteLogApplication(Mssg)
            End If
        End If
        '
        '
        ' affichage de l'erreur à l'utilisateur
        '
        If FlgMsgBox Then
            ' The popup text leaves out the form and control prefix that the log entry carries.
            ' Only the message, plus the stop notice when FlgFinPgm is set, is shown.
            Mssg = AjouteCrLf(sMessageErreur)
            If FlgFinPgm Then
                Mssg = Mssg & vbCrLf & "ARRET DU PROGRAMME" & vbCrLf
            End If
            teleservices_librairie.afficherPopUp(Mssg, PopupErreurType.erreur, "")
        End If
        '
        ' arret du pgm
        '
        If FlgFinPgm Then
            ' Last step, so the log entry and popup come before the application closes.
            teleservices_librairie.fermerApplication()
        End If

    End Sub

    ''' <summary>
    ''' Reports whether the file exists and fills LibelleRetour with a readable sentence.
    ''' TailleFichier gets the length in bytes only when the caller passes a non-Nothing value, and
    ''' gets 0 when the file is missing. An unexpected error is reported and ends the program.
    ''' </summary>
    Public Function TestPresenceFichier(ByRef NomCompletFichier As String, Optional ByRef LibelleRetour As String = "", Optional ByRef TailleFichier As Object = Nothing) As Boolean

        ' ###################################################################################################"
        ' function permettant de tester la présence d'un fichier donné                              "
        ' ( se limite au libellé de présence (ou non) )                                            "
        ' si l'info "Taille" est demandée alors elle est retournée (à 0 si le fichier n'existe pas "
        ' ###################################################################################################"

        On Error GoTo L0

        Dim FlgRetour As Boolean = False
        Dim objFic As FileInfo

        LibelleRetour = ""
        FlgRetour = Fso.FileExists(NomCompletFichier)
        If Not FlgRetour Then
            LibelleRetour = "le fichier " & NomCompletFichier & " n'existe pas"
            TailleFichier = 0
        Else
            ' An omitted TailleFichier stays Nothing, so FileInfo is created only when the caller
            ' asked for the size.
            If Not IsNothing(TailleFichier) Then
                objFic = New FileInfo(NomCompletFichier)
                TailleFichier = objFic.Length
            End If
            LibelleRetour = "le fichier " & NomCompletFichier & " existe"
        End If

        TestPresenceFichier = FlgRetour
        Exit Function

L0:     ' erreur technique
        Dim MssgErr As String = Err.Number & " - " & Err.Description
        MssgErr = "Erreur n° " & MssgErr
        MssgErr = "zzzTestPresenceFichier   " & NomCompletFichier & vbCrLf & AjouteCrLf(MssgErr)
        MssgErreur(MssgErr, True, True, True)
        TestPresenceFichier = FlgRetour

    End Function

#End Region

#Region " ouverture/fermeture Workspace/Base/Tables "

    ''' <summary>
    ''' Public entry for opening a database. It shows a wait cursor, checks the file exists, then
    ''' delegates to zzzOuvertureBase. On failure the program stops unless FlgRetourSiErreur is
    ''' True. The failure message is chained onto LibelleErreur, and the previous cursor is restored
    ''' at the end.
    ''' </summary>
    Public Function OuvertureBase(ByRef db As DAO.Database, ByRef NomCompletBase As String, Optional ByRef FlgOuvertureEnExclusif As Boolean = False, Optional ByRef FlgOuvertureLectureSeulement As Boolean = False, Optional ByRef FlgRetourSiErreur As Boolean = False, Optional ByRef LibelleErreur As String = "") As Boolean

        Dim ancienCurseur As Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        OuvertureBase = False

        Dim Mssg As String
        Mssg = "Erreur OuvertureBase: " & vbCrLf
        Mssg = Mssg & "   - NomCompletBase: " & NomCompletBase & vbCrLf
        Mssg = Mssg & "   - FlgOuvertureEnExclusif: " & FlgOuvertureEnExclusif & vbCrLf
        Mssg = Mssg & "   - FlgOuvertureLectureSeulement: " & FlgOuvertureLectureSeulement & vbCrLf
        Mssg = Mssg & "   - FlgRetourSiErreur: " & FlgRetourSiErreur & vbCrLf
        Mssg = Mssg & vbCrLf
        '
        If Not TestPresenceFichier(NomCompletBase) Then
            Mssg = Mssg & "   Le fichier " & NomCompletBase & " n'existe pas"
        Else
            OuvertureBase = zzzOuvertureBase(db, NomCompletBase, FlgOuvertureEnExclusif, FlgOuvertureLectureSeulement, FlgRetourSiErreur, Mssg)
        End If
        '
        If Not OuvertureBase And Not FlgRetourSiErreur Then
            ' Reached only when opening failed and the caller did not ask to get the error back,
            ' so a failed open stops the application by default.
            MssgErreur(Mssg, True, True, True)    ' affichage, envoi dans journal, fin de pgm
        End If
        '
        If Not OuvertureBase Then
            ' The message built here, including the inner message from zzzOuvertureBase, is
            ' chained onto any earlier error text the caller holds.
            LibelleErreur = AjouteLibelleErreurPrecedent(LibelleErreur, Mssg)
        End If
        System.Windows.Forms.Cursor.Current = ancienCurseur

    End Function

    ''' <summary>
    ''' Opens NomCompletBase into db, closing any database db already refers to first. On failure it
    ''' logs, optionally stops, and appends its message to LibelleErreur.
    ''' </summary>
    Public Function zzzOuvertureBase(ByRef db As DAO.Database, ByRef NomCompletBase As String, Optional ByRef FlgOuvertureEnExclusif As Boolean = False, Optional ByRef FlgOuvertureLectureSeulement As Boolean = False, Optional ByRef FlgRetourSiErreur As Boolean = False, Optional ByRef LibelleErreur As String = "") As Boolean

        zzzOuvertureBase = False
        Dim Mssg As String
        Mssg = "Erreur zzzOuvertureBase: " & vbCrLf
        Mssg = Mssg & "   - NomCompletBase: " & NomCompletBase & vbCrLf
        Mssg = Mssg & "   - FlgOuvertureEnExclusif: " & FlgOuvertureEnExclusif & vbCrLf
        Mssg = Mssg & "   - FlgOuvertureLectureSeulement: " & FlgOuvertureLectureSeulement & vbCrLf
        Mssg = Mssg & vbCrLf
        '
        ' fermeture préalable de la base au cas où (sans tenir compte des erreurs)
        '
        Try
            ' Errors while closing the previous database are ignored, so a stale or already closed
            ' reference does not block the new open.
            If db Is Nothing Then
                ' ok
            Else
                db.Close()
                db = Nothing
            End If
        Catch EXCAP As Exception

        End Try

        '
        ' ouverture de la base
        '
        Try

            ' A path containing "agenda.mdb" (case-insensitive) is opened directly on the engine's
            ' default workspace with its own password connect string, not through g_WS.
            If InStr(NomCompletBase, "agenda.mdb", CompareMethod.Text) = 0 Then

                Dim v As Integer = GetPrivateProfileInt("Options", "sansMDA", 0, Filenameini)

                ' With sansMDA=1 the database is opened with a password connect string. Otherwise
                ' g_WS opens it with the workspace's credentials. Both exclusive branches pass the
                ' same values.
                If v = 1 Then
                    db = g_WS.OpenDatabase(NomCompletBase, FlgOuvertureEnExclusif, FlgOuvertureLectureSeulement, "MS Access;pwd=<DB_PASSWORD>")
                Else

                    If FlgOuvertureEnExclusif Then
                        db = g_WS.OpenDatabase(NomCompletBase, True, FlgOuvertureLectureSeulement)
                    Else
                        db = g_WS.OpenDatabase(NomCompletBase, FlgOuvertureEnExclusif, FlgOuvertureLectureSeulement)
                    End If

                End If


            Else
                db = DAODBEngine_definst.OpenDatabase(NomCompletBase, False, False, ";pwd=<DEMO_DB_PASSWORD>")
            End If
            '
            zzzOuvertureBase = True
            '
        Catch exp As Exception
            ' erreur technique

            MsgBox(exp.Message)

            ' The counter is reset so that ErrDaoNew counts this as a first failure. ErrDaoNew
            ' adds the DAO error text and waits, but this routine does not retry the open.
            CptErrDao = 0
            If ErrDaoNew(Mssg) Then
                Mssg = Mssg & vbCrLf & exp.Message
            End If

            ' The popup and the program stop are both suppressed when the caller asked for the
            ' error to be returned.
            MssgErreur(Mssg, Not FlgRetourSiErreur, True, Not FlgRetourSiErreur)

        End Try
        ' The false result was set at entry, so reaching here without success always adds the
        ' detailed message to the caller's error text.
        If Not zzzOuvertureBase Then
            LibelleErreur = AjouteLibelleErreurPrecedent(LibelleErreur, Mssg)
        End If

    End Function

    ''' <summary>
    ''' Formats the current VB Err number and description for appending to context messages.
    ''' </summary>
    Public Function LibelleErr() As String

        LibelleErr = "Erreur n° " & VB.Err.Number & "   " & VB.Err.Description

    End Function

    ''' <summary>
    ''' Case-insensitive lookup of a table name in TableDefs. The loop index stops at the match, so
    ''' an index below Count means the table was found. For example, with 3 tables and no match the
    ''' index ends at 3 and the result is False.
    ''' </summary>
    Public Function TestPresenceTable(ByRef db As DAO.Database, ByVal NomTable As String) As Boolean
        '
        ' pas de test de NomTable (number ou string)
        '
        On Error GoTo L0

        TestPresenceTable = False
        Dim IdTable As Short
        Dim Mssg As String = ""

        Mssg = Mssg & "Erreur TestPresenceTable: " & vbCrLf
        Mssg = Mssg & "   - Base: = " & db.Name & vbCrLf
        Mssg = Mssg & "   - Table: = " & NomTable & vbCrLf
        Mssg = Mssg & vbCrLf

        With db

            For IdTable = 0 To .TableDefs.Count - 1
                If LCase(.TableDefs.Item(IdTable).Name) = LCase(NomTable) Then
                    Exit For
                End If
            Next IdTable

            ' After a full loop with no match, IdTable equals Count, so this test tells a match
            ' apart from exhaustion.
            If IdTable < .TableDefs.Count Then
                TestPresenceTable = True
                Exit Function
            End If

        End With

        TestPresenceTable = False

        Exit Function

L0:     ' erreur technique
        Mssg = Mssg & LibelleErr()
        MssgErreur(Mssg, True, True, True)

    End Function

    ''' <summary>
    ''' Makes the text end with a blank line (two CRLFs). "abc" becomes "abc" + CRLF, then one more
    ''' CRLF is added because its last 4 characters are not two CRLFs. "a" + CRLF is shorter than 4
    ''' characters and also gets the second CRLF. Empty text stays empty.
    ''' </summary>
    Public Function Ajoute2CrLf(ByRef Chaine As String) As String

        Ajoute2CrLf = AjouteCrLf(Chaine)


        If VB.Len(Ajoute2CrLf) >= 4 Then
            If VB.Right(Ajoute2CrLf, 4) <> vbCrLf & vbCrLf Then
                Ajoute2CrLf = Ajoute2CrLf & vbCrLf
            End If
        Else
            If VB.Len(Ajoute2CrLf) > 0 Then
                Ajoute2CrLf = Ajoute2CrLf & vbCrLf
            End If
        End If

    End Function

#End Region

#Region " Gestion des Err Dao Newes "

    ' Cette section sert à gérer les erreurs Dao Newes n° IdErrDaoErrReseau (3043) et IdErrDaobaseInUse.
    ' Ces erreurs sont gérées de manière générale de façon à ce qu'à chaque fois qu'elles se produisent,
    ' on effectue de nouvelles tentatives (newes) de reprise de l'opération DAO en défaut.
    '
    ' Après le nombre d'échecs prévu dans le paramètre MaxCptErrDao, on abandonne la reprise.

    Public Function LibelleErrDao() As String

        ' Same format as LibelleErr with a DAO label, used by ErrDaoNew to tag the error it is
        ' handling.
        LibelleErrDao = "Erreur Dao n° " & VB.Err.Number & "   " & VB.Err.Description

    End Function

    ''' <summary>
    ''' Waits at least DureeEnMs milliseconds, measured with the high-resolution performance
    ''' counter. On every pass it asks the engine to refresh its cache and release locks, so the
    ''' retried operation sees current data. It beeps once at the start when FlgBeepAttenteReseau is
    ''' set.
    ''' </summary>
    Public Sub AttenteReseauErrDao(ByRef DureeEnMs As Integer)

        ' controle de la durée d'attente du traitement en défaut

        Dim timeDeb As Decimal, timeCur As Decimal

        If FlgBeepAttenteReseau = True Then
            Beep()
        End If

        ' The counter value goes through an Int64 because the API fills a 64-bit integer. The
        ' Decimal locals only hold the start and current readings.
        Dim TimePtr As Int64 = timeDeb

        QueryPerformanceCounter(TimePtr)

        timeDeb = TimePtr

        Do

            TimePtr = timeCur

            QueryPerformanceCounter(TimePtr)

            timeCur = TimePtr

            ' CalculTempsEnMs turns the tick difference into milliseconds. The loop spins until
            ' that exceeds the requested duration.
            If CalculTempsEnMs(timeCur - timeDeb) > DureeEnMs Then
                Exit Do
            End If

            ' "Similar to the Sleep function, the Timer and Idle functions do not yield to other processes in 16-bit Windows. Therefore, calling either of these functions does not free up resources for other applications"
            DAODBEngine_definst.Idle(DAO.IdleEnum.dbRefreshCache)
            ' Both Idle calls run on every pass, so locks are freed repeatedly while the wait
            ' lasts.
            DAODBEngine_definst.Idle(DAO.IdleEnum.dbFreeLocks)

        Loop

    End Sub

    ''' <summary>
    ''' Decides whether a failed DAO operation should be retried. It appends the DAO error text to
    ''' LibelleErreur, can roll back, refreshes the engine, waits 100 ms when the retry is granted,
    ''' and always writes the error to the log without a popup. Callers use True to Resume the
    ''' failing statement, and False to go on to their own MssgErreur.
    ''' </summary>
    Public Function ErrDaoNew(ByRef LibelleErreur As String, Optional ByRef FlgRollback As Boolean = False) As Boolean

        ' doit être appelé après déclaration erreur et avant MssgErreur()
        ' gestion des erreurs DAO Newes

        ' attend une certaine durée avant de refaire la même requete Dao pour cause de réseau coupé ou base occupée

        Dim FlgGestionErrDao As Boolean
        Dim ancienCurseur As Cursor

        ' Runs before On Error is set, so the DAO error text is captured while the original Err
        ' values are still in place.
        LibelleErreur = AjouteCrLf(LibelleErreur) & "   " & AjouteCrLf(LibelleErrDao())

        On Error GoTo L0

        ErrDaoNew = False
        ancienCurseur = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        On Error Resume Next

        If FlgRollback Then
            DAODBEngine_definst.Rollback()
        End If

        ' gestion des erreurs DAO Newes (dans tout cas !)

        DAODBEngine_definst.Idle(DAO.IdleEnum.dbRefreshCache)
        DAODBEngine_definst.Idle(DAO.IdleEnum.dbFreeLocks)

        On Error GoTo L0

        ' test pour gestion des erreurs DAO Newes

        FlgGestionErrDao = (CptErrDao = 0)

        ' The first failure after a reset (CptErrDao = 0) is always treated as retryable, whatever
        ' its code. Later failures stay retryable only when NumErr is one of the listed busy,
        ' exclusive, deleted-record or network codes.
        If (NumErr = IdErrDaobaseInUse0 Or NumErr = IdErrDaobaseInUse1 Or NumErr = IdErrDaobaseInUse2 Or NumErr = IdErrDaobaseInUse3 Or NumErr = IdErrDaobaseInUse4 Or NumErr = IdErrDaobaseInUse5) Then
            FlgGestionErrDao = True
        End If

        If NumErr = IdErrDaoExclusif Then
            FlgGestionErrDao = True
        End If

        If NumErr = IdErrDaoEnrEfface Then
            FlgGestionErrDao = True
        End If

        If NumErr = IdErrDaoErrReseau Then
            FlgGestionErrDao = True
        End If

        ' Example with MaxCptErrDao = 2: retries are granted at counter values 0, 1 and 2. The
        ' fourth failure finds 3 and returns False.
        If FlgGestionErrDao And CptErrDao <= MaxCptErrDao Then
            CptErrDao = CptErrDao + 1
            AttenteReseauErrDao(100)
            ErrDaoNew = True
        Else
            ErrDaoNew = False
        End If

        ' Log only, with no popup and no stop, so a granted retry stays silent for the user while
        ' still being recorded.
        MssgErreur(LibelleErreur, False, True, False)

        System.Windows.Forms.Cursor.Current = ancienCurseur

        Exit Function

L0:     ' erreur technique
        LibelleErreur = Ajoute2CrLf(LibelleErreur) & AjouteCrLf(LibelleErr())
        MssgErreur(LibelleErreur, True, True, True)
        '
        System.Windows.Forms.Cursor.Current = ancienCurseur

    End Function

#End Region

#Region " Fonctions Dao Table/Requete "

    ''' <summary>
    ''' Opens NomTable as a table-type recordset on db and sets it up for pessimistic editing. It
    ''' sets the "num" index when the database has a table of that name and moves to the first
    ''' record. DAO errors during the open are retried through ErrDaoNew. Other errors are reported,
    ''' and stop the program unless FlgRetourSiErreur is set.
    ''' </summary>
    Private Function zzzOuvertureTable(ByRef db As DAO.Database, ByRef tb As DAO.Recordset, ByRef NomTable As String, Optional ByRef Options As Short = 0, Optional ByRef FlgRetourSiErreur As Boolean = False, Optional ByRef LibelleErreur As String = "") As Boolean

        On Error GoTo L1

        zzzOuvertureTable = False
        Dim MssgErr As String

        MssgErr = "Erreur zzzOuvertureTable: " & vbCrLf
        MssgErr = MssgErr & " - Base: " & db.Name & vbCrLf
        MssgErr = MssgErr & " - Table: " & NomTable & vbCrLf
        MssgErr = MssgErr & " - Options: " & Options & vbCrLf
        MssgErr = MssgErr & vbCrLf

        '
        '-----------------------------------------------------------------------------------------
        '   Options existants:
        '        dbAppendOnly = 8
        '        dbDenyRead = 2
        '        dbDenyWrite = 1
        '        dbForwardOnly = 256
        '        dbInconsistent = 16
        '        dbReadOnly = 4
        '        dbConsistent = 32
        '        dbSQLPassThrough = 64
        '        dbSeeChanges = 512
        '-----------------------------------------------------------------------------------------
        '
        ' -* (ici on ne testera pas NomTable)
        '

        On Error GoTo L0
        ' test pour gestion des erreurs DAO Newes

        CptErrDao = 0

        ' Options pour les bases de données

        If (Options And 4) = 0 Then

            ' Bit 4 (dbReadOnly) is clear here, so the recordset is opened with optimistic
            ' locking, and LockEdits is expected to start False.
            tb = db.OpenRecordset(NomTable, DAO.RecordsetTypeEnum.dbOpenTable, Options, DAO.LockTypeEnum.dbOptimistic)

            If tb.LockEdits Then
                StopDev(MssgErr & "   tb.LockEdits <> False")
            End If

        Else

            ' Read-only branch with no lock type passed; DAO's default is expected to leave
            ' LockEdits True, and StopDev flags the case where it does not.
            tb = db.OpenRecordset(NomTable, DAO.RecordsetTypeEnum.dbOpenTable, Options)

            If tb.LockEdits = False Then
                StopDev(MssgErr & "   tb.LockEdits <> True")
            End If


        End If

        On Error Resume Next
        '
        Dim IdTable As Short
        Dim FlgTableAvecNum As Boolean
        '
        With db

            For IdTable = 0 To .TableDefs.Count - 1

                ' The check is made against table names in TableDefs. When one is named "num", the
                ' recordset is set to an index of that name.
                If .TableDefs.Item(IdTable).Name = "num" Then
                    FlgTableAvecNum = True
                End If
            Next IdTable

        End With
        '
        tb.LockEdits = True
        '
        If FlgTableAvecNum Then
            tb.Index = "num"
        End If
        '
        If tb.EOF And tb.BOF Then
            ' la table est vide
        Else
            ' Moving to the last record and back makes DAO traverse the whole recordset, and
            ' leaves the current record at the first row. An empty table skips this because both
            ' moves would raise an error.
            tb.MoveLast(0)
            tb.MoveFirst()
        End If

        zzzOuvertureTable = True

        Exit Function

L0:     ' gestion des erreurs DAO Newes

        ' A granted retry re-runs the statement that failed. Otherwise execution skips the
        ' LibelleErr text and goes straight to reporting, because ErrDaoNew already appended the
        ' DAO details.
        If ErrDaoNew(MssgErr) Then
            Resume
        End If
        GoTo L2

L1:     ' erreur technique
        MssgErr = MssgErr & LibelleErr()
L2:     MssgErreur(MssgErr, Not FlgRetourSiErreur, True, Not FlgRetourSiErreur)

        If Not zzzOuvertureTable Then
            LibelleErreur = Ajoute2CrLf(LibelleErreur) & Ajoute2CrLf(MssgErr)
        End If

    End Function

    ''' <summary>
    ''' Public entry for opening a table. It checks the table exists in db with a case-insensitive
    ''' lookup before calling zzzOuvertureTable. Its stop and error-chaining rules mirror
    ''' OuvertureBase.
    ''' </summary>
    Public Function OuvertureTable(ByRef db As DAO.Database, ByRef tb As DAO.Recordset, ByVal NomTable As String, Optional ByRef Options As Short = 0, Optional ByRef FlgRetourSiErreur As Boolean = False, Optional ByRef LibelleErreur As String = "") As Boolean

        Dim ancienCurseur As Cursor = System.Windows.Forms.Cursor.Current

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        OuvertureTable = False
        Dim Mssg As String

        Mssg = "Erreur OuvertureTable: " & vbCrLf
        Mssg = Mssg & "   - Base: " & db.Name & vbCrLf
        Mssg = Mssg & "   - Table: " & NomTable & vbCrLf
        Mssg = Mssg & "   - Options: " & Options & vbCrLf
        Mssg = Mssg & "   - FlgRetourSiErreur: " & FlgRetourSiErreur & vbCrLf
        Mssg = Mssg & vbCrLf

        ' A missing table never reaches the DAO open. The message records the reason, and the
        ' failure path below handles it.
        If Not TestPresenceTable(db, NomTable) Then
            Mssg = Mssg & "   La Table n'existe pas dans la Base"
        Else
            OuvertureTable = zzzOuvertureTable(db, tb, NomTable, Options, FlgRetourSiErreur, Mssg)
        End If

        If Not OuvertureTable And Not FlgRetourSiErreur Then
            '
            MssgErreur(Mssg, True, True, True)    ' affichage, envoi dans journal, fin de pgm
            '
        End If
        '
        If Not OuvertureTable Then
            LibelleErreur = AjouteLibelleErreurPrecedent(LibelleErreur, Mssg)
        End If

        System.Windows.Forms.Cursor.Current = ancienCurseur

    End Function

    ''' <summary>
    ''' Opens both databases and tables with the default settings, where any failure stops the
    ''' program. It copies rows with zzzCopieTable, then closes the tables and databases. NumEnr
    ''' stays 0, so the progress bar is reset before and after the copy, and the text box is filled
    ''' with the source table name and then cleared.
    ''' </summary>
    Public Function CopieTable(ByRef NomBaseOrigine As String, ByRef NomTableOrigine As String, ByRef NomBaseDestination As String, ByRef NomTableDestination As String, Optional ByRef IdEcrase As Short = IdCopiePasEcrase, Optional ByRef NumMin As Int32 = 0, Optional ByRef NumMax As Int32 = Int32.MaxValue, Optional ByRef AfficheNomTable As TextBox = Nothing, Optional ByRef ProgressBar As ProgressBar = Nothing) As Short

        ' CopieTable
        '
        ' ne traite que les champs qui ont le même nom dans les deux tables

        Dim dbOrigine As DAO.Database = Nothing
        Dim dbDestination As DAO.Database = Nothing
        Dim tbOrigine As DAO.Recordset = Nothing
        Dim tbDestination As DAO.Recordset = Nothing

        Dim NumEnr As Integer = 0

        MajProgressBar(NumEnr, ProgressBar)

        If Not IsNothing(AfficheNomTable) Then
            AfficheNomTable.Text = NomTableOrigine
        End If

        ' Called with FlgRetourSiErreur at its default of False, so a missing file or table ends
        ' the program before any copy starts.
        Call OuvertureBase(dbOrigine, NomBaseOrigine)
        Call OuvertureBase(dbDestination, NomBaseDestination)
        '
        Call OuvertureTable(dbOrigine, tbOrigine, NomTableOrigine)
        Call OuvertureTable(dbDestination, tbDestination, NomTableDestination)
        '
        Call zzzCopieTable(tbOrigine, tbDestination, IdEcrase, NumMin, NumMax, , ProgressBar)
        '
        tbOrigine.Close()
        tbDestination.Close()
        '
        dbOrigine.Close()
        dbDestination.Close()

        MajProgressBar(NumEnr, ProgressBar)

        If Not IsNothing(AfficheNomTable) Then
            AfficheNomTable.Text = ""
        End If

    End Function

#End Region

#Region " Fonctions Dao Enregistrement "


#Region " Fonctions Dao Recherches "

    ''' <summary>
    ''' Seeks on the recordset's current index with up to five key values. The number of keys passed
    ''' is the count of values given before the first Nothing, so a Value3 given without a Value2 is
    ''' ignored. Returns True when a match is found.
    ''' </summary>
    Public Function SeekEnr(ByRef tb As DAO.Recordset, ByVal Scomparator As String, ByVal Value1 As Object, Optional ByVal Value2 As Object = Nothing, Optional ByVal Value3 As Object = Nothing, Optional ByVal Value4 As Object = Nothing, Optional ByVal Value5 As Object = Nothing) As Boolean

        Dim MssgErr As String = ""
        Dim FlgErreur As Boolean = False

        Try

            SeekEnr = False
            Err.Clear()

            '-* (ici on ne testera pas Scomparator, value1, 2, 3 (object))

            MssgErr = MssgErr & "SeekEnr: " & vbCrLf
            MssgErr = MssgErr & "   - Table = " & tb.Name & vbCrLf
            MssgErr = MssgErr & "   - Index = " & tb.Index & vbCrLf
            MssgErr = MssgErr & "   - Scomparator = " & Scomparator & vbCrLf
            MssgErr = MssgErr & "   - Value1 = " & CStr(Value1) & vbCrLf
            If Not IsNothing(Value2) Then
                MssgErr = MssgErr & "   - Value2 = " & CStr(Value2) & vbCrLf
            End If
            If Not IsNothing(Value3) Then
                MssgErr = MssgErr & "   - Value3 = " & CStr(Value3) & vbCrLf
            End If
            If Not IsNothing(Value4) Then
                MssgErr = MssgErr & "   - Value4 = " & CStr(Value4) & vbCrLf
            End If
            If Not IsNothing(Value5) Then
                MssgErr = MssgErr & "   - Value5 = " & CStr(Value5) & vbCrLf
            End If
            MssgErr = MssgErr & vbCrLf

            Try
                ' test pour gestion des erreurs DAO Newes

                CptErrDao = 0

                ' DAO Seek takes a fixed list of key values, so each key count has its own call.
                If Value2 Is Nothing Then
                    tb.Seek(Scomparator, Value1)
                ElseIf Value3 Is Nothing Then
                    tb.Seek(Scomparator, Value1, Value2)
                ElseIf Value4 Is Nothing Then
                    tb.Seek(Scomparator, Value1, Value2, Value3)
                ElseIf Value5 Is Nothing Then
                    tb.Seek(Scomparator, Value1, Value2, Value3, Value4)
                Else
                    tb.Seek(Scomparator, Value1, Value2, Value3, Value4, Value5)
                End If

                ' NoMatch after the Seek gives the result, and the recordset is on the found
                ' record when this is True.
                SeekEnr = Not tb.NoMatch

                Exit Function

            Catch ex As Exception
                ' gestion des erreurs DAO Newes

                Dim StrNumErr As String

                StrNumErr = Err.Number

                ' When ErrDaoNew grants a retry, the result is taken from the recordset's current
                ' NoMatch state. Otherwise the error is reported after the outer Try and ends the
                ' program.
                If ErrDaoNew(MssgErr) Then
                    SeekEnr = Not tb.NoMatch
                Else
                    FlgErreur = True
                End If

            End Try

        Catch ex As Exception
            MssgErr = MssgErr & LibelleErr() & vbCrLf & ex.Message & vbCrLf & ex.StackTrace
            FlgErreur = True
        End Try

        If FlgErreur Then
            MssgErreur(MssgErr, True, True, True)
        End If

    End Function

    ''' <summary>
    ''' Switches the recordset to the named index and moves to its first record if the table has any
    ''' rows. Errors after the index is set are ignored. A failure to set the index is reported and
    ''' ends the program.
    ''' </summary>
    Public Sub IndexEnr(ByRef tb As DAO.Recordset, ByRef NomIndex As String)
        Dim MssgErr As String = ""
        On Error GoTo L0

        MssgErr = MssgErr & "Erreur zzzIndexEnr: " & vbCrLf
        MssgErr = MssgErr & "   - Table = " & tb.Name & vbCrLf
        MssgErr = MssgErr & "   - Index = " & NomIndex & vbCrLf

        tb.Index = NomIndex

        On Error Resume Next

        If tb.EOF And tb.BOF Then
            Exit Sub
        End If

        tb.MoveFirst()

        Exit Sub
L0:     ' erreur technique
        MssgErr = MssgErr & LibelleErr()
        MssgErreur(MssgErr, True, True, True)

    End Sub

#End Region

#Region " Fonctions Dao Edition "
    ''' <summary>
    ''' Advances the bar by one step, never past Maximum, and ignores any error from the control.
    ''' </summary>
    Public Sub IncProgressBar(ByRef ProgressBar As ProgressBar)
        With ProgressBar
            If Not ProgressBar Is Nothing Then
                On Error Resume Next
                If .Value < .Maximum Then
                    .Value = .Value + 1
                End If

            End If
        End With
    End Sub
    ''' <summary>
    ''' Puts the current record into edit mode, retrying DAO errors through ErrDaoNew. When NumEdit
    ''' is given, it checks that the record's num field equals NumEdit. For example, NumEdit 42 on a
    ''' record with num 41 is reported and ends the program.
    ''' </summary>
    Public Sub EditEnr(ByRef tb As DAO.Recordset, Optional ByVal NumEdit As Object = Nothing)

        On Error GoTo L2

        Dim Mssg As String = ""
        Dim Num As Integer

        ' gestion des erreurs DAO Newes

        Mssg = Mssg & "zzzEditEnr: " & vbCrLf
        Mssg = Mssg & "   - Table: = " & tb.Name & vbCrLf
        If Not IsNothing(NumEdit) Then
            Mssg = Mssg & "   - NumEdit: = " & CStr(NumEdit) & vbCrLf
        End If
        Mssg = Mssg & vbCrLf

        On Error GoTo L1

        ' test pour gestion des erreurs DAO Newes

        CptErrDao = 0

        ' Only this call is under the L1 handler, so only a failure of Edit itself is retried.
        tb.Edit()

        On Error GoTo L2
        ' gestion des erreurs DAO Newes

        If Not IsNothing(NumEdit) Then

            ' test NumEdit

            On Error Resume Next

            ' Resume Next lets a missing num field show up through Err.Number instead of jumping
            ' to a handler, so it can be reported through StopDev.
            Num = tb.Fields("num").Value
            If VB.Err.Number <> 0 Then
                Mssg = Mssg & "Impossible de controler Numedit" & vbCrLf
                Mssg = Mssg & "   - le champ('Num') n'existe pas" & vbCrLf
                StopDev(Mssg)
            Else
                ' NumEdit is compared after conversion with CInt, so a numeric string such as "42"
                ' matches a num of 42.
                If Num <> CInt(NumEdit) Then
                    Mssg = Mssg & "NumEdit est différent de Champ('num') ( " & CStr(NumEdit) & " <> " & CStr(tb.Fields("num").Value) & " )"
                    GoTo L3
                End If
            End If
        End If

        Exit Sub
L1:     ' gestion des erreurs DAO Newes

        ' A granted retry runs tb.Edit again. A refused one skips LibelleErr, because ErrDaoNew
        ' already added the DAO text.
        If ErrDaoNew(Mssg) Then
            Resume
        End If
        GoTo L3

L2:     ' erreur technique
        Mssg = Mssg & LibelleErr()

L3:     MssgErreur(Mssg, True, True, True)

    End Sub


    ''' <summary>
    ''' Returns whatever zzzUpdateEnr returns for the recordset. FlgNonUtilise is not read.
    ''' </summary>
    Public Function UpdateEnr(ByRef tb As DAO.Recordset, Optional ByRef FlgNonUtilise As Boolean = False) As Integer

        '-*  L'interface Ok &B.ValiderOk est la suivante:
        '-*
        '-* ValiderOk |   UpdatEnr    |
        '-*    False  --->   IdErrDao (IdErrDaoOK=0 si ok)
        '-*    True   --->   NouveauNum (si ajout)


        '-*  L'interface Future (éventuellement) envisagée devra être la suivante:
        '-*
        '-* UpdatEnr |   Erreur_Bloquante       |
        '-*  False   --->   IdErrDao (IdErrDaoOK=0 si ok), (FlgNonUtilisé)
        '-*  True    --->   NouveauNum (si ajout)

        UpdateEnr = zzzUpdateEnr(tb)
    End Function

    ''' <summary>
    ''' Gives the next number for the table: the highest num in the "num" index plus one. For
    ''' example, existing numbers 3, 7 and 12 give 13. An empty table is flagged through StopDev and
    ''' gives 0.
    ''' </summary>
    Public Function zzzAutoNum(ByRef tb As DAO.Recordset) As Integer

        ' Emulation Numéro Automatique (on prend le numéro du dernier enregistement ajouté + 1)
        '
        On Error GoTo L2

        Dim Num As Integer
        Dim tbNum As DAO.Recordset
        Dim MssgErr As String

        MssgErr = "Erreur zzzAutoNum: " & vbCrLf
        MssgErr = MssgErr & "   - Table = " & tb.Name & vbCrLf
        ' A clone is used so that changing its index and position leaves the caller's recordset,
        ' and any record it has in edit, untouched.
        tbNum = tb.Clone

        tbNum.Index = "num"

        On Error GoTo L1

        ' test pour gestion des erreurs DAO Newes

        CptErrDao = 0

L0:     ' reprise après erreur DAO

        ' selon la doc:
        ' Si vous utilisez la propriete Index pour changer l'ordre de tri en cours,
        ' Microsoft Access positionne l'enregistrement actuel sur le premier enregistrement
        ' selon l'ordre de tri de l'index indique, et la propriete BOF est alors false.

        ' pas besoin de verouiller la table, car a priori la table clone est synchronisee avec l'originale

        If Not (tbNum.BOF And tbNum.EOF) Then

            If Not tbNum.BOF Then
                tbNum.MoveFirst()
            End If
            If Not tbNum.EOF Then
                tbNum.MoveLast(0)
            End If
            ' With the clone ordered by "num", the last record holds the highest number.
            Num = tbNum.Fields("num").Value + 1

        Else

            ' An empty table has no last number to build on, so the routine flags it instead of
            ' starting from 1.
            MssgErr = MssgErr & "Impossible de trouver le dernier n° - la table est vide" & vbCrLf
            StopDev(MssgErr)
            Num = 0

        End If

        On Error GoTo L2
        ' gestion des erreurs DAO Newes

        tbNum.Close()

        tbNum = Nothing

        zzzAutoNum = Num

        Exit Function

L1:     ' gestion des erreurs DAO Newes

        If ErrDaoNew(MssgErr) Then
            ' The retry jumps back to the positioning block, not to the failing statement, so the
            ' whole first and last sequence runs again.
            Resume L0
        End If

        GoTo L3

L2:     ' erreur technique
        MssgErr = MssgErr & LibelleErr()
L3:     MssgErreur(MssgErr, True, True, True)

        zzzAutoNum = Num

    End Function


#End Region

#Region " Fonctions Dao Ajout "

    ''' <summary>
    ''' Public wrapper that passes straight to zzzAddNewEnr.
    ''' </summary>
    Public Sub AddNewEnr(ByRef tb As DAO.Recordset, Optional ByVal NumEnrCopie As Integer = 0)

        zzzAddNewEnr(tb, NumEnrCopie)

    End Sub

    ''' <summary>
    ''' Starts a new record on tb. If the table has rows, it copies all fields from the record
    ''' numbered NumEnrCopie (0 by default), found through a clone on the "num" index. It then
    ''' clears num on the new record. DAO errors from AddNew are retried. Other errors are reported
    ''' and end the program.
    ''' </summary>
    Private Sub zzzAddNewEnr(ByRef tb As DAO.Recordset, Optional ByVal NumEnrCopie As Integer = 0)

        On Error GoTo L1

        Dim tbCopie As DAO.Recordset
        Dim Mssg As String = ""

        Mssg = Mssg & "Erreur zzzAddNewEnr: " & vbCrLf
        Mssg = Mssg & "   - Table: = " & tb.Name & vbCrLf
        Mssg = Mssg & "   - NumEnrCopie: = " & NumEnrCopie & vbCrLf
        Mssg = Mssg & vbCrLf

        On Error GoTo L0

        ' test pour gestion des erreurs DAO Newes

        CptErrDao = 0

        ' Only AddNew runs under the retry handler. The copy steps after it use the plain error
        ' handler.
        tb.AddNew()

        On Error GoTo L1

        ' si la table n'est pas VIDE, on effectue  une copie partout sauf en Numéro

        If Not (tb.EOF And tb.BOF) And tb.RecordCount <> 0 Then


            ' positionnement sur  la table CLONE

            tbCopie = tb.Clone()

            ' Moves the clone to a known position before its index is changed and the Seek runs.
            tbCopie.MoveFirst()

            ' Constitution sur tbcopie de l index "Num"

            On Error Resume Next

            ' Setting a missing index raises an error. Resume Next swallows it, and the Index
            ' check below reports the problem.
            tbCopie.Index = "num"

            On Error GoTo L1

            ' Vérification presence index

            If tbCopie.Index <> "num" Then
                Mssg = Mssg & "Impossible de copier l'enregistrement n° " & NumEnrCopie & " - Index 'Num' n'existe pas dans la table" & vbCrLf
                StopDev(Mssg)
            Else
                ' Looks up the source record by exact number. When no record matches, the reason
                ' is noted in Mssg but nothing is reported, and the new record stays blank.
                tbCopie.Seek("=", NumEnrCopie)
                If tbCopie.NoMatch Then
                    Mssg = Mssg & "Impossible de copier l'enregistrement n° " & NumEnrCopie & " - l'enregistrement n'existe pas dans la table" & vbCrLf
                Else
                    CopieChamps(tbCopie, tb)
                End If
            End If
            tbCopie.Close()
            tbCopie = Nothing

        Else

            Mssg = Mssg & "Impossible de copier l'enregistrement n° " & NumEnrCopie & " - la table est vide" & vbCrLf
        End If
        '
        On Error Resume Next
        ' Clears the copied num so the new record does not carry the source record's number. The
        ' error raised when the table has no num field is ignored.
        tb.Fields("num").Value = System.DBNull.Value
        '
        On Error GoTo L1

        Exit Sub
L0:     ' gestion des erreurs DAO Newes

        If ErrDaoNew(Mssg) Then
            Resume
        End If
        GoTo L2

L1:     ' erreur technique
        Mssg = Mssg & LibelleErr()
L2:     MssgErreur(Mssg, True, True, True)

    End Sub

#End Region

#Region " Fonctions Dao Copie Enregistrements "

    ''' <summary>
    ''' Copies one field value into a destination field according to the destination type. Non-null
    ''' values go straight into long-binary fields, and into other fields when they are updatable
    ''' and not auto-increment. A null source gets a type-specific default, and an unhandled type is
    ''' logged and closes the application.
    ''' </summary>
    Private Sub CopieChamp(ByRef fOrigine As DAO.Field, ByRef fDestination As DAO.Field)

        If Not IsDBNull(fOrigine.Value) Then
            Select Case fDestination.Type
                ' Long-binary fields are assigned without the DataUpdatable and auto-increment
                ' checks below.
                Case DAO.DataTypeEnum.dbLongBinary
                    fDestination.Value = fOrigine.Value
                    Return
            End Select

            If fDestination.DataUpdatable Then
                ' Counter fields are left alone, so the engine keeps numbering them.
                If fDestination.Attributes And DAO.FieldAttributeEnum.dbAutoIncrField Then
                    '  ' champ auto-incrémenté , ne pas toucher
                Else
                    fDestination.Value = fOrigine.Value
                End If
            End If

        Else

            Select Case fDestination.Type
                Case DAO.DataTypeEnum.dbDate
                    ' A date field first gets a fixed placeholder date. A field named date_preleve
                    ' goes to StopDev and is not assigned.
                    If fDestination.Name <> "date_preleve" Then
                        fDestination.Value = CType("1/1/1900", DateTime)
                    Else
                        StopDev("")
                    End If
                    ' After the placeholder, a non-required field is set to Null. Only required
                    ' date fields keep the placeholder.
                    If IsDBNull(fOrigine.Value) And Not fDestination.Required Then
                        fDestination.Value = System.DBNull.Value
                    End If

                Case DAO.DataTypeEnum.dbText, DAO.DataTypeEnum.dbMemo
                    ' Text and memo fields get one space rather than Null or an empty string.
                    fDestination.Value = " "  ' espace

                Case DAO.DataTypeEnum.dbBoolean, DAO.DataTypeEnum.dbByte, DAO.DataTypeEnum.dbInteger, DAO.DataTypeEnum.dbLong, DAO.DataTypeEnum.dbSingle, DAO.DataTypeEnum.dbDouble
                    fDestination.Value = 0

                Case DAO.DataTypeEnum.dbLongBinary
                    fDestination.Value = System.DBNull.Value

                ' Any destination type not listed above ends the application after the type code
                ' is logged.
                Case Else

                    teleservices_librairie.ajouteLogApplication("copy_champ" & vbCrLf & fDestination.Type & vbCrLf)
                    teleservices_librairie.fermerApplication()

            End Select

        End If

    End Sub
    ''' <summary>
    ''' Copies, for each destination field, the origin field with the same name. Resume Next
    ''' silently skips destination fields with no same-named origin field, and any assignment that
    ''' fails.
    ''' </summary>
    Public Sub CopieChamps(ByRef tbOrigine As DAO.Recordset, ByRef tbDestination As DAO.Recordset)

        '
        ' ne traite que les champs qui ont le même nom dans les deux tables
        '
        Dim IdField As Short
        '
        On Error Resume Next
        For IdField = 0 To tbDestination.Fields.Count - 1
            ' The origin field is looked up by name, so the column order of the two tables does
            ' not matter.
            tbDestination.Fields(IdField).Value = tbOrigine.Fields(tbDestination.Fields(IdField).Name).Value
        Next IdField

    End Sub

    ''' <summary>
    ''' Walks the origin recordset in "num" order. Each row whose num lies between NumMin and NumMax
    ''' is added to the destination or written over it, according to IdCopie. Only fields that share
    ''' a name are copied, and null origin values leave the destination value as it was. Any error
    ''' is reported and ends the program.
    ''' </summary>
    Public Sub zzzCopieTable(ByRef tbOrigine As DAO.Recordset, ByRef tbDestination As DAO.Recordset, Optional ByRef IdCopie As Short = IdCopiePasEcrase, Optional ByRef NumMin As Int32 = 0, Optional ByRef NumMax As Int32 = Int32.MaxValue, Optional ByRef AfficheNomTable As TextBox = Nothing, Optional ByRef ProgressBar As ProgressBar = Nothing)

        ' CopieTable
        '
        ' ne traite que les champs qui ont le même nom dans les deux tables
        '
        ' enregistrements à copier: IdCopie=0 pas écrasés
        '                           IdCopie=1 écrasés sauf n° 0 et 1 et NumSepDemo
        '                           IdCopie=2 écrasés tous
        '                           IdCopie=3 écrasés (annulation) sauf n° 0 et 1 et NumSepDemo
        ' pas de copie des champs qui n'existent pas dans la base de destination
        '
        Dim MssgErr As String = ""

        On Error GoTo L0

        MssgErr = MssgErr & "zzzCopieTable: " & vbCrLf
        MssgErr = MssgErr & "   - tbOrigine: " & tbOrigine.Name & vbCrLf
        MssgErr = MssgErr & "   - tbDestination: " & tbDestination.Name & vbCrLf
        MssgErr = MssgErr & "   - IdCopie: " & IdCopie & vbCrLf
        MssgErr = MssgErr & "   - NumMin: " & NumMin & vbCrLf
        MssgErr = MssgErr & "   - NumMax: " & NumMax & vbCrLf
        MssgErr = MssgErr & vbCrLf

        Dim IdField As Short, IdField_bis As Short
        Dim FlgOk As Boolean

        Dim NumSepDemo As Integer

        ' The sep_demo property of the destination recordset supplies the third protected number
        ' for IdCopie 1 and 3.
        NumSepDemo = tbDestination.Properties("sep_demo").Value

        'initalisation affichages
        If Not IsNothing(AfficheNomTable) Then
            AfficheNomTable.Text = tbOrigine.Name
        End If
        ' The bar maximum is the origin's record count, and it advances once per origin row,
        ' whether or not the row is copied.
        InitProgressBar(tbOrigine.RecordCount, ProgressBar, 0)

        ' Num Enreg
        Dim NumEnr As Integer

        ' Copie de champs à champs (mêmes noms de champ)
        ' TabChampsO(): numéro du champ de la table origine
        ' TabChampsO(IdField) = -1 signifie pas de champ=champ entre origine et destination
        '
        ' tableau des champs origine correspondants aux champs destination
        Dim TabChampsO(tbDestination.Fields.Count - 1) As Short
        'S''il y a le champ "num" dans la table Destination
        FlgOk = False
        ' Builds TabChampsO, which maps each destination field index to the origin field with the
        ' same name, or -1 when there is none. For example, destination (num, nom, ville) against
        ' origin (nom, num) gives {1, 0, -1}. The same loop records whether the destination has a
        ' num field.
        For IdField = 0 To tbDestination.Fields.Count - 1
            '
            TabChampsO(IdField) = -1
            '
            If tbDestination.Fields(IdField).Name = "num" Then
                FlgOk = True
            End If
            For IdField_bis = 0 To tbOrigine.Fields.Count - 1
                If tbDestination.Fields(IdField).Name = tbOrigine.Fields(IdField_bis).Name Then
                    TabChampsO(IdField) = IdField_bis
                    Exit For
                End If
            Next IdField_bis
        Next
        '
        If Not FlgOk Then
            ' Without a num field in the destination, records cannot be matched by number, so the
            ' copy is abandoned and the program stops.
            MssgErr = MssgErr & "Erreur: Pas de champ Num dans la destination" & vbCrLf
            GoTo L1
        Else
            ' Indexage
            IndexEnr(tbOrigine, "num")
            ' Both sides are ordered by "num": the origin so rows come in number order, the
            ' destination so SeekEnr can find a number. FlgOk is reused below as the per-row copy
            ' decision.
            IndexEnr(tbDestination, "num")
            '
            Do While Not (tbOrigine.EOF Or tbOrigine.NoMatch) ' le no match est piegeux
                '
                ' recherche du numéro dans l'orgine, puis copie vers la destination
                '

                ' gestion des numeros errones
                If IsDBNull(tbOrigine.Fields("num").Value) Then
                    ' A row with a null num gets -1, so it lies outside the default range of 0 up
                    ' to Int32.MaxValue and is skipped.
                    NumEnr = -1
                Else

                    ' The num value passes through Reduc and Val before use as the key.
                    NumEnr = VB.Val(Reduc(tbOrigine.Fields("num").Value, 0))
                End If

                ' The destination seek always happens for rows in range. Its NoMatch drives both
                ' the IdCopie decision and the choice between adding and editing.
                If NumEnr >= NumMin And NumEnr <= NumMax Then
                    Call SeekEnr(tbDestination, "=", NumEnr)
                    '
                    Select Case IdCopie
                        '
                        Case IdCopiePasEcrase
                            ' Mode 0 copies only numbers the destination lacks, so existing
                            ' destination rows are never touched.
                            FlgOk = tbDestination.NoMatch
                            '
                        Case IdCopieEcraseSauf01sepdemo
                            ' Mode 1 copies everything except numbers 0, 1 and sep_demo. For
                            ' example, with sep_demo 5, rows 0, 1 and 5 are skipped and row 7 is
                            ' added or written over.
                            FlgOk = NumEnr <> 0 And NumEnr <> 1 And NumEnr <> NumSepDemo
                            '
                        Case IdCopieEcraseAnnuleSauf01sepdemo
                            ' Mode 3 needs the row to already exist, so it never adds rows. It
                            ' only touches existing ones outside the three protected numbers.
                            FlgOk = NumEnr <> 0 And NumEnr <> 1 And NumEnr <> NumSepDemo And Not tbDestination.NoMatch
                            '
                        Case IdCopieEcraseTout
                            FlgOk = True
                            '
                        Case Else
                            FlgOk = False
                            StopDev("")
                            '
                    End Select
                    '
                    If FlgOk Then
                        '
                        If IdCopie = IdCopieEcraseAnnuleSauf01sepdemo Then
                            ' mise à jour du champ annule
                            EditEnr(tbDestination, NumEnr)
                            ' In mode 3 only the annule value is carried over, and the rest of the
                            ' destination row is kept.
                            tbDestination.Fields("annule").Value = tbOrigine.Fields("annule").Value
                            zzzUpdateEnr(tbDestination)
                        Else
                            If tbDestination.NoMatch Then
                                ' A new row is started with the default NumEnrCopie of 0, so it
                                ' first takes the fields of destination record 0 when that record
                                ' exists, before the origin fields are written over them.
                                zzzAddNewEnr(tbDestination)
                            Else
                                EditEnr(tbDestination, NumEnr)
                            End If
                            For IdField = 0 To tbDestination.Fields.Count - 1
                                If TabChampsO(IdField) >= 0 Then
                                    ' Null origin values are skipped, so the destination keeps its
                                    ' own (or its copied) value for that field.
                                    If Not IsDBNull(tbOrigine.Fields(TabChampsO(IdField)).Value) Then
                                        CopieChamp(tbOrigine.Fields(TabChampsO(IdField)), tbDestination.Fields(IdField))
                                    End If
                                End If
                            Next IdField
                            zzzUpdateEnr(tbDestination)
                        End If
                    End If
                End If ' - If num>=...

                ' on incrémente toujours le compteur de progression
                IncProgressBar(ProgressBar)

                ' Lets the form repaint the progress bar and text box during long copies.
                Application.DoEvents()

                tbOrigine.MoveNext()

            Loop

        End If

        ' initialise affichages
        If Not IsNothing(AfficheNomTable) Then
            AfficheNomTable.Text = ""
        End If
        ' Clears the display once the walk ends, so the next table starts from zero.
        MajProgressBar(0, ProgressBar)

        Exit Sub

' Any error in the loop, including failures inside the per-row steps, lands here, is reported, and
' ends the program.
L0:     ' erreur technique ou fonctionnelle
        MssgErr = MssgErr & LibelleErr()
L1:     MssgErreur(MssgErr, True, True, True)

    End Sub

    ''' <summary>
    ''' Returns the largest value of a column by ordering it descending and reading the first row.
    ''' An empty table returns 0 when numerique is True (as text, since the function returns a
    ''' String) and an empty string otherwise.
    ''' </summary>
    Public Function RécupererIdentMax(ByRef db As DAO.Database, ByRef table As String, ByRef colonne As String, ByRef numerique As Boolean) As String

        Dim tb As DAO.Recordset

        ' Table and column names are put straight into the SQL text, so they must be valid
        ' identifiers for the query.
        tb = db.OpenRecordset("select " & colonne & " from " & table & " order by " & colonne & " desc")

        If tb.EOF Then
            If numerique Then
                ' The 0 is converted to the text "0" because the function returns a String.
                Return 0
            Else
                Return ""
            End If
        Else
            Return tb.Fields.Item(colonne).Value
        End If

    End Function

#End Region

    ''' <summary>
    ''' Reformats the incoming date text as month/day/year with two-digit month and day, the order
    ''' the SQL queries expect for date literals.
    ''' </summary>
    Public Function SqlCtrlDate(ByVal sDateIn As String) As String

        ' contrôle si la date passée en paramètre est compréhensible en format US par la requete sql

        SqlCtrlDate = VB6.Format(sDateIn, "mm/dd/yyyy")   ' format date court US

    End Function

#End Region

End Module
