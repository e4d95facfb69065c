Imports System.Runtime.InteropServices

''' <summary>
''' The Windows calls the library makes on other programs' processes and windows. OpenProcess,
''' CloseHandle and FindExecutable are done in managed code (they also run where Windows does
''' not); SetWindowPos stays the user32 call.
''' </summary>
Public Module declare32


    ''' <summary>A handle (the process id) while the process runs, 0 once it has ended.</summary>
    Public Function OpenProcess(ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As Integer
        Try
            Dim p As Process = Process.GetProcessById(dwProcessId)
            If p.HasExited Then Return 0
            Return dwProcessId
        Catch
            Return 0
        End Try
    End Function

    Public Function CloseHandle(ByVal hObject As Integer) As Integer
        Return 1
    End Function

    ''' <summary>
    ''' The program that opens lpFile: the file itself when it is a program, else the program the
    ''' ini [exe] section names for its extension. Returns more than 32 when found, 31 when no
    ''' program is known, 2 when the file is missing.
    ''' </summary>
    Public Function FindExecutable(ByVal lpFile As String, ByVal lpDirectory As String, ByRef lpResult As String) As Integer
        Dim chemin As String = lpFile
        If Not IO.Path.IsPathRooted(chemin) AndAlso Not String.IsNullOrEmpty(lpDirectory) Then chemin = IO.Path.Combine(lpDirectory, chemin)
        If Not IO.File.Exists(chemin) Then Return 2
        Dim ext As String = IO.Path.GetExtension(chemin).TrimStart("."c).ToLower()
        If ext = "exe" OrElse ext = "bat" OrElse ext = "com" Then
            lpResult = chemin
            Return 33
        End If
        Dim valeur As String = Space(255)
        Dim n As Integer = DeclareCS32.GetPrivateProfileString("exe", ext, "", valeur, 255, structures_publiques_generales.Filenameini)
        If n = 0 Then Return 31
        lpResult = Left(valeur, n)
        Return 33
    End Function

    Public Declare Function SetWindowPos Lib "user32" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Boolean

End Module
