Option Strict Off
Option Explicit On

''' <summary>
''' Fusion de deux dossiers patients (Outils, Fusionner deux dossiers) : on choisit le dossier à
''' garder (maître) et le dossier en double (esclave) ; fusiondossier recopie dans le maître les
''' consultations, ordonnances, examens de biologie, courriers, CRO, correspondances, médecins
''' traitants, textes libres, objets et champs vides du patient, puis archive l'esclave.
''' </summary>
Partial Friend Class frmfusion
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private Sub frmfusion_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Both lists get the same four columns. Column 3 (N° dossier) holds the patient's
        ' identifiant, which BTfusionner compares and passes to fusiondossier.
        For Each l_lv As ListView In New ListView() {ListMaitre, ListSlave}
            l_lv.Columns.Add("Nom", 150)
            l_lv.Columns.Add("Prénom", 110)
            l_lv.Columns.Add("Naissance", 75)
            l_lv.Columns.Add("N° dossier", 70)
        Next
        ' Le dossier ouvert dans Form2 est proposé comme dossier maître.
        If Trim(Form2.nom.Text) <> "" Then TextMaitre.Text = Trim(Form2.nom.Text)
    End Sub

    ''' <summary>Liste les patients non archivés dont le nom commence par l_nom.</summary>
    Private Sub chercher(ByVal l_nom As String, ByVal l_lv As ListView)
        Dim rs As DAO.Recordset
        Dim itm As ListViewItem
        ' The list is cleared first, so a blank name leaves it empty.
        l_lv.Items.Clear()
        If Trim(l_nom) = "" Then Exit Sub
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pNom Text; select identifiant, nom, prenom, dnaiss, Archivage from patient where nom like pNom order by nom, prenom")
        ' The appended "*" is the Jet LIKE wildcard, so "DUP" matches DUPONT and DUPUIS.
        qd.Parameters("pNom").Value = Trim(l_nom) & "*"
        rs = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        ' At most 300 patients are listed. Archived rows are skipped before they are counted, so
        ' more than 300 rows may be read.
        Do While Not rs.EOF And l_lv.Items.Count < 300
            If videsinull(rs.Fields("Archivage")) <> "True" Then
                itm = l_lv.Items.Add(videsinull(rs.Fields("nom")))
                itm.SubItems.Add(videsinull(rs.Fields("prenom")))
                ' The empty sub-item keeps the identifiant at SubItems(3) when the birth date is
                ' missing.
                If IsDate(rs.Fields("dnaiss").Value) Then itm.SubItems.Add(Format(rs.Fields("dnaiss").Value, "dd/MM/yyyy")) Else itm.SubItems.Add("")
                itm.SubItems.Add(CStr(rs.Fields("identifiant").Value))
            End If
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    Private Sub TextMaitre_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextMaitre.TextChanged
        ' Every keystroke runs the search again.
        chercher(TextMaitre.Text, ListMaitre)
    End Sub

    Private Sub TextSlave_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextSlave.TextChanged
        chercher(TextSlave.Text, ListSlave)
    End Sub

    Private Sub BTfusionner_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTfusionner.Click
        Dim l_maitre, l_slave As ListViewItem
        ' Both a dossier to keep and a dossier to merge must be selected.
        If ListMaitre.SelectedItems.Count = 0 Or ListSlave.SelectedItems.Count = 0 Then
            MsgBox("Choisissez le dossier à garder et le dossier à fusionner.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        l_maitre = ListMaitre.SelectedItems(0)
        l_slave = ListSlave.SelectedItems(0)
        ' Two rows with the same identifiant are the same patient record.
        If l_maitre.SubItems(3).Text = l_slave.SubItems(3).Text Then
            MsgBox("Les deux dossiers choisis sont le même dossier.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If MsgBox("Le dossier de " & l_slave.Text & " " & l_slave.SubItems(1).Text & " (n° " & l_slave.SubItems(3).Text & ")" & vbCrLf &
                  "va être recopié dans celui de " & l_maitre.Text & " " & l_maitre.SubItems(1).Text & " (n° " & l_maitre.SubItems(3).Text & ")" & vbCrLf &
                  "puis archivé. Poursuivre ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        ' Only a return value of -1 counts as success. After success the merged list is searched
        ' again, so the now archived dossier drops out of it; the master list is not refreshed.
        If fusiondossier(l_maitre.SubItems(3).Text, l_slave.SubItems(3).Text) = -1 Then
            Cursor.Current = Cursors.Default
            MsgBox("La fusion est terminée.", MsgBoxStyle.Information, Me.Text)
            chercher(TextSlave.Text, ListSlave)
        Else
            Cursor.Current = Cursors.Default
            MsgBox("La fusion n'a pas pu aller à son terme (voir fusion.txt).", MsgBoxStyle.Exclamation, Me.Text)
        End If
    End Sub

    Private Sub BTfermer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTfermer.Click
        Me.Close()
    End Sub

End Class
