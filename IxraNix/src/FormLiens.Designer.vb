<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class FormLiens
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents TLP0 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents Label_patient As System.Windows.Forms.Label
    Public WithEvents ListLiens As System.Windows.Forms.ListView
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents TextRecherche As System.Windows.Forms.TextBox
    Public WithEvents ListPatients As System.Windows.Forms.ListView
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents ComboType As System.Windows.Forms.ComboBox
    Public WithEvents TLP_boutons As System.Windows.Forms.TableLayoutPanel
    Public WithEvents BTajouter As System.Windows.Forms.Button
    Public WithEvents BTsupprimer As System.Windows.Forms.Button
    Public WithEvents BTfermer As System.Windows.Forms.Button

End Class
