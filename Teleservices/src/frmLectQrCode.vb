' Turns scanner keystrokes typed into tbQrCode into a decoded reading. The first text change after
' each showing starts one background thread. LireQrCode polls the text box, waits in a way set by
' the reading type on LectQrCode.lectQrCode_Instance, cleans the text and passes it to
' LireTexteQrCode. initialiserCallBacks wraps the instance's callbacks so that each runs through
' Invoke on one of the locSync forms, using the delegate stored in frmQrCode at the moment of the
' call. frmQrCode and its locSync forms must be set before initialiserCallBacks runs and before
' any callback fires. creerStructureVitaleDeIdentite fills the shared VITALE record and
' ins_assure_apcv from identity-card data. Option Compare Text makes the string comparisons here
' ignore case.
Option Compare Text
Imports System.Threading
Imports TLSi_AssertionLibrary2

Public Class frmLectQrCode
    ''' <summary>
    ''' Gate that lets only the first TextChanged of a showing start a reading thread; it is
    ''' reopened at the end of VisibleChanged.
    ''' </summary>
    Public bloqueChangeText As Boolean = False
    Public locSync As Form
    Public locSyncAMC As Form
    ''' <summary>
    ''' Invoke target for majIdPrescGeneric; initialiserCallBacks falls back to locSync when this is
    ''' still Nothing.
    ''' </summary>
    Public locSyncGeneric As Form = Nothing
    ''' <summary>
    ''' The UI delegates below are reached only through the wrappers built in initialiserCallBacks;
    ''' other forms may swap one temporarily and restore it.
    ''' </summary>
    Public majIdPrescAPCV As StringCallbackMethode = Nothing
    Public majIdPrescAMC As BasicCallbackMethode = Nothing
    Public majIdPrescIdentite As BasicCallbackMethode = Nothing
    Public majIdPresc As BasicCallbackMethode = Nothing
    Public majIdPrescGeneric As BasicCallbackMethode = Nothing
    Public rafraichirLecteursSeries As BasicCallbackMethode = Nothing
    ''' <summary>
    ''' Current reading thread, stopped and dropped in Deactivate.
    ''' </summary>
    Private thr As Threading.Thread
    ''' <summary>
    ''' Shared instance that the callback wrappers read at call time; it must be assigned before
    ''' initialiserCallBacks is called.
    ''' </summary>
    Public Shared frmQrCode As frmLectQrCode = Nothing
    Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

        LectQrCode.lectQrCode_Instance.messageErreur = ""

    End Sub
    ''' <summary>
    ''' Each wrapper captures no delegate of its own but reads the matching frmQrCode field when it
    ''' fires, so reassigning a field reroutes the callback without calling this again.
    ''' </summary>
    Public Shared Sub initialiserCallBacks()

        ' The fallback is taken only here, so a later change to locSync does not move
        ' locSyncGeneric.
        If frmQrCode.locSyncGeneric Is Nothing Then frmQrCode.locSyncGeneric = frmQrCode.locSync

        LectQrCode.lectQrCode_Instance.majIdPrescAPCV = New StringCallbackMethode(
                Sub(param As String)
                    ' Invoke runs the handler on the locSync form's thread and blocks the calling
                    ' thread until it returns.
                    frmQrCode.locSync.Invoke(frmQrCode.majIdPrescAPCV, param)
                End Sub)

        LectQrCode.lectQrCode_Instance.majIdPrescAMC = New BasicCallbackMethode(Sub()
                                                                                    frmQrCode.locSyncAMC.Invoke(frmQrCode.majIdPrescAMC)
                                                                                End Sub)

        LectQrCode.lectQrCode_Instance.majIdPrescIdentite = New BasicCallbackMethode(Sub()
                                                                                         frmQrCode.locSync.Invoke(frmQrCode.majIdPrescIdentite)
                                                                                     End Sub)

        LectQrCode.lectQrCode_Instance.majIdPresc = New BasicCallbackMethode(Sub()
                                                                                 frmQrCode.locSync.Invoke(frmQrCode.majIdPresc)
                                                                             End Sub)

        LectQrCode.lectQrCode_Instance.majIdPrescGeneric = New BasicCallbackMethode(Sub()
                                                                                         frmQrCode.locSyncGeneric.Invoke(frmQrCode.majIdPrescGeneric)
                                                                                     End Sub)

        LectQrCode.lectQrCode_Instance.rafraichirLecteursSeries = New BasicCallbackMethode(Sub()
                                                                                               frmQrCode.locSync.Invoke(frmQrCode.rafraichirLecteursSeries)
                                                                                           End Sub)

    End Sub
    ''' <summary>
    ''' Losing focus ends any reading in progress and hides the form; the next showing resets the
    ''' text and the gate.
    ''' </summary>
    Private Sub frmLectQrCode_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        If thr IsNot Nothing Then
            thr.Abort()
            thr = Nothing
        End If
        Me.Visible = False
    End Sub
    ''' <summary>
    ''' The text box gets focus so that the scanner's keystrokes land in it.
    ''' </summary>
    Private Sub frmLectQrCode_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        LectQrCode.lectQrCode_Instance.idPresc = ""
        Me.tbQrCode.Focus()
    End Sub
    ''' <summary>
    ''' Runs on the background thread and polls tbQrCode.Text every 100 ms; each reading type has
    ''' its own test for when the scan is complete before the common cleanup below.
    ''' </summary>
    Sub LireQrCode()

        Dim textePrec As String = ""
        Dim texte As String = ""

        ' QRCodeCB waits for 4 characters, then re-translates every 100 ms until the raw or
        ' translated text contains "/". There is no timeout, so the loop only ends that way or
        ' when Deactivate stops the thread.
        If LectQrCode.lectQrCode_Instance.type = LectQrCode.typeLecture.QRCodeCB Then
            ' attendre lecture entière du qrcode
            Do While tbQrCode.Text.Length < 4
                Thread.Sleep(100)
            Loop
            Do Until tbQrCode.Text.Contains("/") Or texte.Contains("/")
                textePrec = tbQrCode.Text
                texte = LectQrCode.traduireCodeBarre(tbQrCode.Text)
                Thread.Sleep(100)
            Loop

        End If

        If LectQrCode.lectQrCode_Instance.type = LectQrCode.typeLecture.QrCode Or LectQrCode.lectQrCode_Instance.type = LectQrCode.typeLecture.Moniteur Then
            ' attendre lecture entière du qrcode
            Do While tbQrCode.Text.Length < 6
                Thread.Sleep(100)
            Loop

            texte = ""

            ' Stops when the text ends with "==" plus CR LF (4 characters) or "=" plus CR LF (3
            ' characters). It also stops as soon as a 100 ms pause adds no character. For example,
            ' "...AB=" followed by CR LF ends the wait at once.
            Do While Not (Strings.Right(tbQrCode.Text, 4) = "==" & vbCrLf Or Strings.Right(tbQrCode.Text, 3) = "=" & vbCrLf)
                Dim lg = tbQrCode.Text.Length
                Thread.Sleep(100)
                If lg = tbQrCode.Text.Length Then Exit Do
            Loop

            texte = tbQrCode.Text
        End If

        ' QrCodeB64 waits a fixed 1.5 s, then keeps polling while the text is under 326 characters
        ' and has either no "{" or unequal counts of "{" and "}". "{a{b}}" ends the wait (2 and
        ' 2), but "{a{b}" keeps waiting until it balances or reaches 326 characters.
        If LectQrCode.lectQrCode_Instance.type = LectQrCode.typeLecture.QrCodeB64 Then
            ' attendre lecture partielle du qrcode
            Thread.Sleep(1500)
            textePrec = tbQrCode.Text

            Do While tbQrCode.Text.Length < 326 And (tbQrCode.Text.Count(Function(c) c = "{") = 0 Or tbQrCode.Text.Count(Function(c) c = "{") <> tbQrCode.Text.Count(Function(c) c = "}"))
                textePrec = tbQrCode.Text
                Dim lg = tbQrCode.Text.Length
                Thread.Sleep(100)
            Loop
        End If

        ' QRCodePartiel only needs the first 32 characters to have arrived.
        If LectQrCode.lectQrCode_Instance.type = LectQrCode.typeLecture.QRCodePartiel Then
            ' attendre lecture entière du qrcode
            Do While tbQrCode.Text.Length < 32
                Thread.Sleep(100)
            Loop
        End If

        ' Common to every type: the current text, without CR and LF, is translated, and any
        ' exception raised here or in LireTexteQrCode ends the read without a message.
        Try
            textePrec = tbQrCode.Text

            textePrec = textePrec.Replace(vbCr, "")
            textePrec = textePrec.Replace(vbLf, "")

            texte = LectQrCode.traduireCodeBarre(textePrec)

            ' The 7-character prefix "\000026" is removed only from the raw text, so "\000026ABC"
            ' becomes "ABC". Texts of 6 characters or fewer are left as they are.
            If (textePrec.Length > 6) Then
                If Strings.Left(textePrec, 7) = "\000026" Then
                    textePrec = textePrec.Substring(7)
                End If
            End If
            ' texte was translated before the prefix was stripped, so the two arguments can differ
            ' by that prefix.
            LectQrCode.lectQrCode_Instance.LireTexteQrCode(texte, textePrec)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Later keystrokes only lengthen the text that the running thread polls. IsBackground keeps
    ''' the thread from holding the process open at exit.
    ''' </summary>
    Private Sub tbQrCode_TextChanged(sender As Object, e As EventArgs) Handles tbQrCode.TextChanged
        If Not bloqueChangeText Then
            bloqueChangeText = True
            thr = New Threading.Thread(AddressOf LireQrCode)
            thr.IsBackground = True
            thr.Start()
        End If
    End Sub

    ''' <summary>
    ''' On becoming visible, the form resets the reading state and centers itself. The gate is
    ''' reopened last: when an earlier read left it closed, clearing the text here raises
    ''' TextChanged while the gate is still shut, so the clearing starts no read.
    ''' </summary>
    Private Sub frmLectQrCode_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            If LectQrCode.CompteurAffichages Mod 2 = 1 Then
                LectQrCode.CompteurAffichages = LectQrCode.CompteurAffichages
            End If
            LectQrCode.CompteurAffichages += 1

            Dim isOpen As Boolean = True
            ' A missing port counts as closed, so for Moniteur the listener is started again in
            ' both cases.
            If LectQrCode.lectQrCode_Instance.port Is Nothing Then
                isOpen = False
            Else
                isOpen = LectQrCode.lectQrCode_Instance.port.IsOpen
            End If
            If LectQrCode.lectQrCode_Instance.type = LectQrCode.typeLecture.Moniteur And Not isOpen Then
                LectQrCode.lectQrCode_Instance.EcouterLecteurQrCode(LectQrCode.lectQrCode_Instance.type)
            End If
            LectQrCode.lectQrCode_Instance.messageErreur = ""
            LectQrCode.lectQrCode_Instance.idPresc = ""
            tbQrCode.ForeColor = Color.White
            Me.tbQrCode.Text = ""
            Me.tbQrCode.Focus()

            ' Centers on the primary screen: a 1920-pixel screen and a 400-pixel form give Left =
            ' 960 - 200 = 760.
            Me.Left = Screen.PrimaryScreen.Bounds.Width / 2 - Me.Width / 2
            Me.Top = Screen.PrimaryScreen.Bounds.Height / 2 - Me.Height / 2
            Me.TopMost = True
            bloqueChangeText = False
        End If
    End Sub

    Private Sub tbQrCode_KeyDown(sender As Object, e As KeyEventArgs) Handles tbQrCode.KeyDown

    End Sub
    ''' <summary>
    ''' Builds a VITALE record with one beneficiary at index 1 and an INDIVIDU_INS from ID-card
    ''' data. An error, such as data without a birth date, goes on to the caller, with both
    ''' partly filled.
    ''' </summary>
    Sub creerStructureVitaleDeIdentite(ByRef infosIdentite As LectQrCode.InfosCarteIdentiteClass)
        Try
            chargerconstcommelirevitale()
            chargerconstcommedroitsvitaleunquarante()
            ' Emptied first so that, on success, the list holds only the entry built below.
            ins_assure_apcv.Clear()
            Dim ins_assure As New INDIVIDU_INS()

            numserie = ""

            ' Assigning Nothing clears the whole record before each section is rebuilt.
            VITALE = Nothing
            VITALE.accidenttravail.Type = 0
            ReDim VITALE.accidenttravail.Fields(0)
            VITALE.accidenttravail.FieldsCount = 0
            VITALE.amofamille.Type = 0
            ReDim VITALE.amofamille.Fields(0)
            VITALE.amofamille.FieldsCount = 0
            VITALE.Initialize()
            VITALE.cbenef(1).nbdonneescomp = 0
            VITALE.cbenef(1).nbmutuelle = 0 ' = 0 : pas de remboursement complementaire
            VITALE.cbenef(1).nbpercc = 0
            VITALE.cbenef(1).nbperdamo = 0
            VITALE.cbenef(1).nbpermutuelle = 0
            ' Fields(14) gives 15 slots (0 to 14) for the insured part.
            ReDim VITALE.assure.Fields(14)
            VITALE.assure.Type = 101
            VITALE.assure.Fields(VITALE_NUMERO_SERIE) = ""
            VITALE.assure.Fields(VITALE_TYPE_IDENTIFICATION) = ""
            ' The last two characters are the key and the rest is the number: "123456789012345"
            ' gives "1234567890123" and "45". An empty value leaves both fields empty.
            If infosIdentite.ins.Length > 0 Then
                VITALE.assure.Fields(VITALE_NUMERO_IMMAT) = Mid(infosIdentite.ins, 1, infosIdentite.ins.Length - 2)
                VITALE.assure.Fields(VITALE_CLE_MATRICULE) = Strings.Right(infosIdentite.ins, 2)
            Else
                VITALE.assure.Fields(VITALE_NUMERO_IMMAT) = ""
                VITALE.assure.Fields(VITALE_CLE_MATRICULE) = ""
            End If
            ' The regime, centre, caisse and gestion codes are filled with zeros of widths 2, 4, 3
            ' and 2.
            VITALE.assure.Fields(VITALE_CODE_REGIME) = "00"
            VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE) = "0000"
            VITALE.assure.Fields(VITALE_CAISSE_GESTIONNAIRE) = "000"
            VITALE.assure.Fields(VITALE_CODE_GESTION) = "00"

            ' Slots 0 and 1 exist; only index 1 is filled.
            ReDim VITALE.benef(1)
            ' The history holds exactly one INS, stamped with the current time.
            ins_assure.ins_histo = New List(Of INS)
            Dim ins_perso As New INS()
            ins_perso.OID = infosIdentite.insOID
            ins_perso.dateVerif = DateTime.Now
            If infosIdentite.ins.Length > 0 Then
                ins_perso.num_identifiant = Mid(infosIdentite.ins, 1, infosIdentite.ins.Length - 2)
                ins_perso.cle = Strings.Right(infosIdentite.ins, 2)
            Else
                ins_perso.num_identifiant = ""
                ins_perso.cle = ""
            End If
            ins_assure.ins_histo.Add(ins_perso)

            ins_assure.NirIndividu = (infosIdentite.ins)
            ins_assure.sexe = infosIdentite.genre
            ins_assure.DateNaissance = infosIdentite.dateDeNaissance.Value.ToString("yyyy-MM-dd")
            ins_assure.LieuNaissance = (infosIdentite.lieuNaissance)
            ins_assure.nom_naissance = (infosIdentite.nomFamille)
            ins_assure.prenom = (infosIdentite.prenom)
            ' With no single first name, the first word of the space-separated list is used: "Jean
            ' Paul" gives "Jean".
            If ins_assure.prenom.Length = 0 Then
                ins_assure.prenom = infosIdentite.prenoms.Split(" ")(0)
            End If
            ins_assure.prenoms = infosIdentite.prenoms
            ins_assure.nom_utilise = (infosIdentite.nomUtilise)
            ins_assure_apcv.Add(ins_assure)
            ' 18 slots (0 to 17), matching FieldsCount.
            ReDim VITALE.benef(1).Fields(17)
            VITALE.benef(1).FieldsCount = 18
            VITALE.benef(1).Type = 104
            VITALE.benef(1).Fields(VITALE_NOM_PATRO) = videsinothing(infosIdentite.nomFamille)
            VITALE.benef(1).Fields(VITALE_NOM_USUEL) = ins_assure.nom_utilise
            VITALE.benef(1).Fields(VITALE_PRENOM) = ins_assure.prenom
            Dim dn As String = infosIdentite.dateDeNaissance.Value.ToString("yyyy-MM-dd")
            ' "1985-03-07" gives "19850307", then "0000" is appended: "198503070000".
            VITALE.benef(1).Fields(VITALE_DATE_NAISSANCE) = dn.Substring(0, 4) + dn.Substring(5, 2) + dn.Substring(8, 2) + "0000"
            VITALE.benef(1).Fields(VITALE_RANG_GEMELLAIRE) = "1"
            If infosIdentite.ins.Length > 0 Then
                VITALE.benef(1).Fields(VITALE_NIR_CERTIFIE) = Mid(infosIdentite.ins, 1, infosIdentite.ins.Length - 2)
                VITALE.benef(1).Fields(VITALE_CLE_NIR_CERTIFIE) = Strings.Right(infosIdentite.ins, 2)
            Else
                VITALE.benef(1).Fields(VITALE_NIR_CERTIFIE) = ""
                VITALE.benef(1).Fields(VITALE_CLE_NIR_CERTIFIE) = ""
            End If
            VITALE.benef(1).Fields(VITALE_QUALITE) = "0"
            structures_publiques_cartevitale.indbvit = 2
        Catch ex As Exception
            Throw
        End Try

    End Sub

End Class
