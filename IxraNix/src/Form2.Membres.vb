Option Strict Off
Option Explicit On

''' <summary>
''' Members of the patient record screen that its code uses and that stood nowhere: state fields
''' set by the constructor and the handlers, the lookup-list loaders, the duplicate check, the
''' agenda list mode and the record of who entered each physiological value.
''' </summary>
Partial Friend Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>Couleurs d'origine de la ligne de liste surlignée (index -1 : aucune).</summary>
    Public Structure type_row_color
        Public index As Integer
        Public backcolor As Color
        Public forecolor1 As Color
        Public forecolor2 As Color
        Public forecolor3 As Color
        Public forecolor4 As Color
        Public forecolor5 As Color
        Public forecolor6 As Color
    End Structure

    ''' <summary>
    ''' Auteur de chaque donnée physiologique (poids, taille, creat, dfg, allaitement, ameno...),
    ''' rangé dans patient.compAuteurPhysio sous la forme "champ=auteur;champ=auteur".
    ''' </summary>
    Public Structure type_comp_auteur
        Private auteurs As Dictionary(Of String, String)

        Public Sub decomp(ByVal l_txt As String)
            auteurs = New Dictionary(Of String, String)
            For Each l_part As String In Split(l_txt, ";")
                Dim l_pos As Integer = InStr(l_part, "=")
                If l_pos > 1 Then auteurs(Microsoft.VisualBasic.Left(l_part, l_pos - 1)) = Mid(l_part, l_pos + 1)
            Next
        End Sub

        Public Sub maj(ByVal l_champ As String, ByVal l_auteur As String)
            If auteurs Is Nothing Then auteurs = New Dictionary(Of String, String)
            auteurs(l_champ) = l_auteur
        End Sub

        Public Function comp() As String
            If auteurs Is Nothing Then Return ""
            Return String.Join(";", auteurs.Select(Function(p) p.Key & "=" & p.Value).ToArray())
        End Function
    End Structure

    Public chargee As Boolean
    Public my_Row_color As type_row_color
    Public compAuteurPhysio As type_comp_auteur
    Public identiteUtilise As String
    Public insUtilise As Boolean
    Private antearray() As Short
    Private l_enresize As Boolean
    Public l_saved As Boolean
    Private idPatINS As ArrayList
    Private sauveALD As Boolean
    Private initALD As Boolean
    Private utilisateursInterdits As ArrayList
    Private handlerAdded As Boolean
    Private RVISel As Integer
    Private listeCommentairesDispositifsMed As List(Of String)
    Private listeCommentairesDirectivesAnticipees As List(Of String)
    Private listeCommentairesStatutFonctionel As List(Of String)
    Private mycomboante As DAO.Recordset
    Private vzap As Short
    Private vartimer As Short
    Private vload As Short
    Private vantefocus As Object
    Private vdownup As Short
    Private vdpoint As Short
    Private vrowold As Integer
    Private Vrecord As Integer
    Private premsfoiscomboante As Short
    Private maxidf As Integer
    Private vtmpobjet As Short
    Private varsize As Integer
    Private utilisateurs As Object
    Private l_cip As Long
    Private l_ident As Object

    ''' <summary>Reports the author of a physiological value entered on this screen.</summary>
    Public Sub updateCompAuteurPhysio(ByVal l_champ As String)
        compAuteurPhysio.maj(l_champ, Trim(varconsultant))
    End Sub

    Public Function getCompAuteurPhysio() As String
        Return compAuteurPhysio.comp()
    End Function

    Public Sub loadCompAuteurPhysio(ByVal l_txt As String)
        compAuteurPhysio.decomp(l_txt)
    End Sub

    ''' <summary>
    ''' Voyant du mode modification : entrer dans un champ d'un dossier affiché n'est permis
    ''' qu'avec le droit de modification ; sans lui, le champ perd le focus.
    ''' </summary>
    Private Sub Check_Mode_Modif()
        If inloadform2 Then Exit Sub
        If Not controle_droit(Me.Name, "Modification") Then
            Me.ActiveControl = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Cherche un dossier de même nom et prénom (et même date de naissance si elle est donnée)
    ''' que celui en cours de saisie et prévient s'il en existe un.
    ''' </summary>
    Private Sub cherchedoublon(ByVal l_nom As String, ByVal l_prenom As String, ByVal l_dnaiss As String)
        Dim rs As DAO.Recordset
        Dim l_sql As String
        Dim l_liste As String = ""
        Dim qd As DAO.QueryDef
        l_sql = "PARAMETERS pNom Text, pPrenom Text, pDnaiss DateTime, pIdent Long; select nom, prenom, dnaiss, numdossier from patient where nom like pNom and prenom like pPrenom"
        If IsDate(l_dnaiss) Then l_sql = l_sql & " and dnaiss = pDnaiss"
        If Val(identgene) > 0 And varnouveau = 0 Then l_sql = l_sql & " and identifiant <> pIdent"
        qd = mydb.CreateQueryDef("", l_sql)
        qd.Parameters("pNom").Value = PrepaSQLaccents(Trim(l_nom))
        qd.Parameters("pPrenom").Value = PrepaSQLaccents(Trim(l_prenom))
        If IsDate(l_dnaiss) Then qd.Parameters("pDnaiss").Value = CDate(l_dnaiss)
        qd.Parameters("pIdent").Value = CLng(Val(identgene))
        rs = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            l_liste = l_liste & vbCrLf & Trim(videsinull(rs.Fields("nom")) & " " & videsinull(rs.Fields("prenom")))
            If IsDate(rs.Fields("dnaiss").Value) Then l_liste = l_liste & " né(e) le " & Format(rs.Fields("dnaiss").Value, "dd/MM/yyyy")
            l_liste = l_liste & " (dossier " & videsinull(rs.Fields("numdossier")) & ")"
            rs.MoveNext()
        Loop
        rs.Close()
        If l_liste <> "" Then MsgBox("Attention, ce patient a peut-être déjà un dossier :" & l_liste, MsgBoxStyle.Exclamation, "Doublon possible")
    End Sub

    ''' <summary>
    ''' Liste en mode agenda : la ligne du jour (patients du jour, situation, jour précédent et
    ''' suivant) remplace la ligne des boutons Nouveau / Modifier.
    ''' </summary>
    Private Sub ListViewVirtualMode_mode_agenda()
        g_listeag = True
        Call Choix_row_TLP0_4(True, False, True, False, True, True, True)
        If CStr(Labelag.Tag) = "" Then
            Labelag.Text = majfirst(Now.ToString("dddd, d MMMM yyyy"))
            Labelag.Tag = Now.ToString("dd/MM/yy")
        End If
    End Sub

    ''' <summary>Remplit un combo d'antécédents avec la colonne texte de sa table.</summary>
    Private Sub remplir_combo_table(ByVal l_combo As ComboBox, ByVal l_table As String)
        Dim ss As String = ""
        l_combo.Items.Clear()
        mycomboante = mydb.OpenRecordset(l_table, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        Do While Not mycomboante.EOF
            If Not IsDBNull(mycomboante.Fields("Texte").Value) Then ss = Trim(mycomboante.Fields("Texte").Value) Else ss = LSet("", Len(ss))
            l_combo.Items.Add(ss)
            mycomboante.MoveNext()
        Loop
        mycomboante.Close()
    End Sub

    Private Sub loadcomboante()
        remplir_combo_table(Comboantecedent, vtb_comboante)
    End Sub

    Private Sub loadcomboantechi()
        remplir_combo_table(Comboantechi, vtb_comboantechi)
    End Sub

    Private Sub loadcomboantefa()
        remplir_combo_table(Comboantefa, vtb_comboantefa)
    End Sub

    Private Sub loadcomboanteob()
        remplir_combo_table(Comboobste, vtb_comboanteob)
    End Sub

    Private Sub loadcomboantetrans()
        remplir_combo_table(Combotrans, vtb_comboantetrans)
    End Sub

    Private Sub loadcomboante5()
        remplir_combo_table(Comboante5, vtb_comboante5)
    End Sub

    ''' <summary>Remplit un combo avec les valeurs déjà saisies dans une colonne de patient.</summary>
    Private Sub remplir_combo_valeurs(ByVal l_combo As ComboBox, ByVal l_champ As String)
        Dim rs As DAO.Recordset
        l_combo.Items.Clear()
        rs = mydb.OpenRecordset("select distinct " & l_champ & " from patient where " & l_champ & " is not null order by " & l_champ, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            If Trim(videsinull(rs.Fields(0))) <> "" Then l_combo.Items.Add(Trim(rs.Fields(0).Value))
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    ''' <summary>Les professions déjà saisies.</summary>
    Private Sub loadcombopro()
        remplir_combo_valeurs(Combopro, "profession")
    End Sub

    ''' <summary>Les valeurs déjà saisies de la zone libre idx (patient.free0 à free3).</summary>
    Private Sub loadcombofree(ByVal idx As Integer)
        Select Case idx
            Case 0 : remplir_combo_valeurs(_combo_free_0, "free0")
            Case 1 : remplir_combo_valeurs(_combo_free_1, "free1")
            Case 2 : remplir_combo_valeurs(_combo_free_2, "free2")
            Case 3 : remplir_combo_valeurs(_combo_free_3, "free3")
        End Select
    End Sub

    ''' <summary>Lance la recherche multicritère composée dans Grid2.</summary>
    Private Sub Btepirechercher_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Btepirechercher.Click
        rechepidemiologie()
    End Sub

    ''' <summary>Supprime la recherche enregistrée choisie dans Listrecherchetype.</summary>
    Private Sub btsup_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles btsup.Click
        If Listrecherchetype.SelectedIndex < 0 Then Exit Sub
        Dim l_vd As ValueDescriptionPair = CType(Listrecherchetype.SelectedItem, ValueDescriptionPair)
        If MsgBox("Supprimer la recherche """ & l_vd.Description & """ ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Recherche") <> MsgBoxResult.Yes Then Exit Sub
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pId Long; delete from " & vtb_recherchetype & " where identrecherche = pId")
        qd.Parameters("pId").Value = CLng(Val(l_vd.Value))
        qd.Execute()
        loadrecherchetype("")
    End Sub

    ''' <summary>Liste des praticiens associés aux soins du patient (table medtraitant) ; le
    ''' médecin traitant déclaré (convention TRT) est sur fond rose.</summary>
    Public Sub Loadlistmedtrait()
        Dim rs As DAO.Recordset
        Dim itm As ListViewItem
        ListView1.Items.Clear()
        If Val(identgene) = 0 Then Exit Sub
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pIdent Long; select medtraitant.*, confrere.nom, confrere.prenom, specialites.specialite from (medtraitant inner join confrere on medtraitant.identconfrere = confrere.identconfrere) left join specialites on confrere.identspe = specialites.identspe where medtraitant.identgene = pIdent")
        qd.Parameters("pIdent").Value = CLng(Val(identgene))
        rs = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            itm = ListView1.Items.Add(Trim(videsinull(rs.Fields("nom")) & " " & videsinull(rs.Fields("prenom"))))
            itm.SubItems.Add(videsinull(rs.Fields("specialite")))
            itm.SubItems.Add(CStr(rs.Fields("identconfrere").Value))
            itm.SubItems.Add(CStr(rs.Fields("identconfrere").Value))
            If Not IsDBNull(rs.Fields("color").Value) Then itm.ForeColor = ColorTranslator.FromOle(rs.Fields("color").Value)
            If videsinull(rs.Fields("convention")) = "TRT" Then
                itm.BackColor = Color.Pink
                itm.ImageIndex = 1
            Else
                itm.ImageIndex = 2
            End If
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    ''' <summary>Ctrl+V colle le texte seul, sans sa mise en forme.</summary>
    Private Sub PreventFormattingPaste(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim rtf As Object = sender
        If e.Control AndAlso e.KeyCode = Keys.V Then
            e.SuppressKeyPress = True
            rtf.SelectedText = Clipboard.GetText(TextDataFormat.Text)
        End If
    End Sub

    ''' <summary>Demande une date (FormMSG_C) ; une réponse qui n'est pas une date garde l'ancienne
    ''' valeur.</summary>
    Private Sub inputMSG_D(ByVal l_label As String, ByVal l_defaut As String, ByVal l_titre As String, ByVal l_type As Integer)
        inputMSG_C(l_label, l_defaut, "", False, l_titre, "", Me)
        If v_type_MSG_C.MSG_C_name <> "" And Not IsDate(v_type_MSG_C.MSG_C_name) Then
            MsgBox("""" & v_type_MSG_C.MSG_C_name & """ n'est pas une date.", MsgBoxStyle.Exclamation, l_titre)
            v_type_MSG_C.MSG_C_name = l_defaut
        End If
    End Sub

    ''' <summary>Ecran ALD en mode HAS : les zones d'ALD repartent vides pour le dossier affiché.</summary>
    Private Sub initEcranALD()
        For Each l_ctrl As Control In TLP_ALD.Controls
            If TypeOf l_ctrl Is TextBox Or TypeOf l_ctrl Is ComboBox Then l_ctrl.Text = ""
        Next
        initALD = True
        sauveALD = False
    End Sub

    ''' <summary>Lance en tâche de fond la recherche des derniers documents du DMP du patient.</summary>
    Private Sub rechercherDerniersDocumentsDMP()
        DMP.RechercheDocumentsDMP.rechercheDerniersDocumentsDMPAsynchrone()
    End Sub

    ''' <summary>Code INSEE du lieu de naissance, pris dans la liste des communes.</summary>
    Private Sub rafraichirCodeInsee()
        Dim l_ville As String = UCase(Trim(lnaiss.Text))
        If l_ville <> "" AndAlso structures_publiques_generales.liste_villes_nf.ContainsKey(l_ville) Then
            TextBox_INSEE.Text = structures_publiques_generales.liste_villes_nf(l_ville)
        End If
    End Sub

    ''' <summary>Statut du DMP du patient et autorisation du praticien, tels que lus sur le DMP.</summary>
    Private Sub PictureBox_DMP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox_DMP.Click
        If Not g_DMP Then Exit Sub
        Dim f As New DMP.frmStatutDMP
        f.infosdmp = DMP.dmpInterface.statutDMP
        f.ShowDialog()
    End Sub

    ''' <summary>VSM entrant : les documents du DMP du patient, à intégrer à son dossier.</summary>
    Private Sub PictureBox_VSMIn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox_VSMIn.Click
        integrerVSM(True, 0)
    End Sub

    ''' <summary>VSM sortant : la synthèse médicale du patient envoyée à son DMP.</summary>
    Private Sub PictureBox_VSMOut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox_VSMOut.Click
        PictureBox2_Click(sender, e)
    End Sub

    ''' <summary>Intégrer le VSM : recherche les derniers documents du DMP du patient.</summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs)
        rechercherDerniersDocumentsDMP()
    End Sub

    ''' <summary>Envoie au DMP la synthèse médicale (VSM) du patient, avec ses mesures.</summary>
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim l_interface As New Interface_teleservices_dossier_patient_entree
        l_interface.EnvoyerVSM_DMP_Patient(identgene)
    End Sub

    Public mem_sexe As Short
    Private nbs_ico_vue_new As Short
    Private v_nbs_icone_new As Short
    Private vtld As RichTextBox

    Private Sub AddClickHandlers(ctrl As Control)
        AddHandler ctrl.MouseDown, AddressOf GlobalMouseDown
        For Each c As Control In ctrl.Controls
            AddClickHandlers(c)
        Next
    End Sub

    ''' <summary>A click outside an open overlay panel (phone numbers, links, free fields,
    ''' identity traits, transmission choices) closes it.</summary>
    Private Sub GlobalMouseDown(sender As Object, e As MouseEventArgs)
        Dim l_ctrl As Control = CType(sender, Control)
        For Each l_panel As Control In New Control() {Panel_phone, Panel_liens, Panel_Free, Panel_identite, CheckedListBox_trans}
            If l_panel.Visible AndAlso Not (l_ctrl Is l_panel OrElse l_panel.Contains(l_ctrl)) Then l_panel.Visible = False
        Next
    End Sub

    ''' <summary>State of the national health identity (INS) of the record shown.</summary>
    Public Sub loadINS()
        insUtilise = (Trim(TextBox_INS.Text) <> "")
        PictureBox_INS.Visible = g_INSI
        ToolTip1.SetToolTip(PictureBox_INS, IIf(insUtilise, "INS : " & TextBox_INS.Text, "Pas d'INS"))
    End Sub

    ''' <summary>The INS picture shows the INS summary of the record (or that it has none).</summary>
    Private Sub PictureBox_INS_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox_INS.MouseDown
        Teleservices.accesINS.afficheRecapINS(identgene, dnaiss.Text)
    End Sub

    ''' <summary>A field of the record was edited: the record is marked as modified (Tag 1, which
    ''' savefichedescriptive and the closing read) and can be saved (savedel greys these again after a
    ''' save). While the form is made or the list is shown (column 3 of TLP0 open) the fields are being
    ''' filled, not edited.</summary>
    Public Sub change()
        If TLP0.ColumnStyles.Count < 4 OrElse TLP0.ColumnStyles(3).Width <> 0 Then Exit Sub
        Me.Tag = 1
        MDIForm1._menufichier_2.Enabled = True
        BTenregistrer2.Enabled = True
        ToolStripButton_Module.TSB_Button_enabled(My.Forms.MDIForm1.ToolStrip1, "enregistrer", True)
    End Sub

    ''' <summary>Sends a navigation key (its Windows key code) to the control that has the focus, as
    ''' AnteStruct's envoi_touche does through user32, which does not load here.</summary>
    Private Sub envoi_touche(ByRef t As Integer)
        Select Case t
            Case 13 : SendKeys.Send("{ENTER}")
            Case 33 : SendKeys.Send("{PGUP}")
            Case 34 : SendKeys.Send("{PGDN}")
            Case 35 : SendKeys.Send("{END}")
            Case 36 : SendKeys.Send("{HOME}")
            Case 38 : SendKeys.Send("{UP}")
            Case 40 : SendKeys.Send("{DOWN}")
        End Select
    End Sub

    ''' <summary>The identity traits as saved, kept in the Tags that savedel compares with the fields to
    ''' see whether a qualified identity was changed.</summary>
    Public Sub rafraichitTags()
        For Each l_champ As Control In New Control() {TextBox_prenoms, nomjf, lnaiss, dnaiss}
            l_champ.Tag = l_champ.Text
        Next
        mem_sexe = IIf(masculin.Checked, 1, IIf(feminin.Checked, 2, 0))
    End Sub

    ''' <summary>The INS button after a change of the identity.</summary>
    Public Sub rafraichirBtnINS()
        loadINS()
    End Sub

    ''' <summary>The border of panel_new_liste (panel_new_liste_Resize). Mono makes the panel's window anew
    ''' when its border changes; made inside a layout pass, the pass then reaches the destroyed child
    ''' windows, so the change waits for the end of the pass.</summary>
    Private Sub bordure_panel_new_liste(ByVal l_style As BorderStyle)
        If panel_new_liste.BorderStyle = l_style Then Exit Sub
        If Me.IsHandleCreated Then
            Me.BeginInvoke(Sub() panel_new_liste.BorderStyle = l_style)
        Else
            panel_new_liste.BorderStyle = l_style
        End If
    End Sub

End Class
