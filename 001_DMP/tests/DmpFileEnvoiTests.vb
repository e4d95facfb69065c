Imports System.Xml
Imports DMPLibrary.ServicesDMP
Imports Teleservices.structures_publiques_dmp
Imports Xunit

''' <summary>
''' Sending to the DMP: a CDA document is queued in cheminFileDMP and its state kept in the local
''' DMP database, where the next send of the same document finds the instance it replaces.
''' </summary>
Public Class DmpFileEnvoiTests

    <Fact>
    Public Sub MiseEnFile_EtatAEnvoyerPuisRemplacement()
        Dim dossier As String = IO.Path.Combine(IO.Path.GetTempPath(), "dmp_tests_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dossier)
        Try
            dmpInterface.ouvrirBaseDMP(IO.Path.Combine(dossier, "capsdicom.mdb"))
            Assert.NotNull(dbaseDMP)
            dmp.cheminFileDMP = IO.Path.Combine(dossier, "FileDMP")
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
            If dbaseDMP IsNot Nothing Then dbaseDMP.Close()
            dbaseDMP = Nothing
            Try
                IO.Directory.Delete(dossier, True)
            Catch
            End Try
        End Try
    End Sub
End Class
