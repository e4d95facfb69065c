' Helper routines for date text and week counts, INI and file-version checks through Win32 calls,
' RichTextBox spacing, idle time, and duplicating one patient's records to another in the shared
' DAO database mydb. The two copy routines follow the same path. They read the source rows
' selected by idSlave and take the current highest key from a recordset sorted in descending
' order. They then append copies numbered upward from that key, with the owner set to idMaitre.
' Every step is logged through LogSynchro. CopieEnregistrement also duplicates attached objet rows
' and linked files, while CopieEnregistrement_BIO also copies each exam's BioLigneExamen lines.
Option Strict Off
Option Explicit On

Imports Teleservices.fonctionsCommunes

Partial Module Function_Renamed

    ''' <summary>
    ''' Counts the Sunday-started week boundaries between two dates, so Wednesday to the following
    ''' Monday gives 1. It returns 0 when either text is not a date, when the start is "00:00:00",
    ''' when either date is not after 01/01/1900, or when the count falls outside 1 to 29999.
    ''' </summary>
    Public Function termesa(ByVal fdatdeb As String, ByVal fdatterm As String) As Integer
        Dim ll_temp As Int64
        If IsDate(fdatterm) Then
            If IsDate(fdatdeb) Then
                If fdatdeb <> "00:00:00" Then
                    If CDate(fdatdeb) > CDate("01/01/1900") And CDate(fdatterm) > CDate("01/01/1900") Then
                        ll_temp = DateDiff(DateInterval.WeekOfYear, CDate(fdatdeb), CDate(fdatterm), vbSunday, FirstWeekOfYear.Jan1)
                        If ll_temp > 0 And ll_temp < 30000 Then
                            ' Adding 0 days leaves the start date unchanged, so this is the same
                            ' count already held in ll_temp.
                            termesa = DateDiff(DateInterval.WeekOfYear, CDate(DateAdd(DateInterval.Day, 0, CDate(fdatdeb))), CDate(fdatterm), vbSunday, FirstWeekOfYear.Jan1)
                        Else
                            termesa = 0
                        End If
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Turns compact digit dates into slash form and returns the input unchanged otherwise. For
    ''' example, "25122023" becomes "25/12/2023" when the current culture accepts it as a date.
    ''' </summary>
    Public Function trtdatechange(ByVal textedate As Object) As String

        trtdatechange = textedate

        If Len(textedate) = 8 And IsNumeric(textedate) Then
            If InStr(1, textedate, "/") = 0 Then
                If IsDate(Left(textedate, 2) & "/" & Mid(textedate, 3, 2) & "/" & Right(textedate, 4)) Then
                    trtdatechange = Left(textedate, 2) & "/" & Mid(textedate, 3, 2) & "/" & Right(textedate, 4)
                End If
            End If
        End If

        ' A six-digit value such as "251223" is read as 25/12/23 and written back with a
        ' four-digit year. Values ending in 19 or 20 are left untouched.
        If Len(textedate) = 6 And IsNumeric(textedate) Then
            If InStr(1, textedate, "/") = 0 Then
                If Val(Right(textedate, 2)) <> 19 And Val(Right(textedate, 2)) <> 20 Then
                    If IsDate(Left(textedate, 2) & "/" & Mid(textedate, 3, 2) & "/" & Right(textedate, 2)) Then
                        trtdatechange = Convert.ToDateTime(Left(textedate, 2) & "/" & Mid(textedate, 3, 2) & "/" & Right(textedate, 2)).ToString("dd/MM/yyyy")
                    End If
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns -1 when the [path] mdb entry ends in "mdb" or the [user] lastini entry ends in
    ''' "ini", comparing case-insensitively, and 0 when neither does.
    ''' </summary>
    Public Function FileIniVerif(ByVal strPathName As String) As Short
        Dim strTemp As String
        Dim intReturn As Integer

        'Vérification de la variable MDB dans le fichier INI
        FileIniVerif = -1
        strTemp = Space(255)
        intReturn = DeclareCS32.GetPrivateProfileString("path", "mdb", "error", strTemp, 255, strPathName)
        ' GetPrivateProfileString returns the number of characters written, so Left drops the
        ' space padding. A missing key yields the default "error", which fails both suffix tests.
        strTemp = Left(strTemp, intReturn)
        If LCase(Right(strTemp, 3)) <> "mdb" Then
            'Vérification de la variable dans lastini dans le fichier INI
            strTemp = Space(255)
            intReturn = DeclareCS32.GetPrivateProfileString("user", "lastini", "error", strTemp, 255, strPathName)
            strTemp = Left(strTemp, intReturn)
            If LCase(Right(strTemp, 3)) <> "ini" Then
                FileIniVerif = 0
            End If
        End If

    End Function

	''' <summary>
	''' Builds "a.b.d" from the first, second and fourth file version parts of the file's version
	''' resource. It returns "" when the file is absent, has no version resource, or the query
	''' fails.
	''' </summary>
	Public Function VersionInfop(ByVal sFile As String) As String

		Dim tVer As Declaration.VERINFO

		VersionInfop = ""

		If Dir(sFile) = "" Then Exit Function

		Dim Buffer As Integer
		Dim Handle As Integer
		Dim Retval As Integer
		Dim InfoBuf() As Byte
		Dim ValuePointer As Integer

		Buffer = Declaration.GetFileVersionInfoSize(sFile, Handle)

		' ReDim with Buffer as the upper bound allocates Buffer + 1 bytes, which covers the size
		' the API reported.
		ReDim InfoBuf(Buffer)

		If Buffer > 0 Then

			Retval = Declaration.GetFileVersionInfo(sFile, Handle, Buffer, InfoBuf(0))

			If Retval <> 0 Then

				' Chr(92) is a backslash, so this queries the root block, which points at the
				' fixed version information.
				Retval = Declaration.VerQueryValue(InfoBuf(0), "" & Chr(92) & "", ValuePointer, Buffer)

				If Retval <> 0 Then tVer = CType(System.Runtime.InteropServices.Marshal.PtrToStructure(New IntPtr(ValuePointer), GetType(Declaration.VERINFO)), Declaration.VERINFO)

				If Retval <> 0 Then _
				VersionInfop = CStr(tVer.FileVerPart1) & "." & CStr(tVer.FileVerPart2) & "." & CStr(tVer.FileVerPart4)

			End If

		End If

	End Function

	''' <summary>
	''' Moves the surrounding spaces of the text so it looks aligned. Mode 0 puts all spaces after
	''' the text, mode 1 puts them before, and mode 2 splits them evenly. The same number then sets
	''' the paragraph alignment as Left, Right or Center.
	''' </summary>
	Public Sub Aligment_RichTextBox(ByRef l_control As System.Windows.Forms.RichTextBox, ByVal l_aligment As Integer)

		Dim l_texte As String
		Dim l_leftspace As String
		Dim l_rightspace As String

		l_texte = ""
		l_leftspace = Left(l_control.Text, Len(l_control.Text) - Len(LTrim(l_control.Text)))
		l_rightspace = Right(l_control.Text, Len(l_control.Text) - Len(RTrim(l_control.Text)))
		l_texte = Trim(l_control.Text)

		Select Case l_aligment

			Case 0
				l_control.Text = l_texte + l_leftspace + l_rightspace
			Case 1
				l_control.Text = l_leftspace + l_rightspace + l_texte
			Case 2
				If Len(l_leftspace) + Len(l_rightspace) > 0 Then
					' With 2 leading and 1 trailing spaces, the total of 3 halves to 1.5, and CInt
					' rounds that to 2, giving two spaces on each side.
					l_leftspace = Space(CInt(Val("" & Len(l_leftspace) + Len(l_rightspace)) / 2))
					l_rightspace = Space(Len(l_leftspace))
					l_control.Text = l_leftspace + l_texte + l_rightspace
				End If

		End Select

		l_control.SelectionAlignment = CType(l_aligment, System.Windows.Forms.HorizontalAlignment)

	End Sub

	''' <summary>
	''' Removes leading and trailing spaces by cutting them out of the text, so the formatting
	''' of the rest is kept (assigning Text would drop it).
	''' </summary>
	Public Sub TrimRichTextBox(ByVal l_control As System.Windows.Forms.RichTextBox)
		Dim t As String = l_control.Text
		Dim nFin As Integer = Len(t) - Len(RTrim(t))
		If nFin > 0 Then
			l_control.Select(Len(t) - nFin, nFin)
			l_control.SelectedText = ""
		End If
		' Cutting the end first leaves the leading spaces at the same offsets, so counts taken
		' from the original text remain valid.
		Dim nDebut As Integer = Len(RTrim(t)) - Len(Trim(t))
		If nDebut > 0 Then
			l_control.Select(0, nDebut)
			l_control.SelectedText = ""
		End If
	End Sub

	''' <summary>
	''' Returns True for even numbers, negatives included, since an odd negative gives a remainder
	''' of -1.
	''' </summary>
	Public Function paire(ByVal nb As Integer) As Boolean
		paire = (nb Mod 2) = 0
	End Function

	''' <summary>
	''' Returns the milliseconds since the last keyboard or mouse input, or 0 when GetLastInputInfo
	''' fails. cbSize must be set before the call.
	''' </summary>
	Public Function getInputIdle() As Integer
		Dim lastin As Declaration.LASTINPUTINFO
		lastin.cbSize = Len(lastin)
		If Declaration.GetLastInputInfo(lastin) <> 0 Then getInputIdle = Environment.TickCount - lastin.dwTime
	End Function

	''' <summary>
	''' Copies every row of Table owned by idSlave to idMaitre, giving each copy a new champid. It
	''' returns -1 on success and 0 after a handled error or a failed object copy.
	''' </summary>
	Public Function CopieEnregistrement(ByRef Table As String, ByRef champid As String, ByRef idMaitre As String, ByRef idSlave As String) As Short
		On Error GoTo L3
		Dim new_id As String
		Dim i As Integer
		Dim Rs As DAO.Recordset
		Dim rs2 As DAO.Recordset
		Dim rs3 As DAO.Recordset
		Dim numenreg As Integer
		Dim id As Integer

		Dim nom_file As String
		Dim nomCopie As String
		Dim num_file As String

		new_id = Space(10)

		rs2 = mydb.OpenRecordset("select * from " + Table + " where identifiant  = " & Val(idSlave) & " order by " + champid, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

		' Sorting the keys in descending order puts the highest key on the first row, so copies
		' are numbered after it. An empty table starts from 0, so the first copy gets 1.
		Rs = mydb.OpenRecordset("select * from " + Table + " order by " + champid + " DESC", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

		If Rs.EOF = False Then

			numenreg = Rs.Fields(champid).Value

		End If

		If rs2.EOF = False Then

			LogSynchro("Transfert des enregistrements de la table : " + Table)

		Else

            LogSynchro("Aucun enregistrement dans la table : " + Table)

        End If

        Do While rs2.EOF = False

            numenreg = numenreg + 1

            LogSynchro(Table & " du " & rs2.Fields("datemaj").Value)

            Rs.AddNew()

            For i = 0 To rs2.Fields.Count - 1

                ' Fields are copied by position, which works because both recordsets select every
                ' column of the same table. The timestamp column is skipped.
                If rs2.Fields(i).Name <> "SSMA_TimeStamp" Then

                    ' Null source values are not assigned, so the new row keeps its default for
                    ' that column.
                    If IsDBNull(rs2.Fields(i).Value) = False Then Rs.Fields(i).Value = rs2.Fields(i).Value

                End If

            Next i

            Rs.Fields(champid).Value = numenreg

            id = CInt(idMaitre)

            Rs.Fields("identifiant").Value = id

            If Table = "consultation" Or Table = "ordonnance" Then

                If Table = "consultation" Then

                    ' Attached objects are found through the source row's own consultation or
                    ' ordonnance id and re-attached under the new key numenreg and owner id.
                    rs3 = mydb.OpenRecordset("select * from objet where attachobjet =" & ChrW(34) & Table & ChrW(34) & " and identpatient  = " & Val(idSlave) & " and identattach = " & rs2.Fields("identconsultation").Value & " order by identobjet", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

                Else

                    rs3 = mydb.OpenRecordset("select * from objet where attachobjet =" & ChrW(34) & Table & ChrW(34) & " and identpatient  = " & Val(idSlave) & " and identattach = " & rs2.Fields("identordonnance").Value & " order by identobjet", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

                End If

                Do While rs3.EOF = False

                    LogSynchro("Module " & rs3.Fields("typeobjet").Value & " du " & rs3.Fields("dateobjet").Value)

                    ' A failed object copy jumps straight to cleanup, which cancels the pending
                    ' row and returns 0.
                    If duplicobjet(rs3.Fields("identobjet").Value, numenreg, id) = False Then GoTo L5

                    rs3.MoveNext()

                Loop

                rs3.Close()

            End If

            ' From here on, errors are no longer caught by L3 and pass to the caller.
            On Error GoTo 0

            If Table = "courrier" Or Table = "cro" Or Table = "correspondance" Then

                If System.IO.File.Exists(CStr(rs2.Fields("nomfichier").Value)) = True Then

                    Select Case Table
                        Case "courrier"
                            ' The file name is the folder, then "c", then varposte, then the new
                            ' key padded to six digits, then the source extension. Key 42 gives
                            ' "000042".
                            num_file = zerosinull(Rs.Fields.Item(champid)).ToString("000000")
                            nom_file = varpathcou & "c" & varposte & num_file
                            nomCopie = CStr(rs2.Fields("nomfichier").Value)
                            nomCopie = RecupererExtension(nomCopie)
                            nom_file = nom_file + nomCopie

                        Case "cro"
                            nom_file = varpathcro & "c" & varposte & zerosinull(Rs.Fields.Item(champid)).ToString("000000") & RecupererExtension(rs2.Fields("nomfichier").Value)

                        Case "correspondance"
                            nom_file = varrepcorres & "c" & varposte & zerosinull(Rs.Fields.Item(champid)).ToString("000000") & RecupererExtension(rs2.Fields("nomfichier").Value)

                    End Select


                    Rs.Fields("nomfichier").Value = nom_file

                    FileCopy(rs2.Fields("nomfichier").Value, Rs.Fields("nomfichier").Value)

                    LogSynchro("copie " & Table & " : " & rs2.Fields("nomfichier").Value & " en " & Rs.Fields("nomfichier").Value)

                Else

                    LogSynchro("copie " & Table & " : " & rs2.Fields("nomfichier").Value & " fichier introuvable.")

                End If

            End If

            ' Commits the new row, including the rewritten file name.
            Rs.Update()

            rs2.MoveNext()

        Loop

        Rs.Close()

        rs2.Close()

        CopieEnregistrement = -1

        Exit Function

L3:

        LogSynchro("ERREUR dans traitement " & Table & ". " & Err.Number & " - " & Err.Description)

        ' Resuming at L5 clears the error state before cleanup runs.
        Resume L5

L5:

        ' Ignoring errors here lets the close calls run even when a recordset was never opened or
        ' has no pending edit.
        On Error Resume Next
        rs3.Close()
        Rs.CancelUpdate()
        Rs.Close()
        rs2.Close()
        CopieEnregistrement = 0

    End Function

    ''' <summary>
    ''' Biology version of the copy. For each exam of idSlave, it copies the exam under a new key
    ''' and copies the exam's BioLigneExamen lines, pointing them at that new key.
    ''' </summary>
    Public Function CopieEnregistrement_BIO(ByRef Table As String, ByRef champid As String, ByRef idMaitre As String, ByRef idSlave As String) As Short

        On Error GoTo L0

        Dim new_id As String

        Dim i As Integer

        Dim Rs As DAO.Recordset

        Dim rs2 As DAO.Recordset

        Dim rs3 As DAO.Recordset

        Dim rs4 As DAO.Recordset

        Dim numenreg As Integer

        Dim numenreg2 As Integer

        Dim id As Integer

        new_id = ""

        rs2 = mydb.OpenRecordset("select * from " & Table & " where id_patient  = " & Val(idSlave) & " order by " & champid, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        Rs = mydb.OpenRecordset("select * from " & Table & " order by " & champid & " DESC", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        If Rs.EOF = False Then numenreg = Rs.Fields(champid).Value

        If rs2.EOF = False Then

            LogSynchro("Transfert des enregistrements de la table : " & Table)

        Else

            LogSynchro("Aucun enregistrement dans la table : " & Table)

        End If

        Do While rs2.EOF = False

            numenreg = numenreg + 1

            LogSynchro(Table & " du " & rs2.Fields("date_presc").Value)

            Rs.AddNew()

            For i = 0 To rs2.Fields.Count - 1

                If rs2.Fields(i).Name <> "SSMA_TimeStamp" Then

                    If IsDBNull(rs2.Fields(i).Value) = False Then Rs.Fields(i).Value = rs2.Fields(i).Value

                End If
            Next i

            Rs.Fields(champid).Value = numenreg

            id = CInt(idMaitre)

            Rs.Fields("id_patient").Value = id

            rs4 = mydb.OpenRecordset("select * from BioLigneExamen where id_exam  = " & rs2.Fields("id_ex").Value & " order by id_exam", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

            ' The line table is reopened for each exam, so its highest id_lign_ex is read again
            ' after the previous exam's lines were added.
            rs3 = mydb.OpenRecordset("select * from BioLigneExamen order by id_lign_ex DESC", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

            numenreg2 = rs3.Fields("id_lign_ex").Value

            If rs4.EOF = False Then

                LogSynchro("Transfert des enregistrements de la table :  " & "BioLigneExamen")

            Else

                LogSynchro("Aucun enregistrement dans la table : " & "BioLigneExamen")

            End If

            Do While rs4.EOF = False

                numenreg2 = numenreg2 + 1

                rs3.AddNew()

                For i = 0 To rs4.Fields.Count - 1

                    If rs4.Fields(i).Name <> "SSMA_TimeStamp" Then

                        If IsDBNull(rs4.Fields(i).Value) = False Then rs3.Fields(i).Value = rs4.Fields(i).Value

                    End If

                Next i

                ' Copied lines belong to the new exam key, and their own keys continue upward from
                ' the highest existing one.
                rs3.Fields("id_exam").Value = numenreg

                rs3.Fields("id_lign_ex").Value = numenreg2

                rs3.Update()

                rs4.MoveNext()

            Loop

            rs4.Close()

            rs3.Close()

            ' The exam row is committed only after its lines have been written.
            Rs.Update()

            rs2.MoveNext()

        Loop

        Rs.Close()

        rs2.Close()

        CopieEnregistrement_BIO = -1

        Exit Function

L0:

        LogSynchro("ERREUR dans traitement " & Table & ". " & Err.Number & " - " & Err.Description)

        ' Resume Next goes on with the statement after the failing one, so the loop continues and
        ' the function can still return -1.
        Resume Next

    End Function

    ''' <summary>
    ''' Removes everything up to the last backslash or colon, so "C:\dir\a.txt" gives "a.txt". A
    ''' path with no separator is returned as is.
    ''' </summary>
    Function GetFileName(ByVal strPath As String) As String

        Dim intIndex As Short

        Dim strTemp As String

        strTemp = strPath

        Do

            intIndex = InStr(strTemp, "\")

            If intIndex = 0 Then

                intIndex = InStr(strTemp, ":")

            End If

            If intIndex = 0 Then

                GetFileName = strTemp

                Exit Function

            Else

                strTemp = Right(strTemp, Len(strTemp) - intIndex)

            End If

        Loop

    End Function

	''' <summary>
	''' Rounds to the nearest ten, so 47 becomes 4.7, then 5, then 50, and 42 becomes 40.
	''' </summary>
	Public Function roudint(ByVal l_long As Integer) As Integer
		Dim lint As Integer
		lint = CInt(l_long * 0.1)
		roudint = lint * 10
	End Function

	''' <summary>
	''' Formats a second count as hh:mm:ss, padding each part to at least two digits; hours are not
	''' capped at 24. For example, 3725 gives 1 hour, 125 seconds remaining, then 2 minutes and 5
	''' seconds, so "01:02:05".
	''' </summary>
	Public Function SecondeEnHeure(ByVal Seconde As Integer) As String
		Dim heures As Long
		Dim minutes As Long
		Dim secondes As Long

		Dim reste As Long

		Dim texteSecondes As String
		Dim texteMinutes As String

		heures = Fix(Seconde / 3600)
		reste = Seconde - heures * 3600
		minutes = Fix(reste / 60)
		secondes = reste - Fix(minutes * 60)

		' Str puts a leading space before positive numbers, which Trim removes before the zero
		' padding.
		texteSecondes = If(secondes < 10, "0" & Trim(Str(secondes)), Trim(Str(secondes)))
		texteMinutes = If(minutes < 10, "0" & Trim(Str(minutes)), Trim(Str(minutes)))
		SecondeEnHeure = If(heures < 10, "0" & Trim(Str(heures)), Trim(Str(heures))) & ":" & texteMinutes & ":" & texteSecondes

	End Function



End Module
