' Edits one structured prescription that lives in the shared S_General.OrdoStruct_Renamed record,
' not in the control itself. Each line action works on the line whose index is in LigneEC and goes
' through a modal dialog (frmOrdoStructAjout, S_RechercheDictionnaire) or the S_BCB module,
' exchanging data through shared S_General fields. After a change, the handlers rebuild the list
' with AfficherLignes, reset the buttons with PositionnerBoutons, and call OrdonnanceEstModifiee.
' Named templates are looked up in, and saved to, the S_Ordo table through the DAO database in db.
' The appearance properties push colours and fonts to the child controls and are also handed on to
' every dialog the control opens.
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class OrdoStruct
    Inherits System.Windows.Forms.UserControl

#Region "Variables privées et Evènement "
    ''' <summary>
    ''' Set to True when the template list drops down; the flag is shared by this control's
    ''' handlers.
    ''' </summary>
    Private vdowncombo As Boolean
    ''' <summary>
    ''' Back and fore colours for the frame (m_backcolor, m_forecolor) and for the entry fields (the
    ''' ZS pair); all four are passed unchanged to the dialogs.
    ''' </summary>
    Private m_backcolor As Color
    Private m_forecolor As Color
    Private m_backcolorZS As Color
    Private m_forecolorZS As Color
    ''' <summary>
    ''' Last size given to FMFontsize; FMFontBold does not read it and takes its size from lblDate's
    ''' current font instead.
    ''' </summary>
    Private m_FontSize As Integer
    Private m_FontBold As Boolean
#End Region

    ''' <summary>
    ''' Must be open before any handler runs: template lookup, dialogs and S_BCB calls all receive
    ''' this database.
    ''' </summary>
    Public db As DAO.Database
    Public IdPatient As Integer   'révision sous 1
    Public IdOrdoStruct As Integer 'Idordo structurée en dur auto-incrément  'révision sous 1
    Public Ini As String
    ''' <summary>
    ''' Used both to filter templates in btnEnrOT_Click and as a dialog parameter; single quotes are
    ''' doubled before it goes into SQL.
    ''' </summary>
    Public consultant As String
    Public AvecBCB As Boolean
    Public AvecVidal As Boolean
    ''' <summary>
    ''' When True, the template lookup ignores the consultant column; when False, it keeps templates
    ''' with no consultant or with this one.
    ''' </summary>
    Public ToutesOrdoType As Boolean
    Public OrdoTypeStructSeulement As Boolean
    ''' <summary>
    ''' Default duration and its unit, forwarded to frmOrdoStructAjout when a line is added or
    ''' edited.
    ''' </summary>
    Public DefautDuree As Short
    Public DefautDureeEn As String

    Public Event OrdoEstModifiee As OrdoEstModifieeEventHandler
    ''' <summary>
    ''' Raised after a line is edited through S_BCB, and only when
    ''' S_BCB.BCB_Params.PoidsOuTailleModifies reports a change.
    ''' </summary>
    Public Event PoidsOuTailleModifies As PoidsOuTailleModifiesEventHandler

    ''' <summary>
    ''' Index of the selected line in S_General.OrdoStruct_Renamed.Lignes; 0 means no selection, and
    ''' the line handlers do nothing in that case.
    ''' </summary>
    Private LigneEC As Integer

#Region "Windows Form Designer generated code "
#End Region

    Public Property FMFontBold() As Boolean
        Get
            FMFontBold = m_FontBold
        End Get
        Set(value As Boolean)
            m_FontBold = value
            ' The size is copied from lblDate and rounded to a whole number by CInt, so a size of
            ' 8.25 becomes 8 on every control below.
            Dim Ftaille As Integer = CInt(lblDate.Font.Size)
            Dim Ffont As String = lblDate.Font.Name
            Dim style As FontStyle

            If value = True Then       ' 0 = Normal, 1 = Gras
                style = FontStyle.Bold
            Else
                style = FontStyle.Regular
            End If

            ' btnPathoOrdo and cbAvecSuppr are not restyled here, so they keep their current
            ' style.
            lblDate.Font = New Font(Ffont, Ftaille, style)
            lblPrix.Font = New Font(Ffont, Ftaille, style)
            cmbPresc.Font = New Font(Ffont, Ftaille, style)
            cmbOrdoType.Font = New Font(Ffont, Ftaille, style)
            dtpDateOrdo.Font = New Font(Ffont, Ftaille, style)
            cbOrdoStruct.Font = New Font(Ffont, Ftaille, style)

            CheckBox_DMP.Font = New Font(Ffont, Ftaille, style)
        End Set
    End Property

    Public Property FMFontsize() As Integer
        Get
            FMFontsize = m_FontSize
        End Get
        Set(value As Integer)
            ' Fonts are rebuilt without a style, which drops any bold that FMFontBold set earlier;
            ' set the size first and the bold flag afterwards.
            m_FontSize = value
            Dim Ffont As String = lblDate.Font.Name
            ' The title label is kept 4 points larger and always bold, so a size of 8 gives Label2
            ' a 12-point bold font.
            Label2.Font = New Font(Ffont, m_FontSize + 4, FontStyle.Bold)
            lblDate.Font = New Font(Ffont, m_FontSize)
            lblPrix.Font = New Font(Ffont, m_FontSize)
            cmbPresc.Font = New Font(Ffont, m_FontSize)
            cmbOrdoType.Font = New Font(Ffont, m_FontSize)
            dtpDateOrdo.Font = New Font(Ffont, m_FontSize)
            btnPathoOrdo.Font = New Font(Ffont, m_FontSize)
            cbAvecSuppr.Font = New Font(Ffont, m_FontSize)
            CheckBox_DMP.Font = New Font(Ffont, m_FontSize)
        End Set
    End Property

    Public Property FMbackcolor() As Color
        Get
            FMbackcolor = m_backcolor
        End Get
        Set(value As Color)
            m_backcolor = value

            MyBase.BackColor = m_backcolor
            Me.cbOrdoStruct.BackColor = m_backcolor
        End Set
    End Property

    Public Property FMforecolor() As Color
        Get
            FMforecolor = m_forecolor
        End Get
        Set(value As Color)
            m_forecolor = value

            Me.CheckBox_DMP.ForeColor = m_forecolor
            Me.CheckBox_ePrescription.ForeColor = m_forecolor
            Me.cbOrdoStruct.ForeColor = m_forecolor
            Me.lblDate.ForeColor = m_forecolor
            ' Label2 follows the chosen colour except for this one OLE colour value, for which it
            ' gets a fixed colour from FromOle instead.
            If value <> System.Drawing.ColorTranslator.FromOle(&H800000) Then
                Me.Label2.ForeColor = m_forecolor
            Else
                Me.Label2.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000002)
            End If
            Me.lblLegende.ForeColor = m_forecolor
        End Set
    End Property

    Public Property FMbackcolorZS() As Color
        Get
            FMbackcolorZS = m_backcolorZS
        End Get
        Set(value As Color)
            ' The ZS colours go to the entry area: prescriber and template combos, template title
            ' box, height box and the grid g.
            m_backcolorZS = value
            Me.cmbPresc.BackColor = m_backcolorZS
            Me.g.BackColor = m_backcolorZS
            Me.cmbOrdoType.BackColor = m_backcolorZS
            Me.tbOrdoType.BackColor = m_backcolorZS
            Me.tbCalculTaille.BackColor = m_backcolorZS
        End Set
    End Property

    Public Property FMforecolorZS() As Color
        Get
            FMforecolorZS = m_forecolorZS
        End Get
        Set(value As Color)
            m_forecolorZS = value
            cmbPresc.ForeColor = m_forecolorZS
            g.ForeColor = m_forecolorZS
            cmbOrdoType.ForeColor = m_forecolorZS
            tbOrdoType.ForeColor = m_forecolorZS
            tbCalculTaille.ForeColor = m_forecolorZS
            Me.g.ForeColor = m_forecolorZS
        End Set
    End Property

    Public Property IdOrdoSimple() As Integer
        Get
            ' No value is stored in the control; reads and writes go straight to the shared
            ' prescription record.
            Return S_General.OrdoStruct_Renamed.IdOrdoSimple
        End Get
        Set(value As Integer)
            S_General.OrdoStruct_Renamed.IdOrdoSimple = value
        End Set
    End Property

    Private Sub btnComment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnComment.Click
        If btnComment.Enabled Then
            If LigneEC > 0 Then
                ' The current comment is offered as the default. Cancel returns an empty string
                ' and leaves the comment unchanged, while typing one space gives " ", which Trim
                ' stores as an empty comment and so clears it.
                Dim Commentaire As String = InputBox("Commentaire de cette ligne :" & vbCrLf & "(Taper un espace pour le supprimer)", "", S_General.OrdoStruct_Renamed.Lignes(LigneEC).Commentaire)
                If Commentaire <> "" Then
                    S_General.OrdoStruct_Renamed.Lignes(LigneEC).Commentaire = Trim(Commentaire)
                    OrdonnanceEstModifiee()
                End If
                ' The index is saved in a local before AfficherLignes rebuilds the display, and
                ' the same line is selected again afterwards.
                Dim Ligne As Integer = LigneEC
                AfficherLignes()
                SelectionnerLigne(Ligne)
                PositionnerBoutons()
            End If
        End If
    End Sub

    Private Sub btnEnrOT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnEnrOT.Click
        Dim rs As DAO.Recordset
        Dim sql As String = ""
        Dim msg As String = ""
        If tbOrdoType.Text = "" Then
            Divers.inputMSG_C("Saisir Un titre pour La nouvelle ordonnance Type", "", "", False, "Ordonnance type", "", Nothing)
            ' The title typed in the input dialog is read from Declaration.v_type_MSG_C and cut to
            ' 100 characters; an empty title cancels the save.
            tbOrdoType.Text = VB.Left(Declaration.v_type_MSG_C.MSG_C_name, 100)
            If tbOrdoType.Text = "" Then Exit Sub
        End If
        ' The title goes inside a double-quoted SQL literal, so each double quote is doubled: a
        ' title of Dose "x" becomes Dose ""x"".
        Dim libelle As String = Replace(tbOrdoType.Text, """", """""")
        If ToutesOrdoType Then
            sql = "select * from S_Ordo where libelle = """ & libelle & """ and typeordo = 'TYPE'"
        Else
            sql = "select * from S_Ordo where libelle = """ & libelle & """ and typeordo = 'TYPE' and (consultant is null or consultant = '' or consultant = '" & Replace(consultant, "'", "''") & "')"
        End If
        ' A read-only snapshot is enough because the recordset only tells whether a template of
        ' that title exists and, if so, gives its id.
        rs = db.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenSnapshot, Declaration.dbOptions)
        Dim IdOrdoType As Integer
        ' The Finally block closes the recordset even when one of the Exit Sub branches inside
        ' leaves the method early.
        Try
        If Not rs.EOF Then
            msg = msg & "Cette ordonnance type existe déjà, voulez-vous ?" & vbCrLf & vbCrLf
            msg = msg & " OUI - Modifier l'ordonnance type en cours." & vbCrLf & vbCrLf
            msg = msg & " NON - Créer une nouvelle ordonnance type." & vbCrLf & vbCrLf
            msg = msg & " Annuler -  Annuler l'enregistrement." & vbCrLf
            Select Case MsgBox(msg, MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
                Case MsgBoxResult.No
                    Divers.inputMSG_C("Saisir Un titre pour La nouvelle ordonnance Type", tbOrdoType.Text, "", False, "Ordonnance type", "", Nothing)
                    tbOrdoType.Text = VB.Left(Declaration.v_type_MSG_C.MSG_C_name, 100)
                    If tbOrdoType.Text = "" Then Exit Sub
                    ' An id of 0 tells EnregistrerOrdonnance to create a new template; Yes reuses
                    ' the found id, so that template is overwritten.
                    IdOrdoType = 0
                Case MsgBoxResult.Yes
                    IdOrdoType = CInt(rs.Fields("id").Value)
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        Else
            Divers.inputMSG_C("Saisir Un titre pour La nouvelle ordonnance Type", tbOrdoType.Text, "", False, "Ordonnance type", "", Nothing)
            tbOrdoType.Text = VB.Left(Declaration.v_type_MSG_C.MSG_C_name, 100)
            If tbOrdoType.Text = "" Then Exit Sub
            IdOrdoType = 0
        End If
        Finally
            rs.Close()
        End Try
        ' The template is saved before the combo list is reloaded, so the new or renamed title
        ' shows up in it.
        EnregistrerOrdonnance(True, IdOrdoType)
        ChargerOrdonnancesType()
        If IdOrdoType = 0 Then
            MsgBox("L'ordonnance type '" & tbOrdoType.Text & "' a été enregistrée.", MsgBoxStyle.Information)
        Else
            MsgBox("L'ordonnance type '" & tbOrdoType.Text & "' a été modifiée.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnInfo.Click
        S_General.S_AfficherInformationsOrdo_EnMemoire(LigneEC)
    End Sub

    Private Sub btnManuel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnManuel.Click
        Dim frm As New frmOrdoStructAjout
        Dim NouvelleLigne As S_General.T_LigneOrdoStruct
        If btnManuel.Enabled Then
            ' Assigning a fresh, default structure clears the shared S_General.OrdoStruct_NewLine
            ' before it is prefilled and carried into the dialog.
            S_General.OrdoStruct_NewLine = NouvelleLigne
            With S_General.OrdoStruct_NewLine
                .idLigneOrdo = 0
                .IdPatient = IdPatient
                .IdOrdo = S_General.OrdoStruct_Renamed.id
                .DateDebut = S_General.OrdoStruct_Renamed.DateOrdo
                ' Duration, unit and renewal fields are still at their defaults here, so the end
                ' date is worked out from those defaults and the prescription date.
                .DateFin = CalculerDateFin(.DateDebut, .duree, .Duree_En, .TLC, .NbRenouv, "")
                .DateRenouvellement = CDate("30/12/1899")
                .DateSuppression = CDate("30/12/1899")
                ReDim .Pathologies(0)
            End With
            ' Index 0 with InsererApres set to the selected line asks the dialog for a new line
            ' placed after it; btnModifier_Click uses the opposite pair to edit in place.
            frm.Index = 0
            frm.InsererApres = LigneEC
            frm.DateDebut = S_General.OrdoStruct_Renamed.DateOrdo
            frm.IdOrdoStruct = S_General.OrdoStruct_Renamed.id
            frm.IdPatient = S_General.OrdoStruct_Renamed.IdPatient
            frm.DefautDuree = DefautDuree
            frm.DefautDureeEn = DefautDureeEn
            frm.IxraNixDb = db
            frm.IxranixIni = Ini
            frm.consultant = consultant
            frm.S_backcolor = m_backcolor
            frm.S_forecolor = m_forecolor
            frm.S_backcolorZS = m_backcolorZS
            frm.S_forecolorZS = m_forecolorZS
            frm.ShowDialog()
            If frm.Enregistrement Then
                ' After a confirmed save, renewed lines are added before the list is redrawn, and
                ' the patient's current treatments are reloaded into S_BCB before the prescription
                ' is checked.
                InsererLignesRenouvellees()
                AfficherLignes()
                PositionnerBoutons()
                S_BCB.S_BCB_ChargerTraitementsEnCoursPatient(db, IdPatient, 0)
                OrdonnanceEstModifiee()
                Me.VerifierOrdonnance(False, False)
            End If
            frm = Nothing
        End If
    End Sub

    Private Sub btnModifier_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnModifier.Click
        Dim frm As New frmOrdoStructAjout
        If btnModifier.Enabled Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            If LigneEC <> 0 Then
                ' Lines whose TypeCode is "CIP" are edited through S_BCB and need AvecBCB; all
                ' other lines go through frmOrdoStructAjout.
                If S_General.OrdoStruct_Renamed.Lignes(LigneEC).TypeCode = "CIP" Then
                    If Not AvecBCB Then
                        MsgBox("Cette ligne a été générée à l'aide de la Banque Claude Bernard." & vbCrLf & vbCrLf & "Vous ne pouvez pas la modifier si le lien IxraNix/BCB n'est pas activé sur votre poste.", MsgBoxStyle.Exclamation)
                    Else
                        ' Pending history and physiology changes on Form4ord are saved first. The
                        ' patient is reloaded into S_BCB only if one of them was saved, and both
                        ' flags are then cleared.
                        If My.Forms.Form4ord.l_savetextante Then My.Forms.Form4ord.save_antetext()
                        If My.Forms.Form4ord.l_savephysio Then My.Forms.Form4ord.save_physio()
                        If My.Forms.Form4ord.l_savetextante Or My.Forms.Form4ord.l_savephysio Then
                            S_BCB.S_BCB_ChargerPatient(db, IdPatient, 0)
                            My.Forms.Form4ord.l_savetextante = False
                            My.Forms.Form4ord.l_savephysio = False
                        End If
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        ReporterModificationsDansBCB()
                        ' Str turns the line id into text with a leading space for positive
                        ' values, so the id is passed as text, not as a number.
                        S_BCB.S_BCB_Saisie(Str(S_General.OrdoStruct_Renamed.Lignes(LigneEC).idLigneOrdo), 0, False, False, False)
                        If S_BCB.BCB_Params.PoidsOuTailleModifies Then
                            RaiseEvent PoidsOuTailleModifies(Me, Nothing)
                        End If
                        ' Changes made in S_BCB are brought back into the prescription before the
                        ' list, buttons and checks are refreshed.
                        TraiterModificationsEffectueesDansBCB()
                        AfficherLignes()
                        PositionnerBoutons()
                        VerifierOrdonnance(False, False)
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    End If
                Else
                    ' The selected line is copied into the shared new-line slot so the dialog
                    ' opens with its current values.
                    S_General.OrdoStruct_NewLine = S_General.OrdoStruct_Renamed.Lignes(LigneEC)
                    frm.Index = LigneEC
                    frm.InsererApres = 0
                    frm.DateDebut = S_General.OrdoStruct_Renamed.DateOrdo
                    frm.IdOrdoStruct = S_General.OrdoStruct_Renamed.id
                    frm.IdPatient = S_General.OrdoStruct_Renamed.IdPatient
                    frm.DefautDuree = DefautDuree
                    frm.DefautDureeEn = DefautDureeEn
                    frm.IxraNixDb = db
                    frm.IxranixIni = Ini
                    frm.consultant = consultant
                    frm.S_backcolor = m_backcolor
                    frm.S_forecolor = m_forecolor
                    frm.S_backcolorZS = m_backcolorZS
                    frm.S_forecolorZS = m_forecolorZS
                    frm.ShowDialog()
                    If frm.Enregistrement Then
                        InsererLignesRenouvellees()
                        AfficherLignes()
                        PositionnerBoutons()
                        S_BCB.S_BCB_ChargerTraitementsEnCoursPatient(db, IdPatient, 0)
                        OrdonnanceEstModifiee()
                        VerifierOrdonnance(False, False)
                    End If
                End If
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub btnPathoLigne_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPathoLigne.Click
        Dim frm As New S_RechercheDictionnaire
        If btnPathoLigne.Enabled Then
            If LigneEC <> 0 Then
                ' The working copy of the prescription's conditions is created only once. CopyTo
                ' then overwrites it from index 0, which fails if the existing array is shorter
                ' than Pathologies.
                If S_General.DonneesOrdo Is Nothing Then S_General.DonneesOrdo = VB6.CopyArray(S_General.OrdoStruct_Renamed.Pathologies)
                S_General.OrdoStruct_Renamed.Pathologies.CopyTo(S_General.DonneesOrdo, 0)
                ' Mode 3 has the dialog work on the line's conditions through
                ' S_General.DonneesLigneOrdo.
                S_General.DonneesLigneOrdo = S_General.OrdoStruct_Renamed.Lignes(LigneEC).Pathologies
                frm.db = db
                frm.Ini = Ini
                frm.consultant = consultant
                frm.IdPatient = IdPatient
                frm.AvecBCB = AvecBCB
                frm.AvecVidal = AvecVidal
                frm.S_backcolor = Me.ParentForm.BackColor
                frm.S_forecolor = m_forecolor
                frm.S_backcolorZS = m_backcolorZS
                frm.S_forecolorZS = m_forecolorZS
                frm.Mode = 3
                frm.ShowDialog()
                If frm.EstModifie Then
                    ' The edited values are copied element by element back into the line's own
                    ' array, which must be at least as long as the edited array.
                    S_General.DonneesLigneOrdo.CopyTo(S_General.OrdoStruct_Renamed.Lignes(LigneEC).Pathologies, 0)
                    OrdonnanceEstModifiee()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler does not check btnPathoOrdo.Enabled or the selected line. Only the dialog's
    ''' EstModifie flag tells whether its conditions are taken back.
    ''' </summary>
    Private Sub btnPathoOrdo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPathoOrdo.Click
        Dim frm As New S_RechercheDictionnaire
        frm.db = db
        frm.Ini = Ini
        frm.consultant = consultant
        frm.IdPatient = IdPatient
        frm.AvecBCB = AvecBCB
        frm.AvecVidal = AvecVidal
        frm.S_backcolor = m_backcolor
        frm.S_forecolor = m_forecolor
        frm.S_backcolorZS = m_backcolorZS
        frm.S_forecolorZS = m_forecolorZS
        ' Mode 2 edits the conditions of the whole prescription through S_General.DonneesOrdo, as Mode 3 those of a
        ' line through S_General.DonneesLigneOrdo: they are handed in, and taken back when the dialog reports a change.
        S_General.DonneesOrdo = S_General.OrdoStruct_Renamed.Pathologies
        frm.Mode = 2
        frm.ShowDialog()
        If frm.EstModifie Then
            ' Unlike the line case, the whole array is replaced, so the prescription takes
            ' whatever array the dialog left in DonneesOrdo.
            S_General.OrdoStruct_Renamed.Pathologies = S_General.DonneesOrdo
            OrdonnanceEstModifiee()
        End If
    End Sub

    Private Sub btnVidal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnVidal.Click
        If btnVidal.Enabled Then
            MsgBox("En cours de développement : Génération d'une ordonnance Vidal", MsgBoxStyle.OkOnly)
            VerifierOrdonnance(False, False)
        End If
    End Sub

    ''' <summary>
    ''' Redraws the list whenever the box changes, so the lines shown follow the box's state.
    ''' </summary>
    Private Sub cbAvecSuppr_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbAvecSuppr.CheckStateChanged
        AfficherLignes()
    End Sub

    Private Sub cbOrdoStruct_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbOrdoStruct.CheckStateChanged
        ' CBool of the check state gives True for both Checked (1) and Indeterminate (2), and
        ' False only for Unchecked (0).
        OrdoTypeStructSeulement = CBool(cbOrdoStruct.CheckState)
        ChargerOrdonnancesType()
    End Sub

    Private Sub cmbOrdoType_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOrdoType.DropDown
        ' Opening the list clears the selection and shrinks the first layout column to 1 pixel, so
        ' the combo takes the panel's full width.
        cmbOrdoType.SelectedIndex = -1
        TLP_OrdoType.ColumnStyles(0).Width = 1
        TLP_OrdoType.ColumnStyles(1).Width = TLP_OrdoType.Width
        vdowncombo = True
        ' The shared key code is reset to -1 each time the list opens.
        Declaration.vkeycombo = -1
    End Sub

    Private Sub cmbOrdoType_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOrdoType.Leave
        ' On leaving, the combo is realigned to the prescriber combo's position and width.
        cmbOrdoType.Left = cmbPresc.Left
        cmbOrdoType.Width = cmbPresc.Width
    End Sub

    Private Sub cmbPresc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPresc.TextChanged
        ' Every keystroke updates the shared prescriber and marks the prescription as modified.
        S_General.OrdoStruct_Renamed.Prescripteur = cmbPresc.Text
        OrdonnanceEstModifiee()
    End Sub

    Private Sub cmbPresc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPresc.SelectedIndexChanged
        S_General.OrdoStruct_Renamed.Prescripteur = cmbPresc.Text
        ' The button caption shows the chosen prescriber, or just "Prescripteur" when none is
        ' chosen; the layout columns are then set back to 100 and 17 and focus moves to the grid
        ' g.
        If cmbPresc.Text = "" Then
            BtPrescripteur.Text = "Prescripteur"
        Else
            BtPrescripteur.Text = "Prescripteur: " & cmbPresc.Text
        End If
        TLB_Prescripteur.ColumnStyles(0).Width = 100
        TLB_Prescripteur.ColumnStyles(1).Width = 17
        g.Focus()
        OrdonnanceEstModifiee()
    End Sub

    Private Sub Imagetab_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Imagetab.Click
        ' Clicking the image only raises the event; the parent decides how to return to normal
        ' mode.
        RaiseEvent RevenirEnModeNormal(Me, Nothing)
    End Sub
End Class
