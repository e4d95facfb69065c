Option Strict Off
Option Explicit On

''' <summary>
''' The program's texts. ChargerRessource(n) gives message n: from the language file
''' (fichierini, section [Ressources], key " n" as extraire_msg writes it) when the [flashscreen]
''' option is on and the file holds it, else from the program's own resources (str101, str102 ...).
''' %1 to %5 in a text are replaced by the values given with it. Flasher applies the captions the
''' language file holds for a window's controls ([window name] control=caption); FlashAuto does it
''' for each new window while it is on. In debug mode each message is preceded by its number.
''' </summary>
Public Class FlashScreen
    Inherits System.Windows.Forms.Form

    Public WithEvents FlashAuto As System.Windows.Forms.Timer
    Private components As System.ComponentModel.IContainer

    Public fichierini As String = ""
    Public ModeDebug As Boolean = False
    Private actif As Boolean = False
    Private ReadOnly formesTraduites As New List(Of System.Windows.Forms.Form)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.FlashAuto = New System.Windows.Forms.Timer(Me.components)
        Me.FlashAuto.Interval = 10
        Me.FlashAuto.Enabled = False
        Me.ClientSize = New System.Drawing.Size(200, 40)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.Name = "FlashScreen"
        Me.Text = "FlashScreen"
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>Turns the language file on: from now on its texts win over the program's own.</summary>
    Public Sub Initialiser()
        actif = True
        formesTraduites.Clear()
    End Sub

    Public Function ChargerRessource(ByVal numero As Integer, Optional ByVal p1 As String = "", Optional ByVal p2 As String = "", Optional ByVal p3 As String = "", Optional ByVal p4 As String = "", Optional ByVal p5 As String = "") As String
        Dim texte As String = Nothing
        If actif AndAlso fichierini <> "" Then
            Dim buffer As String = Space(1024)
            Dim n As Integer = GetPrivateProfileString("Ressources", Str(numero), "", buffer, 1024, fichierini)
            If n > 0 Then texte = Strings.Left(buffer, n).Replace("\n", vbCrLf)
        End If
        If texte Is Nothing Then
            texte = My.Resources.Resources.ResourceManager.GetString("str" & numero)
            If texte Is Nothing Then texte = ""
        End If
        texte = texte.Replace("%1", If(p1, "")).Replace("%2", If(p2, "")).Replace("%3", If(p3, "")).Replace("%4", If(p4, "")).Replace("%5", If(p5, ""))
        If ModeDebug Then texte = "[" & numero & "] " & texte
        Return texte
    End Function

    ''' <summary>Gives the window's controls (menus and tool buttons too) the captions of the language file.</summary>
    Public Sub Flasher(ByVal fenetre As System.Windows.Forms.Form)
        If fenetre Is Nothing OrElse Not actif OrElse fichierini = "" Then Exit Sub
        If Not formesTraduites.Contains(fenetre) Then formesTraduites.Add(fenetre)
        Dim legende As String = lireLegende(fenetre.Name, "Me")
        If legende IsNot Nothing Then fenetre.Text = legende
        flasherControles(fenetre.Name, fenetre.Controls)
    End Sub

    Private Sub flasherControles(ByVal section As String, ByVal controles As System.Windows.Forms.Control.ControlCollection)
        For Each c As System.Windows.Forms.Control In controles
            Dim legende As String = lireLegende(section, c.Name)
            If legende IsNot Nothing Then c.Text = legende
            If TypeOf c Is System.Windows.Forms.ToolStrip Then
                flasherElements(section, CType(c, System.Windows.Forms.ToolStrip).Items)
            End If
            If c.HasChildren Then flasherControles(section, c.Controls)
        Next
    End Sub

    Private Sub flasherElements(ByVal section As String, ByVal elements As System.Windows.Forms.ToolStripItemCollection)
        For Each it As System.Windows.Forms.ToolStripItem In elements
            If it.Name <> "" Then
                Dim legende As String = lireLegende(section, it.Name)
                If legende IsNot Nothing Then it.Text = legende
            End If
            If TypeOf it Is System.Windows.Forms.ToolStripDropDownItem Then
                flasherElements(section, CType(it, System.Windows.Forms.ToolStripDropDownItem).DropDownItems)
            End If
        Next
    End Sub

    Private Function lireLegende(ByVal section As String, ByVal cle As String) As String
        If cle = "" Then Return Nothing
        Dim buffer As String = Space(512)
        Dim n As Integer = GetPrivateProfileString(section, cle, "", buffer, 512, fichierini)
        If n = 0 Then Return Nothing
        Return Strings.Left(buffer, n)
    End Function

    ' Each window opened in the main window gets its captions once.
    Private Sub FlashAuto_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles FlashAuto.Tick
        If Not actif Then Exit Sub
        For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
            If Not formesTraduites.Contains(f) AndAlso f IsNot Me Then Flasher(f)
        Next
        formesTraduites.RemoveAll(Function(f) f.IsDisposed)
    End Sub

End Class
