' Edits a user's identity fields and access rights on a form. Rights are held as text with one
' line per right, six tab-separated fields per line, and a line feed after every line.
' load_treeview_droit turns that text into a tree of up to three levels under a "Droits" root, and
' save_treeview_droit walks the same levels to rebuild text in that format, so a saved string can
' be loaded again. modenouveau switches the form between create mode and edit mode, and
' lockedcontrol switches it between editable and read-only. pre_remp_ini fills the identity fields
' from the ini file named in Text_ini, and videcontrol clears every field and reloads the default
' rights.
Imports System.IO
Imports System.Drawing.Imaging
Imports IxraNix.AccessDB
Imports IxraNix.Cst_DLL
Imports System.Math

Partial Friend Class FormParamUsers
    Inherits System.Windows.Forms.Form

    Public WithEvents _SSCommand1_0 As System.Windows.Forms.Button
    Public WithEvents Text_AM As System.Windows.Forms.TextBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Text_spe As System.Windows.Forms.TextBox
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents _Option_barre_0 As System.Windows.Forms.RadioButton
    Public WithEvents _Option_barre_1 As System.Windows.Forms.RadioButton

#Region "Procédures publiques"
	'==>Paramétrer droits/ou pas d'accès en lecture seule
	Public Sub lockedcontrol(ByRef TF As Boolean)

		'Ecran principal
        Text_user.ReadOnly = TF
        Text_ident.ReadOnly = TF
        Text_AM.ReadOnly = TF
        Text_spe.ReadOnly = TF


        Text_RPPS.ReadOnly = TF

		'Ecran identité
        Text_nom.ReadOnly = TF
        Text_prenom.ReadOnly = TF

        bt_cps.Enabled = Not (TF)

		'Donne libre accès au TreeView de la partie saisie
        TreeView1.Enabled = Not (TF)

	End Sub

	'==>Mode création ou modifier d'un Utilisateur
	Public Sub modenouveau(ByRef TF As Boolean)
		' True sets the form up to create a user, with Combo_ini choosing where the identity comes
		' from; False sets it up to show an existing user, with the combo hidden.
		If TF = True Then
			bt_combo_ini.Visible = True
            bt_combo_ini.Enabled = True

            bt_combo_ini.Enabled = True


            bt_combo_ini.Enabled = True

            Combo_ini.Visible = True
            Combo_ini.Enabled = True
			Text_ini.ReadOnly = True
			bt_ini.Enabled = False

            ' The card button is enabled only when g_lecteur_vital is set and the "typelecteur"
            ' key in section "option" of Filenameini reads 0, which is also its value when the key
            ' is missing.
            If g_lecteur_vital And GetPrivateProfileInt("option", "typelecteur", 0, Filenameini) = 0 Then bt_cps.Enabled = True


			' The tree moves to the height of _SSCommand1_3 in create mode and to the height of
			' the hidden combo in edit mode.
			TreeView1.Top = _SSCommand1_3.Top

			Labelini.Visible = False
			Labelini2.Visible = True
            ' Runs the combo's handler so the fields match the entry already selected in the
            ' combo.
            Call Combo_ini_SelectedIndexChanged(Combo_ini, New System.EventArgs())
		Else
			Frame_option.Visible = False

            bt_combo_ini.Visible = False
            bt_combo_ini.Enabled = False
			bt_combo_ini.Text = "&Détails..."

            btpar.Visible = TF

            Combo_ini.Visible = False
            Combo_ini.Enabled = False
            TreeView1.Top = Combo_ini.Top
            Labelini2.Visible = False
            Labelini.Visible = True


            bt_cps.Enabled = False

            Label15.Visible = TF
		End If
	End Sub
	'==>Recup info ini pour remplir le bon champs sur le formulaire de creation
	'/!\Appel automatique lors du clique sur le combo
	Public Sub pre_remp_ini(ByRef l_iduser As String)

		Dim c_nom As String
		Dim c_pre As String
        Dim c_idendocpro As String
        Dim recup_taille As Integer

		Dim recup_info As String

        ' The buffer holds 255 spaces but only 250 is passed as its size, so the returned count is
        ' at most 250, and Left with that count drops the padding and the terminator.
        recup_info = Microsoft.VisualBasic.Space(255)
		recup_info = Microsoft.VisualBasic.Space(255)

		recup_taille = GetPrivateProfileString("licence", "nom", "error", recup_info, 250, Text_ini.Text)

		' "error" is the default value passed in, so getting it back means the key is missing and
		' the field is left empty.
		If Microsoft.VisualBasic.Left(recup_info, recup_taille) <> "error" Then
			c_nom = Microsoft.VisualBasic.Left(recup_info, recup_taille)
		Else
            c_nom = ""
		End If

		recup_info = Microsoft.VisualBasic.Space(255)

		recup_taille = GetPrivateProfileString("licence", "prenom", "error", recup_info, 250, Text_ini.Text)

		If Microsoft.VisualBasic.Left(recup_info, recup_taille) <> "error" Then
			c_pre = Microsoft.VisualBasic.Left(recup_info, recup_taille)
		Else
			c_pre = ""
		End If

		recup_info = Microsoft.VisualBasic.Space(255)

		recup_taille = GetPrivateProfileString("licence", "identdoc", "error", recup_info, 250, Text_ini.Text)


		If Microsoft.VisualBasic.Left(recup_info, recup_taille) <> "error" Then
			c_idendocpro = Microsoft.VisualBasic.Left(recup_info, recup_taille)
		Else
			c_idendocpro = ""
		End If

		' Any other combo text leaves every field as it is, even though the ini values have been
		' read.
		Select Case Combo_ini.Text
		Case "Nouvel utilisateur"

			Text_user.Text = ""
			Text_nom.Text = ""
            Text_prenom.Text = ""

			Text_ident.Text = ""

			Text_RPPS.Text = ""

		Case "Session en cours", "Autre fichier ini ..."
			Text_user.Text = c_nom
			Text_nom.Text = c_nom
			Text_prenom.Text = c_pre
			Text_ident.Text = c_idendocpro

			recup_info = Microsoft.VisualBasic.Space(255)
			' The default here is an empty string, so a missing RPPS key gives an empty field
			' without an "error" check.
			recup_taille = GetPrivateProfileString("licence", "RPPS", "", recup_info, 250, Text_ini.Text)
			Text_RPPS.Text = Microsoft.VisualBasic.Left(recup_info, recup_taille)

		End Select

	End Sub

	'==>Efface le contenu des champs en début de saisie
	Public Sub videcontrol()
		Text_user.Text = ""
        Text_ident.Text = ""
        Text_AM.Text = ""
        Text_spe.Text = ""

		Text_RPPS.Text = ""

		'Ecran identité
        Text_nom.Text = ""
		Text_prenom.Text = ""

		Text_ini.Text = ""

		Label_ident.Text = "/"

		Dim CR_nodes2 As String
        ' Reloading from Utilisateurs.droits_defaut() replaces whatever rights tree was shown
        ' before.
        CR_nodes2 = Utilisateurs.droits_defaut()
		load_treeview_droit(CR_nodes2)
	End Sub

    '==> von var en lettre
    Public Function lettre_ecran(ByRef l_lettre As String, ByRef l_ecran As String) As String
        Dim CR_ecran As String
        CR_ecran = ""
        If l_lettre <> "" Then
            Select Case l_lettre
                Case "u"
                    CR_ecran = "Utilisateur"
                Case "a"
                    CR_ecran = "Form2"
                Case "b"
                    CR_ecran = "Form3"
                Case "c"
                    CR_ecran = "Form4ord"
                Case "d"
                    CR_ecran = "Bio_Form"
                Case "e"
                    CR_ecran = "Form5cer"
                Case "f"
                    CR_ecran = "Form7cou"
                Case "g"
                    CR_ecran = "Form8cro"
                Case "h"
                    CR_ecran = "Form6cor"
                Case "i"
                    CR_ecran = "Formcptabilisation"
                Case "j"
                    CR_ecran = "FormFlash"

            End Select
        Else
            Select Case l_ecran
                Case "Utilisateur"
                    CR_ecran = "u"
                Case "Form2"
                    CR_ecran = "a"
                Case "Form3"
                    CR_ecran = "b"
                Case "Form4ord"
                    CR_ecran = "c"
                Case "Bio_Form"
                    CR_ecran = "d"
                Case "Form5cer"
                    CR_ecran = "e"
                Case "Form7cou"
                    CR_ecran = "f"
                Case "Form8cro"
                    CR_ecran = "g"
                Case "Form6cor"
                    CR_ecran = "h"
                Case "Formcptabilisation"
                    CR_ecran = "i"
                Case "FormFlash"
                    CR_ecran = "j"
            End Select
        End If
        lettre_ecran = CR_ecran
    End Function

	Public Sub load_treeview_droit(ByRef l_text1 As String)

        ' Any runtime error inside this method resumes at the next statement.
        On Error GoTo errorhand
		Dim pos As Integer

		Dim information As String
        information = ""
        Dim tpnoeud1 As Windows.Forms.TreeNode = Nothing
        Dim tpnoeud2 As Windows.Forms.TreeNode = Nothing
        Dim tpnoeud3 As Windows.Forms.TreeNode = Nothing
        Dim tpnoeud4 As Windows.Forms.TreeNode = Nothing

        ' The tree is rebuilt from scratch, and node 0 is always the "Droits" root whose children
        ' come from the text.
        TreeView1.Nodes.Clear()

        tpnoeud1 = TreeView1.Nodes.Add("Droits")
        tpnoeud1.Name = "n1"

        tpnoeud1.ImageIndex = 14
        tpnoeud1.SelectedImageIndex = 14

        ' Each pass takes off one line. For example, "1" & vbTab & "5" & vbTab & "Dossiers" &
        ' vbTab & "Utilisateur" & vbTab & "3" & vbTab & "4" & vbLf gives pos 18, information is
        ' the 17 characters before the line feed, and l_text1 becomes whatever follows.
        While l_text1 <> ""
            pos = InStr(l_text1, Chr(10))
            information = Microsoft.VisualBasic.Left(l_text1, pos - 1)

            l_text1 = Microsoft.VisualBasic.Right(l_text1, Microsoft.VisualBasic.Len(l_text1) - pos)

            ' A last line with no line feed after it gives pos 0, so this message is shown and the
            ' remaining rights are not loaded. save_treeview_droit ends its text with vbLf so that
            ' its own output does not hit this case.
            If pos = 0 Then
                MsgBox("Erreur lecture droits :" + Chr(10) + Chr(13) + Chr(10) + Chr(13) + "Vous devez reinitialiser les droits de cet utilisateur.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim tbdroit As String()
            Dim categorie As String
            ' The fields are: level code, id, displayed text, tag, image index and selected image
            ' index.
            tbdroit = Split(information, Chr(9))


            ' An "Administrateur" line at level "Utilisateur" whose image is not 12 is shown with image 17.
            If tbdroit(2) = "Administrateur" And tbdroit(3) = "Utilisateur" And tbdroit(4) <> 12 Then
                tbdroit(5) = "17"
                tbdroit(4) = "17"
            End If

            ' Level "1" adds a child of the root. A code starting with "0" adds a child of the
            ' last level-1 node, and any other code adds a child of the last level-0 node, so the
            ' lines must list each parent before its children.
            If tbdroit(0) = "1" Then
                categorie = "A"
                tpnoeud2 = tpnoeud1.Nodes.Add(tbdroit(2))
                ' The name stores the category letter, level code and id separated by commas, for
                ' example "A,1,5", and save_treeview_droit reads the level and id back from
                ' positions 1 and 2.
                tpnoeud2.Name = categorie & "," & tbdroit(0) & "," & tbdroit(1)
                tpnoeud2.Tag = tbdroit(3)
                tpnoeud2.ImageIndex = CInt(tbdroit(4))
                tpnoeud2.SelectedImageIndex = CInt(tbdroit(5))
            Else
                If Microsoft.VisualBasic.Left(tbdroit(0), 1) = "0" Then
                    categorie = "B"
                    tpnoeud3 = tpnoeud2.Nodes.Add(tbdroit(2))
                    tpnoeud3.Name = categorie & "," & tbdroit(0) & "," & tbdroit(1)
                    tpnoeud3.Tag = tbdroit(3)
                    tpnoeud3.ImageIndex = CInt(tbdroit(4))

                    tpnoeud3.SelectedImageIndex = CInt(tbdroit(5))
                Else
                    categorie = "C"
                    tpnoeud4 = tpnoeud3.Nodes.Add(tbdroit(2))
                    tpnoeud4.Name = categorie & "," & tbdroit(0) & "," & tbdroit(1)
                    tpnoeud4.Tag = tbdroit(3)
                    tpnoeud4.ImageIndex = CInt(tbdroit(4))

                    tpnoeud4.SelectedImageIndex = CInt(tbdroit(5))
                End If
            End If
        End While
        ' Only the root is expanded, so the second and third levels stay collapsed until the user
        ' opens them.
        TreeView1.Nodes.Item(0).Expand()
        Exit Sub
errorhand:
        Resume Next

	End Sub

	''' <summary>
	''' Rebuilds the rights text in the order load_treeview_droit reads it, parent before children.
	''' The root itself is not written; only its children and their children down to three levels.
	''' Each line is level, id, text, tag, image and selected image joined by tabs.
	''' </summary>
	Public Function save_treeview_droit() As String
		Dim CR_string As String
        CR_string = ""
		Dim cr_trans As String
        Dim cr_split As String()
		Dim i, j, k, l As Integer

        CR_string = ""
        For i = 0 To TreeView1.Nodes.Count - 1
            For j = 0 To TreeView1.Nodes.Item(i).Nodes.Count - 1
                cr_split = Split(TreeView1.Nodes.Item(i).Nodes.Item(j).Name, ",")
                cr_trans = cr_split(1)
                cr_trans &= vbTab & cr_split(2)
                cr_trans &= vbTab & TreeView1.Nodes.Item(i).Nodes.Item(j).Text
                cr_trans &= vbTab & TreeView1.Nodes.Item(i).Nodes.Item(j).Tag
                cr_trans &= vbTab & TreeView1.Nodes.Item(i).Nodes.Item(j).ImageIndex
                cr_trans &= vbTab & TreeView1.Nodes.Item(i).Nodes.Item(j).SelectedImageIndex
                ' Lines are joined with vbLf and no separator comes before the first line.
                If CR_string <> "" Then
                    CR_string &= vbLf & cr_trans
                Else CR_string = cr_trans
                End If
                For k = 0 To TreeView1.Nodes.Item(i).Nodes.Item(j).Nodes.Count - 1
                    cr_split = Split(TreeView1.Nodes.Item(i).Nodes.Item(j).Nodes.Item(k).Name, ",")
                    cr_trans = cr_split(1)
                    cr_trans &= vbTab & cr_split(2)
                    cr_trans &= vbTab & TreeView1.Nodes.Item(i).Nodes.Item(j).Nodes.Item(k).Text
                    cr_trans &= vbTab & TreeView1.Nodes.Item(i).Nodes.Item(j).Nodes.Item(k).Tag
                    cr_trans &= vbTab & TreeView1.Nodes.Item(i).Nodes.Item(j).Nodes.Item(k).ImageIndex
                    cr_trans &= vbTab & TreeView1.Nodes.Item(i).Nodes.Item(j).Nodes.Item(k).SelectedImageIndex
                    If CR_string <> "" Then
                        CR_string &= vbLf & cr_trans
                    Else CR_string = cr_trans
                    End If
                    For l = 0 To TreeView1.Nodes.Item(i).Nodes.Item(j).Nodes.Item(k).Nodes.Count - 1
                        cr_split = Split(TreeView1.Nodes.Item(i).Nodes.Item(j).Nodes.Item(k).Nodes.Item(l).Name, ",")
                        cr_trans = cr_split(1)
                        cr_trans &= vbTab & cr_split(2)
                        cr_trans &= vbTab & TreeView1.Nodes.Item(i).Nodes.Item(j).Nodes.Item(k).Nodes.Item(l).Text
                        cr_trans &= vbTab & TreeView1.Nodes.Item(i).Nodes.Item(j).Nodes.Item(k).Nodes.Item(l).Tag
                        cr_trans &= vbTab & TreeView1.Nodes.Item(i).Nodes.Item(j).Nodes.Item(k).Nodes.Item(l).ImageIndex
                        cr_trans &= vbTab & TreeView1.Nodes.Item(i).Nodes.Item(j).Nodes.Item(k).Nodes.Item(l).SelectedImageIndex
                        If CR_string <> "" Then
                            CR_string &= vbLf & cr_trans
                        Else CR_string = cr_trans
                        End If
                    Next
                Next
            Next

        Next
        ' The final vbLf gives the last line the line feed that load_treeview_droit needs to read
        ' it. An empty tree gives just vbLf.
        save_treeview_droit = CR_string & vbLf
    End Function

#End Region

End Class
