Option Strict Off
Option Explicit On

''' <summary>
''' Members of the colleagues screen that its code calls and that stood nowhere: the opening
''' (mode taken from the caller), the list of colleagues matching the search fields, and the
''' enabling of the save buttons and of the fields the national directory fills.
''' </summary>
Partial Friend Class Formconf
    Inherits System.Windows.Forms.Form

    Private mylistmedtrait As DAO.Recordset

    ''' <summary>
    ''' The mode ("confrere", "traitant", "recherche" or "autre") is the caller's: Form2 puts it
    ''' in its SSCommand1.Tag, the letter screens put their own name in Label_nbs.Tag.
    ''' </summary>
    Private Sub Formconf_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If CStr(Label_nbs.Tag) <> "" Then
            Me.Tag = "confrere"
        Else
            Me.Tag = CStr(Form2.SSCommand1.Tag)
            If CStr(Me.Tag) = "" Then Me.Tag = "confrere"
        End If
        varsorted = "confrere.nom, confrere.prenom"
        If CStr(Me.Tag) = "autre" Then varsorted = vtb_confautre & ".nom, " & vtb_confautre & ".prenom"
        ListView1.Columns.Clear()
        ListView1.Columns.Add("Nom", 130)
        ListView1.Columns.Add("Prénom", 100)
        ListView1.Columns.Add("Spécialité", 110)
        ListView1.Columns.Add("Ville", 90)
        ListView1.Columns.Add("Téléphone", 80)
        ListView1.Columns.Add("", 0)
        loadcombocivi()
        Loadcombospe()
        loadcombotitre()
        Check1.Visible = (CStr(Me.Tag) = "traitant")
        Anote.Enabled = (CStr(Me.Tag) = "traitant")
        loadlistconf(True)
    End Sub

    ''' <summary>
    ''' Lists the colleagues (or the other contacts) matching the five search fields; l_premier
    ''' shows the first one in the detail fields.
    ''' </summary>
    Public Sub loadlistconf(ByVal l_premier As Boolean)
        Dim l_table As String = IIf(CStr(Me.Tag) = "autre", vtb_confautre, "confrere")
        Dim critere As String = ""
        Dim rs As DAO.Recordset
        Dim itm As ListViewItem
        Dim champs() As String = {l_table & ".nom", "specialites.specialite", l_table & ".cpa", l_table & ".ville", l_table & ".tel"}
        Dim zones() As TextBox = {_R_nom_0, _R_nom_1, _R_nom_2, _R_nom_3, _R_nom_4}
        For i As Integer = 0 To 4
            If zones(i).Text <> "" Then
                If critere <> "" Then critere = critere & " and "
                critere = critere & champs(i) & " like " & Chr(34) & Replace(zones(i).Text, Chr(34), Chr(34) & Chr(34)) & "*" & Chr(34)
            End If
        Next
        If critere <> "" Then critere = " where " & critere
        Cursor.Current = Cursors.WaitCursor
        ListView1.Items.Clear()
        ListView1.BeginUpdate()
        rs = mydb.OpenRecordset("select DISTINCTROW " & l_table & ".* , specialites.specialite from " & l_table & " left JOIN specialites ON " & l_table & ".identspe = specialites.identspe " & critere & " order by " & varsorted, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Do While Not rs.EOF
            itm = ListView1.Items.Add(videsinull(rs.Fields("nom")))
            itm.SubItems.Add(videsinull(rs.Fields("prenom")))
            itm.SubItems.Add(videsinull(rs.Fields("specialite")))
            itm.SubItems.Add(videsinull(rs.Fields("ville")))
            itm.SubItems.Add(videsinull(rs.Fields("tel")))
            itm.SubItems.Add(CStr(rs.Fields("identconfrere").Value))
            rs.MoveNext()
        Loop
        rs.Close()
        ListView1.EndUpdate()
        Label_nbs.Text = ListView1.Items.Count & " fiche(s)"
        Cursor.Current = Cursors.Default
        If ListView1.Items.Count = 0 Then
            griseall()
            BTenregistrexam.Enabled = False
        ElseIf l_premier Then
            ListView1.Items(0).Selected = True
            ListView1.Items(0).Focused = True
            affichedetail(0)
        End If
    End Sub

    ''' <summary>
    ''' The identity fields are locked (False) when a valid RPPS number lets the national
    ''' directory fill them, and free (True) otherwise.
    ''' </summary>
    Private Sub rafraichirEnabled(ByVal l_libre As Boolean)
        Anom.ReadOnly = Not l_libre
        Aprenom.ReadOnly = Not l_libre
        Combo1.Enabled = l_libre
        Combo3.Enabled = l_libre
        btRafraichir.Enabled = Not l_libre
    End Sub

    ''' <summary>A change in a field of the shown colleague offers the save and the cancel.</summary>
    Private Sub rafraichirEnregistrerTextChanged()
        If ListView1.Items.Count = 0 And CStr(BTnouvelexam.Tag) = "" Then Exit Sub
        BTenregistrexam.Enabled = True
        BTannulexam.Enabled = True
    End Sub

    ''' <summary>Enter in the speciality list moves on to the next field.</summary>
    Private Sub Combo1_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles Combo1.KeyDown
        If eventArgs.KeyCode = Keys.Enter Or eventArgs.KeyCode = Keys.Return Then
            Me.SelectNextControl(Combo1, True, True, True, True)
        End If
    End Sub

End Class
