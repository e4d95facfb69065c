''' <summary>
''' Folders of the running program that the teleservices write into (TLSI traces, temp files).
''' The program sets them at start.
''' </summary>
Public Module CommonServices
    Public cheminInstanceApplication As String = Application.StartupPath
    Public cheminRessourcesApplication As String = Application.StartupPath
End Module
