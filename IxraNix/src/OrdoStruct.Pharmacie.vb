' Holds a simple person record and part of the prescription user control. The control lets the
' user pick an authorised pharmacy through a small dialog, send the printed prescription over
' MSSanté with a CDA attachment, and use the prescription-type and prescriber combos. The pharmacy
' dialog returns its choice through a public field, which the calling button copies into a label
' and into OrdoStruct_Renamed.pharmacie; the dialog in turn prefills itself from that same label.
' Sending runs in a fixed order: refresh data from the parent form, print to a file, pick a
' recipient, select the DMP patient, build an Alimentation, attach the PDF and a CDA-derived
' piece, send, then record the sent document.
Imports System.ComponentModel
Imports System.IO
Imports DMPLibrary
Imports DMPLibrary.ServicesDMP
Imports Fisigrille
Imports Teleservices
Imports Teleservices.ePrescriptionV143
Imports Teleservices.ePrescriptionV143.Financier.DataType
Imports PharmacieDest = Teleservices.accesMSSante.Destinataire

#Region "classe personne"
''' <summary>
''' Plain holder of identity strings; every property reads and writes its own backing field without
''' any check.
''' </summary>
Public Class Personne
    Private m_Nom As String
    Public Property DNaiss() As String
        Get
            Return m_Dnaiss
        End Get
        Set(ByVal value As String)
            m_Dnaiss = value
        End Set
    End Property
    Public Property Sexe() As String
        Get
            Return m_Sexe
        End Get
        Set(ByVal value As String)
            m_Sexe = value
        End Set
    End Property
    Public Property NomNaissance() As String
        Get
            Return m_NomNaissance
        End Get
        Set(ByVal value As String)
            m_NomNaissance = value
        End Set
    End Property
    Private m_Prenom As String
    Public Property Nom() As String
        Get
            Return m_Nom
        End Get
        Set(ByVal value As String)
            m_Nom = value
        End Set
    End Property
    Private m_FCnom As String
    Public Property FCNom() As String
        Get
            Return m_FCnom
        End Get
        Set(ByVal value As String)
            m_FCnom = value
        End Set
    End Property
    Private m_NomNaissance As String
    Private m_PrenomUtilise As String
    Public Property PrenomUtilise() As String
        Get
            Return m_PrenomUtilise
        End Get
        Set(ByVal value As String)
            m_PrenomUtilise = value
        End Set
    End Property
    Public Property Prenom() As String
        Get
            Return m_Prenom
        End Get
        Set(ByVal value As String)
            m_Prenom = value
        End Set
    End Property
    Private m_CP As String
    Public Property CP() As String
        Get
            Return m_CP
        End Get
        Set(ByVal value As String)
            m_CP = value
        End Set
    End Property
    Private m_ID As String
    Public Property ID() As String
        Get
            Return m_ID
        End Get
        Set(ByVal value As String)
            m_ID = value
        End Set
    End Property

    Dim m_Dnaiss As String
    Dim m_Sexe As String
    ''' <summary>
    ''' Only nom, prenom, cp, id and fcNom are required, and the other values default to empty
    ''' strings. The parameter order differs from the field order: dnaiss comes after PrenomUtilise,
    ''' and the sex is passed as dsexe.
    ''' </summary>
    Sub New(nom As String, prenom As String, cp As String, id As String, fcNom As String, Optional NomNaissance As String = "", Optional PrenomUtilise As String = "", Optional dnaiss As String = "", Optional dsexe As String = "")
        m_Nom = nom
        m_Prenom = prenom
        m_Dnaiss = dnaiss
        m_CP = cp
        m_ID = id
        m_FCnom = fcNom
        m_NomNaissance = NomNaissance
        m_PrenomUtilise = PrenomUtilise
        m_Sexe = dsexe
    End Sub
End Class
#End Region
Partial Class OrdoStruct
    Inherits System.Windows.Forms.UserControl

    Public Delegate Sub OrdoEstModifieeEventHandler(Sender As Object, e As EventArgs)
    Public Delegate Sub PoidsOuTailleModifiesEventHandler(Sender As Object, e As EventArgs)
    Public Delegate Sub RevenirEnModeNormalEventHandler(Sender As Object, e As EventArgs)

    ''' <summary>
    ''' Keeps the DMP checkbox visible exactly when the ePrescription checkbox is visible.
    ''' </summary>
    Private Sub CheckBox_ePrescription_VisibleChanged(sender As Object, e As EventArgs) Handles CheckBox_ePrescription.VisibleChanged
        If CheckBox_ePrescription.Visible Then
            CheckBox_DMP.Visible = True
        Else
            CheckBox_DMP.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' The dialog asks for TSO details if at least one prescription line has FlgTSO set, and the
    ''' loop stops at the first such line. After the modal dialog closes, a null choice clears the
    ''' pharmacy. Otherwise the raison sociale is stored both here and in
    ''' OrdoStruct_Renamed.pharmacie, then shown in the label.
    ''' </summary>
    Private Sub Button_pharmacie_Click(sender As Object, e As EventArgs) Handles Button_pharmacie.Click
        Dim format_TSO = False
        For I As Integer = 0 To BCB_Ordonnance.BCB_LigneOrdonnance.Length - 1
            If BCB_Ordonnance.BCB_LigneOrdonnance(I).FlgTSO = True Then
                format_TSO = True
                Exit For
            End If
        Next
        Dim callform = New pharmacieOrdonnanceTSO With {
            .pourTSO = format_TSO
        }
        callform.ShowDialog()
        ' Nothing when the dialog was cancelled or closed without OK; otherwise a directory entry,
        ' either looked up or built from free text.
        Dim dest As DMPLibrary.Tools.CDAReader.annuaireSante = callform.pharmacieHabilitee
        If dest Is Nothing Then
            pharmacieHabilitee = ""
            OrdoStruct_Renamed.pharmacie = ""
        Else
            pharmacieHabilitee = dest.raisonSociale
            OrdoStruct_Renamed.pharmacie = pharmacieHabilitee
        End If
        Label_pharmacieHabilitee.Text = pharmacieHabilitee
    End Sub

    ''' <summary>
    ''' Any step that yields no result ends the send quietly before anything goes out: an empty file
    ''' path, no recipient, the patient not selected, no Alimentation, or no attachment.
    ''' </summary>
    Private Sub btMsSante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMsSante.Click
        CType(ParentForm, Form4ord).RecupererOrdostruct()
        Dim cheminOrdo As String = imp_ordo_fichier()
        If cheminOrdo.Length = 0 Then Return

        ' g_PDFprint is true only while direct_print runs and is cleared right after it.
        g_PDFprint = True
        direct_print("", cheminOrdo)
        g_PDFprint = False
        Dim dest = destinataireMsSante.recupererDestinataireMsSante("57833-6", True, "")
        If dest Is Nothing Then Return
        ' The DMP patient (identity, INS) is the prescription's: the record screen selects it only with INSi on.
        If Not DMP.dmpInterface.selectionnerPatientDMP(identgene, False) Then Return
        ' This table id and prescription number pair is reused below to read the previous version
        ' and to record the sent document.
        DMP.dmp.setDMPParameter("idTableDocument", CStr(20))
        DMP.dmp.setDMPParameter("idDocumentDansTable", CStr(OrdonnanceEnCours.NumOrdo))
        Dim dateAlim = DateTime.UtcNow
        Dim alim As Alimentation = creerAlim(dateAlim, "57833-6", False)
        If alim Is Nothing Then
            Return
        End If

        Dim iDMI = DMP.dmpInterface.getInfosDocumentMssante(CStr(20), CStr(OrdonnanceEnCours.NumOrdo))

        Dim nbVersion = iDMI.version
        ' A first send is version 1. If a version already exists, the new one is one higher and
        ' refers to the earlier instance by the prescription number; for example, version 2 on
        ' record gives numeroVersion 3.
        alim.numeroVersion = 1
        If nbVersion > 0 Then
            alim.numeroVersion = nbVersion + 1
            alim.ancienneInstanceDocumentId = CStr(OrdonnanceEnCours.NumOrdo)
        End If


        ' The CDA document is built from the temporary PDF with the same timestamp as the
        ' Alimentation and then turned into an attachment; a null attachment stops the send.
        Dim cda = alim.loadCDADocument(cheminImpressionPdfTemporaire, dateAlim, Nothing, True)

        Dim pj = accesMSSante.creerPjDeCDA(cda, alim, dateAlim)
        If pj Is Nothing Then
            Return
        End If

        ' The attachment name is yyyyMMdd_type_NAME_firstname.pdf, with the recipient's document
        ' type display name cut to 40 characters. Left returns the whole string when it is shorter
        ' than that.
        Dim nomPdfPJ As String = Date.Now.ToString("yyyyMMdd") & "_" & Microsoft.VisualBasic.Left(dest.typeDocRole.displayName, 40) & "_" & structures_publiques_dmp.nom.ToUpper & "_" & structures_publiques_dmp.prenom & ".pdf"
        ' The subject reuses the same truncated type and the upper-cased name, starts with the
        ' XDM/1.0/DDM+ marker and ends with Date_Naissance.
        Dim sujet As String = "XDM/1.0/DDM+" & Microsoft.VisualBasic.Left(dest.typeDocRole.displayName, 40) & " " & structures_publiques_dmp.nom.ToUpper & " " & structures_publiques_dmp.prenom & " " & Date_Naissance

        Sleep(1500)

        ' The PDF is read in full into a byte array and the stream is closed. The message then
        ' carries two attachments, the PDF first and the CDA-derived piece second.
        Dim myfile As FileStream = File.Open(cheminImpressionPdfTemporaire, FileMode.Open)
        Dim Objpj As New accesMSSante.pieceJointe()
        Objpj.nomPiece = nomPdfPJ
        Objpj.type = "application/pdf"
        Objpj.contenu = StreamUtil.GetBytesFromStream(myfile)
        myfile.Close()
        Dim listePJ As New List(Of accesMSSante.pieceJointe)
        listePJ.Add(Objpj)
        listePJ.Add(pj)

        ' On success, the list entry uses the same timestamp, table id and prescription number as
        ' the Alimentation. Either way, the outcome is reported to the user in a message box.
        If accesMSSante.envoyerPJVersMsSante(CInt(G_IdentUser), dest.typeDocRole.code, dest.destinataire,
        sujet, listePJ, dest.accuseReception, "", "", False) Then
            'Alimenter la liste des documents MSS
            teleservices_lib_dmp.ajouterDocumentMsSante(dateAlim, CStr(20), CStr(OrdonnanceEnCours.NumOrdo),
            dest.destinataire, sujet)
            MsgBox("Message Envoyé")
        Else
            MsgBox("Impossible d'envoyer le message" & ControlChars.NewLine & "Voir les logs pour plus d'informations")
        End If

    End Sub
    ''' <summary>
    ''' Restores the type panel's column widths to 100 and 17, the same pair the prescriber panel
    ''' uses.
    ''' </summary>
    Private Sub cmbOrdoType_DropDownClosed(sender As Object, e As EventArgs) Handles cmbOrdoType.DropDownClosed
        TLP_OrdoType.ColumnStyles(0).Width = 100
        TLP_OrdoType.ColumnStyles(1).Width = 17
    End Sub

    ''' <summary>
    ''' Focuses the combo and opens its list, as if its arrow had been clicked.
    ''' </summary>
    Private Sub BtOrdoType_Click(sender As Object, e As EventArgs) Handles BtOrdoType.Click
        cmbOrdoType.Focus()
        cmbOrdoType.DroppedDown = True
    End Sub

    Private Sub cmbOrdoType_MouseLeave(sender As Object, e As EventArgs) Handles cmbOrdoType.MouseLeave
        TLP_OrdoType.ColumnStyles(0).Width = 100
        TLP_OrdoType.ColumnStyles(1).Width = 17
    End Sub

    ''' <summary>
    ''' Opens the prescriber list the same way as the type button does.
    ''' </summary>
    Private Sub BtPrescripteur_Click(sender As Object, e As EventArgs) Handles BtPrescripteur.Click
        cmbPresc.Focus()
        cmbPresc.DroppedDown = True
    End Sub
    Private Sub cmbPresc_MouseLeave(sender As Object, e As EventArgs) Handles cmbPresc.MouseLeave
        TLB_Prescripteur.ColumnStyles(0).Width = 100
        TLB_Prescripteur.ColumnStyles(1).Width = 17

    End Sub
    Private Sub cmbPresc_DropDownClosed(sender As Object, e As EventArgs) Handles cmbPresc.DropDownClosed
        TLB_Prescripteur.ColumnStyles(0).Width = 100
        TLB_Prescripteur.ColumnStyles(1).Width = 17
    End Sub

    ''' <summary>
    ''' Opening the prescriber list clears the selection, squeezes the first column to 1 and widens
    ''' the second to the panel's full width. Closing the list, leaving the control or moving the
    ''' mouse out restores 100 and 17.
    ''' </summary>
    Private Sub cmbPresc_DropDown(sender As Object, e As EventArgs) Handles cmbPresc.DropDown
        cmbPresc.SelectedIndex = -1
        TLB_Prescripteur.ColumnStyles(0).Width = 1
        TLB_Prescripteur.ColumnStyles(1).Width = TLB_Prescripteur.Width
    End Sub
    Private Sub cmbPresc_Leave(sender As Object, e As EventArgs) Handles cmbPresc.Leave
        TLB_Prescripteur.ColumnStyles(0).Width = 100
        TLB_Prescripteur.ColumnStyles(1).Width = 17
    End Sub

    ''' <summary>
    ''' Menu items are matched by their control Name, so renaming an item stops its action. Config
    ''' sets the shared tableorigine and vtb_tableorigine before the modal Formexam opens, and shows
    ''' a wait cursor until it closes.
    ''' </summary>
    Private Sub Ctxm_ordotype_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles Ctxm_ordotype.ItemClicked
        Select Case e.ClickedItem.Name
            Case "MenuItem_Save"
                btnEnrOT.PerformClick()
            Case "MenuItem_Del"
                EffacerOrdoType()
            Case "MenuItem_Config"
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                tableorigine = "comboexamenStr"
                vtb_tableorigine = vtb_comboexamen
                Formexam.ShowDialog()
                Windows.Forms.Cursor.Current = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Save follows the save button's enabled state. Delete is disabled while the button still
    ''' shows the caption "Ordonnance Type".
    ''' </summary>
    Private Sub Ctxm_ordotype_Opening(sender As Object, e As CancelEventArgs) Handles Ctxm_ordotype.Opening
        MenuItem_Save.Enabled = btnEnrOT.Enabled
        If BtOrdoType.Text = "Ordonnance Type" Then
            MenuItem_Del.Enabled = False
        Else
            MenuItem_Del.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' A typed double quote (code 34) becomes an apostrophe (39), and a NUL character is swallowed.
    ''' Control keys pass through without any search.
    ''' </summary>
    Private Sub cmbOrdoType_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbOrdoType.KeyPress
        Dim code As Short = Asc(e.KeyChar)
        If code = 34 Then code = 39
        e.KeyChar = Chr(code)
        If code = 0 Then e.Handled = True
        If Char.IsControl(e.KeyChar) Then Return

        With cmbOrdoType
            Dim strSearch As String
            Dim lIndex As Integer

            ' The text before the caret plus the new character is looked up, exact match first and
            ' then prefix match. On a hit, the item is selected and the completed rest is
            ' highlighted, so the next key overwrites it. For example, text "Bil" with the caret
            ' at 3 and key "a" searches "Bila".
            strSearch = .Text.Substring(0, .SelectionStart) & e.KeyChar

            lIndex = .FindStringExact(strSearch)
            If lIndex = -1 Then lIndex = .FindString(strSearch)
            If lIndex > -1 Then
                .SelectedIndex = lIndex
                .SelectionStart = strSearch.Length
                .SelectionLength = .Text.Length - .SelectionStart
                e.Handled = True
            End If
        End With
    End Sub
    Private Sub cmbOrdoType_KeyUp(sender As Object, e As KeyEventArgs) Handles cmbOrdoType.KeyUp
        ' Reset to -1 on every key release in the type combo.
        vkeycombo = -1
    End Sub
End Class

''' <summary>
''' Un formulaire temporaire pour effectuer le choix de la pharmacie
''' </summary>
Public Class pharmacieOrdonnanceTSO
    ''' <summary>
    ''' Result of the dialog: it stays Nothing until OK is pressed, and Cancel sets it back to
    ''' Nothing.
    ''' </summary>
    Public pharmacieHabilitee As DMPLibrary.Tools.CDAReader.annuaireSante
    ''' <summary>
    ''' Set by the caller before ShowDialog; it decides whether the TSO fields are shown.
    ''' </summary>
    Public pourTSO As Boolean = False


    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        ' A name found in the directory returns its full entry. Any other text, including an empty
        ' one, becomes a new entry with only raisonSociale filled.
        If ePrescription.listeAdressesPharmacies.ContainsKey(ComboBox1.Text) Then
            ' Si la saisie n'est pas libre 
            pharmacieHabilitee = ePrescription.listeAdressesPharmacies(ComboBox1.Text)
        Else
            pharmacieHabilitee = New DMPLibrary.Tools.CDAReader.annuaireSante() With {
                    .raisonSociale = ComboBox1.Text
                }
        End If
        Close()
    End Sub

    ''' <summary>
    ''' The pharmacy list is loaded once and cached in ePrescription.listeAdressesPharmacies, and
    ''' its keys feed the combo's autocomplete. Without TSO the extra fields are hidden and tb2
    ''' moves up from 98 to 13. The combo is prefilled with the pharmacy currently shown on the
    ''' prescription control, and any error while reading it is ignored.
    ''' </summary>
    Private Sub pharmacieOrdonnanceTSO_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CenterToParent()
        ComboBox1.AutoCompleteCustomSource = New AutoCompleteStringCollection()
        If ePrescription.listeAdressesPharmacies Is Nothing Then
            ePrescription.listeAdressesPharmacies = ePrescription.chargerPharmacies()
        End If
        ComboBox1.AutoCompleteCustomSource.AddRange(ePrescription.listeAdressesPharmacies.Keys.ToArray())

        tb1.Visible = pourTSO
        tbObligatoire.Visible = pourTSO
        If pourTSO = False Then
            tb2.Top = 13
        Else
            tb2.Top = 98
        End If
        Try
            If Form4ord.Os.Label_pharmacieHabilitee.Text <> "" Then
                ComboBox1.Text = Form4ord.Os.Label_pharmacieHabilitee.Text
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clears the result so the caller treats the dialog as cancelled.
    ''' </summary>
    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        pharmacieHabilitee = Nothing
        Close()
    End Sub
End Class
