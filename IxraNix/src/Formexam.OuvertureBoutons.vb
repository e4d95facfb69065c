Option Strict Off
Option Explicit On

''' <summary>
''' Members of the exams / typed texts screen that its code calls and that stood nowhere: the
''' opening on the table chosen by the caller (tableorigine / vtb_tableorigine), the new, save,
''' cancel and delete buttons and the title marker of the two tick boxes.
''' </summary>
Partial Friend Class Formexam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load sets gl_inload around its setup so that handlers which check it do not count filled-in
    ''' values as edits. Any tableorigine other than "tld" or "comboconsultype" gets the "Examens"
    ''' title. Prescription controls are shown only for "comboexamen" and "frmOrdoStructAjout".
    ''' </summary>
    Private Sub Formexam_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        gl_inload = True
        ' l_tld starts on text2, so the formatting buttons and the context menu act on the first
        ' box until text6 is clicked.
        l_tld = text2
        Select Case tableorigine
            Case "tld"
                Me.Text = "Traitements de longue durée"
            Case "comboconsultype"
                Me.Text = "Consultations types"
            Case Else
                Me.Text = "Examens"
        End Select
        Label3.Text = Me.Text
        text0.Text = Trim(Form2.nom.Text & " " & Form2.Prenom.Text)
        ' The prescription parts (second text, type, lists of prescriptions and dosages) belong to
        ' the exams of the prescription screen only.
        Dim l_ordo As Boolean = (tableorigine = "comboexamen" Or tableorigine = "frmOrdoStructAjout")
        SSCheck_ald_tld.Visible = l_ordo
        Frame3d3.Visible = l_ordo
        TLP_Combo_presc.Visible = l_ordo
        TLP_Combo_Poso.Visible = l_ordo
        LabelTypepresc.Visible = l_ordo
        ComboTypepresc.Visible = l_ordo
        LabelTypeSearch.Visible = l_ordo
        ComboTypeSearch.Visible = l_ordo
        Btcopieordo.Visible = l_ordo
        Check1.Visible = l_ordo
        ' Choix_row_TLP gives the first TLP0 row a height of 52 only for "tld", and collapses it
        ' to 0 otherwise.
        Choix_row_TLP(tableorigine = "tld")
        BTnouvelexam.Enabled = True
        BTenregistrexam.Enabled = False
        BTannulexam.Enabled = False
        loadlists()
        If List1.Items.Count > 0 Then List1.SelectedIndex = 0
        ' varsauve is cleared after the list is filled and the first entry is selected, so opening
        ' the form is not taken as an unsaved change.
        varsauve = False
        gl_inload = False
    End Sub

    ''' <summary>Writes the state of the two tick boxes as the title's last character: "*" none,
    ''' "°" both, "²" only SSCheck2, nothing for SSCheck1 alone.</summary>
    Private Sub gere_exposant()
        Dim l_titre As String = Text1.Text
        ' An existing marker is stripped first so markers never pile up. For example, "Radio*"
        ' with both boxes ticked becomes "Radio°".
        Select Case Microsoft.VisualBasic.Right(l_titre, 1)
            Case "*", "°", "²"
                l_titre = Microsoft.VisualBasic.Left(l_titre, Len(l_titre) - 1)
        End Select
        ' If only a marker was left, Exit Sub leaves Text1 untouched, so a lone "*" stays as it
        ' is.
        If l_titre = "" Then Exit Sub
        If Not SSCheck1.Checked And Not SSCheck2.Checked Then
            l_titre = l_titre & "*"
        ElseIf SSCheck1.Checked And SSCheck2.Checked Then
            l_titre = l_titre & "°"
        ElseIf SSCheck2.Checked Then
            l_titre = l_titre & "²"
        End If
        Text1.Text = l_titre
    End Sub

    ''' <summary>
    ''' The boxes are cleared under gl_inload so that Text6_TextChanged skips its checks. Text3 set
    ''' to "N" marks an unsaved entry, which BTsupprimexam_Click refuses to delete.
    ''' </summary>
    Private Sub BTnouvelexam_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTnouvelexam.Click
        gl_inload = True
        Text1.Text = ""
        text2.Text = ""
        text6.Text = ""
        Text3.Text = "N"
        Text4.Text = "=>"
        Text5.Text = ""
        gl_inload = False
        BTenregistrexam.Enabled = True
        BTannulexam.Enabled = True
        Text1.Focus()
    End Sub

    Private Sub BTenregistrexam_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTenregistrexam.Click
        ' The "tld" path skips the required-title check. Either path then disables the buttons and
        ' reloads the lists.
        If tableorigine = "tld" Then
            savetld()
        Else
            If Text1.Text = "" Then
                MsgBox("Vous devez obligatoirement saisir le Titre de l'examen !", MsgBoxStyle.Critical, "Attention")
                Text1.Focus()
                Exit Sub
            End If
            save()
        End If
        varsauve = False
        BTenregistrexam.Enabled = False
        BTannulexam.Enabled = False
        loadlists()
    End Sub

    Private Sub BTannulexam_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTannulexam.Click
        varsauve = False
        BTenregistrexam.Enabled = False
        BTannulexam.Enabled = False
        If List1.Items.Count > 0 Then
            ' Assigning the index that is already selected raises no SelectedIndexChanged, so the
            ' handler is called directly to show the current entry again. An empty list falls back
            ' to a blank new entry.
            If List1.SelectedIndex < 0 Then List1.SelectedIndex = 0 Else List1_SelectedIndexChanged(List1, EventArgs.Empty)
        Else
            BTnouvelexam_Click(BTnouvelexam, EventArgs.Empty)
        End If
    End Sub

    Private Sub BTsupprimexam_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTsupprimexam.Click
        ' Nothing is deleted without a selected row and a stored ident. Text3 set to "N" means the
        ' entry was never saved.
        If List1.SelectedIndex < 0 Or Text3.Text = "" Or Text3.Text = "N" Then Exit Sub
        If MsgBox("Supprimer """ & Trim(Text1.Text) & """ ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        ' The ident is passed as a DAO parameter, while the table name comes from
        ' vtb_tableorigine. Val reads the leading digits, so "12a" gives 12.
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pId Long; delete from " & vtb_tableorigine & " where ident = pId")
        qd.Parameters("pId").Value = CLng(Val(Text3.Text))
        qd.Execute()
        varsauve = False
        ' After the delete the lists are reloaded and the first entry, if any, is selected.
        loadlists()
        If List1.Items.Count > 0 Then List1.SelectedIndex = 0
    End Sub

End Class
