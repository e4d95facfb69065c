' Opens the two databases the communication module works on, reads per-sender settings, lists
' received messages for display and files a received attachment into the patient database.
' OuvrirBaseKermed opens KermedDb (tables parametres and historique) and, through checkFMBd,
' integ_bd. integrerMessageDeRS then copies a historique row into the integ_ fields, reopens
' integ_bd with ouvrirBaseIxraNix, files the attachment with TraitementPieceJointeHPRIM and writes
' the outcome back to the row. State passes through module fields rather than parameters, so these
' calls depend on running in that order. Option Compare Text makes = comparisons between strings
' here ignore case, while .NET methods such as Contains stay case-sensitive.
Option Compare Text

Imports Microsoft.VisualBasic.Compatibility
Imports TLSi_AssertionLibrary2.TLB
Imports DMPLibrary.Tools

Public Module OutilsCommunication
    ''' <summary>
    ''' Members take the values 0 to 4 in declaration order. mode_hprimnet starts at INACTIF because
    ''' an enum field defaults to zero.
    ''' </summary>
    Public Enum MODE_HPMn
        INACTIF
        SERMENTIS
        WANADOOSANTE
        DOCTEURNET
        DOCTEURNET_HPRIM
    End Enum
    ''' <summary>
    ''' Fixed-width header text: the run of spaces after each name is part of the value, so trimming
    ''' or retyping it moves every later field. Its three names match the LABOFISI, CABFISI and FISI
    ''' keys that OuvrirBaseKermed and ouvrirBaseIxraNix use to find the default parametres row.
    ''' </summary>
    Public Const ENTETE_HPRIM_DEFAUT As String = "LABOFISI                                CABFISI                                 FISI                                    0000                                                                                                                                    "
    Public Const FIN_HPRIM_DEFAUT As String = "****FINFICHIER****"

    ''' <summary>
    ''' With no As clause, the constant takes the type of its literal, String. It is the title of
    ''' the message boxes shown throughout this module.
    ''' </summary>
    Public Const titreModuleCommunication = "Module de communication IxraNix"
    ''' <summary>
    ''' TraitementPieceJointeHPRIM writes this to historique.statut when it creates a history row
    ''' for an attachment that was not filed for a patient.
    ''' </summary>
    Public Const LIB_PATIENT_INCONNU As String = "Patient non trouvé"
    Public Const LIB_PATIENT_NON_SPECIFIE As String = "Patient non spécifié"
    Public Const LIB_NOLIC_SYNCHRO As String = "Pas de licence d'utilisation"
    Public Const LIB_OK As String = "OK"
    ''' <summary>
    ''' Each title ends with a space because a date in dd/MM/yyyy is appended to it.
    ''' TraitementPieceJointeHPRIM uses these titles as the displayed name of a filed document when
    ''' there is no subject. CreerObjetIxraNixDansConsult uses the first one as the title of a
    ''' consultation it creates.
    ''' </summary>
    Public Const TITRE_FICHIER_HPRIM As String = "Résultat d'examen du "
    Public Const TITRE_FICHIER_NON_HPRIM As String = "Fichier reçu le "
    Public Const TITRE_COURRIER_HPRIM As String = "Courrier reçu le "
    Public Const TITRE_CRO_HPRIM As String = "C.R.O. reçu le "

    ''' <summary>
    ''' Win32 access right passed to OpenProcess in ShellSynchrone. Asking only to query information
    ''' is enough to learn whether the process still exists.
    ''' </summary>
    Public Const PROCESS_QUERY_INFORMATION As Short = 1024

    ''' <summary>
    ''' Shared helper instance, used here to split paths (DecomposerChemin), remove a folder
    ''' (SuppressionDossier) and show the last error (AfficherErreur).
    ''' </summary>
    Public otlb As New TLB.TLB_Outils

    ''' <summary>
    ''' Starts without a trailing backslash. Log appends the log file name directly to it, so
    ''' InitRepertoires, which adds the backslash, has to run before file logging is switched on.
    ''' </summary>
    Public repertoireapp As String = My.Application.Info.DirectoryPath

    'integration
    Public Const id_sujet_auto As String = "AUTO"
    ''' <summary>
    ''' The integ_ fields describe the patient of the message being filed. integrerMessageDeRS loads
    ''' them from a historique row and writes them back once filing succeeds. When the row has no
    ''' patient, the integ dialog it shows has to set integ_identifiant.
    ''' </summary>
    Public integ_sexe As String
    Public integ_code_INSEE As String

    Public integ_nom As String
    Public integ_prenom As String
    Public integ_dnaiss As String
    Public integ_secu As String
    Public integ_ct As String
    Public integ_cd As String
    ''' <summary>
    ''' Patient number in integ_bd. 0 means no patient has been chosen, and integrerMessageDeRS
    ''' stops without filing when the value is still 0 after the dialog.
    ''' </summary>
    Public integ_identifiant As Integer
    ''' <summary>
    ''' Patient database connection. checkFMBd sets it only while it is Nothing; ouvrirBaseIxraNix
    ''' sets it on every call. Neither closes the connection it replaces.
    ''' </summary>
    Public integ_bd As DAO.Database
    ''' <summary>
    ''' Reset to False before each filing. When it is True afterwards, integrerMessageDeRS updates
    ''' the inbox row without asking the user.
    ''' </summary>
    Public integ_nouveaupatient As Boolean
    ''' <summary>
    ''' Empty when the row's contenu column is empty; otherwise the row's numero as text.
    ''' </summary>
    Public integ_numMess As String

    'Résultats biologie
    Public finResult() As Double
    ''' <summary>
    ''' infosPatient fills the fields from here to medecinHPRIM from one patient block of an HPRIM
    ''' result text. Each call overwrites all of them.
    ''' </summary>
    Public datePreleve As String
    Public nomPatient As String
    Public nomNaissancePatient As String
    Public prenomPatient As String
    Public nirPatientHPRIM As String
    Public adrPatient As String
    Public CPPatient As String
    Public VillePatient As String
    Public dateNaissPatient As String
    Public laboHPRIM As String
    Public medecinHPRIM As String

    ''' <summary>
    ''' Patient recordset that getRecordsetPatient returns for the patient infosPatient matched
    ''' last. The next call replaces it without closing it.
    ''' </summary>
    Public table_pat As DAO.Recordset = Nothing

    'reception des fichiers hprim
    Public chemin_nom_mda As String 'chemin du fichier msysconf.mda si pc multiutilisateurs
    ''' <summary>
    ''' Parameter database opened by OuvrirBaseKermed. The parametres and historique tables are read
    ''' from it, so most functions here fail while it is Nothing.
    ''' </summary>
    Public KermedDb As DAO.Database
    Public msg_envoyes As Integer
    Public bTraitementEC As Boolean

    'integration
    Public avecCodeInsee As Boolean
    ''' <summary>
    ''' Both flags start False. OuvrirBaseKermed sets a flag True only when it finds the matching
    ''' column in integ_bd. An exception during that check leaves both False.
    ''' </summary>
    Public avecCommentaire As Boolean

    ''' <summary>
    ''' Path taken from the ini file. When it names a folder ending in bd that contains kermed.mdb,
    ''' OuvrirBaseKermed replaces it with the path of that file.
    ''' </summary>
    Public cheminbase As String
    ''' <summary>
    ''' Used as a Boolean: any non-zero value makes LireParametreKermed log each value it reads.
    ''' </summary>
    Public modedebug As Short
    ''' <summary>
    ''' checkFMBd sets this to the path it opened. It is copied into historique.baseixranix on every
    ''' history row that TraitementPieceJointeHPRIM creates.
    ''' </summary>
    Public medbase As String
    ''' <summary>
    ''' Copied into objet.chemin and historique.dataixranix. CreerObjetIxraNixDansConsult gives it a
    ''' default folder only when it is Nothing, so an empty string stays empty.
    ''' </summary>
    Public medrep As String
    ''' <summary>
    ''' Prescriber passed to CreerConsultation when a consultation is created, and to
    ''' BioIntegerDansIxraNix when biology is filed.
    ''' </summary>
    Public medPrescripteurBio As String
    ''' <summary>
    ''' InitRepertoires sets both folders. repertoiretemp ends with a backslash, and attachments
    ''' that are not filed for a patient are copied into it.
    ''' </summary>
    Public repertoiretemp As String
    Public repertoirehprim As String
    Public genererlog As Short ' L'application écrit dans un fichier log si non 0
    ''' <summary>
    ''' Dynaset over the whole parametres table. OuvrirBaseKermed opens it, and it stays open for
    ''' the life of the module.
    ''' </summary>
    Public crsdata2 As DAO.Recordset 'recordset avec les infos pour les factures

    'modification d'une ligne historique
    Public aj_numero_historique As Integer
    ''' <summary>
    ''' Destination folder for copied attachments. ouvrirBaseIxraNix sets it with a trailing
    ''' backslash, which is required because the copy paths are built by plain concatenation.
    ''' </summary>
    Public aj_repertoire_data As String
    ''' <summary>
    ''' All three names are declared As Object. TraitementPieceJointeHPRIM copies them unchanged
    ''' into emetteur, ldest and mdest of each history row it creates.
    ''' </summary>
    Public aj_emetteur, aj_ldest, aj_mdest As Object
    ''' <summary>
    ''' These are also all Object. They are copied unchanged into the patient columns of each newly
    ''' created history row.
    ''' </summary>
    Public aj_nom_patient, aj_prenom_patient, aj_secu_patient, aj_dnaiss_patient As Object

    Public mode_hprimnet As MODE_HPMn

    ''' <summary>
    ''' Reads one setting from the first row of a table; the table name is put in brackets so that
    ''' names with spaces work. The field value goes through Videsinull. Any error, including an
    ''' empty table or an unknown field name, shows a message box and returns "" instead of raising.
    ''' </summary>
    Public Function LireParametreKermed(ByRef table As String, ByRef param As String) As Object
        Dim rs As DAO.Recordset = Nothing
        On Error GoTo L0
        ' A newly opened recordset is positioned on its first record, and only that row is
        ' consulted. When the table has no row, reading the field raises an error that is handled
        ' at L0.
        rs = KermedDb.OpenRecordset("select * from [" & table & "]")
        LireParametreKermed = Videsinull(rs.Fields(param))
        If modedebug Then
            Log("[" & table & "]." & param & "=" & LireParametreKermed)
        End If
        rs.Close()
        rs = Nothing
        Exit Function
L0:
        MsgBox("Erreur " & Err.Number & " dans la fonction LireParametreKermed pendant la lecture du paramètre [" & table & "]." & param & vbCrLf & ErrorToString(), vbCritical, "Erreur du module de communication")
        ' rs is still Nothing when OpenRecordset itself failed, so it is closed only when it
        ' exists.
        If Not rs Is Nothing Then
            rs.Close()
            rs = Nothing
        End If
        LireParametreKermed = ""
        Exit Function
    End Function

    ''' <summary>
    ''' Returns column nom of the parametres row that matches the three keys, or defaut when no row
    ''' matches; when several rows match, the first one is used. Errors are not handled here, so an
    ''' unknown column, or a Null value that cannot convert to String, reaches the caller.
    ''' </summary>
    Public Function LireParametreLCMKermed(ByRef dbkermed As DAO.Database, ByRef labo As String, ByRef cab As String, ByRef med As String, ByRef nom As String, ByRef defaut As String) As String
        Dim rs As DAO.Recordset
        ' Doubling each quote lets a key that contains an apostrophe match literally: a labo value
        ' L'X is sent as 'L''X'.
        rs = dbkermed.OpenRecordset("SELECT * from parametres WHERE laboratoire='" & Replace(labo, "'", "''") & "' AND medecin='" & Replace(med, "'", "''") & "' AND cabinet='" & Replace(cab, "'", "''") & "'")
        If rs.EOF Then
            LireParametreLCMKermed = defaut
        Else
            LireParametreLCMKermed = rs.Fields(nom).Value
        End If
        rs.Close()
        rs = Nothing
    End Function

    ''' <summary>
    ''' Reads a per-sender setting from section LCM of the ini file. The key is the three keys and
    ''' the setting name joined by underscores: labo A, cab B, med C and nom ModeObjetConsult give
    ''' key A_B_C_ModeObjetConsult. A missing key returns defaut.
    ''' </summary>
    Public Function LireParametreLCM(ByRef labo As String, ByRef cab As String, ByRef med As String, ByRef nom As String, ByRef defaut As String) As String
        Dim retour As Integer
        Dim retour2 As String
        Dim lacle As String = labo & "_" & cab & "_" & med & "_"
        ' The value is read into the 1000-space buffer. GetPrivateProfileString returns how many
        ' characters it copied, and Left keeps only those. Longer values come back cut at the
        ' buffer size less the terminating null.
        retour2 = New String(" "c, 1000)
        retour = GetPrivateProfileString("LCM", lacle & nom, defaut, retour2, 1000, Filenameini)
        LireParametreLCM = Strings.Left(retour2, retour)
    End Function

    ''' <summary>
    ''' Writes under the same section and key that LireParametreLCM reads. The returned status is
    ''' not checked, so a failed write passes silently.
    ''' </summary>
    Public Sub EcrireParametreLCM(ByRef labo As String, ByRef cab As String, ByRef med As String, ByRef nom As String, ByRef valeur As String)
        Dim retour As Integer
        Dim lacle As String = labo & "_" & cab & "_" & med & "_"
        retour = WritePrivateProfileString("LCM", lacle & nom, valeur, Filenameini)
    End Sub

    ''' <summary>
    ''' Opens integ_bd, only when it is not yet open, from the bdd column of the first
    ''' parametres row. It throws when parametres is empty. Unlike ouvrirBaseIxraNix, it does
    ''' not pick the LABOFISI/CABFISI/FISI row.
    ''' </summary>
    Public Sub checkFMBd()
        Dim mydbf2 As DAO.Database
        Dim rs As DAO.Recordset
        Dim chemPatafisi As String

        ' Because of this test, a new bdd value in parametres does not take effect while integ_bd
        ' is already set. ouvrirBaseIxraNix is the method that reopens on every call.
        If integ_bd Is Nothing Then
            rs = KermedDb.OpenRecordset("SELECT * from parametres")
            rs.MoveFirst()
            chemPatafisi = rs.Fields("bdd").Value
            rs.Close()
            rs = Nothing
            ' medbase keeps the opened path, so that history rows can record which database
            ' received the document.
            medbase = chemPatafisi
            Log("open bdd " & chemPatafisi)
            ' openDatabaseMdbOuSql decides whether the path is opened through a workspace, an ODBC
            ' connect string or the default engine.
            mydbf2 = openDatabaseMdbOuSql(chemPatafisi)
            integ_bd = mydbf2
        End If
    End Sub

    ''' <summary>
    ''' Opens KermedDb from the path in the ini file, waiting for the file to appear. It then warns
    ''' about a missing or wrong LABOFISI/CABFISI/FISI row, opens integ_bd, records which optional
    ''' patient columns exist, and brings the historique and patientCorresp tables up to the columns
    ''' used elsewhere in this module. The warnings about the default row only show a message;
    ''' opening continues.
    ''' </summary>
    Public Sub OuvrirBaseKermed()
        Dim erreur As Integer
        Dim compteur As Integer
        Dim sTmp As New VB6.FixedLengthString(255)
        Dim dbpara As DAO.Recordset
        sTmp.Value = Space(255)
        ' The first read uses an empty default, so a return of 0 reveals a missing file, section
        ' or key. The warning does not stop the method, and the second read falls back to
        ' c:\Ixranix\bd.
        erreur = GetPrivateProfileString("database", "chemin", "", sTmp.Value, 255, Filenameini)
        If erreur = 0 Then
            MsgBox("Le fichier fhprim.ini passé en argument ne semble pas valide..." & vbCrLf & "Vérifiez votre configuration...", vbCritical, titreModuleCommunication)
        End If
        erreur = GetPrivateProfileString("database", "chemin", "c:\Ixranix\bd", sTmp.Value, 255, Filenameini)
        ' The fixed-length buffer is padded with spaces, so only the returned count of characters
        ' is kept.
        cheminbase = sTmp.Value.Substring(0, erreur)
        ' Under Option Compare Text this also matches BD. A setting of c:\Ixranix\bd with a
        ' kermed.mdb inside becomes c:\Ixranix\bd\kermed.mdb. A folder without that file is kept
        ' as it is and then fails the Dir tests below.
        If Right(cheminbase, 2) = "bd" Then
            If Dir(cheminbase & "\kermed.mdb") <> "" Then
                cheminbase = cheminbase & "\kermed.mdb"
            End If
        End If
        ' Retries up to 90000 times and lets the message loop run between tries, so the window
        ' stays responsive, for example while a network drive reconnects. There is no pause, so
        ' the wait lasts as long as 90000 passes take on the machine.
        If Dir(cheminbase) = "" Then
            For compteur = 1 To 90000
                Application.DoEvents()
                If Dir(cheminbase) <> "" Then
                    Exit For
                End If
            Next
        End If
        If Dir(cheminbase) = "" Then
            MsgBox("Chemin de la base de données KERMED invalide : fichier " & cheminbase & " introuvable." & vbCrLf & vbCrLf & "Vérifiez le fichier fhprim.ini utilisé...", MsgBoxStyle.Critical, titreModuleCommunication)
            teleservices_librairie.fermerApplication()
        End If
        ' The database is opened on the default engine directly, not through openDatabaseMdbOuSql,
        ' so neither the workspace nor the ODBC handling of that function applies to it.
        KermedDb = DAODBEngine_definst.OpenDatabase(cheminbase)
        crsdata2 = KermedDb.OpenRecordset("select * from parametres", DAO.RecordsetTypeEnum.dbOpenDynaset)
        dbpara = KermedDb.OpenRecordset("SELECT parametres.* from parametres WHERE laboratoire='LABOFISI' AND medecin='FISI' AND cabinet='CABFISI'")
        If dbpara.EOF Then
            MsgBox("ATTENTION : l'association LABOFISI/CABFISI/FISI n'existe pas." & vbCrLf & "Vérifiez votre configuration dans Paramètres/Paramètres du module de communication/Mots de passe." & vbCrLf & vbCrLf & "Vous ne devez pas utiliser le module de communication avant d'avoir résolu ce problème...", MsgBoxStyle.Exclamation, titreModuleCommunication)
        Else
            ' Only the first bad path is reported: chemdata is checked only when bdd exists.
            If Dir(CStr(dbpara.Fields("bdd").Value)) = "" Then
                MsgBox("ATTENTION : le chemin de la base de données correspondant à LABOFISI/CABFISI/FISI est incorrect." & vbCrLf & "Vérifiez votre configuration dans Paramètres/Paramètres du module de communication/Mots de passe." & vbCrLf & vbCrLf & "Vous ne devez pas utiliser le module de communication avant d'avoir résolu ce problème...", MsgBoxStyle.Exclamation, titreModuleCommunication)
            ElseIf Dir(CStr(dbpara.Fields("chemdata").Value)) = "" Then
                MsgBox("ATTENTION : le chemin des données correspondant à LABOFISI/CABFISI/FISI est incorrect." & vbCrLf & "Vérifiez votre configuration dans Paramètres/Paramètres du module de communication/Mots de passe." & vbCrLf & vbCrLf & "Vous ne devez pas utiliser le module de communication avant d'avoir résolu ce problème...", MsgBoxStyle.Exclamation, titreModuleCommunication)
            End If
        End If
        dbpara.Close()

        ' The steps below share one Try with an empty Catch. The first exception silently skips
        ' every later step, so a failure in checkFMBd leaves avecCodeInsee and avecCommentaire
        ' False and the schema unchecked.
        Try
            checkFMBd()
            ' GetChamp returning Nothing is taken to mean the column is absent; only then is the
            ' upgrade message shown, and avecCodeInsee stays False.
            If BaseUtil.GetChamp(integ_bd, "patient", "code_INSEE") Is Nothing Then
                MsgBox("Vous devez mettre à jour IxraNix pour utiliser cette version, champ patient.code_INSEE manquant")
            Else
                avecCodeInsee = True
            End If

            'ajout champs commentaires
            If BaseUtil.GetChamp(integ_bd, "S_DonneePatient", "commentaire") Is Nothing Then
            Else
                avecCommentaire = True
            End If

            ' Each call names a historique column with its DAO type and size.
            ' chargerListeMessagesIxraNix and integrerMessageDeRS read id, criticite, typeCode,
            ' commentaires, uuid, date_maj and contenu from that table, so these checks have to
            ' run before those functions are used on an older database.
            BaseUtil.CheckChamp(KermedDb, "historique", "id", DAO.DataTypeEnum.dbText, 64)
            BaseUtil.CheckChamp(KermedDb, "historique", "criticite", DAO.DataTypeEnum.dbByte, 255)
            BaseUtil.CheckChamp(KermedDb, "historique", "typeCode", DAO.DataTypeEnum.dbText, 64)
            BaseUtil.CheckChamp(KermedDb, "historique", "commentaires", DAO.DataTypeEnum.dbMemo, 255)
            BaseUtil.CheckChamp(KermedDb, "historique", "uuid", DAO.DataTypeEnum.dbText, 128)
            BaseUtil.CheckChamp(KermedDb, "historique", "date_maj", DAO.DataTypeEnum.dbDate, 255)
            BaseUtil.CheckChamp(KermedDb, "historique", "contenu", DAO.DataTypeEnum.dbMemo, 255)
            BaseUtil.CheckChamp(KermedDb, "historique", "sexe", DAO.DataTypeEnum.dbText, 1)
            BaseUtil.CheckChamp(KermedDb, "historique", "codeINSEE", DAO.DataTypeEnum.dbText, 6)

            ' The table holds nom_pat_labo and num_pat_IxraNix, both required, with the
            ' auto-increment num as primary key.
            If Not BaseUtil.checkExistTable(KermedDb, "patientCorresp", False) Then
                ' The table is built in memory. Its three fields are appended before the TableDef
                ' is added to TableDefs, and the primary index on num is added after that.
                Dim tbd = KermedDb.CreateTableDef("patientCorresp")

                Dim fi = tbd.CreateField("num", DAO.DataTypeEnum.dbLong)
                ' Or keeps the attributes the field already has while adding auto-increment, so
                ' the engine numbers num.
                fi.Attributes = fi.Attributes Or DAO.FieldAttributeEnum.dbAutoIncrField
                fi.Required = True
                tbd.Fields.Append(fi)
                fi = tbd.CreateField("nom_pat_labo", DAO.DataTypeEnum.dbText, 100)
                fi.Required = True
                tbd.Fields.Append(fi)
                fi = tbd.CreateField("num_pat_IxraNix", DAO.DataTypeEnum.dbLong)
                fi.Required = True
                tbd.Fields.Append(fi)
                KermedDb.TableDefs.Append(tbd)

                Dim id = tbd.CreateIndex("num")

                id.Fields.Append(id.CreateField("num"))
                id.Primary = True
                id.Unique = True

                tbd.Indexes.Append(id)
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Sets the three working folders from the application folder and the HPRIM folder, and creates
    ''' the first two when they are missing. Example: an application folder C:\App gives
    ''' repertoiretemp C:\App\Temp\ and repertoireapp C:\App\.
    ''' </summary>
    Public Sub InitRepertoires()
        repertoiretemp = My.Application.Info.DirectoryPath
        If Strings.Right(repertoiretemp, 1) <> "\" Then
            repertoiretemp = repertoiretemp & "\"
        End If
        repertoiretemp = repertoiretemp & "Temp\"
        If My.Computer.FileSystem.DirectoryExists(repertoiretemp) = False Then
            Try
                ' A failure to create the folder is only shown. The path is still stored, so later
                ' copies into it can fail.
                MkDir(repertoiretemp)
            Catch ex As Exception
                MsgBox("impossible de creer le repertoire :  " & repertoiretemp)
            End Try
        End If

        ' The HPRIM folder comes from getHprimDirectory and is used without adding a backslash.
        repertoirehprim = teleservices_dossier_patient.getHprimDirectory()
        If My.Computer.FileSystem.DirectoryExists(repertoirehprim) = False Then
            Try
                MkDir(repertoirehprim)
            Catch ex As Exception
                MsgBox("impossible de creer le repertoire : " & repertoirehprim)
            End Try
        End If

        ' Set again here with a trailing backslash, because Log builds the log file path from it.
        repertoireapp = My.Application.Info.DirectoryPath
        If Strings.Right(repertoireapp, 1) <> "\" Then
            repertoireapp = repertoireapp & "\"
        End If


    End Sub

    ''' <summary>
    ''' Writes one line to the application log and, when genererlog is non-zero, appends it to
    ''' FISI_HPRIMnet.log in repertoireapp. Text that is not blank after trimming gets the current
    ''' date and time in front; blank text is written as it is, giving an empty line. Because chaine
    ''' is ByRef, a variable passed in also receives the prefixed text.
    ''' </summary>
    Public Sub Log(ByRef chaine As Object)

        If Len(Trim(chaine)) > 0 Then
            chaine = Today & " " & TimeOfDay & " : " & chaine
        End If

        ' The in-application log is fed only once teleservices_librairie exists, so earlier calls
        ' reach only the file.
        If Not teleservices_librairie Is Nothing Then
            teleservices_librairie.ajouteLogApplication(chaine)
        End If

        If genererlog Then
            ' File number 3 is fixed, and the file is opened, written and closed on each call, so
            ' it is not held open between lines. If a caller already has number 3 open elsewhere,
            ' this call fails.
            FileOpen(3, repertoireapp & "FISI_HPRIMnet.log", OpenMode.Append)
            PrintLine(3, chaine)
            FileClose(3)
        End If
    End Sub

    ''' <summary>
    ''' Reports whether a file cannot be opened for appending, which is taken to mean another
    ''' process holds it. Any error, such as a lock, a refused access or a missing folder, returns
    ''' True. Append mode creates a file that does not exist, so a missing file in an existing
    ''' folder returns False and leaves an empty file behind.
    ''' </summary>
    Public Function EnCoursUtilisation(ByRef p As Object) As Boolean
        On Error GoTo L0
        FileOpen(69, CStr(p), OpenMode.Append)
        FileClose(69)
        EnCoursUtilisation = False
        Exit Function
L0:
        EnCoursUtilisation = True
    End Function

    ''' <summary>
    ''' Replaces every single quote, double quote and square bracket with a space, keeping the
    ''' length, so the text can sit inside a quoted SQL literal. Example: O'X [1] becomes O X  1
    ''' with a trailing space. i is a Short, so text longer than 32767 characters raises an
    ''' overflow.
    ''' </summary>
    Public Function PreparerPourSQL(ByRef p As String) As String
        Dim i As Short, retour As String, c As String

        retour = ""
        For i = 1 To Len(p)
            c = Mid(p, i, 1)
            If c = "'" Then
                retour = retour & " "
            ElseIf c = "[" Then
                retour = retour & " "
            ElseIf c = "]" Then
                retour = retour & " "
            ElseIf c = """" Then
                retour = retour & " "
            Else
                retour = retour & Mid(p, i, 1)
            End If
        Next i
        PreparerPourSQL = retour
    End Function

    ''' <summary>
    ''' Starts a program and waits for it to end, then returns its process id, not an exit code. The
    ''' loop asks OpenProcess for a handle on that id until it returns 0, closing each handle it
    ''' gets so none pile up during the wait. OpenProcess also returns 0 when access is refused,
    ''' which ends the wait at once.
    ''' </summary>
    Public Function ShellSynchrone(ByRef pathname As String, ByRef windowsstyle As Integer) As Integer
        Dim retour As Integer, retour2 As Integer
        retour = Shell(pathname, windowsstyle, False)
        Do
            ' The message loop runs between polls so the window keeps repainting. There is no
            ' pause, so the loop keeps a processor busy while it waits.
            Application.DoEvents()
            retour2 = OpenProcess(PROCESS_QUERY_INFORMATION, 1, retour)
            If retour2 Then
                CloseHandle(retour2)
            End If
        Loop While retour2
        ShellSynchrone = retour
    End Function

    'Vérifie si la licence Synchro nécessaire à l'exécution de l'exe est disponible.
    Public Function LicenceSynchro() As Boolean
        Dim return_value As Integer
        Dim idmoti As Integer = 11
        Dim dateexp As Integer
        Dim datedesactive As Integer
        dateexp = 0
        datedesactive = -1
        ' Only the call's result decides: a positive value returns True, and zero or a negative
        ' value returns False. dateexp and datedesactive are not read after the call.
        return_value = Flic32c_VerifLicence(1, idmoti, dateexp, datedesactive)
        If return_value > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Deletes the files built from newfile's name part in its folder: name.xml in every case, and
    ''' name.cab, name_EXPORT.log and name_IMPORT.log unless their keep flag is True. It then
    ''' removes the folder name_fichiers. Each path is made by appending to the folder that
    ''' DecomposerChemin returns. On Error Resume Next moves past each failure, so one locked file
    ''' does not stop the others.
    ''' </summary>
    Public Sub KillOldFiles(ByRef newfile As String, ByRef conservercab As Boolean, ByRef conserverlogexp As Boolean, ByRef conserverlogimp As Boolean)
        Dim fich As String
        Dim repertoire As String, nom As String, extension As String
        On Error Resume Next
        otlb.DecomposerChemin(newfile, repertoire, nom, extension)
        fich = repertoire & nom & ".xml"
        If Dir(fich) <> "" Then
            Kill(fich)
        End If
        If Not conservercab Then
            fich = repertoire & nom & ".cab"
            If Dir(fich) <> "" Then
                Kill(fich)
            End If
        End If
        If Not conserverlogexp Then
            fich = repertoire & nom & "_EXPORT.log"
            If Dir(fich) <> "" Then
                Kill(fich)
            End If
        End If
        If Not conserverlogimp Then
            fich = repertoire & nom & "_IMPORT.log"
            If Dir(fich) <> "" Then
                Kill(fich)
            End If
        End If
        otlb.SuppressionDossier(repertoire & nom & "_fichiers\")
    End Sub

    ''' <summary>
    ''' Attaches an objinfo object for correspondence nocorres to a consultation of patient nopat,
    ''' chosen by ModObjCons. 0 does nothing; 1 uses the latest existing consultation, or does
    ''' nothing when there is none; 2 uses the latest or creates one dated today; 3 always creates
    ''' one. Any other value leaves identconsult at 0 and still adds the object. Errors are logged
    ''' and not raised.
    ''' </summary>
    Public Sub CreerObjetIxraNixDansConsult(ByRef ModObjCons As Short, ByRef mydbf As DAO.Database, ByVal nopat As Integer, ByRef nocorres As Integer)
        Dim identconsult As Integer
        Dim tlbIxraNix As New TLB_IxraNix
        Dim tlb3 As New TLB.TLB_Outils
        Dim titre As String
        Dim chemicone As String
        Dim nomicone As String
        Dim corres As DAO.Recordset, rs1 As DAO.Recordset
        Dim idx As Integer
        Dim ordre As String

        On Error GoTo L0

        ' Creer un objet dans la consult en cours
        If ModObjCons = 0 Then Exit Sub
        ' The icon is looked for on the drive of the database file: a database at D:\base\x.mdb
        ' gives D:\IxraNix\corres.ico. When that file is absent, nomicone stays unset.
        chemicone = Strings.Left(mydbf.Name, 1) & ":\IxraNix\corres.ico"
        If Dir(chemicone) <> "" Then
            nomicone = chemicone
        End If

        ' Sorting by identconsultation makes MoveLast land on the highest number, which is taken
        ' as the latest consultation. idx stays 0 when the patient has none, and cases 1 and 2
        ' test that.
        rs1 = mydbf.OpenRecordset("select * from consultation where identifiant = " & nopat & " order by identconsultation", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        If rs1.EOF Then
            idx = 0
        Else
            rs1.MoveLast()
            idx = rs1.Fields("identconsultation").Value
        End If
        rs1.Close()
        rs1 = Nothing

        ' Title for a consultation created below: TITRE_FICHIER_HPRIM followed by the current date
        ' as dd/mm/yyyy. In VB6 formats, mm placed after dd means the month.
        ordre = TITRE_FICHIER_HPRIM & VB6.Format(Now, "dd/mm/yyyy")
        titre = ""

        Select Case ModObjCons
            Case 1  ' on utilise le pointeur de la consultation
                If idx = 0 Then
                    Exit Sub
                End If
                identconsult = idx

            Case 2  ' creer une consult automatique le jour si n'existe pas
                If idx = 0 Then
                    identconsult = tlbIxraNix.CreerConsultation(mydbf, nopat, Today, medPrescripteurBio, ordre, titre, "")
                Else
                    identconsult = idx
                End If

            Case 3  ' creer toujours une consult automatique
                identconsult = tlbIxraNix.CreerConsultation(mydbf, nopat, Today, medPrescripteurBio, ordre, titre, "")
        End Select

        ' The filter identobjet = 0 only provides an updatable recordset to add to; the new row
        ' does not depend on what the query returns.
        corres = mydbf.OpenRecordset("select * from objet where identobjet = 0", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        corres.AddNew()
        ' The new key is one more than the current highest identobjet, read through
        ' RécupererIdentMax: 57 when the highest is 56.
        corres.Fields("identobjet").Value = BaseUtil.RécupererIdentMax(mydbf, "objet", "identobjet", True) + 1
        corres.Fields("typeobjet").Value = "objinfo"
        corres.Fields("attachobjet").Value = "consultation"
        corres.Fields("identattach").Value = identconsult
        corres.Fields("identpatient").Value = nopat
        ' nomfichier is cor followed by the unpadded correspondence number: nocorres 42 gives
        ' cor42.
        corres.Fields("nomfichier").Value = "cor" & nocorres
        corres.Fields("dateobjet").Value = Today
        If medrep Is Nothing Then
            medrep = "c:\ixranix\data\"
        End If
        corres.Fields("chemin").Value = medrep
        corres.Fields("nomicone").Value = nomicone
        corres.Fields("datemaj").Value = Today
        ' Update(1, False) is a regular update (dbUpdateRegular) that does not force over
        ' concurrent changes.
        corres.Update(1, False)
        corres.Close()
        corres = Nothing

        Exit Sub

L0:
        Log("ERREUR " & Err.Number & " (" & ErrorToString() & ") pendant la création d'un objet dans IxraNix")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Replaces the DAO engine and the shared workspace g_WS. With sansMDA=1 in [Options], the
    ''' engine uses the admin account and a workspace named MainWS. Otherwise it uses the dbuser
    ''' account and the system database at chemin_nom_mda, which must be set before this runs.
    ''' Databases opened on the previous engine are not reopened here.
    ''' </summary>
    Public Sub reloadingEngine()
        Dim sansMda As Boolean = False
        If GetPrivateProfileInt("Options", "sansMDA", 0, Filenameini) = 1 Then
            sansMda = True
        End If
        Log("Reloading DAO DBEngine")
        DAODBEngine_definst = New DAO.DBEngine
        If sansMda Then
            DAODBEngine_definst.DefaultUser = "admin"
            DAODBEngine_definst.DefaultPassword = Nothing
            g_WS = DAODBEngine_definst.CreateWorkspace("MainWS", "admin", Nothing)
        Else
            DAODBEngine_definst.DefaultUser = "dbuser"
            DAODBEngine_definst.DefaultPassword = "<MDA_PASSWORD>"
            DAODBEngine_definst.SystemDB = chemin_nom_mda
            g_WS = DAODBEngine_definst.CreateWorkspace("teltarex", "dbuser", "<MDA_PASSWORD>")
        End If
    End Sub

    ''' <summary>
    ''' Opens a database by name for the current application. For TELTAREX and KERMYSE, it rebuilds
    ''' the engine when the engine no longer answers, then opens through connecterSQL when
    ''' serverFISI is set and through g_WS otherwise. For other applications, a name starting with
    ''' ODBC is opened as an ODBC connect string on a new admin workspace, and any other name is
    ''' opened on the default engine.
    ''' </summary>
    Public Function openDatabaseMdbOuSql(wname As String, Optional woptions As Boolean = False, Optional wreadonly As Boolean = False) As DAO.Database
        Dim sansMda As Boolean
        ' dbOptions is shared. Every call resets it to 0, and only the ODBC branch sets
        ' dbSeeChanges, so recordsets opened later with dbOptions follow the last database opened,
        ' whichever database they are on.
        dbOptions = 0
        If nomApplication = "TELTAREX" Or nomApplication = "KERMYSE" Then
            'C'est move workspace avec secu
            Dim rebuildEngine As Boolean = False
            Try
                ' Reading Version is only a probe: an exception here means the engine object can
                ' no longer be used.
                Dim version As String = DAODBEngine_definst.Version
            Catch ex As Exception
                rebuildEngine = True
            End Try

            sansMda = False
            If GetPrivateProfileInt("Options", "sansMDA", 0, Filenameini) = 1 Then
                sansMda = True
            End If

            If rebuildEngine Then
                reloadingEngine()
            End If

            ' When the engine answered, g_WS is used as it stands, so it must already exist from
            ' an earlier reloadingEngine call.
            If serverFISI.Length > 0 Then

                Return connecterSQL(wname, woptions, wreadonly)
            Else
                If sansMda Then
                    Return g_WS.OpenDatabase(wname, woptions, wreadonly, "MS Access;pwd=<DB_PASSWORD>")
                Else
                    Return g_WS.OpenDatabase(wname, woptions, wreadonly)
                End If
            End If
        Else
            ' Under Option Compare Text, odbc matches in any case. Passing an empty database name
            ' with wname as the connect string makes DAO connect through ODBC.
            If Left(wname, 4) = "ODBC" Then
                dbOptions = DAO.RecordsetOptionEnum.dbSeeChanges
                DAODBEngine_definst.DefaultUser = "admin"
                DAODBEngine_definst.DefaultPassword = Nothing
                g_WS = DAODBEngine_definst.CreateWorkspace("MainWS", "admin", Nothing)
                Return g_WS.OpenDatabase("", False, False, wname)
            Else
                Return DAODBEngine_definst.OpenDatabase(wname, woptions, wreadonly)
            End If
        End If
    End Function

    ''' <summary>
    ''' Reopens integ_bd from the bdd column of the LABOFISI/CABFISI/FISI row, and sets
    ''' aj_repertoire_data from its chemdata column with a trailing backslash added: D:\data becomes
    ''' D:\data\. When the row is missing, only a message is shown, and both fields keep their
    ''' previous values.
    ''' </summary>
    Public Sub ouvrirBaseIxraNix()
        Dim db As DAO.Database
        Dim prs As DAO.Recordset
        Dim chemPatafisi, pathdata As String
        prs = KermedDb.OpenRecordset("Select * from parametres WHERE laboratoire='LABOFISI' AND medecin='FISI' AND cabinet='CABFISI'")
        If prs.EOF Then
            MsgBox("Impossible d'obtenir les valeurs par défaut LABOFISI/CABFISI/FISI dans la table des paramètres. Intégration impossible.", MsgBoxStyle.Critical, titreModuleCommunication)
        Else
            chemPatafisi = prs.Fields("bdd").Value
            pathdata = prs.Fields("chemdata").Value
            If Not Strings.Right(pathdata, 1) = "\" Then pathdata = pathdata & "\"
            aj_repertoire_data = pathdata

            Log("aj_repertoire_data = " & pathdata)
            Log("open bdd " & chemPatafisi)
            db = openDatabaseMdbOuSql(chemPatafisi)
            integ_bd = db
        End If
        prs.Close()
    End Sub

    ''' <summary>
    ''' Files every attachment found in the Entree\&lt;fichier&gt;\PJ folder under the configured
    ''' mail folder as a correspondence of patient nopatient. Each one is then attached to a
    ''' consultation through CreerObjetIxraNixDansConsult with ModObjCons. fichier is the name of
    ''' one received message's folder, not a path. Any error is logged and ends the method, and
    ''' attachments already filed stay filed.
    ''' </summary>
    Public Sub TraitementToutesPiecesJointesAPICRYPT(ByRef fichier As String, ByRef dbixranix As DAO.Database, ByRef nopatient As Integer, ByRef ModObjCons As Short)
        'Param :
        ' fichier = repertoire du HPRM concerné
        ' Ce programme integre toutes les pièces jointes du dossier entree/HPRIM.racine/PJ
        Dim repertoire_pj As String, nom_pj As String, ext_pj As String

        On Error GoTo L0

        Dim ChneApimail As String, ChemInPJ As String, fich_pj As String
        Dim fichiers_pj() As String
        Dim fich As New VB6.FixedLengthString(255)
        Dim erreur As Integer
        Dim PosVecteur As Integer, rs As DAO.Recordset, nofich As Integer
        Dim fichdest As String
        ' With the defaults, Messagerie 1 and IntegrerPJ 0, nothing is done. The ini file must set
        ' Messagerie=0 and IntegrerPJ=1 for attachments to be searched.
        If GetPrivateProfileInt("APICRYPT", "Messagerie", 1, Filenameini) = 0 _
                                                    And GetPrivateProfileInt("APICRYPT", "IntegrerPJ", 0, Filenameini) = 1 Then

            Log("          Recherche des pièces jointes APICRYPT")

            'Récupére le chemin du dir de APIMAIL
            erreur = GetPrivateProfileString("APICRYPT", "DossierApimail", "", fich.Value, 255, Filenameini)
            ' Left with the returned count drops the buffer padding, and Trim then removes spaces
            ' typed around the path.
            ChneApimail = Trim(Left(fich.Value, erreur))
            'Vérifie si le dossier APIMAIL existe
            If Dir(ChneApimail, FileAttribute.Directory) = "" Then
                Log("*********************************************************************************************************")
                Log("          ERREUR : Dossier APIMAIL non trouvé")
                Log("                   (" + ChneApimail + ")")
                Log("                   Impossible de vérifier les pièces jointes de ce fichier")
                Log("*********************************************************************************************************")
                Exit Sub
            End If

            'Constitution du chemin
            If Right(ChneApimail, 1) <> "\" Then
                ChneApimail = ChneApimail & "\"
            End If

            'Recherche du contenu en pièces jointes
            ReDim fichiers_pj(0)
            ' The names are all collected before any is processed. Dir() with no argument
            ' continues the last Dir search, and calls made while filing, such as the one in
            ' CreerObjetIxraNixDansConsult, would restart that search. PosVecteur at -1 means
            ' no attachment, and the loop then does nothing.
            PosVecteur = -1
            ChemInPJ = ChneApimail & "Entree\" & fichier & "\" & "PJ\"
            ' FileAttribute.Normal lists plain files only: folders, hidden files and system files
            ' are not returned.
            fich_pj = Dir(ChemInPJ & "*.*", FileAttribute.Normal)
            While fich_pj <> ""
                PosVecteur = PosVecteur + 1
                ReDim Preserve fichiers_pj(PosVecteur)
                fichiers_pj(PosVecteur) = fich_pj
                fich_pj = Dir()
            End While

            'Création d'une ligne correspondance et d'un objet pour chaque pièce jointe trouvée
            For erreur = 0 To PosVecteur
                Log("              Traitement de : " & fichiers_pj(erreur))
                ' The table is reopened for each attachment, so each new number is one more than
                ' the row just added: 1 on an empty table, otherwise the highest
                ' identcorrespondance plus 1.
                rs = dbixranix.OpenRecordset("select * from correspondance order by identcorrespondance", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                If rs.EOF Then
                    nofich = 1
                Else
                    rs.MoveLast()
                    nofich = rs.Fields("identcorrespondance").Value + 1
                End If
                otlb.DecomposerChemin(ChemInPJ & fichiers_pj(erreur), repertoire_pj, nom_pj, ext_pj)
                rs.AddNew()
                ' The copy goes into aj_repertoire_data, named FH, the number on six digits, a
                ' dot, and the extension that DecomposerChemin returned. Number 42 gives FH000042
                ' followed by that extension.
                fichdest = aj_repertoire_data & "FH" & VB6.Format(nofich, "000000") & "." & ext_pj
                FileCopy(ChemInPJ & fichiers_pj(erreur), fichdest)
                rs.Fields("identcorrespondance").Value = nofich
                rs.Fields("identifiant").Value = nopatient
                rs.Fields("nomfichier").Value = fichdest
                ' The title is the attachment name, a dash and today's date, cut to 50 characters,
                ' so a long file name loses its end and possibly the date.
                rs.Fields("nom").Value = Left(fichiers_pj(erreur) & " - " & VB6.Format(Today, "dd/mm/yyyy"), 50)

                rs.Update(1, False)
                rs.Close()
                rs = Nothing

                CreerObjetIxraNixDansConsult(ModObjCons, dbixranix, nopatient, nofich)
            Next

            Log("          Fin de recherche des pièces jointes APICRYPT")
        End If
        Exit Sub

' The handler only logs. Rows and copies made before the error stay, and the attachments after it
' are not processed.
L0:
        Log("*********************************************************************************************************")
        Log("          ERREUR : " + ErrorToString() + " (" & Err.Number & ")")
        Log("*********************************************************************************************************")
    End Sub

    ''' <summary>
    ''' Returns the row of received message numMess from the HPRIM database: column numMess of table
    ''' hprim for KERMYSE, column numero of table historique otherwise. Returns Nothing when no
    ''' database is available. The caller must close the recordset.
    ''' </summary>
    Public Function getRsDeNumMess(numMess As Integer) As DAO.Recordset
        Dim db As DAO.Database

        db = teleservices_dossier_patient.getHprimDatabase
        If db IsNot Nothing Then
            Dim sql As String = ""
            If structures_publiques_generales.nomApplication = "KERMYSE" Then
                sql = "SELECT * FROM hprim WHERE numMess = " & numMess
            Else
                sql = "SELECT * FROM historique WHERE numero = " & numMess
            End If
            Return db.OpenRecordset(sql)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Files the message only when a row is found. The recordset is closed in both cases, and the
    ''' result of integrerMessageDeRS is not used.
    ''' </summary>
    Public Sub integrerMessageDeNumHistoriqueFMCom(numMess As Integer)
        Dim rs As DAO.Recordset

        rs = getRsDeNumMess(numMess)
        If Not rs Is Nothing Then
            If Not rs.EOF Then
                integrerMessageDeRS(rs)
            End If
            rs.Close()
        End If

    End Sub

    ''' <summary>
    ''' Maps a document key (table code, number) to its patient, author and date. Codes 10 and
    ''' 20 read docu_data, 30 reads dessin_data and 40 reads bio_data. idPs is always 0, because
    ''' getIdPsTransCAMPourIdPSTeltarex returns 0.
    ''' </summary>
    Public Function getInfosDocumentTeltarex(id_table As Integer, id_dans_table As Integer) As infosDocument
        Dim rs As DAO.Recordset = Nothing
        Dim retour As New infosDocument
        Dim req As String = ""

        ' Codes 10 and 20 run the same query on db_docu; codes 30 and 40 read db_pat.
        If id_table = 10 Then
            req = "SELECT num_patient, num_medecin, date, titre FROM docu_data WHERE num=" & id_dans_table
            rs = db_docu.OpenRecordset(req)
        ElseIf id_table = 20 Then
            req = "SELECT num_patient, num_medecin, date, titre FROM docu_data WHERE num=" & id_dans_table
            rs = db_docu.OpenRecordset(req)
        ElseIf id_table = 30 Then
            req = "SELECT num_patient, num_medecin, date, titre FROM dessin_data WHERE num=" & id_dans_table
            rs = db_pat.OpenRecordset(req)
        ElseIf id_table = 40 Then
            req = "SELECT num_patient, num_medecin, date FROM bio_data WHERE num=" & id_dans_table
            rs = db_pat.OpenRecordset(req)
            ' When bio_data has no row and the number has at least seven digits, the first four
            ' digits are dropped and the rest is the patient: 1234567 gives idPatient 567. The
            ' result then carries only that patient number.
            If rs.EOF And id_dans_table > 999999 Then
                rs.Close()
                rs = Nothing
                Dim annee As Integer = CInt(Strings.Left(id_dans_table, 4))
                retour.idPatient = CInt(Strings.Right(id_dans_table, CStr(id_dans_table).Length - 4))
                Return retour
            End If
        ElseIf id_table = 60 Then
            ' Numbers under seven digits are the patient itself, so 42 gives 42. Longer numbers
            ' lose their first four digits, as for code 40.
            If id_dans_table > 999999 Then
                retour.idPatient = CInt(Strings.Right(id_dans_table, CStr(id_dans_table).Length - 4))
            Else
                retour.idPatient = id_dans_table
            End If
            Return retour
        End If

        ' Any other code leaves rs at Nothing, so the result is Nothing.
        If rs Is Nothing Then
            retour = Nothing
            Return retour
        End If

        If rs.EOF Then
            rs.Close()
            retour = Nothing
        Else
            retour.idPs = getIdPsTransCAMPourIdPSTeltarex(rs.Fields("num_medecin").Value)
            retour.idPatient = rs.Fields("num_patient").Value
            retour.dateDocument = rs.Fields("date").Value
            ' bio_data is queried without a titre column, so biology results get a fixed title.
            If id_table = 40 Then
                retour.titre = "Résultats de Biologie"
            Else
                retour.titre = rs.Fields("titre").Value
            End If
            rs.Close()
            rs = Nothing
        End If

        Return retour
    End Function

    Private Function getIdPsTransCAMPourIdPSTeltarex(numMed As Integer) As Integer
        Return 0
    End Function

    ''' <summary>
    ''' Lists received messages for display. Rows of table hprim are read when nonLus or lus is set;
    ''' when nonIntegres is set, message folders under the HPRIM folder that have no hprim row yet
    ''' are added. Only one of nonLus or lus adds a lu filter; both together add none. indexTypeDoc
    ''' below 0 means every type. patient keeps only rows whose linked patient name contains it,
    ''' ignoring case.
    ''' </summary>
    Public Function chargerListeMessagesTeltarex(nonLus As Boolean, lus As Boolean, nonIntegres As Boolean, dateDebut As String, dateFin As String, indexTypeDoc As Integer, patient As String) As List(Of infosMessage)
        Dim retour As New List(Of infosMessage)
        Dim req As String = ""
        Dim firstTime As Boolean = True

        Dim db As DAO.Database
        db = teleservices_dossier_patient.getHprimDatabase()
        If db Is Nothing Then
            Return retour
        End If

        If nonLus Or lus Then
            Dim sep As String = ""
            req = "SELECT * FROM hprim"
            If nonLus And Not lus Then
                req += " WHERE lu = False"
                firstTime = False
                sep = "AND"
            ElseIf lus And Not nonLus Then
                req += " WHERE lu = true"
                firstTime = False
                sep = "AND"
            End If
            ' firstTime adds WHERE only once. sep is empty before the first condition and AND
            ' after it, and AddWhereClause joins sep and the condition onto the query. A year of
            ' 1900 or earlier is treated as no date.
            If Strings.Len(dateDebut) > 0 Then
                If IsDate(dateDebut) Then
                    If CDate(dateDebut).Year > 1900 Then
                        If firstTime Then
                            req += " WHERE "
                            firstTime = False
                        End If
                        ' Jet date literals between # signs are read month first, hence mm/dd/yyyy
                        ' whatever the locale.
                        req = fonctionsCommunes.AddWhereClause(req, sep, "(dateEnvoi >=#" & VB6.Format(CDate(dateDebut), "mm/dd/yyyy") & "#)")
                        sep = "AND"
                    End If
                End If
            End If
            If Strings.Len(dateFin) > 0 Then
                If IsDate(dateFin) Then
                    If CDate(dateFin).Year > 1900 Then
                        If firstTime Then
                            req += " WHERE "
                            firstTime = False
                        End If
                        ' The end date is turned into an exclusive bound on the next day: a
                        ' dateFin of day D becomes dateEnvoi < D+1, so messages sent at any time
                        ' on D are kept.
                        req = fonctionsCommunes.AddWhereClause(req, sep, "(dateEnvoi <#" & VB6.Format(DateAdd(DateInterval.Day, 1, CDate(dateFin)), "mm/dd/yyyy") & "#)")
                        sep = "AND"
                    End If
                End If
            End If
            If indexTypeDoc >= 0 Then
                If firstTime Then
                    req += " WHERE "
                    firstTime = False
                End If
                req = fonctionsCommunes.AddWhereClause(req, sep, "typeCode = '" & typesDoc(indexTypeDoc).code & "'")
                sep = "AND"
            End If
            Dim rs As DAO.Recordset = db.OpenRecordset(req)

            While Not rs.EOF
                ' Id holds a table code and a number separated by a dot, such as 40.123. Only a
                ' two-part numeric id leads to a patient: getInfosDocument gives the document's
                ' idPatient (0 when the document is unknown), which getInfosPatientBaseIdent looks
                ' up.
                Dim keys() As String = videsinull(rs.Fields("Id")).Split(New Char() {"."c})

                Dim infosPat As donnpatass = Nothing
                If keys.Length = 2 Then
                    If IsNumeric(keys(0)) And IsNumeric(keys(1)) Then
                        ' associer ce msg à un pat :
                        Dim id_ps As Integer
                        Dim infosDoc As infosDocument = teleservices_dossier_patient.getInfosDocument(CInt(keys(0)), CInt(keys(1)))
                        If infosDoc Is Nothing Then
                            id_ps = 0
                        Else
                            id_ps = infosDoc.idPatient
                        End If
                        infosPat = teleservices_librairie.getInfosPatientBaseIdent(id_ps)
                    End If
                End If

                ' The filter tests the upper-case text NOM PRENOM: with nom abc and prenom Def the
                ' text is ABC DEF, which the filter c d matches. Rows without a patient are
                ' dropped whenever a filter is given.
                If patient.Length > 0 Then
                    If infosPat Is Nothing Then
                        rs.MoveNext()
                        Continue While
                    Else
                        Dim temp As String = infosPat.nom.ToUpper & " " & infosPat.prenom.ToUpper
                        If Not temp.Contains(patient.ToUpper) Then
                            rs.MoveNext()
                            Continue While
                        End If
                    End If
                End If

                Dim r As New infosMessage
                r.numMess = rs.Fields("numMess").Value
                r.criticite = zerosinull(rs.Fields("criticite"))
                r.dateMessage = videsinulldate(rs.Fields("dateEnvoi"))
                r.typeCodeMessage = videsinull(rs.Fields("typeCode"))
                If infosPat Is Nothing Then
                    r.nomNaissance = ""
                    r.prenom = ""
                    r.nir = ""
                Else
                    r.nomNaissance = infosPat.nom.ToUpper
                    r.prenom = infosPat.prenom
                    r.nir = infosPat.numeroimm
                End If
                r.uuid = videsinull(rs.Fields("uuid"))
                r.typeMessage = rs.Fields("extension").Value
                r.date_maj = videsinull(rs.Fields("date_maj"))
                r.commentaires = videsinull(rs.Fields("commentaires"))
                ' Every row from hprim is shown with statut Ajout and identPatient 0.
                r.statut = "Ajout"
                r.fichier = videsinull(rs.Fields("MessageId"))
                r.identPatient = 0
                retour.Add(r)
                rs.MoveNext()
            End While
            rs.Close()
        End If

        ' A folder counts as a message not yet filed when its name parses with the format below,
        ' its date lies within the day range, it contains entete.txt, and no hprim row has its
        ' name as MessageId.
        If nonIntegres Then
            ' on charge les message dossier non encore intégrés
            Dim racineHprim As String
            racineHprim = teleservices_dossier_patient.getHprimDirectory()
            Dim folders() As String = System.IO.Directory.GetDirectories(racineHprim)
            For Each folder As String In folders
                Dim dateren As Date
                Dim fichier As String = System.IO.Path.GetFileName(folder)
                ' The format has no hour field, and mm stands for minutes, so the parsed date has
                ' hour 0. Only an 18-digit name parses.
                If DateTime.TryParseExact(fichier,
                           "yyyyMMddmmssffffff",
                           System.Globalization.CultureInfo.InvariantCulture,
                           System.Globalization.DateTimeStyles.None,
                           dateren) Then
                    If Strings.Len(dateDebut) > 0 Then
                        If IsDate(dateDebut) Then
                            ' DateDiff in days compares calendar days only, so folders from the
                            ' start day and from the end day are kept.
                            If DateDiff(DateInterval.Day, CDate(dateDebut), dateren) < 0 Then
                                Continue For
                            End If
                        End If
                    End If
                    If Strings.Len(dateFin) > 0 Then
                        If IsDate(dateFin) Then
                            If DateDiff(DateInterval.Day, CDate(dateFin), dateren) > 0 Then
                                Continue For
                            End If
                        End If
                    End If
                    ' Windows accepts the forward slash as a separator, so this path resolves
                    ' inside the folder.
                    If Not IO.File.Exists(folder & "/entete.txt") Then
                        Continue For
                    End If
                    ' The folder name passed the parse above, so it holds only digits and can go
                    ' into the quoted literal as it is.
                    req = "select * From hprim where MessageId = '" & fichier & "'"

                    Dim newrs As DAO.Recordset = db.OpenRecordset(req)
                    If newrs.EOF Then
                        Dim sr As New System.IO.FileStream(folder & "/entete.txt", System.IO.FileMode.Open)

                        Dim contenuFichier As String = StreamUtil.GetStandardStringFromStream(sr, False)

                        'Pour être compatible avec les fichiers hprim enregistrés sur le réseau
                        Dim strEntete As String
                        strEntete = contenuFichier

                        ' Splitting on CR leaves the LF of each CRLF at the start of the next
                        ' piece, which the Replace calls below remove. The second piece gives the
                        ' sender and the third the subject.
                        Dim infEntete() As String = contenuFichier.Split(New Char() {vbCr})
                        ' getInformationsPatient is called on every header, including headers with
                        ' fewer than three pieces, which are not listed.
                        Dim infos_patient As Structures_publiques_services.INDIVIDU_INS = OutilsCDA.getInformationsPatient(infEntete)

                        If infEntete.Length > 2 Then
                            strEntete = infEntete(2).Replace(vbLf, "")
                            Dim r As New infosMessage
                            r.fichier = folder
                            r.numMess = fichier
                            r.dateMessage = dateren.ToString("dd/MM/yyyy")
                            r.typeCodeMessage = "Mail Simple"
                            r.objet = strEntete
                            r.emetteur = infEntete(1).Replace(vbLf, "")

                            r.nomNaissance = infos_patient.nom_naissance.ToUpper
                            r.prenom = infos_patient.prenom
                            r.nir = infos_patient.NirIndividu
                            retour.Add(r)
                        End If
                        sr.Close()
                    End If
                    newrs.Close()
                End If
            Next
        End If

        Return retour
    End Function


    ''' <summary>
    ''' The same listing as chargerListeMessagesTeltarex, but read from table historique and with no
    ''' folder scan, so nonIntegres has no effect here. A row with no document link still gets
    ''' patient data from its own nompatient, prenompatient, secupatient and dnaisspatient columns.
    ''' </summary>
    Public Function chargerListeMessagesIxraNix(nonLus As Boolean, lus As Boolean, nonIntegres As Boolean, dateDebut As String, dateFin As String, indexTypeDoc As Integer, patient As String) As List(Of infosMessage)
        Dim retour As New List(Of infosMessage)

        Dim db As DAO.Database
        db = teleservices_dossier_patient.getHprimDatabase()
        If db Is Nothing Then
            Return retour
        End If
        Dim firstTime As Boolean = True
        Dim sep As String = ""

        If nonLus Or lus Then
            Dim req As String = "SELECT * FROM historique"
            ' With both flags set, no lu filter is added. With only one set, lu = False or lu =
            ' true is added after WHERE.
            If nonLus And lus Then
                ' tout le monde
            Else
                If nonLus Then
                    If firstTime Then
                        req += " WHERE "
                        firstTime = False
                    End If
                    req += " lu = False"
                    firstTime = False
                    sep = "AND"
                End If
                If lus Then
                    If firstTime Then
                        req += " WHERE "
                        firstTime = False
                    End If
                    req += " lu = true"
                    sep = "AND"
                End If
            End If
            If Strings.Len(dateDebut) > 0 Then
                If IsDate(dateDebut) Then
                    If CDate(dateDebut).Year > 1900 Then
                        If firstTime Then
                            req += " WHERE "
                            firstTime = False
                        End If
                        req = fonctionsCommunes.AddWhereClause(req, sep, "(date >=#" & VB6.Format(CDate(dateDebut), "mm/dd/yyyy") & "#)")
                        sep = "AND"
                    End If
                End If
            End If
            If Strings.Len(dateFin) > 0 Then
                If IsDate(dateFin) Then
                    If CDate(dateFin).Year > 1900 Then
                        If firstTime Then
                            req += " WHERE "
                            firstTime = False
                        End If
                        req = fonctionsCommunes.AddWhereClause(req, sep, "(date <#" & VB6.Format(DateAdd(DateInterval.Day, 1, CDate(dateFin)), "mm/dd/yyyy") & "#)")
                        sep = "AND"
                    End If
                End If
            End If
            If indexTypeDoc >= 0 Then
                If firstTime Then
                    req += " WHERE "
                    firstTime = False
                End If
                req = fonctionsCommunes.AddWhereClause(req, sep, "typeCode = '" & typesDoc(indexTypeDoc).code & "'")
                sep = "AND"
            End If
            Dim rs As DAO.Recordset = db.OpenRecordset(req)

            While Not rs.EOF
                Dim keys() As String = videsinull(rs.Fields("ID")).Split(New Char() {"."c})

                Dim infosPat As donnpatass = Nothing
                If keys.Length = 2 Then
                    If IsNumeric(keys(0)) And IsNumeric(keys(1)) Then
                        ' associer ce msg à un pat :
                        Dim infosDoc As infosDocument = teleservices_dossier_patient.getInfosDocument(CInt(keys(0)), CInt(keys(1)))
                        Dim id_ps As Integer = 0
                        If Not infosDoc Is Nothing Then
                            id_ps = infosDoc.idPatient
                        End If
                        infosPat = teleservices_librairie.getInfosPatientBaseIdent(id_ps)
                    End If
                End If
                ' Falls back on the names stored in the row itself, used only when the row's
                ' nompatient is not empty.
                If infosPat Is Nothing Then
                    ' correspondance
                    If videsinull(rs.Fields("nompatient")).Length > 0 Then
                        infosPat = New donnpatass
                        infosPat.nom = videsinull(rs.Fields("nompatient"))
                        infosPat.prenom = videsinull(rs.Fields("prenompatient"))
                        infosPat.numeroimm = videsinull(rs.Fields("secupatient"))
                        infosPat.datenais = videsinull(rs.Fields("dnaisspatient"))
                    End If
                End If

                If patient.Length > 0 Then
                    If infosPat Is Nothing Then
                        rs.MoveNext()
                        Continue While
                    Else
                        Dim temp As String = infosPat.nom.ToUpper & " " & infosPat.prenom.ToUpper
                        If Not temp.Contains(patient.ToUpper) Then
                            rs.MoveNext()
                            Continue While
                        End If
                    End If
                End If

                Dim r As New infosMessage
                r.numMess = rs.Fields("numero").Value
                'Récupère la criticite pour afficher l'image
                If videsinull(rs.Fields("criticite")).Length > 0 Then
                    r.criticite = rs.Fields("criticite").Value
                End If
                Dim dat1 As Date = rs.Fields("date").Value
                Dim dat2 As Date = rs.Fields("heure").Value
                ' The day comes from the date column and the time from the heure column: day D and
                ' 14:05:30 give D at 14:05:30. A Null in either column raises an error that ends
                ' the listing.
                r.dateMessage = New Date(dat1.Year, dat1.Month, dat1.Day, dat2.Hour, dat2.Minute, dat2.Second)
                r.typeCodeMessage = videsinull(rs.Fields("typeCode"))
                If infosPat Is Nothing Then
                    r.nomNaissance = ""
                    r.prenom = ""
                    r.nir = ""
                Else
                    r.nomNaissance = infosPat.nom.ToUpper
                    r.prenom = infosPat.prenom
                    r.nir = infosPat.numeroimm
                End If
                r.date_maj = videsinull(rs.Fields("date_maj"))
                r.commentaires = videsinull(rs.Fields("commentaires"))
                ' statut shows the Mdest column, which integrerMessageDeRS treats as the action
                ' type, such as Modification or Suppression.
                r.statut = videsinull(rs.Fields("Mdest"))
                r.uuid = videsinull(rs.Fields("uuid"))
                r.emetteur = videsinull(rs.Fields("Emetteur"))
                r.objet = videsinull(rs.Fields("sujetmessage"))
                r.fichier = videsinull(rs.Fields("fichier"))
                r.identPatient = zerosinull(rs.Fields("Patient"))
                r.traite = rs.Fields("dansFM").Value
                r.lu = rs.Fields("lu").Value
                retour.Add(r)
                rs.MoveNext()
            End While
            rs.Close()
        End If

        Return retour
    End Function

    ''' <summary>
    ''' Files the message of one historique row into the patient database. It returns True only when
    ''' the row is updated with the patient at the end. Declining to re-file, choosing no patient, a
    ''' filing error or declining the inbox update all return False. The steps run in this order:
    ''' confirm re-filing, load the integ_ fields, pick the patient, read the sender settings, file
    ''' the attachment, purge rows with the same uuid, file mail attachments, update the row.
    ''' </summary>
    Public Function integrerMessageDeRS(ByRef rshis As DAO.Recordset) As Boolean
        Dim majBoiteReception As Boolean
        Dim qrep As MsgBoxResult

        Dim chemicorres As String
        Dim statutint As String = ""

        Dim integrationOk As Boolean

        ' A row already marked dansfm asks before filing again, and any answer other than Yes ends
        ' the method here.
        If rshis.Fields("dansfm").Value = True Then
            If MsgBox("Ce fichier a déjà été intégré dans IxraNix." & vbCrLf & vbCrLf & "Voulez-vous l'intégrer une nouvelle fois ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, titreModuleCommunication) <> MsgBoxResult.Yes Then
                integrerMessageDeRS = False
                Exit Function
            End If
        End If

        Dim chemin_nom As String

        chemin_nom = Trim(videsinull(rshis.Fields("fichier")))

        ' ouvrirBaseIxraNix has to run first, because it sets integ_bd and aj_repertoire_data,
        ' which the attachment handling below uses.
        Call ouvrirBaseIxraNix()

        integ_secu = videsinull(rshis.Fields("secupatient"))
        integ_dnaiss = videsinull(rshis.Fields("dnaisspatient"))
        integ_nom = videsinull(rshis.Fields("nompatient"))
        integ_prenom = videsinull(rshis.Fields("prenompatient"))
        integ_ct = videsinull(rshis.Fields("contenttype"))
        integ_cd = videsinull(rshis.Fields("contentdescription"))
        integ_nouveaupatient = False
        integ_identifiant = 0
        If videsinull(rshis.Fields("contenu")).Length = 0 Then
            integ_numMess = ""
        Else
            integ_numMess = videsinull(rshis.Fields("numero"))
        End If
        ' A row without a patient opens the integ dialog modally. If the dialog leaves
        ' integ_identifiant at 0, the next test ends the method.
        If zerosinull(rshis.Fields("patient")) = 0 Then

            Dim formInteg As New integ()
            formInteg.ShowDialog()
        Else
            integ_identifiant = zerosinull(rshis.Fields("patient"))
        End If

        If integ_identifiant = 0 Then
            integrerMessageDeRS = False
            Exit Function
        End If

        Log("     Intégration dans IxraNix du fichier : " & rshis.Fields("fichier").Value)

        Dim pramedecin, pralaboratoire, pratypeMess As String
        Dim valeurIni As String
        Dim numMed As String
        Dim lu As Integer

        valeurIni = New String(" "c, 255)
        ' The national id is read from hprimIni only to be logged.
        lu = GetPrivateProfileString("MsSante", "nationalId", "", valeurIni, 255, hprimIni)
        numMed = Strings.Left(valeurIni, lu)
        If numMed.Length > 0 Then
            Log("          Par Médecin num : " & numMed)
        End If

        Log("          Patient : " & integ_nom & " " & integ_prenom)
        Log("          No de Sécu : " & integ_secu)
        Log("          Date de naissance: " & integ_dnaiss)

        pralaboratoire = Trim(videsinull(rshis.Fields("Emetteur")))
        pramedecin = Trim(videsinull(rshis.Fields("Ldest")))
        pratypeMess = Trim(videsinull(rshis.Fields("Mdest")))

        ' Both per-sender settings are looked up with Emetteur, Ldest and Mdest in the labo,
        ' cab and med positions. ModeObjetConsult defaults to "0", which makes
        ' CreerObjetIxraNixDansConsult do nothing.
        Dim modeObjConsult As Short = LireParametreLCM(pralaboratoire, pramedecin, pratypeMess, "ModeObjetConsult", "0")
        ' The setting counts as on only when its text equals True, in any case under Option
        ' Compare Text. The default "" and a missing parametres row both give False.
        Dim GenererBio As Boolean = IIf(LireParametreLCMKermed(KermedDb, Trim(videsinull(rshis.Fields("Emetteur"))), Trim(videsinull(rshis.Fields("Ldest"))), Trim(videsinull(rshis.Fields("Mdest"))), "genererbio", "") = "True", True, False)

        integrationOk = True
        ' A "Suppression" row files no attachment. integrationOk stays True so that the removal
        ' below still runs.
        If Videsinull(rshis.Fields("Mdest")) = "Suppression" Then
        Else
            ' genererlignehistorique is False, so TraitementPieceJointeHPRIM updates this row,
            ' numero, instead of creating a new one. statutint receives the result text, which
            ' later goes into the row's statut.
            integrationOk = TraitementPieceJointeHPRIM(Videsinull(rshis.Fields("fichier")), integ_bd, KermedDb, True, integ_identifiant, Videsinull(rshis.Fields("sujetmessage")), "", "", videsinull(rshis.Fields("contenttype")), videsinull(rshis.Fields("contentdescription")), False, statutint, rshis.Fields("numero").Value, modeObjConsult, GenererBio, Nothing)
        End If


        If integrationOk = False Then
            MsgBox("Une erreur s'est produite pendant l'intégration de ce fichier dans IxraNix.", MsgBoxStyle.Critical, titreModuleCommunication)
        Else

            If Videsinull(rshis.Fields("Mdest")).Length > 0 Then
                Log("          Type d'Action : " & Videsinull(rshis.Fields("Mdest")))
            End If

            ' For a modification or a removal, every other history row with the same uuid is
            ' removed together with what it filed. For an id 40.N, that is BioExamen row N and its
            ' BioLigneExamen lines. In every case, it also includes the correspondance rows whose
            ' nomfichier equals that row's Fichier. The uuid is traiterMessage.CDAEnCours root and
            ' extension joined by a dot, and the row numbered aj_numero_historique is excluded.
            If Videsinull(rshis.Fields("Mdest")) = "Modification" Or Videsinull(rshis.Fields("Mdest")) = "Suppression" Then
                ' une suppression de bio a été envoyée par teltarex, on cherche tous les messages stockés localement avec ce même uuid
                Dim rss As DAO.Recordset
                rss = KermedDb.OpenRecordset("Select * FROM historique WHERE numero <> " & aj_numero_historique & " AND uuid = '" & Replace(traiterMessage.CDAEnCours.idCDARoot & "." & traiterMessage.CDAEnCours.idCDAExtension, "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenDynaset)
                While (Not rss.EOF)
                    ' on supprime les bio pointées puis les informations elle-même
                    Dim nomidentifiant As String = videsinull(rss.Fields("id"))
                    ' The string "." is converted to the character '.': 40.17 gives 40 and 17, and
                    ' an id without a dot gives one part and is skipped.
                    Dim tableidentifiant() As String = nomidentifiant.Split(".")
                    If tableidentifiant.Length > 1 Then
                        If tableidentifiant(0) = "40" Then
                            ' bio
                            integ_bd.Execute("Delete * FROM BioLigneExamen WHERE id_exam = " & tableidentifiant(1))
                            Dim rs As DAO.Recordset = integ_bd.OpenRecordset("Select * FROM BioExamen WHERE id_ex = " & tableidentifiant(1))
                            If Not rs.EOF Then rs.Delete()
                            rs.Close()
                        End If
                    End If
                    integ_bd.Execute("Delete * FROM correspondance WHERE nomfichier = '" & Replace(videsinull(rss.Fields("Fichier")), "'", "''") & "'")
                    ' The deleted row stays current after Delete, so MoveNext is needed to reach
                    ' the next match.
                    rss.Delete()
                    rss.MoveNext()
                End While
                rss.Close()
            End If

            ' When the subject equals AUTO, contenttype carries the name of the received message
            ' folder, which TraitementToutesPiecesJointesAPICRYPT searches for attachments.
            If Videsinull(rshis.Fields("sujetmessage")) = id_sujet_auto Then
                chemicorres = Videsinull(rshis.Fields("contenttype"))
                TraitementToutesPiecesJointesAPICRYPT(chemicorres, integ_bd, integ_identifiant, modeObjConsult)
            End If

            ' A patient created during this filing is written back without asking; for an existing
            ' patient, the user decides.
            If integ_nouveaupatient Then
                majBoiteReception = True
            Else
                qrep = MsgBox("L'intégration de ce fichier dans IxraNix a été effectuée correctement." & vbCrLf & vbCrLf & "Désirez-vous mettre à jour la boite de réception avec les informations du dossier patient ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, titreModuleCommunication)
                If qrep = MsgBoxResult.Yes Then
                    majBoiteReception = True
                Else
                    majBoiteReception = False
                End If
            End If

            If majBoiteReception Then
                rshis.Edit()
                rshis.Fields("secupatient").Value = integ_secu
                rshis.Fields("dnaisspatient").Value = NullSiVide(integ_dnaiss)
                'On remet les propriétés si le patient existait déjà et a été sélectionner au moment de l'intégration
                rshis.Fields("nompatient").Value = integ_nom
                rshis.Fields("prenompatient").Value = integ_prenom
                rshis.Fields("patient").Value = integ_identifiant
                'Mise à jour du statut pour le tri dans la boîte de réception par statut
                rshis.Fields("statut").Value = statutint
                ' etat 0 and dansfm True mark the row as filed, so the next attempt on it asks for
                ' confirmation.
                rshis.Fields("etat").Value = 0
                rshis.Fields("dansfm").Value = True
                rshis.Update(1, False)
                integrerMessageDeRS = True
            End If

        End If 'integrationOk = False Then

        Log("     Fin de l'intégration du fichier")
    End Function



    ''' <summary>
    ''' Returns the first logical line of str without its line-end characters and removes that line
    ''' from str, which is ByRef, so repeated calls walk through a text. lireLigne builds the
    ''' returned text and longueurLigneLue counts the characters consumed; both treat an = before a
    ''' line end as a join. Example: A=, CR, LF, B, CR, LF returns AB and empties str; AB, CR, LF,
    ''' CD returns AB and leaves CD.
    ''' </summary>
    Public Function lireLigneD(ByRef str As String) As String

        lireLigneD = lireLigne(str)
        Dim longueurLue As Integer = longueurLigneLue(str)
        If str.Length > longueurLue Then
            ' When the consumed part ends with CR and an LF follows, that LF is skipped too, so
            ' CRLF text does not leave an LF at the start of str. A text without any line end is
            ' returned whole, and str becomes empty.
            If str.Chars(longueurLue - 1) = Chr(13) And str.Chars(longueurLue) = Chr(10) Then
                str = str.Substring(longueurLue + 1)
            Else
                str = str.Substring(longueurLue)
            End If
        Else
            str = ""
        End If
        lireLigneD = lireLigneD.Replace(vbCr, "")
        lireLigneD = lireLigneD.Replace(vbLf, "")
        lireLigneD = lireLigneD.Replace(vbCrLf, "")

    End Function

    ''' <summary>
    ''' Copies characters up to and including the first CR or LF, which ends the line. An = just
    ''' before a line end marks a soft break: the = is removed, an LF that follows a CR is skipped,
    ''' and reading goes on with the next line. So A=, CR, LF, B, CR gives A, B and CR. With no line
    ''' end, the whole string is returned.
    ''' </summary>
    Public Function lireLigne(str As String) As String
        Dim retG As String = ""
        For i = 0 To str.Length - 1
            If str.Chars(i) = Chr(13) Or str.Chars(i) = vbCrLf Or str.Chars(i) = vbLf Then
                Dim omettreFinLigne As Boolean = False
                If i > 0 Then
                    If str.Chars(i - 1) = "=" Then
                        omettreFinLigne = True
                        ' The = has already been appended to retG, so it is cut off here.
                        retG = retG.Substring(0, retG.Length - 1)
                        If i < str.Length - 1 Then
                            If str.Chars(i + 1) = Chr(10) Then
                                ' on saute le 13 10
                                i += 1
                            End If
                        End If
                    End If
                End If
                If omettreFinLigne = False Then
                    ' The line end stays in the result, and lireLigneD removes it.
                    retG += str.Chars(i)
                    Exit For
                End If
            Else
                retG += str.Chars(i)
            End If
        Next
        lireLigne = retG
    End Function

    ''' <summary>
    ''' Counts the characters lireLigne consumes, line end included, following the same soft-break
    ''' rule, and returns the full length when there is no line end. For AB, CR, LF it returns 3,
    ''' and lireLigneD extends that to 4 to skip the LF.
    ''' </summary>
    Private Function longueurLigneLue(str As String) As Integer
        For i As Integer = 0 To str.Length - 1
            If str.Chars(i) = Chr(13) Or str.Chars(i) = Chr(10) Then
                If i > 0 AndAlso str.Chars(i - 1) = "="c Then
                    If i < str.Length - 1 AndAlso str.Chars(i + 1) = Chr(10) Then i += 1
                Else
                    Return i + 1
                End If
            End If
        Next
        Return str.Length
    End Function

    ''' <summary>
    ''' Trims the text, then removes a leading DR, DR. or DOCTEUR title in any case. The tests run
    ''' in that order, each on the result of the one before, so dr dr. X gives X. A name with no
    ''' title is returned trimmed.
    ''' </summary>
    Public Function extrait_docteur(ByRef chaine As String) As String
        'Le titre du docteur est enlevé
        Dim retG As String = Trim(chaine)
        If UCase(Strings.Left(retG, 3)) = "DR " Then
            retG = Mid(retG, 4)
        End If
        If UCase(Strings.Left(retG, 4)) = "DR. " Then
            retG = Mid(retG, 5)
        End If
        If UCase(Strings.Left(retG, 8)) = "DOCTEUR " Then
            retG = Mid(retG, 9)
        End If
        Return retG
    End Function

    ''' <summary>
    ''' Reads the patient block of one message in an HPRIM result text into the module's patient
    ''' fields by position: name, first name, two address lines, postcode and town, birth date, NIR,
    ''' sampling date, laboratory and doctor. It then looks up the matching patient and loads
    ''' table_pat. contenuFichier is ByVal, so the caller's text is not consumed. noMess counts
    ''' messages from 1.
    ''' </summary>
    Public Sub infosPatient(ByVal contenuFichier As String, ByRef noMess As Double)
        Dim niem As Double
        Dim ligneLue As String

        ' For the second and later messages of a file, lines are skipped until niem reaches
        ' finResult(noMess - 1). That count must be a whole number of at least 1, because niem
        ' is compared only after the first read. When finResult has fewer than noMess
        ' entries, nothing is skipped.
        If noMess > 1 Then
            Do
                If finResult.Length < noMess Then
                    Exit Do
                End If
                System.Windows.Forms.Application.DoEvents()
                niem = niem + 1
                ligneLue = lireLigneD(contenuFichier)
            Loop Until niem = finResult(noMess - 1)
        End If

        ' The first line read is discarded and the second is taken as the name. When that line is
        ' empty, longer than 100 characters or numeric, the following line is used instead, which
        ' shifts every later field down by one line.
        nomPatient = lireLigneD(contenuFichier)
        nomPatient = lireLigneD(contenuFichier)
        nomPatient = Trim(nomPatient)
        If nomPatient.Length = 0 Or nomPatient.Length > 100 Or IsNumeric(nomPatient) Then
            nomPatient = lireLigneD(contenuFichier)
        End If

        prenomPatient = videsinothing(lireLigneD(contenuFichier))
        adrPatient = ""

        'ligne d'adresse 1
        ligneLue = lireLigneD(contenuFichier)
        adrPatient = adrPatient + ligneLue
        'ligne d'adresse 2
        ligneLue = lireLigneD(contenuFichier)
        ' The two address lines are joined with " ; " even when the second is empty: 1 RUE X and
        ' an empty line give "1 RUE X ; ".
        adrPatient = adrPatient + " ; " + ligneLue
        'ligne d'adresse 3 : code postal + ville
        ligneLue = lireLigneD(contenuFichier)
        ' The postcode is the first five characters and the town starts at the seventh, the sixth
        ' being the separator: 75001 PARIS gives 75001 and PARIS.
        CPPatient = Left(ligneLue, 5)
        VillePatient = Mid(ligneLue, 7)
        dateNaissPatient = lireLigneD(contenuFichier)
        ' Spaces are removed from the NIR, so a number written in groups is stored as one run of
        ' digits.
        nirPatientHPRIM = lireLigneD(contenuFichier).Replace(" ", "") 'NIR
        datePreleve = lireLigneD(contenuFichier)
        ' The first of these two reads is discarded, and the second line is kept as the sampling
        ' date.
        datePreleve = lireLigneD(contenuFichier)
        laboHPRIM = lireLigneD(contenuFichier)
        ' Keeps what follows the first space. InStr returns 0 when there is no space, so Mid
        ' starts at 1 and the whole line is kept. Example: 12 LABO X gives LABO X.
        laboHPRIM = Mid(laboHPRIM, InStr(laboHPRIM, " ") + 1)
        medecinHPRIM = lireLigneD(contenuFichier)
        medecinHPRIM = Mid(medecinHPRIM, InStr(medecinHPRIM, " ") + 1)

        medecinHPRIM = extrait_docteur(medecinHPRIM)
        nomPatient = videsinothing(nomPatient)

        nomNaissancePatient = nomPatient
        Dim numpat As Integer

        ' The block carries only one name, so it is passed as both birth name and used name.
        ' table_pat follows whatever number getNumPatient returns.
        numpat = teleservices_dossier_patient.getNumPatient(nomNaissancePatient, nomPatient, prenomPatient, dateNaissPatient, "")
        table_pat = teleservices_dossier_patient.getRecordsetPatient(numpat)

    End Sub

    ''' <summary>
    ''' Files one received attachment for patient identpatient and records the result in historique;
    ''' the content type ct chooses the destination. Letters and operative reports go to their own
    ''' tables. A whole message folder or a ZIP goes to traiterMessage. An XML file carrying an
    ''' embedded file is replaced by that file, and anything else becomes a correspondance, with an
    ''' optional consultation object and biology filing. genererlignehistorique chooses between
    ''' adding a history row and updating row NoHistoAmodifier.
    ''' </summary>
    Public Function TraitementPieceJointeHPRIM(
            ByVal pj_hprim As String,
            ByRef dbixranix As DAO.Database,
            ByRef dbkermed As DAO.Database,
            ByVal integrerdansfm As Boolean,
            ByVal identpatient As Integer,
            ByVal sujet As String, ByVal from As String, ByVal Dest As String, ByVal ct As String, ByVal cd As String, ByVal genererlignehistorique As Boolean, ByRef resultintegration As String, ByVal NoHistoAmodifier As Integer, ByVal ModObjConsult As Short, ByVal GenererBIO As Boolean, Optional ByVal dateFichier As Date = Nothing) As Boolean

        Dim rscorres As DAO.Recordset, rschisto As DAO.Recordset
        Dim nocorres As Integer
        Dim chemicorres As String

        Dim pj_hrpim_copy As String = ""
        Dim ancien_hprim As String = teleservices_dossier_patient.getHprimDirectory()
        ' String.Contains is a .NET method, so this test is case-sensitive despite Option Compare
        ' Text. For a file inside the HPRIM folder, a flattened name is prepared: folder C:\H and
        ' file C:\H\123\doc.pdf give C:\H\__123doc.pdf. It replaces the original only when the
        ' original path no longer exists and the flattened one does.
        If pj_hprim.Contains(ancien_hprim) Then
            pj_hrpim_copy = ancien_hprim.Substring(0, ancien_hprim.Length)
            If pj_hrpim_copy(ancien_hprim.Length - 1) <> "\" Then
                pj_hrpim_copy += "\"
            End If
            pj_hrpim_copy += "__"
            pj_hrpim_copy += pj_hprim.Substring(ancien_hprim.Length).Replace("/", "").Replace("\", "")
        End If
        If Not System.IO.Directory.Exists(pj_hprim) And Not IO.File.Exists(pj_hprim) Then
            If System.IO.Directory.Exists(pj_hrpim_copy) Or IO.File.Exists(pj_hrpim_copy) Then
                pj_hprim = pj_hrpim_copy
            End If
        End If
        Dim erreur As Integer
        Dim sTmp As New VB6.FixedLengthString(255)
        Dim typedoc As String
        Dim numstatuts As Structures_publiques_services.statutIdentite
        Dim pjEstDossier As Boolean
        Log("Type Fichier = " & ct)

        ' With transaction=1 in [options], the database writes of this call run in one engine
        ' transaction, and each exit path reads the same setting again to commit or roll back.
        ' File copies are not part of the transaction and stay after a rollback.
        If GetPrivateProfileInt("options", "transaction", 0, Filenameini) = 1 Then
            Log("transaction")
            DAODBEngine_definst.BeginTrans()
        End If

        ' The most recent StatutINS row, by DateVerif, gives the identity status; without dbaseDMP
        ' or a matching row, the status stays inconnu. Only VIDE_CERTIFIEE has an effect below: it
        ' sets the correspondence type to 9999.
        numstatuts = Structures_publiques_services.statutIdentite.inconnu
        If Not dbaseDMP Is Nothing Then
            Dim rss = dbaseDMP.OpenRecordset("Select * FROM StatutINS WHERE idPatient = " & identpatient & " ORDER BY DateVerif DESC")
            If Not rss.EOF Then
                numstatuts = rss.Fields("StatutIns").Value
            End If
            rss.Close()
        End If

        pjEstDossier = False
        Try
            ' Content types are compared in lower case. The folder type returns True with no
            ' filing, no history update and no commit; if a transaction was started, it is rolled
            ' back.
            If LCase(ct) = "application/dossier-ixranix" Then
                'Si c'est un dossier il a probablement été intégré lors de la création de patient
                If GetPrivateProfileInt("options", "transaction", 0, Filenameini) = 1 Then
                    DAODBEngine_definst.Rollback()
                End If
                Return True
            ElseIf LCase(ct) = "application/courrier-ixranix" Then
                typedoc = "Courrier IxraNix"
                If integrerdansfm Then
                    rscorres = dbixranix.OpenRecordset("select * from courrier order by identcourrier", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                    If rscorres.EOF Then
                        nocorres = 1
                    Else
                        rscorres.MoveLast()
                        ' The next number is the highest identcourrier plus 1, or 1 on an empty
                        ' table. The C.R.O. and correspondence branches apply the same rule to
                        ' their own tables.
                        nocorres = (rscorres.Fields("identcourrier").Value) + 1
                    End If
                    rscorres.AddNew()
                    erreur = GetPrivateProfileString("path", "courrier", "c:\ixranix\courrier\", sTmp.Value, 255, ixranixini)
                    chemicorres = Strings.Left(sTmp.Value, erreur)
                    If Strings.Right(chemicorres, 1) <> "\" Then chemicorres = chemicorres & "\"
                    ' The copy is named "FH", then the id on six digits, then the last four
                    ' characters of the source. Example: id 42 and "lettre.pdf" give
                    ' "FH000042.pdf". The folder comes from ixranixini and defaults to
                    ' c:\ixranix\courrier\.
                    chemicorres = chemicorres & "FH" & VB6.Format(nocorres, "000000") & Strings.Right(pj_hprim, 4)
                    FileCopy(pj_hprim, chemicorres)
                    rscorres.Fields("identcourrier").Value = nocorres
                    rscorres.Fields("identifiant").Value = identpatient
                    rscorres.Fields("nomfichier").Value = chemicorres
                    rscorres.Fields("nom").Value = TITRE_COURRIER_HPRIM & Today.ToString("dd/MM/yyyy")
                    ' ttx stores the program Windows associates with the copied file, or "" when
                    ' none is found.
                    rscorres.Fields("ttx").Value = findexename(chemicorres)
                    rscorres.Update(1, False)
                    rscorres.Close()
                    resultintegration = "OK (Courriers)"
                    Log("               Intégration dans IxraNix : " & resultintegration)
                End If
            ElseIf LCase(ct) = "application/cro-ixranix" Then
                typedoc = "C.R.O. IxraNix"
                If integrerdansfm Then

                    Log("integration dans fm  CRO")

                    rscorres = dbixranix.OpenRecordset("select * from cro order by identcro", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                    If rscorres.EOF Then
                        nocorres = 1
                    Else
                        rscorres.MoveLast()
                        nocorres = (rscorres.Fields("identcro").Value) + 1
                    End If
                    rscorres.AddNew()
                    erreur = GetPrivateProfileString("path", "cro", "c:\ixranix\cro\", sTmp.Value, 255, ixranixini)
                    chemicorres = Strings.Left(sTmp.Value, erreur)

                    If Strings.Right(chemicorres, 1) <> "\" Then chemicorres = chemicorres & "\"
                    ' The copy is named the same way as the letter copy, keeping only the last
                    ' four characters of the source: id 42 and a source ending in .docx give
                    ' FH000042docx.
                    chemicorres = chemicorres & "FH" & VB6.Format(nocorres, "000000") & Strings.Right(pj_hprim, 4)
                    FileCopy(pj_hprim, chemicorres)

                    rscorres.Fields("identcro").Value = nocorres
                    rscorres.Fields("identifiant").Value = identpatient
                    rscorres.Fields("nomfichier").Value = chemicorres
                    rscorres.Fields("nom").Value = TITRE_CRO_HPRIM & Today.ToString("dd/MM/yyyy")
                    rscorres.Fields("ttx").Value = findexename(chemicorres)
                    rscorres.Update(1, False)
                    rscorres.Close()
                    resultintegration = "OK (C.R.O.)"
                    Log("               Intégration dans IxraNix : " & resultintegration)
                End If
            Else
                ' typedoc only labels the history row. Every type that reaches this Else is filed
                ' the same way.
                If LCase(ct) = "application/x-hprimnet" Then
                    typedoc = "Résultat d'examen"
                ElseIf LCase(ct) = "application/correspondance-ixranix" Then
                    typedoc = "Correspondance IxraNix"
                ElseIf Left(LCase(cd), 7) = "ixranix" Then
                    typedoc = "Fichier IxraNix"
                Else
                    typedoc = "Fichier"
                End If

                'GESTION AVATAR...
                If integrerdansfm Then
                    ' A folder is handed to interpreteMessageDossierLoc with the patient forced
                    ' and aj_numero_historique set to the row being filed. The method then commits
                    ' and returns True, so the history update below does not run and the folder is
                    ' not removed here.
                    If System.IO.Directory.Exists(pj_hprim) Then
                        pjEstDossier = True
                        traiterMessage.forcerIdentPatientCDA = identpatient
                        aj_numero_historique = NoHistoAmodifier
                        traiterMessage.interpreteMessageDossierLoc(pj_hprim, False)
                        If GetPrivateProfileInt("options", "transaction", 0, Filenameini) = 1 Then
                            DAODBEngine_definst.CommitTrans()
                        End If
                        Return True
                    End If
                    ' For an .xml file, getBinaryFileFromCDA is tried first. When it finds a
                    ' document, the stream is rewound, because that call has read it. The file to
                    ' store then becomes a temporary file created from the CDA bytes, with the CDA
                    ' title as subject and its date as the file date. A later Kill in this method
                    ' then targets that temporary file.
                    If pj_hprim.Length > 3 Then
                        If Right(pj_hprim, 3).ToUpper = "XML" Then
                            Dim objFileStream As New System.IO.FileStream(pj_hprim, System.IO.FileMode.Open)
                            Dim docCDA As DMPLibrary.Tools.CDAReader.CDAFile = DMPLibrary.Tools.CDAReader.getBinaryFileFromCDA(objFileStream)
                            If Not docCDA Is Nothing Then
                                objFileStream.Position = 0
                                Dim bytes() As Byte = StreamUtil.GetBytesFromStream(objFileStream)
                                pj_hprim = CDAReader.createFichierTempFromCDA(bytes)
                                sujet = docCDA.titre
                                dateFichier = docCDA.dateCDA
                            End If
                            objFileStream.Close()
                        ElseIf Right(pj_hprim, 3).ToUpper = "ZIP" Then
                            traiterMessage.forcerIdentPatientCDA = identpatient
                            aj_numero_historique = NoHistoAmodifier
                            Dim retourZip As Boolean = traiterMessage.traiteCDAZip(pj_hprim)
                            If GetPrivateProfileInt("options", "transaction", 0, Filenameini) = 1 Then
                                DAODBEngine_definst.CommitTrans()
                            End If
                            Return retourZip
                        End If
                    End If

                    rscorres = dbixranix.OpenRecordset("select * from correspondance order by identcorrespondance", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                    If rscorres.EOF Then
                        nocorres = 1
                    Else
                        rscorres.MoveLast()
                        nocorres = (rscorres.Fields("identcorrespondance").Value) + 1
                    End If
                    ' The extension comes from GetExtension here, so it keeps the dot and can
                    ' be of any length, unlike the courrier and C.R.O. copies. Files go to
                    ' aj_repertoire_data, which ouvrirBaseIxraNix sets.
                    chemicorres = aj_repertoire_data & "FH" & VB6.Format(nocorres, "000000") & System.IO.Path.GetExtension(pj_hprim)
                    Log("Integrer dans fm corres origine = " & pj_hprim & " , dest = " & chemicorres)
                    rscorres.AddNew()
                    ' The copy is made before the row is saved, so if the save fails the copy
                    ' stays in aj_repertoire_data.
                    FileCopy(pj_hprim, chemicorres)
                    rscorres.Fields("identcorrespondance").Value = nocorres
                    rscorres.Fields("identifiant").Value = identpatient
                    rscorres.Fields("nomfichier").Value = chemicorres

                    'Ajouter la date de l'envoi du message et non la date du jour
                    sujet = sujet.Replace(vbLf, "")
                    ' Line feeds and the XDM/1.0/DDM+ marker are removed from the subject before
                    ' it becomes the displayed name.
                    sujet = sujet.Replace("XDM/1.0/DDM+", "")

                    ' A Date parameter left at Nothing holds DateTime.MinValue, so a result of 0
                    ' means no date was given, and today is used.
                    If DateTime.Compare(dateFichier, Nothing) = 0 Then
                        dateFichier = Today
                    End If

                    ' With a subject, the name is the subject, du and the date. Without one, HPRIM
                    ' results and other files each get their own title before the date.
                    If sujet.Length > 0 Then
                        rscorres.Fields("nom").Value = sujet & " du " & dateFichier.ToString("dd/MM/yyyy")
                    Else
                        If Strings.LCase(ct) = "application/x-hprimnet" Then
                            rscorres.Fields("nom").Value = TITRE_FICHIER_HPRIM & dateFichier.ToString("dd/MM/yyyy")
                        Else
                            rscorres.Fields("nom").Value = TITRE_FICHIER_NON_HPRIM & dateFichier.ToString("dd/MM/yyyy")
                        End If
                    End If

                    rscorres.Fields("datemaj").Value = System.DateTime.Now
                    If numstatuts = Structures_publiques_services.statutIdentite.VIDE_CERTIFIEE Then
                        rscorres.Fields("type").Value = 9999
                    End If
                    rscorres.Update(1, False)
                    rscorres.Close()

                    ' Called with the number just saved, so the object's nomfichier refers to this
                    ' correspondence.
                    CreerObjetIxraNixDansConsult(ModObjConsult, dbixranix, identpatient, nocorres)

                    'GENERATION BIOLOGIE
                    If GenererBIO Then
                        ' Mettre à jour la ligne historique on met à jour le patient si nouveau patient
                        rschisto = dbkermed.OpenRecordset("select * from historique where numero = " & NoHistoAmodifier)
                        ' The history row gets the patient before the biology filing, which
                        ' receives the same history number and correspondence number. If
                        ' BioIntegerDansIxraNix returns False, the filing still succeeds and is
                        ' reported as correspondence only.
                        If Not rschisto.EOF Then
                            rschisto.Edit()
                            rschisto.Fields("patient").Value = identpatient
                            rschisto.Update(1, False)
                        End If
                        rschisto.Close()

                        'GENERATION BIOLOGIE AVEC COMM
                        Dim retour As Boolean = biologie.BioIntegerDansIxraNix(dbkermed, dbixranix, NoHistoAmodifier, nocorres, medPrescripteurBio)
                        If retour Then
                            resultintegration = "OK (Biologie, Corresp.)"
                        Else
                            resultintegration = "OK (Correspondances)"
                        End If
                        Log("               Intégration dans IxraNix : " & resultintegration)
                    Else
                        resultintegration = "OK (Correspondances)"
                        Log("               Intégration dans IxraNix : " & resultintegration)
                    End If
                End If ' integrerdansfm
            End If

            ' Creates a new history row. When the attachment was filed, the row points to the copy
            ' and the patient. Otherwise the original is copied into repertoiretemp, named after
            ' the row's new numero, and the row is marked patient unknown with etat 1. Subject,
            ' content type and description are cut to 100 characters.
            If genererlignehistorique Then
                rschisto = dbkermed.OpenRecordset("select * from historique")
                rschisto.AddNew()
                rschisto.Fields("date").Value = Today
                rschisto.Fields("heure").Value = TimeOfDay
                rschisto.Fields("emetteur").Value = aj_emetteur
                rschisto.Fields("ldest").Value = aj_ldest
                rschisto.Fields("mdest").Value = aj_mdest
                rschisto.Fields("baseixranix").Value = medbase
                rschisto.Fields("dataixranix").Value = medrep

                If integrerdansfm Then
                    Log("generation ligne historique integration dans fm")
                    rschisto.Fields("statut").Value = resultintegration
                    rschisto.Fields("fichier").Value = chemicorres
                    rschisto.Fields("patient").Value = identpatient
                    rschisto.Fields("dansfm").Value = True
                    rschisto.Fields("etat").Value = 0
                Else
                    ' Copier la pièce jointe vers le repertoire tampon
                    chemicorres = repertoiretemp & "FH" & VB6.Format(rschisto.Fields("numero").Value, "000000") & Strings.Right(pj_hprim, 4)
                    FileCopy(pj_hprim, chemicorres)
                    Log("               Intégration dans IxraNix : Patient non trouvé, num=" & rschisto.Fields("numero").Value)
                    rschisto.Fields("statut").Value = LIB_PATIENT_INCONNU
                    rschisto.Fields("fichier").Value = chemicorres
                    'Mise à jour du statut pour le tri dans la boite de reception par statut
                    rschisto.Fields("patient").Value = 0
                    rschisto.Fields("dansfm").Value = False
                    rschisto.Fields("etat").Value = 1

                End If
                rschisto.Fields("nompatient").Value = aj_nom_patient
                rschisto.Fields("prenompatient").Value = aj_prenom_patient
                rschisto.Fields("secupatient").Value = aj_secu_patient
                rschisto.Fields("dnaisspatient").Value = aj_dnaiss_patient
                rschisto.Fields("type").Value = typedoc
                rschisto.Fields("sujetmessage").Value = Left(sujet, 100)
                rschisto.Fields("contenttype").Value = Left(ct, 100)
                rschisto.Fields("contentdescription").Value = Left(cd, 100)
                rschisto.Fields("lu").Value = False
                ' Links the new row to whatever value the shared aj_numero_historique holds at
                ' this point.
                rschisto.Fields("associeaunumero").Value = aj_numero_historique
                rschisto.Update(1, False)
                rschisto.Close()
            Else
                If integrerdansfm Then
                    ' Mettre à jour la ligne historique on met à jour le statut si transmis avec succés
                    Log(" Mise à jour du fichier pointé par la ligne historique numero = " & NoHistoAmodifier)

                    ' The source is deleted only when the row is not yet marked dansfm, so filing
                    ' an already-filed row again keeps the source file. The row then points to the
                    ' copy and holds the patient and the result text.
                    rschisto = dbkermed.OpenRecordset("select * from historique where numero = " & NoHistoAmodifier)
                    If Not rschisto.EOF Then
                        rschisto.Edit()
                        If rschisto.Fields("dansfm").Value = False Then
                            If pjEstDossier Then

                                System.IO.Directory.Delete(pj_hprim, True)
                            Else
                                Kill(pj_hprim)
                            End If

                        End If
                        rschisto.Fields("statut").Value = resultintegration
                        rschisto.Fields("fichier").Value = chemicorres
                        rschisto.Fields("patient").Value = identpatient
                        rschisto.Fields("dansfm").Value = True
                        rschisto.Fields("etat").Value = 0
                        rschisto.Update(1, False)
                    End If
                    rschisto.Close()

                End If 'If integrerdansfm Then
            End If 'genererlignehistorique

            If GetPrivateProfileInt("options", "transaction", 0, Filenameini) = 1 Then
                DAODBEngine_definst.CommitTrans()
            End If

            Return True


        Catch ex As Exception
            MessageBox.Show(ex.Message + vbCrLf + ex.StackTrace)
            otlb.AfficherErreur()
            TraitementPieceJointeHPRIM = False
            If GetPrivateProfileInt("options", "transaction", 0, Filenameini) = 1 Then
                DAODBEngine_definst.Rollback()
            End If
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Returns the program Windows associates with a file, using FindExecutable, or "" when none is
    ''' found. FindExecutable returns a value above 32 on success and writes a null-terminated path
    ''' into the 255-space buffer.
    ''' </summary>
    Public Function findexename(ByVal filesource As String) As String
        Dim reppgrm As String
        Dim result As Short
        findexename = ""
        reppgrm = Space(255)
        result = declare32.FindExecutable(Trim(filesource), "", reppgrm)

        If result > 32 Then
            ' Found same directory
            Dim cheminExe As String, i As Short, longueur As Short, caractere As String
            ' Trim removes the trailing spaces but not the null that ends the path, so the loop
            ' cuts the path at that null. A result without any null character leaves findexename
            ' at "".
            cheminExe = Trim(reppgrm)
            longueur = Len(cheminExe)
            For i = 1 To longueur
                caractere = Mid(cheminExe, i, 1)
                If Asc(caractere) = 0 Or caractere = "" Then
                    findexename = Left(cheminExe, i - 1)
                    ' Setting i to longueur ends the loop after this pass.
                    i = longueur
                End If
            Next i
        Else
            ' no directory found, Error
        End If
    End Function
End Module
