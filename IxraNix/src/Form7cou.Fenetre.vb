Option Strict Off
Option Explicit On

''' <summary>The window's own events, as the other patient screens handle them (see Divers.Complements' fenetre_*).</summary>
Partial Friend Class Form7cou
    Inherits System.Windows.Forms.Form

    Private Sub Form7cou_ResizeBegin(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeBegin
        fenetre_ResizeBegin(Me)
    End Sub

    Private Sub Form7cou_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeEnd
        fenetre_ResizeEnd(Me, TLP0)
    End Sub

    Private Sub Form7cou_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        fenetre_SizeChanged(Me)
    End Sub

    Private Sub TLP0_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles TLP0.Resize
        fenetre_TLP0_Resize(Me, TLP0)
    End Sub

    Private Sub Form7cou_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        fenetre_VisibleChanged(Me)
    End Sub

    ''' <summary>The screen with the focus is the one the main window's menus act on.</summary>
    Private Sub Form7cou_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.GotFocus
        varformulaire = Me.Name
    End Sub

    ' The buttons beside the letters of the record: new (the choices of SSCommand5), open to change,
    ' delete; preview and print of the letter chosen; writing a new one.
    Private Sub Command1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command1.Click, SSCommand6.Click
        SSCommand5_ClickEvent(SSCommand5, EventArgs.Empty)
    End Sub

    Private Sub Command2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command2.Click, SSCommand8.Click
        BTvisuancien_Click(BTvisuancien, EventArgs.Empty)
    End Sub

    Private Sub Command3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command3.Click
        BTsupprimer_Click(BTsupprimer, EventArgs.Empty)
    End Sub

    Private Sub SSCommand9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SSCommand9.Click
        Btdirectprint_Click(Btdirectprint, EventArgs.Empty)
    End Sub

    ''' <summary>Sends the letter chosen, attached, to the addressee's mail address; with no letter chosen, the mail
    ''' window to the addressee.</summary>
    Private Sub BTenvoyer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTenvoyer.Click
        If Combocourrier.SelectedItems.Count = 0 Then
            ouvrirMail(Trim(TextBox_mail.Text))
            Exit Sub
        End If
        Dim l_item As ListViewItem = Combocourrier.SelectedItems(0)
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pFichier Text; select identcourrier from courrier where nomfichier = pFichier")
        qd.Parameters("pFichier").Value = l_item.SubItems(1).Text
        Dim rs As DAO.Recordset = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Dim l_id As Integer = If(rs.EOF, 0, CInt(rs.Fields("identcourrier").Value))
        rs.Close()
        envoyerDocument(l_item.SubItems(1).Text, l_item.Text, Trim(TextBox_mail.Text), 10, l_id)
    End Sub

    ''' <summary>The title and civility lists are read again when opened (they are edited elsewhere).</summary>
    Private Sub Combo1_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles Combo1.DropDown
        loadcombotitre()
    End Sub

    Private Sub Combo2_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles Combo2.DropDown
        loadcombocivi()
    End Sub

    ''' <summary>A double click on the patient's name brings his record forward.</summary>
    Private Sub nom_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles nom.DoubleClick
        Form2.Show()
        Form2.BringToFront()
    End Sub

End Class
