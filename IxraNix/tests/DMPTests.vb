Imports System.IO
Imports Xunit
Imports IxraNix

''' <summary>
''' The DMP from the program's screens, against the stand-in DMP server (stubs/ServeurDMP) on the address of the
''' program's app.config, with the CPS test certificates (stubs/cartes): a received document sent to the patient's DMP,
''' found there by the search and filed back; the patient's DMP status read and traced.
''' </summary>
Public Class DMPTests

    ' A patient of the stand-in's data (stubs/ServeurDMP/patients.txt): his DMP is open, the practitioner authorised.
    Private Const insAvecDMP As String = "279035121518989"

    Private Shared ReadOnly Property Fm As IxraNix.My.MyProject.MyForms
        Get
            Return IxraNix.My.MyProject.Forms
        End Get
    End Property

    Private Shared Function controle(Of T As Control)(ByVal f As Form, ByVal nom As String) As T
        Return CType(f.Controls.Find(nom, True)(0), T)
    End Function

    ' One session for the class, the stand-in DMP server and the program's DMP settings, and the DMP link as the
    ' start opens it when the card reader is there (InitDMP: the local DMP base of [DMP] mdb).
    Private Shared ouverte As Boolean
    Private Shared Function session() As Integer
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        If Not ouverte Then
            Dim racine As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
            While Not Directory.Exists(Path.Combine(racine.FullName, "stubs", "ServeurDMP"))
                racine = racine.Parent
            End While
            ' Mono's SOAP client (System.Web) takes over the test host's configuration at its first use: the
            ' program's DMP settings (its app.config) are then put into the settings it keeps.
            Dim forcer = System.Web.Services.Configuration.WebServicesSection.Current
            Dim reglages As Specialized.NameValueCollection = Configuration.ConfigurationManager.AppSettings
            GetType(Specialized.NameObjectCollectionBase).GetProperty("IsReadOnly", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(reglages, False)
            For Each cle As Xml.Linq.XElement In Xml.Linq.XDocument.Load(Path.Combine(racine.FullName, "IxraNix", "src", "app.config")).Descendants("add")
                reglages(cle.Attribute("key").Value) = cle.Attribute("value").Value
            Next
            Process.Start("sh", """" & Path.Combine(racine.FullName, "stubs", "cartes", "certificats-cps.sh") & """").WaitForExit()
            ServeurDMP.Serveur.Demarrer(8092, Path.Combine(Path.GetTempPath(), "dmp_serveur_" & Guid.NewGuid().ToString("N")), Path.Combine(racine.FullName, "stubs", "ServeurDMP", "patients.txt"))

            ouvrirSession()
            montrerPrincipal()
            For Each d As String In {"courrier", "cro", "certif", "modele", "corres"}
                Directory.CreateDirectory(d)
            Next
            File.WriteAllBytes("dmp.mdb", New Byte() {})
            DMP.dmpInterface.InitialiserDMP(Filenameini, False, mydb, "")
            g_DMP = True
            ouverte = True
        End If
        ' A patient with his birth date, and his qualified INS in the local DMP base.
        Dim id As Integer = patientCourant("MARTIN", "Claire")
        mydb.Execute("update patient set dnaiss = #03/12/1979# where identifiant = " & id)
        Dim rs As DAO.Recordset = Teleservices.structures_publiques_dmp.dbaseDMP.OpenRecordset("select * from StatutIns", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("idPatient").Value = id
        rs.Fields("NirIndividu").Value = insAvecDMP
        rs.Fields("OID").Value = "1.2.250.1.213.1.4.8"
        rs.Fields("Nom").Value = "MARTIN"
        rs.Fields("Prenoms").Value = "CLAIRE"
        rs.Fields("Sexe").Value = "F"
        rs.Fields("DateVerif").Value = Date.Now
        rs.Fields("StatutIns").Value = Teleservices.Structures_publiques_services.statutIdentite.qualifiee
        rs.Update()
        rs.Close()
        Return id
    End Function

    ' A document of the received documents sent to the DMP from its menu ("Envoyer vers le Dmp", then the DMP send
    ' screen, where its type is chosen): it reaches the DMP and its row is marked sent. Then "Récupérer sur le DMP"
    ' lists it, and "Intégrer" files it with the received documents, where it is then known.
    <Fact>
    Public Sub Document_recu_envoye_au_DMP_puis_recupere_et_integre()
        Using r As New Repondeur(DialogResult.OK)
            Try
                Dim id As Integer = session()
                ' His DMP status read, as showing his record reads it.
                Assert.True(DMP.dmpInterface.selectionnerPatientDMP(CStr(id), True))
                DMP.dmpInterface.rechercheStatutThread.Join(30000)
                Dim source As String = Path.Combine(Environment.CurrentDirectory, "echographie.pdf")
                File.WriteAllText(source, "%PDF-1.4 echographie")
                Dim f As Form6cor = Fm.Form6cor
                f.Show()
                Application.DoEvents()
                appeler(f.ListView1, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {source}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                f.ListView1.Items(0).Selected = True
                Dim idDocument As String = CStr(Val(f.ListView1.Items(0).SubItems(2).Text))

                Dim envoi As ToolStripItem = CType(GetType(Form6cor).GetField("EnvoyerDocumentDmp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), ToolStripItem)
                Using p As New Pilote(Of DMP.frmNouveauDocumentDmp)(Sub(ecran)
                                                                   Dim types As ComboBox = controle(Of ComboBox)(ecran, "cbTypeDoc")
                                                                   types.SelectedIndex = types.Items.Cast(Of Object).ToList().FindIndex(Function(t) t.ToString().Contains("11488-4"))
                                                                   ' Hidden from the patient, with a comment: both reach the DMP.
                                                                   controle(Of CheckBox)(ecran, "cbVisiblePatient").Checked = False
                                                                   controle(Of TextBox)(ecran, "tbCommentaire").Text = "Echo abdominale"
                                                                   controle(Of Button)(ecran, "btEnvoyer").PerformClick()
                                                               End Sub)
                    appeler(f.ContextMenuStrip2, "OnItemClicked", New ToolStripItemClickedEventArgs(envoi))
                    Assert.True(p.fait)
                End Using
                Assert.True(DMP.dmpInterface.getEtatDocumentDmp("30", idDocument) = Teleservices.structures_publiques_dmp.etat_dmp.Accessible, String.Join(" | ", r.textes))
                Assert.Contains(DMP.dmp.getListeDocumentsDmpPatient(DMPLibrary.ServicesDMP.XDSDocumentBaseService.eTypeRequeteRechercheAttribut.SansFiltre, "", New List(Of String) From {DMPLibrary.ServicesDMP.XDSDocumentBaseService.statutApprouve},
                                Nothing, "", "", "", DMPLibrary.DocumentRegistry_Service2.ResponseOptionTypeReturnType.LeafClass), Function(d) d.nomDocument = "echographie" And d.codeTypeDeDocument = "11488-4" And d.visibilite = "INVISIBLE_PATIENT" And d.commentaireDocument = "Echo abdominale")
                fermerTout(True)

                ' Found by the search and filed back.
                Using p As New Pilote(Of DMP.RechercheDocumentsDMP)(Sub(ecran)
                                                                   controle(Of Button)(ecran, "btRecherche").PerformClick()
                                                                   For Each item As ListViewItem In controle(Of ListView)(ecran, "ListView1").Items
                                                                       item.Checked = item.SubItems(2).Text = "echographie"
                                                                   Next
                                                                   controle(Of Button)(ecran, "btIntégrer").PerformClick()
                                                               End Sub)
                    ' The menu as the status read leaves it for a DMP the practitioner is authorised on.
                    Fm.MDIForm1.RécupérerSurLeDMPToolStripMenuItem.Enabled = True
                    Fm.MDIForm1.RécupérerSurLeDMPToolStripMenuItem.PerformClick()
                    Assert.True(p.fait)
                End Using
                Dim nom As String = "echographie (" & CDate(DMP.RechercheDocumentsDMP.listeDocs.First(Function(d) d.nomDocument = "echographie").dateCreation).ToShortDateString & ")"
                Dim fichier As String = CStr(lire("select * from correspondance where identifiant = " & id & " and nom = '" & nom & "'", "NomFichier"))
                Assert.Equal("%PDF-1.4 echographie", File.ReadAllText(fichier))
                Assert.True(DMP.RechercheDocumentsDMP.dejaCharge("echographie", "11488-4", DMP.RechercheDocumentsDMP.listeDocs.First(Function(d) d.nomDocument = "echographie").dateCreation))
            Finally
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' Clicked in the list after a record whose DMP is read active (its search of the last documents runs),
    ' a record without INS, shown and clicked again, starts no DMP search and shows no message.
    <Fact>
    Public Sub Dossier_sans_INS_clique_sans_recherche_DMP_ni_message()
        Using r As New Repondeur(DialogResult.OK)
            Try
                session()
                patientCourant("AUBERT", "Luc")
                ' (the birth date's colour, as the record screen saves it)
                mydb.Execute("update patient set fcdnaiss = -2147483640 where fcdnaiss is null")
                Dim liste As ListView = Fm.Form2.ListViewVirtualMode
                Fm.Form2.LVVM_loadList("", "")
                Dim montrer = Sub(nom As String)
                                  liste.SelectedIndices.Clear()
                                  liste.Items(Enumerable.Range(0, liste.VirtualListSize).Last(Function(i) liste.Items(i).Text.Trim() = nom)).Selected = True
                                  Application.DoEvents()
                              End Sub
                Dim avant As Threading.Thread = DMP.RechercheDocumentsDMP.rechercherDMPThread
                montrer("MARTIN")
                DMP.dmpInterface.rechercheStatutThread.Join(30000)
                Dim limite As Date = Now.AddSeconds(30)
                While DMP.RechercheDocumentsDMP.rechercherDMPThread Is avant AndAlso Now < limite
                    Application.DoEvents()
                End While
                Dim recherche As Threading.Thread = DMP.RechercheDocumentsDMP.rechercherDMPThread
                Assert.NotSame(avant, recherche)
                montrer("AUBERT")
                montrer("AUBERT")
                recherche.Join(30000)
                Application.DoEvents()
                Assert.Same(recherche, DMP.RechercheDocumentsDMP.rechercherDMPThread)
                Assert.Empty(r.textes)
            Finally
                fermerTout(True)
            End Try
        End Using
    End Sub

    ' The patient's DMP status read from the DMP when his record is shown (through the status thread) and traced
    ' in TLSI/FisiDMP_Autorisation.log, which "Liste des dossiers accédés" lists.
    <Fact>
    Public Sub Statut_DMP_lu_et_trace()
        Using r As New Repondeur(DialogResult.OK)
            Try
                Dim id As Integer = session()
                Assert.True(DMP.dmpInterface.selectionnerPatientDMP(CStr(id), True))
                DMP.dmpInterface.rechercheStatutThread.Join(30000)
                Assert.Equal(DMPLibrary.ServicesDMP.tStatutDMP.Active, DMP.dmpInterface.statutDMP.statutDMP)
                Assert.Equal(DMPLibrary.ServicesDMP.tStatutAutorisation.en_vigueur, DMP.dmpInterface.statutDMP.statutAutorisation)
                Assert.True(DMP.dmpInterface.statutDMP.autorisationMedecinTraitant)
                Fm.Form2.secu.Text = insAvecDMP
                Dim trace As New frmTraceDMPautorisation
                trace.Show()
                Assert.Contains(trace.ListBox1.Items.Cast(Of String), Function(l) l.Contains(insAvecDMP))
                trace.Close()
            Finally
                fermerTout(True)
                ' The trace is beside the program, here the test host: the test's lines go.
                Dim dossierTrace As String = Path.Combine(Application.StartupPath, "TLSI")
                If Directory.Exists(dossierTrace) Then Directory.Delete(dossierTrace, True)
            End Try
        End Using
    End Sub
End Class
