' Resolves full paths for the program's ini files. The folder is chosen from the global
' nomApplication, and a missing file is seeded by copying it from the Windows folder.
' recupererCheminIni handles any file name, and recupererCheminFisisv32Ini stores its result in
' fisisv32ini. recupererCheminTcSoinIni applies its own folder rule for tcsoin.ini and lets the
' command line override it. nomApplication must be set before any of these run.
Option Compare Text
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility

Imports Microsoft.VisualBasic.Devices
Imports System.Management
Imports System.IO
Partial Public Module Fisisv32
    ''' <summary>
    ''' Returns the full path when the file exists or was copied in; if the copy throws, the
    ''' exception is caught and the unqualified name passed in is returned.
    ''' </summary>
    Public Function recupererCheminIni(ByVal nomIni As String) As String
        Dim valeur As String = Space(255)
        Dim i As Integer
        Dim retour As String = nomIni
        Dim startupApp As String = Application.StartupPath
        ' TALMERA uses c:\teltarex in place of its startup folder.
        If nomApplication = "TALMERA" Then startupApp = "c:\teltarex"
        ' Only these two names look under startupApp; any other value, including an empty one,
        ' ends up in the fixed data folder.
        If nomApplication = "TELTAREX" Or nomApplication = "TALMERA" Then
            If IO.File.Exists(startupApp & "\" & retour) = False Then
                Try
                    Dim AppFolder As String
                    AppFolder = Environment.GetFolderPath(Environment.SpecialFolder.Windows)
                    ' The existence check above guarantees the target is absent, so File.Copy's
                    ' no-overwrite rule does not get in the way here.
                    System.IO.File.Copy(AppFolder & "\" & retour, startupApp & "\" & retour)
                    retour = startupApp & "\" & retour
                Catch exp As Exception
                End Try
            Else
                retour = startupApp & "\" & retour
            End If
        Else
            ' For FISIWEB, a file in the startup folder wins. Otherwise it falls through to
            ' c:\DALNERIA.
            If nomApplication = "FISIWEB" Then
                If File.Exists(startupApp & "\" & retour) Then
                    retour = startupApp & "\" & retour
                    ' The early return skips the data-folder check and copy entirely.
                    Return retour
                End If

            End If

            If IO.File.Exists("c:\DALNERIA\" & retour) = False Then
                Try
                    Dim AppFolder As String
                    AppFolder = Environment.GetFolderPath(Environment.SpecialFolder.Windows)
                    System.IO.File.Copy(AppFolder & "\" & retour, "c:\DALNERIA\" & retour)
                    retour = "c:\DALNERIA\" & retour
                Catch exp As Exception
                End Try
            Else
                retour = "c:\DALNERIA\" & retour
            End If
        End If

        Return retour
    End Function
    Public Sub recupererCheminFisisv32Ini()
        fisisv32ini = recupererCheminIni("fisisv32.ini")
    End Sub

    Public Sub recupererCheminTcSoinIni()
        Dim valeur As String = Space(255)
        Dim i As Integer

        ' Test si nous ne sommes pas en ligne de command
        If Command() = "" Or nomApplication = "FISIWEB" Then

            ' Starts as the bare name and stays that way if the copy below fails.
            tcecini = "tcsoin.ini"
            ' Only TELTAREX uses its startup folder here. TALMERA and FISIWEB use c:\DALNERIA.
            If nomApplication = "TELTAREX" Then

                If IO.File.Exists(Application.StartupPath & "\" & tcecini) = False Then
                    Try
                        Dim AppFolder As String
                        AppFolder = Environment.GetFolderPath(Environment.SpecialFolder.Windows)
                        System.IO.File.Copy(AppFolder & "\" & tcecini, Application.StartupPath & "\" & tcecini)
                        tcecini = Application.StartupPath & "\" & tcecini
                    Catch exp As Exception
                    End Try
                Else
                    tcecini = Application.StartupPath & "\" & tcecini
                End If
            Else
                If IO.File.Exists("c:\DALNERIA\" & tcecini) = False Then
                    Try
                        Dim AppFolder As String
                        AppFolder = Environment.GetFolderPath(Environment.SpecialFolder.Windows)
                        System.IO.File.Copy(AppFolder & "\" & tcecini, "c:\DALNERIA\" & tcecini)
                        tcecini = "c:\DALNERIA\" & tcecini
                    Catch exp As Exception
                    End Try
                Else
                    tcecini = "c:\DALNERIA\" & tcecini
                End If
            End If


        Else
            ' The whole command-line text becomes tcecini as is, with no existence check or copy.
            tcecini = Command()

        End If

    End Sub
End Module
