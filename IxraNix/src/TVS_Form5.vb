' The selection of the old Vidal drug screen: ListView1 holds the chosen drugs (CIP, label, type),
' TabStrip1 switches between the drug list and the prescription, Bt_IAM asks for the interactions.
Friend Class TVS_Form5
    Inherits System.Windows.Forms.Form

    Public WithEvents TabStrip1 As System.Windows.Forms.TabControl
    Public WithEvents _TabStrip1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents _TabStrip1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents Bt_IAM As System.Windows.Forms.Button
    Public WithEvents Bt_golistemed As System.Windows.Forms.Button
    Public WithEvents Bt_goOrdo As System.Windows.Forms.Button
    Public WithEvents panel_pasIAM As System.Windows.Forms.Panel
    Public WithEvents Label1 As System.Windows.Forms.Label

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ListView1.Columns.Add("CIP", 90)
        ListView1.Columns.Add("Libellé", 300)
        ListView1.Columns.Add("Type", 90)
    End Sub

    ''' <summary>Shows the drug list page.</summary>
    Public Sub Bt_golistemed_Click(sender As Object, e As EventArgs) Handles Bt_golistemed.Click
        TabStrip1.SelectedIndex = 0
    End Sub

    ''' <summary>Shows the prescription page.</summary>
    Public Sub Bt_goOrdo_Click(sender As Object, e As EventArgs) Handles Bt_goOrdo.Click
        TabStrip1.SelectedIndex = 1
    End Sub

End Class
