Option Strict Off
Option Explicit On

Module supobjet_module
    ''' <summary>Deletes the objects attached to an object (objet rows whose identattach and attachobjet
    ''' name it, as Form4ord finds the objects attached to a prescription), with their files.</summary>
    Public Sub supobjet(ByVal l_identobjet As Object, ByVal l_typeobjet As Object)
        Dim qdf As DAO.QueryDef
        Dim rs As DAO.Recordset
        qdf = mydb.CreateQueryDef("", "PARAMETERS pIdent Long, pType Text ( 255 ); select * from objet where identattach = pIdent and attachobjet = pType")
        qdf.Parameters("pIdent").Value = Val(l_identobjet)
        qdf.Parameters("pType").Value = Trim(fonctionsCommunes.videsinull(l_typeobjet))
        rs = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        Do While Not rs.EOF
            del_un_objet(rs.Fields("identobjet").Value, -1)
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub
End Module
