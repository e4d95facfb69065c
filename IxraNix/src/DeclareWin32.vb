Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' The Windows calls of the program other than the ini functions (those are DeclareCS32's).
''' Starting a document or a program, the environment, a pause, the system colours and a file's
''' icon are done in managed code; the calls on windows, the registry and short paths stay the
''' user32 / advapi32 / kernel32 / shell32 calls (under another system they raise an error that the
''' callers' error handling takes).
''' </summary>
Module DeclareWin32

    Public Const SW_SHOWNORMAL As Integer = 1
    Public Const EM_GETCHARFORMAT As Integer = &H43A
    Public Const SCF_SELECTION As Integer = 1

    Public Structure POINTAPI
        Public x As Integer
        Public y As Integer
    End Structure

    ''' <summary>
    ''' Opens a document with its program, or starts a program with its parameters (verb "open" or
    ''' "print"; a rich text file is printed by printRTFSimple). As shell32 does, returns more than 32
    ''' when it starts, else an error code (2: file not found).
    ''' </summary>
    Public Function ShellExecute(ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
        Try
            Dim fichier As String = Trim(lpFile)
            ' A Windows path (folder\program.exe) names the file with this system's separator, so that a
            ' program started from it finds the files of its folder.
            If System.IO.File.Exists(fichier.Replace("\"c, System.IO.Path.DirectorySeparatorChar)) Then fichier = fichier.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
            ' A rich text file printed as the shell prints it with its program: on the default printer.
            If LCase(Trim(lpOperation)) = "print" AndAlso LCase(System.IO.Path.GetExtension(fichier)) = ".rtf" Then Return If(printRTFSimple(System.IO.File.ReadAllText(fichier, System.Text.Encoding.GetEncoding(1252))), 42, 0)
            Dim psi As New ProcessStartInfo(fichier)
            psi.UseShellExecute = True
            If lpParameters IsNot Nothing AndAlso Trim(lpParameters) <> "" Then psi.Arguments = lpParameters
            If lpOperation IsNot Nothing AndAlso Trim(lpOperation) <> "" AndAlso LCase(Trim(lpOperation)) <> "open" Then psi.Verb = lpOperation
            If lpDirectory IsNot Nothing AndAlso Trim(lpDirectory) <> "" AndAlso System.IO.Directory.Exists(lpDirectory) Then psi.WorkingDirectory = lpDirectory
            If nShowCmd = 0 Then psi.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(psi)
            Return 42
        Catch ex As System.ComponentModel.Win32Exception
            Return 2
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>The value of an environment variable copied into lpBuffer; returns its length (0 when it is not set).</summary>
    Public Function GetEnvironmentVariable(ByVal lpName As String, ByRef lpBuffer As String, ByVal nSize As Integer) As Integer
        Dim v As String = Environment.GetEnvironmentVariable(lpName)
        If v Is Nothing Then Return 0
        If v.Length >= nSize Then Return v.Length + 1
        lpBuffer = v & ChrW(0) & If(lpBuffer IsNot Nothing AndAlso lpBuffer.Length > v.Length + 1, lpBuffer.Substring(v.Length + 1), "")
        Return v.Length
    End Function

    Public Sub Sleep(ByVal dwMilliseconds As Integer)
        System.Threading.Thread.Sleep(dwMilliseconds)
    End Sub

    ''' <summary>The colour (as an OLE colour) of a system element (COLOR_WINDOW, COLOR_BTNFACE ...).</summary>
    Public Function GetSysColor(ByVal nIndex As Integer) As Integer
        Dim c As Color = ColorTranslator.FromOle(&H80000000 Or (nIndex And &HFF))
        Return ColorTranslator.ToOle(Color.FromArgb(c.ToArgb()))
    End Function

    ''' <summary>The handle of the icon of a file (0 when it has none).</summary>
    Public Function ExtractIcon(ByVal hInst As Integer, ByVal lpszExeFileName As String, ByVal nIconIndex As Integer) As Integer
        Try
            If Not System.IO.File.Exists(lpszExeFileName) Then Return 0
            Return Icon.ExtractAssociatedIcon(lpszExeFileName).Handle.ToInt32()
        Catch
            Return 0
        End Try
    End Function

    Public Declare Function DrawIcon Lib "user32" (ByVal hdc As Integer, ByVal x As Integer, ByVal y As Integer, ByVal hIcon As Integer) As Integer
    Public Declare Function MoveWindow Lib "user32" (ByVal hwnd As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Integer) As Integer
    Public Declare Function ShowWindow Lib "user32" (ByVal hwnd As IntPtr, ByVal nCmdShow As Integer) As Integer
    Public Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer
    Public Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Public Declare Function SetLayeredWindowAttributes Lib "user32" (ByVal hwnd As Integer, ByVal crKey As Integer, ByVal bAlpha As Byte, ByVal dwFlags As Integer) As Integer
    Public Declare Function SendMessageLong Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function RegCreateKey Lib "advapi32.dll" Alias "RegCreateKeyA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByRef phkResult As Integer) As Integer
    Public Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
    Public Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Integer) As Integer
    Public Declare Function OSGetShortPathName Lib "kernel32" Alias "GetShortPathNameA" (ByVal lpszLongPath As String, ByVal lpszShortPath As String, ByVal cchBuffer As Integer) As Integer
    Public Declare Function ShGetFileInfo Lib "shell32.dll" Alias "SHGetFileInfoA" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As Integer
    Public Declare Function SHGetSpecialFolderPath Lib "shell32.dll" Alias "SHGetSpecialFolderPathA" (ByVal hwndOwner As Integer, ByVal lpszPath As String, ByVal nFolder As Integer, ByVal fCreate As Integer) As Integer

End Module
