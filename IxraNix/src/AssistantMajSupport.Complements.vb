Option Strict Off
Option Explicit On

' What the program asks of its update assistant and of its stream helpers besides what their
' files hold: the base where the updates applied are kept, the routine run once the practitioner
' base is updated, and the text of a stream (the library's reading, with the same encoding rules).
Partial Module mAssistantMaj
    Public bddHistorique As DAO.Database = Nothing
    Public bddHistoriquePath As String = ""
    Public onMajPsBase As BasicCallbackMethode = Nothing
End Module

Partial Module StreamUtil
    Public Function GetStandardStringFromStream(ByVal s As System.IO.Stream, ByVal utf8ParDefaut As Boolean) As String
        Return DMPLibrary.Tools.StreamUtil.GetStandardStringFromStream(s, utf8ParDefaut)
    End Function
End Module
