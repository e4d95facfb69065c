Imports DAO
Imports Teleservices

''' <summary>
''' What traiterMessage asks of the program when a received message folder is integrated into the patient record
''' (Teleservices.Communication_Interface): the biology through CommunBiologie, the CDA documents and attachments
''' as received documents (correspondance, in the folder of the practice's association), the rows of the messages
''' base (historique). MDIForm1's start sets it as traiterMessage.Communication_librairie.
''' </summary>
Public Class Interface_communication_entree
    Implements Communication_Interface

    Private medecin As String = ""

    Public Sub setMedecin(ByVal medecin As String) Implements Communication_Interface.setMedecin
        Me.medecin = medecin
    End Sub

    ' The results as one exam of the patient, as the HPRIM filing makes it (biologie.BioIntegerDansIxraNix).
    Public Sub saveVariablesBio(ByVal fichierCDA As DMPLibrary.Tools.CDAReader.CDAFile, ByVal idPatient As Integer) Implements Communication_Interface.saveVariablesBio
        Dim rs As Recordset = BioBd.OpenRecordset("select * from BioExamen where id_ex = -1", RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        Dim idExam As Integer = rs.Fields("id_ex").Value
        rs.Fields("id_patient").Value = idPatient
        rs.Fields("date_presc").Value = If(fichierCDA.dateCDA = Nothing, Today, fichierCDA.dateCDA)
        rs.Fields("date_result").Value = rs.Fields("date_presc").Value
        rs.Fields("libelle_ex").Value = Left(fichierCDA.titre, 100)
        rs.Fields("Commentaire").Value = fichierCDA.titre & If(medecin = "", "", " - " & medecin)
        rs.Update()
        rs.Close()
        CommunBiologie.sauvegardeBiologieDeCDA(BioBd, fichierCDA, idExam)
        majHistoriqueDocument("40." & idExam)
    End Sub

    ' The CDA of a known patient kept as a received document; annule when its patient is not in the base.
    Public Function chargerFichierCDA(ByVal memPJ As IO.MemoryStream, ByVal folderPath As String, ByVal emetteur As String, ByRef annule As Boolean) As String Implements Communication_Interface.chargerFichierCDA
        Dim p = traiterMessage.CDAEnCours.patient
        Dim idPatient As Integer = patientDuMessage(p.nom, p.nomUtilise, p.prenom, p.dateNaissanceStr)
        If idPatient < 0 Then
            annule = True
            Return ""
        End If
        Dim fichier As String = IO.Path.Combine(IO.Path.GetTempPath(), "cda" & Guid.NewGuid().ToString("N") & ".xml")
        IO.File.WriteAllBytes(fichier, memPJ.ToArray())
        Dim id As Integer = ajouterCorrespondance(idPatient, fichier, If(traiterMessage.CDAEnCours.titre, emetteur))
        IO.File.Delete(fichier)
        Return "30." & id
    End Function

    Public Function ajouterPiecesJointesDossierPatient(ByVal isXDM As Boolean, ByVal fichier As String, ByVal medecin As String, ByVal entete As String,
                                                       ByVal nomNaissance As String, ByVal nomUtilise As String, ByVal prenom As String, ByVal dateNaissance As String) As Boolean Implements Communication_Interface.ajouterPiecesJointesDossierPatient
        Dim idPatient As Integer = patientDuMessage(nomNaissance, nomUtilise, prenom, dateNaissance)
        If idPatient < 0 Then Return False
        majHistoriqueDocument("30." & ajouterCorrespondance(idPatient, fichier, If(entete = "", IO.Path.GetFileName(fichier), entete)))
        Return True
    End Function

    Public Sub ajouteHistoriqueCDAPatientInconnu(ByVal folderPath As String, ByVal emetteur As String, ByVal objet As String, ByVal infosPatient As INDIVIDU_INS) Implements Communication_Interface.ajouteHistoriqueCDAPatientInconnu
        ajouterLigne(folderPath, emetteur, objet, infosPatient.nom_naissance, infosPatient.prenom, infosPatient.DateNaissance)
    End Sub

    Public Sub ajouteHistoriqueCDAPatientInconnuDeCDA(ByVal fichier As String) Implements Communication_Interface.ajouteHistoriqueCDAPatientInconnuDeCDA
        Dim p = If(traiterMessage.CDAEnCours Is Nothing, Nothing, traiterMessage.CDAEnCours.patient)
        If p Is Nothing Then
            ajouterLigne(fichier, "", IO.Path.GetFileName(fichier), "", "", "")
        Else
            ajouterLigne(fichier, "", IO.Path.GetFileName(fichier), p.nom, p.prenom, p.dateNaissanceStr)
        End If
    End Sub

    ' The document a message row now opens ("table.id", as visualiserMessage reads it).
    Public Sub majHistoriqueDocument(ByVal document As String) Implements Communication_Interface.majHistoriqueDocument
        Dim db As Database = structures_publiques_generalesVB.teleservices_dossier_patient.getHprimDatabase()
        If db Is Nothing OrElse OutilsCommunication.aj_numero_historique <= 0 Then Exit Sub
        Dim qd As QueryDef = db.CreateQueryDef("", "PARAMETERS pid Text, pnum Long; UPDATE historique SET id = pid WHERE numero = pnum")
        qd.Parameters("pid").Value = document
        qd.Parameters("pnum").Value = OutilsCommunication.aj_numero_historique
        qd.Execute()
    End Sub

    ' The patient the integration is forced to, else the one of the message's identity; -1 when none.
    Private Function patientDuMessage(ByVal nomNaissance As String, ByVal nomUtilise As String, ByVal prenom As String, ByVal dateNaissance As String) As Integer
        If traiterMessage.forcerIdentPatientCDA > 0 Then Return traiterMessage.forcerIdentPatientCDA
        Return structures_publiques_generalesVB.teleservices_dossier_patient.getNumPatient(nomNaissance, nomUtilise, prenom, dateNaissance, "")
    End Function

    ' A copy of the file among the patient's received documents (correspondance); its number.
    Private Function ajouterCorrespondance(ByVal idPatient As Integer, ByVal fichier As String, ByVal nom As String) As Integer
        Dim rs As Recordset = mydb.OpenRecordset("select * from correspondance where identcorrespondance = -1", RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        Dim id As Integer = rs.Fields("identcorrespondance").Value
        Dim copie As String = OutilsCommunication.aj_repertoire_data & "FH" & Format(id, "000000") & IO.Path.GetExtension(fichier)
        IO.File.Copy(fichier, copie, True)
        rs.Fields("identifiant").Value = idPatient
        rs.Fields("nomfichier").Value = copie
        rs.Fields("nom").Value = Left(nom & " du " & Today.ToString("dd/MM/yyyy"), 255)
        rs.Fields("datemaj").Value = Now
        rs.Update()
        rs.Close()
        Return id
    End Function

    ' A row of the messages base for a message whose patient is not in the base.
    Private Sub ajouterLigne(ByVal fichier As String, ByVal emetteur As String, ByVal objet As String, ByVal nom As String, ByVal prenom As String, ByVal dnaiss As String)
        Dim db As Database = structures_publiques_generalesVB.teleservices_dossier_patient.getHprimDatabase()
        If db Is Nothing Then Exit Sub
        Dim rs As Recordset = db.OpenRecordset("select * from historique where numero = -1", RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("date").Value = Today
        rs.Fields("heure").Value = TimeOfDay
        rs.Fields("emetteur").Value = Left(emetteur, 255)
        rs.Fields("fichier").Value = fichier
        rs.Fields("sujetmessage").Value = Left(objet, 100)
        rs.Fields("nompatient").Value = nom
        rs.Fields("prenompatient").Value = prenom
        rs.Fields("dnaisspatient").Value = dnaiss
        rs.Fields("statut").Value = OutilsCommunication.LIB_PATIENT_INCONNU
        rs.Fields("patient").Value = 0
        rs.Fields("dansfm").Value = False
        rs.Fields("etat").Value = 1
        rs.Fields("lu").Value = False
        rs.Update()
        rs.Close()
    End Sub

End Class
