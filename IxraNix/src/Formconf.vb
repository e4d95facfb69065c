' Shows the record of one list entry in an editable detail panel. affichedetail clears every
' field, resolves which list row to use, takes the identifier from that row's sixth column and
' loads the matching record from either the confrere table or the table named by vtb_confautre,
' depending on the form's Tag. It then fills the text boxes and combos, looks up the specialty
' name through identspe and, in "traitant" mode, reads a note and a convention flag from
' medtraitant. Finally it sets the button states from the outcome and from the RPPS value.
' degriseall re-enables the edit fields and uses Anom's enabled state as its signal that they are
' disabled.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class Formconf
	Inherits System.Windows.Forms.Form

	Public WithEvents Anote As System.Windows.Forms.TextBox
	Public WithEvents autres As System.Windows.Forms.TextBox
	Public WithEvents Combo2 As System.Windows.Forms.ComboBox
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents _SSPanel3_1 As System.Windows.Forms.Label
	Public WithEvents _SSPanel4_2 As System.Windows.Forms.Label
	Public WithEvents _SSPanel5_3 As System.Windows.Forms.Label
	Public WithEvents _SSPanel7_10 As System.Windows.Forms.Label
	Public WithEvents _SSPanel3_0 As System.Windows.Forms.Label
	Public WithEvents _SSPanel7_0 As System.Windows.Forms.Label
	Public WithEvents _SSPanel5_1 As System.Windows.Forms.Label
	Public WithEvents _SSPanel5_0 As System.Windows.Forms.Label
	Public WithEvents _SSPanel5_4 As System.Windows.Forms.Label
	Public WithEvents _SSPanel3_2 As System.Windows.Forms.Label
	Public WithEvents _SSPanel7_1 As System.Windows.Forms.Label
	Public WithEvents Label_ID As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents btRecherche As System.Windows.Forms.Button
	Public WithEvents btRafraichir As System.Windows.Forms.Button
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents Panel3 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Panel2 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents PanelIcones As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
	
	''' <summary>
	''' ligne is the list row to show; -1 means the focused row.
	''' </summary>
	Public Sub affichedetail(Optional ByVal ligne As Integer = -1)
		' With an empty list only the save button is disabled; the fields keep whatever they
		' showed before.
		If ListView1.Items.Count = 0 Then
			BTenregistrexam.Enabled = False
		Else
			' Anom is left disabled when a previous call found no record, and degriseall then
			' re-enables every field; after a successful load it does nothing because Anom is
			' already enabled.
			degriseall()
			Bt_exporterliste.Enabled = True
			' Unchecked here so a checkmark from the previously shown record cannot carry over;
			' only the medtraitant lookup below may set it again.
			Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
			Bt_ajoutpratasso.Enabled = True
			Anom.Enabled = False
			Label_ID.Text = ""
			Anom.Text = ""
			Aprenom.Text = ""
			Aadresse.Text = ""
			Acp.Text = ""
			ComboAville.Text = ""
			Atel.Text = ""
			AtelP.Text = ""
			Aemail.Text = ""
			Afax.Text = ""
			Combo1.Text = ""
			Combo2.Text = ""
			Combo3.Text = ""
			autres.Text = ""
			Anote.Text = ""
			tbRPPS.Text = ""
			
			Anom.Enabled = True
			BTnouvelexam.Tag = ""
			
			ListView1.FullRowSelect = True
			ListView1.FullRowSelect = True
			' The default of -1 means the focused row; when no row has focus, FocusedItem is
			' Nothing and reading its Index throws, which the Catch turns into row 0.
			If ligne = -1 Then
				Try 
					ligne = ListView1.FocusedItem.Index
				Catch ex As Exception
					' When no row has focus, index 0 (the first row) is used; the list holds at
					' least one row here.
					ligne = 0
				End Try
			End If
			' In search mode the selected row's identifier is copied into Form2's search
			' criterion.
			If Form2.SSCommand1.Tag = "recherche" Then Form2.critere.Text = Trim(ListView1.Items.Item(ligne).SubItems(5).Text)
			Anom.Enabled = False
			'=====rechercher en fonction de autre medecin

			
			Select Case Me.Tag
				Case "autre"
					' Val reads the leading number of the column text, so "12a" queries identifier
					' 12 and a non-numeric text queries 0.
					Msg = "select * from " & vtb_confautre & " where identconfrere=" & Val(Trim(ListView1.Items.Item(ligne).SubItems(5).Text))
				Case Else
					Msg = "select * from confrere where confrere.identconfrere=" & Val(Trim(ListView1.Items.Item(ligne).SubItems(5).Text))
			End Select
			mycombomedtrait = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
			' BOF and EOF both true means no matching record; the fields stay cleared and Anom
			' stays disabled from the step above.
			If mycombomedtrait.BOF And mycombomedtrait.EOF = True Then
				Cursor.Current = Cursors.Default
				BTenregistrexam.Enabled = False
				mycombomedtrait.Close()
			Else
				
				Label_ID.Text = mycombomedtrait.Fields("identconfrere").Value
				
				' Each field is checked for DBNull first because converting DBNull to a String
				' raises an error; a null column therefore shows as an empty text.
				If Not IsDBNull(mycombomedtrait.Fields("nom").Value) Then
					Anom.Text = mycombomedtrait.Fields("nom").Value
				Else
					Anom.Text = ""
				End If
				If Not IsDBNull(mycombomedtrait.Fields("prenom").Value) Then
					Aprenom.Text = mycombomedtrait.Fields("prenom").Value
				Else
					Aprenom.Text = ""
				End If
				If Not IsDBNull(mycombomedtrait.Fields("adresse").Value) Then
					Aadresse.Text = mycombomedtrait.Fields("adresse").Value
				Else
					Aadresse.Text = ""
				End If
				If Not IsDBNull(mycombomedtrait.Fields("cpa").Value) Then
					Acp.Text = mycombomedtrait.Fields("cpa").Value
				Else
					Acp.Text = ""
				End If
				If Not IsDBNull(mycombomedtrait.Fields("ville").Value) Then
					ComboAville.Text = mycombomedtrait.Fields("ville").Value
				Else
					ComboAville.Text = ""
				End If
				If Not IsDBNull(mycombomedtrait.Fields("tel").Value) Then
					Atel.Text = mycombomedtrait.Fields("tel").Value
				Else
					Atel.Text = ""
				End If
				If Not IsDBNull(mycombomedtrait.Fields("fax").Value) Then
					Afax.Text = mycombomedtrait.Fields("fax").Value
				Else
					Afax.Text = ""
				End If
				If Not IsDBNull(mycombomedtrait.Fields("telp").Value) Then
					AtelP.Text = mycombomedtrait.Fields("telp").Value
				Else
					AtelP.Text = ""
				End If
				If Not IsDBNull(mycombomedtrait.Fields("Email").Value) Then
					Aemail.Text = mycombomedtrait.Fields("Email").Value
				Else
					Aemail.Text = ""
				End If
				'*** categorie professionnelle
				If Not IsDBNull(mycombomedtrait.Fields("civilite").Value) Then
					Combo2.Text = mycombomedtrait.Fields("civilite").Value
				Else
					Combo2.Text = ""
				End If
				If Not IsDBNull(mycombomedtrait.Fields("Titre").Value) Then
					Combo3.Text = mycombomedtrait.Fields("Titre").Value
				Else
					Combo3.Text = ""
				End If
				If Not IsDBNull(mycombomedtrait.Fields("identifiant").Value) Then
					tbRPPS.Text = mycombomedtrait.Fields("identifiant").Value
				Else
					tbRPPS.Text = ""
				End If
				If Not IsDBNull(mycombomedtrait.Fields("autres").Value) Then
					autres.Text = mycombomedtrait.Fields("autres").Value
				Else
					autres.Text = ""
				End If
				' Enabled only for exactly 12 characters, for example "123456789012"; a value of
				' 11 characters leaves it disabled.
				btRafraichir.Enabled = tbRPPS.Text.Length = 12
				If Me.Tag = "traitant" Then
					' The note row is keyed by both the colleague's identifier and the current
					' identgene, so a colleague can hold a different note for each identgene
					' value.
					Msg = "select * from medtraitant where identconfrere =" & Val(Trim(ListView1.Items.Item(ligne).SubItems(5).Text)) & " and identgene =" & identgene
					myspe = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
					If myspe.BOF And myspe.EOF = True Then
						Anote.Text = ""
					Else
						If Not IsDBNull(myspe.Fields("Texte").Value) Then
							Anote.Text = myspe.Fields("Texte").Value
						Else
							Anote.Text = ""
						End If
						If Not IsDBNull(myspe.Fields("convention").Value) Then
							' Only the exact value "TRT" ticks Check1; any other value or a null
							' leaves it unticked.
							If myspe.Fields("convention").Value = "TRT" Then
								Check1.CheckState = System.Windows.Forms.CheckState.Checked
							End If
						End If
					End If
					myspe.Close()
				End If

				'*** spécialité
				If Not IsDBNull(mycombomedtrait.Fields("identspe").Value) Then
					' The specialty name is read while the main recordset is still open, because
					' identspe comes from it; a missing specialty row leaves Combo1 empty.
					Msg = "select * from specialites where specialites.identspe =" & mycombomedtrait.Fields("identspe").Value
					myspe = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
					If myspe.BOF And myspe.EOF = True Then
						Combo1.Text = ""
					Else
						If Not IsDBNull(myspe.Fields("specialite").Value) Then
							Combo1.Text = myspe.Fields("specialite").Value
						Else
							Combo1.Text = ""
						End If
					End If
					myspe.Close()
				Else
					Combo1.Text = ""
				End If
				
				' The main recordset is closed only here, after every read from it, including the
				' identspe lookup.
				mycombomedtrait.Close()
				
				
				'*** grise les LABEL
				
				Anom.Enabled = True
				
				BTenregistrexam.Enabled = False
				BTannulexam.Enabled = False
				BTimprimer.Enabled = True
				' Delete is enabled whenever Form2's button Tag is not "traitant"; in "traitant"
				' mode both delete and new are disabled.
				If Form2.SSCommand1.Tag <> "traitant" Then
					BTsupprimexam.Enabled = True
				Else
					BTsupprimexam.Enabled = False
					BTnouvelexam.Enabled = False
				End If
				If ListView1.Items.Count <> 0 Then ListView1.Enabled = True
				' Both conditions must hold: "123456789012" calls rafraichirEnabled(False), while
				' "12345678901A" (12 characters, not numeric) calls rafraichirEnabled(True).
				If tbRPPS.Text.Length = 12 And IsNumeric(tbRPPS.Text) Then
					rafraichirEnabled(False)
				Else
					rafraichirEnabled(True)
				End If
			End If
		End If
	End Sub
	
	''' <summary>
	''' Enables the edit fields only when Anom is disabled, so it does nothing once Anom is enabled,
	''' even if other fields are still disabled.
	''' </summary>
	Sub degriseall()
		If Anom.Enabled = False Then
			Anom.Enabled = True
			Aprenom.Enabled = True
			Aadresse.Enabled = True
			Acp.Enabled = True
			ComboAville.Enabled = True
			Atel.Enabled = True
			Afax.Enabled = True
			Combo1.Enabled = True
			Combo2.Enabled = True
			Combo3.Enabled = True
			tbRPPS.Enabled = True
			Anote.Enabled = True
			AtelP.Enabled = True
			Aemail.Enabled = True
			autres.Enabled = True
		End If
	End Sub
End Class
	
