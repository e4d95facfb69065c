' Editor of the prescription list (the table named in vtb_comboordo: Texte, CIP) that fills
' Form4ord's Comboordonnance. After a change it sets vadposo to -1 so Form4ord reloads its list.
Friend Class Formposo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These fields are assigned in InitializeComponent in the other part of this class, and
    ''' WithEvents lets the Handles clauses below attach to them.
    ''' </summary>
    Public WithEvents Trlist1 As System.Windows.Forms.ListBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Tcip As System.Windows.Forms.TextBox
    Public WithEvents counter2 As System.Windows.Forms.Label
    Public WithEvents BTnouveau As System.Windows.Forms.Button
    Public WithEvents BTmodifier As System.Windows.Forms.Button
    Public WithEvents BTsupprimer As System.Windows.Forms.Button
    Public WithEvents BTenregistrer As System.Windows.Forms.Button
    Public WithEvents BTannuler As System.Windows.Forms.Button
    Public WithEvents BTfermer As System.Windows.Forms.Button

    ''' <summary>Texte of the entry being modified; empty for a new entry.</summary>
    Private m_texteOrigine As String = ""
    ''' <summary>
    ''' This is True while the boxes are editable. While it is True, clearing or reloading the list
    ''' leaves Text1 and Tcip as they are.
    ''' </summary>
    Private m_enSaisie As Boolean = False

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Formposo_Load(sender As Object, e As EventArgs) Handles Me.Load
        centerform(Me)
        ' The list is filled before ModeSaisie(False), and nothing is selected yet, so Modifier
        ' and Supprimer start disabled.
        ChargerListe()
        ModeSaisie(False)
    End Sub

    ''' <summary>
    ''' Rows whose Texte is DBNull are skipped. Each item keeps CIP as its Value and the trimmed
    ''' Texte as its Description, so counter2 counts the listed rows only.
    ''' </summary>
    Private Sub ChargerListe()
        Dim rs As DAO.Recordset
        ' Clearing the items can raise SelectedIndexChanged, which m_enSaisie guards during a
        ' save.
        Trlist1.Items.Clear()
        rs = mydb.OpenRecordset("select * from " & vtb_comboordo & " order by texte", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        While Not rs.EOF
            If Not IsDBNull(rs.Fields("Texte").Value) Then
                Trlist1.Items.Add(New ValueDescriptionPair(fonctionsCommunes.videsinull(rs.Fields("CIP")), Trim(CStr(rs.Fields("Texte").Value))))
            End If
            rs.MoveNext()
        End While
        rs.Close()
        counter2.Text = CStr(Trlist1.Items.Count)
    End Sub

    ''' <summary>
    ''' Editing unlocks the two boxes and locks the list and the Nouveau, Modifier and Supprimer
    ''' buttons, so the selection cannot change under an edit. Modifier and Supprimer also need a
    ''' selected row.
    ''' </summary>
    Private Sub ModeSaisie(ByVal enSaisie As Boolean)
        m_enSaisie = enSaisie
        Text1.ReadOnly = Not enSaisie
        Tcip.ReadOnly = Not enSaisie
        Trlist1.Enabled = Not enSaisie
        BTnouveau.Enabled = Not enSaisie
        BTmodifier.Enabled = Not enSaisie And Trlist1.SelectedIndex >= 0
        BTsupprimer.Enabled = Not enSaisie And Trlist1.SelectedIndex >= 0
        BTenregistrer.Enabled = enSaisie
        BTannuler.Enabled = enSaisie
    End Sub

    Private Sub Trlist1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Trlist1.SelectedIndexChanged
        If m_enSaisie Then Exit Sub
        If Trlist1.SelectedIndex >= 0 Then
            Dim p As ValueDescriptionPair = Trlist1.SelectedItem
            Text1.Text = p.Description
            Tcip.Text = CStr(p.Value)
        Else
            Text1.Text = ""
            Tcip.Text = ""
        End If
        ' This is called again so that Modifier and Supprimer follow whether a row is now
        ' selected.
        ModeSaisie(False)
    End Sub

    Private Sub BTnouveau_Click(sender As Object, e As EventArgs) Handles BTnouveau.Click
        m_texteOrigine = ""
        ' m_enSaisie is still False here, so the selection handler runs and clears the boxes.
        Trlist1.SelectedIndex = -1
        Text1.Text = ""
        Tcip.Text = ""
        ModeSaisie(True)
        Text1.Focus()
    End Sub

    Private Sub BTmodifier_Click(sender As Object, e As EventArgs) Handles BTmodifier.Click
        If Trlist1.SelectedIndex < 0 Then Exit Sub
        ' The Texte shown for the selected row is kept, so the save can find that row even after
        ' the label is edited.
        m_texteOrigine = Text1.Text
        ModeSaisie(True)
        Text1.Focus()
    End Sub

    Private Sub BTsupprimer_Click(sender As Object, e As EventArgs) Handles BTsupprimer.Click
        Dim qdf As DAO.QueryDef
        If Trlist1.SelectedIndex < 0 Then Exit Sub
        If MsgBox("Supprimer " & Text1.Text & " de la liste ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        ' The label is passed as a query parameter, so quotes in it need no escaping; every row
        ' with that exact texte is deleted.
        qdf = mydb.CreateQueryDef("", "PARAMETERS pTexte Text ( 255 ); delete from " & vtb_comboordo & " where texte = pTexte")
        qdf.Parameters("pTexte").Value = Text1.Text
        qdf.Execute()
        vadposo = -1
        ChargerListe()
        Text1.Text = ""
        Tcip.Text = ""
        ModeSaisie(False)
    End Sub

    Private Sub BTenregistrer_Click(sender As Object, e As EventArgs) Handles BTenregistrer.Click
        Dim qdf As DAO.QueryDef
        Dim rs As DAO.Recordset
        If Trim(Text1.Text) = "" Then
            MsgBox("Le libellé est vide.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        qdf = mydb.CreateQueryDef("", "PARAMETERS pTexte Text ( 255 ); select * from " & vtb_comboordo & " where texte = pTexte")
        ' For a new entry the trimmed typed label is looked up; for a change, the original label
        ' is looked up.
        qdf.Parameters("pTexte").Value = IIf(m_texteOrigine = "", Trim(Text1.Text), m_texteOrigine)
        ' A dynaset is opened because the row is then added or edited in place.
        rs = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        ' If no row is found, one is added. A found row is a duplicate when the entry is new, and
        ' is edited when the entry is a change. Example: changing "A" to "B" finds "A" and
        ' rewrites it as "B".
        If rs.EOF Then
            rs.AddNew()
        ElseIf m_texteOrigine = "" Then
            MsgBox("Ce libellé existe déjà dans la liste.", MsgBoxStyle.Exclamation, Me.Text)
            rs.Close()
            Exit Sub
        Else
            rs.Edit()
        End If
        rs.Fields("Texte").Value = Trim(Text1.Text)
        rs.Fields("CIP").Value = Trim(Tcip.Text)
        rs.Update()
        rs.Close()
        vadposo = -1
        ' m_enSaisie is still True during this reload, so the boxes keep the saved values. The
        ' reloaded list has no selection, so Modifier and Supprimer then stay disabled.
        ChargerListe()
        ModeSaisie(False)
    End Sub

    Private Sub BTannuler_Click(sender As Object, e As EventArgs) Handles BTannuler.Click
        ' The edit mode is left first, so the handler call below is not skipped. It then refills
        ' the boxes from the selection, or clears them for a new entry.
        ModeSaisie(False)
        Trlist1_SelectedIndexChanged(Trlist1, EventArgs.Empty)
    End Sub

    Private Sub BTfermer_Click(sender As Object, e As EventArgs) Handles BTfermer.Click
        Me.Close()
    End Sub

End Class
