Imports System.IO
Imports DMPLibrary.ServicesDMP
Imports Teleservices.structures_publiques_dmp
Imports Xunit

''' <summary>
''' The exchanges with the DMP, against the stand-in DMP server (stubs/ServeurDMP) on the address the program's
''' app.config names, with the CPS test certificates (stubs/cartes): a queued document sent, or refused and left in
''' error with the DMP's message; a document's status changed and seen on the next search.
''' </summary>
Public Class EchangesDMPTests
    Implements IDisposable

    ' The INS of a patient that has a DMP in the stand-in's data (stubs/ServeurDMP/patients.txt), and one without.
    Private Const insAvecDMP As String = "279035121518989"
    Private Const insSansDMP As String = "299129912345678"
    Private Shared serveur As ServeurDMP.Serveur
    Private ReadOnly dossier As String = Path.Combine(Path.GetTempPath(), "dmp_tests_" & Guid.NewGuid().ToString("N"))

    ''' <summary>The program's access to the local DMP base, as the DMP library's base class gives it; the birth
    ''' date, which the program takes from its patient file, is the one of the stand-in's data.</summary>
    Private Class AccesDMP
        Inherits Teleservices.Teleservice_interface_acces_dmp
        Public Overrides Function rafraichirIndividusINS(idPatient As String) As Teleservices.Structures_publiques_services.INDIVIDU_INS
            Dim individu = MyBase.rafraichirIndividusINS(idPatient)
            individu.DateNaissance = New Date(1979, 3, 12).ToShortDateString()
            Return individu
        End Function
    End Class

    Public Sub New()
        Dim racine As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not Directory.Exists(Path.Combine(racine.FullName, "stubs", "ServeurDMP"))
            racine = racine.Parent
        End While
        If serveur Is Nothing Then
            ' The test host has its own configuration, which Mono's SOAP client (System.Web) takes over at its first
            ' use: once it has, the program's DMP settings (its app.config) are put into the settings it keeps.
            Dim forcer = System.Web.Services.Configuration.WebServicesSection.Current
            Dim reglages As Specialized.NameValueCollection = Configuration.ConfigurationManager.AppSettings
            GetType(Specialized.NameObjectCollectionBase).GetProperty("IsReadOnly", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(reglages, False)
            For Each cle As Xml.Linq.XElement In Xml.Linq.XDocument.Load(Path.Combine(racine.FullName, "IxraNix", "src", "app.config")).Descendants("add")
                reglages(cle.Attribute("key").Value) = cle.Attribute("value").Value
            Next
            Process.Start("sh", """" & Path.Combine(racine.FullName, "stubs", "cartes", "certificats-cps.sh") & """").WaitForExit()
            serveur = ServeurDMP.Serveur.Demarrer(8092, Path.Combine(Path.GetTempPath(), "dmp_serveur_" & Guid.NewGuid().ToString("N")),
                                                  Path.Combine(racine.FullName, "stubs", "ServeurDMP", "patients.txt"))
        End If
        Directory.CreateDirectory(dossier)
        File.WriteAllBytes(Path.Combine(dossier, "dmp.mdb"), New Byte() {})
        dmp.afficherMessagesDMP = False
        dmpInterface.ouvrirBaseDMP(Path.Combine(dossier, "dmp.mdb"))
        dmp.cheminFileDMP = Path.Combine(dossier, "FileDMP")
        Teleservices.structures_publiques_generalesVB.teleservices_lib_dmp = New AccesDMP
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dmp.afficherMessagesDMP = True
        If dbaseDMP IsNot Nothing Then dbaseDMP.Close()
        dbaseDMP = Nothing
    End Sub

    ''' <summary>A patient with a qualified INS in the local DMP base, made the current one.</summary>
    Private Sub patientAvecIns(ByVal id As Integer, ByVal ins As String)
        Dim rs As DAO.Recordset = dbaseDMP.OpenRecordset("select * from StatutIns", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("idPatient").Value = id
        rs.Fields("NirIndividu").Value = ins
        rs.Fields("OID").Value = "1.2.250.1.213.1.4.8"
        rs.Fields("Nom").Value = "MARTIN"
        rs.Fields("Prenoms").Value = "CLAIRE"
        rs.Fields("Sexe").Value = "F"
        rs.Fields("DateVerif").Value = Date.Now
        rs.Fields("StatutIns").Value = Teleservices.Structures_publiques_services.statutIdentite.qualifiee
        rs.Update()
        rs.Close()
        Mobjet.patient = id
        Mobjet.ins_individu_courant = Nothing
    End Sub

    ''' <summary>A PDF queued for the DMP as frmNouveauDocumentDmp queues it; the queue is then sent.</summary>
    Private Function envoyer(ByVal idDocument As String, ByVal titre As String) As tErreursDMP
        Dim pdf As String = Path.Combine(dossier, idDocument & ".pdf")
        File.WriteAllText(pdf, "%PDF-1.4 " & titre)
        dmp.setDMPParameter("document", pdf)
        dmp.setDMPParameter("idTableDocument", "30")
        dmp.setDMPParameter("idDocumentDansTable", idDocument)
        dmp.setDMPParameter("titreDocument", titre)
        dmp.setDMPParameter("commentaireDocument", "")
        dmp.ancienneInstanceDocument = ""
        dmp.verifierDocumentBdd("30", idDocument)
        Dim maintenant As Date = Date.Now
        Dim alim As Alimentation = dmp.initialiserEnvoiDocument(maintenant.ToString("ddMMyyHHmmss") & idDocument, "11488-4", Nothing, False, True, True, False, DMPLibrary.VIHF.tPurposeOfUse.Normal, "", False)
        Assert.NotNull(alim)
        Assert.Equal("DMPOk", alim.initialiserService(dmp.getInfosDocumentLocal()).CodeErreur)
        Return dmp.mettreEnFileDEnvoiDocumentCDADansDMP(alim, alim.loadCDADocument(alim.documentPath, maintenant.ToUniversalTime(), Nothing, False), maintenant)
    End Function

    Private Function rechercher(ByVal ParamArray statuts() As String) As List(Of XDSDocumentBaseService.tDocumentInfos)
        Return dmp.getListeDocumentsDmpPatient(XDSDocumentBaseService.eTypeRequeteRechercheAttribut.TypeRequeteRechercheFolder, "", New List(Of String)(statuts), New List(Of String), "", "", "",
                                               DMPLibrary.DocumentRegistry_Service2.ResponseOptionTypeReturnType.LeafClass)
    End Function

    <Fact>
    Public Sub EnvoiRefuse_PatientSansDMP_LigneEnErreurAvecLeMessage()
        patientAvecIns(21, insSansDMP)
        Dim resultat As tErreursDMP = envoyer("501", "Compte rendu refusé")
        Assert.True(resultat.CodeErreur = "XDSUnknownPatientId", resultat.CodeErreur & " " & resultat.LibelleErreur)
        Assert.Equal(etat_dmp.Erreur, dmpInterface.getEtatDocumentDmp("30", "501"))
        ' The DMP's message is in the log of the send.
        Dim journal As New List(Of String)
        Dim rs As DAO.Recordset = dbaseDMP.OpenRecordset("select * from LogDMP", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Do While Not rs.EOF
            journal.Add(CStr(rs.Fields("nomDocument").Value))
            rs.MoveNext()
        Loop
        rs.Close()
        Assert.Contains("Compte rendu refusé : Le patient " & insSansDMP & " n'a pas de DMP", journal)
    End Sub

    <Fact>
    Public Sub EnvoiPuisArchivage_VuALaRechercheSuivante_RemplacementDeprecieLAncien()
        patientAvecIns(22, insAvecDMP)
        Assert.Equal("DMPOk", envoyer("502", "Compte rendu du 2").CodeErreur)
        Assert.Equal(etat_dmp.Accessible, dmpInterface.getEtatDocumentDmp("30", "502"))
        ' The CDA sent names the patient by his INS.
        Assert.Contains("extension=""" & insAvecDMP & """", File.ReadAllText(Directory.GetFiles(dmp.cheminFileDMP, "22_30_502_*.xml")(0)))
        Dim trouves = rechercher(XDSDocumentBaseService.statutApprouve).Where(Function(d) d.nomDocument = "Compte rendu du 2").ToList()
        Assert.Single(trouves)

        ' Sent again: the new version replaces the one on the DMP, which is no longer approved.
        Threading.Thread.Sleep(1100)
        Assert.Equal("DMPOk", envoyer("502", "Compte rendu du 2").CodeErreur)
        Assert.Equal(trouves(0).uuid, rechercher(XDSDocumentBaseService.statutRemplace).Single(Function(d) d.nomDocument = "Compte rendu du 2").uuid)
        Dim actuel = rechercher(XDSDocumentBaseService.statutApprouve).Single(Function(d) d.nomDocument = "Compte rendu du 2")

        ' Archived: the next search finds it among the archived documents only.
        Assert.Equal("DMPOk", dmp.majStatutDocumentDmp(actuel, XDSDocumentBaseService.eChangeAttribut.Change_Archiver).CodeErreur)
        Assert.DoesNotContain(rechercher(XDSDocumentBaseService.statutApprouve), Function(d) d.uuid = actuel.uuid)
        Assert.Contains(rechercher(XDSDocumentBaseService.statutArchive), Function(d) d.uuid = actuel.uuid)
        ' Archiving it again is refused: it is no longer approved.
        Assert.NotEqual("DMPOk", dmp.majStatutDocumentDmp(actuel, XDSDocumentBaseService.eChangeAttribut.Change_Archiver).CodeErreur)
    End Sub
End Class
