' Fills the public array fu32_TabTaskList with window class and caption pairs parsed from the
' buffer filled by fisuti32_ListeFenetres, and returns the count of complete pairs. Fields between
' "<#F>" markers alternate class then caption, filling entries from index 1; index 0 holds a
' summary message.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Module fisuti32DLL
	
	'-- Liste des divers types --
	Public Structure fu32_TypeTaskList
		Dim pAppCaption As String
		Dim pAppClass As String
	End Structure

	Private Const FU32_SEPAR As String = "<#F>"

	Public fu32_TabTaskList() As fu32_TypeTaskList

	Public Function fu32_TaskList() As Integer
		Dim Pos1, Pos2 As Integer
		Dim fu32_Buffer As String = Space(65000)

		Dim fu32_Retour As Integer = Teleservices.mOutils.fisuti32_ListeFenetres(fu32_Buffer, 65000, -1, -1)
		' A negative result returns 0 and leaves the array unchanged.
		If fu32_Retour < 0 Then
			fu32_TaskList = 0 : Exit Function
		End If
		ReDim fu32_TabTaskList(0)
		Dim Cpt As Short = 0
		Dim Rank As Short = 1
		Dim Flag As Boolean = False
		Pos1 = InStr(fu32_Buffer, FU32_SEPAR)
		If Pos1 = 0 Then
			fu32_TaskList = 0 : Exit Function
		End If
		Do
			Pos2 = InStr(Pos1 + Len(FU32_SEPAR), fu32_Buffer, FU32_SEPAR)
			If Pos2 = 0 Then
				Exit Do
			End If
			ReDim Preserve fu32_TabTaskList(Rank)
			' Example: "<#F>A<#F>B<#F>" gives class A, caption B, Rank 2, result 1; text after the
			' last marker is never read.
			If Flag = False Then
				fu32_TabTaskList(Rank).pAppClass = Mid$(fu32_Buffer, Pos1 + Len(FU32_SEPAR), Pos2 - (Pos1 + Len(FU32_SEPAR)))
				Flag = True
			Else
				fu32_TabTaskList(Rank).pAppCaption = Mid$(fu32_Buffer, Pos1 + Len(FU32_SEPAR), Pos2 - (Pos1 + Len(FU32_SEPAR)))
				Flag = False
				Rank = Rank + 1
			End If
			Pos1 = Pos2
		Loop
		fu32_TabTaskList(0).pAppClass = "La liste des taches a été chargée de fu32_TabTaskList(1) à fu32_TabTaskList(" & (Rank - 1) & ")"
		fu32_TabTaskList(0).pAppCaption = fu32_TabTaskList(0).pAppClass
		' A trailing class with no caption gets an entry but is not counted.
		fu32_TaskList = Rank - 1
	End Function

End Module
