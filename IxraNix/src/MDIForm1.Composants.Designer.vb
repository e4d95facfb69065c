Option Strict Off
Option Explicit On

' The main window's components: its menus (with the hidden popup menus the screens show as
' context menus), the tool bar filled by load_toolbar, the status bar, the timers, the common
' dialogs and the background workers of the start.
Partial Friend Class MDIForm1

    Private components As System.ComponentModel.IContainer
    Private vform As System.Windows.Forms.Form
    ' The page the status bar's "Plus d'infos" link opens.
    Public plusInfosStatusURL As String

    Public WithEvents EnvoyerLePatientVersRofimToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents DemanderUneTéléexpertiseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MesTéléExpertisesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ConversationPatientSynapseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSM_Maj As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSM_Support As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MentionsLégalesHASToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SignalementPharmacovigilanceAfssapsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Statusbar1 As System.Windows.Forms.StatusStrip
    Public WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents ToolStripStatusSexe As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents F As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents M As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents ToolStripStatusDate As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents ToolStripStatusPlusInfo As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents TimerTime As System.Windows.Forms.Timer
    Public HelpProvider1 As System.Windows.Forms.HelpProvider
    Public WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Public WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Public CMDialog1Open As System.Windows.Forms.OpenFileDialog
    Public CMDialog1Font As System.Windows.Forms.FontDialog
    Public CMDialog1FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Public File1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me._menu_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menufichier_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menufichier_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menufichier_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menufichier_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menufichier_4 = New System.Windows.Forms.ToolStripSeparator()
        Me._menufichier_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menufichier_6 = New System.Windows.Forms.ToolStripSeparator()
        Me._menufichier_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menufichier_8 = New System.Windows.Forms.ToolStripSeparator()
        Me._menufichier_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menufichier_10 = New System.Windows.Forms.ToolStripSeparator()
        Me._menufichier_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menufichier_12 = New System.Windows.Forms.ToolStripSeparator()
        Me._menufichier_13 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menufichier_14 = New System.Windows.Forms.ToolStripSeparator()
        Me._menufichierlist_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menusepa = New System.Windows.Forms.ToolStripSeparator()
        Me.menuquitter = New System.Windows.Forms.ToolStripMenuItem()
        Me._menu_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._nenuclpb_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._nenuclpb_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._nenuclpb_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._nenuclpb_3 = New System.Windows.Forms.ToolStripSeparator()
        Me._nenuclpb_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._nenuclpb_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menu_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuecran_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuecran_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuecran_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuecran_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuecran_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuecran_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuecran_6 = New System.Windows.Forms.ToolStripSeparator()
        Me._menuecran_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuecran_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuecran_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuecran_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuecran_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuecran_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menu_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menu_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuarchive_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuarchive_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuarchiveliste_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuarchiveliste_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menu_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menu_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuoption_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuoption_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuobjetspara_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuobjetspara_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuoption_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuoption_3 = New System.Windows.Forms.ToolStripSeparator()
        Me._menuoption_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuoption_5 = New System.Windows.Forms.ToolStripSeparator()
        Me._menuoption_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuoption_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuoption_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menu_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_outils_dupli = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_outils_fusion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sepa = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_boite_reception = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_save = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sepa2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Fonction_DMP = New System.Windows.Forms.ToolStripMenuItem()
        Me.RécupérerSurLeDMPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListeDenvoiDuDMPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutorisationsDMPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CréerAccèsPatientToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeAutorisationsDMPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListeDesDossiersAccédésDansLesDerniersMoisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableauDeBordDesEchangesMsSantéEtDMPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnvoyerVoletDeSynthèseMédicaleVSMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersDMPPatientToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersAdresseMSSantéToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimerPourLePatientToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GestionDesMessagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NouveauMailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NouveauMailListeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListeDeTravailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Fonction_INS = New System.Windows.Forms.ToolStripMenuItem()
        Me.INS_Interroger = New System.Windows.Forms.ToolStripMenuItem()
        Me.INS_Verifier = New System.Windows.Forms.ToolStripMenuItem()
        Me.TracesINSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IntégrerFluxDIdentitéToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiseÀJourManuelleAnnuaireSantéToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SynchroniserLesVaccinsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultationRechercheEprescription = New System.Windows.Forms.ToolStripMenuItem()
        Me.RechercheDeDossierPatientEuropéenSésaliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DemandeDAccordPréalableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModèleDeNonPrescriptionDAntibiotiquesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnvoyerLePatientVersRofimToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DemanderUneTéléexpertiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MesTéléExpertisesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConversationPatientSynapseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.FonctionsDeTestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreerBaseAnnuaireSanteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MettreAJourTableVaccinsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimerUnRtfToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NettoyerUnRtfToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OuvirUnCDAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sepa3 = New System.Windows.Forms.ToolStripSeparator()
        Me._menumaj_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Maj = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Support = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me._menu_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menufenetre_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menufenetre_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menufenetre_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menufenetre_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menufenetre_4 = New System.Windows.Forms.ToolStripSeparator()
        Me._menufenetre_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menu_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuaide_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuaide_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuaide_2 = New System.Windows.Forms.ToolStripSeparator()
        Me._menuaide_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menurmo_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menurmo_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuaide_4 = New System.Windows.Forms.ToolStripSeparator()
        Me._menuaide_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuaide_6 = New System.Windows.Forms.ToolStripSeparator()
        Me._menuaide_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuaide_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersionPapierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimerMentionsHASToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MentionsLégalesHASToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SignalementPharmacovigilanceAfssapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.version = New System.Windows.Forms.ToolStripMenuItem()
        Me.popupliste = New System.Windows.Forms.ToolStripMenuItem()
        Me._souspopupliste_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._souspopupliste_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._souspopupliste_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._souspopupliste_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._souspopupliste_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._souspopupliste_5 = New System.Windows.Forms.ToolStripSeparator()
        Me._souspopupliste_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me._souspopupliste_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me._souspopupliste_8 = New System.Windows.Forms.ToolStripSeparator()
        Me._souspopupliste_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me._souspopupliste_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me._souspopupliste_11 = New System.Windows.Forms.ToolStripSeparator()
        Me._souspopupliste_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me._souspopupliste_13 = New System.Windows.Forms.ToolStripMenuItem()
        Me._souspopupliste_14 = New System.Windows.Forms.ToolStripMenuItem()
        Me._souspopupliste_15 = New System.Windows.Forms.ToolStripMenuItem()
        Me._souspopupliste_16 = New System.Windows.Forms.ToolStripSeparator()
        Me._souspopupliste_17 = New System.Windows.Forms.ToolStripMenuItem()
        Me._listetype_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.popupliste0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjoutElem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjoutListe = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjoutListet = New System.Windows.Forms.ToolStripSeparator()
        Me.AjoutToOld = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjoutAllToOld = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjoutAllToOldSup = New System.Windows.Forms.ToolStripMenuItem()
        Me.popuplist1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ajoutcomment = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuppElem = New System.Windows.Forms.ToolStripMenuItem()
        Me.popupliste2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ajoutoldcomment = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupOldElem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistoEx = New System.Windows.Forms.ToolStripMenuItem()
        Me.popupliste3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjoutPratAssos = New System.Windows.Forms.ToolStripMenuItem()
        Me.popuoformat = New System.Windows.Forms.ToolStripMenuItem()
        Me.popupannuler = New System.Windows.Forms.ToolStripMenuItem()
        Me.separateur = New System.Windows.Forms.ToolStripSeparator()
        Me._nenuclpb_bis_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._nenuclpb_bis_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._nenuclpb_bis_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.popupsupprimer = New System.Windows.Forms.ToolStripMenuItem()
        Me._sppformat_0 = New System.Windows.Forms.ToolStripSeparator()
        Me._sppformat_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuformat_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuformat_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuformat_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuformat_3 = New System.Windows.Forms.ToolStripSeparator()
        Me._menuformat_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuformat_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuformat_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuformat_7 = New System.Windows.Forms.ToolStripSeparator()
        Me._menuformat_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuformat_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuformat_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me._sppformat_2 = New System.Windows.Forms.ToolStripSeparator()
        Me._sppformat_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._sppantecedent_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._sppantecedent_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._sppantecedent_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._sppantecedent_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._sppantecedent_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._sppantecedent_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._sppantecedent_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Statusbar1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusSexe = New System.Windows.Forms.ToolStripStatusLabel()
        Me.F = New System.Windows.Forms.ToolStripStatusLabel()
        Me.M = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusPlusInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripChat = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripQrCode = New System.Windows.Forms.ToolStripSplitButton()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTime = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_ResizeWallpaper = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_size = New System.Windows.Forms.Timer(Me.components)
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.PictureLinkDDE = New System.Windows.Forms.PictureBox()
        Me.TextBox_size = New System.Windows.Forms.TextBox()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.CMDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.CMDialog1Color = New System.Windows.Forms.ColorDialog()
        Me.CMDialog1Font = New System.Windows.Forms.FontDialog()
        Me.CMDialog1FolderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.File1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.MainMenu1.SuspendLayout()
        Me.Statusbar1.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureLinkDDE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._menu_0, Me._menu_1, Me._menu_2, Me._menu_3, Me._menu_4, Me._menu_5, Me._menu_6, Me._menu_7, Me._menu_8, Me._menu_9, Me.popupliste, Me.popupliste0, Me.popuplist1, Me.popupliste2, Me.popupliste3, Me.popuoformat})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.MdiWindowListItem = Me._menu_8
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1024, 24)
        Me.MainMenu1.TabIndex = 0
        Me._menufichier_0.Name = "_menufichier_0"
        Me._menufichier_0.Text = "&Création d'un dossier patient"
        Me._menufichier_1.Name = "_menufichier_1"
        Me._menufichier_1.Text = "&Ouvrir les dossiers patients"
        Me._menufichier_2.Name = "_menufichier_2"
        Me._menufichier_2.Text = "&Enregistrer"
        Me._menufichier_3.Name = "_menufichier_3"
        Me._menufichier_3.Text = "&Nouveau dossier"
        Me._menufichier_4.Name = "_menufichier_4"
        Me._menufichier_5.Name = "_menufichier_5"
        Me._menufichier_5.Text = "&Rechercher un dossier"
        Me._menufichier_6.Name = "_menufichier_6"
        Me._menufichier_7.Name = "_menufichier_7"
        Me._menufichier_7.Text = "Lire la carte &Vitale"
        Me._menufichier_8.Name = "_menufichier_8"
        Me._menufichier_9.Name = "_menufichier_9"
        Me._menufichier_9.Text = "Lire la carte &CPS"
        Me._menufichier_10.Name = "_menufichier_10"
        Me._menufichier_11.Name = "_menufichier_11"
        Me._menufichier_11.Text = "&Supprimer le dossier"
        Me._menufichier_12.Name = "_menufichier_12"
        Me._menufichier_13.Name = "_menufichier_13"
        Me._menufichier_13.Text = "&Imprimer l'écran"
        Me._menufichier_14.Name = "_menufichier_14"
        Me._menufichierlist_0.Name = "_menufichierlist_0"
        Me._menufichierlist_0.Text = "&Derniers dossiers ouverts"
        Me.menusepa.Name = "menusepa"
        Me.menuquitter.Name = "menuquitter"
        Me.menuquitter.Text = "&Quitter"
        Me._menu_0.Name = "_menu_0"
        Me._menu_0.Text = "&Fichier"
        Me._menu_0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._menufichier_0, Me._menufichier_1, Me._menufichier_2, Me._menufichier_3, Me._menufichier_4, Me._menufichier_5, Me._menufichier_6, Me._menufichier_7, Me._menufichier_8, Me._menufichier_9, Me._menufichier_10, Me._menufichier_11, Me._menufichier_12, Me._menufichier_13, Me._menufichier_14, Me._menufichierlist_0, Me.menusepa, Me.menuquitter})
        Me._nenuclpb_0.Name = "_nenuclpb_0"
        Me._nenuclpb_0.Text = "&Copier"
        Me._nenuclpb_1.Name = "_nenuclpb_1"
        Me._nenuclpb_1.Text = "Co&uper"
        Me._nenuclpb_2.Name = "_nenuclpb_2"
        Me._nenuclpb_2.Text = "C&oller"
        Me._nenuclpb_3.Name = "_nenuclpb_3"
        Me._nenuclpb_4.Name = "_nenuclpb_4"
        Me._nenuclpb_4.Text = "&Tout sélectionner"
        Me._nenuclpb_5.Name = "_nenuclpb_5"
        Me._nenuclpb_5.Text = "&Effacer"
        Me._menu_1.Name = "_menu_1"
        Me._menu_1.Text = "&Edition"
        Me._menu_1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._nenuclpb_0, Me._nenuclpb_1, Me._nenuclpb_2, Me._nenuclpb_3, Me._nenuclpb_4, Me._nenuclpb_5})
        Me._menuecran_0.Name = "_menuecran_0"
        Me._menuecran_0.Text = "&Consultation"
        Me._menuecran_1.Name = "_menuecran_1"
        Me._menuecran_1.Text = "&Ordonnance"
        Me._menuecran_2.Name = "_menuecran_2"
        Me._menuecran_2.Text = "C&ertificat"
        Me._menuecran_3.Name = "_menuecran_3"
        Me._menuecran_3.Text = "Co&urrier"
        Me._menuecran_4.Name = "_menuecran_4"
        Me._menuecran_4.Text = "Compte rendu &opératoire"
        Me._menuecran_5.Name = "_menuecran_5"
        Me._menuecran_5.Text = "Co&rrespondance"
        Me._menuecran_6.Name = "_menuecran_6"
        Me._menuecran_7.Name = "_menuecran_7"
        Me._menuecran_7.Text = "Comptabilité e&xterne"
        Me._menuecran_8.Name = "_menuecran_8"
        Me._menuecran_8.Text = "&Messagerie"
        Me._menuecran_9.Name = "_menuecran_9"
        Me._menuecran_9.Text = "Compta&bilité"
        Me._menuecran_10.Name = "_menuecran_10"
        Me._menuecran_10.Text = "&Agenda"
        Me._menuecran_11.Name = "_menuecran_11"
        Me._menuecran_11.Text = "C&améra"
        Me._menuecran_12.Name = "_menuecran_12"
        Me._menuecran_12.Text = "&Biologie"
        Me._menu_2.Name = "_menu_2"
        Me._menu_2.Text = "&Ecrans"
        Me._menu_2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._menuecran_0, Me._menuecran_1, Me._menuecran_2, Me._menuecran_3, Me._menuecran_4, Me._menuecran_5, Me._menuecran_6, Me._menuecran_7, Me._menuecran_8, Me._menuecran_9, Me._menuecran_10, Me._menuecran_11, Me._menuecran_12})
        Me._menu_3.Name = "_menu_3"
        Me._menu_3.Text = "O&bjets"
        Me._menuarchive_0.Name = "_menuarchive_0"
        Me._menuarchive_0.Text = "&Archiver le dossier"
        Me._menuarchive_1.Name = "_menuarchive_1"
        Me._menuarchive_1.Text = "&Désarchiver le dossier"
        Me._menuarchiveliste_0.Name = "_menuarchiveliste_0"
        Me._menuarchiveliste_0.Text = "Liste des dossiers &archivés"
        Me._menuarchiveliste_1.Name = "_menuarchiveliste_1"
        Me._menuarchiveliste_1.Text = "Liste des dossiers &actifs"
        Me._menu_4.Name = "_menu_4"
        Me._menu_4.Text = "&Archives"
        Me._menu_4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._menuarchive_0, Me._menuarchive_1, Me._menuarchiveliste_0, Me._menuarchiveliste_1})
        Me._menu_5.Name = "_menu_5"
        Me._menu_5.Text = "En&voyer vers"
        Me._menuoption_0.Name = "_menuoption_0"
        Me._menuoption_0.Text = "&Paramètres"
        Me._menuobjetspara_0.Name = "_menuobjetspara_0"
        Me._menuobjetspara_0.Text = "Afficher / masquer"
        Me._menuobjetspara_1.Name = "_menuobjetspara_1"
        Me._menuobjetspara_1.Text = "Tous les objets"
        Me._menuoption_1.Name = "_menuoption_1"
        Me._menuoption_1.Text = "&Objets des écrans"
        Me._menuoption_1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._menuobjetspara_0, Me._menuobjetspara_1})
        Me._menuoption_2.Name = "_menuoption_2"
        Me._menuoption_2.Text = "&Utilisateurs"
        Me._menuoption_3.Name = "_menuoption_3"
        Me._menuoption_4.Name = "_menuoption_4"
        Me._menuoption_4.Text = "&Barre d'outils"
        Me._menuoption_5.Name = "_menuoption_5"
        Me._menuoption_6.Name = "_menuoption_6"
        Me._menuoption_6.Text = "&Mémoriser la taille des fenêtres"
        Me._menuoption_7.Name = "_menuoption_7"
        Me._menuoption_7.Text = "Afficher la barre d'&outils"
        Me._menuoption_8.Name = "_menuoption_8"
        Me._menuoption_8.Text = "Afficher la barre d'é&tat"
        Me._menu_6.Name = "_menu_6"
        Me._menu_6.Text = "O&ptions"
        Me._menu_6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._menuoption_0, Me._menuoption_1, Me._menuoption_2, Me._menuoption_3, Me._menuoption_4, Me._menuoption_5, Me._menuoption_6, Me._menuoption_7, Me._menuoption_8})
        Me.mnu_outils_dupli.Name = "mnu_outils_dupli"
        Me.mnu_outils_dupli.Text = "&Dupliquer le dossier"
        Me.mnu_outils_fusion.Name = "mnu_outils_fusion"
        Me.mnu_outils_fusion.Text = "&Fusionner deux dossiers"
        Me.mnu_sepa.Name = "mnu_sepa"
        Me.mnu_boite_reception.Name = "mnu_boite_reception"
        Me.mnu_boite_reception.Text = "&Boîte de réception"
        Me.mnu_boite_reception.Visible = False
        Me.mnu_sepa1.Name = "mnu_sepa1"
        Me.mnu_sepa1.Visible = False
        Me.mnu_save.Name = "mnu_save"
        Me.mnu_save.Text = "&Sauvegarde à la fermeture"
        Me.mnu_sepa2.Name = "mnu_sepa2"
        Me.RécupérerSurLeDMPToolStripMenuItem.Name = "RécupérerSurLeDMPToolStripMenuItem"
        Me.RécupérerSurLeDMPToolStripMenuItem.Text = "Récupérer sur le DMP"
        Me.ListeDenvoiDuDMPToolStripMenuItem.Name = "ListeDenvoiDuDMPToolStripMenuItem"
        Me.ListeDenvoiDuDMPToolStripMenuItem.Text = "Liste d'envoi du DMP"
        Me.CréerAccèsPatientToolStripMenuItem.Name = "CréerAccèsPatientToolStripMenuItem"
        Me.CréerAccèsPatientToolStripMenuItem.Text = "Créer l'accès patient"
        Me.ChangeAutorisationsDMPToolStripMenuItem.Name = "ChangeAutorisationsDMPToolStripMenuItem"
        Me.ChangeAutorisationsDMPToolStripMenuItem.Text = "Changer les autorisations DMP"
        Me.ListeDesDossiersAccédésDansLesDerniersMoisToolStripMenuItem.Name = "ListeDesDossiersAccédésDansLesDerniersMoisToolStripMenuItem"
        Me.ListeDesDossiersAccédésDansLesDerniersMoisToolStripMenuItem.Text = "Liste des dossiers accédés dans les derniers mois"
        Me.AutorisationsDMPToolStripMenuItem.Name = "AutorisationsDMPToolStripMenuItem"
        Me.AutorisationsDMPToolStripMenuItem.Text = "Autorisations DMP"
        Me.AutorisationsDMPToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CréerAccèsPatientToolStripMenuItem, Me.ChangeAutorisationsDMPToolStripMenuItem, Me.ListeDesDossiersAccédésDansLesDerniersMoisToolStripMenuItem})
        Me.TableauDeBordDesEchangesMsSantéEtDMPToolStripMenuItem.Name = "TableauDeBordDesEchangesMsSantéEtDMPToolStripMenuItem"
        Me.TableauDeBordDesEchangesMsSantéEtDMPToolStripMenuItem.Text = "Tableau de bord des échanges MSSanté et DMP"
        Me.Fonction_DMP.Name = "Fonction_DMP"
        Me.Fonction_DMP.Text = "&DMP"
        Me.Fonction_DMP.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RécupérerSurLeDMPToolStripMenuItem, Me.ListeDenvoiDuDMPToolStripMenuItem, Me.AutorisationsDMPToolStripMenuItem, Me.TableauDeBordDesEchangesMsSantéEtDMPToolStripMenuItem})
        Me.VersDMPPatientToolStripMenuItem.Name = "VersDMPPatientToolStripMenuItem"
        Me.VersDMPPatientToolStripMenuItem.Text = "Vers le DMP du patient"
        Me.VersAdresseMSSantéToolStripMenuItem.Name = "VersAdresseMSSantéToolStripMenuItem"
        Me.VersAdresseMSSantéToolStripMenuItem.Text = "Vers une adresse MSSanté"
        Me.ImprimerPourLePatientToolStripMenuItem.Name = "ImprimerPourLePatientToolStripMenuItem"
        Me.ImprimerPourLePatientToolStripMenuItem.Text = "Imprimer pour le patient"
        Me.EnvoyerVoletDeSynthèseMédicaleVSMToolStripMenuItem.Name = "EnvoyerVoletDeSynthèseMédicaleVSMToolStripMenuItem"
        Me.EnvoyerVoletDeSynthèseMédicaleVSMToolStripMenuItem.Text = "Envoyer le volet de synthèse médicale (VSM)"
        Me.EnvoyerVoletDeSynthèseMédicaleVSMToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VersDMPPatientToolStripMenuItem, Me.VersAdresseMSSantéToolStripMenuItem, Me.ImprimerPourLePatientToolStripMenuItem})
        Me.GestionDesMessagesToolStripMenuItem.Name = "GestionDesMessagesToolStripMenuItem"
        Me.GestionDesMessagesToolStripMenuItem.Text = "Gestion des messages"
        Me.NouveauMailToolStripMenuItem.Name = "NouveauMailToolStripMenuItem"
        Me.NouveauMailToolStripMenuItem.Text = "Nouveau mail"
        Me.NouveauMailListeToolStripMenuItem.Name = "NouveauMailListeToolStripMenuItem"
        Me.NouveauMailListeToolStripMenuItem.Text = "Nouveau mail à une liste"
        Me.ListeDeTravailToolStripMenuItem.Name = "ListeDeTravailToolStripMenuItem"
        Me.ListeDeTravailToolStripMenuItem.Text = "Liste de travail"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.INS_Interroger.Name = "INS_Interroger"
        Me.INS_Interroger.Text = "Interroger l'INSi"
        Me.INS_Verifier.Name = "INS_Verifier"
        Me.INS_Verifier.Text = "Vérifier l'INS"
        Me.TracesINSToolStripMenuItem.Name = "TracesINSToolStripMenuItem"
        Me.TracesINSToolStripMenuItem.Text = "Traces INS"
        Me.IntégrerFluxDIdentitéToolStripMenuItem.Name = "IntégrerFluxDIdentitéToolStripMenuItem"
        Me.IntégrerFluxDIdentitéToolStripMenuItem.Text = "Intégrer un flux d'identité"
        Me.Fonction_INS.Name = "Fonction_INS"
        Me.Fonction_INS.Text = "&INS"
        Me.Fonction_INS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.INS_Interroger, Me.INS_Verifier, Me.TracesINSToolStripMenuItem, Me.IntégrerFluxDIdentitéToolStripMenuItem})
        Me.MiseÀJourManuelleAnnuaireSantéToolStripMenuItem.Name = "MiseÀJourManuelleAnnuaireSantéToolStripMenuItem"
        Me.MiseÀJourManuelleAnnuaireSantéToolStripMenuItem.Text = "Mise à jour manuelle de l'Annuaire Santé"
        Me.SynchroniserLesVaccinsToolStripMenuItem.Name = "SynchroniserLesVaccinsToolStripMenuItem"
        Me.SynchroniserLesVaccinsToolStripMenuItem.Text = "Synchroniser les vaccins"
        Me.ConsultationRechercheEprescription.Name = "ConsultationRechercheEprescription"
        Me.ConsultationRechercheEprescription.Text = "Consultation / recherche ePrescription"
        Me.RechercheDeDossierPatientEuropéenSésaliToolStripMenuItem.Name = "RechercheDeDossierPatientEuropéenSésaliToolStripMenuItem"
        Me.RechercheDeDossierPatientEuropéenSésaliToolStripMenuItem.Text = "Recherche de dossier patient européen (Sésali)"
        Me.DemandeDAccordPréalableToolStripMenuItem.Name = "DemandeDAccordPréalableToolStripMenuItem"
        Me.DemandeDAccordPréalableToolStripMenuItem.Text = "Demande d'accord préalable"
        Me.ModèleDeNonPrescriptionDAntibiotiquesToolStripMenuItem.Name = "ModèleDeNonPrescriptionDAntibiotiquesToolStripMenuItem"
        Me.ModèleDeNonPrescriptionDAntibiotiquesToolStripMenuItem.Text = "Modèle de non-prescription d'antibiotiques"
        Me.EnvoyerLePatientVersRofimToolStripMenuItem.Name = "EnvoyerLePatientVersRofimToolStripMenuItem"
        Me.EnvoyerLePatientVersRofimToolStripMenuItem.Text = "Envoyer le patient vers Rofim"
        Me.EnvoyerLePatientVersRofimToolStripMenuItem.Visible = False
        Me.DemanderUneTéléexpertiseToolStripMenuItem.Name = "DemanderUneTéléexpertiseToolStripMenuItem"
        Me.DemanderUneTéléexpertiseToolStripMenuItem.Text = "Demander une téléexpertise"
        Me.DemanderUneTéléexpertiseToolStripMenuItem.Visible = False
        Me.MesTéléExpertisesToolStripMenuItem.Name = "MesTéléExpertisesToolStripMenuItem"
        Me.MesTéléExpertisesToolStripMenuItem.Text = "Mes téléexpertises"
        Me.MesTéléExpertisesToolStripMenuItem.Visible = False
        Me.ConversationPatientSynapseToolStripMenuItem.Name = "ConversationPatientSynapseToolStripMenuItem"
        Me.ConversationPatientSynapseToolStripMenuItem.Text = "Conversation patient (Synapse)"
        Me.ConversationPatientSynapseToolStripMenuItem.Visible = False
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.CreerBaseAnnuaireSanteToolStripMenuItem1.Name = "CreerBaseAnnuaireSanteToolStripMenuItem1"
        Me.CreerBaseAnnuaireSanteToolStripMenuItem1.Text = "Créer la base Annuaire Santé"
        Me.MettreAJourTableVaccinsToolStripMenuItem1.Name = "MettreAJourTableVaccinsToolStripMenuItem1"
        Me.MettreAJourTableVaccinsToolStripMenuItem1.Text = "Mettre à jour la table des vaccins"
        Me.ImprimerUnRtfToolStripMenuItem1.Name = "ImprimerUnRtfToolStripMenuItem1"
        Me.ImprimerUnRtfToolStripMenuItem1.Text = "Imprimer un RTF"
        Me.NettoyerUnRtfToolStripMenuItem1.Name = "NettoyerUnRtfToolStripMenuItem1"
        Me.NettoyerUnRtfToolStripMenuItem1.Text = "Nettoyer un RTF"
        Me.OuvirUnCDAToolStripMenuItem.Name = "OuvirUnCDAToolStripMenuItem"
        Me.OuvirUnCDAToolStripMenuItem.Text = "Ouvrir un CDA"
        Me.FonctionsDeTestToolStripMenuItem.Name = "FonctionsDeTestToolStripMenuItem"
        Me.FonctionsDeTestToolStripMenuItem.Text = "Fonctions de test"
        Me.FonctionsDeTestToolStripMenuItem.Visible = False
        Me.FonctionsDeTestToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreerBaseAnnuaireSanteToolStripMenuItem1, Me.MettreAJourTableVaccinsToolStripMenuItem1, Me.ImprimerUnRtfToolStripMenuItem1, Me.NettoyerUnRtfToolStripMenuItem1, Me.OuvirUnCDAToolStripMenuItem})
        Me.mnu_sepa3.Name = "mnu_sepa3"
        Me._menumaj_10.Name = "_menumaj_10"
        Me._menumaj_10.Text = "Mise à &jour du logiciel"
        Me.TSM_Maj.Name = "TSM_Maj"
        Me.TSM_Maj.Text = "Mise à jour disponible"
        Me.TSM_Maj.Visible = False
        Me.TSM_Support.Name = "TSM_Support"
        Me.TSM_Support.Text = "Contrat d'assistance"
        Me.TSM_Support.Visible = False
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me._menu_7.Name = "_menu_7"
        Me._menu_7.Text = "&Outils"
        Me._menu_7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_outils_dupli, Me.mnu_outils_fusion, Me.mnu_sepa, Me.mnu_boite_reception, Me.mnu_sepa1, Me.mnu_save, Me.mnu_sepa2, Me.Fonction_DMP, Me.EnvoyerVoletDeSynthèseMédicaleVSMToolStripMenuItem, Me.GestionDesMessagesToolStripMenuItem, Me.NouveauMailToolStripMenuItem, Me.NouveauMailListeToolStripMenuItem, Me.ListeDeTravailToolStripMenuItem, Me.ToolStripSeparator3, Me.Fonction_INS, Me.MiseÀJourManuelleAnnuaireSantéToolStripMenuItem, Me.SynchroniserLesVaccinsToolStripMenuItem, Me.ConsultationRechercheEprescription, Me.RechercheDeDossierPatientEuropéenSésaliToolStripMenuItem, Me.DemandeDAccordPréalableToolStripMenuItem, Me.ModèleDeNonPrescriptionDAntibiotiquesToolStripMenuItem, Me.EnvoyerLePatientVersRofimToolStripMenuItem, Me.DemanderUneTéléexpertiseToolStripMenuItem, Me.MesTéléExpertisesToolStripMenuItem, Me.ConversationPatientSynapseToolStripMenuItem, Me.ToolStripSeparator4, Me.FonctionsDeTestToolStripMenuItem, Me.mnu_sepa3, Me._menumaj_10, Me.TSM_Maj, Me.TSM_Support, Me.ToolStripSeparator5})
        Me._menufenetre_0.Name = "_menufenetre_0"
        Me._menufenetre_0.Text = "&Cascade"
        Me._menufenetre_1.Name = "_menufenetre_1"
        Me._menufenetre_1.Text = "Mosaïque &horizontale"
        Me._menufenetre_2.Name = "_menufenetre_2"
        Me._menufenetre_2.Text = "Mosaïque &verticale"
        Me._menufenetre_3.Name = "_menufenetre_3"
        Me._menufenetre_3.Text = "&Réorganiser les icônes"
        Me._menufenetre_4.Name = "_menufenetre_4"
        Me._menufenetre_5.Name = "_menufenetre_5"
        Me._menufenetre_5.Text = "&Fermer toutes les fenêtres"
        Me._menu_8.Name = "_menu_8"
        Me._menu_8.Text = "Fe&nêtre"
        Me._menu_8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._menufenetre_0, Me._menufenetre_1, Me._menufenetre_2, Me._menufenetre_3, Me._menufenetre_4, Me._menufenetre_5})
        Me._menuaide_0.Name = "_menuaide_0"
        Me._menuaide_0.Text = "&Sommaire"
        Me._menuaide_1.Name = "_menuaide_1"
        Me._menuaide_1.Text = "&Rechercher dans l'aide"
        Me._menuaide_2.Name = "_menuaide_2"
        Me._menurmo_0.Name = "_menurmo_0"
        Me._menurmo_0.Text = "RMO &généralistes"
        Me._menurmo_1.Name = "_menurmo_1"
        Me._menurmo_1.Text = "RMO &spécialistes"
        Me._menuaide_3.Name = "_menuaide_3"
        Me._menuaide_3.Text = "&RMO"
        Me._menuaide_3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._menurmo_0, Me._menurmo_1})
        Me._menuaide_4.Name = "_menuaide_4"
        Me._menuaide_5.Name = "_menuaide_5"
        Me._menuaide_5.Text = "Site &internet"
        Me._menuaide_6.Name = "_menuaide_6"
        Me._menuaide_7.Name = "_menuaide_7"
        Me._menuaide_7.Text = "&Télémaintenance"
        Me._menuaide_8.Name = "_menuaide_8"
        Me._menuaide_8.Text = "&A propos de..."
        Me.VersionPapierToolStripMenuItem.Name = "VersionPapierToolStripMenuItem"
        Me.VersionPapierToolStripMenuItem.Text = "Version papier (cerfa)"
        Me.ImprimerMentionsHASToolStripMenuItem.Name = "ImprimerMentionsHASToolStripMenuItem"
        Me.ImprimerMentionsHASToolStripMenuItem.Text = "Imprimer les mentions HAS"
        Me.MentionsLégalesHASToolStripMenuItem.Name = "MentionsLégalesHASToolStripMenuItem"
        Me.MentionsLégalesHASToolStripMenuItem.Text = "Mentions légales HAS"
        Me.MentionsLégalesHASToolStripMenuItem.Visible = False
        Me.SignalementPharmacovigilanceAfssapsToolStripMenuItem.Name = "SignalementPharmacovigilanceAfssapsToolStripMenuItem"
        Me.SignalementPharmacovigilanceAfssapsToolStripMenuItem.Text = "Signalement de pharmacovigilance"
        Me.SignalementPharmacovigilanceAfssapsToolStripMenuItem.Visible = False
        Me.version.Name = "version"
        Me.version.Text = "Version"
        Me._menu_9.Name = "_menu_9"
        Me._menu_9.Text = "&Aide"
        Me._menu_9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._menuaide_0, Me._menuaide_1, Me._menuaide_2, Me._menuaide_3, Me._menuaide_4, Me._menuaide_5, Me._menuaide_6, Me._menuaide_7, Me._menuaide_8, Me.VersionPapierToolStripMenuItem, Me.ImprimerMentionsHASToolStripMenuItem, Me.MentionsLégalesHASToolStripMenuItem, Me.SignalementPharmacovigilanceAfssapsToolStripMenuItem, Me.version})
        Me._souspopupliste_0.Name = "_souspopupliste_0"
        Me._souspopupliste_0.Text = "Ajouter"
        Me._souspopupliste_1.Name = "_souspopupliste_1"
        Me._souspopupliste_1.Text = "Modifier"
        Me._souspopupliste_2.Name = "_souspopupliste_2"
        Me._souspopupliste_2.Text = "Supprimer"
        Me._souspopupliste_3.Name = "_souspopupliste_3"
        Me._souspopupliste_3.Text = "Monter"
        Me._souspopupliste_4.Name = "_souspopupliste_4"
        Me._souspopupliste_4.Text = "Descendre"
        Me._souspopupliste_5.Name = "_souspopupliste_5"
        Me._souspopupliste_6.Name = "_souspopupliste_6"
        Me._souspopupliste_6.Text = "Trier"
        Me._souspopupliste_7.Name = "_souspopupliste_7"
        Me._souspopupliste_7.Text = "Imprimer"
        Me._souspopupliste_8.Name = "_souspopupliste_8"
        Me._souspopupliste_9.Name = "_souspopupliste_9"
        Me._souspopupliste_9.Text = "Copier"
        Me._souspopupliste_10.Name = "_souspopupliste_10"
        Me._souspopupliste_10.Text = "Coller"
        Me._souspopupliste_11.Name = "_souspopupliste_11"
        Me._souspopupliste_12.Name = "_souspopupliste_12"
        Me._souspopupliste_12.Text = "Exporter"
        Me._souspopupliste_13.Name = "_souspopupliste_13"
        Me._souspopupliste_13.Text = "Importer"
        Me._souspopupliste_14.Name = "_souspopupliste_14"
        Me._souspopupliste_14.Text = "Rechercher"
        Me._souspopupliste_15.Name = "_souspopupliste_15"
        Me._souspopupliste_15.Text = "Actualiser"
        Me._souspopupliste_16.Name = "_souspopupliste_16"
        Me._listetype_0.Name = "_listetype_0"
        Me._listetype_0.Text = "Liste"
        Me._souspopupliste_17.Name = "_souspopupliste_17"
        Me._souspopupliste_17.Text = "Type de liste"
        Me._souspopupliste_17.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._listetype_0})
        Me.popupliste.Name = "popupliste"
        Me.popupliste.Text = "popupliste"
        Me.popupliste.Visible = False
        Me.popupliste.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._souspopupliste_0, Me._souspopupliste_1, Me._souspopupliste_2, Me._souspopupliste_3, Me._souspopupliste_4, Me._souspopupliste_5, Me._souspopupliste_6, Me._souspopupliste_7, Me._souspopupliste_8, Me._souspopupliste_9, Me._souspopupliste_10, Me._souspopupliste_11, Me._souspopupliste_12, Me._souspopupliste_13, Me._souspopupliste_14, Me._souspopupliste_15, Me._souspopupliste_16, Me._souspopupliste_17})
        Me.AjoutElem.Name = "AjoutElem"
        Me.AjoutElem.Text = "Ajouter un élément"
        Me.AjoutListe.Name = "AjoutListe"
        Me.AjoutListe.Text = "Ajouter à la liste"
        Me.AjoutListet.Name = "AjoutListet"
        Me.AjoutToOld.Name = "AjoutToOld"
        Me.AjoutToOld.Text = "Ajouter aux antécédents"
        Me.AjoutAllToOld.Name = "AjoutAllToOld"
        Me.AjoutAllToOld.Text = "Tout ajouter aux antécédents"
        Me.AjoutAllToOldSup.Name = "AjoutAllToOldSup"
        Me.AjoutAllToOldSup.Text = "Tout ajouter et supprimer"
        Me.popupliste0.Name = "popupliste0"
        Me.popupliste0.Text = "popupliste0"
        Me.popupliste0.Visible = False
        Me.popupliste0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AjoutElem, Me.AjoutListe, Me.AjoutListet, Me.AjoutToOld, Me.AjoutAllToOld, Me.AjoutAllToOldSup})
        Me.ajoutcomment.Name = "ajoutcomment"
        Me.ajoutcomment.Text = "Ajouter un commentaire"
        Me.SuppElem.Name = "SuppElem"
        Me.SuppElem.Text = "Supprimer l'élément"
        Me.popuplist1.Name = "popuplist1"
        Me.popuplist1.Text = "popuplist1"
        Me.popuplist1.Visible = False
        Me.popuplist1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ajoutcomment, Me.SuppElem})
        Me.ajoutoldcomment.Name = "ajoutoldcomment"
        Me.ajoutoldcomment.Text = "Ajouter un commentaire"
        Me.SupOldElem.Name = "SupOldElem"
        Me.SupOldElem.Text = "Supprimer l'élément"
        Me.HistoEx.Name = "HistoEx"
        Me.HistoEx.Text = "Historique de l'examen"
        Me.popupliste2.Name = "popupliste2"
        Me.popupliste2.Text = "popupliste2"
        Me.popupliste2.Visible = False
        Me.popupliste2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ajoutoldcomment, Me.SupOldElem, Me.HistoEx})
        Me.AjoutPratAssos.Name = "AjoutPratAssos"
        Me.AjoutPratAssos.Text = "Ajouter un praticien associé"
        Me.popupliste3.Name = "popupliste3"
        Me.popupliste3.Text = "popupliste3"
        Me.popupliste3.Visible = False
        Me.popupliste3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AjoutPratAssos})
        Me.popupannuler.Name = "popupannuler"
        Me.popupannuler.Text = "&Annuler"
        Me.separateur.Name = "separateur"
        Me._nenuclpb_bis_0.Name = "_nenuclpb_bis_0"
        Me._nenuclpb_bis_0.Text = "&Copier"
        Me._nenuclpb_bis_1.Name = "_nenuclpb_bis_1"
        Me._nenuclpb_bis_1.Text = "Co&uper"
        Me._nenuclpb_bis_2.Name = "_nenuclpb_bis_2"
        Me._nenuclpb_bis_2.Text = "C&oller"
        Me.popupsupprimer.Name = "popupsupprimer"
        Me.popupsupprimer.Text = "&Supprimer"
        Me._sppformat_0.Name = "_sppformat_0"
        Me._menuformat_0.Name = "_menuformat_0"
        Me._menuformat_0.Text = "&Gras"
        Me._menuformat_1.Name = "_menuformat_1"
        Me._menuformat_1.Text = "&Souligné"
        Me._menuformat_2.Name = "_menuformat_2"
        Me._menuformat_2.Text = "&Italique"
        Me._menuformat_3.Name = "_menuformat_3"
        Me._menuformat_4.Name = "_menuformat_4"
        Me._menuformat_4.Text = "Aligner à &gauche"
        Me._menuformat_5.Name = "_menuformat_5"
        Me._menuformat_5.Text = "Aligner à &droite"
        Me._menuformat_6.Name = "_menuformat_6"
        Me._menuformat_6.Text = "&Centrer"
        Me._menuformat_7.Name = "_menuformat_7"
        Me._menuformat_8.Name = "_menuformat_8"
        Me._menuformat_8.Text = "&Police..."
        Me._menuformat_9.Name = "_menuformat_9"
        Me._menuformat_9.Text = "&Couleur..."
        Me._menuformat_10.Name = "_menuformat_10"
        Me._menuformat_10.Text = "Couleur de &fond..."
        Me._sppformat_1.Name = "_sppformat_1"
        Me._sppformat_1.Text = "&Format"
        Me._sppformat_1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._menuformat_0, Me._menuformat_1, Me._menuformat_2, Me._menuformat_3, Me._menuformat_4, Me._menuformat_5, Me._menuformat_6, Me._menuformat_7, Me._menuformat_8, Me._menuformat_9, Me._menuformat_10})
        Me._sppformat_2.Name = "_sppformat_2"
        Me._sppantecedent_0.Name = "_sppantecedent_0"
        Me._sppantecedent_0.Text = "Antécédents médicaux"
        Me._sppantecedent_1.Name = "_sppantecedent_1"
        Me._sppantecedent_1.Text = "Antécédents chirurgicaux"
        Me._sppantecedent_2.Name = "_sppantecedent_2"
        Me._sppantecedent_2.Text = "Antécédents obstétricaux"
        Me._sppantecedent_3.Name = "_sppantecedent_3"
        Me._sppantecedent_3.Text = "Antécédents familiaux"
        Me._sppantecedent_4.Name = "_sppantecedent_4"
        Me._sppantecedent_4.Text = "Traitements"
        Me._sppantecedent_5.Name = "_sppantecedent_5"
        Me._sppantecedent_5.Text = "Allergies"
        Me._sppantecedent_6.Name = "_sppantecedent_6"
        Me._sppantecedent_6.Text = "Autres"
        Me._sppformat_4.Name = "_sppformat_4"
        Me._sppformat_4.Text = "&Antécédents"
        Me._sppformat_4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._sppantecedent_0, Me._sppantecedent_1, Me._sppantecedent_2, Me._sppantecedent_3, Me._sppantecedent_4, Me._sppantecedent_5, Me._sppantecedent_6})
        Me.popuoformat.Name = "popuoformat"
        Me.popuoformat.Text = "popuoformat"
        Me.popuoformat.Visible = False
        Me.popuoformat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.popupannuler, Me.separateur, Me._nenuclpb_bis_0, Me._nenuclpb_bis_1, Me._nenuclpb_bis_2, Me.popupsupprimer, Me._sppformat_0, Me._sppformat_1, Me._sppformat_2, Me._sppformat_4})
        Me._menuoption_6.CheckOnClick = True
        Me._menuoption_7.CheckOnClick = True
        Me._menuoption_8.CheckOnClick = True
        Me.menuquitter.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1024, 39)
        Me.ToolStrip1.TabIndex = 1
        '
        'Statusbar1
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Spring = True
        Me.ToolStripStatusLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusSexe.Name = "ToolStripStatusSexe"
        Me.F.Name = "F"
        Me.F.Text = "F"
        Me.F.Visible = False
        Me.M.Name = "M"
        Me.M.Text = "M"
        Me.M.Visible = False
        Me.ToolStripStatusDate.Name = "ToolStripStatusDate"
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusPlusInfo.Name = "ToolStripStatusPlusInfo"
        Me.ToolStripStatusPlusInfo.IsLink = True
        Me.ToolStripStatusPlusInfo.Text = "Plus d'infos"
        Me.ToolStripStatusPlusInfo.Visible = False
        Me.ToolStripChat.Name = "ToolStripChat"
        Me.ToolStripChat.Text = "Discussion"
        Me.ToolStripChat.Visible = False
        Me.ToolStripQrCode.Name = "ToolStripQrCode"
        Me.ToolStripQrCode.Text = "QR code"
        Me.ToolStripQrCode.Visible = False
        Me.Statusbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel2, Me.ToolStripStatusPlusInfo, Me.ToolStripStatusSexe, Me.F, Me.M, Me.ToolStripChat, Me.ToolStripQrCode, Me.ToolStripStatusDate})
        Me.Statusbar1.Location = New System.Drawing.Point(0, 746)
        Me.Statusbar1.Name = "Statusbar1"
        Me.Statusbar1.Size = New System.Drawing.Size(1024, 22)
        Me.Statusbar1.TabIndex = 2
        '
        'Timers
        '
        Me.Timer2.Interval = 60000
        Me.TimerTime.Interval = 1000
        Me.Timer_ResizeWallpaper.Interval = 200
        Me.Timer_size.Interval = 200
        '
        'Picture1, PictureLinkDDE, TextBox_size (hidden helpers of the main window)
        '
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(32, 32)
        Me.Picture1.Visible = False
        Me.PictureLinkDDE.Name = "PictureLinkDDE"
        Me.PictureLinkDDE.Size = New System.Drawing.Size(16, 16)
        Me.PictureLinkDDE.Visible = False
        Me.TextBox_size.Name = "TextBox_size"
        Me.TextBox_size.Visible = False
        '
        'Common dialogs
        '
        Me.CMDialog1Open.Title = "Ouvrir"
        Me.CMDialog1FolderBrowser.ShowNewFolderButton = True
        '
        'MDIForm1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.PictureLinkDDE)
        Me.Controls.Add(Me.TextBox_size)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Statusbar1)
        Me.Controls.Add(Me.MainMenu1)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "MDIForm1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IXRANIX"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AddHandler Me.Timer_ResizeWallpaper.Tick, AddressOf Me.Timer_ResizeWallpaper_Tick
        AddHandler Me.MentionsLégalesHASToolStripMenuItem.Click, AddressOf Me.MentionsLégalesHASToolStripMenuItem_Click
        AddHandler Me.SignalementPharmacovigilanceAfssapsToolStripMenuItem.Click, AddressOf Me.SignalementPharmacovigilanceAfssapsToolStripMenuItem_Click
        AddHandler Me._menuaide_7.Click, AddressOf Me.Telemaintenance_Click
        AddHandler Me.ToolStrip1.MouseClick, AddressOf Me.ToolStrip1_MouseClick
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Statusbar1.ResumeLayout(False)
        Me.Statusbar1.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureLinkDDE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
