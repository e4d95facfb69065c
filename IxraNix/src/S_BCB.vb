' Connects the program to the BCB drug database library (the bcb calls) and turns its error codes
' into readable messages. S_BCB_Connecter reads settings from an INI file into the module-wide
' BCB_Params and opens the database folder. It then works out the template and temporary HTML file
' paths, checks that the templates exist, and reads the currency symbol and list limits.
' S_BCB_Erreur maps the library's negative return codes to French text, which it can also show in
' a message box. S_BCB_Deconnecter closes the connection. S_BCB_Connecter must succeed before
' other code relies on the paths and flags stored in BCB_Params.
Imports Fisigrille
Imports System.Diagnostics.Eventing
Imports System.IO
Imports System.IO.Directory
Imports System.Net.WebRequestMethods

Partial Module S_BCB

    ''' <summary>
    ''' Shared settings, flags and file paths, filled in by S_BCB_Connecter and read by the rest of
    ''' the module.
    ''' </summary>
    Public BCB_Params As tBCBparams
    ''' <summary>
    ''' Patient and prescription state, visible to the whole module; nothing in this file assigns
    ''' them.
    ''' </summary>
    Public BCB_Patient As tBCBpatient
    Public BCB_Ordonnance As tBCBordonnance

    Private CodeForme As String
    Private LibelleForme As String
    Private CodeClasse As String
    Private LibelleCLasse As String
    Private Dosage As String

#Region "Fonctions diverses"

    ''' <summary>
    ''' Returns an empty string for any code of 0 or above, so callers can test the result against
    ''' "" to detect an error. For a negative code it builds a label and optionally shows it, and
    ''' returns the text either way. The ByRef parameters are never written. Example: code -90 with
    ''' AvecMessage False returns "Code passé en paramètre inexistant … (Erreur -90)" and shows
    ''' nothing.
    ''' </summary>
    Function S_BCB_Erreur(ByRef Code As Integer, ByRef AvecMessage As Boolean, Optional ByRef Ignorer2000 As Boolean = False) As String
        Dim sReponse As String = ""

        If Code < 0 Then
            ' This test runs before any text is built, so an ignored -2000 returns "" and shows no
            ' message box even when AvecMessage is True.
            If Ignorer2000 And Code = -2000 Then Return sReponse

            Dim Libelle As String
            ' Critical is the default icon, and a few codes lower it. The icon chosen also decides
            ' below whether the numeric code is added to the text.
            Dim Icone As Short = MsgBoxStyle.Critical
            Dim sErreur As String

            Select Case Code
                Case -1
                    Libelle = "Problème lors de l’initialisation du moteur Ctree"
                Case -2
                    Libelle = "Moteur Ctree non initialisé"
                Case -3
                    Libelle = "Impossible de créer les fichiers médecin (un des fichiers existe déjà)"
                Case -4
                    Libelle = "Fichiers médecin non ouvert"
                Case -5
                    Libelle = "Erreur lors de la suppression de la base médecin, il faut appeler la fonction DeconnectionMedecin_Bcb avant de pouvoir la supprimer."
                Case -6
                    Libelle = "Fichiers inexistants ou il manque au moins un fichier."
                Case -7
                    Libelle = "Une base médecin est déjà ouverte."
                Case -10
                    Libelle = "1er paramètre incorrect (= NULL, non initialisé ou de valeur incorrecte)."
                Case -11
                    Libelle = "Impossible de lire le tableau de codes CIP passé en 1er paramètre."
                Case -12
                    Libelle = "Code Cip passé dans le tableau en 1er paramètre incorrect (= NULL, ou non initialisé)."
                Case -13
                    Libelle = "Le 1er paramètre a une longueur de chaîne incorrecte (pour les codes CIP, …)."
                Case -14
                    Libelle = "La chaîne passée dans le presse-papiers ne comporte pas tous les éléments."
                Case -15
                    Libelle = "La 1ere chaîne dans la structure est = NULL ou de longueur incorrecte."
                Case -16
                    Libelle = "La 2eme chaîne dans la structure est = NULL ou de longueur incorrecte."
                Case -17
                    Libelle = "La 3eme chaîne dans la structure est = NULL ou de longueur incorrecte."

                Case -20
                    Libelle = "2éme paramètre incorrect (= NULL, ou non initialisé)."
                Case -21
                    Libelle = "Impossible de gérer le tableau de sortie, problème d’allocation mémoire, tableau mal défini."
                Case -22
                    Libelle = "Code maladie passé dans le tableau en 2eme paramètre incorrect (= NULL, ou non initialisé)."

                Case -30
                    Libelle = "3eme paramètre incorrect (= NULL, ou non initialisé, ou différent des valeurs attendues."
                Case -50
                    Libelle = "4eme paramètre incorrect (=NULL, ou différent des valeurs attendues)."
                Case -60
                    Libelle = "5eme paramètre incorrect (=NULL, ou différent des valeurs attendues)."
                Case -70
                    Libelle = "6eme paramètre incorrect (=NULL, ou différent des valeurs attendues)."
                Case -80
                    Libelle = "7eme paramètre incorrect (=NULL, ou différent des valeurs attendues)."
                Case -90
                    Libelle = "Code passé en paramètre inexistant ou introuvable. Ce peut être également un code inconnu dans un tableau passé en entrée."
                Case -91
                    Libelle = "Enregistrement déjà existant (lors d’un ajout dans la table du médecin)."
                Case -92
                    Libelle = "On a essayé de modifier un libellé d’une pathologie (dont le code a été passé), hors ce libellé existe déjà pour une autre pathologie enregistrée."
                Case -100
                    Libelle = "Pas d’enregistrement existants."

                Case -110
                    Libelle = "L’expression de la durée doit être supérieure ou égale à celle de la fréquence."
                    Icone = MsgBoxStyle.Exclamation
                Case -111
                    Libelle = "L’expression de la durée doit être supérieure ou égale à celle de la fréquence."
                    Icone = MsgBoxStyle.Exclamation
                Case -112
                    Libelle = "L’expression de la durée doit être supérieure ou égale à celle de la fréquence."
                    Icone = MsgBoxStyle.Exclamation
                Case -113
                    Libelle = "La posologie n’est pas correctement renseignée (vérifiez les quantités saisies)."
                    Icone = MsgBoxStyle.Exclamation
                Case -200
                    Libelle = "Mémoire insuffisante."
                Case -500
                    Libelle = "Erreur du moteur CTree (cf fonction GetLastError_BcbGETLASTERROR)."
                Case -1000
                    Libelle = "Erreur de protection, lors de la vérification de celle-ci. Impossibilité de lire le fichier d’information sur l’abonnement. (fichier pbcb.inf endommagé, locké, …)"
                    Icone = MsgBoxStyle.Exclamation
                Case -1100
                    Libelle = "Fonction inutilisable : l’abonnement à la BCB est terminé."
                    Icone = MsgBoxStyle.Information
                Case -2000
                    Libelle = "Une erreur interne s’est produite au sein de la fonction DLL"
                Case Else
                    Libelle = "Une erreur non référencée s'es1t produite."
            End Select

            sErreur = ""
            ' Only Exclamation codes drop the " (Erreur n)" suffix. So -113 gives just the
            ' posology text, while -1100 (Information) and every Critical code keep it, e.g.
            ' "Mémoire insuffisante. (Erreur -200)".
            sErreur = sErreur & Libelle & IIf(
                Icone <> MsgBoxStyle.Exclamation, " (Erreur " & Code & ")",
                ""
            )

            ' The box is shown only on request, but sReponse receives the same text in both cases,
            ' so a silent caller can still log or display it.
            If AvecMessage Then MsgBox(sErreur, Icone, S_BCB_TITRE)
            sReponse = sErreur
        End If

        Return sReponse
    End Function

#End Region

    ''' <summary>
    ''' Returns True only when the folder exists, Connection_Bcb returns 1 and all five template
    ''' files are found. Every earlier failure leaves the result False. Settings are stored in
    ''' BCB_Params as a side effect even when the call fails.
    ''' </summary>
    Function S_BCB_Connecter(ByRef IxranixIni As String) As Boolean
        ' The path is stored first because the later settings are read from BCB_Params.IxranixIni
        ' rather than the argument.
        BCB_Params.IxranixIni = IxranixIni
        Dim bReponse As Boolean
        ' The Windows API writes into a preallocated buffer and returns the number of characters
        ' copied. Left then trims off the unused padding. The folder defaults to C:\bcb\ when the
        ' key is missing.
        Dim sBuffer As String = Space(255)
        Dim nLongueur As Integer = DeclareCS32.GetPrivateProfileString("BCB", "dossier", "C:\bcb\", sBuffer, 255, IxranixIni)
        BCB_Params.DossierBCB = Left(sBuffer, nLongueur)
        ' GetPrivateProfileInt returns the given default when the key is absent, and CBool turns 0
        ' into False and any other number into True. Display flags therefore default to on, and
        ' the alert-disabling flags default to off.
        BCB_Params.MinLettreRecherche = CShort(DeclareCS32.GetPrivateProfileInt("BCB", "MinLettreRecherche", 3, BCB_Params.IxranixIni))
        BCB_Params.AfficherBoitage = CBool(DeclareCS32.GetPrivateProfileInt("BCB", "AfficherBoitage", 1, BCB_Params.IxranixIni))
        BCB_Params.AfficherPrix = CBool(DeclareCS32.GetPrivateProfileInt("BCB", "AfficherPrix", 1, BCB_Params.IxranixIni))
        BCB_Params.AfficherPrix_U = CBool(DeclareCS32.GetPrivateProfileInt("BCB", "AfficherPrix_U", 1, BCB_Params.IxranixIni))
        BCB_Params.DesactiverAlertesSurInteractions = CBool(DeclareCS32.GetPrivateProfileInt("BCB", "DesactiverAlertesSurInteractions", 0, BCB_Params.IxranixIni))
        BCB_Params.DesactiverAlertesSurAllergies = CBool(DeclareCS32.GetPrivateProfileInt("BCB", "DesactiverAlertesSurAllergies", 0, BCB_Params.IxranixIni))
        BCB_Params.DesactiverAlertesSurContreIndications = CBool(DeclareCS32.GetPrivateProfileInt("BCB", "DesactiverAlertesSurContreIndications", 0, BCB_Params.IxranixIni))
        BCB_Params.DesactiverAlertesSurSurdosage = CBool(DeclareCS32.GetPrivateProfileInt("BCB", "DesactiverAlertesSurSurdosage", 0, BCB_Params.IxranixIni))
        BCB_Params.DesactiverAlertesSurIPC = CBool(DeclareCS32.GetPrivateProfileInt("BCB", "DesactiverAlertesSurIPC", 0, BCB_Params.IxranixIni))

        ' A missing database folder returns False at once, with no message and no library call.
        ' The HTML paths and list limits then stay unset.
        If Not My.Computer.FileSystem.DirectoryExists(BCB_Params.DossierBCB) Then
            bReponse = False
        Else
            Divers.StaticMessageDialog_TopMost(False)
            Dim nCode As Integer
            Dim sDossier As String
            Try
                ' Only a return value of 1 counts as success. Any other code is reported to the
                ' user through S_BCB_Erreur with the message box enabled.
                nCode = bcb.Connection_Bcb(BCB_Params.DossierBCB, 2, 1)
                If nCode <> 1 Then
                    S_BCB_Erreur(nCode, True, False)
                    bReponse = False
                Else
                    bReponse = True
                End If
            Catch ex As Exception
                ' An exception from the library is only logged, and the function returns False
                ' before any paths are set.
                Divers.Log(ex.Message & vbCrLf & ex.StackTrace)
                Return False
            End Try

            ' The assembly name is compared in lower case. The ixranix program takes its template
            ' folder from the [path] modele key, defaulting to the application folder. Other
            ' programs use a BCB subfolder of the application folder.
            If LCase(My.Application.Info.AssemblyName) = "ixranix" Then
                sBuffer = Space(255)
                nLongueur = DeclareCS32.GetPrivateProfileString("path", "modele", My.Application.Info.DirectoryPath, sBuffer, 250, IxranixIni)
                sDossier = Left(sBuffer, nLongueur)
                ' A trailing backslash is added so plain concatenation gives valid paths. For
                ' example, "D:\modeles" becomes "D:\modeles\BCBvide.htm" rather than
                ' "D:\modelesBCBvide.htm".
                If Right(sDossier, 1) <> "\" Then sDossier &= "\"
                BCB_Params.DossierBCB_IxraNix = sDossier
                BCB_Params.CSS_monographie = sDossier & "BCBmonographie.css"
                BCB_Params.HTML_vide = sDossier & "BCBvide.htm"
                BCB_Params.HTML_liens = sDossier & "BCBliens.htm"
                BCB_Params.HTML_liens_ligne = sDossier & "BCBliens_ligne.htm"
                BCB_Params.HTML_commentaire = sDossier & "BCBcommentaire.htm"
                BCB_Params.RacineLien = sDossier & "BCBTMP_lien"
                BCB_Params.HTMLTMP_monographie = sDossier & "BCBTMP_monographie.htm"
                BCB_Params.HTMLTMP_SMR = sDossier & "BCBTMP_SMR.htm"
                BCB_Params.HTMLTMP_ipc_produit = sDossier & "BCBTMP_ipc_produit.htm"
                BCB_Params.HTMLTMP_commentaire = sDossier & "BCBTMP_commentaire.htm"
                BCB_Params.HTMLTMP_interactions = sDossier & "BCBTMP_interactions.htm"
                BCB_Params.HTMLTMP_allergies = sDossier & "BCBTMP_allergies.htm"
                BCB_Params.HTMLTMP_contreindicationsCI = sDossier & "BCBTMP_CI.htm"
                BCB_Params.HTMLTMP_contreindicationsPE = sDossier & "BCBTMP_PE.htm"
                BCB_Params.HTMLTMP_contreindicationsGrossesse = sDossier & "BCBTMP_grossesse.htm"
                BCB_Params.HTMLTMP_surdosage = sDossier & "BCBTMP_surdosage.htm"
                BCB_Params.HTMLTMP_ipc_ordo = sDossier & "BCBTMP_ipc_ordo.htm"
            Else
                BCB_Params.DossierBCB_IxraNix = My.Application.Info.DirectoryPath & "\BCB\"
                BCB_Params.CSS_monographie = My.Application.Info.DirectoryPath & "\BCB\BCBmonographie.css"
                BCB_Params.HTML_vide = My.Application.Info.DirectoryPath & "\BCB\BCBvide.htm"
                BCB_Params.HTML_liens = My.Application.Info.DirectoryPath & "\BCB\BCBliens.htm"
                BCB_Params.HTML_liens_ligne = My.Application.Info.DirectoryPath & "\BCB\BCBliens_ligne.htm"
                BCB_Params.HTML_commentaire = My.Application.Info.DirectoryPath & "\BCB\BCBcommentaire.htm"
                BCB_Params.RacineLien = My.Application.Info.DirectoryPath & "\BCB\BCBTMP_lien"
                BCB_Params.HTMLTMP_monographie = My.Application.Info.DirectoryPath & "\BCB\BCBTMP_monographie.htm"
                BCB_Params.HTMLTMP_SMR = My.Application.Info.DirectoryPath & "\BCB\BCBTMP_smr.htm"
                BCB_Params.HTMLTMP_ipc_produit = My.Application.Info.DirectoryPath & "\BCB\BCBTMP_ipc_produit.htm"
                BCB_Params.HTMLTMP_commentaire = My.Application.Info.DirectoryPath & "\BCB\BCBTMP_commentaire.htm"
                BCB_Params.HTMLTMP_interactions = My.Application.Info.DirectoryPath & "\BCB\BCBTMP_interactions.htm"
                BCB_Params.HTMLTMP_allergies = My.Application.Info.DirectoryPath & "\BCB\BCBTMP_allergies.htm"
                BCB_Params.HTMLTMP_contreindicationsCI = My.Application.Info.DirectoryPath & "\BCB\BCBTMP_CI.htm"
                BCB_Params.HTMLTMP_contreindicationsPE = My.Application.Info.DirectoryPath & "\BCB\BCBTMP_PE.htm"
                BCB_Params.HTMLTMP_contreindicationsGrossesse = My.Application.Info.DirectoryPath & "\BCB\BCBTMP_grossesse.htm"
                BCB_Params.HTMLTMP_surdosage = My.Application.Info.DirectoryPath & "\BCB\BCBTMP_surdosage.htm"
                BCB_Params.HTMLTMP_ipc_ordo = My.Application.Info.DirectoryPath & "\BCB\BCBTMP_ipc_ordo.htm"
            End If

            Divers.StaticMessageDialog_TopMost(False)

            ' Dir with FileAttribute.Normal returns "" when the file is missing. The five
            ' templates are checked in order, and only the first missing one is reported. The
            ' BCBTMP_ output files are not checked, since they are only paths to write to.
            If Dir(BCB_Params.CSS_monographie, FileAttribute.Normal) = "" Then
                MsgBox("Fichier " & BCB_Params.CSS_monographie & " introuvable", MsgBoxStyle.Critical, S_BCB_TITRE)
                bReponse = False
            ElseIf Dir(BCB_Params.HTML_vide, FileAttribute.Normal) = "" Then
                MsgBox("Fichier " & BCB_Params.HTML_vide & " introuvable", MsgBoxStyle.Critical, S_BCB_TITRE)
                bReponse = False
            ElseIf Dir(BCB_Params.HTML_liens, FileAttribute.Normal) = "" Then
                MsgBox("Fichier " & BCB_Params.HTML_liens & " introuvable", MsgBoxStyle.Critical, S_BCB_TITRE)
                bReponse = False
            ElseIf Dir(BCB_Params.HTML_liens_ligne, FileAttribute.Normal) = "" Then
                MsgBox("Fichier " & BCB_Params.HTML_liens_ligne & " introuvable", MsgBoxStyle.Critical, S_BCB_TITRE)
                bReponse = False
            ElseIf Dir(BCB_Params.HTML_commentaire, FileAttribute.Normal) = "" Then
                MsgBox("Fichier " & BCB_Params.HTML_commentaire & " introuvable", MsgBoxStyle.Critical, S_BCB_TITRE)
                bReponse = False
            Else
                ' The currency is read in three steps: Monnaie_Bcb makes the library prepare the
                ' value, GetLenString_Bcb gives its length so the buffer can be sized, and
                ' GetString_Bcb copies it in.
                nLongueur = bcb.Monnaie_Bcb(BCB_Params.Monnaie)
                BCB_Params.Monnaie = Space(bcb.GetLenString_Bcb())
                nLongueur = bcb.GetString_Bcb(BCB_Params.Monnaie)
                ' The buffer is "" only when the reported length is 0, and then "E" is used.
                ' Otherwise the last character is dropped, so a returned "E" plus one trailing
                ' character ends up as "E" and is then shown as "€".
                If BCB_Params.Monnaie = "" Then
                    BCB_Params.Monnaie = "E"
                Else
                    BCB_Params.Monnaie = Mid(BCB_Params.Monnaie, 1, Len(BCB_Params.Monnaie) - 1)
                End If
                If BCB_Params.Monnaie = "E" Then BCB_Params.Monnaie = "€"

                ' These limits are read only when every template is present. They default to 200
                ' list entries, 200 products, preload depth 2 and maximum depth 99. CShort throws
                ' an OverflowException, which nothing here catches, for INI values above 32767.
                BCB_Params.MaxListe = CShort(DeclareCS32.GetPrivateProfileInt("BCB", "MaxListe", 200, BCB_Params.IxranixIni))
                BCB_Params.MaxProduits = CShort(DeclareCS32.GetPrivateProfileInt("BCB", "MaxProduits", 200, BCB_Params.IxranixIni))
                BCB_Params.NiveauPrechargTreeview = CShort(DeclareCS32.GetPrivateProfileInt("BCB", "NiveauPrechargTreeview", 2, BCB_Params.IxranixIni))
                BCB_Params.NiveauMaxTreeview = CShort(DeclareCS32.GetPrivateProfileInt("BCB", "NiveauMaxTreeview", 99, BCB_Params.IxranixIni))
            End If
        End If

        Return bReponse
    End Function

    ''' <summary>
    ''' Always returns True whatever the library does, and leaves BCB_Params as it is. A later
    ''' S_BCB_Connecter rewrites those values.
    ''' </summary>
    Function S_BCB_Deconnecter() As Boolean
        bcb.DeConnection_Bcb()
        Return True
    End Function
End Module
