Imports System.Xml
Imports DMPLibrary.ServicesDMP
Imports Teleservices.structures_publiques_dmp
Imports Xunit

''' <summary>
''' The local DMP database: the patient's INS status at a date, and the queue of documents sent to
''' the DMP (a CDA document is queued in cheminFileDMP and its state kept, where the next send of
''' the same document finds the instance it replaces).
''' </summary>
Public Class DmpBaseLocaleTests

    <Fact>
    Public Sub InsQualifieADate_StatutDuDernierControleAvantLaDate()
        Dim dossier As String = IO.Path.Combine(IO.Path.GetTempPath(), "dmp_tests_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dossier)
        IO.File.WriteAllBytes(IO.Path.Combine(dossier, "capsdicom.mdb"), New Byte() {})
        dmp.afficherMessagesDMP = False
        Try
            dmpInterface.ouvrirBaseDMP(IO.Path.Combine(dossier, "capsdicom.mdb"))
            Dim rs As DAO.Recordset = dbaseDMP.OpenRecordset("select * from StatutIns", DAO.RecordsetTypeEnum.dbOpenDynaset)
            For Each controle In {New Object() {New Date(2024, 1, 1), 2}, New Object() {New Date(2024, 2, 1), 1}, New Object() {New Date(2024, 5, 1), 2}}
                rs.AddNew()
                rs.Fields("idPatient").Value = 7
                rs.Fields("DateVerif").Value = controle(0)
                rs.Fields("StatutIns").Value = controle(1)
                rs.Update()
            Next
            rs.Close()
            Dim acces As New interface_teleservices_entree
            ' Provided on 1/1, qualified on 1/2, provided again on 1/5.
            Assert.False(acces.estInsQualifiePourPatientADate(7, New Date(2023, 12, 1)))
            Assert.False(acces.estInsQualifiePourPatientADate(7, New Date(2024, 1, 15)))
            Assert.True(acces.estInsQualifiePourPatientADate(7, New Date(2024, 3, 1)))
            Assert.False(acces.estInsQualifiePourPatientADate(7, New Date(2024, 6, 1)))
            Assert.False(acces.estInsQualifiePourPatientADate(8, New Date(2024, 3, 1)))
        Finally
            dmp.afficherMessagesDMP = True
            If dbaseDMP IsNot Nothing Then dbaseDMP.Close()
            dbaseDMP = Nothing
            Try
                IO.Directory.Delete(dossier, True)
            Catch
            End Try
        End Try
    End Sub

    <Fact>
    Public Sub MiseEnFile_EtatAEnvoyerPuisRemplacement()
        Dim dossier As String = IO.Path.Combine(IO.Path.GetTempPath(), "dmp_tests_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dossier)
        ' The local DMP database is installed with the program: here an empty base (an empty file
        ' under the DAO stand-in), to which ouvrirBaseDMP adds its tables.
        IO.File.WriteAllBytes(IO.Path.Combine(dossier, "capsdicom.mdb"), New Byte() {})
        dmp.afficherMessagesDMP = False
        Try
            dmpInterface.ouvrirBaseDMP(IO.Path.Combine(dossier, "capsdicom.mdb"))
            Assert.NotNull(dbaseDMP)
            dmp.cheminFileDMP = IO.Path.Combine(dossier, "FileDMP")
            ' Sent in the background an hour later ([DMP] envoiAutoDMP, delaiEnvoiDMP): the document stays queued.
            dmp.setDMPParameter("envoiAutoDMP", "1")
            dmp.setDMPParameter("delaiEnvoiDMP", "60")
            Mobjet.patient = 42
            Assert.True(dmp.estNouveauPatientDansDMP())
            Assert.Equal(etat_dmp.NonPresent, dmpInterface.getEtatDocumentDmp("20", "345"))

            dmp.setDMPParameter("idTableDocument", "20")
            dmp.setDMPParameter("idDocumentDansTable", "345")
            Dim alim As New Alimentation
            alim.titreDocument = "Ordonnance"
            alim.instanceDocumentId = "010124120000"
            Dim cda As New XmlDocument
            cda.LoadXml("<ClinicalDocument xmlns=""urn:hl7-org:v3""/>")

            Dim resultat As tErreursDMP = dmp.mettreEnFileDEnvoiDocumentCDADansDMP(alim, cda, New Date(2024, 1, 1, 12, 0, 0))
            Assert.Equal("DMPOk", resultat.CodeErreur)
            Assert.Single(IO.Directory.GetFiles(dmp.cheminFileDMP, "42_20_345_*.xml"))
            Assert.Equal(etat_dmp.AEnvoyer, dmpInterface.getEtatDocumentDmp("20", "345"))
            Assert.False(dmp.estNouveauPatientDansDMP())

            ' A new send of the same document replaces the instance queued before.
            dmp.ancienneInstanceDocument = ""
            dmp.verifierDocumentBdd("20", "345")
            Assert.Equal("010124120000", dmp.ancienneInstanceDocument)
        Finally
            dmp.setDMPParameter("envoiAutoDMP", "0")
            dmp.afficherMessagesDMP = True
            If dbaseDMP IsNot Nothing Then dbaseDMP.Close()
            dbaseDMP = Nothing
            Try
                IO.Directory.Delete(dossier, True)
            Catch
            End Try
        End Try
    End Sub
End Class
