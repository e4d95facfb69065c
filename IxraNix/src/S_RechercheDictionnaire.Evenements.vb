' Event handlers for a dictionary search form. On load, the handler builds the result list columns
' and picks the category label and allowed content from Mode. It then fills in default search
' limits and removes tabs that do not apply. Finally it loads and displays the data and runs an
' initial search. The checkbox and dictionary-combo handlers write the user's choice to the INI
' file under section "RechDico" and rerun the search, unless m_NePasRechercher is set. The menu
' items forward to the matching button handlers. Both closing buttons save integrerCode and the
' interface state, then report through EstModifie whether the caller should treat the content as
' changed.
Option Strict Off
Option Explicit On

Imports QNX9.Common
Imports vidalapi_dotnet
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Friend Class S_RechercheDictionnaire
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Public WithEvents lblCateg As System.Windows.Forms.Label
	Public WithEvents btnMonter As System.Windows.Forms.Button
	Public WithEvents btnSupprimer As System.Windows.Forms.Button
	Public WithEvents btnAjouter As System.Windows.Forms.Button
	Public WithEvents SSTabCateg As System.Windows.Forms.TabControl
	Public WithEvents _SSTabCateg_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents _SSTabCateg_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents _SSTabCateg_TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents SSTabRech As System.Windows.Forms.TabControl
	Public WithEvents _SSTabRech_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents _SSTabRech_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents _lblRechDe_1 As System.Windows.Forms.Label
	Public WithEvents _lblDans_1 As System.Windows.Forms.Label
	Public WithEvents _SSTabRech_TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents _SSTabRech_TabPage3 As System.Windows.Forms.TabPage
	Public WithEvents cbAvecSupPat As System.Windows.Forms.CheckBox
	Public WithEvents _SSTabRech_TabPage4 As System.Windows.Forms.TabPage
	Public WithEvents cbAvecSupOrdo As System.Windows.Forms.CheckBox
	Public WithEvents tbRech As System.Windows.Forms.TextBox
	Public WithEvents cmbDico As System.Windows.Forms.ComboBox
	Public WithEvents lblRech As System.Windows.Forms.Label
	Public WithEvents btnDescendre As System.Windows.Forms.Button
	Public WithEvents ListeRecherche As System.Windows.Forms.ListView
#End Region

	''' <summary>
	''' Applies the shared colour settings to both the selection tree and the search result list, so
	''' they match the rest of the application.
	''' </summary>
	Private Sub colorform()
		Liste.BackColor = S_backcolorZS
		ListeRecherche.BackColor = S_backcolorZS
		
		Liste.ForeColor = S_forecolorZS
		ListeRecherche.ForeColor = S_forecolorZS
		
	End Sub

	''' <summary>
	''' Cancel still keeps the integrerCode choice and the interface layout, but skips enregistrer
	''' and sets EstModifie to False.
	''' </summary>
	Private Sub btnAnnuler_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAnnuler.Click

        integrerCode = cbIntegrerCode.Checked
        SauvegarderInterface()

        EstModifie = False
        Me.Close()
	End Sub
	
	''' <summary>
	''' enregistrer runs only when enregistre is set. Otherwise the button reads "OK" (see the end
	''' of Load). EstModifie becomes True in both cases.
	''' </summary>
	Private Sub btnEnregistrer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnEnregistrer.Click

        integrerCode = cbIntegrerCode.Checked
        If enregistre Then
            enregistrer()
        End If

        SauvegarderInterface()

        EstModifie = True
		Me.Close()
	End Sub
	
	''' <summary>
	''' The CheckState is stored as its integer value (0, 1 or 2) under key AvecSupprOrdo. While
	''' m_NePasRechercher is set, neither the INI write nor the search happens.
	''' </summary>
	Private Sub cbAvecSupOrdo_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbAvecSupOrdo.CheckStateChanged
		Dim lResult As Integer
		If m_NePasRechercher = True Then Exit Sub
		
		lResult = WritePrivateProfileString("RechDico", "AvecSupprOrdo", Trim(CStr(cbAvecSupOrdo.CheckState)), Ini)

        AfficherResultatRecherche()
		
	End Sub
	
	''' <summary>
	''' Same pattern as the prescription checkbox, stored under key AvecSupprPatient.
	''' </summary>
	Private Sub cbAvecSupPat_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbAvecSupPat.CheckStateChanged
		Dim lResult As Integer
		If m_NePasRechercher Then Exit Sub
		
		lResult = WritePrivateProfileString("RechDico", "AvecSupprPatient", Trim(CStr(cbAvecSupPat.CheckState)), Ini)

        AfficherResultatRecherche()
		
	End Sub
	
	Private Sub S_RechercheDictionnaire_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		
	End Sub
	
	''' <summary>
	''' Disposes the form as soon as it closes, so the instance cannot be shown again afterwards.
	''' </summary>
	Private Sub S_RechercheDictionnaire_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Me.Dispose()
	End Sub
	
	''' <summary>
	''' m_ChargementEC stays True for the whole setup and is cleared only after the data is loaded
	''' and positioned. Code that checks it can then tell setup apart from user actions.
	''' </summary>
	Private Sub S_RechercheDictionnaire_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Rs As DAO.Recordset
        m_ChargementEC = True

        savedel.loadsizeform(Me, "BCB_recherche_AnteStruct")


        ' Slot 0 of m_Donnees is left unused. The ID menu rejects any index <= 0, so real entries
        ' start at 1.
        ReDim m_Donnees(0)

        Dim newColumn As Object
        Dim newColumn_category As Object
        Dim newColumn_bcb As Object
        Dim newColumn_code As Object

        ' Six columns are added, and the last three have width 0, so they hold data without being
        ' visible. The label column takes what remains of the list width after subtracting 230.
        ' For example, a list 600 wide gives a label column 370 wide.
        newColumn = ListeRecherche.Columns.Add("")
        newColumn.text = "Libelle"
        newColumn.width = ListeRecherche.Width - 140 - 90
        newColumn_category = ListeRecherche.Columns.Add("")
        newColumn_category.text = "Base"
        newColumn_category.width = 70
        newColumn_code = ListeRecherche.Columns.Add("")
        newColumn_code.text = "Code"
        newColumn_code.width = 90
        newColumn_bcb = ListeRecherche.Columns.Add("")
        newColumn_bcb.text = "Type"
        newColumn_bcb.width = 0
        newColumn_bcb = ListeRecherche.Columns.Add("")
        newColumn_bcb.text = "Base Origine"
        newColumn_bcb.width = 0
        newColumn_bcb = ListeRecherche.Columns.Add("")
        newColumn_bcb.width = 0


        colorform()

        If Titre <> "" Then Me.Text = Titre
        ' A patient is required in every mode except 4. End stops the whole application, not just
        ' this form.
        If IdPatient <= 0 And Mode <> 4 Then
            MsgBox("ERREUR : Patient non défini dans S_RechercheDictionnaire")
            End
        End If

        ' Mode 1 reads its label and allowed content from s_Categorie. Modes 2 to 4 allow
        ' pathologies only, and mode 5 allows both. Any other mode is fatal.
        Select Case Mode
            Case 1
                Rs = db.OpenRecordset("select * from s_Categorie where id = " & IdCategorie, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                ' If no category row matches, the label and both flags stay at their previous
                ' values.
                If Rs.EOF Then
                Else
                    lblCateg.Text = Rs.Fields("libelle").Value
                    ' peutcontenir is a text field. Each kind is allowed when its keyword appears
                    ' anywhere in it, so "PATHOLOGIE,SUBSTANCE" enables both.
                    m_AvecPathologies = InStr(Rs.Fields("peutcontenir").Value, "PATHOLOGIE") <> 0
                    m_AvecSubstances = InStr(Rs.Fields("peutcontenir").Value, "SUBSTANCE") <> 0
                End If

            Case 2
                lblCateg.Text = "Pathologies liées à l'ordonnance"
                m_AvecPathologies = True
                m_AvecSubstances = False

            Case 3
                lblCateg.Text = "Pathologies liées à la prescription"
                m_AvecPathologies = True
                m_AvecSubstances = False

            Case 4
                lblCateg.Text = "Pathologies"
                m_AvecPathologies = True
                m_AvecSubstances = False
            Case 5
                lblCateg.Text = "Recherche de Nomenclature"
                m_AvecPathologies = True
                m_AvecSubstances = True
            Case Else
                MsgBox("ERREUR : Mauvaise définition du mode dans S_RechercheDictionnaire")
                End
        End Select

        ' Unset or non-positive limits fall back to defaults: 3 letters for BCB and Vidal, 1
        ' letter for the dictionary, and 1000 results at most.
        If MinLettreRechercheBCB <= 0 Then MinLettreRechercheBCB = 3
        If MinLettreRechercheVidal <= 0 Then MinLettreRechercheVidal = 3
        If MinLettreRechercheDictionnaire <= 0 Then MinLettreRechercheDictionnaire = 1

        If MaxResultatsRecherche <= 0 Then MaxResultatsRecherche = 1000


        ' Category TabPage2 survives only when both pathologies and substances are allowed, which
        ' is why each branch removes it.
        If Not m_AvecPathologies Then
            SSTabCateg.TabPages.Remove(_SSTabCateg_TabPage0)
            SSTabCateg.TabPages.Remove(_SSTabCateg_TabPage2)
        End If

        If Not m_AvecSubstances Then
            SSTabCateg.TabPages.Remove(_SSTabCateg_TabPage1)
            SSTabCateg.TabPages.Remove(_SSTabCateg_TabPage2)
        End If
        If AvecVidal = False Then
            SSTabRech.TabPages.Remove(_SSTabRech_TabPage1)
        End If
        If AvecBCB = False Then
            SSTabRech.TabPages.Remove(_SSTabRech_TabPage0)
        End If
        ' Search TabPage3 exists only in modes 2 and 3, and TabPage4 only in mode 3.
        If Mode <> 3 And Mode <> 2 Then
            SSTabRech.TabPages.Remove(_SSTabRech_TabPage3)
        End If
        If Mode <> 3 Then
            SSTabRech.TabPages.Remove(_SSTabRech_TabPage4)
        End If

        ' The labels, search zones and saved interface come first. The data is loaded and
        ' displayed after them, and the result list is positioned last.
        AfficherLibelleRecherche()
        AfficherZonesRecherche()
        ChargerInterface()


        ChargerDonnees()
        AfficherDonnees()

        PositionnerListeRecherche()

        m_ChargementEC = False

        ' The default search text is fully selected, so the user's first keystroke replaces it.
        tbRech.Text = DefautTexteRecherche
        tbRech.SelectionStart = 0
        tbRech.SelectionLength = Len(tbRech.Text)

        AfficherResultatRecherche()

        If enregistre = False Then btnEnregistrer.Text = "OK"
    End Sub
	
	
	
	''' <summary>
	''' The key combines the Tags of the selected category tab and search tab. The dictionary choice
	''' is therefore remembered separately for each pair, e.g. "ChoixDico_&lt;category
	''' tag&gt;_&lt;search tag&gt;".
	''' </summary>
	Private Sub cmbDico_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim lResult As Integer
		If m_NePasRechercher = True Then Exit Sub
		
		Dim entree As String = "ChoixDico_" & SSTabCateg.TabPages(SSTabCateg.SelectedIndex).Tag & "_" & SSTabRech.TabPages(SSTabRech.SelectedIndex).Tag
		
		lResult = WritePrivateProfileString("RechDico", entree, Trim(CStr(cmbDico.SelectedIndex)), Ini)

        AfficherResultatRecherche()

        ' Errors from focusing the text box are ignored, so the handler does not fail after the
        ' search has already run.
        On Error Resume Next

        tbRech.Focus()

    End Sub

    ''' <summary>
    ''' Context menu item that reuses the move-down button logic.
    ''' </summary>
    Public Sub mnucategDescendre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnucategDescendre.Click

        btnDescendre_Click1(btnDescendre, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' The part of the node Name from the third character onward is the index into m_Donnees. For
    ''' example, a Name ending in "12" after its two-character prefix gives entry 12. The handler
    ''' shows that entry's type, origin, classification, code and label.
    ''' </summary>
    Public Sub mnucategID_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnucategID.Click
        Dim item As TreeNode
        Dim iCle As Integer, sResultat As String
        item = Liste.SelectedNode
        sResultat = ""
        If item Is Nothing Then Exit Sub
        iCle = CInt(Mid(item.Name, 3))       '   N° dans la liste, la première partie de la key est la structure
        If iCle <= 0 Then Exit Sub

        sResultat = sResultat & "Type : " & m_Donnees(iCle).Type & vbNewLine
        sResultat = sResultat & "Origine : " & m_Donnees(iCle).BDM & vbNewLine
        sResultat = sResultat & "Classification : " & m_Donnees(iCle).Classification & vbNewLine
        sResultat = sResultat & "Code : " & m_Donnees(iCle).Code & vbNewLine
        sResultat = sResultat & "Libelle : " & m_Donnees(iCle).Libelle
        MsgBox(sResultat, MsgBoxStyle.Information, "Informations détaillées")

    End Sub

    ''' <summary>
    ''' Context menu item that reuses the move-up button logic.
    ''' </summary>
    Public Sub mnucategMonter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnucategMonter.Click
        btnMonter_Click(btnMonter, New System.EventArgs())

    End Sub

    ''' <summary>
    ''' Context menu item that reuses the delete button logic.
    ''' </summary>
    Public Sub mnucategSupprimer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnucategSupprimer.Click
        btnSupprimer_Click(btnSupprimer, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Context menu item that reuses the add button logic.
    ''' </summary>
    Public Sub mnuRechAjouter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRechAjouter.Click

        btnAjouter_Click1(btnAjouter, New System.EventArgs())

    End Sub

    Public Sub mnuRechID_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRechID.Click

    End Sub

    Public Sub mnuRechSupprimer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRechSupprimer.Click

    End Sub


    ''' <summary>
    ''' Unless searching is suppressed, the handler refreshes the label, the data view, the search
    ''' zones and the results for the newly selected category, in that order. SaveIndex is Static,
    ''' so it is initialised once from the first selected tab's Tag and then updated on each change.
    ''' </summary>
    Private Sub SSTabCateg_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTabCateg.SelectedIndexChanged
        Static SaveIndex As Short = SSTabCateg.TabPages(SSTabCateg.SelectedIndex).Tag

        If Not m_NePasRechercher Then
            AfficherLibelleRecherche()
            AfficherDonnees()
            AfficherZonesRecherche()
            AfficherResultatRecherche()
        End If

        SaveIndex = SSTabCateg.TabPages(SSTabCateg.SelectedIndex).Tag
    End Sub


End Class
