' Partial form code that fills the list-side controls of the confrere editor and deletes entries.
' delconf removes the focused row's record, and for "confrere" also its medtraitant rows, then
' reloads the list and Form2's data. The three loaders read lookup tables into Combo1, Combo2 and
' Combo3 through the shared recordset myspe. griseall blanks and locks the detail fields. listpos
' selects a row by its id and hands the index to affichedetail.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Teleservices
Partial Friend Class Formconf
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Holds the identspe of each specialty in the same order as the Combo1 items, so a Combo1
	''' index gives the matching identspe.
	''' </summary>
	Dim myarrayspe() As String
	
	''' <summary>
	''' Deletes the record behind the focused ListView1 row after the user confirms, using the id
	''' kept in SubItems(5). Me.Tag selects the table: "confrere" or the table named by
	''' vtb_confautre.
	''' </summary>
	Public Sub delconf()
		
		Dim posit As Integer
		
		posit = ListView1.FocusedItem.Index
		
		g_MSG_titre = FlashScreen.ChargerRessource(141, Err.Description)
		g_MSG1 = FlashScreen.ChargerRessource(246)
		g_MSG1 = g_MSG1 & vbCrLf & vbCrLf & "Fiche : " & Trim(ListView1.Items.Item(posit).Text) & " " & Trim(ListView1.Items.Item(posit).SubItems(1).Text)
		
		DgDef = vbExclamation + vbOKCancel
		
		Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
		
		If Response = vbCancel Then Exit Sub
		
		Cursor.Current = Cursors.WaitCursor
		
		Select Case Me.Tag
			
			Case "confrere"
				Msg = "select * from confrere where confrere.identconfrere=" & Str(Val(Trim(ListView1.Items.Item(posit).SubItems(5).Text)))
				
			Case "autre"
				Msg = "select * from " & vtb_confautre & " where identconfrere=" & Str(Val(Trim(ListView1.Items.Item(posit).SubItems(5).Text)))
				
		End Select
		
		mylistmedtrait = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
		
		
		' If no row has that id, nothing is deleted and the list is not reloaded.
		If mylistmedtrait.BOF And mylistmedtrait.EOF Then
			
			mylistmedtrait.Close()
			
			
		Else
			
			
			' medtraitant rows that point at this confrere are deleted first, after a second
			' confirmation; answering No cancels the whole deletion.
			If Me.Tag = "confrere" Then
				
				Msg = "select * from medtraitant where  medtraitant.identconfrere = " & Str(Val(Trim(ListView1.Items.Item(posit).SubItems(5).Text)))
				mycombomedtrait = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
				
				
				If Not (mycombomedtrait.BOF And mycombomedtrait.EOF) Then
					
					g_MSG_titre = FlashScreen.ChargerRessource(103)
					g_MSG1 = FlashScreen.ChargerRessource(247)
					
					DgDef = vbExclamation + vbYesNo
					
					Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
					
					If Response = vbNo Then
						Beep()
						mycombomedtrait.Close()
						mylistmedtrait.Close()
						Cursor.Current = Cursors.Default
						Exit Sub
					End If
					
					' These rows are deleted in a transaction of their own, committed before the
					' main record is removed.
					mycombomedtrait.MoveFirst()
					DAODBEngine_definst.BeginTrans()
					Do While Not mycombomedtrait.EOF
						mycombomedtrait.Delete()
						mycombomedtrait.MoveNext()
					Loop 
					DAODBEngine_definst.CommitTrans()
					
					
				End If
				mycombomedtrait.Close()
				
			End If
			
			
			mylistmedtrait.MoveFirst()
			DAODBEngine_definst.BeginTrans()
			mylistmedtrait.Delete()
			DAODBEngine_definst.CommitTrans()
			mylistmedtrait.Close()
			Cursor.Current = Cursors.Default
			
			' The list is rebuilt after the deletion, and Form2's list and combo are refreshed
			' only when Form2 is loaded.
			loadlistconf(True)
			If is_form_load("Form2") Then
				Form2.Loadlistmedtrait()
				LoadCombomedtrait()
			End If
			
		End If
		
	End Sub
	
	''' <summary>
	''' Disables the export button and every detail field and empties their text, including both
	''' counter labels.
	''' </summary>
	Public Sub griseall()
		
		Bt_exporterliste.Enabled = False
		
		Label2.Text = ""
		Label_nbs.Text = ""
		
		Anom.Enabled = False
		Aprenom.Enabled = False
		Aadresse.Enabled = False
		Acp.Enabled = False
		ComboAville.Enabled = False
		Atel.Enabled = False
		Afax.Enabled = False
		Combo1.Enabled = False
		Combo2.Enabled = False
		Combo3.Enabled = False
		tbRPPS.Enabled = False
		Anote.Enabled = False
		AtelP.Enabled = False
		Aemail.Enabled = False
		autres.Enabled = False
		autres.Text = ""
		AtelP.Text = ""
		Aemail.Text = ""
		Anom.Text = ""
		Aprenom.Text = ""
		Aadresse.Text = ""
		Acp.Text = ""
		ComboAville.Text = ""
		Atel.Text = ""
		Afax.Text = ""
		Combo1.Text = ""
		Combo2.Text = ""
		Combo3.Text = ""
		Anote.Text = ""
		
	End Sub

	
	''' <summary>
	''' Selects the first row whose SubItems(5) equals the numeric value of idt. If no row matches,
	''' position stays -1 and affichedetail receives -1.
	''' </summary>
	Public Sub listpos(ByRef idt As String)
		
		Dim i, position As Integer
		
		position = -1
		
		For i = 0 To ListView1.Items.Count - 1
			
			If Trim(ListView1.Items.Item(i).SubItems(5).Text) = Val(idt) Then
				ListView1.Items.Item(i).EnsureVisible()
				ListView1.Items(i).Selected = True
				position = i
				Exit For
			End If
			
		Next i
		
		
		affichedetail(position)
		
		
	End Sub
	
	''' <summary>
	''' Fills Combo2 from the civilite table in alphabetical order, passing each value through
	''' majfirst.
	''' </summary>
	Public Sub loadcombocivi()
		
		Dim s, t As String
		
		
		' s starts as "True", so a null value on the first record gives four spaces. A later null
		' gives as many spaces as the previous value has characters, for example two after "Dr".
		s = CStr(True)
		t = ""
		Combo2.Items.Clear()
		On Error GoTo trapErr
		
		Msg = "select * from civilite order by civilite"
		myspe = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
		
		If myspe.EOF And myspe.BOF Then
			myspe.Close()
			Exit Sub
		End If
		
		myspe.MoveFirst()
		
		Do While Not myspe.EOF
			
			If Not IsDbNull(myspe.Fields("civilite").Value) Then
				
				s = Trim(myspe.Fields("civilite").Value)
				
			Else
				
				s = LSet("", Len(s))
				
			End If
			
			Combo2.Items.Add(majfirst(s))
			
			myspe.MoveNext()
			
		Loop 
		
		myspe.Close()
		
		Exit Sub
		
trapErr: 
		
		' Resume on Retry runs the failing statement again; Cancel leaves the sub with Combo2
		' possibly only partly filled.
		Select Case Err.Number
			
			Case 3024, 3044, 3051
				
				g_MSG1 = FlashScreen.ChargerRessource(112, varpathdbc)
				g_MSG2 = FlashScreen.ChargerRessource(113)
				g_MSG1 = g_MSG1 & g_MSG2
				
			Case Else
				
				g_MSG1 = FlashScreen.ChargerRessource(130)
				
		End Select
		
		g_MSG_titre = FlashScreen.ChargerRessource(110, Str(Err.Number))
		
		DgDef = vbExclamation + vbRetryCancel
		
		t = MsgBox(g_MSG1, DgDef, g_MSG_titre)
		
		Select Case t
			
			Case vbRetry ' Réessayer ; lance le code de procédure qui a aboutit à une erreur.
				Resume
			Case vbCancel ' Annuler l'opération en cours ; Si c'est possible,  
			' ou interrompre le programme.
		End Select
		
	End Sub

	
	''' <summary>
	''' Fills Combo1 from specialites and myarrayspe with the matching identspe values, kept in the
	''' same order.
	''' </summary>
	Public Sub Loadcombospe()
		
		
		Combo1.Items.Clear()
		
		Try
			
			Msg = "select * from specialites order by specialite"
			myspe = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
			
			If myspe.EOF And myspe.BOF Then
				myspe.Close()
				Exit Sub
			End If
			
			myarrayspe = Nothing
			' MoveLast makes RecordCount the full row count of the dynaset, so the array can be
			' sized first: 12 records give ReDim myarrayspe(11).
			myspe.MoveLast(0)
			Dim x As Short = myspe.RecordCount
			ReDim myarrayspe(x - 1)
			x = 0
			' répartit en myarrayspe() tous les enreg de spec
			
			myspe.MoveFirst()

			Dim s As String = CStr(True)
			
			
			Do While Not myspe.EOF
				
				Try
					
					myarrayspe(x) = Trim(myspe.Fields("identspe").Value)
					
					If Not IsDbNull(myspe.Fields("specialite").Value) Then
						s = Trim(myspe.Fields("specialite").Value)
					Else
						s = LSet("", Len(s))
					End If
					
					Combo1.Items.Add(s)
					' x is only increased after Add succeeds, so a row that fails is overwritten
					' by the next one and the array stays aligned with Combo1's indexes.
					x = x + 1
					
				Catch exp As Exception
					
					
				End Try
				
				myspe.MoveNext()
				
			Loop 
			
			myspe.Close()
			
		Catch ex As Exception
			Select Case Err.Number
				Case 3024, 3044, 3051
					g_MSG1 = FlashScreen.ChargerRessource(112, "")
					g_MSG2 = FlashScreen.ChargerRessource(113)
					g_MSG1 = g_MSG1 & g_MSG2
				Case Else
					g_MSG1 = FlashScreen.ChargerRessource(130)
			End Select
			g_MSG_titre = FlashScreen.ChargerRessource(110, Err.Description)
			Try
				myspe.Close()
			Catch
			End Try
			DgDef = vbExclamation + vbRetryCancel
			Response = MsgBox(g_MSG1 & vbCrLf & ex.StackTrace, DgDef, g_MSG_titre)
			Select Case Response
				Case vbRetry
					' Retry calls Loadcombospe again, which clears Combo1 and reads the table from
					' the start.
					Loadcombospe()
				Case vbCancel
					Exit Sub
			End Select
		End Try
	End Sub
	
	''' <summary>
	''' Fills Combo3 from the titre table in the same way as loadcombocivi, but without majfirst,
	''' using the same null padding and retry handling.
	''' </summary>
	Public Sub loadcombotitre()
		
		
		Dim s As String
		
		s = CStr(True)
		
		Combo3.Items.Clear()
		On Error GoTo trapErr
		
		Msg = "select * from titre order by titre"
		myspe = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
		
		If myspe.EOF And myspe.BOF Then
			myspe.Close()
			Exit Sub
		End If
		
		myspe.MoveFirst()
		
		Do While Not myspe.EOF
			
			If Not IsDbNull(myspe.Fields("Titre").Value) Then
				
				s = Trim(myspe.Fields("Titre").Value)
				
			Else
				
				s = LSet("", Len(s))
				
			End If
			
			Combo3.Items.Add(s)
			
			myspe.MoveNext()
			
		Loop 
		myspe.Close()
		
		Exit Sub
		
trapErr: 
		
		Select Case Err.Number
			
			Case 3024, 3044, 3051
				
				g_MSG1 = FlashScreen.ChargerRessource(112, "")
				g_MSG2 = FlashScreen.ChargerRessource(113)
				g_MSG1 = g_MSG1 & g_MSG2
				
			Case Else
				g_MSG1 = FlashScreen.ChargerRessource(130)
			
		End Select
		
		g_MSG_titre = FlashScreen.ChargerRessource(110, Err.Description)
		
		DgDef = vbExclamation + vbRetryCancel
		
		Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
		
		Select Case Response
			
			Case vbRetry ' Réessayer ; lance le code de procédure qui a aboutit à une erreur.
				Resume
			Case vbCancel ' Annuler l'opération en cours ; Si c'est possible,  
			' ou interrompre le programme.
		End Select
		
	End Sub
	
End Class
