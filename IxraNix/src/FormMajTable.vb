' Shows an Access database table in an editable grid and writes the edits back when the form
' closes. Loading waits for a timer tick after Load. The tick opens a Jet connection and fills a
' DataTable through an adapter whose command builder supplies the write commands. Cell edits set
' the grid's Tag to "change", and closing then asks whether to save.
Imports OleDb
Imports System.Data.SqlClient

Friend Class FormMajTable
	Inherits System.Windows.Forms.Form
	Dim m_base As OleDbConnection
	Dim m_da As OleDbDataAdapter
	Dim m_cb As OleDbCommandBuilder
	Dim m_dt As DataTable = Nothing

	Private Sub Command22_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command22.Click
		Me.Close()
	End Sub

	Private Sub FormMajTable_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		If dgvTable.Tag = "change" Then
			g_MSG_titre = "code famille HL7"
			g_MSG1 = FlashScreen.ChargerRessource(245, "", "", "", "", "")
			' 20 is MsgBoxStyle YesNo (4) plus Critical (16).
			DgDef = 20
			Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
			If Response = vbYes Then
				Try
					m_da.Update(m_dt)
				Catch x As Exception
					MsgBox(x.Message, MsgBoxStyle.Critical)
					' Cancelling keeps the form open with the unsaved rows, and the row error text
					' is refreshed so failing rows show their messages.
					e.Cancel = True
					For i As Integer = 0 To m_dt.Rows.Count - 1
						Me.dgvTable.UpdateRowErrorText(i)
					Next
				End Try
			End If
		End If
	End Sub

	Private Sub FormMajTable_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        loadsizeform(Me, "FormMajTable")
        Try
            colorcontrol(Me, check_GetSysColor(System.Drawing.ColorTranslator.ToOle(Form2.BackColor)), check_GetSysColor(System.Drawing.ColorTranslator.ToOle(Form2.Label15.ForeColor)), check_GetSysColor(System.Drawing.ColorTranslator.ToOle(Form2.numdossier.BackColor)), check_GetSysColor(System.Drawing.ColorTranslator.ToOle(Form2.numdossier.ForeColor)))
        Catch ex As Exception
		End Try
		' Data loading waits for the first tick, so it runs after Load has finished.
		Timer1.Enabled = True
	End Sub
	Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		Timer1.Enabled = False
		m_base = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Label_lpathdb.Text & ";Mode=Share Deny None;Jet OLEDB:Database Locking Mode=1;")
		Dim tableName As String = Label_ltablename.Text
		' A bare name is bracketed, with each "]" doubled so it cannot end the identifier early. A
		' name already starting with "[" is used unchanged.
		If Not tableName.StartsWith("[") Then tableName = "[" & tableName.Replace("]", "]]") & "]"
		m_da = New OleDbDataAdapter("select * from " & tableName, m_base)
		' The builder derives the update, insert and delete commands from the select statement.
		m_cb = New OleDbCommandBuilder(m_da)
		m_dt = New DataTable()
		m_da.Fill(m_dt)
		dgvTable.DataSource = m_dt
		' The Tag is cleared after binding, so only later edits count as changes.
		dgvTable.Tag = ""
	End Sub

	Private Sub FormMajTable_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
		savesize(Width, Height, Top, Left, WindowState, ColorTranslator.ToOle(Me.BackColor), "FormMajTable")
	End Sub

	Private Sub TLP0_Resize(sender As Object, e As EventArgs) Handles TLP0.Resize

		If MDIForm1.WindowState = FormWindowState.Minimized Then Exit Sub
		If enResize = False Then
			' The Tag keeps the last "height,width", so fonts are rescaled only when the size has
			' really changed.
			If TLP0.Tag <> CStr(TLP0.Height) + "," + CStr(TLP0.Width) Then
				TLP0.Tag = CStr(TLP0.Height) + "," + CStr(TLP0.Width)
				TLP0.SuspendLayout()
				Gere_Resize_police(Me, False)
				TLP0.ResumeLayout()
			End If
			Exit Sub
		End If

	End Sub

	Private Sub dgvTable_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTable.CellValueChanged
		dgvTable.Tag = "change"
	End Sub

	Private Sub FormMajTable_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Me.MouseDoubleClick
	End Sub
End Class
