' Correction of a saved prescription: Form4ord loads its text into text1 (one zone) or Text2 and
' Text3 (two zones, ALD and non-ALD) and puts its identordonnance into panelformat.Tag. The
' corrected text is written back to the ordonnance table.
Friend Class Formcorrection
    Inherits System.Windows.Forms.Form

    Public WithEvents motif As System.Windows.Forms.TextBox
    Public WithEvents TLP1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents panelformat As System.Windows.Forms.Panel
    Public WithEvents text1 As System.Windows.Forms.RichTextBox
    Public WithEvents Text2 As System.Windows.Forms.RichTextBox
    Public WithEvents Text3 As System.Windows.Forms.RichTextBox
    Public WithEvents BTenregistrexam As System.Windows.Forms.Button
    Public WithEvents BTannulexam As System.Windows.Forms.Button
    Public WithEvents BTfermer As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Formcorrection_Load(sender As Object, e As EventArgs) Handles Me.Load
        centerform(Me)
    End Sub

    Private Sub Zone_TextChanged(sender As Object, e As EventArgs) Handles text1.TextChanged, Text2.TextChanged, Text3.TextChanged
        ' Loading the text before the dialog shows also raises TextChanged; the caller disables the
        ' two buttons after that, so only the user's changes enable them.
        If Not Me.Visible Then Exit Sub
        BTenregistrexam.Enabled = True
        BTannulexam.Enabled = True
    End Sub

    Private Sub BTannulexam_Click(sender As Object, e As EventArgs) Handles BTannulexam.Click
        ' Tag holds the RTF as it was loaded.
        If text1.Visible Then text1.Rtf = text1.Tag
        If Text2.Visible Then Text2.Rtf = Text2.Tag
        If Text3.Visible Then Text3.Rtf = Text3.Tag
        BTenregistrexam.Enabled = False
        BTannulexam.Enabled = False
    End Sub

    Private Sub BTenregistrexam_Click(sender As Object, e As EventArgs) Handles BTenregistrexam.Click
        Dim qdf As DAO.QueryDef
        Dim rs As DAO.Recordset

        If CStr(Me.Tag) <> "ordonnance" Then Exit Sub
        qdf = mydb.CreateQueryDef("", "PARAMETERS pId Long; select * from ordonnance where identordonnance = pId")
        qdf.Parameters("pId").Value = Val(panelformat.Tag)
        rs = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If Not rs.EOF Then
            rs.Edit()
            If text1.Visible Then
                rs.Fields("Rtf").Value = text1.Rtf
                rs.Fields("Texte").Value = text1.Text
            Else
                rs.Fields("Rtf").Value = Text2.Rtf
                rs.Fields("Texte").Value = Text2.Text
                rs.Fields("rtf2").Value = Text3.Rtf
                rs.Fields("texte2").Value = Text3.Text
            End If
            rs.Fields("Datemaj").Value = Now
            rs.Update()
        End If
        rs.Close()
        text1.Tag = text1.Rtf
        Text2.Tag = Text2.Rtf
        Text3.Tag = Text3.Rtf
        BTenregistrexam.Enabled = False
        BTannulexam.Enabled = False
    End Sub

    Private Sub BTfermer_Click(sender As Object, e As EventArgs) Handles BTfermer.Click
        If BTenregistrexam.Enabled Then
            If MsgBox("Enregistrer les modifications ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
                BTenregistrexam.PerformClick()
            End If
        End If
        Me.Close()
    End Sub

End Class
