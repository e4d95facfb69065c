' Loads a stored or new prescription into the shared S_General.OrdoStruct_Renamed structure and
' manages the editing control's menus, hover borders, alert blinking and combo sizing.
' ChargerOrdonnance resets the shared arrays, fills the header from S_Ordo (or from defaults when
' the id is 0), then calls S_BCB and ChargerLignesOrdonnances to fill the BCB object, the
' pathologies and the lines before running VerifierOrdonnance. Lines live in a 1-based array whose
' slot 0 is left empty, so later code such as mnuTransformManuel treats LigneEC 0 as "no line
' selected". The context-menu handlers forward to the matching button handlers, so both paths
' share the same logic.
Imports System.Text.Json
Imports Teleservices
Imports VB = Microsoft.VisualBasic

Partial Friend Class OrdoStruct
    Inherits System.Windows.Forms.UserControl

#Region "ordo d'un patient en mémoire"
    ''' <summary>
    ''' Returns without setting a result, so callers get False both on the early exits and after a
    ''' full load; ModeOrdoType loads the record as a template, keeping its lines but taking patient
    ''' data from the current patient and clearing the control and deletion state.
    ''' </summary>
    Function ChargerOrdonnance(Optional ByRef ModeOrdoType As Boolean = False) As Boolean
        ' Each array is cut back to a single unused slot 0; the loaders then grow Lignes one slot
        ' per record, so the first real line is at index 1.
        ReDim S_General.OrdoStruct_Renamed.Lignes(0)
        ReDim S_General.OrdoStruct_Renamed.Pathologies(0)
        ReDim Corbeille(0)
        ReDim S_General.LignesOrdoRenouv(0)
        ' Nothing is loaded without this table name, and the arrays above are already reset when
        ' the check fails.
        If TableOrdoTypeSimple = "" Then
            MsgBox("Nom de la table des ordonnances types (simples) non définie avant l'appel à la fonction ChargerOrdonnance", vbCritical)
            Exit Function
        End If
        cbAvecSuppr.CheckState = IIf(AvecSupprimes, CheckState.Checked, CheckState.Unchecked)
        S_General.OrdoStruct_Renamed.id = IdOrdoStruct
        S_General.OrdoStruct_Renamed.IdPatient = IdPatient
        ' An id of 0 means a new prescription: the header gets defaults instead of being read from
        ' S_Ordo, and no lines are loaded.
        If S_General.OrdoStruct_Renamed.id = 0 Then
            lblPrix.Text = "0.00 €"
            frmBCB.puisTag = ""
            frmBCB.avecSuivantTag = ""
            S_General.OrdoStruct_Renamed.IdOrdoSimple = 0
            S_General.OrdoStruct_Renamed.DateOrdo = Today
            S_General.OrdoStruct_Renamed.consultant = consultant
            ' The prescriber is the doctor's last and first name joined by a space, cut to 100
            ' characters by Mid.
            S_General.OrdoStruct_Renamed.Prescripteur = Mid(Declaration.varnomdoc + " " + Declaration.varprenomdoc, 1, 100)
            S_General.OrdoStruct_Renamed.ControleBDM = ""
            S_General.OrdoStruct_Renamed.ControleOK = ""
            S_General.OrdoStruct_Renamed.Supprime = False
            S_General.OrdoStruct_Renamed.SupprimePar = ""
            S_General.OrdoStruct_Renamed.Libelle = ""
            S_General.OrdoStruct_Renamed.TypeOrdo = ""
            Declaration.g_OrdoTypeEncours = ""
            BtPrescripteur.Text = "Prescripteur"
            BtOrdoType.Text = "Ordonnance Type"
            ' Items 0 to 3 are reset, while a loaded prescription only sets items 0 to 2, from
            ' Urgence, EstEnRapportAccident and EstEnRapportPrev.
            CheckedListBox.SetItemChecked(0, False)
            CheckedListBox.SetItemChecked(1, False)
            CheckedListBox.SetItemChecked(2, False)
            CheckedListBox.SetItemChecked(3, False)
            ' The BCB ordonnance object is reset here, while the else branch rebuilds it from the
            ' database instead.
            S_BCB.S_BCB_NouvelleOrdonnance(S_BCB.BCB_Ordonnance)
            ChargerDonneesPatientEnCours(IdPatient)
        Else
            Dim rs As DAO.Recordset = db.OpenRecordset("select * from S_Ordo where id = " & S_General.OrdoStruct_Renamed.id, DAO.RecordsetTypeEnum.dbOpenSnapshot, Declaration.dbOptions)
            ' An unknown id stops the load after the message, and the recordset is closed before
            ' leaving.
            If rs.EOF Then
                MsgBox("Numéro de l'ordonnance à charger invalide dans ChargerOrdonnance", vbCritical)
                rs.Close()
                Exit Function
            End If

            ' In template mode the stored patient values (birth date, weight, creatinine and so
            ' on) are not copied; ChargerDonneesPatientEnCours fills them from the current
            ' patient.
            If ModeOrdoType Then
                S_General.OrdoStruct_Renamed.TypeOrdo = "TYPE"
                S_General.OrdoStruct_Renamed.ControleBDM = ""
                S_General.OrdoStruct_Renamed.ControleOK = ""
                ' Date.FromOADate(0) serves as the empty date for DateControle and
                ' DateSuppression.
                S_General.OrdoStruct_Renamed.DateControle = Date.FromOADate(0)
                S_General.OrdoStruct_Renamed.Supprime = False
                S_General.OrdoStruct_Renamed.SupprimePar = ""
                S_General.OrdoStruct_Renamed.DateSuppression = Date.FromOADate(0)
                ChargerDonneesPatientEnCours(IdPatient)

            Else
                S_General.OrdoStruct_Renamed.IdOrdoSimple = rs("idordosimple").Value
                S_General.OrdoStruct_Renamed.DateOrdo = fonctionsCommunes.videsinulldate(rs("dateordo"))

                S_General.OrdoStruct_Renamed.consultant = fonctionsCommunes.videsinull(rs("consultant"))

                S_General.OrdoStruct_Renamed.Prescripteur = fonctionsCommunes.videsinull(rs("prescripteur"))
                If S_General.OrdoStruct_Renamed.Prescripteur <> "" Then
                    BtPrescripteur.Text = "Prescripteur: " & S_General.OrdoStruct_Renamed.Prescripteur
                End If
                S_General.OrdoStruct_Renamed.TypeOrdo = fonctionsCommunes.videsinull(rs("typeordo"))
                S_General.OrdoStruct_Renamed.ControleBDM = fonctionsCommunes.videsinull(rs("ControleBDM"))
                S_General.OrdoStruct_Renamed.ControleOK = fonctionsCommunes.videsinull(rs("ControleOK"))
                S_General.OrdoStruct_Renamed.DateControle = fonctionsCommunes.videsinulldate(rs("DateControle"))
                S_General.OrdoStruct_Renamed.Supprime = fonctionsCommunes.videsinull(rs("Supprime"))
                S_General.OrdoStruct_Renamed.SupprimePar = fonctionsCommunes.videsinull(rs("SupprimePar"))
                S_General.OrdoStruct_Renamed.DateSuppression = fonctionsCommunes.videsinulldate(rs("DateSuppression"))
                S_General.OrdoStruct_Renamed.dnaiss = fonctionsCommunes.videsinulldate(rs("dnaiss"))
                S_General.OrdoStruct_Renamed.taille = fonctionsCommunes.videsinull(rs("taille"))
                S_General.OrdoStruct_Renamed.poids = fonctionsCommunes.videsinull(rs("poids"))
                S_General.OrdoStruct_Renamed.Sexe = fonctionsCommunes.videsinull(rs("sexe"))
                S_General.OrdoStruct_Renamed.Allaitement = fonctionsCommunes.videsinull(rs("allaitement"))
                S_General.OrdoStruct_Renamed.DateAmeno = fonctionsCommunes.videsinulldate(rs("dateameno"))
                S_General.OrdoStruct_Renamed.InsuffisanceHepatique = fonctionsCommunes.videsinull(rs("insuffisancehepatique"))
                S_General.OrdoStruct_Renamed.Creatinine = fonctionsCommunes.videsinull(rs("creatinine"))
                'C'est une ordo simple
                S_General.OrdoStruct_Renamed.Urgence = rs("Urgence").Value
                If S_General.OrdoStruct_Renamed.Urgence Then CheckedListBox.SetItemChecked(0, True)
                S_General.OrdoStruct_Renamed.EstEnRapportAccident = rs("EstEnRapportAccident").Value
                If S_General.OrdoStruct_Renamed.EstEnRapportAccident Then CheckedListBox.SetItemChecked(1, True)
                S_General.OrdoStruct_Renamed.EstEnRapportPrev = rs("EstEnRapportPrev").Value
                If S_General.OrdoStruct_Renamed.EstEnRapportPrev Then CheckedListBox.SetItemChecked(2, True)
                Declaration.consentementConsultationEPrescription = rs("Consentement").Value
                lblConsentement.Visible = Declaration.consentementConsultationEPrescription
                ' pharmacie habilitée
                S_General.OrdoStruct_Renamed.pharmacie = fonctionsCommunes.videsinull(rs("pharmacie"))
                Mod_Ordo.pharmacieHabilitee = S_General.OrdoStruct_Renamed.pharmacie
                Label_pharmacieHabilitee.Text = Mod_Ordo.pharmacieHabilitee
            End If

            ' Libelle and g_OrdoTypeEncours are read in both modes, so in template mode
            ' g_OrdoTypeEncours keeps the record's typeordo while TypeOrdo is forced to "TYPE".
            S_General.OrdoStruct_Renamed.Libelle = fonctionsCommunes.videsinull(rs("libelle"))
            Declaration.g_OrdoTypeEncours = fonctionsCommunes.videsinull(rs("typeordo"))
            ' The header recordset is closed before the BCB, pathology and line loaders open their
            ' own queries.
            rs.Close()
            'constitution de l'objet BCB_Ordonnance
            S_BCB.S_BCB_ChargerOrdonnance(db, S_General.OrdoStruct_Renamed.id, S_BCB.BCB_Ordonnance)
            ' Line id 0 loads the pathologies attached to the prescription itself, as opposed to
            ' the per-line call in ChargerLignesOrdonnances.
            ChargerPathologiesOrdonnance(S_General.OrdoStruct_Renamed.id, 0, S_General.OrdoStruct_Renamed.Pathologies, False)
            ChargerLignesOrdonnances(S_General.OrdoStruct_Renamed.id, ModeOrdoType)
        End If
        ' The prescriber list and the template list are loaded only outside template mode, and the
        ' template list is also skipped when OrdoTypeStructSeulement is set.
        If Not ModeOrdoType Then
            'charger la liste des ordonnances types
            ChargerPrescripteurs()
            If Not OrdoTypeStructSeulement Then ChargerOrdonnancesType()
        End If

        ' ordoSS is 0 for a new prescription and the loaded id otherwise, and the two S_BCB
        ' patient loaders use it in the same way.
        Dim ordoSS As Integer
        If IdOrdoStruct = 0 Then
            ordoSS = 0
        Else
            ordoSS = S_General.OrdoStruct_Renamed.id
        End If
        S_BCB.S_BCB_ChargerPatient(db, IdPatient, ordoSS)
        S_BCB.S_BCB_ChargerTraitementsEnCoursPatient(db, IdPatient, ordoSS)

        ' Verification comes last, once the lines, pathologies, BCB objects and patient data are
        ' all in memory.
        VerifierOrdonnance(True, False)
    End Function
    ''' <summary>
    ''' Appends one entry to Lignes per S_LigneOrdo row of IdOrdo, in Numero order, so array order
    ''' follows the stored numbering; in template mode the dates are rebuilt from the prescription
    ''' date and the renewal and deletion state is cleared.
    ''' </summary>
    Private Sub ChargerLignesOrdonnances(ByRef IdOrdo As Integer, Optional ByRef ModeOrdoType As Boolean = False)
        Dim rt As DAO.Recordset
        rt = db.OpenRecordset("select * from S_LigneOrdo where idordo = " & IdOrdo & " order by numero", DAO.RecordsetTypeEnum.dbOpenSnapshot, Declaration.dbOptions)
        While Not rt.EOF
            ' ReDim Preserve grows the array by one for each record, keeping earlier lines.
            ReDim Preserve S_General.OrdoStruct_Renamed.Lignes(UBound(S_General.OrdoStruct_Renamed.Lignes) + 1)


            With S_General.OrdoStruct_Renamed.Lignes(UBound(S_General.OrdoStruct_Renamed.Lignes))
                If ModeOrdoType Then
                    .IdPatient = IdPatient
                    .DateDebut = S_General.OrdoStruct_Renamed.DateOrdo
                    .duree = fonctionsCommunes.zerosinull(rt("Duree")) 'valeur numerique
                    .Duree_En = fonctionsCommunes.videsinull(rt("Duree_En")) 'chaine
                    .NbRenouv = fonctionsCommunes.videsinull(rt("NbRenouv"))
                    .TLC = rt("TLC").Value
                    ' For a template line the end date is derived from the prescription date,
                    ' duration, unit, TLC and renewal count instead of being read from DateFin.
                    .DateFin = CalculerDateFin(.DateDebut, .duree, .Duree_En, .TLC, .NbRenouv, "")
                    .Renouvelle = False
                    .RenouvellePar = ""
                    .DateRenouvellement = Date.FromOADate(0)
                    .Supprime = False
                    .SupprimePar = ""
                    .DateSuppression = Date.FromOADate(0)
                Else
                    .IdPatient = rt("IdPatient").Value
                    .DateDebut = fonctionsCommunes.videsinulldate(rt("DateDebut"))

                    .duree = fonctionsCommunes.zerosinull(rt("Duree")) 'valeur numerique
                    ' A line with a positive duration and no TypeCode is flagged as Location.
                    If .duree > "0" And fonctionsCommunes.videsinull(rt("TypeCode")) = "" Then .Location = True
                    .Duree_En = fonctionsCommunes.videsinull(rt("Duree_En")) 'chaine
                    .NbRenouv = fonctionsCommunes.videsinull(rt("NbRenouv"))
                    .DateFin = fonctionsCommunes.videsinulldate(rt("DateFin"))
                    .Renouvelle = rt("Renouvelle").Value
                    .RenouvellePar = fonctionsCommunes.videsinull(rt("RenouvellePar"))
                    .DateRenouvellement = fonctionsCommunes.videsinulldate(rt("DateRenouvellement"))
                    .Supprime = rt("Supprime").Value
                    .SupprimePar = fonctionsCommunes.videsinull(rt("SupprimePar"))
                    .DateSuppression = fonctionsCommunes.videsinulldate(rt("DateSuppression"))
                    .Information_Renamed = fonctionsCommunes.videsinull(rt("Information"))
                End If
                .idLigneOrdo = rt("Id").Value
                .IdOrdo = rt("IdOrdo").Value
                .Numero = rt("Numero").Value
                .BDM = fonctionsCommunes.videsinull(rt("BdM"))
                .ald = rt("ALD").Value
                .TLC = rt("TLC").Value
                Dim tempTypeCode As String
                ' Shortened stored codes are mapped to full names; for example "PREPARATIO"
                ' becomes "PREPARATIONS", while "BIO", "KINE" and any unlisted value are kept
                ' unchanged.
                Select Case fonctionsCommunes.videsinull(rt("TypeCode"))

                    Case "PRODUITS_S" : tempTypeCode = "PRODUITS_SANTE"
                    Case "PREPARATIO" : tempTypeCode = "PREPARATIONS"
                    Case "BIO" : tempTypeCode = "BIO"
                    Case "KINE" : tempTypeCode = "KINE"
                    Case "INFIRMIER" : tempTypeCode = "INFIRMIER"
                    Case "PEDICURE" : tempTypeCode = "PEDICURE"
                    Case "ORTHOPHONI" : tempTypeCode = "ORTHOPHONISTE"
                    Case "ORTHOPTIST" : tempTypeCode = "ORTHOPTISTE"
                    Case Else : tempTypeCode = fonctionsCommunes.videsinull(rt("TypeCode"))

                End Select
                .TypeCode = tempTypeCode

                .Code = fonctionsCommunes.videsinull(rt("Code"))
                ' A 13-character code is passed to bcb.CIP13_CIP_Bcb with a 255-space buffer, the
                ' buffer goes through S_BCB_resultattostring, and its value then replaces Code.
                If .Code.Length = 13 Then
                    Dim cip7 As String = Space(255)
                    bcb.CIP13_CIP_Bcb(.Code, cip7)
                    S_BCB.S_BCB_resultattostring(cip7)
                    .Code = cip7
                End If
                .Libelle = fonctionsCommunes.videsinull(rt("Libelle"))
                .Posologie = fonctionsCommunes.videsinull(rt("Posologie"))
                .Commentaire = fonctionsCommunes.videsinull(rt("Commentaire"))
                .Presentation = fonctionsCommunes.videsinull(rt("Presentation"))
                .NombreUP = fonctionsCommunes.videsinull(rt("NombreUP"))
                .prix = rt("Prix").Value
                .RTForigine = fonctionsCommunes.videsinull(rt("RTForigine"))
                .MotifNonSubstitution = fonctionsCommunes.videsinull(rt("MotifNonSubstitution"))
                .PosoManu = fonctionsCommunes.zerosinullSng(rt("PosoManu"))
                .RTU = fonctionsCommunes.zerosinullSng(rt("RTU"))
                .TrtAntiBio = fonctionsCommunes.zerosinullSng(rt("TrtAntiBio"))
                .HAMM = fonctionsCommunes.zerosinullSng(rt("HAMM"))
                .MEX = fonctionsCommunes.zerosinullSng(rt("MEX"))
                .NonRemb = fonctionsCommunes.zerosinullSng(rt("NonRemb"))
                .HN = fonctionsCommunes.zerosinullSng(rt("HN"))
                .libelleLPP = fonctionsCommunes.videsinull(rt("LibelleLPP"))
                .AAC = fonctionsCommunes.zerosinullSng(rt("AAC"))
                .BIO = fonctionsCommunes.zerosinullSng(rt("BIO"))
                .PRO = fonctionsCommunes.zerosinullSng(rt("PRO"))
                .AAP = fonctionsCommunes.zerosinullSng(rt("AAP"))
                .ABS = fonctionsCommunes.zerosinullSng(rt("abs"))
                .PR = fonctionsCommunes.zerosinullSng(rt("PR"))
                ' Declaration.g_PR is only ever set to True here, so one PR line marks the whole
                ' load and nothing in this method clears it.
                If .PR Then Declaration.g_PR = True

                ' Each line's pathologies are loaded with the line id, into that line's own
                ' Pathologies array.
                ChargerPathologiesOrdonnance(IdOrdo, .idLigneOrdo, .Pathologies, False)
                rt.MoveNext()
            End With
        End While
        rt.Close()
        ' The total price is refreshed only once all lines are loaded, and only when AvecPrix is
        ' set.
        If AvecPrix Then AfficherPrixGlobal()
    End Sub


#End Region
#Region "Gestion Images"
    ''' <summary>
    ''' Hovering over an image in the Imagetab array gives it a single border, and MouseLeave
    ''' removes it again.
    ''' </summary>
    Private Sub Imagetab_MouseEnter(eventSender As Object, eventArgs As EventArgs) Handles Imagetab.MouseEnter
        Dim Index As Short = Imagetab.GetIndex(eventSender)
        Imagetab(Index).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    End Sub
    Private Sub Imagetab_MouseLeave(eventSender As Object, eventArgs As EventArgs) Handles Imagetab.MouseLeave
        Dim Index As Short = Imagetab.GetIndex(eventSender)
        Imagetab(Index).BorderStyle = System.Windows.Forms.BorderStyle.None
    End Sub
    Private Sub Imagetab_MouseMove(eventSender As Object, eventArgs As MouseEventArgs) Handles Imagetab.MouseMove
        Dim Index As Short = Imagetab.GetIndex(eventSender)
        ' MouseMove sets the border again if it was cleared while the pointer stayed over the
        ' image.
        If Imagetab(Index).BorderStyle <> System.Windows.Forms.BorderStyle.FixedSingle Then Imagetab(Index).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    End Sub
#End Region
#Region "MenuContextuel DG"
#Region "Menu Copier Coller"
    ''' <summary>
    ''' Button and Shift are computed from the event but never read; the only effect is clearing the
    ''' border of image 9.
    ''' </summary>
    Private Sub Label1_MouseMove(eventSender As Object, eventArgs As MouseEventArgs)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Imagetab(9).BorderStyle = System.Windows.Forms.BorderStyle.None
    End Sub


    ''' <summary>
    ''' Each menu handler calls the matching button handler with that button as sender, so the menu
    ''' and the toolbar share the same logic.
    ''' </summary>
    Public Sub mnuBCB_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuBCB.Click
        btnBCB_Click(btnBCB, New EventArgs())
    End Sub

    Public Sub mnuCommentLigne_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuCommentLigne.Click
        btnComment_Click(btnComment, New EventArgs())
    End Sub

    Public Sub mnuDescendre_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuDescendre.Click
        btnDescendre_Click(btnDescendre, New EventArgs())
    End Sub

    Public Sub mnuInfoDet_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuInfoDet.Click
        btnInfo_Click(btnInfo, New EventArgs())
    End Sub

    Public Sub mnuManuel_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuManuel.Click
        btnManuel_Click(btnManuel, New EventArgs())
    End Sub

    Public Sub mnuModifierLigne_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuModifierLigne.Click
        ' Modify goes through PerformClick rather than a direct handler call.
        btnModifier.PerformClick()
    End Sub

    Public Sub mnuMonter_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuMonter.Click
        btnMonter_Click(btnMonter, New EventArgs())
    End Sub

    Public Sub mnuPathoLigne_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuPathoLigne.Click
        btnPathoLigne_Click(btnPathoLigne, New EventArgs())
    End Sub

    Public Sub mnuSautLigne_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuSautLigne.Click
        btnSautLigne_Click(btnSautLigne, New EventArgs())
    End Sub

    Public Sub mnuSupprimerLigne_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuSupprimerLigne.Click
        btnSupprimer_Click(btnSupprimer, New EventArgs())
    End Sub

    Public Sub mnuTransformManuel_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuTransformManuel.Click
        ' LigneEC 0 is the unused array slot, so the action needs a selected line.
        If LigneEC > 0 Then
            If MsgBox("Voulez-vous vraiment transformer cette ligne" & vbCrLf & "en ligne de prescription manuelle ?" & vbCrLf & vbCrLf & "(Plus aucun contrôle ne pourra être effectué sur cette ligne)", vbCritical + vbQuestion + vbYesNo) = vbYes Then
                ' Clearing BDM is what turns the line into a manual line; the message warns that
                ' no further checks can then be run on it.
                S_General.OrdoStruct_Renamed.Lignes(LigneEC).BDM = ""
                '*********on n'a plus besoin de cette info
                Dim ligneSel As Integer = LigneEC
                AfficherLignes()
                SelectionnerLigne(ligneSel)
                PositionnerBoutons()
                OrdonnanceEstModifiee()
                VerifierOrdonnance(False, False)
            End If
        End If
    End Sub

    Public Sub mnuVidal_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuVidal.Click
        btnVidal_Click(btnVidal, New EventArgs())
    End Sub

    ''' <summary>
    ''' On each tick, a button with active alerts switches between two images (5 and 6 for BCB, 2
    ''' and 3 for Vidal), with its Tag recording which image is shown and dh or di holding the
    ''' phase.
    ''' </summary>
    Private Sub TimerWarning_Tick(eventSender As Object, eventArgs As EventArgs) Handles TimerWarning.Tick
        If AlertesBCb = True Then
            If dh = True Then
                btnBCB.Image = ImageListBoutons.Images(5)
                btnBCB.Tag = 0
                dh = False
            Else
                btnBCB.Image = ImageListBoutons.Images(6)
                btnBCB.Tag = 1
                dh = True
            End If
        Else
            ' With no alerts, the button goes back to its resting image (5 for BCB, 2 for Vidal),
            ' and only when the Tag shows the other image.
            If btnBCB.Tag <> 0 Then
                btnBCB.Image = ImageListBoutons.Images(5)
                btnBCB.Tag = 0
            End If
        End If
        If AlertesVidal = True Then
            If di = True Then
                btnVidal.Image = ImageListBoutons.Images(2)
                btnVidal.Tag = 2
                di = False
            Else
                btnVidal.Image = ImageListBoutons.Images(3)
                btnVidal.Tag = 3
                di = True
            End If
        Else
            If btnVidal.Tag <> 2 Then
                btnVidal.Image = ImageListBoutons.Images(2)
                btnVidal.Tag = 2
            End If
        End If
    End Sub
#End Region
#End Region
    ''' <summary>
    ''' The legend image is set before the grid is prepared.
    ''' </summary>
    Private Sub UserControl_Initialize()
        imgLegende.Image = ImageList1.Images(2)
        PreparerGrille()
    End Sub
    ''' <summary>
    ''' Resizes the drop-down of l_combo to show l_nbrItem items, unless the ini option combonbrdrop
    ''' is missing or set to "1"; with an item height of 16 and 10 items the requested height is 16
    ''' × 12 = 192, capped at the room below the combo plus two item heights.
    ''' </summary>
    Private Sub NbrItemDropDownCombo(ByRef l_combo As Control, ByRef l_nbrItem As Integer, Optional ByRef l_MargeHaute As Integer = 0)
        ' With this handler any failing statement is skipped, and execution goes on at the next
        ' one.
        On Error GoTo L0

        Dim tempo_height As Integer
        Dim heightForm As Integer

        Dim hauteurCombo As Integer
        Dim i As Integer
        Dim valeur As String
        valeur = Space(255)
        ' GetPrivateProfileString returns the number of characters copied, and Left trims the
        ' 255-space buffer to that length.
        i = GetPrivateProfileString("option", "combonbrdrop", "1", valeur, 250&, Filenameini)
        valeur = VB.Left(valeur, i)
        If valeur = "1" Then Exit Sub
        ' A count below 1 is raised to 1 and written back to the caller's ByRef argument.
        If l_nbrItem < 1 Then l_nbrItem = 1
        hauteurCombo = SendMessageLong(l_combo.Handle.ToInt32, 340, 0, 0)
        tempo_height = hauteurCombo * (l_nbrItem + 2)
        ' The room below the combo is the active form's height minus the combo's top, height and
        ' l_MargeHaute.
        heightForm = Form.ActiveForm.Height - (l_combo.Height + l_MargeHaute + l_combo.Top)
        If tempo_height > heightForm + (hauteurCombo * 2) Then tempo_height = heightForm + (hauteurCombo * 2)
        ' A narrow cmbOrdoType (under 227 wide) gets twice its width and is shifted left by one
        ' width, so it keeps its right edge.
        If l_combo.Width < 227 And l_combo.Name = "cmbOrdoType" Then
            MoveWindow(l_combo.Handle.ToInt32, l_combo.Left - l_combo.Width, l_combo.Top, 2 * l_combo.Width, tempo_height, True)
        Else
            MoveWindow(l_combo.Handle.ToInt32, l_combo.Left, l_combo.Top, l_combo.Width, tempo_height, True)
        End If
        Exit Sub
L0:
        Resume Next
    End Sub
    Public Sub PreparerGrille()
    End Sub
End Class
