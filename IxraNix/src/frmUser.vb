Option Strict Off
Option Explicit On

Imports DAO

''' <summary>
''' The connection window shown at start: it opens the main database named in the workstation ini
''' (FileNameUser: [path] mdb, or the ini of the last user, [user] lastini), lists the users of the
''' utilisateurs table and, once one is chosen, makes his ini (utilisateurs.Ini) the program's
''' Filenameini and him the current user (G_IdentUser). The password is asked afterwards, by
''' mot_de_passe. Closing the window without choosing ends the program.
''' </summary>
Public Class frmUser
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents BtOk As System.Windows.Forms.Button
    Public WithEvents BtAnnuler As System.Windows.Forms.Button

    ''' <summary>
    ''' Only BtOk_Click sets this to True before closing. FormClosed ends the program while it is
    ''' still False, so Quitter, Escape (the CancelButton) or the title-bar close all end the
    ''' program.
    ''' </summary>
    Private choixFait As Boolean = False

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
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtOk = New System.Windows.Forms.Button()
        Me.BtAnnuler = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 20)
        Me.Label1.Text = "Choisissez l'utilisateur :"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(12, 32)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(360, 180)
        Me.ListView1.TabIndex = 0
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Text = "Utilisateur"
        Me.ColumnHeader1.Width = 200
        Me.ColumnHeader2.Text = "Nom"
        Me.ColumnHeader2.Width = 150
        '
        'BtOk
        '
        Me.BtOk.Location = New System.Drawing.Point(216, 222)
        Me.BtOk.Name = "BtOk"
        Me.BtOk.Size = New System.Drawing.Size(75, 25)
        Me.BtOk.TabIndex = 1
        Me.BtOk.Text = "OK"
        '
        'BtAnnuler
        '
        Me.BtAnnuler.Location = New System.Drawing.Point(297, 222)
        Me.BtAnnuler.Name = "BtAnnuler"
        Me.BtAnnuler.Size = New System.Drawing.Size(75, 25)
        Me.BtAnnuler.TabIndex = 2
        Me.BtAnnuler.Text = "Quitter"
        '
        'frmUser
        '
        Me.AcceptButton = Me.BtOk
        Me.CancelButton = Me.BtAnnuler
        Me.ClientSize = New System.Drawing.Size(384, 259)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.BtOk)
        Me.Controls.Add(Me.BtAnnuler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IxraNix - Connexion"
        Me.ResumeLayout(False)
    End Sub

    ' The main database: [path] mdb of the workstation ini, else of the last user's ini.
    Private Function cheminBase() As String
        ' GetPrivateProfileString returns the number of characters it copied, and it returns 0
        ' when the key is missing because the default is "". Left(buffer, n) therefore keeps only
        ' the value and drops the space padding.
        Dim buffer As String = Space(255)
        Dim n As Integer = GetPrivateProfileString("path", "mdb", "", buffer, 255, FileNameUser)
        If n > 0 Then Return Strings.Left(buffer, n)
        buffer = Space(255)
        ' Without a mdb key in the workstation ini, the path is read from the ini of the last
        ' user. The function returns "" when neither ini gives one.
        n = GetPrivateProfileString("user", "lastini", "", buffer, 255, FileNameUser)
        If n > 0 Then
            Dim lastini As String = Strings.Left(buffer, n)
            buffer = Space(255)
            n = GetPrivateProfileString("path", "mdb", "", buffer, 255, lastini)
            If n > 0 Then Return Strings.Left(buffer, n)
        End If
        Return ""
    End Function

    Private Sub frmUser_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim rs As Recordset
        choixFait = False
        ListView1.Items.Clear()
        ' The workstation ini stays the program's ini unless choisir later finds a non-empty Ini
        ' for the chosen user.
        Filenameini = FileNameUser
        Try
            ' An already open mydb is reused. When no database path is found, Exit Sub leaves the
            ' list empty and skips the last-user preselection, so Shown then presses OK with
            ' nothing selected.
            If mydb Is Nothing Then
                Dim chemin As String = cheminBase()
                If chemin = "" Then Exit Sub
                mydb = DAODBEngine_definst.OpenDatabase(chemin, False, False)
            End If
            ' The snapshot's order by Identifiant gives the list order. Each item's Tag is
            ' {Identifiant, Ini}, which choisir and the last-user match below read. An exception
            ' is logged and the rows already added stay listed.
            rs = mydb.OpenRecordset("select * from utilisateurs  order by Identifiant ", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            Do While Not rs.EOF
                Dim it As New ListViewItem(Trim(fonctionsCommunes.videsinull(rs.Fields("nomuti"))))
                it.SubItems.Add(Trim(fonctionsCommunes.videsinull(rs.Fields("nom")) & " " & fonctionsCommunes.videsinull(rs.Fields("prenom"))))
                it.Tag = New String() {CStr(rs.Fields("Identifiant").Value), Trim(fonctionsCommunes.videsinull(rs.Fields("Ini")))}
                ListView1.Items.Add(it)
                rs.MoveNext()
            Loop
            rs.Close()
        Catch ex As Exception
            Divers.Log("frmUser : " & ex.Message)
        End Try

        ' The last user of this workstation is proposed first.
        Dim buffer As String = Space(255)
        ' When n is 0, lastini is "" and the lastini <> "" test stops it from matching any item.
        Dim n As Integer = GetPrivateProfileString("user", "lastini", "", buffer, 255, FileNameUser)
        Dim lastini As String = Strings.Left(buffer, n)
        For Each it As ListViewItem In ListView1.Items
            If lastini <> "" AndAlso String.Equals(CType(it.Tag, String())(1), lastini, StringComparison.OrdinalIgnoreCase) Then it.Selected = True
        Next
        ' With MultiSelect off, at most one item ends up selected. The first item is the fallback
        ' when no user's Ini matches lastini.
        If ListView1.SelectedItems.Count = 0 AndAlso ListView1.Items.Count > 0 Then ListView1.Items(0).Selected = True
    End Sub

    Private Sub frmUser_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Without a user table (or a single user), there is nothing to choose.
        If ListView1.Items.Count <= 1 Then BtOk_Click(BtOk, EventArgs.Empty)
        ListView1.Focus()
    End Sub

    ''' <summary>Makes the chosen user the current one; his ini becomes Filenameini.</summary>
    Private Sub choisir(ByVal it As ListViewItem)
        Dim infos As String() = CType(it.Tag, String())
        G_IdentUser = infos(0)
        G_profilUser = it.Text
        ' An empty Ini keeps the workstation ini as Filenameini and leaves lastini unchanged. For
        ' example, Ini "C:\x\a.ini" becomes Filenameini and is written as lastini, so the next
        ' Load preselects this user.
        If infos(1) <> "" Then
            Filenameini = infos(1)
            WritePrivateProfileString("user", "lastini", infos(1), FileNameUser)
        End If
    End Sub

    Private Sub BtOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtOk.Click
        ' Closing with nothing selected still counts as a choice, so the program keeps running.
        If ListView1.SelectedItems.Count > 0 Then choisir(ListView1.SelectedItems(0))
        choixFait = True
        Me.Close()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ListView1.DoubleClick
        BtOk_Click(BtOk, EventArgs.Empty)
    End Sub

    Private Sub BtAnnuler_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtAnnuler.Click
        Me.Close()
    End Sub

    Private Sub frmUser_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' End stops the whole application, not just this window.
        If Not choixFait Then End
    End Sub

    ''' <summary>
    ''' With a CPS card in the reader, the user whose national number (utilisateurs.noidentnat) is
    ''' the card's becomes the current one.
    ''' </summary>
    Public Sub gestion_CPS()
        Dim rs As Recordset
        Try
            Dim cps As t_CPS = LireCPS_IxraNix(False)
            ' The RPPS number is preferred to the ADELI number. With neither on the card, nothing
            ' changes.
            Dim idnat As String = Trim(If(cps.rpps <> "", cps.rpps, cps.adeli))
            If idnat = "" Then Exit Sub
            ' mydb must already be open, as Load opens it. Only the first matching row is used,
            ' and lastini is not rewritten here.
            Dim qd As QueryDef = mydb.CreateQueryDef("", "PARAMETERS pIdNat Text ( 255 ); select * from utilisateurs where noidentnat = pIdNat")
            qd.Parameters("pIdNat").Value = idnat
            rs = qd.OpenRecordset(RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            If Not rs.EOF Then
                G_IdentUser = CStr(rs.Fields("Identifiant").Value)
                G_profilUser = Trim(fonctionsCommunes.videsinull(rs.Fields("nomuti")))
                ' A null or blank Ini keeps the current Filenameini.
                If Not IsDBNull(rs.Fields("Ini").Value) AndAlso Trim(rs.Fields("Ini").Value) <> "" Then Filenameini = Trim(rs.Fields("Ini").Value)
            End If
            rs.Close()
        Catch ex As Exception
            ' Any failure, such as an unreadable card or a database error, is only logged and
            ' leaves the current user as it was.
            Divers.Log("gestion_CPS : " & ex.Message)
        End Try
    End Sub

End Class
