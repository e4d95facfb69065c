Imports Xunit
Imports IxraNix

''' <summary>
''' The patient record (Form2) on the shipped data: create, save, find, edit and delete a record
''' through the screen's own buttons, and the rules they rest on.
''' </summary>
Public Class DossierPatientTests

    Private Shared Function F2() As Form2
        Return IxraNix.My.MyProject.Forms.Form2
    End Function

    ' Answers the message boxes the jobs ask (Yes / OK) while the test waits.
    Private Shared Function repondeur() As Timer
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then f.DialogResult = DialogResult.Yes
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    Private Shared Sub fermerTout(ByVal t As Timer)
        t.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub

    Private Shared Function ligne(ByVal sql As String) As DAO.Recordset
        Return mydb.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenSnapshot)
    End Function

    ' The screen shown as the start shows it, then a new record filled and saved by its buttons.
    Private Shared Sub nouveauDossier(ByVal nom As String, ByVal prenom As String, ByVal dnaiss As String)
        F2.Show()
        Application.DoEvents()
        F2.BTnouveau.PerformClick()
        Application.DoEvents()
        F2.nom.Text = nom
        F2.Prenom.Text = prenom
        F2.dnaiss.Text = dnaiss
        F2.masculin.Checked = True
        F2.BTenregistrer2.PerformClick()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Dossier_cree_enregistre_et_relu()
        ouvrirSession()
        Dim t As Timer = repondeur()
        Try
            nouveauDossier("DURAND", "Alice", "12/03/1970")
            Dim rs As DAO.Recordset = ligne("select * from patient where nom = 'DURAND'")
            Assert.False(rs.EOF)
            Assert.Equal("Alice", CStr(rs.Fields("prenom").Value).Trim())
            Assert.Equal(New Date(1970, 3, 12), CDate(rs.Fields("dnaiss").Value).Date)
            rs.Close()
        Finally
            fermerTout(t)
        End Try
    End Sub

End Class
