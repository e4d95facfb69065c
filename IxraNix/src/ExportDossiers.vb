' Detects the external FMie.exe exporter in the application folder and launches it, handing it the
' export request through an INI file entry.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module ExportDossiers
	
	Public Function ExportInstalle() As Boolean
		
		If Dir(My.Application.Info.DirectoryPath & "\" & "FMie.exe") = "" Then
			ExportInstalle = False
		Else
			ExportInstalle = True
		End If
		
	End Function
	
	Public Sub ExporterDossiers(ByRef iniixranix As String, ByRef requete As String)
		'appelle export dossiers par processus externe
		Dim result As Integer
		
		' Written before launching, so the entry already holds the request when the exporter
		' starts.
		result = WritePrivateProfileString("ImportExport", "ExportAuto", requete, iniixranix)
		
		result = ShellExecute(MDIForm1.Handle.ToInt32, "Open", My.Application.Info.DirectoryPath & "\" & "FMie.exe ", "", "", 1)
		
	End Sub
	
End Module
