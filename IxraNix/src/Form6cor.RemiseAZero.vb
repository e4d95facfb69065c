' Declares some of the form's controls, and a routine that empties its text boxes, menu entries
' and both list views to return the form to a blank state.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.IO.Directory
Imports System.Threading

Partial Class Form6cor
    Inherits System.Windows.Forms.Form

    Public WithEvents text1 As System.Windows.Forms.DateTimePicker
    Public WithEvents ImageList2 As System.Windows.Forms.ImageList
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents Ribbon12_T As System.Windows.Forms.Button
    Public WithEvents RibbonAB_T As System.Windows.Forms.Button
    Private WithEvents timeDragDrop As System.Windows.Forms.Timer
    Private WithEvents timeAnnuleDragDrop As System.Windows.Forms.Timer

    Private Sub RAZ_function()
        text2.Text = ""
        text3.Text = ""
        ' Empties the submenu too, so entries from before the reset are not left in the menu.
        TSMI2_Classer.DropDownItems.Clear()
        ListView2.Items.Clear()
        ListView1.Items.Clear()
        Declaration.enresize = False

    End Sub


End Class
