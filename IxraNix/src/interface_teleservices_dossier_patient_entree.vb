' Implements the teleservices patient-record interface on top of the local DAO databases. It turns
' document references (a table code plus a row id) into patient, practitioner, title and date. It
' prepares DMP sends for a VSM synthesis or a CDA file, decides whether a patient's VSM is due for
' automatic refresh, and serves the message list held in a separate HPRIM database. State is
' shared through globals: mydb, the ini files, the AuthentificationUtil singleton, and the
' db_hprim and hprimIni caches that later calls reuse. visualiserMessage splits a stored
' "table.row" id and passes it back into getInfosDocument, so those codes must match the ones
' getInfosDocument handles.
Imports DMPLibrary
Imports DAO
Imports IxraNix.Divers
Imports DMPLibrary.XDM
Imports Teleservices
Imports Teleservices.structures_publiques_generalesVB
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports IxraNix.CnxWs


''' <summary>
''' Each interface member is served from module-level globals (mydb, Filenameini, dbOptions and
''' others), so this class holds no state of its own.
''' </summary>
Public Class Interface_teleservices_dossier_patient_entree
    Implements Teleservices.Teleservices_interface_dossier_patient

#Region "Dialogues DOSSIER PATIENT"

    ''' <summary>
    ''' Retourne le contenu d'un Courrier
    ''' </summary>
    ''' <param name="id_table"></param>
    ''' <param name="id_dans_table"></param>
    ''' <returns></returns>
    Public Function getInfosDocument(ByVal id_table As Integer, ByVal id_dans_table As Integer) As infosDocument Implements Teleservices.Teleservices_interface_dossier_patient.getInfosDocument
        ' id_table chooses the source: 10 is courrier, 20 is ordonnance, 30 is correspondance, 40
        ' is bioExamen, and 60 means the id is the patient id itself. Codes 40 and 60 return
        ' inside their branch. Codes 10, 20 and 30 only open Rs here and are read after the If
        ' chain. Any other code leaves Rs Nothing, so the function returns Nothing.
        Dim infosDoc As New infosDocument
        Dim requete As String = ""
        Dim Rs As Recordset = Nothing
        If id_table = 10 Then
            requete = "SELECT identifiant, consultant, nom, datemaj FROM courrier WHERE identCourrier=" & id_dans_table
            Rs = mydb.OpenRecordset(requete, Missing.Value, Missing.Value, Missing.Value)
        ElseIf id_table = 20 Then   'prescription
            requete = "SELECT identifiant, consultant, date FROM ordonnance WHERE identordonnance=" & id_dans_table
            Rs = mydb.OpenRecordset(requete, Missing.Value, Missing.Value, Missing.Value)
        ElseIf id_table = 30 Then
            requete = "SELECT identifiant, consultant, nom, datemaj FROM correspondance WHERE identcorrespondance=" & id_dans_table
            Rs = mydb.OpenRecordset(requete, Missing.Value, Missing.Value, Missing.Value)
        ElseIf id_table = 40 Then
            requete = "SELECT * FROM bioExamen WHERE id_ex=" & id_dans_table ' Usage de * pour récupérer l'identifiant patient
            Rs = mydb.OpenRecordset(requete, Missing.Value, Missing.Value, Missing.Value)
            ' When no exam row exists and the id has at least seven digits, the id is split on its
            ' last four digits. For example, 12345678 gives Floor(1234.5678) = 1234, and 12345678
            ' - 12340000 = 5678, which is written to both idPs and idPatient.
            If Rs.EOF And id_dans_table > 999999 Then
                Rs.Close()
                Rs = Nothing
                'est-ce un identifiant patient?
                Dim identPatientFinal As Integer = Math.Floor(id_dans_table / 10000)
                infosDoc.idPs = id_dans_table - (identPatientFinal * 10000)
                infosDoc.idPatient = id_dans_table - (identPatientFinal * 10000)
                Return infosDoc
            ElseIf Rs Is Nothing Then
                Rs.Close()
                infosDoc = Nothing
                Return infosDoc
            ElseIf Rs.EOF Then
                Rs.Close()
                infosDoc = Nothing
                Return infosDoc
            End If
            ' Biology results carry no consultant, so idPs is forced to 0 and the title comes from
            ' the exam label.
            infosDoc.idPatient = Rs.Fields("id_patient").Value ' Utiliser pour le dmp
            infosDoc.idPs = 0
            infosDoc.dateDocument = Rs.Fields("date_result").Value
            infosDoc.titre = videsinull(Rs.Fields("libelle_ex"))
            Rs.Close()
            Rs = Nothing
            Return infosDoc
        ElseIf id_table = 60 Then
            infosDoc.idPatient = id_dans_table
            Return infosDoc
        End If

        'recherche de la bd
        'Pour les type de doc DMP

        If Rs Is Nothing Then
            infosDoc = Nothing
        Else

            If Rs.EOF Then
                Rs.Close()
                infosDoc = Nothing
            Else
                infosDoc.idPatient = Rs.Fields("identifiant").Value
                ' The consultant name is matched against utilisateurs.nomuti, with quotes doubled
                ' for the SQL literal. When no user matches or the name is empty, idPs keeps its
                ' default.
                Dim consultant As String = videsinull(Rs.Fields("consultant"))
                If consultant.Length > 0 Then
                    Dim Rs_util3 As Recordset = mydb.OpenRecordset("select * from utilisateurs where nomuti = '" & Replace(consultant, "'", "''") & "'",
                                                                   RecordsetTypeEnum.dbOpenSnapshot,
                                                                   dbOptions, Missing.Value)
                    If (Rs_util3.BOF And Rs_util3.EOF) = False Then
                        Rs_util3.MoveFirst()
                        infosDoc.idPs = Rs_util3.Fields("identifiant").Value
                    End If
                    Rs_util3.Close()
                End If
                ' Prescriptions have no nom or datemaj column, so the title is fixed and the date
                ' is read from the date column.
                If id_table = 20 Then 'ordonnace
                    infosDoc.titre = "ordonnance"
                    infosDoc.dateDocument = Rs.Fields("date").Value
                Else
                    infosDoc.titre = Rs.Fields("nom").Value
                    ' datemaj is copied only when it parses as a date. Otherwise dateDocument is
                    ' left unset.
                    If IsDate(videsinull(Rs.Fields("datemaj"))) Then
                        infosDoc.dateDocument = Rs.Fields("datemaj").Value
                    End If
                End If

                Rs.Close()
                Rs = Nothing
            End If

        End If
        Return infosDoc
    End Function


    '-------------------------------------------------------------------------------------------------------
    'fonctions de configuration du service DMP
    '-------------------------------------------------------------------------------------------------------
    Public Shared Sub initialiserInfosMedecinsTeleservicesIxraNixDeIni()
    End Sub


    ''' <summary>
    ''' Fills the practitioner part of a DMP send from the [licence] section of Filenameini and from
    ''' the global doctor name. Returns False only when no phone number is stored and the user
    ''' enters none.
    ''' </summary>
    Public Shared Function initialiserEnvoiDocumentIxraNix(ByRef alim As DMPLibrary.ServicesDMP.Alimentation) As Boolean
        Dim resultat As Boolean = True
        '-------------------------------------------------------------------------------------------------------
        ' code pour la lecture de l'identifiant national du médecin connecté et son nom
        '-------------------------------------------------------------------------------------------------------

        '-- gestion de l'identifiant national du médecin connecté (necessaire si on utilise un système de carte)
        Dim buffer As String = Space(255)
        ' GetPrivateProfileString returns the number of characters copied, and Left cuts the space
        ' padding at that count. A missing key gives 0 and therefore "".
        Dim numchar As Integer = GetPrivateProfileString("licence", "RPPS", "", buffer, 250, Filenameini)

        ServicesDMP.BaseService.ident_medecin_effectuant_acte = Left(buffer, numchar)
        ' A 12-character RPPS gets a leading "8", giving 13 characters.
        ' chargerInformationsMedecinDeIni applies the same rule.
        If ServicesDMP.BaseService.ident_medecin_effectuant_acte.Length = 12 Then
            'ajout d'un 8
            ServicesDMP.BaseService.ident_medecin_effectuant_acte = "8" & ServicesDMP.BaseService.ident_medecin_effectuant_acte
        End If
        '-- gestion du nom/prénom du médecin connecté (médecin ayant valider le CR)
        Dim nom_medecin_valideur_acte As String = varnomdoc
        alim.nom_medecin_effectuant_acte = nom_medecin_valideur_acte
        Dim prenom_medecin_valideur_acte As String = varprenomdoc
        alim.prenom_medecin_effectuant_acte = prenom_medecin_valideur_acte
        Dim idnationalprescripteur As String = ""
        Dim idnationalprescripteurAM As String = ""

        If (fisisv32ini Is Nothing) Then
            'Si la fiche patient ne retourne pas de chemin d'accès au fichier dalneria.ini alors on prend la valeur par defaut
            fisisv32ini = "c:\dalneria\fisisv32.ini"
        End If


        ' Read from the AuthentificationUtil singleton, so it reflects whatever
        ' chargerInformationsMedecinDeIni last loaded.
        idnationalprescripteur = DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.id_National


        '--tel médecin
        Dim buffer1 As String = Space(255)
        Dim numchar1 As Integer = GetPrivateProfileString("licence", "telephone", "", buffer1, 250, Filenameini)
        alim.telMedecin = Left(buffer1, numchar1)

        ' When the phone is missing, the user is asked once. A non-empty answer is written back to
        ' the ini so later sends find it. Cancel and an empty answer both yield "" and set the
        ' result to False.
        If (alim.telMedecin.Length = 0) Then
            Dim tel As String = InputBox("Veuillez Renseigner votre Numéro de Téléphone")
            If tel.Length > 0 Then
                WritePrivateProfileString("licence", "telephone", tel, Filenameini)
                alim.telMedecin = tel
            Else
                resultat = False
            End If
        End If
        Return resultat
    End Function



    ''' <summary>
    ''' Sends a VSM synthesis for one patient. The steps are: select the patient in the DMP, set the
    ''' document parameters, initialise the alimentation, add doctor details, build the CDA, then
    ''' queue it. Every failure after initialisation ends the method without raising.
    ''' </summary>
    Public Sub EnvoyerVSM_DMP_Patient(idPatient As String)
        ' The DMP patient is the one whose VSM is sent (as Envoyer_FichierCDA_DMP selects it).
        If Not DMP.dmpInterface.selectionnerPatientDMP(idPatient, False) Then Exit Sub
        DMP.dmp.ancienneInstanceDocument = "" 'a partir de ce moment on ecrase

        Dim dateDocument2 = Date.Now

        ' Timestamp passed as the consultation reference, in day-month-year-hour-minute-second
        ' order with two digits each.
        Dim infosConsultationSelectionnee As String = dateDocument2.ToString("ddMMyyHHmmss")

        Dim idDocument As String
        ' Ids above 99999 are used as the document id directly. Shorter ids get the current
        ' minutes and seconds as a prefix, with a leading 0 turned into 7. For example, at 05:32,
        ' patient "123" becomes "7532123". CDbl throws on a non-numeric idPatient.
        If CDbl(idPatient) > 99999 Then
            idDocument = idPatient
        Else
            Dim Msec As String = Date.Now.ToString("mmss")
            If (Left(Msec, 1) = "0") Then
                Msec = "7" & Msec.Substring(1, 3)
            End If
            idDocument = Msec & idPatient
        End If
        DMP.dmp.setDMPParameter("commentaireDocument", "")
        DMP.dmp.setDMPParameter("titreDocument", "VSM-" & dateDocument2.ToString("yyyyMMdd"))
        ' Table code 60 makes getInfosDocument return the document id unchanged as the patient id.
        DMP.dmp.setDMPParameter("idTableDocument", "60")
        DMP.dmp.setDMPParameter("idDocumentDansTable", idDocument)

        Dim alim As ServicesDMP.Alimentation = DMP.dmp.initialiserEnvoiDocument(infosConsultationSelectionnee, "SYNTH", Nothing, False, True, True, False, Nothing, "", False)

        If alim Is Nothing Then
            'Erreur d'envoi : il à été informé par dmp.ficherRJE
            Windows.Forms.MessageBox.Show("Erreur d'envoi vers le DMP : impossible d'initialiser le DMP")
            Exit Sub
        End If

        ' information medecin Executant + Medecin valideur
        Dim erreur As DMPLibrary.ServicesDMP.tErreursDMP = alim.initialiserService(DMP.dmp.getInfosDocumentLocal())
        ' Called after initialiserService, so the name and phone it sets are on alim before the
        ' CDA is built. Its Boolean result is not checked, so the send goes on without a phone
        ' number.
        initialiserEnvoiDocumentIxraNix(alim)   'charge les information medecin

        If erreur.CodeErreur = "DMPOk" Then

            ' The VSM data is read from mydb. When no pathologies come back, the method ends
            ' without a message.
            Dim CDA As DMPLibrary.Tools.CDAReader.CDAFile = mVSM.creerStructureDonneesVSM_IxraNix(idPatient, mydb, dbOptions)
            Dim Pathos As DMPLibrary.Tools.CDAReader.clPathologies = CDA.pathologies

            If Pathos Is Nothing Then
                Exit Sub
            End If


            ' création du fichier xml en local du CDA version neutre
            Dim CDAResumeCourBase64 As Xml.XmlDocument = alim.creerDocumentSynthese(Pathos, dateDocument2.ToUniversalTime, Nothing)
            If CDAResumeCourBase64 Is Nothing Then
                Exit Sub
            End If

            ' Written to the current working directory under a per-day name, so a second send on
            ' the same day overwrites the earlier file.
            CDAResumeCourBase64.Save("VSM-" & dateDocument2.ToString("yyyyMMdd") & ".xml")

            'ecriture du typeCode
            alim.xdsTypeDocumentForce = "urn:asip:ci-sis:vsm:2012"


            erreur = DMP.dmp.mettreEnFileDEnvoiDocumentCDADansDMP(alim, CDAResumeCourBase64, dateDocument2)
            If erreur.CodeErreur = "DMPOk" Then
                Windows.Forms.MessageBox.Show("Document Envoyé avec Succès")
            Else
                Windows.Forms.MessageBox.Show("Erreur d'envoi vers le DMP : " & erreur.LibelleErreur)
            End If
        End If

    End Sub
    Public Sub Envoyer_FichierCDA_DMP(nomFichier As String, titreDocument As String, typeDocDmp As Teleservices.typeDocumentDMP, id_doc As Integer, typeDocument As DMPLibrary.VIHF.Role, idPatient As String) Implements Teleservices_interface_dossier_patient.Envoyer_FichierCDA_DMP

        ' The DMP patient is reselected only when it differs from the one already loaded in
        ' DMP.Mobjet. The comparison is numeric, so "0042" and "42" count as the same patient.
        If Not (DMP.Mobjet.patient = CDbl(idPatient)) Then
            If Not DMP.dmpInterface.selectionnerPatientDMP(idPatient, True) Then
                Exit Sub
            End If
        End If
        ' DMP messages are switched off before handing the file, the role code, the DMP type and
        ' the local id to the shared send routine.
        DMP.dmp.afficherMessagesDMP = False
        mCommunication.Envoyer_vers_DMP_commun(nomFichier, typeDocument.code, typeDocDmp, id_doc, titreDocument, False)
    End Sub

    Public Function getRecordsetPatient(idPatient As String) As Recordset Implements Teleservices_interface_dossier_patient.getRecordsetPatient
        ' Returns the recordset still open, so the caller must close it. CLng throws on a
        ' non-numeric id.
        Dim rq As String = "Select * From patient WHERE identifiant = " & CLng(idPatient)
        Dim Rs As Recordset = mydb.OpenRecordset(rq)
        Return Rs
    End Function

    ''' <summary>
    ''' Returns the stored file name of a correspondence, or "" when the row does not exist.
    ''' </summary>
    Public Function getNomFichierCorrespondance(idFichier As Integer) As String Implements Teleservices_interface_dossier_patient.getNomFichierCorrespondance
        Dim fichier As String = ""
        Dim rq As String = "Select nomfichier From Correspondance WHERE identCorrespondance = " & idFichier
        Dim Rs As Recordset = mydb.OpenRecordset(rq)
        If Not Rs.EOF Then
            fichier = videsinull(Rs.Fields("nomfichier"))
        End If
        Rs.Close()
        Return fichier
    End Function

    ''' <summary>
    ''' Works in two phases. The first decides whether the VSM is stale. The second checks the
    ''' patient against the ini filters: ALD status, category codes and consultation motifs. It
    ''' returns True only if both phases pass, and diffInterval is set only when a valid last-update
    ''' date exists.
    ''' </summary>
    Public Function estPatientMajAutoVSM(idPatient As String, ByRef diffInterval As Integer) As Boolean Implements Teleservices_interface_dossier_patient.estPatientMajAutoVSM
        Dim majAuto As Boolean = False
        Dim Rs As Recordset = getRecordsetPatient(idPatient)

        ' A null or non-date last-update value counts as stale.
        If Rs.Fields("dateMAJ_VSM") Is Nothing Then
            majAuto = True
        Else
            If IsDate(Rs.Fields("dateMAJ_VSM").Value) Then
                Dim dateVSM As Date = Rs.Fields("dateMAJ_VSM").Value
                Dim freqMajAutoVSM As Integer = GetPrivateProfileInt("options", "freqMajAutoVSM", 0, structures_publiques_generales.tcecini)
                diffInterval = DateDiff(DateInterval.Day, dateVSM, DateTime.Now)
                ' A frequency of 0 turns off the age test. For example, with a frequency of 30 and
                ' a last update 45 days ago, 45 > 30 makes the VSM stale, while 30 days does not.
                If diffInterval > freqMajAutoVSM And freqMajAutoVSM > 0 Then
                    majAuto = True
                End If
            Else
                majAuto = True
            End If
        End If

        If majAuto = False Then
            Rs.Close()
            Return False
        End If
        Dim resultat As Boolean = False
        ' A value of 0 here limits automatic refresh to ALD patients. Any other value skips the
        ' ALD test.
        Dim freqMajAutoVSMPatients As Integer = GetPrivateProfileInt("options", "freqMajAutoVSMPatients", 0, structures_publiques_generales.tcecini)

        'recherche des conditions de maj
        Dim buffer As String = Space(511)
        ' The category and motif lists are free text from the ini, read with a 510-character
        ' limit. Empty lists disable their filter.
        Dim retour As Integer = GetPrivateProfileString("options", "categoriesMajVSM", "", buffer, 510, structures_publiques_generales.tcecini)
        Dim categoriesMajVSM As String = Left(buffer, retour)
        buffer = Space(511)
        retour = GetPrivateProfileString("options", "MotifMajVSM", "", buffer, 510, structures_publiques_generales.tcecini)
        Dim MotifMajVSM As String = Left(buffer, retour)

        ' conditions on teste que le patient correspond au patient de reference
        If Not Rs.EOF Then
            If freqMajAutoVSMPatients = 0 Then
                'Patient ALD
                If Not Rs.Fields("ald").Value Then
                    Rs.Close()
                    Return False
                End If
            End If

            ' Verifier si le patient possede les categorie 
            If categoriesMajVSM.Length > 0 Then

                'default identifiant=1, donneealme  ochar(255) Else 'Categorie(Pathologie)
                Dim rs3 As Recordset
                ' Category 1 codes of the patient are matched by substring containment in the ini
                ' list. A list "E11;I10" accepts code "I10", and it would also accept "E1". One
                ' match is enough.
                Dim sql As String = "Select code From S_donneepatient LEFT JOIN S_dictionnaire ON S_DonneePatient.iddictionnaire = S_Dictionnaire.id WHERE S_DonneePatient.IdCategorie = 1 and S_DonneePatient.idpatient = " & CLng(idPatient)
                rs3 = mydb.OpenRecordset(sql)
                Dim majVSM As Boolean = False
                While Not rs3.EOF
                    If categoriesMajVSM.Contains(rs3.Fields("code").Value) Then
                        majVSM = True
                        Exit While
                    End If
                    rs3.MoveNext()

                End While
                rs3.Close()
                If Not majVSM Then
                    Rs.Close()
                    Return False
                End If
            End If

            'verifier que le patient posssede les motifs
            If MotifMajVSM.Length > 0 Then
                ' Consultation motifs use the same rule: any motif contained in the ini string
                ' passes the patient.
                Dim sql As String = "Select motif From consultation WHERE identifiant = " & CLng(idPatient)
                Dim rs2 As Recordset = mydb.OpenRecordset(sql)
                Dim majVSM As Boolean = False
                While Not rs2.EOF
                    If MotifMajVSM.Contains(rs2.Fields("motif").Value) Then
                        majVSM = True
                        Exit While
                    End If
                    rs2.MoveNext()

                End While
                rs2.Close()
                If Not majVSM Then
                    Rs.Close()
                    Return False
                End If
            End If

        End If
        Rs.Close()
        Return True

    End Function

    Public Function LireCPS_DossierPatient(ByVal codePin As String) As Boolean Implements Teleservices.Teleservices_interface_dossier_patient.LireCPS_DossierPatient
        ' g_lectureCPS is cleared before reading. The method returns False when the FISISV
        ' configuration read reports an error or when the card gives an empty RPPS.
        g_lectureCPS = False
        Dim ret As Object = FISISV_LireConfiguration()
        If ret = 0 Then 'pas d'erreur
            Dim ficCPS As t_CPS = LireCPS_IxraNix(False)

            If ficCPS.rpps.Length = 0 Then
                Return False
            End If
        Else
            Return False
        End If
    End Function

    Public Sub validerDocumentsRecusPatient(idPatient) Implements Teleservices.Teleservices_interface_dossier_patient.validerDocumentsRecusPatient


        ' Correspondence rows of type 9999 for this patient have their type set to Nothing. This
        ' takes them out of the set this query selects.
        Dim rs As Recordset = mydb.OpenRecordset("select * from correspondance where type = 9999 and identifiant = " & CLng(idPatient))
        While Not rs.EOF
            rs.Edit()
            rs.Fields("type").Value = Nothing
            rs.Update()
            rs.MoveNext()
        End While
        rs.Close()

    End Sub


#End Region

#Region "Dialogues LISTE DES MESSAGES"
    Public Function getConfigIniHPrim() As String Implements Teleservices_interface_dossier_patient.getConfigIniHPrim
        ' The resolved path is cached in hprimIni, so the file check and the copy run only on the
        ' first call.
        If hprimIni.Length > 0 Then
            Return hprimIni
        End If
        Dim nomIni As String = "fhprim.ini"
        ' fhprim.ini is used from c:\DALNERIA and copied there from the Windows folder when
        ' missing. If the copy fails, the bare name "fhprim.ini" is returned and cached.
        If Not IO.File.Exists("c:\DALNERIA\" & nomIni) Then
            Try
                Dim windowsDir As String = Environment.GetFolderPath(Environment.SpecialFolder.Windows)
                IO.File.Copy(windowsDir & "\" & nomIni, "c:\DALNERIA\" & nomIni)
                nomIni = "c:\DALNERIA\" & nomIni
            Catch ex As Exception

            End Try
        Else
            nomIni = "c:\DALNERIA\" & nomIni
        End If
        hprimIni = nomIni


        Return nomIni
    End Function

    Public Function getConfigIniMsSante() As String Implements Teleservices_interface_dossier_patient.getConfigIniMsSante
        Return Filenameini
    End Function

    ''' <summary>
    ''' Retourne la base de données détenant les informations de la messagerie Fimed
    ''' </summary>
    ''' <returns></returns>
    Public Function getHprimDatabase() As Database Implements Teleservices_interface_dossier_patient.getHprimDatabase
        ' The opened database is cached in db_hprim. A failed open leaves it Nothing, so the next
        ' call tries again.
        If db_hprim IsNot Nothing Then
            Return db_hprim
        End If
        Dim buffer As String = Space(255)
        ' The database path comes from [database] chemin in the HPRIM ini.
        Dim retour As Integer = GetPrivateProfileString("database", "chemin", "", buffer, 255, getConfigIniHPrim())
        Dim cheminDb As String = Left(buffer, retour)
        ' A path ending in "bd" is treated as a folder and completed with kermed.mdb when that
        ' file exists. For example, "c:\x\bd" becomes "c:\x\bd\kermed.mdb".
        If Right(cheminDb, 2) = "bd" Then
            If Dir(cheminDb & "\kermed.mdb") <> "" Then
                cheminDb = cheminDb & "\kermed.mdb"
            End If
        End If

        Try

            ' In SQL mode with a server configured, the SQL connection is tried first and the DAO
            ' workspace is the fallback. Without a server, only the workspace is used. Outside SQL
            ' mode, the default DAO engine opens the file.
            If structures_publiques_generales.g_SQL Then
                If gereBaseSqlDALNERIAModule.serverDALNERIA.Length > 0 Then ' c'est « Multiposte »  
                    db_hprim = gereBaseSqlDALNERIAModule.connecterSQL(cheminDb, False, False)
                    If db_hprim Is Nothing Then
                        db_hprim = structures_publiques_generalesVB.g_WS.OpenDatabase(cheminDb, False, False)
                    End If
                Else
                    db_hprim = structures_publiques_generalesVB.g_WS.OpenDatabase(cheminDb, False, False)
                End If
            Else
                db_hprim = DAODBEngine_definst.OpenDatabase(cheminDb, False, False)
            End If
            ' The integration of the messages (OutilsCommunication) works on the same base.
            OutilsCommunication.KermedDb = db_hprim

        Catch ex As Exception

        End Try

        Return db_hprim
    End Function

    ''' <summary>
    ''' Returns Nothing when the HPRIM database cannot be opened or when no historique row has that
    ''' number.
    ''' </summary>
    Public Function getInfosMessage(numMess As Integer) As infosMessage Implements Teleservices_interface_dossier_patient.getInfosMessage
        Dim infosMess As infosMessage = Nothing
        Dim db As Database = getHprimDatabase()
        If Not db Is Nothing Then
            Dim requete As String = "SELECT * FROM historique WHERE numero = " & numMess
            Dim Rs As Recordset = db.OpenRecordset(requete)
            If Not Rs.EOF Then
                infosMess = New infosMessage
                infosMess.nomNaissance = videsinull(Rs.Fields("nompatient"))
                infosMess.prenom = videsinull(Rs.Fields("prenompatient"))
                infosMess.dateNaissance = videsinull(Rs.Fields("dnaisspatient"))
                infosMess.emetteur = videsinull(Rs.Fields("emetteur"))
                infosMess.objet = videsinull(Rs.Fields("sujetMessage"))
                infosMess.uuid = videsinull(Rs.Fields("uuid"))
            End If
            Rs.Close()
        End If
        Return infosMess
    End Function

    ''' <summary>
    ''' The current user's global id, converted with CInt, so a non-numeric value throws.
    ''' </summary>
    Public Function getIdentifiantLocalPraticienCourant() As Integer Implements Teleservices_interface_dossier_patient.getIdentifiantLocalPraticienCourant
        Return CInt(G_IdentUser)
    End Function

    ''' <summary>
    ''' Opens the document behind a message. It goes through the shared teleservices_dossier_patient
    ''' instance rather than Me. It always returns False.
    ''' </summary>
    Public Function visualiserMessage(numMess As Integer) As Boolean Implements Teleservices_interface_dossier_patient.visualiserMessage
        Dim db As Database = structures_publiques_generalesVB.teleservices_dossier_patient.getHprimDatabase()
        If Not db Is Nothing Then
            Dim requete As String = "SELECT * FROM historique WHERE numero = " & numMess
            Dim Rs As Recordset = db.OpenRecordset(requete)
            If Not Rs.EOF Then
                Dim idDoc As String = videsinull(Rs.Fields("ID"))
                ' The historique ID must be two numeric parts joined by a dot. For example,
                ' "40.123" becomes getInfosDocument(40, 123). Other shapes do nothing.
                Dim id_doc() As String = idDoc.Split(".")
                If id_doc.Length = 2 AndAlso (IsNumeric(id_doc(0)) And IsNumeric(id_doc(1))) Then
                    Dim infosDoc As infosDocument = structures_publiques_generalesVB.teleservices_dossier_patient.getInfosDocument(CInt(id_doc(0)), CInt(id_doc(1)))
                    ' identgene is a global and is set to 0 when the document cannot be resolved.
                    identgene = 0
                    If Not infosDoc Is Nothing Then
                        identgene = infosDoc.idPatient
                    End If
                    If id_doc(0) = 40 Then 'biologie
                        ' i becomes the position of the exam in the patient's list, ordered newest
                        ' prescription first and then by descending exam id, and Bio_Form opens at
                        ' that position. If the exam is not found, i ends equal to the number of
                        ' exams.
                        Dim i As Integer = 0
                        BioDs = BioBd.OpenRecordset("select * from bioexamen where bioexamen.id_patient =  " _
                                & identgene & " order by bioexamen.date_presc  desc, bioexamen.id_ex desc; ", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                        Do While Not BioDs.EOF
                            If BioDs.Fields("id_ex").Value = id_doc(1) Then Exit Do
                            BioDs.MoveNext()
                            i = i + 1
                        Loop
                        BioDs.Close()
                        gereform1("Bio_Form", 2, i)
                    ElseIf id_doc(0) = 30 Then 'correspondance
                        ' For correspondence, the stored file is launched only when a file name
                        ' exists.
                        Dim nomF As String = structures_publiques_generalesVB.teleservices_dossier_patient.getNomFichierCorrespondance(id_doc(1))
                        If nomF.Length > 0 Then LancerProcessSimple(nomF, "", "")
                    End If
                End If
            End If
            Rs.Close()
            Rs = Nothing
        End If

        Return False
    End Function

    Public Sub integrerMessage(numMess As String) Implements Teleservices_interface_dossier_patient.integrerMessage
        integrerMessageDeNumHistoriqueFMCom(numMess)
    End Sub

    Public Function getHprimDirectory() As String Implements Teleservices_interface_dossier_patient.getHprimDirectory
        ' Returns the HPRIM folder beside the executable. "C:\App" and "C:\App\" both give
        ' "C:\App\HPRIM".
        Dim dir As String = My.Application.Info.DirectoryPath
        If Right(dir, 1) <> "\" Then dir &= "\"
        dir = dir & "HPRIM"
        Return dir
    End Function

    Public Sub supprimerMessage(numMess As Integer) Implements Teleservices_interface_dossier_patient.supprimerMessage
        Dim db As Database = getHprimDatabase()
        If db Is Nothing Then Exit Sub
        ' The message's own folder under general.rep goes with its row (a file already filed elsewhere stays).
        Dim rs As Recordset = db.OpenRecordset("select rep from [general]")
        ' rep is the first row of [general].rep, or "" when the table is empty.
        Dim rep As String = If(rs.EOF, "", IO.Path.GetFullPath(videsinull(rs.Fields("rep")).Replace("\", "/")))
        rs.Close()
        ' The message number is passed as a typed Long parameter rather than built into the SQL.
        Dim qd As QueryDef = db.CreateQueryDef("", "PARAMETERS pnum Long; SELECT fichier FROM historique WHERE numero = pnum")
        qd.Parameters("pnum").Value = numMess
        rs = qd.OpenRecordset()
        Dim fichier As String = If(rs.EOF, "", videsinull(rs.Fields("fichier")).Replace("\", "/"))
        rs.Close()
        ' A folder is removed only when both paths are known and the file sits under rep. The
        ' folder removed is the first path segment below rep, so rep\123\a.hpr removes rep\123. A
        ' file directly under rep yields its own name, which is not a directory, so nothing is
        ' removed.
        If rep.Length > 0 AndAlso fichier.Length > 0 AndAlso IO.Path.GetFullPath(fichier).StartsWith(rep & "/") Then
            Dim dossier As String = rep & "/" & IO.Path.GetFullPath(fichier).Substring(rep.Length + 1).Split("/"c)(0)
            If IO.Directory.Exists(dossier) Then IO.Directory.Delete(dossier, True)
        End If
        ' The historique row is deleted whether or not a folder was removed.
        qd = db.CreateQueryDef("", "PARAMETERS pnum Long; DELETE FROM historique WHERE numero = pnum")
        qd.Parameters("pnum").Value = numMess
        qd.Execute()
    End Sub

    Public Sub marquerCommeLu(numMess As Integer) Implements Teleservices_interface_dossier_patient.marquerCommeLu
        Dim db As Database = getHprimDatabase()
        If db Is Nothing Then Exit Sub
        ' Does nothing when the HPRIM database is unavailable.
        Dim qd As QueryDef = db.CreateQueryDef("", "PARAMETERS pnum Long; UPDATE historique SET lu = True WHERE numero = pnum")
        qd.Parameters("pnum").Value = numMess
        qd.Execute()
    End Sub

    Public Function chargerListeMessages(nonLus As Boolean, lus As Boolean, nonIntegres As Boolean, dateDebut As String, dateFin As String, indexTypeDoc As Integer, patient As String) As List(Of infosMessage) Implements Teleservices_interface_dossier_patient.chargerListeMessages
        Return chargerListeMessagesIxraNix(nonLus, lus, nonIntegres, dateDebut, dateFin, indexTypeDoc, patient)
    End Function

    Public Sub integrerMessageFromPath(path As String) Implements Teleservices_interface_dossier_patient.integrerMessageFromPath
    End Sub


#End Region

#Region "Dialogues Patient (bd tcec)"
    Public Function getNumPatient(nomNaissance As String, nomUtilise As String, prenom As String, dateNaissance As String, insOuNir As String) As Integer Implements Teleservices_interface_dossier_patient.getNumPatient
        Dim identifiant As Integer = -1
        ' A row matches when the usage name equals nom, or the birth name equals nomjf, or nomjf
        ' is null and the birth name equals nom, and the first name also matches. Quotes are
        ' doubled for the SQL literals.
        Dim requete = "SELECT identifiant FROM patient WHERE (nom like '" & Replace(Trim(nomUtilise), "'", "''") & "' or nomjf like '" & Replace(Trim(nomNaissance), "'", "''") & "' or (nomjf IS Null AND nom like '" & Replace(Trim(nomNaissance), "'", "''") & "')) And prenom like '" & Replace(prenom, "'", "''") & "'"
        ' A VB string compared with Nothing is compared with "", so an empty date also skips the
        ' filter. The default "01/01/0001" is excluded too.
        If dateNaissance <> Nothing Then
            If dateNaissance <> "01/01/0001" Then
                requete = requete & " AND dnaiss = #" & BaseUtil.SqlCtrlDate(dateNaissance) & "#"
            End If
        End If
        If insOuNir.Length > 0 Then
        End If
        Dim Rs As Recordset = mydb.OpenRecordset(requete)
        ' Only the first matching row is used. The result is -1 when no row matches.
        If Not Rs.EOF Then
            identifiant = Rs.Fields("identifiant").Value
        End If
        Rs.Close()
        Return identifiant
    End Function

    ''' <summary>
    ''' Cree un patient dans la table patient de IxraNix
    ''' </summary>
    ''' <param name="nom"></param>
    ''' <param name="prenom"></param>
    ''' <param name="dnaiss"></param>
    ''' <param name="numdossier"></param>
    ''' <param name="identifiant"></param>
    ''' <returns>Valeur de l'identifiant sinon -1 si erreur </returns>
    Public Function CreerPatient(nom As String, prenom As String, dnaiss As Date, numdossier As String,
                                 Optional ByVal identifiant As Integer = 0,
                                 Optional ByVal dateMAJ As Date = #12:00:00 AM#,
                                 Optional ByVal dateCREATION As Date = #12:00:00 AM#,
                                 Optional ByVal NumeroSecu As String = "") As Integer _
        Implements Teleservices_interface_dossier_patient.CreerPatient
        Dim Rs_Patient As Recordset
        Dim creer_ident As Integer
        ' identifiant = 0 selects no existing row; the recordset is opened only to append a new
        ' one.
        Rs_Patient = mydb.OpenRecordset("select * from patient where identifiant = 0")
        Rs_Patient.AddNew()
        ' A nonzero identifiant is used as given. Otherwise the id is the current maximum plus
        ' one, so a maximum of 250 gives 251.
        If Not IsNothing(identifiant) And identifiant <> 0 Then
            Rs_Patient.Fields("identifiant").Value = identifiant
        Else
            Rs_Patient.Fields("identifiant").Value = RécupererIdentMax(mydb, "patient", "identifiant", True) + 1
        End If

        ' dateMAJ is a Date value, so IsNothing is False and datemaj is always written. When the
        ' argument is omitted, its default #12:00:00 AM# is written.
        If (Not IsNothing(dateMAJ)) Then
            Rs_Patient.Fields("datemaj").Value = dateMAJ
        End If
        If (Not (IsNothing(dateCREATION))) Then
            ' datecre gets dateCREATION when it passes IsDate, and today's date otherwise.
            If Len(dateCREATION) > 0 And IsDate(dateCREATION) Then
                Rs_Patient.Fields("datecre").Value = dateCREATION
            Else
                Rs_Patient.Fields("datecre").Value = Today
            End If

        End If


        If Not (IsNothing(NumeroSecu)) Then Rs_Patient.Fields("secu").Value = NumeroSecu
        Rs_Patient.Fields("nom").Value = nom
        ' The birth name is filled with the same value as the usage name.
        Rs_Patient.Fields("nomjf").Value = nom
        Rs_Patient.Fields("prenom").Value = prenom
        If Not IsNothing(dnaiss) Then
            ' The birth date is stored as text in day/month/year form.
            Rs_Patient.Fields("dnaiss").Value = dnaiss.ToString("dd/MM/yyyy")
        End If
        Rs_Patient.Fields("numdossier").Value = numdossier
        ' All ten fc* fields receive the same constant.
        Rs_Patient.Fields("fcnom").Value = -2147483640
        Rs_Patient.Fields("fcprenom").Value = -2147483640
        Rs_Patient.Fields("fcdnaiss").Value = -2147483640
        Rs_Patient.Fields("fclnaiss").Value = -2147483640
        Rs_Patient.Fields("fctel").Value = -2147483640
        Rs_Patient.Fields("fctelp").Value = -2147483640
        Rs_Patient.Fields("fcadresse").Value = -2147483640
        Rs_Patient.Fields("fcville").Value = -2147483640
        Rs_Patient.Fields("fccp").Value = -2147483640
        Rs_Patient.Fields("fcsecu").Value = -2147483640
        ' The new id is read before Update so it can be returned after the recordset is closed.
        creer_ident = Rs_Patient.Fields("identifiant").Value
        Rs_Patient.Update()
        Rs_Patient.Close()
        Rs_Patient = Nothing
        Return creer_ident
    End Function

    Public Function getBasePatientSoftwareDirectory() As String Implements Teleservices_interface_dossier_patient.getBasePatientSoftwareDirectory
        Return System.Windows.Forms.Application.StartupPath
    End Function

    ''' <summary>
    ''' Loads the licence section of the ini file into AuthentificationUtil and the teleservices' card holder.
    ''' </summary>
    Public Sub chargerInformationsMedecinDeIni() Implements Teleservices_interface_dossier_patient.chargerInformationsMedecinDeIni

        ' Copies the [licence] keys of Filenameini into the AuthentificationUtil singleton. It
        ' also derives the national id type and the physician flag from the RPPS.
        Dim buffer As String = Space(255)
        Dim retour As Object

        buffer = Space(255)
        retour = GetPrivateProfileString("licence", "numProfession", "", buffer, 250, Filenameini)
        Dim numProfession As String = Left(buffer, retour)
        ' profession is overwritten only when the key is non-empty. The other keys overwrite their
        ' fields even with "".
        If numProfession.Length > 0 Then
            DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.profession = numProfession
        End If

        buffer = Space(255)
        retour = GetPrivateProfileString("licence", "savoirFaire", "", buffer, 250, Filenameini)
        DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.savoirFaireRPPS = Left(buffer, retour)

        buffer = Space(255)
        retour = GetPrivateProfileString("licence", "SecteurActivite", "", buffer, 250, Filenameini)
        DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.secteurActiviteRPPS = Left(buffer, retour)

        buffer = Space(255)
        retour = GetPrivateProfileString("licence", "nomStructure", "", buffer, 250, Filenameini)
        DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.nomStructure = Left(buffer, retour)

        buffer = Space(255)
        retour = GetPrivateProfileString("licence", "IdentStructure", "", buffer, 250, Filenameini)
        DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.identifiant_structure = Left(buffer, retour)

        buffer = Space(255)
        retour = GetPrivateProfileString("licence", "nom", "", buffer, 250, Filenameini)
        DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.nom_Patronymique_medecin = Left(buffer, retour)

        buffer = Space(255)
        retour = GetPrivateProfileString("licence", "prenom", "", buffer, 250, Filenameini)
        DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.prenom_Usuel_medecin = Left(buffer, retour)

        buffer = Space(255)
        retour = GetPrivateProfileString("licence", "RPPS", "", buffer, 250, Filenameini)
        Dim idnational As String = Left(buffer, retour)
        ' ServiceCommon receives the RPPS exactly as stored, before the "8" prefix is added.
        ServiceCommon.id_National = idnational

        buffer = Space(255)
        retour = GetPrivateProfileString("licence", "AM", "", buffer, 250, Filenameini)
        DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.identifiant_facturation = Left(buffer, retour)

        ' Same 12-to-13 character rule as initialiserEnvoiDocumentIxraNix.
        If idnational.Length = 12 Then
            idnational = "8" & idnational
        End If
        ' The type is the first character after prefixing. For example, "101234567890" (12
        ' characters) becomes "8101234567890", so the type is "8".
        type_Id_National = Left(idnational, 1)
        DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.type_Id_National = type_Id_National

        'récupération du numéro de personne physique
        If idnational.Length > 0 Then
            ' The first and last characters are stripped. For example, "8101234567890" becomes
            ' "810123456789" and then "10123456789".
            DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.id_National = Left(idnational, idnational.Length - 1)
            DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.id_National = Right(DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.id_National, DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.id_National.Length - 1)
        End If

        'vérification qu'il s'agit d'un médecin
        DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.estMedecin = False
        ' estMedecin is True for types 0, 8, 2 and 9. It stays False otherwise, including when no
        ' RPPS is configured and the type is "".
        If type_Id_National = "0" Or type_Id_National = "8" Then
            DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.estMedecin = True
        End If
        'vérification qu'il s'agit d'un autre professionnel de santé
        If type_Id_National = "2" Or type_Id_National = "9" Then
            DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.estMedecin = True
        End If
    End Sub

    Public Function getCip13FromCip7(cip7 As String) As String Implements Teleservices_interface_dossier_patient.getCip13FromCip7
        ' The BCB call fills a 255-space buffer, which is passed through S_BCB_resultattostring
        ' and returned. The call's status code is not checked here.
        Dim resultat_bcb As String = New String(" "c, 255)
        Dim CipCalcul13_bcb As Integer = CIP_CIP13_Bcb(cip7, resultat_bcb)
        S_BCB_resultattostring(resultat_bcb)
        Return resultat_bcb
    End Function


    Public Function getCisFromCip7(cip7 As String) As String Implements Teleservices_interface_dossier_patient.getCisFromCip7
        ' Same buffer pattern as getCip13FromCip7, using the CIP-to-CIS lookup. Its status code is
        ' not checked either.
        Dim resultat_bcb As String = New String(" "c, 255)
        Dim CipCalcul13_bcb As Integer = CIP_To_CIS_Bcb(cip7, resultat_bcb)
        S_BCB_resultattostring(resultat_bcb)
        Return resultat_bcb
    End Function

    Public Function getCip7FromCip13(cip13 As String) As String Implements Teleservices_interface_dossier_patient.getCip7FromCip13
        Dim resultat_bcb As String = New String(" "c, 255)
        Dim CipCalcul13_bcb As Integer = CIP13_CIP_Bcb(cip13, resultat_bcb)
        S_BCB_resultattostring(resultat_bcb)
        ' Unlike the two lookups above, the result is returned only when the call reports 1. Any
        ' other status gives "".
        If CipCalcul13_bcb = 1 Then
            Return resultat_bcb
        End If
        Return ""
    End Function
#End Region
End Class
