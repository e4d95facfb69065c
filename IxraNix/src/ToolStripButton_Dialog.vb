Option Strict Off
Option Explicit On

''' <summary>
''' Settings of the tool bar: the size of its pictures, where it stands in the main window and
''' whether the buttons show their text, with a preview of the bar. Valider writes them with the
''' buttons of the preview (save_toolbar) and reloads the main window's bar.
''' </summary>
Public Class ToolStripButton_Dialog
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Public WithEvents ToolStripExemple As System.Windows.Forms.ToolStrip
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents CBancrage As System.Windows.Forms.ComboBox
    Public WithEvents checkbox1 As System.Windows.Forms.CheckBox
    Public WithEvents BtOk As System.Windows.Forms.Button
    Public WithEvents BtAnnuler As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolStripExemple = New System.Windows.Forms.ToolStrip()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CBancrage = New System.Windows.Forms.ComboBox()
        Me.checkbox1 = New System.Windows.Forms.CheckBox()
        Me.BtOk = New System.Windows.Forms.Button()
        Me.BtAnnuler = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.ToolStripExemple.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripExemple.Name = "ToolStripExemple"
        Me.ToolStripExemple.Size = New System.Drawing.Size(560, 39)
        Me.Label1.Location = New System.Drawing.Point(12, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 20)
        Me.Label1.Text = "Taille des images :"
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Items.AddRange(New Object() {"16", "32", "48"})
        Me.ComboBox1.Location = New System.Drawing.Point(180, 57)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(120, 21)
        Me.Label2.Location = New System.Drawing.Point(12, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 20)
        Me.Label2.Text = "Position de la barre :"
        Me.CBancrage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBancrage.Items.AddRange(New Object() {"En haut", "A droite", "En bas", "A gauche"})
        Me.CBancrage.Location = New System.Drawing.Point(180, 87)
        Me.CBancrage.Name = "CBancrage"
        Me.CBancrage.Size = New System.Drawing.Size(120, 21)
        Me.checkbox1.Location = New System.Drawing.Point(12, 118)
        Me.checkbox1.Name = "checkbox1"
        Me.checkbox1.Size = New System.Drawing.Size(300, 22)
        Me.checkbox1.Text = "Afficher le texte des boutons"
        Me.BtOk.Location = New System.Drawing.Point(392, 150)
        Me.BtOk.Name = "BtOk"
        Me.BtOk.Size = New System.Drawing.Size(75, 25)
        Me.BtOk.Text = "Valider"
        Me.BtAnnuler.Location = New System.Drawing.Point(473, 150)
        Me.BtAnnuler.Name = "BtAnnuler"
        Me.BtAnnuler.Size = New System.Drawing.Size(75, 25)
        Me.BtAnnuler.Text = "Annuler"
        Me.AcceptButton = Me.BtOk
        Me.CancelButton = Me.BtAnnuler
        Me.ClientSize = New System.Drawing.Size(560, 187)
        Me.Controls.Add(Me.ToolStripExemple)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CBancrage)
        Me.Controls.Add(Me.checkbox1)
        Me.Controls.Add(Me.BtOk)
        Me.Controls.Add(Me.BtAnnuler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ToolStripButton_Dialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Barre d'outils"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ' The toolbar file ([toolbar] inifile of the user ini).
    Private Function fichierBarre() As String
        ' GetPrivateProfileString fills the 255-space buffer with at most 250 characters and
        ' returns how many it wrote, so Left keeps the value without the space padding.
        Dim buffer As String = Space(255)
        Dim n As Integer = GetPrivateProfileString("toolbar", "inifile", "", buffer, 250, Filenameini)
        Return Strings.Left(buffer, n)
    End Function

    Private Sub ToolStripButton_Dialog_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The preview bar is filled first, then the three settings are read from the toolbar file.
        load_toolbar(ToolStripExemple, "")
        Dim fichier As String = fichierBarre()
        Dim buffer As String = Space(255)
        ' In a DropDownList, setting Text selects only an item already in the list. A stored "24"
        ' matches none, SelectedIndex stays -1, and index 1 ("32") is taken.
        Dim n As Integer = GetPrivateProfileString("toolbar", "ImageSize", "32", buffer, 250, fichier)
        ComboBox1.Text = Strings.Left(buffer, n)
        If ComboBox1.SelectedIndex < 0 Then ComboBox1.SelectedIndex = 1
        buffer = Space(255)
        ' A position that matches none of the four entries falls back to index 0, "En haut".
        n = GetPrivateProfileString("toolbar", "position", "En haut", buffer, 250, fichier)
        CBancrage.Text = Strings.Left(buffer, n)
        If CBancrage.SelectedIndex < 0 Then CBancrage.SelectedIndex = 0
        ' Only a stored 1 ticks the box; 0, 2 or a missing key leave it unticked.
        checkbox1.Checked = (GetPrivateProfileInt("toolbar", "text", 0, fichier) = 1)
    End Sub

    Private Sub BtOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtOk.Click
        ' The preview's buttons are saved before the main window's bar is reloaded.
        save_toolbar(ToolStripExemple)
        load_toolbar(MDIForm1.ToolStrip1, "")
        Me.Close()
    End Sub

    Private Sub BtAnnuler_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtAnnuler.Click
        ' Closing here writes nothing and leaves the main window's bar as it was.
        Me.Close()
    End Sub

End Class
