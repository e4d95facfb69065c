' Searches medical terms for a patient: AMM, CIM10, CISP, ATC, CCAM and LOINC entries, drug
' products and substances. The lookups go either through the bcb and Teleservices library calls or
' through the local S_Dictionnaire table, and the user picks one result to keep. showOverlay calls
' S_RechercheDictionnaireActiver, which derives the allowed categories from Mode, fills the base
' combo, loads existing entries into m_Donnees and runs a first search. Keystrokes and combo
' changes only set m_Actualiser and arm PTimer; its tick runs AfficherResultatRecherche, which
' dispatches to a builder that writes six-column rows into ListeRecherche. Validating a row
' appends it to m_Donnees, saves new dictionary entries, saves the patient data, hides the control
' and raises addPathologie.
Option Strict Off
Option Explicit On
Imports System.ServiceModel
Imports Teleservices
Imports bcb

''' <summary>
''' Contrôle de recherche d’éléments médicaux dans un dictionnaire
''' </summary>
''' <remarks></remarks>
Partial Public Class RechercheBaseMed

    '''<summary>
    ''' Événement qui survient lors de la sélection d'un élément dans la liste de recherche
    ''' </summary>
    ''' <remarks></remarks>
    Public Event addPathologie()

#Region "Déclarations"


#Region "Propriétés publiques"


    ''' <summary>
    ''' DAO database used for every recordset opened here (s_Categorie, S_DonneePatient,
    ''' S_Dictionnaire); it must be set before S_RechercheDictionnaireActiver runs.
    ''' </summary>
    Public db As DAO.Database
    ''' <summary>
    ''' Path of the INI file read and written with GetPrivateProfileInt/WritePrivateProfileString
    ''' under section RechDico (checkbox states and ChoixDico_ keys).
    ''' </summary>
    Public Ini As String
    ''' <summary>
    ''' Must be one of the modeDictionnaire values; any other value makes
    ''' S_RechercheDictionnaireActiver show an error and terminate the application with End.
    ''' </summary>
    Public Mode As Short     ' Voir constante modeDictionnaire
    Public Titre As String
    Public consultant As String
    ''' <summary>
    ''' Must be positive in every mode except majVSM; it filters the S_DonneePatient queries.
    ''' </summary>
    Public IdPatient As Integer
    Public AvecVidal As Boolean
    Public AvecBCB As Boolean
    Public S_backcolor As Color
    Public S_forecolor As Color
    Public S_backcolorZS As Color
    Public S_forecolorZS As Color
    ''' <summary>
    ''' A value of zero or less is replaced by 3 at activation; it is the minimum trimmed length
    ''' before the library search runs and the length below which tbRech text turns red.
    ''' </summary>
    Public MinLettreRechercheBCB As Short
    Public MinLettreRechercheVidal As Short
    ''' <summary>
    ''' Zero or less becomes 1 at activation.
    ''' </summary>
    Public MinLettreRechercheDictionnaire As Short
    Public DefautOnglet As Short
    Public DefautOngletRecherche As Short
    Public DefautTexteRecherche As String
    ''' <summary>
    ''' Caps the number of rows added by the capped builders; zero or less becomes 1000 at
    ''' activation, and hitting the cap sets m_IlResteDesResultats so the user is told the list was
    ''' cut.
    ''' </summary>
    Public MaxResultatsRecherche As Integer


    ''' <summary>
    ''' Text put into tbRech by showOverlay after activation, overriding DefautTexteRecherche.
    ''' </summary>
    Public textOrigine As String = ""
    ''' <summary>
    ''' Category id used in Patient mode, both to read the allowed contents from s_Categorie and to
    ''' filter S_DonneePatient rows.
    ''' </summary>
    Public IdCategorie As Integer
    ''' <summary>
    ''' Source array for majVSM mode; ChargerDonnees copies its entries from index 1 upward, so
    ''' index 0 is ignored.
    ''' </summary>
    Public donnees_a_charger() As T_DonneeStruct
    Public EstModifie As Boolean

    Public Shared integrerCode As Boolean = False

    ''' <summary>
    ''' Values stored in Mode; majVSM (4) is also compared by its raw number in the library search
    ''' loop.
    ''' </summary>
    Enum modeDictionnaire
        Patient = 1
        Ordonnance = 2
        LigneOrdonnance = 3
        majVSM = 4
        RechercheDeNomenclature = 5
    End Enum

    ''' <summary>
    ''' Only 0 and 1 are named here, but getIdCategorie returns 2 when both pathologies and
    ''' substances are allowed, so callers compare against these values and treat 2 as a separate
    ''' case.
    ''' </summary>
    Enum categorieDictionnaire
        Pathologie = 0
        Allergie = 1
    End Enum

#End Region

#Region "Propriétés privées"

    ''' <summary>
    ''' These two flags are set by S_RechercheDictionnaireActiver from Mode, or from
    ''' s_Categorie.peutcontenir in Patient mode, and getIdCategorie turns them into the category
    ''' code.
    ''' </summary>
    Private m_AvecPathologies As Boolean
    Private m_AvecSubstances As Boolean
    ''' <summary>
    ''' Working list of entries, 1-based: slot 0 is a placeholder created by ReDim m_Donnees(0), and
    ''' every loop here runs from 1 to UBound.
    ''' </summary>
    Public m_Donnees() As T_DonneeStruct
    Private m_ElementSelectionne As Integer
    ''' <summary>
    ''' Set when a new search is due; PTimer_Tick consumes it so that rapid keystrokes produce a
    ''' single search.
    ''' </summary>
    Private m_Actualiser As Boolean
    ''' <summary>
    ''' True from Load until activation finishes; while set, AfficherResultatRecherche returns
    ''' immediately, so combo and text changes made during setup do not launch searches.
    ''' </summary>
    Private m_ChargementEC As Boolean
    ''' <summary>
    ''' Raised around programmatic changes to the checkboxes and combo so that their change handlers
    ''' neither write the INI file nor search.
    ''' </summary>
    Private m_NePasRechercher As Boolean
    ''' <summary>
    ''' Reset at the start of each AfficherResultatRecherche and set by any builder that hits
    ''' MaxResultatsRecherche; it drives the truncation notice.
    ''' </summary>
    Private m_IlResteDesResultats As Boolean
    Public enregistre As Boolean = True

#End Region

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Gestion des couleurs"

    ''' <summary>
    ''' Applies the ZS colour pair to the result list; it runs from Load, so S_backcolorZS and
    ''' S_forecolorZS must already be assigned when the control loads.
    ''' </summary>
    Private Sub colorform()
        ListeRecherche.BackColor = S_backcolorZS
        ListeRecherche.ForeColor = S_forecolorZS
    End Sub

#End Region


    ''' <summary>
    ''' Activation runs first, including its search on DefautTexteRecherche. The text is then
    ''' replaced by textOrigine and the list cleared, so results appear only after the next
    ''' keystroke triggers PTimer.
    ''' </summary>
    Public Sub showOverlay()
        S_RechercheDictionnaireActiver()
        tbRech.Text = textOrigine
        ListeRecherche.Items.Clear()
        Me.Visible = True

        Me.BringToFront()

        ' Focus and full selection let the user overwrite the proposed text by simply typing.
        tbRech.Focus()
        tbRech.SelectAll()
    End Sub

    ''' <summary>
    ''' Persists the "with deleted prescription items" checkbox to the INI file as its numeric
    ''' CheckState and refreshes the results; skipped while ChargerInterface restores the saved
    ''' state.
    ''' </summary>
    Private Sub cbAvecSupOrdo_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim SuccessCode As Integer
        If Not m_NePasRechercher Then
            SuccessCode = WritePrivateProfileString("RechDico", "AvecSupprOrdo", Trim(CStr(cbAvecSupOrdo.CheckState)), Ini)
            AfficherResultatRecherche()
        End If
    End Sub

    ''' <summary>
    ''' Same as the prescription checkbox, for the "with deleted patient items" flag stored under
    ''' AvecSupprPatient.
    ''' </summary>
    Private Sub cbAvecSupPat_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim SuccessCode As Integer
        If Not m_NePasRechercher Then
            SuccessCode = WritePrivateProfileString("RechDico", "AvecSupprPatient", Trim(CStr(cbAvecSupPat.CheckState)), Ini)
            AfficherResultatRecherche()
        End If
    End Sub

    ''' <summary>
    ''' Sets up the control for the current Mode. The order matters: the categories must be known
    ''' before the combo is filled, the combo before its saved index is restored, and m_Donnees must
    ''' be loaded before a selection can be checked for duplicates.
    ''' </summary>
    Private Sub S_RechercheDictionnaireActiver()

        ' End terminates the whole application, not just this control, when no patient is set
        ' outside majVSM mode.
        If IdPatient <= 0 And Mode <> modeDictionnaire.majVSM Then
            MsgBox("ERREUR : Patient non défini dans S_RechercheDictionnaire")
            End
        End If

        Select Case Mode
            Case modeDictionnaire.Patient
                Dim r As DAO.Recordset
                r = db.OpenRecordset("select * from s_Categorie where id = " & IdCategorie, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                ' If the category row is missing, both flags keep whatever values they already
                ' had.
                If r.EOF Then
                Else
                    ' InStr is non-zero when the keyword appears anywhere in peutcontenir, so a
                    ' value listing both keywords enables both categories and getIdCategorie
                    ' returns 2.
                    m_AvecPathologies = InStr(r.Fields("peutcontenir").Value, "PATHOLOGIE") <> 0
                    m_AvecSubstances = InStr(r.Fields("peutcontenir").Value, "SUBSTANCE") <> 0
                End If
                r.Close()
            Case modeDictionnaire.Ordonnance
                m_AvecPathologies = True
                m_AvecSubstances = False
            Case modeDictionnaire.LigneOrdonnance
                m_AvecPathologies = True
                m_AvecSubstances = False
            Case modeDictionnaire.majVSM
                m_AvecPathologies = True
                m_AvecSubstances = False
            Case modeDictionnaire.RechercheDeNomenclature
                m_AvecPathologies = True
                m_AvecSubstances = True
            Case Else
                MsgBox("ERREUR : Mauvaise définition du mode dans S_RechercheDictionnaire")
                End
        End Select

        ' Zero or negative settings fall back to built-in defaults, so an unconfigured caller
        ' still gets working thresholds.
        If Not MinLettreRechercheBCB > 0 Then MinLettreRechercheBCB = 3
        If Not MinLettreRechercheVidal > 0 Then MinLettreRechercheVidal = 3
        If Not MinLettreRechercheDictionnaire > 0 Then MinLettreRechercheDictionnaire = 1
        If Not MaxResultatsRecherche > 0 Then MaxResultatsRecherche = 1000


        AfficherLibelleRecherche()
        AfficherZonesRecherche()
        ChargerInterface()
        ChargerDonnees()
        PositionnerListeRecherche()

        ' Clearing this flag re-enables AfficherResultatRecherche; the call at the end of this
        ' method is the first one that actually searches.
        m_ChargementEC = False


        ' Selecting the whole default text means the first keystroke replaces it.
        tbRech.Text = DefautTexteRecherche
        tbRech.SelectionStart = 0
        tbRech.SelectionLength = Len(tbRech.Text)

        AfficherResultatRecherche()

    End Sub

    ''' <summary>
    ''' Builds the six list columns in the order every builder fills them: label, classification
    ''' (header Base), code, type, base and a last free column. The last three have width 0 and stay
    ''' hidden while ajouterDonnee still reads them.
    ''' </summary>
    Private Sub S_RechercheDictionnaire_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim col As Object

        ' Blocks searches until S_RechercheDictionnaireActiver clears the flag.
        m_ChargementEC = True

        ReDim m_Donnees(0)

        With ListeRecherche
            col = .Columns.Add("")
            col.text = "Libelle"
            ' The first column takes the list width minus 230 pixels; ListeRecherche_SizeChanged
            ' recomputes it the same way on resize.
            col.width = (.Width - 140) - 90
            col = .Columns.Add("")
            col.text = "Base"
            col.width = 70
            col = .Columns.Add("")
            col.text = "Code"
            col.width = 90
            col = .Columns.Add("")
            col.text = "Type"
            col.width = 0
            col = .Columns.Add("")
            col.text = "Base Origine"
            col.width = 0
            col = .Columns.Add("")
            col.width = 0
        End With

        colorform()

    End Sub

    ''' <summary>
    ''' Returns 2 only when the combo's entry at index 1 is selected, otherwise 0;
    ''' AfficherZonesRecherche and AfficherResultatRecherche branch on this value, and it is also
    ''' part of the INI key built in ChargerValeurComboRecherche.
    ''' </summary>
    Private Function getIdTypeRecherche() As Short

        If cmbDico.SelectedIndex = 1 Then

            getIdTypeRecherche = 2

        Else

            getIdTypeRecherche = 0

        End If

    End Function

    ''' <summary>
    ''' Maps the two category flags to a code: both set gives 2, pathologies only gives Pathologie
    ''' (0), substances only gives Allergie (1). When neither flag is set no branch assigns, so the
    ''' function returns the Short default 0, the same as Pathologie.
    ''' </summary>
    Private Function getIdCategorie() As Short

        If m_AvecPathologies And m_AvecSubstances Then

            getIdCategorie = 2

        ElseIf m_AvecPathologies Then

            getIdCategorie = categorieDictionnaire.Pathologie

        ElseIf m_AvecSubstances Then

            getIdCategorie = categorieDictionnaire.Allergie

        End If

    End Function

    ''' <summary>
    ''' Restores the last combo choice saved for this category/type pair; for example pathologies
    ''' with type 0 read key ChoixDico_0_0.
    ''' </summary>
    Private Sub ChargerValeurComboRecherche()

        Dim Cle As String
        Dim SuccessCode As Integer


        ' With On Error Resume Next, a stored index outside the combo's range makes the second
        ' assignment fail silently and leaves the index at 0 set just before.
        On Error Resume Next

        Cle = "ChoixDico_" & CStr(getIdCategorie()) & "_" & CStr(getIdTypeRecherche())

        cmbDico.SelectedIndex = 0

        ' Changing SelectedIndex raises cmbDico_SelectedIndexChanged_1, which marks a refresh and
        ' restarts PTimer.
        cmbDico.SelectedIndex = GetPrivateProfileInt("RechDico", Cle, 0, Ini)

    End Sub

    ''' <summary>
    ''' Enables the search text, combo and list for a single category, or for both categories in
    ''' RechercheDeNomenclature mode. For code 2 outside that mode it disables all three and removes
    ''' the list columns.
    ''' </summary>
    Private Sub AfficherLibelleRecherche()
        m_NePasRechercher = True

        If getIdCategorie() = categorieDictionnaire.Pathologie Then
            tbRech.Enabled = True
            cmbDico.Enabled = True
            ListeRecherche.Enabled = True
        ElseIf getIdCategorie() = categorieDictionnaire.Allergie Then
            tbRech.Enabled = True
            cmbDico.Enabled = True
            ListeRecherche.Enabled = True
        Else
            If Mode = modeDictionnaire.RechercheDeNomenclature Then
                tbRech.Enabled = True
                cmbDico.Enabled = True
                ListeRecherche.Enabled = True
            Else
                tbRech.Enabled = False
                cmbDico.Enabled = False
                ListeRecherche.Enabled = False
                ListeRecherche.Columns.Clear()
            End If
        End If

        m_NePasRechercher = False

    End Sub

    ' Sub ChargerInterface() de S_RechercheDictionnaire
    Private Sub ChargerInterface()
        ' Restores both deletion checkboxes from the INI file, defaulting to 0 (unchecked).
        ' m_NePasRechercher keeps their change handlers from writing the values back or searching
        ' while they are set.
        Dim SuccessCode As Integer
        Dim Valeur As String

        On Error Resume Next

        m_NePasRechercher = True

        cbAvecSupOrdo.CheckState = GetPrivateProfileInt("RechDico", "AvecSupprOrdo", CInt("0"), Ini)
        cbAvecSupPat.CheckState = GetPrivateProfileInt("RechDico", "AvecSupprPatient", CInt("0"), Ini)


        m_NePasRechercher = False


    End Sub

    ''' <summary>
    ''' Rebuilds m_Donnees from scratch with an empty slot 0. The source depends on Mode: the
    ''' patient's non-deleted S_DonneePatient rows for IdCategorie, a copy of DonneesOrdo,
    ''' DonneesLigneOrdo or donnees_a_charger (from index 1), or nothing in RechercheDeNomenclature
    ''' mode.
    ''' </summary>
    Private Sub ChargerDonnees()
        Dim r As DAO.Recordset
        Dim sSql As String
        Dim inneed As Integer
        sSql = ""


        ReDim m_Donnees(0)

        If Mode = modeDictionnaire.Patient Then
            sSql = "SELECT DISTINCTROW S_DonneePatient.id AS idDonnee, S_DonneePatient.iddictionnaire AS idDico, S_Dictionnaire.type, " &
                  "S_DonneePatient.numero, S_Dictionnaire.BdM, S_Dictionnaire.classification, S_Dictionnaire.code, S_Dictionnaire.libelle " &
                  "FROM S_DonneePatient LEFT JOIN S_Dictionnaire ON S_DonneePatient.iddictionnaire = S_Dictionnaire.id " &
                  "Where (((S_DonneePatient.IdPatient) = " & IdPatient & ") And ((S_DonneePatient.IdCategorie) = " & IdCategorie & ") And ((S_DonneePatient.Supprime) = False)) " &
                  "ORDER BY S_Dictionnaire.type, S_DonneePatient.numero;"
            ' Rows come ordered by dictionary type then numero, and each one grows the array by
            ' one element with Ajoute and Supprime cleared, marking it as already stored.
            r = db.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            While Not r.EOF
                ReDim Preserve m_Donnees(UBound(m_Donnees) + 1)
                With m_Donnees(UBound(m_Donnees))
                    .IdDonnee = r.Fields("idDonnee").Value
                    .IdDico = r.Fields("idDico").Value
                    .Type = r.Fields("Type").Value
                    .Numero = r.Fields("Numero").Value
                    .BDM = r.Fields("BDM").Value
                    .Classification = r.Fields("Classification").Value
                    .Code = r.Fields("Code").Value
                    .Libelle = r.Fields("Libelle").Value
                    .Ajoute = False
                    .Supprime = False
                End With

                r.MoveNext()
            End While
            r.Close()
        Else
            If Mode = modeDictionnaire.Ordonnance Then
                ' DonneesOrdo is only copied when it exists; the other two source arrays are read
                ' without that check.
                If Not IsNothing(DonneesOrdo) Then
                    For inneed = 1 To UBound(DonneesOrdo)
                        ReDim Preserve m_Donnees(UBound(m_Donnees) + 1)
                        m_Donnees(UBound(m_Donnees)) = DonneesOrdo(inneed)
                    Next
                End If
            ElseIf Mode = modeDictionnaire.LigneOrdonnance Then
                For inneed = 1 To UBound(DonneesLigneOrdo)
                    ReDim Preserve m_Donnees(UBound(m_Donnees) + 1)
                    m_Donnees(UBound(m_Donnees)) = DonneesLigneOrdo(inneed)
                Next
            ElseIf Mode = modeDictionnaire.majVSM Then
                For inneed = 1 To UBound(donnees_a_charger)
                    ReDim Preserve m_Donnees(UBound(m_Donnees) + 1)
                    m_Donnees(UBound(m_Donnees)) = donnees_a_charger(inneed)
                Next
            End If


        End If


    End Sub

    ''' <summary>
    ''' Builds results from the bcb and Teleservices libraries. For pathologies, combo index 0
    ''' searches all bases together; other indices pick one source each: AMM, CIM10, CISP, ATC,
    ''' CCAM, LOINC, drug products. For substances it searches the AMM allergy list, the BCB list or
    ''' both. Every row gets label, classification, code, type, base and an empty last column.
    ''' </summary>
    Private Sub AfficherResultatRecherche_BCB()

        Dim r As Integer

        'Base AMM
        Dim TotMotAMM() As Type_Mot

        'Base pathologies BCB
        Dim TotMotPatho() As Type_DicoPatho

        'Tableau conseil BCB
        Dim TotMotTableau() As bcb.Type_Tableau

        'Éléments mixés
        Dim i As Short
        Dim Libelle As String = ""
        Dim ClasseDico As String = ""
        Dim Code As String = ""
        Dim Type As String = ""
        Dim BdM As String = ""
        Dim BdmOr As String = ""

        ' Declared as Object, so the Add and SubItems.add calls below are late-bound, which Option
        ' Strict Off allows.
        Dim item As Object

        ListeRecherche.Items.Clear()

        ReDim TotMotAMM(0)
        ReDim TotMotPatho(0)
        ReDim TotMotTableau(0)

        ' An empty or blank query leaves the list cleared and performs no library call.
        If Len(Trim(tbRech.Text)) = 0 Then
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim Section As String
        Dim Rech1, Rech2 As String
        Dim RechDico1, RechDico2 As String

        Rech1 = ""
        Rech2 = ""

        ' AnalyserChaineRecherche appends to Rech1 and Rech2, which is why both are emptied first.
        RechDico1 = tbRech.Text

        AnalyserChaineRecherche(RechDico1, Rech1, Rech2)

        Select Case getIdCategorie()
            Case categorieDictionnaire.Pathologie

                Dim colElementDico As List(Of Teleservices.mResources.ligneCCAM)
                Dim elementDico As Teleservices.mResources.ligneCCAM
                Dim ligneDico() As bcb.Type_Produit

                Dim content As Dictionary(Of String, String)
                Dim ligne As KeyValuePair(Of String, String)
                Dim ClasseAtc() As bcb.Type_Classe
                Dim j As Integer
                Dim IndexDico As Integer

                ' The combo has "Toutes les bases" at index 0, so subtracting one aligns the
                ' remaining entries with the Case numbers below. For example "La classification
                ' CCAM" at index 5 gives IndexDico 4, and the single majVSM entry at index 0 gives
                ' -1.
                IndexDico = cmbDico.SelectedIndex - 1

                If IndexDico = -1 Then

                    ' The all-bases search returns one merged list whose Origine field tells each
                    ' row's source: 0 AMM, 1 CIM10, 2 CISP.
                    r = RechercheDicoPathoLexico_Bcb(Rech1, Rech2, 1, Nothing)
                    S_BCB_Erreur(r, True, False)
                    r = S_BCB_resultattotableautypeDicoPatho(TotMotPatho)

                    If r < 0 Then

                        'Rien à faire
                        'Erreur ou pas de réponse BCB

                    Else

                        For i = 0 To UBound(TotMotPatho)

                            ' In majVSM mode only CIM10 rows (Origine 1) are kept from the merged
                            ' list.
                            If Mode = 4 And TotMotPatho(i).Origine <> 1 Then
                                Continue For
                            End If

                            Libelle = ""
                            ClasseDico = ""
                            Code = ""
                            Type = ""
                            BdM = ""
                            BdmOr = ""

                            ' Once the cap is reached, further rows are only counted through
                            ' m_IlResteDesResultats, not displayed.
                            If ListeRecherche.Items.Count < MaxResultatsRecherche Then

                                Libelle = TotMotPatho(i).Libelle

                                Select Case TotMotPatho(i).Origine

                                    Case 0
                                        ClasseDico = "AMM"
                                    Case 1
                                        ClasseDico = "CIM10"
                                    Case 2
                                        ClasseDico = "CISP"

                                End Select

                                If Not IsNothing(TotMotPatho(i).Code) Then Code = TotMotPatho(i).Code
                                Type = "PATHOLOGIE"
                                BdM = "BCB"
                                BdmOr = ""

                                item = ListeRecherche.Items.Add(Libelle)
                                item.SubItems.add(ClasseDico)
                                item.SubItems.add(Code)
                                item.SubItems.add(Type)
                                item.SubItems.add(BdM)
                                item.SubItems.add(BdmOr)

                            Else

                                m_IlResteDesResultats = True

                            End If

                        Next i

                    End If

                Else

                    Select Case IndexDico

                        Case 0
                            r = RechercheAMMLexico_Bcb(Rech1, Rech2, 1, Nothing)

                        Case 1
                            r = RechercheCIM10Lexico_Bcb(Rech1, Rech2, 1, Nothing)

                        Case 2
                            r = RechercheCISPLexico_Bcb(Rech1, Rech2, 1, Nothing)

                        Case 3
                            ' The ATC search fills ClasseAtc itself, and RechDico1 is emptied
                            ' because the call takes it as an extra string argument.
                            ReDim ClasseAtc(0)

                            RechDico1 = ""

                            r = RechercheClasseATCLexico_Bcb(Rech1, ClasseAtc, RechDico1)
                            S_BCB_Erreur(r, True, False)
                            S_BCB_resultattotableautypeclasse(ClasseAtc)

                            For j = 0 To ClasseAtc.Length - 1

                                If Not ClasseAtc(j).Libelle Is Nothing Then

                                    ' A class is kept when its label contains the query right
                                    ' after a space, or failing that starts with it. For the query
                                    ' "asth", "BRONCHITE ASTHMATIFORME" and "ASTHME" pass, while
                                    ' "PARASTHENIE" is dropped.
                                    If Not ClasseAtc(j).Libelle.ToUpper.Contains(" " & tbRech.Text.ToUpper) Then

                                        If ClasseAtc(j).Libelle.Length < tbRech.Text.Length Then Continue For

                                        'TEST SI CA CORRESPOND AU DEBUT DU LIBELLE
                                        If Strings.Left(ClasseAtc(j).Libelle, tbRech.Text.Length).ToUpper <> tbRech.Text.ToUpper Then
                                            Continue For
                                        End If

                                    End If

                                    ClasseDico = "ATC"
                                    Code = ClasseAtc(j).Classe
                                    Type = "CLASSE ATC"
                                    BdM = "BCB"
                                    BdmOr = ""

                                    item = ListeRecherche.Items.Add(ClasseAtc(j).Libelle)
                                    item.SubItems.add(ClasseDico)
                                    item.SubItems.add(Code)
                                    item.SubItems.add(Type)
                                    item.SubItems.add(BdM)
                                    item.SubItems.add(BdmOr)

                                End If
                            Next

                        Case 4
                            ' Asks for at most 100 CCAM acts matching Rech1, then applies the same
                            ' word-start filter on the full query text as the ATC case.
                            colElementDico = Teleservices.mResources.rechercheActeCCAMHorsCabinetParLibelle(Rech1, 100, "")

                            For Each elementDico In colElementDico

                                If Not elementDico.libelle.ToUpper.Contains(" " & tbRech.Text.ToUpper) Then

                                    If elementDico.libelle.Length < tbRech.Text.Length Then Continue For

                                    'TEST SI CA CORRESPOND AU DEBUT DU LIBELLE
                                    If Strings.Left(elementDico.libelle, tbRech.Text.Length).ToUpper <> tbRech.Text.ToUpper Then
                                        Continue For
                                    End If

                                End If

                                item = ListeRecherche.Items.Add(elementDico.libelle)
                                item.SubItems.add("CCAM")
                                item.SubItems.add(elementDico.code)
                                item.SubItems.add("CCAM")
                                item.SubItems.add("CCAM")
                                item.SubItems.add("")

                            Next


                        Case 5
                            ' LOINC results are a dictionary of code to label; a row is kept when
                            ' the label contains the query anywhere, case-insensitively.
                            content = Teleservices.accesMSSante.rechercheLoinc(Rech1)

                            For Each ligne In content

                                If Not ligne.Value.ToUpper.Contains(tbRech.Text.ToUpper) Then

                                    Continue For

                                End If

                                item = ListeRecherche.Items.Add(ligne.Value)
                                item.SubItems.add("LOINC")
                                item.SubItems.add(ligne.Key)
                                item.SubItems.add("LOINC")
                                item.SubItems.add("LOINC")
                                item.SubItems.add("")

                            Next

                        Case 6
                            ' The product array is seeded with one blank element before
                            ' RechercheProduitParPas2_Bcb fills it. The conversion runs only when
                            ' the search returns a positive count, otherwise the blank seed is
                            ' what the loop below filters.
                            ReDim Preserve ligneDico(0)
                            ligneDico(0).cip = ""
                            ligneDico(0).Libelle = ""
                            ligneDico(0).Commentaire = ""
                            Dim TypeRecherch As Integer = 256
                            RechDico1 = ""
                            r = RechercheProduitParPas2_Bcb(Rech1, ligneDico, TypeRecherch, RechDico1, BCB_Params.MaxProduits)

                            If r > 0 Then

                                r = S_BCB_resultattotableauproduit(ligneDico)

                            Else

                                'Rien à faire
                                'Erreur ou pas de réponse BCB

                            End If

                            For j = 0 To ligneDico.Length - 1

                                ' The blank seed element fails this test for any non-empty query,
                                ' so it never becomes a row.
                                If Not ligneDico(j).Libelle.ToUpper.Contains(tbRech.Text.ToUpper) Then Continue For

                                item = ListeRecherche.Items.Add(ligneDico(j).Libelle)
                                item.SubItems.add("MED")
                                item.SubItems.add(ligneDico(j).cip)
                                item.SubItems.add("MED")
                                item.SubItems.add("MED")
                                item.SubItems.add("")

                            Next

                    End Select

                    'Affichage items pour les recherches non vide module DicoLP
                    If IndexDico < 3 Then


                        ' For AMM, CIM10 and CISP (IndexDico 0 to 2) the search calls above only
                        ' ran the query, and the words are fetched here. r still holds the return
                        ' code of whichever search ran.
                        S_BCB_Erreur(r, True, False)
                        r = S_BCB_resultattotableautypeMot(TotMotAMM)

                        If r < 0 Then

                            'Rien à faire
                            'Erreur ou pas de réponse BCB

                        Else

                            ' Same word-start filter as the ATC case: the label must contain the
                            ' query after a space, or begin with it.
                            For i = 0 To UBound(TotMotAMM)

                                'TEST SI CA CONTIENT LA RECHERCHE
                                If Not TotMotAMM(i).Libelle_Mot.ToUpper.Contains(" " & tbRech.Text.ToUpper) Then

                                    'Si trop petit
                                    If TotMotAMM(i).Libelle_Mot.Length < tbRech.Text.Length Then
                                        Continue For
                                    End If

                                    'TEST SI CA CORRESPOND AU DEBUT DU LIBELLE
                                    If Strings.Left(TotMotAMM(i).Libelle_Mot, tbRech.Text.Length).ToUpper <> tbRech.Text.ToUpper Then
                                        Continue For
                                    End If

                                End If

                                If ListeRecherche.Items.Count < MaxResultatsRecherche Then

                                    Libelle = TotMotAMM(i).Libelle_Mot

                                    Select Case IndexDico
                                        Case 0
                                            ClasseDico = "AMM"
                                        Case 1
                                            ClasseDico = "CIM10"
                                        Case 2
                                            ClasseDico = "CISP"
                                    End Select

                                    ' Code is reset on both branches because the variable is
                                    ' shared across iterations.
                                    If Not IsNothing(TotMotAMM(i).Code_Mot) Then Code = TotMotAMM(i).Code_Mot Else Code = ""
                                    Type = "PATHOLOGIE"
                                    BdM = "BCB"
                                    BdmOr = ""

                                    item = ListeRecherche.Items.Add(Libelle)
                                    item.SubItems.add(ClasseDico)
                                    item.SubItems.add(Code)
                                    item.SubItems.add(Type)
                                    item.SubItems.add(BdM)
                                    item.SubItems.add(BdmOr)

                                Else

                                    m_IlResteDesResultats = True

                                End If

                            Next i

                        End If


                    End If

                End If

            ' Index 0 ("Toutes les bases") runs both substance searches; index 1 runs only the AMM
            ' allergy search and index 2 only RecherchePALexico_Bcb.
            Case categorieDictionnaire.Allergie
                If cmbDico.SelectedIndex = 0 Or cmbDico.SelectedIndex = 1 Then
                    r = RechercheAllergieAMMLexico_Bcb(Rech1, Rech2, 1, Nothing)

                    S_BCB_Erreur(r, True, False)
                    r = S_BCB_resultattotableautypeMot(TotMotAMM)

                    If r < 0 Then

                        'Rien à faire
                        'Erreur ou pas de réponse BCB

                    Else

                        For i = 0 To UBound(TotMotAMM)

                            'TEST SI CA CONTIENT LA RECHERCHE
                            If Not TotMotAMM(i).Libelle_Mot.ToUpper.Contains(tbRech.Text.ToUpper) Then
                                Continue For
                            End If

                            If ListeRecherche.Items.Count < MaxResultatsRecherche Then

                                Libelle = TotMotAMM(i).Libelle_Mot
                                ClasseDico = "AMM"
                                If Not IsNothing(TotMotAMM(i).Code_Mot) Then Code = TotMotAMM(i).Code_Mot Else Code = ""
                                Type = "SUBSTANCE"
                                BdM = "BCB"
                                BdmOr = ""

                                item = ListeRecherche.Items.Add(Libelle)
                                item.SubItems.add(ClasseDico)
                                item.SubItems.add(Code)
                                item.SubItems.add(Type)
                                item.SubItems.add(BdM)
                                item.SubItems.add(BdmOr)

                            Else

                                m_IlResteDesResultats = True

                            End If

                        Next i

                    End If
                End If

                If cmbDico.SelectedIndex = 0 Or cmbDico.SelectedIndex = 2 Then
                    r = RecherchePALexico_Bcb(Rech1, Rech2, 1, Nothing)

                    S_BCB_Erreur(r, True, False)
                    r = S_BCB_resultattotableautypetableau(TotMotTableau)

                    ' Rows are added only when the conversion returns zero or more, the same guard
                    ' as the r < 0 test on the other branches.
                    If r >= 0 Then

                        For i = 0 To UBound(TotMotTableau)

                            'TEST SI CA CONTIENT LA RECHERCHE
                            If Not TotMotTableau(i).Libelle.ToUpper.Contains(tbRech.Text.ToUpper) Then
                                Continue For
                            End If

                            If ListeRecherche.Items.Count < MaxResultatsRecherche Then

                                Libelle = TotMotTableau(i).Libelle
                                ClasseDico = "BCB"
                                If Not IsNothing(TotMotTableau(i).Code) Then Code = TotMotTableau(i).Code Else Code = ""
                                Type = "SUBSTANCE"
                                BdM = "BCB"
                                BdmOr = ""

                                item = ListeRecherche.Items.Add(Libelle)
                                item.SubItems.add(ClasseDico)
                                item.SubItems.add(Code)
                                item.SubItems.add(Type)
                                item.SubItems.add(BdM)
                                item.SubItems.add(BdmOr)

                            Else

                                m_IlResteDesResultats = True

                            End If

                        Next i

                    End If
                End If

        End Select

        ' The wait cursor set above is restored only on this path; the early exit on empty text
        ' returns before it was set.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub PositionnerListeRecherche()
    End Sub

    ' Sub AnalyserChaineRecherche(ByRef Rech$, ByRef outRech1$, ByRef outRech2$) de S_RechercheBase
    Private Sub AnalyserChaineRecherche(ByRef Rech As String, ByRef outRech1 As String, ByRef outRech2 As String)
        ' Example: abc "d e" gives outRech1 = abc and outRech2 = d e; a b c gives a and b and
        ' stops at c. Both outputs are appended to, so the caller must pass empty strings.
        Dim Compteur As Integer
        Dim mot As String
        Dim EntreGuillemet As Boolean
        Dim NumChaine As Short

        NumChaine = 1

        For Compteur = 1 To Len(Rech)

            mot = Mid(Rech, Compteur, 1)

            Select Case mot

                Case """"

                    If EntreGuillemet Then
                        NumChaine = NumChaine + 1
                        EntreGuillemet = False
                    Else
                        EntreGuillemet = True
                    End If


                ' A single quote toggles grouping exactly like a double quote and is not copied,
                ' so l'asthme yields lasthme in outRech1.
                Case "'"

                    If EntreGuillemet Then
                        NumChaine = NumChaine + 1
                        EntreGuillemet = False
                    Else
                        EntreGuillemet = True
                    End If


                Case " "

                    If EntreGuillemet Then

                        If NumChaine = 1 Then
                            outRech1 = outRech1 & mot
                        ElseIf NumChaine = 2 Then
                            outRech2 = outRech2 & mot
                        Else
                            'TROP DE CHAINES
                            Exit For
                        End If

                    Else

                        ' An unquoted space advances to the next string only when the current one
                        ' already has content, so repeated or leading spaces do not create empty
                        ' strings.
                        If NumChaine = 1 And Len(outRech1) = 0 Then
                        ElseIf NumChaine = 2 And Len(outRech2) = 0 Then
                        Else
                            NumChaine = NumChaine + 1
                        End If

                    End If

                Case Else

                    If NumChaine = 1 Then
                        outRech1 = outRech1 & mot
                    ElseIf NumChaine = 2 Then
                        outRech2 = outRech2 & mot
                    Else
                        'TROP DE CHAINES
                        Exit For
                    End If

            End Select

        Next Compteur


    End Sub

    ' Sub PTimer_Tick() de S_RechercheDictionnaire
    Private Sub PTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PTimer.Tick
        ' Disabling first makes each armed period run at most one search; m_Actualiser ensures the
        ' search runs only if the text or combo really changed since the last one.
        PTimer.Enabled = False
        If m_Actualiser Then
            m_Actualiser = False
            AfficherResultatRecherche()
        End If
    End Sub

    ''' <summary>
    ''' Shows the text box together with the base combo and its label for type 0, and hides the
    ''' combo and label for type 2. For type 0 the combo list depends on Mode and category: one
    ''' CIM10 entry in majVSM mode, eight entries for pathologies or nomenclature search, three for
    ''' substances, then the saved choice is restored.
    ''' </summary>
    Private Sub AfficherZonesRecherche()

        m_NePasRechercher = True


        Select Case getIdTypeRecherche()
            Case 0


                tbRech.Visible = True
                _lblDans_1.Visible = True
                cmbDico.Visible = True
                If Mode = modeDictionnaire.majVSM Then
                    cmbDico.Items.Clear()
                    cmbDico.Items.Add("La classification CIM10")
                    cmbDico.SelectedIndex = 0
                Else


                    If getIdCategorie() = categorieDictionnaire.Pathologie Or Mode = modeDictionnaire.RechercheDeNomenclature Then


                        ' The entry order must stay aligned with the IndexDico cases in
                        ' AfficherResultatRecherche_BCB, which subtract one from the selected
                        ' index.
                        cmbDico.Items.Clear()
                        cmbDico.Items.Add("Toutes les bases")
                        cmbDico.Items.Add("La classification AMM")
                        cmbDico.Items.Add("La classification CIM10")
                        cmbDico.Items.Add("La classification CISP")
                        cmbDico.Items.Add("La classification ATC")
                        cmbDico.Items.Add("La classification CCAM")
                        cmbDico.Items.Add("La classification LOINC")
                        cmbDico.Items.Add("La base Médicament")

                        ChargerValeurComboRecherche()
                    ElseIf getIdCategorie() = categorieDictionnaire.Allergie Then

                        ' These three positions are the ones tested as 0, 1 and 2 in the substance
                        ' branch of AfficherResultatRecherche_BCB.
                        cmbDico.Items.Clear()
                        cmbDico.Items.Add("Toutes les bases")
                        cmbDico.Items.Add("La classification AMM")
                        cmbDico.Items.Add("La classification BCB")

                        ChargerValeurComboRecherche()

                    End If
                End If

            Case 2

                tbRech.Visible = True
                _lblDans_1.Visible = False
                cmbDico.Visible = False

        End Select

        m_NePasRechercher = False

    End Sub

    ''' <summary>
    ''' Central refresh called by the timer, the checkboxes and activation; it does nothing while
    ''' loading. Type 0 goes to the library search, type 2 to the local dictionary, and afterwards
    ''' the truncation notice appears if any builder hit the cap.
    ''' </summary>
    Private Sub AfficherResultatRecherche()

        If m_ChargementEC Then
            Exit Sub
        Else
            m_IlResteDesResultats = False
            Select Case getIdTypeRecherche()
                Case 0
                    ' With the default threshold of 3, "as" returns without touching the list and
                    ' "ast" searches. Empty text is let through so the builder clears the list.
                    If Len(Trim(tbRech.Text)) = 0 Or Len(Trim(tbRech.Text)) >= MinLettreRechercheBCB Then
                        Call AfficherResultatRecherche_BCB()
                    Else
                        Exit Sub
                    End If

                Case 2
                    AfficherResultatRecherche_Dictionnaire()

            End Select

            If m_IlResteDesResultats Then
                MsgBox("Pour des raisons de performance," & vbNewLine & "seuls les " & MaxResultatsRecherche & " premiers résultats ont été affichés.", MsgBoxStyle.Information)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Builds results through the VDL_ functions. The combo index chooses which object numbers are
    ''' queried: the first value only, the second only, or both. Each returned label is looked up
    ''' again to get its code.
    ''' </summary>
    Private Sub AfficherResultatRecherche_Vidal()
        Dim Libelle As String = ""
        Dim ClasseDico As String = ""
        Dim Code As String = ""
        Dim Type As String = ""
        Dim BdM As String = ""
        Dim BdmOr As String = ""

        Dim item As Object

        ListeRecherche.Items.Clear()

        If Len(Trim(tbRech.Text)) = 0 Then
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim ObjCherche As Integer
        Dim ListeOfObjCherche() As Integer

        'Recherche CIM10 + VIDAL (PATHO)

        If getIdCategorie() = categorieDictionnaire.Pathologie Then

            ' ListeOfObjCherche is used from index 1, so the ReDim size equals the number of
            ' queries and slot 0 stays unused.
            If cmbDico.SelectedIndex = 1 Then
                ReDim ListeOfObjCherche(1)
                ListeOfObjCherche(1) = 29

            ElseIf cmbDico.SelectedIndex = 2 Then
                ReDim ListeOfObjCherche(1)
                ListeOfObjCherche(1) = 3

            Else
                ReDim ListeOfObjCherche(2)
                ListeOfObjCherche(1) = 29
                ListeOfObjCherche(2) = 3

            End If

        Else

            If cmbDico.SelectedIndex = 1 Then
                ReDim ListeOfObjCherche(1)
                ListeOfObjCherche(1) = 2

            ElseIf cmbDico.SelectedIndex = 2 Then
                ReDim ListeOfObjCherche(1)
                ListeOfObjCherche(1) = 7

            Else
                ReDim ListeOfObjCherche(2)
                ListeOfObjCherche(1) = 2
                ListeOfObjCherche(2) = 7
            End If

        End If

        Dim i As Short
        For i = 1 To UBound(ListeOfObjCherche)

            ObjCherche = VDL_qualif(Trim(tbRech.Text), ListeOfObjCherche(i), 0, 0)
            ' The string "Pas de réponse" marks a failed query, and that query is skipped.
            Dim ChaineReponse As String = fnszChaineOVP(ObjCherche)

            'Vérification que la requête Vidal a abouti
            If ChaineReponse <> "Pas de réponse" Then

                Dim tableau1() As String
                Dim tableau2() As String
                tableau1 = Split(ChaineReponse, Chr(10), , CompareMethod.Binary)
                For ObjCherche = 0 To UBound(tableau1)

                    ' Each response line is split on tabs; only lines with exactly two fields are
                    ' used, and the first field is taken as the label.
                    tableau2 = Split(tableau1(ObjCherche), Chr(9), , CompareMethod.Binary)
                    If UBound(tableau2) = 1 Then

                        Dim idDonnee As Integer = VDL_classifByLib(tableau2(0), ListeOfObjCherche(i))
                        Dim reponseClassif As String = fnszChaineOVP(idDonnee)

                        If Not reponseClassif = "Pas de réponse" Then

                            Dim ligneClassification() As String = Split(reponseClassif, Chr(10), , CompareMethod.Binary)
                            Dim data() As String = Split(ligneClassification(0), Chr(9), , CompareMethod.Binary)

                            Select Case ListeOfObjCherche(i)

                                Case 29, 3

                                    Libelle = ""
                                    ClasseDico = ""
                                    Code = ""
                                    Type = ""
                                    BdM = ""
                                    BdmOr = ""

                                    If ListeRecherche.Items.Count < MaxResultatsRecherche Then

                                        Libelle = tableau2(0)

                                        Select Case ListeOfObjCherche(i)

                                            Case 29
                                                ClasseDico = "CIM10"

                                            Case 3
                                                ClasseDico = "VIDAL"

                                        End Select

                                        ' The code is the last tab-separated field of the first
                                        ' line of the classification response.
                                        Code = data(UBound(data))
                                        Type = "PATHOLOGIE"
                                        BdM = "VIDAL"
                                        BdmOr = ""

                                        item = ListeRecherche.Items.Add(Libelle)
                                        item.SubItems.add(ClasseDico)
                                        item.SubItems.add(Code)
                                        item.SubItems.add(Type)
                                        item.SubItems.add(BdM)
                                        item.SubItems.add(BdmOr)
                                    Else

                                        m_IlResteDesResultats = True

                                    End If

                                Case 2, 7

                                    Libelle = ""
                                    ClasseDico = ""
                                    Code = ""
                                    Type = ""
                                    BdM = ""
                                    BdmOr = ""

                                    If ListeRecherche.Items.Count < MaxResultatsRecherche Then

                                        Libelle = tableau2(0)

                                        Select Case ListeOfObjCherche(i)

                                            Case 2
                                                ClasseDico = "VIDAL"

                                            Case 7
                                                ClasseDico = "VIDAL"

                                        End Select

                                        Code = data(UBound(data))
                                        Type = "SUBSTANCE"
                                        BdM = "VIDAL"
                                        BdmOr = ""

                                        item = ListeRecherche.Items.Add(Libelle)
                                        item.SubItems.add(ClasseDico)
                                        item.SubItems.add(Code)
                                        item.SubItems.add(Type)
                                        item.SubItems.add(BdM)
                                        item.SubItems.add(BdmOr)
                                    Else

                                        m_IlResteDesResultats = True

                                    End If


                            End Select

                        End If

                    End If

                Next ObjCherche

            End If

        Next i

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Lists the distinct dictionary entries already linked to the patient for the current category
    ''' type, ordered by label. Deleted links are excluded unless the patient deletion checkbox is
    ''' checked.
    ''' </summary>
    Private Sub AfficherResultatRecherche_Patient()

        Dim Libelle As String = ""
        Dim ClasseDico As String = ""
        Dim Code As String = ""
        Dim Type As String = ""
        Dim BdM As String = ""
        Dim BdmOr As String = ""

        Dim item As Object

        ListeRecherche.Items.Clear()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim sSql As String
        Dim r As DAO.Recordset
        Dim SelectionType As String
        Dim SelectionSupppr As String

        SelectionType = IIf(getIdCategorie() = categorieDictionnaire.Pathologie, "PATHOLOGIE", "SUBSTANCE")
        ' An unchecked box has CheckState 0, which IIf treats as False, so the extra filter on
        ' supprime is added.
        SelectionSupppr = IIf(cbAvecSupPat.CheckState, "", "And supprime = false")

        sSql = "SELECT DISTINCT S_Dictionnaire.type, S_Dictionnaire.BdM, S_Dictionnaire.classification, S_Dictionnaire.code, S_Dictionnaire.libelle, S_DonneePatient.supprime  FROM S_DonneePatient LEFT JOIN S_Dictionnaire ON S_DonneePatient.iddictionnaire = S_Dictionnaire.id Where S_DonneePatient.IdPatient = " & IdPatient & " And S_Dictionnaire.Type = '" & SelectionType & "' " & SelectionSupppr & " ORDER BY S_Dictionnaire.libelle"

        r = db.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        While Not r.EOF

            If ListeRecherche.Items.Count < MaxResultatsRecherche Then

                Libelle = ""
                ClasseDico = ""
                Code = ""
                Type = ""
                BdM = ""
                BdmOr = ""

                Libelle = r.Fields("libelle").Value
                ClasseDico = r.Fields("classification").Value
                Code = r.Fields("code").Value
                Type = r.Fields("type").Value
                BdM = r.Fields("bdm").Value
                BdmOr = ""

                item = ListeRecherche.Items.Add(Libelle)
                item.SubItems.add(ClasseDico)
                item.SubItems.add(Code)
                item.SubItems.add(Type)
                item.SubItems.add(BdM)
                item.SubItems.add(BdmOr)

            Else

                m_IlResteDesResultats = True

            End If

            r.MoveNext()

        End While
        r.Close()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Searches the local S_Dictionnaire table by category type: all entries when the text is
    ''' blank, otherwise labels containing the text. The hidden last column receives the dictionary
    ''' id instead of an empty string.
    ''' </summary>
    Private Sub AfficherResultatRecherche_Dictionnaire()

        Dim Libelle As String = ""
        Dim ClasseDico As String = ""
        Dim Code As String = ""
        Dim Type As String = ""
        Dim BdM As String = ""
        Dim BdmOr As String = ""
        Dim id As String = ""

        Dim item As Object

        ListeRecherche.Items.Clear()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim sSql As String
        Dim r As DAO.Recordset
        Dim SelectionType As String

        SelectionType = IIf(getIdCategorie() = categorieDictionnaire.Pathologie, "PATHOLOGIE", "SUBSTANCE")

        If Trim(tbRech.Text) = "" Then
            sSql = "select * from S_Dictionnaire where type = '" & SelectionType & "' order by libelle"
        Else
            ' The * wildcards are DAO/Jet Like syntax for any characters on both sides, and single
            ' quotes in the query are doubled so they stay inside the SQL string literal.
            sSql = "select * from S_Dictionnaire where type = '" & SelectionType & "' and libelle like '*" & Replace(Trim(tbRech.Text), "'", "''") & "*' order by libelle"
        End If

        r = db.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        While Not r.EOF

            If ListeRecherche.Items.Count < MaxResultatsRecherche Then

                Libelle = ""
                ClasseDico = ""
                Code = ""
                Type = ""
                BdM = ""
                BdmOr = ""
                id = ""

                Libelle = r.Fields("libelle").Value
                ClasseDico = r.Fields("classification").Value
                Code = r.Fields("code").Value
                Type = r.Fields("type").Value
                BdM = r.Fields("bdm").Value
                id = r.Fields("id").Value

                item = ListeRecherche.Items.Add(Libelle)
                item.SubItems.add(ClasseDico)
                item.SubItems.add(Code)
                item.SubItems.add(Type)
                item.SubItems.add(BdM)
                item.SubItems.add(id)
            Else

                m_IlResteDesResultats = True

            End If

            r.MoveNext()

        End While
        r.Close()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Lists the entries of DonneesOrdo from index 1. Deleted entries are shown only when the
    ''' prescription deletion checkbox is checked, and this builder applies no MaxResultatsRecherche
    ''' cap.
    ''' </summary>
    Private Sub AfficherResultatRecherche_Ordonnance()

        Dim Libelle As String = ""
        Dim ClasseDico As String = ""
        Dim Code As String = ""
        Dim Type As String = ""
        Dim BdM As String = ""
        Dim BdmOr As String = ""

        Dim item As Object

        ListeRecherche.Items.Clear()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim i As Integer

        For i = 1 To UBound(DonneesOrdo)

            With DonneesOrdo(i)

                ' And binds tighter than Or, so this reads "not deleted, or deleted and the box is
                ' checked".
                If Not .Supprime Or .Supprime And cbAvecSupOrdo.CheckState Then

                    Libelle = ""
                    ClasseDico = ""
                    Code = ""
                    Type = ""
                    BdM = ""
                    BdmOr = ""

                    Libelle = .Libelle
                    ClasseDico = .Classification
                    Code = .Code
                    Type = .Type
                    BdM = .BDM
                    BdmOr = ""

                    item = ListeRecherche.Items.Add(Libelle)
                    item.SubItems.add(ClasseDico)
                    item.SubItems.add(Code)
                    item.SubItems.add(Type)
                    item.SubItems.add(BdM)
                    item.SubItems.add(BdmOr)

                End If

            End With

        Next

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Makes sure every entry of m_Donnees has a row in S_Dictionnaire, identified by type,
    ''' classification and code, and writes the row id back into IdDico. Existing rows are reused;
    ''' missing ones are inserted with consecutive new ids.
    ''' </summary>
    Private Sub EnregistrerDictionnaire()

        Dim i As Integer
        Dim r As DAO.Recordset
        Dim sSql, sDico, sClass, sCode, sLib As String
        Dim NewId As Integer = 0

        r = db.OpenRecordset("select max (id) as [maxid] from S_Dictionnaire", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        ' Max over an empty table is Null, which gives a first id of 1; otherwise ids continue
        ' after the maximum, for example 41 gives 42 then 43 for the next insert.
        If IsDBNull(r.Fields("maxid").Value) Then
            NewId = 0
        Else
            r.MoveFirst()
            NewId = r.Fields("maxid").Value
        End If
        NewId = NewId + 1
        r.Close()

        For i = 1 To UBound(m_Donnees)

            ' With on the array element updates m_Donnees in place, so the IdDico assigned here is
            ' what the patient-data save that follows sees.
            With m_Donnees(i)

                sSql = "SELECT * From S_Dictionnaire " & _
                        "WHERE type = '" & Replace(.Type, "'", "''") & "' " & _
                        "AND Classification = '" & Replace(.Classification, "'", "''") & "' " & _
                        "AND code = '" & Replace(.Code, "'", "''") & "'"
                r = db.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

                If r.EOF Then
                    r.AddNew()

                    r.Fields("id").Value = NewId
                    .IdDico = NewId
                    r.Fields("type").Value = .Type
                    r.Fields("bdm").Value = .BDM
                    r.Fields("classification").Value = .Classification
                    r.Fields("code").Value = .Code
                    ' The label is cut to its first 100 characters before storage.
                    r.Fields("libelle").Value = Strings.Left(.Libelle, 100)

                    r.Update(1, False)

                    NewId = NewId + 1
                Else
                    .IdDico = r.Fields("id").Value
                End If
                r.Close()

            End With

        Next

    End Sub

#Region "Évènements Interface"

    ''' <summary>
    ''' Colours the text red while it is shorter than MinLettreRechercheBCB, counted untrimmed, then
    ''' arms PTimer. The Static variable remembers the last trimmed text, so keys that do not change
    ''' it, such as arrows, do not request a new search.
    ''' </summary>
    Private Sub tbRech_KeyUp1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbRech.KeyUp
        Static Recherche As String

        If Len(tbRech.Text) < MinLettreRechercheBCB Then
            tbRech.ForeColor = Drawing.Color.Red
        Else
            tbRech.ForeColor = cmbDico.ForeColor
        End If

        If Trim(tbRech.Text) <> Recherche Then
            Recherche = Trim(tbRech.Text)
            m_Actualiser = True
        End If
        PTimer.Enabled = True


    End Sub


    ''' <summary>
    ''' Toggling Enabled off and on restarts the timer interval, so the search waits a full period
    ''' after the last combo change.
    ''' </summary>
    Private Sub cmbDico_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDico.SelectedIndexChanged
        m_Actualiser = True
        PTimer.Enabled = False
        PTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Each click on a header flips the shared order in g_sort and assigns a new comparer for that
    ''' column, and assigning ListViewItemSorter makes the ListView sort at once. After a column
    ''' change the order keeps flipping from its previous state instead of starting ascending.
    ''' </summary>
    Private Sub ListeRecherche_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListeRecherche.ColumnClick

        ' Determine whether the column is the same as the last column clicked.
        If g_col <> e.Column Then
            ' Set the sort column to the new column.
            g_col = e.Column
        End If
        ' Determine what the last sort order was and change it, then sort manually.
        If g_sort = SortOrder.Ascending Then
            g_sort = SortOrder.Descending
            ListeRecherche.ListViewItemSorter = New ListViewItemComparer(e.Column,
                                                                     SortOrder.Descending)
        Else
            g_sort = SortOrder.Ascending
            ListeRecherche.ListViewItemSorter = New ListViewItemComparer(e.Column,
                                                                     SortOrder.Ascending)
        End If

    End Sub


    Private Sub ListeRecherche_DoubleClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListeRecherche.DoubleClick
        Me.validerSaisie()
    End Sub
    Private Sub ListeRecherche_SizeChanged(sender As Object, e As EventArgs) Handles ListeRecherche.SizeChanged
        If ListeRecherche.Columns.Count > 0 Then
            ' The first two widths are recomputed with the same 230-pixel reserve used in Load;
            ' the guard skips lists whose columns were cleared by AfficherLibelleRecherche.
            ListeRecherche.Columns.Item(0).Width = ListeRecherche.Width - 140 - 90
            ListeRecherche.Columns.Item(1).Width = 70
        End If
    End Sub

    Private Sub ListeRecherche_KeyDown(sender As Object, e As KeyEventArgs) Handles ListeRecherche.KeyDown

        ' Enter or Insert validates the focused row; Escape hides the control without saving.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Insert Then

            'Gestion des entrées codé Dico/Vidal/BCB
            validerSaisie()

        ElseIf e.KeyCode = Keys.Escape Then
            Me.Hide()
        End If


    End Sub
    Private Sub tbRech_KeyDown(sender As Object, e As KeyEventArgs) Handles tbRech.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Copies the focused row into a new m_Donnees entry marked Ajoute with ids 0; IdDico is filled
    ''' later by EnregistrerDictionnaire. Returns False, after a message, when an active entry with
    ''' the same type, classification and code exists. It requires a focused item, which
    ''' validerSaisie checks.
    ''' </summary>
    Public Function ajouterDonnee() As Boolean
        'DECLARATION DES VARIABLE
        Dim stype As String
        Dim sclassification As String
        Dim scode As String
        Dim slibelle As String
        Dim sBDM As String

        Dim i As Integer
        Dim index_sel As Integer
        ' Subitems 1 to 4 are the classification, code, type and base columns filled by every
        ' result builder, including the hidden ones.
        index_sel = ListeRecherche.FocusedItem.Index

        'RECUPERATION DES DIFFERENTE VALEURS DE LA FICHE
        slibelle = ListeRecherche.Items(index_sel).Text
        sclassification = ListeRecherche.Items(index_sel).SubItems.Item(1).Text
        scode = ListeRecherche.Items(index_sel).SubItems.Item(2).Text
        stype = ListeRecherche.Items(index_sel).SubItems.Item(3).Text
        sBDM = ListeRecherche.Items(index_sel).SubItems.Item(4).Text
        ' CIM10 codes are stored without dots, for example J45.9 becomes J459, and the duplicate
        ' check below compares that form.
        If sclassification = "CIM10" Then scode = Replace(scode, ".", "")

        'VERIFIE QU'ON 'EXISTE PAS DEJA'
        For i = 1 To UBound(m_Donnees)
            ' Entries marked Supprime do not block re-adding the same item.
            With m_Donnees(i)

                'Controle qu'il n'existe pas déjà dans l'ordonnance actuelle
                If .Type = stype And .Classification = sclassification And .Code = scode And Not .Supprime Then
                    Call MsgBox("Cet élément a déjà été ajouté.", MsgBoxStyle.Information)
                    Return False
                End If

            End With
        Next

        ReDim Preserve m_Donnees(UBound(m_Donnees) + 1)

        With m_Donnees(UBound(m_Donnees))
            .IdDonnee = 0
            .IdDico = 0
            .Type = stype
            .Numero = 0
            .BDM = sBDM
            .Classification = sclassification
            .Code = scode
            .Libelle = slibelle
            .Ajoute = True
            .Supprime = False
        End With

        Return True

    End Function

    ''' <summary>
    ''' The order matters: the entry must be in m_Donnees before EnregistrerDictionnaire gives it an
    ''' IdDico, and that id must exist before EnregistrerDonneesPatient saves the patient data. The
    ''' control hides before addPathologie is raised. A duplicate leaves the control open with
    ''' nothing saved.
    ''' </summary>
    Private Sub validerSaisie()
        If ListeRecherche.FocusedItem IsNot Nothing AndAlso ListeRecherche.FocusedItem.Index >= 0 Then
            If ajouterDonnee() Then
                EnregistrerDictionnaire()
                EnregistrerDonneesPatient()
                Me.Hide()
                RaiseEvent addPathologie()
            End If
        End If
    End Sub

#End Region


End Class
