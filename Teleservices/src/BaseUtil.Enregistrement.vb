''' <summary>
''' Rest of BaseUtil (BaseUtil.vb): saving the record being edited or added, and adding a field to
''' a table.
''' </summary>
Partial Public Module BaseUtil

    ''' <summary>
    ''' Saves the pending Edit/AddNew of tb, retrying while the base is busy (ErrDaoNew). Returns
    ''' the saved record's "num" (0 when the table has none), -1 when it could not be saved.
    ''' </summary>
    Public Function zzzUpdateEnr(ByRef tb As DAO.Recordset) As Integer
        Dim Mssg As String = "Erreur zzzUpdateEnr: " & vbCrLf & "   - Table: = " & tb.Name & vbCrLf
        Dim num As Integer = 0
        Try
            num = CInt(tb.Fields("num").Value)
        Catch
            num = 0
        End Try
        CptErrDao = 0
        Do
            Try
                tb.Update()
                Exit Do
            Catch ex As Exception
                If Not ErrDaoNew(Mssg & ex.Message) Then
                    MssgErreur(Mssg & ex.Message, True, True, False)
                    Return -1
                End If
            End Try
        Loop
        Return num
    End Function

    ''' <summary>
    ''' Adds the field champ (type, size) to table.
    ''' </summary>
    Public Sub CreerChampBase(ByRef database As DAO.Database, ByVal table As String, ByVal champ As String, ByVal typeChamp As DAO.DataTypeEnum, ByVal taille As Integer)
        Dim td As DAO.TableDef = database.TableDefs(table)
        Dim f As DAO.Field
        If typeChamp = DAO.DataTypeEnum.dbText Then
            f = td.CreateField(champ, typeChamp, taille)
        Else
            f = td.CreateField(champ, typeChamp)
        End If
        td.Fields.Append(f)
    End Sub

End Module
