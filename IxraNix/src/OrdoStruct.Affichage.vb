' Displays the structured prescription held in S_General.OrdoStruct_Renamed and keeps its header,
' grid and buttons in step with it. AfficherEntete fills the header controls. AfficherLignes
' rebuilds grid g as one block of rows per prescription line: a label row, a posology row,
' optional comment, presentation, renewal and information rows, and a blank separator. The first
' and last row indices of each block are written back into the line as LigneDebut and LigneFin.
' Renouveller turns the loaded prescription into a new one for the same patient with id 0, and
' most editing controls are enabled only while id is 0. The Lignes and Pathologies arrays are read
' from index 1.
Imports System.Windows.Forms
Imports DAO
Partial Friend Class OrdoStruct
    Inherits System.Windows.Forms.UserControl

    ''' -------------------------------------------------------------------------------------------------------------------------------------------
    Public ToolTip1 As ToolTip
    ''' <summary>
    ''' Adds the presentation text to the row built by LireChainePresentation, and NombreUP can only
    ''' appear after that text.
    ''' </summary>
    Public AvecPresentation As Boolean
    ''' <summary>
    ''' Adds NombreUP to the presentation row, but only when AvecPresentation has already put text
    ''' there.
    ''' </summary>
    Public AvecNombreUP As Boolean
    ''' <summary>
    ''' Appends each line's non-zero price to its presentation row, and decides whether lblPrix is
    ''' visible on resize.
    ''' </summary>
    Public AvecPrix As Boolean
    ''' <summary>
    ''' Removed lines. btnCorbeille is enabled only when this array has an element above index 0 and
    ''' id is 0, and the array must be allocated before PositionnerBoutons runs because UBound is
    ''' taken on it.
    ''' </summary>
    Private Corbeille As T_LigneOrdoStruct()
    ''' <summary>
    ''' True only while AfficherEntete is writing the header controls from the prescription.
    ''' </summary>
    Private LoadEC As Boolean
    ''' -------------------------------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Nouvelle ordonnance du même patient, avec certains éléments de l'ancien ordo (pathos globales, médecin...)
    ''' </summary>
    ''' -------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub Renouveller()
        Dim i As Integer, j As Integer

        ' Zeroing the ids makes this a new prescription, and ActiverChampsEntete and
        ' PositionnerBoutons unlock editing whenever id is 0.
        IdOrdoStruct = 0

        OrdoStruct_Renamed.id = 0
        OrdoStruct_Renamed.IdOrdoSimple = 0
        ' The new prescription is dated today and its prescriber is the current consultant,
        ' whoever the old prescriber was.
        OrdoStruct_Renamed.DateOrdo = Today
        OrdoStruct_Renamed.IdPatient = IdPatient
        OrdoStruct_Renamed.consultant = consultant
        OrdoStruct_Renamed.Prescripteur = consultant

        ' Date.FromOADate(0), which is 30/12/1899, serves as the empty date here and below, and
        ' AfficherLignes tests for that exact date.
        OrdoStruct_Renamed.ControleBDM = ""
        OrdoStruct_Renamed.ControleOK = ""
        OrdoStruct_Renamed.DateControle = Date.FromOADate(0)

        OrdoStruct_Renamed.Supprime = False
        OrdoStruct_Renamed.SupprimePar = ""
        OrdoStruct_Renamed.DateSuppression = Date.FromOADate(0)

        ' Every global pathology is flagged Ajoute and not Supprime, so the whole old set is
        ' carried over as additions.
        For j = 1 To UBound(OrdoStruct_Renamed.Pathologies)
            OrdoStruct_Renamed.Pathologies(j).Ajoute = True
            OrdoStruct_Renamed.Pathologies(j).Supprime = False
        Next

        For i = 1 To UBound(OrdoStruct_Renamed.Lignes)
            With OrdoStruct_Renamed.Lignes(i)

                ' The old line id is recorded before it is overwritten further down.
                ' LignesOrdoRenouv must already be an allocated array, and it grows by one entry
                ' per line.
                ReDim Preserve LignesOrdoRenouv(UBound(LignesOrdoRenouv) + 1)
                LignesOrdoRenouv(UBound(LignesOrdoRenouv)) = .idLigneOrdo

                .IdPatient = IdPatient
                .IdOrdo = 0

                ' Each line restarts on the new prescription date, and its end date is recomputed
                ' from duration, unit, TLC flag and renewal count.
                .DateDebut = OrdoStruct_Renamed.DateOrdo
                .DateFin = CalculerDateFin(.DateDebut, .duree, .Duree_En, .TLC, .NbRenouv, "")

                ' Clearing the renewal and deletion markers with the empty date stops
                ' AfficherLignes from showing the line as Renouvelé or Interrompu.
                .Renouvelle = False
                .RenouvellePar = ""
                .DateRenouvellement = Date.FromOADate(0)

                ' Pas de suppression
                .Supprime = False
                .SupprimePar = ""
                .DateSuppression = Date.FromOADate(0)
                ' A cleared Information also means no red information row is displayed.
                .Information_Renamed = ""

                For j = 1 To UBound(OrdoStruct_Renamed.Lignes(i).Pathologies)
                    OrdoStruct_Renamed.Lignes(i).Pathologies(j).Ajoute = True
                    OrdoStruct_Renamed.Lignes(i).Pathologies(j).Supprime = False
                Next

                ' A BCB line and its matching BCB_LigneOrdonnance entry both receive the entry's
                ' array index, negated, as a shared temporary id. A match at index 3 gives -3 to
                ' both, a match at index 0 gives 0, and with no match the line keeps its old id.
                If OrdoStruct_Renamed.Lignes(i).BDM = "BCB" Then
                    For j = 0 To UBound(BCB_Ordonnance.BCB_LigneOrdonnance)
                        If BCB_Ordonnance.BCB_LigneOrdonnance(j).idLigneOrdo = OrdoStruct_Renamed.Lignes(i).idLigneOrdo Then
                            BCB_Ordonnance.BCB_LigneOrdonnance(j).idLigneOrdo = -j
                            OrdoStruct_Renamed.Lignes(i).idLigneOrdo = -j
                            Exit For
                        End If
                    Next
                Else
                    ' Every other line gets id 0, which drops its link to the old line.
                    OrdoStruct_Renamed.Lignes(i).idLigneOrdo = 0
                End If

            End With
        Next

        ' Patient data and the BCB patient and current-treatment context are reloaded only after
        ' every field is reset, so the calls that follow see the renewed prescription.
        ChargerDonneesPatientEnCours(IdPatient)

        S_BCB_ChargerPatient(db, IdPatient, 0)
        S_BCB_ChargerTraitementsEnCoursPatient(db, IdPatient, 0)

        VerifierOrdonnance(True, False)
        OrdonnanceEstModifiee()
    End Sub
    ''' -------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub Afficher()
        ' Afficher l'entête
        AfficherEntete()
        ' Afficher les lignes
        AfficherLignes()
        ' Sélectionner la première ligne par défaut
        SelectionnerLigne(0)
        ' Redimensionner
        OrdoStruct_Resize("", New System.EventArgs)
        ' Définir le menu contextuel par défaut 
        g.ContextMenuStrip = Nothing
        ' initialisation du chargement de l'avertissement
        TimerWarning.Enabled = True
    End Sub
    ''' -------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub AfficherEntete()
        LoadEC = True
        With S_General.OrdoStruct_Renamed
            cmbPresc.Text = .Prescripteur
            dtpDateOrdo.Value = CDate(.DateOrdo)
            tbOrdoType.Text = .Libelle

            ' The check box mirrors OrdoTypeStructSeulement. IIf returns an Object, which is
            ' converted to CheckState on assignment.
            cbOrdoStruct.CheckState = IIf(OrdoTypeStructSeulement, CheckState.Checked, CheckState.Unchecked)

            ' Activation des champs d'entête
            ActiverChampsEntete()
        End With
        LoadEC = False
    End Sub
    ''' -------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ActiverChampsEntete()
        With S_General.OrdoStruct_Renamed
            ' Header fields are editable only while id is 0, for example right after Renouveller.
            ' PositionnerBoutons does not touch btnPathoOrdo, so it is re-enabled here.
            dtpDateOrdo.Enabled = (.id = 0)
            cmbPresc.Enabled = (.id = 0)
            cmbOrdoType.Enabled = .id = 0
            tbOrdoType.Enabled = .id = 0
            cbOrdoStruct.Enabled = .id = 0
            btnPathoOrdo.Enabled = True
        End With
    End Sub
    ''' -------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ChargerPrescripteurs()
        Dim Rs As Recordset
        ' The current prescriber is added first and selected at the end, so the combo defaults to
        ' it. The doctors linked to the patient follow, sorted by last name then first name, and
        ' nothing removes a duplicate of the default.
        cmbPresc.Items.Clear()
        ' Charger le prescripteur par défaut
        cmbPresc.Items.Add(S_General.OrdoStruct_Renamed.Prescripteur)
        ' Charger la liste des autres prescripteurs
        Rs = db.OpenRecordset("SELECT DISTINCTROW confrere.nom, confrere.prenom " _
                            & "FROM medtraitant LEFT JOIN confrere ON medtraitant.identconfrere = confrere.identconfrere " _
                            & "WHERE medtraitant.identgene = " & IdPatient & " order by confrere.nom, confrere.prenom", RecordsetTypeEnum.dbOpenSnapshot, Declaration.dbOptions)
        Do Until Rs.EOF
            ' Each entry is the last name, a space, then the first name.
            cmbPresc.Items.Add(Rs.Fields("nom").Value & " " & Rs.Fields("prenom").Value)
            Rs.MoveNext()
        Loop
        Rs.Close()
        cmbPresc.SelectedIndex = 0
    End Sub
    ''' -------------------------------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Choisir la hauteur par défaut des lignes
    ''' </summary>
    ''' -------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub DefinirHauteurLignes()
        Dim NomFonte As String, TailleFonte As Short, FonteGras As Boolean, FonteItalique As Boolean, FonteBarre As Boolean, FonteSouligne As Boolean

        NomFonte = g.Font.Name
        TailleFonte = g.Font.Size
        FonteGras = g.Font.Bold
        FonteItalique = g.Font.Italic
        FonteBarre = g.Font.Strikeout
        FonteSouligne = g.Font.Underline
    End Sub
    ''' -------------------------------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Choisir la hauteur de la cellule qui nous intéresse
    ''' </summary>
    ''' -------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub DefinirHauteurCellule(ByRef MyRow As Integer, ByRef MyCol As Integer)

    End Sub
    ''' -------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub AfficherLignes()
        Dim i As Integer
        Dim PrintM As String
        Dim l As Integer
        ' charger les lignes
        PreparerGrille()

        ' l is the index of the last grid row written. Starting at -1 makes the first Add land on
        ' row 0.
        l = -1
        g.Rows.Clear()

        ' Rows grow to fit wrapped text such as long posologies.
        g.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        For i = 1 To UBound(S_General.OrdoStruct_Renamed.Lignes)
            With S_General.OrdoStruct_Renamed.Lignes(i)
                ' Deleted lines are displayed only when cbAvecSuppr is checked. Lines that are not
                ' displayed get -1 bounds in the Else branch.
                If Not .Supprime Or (.Supprime And cbAvecSuppr.CheckState = CheckState.Checked) Then
                    g.Rows.Add()
                    ' After Add the count is at least 1, so l always advances to the new row's
                    ' index.
                    If g.Rows.Count > 0 Then l = l + 1
                    .LigneDebut = l
                    ' The icon column holds image 0 for BCB, image 1 for VIDAL, and otherwise
                    ' image 2, or image 4 for a blank label. Image 4 also fills every continuation
                    ' row below.
                    Select Case .BDM
                        Case "BCB" : g.Rows(l).Cells(0).Value = ImageList1.Images(0)
                        Case "VIDAL" : g.Rows(l).Cells(0).Value = ImageList1.Images(1)
                        Case Else : If Trim(.Libelle) = "" Then g.Rows(l).Cells(0).Value = ImageList1.Images(4) Else g.Rows(l).Cells(0).Value = ImageList1.Images(2)
                    End Select
                    ' Combined with the next test, the net effect is that libelleLPP wins whenever
                    ' it is non-empty, whatever TypeCode is. Libelle is used otherwise.
                    If .TypeCode = "LPP" And .libelleLPP <> "" Then
                        g.Rows(l).Cells(1).Value = TraiterChaine(.libelleLPP)
                    Else
                        g.Rows(l).Cells(1).Value = TraiterChaine(.Libelle)
                    End If
                    If .libelleLPP <> "" Then
                        If Not (.libelleLPP = .Libelle) Then
                            g.Rows(l).Cells(1).Value = TraiterChaine(.libelleLPP)
                        End If
                    End If
                    ' Only MTE, EFG and CIF add a non-substitution note, and any other code adds
                    ' nothing.
                    If .MotifNonSubstitution <> "" Then
                        Select Case .MotifNonSubstitution
                            Case "MTE" : g.Rows(l).Cells(1).Value = g.Rows(l).Cells(1).Value & " " & "'" & "Non Substituable (MTE)" & "'"
                            Case "EFG" : g.Rows(l).Cells(1).Value = g.Rows(l).Cells(1).Value & " " & "'" & "Non Substituable (EFG)" & "'"
                            Case "CIF" : g.Rows(l).Cells(1).Value = g.Rows(l).Cells(1).Value & " " & "'" & "Non Substituable (CIF)" & "'"
                        End Select
                    End If
                    ' Flag notes are appended in this fixed order after the label, so one line can
                    ' carry several.
                    If .NonRemb Then g.Rows(l).Cells(1).Value = g.Rows(l).Cells(1).Value & " " & "'" & "Non Remboursable" & "'"
                    If .HN Then g.Rows(l).Cells(1).Value = g.Rows(l).Cells(1).Value & " " & "'" & "Hors Nomenclature" & "'"
                    If .HAMM Then g.Rows(l).Cells(1).Value = g.Rows(l).Cells(1).Value & " (Prescription hors AMM) "
                    If .AAC Then g.Rows(l).Cells(1).Value = g.Rows(l).Cells(1).Value & " (Prescription au titre d'un accès compassionnel en dehors du cadre d'une AMM) "
                    If .BIO Then g.Rows(l).Cells(1).Value = g.Rows(l).Cells(1).Value & " (Prescription conditionnée par des résultats de biologie) "
                    If .PRO Then g.Rows(l).Cells(1).Value = g.Rows(l).Cells(1).Value & " (Usage Professionnel) "
                    If .AAP Then g.Rows(l).Cells(1).Value = g.Rows(l).Cells(1).Value & " (La prise en charge de cette spécialité intervient dans le cadre d'une prise en charge ""précoce"" par l'Assurance maladie. A ce titre, cette prise en charge ne peut être que transitoire) "
                    If .ABS Then g.Rows(l).Cells(1).Value = g.Rows(l).Cells(1).Value & " (Prescription à but thérapeutique en l'absence de spécialités équivalentes disponibles) "
                    If .PR Then
                    End If
                    ' The whole label row is bold, while continuation rows keep the default font.
                    g.Rows(l).DefaultCellStyle.Font = New Font(g.DefaultCellStyle.Font, FontStyle.Bold)
                    ' A label that is exactly [HIDDEN], with no note appended, is shown blank.
                    ' Once any note has been appended, this comparison no longer matches.
                    If g.Rows(l).Cells(1).Value = "[HIDDEN]" Then
                        g.Rows(l).Cells(1).Value = ""
                    End If
                    ' A line with a blank label gets only its label row and the separator, with no
                    ' posology or status rows.
                    If Trim(.Libelle) <> "" Then
                        ' Columns 2 and 3 of the label row become image cells holding the true or
                        ' false ALD and TLC pictures.
                        g.Rows(l).Cells(2) = New DataGridViewImageCell
                        If .ald Then
                            g.Rows(l).Cells(2).Value = My.Resources.ALD_T
                        Else
                            g.Rows(l).Cells(2).Value = My.Resources.ALD_F
                        End If
                        ' LigneALD and LigneTLC store one less than the label row's grid index, so
                        ' a label on row 4 gives 3 to both.
                        .LigneALD = l - 1
                        g.Rows(l).Cells(3) = New DataGridViewImageCell
                        If .TLC Then
                            g.Rows(l).Cells(3).Value = My.Resources.TLC_T
                        Else
                            g.Rows(l).Cells(3).Value = My.Resources.TLC_F
                        End If
                        .LigneTLC = l - 1

                        ' The posology row wraps its text. Column 2 is switched back to a text
                        ' cell so it can hold the status text.
                        g.Rows.Add()
                        l = l + 1
                        g.Rows(l).Cells(0).Value = ImageList1.Images(4)
                        g.Rows(l).Cells(1).Value = TraiterChaine(.Posologie)
                        g.Rows(l).Cells(1).Style.WrapMode = DataGridViewTriState.True
                        g.Rows(l).Cells(2) = New DataGridViewTextBoxCell
                        g.Rows(l).Cells(2).Value = String.Empty
                        ' Status is computed only for a non-TLC line with an end date. It shows
                        ' Renouvelé and the renewal date when DateRenouvellement is not
                        ' 30/12/1899. Otherwise a deleted line shows Interrompu with its end date
                        ' in red, and any other line shows Terminé or a duration label.
                        If Not .TLC And isnull_retour_vide(.DateFin) <> "" Then
                            If Convert.ToDateTime(.DateRenouvellement).ToString("dd/MM/yyyy") <> "30/12/1899" Then
                                g.Rows(l).Cells(2).Value = "Renouvelé"
                                g.Rows(l).Cells(3).Value = " " & Convert.ToDateTime(.DateRenouvellement).ToString("dd/MM/yyyy")
                            Else
                                If .Supprime = True Then
                                    g.Rows(l).Cells(2).Value = "Interrompu"
                                    g.Rows(l).Cells(3).Value = " " & Convert.ToDateTime(.DateFin).ToString("dd/MM/yyyy")
                                    g.Rows(l).Cells(3).Style.ForeColor = Color.Red
                                Else
                                    ' An end date of 30/12/1899 falls before today, so it reaches
                                    ' this branch, and the inner test then leaves both the status
                                    ' and the date blank.
                                    If .DateFin < Today Then
                                        If Convert.ToDateTime(.DateFin).ToString("dd/MM/yyyy") <> "30/12/1899" Then
                                            g.Rows(l).Cells(2).Value = "Terminé"
                                        End If
                                    Else
                                        ' The total duration including renewals is turned into a
                                        ' label, and En cours is shown when that label comes back
                                        ' empty.
                                        g.Rows(l).Cells(2).Value = S_DeterminerLibelleDuree(CalculerDureeAvecRenouvellement(.duree, .NbRenouv), .Duree_En)
                                        If g.Rows(l).Cells(2).Value = "" Then
                                            g.Rows(l).Cells(2).Value = "En cours"
                                        End If
                                    End If
                                    If Convert.ToDateTime(.DateFin).ToString("dd/MM/yyyy") <> "30/12/1899" Then
                                        g.Rows(l).Cells(3).Value = " " & Convert.ToDateTime(.DateFin).ToString("dd/MM/yyyy")
                                    End If
                                End If
                            End If
                        Else
                            g.Rows(l).Cells(2) = New DataGridViewTextBoxCell
                            g.Rows(l).Cells(2).Value = String.Empty
                            ' In this branch a TLC line gets an empty status. A non-TLC line with
                            ' no end date still gets the duration label or En cours, but no date.
                            If Trim(.Libelle) <> "" And Not .TLC Then
                                g.Rows(l).Cells(2).Value = S_DeterminerLibelleDuree(CalculerDureeAvecRenouvellement(.duree, .NbRenouv), .Duree_En)
                                If g.Rows(l).Cells(2).Value = "" Then
                                    g.Rows(l).Cells(2).Value = "En cours"
                                End If
                                g.Rows(l).Cells(3).Value = ""
                            End If
                        End If
                        ' The optional rows follow in a fixed order: comment, presentation,
                        ' renewal, then information in red. Each one is added only when its text
                        ' is non-empty.
                        If .Commentaire <> "" Then
                            g.Rows.Add()
                            l = l + 1
                            g.Rows(l).Cells(0).Value = ImageList1.Images(4)
                            g.Rows(l).Cells(1).Value = Trim(TraiterChaine(.Commentaire))
                        End If
                        If .Presentation <> "" Then
                            ' The option flags can leave the presentation text empty, and in that
                            ' case no row is added.
                            PrintM = LireChainePresentation(i)
                            If PrintM <> "" Then
                                g.Rows.Add()
                                l = l + 1
                                g.Rows(l).Cells(0).Value = ImageList1.Images(4)
                                g.Rows(l).Cells(1).Value = PrintM
                            End If
                        End If
                        If Trim(.NbRenouv) <> "" Then
                            g.Rows.Add()
                            l = l + 1
                            g.Rows(l).Cells(0).Value = ImageList1.Images(4)
                            g.Rows(l).Cells(1).Value = S_BCB_LibelleArenouveler(.NbRenouv)
                        End If
                        If .Information_Renamed <> "" Then
                            g.Rows.Add()
                            l = l + 1
                            g.Rows(l).Cells(0).Value = ImageList1.Images(4)
                            g.Rows(l).Cells(1).Value = TraiterChaine(.Information_Renamed)
                            g.Rows(l).Cells(1).Style.ForeColor = Color.Red
                        End If
                    End If
                    ' Every displayed line ends with a blank separator row whose index becomes
                    ' LigneFin. For example, a line with a label, a posology and a comment that
                    ' starts at row 0 spans rows 0 to 3.
                    g.Rows.Add()
                    l = l + 1
                    g.Rows(l).Cells(0).Value = ImageList1.Images(4)
                    .LigneFin = l
                Else
                    .LigneDebut = -1
                    .LigneFin = -1
                End If
            End With
        Next

        ' PositionnerBoutons itself calls PositionnerBoutonOrdoType, so that method runs twice
        ' here.
        PositionnerBoutons()
        PositionnerBoutonOrdoType()

    End Sub
    ''' --------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Retirer toute sélection dans le datagrid
    ''' </summary>
    ''' --------------------------------------------------------------------------------------------------------------------
    Private Sub DeselectionnerGrille()

    End Sub

    ''' --------------------------------------------------------------------------------------------------------------------
    Private Function LireChainePresentation(ByRef l As Integer) As String
        ' The text is built from parts joined with " - ". The presentation comes first if
        ' AvecPresentation is set, then NombreUP only when text already exists, then a non-zero
        ' price when AvecPrix is set.
        Dim b As String = ""

        With S_General.OrdoStruct_Renamed.Lignes(l)

            If AvecPresentation _
                    AndAlso .Presentation <> "" Then
                If b <> "" Then
                    b = b & " - "
                End If
                b = b & .Presentation
            End If

            ' Because b must already be non-empty, NombreUP never appears without the
            ' presentation.
            If b <> "" _
                    AndAlso AvecNombreUP _
                    AndAlso .NombreUP <> "" Then ' nombredeUP
                If b <> "" Then
                    b = b & " - "
                End If
                b = b & .NombreUP
            End If

            If AvecPrix Then
                ' Fixed format gives two decimals with the current culture's separator.
                ' Presentation P, NombreUP 30 and price 4.5 with every flag set give (P - 30 -
                ' 4.50 €).
                If .prix <> 0 Then
                    If b <> "" Then
                        b = b & " - "
                    End If
                    b = b & Format(.prix, "Fixed") & " €"
                End If
            End If

            ' An empty result stays empty, without parentheses, so AfficherLignes adds no row for
            ' it.
            If b <> "" Then
                b = "(" & b & ")"
            End If

        End With

        Return b
    End Function
    ''' --------------------------------------------------------------------------------------------------------------------
    Private Function TraiterChaine(ByRef p As String) As String
        ' Trim removes only spaces. CR and LF characters are then stripped one at a time from both
        ' ends, and inner line breaks are kept. Spaces uncovered by this stripping stay, so CR
        ' followed by " a" returns " a".
        Dim s As String = Trim(p)
        Do While Strings.Left(s, 1) = vbCr Or Strings.Left(s, 1) = vbLf
            s = Strings.Right(s, Len(s) - 1)
        Loop
        Do While Strings.Right(s, 1) = vbCr Or Strings.Right(s, 1) = vbLf
            s = Strings.Left(s, Len(s) - 1)
        Loop
        Return s
    End Function
    ''' --------------------------------------------------------------------------------------------------------------------
    Private Sub AfficherPrixGlobal()
        ' Prices are summed over every line, deleted ones included, in a Single. Any line with a
        ' label and a zero price sets Avec, which puts "> " in front of the total.
        Dim i As Integer, prix As Single, Avec As Boolean

        For i = 1 To UBound(S_General.OrdoStruct_Renamed.Lignes)
            With S_General.OrdoStruct_Renamed.Lignes(i)

                ' Lignes masquées
                If Trim(.Libelle) <> "" And .prix = 0 Then ' pas HN
                    Avec = True
                Else
                    prix = prix + .prix
                End If

            End With
        Next

        ' Lines priced 3.20 and 1.80 plus one unpriced line with a label display "> 5.00 €".
        lblPrix.Text = IIf(Avec, "> ", "") & Format(prix, "Fixed") & " €"
    End Sub
    ''' --------------------------------------------------------------------------------------------------------------------
    Private Sub OrdoStruct_Resize(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize

        lblPrix.BackColor = System.Drawing.Color.PaleGreen

        Try

            ' enresize is forced to True while the columns and the button move, then restored to
            ' its earlier value. An exception is swallowed by the Catch and skips that restore.
            Dim OldResizeEC As Boolean
            OldResizeEC = enresize
            enresize = True

            ' Widths of 3, 67, 15 and 15 percent fill the grid, so 800 pixels give 24, 536, 120
            ' and 120. Columns(3) needs at least four columns, and the Catch absorbs the exception
            ' otherwise.
            g.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            g.Columns(0).Width = g.Width * 3 / 100
            g.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            g.Columns(1).Width = g.Width * 67 / 100
            g.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            g.Columns(2).Width = g.Width * 15 / 100
            g.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            g.Columns(3).Width = g.Width * 15 / 100

            lblPrix.Visible = AvecPrix

            ' Button_detail sits against the bottom of the grid's height and is centred on the
            ' control's width.
            Button_detail.Top = g.Height - Button_detail.Height
            Button_detail.Left = Me.Width / 2 - Button_detail.Width / 2

            enresize = OldResizeEC
        Catch ex As Exception

        End Try

    End Sub
    ''' --------------------------------------------------------------------------------------------------------------------
    Private Sub PositionnerBoutons()

        PositionnerBoutonOrdoType()

        cbAvecSuppr.Enabled = True

        ' LigneEC indexes Lignes from 1, and 0 means no line is selected, which disables the
        ' buttons that act on a line.
        btnMonter.Enabled = (LigneEC > 0)
        btnDescendre.Enabled = (LigneEC > 0)

        btnModifier.Enabled = (LigneEC > 0) And (S_General.OrdoStruct_Renamed.id = 0)
        ' When LigneEC is above the last line, the method exits before the remaining buttons are
        ' set, so they keep their previous state.
        If LigneEC > UBound(S_General.OrdoStruct_Renamed.Lignes) Then Exit Sub
        ' A line with a blank label cannot be modified, commented or given pathologies.
        If ((LigneEC > 0) And (S_General.OrdoStruct_Renamed.Lignes(LigneEC).Libelle = "")) Then btnModifier.Enabled = False

        If LigneEC > 0 Then
            ' A renewed line cannot be deleted.
            If S_General.OrdoStruct_Renamed.Lignes(LigneEC).Renouvelle = True Then
                btnSupprimer.Enabled = False
            Else
                btnSupprimer.Enabled = True
            End If
        Else
            btnSupprimer.Enabled = False
        End If

        ' With id 0 the action deletes the line, and with a saved prescription it interrupts the
        ' treatment. The tooltip and the menu wording follow that rule.
        ToolTip1.SetToolTip(btnSupprimer, IIf(S_General.OrdoStruct_Renamed.id = 0, "Supprimer la ligne sélectionnée (Touche Suppr sur la ligne)", "Interrompre ce traitement (Touche Suppr sur la ligne)"))
        mnuSupprimerLigne.Text = IIf(S_General.OrdoStruct_Renamed.id = 0, "Supprimer cette ligne", "Interrompre ce traitement")

        ' The BCB and Vidal buttons follow the availability flags only, not the selection.
        btnBCB.Enabled = AvecBCB
        btnVidal.Enabled = AvecVidal
        btnManuel.Enabled = (S_General.OrdoStruct_Renamed.id = 0)
        btnComment.Enabled = (LigneEC > 0)
        If ((LigneEC > 0) And (S_General.OrdoStruct_Renamed.Lignes(LigneEC).Libelle = "")) Then btnComment.Enabled = False
        btnSautLigne.Enabled = (S_General.OrdoStruct_Renamed.id = 0)
        btnPathoLigne.Enabled = (LigneEC > 0)
        If ((LigneEC > 0) And (S_General.OrdoStruct_Renamed.Lignes(LigneEC).Libelle = "")) Then btnPathoLigne.Enabled = False
        btnCorbeille.Enabled = (UBound(Corbeille) > 0) And (S_General.OrdoStruct_Renamed.id = 0)

    End Sub
    ''' --------------------------------------------------------------------------------------------------------------------
    Private Sub DesactiverBoutons()
        ' Disables every control PositionnerBoutons manages, plus btnPathoOrdo, but enables
        ' btnInfo. A later PositionnerBoutons restores the others but not btnPathoOrdo, which
        ' ActiverChampsEntete enables.
        btnPathoOrdo.Enabled = False
        cbAvecSuppr.Enabled = False
        btnMonter.Enabled = False
        btnDescendre.Enabled = False
        btnModifier.Enabled = False
        btnSupprimer.Enabled = False
        btnBCB.Enabled = False
        btnVidal.Enabled = False
        btnManuel.Enabled = False
        btnComment.Enabled = False
        btnSautLigne.Enabled = False
        btnPathoLigne.Enabled = False
        btnInfo.Enabled = True
        btnCorbeille.Enabled = False
    End Sub
End Class
