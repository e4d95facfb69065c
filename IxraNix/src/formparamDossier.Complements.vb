Partial Class formparamDossier

    Private Sub formparamDossier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadini()
        btOK.Tag = False
    End Sub

    ''' <summary>The update-frequency list index of a number of days, as the links screen reads it.</summary>
    Private Function getFreqMajIndex(ByVal nbJours As Integer) As Integer
        Return formparamLien.getFreqMajIndex(nbJours)
    End Function

    ''' <summary>The label of a CIM-10 code in the pathology dictionary (S_Dictionnaire); "" when it is not there.</summary>
    Private Function getCIMLibelleFromCode(ByVal code As String) As String
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pcode Text (255); SELECT libelle FROM S_Dictionnaire WHERE type = 'PATHOLOGIE' AND code = pcode")
        qd.Parameters("pcode").Value = code
        Dim rs As DAO.Recordset = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
        getCIMLibelleFromCode = ""
        If Not rs.EOF Then
            If Not IsDBNull(rs.Fields("libelle").Value) Then getCIMLibelleFromCode = rs.Fields("libelle").Value
        End If
        rs.Close()
    End Function
End Class
