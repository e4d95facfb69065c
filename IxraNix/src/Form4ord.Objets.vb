' The objects bar of the prescription screen (as Form2.l_controlobjet shows the record's): the
' workstation's objects for the "ordonnance" screen as buttons (up to four), and all of them in the
' objects list Combo1, where one is chosen to be started.
Partial Friend Class Form4ord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows this workstation's objects for the ordonnance screen: up to four as buttons, otherwise
    ''' through Panel3D7 and the list, and always in Combo1. Names whose parametre2 starts with "go"
    ''' are started at once (g_ObjetGo, controlObjetGo).
    ''' </summary>
    Public Sub l_controlobjet()
        Dim rs As DAO.Recordset
        Dim n As Integer = 0
        g_ObjetGo = ""
        Combo1.Items.Clear()
        Panel3D7.Visible = False
        For i As Integer = 0 To 3
            Command3D6(i).Visible = False
            Command3D6(i).Enabled = False
            Command3D6(i).TabStop = False
        Next
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pEcran Text ( 255 ), pPoste Text ( 255 ); select * from typeobjet where typeobjet.tjs=1 and typeobjet.nomecran = pEcran and typeobjet.poste = pPoste")
        qd.Parameters("pEcran").Value = "ordonnance"
        qd.Parameters("pPoste").Value = Trim(varposte)
        rs = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Dim noms As New List(Of String)
        Dim exes As New List(Of String)
        Do While Not rs.EOF
            Dim nom As String = Trim(fonctionsCommunes.videsinull(rs.Fields("nomcour")))
            noms.Add(nom)
            exes.Add(fonctionsCommunes.videsinull(rs.Fields("nomexecreate")))
            Combo1.Items.Add(nom)
            If Strings.Left(fonctionsCommunes.videsinull(rs.Fields("parametre2")), 2) = "go" Then g_ObjetGo = g_ObjetGo & nom & ";"
            rs.MoveNext()
        Loop
        rs.Close()
        ' Buttons only while there are fewer than five objects; from five on, the list alone.
        If noms.Count >= 5 Then
            Panel3D7.Visible = True
        Else
            For n = 0 To noms.Count - 1
                Command3D6(n).Text = noms(n)
                Command3D6(n).Visible = True
                Command3D6(n).Enabled = True
                Command3D6(n).TabStop = True
                chargeImageAsync(exes(n), Command3D6(n))
            Next
        End If
    End Sub

    ''' <summary>The object chosen in the list is started, the objects bar blocked meanwhile (as Command3D6_Click).</summary>
    Private Sub lancerObjetChoisi()
        If Trim(Combo1.Text) = "" Then Exit Sub
        Combo1.Enabled = False
        For i As Integer = 0 To 3
            Command3D6(i).Enabled = False
        Next
        lanceobjet(Trim(Combo1.Text), "", Trim(Me.Name), Val(Me.Handle.ToInt32), Trim(Text1.Text))
        Combo1.Enabled = True
        For i As Integer = 0 To 3
            Command3D6(i).Enabled = (Command3D6(i).Text <> "")
        Next
    End Sub

    ''' <summary>An object picked with the mouse is started; the arrow keys only move in the list.</summary>
    Private Sub Combo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo1.SelectedIndexChanged
        If vkeycombo And Combo1.SelectedIndex >= 0 Then lancerObjetChoisi()
        vkeycombo = True
    End Sub

    Private Sub Combo1_KeyDown(sender As Object, e As KeyEventArgs) Handles Combo1.KeyDown
        vkeycombo = 0
        If e.KeyCode = Keys.Enter Then lancerObjetChoisi()
    End Sub

    Private Sub Combo1_KeyUp(sender As Object, e As KeyEventArgs) Handles Combo1.KeyUp
        vkeycombo = -1
    End Sub

    ''' <summary>Reached through its panel (Panel3D5 clears the Tag), the list opens; no key is down yet.</summary>
    Private Sub Combo1_Enter(sender As Object, e As EventArgs) Handles Combo1.Enter
        vkeycombo = -1
        If CStr(Combo1.Tag) = "" And Combo1.Items.Count > 0 Then Combo1.DroppedDown = True
    End Sub

    Private Sub Combo1_Leave(sender As Object, e As EventArgs) Handles Combo1.Leave
        Combo1.Tag = "1"
    End Sub

End Class
