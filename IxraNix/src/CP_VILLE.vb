Option Strict Off
Option Explicit On

Imports DAO

''' <summary>
''' Postal codes and towns of the address fields. The pairs typed are kept in the cpville table of
''' the main base: a postal code proposes its towns, a town chosen in the list gives its postal
''' code, the Delete key in the town list forgets the pair shown.
''' kcp is set while a postal code is being typed, cbocp while the town list is open.
''' </summary>
Public Module CP_VILLE

    Public kcp As Boolean
    Public cbocp As Boolean

    Private Function base() As Database
        If Not VerifierExistanceTable(mydb, "cpville") Then
            mydb.Execute("CREATE TABLE cpville (cp TEXT(10), ville TEXT(50))")
        End If
        Return mydb
    End Function

    Private Function sqlTexte(ByVal t As String) As String
        Return """" & Replace(Trim(t), """", """""") & """"
    End Function

    ''' <summary>Fills the town list with the towns known for the postal code typed.</summary>
    Public Sub rechercher_ville(ByVal l_cp As Object, ByVal l_ville As ComboBox, ByVal l_base As String)
        Try
            Dim rs As Recordset = base().OpenRecordset("select * from cpville where cp = " & sqlTexte(l_cp.Text) & " order by ville", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            l_ville.Items.Clear()
            Do While Not rs.EOF
                l_ville.Items.Add(Trim(fonctionsCommunes.videsinull(rs.Fields("ville"))))
                rs.MoveNext()
            Loop
            rs.Close()
            If l_ville.Items.Count > 0 Then l_ville.SelectedIndex = 0
        Catch ex As Exception
            Divers.Log("rechercher_ville : " & ex.Message)
        End Try
    End Sub

    ''' <summary>Gives the postal code of the town chosen.</summary>
    Public Sub rechercher_cp(ByVal l_cp As Object, ByVal l_ville As ComboBox, ByVal l_base As String)
        Try
            Dim rs As Recordset = base().OpenRecordset("select * from cpville where ville = " & sqlTexte(l_ville.Text), RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            If Not rs.EOF Then l_cp.Text = Trim(fonctionsCommunes.videsinull(rs.Fields("cp")))
            rs.Close()
        Catch ex As Exception
            Divers.Log("rechercher_cp : " & ex.Message)
        End Try
    End Sub

    ''' <summary>Selects, in the town list, the town shown.</summary>
    Public Sub positionner_ville(ByVal l_cp As Object, ByVal l_ville As ComboBox, ByVal l_base As String)
        Dim i As Integer = l_ville.FindStringExact(l_ville.Text)
        If i >= 0 Then l_ville.SelectedIndex = i
    End Sub

    ''' <summary>Keeps the pair postal code / town typed, once.</summary>
    Public Sub save_cpville(ByVal l_cp As Object, ByVal l_ville As ComboBox, ByVal l_base As String)
        Try
            If Trim(l_cp.Text) = "" Or Trim(l_ville.Text) = "" Then Exit Sub
            Dim rs As Recordset = base().OpenRecordset("select * from cpville where cp = " & sqlTexte(l_cp.Text) & " and ville = " & sqlTexte(l_ville.Text), RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            If rs.EOF Then
                rs.AddNew()
                rs.Fields("cp").Value = Trim(l_cp.Text)
                rs.Fields("ville").Value = Trim(l_ville.Text)
                rs.Update()
            End If
            rs.Close()
        Catch ex As Exception
            Divers.Log("save_cpville : " & ex.Message)
        End Try
    End Sub

    ''' <summary>The Delete key in the open town list forgets the pair shown.</summary>
    Public Sub del_cpville(ByVal l_touche As Short, ByVal l_cp As Object, ByVal l_ville As ComboBox, ByVal l_base As String)
        If l_touche <> Keys.Delete OrElse Not l_ville.DroppedDown Then Exit Sub
        Try
            base().Execute("delete from cpville where cp = " & sqlTexte(l_cp.Text) & " and ville = " & sqlTexte(l_ville.Text))
            rechercher_ville(l_cp, l_ville, l_base)
        Catch ex As Exception
            Divers.Log("del_cpville : " & ex.Message)
        End Try
    End Sub

End Module
