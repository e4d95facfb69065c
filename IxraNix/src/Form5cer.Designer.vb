<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class Form5cer
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Public WithEvents TLP0 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents TableLayoutPanel1_1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents _SSPanel3_0 As System.Windows.Forms.Label
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents _SSPanel3_1 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents _SSPanel3_2 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents BTfermer As System.Windows.Forms.Button
    Public WithEvents Bt_suite As System.Windows.Forms.Button
    Public WithEvents TableLayoutPanel1_2 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Shape1 As System.Windows.Forms.Panel
    Public WithEvents TableLayoutPanel1_5 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents TableLayoutPanel1_4 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents TableLayoutPanel1_4_1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents BTrediger As System.Windows.Forms.Button
    Public WithEvents BTouvrir As System.Windows.Forms.Button
    Public WithEvents BTajouter As System.Windows.Forms.Button
    Public WithEvents BTsupprimer As System.Windows.Forms.Button
    Public WithEvents TableLayoutPanel1_4_2 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents SSCheck1 As System.Windows.Forms.CheckBox

End Class
