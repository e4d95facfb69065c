''' <summary>
''' Access to the received-messages (HPRIM) database when it is on SQL Server: the same work as
''' gereBaseSqlFISIModule, for the server named in the HPRIM ini ([database] serveur).
''' </summary>
Public NotInheritable Class gereBaseSqlDALNERIAModule

    ''' <summary>SQL Server of the messages base; empty when the base is a file.</summary>
    Public Shared serverDALNERIA As String = ""

    Public Shared Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Return DeclareCS32.GetPrivateProfileString(lpApplicationName, lpKeyName, lpDefault, lpReturnedString, nSize, lpFileName)
    End Function

    ''' <summary>
    ''' Opens database on serverDALNERIA, or Nothing when it can't be reached.
    ''' </summary>
    Public Shared Function connecterSQL(ByVal database As String, Optional ByVal woptions As Boolean = False, Optional ByVal wreadonly As Boolean = False) As DAO.Database
        If serverDALNERIA.Length = 0 Then
            Dim valeur As String = Space(255)
            Dim n As Integer = DeclareCS32.GetPrivateProfileString("database", "serveur", "", valeur, 255, structures_publiques_generales.hprimIni)
            serverDALNERIA = Left(valeur, n)
        End If
        Dim serveurFISI As String = gereBaseSqlFISIModule.serverFISI
        Try
            If serverDALNERIA.Length > 0 Then gereBaseSqlFISIModule.serverFISI = serverDALNERIA
            Return gereBaseSqlFISIModule.connecterSQL(database, woptions, wreadonly)
        Finally
            gereBaseSqlFISIModule.serverFISI = serveurFISI
        End Try
    End Function

End Class
