Option Strict Off
Option Explicit On

Imports DAO

''' <summary>
''' The patient list of the file screen (Form2) and what goes with the patient chosen: the menu
''' of the last files opened, the screens that need a patient, the family links, the new-file
''' mode and the agenda colours.
''' </summary>
Public Module LISTPATIENT

    Private Const NB_DERNIERS As Integer = 10

    ''' <summary>Notes the patient's file as the one open ([dossier] patient of the user ini).</summary>
    Public Sub dossier_accede()
        If Val(identgene) > 0 Then WritePrivateProfileString("dossier", "patient", Trim(identgene), Filenameini)
    End Sub

    ''' <summary>Puts the current patient first in the menu of the last files opened, and keeps that list in the user ini.</summary>
    Public Sub ixranix_list2()
        Try
            If Val(identgene) <= 0 Or Not is_form_load("Form2", False) Then Exit Sub
            Dim libelle As String = Trim(Trim(Form2.nom.Text) & " " & Trim(Form2.Prenom.Text))
            If libelle = "" Then Exit Sub
            Dim menu As ToolStripMenuItem = MDIForm1._menufichierlist_0
            For i As Integer = menu.DropDownItems.Count - 1 To 0 Step -1
                If CStr(menu.DropDownItems(i).Tag) = Trim(identgene) Then menu.DropDownItems.RemoveAt(i)
            Next
            Dim it As New ToolStripMenuItem(libelle)
            it.Tag = Trim(identgene)
            menu.DropDownItems.Insert(0, it)
            While menu.DropDownItems.Count > NB_DERNIERS
                menu.DropDownItems.RemoveAt(menu.DropDownItems.Count - 1)
            End While
            For i As Integer = 0 To NB_DERNIERS - 1
                If i < menu.DropDownItems.Count Then
                    WritePrivateProfileString("listpatient", "p" & i, menu.DropDownItems(i).Tag & "|" & menu.DropDownItems(i).Text, Filenameini)
                Else
                    WritePrivateProfileString("listpatient", "p" & i, Nothing, Filenameini)
                End If
            Next
        Catch ex As Exception
            Divers.Log("ixranix_list2 : " & ex.Message)
        End Try
    End Sub

    ''' <summary>Fills the menu of the last files opened from the user ini.</summary>
    Public Sub ixranix_list2load()
        Dim menu As ToolStripMenuItem = MDIForm1._menufichierlist_0
        menu.DropDownItems.Clear()
        For i As Integer = 0 To NB_DERNIERS - 1
            Dim buffer As String = Space(255)
            Dim n As Integer = GetPrivateProfileString("listpatient", "p" & i, "", buffer, 255, Filenameini)
            Dim valeur As String = Strings.Left(buffer, n)
            Dim p As Integer = InStr(valeur, "|")
            If p > 1 Then
                Dim it As New ToolStripMenuItem(Mid(valeur, p + 1))
                it.Tag = Strings.Left(valeur, p - 1)
                menu.DropDownItems.Add(it)
            End If
        Next
    End Sub

    ''' <summary>The screens, objects and files that need a patient are usable only while one is chosen.</summary>
    Public Sub griseobjet()
        Dim avecPatient As Boolean = Val(identgene) > 0
        Try
            For Each it As ToolStripItem In {MDIForm1._menuecran_0, MDIForm1._menuecran_1, MDIForm1._menuecran_2, MDIForm1._menuecran_3, MDIForm1._menuecran_4, MDIForm1._menuecran_5}
                it.Enabled = avecPatient
            Next
            MDIForm1._menu_3.Enabled = avecPatient
            MDIForm1._menu_5.Enabled = avecPatient
            For Each nom As String In {"consult", "ordo", "certif", "courrier", "cro", "corres", "bio"}
                ToolStripButton_Module.TSB_Button_enabled(MDIForm1.ToolStrip1, nom, avecPatient)
            Next
        Catch ex As Exception
            Divers.Log("griseobjet : " & ex.Message)
        End Try
    End Sub

    ''' <summary>After a save, what needs a patient is usable again.</summary>
    Public Sub degriseobjet()
        griseobjet()
    End Sub

    ''' <summary>
    ''' -1: no patient matches, the file screen is ready for a new file (creation allowed, the
    ''' patient's screens greyed); 0: back to the patient shown.
    ''' </summary>
    Public Sub newmode(ByVal l_mode As Integer)
        varnouveau = If(l_mode = -1, 1, 0)
        MDIForm1._menufichier_0.Enabled = (l_mode = -1) And controle_droit("Form2", "Création")
        If l_mode = -1 Then
            If MDIForm1.ToolStripStatusLabel3.Visible Then MDIForm1.ToolStripStatusLabel3.Text = ""
            For Each it As ToolStripItem In {MDIForm1._menuecran_0, MDIForm1._menuecran_1, MDIForm1._menuecran_2, MDIForm1._menuecran_3, MDIForm1._menuecran_4, MDIForm1._menuecran_5}
                it.Enabled = False
            Next
        Else
            griseobjet()
        End If
    End Sub

    ''' <summary>Shows the pregnancy and breast-feeding fields of a screen (their names hold Ameno or Allait) only when l_actif.</summary>
    Public Sub panel_Ameno(ByVal l_form As String, ByVal l_actif As Boolean)
        Dim f As Form = Nothing
        For Each o As Form In Application.OpenForms
            If o.Name = l_form Then f = o
        Next
        If f Is Nothing Then Exit Sub
        activerAmeno(f, l_actif)
    End Sub

    Private Sub activerAmeno(ByVal c As Control, ByVal l_actif As Boolean)
        For Each enfant As Control In c.Controls
            If enfant.Name.IndexOf("ameno", StringComparison.OrdinalIgnoreCase) >= 0 OrElse enfant.Name.IndexOf("allait", StringComparison.OrdinalIgnoreCase) >= 0 Then enfant.Enabled = l_actif
            If enfant.HasChildren Then activerAmeno(enfant, l_actif)
        Next
    End Sub

    ''' <summary>Selects the patient l_ident in the list (and shows it when l_visible).</summary>
    Public Sub pointlist(ByVal l_ident As String, ByVal l_visible As Boolean)
        Try
            Dim lv As ListView = Form2.ListViewVirtualMode
            For i As Integer = 0 To lv.Items.Count - 1
                If lv.Items(i).SubItems.Count > 4 AndAlso Trim(lv.Items(i).SubItems(4).Text) = Trim(l_ident) Then
                    lv.Items(i).Selected = True
                    lv.Items(i).Focused = True
                    If l_visible Then lv.EnsureVisible(i)
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            Divers.Log("pointlist : " & ex.Message)
        End Try
    End Sub

    ''' <summary>Shows, under the patient's file, the patients linked to him (famille_lien) with the kind of link.</summary>
    Public Sub loadliens()
        Try
            ' The links go into the panel's tree (its Ok and Modifier buttons stay).
            Dim tv As TreeView = Form2.TreeView1
            tv.Nodes.Clear()
            If Val(identgene) <= 0 Then Exit Sub
            Form2.Bt_liens.Enabled = True
            Dim rs As Recordset = mydb.OpenRecordset("select famille_lien.ident_d, patient.nom, patient.prenom, famille_type.libelle from (famille_lien inner join patient on famille_lien.ident_d = patient.identifiant) left join famille_type on famille_lien.code = famille_type.code where famille_lien.ident_o = " & Val(identgene) & " order by patient.nom", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            Do While Not rs.EOF
                tv.Nodes.Add(CStr(rs.Fields("ident_d").Value), Trim(fonctionsCommunes.videsinull(rs.Fields("libelle")) & " : " & fonctionsCommunes.videsinull(rs.Fields("nom")) & " " & fonctionsCommunes.videsinull(rs.Fields("prenom"))))
                rs.MoveNext()
            Loop
            rs.Close()
        Catch ex As Exception
            Divers.Log("loadliens : " & ex.Message)
        End Try
    End Sub

    ''' <summary>Ticks the long-term illness box of the file when the patient has entries in tld.</summary>
    Public Sub loadtldf2()
        Try
            If Val(identgene) <= 0 Then Exit Sub
            Dim rs As Recordset = mydb.OpenRecordset("select * from tld where identifiant = " & Val(identgene), RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            Form2.SSCheck_ald_tld.Checked = Not rs.EOF
            rs.Close()
        Catch ex As Exception
            Divers.Log("loadtldf2 : " & ex.Message)
        End Try
    End Sub

    ''' <summary>Redraws the row l_ligne of the list in agenda mode once its appointment changed.</summary>
    Public Sub MajFMagenda(ByVal l_ligne As Integer)
        Try
            Dim lv As ListView = Form2.ListViewVirtualMode
            If l_ligne >= 0 AndAlso l_ligne < lv.Items.Count Then lv.RedrawItems(l_ligne, l_ligne, False)
        Catch ex As Exception
            Divers.Log("MajFMagenda : " & ex.Message)
        End Try
    End Sub

    ''' <summary>The colour of a patient of the agenda list: his patient.couleur (empty when none).</summary>
    Public Function ColorListFMAG(ByVal l_ident As String) As String
        Try
            If Val(l_ident) <= 0 Then Return ""
            Dim rs As Recordset = mydb.OpenRecordset("select couleur from patient where identifiant = " & Val(l_ident), RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            Dim c As String = ""
            If Not rs.EOF Then c = Trim(fonctionsCommunes.videsinull(rs.Fields("couleur")))
            rs.Close()
            Return c
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Module
