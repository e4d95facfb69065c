' Runs the whole start-up of the main MDI window in one Load handler. It checks the multisession
' licence and the assembly name, works out the INI file from the command line or a default, and
' shows the login dialog. It then reads a long run of INI settings into shared globals and control
' properties, connects the optional BCB, Vidal and DMP links, and opens the databases. Most reads
' follow one pattern: a 255-space buffer is filled by GetPrivateProfileString, and the returned
' count, or a trim, keeps the value. Several steps depend on earlier ones, and errors after the On
' Error point go to veripath, which quits, ends or resumes by error number.
Imports IxraNix.Fonctions_dmi
Imports IxraNix.InitialisationDeclaration
Imports Microsoft.Win32
Imports TLSi_AssertionLibrary2
Imports Teleservices

Partial Friend Class MDIForm1
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Handles the form's Load event and runs every start-up step in order. End statements and
  ''' quitter_ixranix calls can stop it part way, and failures after On Error go to veripath.
  ''' </summary>
  Private Sub MDIForm1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    Dim hauteurBarres As Short
    ' The common services and this module both take the executable folder as their base path
    ' before anything else reads resources relative to it.
    CommonServices.cheminInstanceApplication = Application.StartupPath
    cheminRessourcesApplication = Application.StartupPath
    mdiform_instance = Me

    ' A TLSI folder beside the executable is created when it is absent; CreateDirectory is skipped
    ' when it already exists.
    If Not System.IO.Directory.Exists(Application.StartupPath & "/TLSI") Then
      System.IO.Directory.CreateDirectory(Application.StartupPath & "/TLSI")
    End If
    ' This log line runs before g_version is assigned further down, so it records whatever value
    ' g_version held at that moment.
    Divers.Log("Lancement de IxraNix version " & g_version)

    Dim typeForm As System.Type = Me.GetType()
    ' DoubleBuffered is a protected property of Control, so it is reached through reflection with
    ' the NonPublic and Instance flags and switched on for this form, which then paints through an
    ' off-screen buffer.
    Dim propertyInfo As System.Reflection.PropertyInfo = typeForm.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
    propertyInfo.SetValue(Me, True, Nothing)

    Dim LPSZ_FakeData As String = Space(255)
    Dim m, i As Integer
    Dim temp_lirebalisegen As String = ""
    Dim emplacement_regle As String = ""
    Dim ret As Short
    Dim lirebalisegen As String = ""
    Dim poste_AVS_INI As String = ""
    g_version = "2024"
    Dim varvoa As String
    Dim buffer As New String(Chr(0), 255)
    Dim tmpr As String = ""

    ' WaitCursor is set, and DoEvents lets the change show before the long load. The cursor is set
    ' again after later dialogs.
    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
    Application.DoEvents()
    vardemo = 0

    ' From here on any run-time error jumps to veripath. Most of its cases end in Resume Next, so
    ' the load carries on from the statement after the one that failed.
    On Error GoTo veripath

    ' varload is -1 while the load runs and is cleared to 0 near its end.
    varload = -1
    ' Both SecureString fields are filled one character at a time, in batches spread across this
    ' handler. The content depends on the order of every append in the method, so moving, adding
    ' or removing any batch changes the values. mSuper becomes read-only after its last append,
    ' while mDeLaBase stays writable.
    mSuper = New System.Security.SecureString
    mDeLaBase = New System.Security.SecureString
    mDeLaBase.AppendChar("L"c)
    mDeLaBase.AppendChar("e"c)
    mDeLaBase.AppendChar(" "c)

    mSuper.AppendChar("s"c)
    mSuper.AppendChar("h"c)
    mDeLaBase.AppendChar("p"c)
    mDeLaBase.AppendChar("a"c)

    ' fliccontrole runs before the multisession licence check below.
    Call fliccontrole()  'lancement de la lecture du file c:\windows\flic.ini

    If Not PS_LicenceMultisessionOK("ixranix.exe", 3, 5, False) Then

      ' When the multisession check fails, the message includes the count of running ixranix.exe
      ' processes from PS_CompterProcess. The presentation window is taken out of topmost before
      ' the box is shown, as before most message boxes here.
      g_MSG_titre = FlashScreen.ChargerRessource(103)
      g_MSG1 = FlashScreen.ChargerRessource(311, PS_CompterProcess("ixranix.exe"))
      g_MSG2 = FlashScreen.ChargerRessource(102)
      form_presentation_TopMost(False)
      MsgBox(g_MSG1 & vbCrLf & g_MSG2, MsgBoxStyle.Critical, g_MSG_titre)
      quitter_ixranix()

    End If

    'lecture du modul_mp avec le mot de passe
    loadxword()

    'voa=0 (erreur)   voa=1 (ok)
    voa = 0

    ' Accepted assembly names, compared in lower case, are projet_ixranix, ixranix, or ixranix
    ' followed by the major and minor version digits; version 24.1 gives ixranix241. Any other
    ' name stops the application.
    If Not (LCase(My.Application.Info.AssemblyName) = "projet_ixranix" Or LCase(My.Application.Info.AssemblyName) = "ixranix" Or "ixranix" & LCase(My.Application.Info.Version.Major) & LCase(My.Application.Info.Version.Minor) = LCase(My.Application.Info.AssemblyName)) Then
      g_MSG_titre = FlashScreen.ChargerRessource(103)
      ' Resource 101 takes the running assembly name as its parameter, so the message shows the
      ' name that was rejected.
      g_MSG1 = FlashScreen.ChargerRessource(101, My.Application.Info.AssemblyName)
      g_MSG2 = FlashScreen.ChargerRessource(102)
      form_presentation_TopMost(False)
      MsgBox(g_MSG1 & vbCrLf & g_MSG2, MsgBoxStyle.Critical, g_MSG_titre)
      quitter_ixranix()
    End If

    mDeLaBase.AppendChar("s"c)
    mDeLaBase.AppendChar("s"c)
    mDeLaBase.AppendChar("!"c)
    mDeLaBase.AppendChar("e"c)
    mSuper.AppendChar("e"c)
    mSuper.AppendChar("r"c)
    mSuper.AppendChar("p"c)
    mDeLaBase.AppendChar("s"c)

    ' Command() returns the raw command-line argument text. Once trimmed, the whole string is used
    ' as one INI file path.
    poste_AVS_INI = Trim(Command())
    'vérifie la présence d'un autre fichie ini exemple : c:\utilisateur\xxxxxx\ixranix.ini
    If Not FileIniVerif(poste_AVS_INI) And Not poste_AVS_INI = "" And findword("\", poste_AVS_INI) Then
      ' This runs only for a non-empty argument that contains a backslash and that FileIniVerif
      ' rejects. A bare name such as ixranix.ini skips the check and is used as given. After the
      ' message, End stops the process at once.
      g_MSG_titre = FlashScreen.ChargerRessource(103)
      g_MSG1 = FlashScreen.ChargerRessource(112, poste_AVS_INI)
      g_MSG2 = FlashScreen.ChargerRessource(114)
      form_presentation_TopMost(False)
      MsgBox(g_MSG1 & g_MSG2, MsgBoxStyle.Critical, g_MSG_titre)
      End
    End If


    mDeLaBase.AppendChar("t"c)
    mDeLaBase.AppendChar(" "c)

    mSuper.AppendChar("a"c)
    mSuper.AppendChar("_"c)
    mSuper.AppendChar("d"c)
    mDeLaBase.AppendChar("s"c)
    mDeLaBase.AppendChar("é"c)
    mSuper.AppendChar("é"c)

    ' Without an argument, the default user INI name is resolved by Get_Path_Ini; otherwise the
    ' argument path is used as is. The same emptiness test on poste_AVS_INI later decides how the
    ' posology INI is located.
    If poste_AVS_INI = "" Then
      FileNameUser = "fisimuse.ini"
      FileNameUser = Get_Path_Ini(FileNameUser)
    Else
      FileNameUser = poste_AVS_INI
    End If

    ' ePrescription receives the application folder as its base path before the library
    ' initialisation below.
    Teleservices.ePrescription.basePath = My.Application.Info.DirectoryPath

    mSuper.AppendChar("m"c)

    mSuper.AppendChar("o"c)

    mDeLaBase.AppendChar("c"c)

    mDeLaBase.AppendChar("u"c)
    ' After MakeReadOnly, mSuper can take no more characters; any further AppendChar on it would
    ' throw.
    mSuper.MakeReadOnly()

    mDeLaBase.AppendChar("r"c)
    mDeLaBase.AppendChar("i"c)

    Divers.Log("Initialisation des librairies")

    ' This block runs only while teleservices_librairie is Nothing. The patient-record interface,
    ' the update callback and the communication interface are all set before initialiser_librairie
    ' is called. hprimIni is read further down through the teleservices_dossier_patient assigned
    ' here.
    If structures_publiques_generalesVB.teleservices_librairie Is Nothing Then
      Dim infoLibrairie As New Interface_teleservices_entree
      Dim tlsdpLib As New Interface_teleservices_dossier_patient_entree
      nomApplication = "IXRANIX"
      mAssistantMaj.onMajPsBase = AddressOf S_General.onMajPsBase
      structures_publiques_generalesVB.teleservices_dossier_patient = tlsdpLib
      Teleservices.traiterMessage.Communication_librairie = New Interface_communication_entree
      Teleservices.interface_entree_TLSI.initialiser_librairie(infoLibrairie)
    End If


    mDeLaBase.AppendChar("s"c)

    mDeLaBase.AppendChar("é"c)

    ' ShowDialog blocks until the login window closes. G_IdentUser and G_profilUser, which the
    ' title and menus use further down, are read only after it.
    frmUser.ShowDialog()  'fenetre de connexion

    ' g_lectureCPS ends true only when the option section has lecteur set to yes, typelecteur set
    ' to 0 and lectureCPS set to yes. It is passed to initialiserCCM and later decides whether the
    ' database password prompt is skipped.
    g_lectureCPS = False

    Dim lecteurs As String
    lecteurs = Space(255)
    ' GetPrivateProfileString returns the number of characters it copied into the buffer, so
    ' Left(..., m) keeps just the value. When the key is missing, the default no is returned
    ' instead.
    m = GetPrivateProfileString("option", "lecteur", "no", lecteurs, 255, Filenameini)
    If Strings.Left(Trim(lecteurs), m) = "yes" Then
      'lecture de la carte moyen du fichier ixranix.ini
      If GetPrivateProfileInt("option", "typelecteur", 0, Filenameini) = 0 Then
        lecteurs = Space(255)
        'lecteur de la carte moyen
        m = GetPrivateProfileString("option", "lectureCPS", "no", lecteurs, 255, Filenameini)
        If Strings.Left(lecteurs, m) = "yes" Then g_lectureCPS = True
      End If
    End If

    initialiserCCM(g_lectureCPS)
    initialisationCPS()

    lecteurs = Space(255)
    ' A non-empty certificatAuthCli names a certificate file, which is loaded with a password into
    ' ServiceCommon.certificatMTLS. Without the key, nothing is set. A missing or unreadable file
    ' raises an error that veripath handles.
    m = GetPrivateProfileString("general", "certificatAuthCli", "", lecteurs, 255, Filenameini)
    If m > 0 Then
      ServiceCommon.certificatMTLS = New System.Security.Cryptography.X509Certificates.X509Certificate2(Strings.Left(lecteurs, m), "MOT_DE_PASSE_CERTIFICAT")
    End If

    Divers.Log("après initialisationCPS")

    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

    lirebalisegen = Space(255)
    ' Form1 is shown unless firstwin is exactly 1. When the Vidal link is on, a loaded Form1 is
    ' disposed further down.
    m = GetPrivateProfileString("Option", "firstwin", "0", lirebalisegen, 250, Filenameini)
    lirebalisegen = Strings.Left(lirebalisegen, m)
    If lirebalisegen <> "1" Then
      Form1.Show()
    End If


    appnameini = "path"

    lirebalisegen = Space(255)
    ' Error is the default that marks a missing mdb key. In that case a message built from
    ' resource strings is shown, and End stops the process without quitter_ixranix. varpathcdb
    ' copies the value and is tested again before the password prompt.
    m = GetPrivateProfileString(appnameini, "mdb", "Error", lirebalisegen, 255, Filenameini)
    varpathdb = Strings.Left(lirebalisegen, m)
    varpathcdb = varpathdb

    If varpathcdb = "Error" Then

      g_MSG_titre = FlashScreen.ChargerRessource(103)
      g_MSG1 = FlashScreen.ChargerRessource(112, Filenameini)
      g_MSG2 = FlashScreen.ChargerRessource(114)
      form_presentation_TopMost(False)
      MsgBox(g_MSG1 & g_MSG2, MsgBoxStyle.Critical, g_MSG_titre)
      End

    End If

    lirebalisegen = Space(255)
    ' mdbc is read with the same Error default, but no check on it follows here.
    m = GetPrivateProfileString(appnameini, "mdbc", "Error", lirebalisegen, 255, Filenameini)
    varpathdbc = Strings.Left(lirebalisegen, m)

    ' The flash-screen block runs only when actif is non-zero. It initialises, takes the INI named
    ' by fichierini (default fisil32.ini), and optionally runs exclure_controle and extraire_msg
    ' on it. It then calls Flasher(Me) before the auto timer gets its interval (default 10) and
    ' its enable flag (default on).
    i = GetPrivateProfileInt("flashscreen", "actif", 0, Filenameini)
    If (i <> 0) Then
      FlashScreen.Initialiser()
      i = GetPrivateProfileString("flashscreen", "fichierini", "fisil32.ini", buffer, 255, Filenameini)
      tmpr = Strings.Left(buffer, i)
      FlashScreen.fichierini = tmpr

      i = GetPrivateProfileInt("flashscreen", "exclurectl", 0, Filenameini)
      If (i = 1) Then exclure_controle(FlashScreen.fichierini)
      i = GetPrivateProfileInt("flashscreen", "extrairemsg", 0, Filenameini)
      If (i = 1) Then extraire_msg(FlashScreen.fichierini)

      i = GetPrivateProfileInt("flashscreen", "modedebug", 0, Filenameini)
      FlashScreen.ModeDebug = CBool(i)
      FlashScreen.Flasher(Me)
      i = GetPrivateProfileInt("flashscreen", "interval", 10, Filenameini)
      FlashScreen.FlashAuto.Interval = i
      i = GetPrivateProfileInt("flashscreen", "flashauto", 1, Filenameini)
      FlashScreen.FlashAuto.Enabled = CBool(i)
    End If

    ' hprimIni comes from the patient-record interface. A non-empty database chemin in it shows
    ' the reception-box menu and its separator, and the same key is read again near the end for
    ' the unread-results alert.
    hprimIni = structures_publiques_generalesVB.teleservices_dossier_patient.getConfigIniHPrim()

    lirebalisegen = Space(255)
    i = GetPrivateProfileString("database", "chemin", "", lirebalisegen, 255, hprimIni)
    If Not i = 0 Then
      mnu_boite_reception.Visible = True
      mnu_sepa1.Visible = True
    End If

    x = GetPrivateProfileString("general", "siteinternet", "http://www.editeur.example", lirebalisegen, 250, Filenameini)
    ' x holds the count returned by the read, and the site address is cut from the buffer to that
    ' length.
    siteinternet = Strings.Left(lirebalisegen, x)

    appnameini = "path"

    lirebalisegen = Space(255)
    ' The help path defaults to Error when the key is absent.
    m = GetPrivateProfileString(appnameini, "help", "Error", lirebalisegen, 255, Filenameini)
    varpathelp = Strings.Left(lirebalisegen, m)

    ' An .hlp help path is swapped for ixranix.chm in the same folder when that file exists:
    ' C:\aide\Ixranix.hlp becomes C:\aide\ixranix.chm.
    If UCase(Strings.Right(varpathelp, 3)) = "HLP" Then
      lirebalisegen = Strings.Left(varpathelp, Len(varpathelp) - Len(GetFileName(varpathelp))) & "ixranix.chm"
      If System.IO.File.Exists(lirebalisegen) Then
        'si l'aide Word telle que 'Ixranix.hlp' existe en mode windows on ne la selectionne plus
        'on lui substitu ixranix.chm
        varpathelp = lirebalisegen
        ' The .chm path is written back to the help key, so the swap is stored for later starts.
        m = WritePrivateProfileString(appnameini, "help", varpathelp, Filenameini)
      End If
    End If

    ' Affectation de la propriété HelpNamespace du contrôle HelpProvider1
    ' avec le chemin du fichier d'aide passé en ligne de commande
    ' ou à défaut choisi dans les options puis renommé (si différent) car le fichier d'aide livré s'appelle Ixranix.chm
    HelpProvider1.HelpNamespace = varpathelp

    ' When vardemo is non-zero, the executable's file date is compared with today in months. A
    ' file from January and a current date in August give a DateDiff of 7, which is over 6, so a
    ' warning is shown and the load continues.
    If vardemo Then
      poste_AVS_INI = FileDateTime(System.Windows.Forms.Application.ExecutablePath)
      If DateDiff(Microsoft.VisualBasic.DateInterval.Month, CDate(Format(DateValue(poste_AVS_INI), "dd/MM/yyyy")), CDate(Format(Now, "dd/MM/yyyy"))) > 6 Then
        g_MSG1 = FlashScreen.ChargerRessource(104)
        form_presentation_TopMost(False)

        MsgBox(g_MSG1, MsgBoxStyle.Exclamation, g_MSG_titre)
      End If
    End If

    ' The dossier patient key is reset to 0 on every start.
    ret = WritePrivateProfileString("dossier", "patient", "0", Filenameini)

    SaveIniUti()

    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


    valarmobjet = 0
    varnouveau = 0

    varformulaire = "aucun"
    Me.Tag = 0
    varhcompta = -1
    lirebalisegen = Space(255)
    ' XXX marks a missing icon key. Any other value goes through Val to Get_resouces_ico as an
    ' index, so text that does not start with digits gives 0.
    m = GetPrivateProfileString("Option", "icone", "XXX", lirebalisegen, 250, Filenameini)
    lirebalisegen = Strings.Left(lirebalisegen, m)

    If lirebalisegen <> "XXX" Then Me.Icon = Get_resouces_ico(Val(lirebalisegen))

    ' controle si l'instance precedente existe
    lirebalisegen = Space(255)
    ' previnst defaults to 1, so without the key a second instance asks the user whether to
    ' continue.
    m = GetPrivateProfileString("Option", "previnst", "1", lirebalisegen, 255, Filenameini)
    lirebalisegen = Strings.Left(lirebalisegen, m)
    ' verifie si ixranix est déja lancé
    Dim exeFichier = System.Diagnostics.Process.GetCurrentProcess().MainModule.ModuleName
    Dim pathfis = AppDomain.CurrentDomain.BaseDirectory
    pathfis = pathfis & "\ixranix.exe"
    pathfis = System.IO.Path.GetFileNameWithoutExtension(pathfis)
    ' The current process is counted too, hence > 1. The name counted is always "ixranix", taken
    ' from a fixed file name rather than from the running executable, so a copy started under
    ' another name is not seen.
    If System.Diagnostics.Process.GetProcessesByName(pathfis).Length > 1 Then
      'traitement lorsque ixranix est déja lancé
      g_MSG1 = FlashScreen.ChargerRessource(106)
      g_MSG2 = FlashScreen.ChargerRessource(107)
      g_MSG_titre = FlashScreen.ChargerRessource(105)
      form_presentation_TopMost(False)

      ' Case 2 shows a message and ends; 1 asks Yes or No and ends on No; 0 continues silently;
      ' any other value shows an information message and ends. In each ending case, End stops the
      ' process at once.
      Select Case lirebalisegen
        Case "2"
          ' lance un 2e instance
          MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
          End

        Case "1"
          ' The line break between the two messages is built as Chr(10) followed by Chr(13).
          Msg = g_MSG1 & Chr(10) & Chr(13) & g_MSG2
          DgDef = MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation
          Response = MsgBox(Msg, DgDef, g_MSG_titre)
          If Response = MsgBoxResult.No Then
            End
          End If

        Case "0"
          ' cache la 2e instance
        Case Else
          MsgBox(g_MSG1, MsgBoxStyle.Information, g_MSG_titre)
          End
      End Select
    End If
    '****   fin traitement   *******

    appnameini = "Option"
    ' Perso_Barre chooses the bar styling. 0 keeps the designer settings. 1 applies the OLE colour
    ' number from couleur_barre to the menu, toolbar and status bar and removes their images. 2
    ' loads image_barre into all three when the file exists. 3 copies the form's back colour and
    ' removes the images. Other values change nothing.
    m = GetPrivateProfileInt(appnameini, "Perso_Barre", 0, Filenameini)
    Select Case m
      Case 0

      Case 1

        lirebalisegen = Space(255)
        m = GetPrivateProfileString(appnameini, "couleur_barre", "16777215", lirebalisegen, 250, Filenameini)
        lirebalisegen = Strings.Left(lirebalisegen, m)
        Me.MainMenu1.BackColor = System.Drawing.ColorTranslator.FromOle(Val(lirebalisegen))
        Me.ToolStrip1.BackColor = System.Drawing.ColorTranslator.FromOle(Val(lirebalisegen))
        Me.Statusbar1.BackColor = System.Drawing.ColorTranslator.FromOle(Val(lirebalisegen))
        Me.MainMenu1.BackgroundImage = Nothing
        Me.ToolStrip1.BackgroundImage = Nothing
        Me.Statusbar1.BackgroundImage = Nothing

      Case 2

        lirebalisegen = Space(255)
        m = GetPrivateProfileString(appnameini, "image_barre", "", lirebalisegen, 250, Filenameini)
        lirebalisegen = Strings.Left(lirebalisegen, m)
        If My.Computer.FileSystem.FileExists(lirebalisegen) Then
          ' Each bar gets its own Image object, read separately from the same file.
          Me.MainMenu1.BackgroundImage = System.Drawing.Image.FromFile(lirebalisegen)
          Me.ToolStrip1.BackgroundImage = System.Drawing.Image.FromFile(lirebalisegen)
          Me.Statusbar1.BackgroundImage = System.Drawing.Image.FromFile(lirebalisegen)
        End If

      Case 3

        lirebalisegen = Space(255)
        Me.MainMenu1.BackColor = Me.BackColor
        Me.ToolStrip1.BackColor = Me.BackColor
        Me.Statusbar1.BackColor = Me.BackColor
        Me.MainMenu1.BackgroundImage = Nothing
        Me.ToolStrip1.BackgroundImage = Nothing
        Me.Statusbar1.BackgroundImage = Nothing
    End Select
    lirebalisegen = Space(255)
    ' plusdnaiss must read exactly yes to set g_dnaiss_plus; any other value or a missing key
    ' clears it.
    m = GetPrivateProfileString("Option", "plusdnaiss", "no", lirebalisegen, 255, Filenameini)
    lirebalisegen = Strings.Left(lirebalisegen, m)
    If lirebalisegen = "yes" Then
      g_dnaiss_plus = True
    Else
      g_dnaiss_plus = False
    End If
    lirebalisegen = Space(255)

    ' buffer and tmpr are emptied before getCards, which receives both. tmpr is stored in
    ' var_Log_SV afterwards.
    buffer = ""
    tmpr = ""
    Vitale_function.getCards(buffer, tmpr)
    var_Log_SV = tmpr

    appnameini = "path"

    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "mdbbio", "", lirebalisegen, 255, Filenameini)
    varpathdbbio = Strings.Left(lirebalisegen, m)
    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "data", "", lirebalisegen, 255, Filenameini)
    varpathdata = Strings.Left(lirebalisegen, m)

    lirebalisegen = Space(255)
    ' varposte defaults to A. It must be read here, before the cochage keys below that use it as
    ' their default and before the vaccine query that filters on it.
    m = GetPrivateProfileString(appnameini, "poste", "A", lirebalisegen, 255, Filenameini)
    varposte = Strings.Left(lirebalisegen, m)

    ' récupére le nom du prog externe à lancer
    lirebalisegen = Space(255)
    ' The execute key is kept in emplacement_regle and, when non-empty, is started near the end
    ' after the toolbar is set up.
    m = GetPrivateProfileString(appnameini, "execute", "", lirebalisegen, 255, Filenameini)
    emplacement_regle = Strings.Left(lirebalisegen, m)

    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "flash", "", lirebalisegen, 255, Filenameini)
    varpathflash = Strings.Left(lirebalisegen, m)

    lirebalisegen = Space(255)
    ' This is the same lecteur key read earlier for card reading; Win32 section names are not case
    ' sensitive, so Option and option are one section. g_lecteur_vital is only ever set true here,
    ' and it gates the DMP setup.
    m = GetPrivateProfileString("Option", "lecteur", "no", lirebalisegen, 255, Filenameini)
    If Strings.Left(Trim(lirebalisegen), m) = "yes" Then g_lecteur_vital = True

    '****  lecture des tables de ressources
    readinitables()
    'Modification des tables utilisateurs si cela est nécessaire
    creerChampsBaseUser()

    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

    ' segur counts as on for any non-zero integer.
    g_SEGUR = CBool(GetPrivateProfileInt("dossier", "segur", 0, Filenameini))

    REM Boite à menus Rofim
    g_Rofim = False
    ConversationPatientSynapseToolStripMenuItem.Visible = False
    ' g_Rofim is set False just above, so the else branch hides the three Rofim menu items.
    ' g_Synapse is read, while the Synapse conversation item is hidden here regardless.
    g_Synapse = CBool(GetPrivateProfileInt("SYNAPSE", "lien", 0, Filenameini))
    If g_Rofim Then
      EnvoyerLePatientVersRofimToolStripMenuItem.Visible = True
      DemanderUneTéléexpertiseToolStripMenuItem.Visible = True
      MesTéléExpertisesToolStripMenuItem.Visible = True
    Else
      EnvoyerLePatientVersRofimToolStripMenuItem.Visible = False
      DemanderUneTéléexpertiseToolStripMenuItem.Visible = False
      MesTéléExpertisesToolStripMenuItem.Visible = False
    End If

    REM Boite à menus MICROSOFT
    If GetPrivateProfileInt("MAIL", "lien", 0, Filenameini) = 0 Then
      g_MAIL = False
    Else
      g_MAIL = True
    End If

    ' MsSante defaults to 1 when the key is absent, unlike the MAIL lien key above, which defaults
    ' to 0.
    g_MsSante = GetPrivateProfileInt("MAIL", "MsSante", 1, Filenameini)

    REM Boite à menus INS
    Fonction_INS.Visible = True
    ' g_INSI ends as the INSI lien value, which is on by default, so the False assignment just
    ' before it is overwritten.
    g_INSI = False
    g_INSI = CBool(GetPrivateProfileInt("INSI", "lien", 1, Filenameini))

    ' The INS service's automatic-error callback is pointed at this form's onErreurINSautomatique.
    Teleservices.INSservice.callback_Erreur_INS_automatique = AddressOf onErreurINSautomatique

    appnameini = "vidal"

    lirebalisegen = Space(255)
    ' Only 2 selects auto. 1, any other value or a missing key give manu.
    m = GetPrivateProfileString(appnameini, "ctlinter", "1", lirebalisegen, 255, Filenameini)
    lirebalisegen = Strings.Left(Trim(lirebalisegen), m)
    Select Case lirebalisegen
      Case "1"
        vctlinter = "manu"
      Case "2"
        vctlinter = "auto"
      Case Else
        vctlinter = "manu"
    End Select

    lirebalisegen = Space(255)
    lirebalisegen = Space(255)
    ' A missing key yields the yes default, so vctlcip is on unless the INI sets another value.
    m = GetPrivateProfileString(appnameini, "ctlcip", "yes", lirebalisegen, 255, Filenameini)
    lirebalisegen = Strings.Left(Trim(lirebalisegen), m)
    If lirebalisegen = "yes" Then
      vctlcip = True
    Else : vctlcip = False
    End If

    lirebalisegen = Space(255)
    ' vseuil takes the text that was read, or 2 when it is empty. With the default of 2, both
    ' paths give the same result.
    m = GetPrivateProfileString(appnameini, "seuil", "2", lirebalisegen, 255, Filenameini)
    lirebalisegen = Strings.Left(Trim(lirebalisegen), m)
    If lirebalisegen <> "" Then vseuil = lirebalisegen Else vseuil = 2

    ' appnameini now names the Entête section for the fifteen reads from t0 to t14.
    appnameini = "Entête"

    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "t0", "", lirebalisegen, 250, Filenameini)
    lirebalisegen = Trim(lirebalisegen)
    ' Here the value is taken by trimming the buffer and dropping its last character, rather than
    ' by using m; every key from t0 to t14 is read the same way. A trimmed text of 13 characters
    ' gives the first 12.
    vT0 = Strings.Left(lirebalisegen, Len(lirebalisegen) - 1)

    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "t1", "", lirebalisegen, 250, Filenameini)
    lirebalisegen = Trim(lirebalisegen)
    vT1 = Strings.Left(lirebalisegen, Len(lirebalisegen) - 1)

    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "t2", "", lirebalisegen, 250, Filenameini)
    lirebalisegen = Trim(lirebalisegen)
    vT2 = Strings.Left(lirebalisegen, Len(lirebalisegen) - 1)

    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "t3", "", lirebalisegen, 250, Filenameini)
    lirebalisegen = Trim(lirebalisegen)
    vT3 = Strings.Left(lirebalisegen, Len(lirebalisegen) - 1)

    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "t4", "", lirebalisegen, 250, Filenameini)
    lirebalisegen = Trim(lirebalisegen)
    vT4 = Strings.Left(lirebalisegen, Len(lirebalisegen) - 1)

    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "t5", "", lirebalisegen, 250, Filenameini)
    lirebalisegen = Trim(lirebalisegen)
    vT5 = Strings.Left(lirebalisegen, Len(lirebalisegen) - 1)

    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "t6", "", lirebalisegen, 250, Filenameini)
    lirebalisegen = Trim(lirebalisegen)
    vT6 = Strings.Left(lirebalisegen, Len(lirebalisegen) - 1)

    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "t7", "", lirebalisegen, 250, Filenameini)
    lirebalisegen = Trim(lirebalisegen)
    vT7 = Strings.Left(lirebalisegen, Len(lirebalisegen) - 1)

    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "t8", "", lirebalisegen, 250, Filenameini)
    lirebalisegen = Trim(lirebalisegen)
    vT8 = Strings.Left(lirebalisegen, Len(lirebalisegen) - 1)

    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "t9", "", lirebalisegen, 250, Filenameini)
    lirebalisegen = Trim(lirebalisegen)
    vT9 = Strings.Left(lirebalisegen, Len(lirebalisegen) - 1)

    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "t10", "", lirebalisegen, 250, Filenameini)
    lirebalisegen = Trim(lirebalisegen)
    vT10 = Strings.Left(lirebalisegen, Len(lirebalisegen) - 1)

    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "t11", "", lirebalisegen, 250, Filenameini)
    lirebalisegen = Trim(lirebalisegen)
    vT11 = Strings.Left(lirebalisegen, Len(lirebalisegen) - 1)

    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "t12", "", lirebalisegen, 250, Filenameini)
    lirebalisegen = Trim(lirebalisegen)
    vT12 = Strings.Left(lirebalisegen, Len(lirebalisegen) - 1)

    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "t13", "", lirebalisegen, 250, Filenameini)
    lirebalisegen = Trim(lirebalisegen)
    vT13 = Strings.Left(lirebalisegen, Len(lirebalisegen) - 1)

    lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "t14", "", lirebalisegen, 250, Filenameini)
    lirebalisegen = Trim(lirebalisegen)
    vT14 = Strings.Left(lirebalisegen, Len(lirebalisegen) - 1)

    ' g_belge is only set true here, so any value other than 1 leaves it unchanged.
    m = GetPrivateProfileInt("OptionBE", "BE", 0, Filenameini)
    If m = 1 Then g_belge = True

    appnameini = "Option"

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "maxform", "no", varvoa, 250, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "yes" Then g_form_max = True Else g_form_max = False

    appnameini = "Option"

    varvoa = Space(255)
    ' tempoAffichage is read as an integer and defaults to 1.
    g_tempoAffichage = GetPrivateProfileInt(appnameini, "tempoAffichage", 1, Filenameini)

    appnameini = "option"

    varvoa = Space(255)
    ' Val reads the leading digits and ignores what follows, so trailing characters in the buffer
    ' do not change g_textsize: 33033 followed by any non-numeric text still gives 33033.
    m = GetPrivateProfileString(appnameini, "textsize", "33033", varvoa, 250, Filenameini)
    varvoa = Trim(varvoa)
    g_textsize = Val(varvoa)

    varvoa = Space(255)
    ' sizecombo uses the same Val pattern and defaults to 0.
    m = GetPrivateProfileString(appnameini, "sizecombo", "0", varvoa, 250, Filenameini)
    varvoa = Trim(varvoa)
    g_combosize = Val(varvoa)

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "MAJ_VIT_MC", "no", varvoa, 250, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "yes" Then g_modecache = True Else g_modecache = False


    varvoa = Space(255)
    ' tmpsupobjet defaults to 6 and goes through Val like the sizes above.
    m = GetPrivateProfileString(appnameini, "tmpsupobjet", "6", varvoa, 250, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    g_tmpsupobjet = Val(varvoa)


    varvoa = Space(255)
    ' savesize only sets the check mark of _menuoption_6.
    m = GetPrivateProfileString(appnameini, "savesize", "no", varvoa, 250, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "yes" Then
      _menuoption_6.Checked = True
    Else
      _menuoption_6.Checked = False
    End If

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "sizepolice", "", varvoa, 250, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    ' When sizepolice is yes, font resizing is turned on and vstyletext is forced off. Otherwise
    ' styletext is read with the trim-and-drop-last pattern, and 1 turns it on.
    If varvoa = "yes" Then
      g_police_resize = True
      vstyletext = False
    Else
      g_police_resize = False

      varvoa = Space(255)
      m = GetPrivateProfileString(appnameini, "styletext", "1", varvoa, 250, Filenameini)
      varvoa = Trim(varvoa)
      varvoa = Strings.Left(varvoa, Len(varvoa) - 1)
      If varvoa = "1" Then vstyletext = True Else vstyletext = False
    End If

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "sizebold", "0", varvoa, 250, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "1" Then
      g_police_bold = True
    Else
      g_police_bold = False
    End If

    varvoa = Space(255)
    ' The liste key defaults to * and is kept as read in vnomini.
    m = GetPrivateProfileString(appnameini, "liste", "*", varvoa, 250, Filenameini)
    vnomini = Strings.Left(varvoa, m)

    varvoa = Space(255)
    ' msgsave and the msgcancel key below both default to yes.
    m = GetPrivateProfileString(appnameini, "msgsave", "yes", varvoa, 250, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "yes" Then vmsgsave = True Else vmsgsave = False

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "msgcancel", "yes", varvoa, 250, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "yes" Then vmsgcancel = True Else vmsgcancel = False


    varvoa = Space(255)
    ' g_lpApplicationName is set to toolbar just before load_toolbar fills ToolStrip1. The toolbar
    ' key then only decides whether the bar is shown and whether its options menu entry is
    ' checked.
    g_lpApplicationName = "toolbar"
    load_toolbar(ToolStrip1, "")
    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "toolbar", "yes", varvoa, 250, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "yes" Then
      ToolStrip1.Visible = True
      _menuoption_7.Checked = True
    Else
      _menuoption_7.Checked = False
      ToolStrip1.Visible = False
    End If

    ' lecture du titre CRODIF dans ecran.ini
    m = GetPrivateProfileInt("cro", "titrecrodif", 0, Filenameini)

    ' A non-zero titrecrodif renames _menuecran_4 to the value of titrecro, which defaults to
    ' C.R.O.
    If m Then
      varvoa = Space(255)
      m = GetPrivateProfileString("cro", "titrecro", "C.R.O", varvoa, 250, Filenameini)
      varvoa = Strings.Left(varvoa, m)
      _menuecran_4.Text = varvoa
    End If

    varvoa = Space(255)
    ' When zoneSB is yes, the third status-bar label is shown; its content comes from the zonetext
    ' key, which is stored in the label's Tag.
    m = GetPrivateProfileString(appnameini, "zoneSB", "no", varvoa, 250, Filenameini)
    varvoa = Strings.Left(varvoa, m)

    If varvoa = "yes" Then
      ToolStripStatusLabel3.Visible = True
    Else
      ToolStripStatusLabel3.Visible = False
    End If

    'la case 3 de la barre d'état devient une case libre
    'le contenu de cette case est paramétrable à partir du fichier ixranix.ini (section Option) (saisie libre)
    'le cotenu est modifiable par double clique.
    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "zonetext", "", varvoa, 250, Filenameini)
    ToolStripStatusLabel3.Tag = Strings.Left(varvoa, m)

    Divers.Log("initialiserDossierPatient")
    ' initialiserDossierPatient receives the general INI path itself.
    Teleservices.FonctionsCommunesIxraNixTeltarex.initialiserDossierPatient(Filenameini)

    varvoa = Space(255)
    ' stylelist and actiflash both use the trim-and-drop-last pattern. actiflash is off only for
    ' exactly 0, so any other value, including the default 1, turns it on.
    m = GetPrivateProfileString(appnameini, "stylelist", "1", varvoa, 250, Filenameini)
    varvoa = Trim(varvoa)
    varvoa = Strings.Left(varvoa, Len(varvoa) - 1)
    If varvoa = "1" Then vstylelist = True Else vstylelist = False

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "actiflash", "1", varvoa, 255, Filenameini)
    varvoa = Trim(varvoa)
    varvoa = Strings.Left(varvoa, Len(varvoa) - 1)
    If varvoa = "0" Then
      vactiflash = False
    Else
      vactiflash = True
    End If

    varvoa = Space(255)
    ' mecochage, cochage and listecochage default to varposte and fall back to it again when the
    ' trimmed value is empty, so each one always ends up with text.
    m = GetPrivateProfileString(appnameini, "mecochage", varposte, varvoa, 250, Filenameini)
    varvoa = Trim(varvoa)
    varmecoche = Strings.Left(varvoa, Len(varvoa) - 1)
    If varmecoche = "" Then varmecoche = varposte

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "cochage", varposte, varvoa, 250, Filenameini)
    varvoa = Trim(varvoa)
    varcoche = Strings.Left(varvoa, Len(varvoa) - 1)
    If varcoche = "" Then varcoche = varposte

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "listecochage", varposte, varvoa, 250, Filenameini)
    varvoa = Trim(varvoa)
    varlcoche = Strings.Left(varvoa, Len(varvoa) - 1)
    If varlcoche = "" Then varlcoche = varposte

    varvoa = Space(255)
    ' ordrecochage and gererrdv have an empty default, so a missing key leaves their flags false.
    m = GetPrivateProfileString(appnameini, "ordrecochage", "", varvoa, 250, Filenameini)
    varvoa = Trim(varvoa)
    varvoa = Strings.Left(varvoa, Len(varvoa) - 1)
    If varvoa = "yes" Then
      g_ordre_coche = True
    Else
      g_ordre_coche = False
    End If

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "gererrdv", "", varvoa, 250, Filenameini)
    varvoa = Trim(varvoa)
    varvoa = Strings.Left(varvoa, Len(varvoa) - 1)
    If varvoa = "yes" Then
      g_date_coche = True
    Else
      g_date_coche = False
    End If

    varvoa = Space(255)
    ' listecol3 defaults to CP and goes through the trim-and-drop-last pattern.
    m = GetPrivateProfileString(appnameini, "listecol3", "CP", varvoa, 250, Filenameini)
    varvoa = Trim(varvoa)
    varlistecol3 = Strings.Left(varvoa, Len(varvoa) - 1)


    ' The list column must match one of six resource strings, compared in upper case; any other
    ' value becomes lower-case cp.
    If UCase(varlistecol3) <> UCase(FlashScreen.ChargerRessource(344)) And
       UCase(varlistecol3) <> UCase(FlashScreen.ChargerRessource(345)) And
       UCase(varlistecol3) <> UCase(FlashScreen.ChargerRessource(346)) And
       UCase(varlistecol3) <> UCase(FlashScreen.ChargerRessource(347)) And
       UCase(varlistecol3) <> UCase(FlashScreen.ChargerRessource(348)) And
       UCase(varlistecol3) <> UCase(FlashScreen.ChargerRessource(401)) Then
      varlistecol3 = "cp"
    End If


    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "tmpmovelist", "500", varvoa, 250, Filenameini)
    varvoa = Trim(varvoa)
    ' vtmpmovelist is read as text and compared as a number. Values below 1, such as 0 or -5,
    ' become 1; the default is 500.
    vtmpmovelist = Strings.Left(varvoa, Len(varvoa) - 1)
    If vtmpmovelist < 1 Then vtmpmovelist = 1

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "nbrmovelist", "2", varvoa, 250, Filenameini)
    varvoa = Trim(varvoa)
    vnbrmovelist = Strings.Left(varvoa, Len(varvoa) - 1)

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "aftersave", "5", varvoa, 250, Filenameini)
    varvoa = Trim(varvoa)
    vaftersave = Strings.Left(varvoa, Len(varvoa) - 1)
    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "option1", "", varvoa, 250, Filenameini)
    varvoa = Trim(varvoa)
    varoption1 = Strings.Left(varvoa, Len(varvoa) - 1)

    'controle de la sauvegarde des données
    'controle si "msgbackup=yes" presence du message de confirmation sauvegarde
    lirebalisegen = Space(255)
    ' This reads the Options section, with an s, not Option. Its value is trimmed and loses its
    ' last character before the yes test.
    m = GetPrivateProfileString("Options", "msgbackup", "no", lirebalisegen, 255, Filenameini)
    lirebalisegen = Strings.Left(Trim(lirebalisegen), Len(Trim(lirebalisegen)) - 1)
    If lirebalisegen = "yes" Then
      g_msgbackup = True
    Else
      g_msgbackup = False
    End If


    ' The four keys of the exe section are copied as read and are empty when absent.
    appnameini = "exe"
    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "scanexe", "", varvoa, 250, Filenameini)
    varscanexe = Strings.Left(varvoa, m)


    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "scantitre", "", varvoa, 250, Filenameini)
    varscantitre = Strings.Left(varvoa, m)

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "scanclass", "", varvoa, 250, Filenameini)
    varscanclass = Strings.Left(varvoa, m)

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "scanextension", "", varvoa, 250, Filenameini)
    varscanextension = Strings.Left(varvoa, m)

    appnameini = "path"

    varrepcorres = Space(255)
    ' corres and fisibackup are empty when absent, while courrier, cro, certif and modele default
    ' to Error. courrier is also the fallback for the server folder, and modele prefixes a
    ' wallpaper name given without a folder.
    m = GetPrivateProfileString(appnameini, "corres", "", varrepcorres, 250, Filenameini)
    varrepcorres = Strings.Left(varrepcorres, m)

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "fisibackup", "", varvoa, 250, Filenameini)
    g_fisibackup = Strings.Left(varvoa, m)

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "courrier", "Error", varvoa, 250, Filenameini)
    varpathcou = Strings.Left(varvoa, m)

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "cro", "Error", varvoa, 250, Filenameini)
    varpathcro = Strings.Left(varvoa, m)

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "certif", "Error", varvoa, 250, Filenameini)
    varpathcertif = Strings.Left(varvoa, m)

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "modele", "Error", varvoa, 250, Filenameini)
    varpathmod = Strings.Left(varvoa, m)

    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

    appnameini = "licence"

    ' modeHAS is on when ModeIBT is non-zero, but only if the BCB Lien is also non-zero. Otherwise
    ' the user is told and the mode is switched off before the HAS menus are considered.
    modeHAS = GetPrivateProfileInt(appnameini, "ModeIBT", 0, Filenameini)
    If modeHAS Then
      If GetPrivateProfileInt("BCB", "Lien", 0, Filenameini) = 0 Then
        form_presentation_TopMost(False)
        MsgBox("Mode HAS impossible sans BCB  ... Désactivation du mode", MsgBoxStyle.Information, Nothing)
        modeHAS = False
        form_presentation_TopMost(True)
      End If
    End If


    If modeHAS Then
      MentionsLégalesHASToolStripMenuItem.Visible = True
      SignalementPharmacovigilanceAfssapsToolStripMenuItem.Visible = True

    End If

    ' BCBsession Lien is cleared on every start and set to 1 only after S_BCB_Connecter succeeds,
    ' so it records whether this session's link came up.
    m = WritePrivateProfileString("BCBsession", "Lien", "0", Filenameini)

    If GetPrivateProfileInt("BCB", "Lien", 0, Filenameini) <> 0 Then

      ShowStaticMessageDialog(" Initialisation du Lien avec la BCB ...", False)

      form_presentation_TopMost(False)

      ' ***  connection interface banque claude bernard ***
      If Not S_BCB.S_BCB_Connecter(Filenameini) Then
        ' When the connection fails, the waiting dialog is hidden before the error boxes, and HAS
        ' mode is dropped as well.
        HideStaticMessageDialog()
        MsgBox("Impossible d'initialiser l'interface avec la Banque Claude Bernard. Les fonctionnalités BCB ne seront plus disponibles.", MsgBoxStyle.Critical, Nothing)
        If modeHAS Then
          MsgBox("Mode HAS impossible sans BCB  ... Désactivation du mode", MsgBoxStyle.OkOnly, Nothing)
          modeHAS = False
        End If
      Else
        HideStaticMessageDialog()

        m = WritePrivateProfileString("BCBsession", "Lien", "1", Filenameini)

      End If

      ' Topmost is restored after the BCB step whether or not the connection succeeded.
      form_presentation_TopMost(True)

      ' fin connection

    End If

    appnameini = "AG2035"

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "banques", "", varvoa, 250, Filenameini)
    g_banque = Strings.Left(varvoa, m)

    varvoa = Space(255)
    ' yo is the default that marks a missing key; in that case g_ag2035 follows whether banques is
    ' non-empty. yes and no set the flag directly, and any other value leaves it unchanged.
    m = GetPrivateProfileString(appnameini, "lien", "yo", varvoa, 250, Filenameini)
    varvoa = Strings.Left(varvoa, m)

    Select Case varvoa
      Case "yes"
        g_ag2035 = True
      Case "no"
        g_ag2035 = False
      Case "yo"
        If g_banque <> "" Then g_ag2035 = True Else g_ag2035 = False
    End Select

    appnameini = "consultation"

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "consultant", "no", varvoa, 255, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "yes" Then
      ' -1 and 0 are stored here as True and False.
      Varconsultantcons = -1
    Else
      Varconsultantcons = 0
    End If

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "ttesconsult", "no", varvoa, 255, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "yes" Then
      g_ttes_consult = True
    Else
      g_ttes_consult = False
    End If

    varvoa = Space(255)
    ' nbsconsult goes through Val and defaults to 0.
    m = GetPrivateProfileString(appnameini, "nbsconsult", "0", varvoa, 255, Filenameini)
    varvoa = Trim(varvoa)
    g_nbs_consult = Val(varvoa)

    appnameini = "ordonnance"

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "Bizone", "no", varvoa, 255, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "yes" Then
      vbizone = True
    Else
      vbizone = False
    End If

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "sautposo", "yes", varvoa, 255, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "yes" Then
      g_sautposo = True
    Else
      g_sautposo = False
    End If


    'lecture du nom et du format du fichier ini de la posologie
    varvoa = Space(255)
    ' The posology INI name is resolved next to the general INI through Get_Path_Ini only when no
    ' INI path came on the command line. If the resulting file does not exist, the bare name
    ' fisiposo.ini is used.
    m = GetPrivateProfileString(appnameini, "iniposo", "fisiposo.ini", varvoa, 255, Filenameini)
    g_posoFileName = Strings.Left(varvoa, m)
    'si un chemin de fichier ini n'est pas passé en ligne de commande on construit le chemin à partir du chemin du fichier ini général de ixranix
    If poste_AVS_INI = "" Then
      g_posoFileName = Get_Path_Ini(g_posoFileName)
    End If
    'si le fichier n'est pas trouvé on considère que c'est fisiposo.ini dans le repertoire de l'application qui est le bon fichier
    If Not System.IO.File.Exists(g_posoFileName) Then
      g_posoFileName = "fisiposo.ini"
    End If

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "posoauto", "no", varvoa, 255, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "yes" Then
      g_posoauto = CBool(True)
    Else
      g_posoauto = CBool(False)
    End If

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "sepaposo", "°) .3", varvoa, 255, Filenameini)
    varvoa = Trim(varvoa)
    ' The trimmed text loses its last two characters and then its first one, so a trimmed text of
    ' 7 characters keeps its characters 2 to 5. A text of one character or none gives an empty
    ' separator.
    If Len(varvoa) > 1 Then
      varvoa = Strings.Left(varvoa, Len(varvoa) - 2)
      varvoa = Strings.Right(varvoa, Len(varvoa) - 1)
      Vsepaposo = varvoa
    Else
      Vsepaposo = ""
    End If

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "sepaposo2", ".     .3", varvoa, 255, Filenameini)
    varvoa = Trim(varvoa)
    ' sepaposo2 is cut in the same way as sepaposo above.
    If Len(varvoa) > 1 Then
      varvoa = Strings.Left(varvoa, Len(varvoa) - 2)
      varvoa = Strings.Right(varvoa, Len(varvoa) - 1)
      Vsepaposo2 = varvoa
    Else
      Vsepaposo2 = ""
    End If

    varvoa = Space(255)
    ' nummedic defaults to yes and the savenummedic key below to no.
    m = GetPrivateProfileString(appnameini, "nummedic", "yes", varvoa, 255, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "yes" Then
      g_num_medic = True
    Else
      g_num_medic = False
    End If

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "savenummedic", "no", varvoa, 255, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "yes" Then
      g_save_num_medic = True
    Else
      g_save_num_medic = False
    End If

    'charger le code ASCII correspondant au caractere a remplacer par les numéros des médicaments
    g_asc_num = GetPrivateProfileInt(appnameini, "ascnum", 209, Filenameini)

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "ttesordo", "no", varvoa, 255, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "yes" Then
      ' ttesordo stores -1 or 0 as True and False.
      g_ttes_ordo = -1
    Else
      g_ttes_ordo = 0
    End If

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "nbsordo", "0", varvoa, 255, Filenameini)
    varvoa = Trim(varvoa)
    g_nbs_ordo = Val(varvoa)

    'gestion du numero de prescription
    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "gestionum", "yes", varvoa, 255, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "yes" Then
      g_gestionum = True
    Else
      g_gestionum = False
    End If

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "souche", "DALNERIA", varvoa, 255, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    ' souche and the format key below keep their text exactly as read; format defaults to six
    ' zeros.
    g_souche = varvoa

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "format", "000000", varvoa, 255, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    g_format = varvoa

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "formatordo", "A4", varvoa, 255, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    ' formatordo and formatordoA set their flags only when the value is exactly A4, which is also
    ' the default; other values leave the flags unchanged.
    If varvoa = "A4" Then g_ordo_A4 = True

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "formatordoA", "A4", varvoa, 255, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "A4" Then g_ordoA_A4 = True

    varvoa = Space(255)
    ' consultant is read a second time, this time from the ordonnance section, into
    ' Varconsultantordo.
    m = GetPrivateProfileString(appnameini, "consultant", "no", varvoa, 255, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "yes" Then
      Varconsultantordo = -1
    Else
      Varconsultantordo = 0
    End If

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "ttxdef", "no", varvoa, 250, Filenameini)
    vordottxdef = Strings.Left(varvoa, m)

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "ordopoids", "no", varvoa, 250, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    If varvoa = "yes" Then vordopoid = True Else vordopoid = False

    appnameini = "ficheflash"

    varvoa = Space(255)
    ' ttxdef is read from five more sections; ficheflash defaults to aucun and the others to no.
    m = GetPrivateProfileString(appnameini, "ttxdef", "aucun", varvoa, 250, Filenameini)
    vflashttxdef = Strings.Left(varvoa, m)

    appnameini = "certificat"

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "ttxdef", "no", varvoa, 250, Filenameini)
    varvoa = Trim(varvoa)
    ' The certificat ttxdef is trimmed before Left(..., m), unlike the other ttxdef reads.
    vcerttxdef = Strings.Left(varvoa, m)

    appnameini = "correspondance"

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "ttxdef", "no", varvoa, 250, Filenameini)
    vcorttxdef = Strings.Left(varvoa, m)

    m = GetPrivateProfileInt(appnameini, "utiliserWIA", 0, Filenameini)
    ' utiliserWIA is on only for exactly 1.
    If m = 1 Then utiliseWIA = True Else utiliseWIA = False

    appnameini = "courrier"

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "ttxdef", "no", varvoa, 250, Filenameini)
    vcouttxdef = Strings.Left(varvoa, m)


    appnameini = "cro"

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "ttxdef", "no", varvoa, 250, Filenameini)
    vcrottxdef = Strings.Left(varvoa, m)


    appnameini = "comptabilisation"

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "caseuro", "2", varvoa, 250, Filenameini)
    varvoa = Trim(varvoa)
    varvoa = Strings.Left(varvoa, Len(varvoa) - 1)


    ' caseuro is trimmed and loses its last character. When it is 2 and tauxeuro reads 6 (also its
    ' default), 6,55957 is written as the rate and caseuro is set to 1, so the next start skips
    ' this step.
    If Val(varvoa) = 2 Then
      varvoa = Space(255)
      m = GetPrivateProfileString(appnameini, "tauxeuro", "6", varvoa, 250, Filenameini)
      If Strings.Left(varvoa, m) = 6 Then
        'on change le tauxeuro
        m = WritePrivateProfileString("comptabilisation", "tauxeuro", "6,55957", Filenameini)
        'si le case euro est coché on sauvegarde le case a jour
        m = WritePrivateProfileString("comptabilisation", "caseuro", "1", Filenameini)
      End If
    End If


    appnameini = "comptabilisation"

    varvoa = Space(255)
    m = GetPrivateProfileString(appnameini, "tauxeuro", "6,55957", varvoa, 250, Filenameini)
    ' The rate is kept only if IsNumeric accepts it; otherwise 6.55957 is used, and a rate of
    ' exactly 6 is replaced as well. Because the stored text uses a comma, its conversion depends
    ' on the current culture's decimal separator.
    If IsNumeric(Strings.Left(varvoa, m)) Then
      tauxeuro = Strings.Left(varvoa, m)
    Else
      tauxeuro = 6.55957
    End If
    If tauxeuro = 6 Then tauxeuro = 6.55957


    appnameini = "dossier"

    temp_lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "ttxdef", "no", temp_lirebalisegen, 250, Filenameini)
    vconfttxdef = Strings.Left(temp_lirebalisegen, m)

    temp_lirebalisegen = Space(255)
    ' numdossier defaults to 0.
    m = GetPrivateProfileString(appnameini, "numdossier", "0", temp_lirebalisegen, 250, Filenameini)
    varnumdossier = Strings.Left(temp_lirebalisegen, m)

    ' appnameini stays licence from here through the consultant, nom, prenom and mdp reads below.
    appnameini = "licence"

    temp_lirebalisegen = Space(255)
    m = GetPrivateProfileString(appnameini, "consultant", "", temp_lirebalisegen, 250, Filenameini)
    varconsultant = Strings.Left(temp_lirebalisegen, m)

    ' The base title shows the workstation. When a user profile is identified, the title is
    ' rebuilt to add the profile name.
    Me.Text = "IXRANIX - Poste " & varposte
    ReDim list_files(0)

    If G_IdentUser = "0" Then
      ' When G_IdentUser is 0, the name and first name come from the licence section and default
      ' to nom and prenom.
      temp_lirebalisegen = Space(255)
      m = GetPrivateProfileString(appnameini, "nom", "nom", temp_lirebalisegen, 250, Filenameini)
      varnomdoc = Strings.Left(temp_lirebalisegen, m)
      lirebalisegen = Space(255)
      m = GetPrivateProfileString(appnameini, "prenom", "prenom", lirebalisegen, 250, Filenameini)
      varprenomdoc = Strings.Left(lirebalisegen, m)
    Else
      g_MSG1 = FlashScreen.ChargerRessource(316)
      Me.Text = "IXRANIX - Poste: " & varposte & " - " & majfirst(g_MSG1) & ": " & G_profilUser
    End If


    lirebalisegen = Space(255)

    g_NumPC = "DEMO"
    ' flic32c.ini is given without a folder, so Win32 looks for it in the Windows directory. When
    ' Produit001 holds anything other than the Licence default, its first four characters replace
    ' DEMO: ABCD-1234 gives ABCD.
    m = GetPrivateProfileString("Licences", "Produit001", "Licence", lirebalisegen, 255, "flic32c.ini")
    lirebalisegen = Strings.Left(lirebalisegen, m)
    If lirebalisegen <> "Licence" Then
      g_NumPC = Strings.Left(lirebalisegen, 4)
    End If


    ' g_MDI_titre keeps the title exactly as it stands at this point.
    g_MDI_titre = Me.Text

    If G_IdentUser <> "0" Then
      ' The two user menu entries and the utilisateurs toolbar button are enabled only when a
      ' profile is identified.
      _menufichier_5.Visible = True
      _menufichier_6.Visible = True
      TSB_Button_enabled(ToolStrip1, "utilisateurs", True)
    End If

    _menufichier_9.Visible = True


    lirebalisegen = Space(255)
    ' mdp is read from the licence section and passed through decodage. A decoded result of .mdb
    ' is treated as no password.
    m = GetPrivateProfileString(appnameini, "mdp", "", lirebalisegen, 250, Filenameini)
    varmdpini = Strings.Left(lirebalisegen, m)
    varmdpini = decodage(varmdpini)
    If varmdpini = ".mdb" Then varmdpini = ""

    ' LECTURE DU MENU AGENDA

    appnameini = "fmagenda"

    temp_lirebalisegen = Space(255)
    ' The agenda settings are read only when installe is 1; otherwise both agenda flags are
    ' cleared.
    m = GetPrivateProfileString(appnameini, "installe", "0", temp_lirebalisegen, 250, Filenameini)
    If Strings.Left(temp_lirebalisegen, m) = "1" Then
      g_lienagenda = True
      temp_lirebalisegen = Space(255)
      m = GetPrivateProfileString(appnameini, "agendainitiales", "", temp_lirebalisegen, 250, Filenameini)
      g_pratag = Strings.Left(temp_lirebalisegen, m)
      temp_lirebalisegen = Space(255)
      m = GetPrivateProfileString(appnameini, "agendabd", "", temp_lirebalisegen, 250, Filenameini)
      g_bdag = Strings.Left(temp_lirebalisegen, m)
    Else
      g_lienagenda = False
      g_listeag = False
    End If

    If varpathcdb <> "Error" Then
      ' The database password prompt runs only when neither card reading nor a PSC connection is
      ' active.
      If Not g_lectureCPS And Not accesPSC.connectePSC Then
        mot_de_passe(varpathcdb)
      End If
    Else
      g_MSG1 = FlashScreen.ChargerRessource(108)
      g_MSG_titre = FlashScreen.ChargerRessource(103)
      MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
      End
    End If


    Divers.Log("initialiser Vidal")

    'start vidal 2010

    appnameini = "vidal"

    varvoa = Space(255)
    ' The no default carries a trailing space; only exactly yes turns the Vidal link on.
    m = GetPrivateProfileString(appnameini, "lien", "no ", varvoa, 250, Filenameini)
    varvoa = Strings.Left(varvoa, m)

    If varvoa = "yes" Then

      ' With the Vidal link on, a loaded Form1 is disposed.
      If is_form_load("Form1", False) Then Form1.Dispose()
      S_General.g_vidal = True
      i = GetPrivateProfileInt(appnameini, "erreurinit", 0, Filenameini)
      ' A non-zero erreurinit means the flag was left at 1 around an earlier Vidal start. A retry
      ' raises temps_init by one while it is below 4, so the default 2 goes to 3 and then 4. The
      ' retry then starts the worker and clears the flag. Refusing switches g_vidal off for this
      ' session.
      If i Then
        'une erreur s'est produite lors de l'initialisation du VIDAL !
        g_MSG_titre = FlashScreen.ChargerRessource(103)
        g_MSG_titre = g_MSG_titre & vbLf & vbCr & " - initialisation Vidal"
        g_MSG1 = "Lors de la dernière ouverture une erreur s'est produite lors de l'initialisation du Vidal."
        g_MSG1 = g_MSG1 & vbLf & vbCr & "La licence ou la date de validité n'est peut-être plus valide."
        g_MSG1 = g_MSG1 & vbLf & vbCr & vbLf & vbCr & "Voulez vous réessayer ? (si 'Non' démarrer sans le lien vidal)"
        DgDef = MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation
        Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
        If Response = MsgBoxResult.Yes Then

          ' max réessaie = 3 fois
          Dim temps_init As Integer = GetPrivateProfileInt("vidal", "temps_init", 2, Filenameini)
          If temps_init < 4 Then
            temps_init = WritePrivateProfileString("vidal", "temps_init", temps_init + 1, Filenameini)
          End If

          BackgroundWorker1.RunWorkerAsync()
          ret = WritePrivateProfileString(appnameini, "erreurinit", "0", Filenameini)
        Else

          'l'utilisateur ne veut pas réessayer de se connecter à VIDAL
          S_General.g_vidal = False

        End If

      Else

        ' - lance la connexion avec vidal
        ret = WritePrivateProfileString(appnameini, "erreurinit", "1", Filenameini)
        ' erreurinit is written as 1 before RunWorkerAsync and set back to 0 when that call
        ' returns. RunWorkerAsync starts the work on another thread and returns without waiting
        ' for it.
        BackgroundWorker1.RunWorkerAsync()
        ret = WritePrivateProfileString(appnameini, "erreurinit", "0", Filenameini)

      End If
    Else
      S_General.g_vidal = False
    End If


    'end vidal 2010

    temp_lirebalisegen = Space(255)
    g_MsOrdo = GetPrivateProfileInt("MsOrdo", "lien", 0, Filenameini)
    ' Eprescription counts as on for any non-zero value.
    modeEprescription = GetPrivateProfileInt("option", "Eprescription", 0, Filenameini) <> 0

    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

    Divers.Log("ouverture des bases de données")
    ' The databases must be open before the vaccine query and the HistoriqueMAJ checks below use
    ' mydb.
    ouvrir_les_bases_de_données()

    Divers.Log("initNewChampsBase")
    initNewChampsBase()


    Divers.Log("initialisation des resources")

    temp_lirebalisegen = Space(255)
    m = GetPrivateProfileString("path", "cheminDossierServeur", "", temp_lirebalisegen, 255, Filenameini)
    cheminDossierServeur = Strings.Left(temp_lirebalisegen, m)
    ' Without a server folder, the parent of the courrier folder is taken and saved:
    ' D:\Ixranix\courrier gives D:\Ixranix.
    If cheminDossierServeur.Length = 0 Then
      m = GetPrivateProfileString("path", "courrier", "", temp_lirebalisegen, 255, Filenameini)
      cheminDossierServeur = Strings.Left(temp_lirebalisegen, m)
      Dim directory As New System.IO.DirectoryInfo(cheminDossierServeur)
      cheminDossierServeur = directory.Parent.FullName
      WritePrivateProfileString("path", "cheminDossierServeur", cheminDossierServeur, Filenameini)
    End If

    ' DMP files go to a FileDMP subfolder of the server folder, and the path is built with a
    ' trailing backslash.
    DMP.dmp.cheminFileDMP = cheminDossierServeur & "\FileDMP\"

    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


    cheminImpressionPdfTemporaire = My.Application.Info.DirectoryPath & "\temp\test.pdf"
    ' Only the folder of the temporary PDF path is created here; test.pdf itself is not.
    If Not System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(cheminImpressionPdfTemporaire)) Then
      System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(cheminImpressionPdfTemporaire))
    End If

    'initialisation des ressources TLSI
    Teleservices.mResources.chargerListeTROD()
    ' The TROD list and the towns are loaded before the DMP access interface is installed.
    Teleservices.mResources.charger_villes()

    Divers.Log("initialisation du DMP")
    Dim acces_dmp_idsn As New DMP.interface_teleservices_entree

    Teleservices.interface_entree_TLSI.initialiser_acces_dmp(acces_dmp_idsn)

    If g_lecteur_vital Then   ' teste si le lecteur vitale est connecté
      appnameini = "DMP"

      varvoa = Space(255)
      ' DMP lien defaults to 2. A value of 1 or 2 calls InitDMP; on success, the key is rewritten
      ' as 1 when verif_toolbar_dmp is true, and the DMP base is opened if it is not already open.
      ' Any other value leaves g_DMP false.
      m = GetPrivateProfileString(appnameini, "lien", "2", varvoa, 250, Filenameini)

      varvoa = Strings.Left(varvoa, m)
      Select Case varvoa
        Case "1", "2"   ' le test leve si DMP = 1 ou 2 donc si la connection est voulu par reception ou emission
          g_DMP = InitDMP()
          If g_DMP Then
            If verif_toolbar_dmp() Then
              m = WritePrivateProfileString("DMP", "lien", "1", Filenameini)
            End If

            If structures_publiques_dmp.dbaseDMP Is Nothing Then
              DMP.dmpInterface.ouvrirBaseDMP("")
            End If

          End If

        Case Else

          g_DMP = False
      End Select

      ' When nouveauPatientAppelerVSM is 1, both the INS flag and the VSM flag are set; any other
      ' value clears both. Without a Vitale reader, neither flag is touched here.
      If GetPrivateProfileInt("DMP", "nouveauPatientAppelerVSM", 0, Filenameini) = 1 Then
        nouveauPatientAppelerINS = True
        nouveauPatientAppelerVSM = True
      Else
        ' ces variable permettent de savoir si l'on a appelé le service INS ou le service VSM au lancement de l'application
        nouveauPatientAppelerINS = False
        nouveauPatientAppelerVSM = False
      End If


    Else

      g_DMP = False

    End If

    ' The DMP document search gets two delegates from this program, one for the last-change date
    ' and one for the already-loaded test.
    DMP.RechercheDocumentsDMP.dateDerniereModif = AddressOf mRessources.getDateDerniereModif
    DMP.RechercheDocumentsDMP.dejaCharge = AddressOf mCommunication.documentDMPDejaCharge

    ' The workstation name is placed in double quotes, with each quote inside it doubled, so a
    ' poste A"1 becomes "A""1". Only tjs=1 vaccine rows for this workstation are selected.
    Msg = "select * from typeobjet where typeobjet.tjs=1 and  " &
            " typeobjet.typeobjet = " & Chr(34) & "vaccin" & Chr(34) & " and  " &
            " typeobjet.poste = " & Chr(34) & Replace(Trim(varposte), Chr(34), Chr(34) & Chr(34)) & Chr(34)
    Dim rsvaccin As DAO.Recordset
    rsvaccin = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
    If Not rsvaccin Is Nothing Then
      ' When no row matches, the vaccine sync menu is hidden; when any row matches, it is shown.
      ' The recordset is closed right after.
      If rsvaccin.EOF Then
        'modification du menu si le nombre de vaccin en ressources est 0
        SynchroniserLesVaccinsToolStripMenuItem.Visible = False
      Else
        SynchroniserLesVaccinsToolStripMenuItem.Visible = True
      End If
      rsvaccin.Close()
      rsvaccin = Nothing
    End If

    Dim mydbHist As DAO.Database = Nothing

    lirebalisegen = Space(255)
    ' The HPRIM database path is read again. When it ends in bd and the folder holds kermed.mdb,
    ' that file becomes the path the unread-results alert opens.
    i = GetPrivateProfileString("database", "chemin", "", lirebalisegen, 255, hprimIni)

    Dim dpi_ini_data As String = Strings.Left(lirebalisegen, i)
    Dim dpi_ini_lamda As String = dpi_ini_data

    If Strings.Right(dpi_ini_data, 2) = "bd" Then
      dpi_ini_lamda = Strings.Left(dpi_ini_lamda, dpi_ini_lamda.Length - 2)
      If Not Dir(dpi_ini_data & "\kermed.mdb") = "" Then
        dpi_ini_data = dpi_ini_data & "\kermed.mdb"
      End If
    End If


    Divers.Log("initialisation de la toolbar")
    charf.dwMask = &H4000000
    ' inittoolbar runs before the external program and the drop-down buttons are loaded.
    inittoolbar()

    ' The external program receives the INI path and this window's handle as an Int32.
    If emplacement_regle <> "" Then executefichier(emplacement_regle, Filenameini, Me.Handle.ToInt32)
    load_dropdownbutton()

    If modeHAS Then
      version.Text = " Édition HAS " & g_version
    Else
      version.Text = "          Édition " & g_version
    End If

    'On charge apres resize car l'image est adaptée à la taille de la fiche mdi
    appnameini = "mdiform"
    myform = Me

    If Me.WindowState <> FormWindowState.Maximized Then
      ' When the window is not maximized, the stored size and position are divided by 15: the
      ' default width 9870 gives 658 and the default left 90 gives 6.
      Me.Width = GetPrivateProfileInt(appnameini, "width", 9870, Filenameini) / 15
      Me.Height = GetPrivateProfileInt(appnameini, "height", 6285, Filenameini) / 15
      Me.Top = GetPrivateProfileInt(appnameini, "top", 60, Filenameini) / 15
      Me.Left = GetPrivateProfileInt(appnameini, "left", 90, Filenameini) / 15
    End If

    ' loadsize returns the colour that is applied below to the MDI client area; the wallpaper path
    ' defaults to aucun.
    BCOLOR = loadsize(Me, appnameini)

    Dim pathicon As String
    pathicon = Space(255)
    m = GetPrivateProfileString(appnameini, "pathimage", "aucun", pathicon, 255, Filenameini)
    pathicon = Strings.Left(pathicon, m)

    ' A name without any backslash is taken from the modele folder, so fond.jpg becomes varpathmod
    ' followed by fond.jpg. The default aucun goes through the same step, and any path whose file
    ' is missing is reset to aucun, so no image is loaded.
    If InStrRev(pathicon, "\") = 0 Then pathicon = varpathmod & pathicon

    If Not System.IO.File.Exists(pathicon) Then
      pathicon = "aucun"
    End If

    ' Only the MdiClient child gets the colour and wallpaper. typeimage selects the layout: 0, the
    ' default, is zoom, and any value above 3 gives none.
    For Each ctl As Control In Me.Controls
      If TypeOf ctl Is MdiClient Then
        ctl.BackColor = System.Drawing.ColorTranslator.FromOle(Val(BCOLOR))

        If pathicon <> "" And pathicon <> "aucun" Then
          ctl.BackgroundImage = System.Drawing.Image.FromFile(pathicon)
        End If

        Select Case GetPrivateProfileInt(appnameini, "typeimage", 0, Filenameini)
          Case 0
            ctl.BackgroundImageLayout = ImageLayout.Zoom
          Case 1
            ctl.BackgroundImageLayout = ImageLayout.Stretch
          Case 2
            ctl.BackgroundImageLayout = ImageLayout.Tile
          Case 3
            ctl.BackgroundImageLayout = ImageLayout.Center
          Case Else
            ctl.BackgroundImageLayout = ImageLayout.None
        End Select
      End If
    Next ctl
    ' A minimized window is restored to normal before the client sizes are computed below from
    ' ClientRectangle.
    If Me.WindowState = FormWindowState.Minimized Then
      Me.WindowState = FormWindowState.Normal
    End If


    ' varload is cleared only when the load reaches this point; a load stopped by End or
    ' quitter_ixranix leaves it at -1.
    varload = 0

    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    version.Enabled = True  'mnu_menuversion
    ' The toolbar key name takes the last 10 characters of the doctor name after
    ' StringUtil.delspace. An empty name leaves SaveToolbarSubKey_doc unchanged.
    If StringUtil.delspace(Trim(varnomdoc)) <> "" Then SaveToolbarSubKey_doc = "IxranixBarre_" & Strings.Right(StringUtil.delspace(Trim(varnomdoc)), 10)

    varvoa = Space(255)
    ' statusbar is trimmed and loses its last character. yes shows the bar, checks its menu entry,
    ' starts the clock timer and writes today's date.
    m = GetPrivateProfileString("option", "statusbar", "yes", varvoa, 250, Filenameini)
    varvoa = Trim(varvoa)
    varvoa = Strings.Left(varvoa, Len(varvoa) - 1)
    If varvoa = "yes" Then
      Statusbar1.Visible = True
      _menuoption_8.Checked = True
      TimerTime.Enabled = True
      ToolStripStatusDate.Text = Format(Now, "dd/MM/yyyy")
    Else
      Statusbar1.Visible = False
      _menuoption_8.Checked = False

    End If

    ' hauteurBarres starts at 0 as a Short. The menu is always counted, while the toolbar and
    ' status bar count only when visible, so this must follow the visibility settings above. A
    ' client height of 700 with bars of 24, 25 and 22 gives g_client_H = 700 - 71 - 5 = 624.
    hauteurBarres = hauteurBarres + MainMenu1.Height
    If ToolStrip1.Visible Then
      hauteurBarres = hauteurBarres + ToolStrip1.Height
    End If
    If Statusbar1.Visible Then
      hauteurBarres = hauteurBarres + Statusbar1.Height
    End If
    g_client_H = Me.ClientRectangle.Height - hauteurBarres - 5
    g_client_W = Me.ClientRectangle.Width - 5
    Me.Enabled = True

    REM Si aucune fiche n'est ouverte on affiche le logo Ixranix,
    Divers.Log(" Form2.Show()")
    ' Form2 is shown once all settings are loaded, and chatForm is then owned by it.
    Form2.Show()
    chatForm.Owner = Form2

    varvoa = Space(255)
    m = GetPrivateProfileString("option", "veille", "no", varvoa, 250, Filenameini)
    varvoa = Strings.Left(varvoa, m)
    ' When veille is yes, Timer2 is armed with a Tag of the minutes times 60: the default 5 gives
    ' 300, and a non-numeric delay falls back to 5.
    If varvoa = "yes" Then
      varvoa = Space(255)
      m = GetPrivateProfileString("option", "delaiveille", "5", varvoa, 250, Filenameini)
      varvoa = Strings.Left(varvoa, m)
      If Not IsNumeric(varvoa) Then varvoa = 5
      Timer2.Tag = Val(varvoa) * 60  ' en minutes
      Timer2.Enabled = True
    End If

    Picture1.BackColor = Me.BackColor

    m = GetPrivateProfileInt("option", "viewlink", 0, Filenameini)
    ' viewlink only ever sets g_viewlink true.
    If m Then g_viewlink = True


    ResizeWallpaper(Me, "mdiform")

    If Not g_DMP Then
      ' Without a DMP link, the dmp toolbar button is disabled.
      TSB_Button_enabled(ToolStrip1, "dmp", False)
    End If

    TSM_Support.Visible = True
    Divers.Log("rechercherContrat")
    ' The contract lookup and the update lookup both take callbacks on this form.
    mAssistantSupport.rechercherContrat(AddressOf retourMajContrat, Me)
    Divers.Log("rechercherMaj")

    ' When HistoriqueMAJ is missing, it is created and checked again. The update menu and the
    ' lookup are enabled only if the table exists after that.
    If VerifierExistanceTable(mydb, "HistoriqueMAJ") Then
      TSM_Maj.Visible = True
      mAssistantMaj.rechercherMaj(AddressOf retourMaj, Me)
    Else
      CreerTableHistoriqueMaj()

      If VerifierExistanceTable(mydb, "HistoriqueMAJ") Then
        TSM_Maj.Visible = True
        mAssistantMaj.rechercherMaj(AddressOf retourMaj, Me)
      End If
    End If

    ' lecture des messages critique_hpr
    ' n'exécuter ce code que si l'alerte TLSi est sollicitée
    If GetPrivateProfileInt("general", "alerterResultatRecu", 0, Filenameini) = 1 Then

      ' The alert needs the HPRIM database file to exist. With g_SQL, a SQL connection is tried
      ' first, and DAO opens the file when that returns Nothing.
      If System.IO.File.Exists(dpi_ini_data) Then
        Divers.Log("Load base hprim : " & dpi_ini_data)
        If g_SQL Then
          mydbHist = gereBaseSqlDALNERIAModule.connecterSQL(dpi_ini_data, False, False)
          If mydbHist Is Nothing Then
            mydbHist = UpgradeSupport.DAODBEngine_definst.OpenDatabase(dpi_ini_data, False, False)
          End If
        Else
          mydbHist = UpgradeSupport.DAODBEngine_definst.OpenDatabase(dpi_ini_data, False, False)
        End If
        If Not mydbHist Is Nothing Then
          Dim rs1 As DAO.Recordset
          rs1 = mydbHist.OpenRecordset("select rep from [general]")
          ' The rep field of the general table names a folder. Each of its subfolders goes to
          ' gereAccuseDeReception before any unread records are counted.
          If Not rs1.EOF Then
            buffer = fonctionsCommunes.videsinull(rs1("rep"))
            If buffer.Length > 0 Then
              ' on lit tous les sous-repertoires et on appelle GereAccuseDeReception()
              For Each repertoire As String In System.IO.Directory.GetDirectories(buffer)
                DMP.dmpInterface.gereAccuseDeReception(repertoire)
              Next repertoire

              If Not mydbHist Is Nothing Then
                Dim rsHist As DAO.Recordset
                rsHist = mydbHist.OpenRecordset("Select * FROM historique WHERE lu = False AND criticite > 0")
                Dim nbrMess As Integer
                ' Both branches below read all unread records, critical or not.
                Dim critique As Boolean = Not rsHist.EOF
                rsHist.Close()
                rsHist = mydbHist.OpenRecordset("Select * FROM historique WHERE lu = False")
                If critique Then
                  ' MoveLast makes the DAO RecordCount cover the whole set; before it, the count
                  ' reflects only the rows visited so far.
                  rsHist.MoveLast()
                  nbrMess = rsHist.RecordCount
                  rsHist.Close()
                  ' A yes answer opens the work-list dialog modally. The critical prompt passes
                  ' 5000 where the plain prompt below passes 4000.
                  If Teleservices.TimedMessageBox.afficher("", "Il existe des documents non lus, avec des résultats critiques (" & nbrMess & " messages), voulez vous les afficher ?", 5000, Teleservices.TimedMessageBox.resEnum.res_Non, Nothing) = Teleservices.TimedMessageBox.resEnum.res_Oui Then
                    Dim ls As New Teleservices.frmListeDeTravail()
                    ls.ShowDialog()
                  End If
                Else
                  If Not rsHist.EOF Then
                    rsHist.MoveLast()
                    nbrMess = rsHist.RecordCount
                    rsHist.Close()
                    If Teleservices.TimedMessageBox.afficher("", "Il existe des documents non lus (" & nbrMess & " messages), voulez vous les afficher ?", 4000, Teleservices.TimedMessageBox.resEnum.res_Non, Nothing) = Teleservices.TimedMessageBox.resEnum.res_Oui Then
                      Dim ls As New Teleservices.frmListeDeTravail()
                      ls.ShowDialog()
                    End If
                  Else
                    rsHist.Close()
                  End If
                End If
              End If
            End If
          End If
          ' rs1 and the history database are closed inside the same block that opened them.
          rs1.Close()
          mydbHist.Close()
        End If
      End If
    End If

    ' The QR reader instance and its form are created, typed and given their callbacks before
    ' initialiserCallBacks and InitialiserGestionQrCode run; cip and rpps start empty.
    TLSi_AssertionLibrary2.LectQrCode.lectQrCode_Instance = New TLSi_AssertionLibrary2.LectQrCode
    Teleservices.frmLectQrCode.frmQrCode = New Teleservices.frmLectQrCode
    TLSi_AssertionLibrary2.LectQrCode.lectQrCode_Instance.type = TLSi_AssertionLibrary2.LectQrCode.typeLecture.qrcodes
    Teleservices.frmLectQrCode.frmQrCode.locSync = Me
    Teleservices.frmLectQrCode.frmQrCode.majIdPresc = AddressOf retour_qr_code
    Teleservices.frmLectQrCode.frmQrCode.majIdPrescIdentite = AddressOf retour_qr_code
    Teleservices.frmLectQrCode.frmQrCode.majIdPrescAPCV = AddressOf LireCarteVitaleAPCV
    TLSi_AssertionLibrary2.LectQrCode.lectQrCode_Instance.cip = ""
    TLSi_AssertionLibrary2.LectQrCode.lectQrCode_Instance.rpps = ""

    Teleservices.frmLectQrCode.initialiserCallBacks()

    Divers.Log("initialiserGestionQrCode")
    TLSi_AssertionLibrary2.LectQrCode.lectQrCode_Instance.InitialiserGestionQrCode(AddressOf rafraichirImageQrCode)

    ' rafraichirQrCode runs only after the reader has received its image refresh callback.
    rafraichirQrCode()

    ToolStripQrCode.HideDropDown()
    ToolStripChat.HideDropDown()
    ' ApcvService gets this form as its frmSync.
    Teleservices.ApcvService.frmSync = Me
    ' Windows raises the patient screen's Activated as this window comes up; under Mono its showing gives the focus on
    ' to the screen's controls (its LostFocus greys Nouveau and Imprimer) and raises none: it is run once the start is over.
    activerDossierApresFermeture()

    ' Exit Sub keeps the normal path from falling into the error handler below.
    Exit Sub

veripath:

    ' Error 7 (out of memory) quits through quitter_ixranix and 53 (file not found) ends the
    ' process. 326 (resource not found) is skipped silently, and any other error is shown, then
    ' skipped with Resume Next.
    Select Case Err.Number
      Case 7 'erreur memoire
        g_MSG_titre = FlashScreen.ChargerRessource(110, Str(Err.Number))
        g_MSG1 = FlashScreen.ChargerRessource(307)
        MsgBox(Err.Description & g_MSG1, MsgBoxStyle.Exclamation, g_MSG_titre)
        quitter_ixranix()
      ' Error 53 ends the process at once with End after its message, whereas error 7 goes through
      ' quitter_ixranix.
      Case 53
        form_presentation_TopMost(False)
        g_MSG1 = "Attention l'erreur " & Str(Err.Number) & " a été générée par " & Err.Source & vbCrLf & Err.Description
        g_MSG2 = FlashScreen.ChargerRessource(102)
        g_MSG_titre = FlashScreen.ChargerRessource(103, Str(Err.Number))
        MsgBox(g_MSG1 & vbCrLf & g_MSG2, MsgBoxStyle.Critical, g_MSG_titre)
        End

      Case 326
        ' Resume Next skips the failing statement and continues after it, with no message.
        Resume Next
      Case Else
        form_presentation_TopMost(False)
        g_MSG_titre = "Attention l'erreur " & Str(Err.Number) & " a été générée par " & Err.Source

        g_MSG1 = Err.Description & vbLf & vbCr & FlashScreen.ChargerRessource(102)
        MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
        ' After the message, the load continues at the statement after the error, so a variable
        ' whose assignment failed keeps its previous content.
        Resume Next
    End Select

  End Sub

End Class
