Option Strict Off
Option Explicit On

''' <summary>
''' Liens familiaux du patient courant (identgene), ouverte par Form2 (SSCommand10) : la table
''' famille_lien (ident_o le patient, ident_d le patient lié, code le type de lien) et les types de
''' lien de famille_type (code, libelle). On cherche un patient par son nom, on choisit le type de
''' lien, on ajoute ou on supprime le lien.
''' </summary>
Partial Friend Class FormLiens
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The controls exist only after InitializeComponent, and the Load handler fills them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Managed components are released only on an explicit Dispose, never from the finalizer path.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    ''' <summary>
    ''' Runs at every load, so the type list is cleared and read again each time, picking up any
    ''' type added in between.
    ''' </summary>
    Private Sub FormLiens_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim rs As DAO.Recordset
        Label_patient.Text = Trim(Form2.nom.Text & " " & Form2.Prenom.Text)
        ComboType.Items.Clear()
        ' A snapshot is read-only and enough for filling the list; sorting by libelle gives the
        ' user an alphabetical list.
        rs = mydb.OpenRecordset("select * from famille_type order by libelle", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            ' Each entry keeps the code as its Value and the label as its text; BTajouter_Click
            ' writes that Value into famille_lien.code.
            ComboType.Items.Add(New ValueDescriptionPair(Trim(rs.Fields("code").Value), Trim(videsinull(rs.Fields("libelle")))))
            rs.MoveNext()
        Loop
        rs.Close()
        ' The first type is preselected, so BTajouter_Click's check on SelectedItem passes without
        ' a choice; with an empty famille_type the selection stays Nothing and no link can be
        ' added.
        If ComboType.Items.Count > 0 Then ComboType.SelectedIndex = 0
        ' The columns once: the screen, closed, is shown again with its lists.
        If ListLiens.Columns.Count = 0 Then
            ListLiens.Columns.Add("Patient lié", 220)
            ListLiens.Columns.Add("Lien", 150)
            ' A zero-width, hidden column holds ident_d; BTsupprimer_Click reads it back as
            ' SubItems(2) to know which row to delete.
            ListLiens.Columns.Add("", 0)
            ListPatients.Columns.Add("Nom", 160)
            ListPatients.Columns.Add("Prénom", 120)
            ListPatients.Columns.Add("Naissance", 80)
            ' The hidden fourth column holds the patient identifier, read as SubItems(3) by
            ' BTajouter_Click.
            ListPatients.Columns.Add("", 0)
        End If
        loadliens()
    End Sub

    ''' <summary>Liste les liens du patient courant.</summary>
    Private Sub loadliens()
        Dim rs As DAO.Recordset
        Dim itm As ListViewItem
        ListLiens.Items.Clear()
        ' The inner join leaves out links whose ident_d matches no patient, while the left join
        ' keeps links whose code is missing from famille_type, shown with an empty label through
        ' videsinull.
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pIdent Long; select famille_lien.ident_d, famille_lien.code, patient.nom, patient.prenom, famille_type.libelle from (famille_lien inner join patient on famille_lien.ident_d = patient.identifiant) left join famille_type on famille_lien.code = famille_type.code where famille_lien.ident_o = pIdent order by patient.nom")
        ' Val returns 0 for a non-numeric identgene, so the query then looks up links of patient
        ' 0.
        qd.Parameters("pIdent").Value = CLng(Val(identgene))
        rs = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            itm = ListLiens.Items.Add(Trim(videsinull(rs.Fields("nom")) & " " & videsinull(rs.Fields("prenom"))))
            itm.SubItems.Add(videsinull(rs.Fields("libelle")))
            itm.SubItems.Add(CStr(rs.Fields("ident_d").Value))
            rs.MoveNext()
        Loop
        rs.Close()
        ' Deleting is possible only while the list shows at least one link.
        BTsupprimer.Enabled = ListLiens.Items.Count > 0
    End Sub

    ''' <summary>Cherche les patients dont le nom commence par le texte saisi.</summary>
    Private Sub TextRecherche_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextRecherche.TextChanged
        Dim rs As DAO.Recordset
        Dim itm As ListViewItem
        ListPatients.Items.Clear()
        ' A box emptied or holding only spaces just clears the results, without a query.
        If Trim(TextRecherche.Text) = "" Then Exit Sub
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pNom Text, pIdent Long; select identifiant, nom, prenom, dnaiss from patient where nom like pNom and identifiant <> pIdent order by nom, prenom")
        ' Jet's "*" wildcard makes this a prefix search: typing "DUP" matches every name starting
        ' with DUP.
        qd.Parameters("pNom").Value = Trim(TextRecherche.Text) & "*"
        ' The current patient is left out, so no patient can be linked to himself.
        qd.Parameters("pIdent").Value = CLng(Val(identgene))
        rs = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        ' At most 200 rows are shown; the query itself is not limited, the loop just stops
        ' reading.
        Do While Not rs.EOF And ListPatients.Items.Count < 200
            itm = ListPatients.Items.Add(videsinull(rs.Fields("nom")))
            itm.SubItems.Add(videsinull(rs.Fields("prenom")))
            ' A missing or non-date birth date still adds an empty cell, so the identifier always
            ' stays at SubItems(3).
            If IsDate(rs.Fields("dnaiss").Value) Then itm.SubItems.Add(Format(rs.Fields("dnaiss").Value, "dd/MM/yyyy")) Else itm.SubItems.Add("")
            itm.SubItems.Add(CStr(rs.Fields("identifiant").Value))
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    ''' <summary>
    ''' Also runs on a double-click in the patient list.
    ''' </summary>
    Private Sub BTajouter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTajouter.Click, ListPatients.DoubleClick
        Dim rs As DAO.Recordset
        Dim l_ident As Integer
        ' Both a chosen patient and a link type are needed.
        If ListPatients.SelectedItems.Count = 0 Or ComboType.SelectedItem Is Nothing Then Exit Sub
        l_ident = Val(ListPatients.SelectedItems(0).SubItems(3).Text)
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pO Long, pD Long; select * from famille_lien where ident_o = pO and ident_d = pD")
        qd.Parameters("pO").Value = CLng(Val(identgene))
        qd.Parameters("pD").Value = l_ident
        ' A dynaset is opened because the row may be added or edited through this recordset.
        rs = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        ' One row at most per (ident_o, ident_d) pair: if A is already linked to B, choosing a new
        ' type replaces the code rather than adding a second row.
        If rs.EOF Then
            rs.AddNew()
            ' The two identifiers are written only on a new row; an existing row keeps them and
            ' gets only a new code.
            rs.Fields("ident_o").Value = identgene
            rs.Fields("ident_d").Value = l_ident
        Else
            rs.Edit()
        End If
        rs.Fields("code").Value = CType(ComboType.SelectedItem, ValueDescriptionPair).Value
        rs.Update()
        rs.Close()
        ' The links list is read again so the new or changed link appears.
        loadliens()
    End Sub

    Private Sub BTsupprimer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTsupprimer.Click
        If ListLiens.SelectedItems.Count = 0 Then Exit Sub
        ' Any answer other than Yes leaves the link in place.
        If MsgBox("Supprimer le lien avec " & ListLiens.SelectedItems(0).Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Liens") <> MsgBoxResult.Yes Then Exit Sub
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pO Long, pD Long; delete from famille_lien where ident_o = pO and ident_d = pD")
        qd.Parameters("pO").Value = CLng(Val(identgene))
        qd.Parameters("pD").Value = CLng(Val(ListLiens.SelectedItems(0).SubItems(2).Text))
        ' Only the row going from the current patient to the selected one is deleted; a link
        ' written from the other patient's side, with ident_o as that patient, stays.
        qd.Execute()
        loadliens()
    End Sub

    Private Sub BTfermer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTfermer.Click
        Me.Close()
    End Sub

End Class
