' Manual prescription entry for the structured prescription form. colorform applies configured
' colours, and the load_liste_* routines fill the manual-entry combo boxes from database tables.
' The HIS and TEC handlers act on lines from the two history grids: checked lines are queued for
' renewal, and the focused line can be interrupted. Renewal appends line ids to LignesOrdoRenouv
' and inserts placeholder lines into OrdoStruct_Renamed.Lignes at position InsererApres, which
' advances after each insert. Any change sets Enregistrement to True.
Imports DAO
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmOrdoStructAjout
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents DatedeDebut As System.Windows.Forms.DateTimePicker
	Friend WithEvents Panel4 As System.Windows.Forms.Panel
	Friend WithEvents Panel11 As System.Windows.Forms.Panel
	Friend WithEvents Panel9 As System.Windows.Forms.Panel
	Friend WithEvents Panel8 As System.Windows.Forms.Panel
	Friend WithEvents Panel7 As System.Windows.Forms.Panel
	Friend WithEvents Panel6 As System.Windows.Forms.Panel
	Friend WithEvents Panel12 As System.Windows.Forms.Panel
	Friend WithEvents LabelTypepresc As System.Windows.Forms.Label
	Friend WithEvents ComboTypepresc As System.Windows.Forms.ComboBox
	Friend WithEvents LabelType As System.Windows.Forms.Label
	Friend WithEvents ComboType As System.Windows.Forms.ComboBox
	Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents Label_renouv As System.Windows.Forms.Label
	Friend WithEvents Label_fois As System.Windows.Forms.Label
	Friend WithEvents tbFois As System.Windows.Forms.TextBox
	Friend WithEvents cbLocation As System.Windows.Forms.CheckBox
	Friend WithEvents cbNonRemb As System.Windows.Forms.CheckBox
	Friend WithEvents cbHN As System.Windows.Forms.CheckBox
	Friend WithEvents btReprendrePrescription As System.Windows.Forms.Button
	Friend WithEvents tb_prenom As System.Windows.Forms.TextBox
	Friend WithEvents Tb_nom As System.Windows.Forms.TextBox
	Friend WithEvents tb_dnaiss As System.Windows.Forms.TextBox
	Friend WithEvents ListePrescriptions As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Public WithEvents Button4 As Button
#End Region

	''' <summary>
	''' The background colour is re-read from the ini file on each call, overwriting S_backcolor,
	''' whereas the other three colours are applied from their current values.
	''' </summary>
	Public Sub colorform()
        If Not IsDBNull(S_backcolor) Then
            Dim varbuffer As String
            Dim length As Integer
            varbuffer = Space(255)
            ' The size argument of 12 caps the copy at 11 characters plus terminator, although the
            ' buffer holds 255. The return value is the number of characters copied, which the
            ' next line uses to strip the padding spaces.
            length = GetPrivateProfileString("ordonnance", "color", "&H80C0FF", varbuffer, 12, Filenameini)
            varbuffer = VB.Left(varbuffer, length)
            ' Val understands the "&H" hex prefix, so the string becomes an integer that FromOle
            ' reads as an OLE colour. For example, "&HFF" gives 255, which is red, because the low
            ' byte is the red component.
            S_backcolor = System.Drawing.ColorTranslator.FromOle(CInt(Val(varbuffer)))
            _SSTab1_TabPage0.BackColor = S_backcolor
        End If
        If Not IsDBNull(S_forecolor) Then
            Label1.ForeColor = S_forecolor
            Label2.ForeColor = S_forecolor
            Label3.ForeColor = S_forecolor
            Label4.ForeColor = S_forecolor
            Label5.ForeColor = S_forecolor
            cbTLC.ForeColor = S_forecolor
            cbLocation.ForeColor = S_forecolor
            cbNonRemb.ForeColor = S_forecolor
            cbHN.ForeColor = S_forecolor
            Frame2.ForeColor = S_forecolor
        End If
        ' Entry fields, combos and checkboxes share one background colour, so they stand out from
        ' the tab page coloured above.
        If Not IsDBNull(S_backcolorZS) Then
            tbLibelle.BackColor = S_backcolorZS
            tbPosologie.BackColor = S_backcolorZS
            tbCommentaire.BackColor = S_backcolorZS
            tbPresentation.BackColor = S_backcolorZS
            tbNombreUP.BackColor = S_backcolorZS
            tbPrix.BackColor = S_backcolorZS
            tbDuree.BackColor = S_backcolorZS
            tbFois.BackColor = S_backcolorZS
            cbDuree_En.BackColor = S_backcolorZS
            cbLocation.BackColor = S_backcolorZS
            cbNonRemb.BackColor = S_backcolorZS
            cbHN.BackColor = S_backcolorZS
            Comboexamen.BackColor = S_backcolorZS
            Comboordonnance.BackColor = S_backcolorZS
            comboposologie.BackColor = S_backcolorZS
        End If
        If Not IsDBNull(S_forecolorZS) Then
            tbDuree.ForeColor = S_forecolorZS
            tbFois.ForeColor = S_forecolorZS
            tbLibelle.ForeColor = S_forecolorZS
            tbPosologie.ForeColor = S_forecolorZS
            tbCommentaire.ForeColor = S_forecolorZS
            tbPresentation.ForeColor = S_forecolorZS
            tbNombreUP.ForeColor = S_forecolorZS
            tbPrix.ForeColor = S_forecolorZS
            tbDuree.ForeColor = S_forecolorZS
            tbFois.ForeColor = S_forecolorZS
            cbDuree_En.ForeColor = S_forecolorZS
            Comboexamen.ForeColor = S_forecolorZS
            Comboordonnance.ForeColor = S_forecolorZS
            comboposologie.ForeColor = S_forecolorZS
        End If
    End Sub
	
	''' <summary>
	''' The three lists load independently. However, the examen list is filtered by whatever
	''' ComboType holds at that moment, so call this after ComboType is set.
	''' </summary>
	Private Sub load_prescription_manuelle()
		load_liste_prescription_manuelle()
		load_liste_posologie_manuelle()
		load_liste_ordotype_manuelle()
	End Sub
	
	''' <summary>
	''' Adding runs before closing so the entered line is kept before the form goes away.
	''' </summary>
	Private Sub btnAjouterManuelFermer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAjouterManuelFermer.Click
		btnAjouterManuel_Click(btnAjouterManuel, New System.EventArgs())
		btnAnnuler_Click(btnAnnuler, New System.EventArgs())
	End Sub
	
	
	Private Sub btnAnnuler_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAnnuler.Click
		Me.Close()
	End Sub
	
	Private Sub load_liste_prescription_manuelle()
		Dim RSaux As Recordset

		Comboordonnance.Items.Clear()
		' A snapshot gives a read-only, sorted copy of the table named by vtb_comboordo. Rows
		' whose Texte is null are skipped, and each item pairs the CIP value with its text.
		RSaux = IxraNixDb.OpenRecordset("select * from  " & vtb_comboordo & "  order by texte ", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
		Do While Not RSaux.EOF
            If Not IsDBNull(RSaux.Fields("Texte").Value) Then Comboordonnance.Items.Add(New ValueDescriptionPair(RSaux.Fields("CIP").Value, CStr(RSaux.Fields("Texte").Value)))

            RSaux.MoveNext()
		Loop 
		RSaux.Close()
	End Sub
	
	Private Sub load_liste_posologie_manuelle()
		Dim RSaux As Recordset

		comboposologie.Items.Clear()
		RSaux = IxraNixDb.OpenRecordset("select * from  " & vtb_comboposo & "  order by texte ", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
		Do While Not RSaux.EOF
			comboposologie.Items.Add(RSaux.Fields("Texte").Value)
			RSaux.MoveNext()
		Loop 
		RSaux.Close()
	End Sub
	
	
	Private Sub load_liste_ordotype_manuelle()
		Dim RSaux As Recordset
		Dim reqsql As String

		Comboexamen.Items.Clear()
		reqsql = "select * from  " & vtb_comboexamen
		' When a type is chosen, only matching rows are listed. Embedded double quotes are doubled
		' so the value stays inside its SQL string literal: ab"c becomes "ab""c".
		If ComboType.Text <> "" Then
			reqsql = reqsql & " where typeprescription = """ & Replace(ComboType.Text, """", """""") & """"
		End If

		reqsql = reqsql & "  order by titre "
		RSaux = IxraNixDb.OpenRecordset(reqsql, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        Do While Not RSaux.EOF
            ' reqsql is reused here as the display label. It holds the title, plus the type in
            ' parentheses when that is non-null and non-empty. For example, Bilan with type
            ' Biologie shows as "Bilan (Biologie)".
            reqsql = RSaux.Fields("titre").Value
            If Not IsDBNull(RSaux.Fields("typeprescription").Value) Then
                If RSaux.Fields("typeprescription").Value <> "" Then
                    reqsql = reqsql & " (" & RSaux.Fields("typeprescription").Value & ")"
                End If
            End If
            ' The item's value is the row's IDENT, so selection code can find the record
            ' regardless of the decorated label.
            Comboexamen.Items.Add(New ValueDescriptionPair(RSaux.Fields("IDENT").Value, reqsql))

            RSaux.MoveNext()
        Loop
        RSaux.Close()
	End Sub
	
	''' <summary>
	''' The info buttons reuse the grids' double-click handlers, so both ways of asking for details
	''' behave the same.
	''' </summary>
	Private Sub btnInfosHIS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnInfosHIS.Click
		gridHIS_DoubleClick(gridHIS, New System.EventArgs())
	End Sub
	
	Private Sub btnInfosTEC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnInfosTEC.Click
		gridTEC_DoubleClick(gridTEC, New System.EventArgs())
	End Sub
	
	''' <summary>
	''' Each checked history line is queued for renewal by its id, which is stored in the item's
	''' Tag.
	''' </summary>
	Private Sub btnRenouvHIS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRenouvHIS.Click
		Dim N_ligne As Integer
		Dim i As Integer
		Dim Ordostruct As S_General.T_LigneOrdoStruct
		Ordostruct = Nothing
		
		For i = 0 To gridHIS.Items.Count - 1
			If gridHIS.Items(i).Checked = True Then
				N_ligne = gridHIS.Items(i).Tag
				' ReDim Preserve grows the array by one and keeps existing ids. UBound requires
				' LignesOrdoRenouv to be already dimensioned before the first click.
				ReDim Preserve LignesOrdoRenouv(UBound(LignesOrdoRenouv) + 1)
				LignesOrdoRenouv(UBound(LignesOrdoRenouv)) = N_ligne

				' One structure is reused for every checked line. Only the id, the placeholder
				' label and a fresh one-element Pathologies array are set before each insert.
				Ordostruct.idLigneOrdo = N_ligne
                Ordostruct.Libelle = "[A_RENOUVELLER]"
                ReDim Ordostruct.Pathologies(0)
                S_InsererLigneTableau(OrdoStruct_Renamed.Lignes, Ordostruct, InsererApres)
                ' Advancing the insertion point keeps successive renewed lines in the order they
                ' appear in the grid, rather than each landing ahead of the previous one.
                InsererApres = InsererApres + 1
                Enregistrement = True
            End If
		Next 
		
		' The history grid is redisplayed instead of edited in place, unlike the TEC handler
		' below.
		HIS_Afficher(True)
    End Sub

    ''' <summary>
    ''' Same renewal queueing as for the history grid, but the renewed rows are then removed from
    ''' the TEC grid directly.
    ''' </summary>
    Private Sub btnRenouvTEC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRenouvTEC.Click
        Dim N_ligne As Integer
        Dim i As Integer
        Dim Ordostruct As S_General.T_LigneOrdoStruct
        Ordostruct = Nothing

        For i = 0 To gridTEC.Items.Count - 1
            If gridTEC.Items(i).Checked = True Then
                N_ligne = gridTEC.Items(i).Tag
                ReDim Preserve LignesOrdoRenouv(UBound(LignesOrdoRenouv) + 1)
                LignesOrdoRenouv(UBound(LignesOrdoRenouv)) = N_ligne

                Ordostruct.idLigneOrdo = N_ligne
                Ordostruct.Libelle = "[A_RENOUVELLER]"
                ReDim Ordostruct.Pathologies(0)
                S_InsererLigneTableau(OrdoStruct_Renamed.Lignes, Ordostruct, InsererApres)
                InsererApres = InsererApres + 1
                Enregistrement = True
            End If
        Next

        ' Removal walks backwards because RemoveAt shifts later items down. With rows 1 and 2
        ' checked, a forward pass would remove 1, move old row 2 into slot 1 and skip it.
        For i = gridTEC.Items.Count - 1 To 0 Step -1
            If gridTEC.Items(i).Checked = True Then
                gridTEC.Items.RemoveAt(i)
            End If
        Next
    End Sub


    Private Sub btnstopHIS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnstopHIS.Click
		' With errors resumed, a missing focused item leaves idligneOrdo at 0, so the If below
		' does nothing. Any failing database call is passed over silently.
		On Error Resume Next
		Dim RSaux As Recordset
		Dim idligneOrdo As Integer
		Dim infointerr As String
		Dim dateinterr As String
		
		idligneOrdo = gridHIS.FocusedItem.Tag
		If idligneOrdo > 0 Then
			If VB.MsgBox("Confirmez-vous l'interruption de ce traitement ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
				infointerr = VB.InputBox("Si vous le souhaitez, vous pouvez indiquer le motif de l'interruption")
				RSaux = IxraNixDb.OpenRecordset("select * from S_LigneOrdo where id = " & CStr(idligneOrdo), RecordsetTypeEnum.dbOpenDynaset, dbOptions)
				' The date prompt is prefilled with today's date in dd/MM/yyyy form.
				dateinterr = VB.Format(VB.Now, "dd/MM/yyyy")
				' The prompt repeats until the text is a valid date. That date must also be
				' strictly later than the line's datedebut, unless the line's tlc flag is True, in
				' which case any valid date is accepted. A date equal to the start date is asked
				' again. An empty answer, which is what Cancel returns, closes the recordset and
				' leaves without changing anything.
				Do 
					Do 
						Do 
							dateinterr = VB.InputBox("Si vous le souhaitez, vous pouvez indiquer la date de l'interruption", "", dateinterr)
							If dateinterr = "" Then RSaux.Close() : Exit Sub
						Loop While dateinterr = ""
					Loop While IsDate(dateinterr) = False
				Loop While Not (CDate(dateinterr) > RSaux.Fields("datedebut").Value Or RSaux.Fields("tlc").Value = True)
                ' The line is not deleted. It is flagged Supprime, with the consultant, the
                ' interruption date and the optional reason stored on the record.
                If Not RSaux.EOF Then
                    ' Clearing Err first means the check after Update reflects only the edit and
                    ' update calls, not earlier errors that were skipped.
                    Err.Clear()
                    RSaux.Edit()
                    RSaux.Fields("Information").Value = infointerr
                    RSaux.Fields("Supprime").Value = True
                    RSaux.Fields("SupprimePar").Value = consultant
                    RSaux.Fields("DateSuppression").Value = CDate(dateinterr)
                    RSaux.Update()
                    ' The save flag and the grid refresh happen only when the update raised no
                    ' error, so a failed write leaves the display unchanged.
                    If Err.Number = 0 Then
                        Enregistrement = True
                        HIS_Afficher(True)
                    End If
                End If
                RSaux.Close()
			End If
		End If
	End Sub
End Class
