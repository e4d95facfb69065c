' Sends a patient's declaration to a remote teledeclaration service and keeps a local history of
' declarations in a DAO table named HistoriqueDMT. AppelerDMT drives the flow. It checks the ApCV
' context if one is used, makes sure the table exists and warns about earlier declarations, then
' collects the doctor's names through a dialog and builds the service contexts and the request in
' initTypeMT. After the call, the response is written to DMTResponse.xml, read back by
' handle_DMT_response and stored by enregistreDeclarationMT, and printAccuseReception offers a
' printed receipt. All these steps share the module-level declarationMT and many globals from
' ServiceCommon. Failures go through gereErreur, which can hand declarationMT to a callback for a
' CERFA declaration. Option Compare Text makes every string comparison below case-insensitive.
Option Compare Text

Imports System.Xml
Imports System.IO
Imports DAO

Public Module DMTiService
    Dim commandlineargs() As String
    Dim messagecompletude As String = ""
    Private noreq As Long = 0
    Private messageerreur As String = ""
    ''' <summary>
    ''' Holds the log line built when the service returns a SOAP fault, just before it is appended
    ''' to FisiDMT.log.
    ''' </summary>
    Private messagelog As String = ""
    Public datereference As String
    Public initOK As Boolean = False
    ''' <remarks>Déclaration de l'objet d'impression</remarks>

    Dim PrintDialogrRecap As New PrintDialog
    ''' <summary>
    ''' WithEvents lets PrintDocument1_PrintPage attach to PrintPage through its Handles clause, so
    ''' each Print call on this document runs that drawing routine.
    ''' </summary>
    Private WithEvents PrintDocRecap As New Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Shared between steps: AppelerDMT replaces it on each call, handle_DMT_response or
    ''' initDeclarationCERFA fill it, and the receipt printing and the CERFA callback read it.
    ''' </summary>
    Public declarationMT As Structures_publiques_services.DeclarationMT

    ''' <summary>
    ''' Vérification de l'existence de la table HistoriqueDMT
    ''' Cette table contient l'historique des déclaration au service DMT (table MT du référentiel)
    ''' L'existence de la table permet de ne pas envoyer de déclaration MT si déjà déclarée dans Fisinorm (par les certificats CERFA)
    ''' </summary>
    ''' <returns>True seulement si la table existe. False sinon</returns>
    Public Function checkTableHisto() As Boolean
        ' Returns True only when the caller may go on with the teledeclaration, False when the
        ' user declines, a CERFA declaration already exists, or any database error occurs.
        Try
            ' The table is created only on first use; an existing table is left untouched.
            If CheckExistTable(structures_publiques_generalesVB.teleservices_librairie.getSesam32, "HistoriqueDMT", g_SQL) = False Then

                ' Déclaration des champs de HistoriqueDMT
                Dim objChampId As DAO.Field = New Field
                Dim objChampNumDeclaration As DAO.Field = New Field
                Dim objChampnumDate As DAO.Field = New Field
                Dim objChampNIR As DAO.Field = New Field
                Dim objChampDDN As DAO.Field = New Field
                Dim objChampNom As DAO.Field = New Field
                Dim objChampPrenom As DAO.Field = New Field
                Dim objChampCodeOrganisme As DAO.Field = New Field
                Dim objChampNomOrganisme As DAO.Field = New Field
                Dim IndexClé As DAO.Index
                ' Fields are appended to this unattached definition first, and the definition is
                ' added to the database only after all of them are in place.
                Dim tdf As TableDef = structures_publiques_generalesVB.teleservices_librairie.getSesam32.CreateTableDef("HistoriqueDMT", , , )

                ' Définition du champ IdDeclaration comme compteur d'auto-incrémentation avec insertion d'un index primaire sans doublon
                objChampId = tdf.CreateField("IdDeclarationInterne", DataTypeEnum.dbLong)
                ' 16 is DAO's dbAutoIncrField flag, so adding it makes IdDeclarationInterne an
                ' auto-increment counter that DAO fills on each AddNew.
                objChampId.Attributes = objChampId.Attributes + 16
                tdf.Fields.Append(objChampId)

                ' Définition du champ NumDeclaration
                objChampNumDeclaration = tdf.CreateField("NumDeclaration", DataTypeEnum.dbText, 30)
                ' Rejects an empty string, so a stored declaration must carry a number returned by
                ' the service.
                objChampNumDeclaration.AllowZeroLength = False
                tdf.Fields.Append(objChampNumDeclaration)

                ' Définition du champ Date
                objChampnumDate = tdf.CreateField("Date", DataTypeEnum.dbDate)
                tdf.Fields.Append(objChampnumDate)
                ' Définition du champ NIR
                objChampNIR = tdf.CreateField("NIR", DataTypeEnum.dbText, 13)
                tdf.Fields.Append(objChampNIR)

                objChampDDN = tdf.CreateField("DateNaissance", DataTypeEnum.dbDate)
                tdf.Fields.Append(objChampDDN)

                objChampNom = tdf.CreateField("NomBeneficiaire", DataTypeEnum.dbText, 50)
                tdf.Fields.Append(objChampNom)

                objChampPrenom = tdf.CreateField("PrenomBeneficiaire", DataTypeEnum.dbText, 50)
                tdf.Fields.Append(objChampPrenom)

                objChampCodeOrganisme = tdf.CreateField("CodeOrganismeDeclaration", DataTypeEnum.dbText, 20)
                tdf.Fields.Append(objChampCodeOrganisme)

                ' The same variable is reused for the remaining fields; each CreateField returns a
                ' new field that is appended before the variable is reassigned.
                objChampCodeOrganisme = tdf.CreateField("NomOrganismeDeclaration", DataTypeEnum.dbText, 50)
                tdf.Fields.Append(objChampCodeOrganisme)

                objChampCodeOrganisme = tdf.CreateField("GrandRegime", DataTypeEnum.dbText, 9)
                tdf.Fields.Append(objChampCodeOrganisme)

                ' Type de declaration : Vraie si mode de transmission est DMT (Service MT de nfc103) sinon Fausse
                objChampCodeOrganisme = tdf.CreateField("Teledeclaration", DataTypeEnum.dbBoolean)
                tdf.Fields.Append(objChampCodeOrganisme)

                ' Définition de la clé primaire "ID" sans doublon :
                'la clede la Table MT est constituée de [IdDeclaration]
                structures_publiques_generalesVB.teleservices_librairie.getSesam32.TableDefs.Append(tdf)
                ' The table is first appended to the database, then fetched back by name, and the
                ' primary index is created on that fetched definition.
                tdf = structures_publiques_generalesVB.teleservices_librairie.getSesam32.TableDefs("HistoriqueDMT")
                IndexClé = tdf.CreateIndex("IdDeclarationInterne")
                IndexClé.Primary = True
                IndexClé.Fields = "IdDeclarationInterne"
                tdf.Indexes.Append(IndexClé)
                Application.DoEvents()
            End If

            ' A result of 1 lets the user choose whether to declare again, -1 blocks the
            ' declaration, and 0 falls through to return True; when the first call is not 1, the
            ' ElseIf runs the query a second time.
            If checkDeclarationFaite() = 1 Then
                If MsgBox("Vous avez déjà effectué une demande pour ce patient, êtes-vous sûr de vouloir pousuivre ?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Return True
                Else
                    Return False
                End If
            ElseIf checkDeclarationFaite() = -1 Then
                teleservices_librairie.afficherPopUp("Vous avez déjà effectué une demande pour ce patient via un CERFA, impossible d'effectuer la télédéclaration.", PopupErreurType.Avertissement, "")

                Return False
            End If
            Return True
        Catch ex As Exception
            ' Any failure while creating or reading the table is logged and returns False, so
            ' AppelerDMT stops without calling the service.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "/TLSI/FisiDMT.log", "ERR : TABLE HistoriqueDMT Inexistante ou erreur de lecture de la base sesam32", True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Fonction qui retourne l'état de la télé-déclaration d'un Patient dans la table historiqueDMT
    ''' </summary>
    ''' <returns>1 si le patient à déjà été déclaré au service DMT, 0 si il n'y a pas eu de déclaration au service DMT, - 1 Si la déclaration à eu lieu par le biais d'un CERFA</returns>
    Private Function checkDeclarationFaite() As Integer
        ' Utiliser le NIR du Bénéficiaire si il est présent.
        Dim nir = ServiceCommon.NIR_Beneficiaire : If nir = "" Then nir = ServiceCommon.NIR_Assure
        Dim rs As Recordset = Nothing
        Try
            ' Matches on NIR and first name together, so two beneficiaries sharing an insured NIR
            ' are told apart; each apostrophe is doubled to keep the SQL literal intact.
            Dim sql As String = "select * from HistoriqueDMT where NIR='" & Replace(Trim(nir), "'", "''") & "' AND PrenomBeneficiaire='" & Replace(Trim(ServiceCommon.prenom_beneficiaire), "'", "''") & "'"
            rs = teleservices_librairie.getSesam32.OpenRecordset(sql, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            ' Only the first matching row is examined, so when several rows exist its
            ' Teledeclaration flag alone decides the result.
            If Not rs.EOF And Not rs.BOF Then
                If rs.Fields("Teledeclaration").Value = True Then
                    ' Si le patient à déjà été déclaré au service DMT
                    Return 1
                Else
                    ' La déclaration à déjà eu lieu par CERFA (N° Prestation, classe ALD et Cachet)
                    Return -1
                End If
            Else
                ' Patient non déjà déclaré au service DMT
                Return 0
            End If
        Catch ex As Exception
            ' A failed query counts as "not declared", so the caller proceeds as if no history
            ' existed.
            Return 0
        Finally
            ' Finally closes the recordset on every path, including the early Return statements
            ' inside the Try.
            If rs IsNot Nothing Then
                rs.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Appel du sevice DMT 
    ''' </summary>
    ''' <param name="nom_med">Le nom du patient</param>
    ''' <param name="prenom_med">Le prenom du patient</param>
    ''' <param name="methode">La methode pour imprimer le CERFA</param>
    ''' <remarks></remarks>
    Public Sub AppelerDMT(ByVal nom_med As String, ByVal prenom_med As String, ByVal methode As Structures_publiques_services.DMTPrintCallBack, ByVal avecAPCV As Boolean)
        Dim appel As Structures_publiques_services.AppelTeleserviceStructure

        ' With an ApCV, the context must still be valid; seconds from now (UTC) to DateFinValidite
        ' must be positive, for instance 30 seconds left gives 30 and the flow goes on.
        If avecAPCV Then
            Dim retourAUTH As Boolean = False
            If DateDiff(DateInterval.Second, System.DateTime.UtcNow, ApcvService.lastContextAPCV.DateFinValidite) > 0 Then
            Else
                ' Answering No leaves retourAUTH False, so the flow continues with the current
                ' context instead of stopping.
                If (MsgBox("Données de l'ApCV périmées, voulez vous recommencer l'authentification ?", MsgBoxStyle.YesNo)) = MsgBoxResult.Yes Then
                    retourAUTH = True
                End If
            End If

            ' After a successful re-authentication the method calls itself to restart every check
            ' from the top; either way this call returns here, so a failed dialog ends the flow.
            If retourAUTH Then
                Dim form As New FrmAuthentificationAppliCarteVitale
                form.ShowDialog()
                If form.succes Then
                    appelAUTH_APCV(_tokenVitale, Nothing, Nothing, True, False)
                    AppelerDMT(nom_med, prenom_med, methode, avecAPCV)
                End If
                Return
            End If
        End If

        ' A default structure is used when no card is present and is replaced below when one is.
        appel = New Structures_publiques_services.AppelTeleserviceStructure

        ' Construction de l'assertion avec les données de vitale
        '---------------------------------------------------------------
        If vitale_presente Then
            ' The card counter is copied into compteur before the structure is built and before it
            ' is passed to common_service_initialization.
            compteur = CVcompteur
            appel = InitialiserStructureTeleservice(benec, True)
        End If
        InitialiserServiceDeStructure(appel)
        ' A fresh declaration each call keeps values from an earlier patient out of the receipt
        ' and the CERFA callback.
        declarationMT = New Structures_publiques_services.DeclarationMT()

        ' Table MT
        '-------------
        If checkTableHisto() = False Then
            Exit Sub
        End If
        Try
            ' A missing card goes through gereErreur, so the user may still be offered a CERFA
            ' declaration.
            If Not vitale_presente Then
                gereErreur(methode, "Carte vitale absente, télédéclaration impossible. ", "err")
                Exit Sub
            End If
            Dim Datepresente As DateTime
            Dim DateAuJour As String
            Dim OK As Boolean
            Log("Debut service DMT")
            Dim answerspath = My.Application.Info.DirectoryPath + "\TLSI\Reponses_IMT\"
            If Not System.IO.Directory.Exists(answerspath) Then
                System.IO.Directory.CreateDirectory(answerspath)
            End If

            Datepresente = CDate(GetDateText_YYYY_MM_DD_From_DD_MM_YYYY(DateTime.Now))
            ' Builds an eight-digit year, month, day string with zero padding, so month 3 and day
            ' 5 end in 0305.
            DateAuJour = Format(Year(Datepresente), "0000") & Format(Month(Datepresente), "00") & Format(Datepresente.Day, "00")

            'TELEDECLARER MT (TDMTP1Bis)
            Dim svc As New ServiceDMT.DMTServiceClient

            Dim securityHdr As New SecurityHeaderType

            ' Leading zeros are stripped and the value is left-padded back to 12 characters, so
            ' "00123" becomes "000000000123".
            Dim argIdNumPS = numserie.TrimStart("0"c).PadLeft(12, "0"c)
            Dim argIdTypeNumPs = identifiant_Type & cle_Identifiant_Type

            ' In replacement mode (moderemplacement = 1) the replacement's identifier and key
            ' replace the doctor's own.
            If moderemplacement = 1 Then argIdTypeNumPs = identremplace & cleidentremplace

            ' The dialog receives the doctor's names; any result other than OK ends the method
            ' without logging an end of service.
            Dim IHM_DMT As New DMTinterface(nom_med, prenom_med)

            Dim stcaSend As ContexteLPS
            Dim aidcontext As String = ""

            If IHM_DMT.ShowDialog = DialogResult.OK Then
                ' Without an ApCV, any identifier left in an earlier ApCV context is cleared, and
                ' the assertion context stays empty in both branches.
                If Not avecAPCV Then
                    If ApcvService.lastContextAPCV IsNot Nothing Then
                        ApcvService.lastContextAPCV.Identifiant = ""
                        aidcontext = ""
                    Else
                        aidcontext = ""
                    End If
                End If
                ' The first argument is True when no ApCV is used; a False result is logged and
                ' the service is not called.
                OK = ServiceCommon.common_service_initialization(Not avecAPCV, argIdTypeNumPs, Code_specialite, type_Id_National & id_National, numserie.PadLeft(12, "0"c), compteur, G_resCPS, G_resVitale, svc.Endpoint, "", aidcontext)
                If Not OK Then
                    Log("Fin service DMT-INIT NOK")
                    Exit Sub
                End If

                ' Indique si l'on doit passer en mode qualif.
                If nomApplication = "TELTAREX" Then
                    ' Minor is padded to two digits, so version 3.5 gives "3.05".
                    Dim version As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor.ToString("00")
                    If encoursagrement = 1 Or carte_de_test Then
                        stcaSend = ServiceCommon.CreateContexteLPS(type_Id_National & id_National, "TELTAREX", "LTS07NF19AW0", "9.02", version)
                    Else
                        stcaSend = ServiceCommon.CreateContexteLPS(type_Id_National & id_National, "TELTAREX", "LTS07NF19EW1", "9.04", version)
                    End If
                Else
                    If encoursagrement = 1 Or carte_de_test Then
                        stcaSend = ServiceCommon.CreateContexteLPS(type_Id_National & id_National, "TRANSCAM", "TRN00NF12AW0", "2.07", versiontc)
                    Else
                        stcaSend = ServiceCommon.CreateContexteLPS(type_Id_National & id_National, "TRANSCAM", "TRN00NF12CW1", "2.15", versiontc)
                    End If
                End If

                Try
                    Dim ContexteBam = Create_Bam(type_Id_National & id_National, True)
                    Dim typeMT = initTypeMT(nom_med, prenom_med)
                    ' The request is written to testDMT.xml before the call, so it can be
                    ' inspected even when the call fails.
                    ServiceCommon.SerializeToFile(Application.StartupPath & "/TLSI/testDMT.xml", typeMT, "https://qualiflps.services-ps.ameli.fr/lps")

                    Dim resultatDMT As ServiceDMT.type_teledeclarerMTResponse = svc.TeledeclarerMT(stcaSend, ContexteBam, securityHdr, CreateMessageID, typeMT)
                    ' The response file is the only input handle_DMT_response reads by default, so
                    ' this write must come first and point to the same folder it loads from.
                    ServiceCommon.SerializeToFile(Application.StartupPath & "/TLSI/DMTResponse.xml", resultatDMT, "https://qualiflps.services-ps.ameli.fr/lps")
                    ' The receipt is offered only when the response was parsed and stored; parsing
                    ' exceptions are not caught by the FaultException handler and reach the
                    ' general handler below.
                    If handle_DMT_response() Then
                        printAccuseReception()
                    Else
                        gereErreur(methode, "Une erreur est survenue lors de l'enregistrement de la déclaration ", "err")
                    End If
                    Log("Fin service DMT-OK")
                Catch ex As ServiceModel.FaultException
                    Dim codeerreurAR As String = ""
                    Dim erreur As String = ServiceCommon.GetMessageFault(ex, codeerreurAR)
                    ' stcaSend is set in every branch of the context choice above, so its Id and
                    ' instance are available here.
                    messagelog = Now.ToLongDateString & ": message id = " & stcaSend.Id & ": cps = " & id_National & ": lpsInst = " & stcaSend.LPS.Instance & " : erreur = " & erreur
                    My.Computer.FileSystem.WriteAllText(Application.StartupPath + "/TLSI/FisiDMT.log", messagelog, True)
                    gereErreur(methode, erreur, codeerreurAR)
                    Exit Sub
                End Try
            End If

        Catch ex As System.ServiceModel.CommunicationObjectAbortedException
            ' readWriteTimeOut occured : do nothing
        Catch ex As System.ServiceModel.CommunicationException
            ' Starts with the exception message, which a ping with a 500 ms timeout replaces by a
            ' connection hint when the host is unreachable or the ping itself throws.
            Dim erreurConnexion As String = ex.Message

            Dim pingSender As New Net.NetworkInformation.Ping 'https://msdn.microsoft.com/en-us/library/system.net.networkinformation.ping(v=vs.110).aspx
            Dim ligneLog As String
            'Address of the host your want to PING
            Dim ipaddress As String = "google.fr"
            Try
                Dim reply As Net.NetworkInformation.PingReply = pingSender.Send(ipaddress, 500)
                If reply.Status <> System.Net.NetworkInformation.IPStatus.Success Then
                    'MESSAGE D'ERREUR A AFFICHER A L'UTILISATEUR
                    erreurConnexion = "Votre connexion Internet semble ne pas fonctionner. Veuillez verifier vos branchements"
                End If
            Catch ex2 As Exception
                erreurConnexion = "Votre connexion Internet semble ne pas fonctionner. Veuillez verifier vos branchements"
            End Try

            ligneLog = Now.ToLongDateString & ": cps = " & id_National & " : erreur = " & erreurConnexion
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "/TLSI/FisiDMT.log", ligneLog, True)
            gereErreur(methode, erreurConnexion, "err")
        Catch ex As TLSi_AssertionLibrary.AssertionException
            Dim ligneLog As String = Format(Now, "dd/MM/yyyy;HH:mm:ss:ff") & ";" & "REQUETE" & ";" & "ERR" & ";" & ex.Message & "PRATICIEN:" & id_National & ";" & vbCrLf
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "/TLSI/FisiDMT.log", ligneLog, True)
            gereErreur(methode, ex.ToString, "err")
        Catch ex As Exception
            ' Any other failure, including response parsing errors, logs the message and shows a
            ' generic error that still allows the CERFA offer.
            Dim ligneLog As String = Format(Now, "dd/MM/yyyy;HH:mm:ss:ff") & ";" & "REQUETE" & ";" & "ERR" & ";" & ex.Message & vbCrLf
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "/TLSI/FisiDMT.log", ligneLog, True)
            gereErreur(methode, "Une erreur est servenue lors de l'envoi de la déclaration", "err")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the request from card globals and the doctor's names; no service call or database
    ''' access happens here.
    ''' </summary>
    Private Function initTypeMT(nom_med As String, prenom_med As String) As ServiceDMT.type_teledeclarerMT
        Dim typeMT As New ServiceDMT.type_teledeclarerMT

        ' Init des données de la vitale venant de la carte
        '-------------------------------------------------

        typeMT.donneesVitale = New ServiceDMT.type_donnees_vitale
        typeMT.donneesVitale.carte = New ServiceDMT.type_support_carte

        ' Test or agreement mode marks the card nature as T, production as R, following the same
        ' test condition used to choose the LPS context.
        If encoursagrement = 1 Or carte_de_test Then
            typeMT.donneesVitale.carte.nature = ServiceDMT.type_nature.T
        Else
            typeMT.donneesVitale.carte.nature = ServiceDMT.type_nature.R
        End If

        typeMT.donneesVitale.beneficiaire = New ServiceDMT.type_beneficiaire
        typeMT.donneesVitale.beneficiaire.identite = New ServiceDMT.type_identite
        typeMT.donneesVitale.beneficiaire.identite.dateNaissance = New ServiceDMT.type_naissance
        typeMT.donneesVitale.beneficiaire.identite.dateNaissance.rang = rang
        ' getDateDMT expects at least eight YYYYMMDD characters in Date_Naissance and throws
        ' otherwise.
        typeMT.donneesVitale.beneficiaire.identite.dateNaissance.Value = getDateDMT(Date_Naissance)

        ' Ajout date certification pour le NIR si présent et différent de NIR assuré
        If (NIR_Beneficiaire.Length > 0 And NIR_Beneficiaire <> "") And (NIR_Assure <> NIR_Beneficiaire Or videsinothing(date_Certification_NIR).Length > 0) Then
            typeMT.donneesVitale.beneficiaire.identite.NIRcertifie = New ServiceDMT.type_NIRcertifie
            typeMT.donneesVitale.beneficiaire.identite.NIRcertifie.Value = NIR_Beneficiaire
            typeMT.donneesVitale.beneficiaire.identite.NIRcertifie.cle = Cle_NIR_Beneficiaire

            ' Characters 7-8, 5-6 and 1-4 are rearranged into a day/month/year string that CDate
            ' reads with the current culture; shorter values skip the date.
            If Not date_Certification_NIR.Length < 8 Then
                typeMT.donneesVitale.beneficiaire.identite.NIRcertifie.dateCertification = CDate(Mid(date_Certification_NIR, 7, 2) & "/" & Mid(date_Certification_NIR, 5, 2) & "/" & Mid(date_Certification_NIR, 1, 4))
                ' The Specified flag is required for the XML serializer to emit the optional
                ' certification date.
                typeMT.donneesVitale.beneficiaire.identite.NIRcertifie.dateCertificationSpecified = True
            End If
        End If
        typeMT.donneesVitale.beneficiaire.identite.nomDetaille = New ServiceDMT.type_nomDetaille
        ' Falls back to the usual name when the patronymic name is empty; IIf evaluates both
        ' arguments before choosing.
        typeMT.donneesVitale.beneficiaire.identite.nomDetaille.nomFamille = IIf(ServiceCommon.nom_patronymique.Length = 0, ServiceCommon.nom_usuel, ServiceCommon.nom_patronymique)
        typeMT.donneesVitale.beneficiaire.identite.nomDetaille.nomUsuel = ServiceCommon.nom_usuel
        typeMT.donneesVitale.beneficiaire.identite.nomDetaille.prenom = ServiceCommon.prenom_beneficiaire
        typeMT.donneesVitale.beneficiaire.identite.nomDetaille.nomUsage = Nothing
        typeMT.donneesVitale.beneficiaire.identite.nomDetaille.civilite = ServiceDMT.long_civilite.Item1
        ' The beneficiary is flagged as card holder only when benec equals 1.
        If benec = 1 Then
            typeMT.donneesVitale.beneficiaire.porteur = "1"
        Else
            typeMT.donneesVitale.beneficiaire.porteur = "0"
        End If
        typeMT.donneesVitale.contratAMO = New ServiceDMT.type_contratAMO
        typeMT.donneesVitale.contratAMO.matriculeAssure = New ServiceDMT.type_NIR_cle_required
        typeMT.donneesVitale.contratAMO.matriculeAssure.Value = NIR_Assure
        typeMT.donneesVitale.contratAMO.matriculeAssure.cle = Cle_NIR_Assure
        typeMT.donneesVitale.contratAMO.organismeAMO = New ServiceDMT.type_organisme
        typeMT.donneesVitale.contratAMO.organismeAMO.codeCaisse = Code_Caisse
        typeMT.donneesVitale.contratAMO.organismeAMO.codeCentre = Code_Centre
        typeMT.donneesVitale.contratAMO.organismeAMO.codeRegime = Code_Regime

        ' Init des données du CPS
        '-------------------------

        typeMT.donneesCPS = New ServiceDMT.type_donnees_CPS
        typeMT.donneesCPS.porteur = New ServiceDMT.type_porteur
        typeMT.donneesCPS.porteur.nomPatronymique = nom_med
        typeMT.donneesCPS.porteur.prenomUsuel = prenom_med
        typeMT.donneesCPS.porteur.situationExercice = New ServiceDMT.type_situationExercice
        typeMT.donneesCPS.porteur.situationExercice.situationFacturation = New ServiceDMT.type_situationFacturation
        typeMT.donneesCPS.porteur.situationExercice.situationFacturation.identifiantFacturation = New ServiceDMT.type_identifiantType
        ' Billing uses the doctor's own identifier even in replacement mode, unlike argIdTypeNumPs
        ' above.
        typeMT.donneesCPS.porteur.situationExercice.situationFacturation.identifiantFacturation.Value = identifiant_Type
        typeMT.donneesCPS.porteur.situationExercice.situationFacturation.identifiantFacturation.cle = cle_Identifiant_Type

        Return typeMT

    End Function

    ''' <summary>
    ''' Date de naissance pour DMT
    ''' </summary>
    ''' <param name="dateNaissance">Date "YYYYMMDD"</param>
    ''' <returns> date format "yyyy-mm-dd"</returns>
    Private Function getDateDMT(ByVal dateNaissance) As String
        ' The second Insert uses index 7 because the first dash shifted the text: "YYYYMMDD"
        ' becomes "YYYY-MMDD", then "YYYY-MM-DD"; the untyped parameter makes these calls
        ' late-bound.
        Return dateNaissance.Substring(0, 8).insert(4, "-").insert(7, "-")
    End Function

    ''' <summary>
    ''' Récupère le contenu de la réponse du service DMT et appelle la methode d'enregistrement dans la base HistoriqueDMT
    ''' </summary>
    ''' <returns></returns>
    Public Function handle_DMT_response(Optional path_reponse As String = Nothing) As Boolean
        ' path_reponse pour les test en manuel

        Dim doc As New XmlDocument

        ' Nothing compares equal to an empty string in VB, so an empty path also loads the default
        ' response file.
        If path_reponse <> Nothing Then
            doc.Load(path_reponse)
        Else
            doc.Load(My.Application.Info.DirectoryPath + "\TLSI\DMTResponse.xml")
        End If

        ' SELECTION DE L'ELEMENT RACINE
        Dim rootNode As XmlNodeList = doc.DocumentElement.GetElementsByTagName("REPMTRAIT")
        ' Only the first REPMTRAIT element is read; when none exists nodeMT is Nothing and the
        ' loop throws to the caller.
        Dim nodeMT As XmlNode = rootNode(0)
        Dim node As XmlNode
        Dim value As String

        For Each node In nodeMT.ChildNodes
            ' Local names are uppercased, so namespace prefixes and letter case in the response do
            ' not affect matching.
            Select Case node.LocalName.ToUpper
                Case "DECLARATION"
                    For Each subnode As XmlNode In node.ChildNodes()
                        Select Case subnode.LocalName.ToUpper
                            ' The organisation block nests a second ORGANISME element that carries
                            ' the organisation code.
                            Case "ORGANISME"
                                For Each lastnode As XmlNode In subnode.ChildNodes()
                                    value = lastnode.LocalName.ToUpper
                                    Select Case value
                                        Case "GRANDREGIME"
                                            declarationMT.grandRegime = lastnode.InnerText
                                        Case "ORGANISME"
                                            declarationMT.codeOrganisme = lastnode.InnerText
                                        Case "NOM"
                                            declarationMT.nomOrganisme = lastnode.InnerText
                                    End Select
                                Next
                            Case "NUMERO"
                                declarationMT.numDeclaration = subnode.InnerText
                        End Select
                    Next
                Case "TEMPS"
                    ' The timestamp is read as UTC; it becomes the Date column and the receipt
                    ' date.
                    declarationMT.temps = XmlConvert.ToDateTime(node.InnerText, XmlDateTimeSerializationMode.Utc)
            End Select
        Next

        ' Identity fields come from the card globals rather than the response, with the same NIR
        ' choice used by checkDeclarationFaite.
        declarationMT.nom = ServiceCommon.nom_usuel
        declarationMT.prenom = ServiceCommon.prenom_beneficiaire
        If NIR_Beneficiaire <> "" Then
            declarationMT.NIR = NIR_Beneficiaire
        Else
            declarationMT.NIR = NIR_Assure
        End If


        declarationMT.dateNaissance = CDate(GetDateText_YYYY_MM_DD_FromXMLDate(Date_Naissance))
        declarationMT.typeDeclaration = Structures_publiques_services.DeclarationType.DMT

        ' Returns the storage result, so a parsed response that cannot be saved is reported as a
        ' failure.
        Return enregistreDeclarationMT(declarationMT)
    End Function

    ''' <summary>
    ''' Appends one row to HistoriqueDMT; the auto-increment key is filled by DAO, and no duplicate
    ''' check is made here.
    ''' </summary>
    Public Function enregistreDeclarationMT(declarationMT As Structures_publiques_services.DeclarationMT) As Boolean
        Dim rs As Recordset = Nothing
        Dim sql = "select * from HistoriqueDMT"

        Try
            ' The dynaset over the whole table is opened only to obtain a recordset on which
            ' AddNew can be called.
            rs = teleservices_librairie.getSesam32.OpenRecordset(sql, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            rs.AddNew()
            rs.Fields("NumDeclaration").Value = declarationMT.numDeclaration
            rs.Fields("Date").Value = declarationMT.temps
            rs.Fields("NIR").Value = declarationMT.NIR
            rs.Fields("PrenomBeneficiaire").Value = declarationMT.prenom
            rs.Fields("NomBeneficiaire").Value = declarationMT.nom
            rs.Fields("DateNaissance").Value = declarationMT.dateNaissance
            rs.Fields("CodeOrganismeDeclaration").Value = declarationMT.codeOrganisme
            rs.Fields("NomOrganismeDeclaration").Value = declarationMT.nomOrganisme
            rs.Fields("GrandRegime").Value = declarationMT.grandRegime
            ' Any declaration type other than CERFA is stored as a teledeclaration, which
            ' checkDeclarationFaite later turns into 1, and CERFA into -1.
            If declarationMT.typeDeclaration = Structures_publiques_services.DeclarationType.CERFA Then
                rs.Fields("Teledeclaration").Value = False
            Else
                rs.Fields("Teledeclaration").Value = True
            End If
            rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            rs.Close()
        Catch ex As Exception
            ' On failure the recordset is closed here and False is returned; on success it was
            ' already closed after Update.
            If rs IsNot Nothing Then
                rs.Close()
            End If
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Affichage d'un message pour prévenir d'une éventuelle erreur
    ''' </summary>
    ''' <param name="message"></param>
    ''' <param name="errorCode"></param>
    Public Sub gereErreur(ByVal methode As Structures_publiques_services.DMTPrintCallBack, ByVal message As String, Optional errorCode As String = "err")

        ' The popup is always shown; the CERFA offer below needs a callback and an error code
        ' other than dmt_ps_115, compared without regard to case.
        teleservices_librairie.afficherPopUp(message, PopupErreurType.NonBlocant, "")
        If Not methode Is Nothing Then
            'Si le service renvoi le code dmt ps et le message cerfa 132
            '-----------------------------------------------------------
            If errorCode <> "dmt_ps_115" Then
                If MsgBox("La télédéclaration ayant échouée souhaitez-vous générer une déclaration CERFA ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' The declaration is switched to CERFA before the callback runs, so it
                    ' receives the patient names, birth date and CERFA type.
                    initDeclarationCERFA()
                    methode.Invoke(declarationMT)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Exceptions are swallowed, so a bad birth date leaves the names set but typeDeclaration and
    ''' temps unchanged.
    ''' </summary>
    Private Sub initDeclarationCERFA()
        Try
            declarationMT.nom = ServiceCommon.nom_usuel
            declarationMT.prenom = ServiceCommon.prenom_beneficiaire
            declarationMT.dateNaissance = CDate(GetDateText_YYYY_MM_DD_FromXMLDate(Date_Naissance))
            declarationMT.typeDeclaration = Structures_publiques_services.DeclarationType.CERFA
            ' No service timestamp exists for a CERFA declaration, so the time is reset to the
            ' default DateTime.
            declarationMT.temps = New System.DateTime()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the stored response data and, on Yes and an accepted printer dialog, prints it through
    ''' PrintDocRecap, whose PrintPage handler draws the page.
    ''' </summary>
    Private Sub printAccuseReception()
        Dim contenu = "Télédéclaration envoyée avec succès : " & vbNewLine &
            "Date : " & DMTiService.declarationMT.temps.ToShortDateString() & vbNewLine &
            "Numéro : " & DMTiService.declarationMT.numDeclaration & vbNewLine &
            "Organisme : " & DMTiService.declarationMT.nomOrganisme & vbNewLine &
            "CodeOrganisme : " & DMTiService.declarationMT.codeOrganisme & vbNewLine & vbNewLine &
            "Souhaitez-vous imprimer ce récapitulatif ?"
        If MsgBox(contenu, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Try
                If PrintDialogrRecap.ShowDialog = Windows.Forms.DialogResult.OK Then
                    PrintDocRecap.PrinterSettings = PrintDialogrRecap.PrinterSettings()
                    PrintDocRecap.Print()
                End If
            Catch ex As Exception
                teleservices_librairie.afficherPopUp("Une erreur est survenue lors de l'impression", PopupErreurType.NonBlocant, "")
                ' Printing errors are shown as a non-blocking popup and their message is appended
                ' to the log, so the successful declaration stands.
                My.Computer.FileSystem.WriteAllText(Application.StartupPath + "/TLSI/FisiDMT.log", ex.Message, True)
            End Try
        End If
    End Sub

    ''' <remarks>Fonction qui dessine le tout sur la zone d'impression</remarks>
    Public Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocRecap.PrintPage
        ' Coordinates are in the page's default units; since HasMorePages is never set, exactly
        ' one page is printed.
        e.Graphics.DrawImage(My.Resources.DMTi_libelle_01, New PointF(10, 10))
        ' The last name is uppercased and followed by the first name, both taken from the shared
        ' declaration filled by handle_DMT_response.
        e.Graphics.DrawString("Patient : " & declarationMT.nom.ToUpper() & " " & declarationMT.prenom,
            New Font("Arial", 14, FontStyle.Bold), Brushes.Black, 350, 60)
        e.Graphics.DrawString("Accusé de réception de la télédéclaration réussie : ",
            New Font("Arial", 14, FontStyle.Underline), Brushes.Black, 150, 140)
        e.Graphics.DrawString("Date  : " & declarationMT.temps.ToShortDateString() & vbNewLine &
                              "Numéro  : " & declarationMT.numDeclaration & vbNewLine &
                              "Organisme  : " & declarationMT.nomOrganisme & vbNewLine &
                              "CodeOrganisme  : " & declarationMT.codeOrganisme,
            New Font("Arial", 14, FontStyle.Regular), Brushes.Black, 150, 180)
    End Sub

End Module
