Option Strict Off
Option Explicit On

''' <summary>
''' Types of protocols (table TypeProtocole, column nom) offered in the protocols grid of
''' frmProtocoles: add and delete a type.
''' </summary>
Friend Class DialogTypeProtocole
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private Sub DialogTypeProtocole_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The list is loaded when the dialog opens, and chargerTypes runs again after each add or
        ' delete so the list matches the table.
        chargerTypes()
    End Sub

    Private Sub chargerTypes()
        Dim rs As DAO.Recordset
        ListTypes.Items.Clear()
        ' The snapshot is ordered by nom, so the list shows the types alphabetically.
        rs = mydb.OpenRecordset("select * from TypeProtocole order by nom", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            ListTypes.Items.Add(videsinull(rs.Fields("nom")))
            rs.MoveNext()
        Loop
        rs.Close()
        ' Delete stays greyed while the table holds no type.
        BTsupprimer.Enabled = ListTypes.Items.Count > 0
    End Sub

    Private Sub BTajouter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTajouter.Click
        Dim rs As DAO.Recordset
        ' A blank name or one already in the list is ignored after trimming. Contains compares
        ' strings exactly, so "Bilan" and "bilan" are both accepted.
        If Trim(TextNom.Text) = "" Then Exit Sub
        If ListTypes.Items.Contains(Trim(TextNom.Text)) Then Exit Sub
        rs = mydb.OpenRecordset("TypeProtocole", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        rs.AddNew()
        rs.Fields("nom").Value = Trim(TextNom.Text)
        rs.Update()
        rs.Close()
        TextNom.Text = ""
        ' Reloading also lets the list show the new name in its sorted place.
        chargerTypes()
    End Sub

    Private Sub BTsupprimer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTsupprimer.Click
        If ListTypes.SelectedIndex < 0 Then Exit Sub
        If MsgBox("Supprimer le type """ & ListTypes.Text & """ ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        ' Double quotes inside the name are doubled so it stays one literal, e.g. a"b becomes
        ' "a""b". Every row with that name is removed.
        mydb.Execute("delete from TypeProtocole where nom = """ & Replace(ListTypes.Text, """", """""") & """")
        chargerTypes()
    End Sub

    Private Sub BTfermer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTfermer.Click
        Me.Close()
    End Sub

End Class
