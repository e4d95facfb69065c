Imports Teleservices

''' <summary>
''' The program's patient record as the library sees it, reduced to what the tests need: the folder
''' the TLSI logs go to. Everything else answers nothing.
''' </summary>
Friend Class DossierPatientFactice
    Implements Teleservices_interface_dossier_patient

    ''' <summary>
    ''' Root folder handed back by both getBasePatientSoftwareDirectory and getHprimDirectory. It is
    ''' a public field, so changing it after construction moves what those calls return but not the
    ''' TLSI folder the constructor already made.
    ''' </summary>
    Public dossier As String

    ''' <summary>
    ''' CreateDirectory makes every missing folder on the path and does nothing if it exists, so one
    ''' call creates both dossier and dossier/TLSI. ReponseINSTests then expects FisiINS.log to
    ''' appear in that TLSI folder.
    ''' </summary>
    Public Sub New(ByVal dossier As String)
        Me.dossier = dossier
        IO.Directory.CreateDirectory(IO.Path.Combine(dossier, "TLSI"))
    End Sub

    ''' <summary>
    ''' Library code that builds paths from this value ends up inside the test's own temporary
    ''' folder.
    ''' </summary>
    Public Function getBasePatientSoftwareDirectory() As String Implements Teleservices_interface_dossier_patient.getBasePatientSoftwareDirectory
        Return dossier
    End Function

    ''' <summary>
    ''' Returns Nothing, so any caller reached from the tests gets no document information.
    ''' </summary>
    Public Function getInfosDocument(id_table As Integer, id_dans_table As Integer) As infosDocument Implements Teleservices_interface_dossier_patient.getInfosDocument
        Return Nothing
    End Function
    ''' <summary>
    ''' Does nothing, so no document leaves the test.
    ''' </summary>
    Public Sub Envoyer_FichierCDA_DMP(nomFichier As String, titreDocument As String, typeDocDmp As typeDocumentDMP, id_doc As Integer, typeDocument As DMPLibrary.VIHF.Role, idPatient As String) Implements Teleservices_interface_dossier_patient.Envoyer_FichierCDA_DMP
    End Sub
    ''' <summary>
    ''' No recordset is returned; a caller that reads fields from it needs the patient data to come
    ''' from elsewhere.
    ''' </summary>
    Public Function getRecordsetPatient(idPatient As String) As DAO.Recordset Implements Teleservices_interface_dossier_patient.getRecordsetPatient
        Return Nothing
    End Function
    Public Function getNomFichierCorrespondance(idFichier As Integer) As String Implements Teleservices_interface_dossier_patient.getNomFichierCorrespondance
        Return ""
    End Function
    ''' <summary>
    ''' Always returns False and leaves diffInterval as the caller passed it.
    ''' </summary>
    Public Function estPatientMajAutoVSM(idPatient As String, ByRef diffInterval As Integer) As Boolean Implements Teleservices_interface_dossier_patient.estPatientMajAutoVSM
        Return False
    End Function
    ''' <summary>
    ''' Reports a failed card read without touching any card.
    ''' </summary>
    Public Function LireCPS_DossierPatient(codePin As String) As Boolean Implements Teleservices_interface_dossier_patient.LireCPS_DossierPatient
        Return False
    End Function
    Public Sub validerDocumentsRecusPatient(idPatient As Object) Implements Teleservices_interface_dossier_patient.validerDocumentsRecusPatient
    End Sub
    ''' <summary>
    ''' Returns an empty path, and getConfigIniMsSante below does the same.
    ''' </summary>
    Public Function getConfigIniHPrim() As String Implements Teleservices_interface_dossier_patient.getConfigIniHPrim
        Return ""
    End Function
    Public Function getConfigIniMsSante() As String Implements Teleservices_interface_dossier_patient.getConfigIniMsSante
        Return ""
    End Function
    Public Function getHprimDatabase() As DAO.Database Implements Teleservices_interface_dossier_patient.getHprimDatabase
        Return Nothing
    End Function
    ''' <summary>
    ''' Points to the same folder as getBasePatientSoftwareDirectory.
    ''' </summary>
    Public Function getHprimDirectory() As String Implements Teleservices_interface_dossier_patient.getHprimDirectory
        Return dossier
    End Function
    Public Function getInfosMessage(numMess As Integer) As infosMessage Implements Teleservices_interface_dossier_patient.getInfosMessage
        Return Nothing
    End Function
    ''' <summary>
    ''' Returns 0 as the current practitioner's local identifier.
    ''' </summary>
    Public Function getIdentifiantLocalPraticienCourant() As Integer Implements Teleservices_interface_dossier_patient.getIdentifiantLocalPraticienCourant
        Return 0
    End Function
    Public Function visualiserMessage(numMess As Integer) As Boolean Implements Teleservices_interface_dossier_patient.visualiserMessage
        Return False
    End Function
    Public Sub supprimerMessage(numMess As Integer) Implements Teleservices_interface_dossier_patient.supprimerMessage
    End Sub
    Public Sub marquerCommeLu(numMess As Integer) Implements Teleservices_interface_dossier_patient.marquerCommeLu
    End Sub
    Public Sub integrerMessage(numMess As String) Implements Teleservices_interface_dossier_patient.integrerMessage
    End Sub
    ''' <summary>
    ''' Returns a new empty list rather than Nothing, so a caller can count or loop over the result
    ''' without a null check.
    ''' </summary>
    Public Function chargerListeMessages(nonLus As Boolean, lus As Boolean, nonIntegres As Boolean, dateDebut As String, dateFin As String, indexTypeDoc As Integer, patient As String) As List(Of infosMessage) Implements Teleservices_interface_dossier_patient.chargerListeMessages
        Return New List(Of infosMessage)
    End Function
    Public Sub integrerMessageFromPath(path As String) Implements Teleservices_interface_dossier_patient.integrerMessageFromPath
    End Sub
    ''' <summary>
    ''' -1 tells the caller that no patient matched the traits.
    ''' </summary>
    Public Function getNumPatient(nomNaissance As String, nomUtilise As String, prenom As String, dateNaissance As String, insOuNir As String) As Integer Implements Teleservices_interface_dossier_patient.getNumPatient
        Return -1
    End Function
    ''' <summary>
    ''' -1 tells the caller that no patient was created; the optional dates default to midnight of
    ''' the minimum date.
    ''' </summary>
    Public Function CreerPatient(nom As String, prenom As String, dnaiss As Date, numdossier As String, Optional identifiant As Integer = 0, Optional dateMAJ As Date = #12:00:00 AM#, Optional dateCREATION As Date = #12:00:00 AM#, Optional NumeroSecu As String = "") As Integer Implements Teleservices_interface_dossier_patient.CreerPatient
        Return -1
    End Function
    Public Sub chargerInformationsMedecinDeIni() Implements Teleservices_interface_dossier_patient.chargerInformationsMedecinDeIni
    End Sub
    ''' <summary>
    ''' Each of the three code conversions returns an empty string.
    ''' </summary>
    Public Function getCip13FromCip7(cip7 As String) As String Implements Teleservices_interface_dossier_patient.getCip13FromCip7
        Return ""
    End Function
    Public Function getCisFromCip7(cip7 As String) As String Implements Teleservices_interface_dossier_patient.getCisFromCip7
        Return ""
    End Function
    Public Function getCip7FromCip13(cip13 As String) As String Implements Teleservices_interface_dossier_patient.getCip7FromCip13
        Return ""
    End Function
End Class
