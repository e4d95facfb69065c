Imports DAO

''' <summary>
''' Kind of message that teleservices_librairie.afficherPopUp shows; the program that implements
''' Teleservices_interface decides how each one looks.
''' </summary>
Public Enum PopupErreurType
    information = 0
    Avertissement = 1
    Warning = 1
    Erreur = 2
    PopupErreur = 3
    toutes_erreurs = 4
    AppelImpossible = 5
    OK = 6
    OKOnly = 6
    simpleavecboutonok = 6
    MsgBoxInformation = 7
    NonBlocant = 8
End Enum

''' <summary>
''' Table of the program that a document sent to the DMP (or by MSSanté) comes from, by the number
''' the program gives it (getInfosDocument's id_table, the DMP history's id_table).
''' </summary>
Public Enum typeDocumentDMP
    courrier = 10
    ordonnance = 20
    correspondance = 30
    biologie = 40
    cro = 50
    patient = 60
    consultation = 70
    mail = 80
End Enum

''' <summary>
''' What the library asks of the program that loads it (IxraNix implements it and hands it to
''' interface_entree_TLSI.initialiser_librairie).
''' </summary>
Public Interface Teleservices_interface
    Function afficherPopUp(ByVal message As String, ByVal type As PopupErreurType, ByVal titre As String) As MsgBoxResult
    Sub ajouteLogApplication(ByVal message As String)
    Function getSesam32() As Database
    Function getRecordsetPatientCourant() As Recordset
    Function getIdentifiantPatientCourant() As String
    Function getInfosPatientCourant() As structures_publiques_cartevitale.donnpatass
    Function getInfosPatientBaseIdent(ByVal idPatient As Integer) As structures_publiques_cartevitale.donnpatass
    Function getInfosPatientBaseSelection(ByVal nir As String, ByVal dateNaissance As String, ByVal rang As String) As structures_publiques_cartevitale.donnpatass
    Function getInfosPraticienCourant() As infosPraticien
    Function getListePraticiens() As List(Of infosPraticien)
    Sub fermerApplication()
End Interface

''' <summary>
''' A practitioner of the practice as the program describes it to the library.
''' </summary>
Public Class infosPraticien
    Public identifiant As Integer
    Public nomPs As String = ""
    Public prenomPs As String = ""
    Public rppsPs As String = ""
End Class

''' <summary>
''' What the library asks of the program's patient record (IxraNix's
''' Interface_teleservices_dossier_patient_entree implements it).
''' </summary>
Public Interface Teleservices_interface_dossier_patient
    Function getInfosDocument(ByVal id_table As Integer, ByVal id_dans_table As Integer) As infosDocument
    Sub Envoyer_FichierCDA_DMP(nomFichier As String, titreDocument As String, typeDocDmp As typeDocumentDMP, id_doc As Integer, typeDocument As DMPLibrary.VIHF.Role, idPatient As String)
    Function getRecordsetPatient(idPatient As String) As Recordset
    Function getNomFichierCorrespondance(idFichier As Integer) As String
    Function estPatientMajAutoVSM(idPatient As String, ByRef diffInterval As Integer) As Boolean
    Function LireCPS_DossierPatient(ByVal codePin As String) As Boolean
    Sub validerDocumentsRecusPatient(idPatient)
    Function getConfigIniHPrim() As String
    Function getConfigIniMsSante() As String
    Function getHprimDatabase() As Database
    Function getHprimDirectory() As String
    Function getInfosMessage(numMess As Integer) As infosMessage
    Function getIdentifiantLocalPraticienCourant() As Integer
    Function visualiserMessage(numMess As Integer) As Boolean
    Sub supprimerMessage(numMess As Integer)
    Sub marquerCommeLu(numMess As Integer)
    Sub integrerMessage(numMess As String)
    Function chargerListeMessages(nonLus As Boolean, lus As Boolean, nonIntegres As Boolean, dateDebut As String, dateFin As String, indexTypeDoc As Integer, patient As String) As List(Of infosMessage)
    Sub integrerMessageFromPath(path As String)
    Function getNumPatient(nomNaissance As String, nomUtilise As String, prenom As String, dateNaissance As String, insOuNir As String) As Integer
    Function CreerPatient(nom As String, prenom As String, dnaiss As Date, numdossier As String,
                          Optional ByVal identifiant As Integer = 0,
                          Optional ByVal dateMAJ As Date = #12:00:00 AM#,
                          Optional ByVal dateCREATION As Date = #12:00:00 AM#,
                          Optional ByVal NumeroSecu As String = "") As Integer
    Function getBasePatientSoftwareDirectory() As String
    Sub chargerInformationsMedecinDeIni()
    Function getCip13FromCip7(cip7 As String) As String
    Function getCisFromCip7(cip7 As String) As String
    Function getCip7FromCip13(cip13 As String) As String
End Interface

''' <summary>
''' Entry points through which the program hands the library its implementations.
''' </summary>
Public Module interface_entree_TLSI

    Public Sub initialiser_librairie(ByVal librairie As Teleservices_interface)
        structures_publiques_generalesVB.teleservices_librairie = librairie
    End Sub

    Public Sub initialiser_acces_dmp(ByVal acces_dmp As Teleservice_interface_acces_dmp)
        structures_publiques_generalesVB.teleservices_lib_dmp = acces_dmp
    End Sub

End Module
