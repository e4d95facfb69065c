Partial Class FormparamEtete
    Inherits System.Windows.Forms.Form

    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents OptionAcorres As System.Windows.Forms.RadioButton
    Public WithEvents OptionScorres As System.Windows.Forms.RadioButton
    Friend WithEvents Label_fond As System.Windows.Forms.Label
    Public WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Public WithEvents RTB7 As System.Windows.Forms.RichTextBox
    Public WithEvents RTB6 As System.Windows.Forms.RichTextBox
    Public WithEvents RTB14 As System.Windows.Forms.RichTextBox
    Public WithEvents RTB13 As System.Windows.Forms.RichTextBox
    Public WithEvents RTB12 As System.Windows.Forms.RichTextBox
    Public WithEvents RTB11 As System.Windows.Forms.RichTextBox
    Public WithEvents RTB10 As System.Windows.Forms.RichTextBox
    Public WithEvents RTB9 As System.Windows.Forms.RichTextBox
    Public WithEvents RTB8 As System.Windows.Forms.RichTextBox
    Public WithEvents RTB5 As System.Windows.Forms.RichTextBox
    Public WithEvents RTB4 As System.Windows.Forms.RichTextBox
    Public WithEvents RTB3 As System.Windows.Forms.RichTextBox
    Public WithEvents RTB2 As System.Windows.Forms.RichTextBox
    Public WithEvents RTB1 As System.Windows.Forms.RichTextBox
    Public WithEvents RTB0 As System.Windows.Forms.RichTextBox
    Friend WithEvents BtColor As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents _Label2_3 As System.Windows.Forms.Label
    Public WithEvents text_R_Courrier As System.Windows.Forms.TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents text_R_CRO As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label

End Class
