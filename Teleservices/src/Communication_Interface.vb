Imports System.IO

''' <summary>
''' What traiterMessage asks of the program when it files a received message (HPRIM/MSSanté) into
''' the patient record. The program implements it and sets traiterMessage.Communication_librairie.
''' </summary>
Public Interface Communication_Interface
    Sub saveVariablesBio(ByVal fichierCDA As DMPLibrary.Tools.CDAReader.CDAFile, ByVal idPatient As Integer)
    Sub ajouteHistoriqueCDAPatientInconnuDeCDA(ByVal fichier As String)
    Function chargerFichierCDA(ByVal memPJ As MemoryStream, ByVal folderPath As String, ByVal emetteur As String, ByRef annule As Boolean) As String
    Sub setMedecin(ByVal medecin As String)
    Sub ajouteHistoriqueCDAPatientInconnu(ByVal folderPath As String, ByVal emetteur As String, ByVal objet As String, ByVal infosPatient As INDIVIDU_INS)
    Sub majHistoriqueDocument(ByVal document As String)
    Function ajouterPiecesJointesDossierPatient(ByVal isXDM As Boolean, ByVal fichier As String, ByVal medecin As String, ByVal entete As String,
                                                ByVal nomNaissance As String, ByVal nomUtilise As String, ByVal prenom As String, ByVal dateNaissance As String) As Boolean
End Interface
