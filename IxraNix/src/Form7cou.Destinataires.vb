Imports VB = Microsoft.VisualBasic
Partial Friend Class Form7cou
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Erased before the other-contacts list is filled; the list items themselves hold each entry's
	''' data.
	''' </summary>
	Dim myarraymedconf() As String
	Dim identconfrere As Short

    ''' <summary>
    ''' Fills g_typeDesti with one entry per addressee chosen in combomedtrait and returns how many
    ''' were found. Each entry's id comes from the item's third column, and the pressed addressee
    ''' button decides which table that id is looked up in. For example, with three items chosen and
    ''' one id no longer in its table, it returns 2 and only g_typeDesti(1) and g_typeDesti(2) are
    ''' filled.
    ''' </summary>
    Function load_struct_desti() As Integer
        Dim i_desti As Integer
        Dim myinc As Object
        Dim mymynewarray As DAO.Recordset
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The ids go into the SQL text as bare numbers, so each item's third column must hold a
        ' numeric id, as the load routines below put there.
        For Each myinc In combomedtrait.SelectedIndices
            Dim monPrefixe As String = ""
            ' The pressed button is the Flat one: button 5 means patients (prefix "P"), button 2
            ' the other contacts (prefix "A"), and any other state the colleagues (prefix "C").
            If _BTdestinataire_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat Then
                monPrefixe = "P"
                mymynewarray = mydb.OpenRecordset("select * from patient where identifiant=" & Trim(combomedtrait.Items.Item(myinc).SubItems(2).Text), DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            ElseIf _BTdestinataire_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat Then
                monPrefixe = "A"
                mymynewarray = mydb.OpenRecordset("select * from " & vtb_confautre & " where identconfrere=" & Trim(combomedtrait.Items.Item(myinc).SubItems(2).Text), DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            Else
                monPrefixe = "C"
                mymynewarray = mydb.OpenRecordset("select * from confrere where confrere.identconfrere=" & Trim(combomedtrait.Items.Item(myinc).SubItems(2).Text), DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            End If

            ' An id with no row is skipped without taking a slot, so the entries stay packed from
            ' 1 to the returned count.
            If (mymynewarray.BOF And mymynewarray.EOF) = False Then
                i_desti = i_desti + 1
                ' The count is raised before the ReDim, so entries start at 1 and slot 0 is left
                ' unfilled.
                ReDim Preserve g_typeDesti(i_desti)
                g_typeDesti(i_desti).ident = ""
                g_typeDesti(i_desti).nom = ""
                g_typeDesti(i_desti).prenom = ""
                g_typeDesti(i_desti).adresse = ""
                g_typeDesti(i_desti).CP = ""
                g_typeDesti(i_desti).ville = ""
                g_typeDesti(i_desti).civilite = ""
                g_typeDesti(i_desti).fax = ""
                g_typeDesti(i_desti).tel = ""
                g_typeDesti(i_desti).Email = ""
                g_typeDesti(i_desti).telp = ""
                g_typeDesti(i_desti).Titre = ""

                ' The prefix keeps ids from the different tables apart, e.g. "C:12" for colleague
                ' 12 and "P:12" for patient 12.
                g_typeDesti(i_desti).ident = monPrefixe & ":" & (mymynewarray.Fields("identconfrere").Value)    '$CONFRERE$   

                If IsDbNull(mymynewarray.Fields("nom").Value) = False Then
                    g_typeDesti(i_desti).nom = mymynewarray.Fields("nom").Value    '$NOM MEDECIN DESTINATAIRE$   
                End If

                If IsDbNull(mymynewarray.Fields("prenom").Value) = False Then
                    g_typeDesti(i_desti).prenom = mymynewarray.Fields("prenom").Value    '$PRENOM MEDECIN DESTINATAIRE$   
                End If

                If IsDbNull(mymynewarray.Fields("adresse").Value) = False Then
                    g_typeDesti(i_desti).adresse = mymynewarray.Fields("adresse").Value    '$ADRESSE MEDECIN DESTINATAIRE$  
                End If


                ' The patient table has different columns from the colleague tables: postcode is
                ' "cp" rather than "cpa", and it has no civility or fax.
                If _BTdestinataire_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat Then
                    If IsDbNull(mymynewarray.Fields("cp").Value) = False Then
                        g_typeDesti(i_desti).CP = mymynewarray.Fields("cp").Value    '$CODE POSTAL MEDECIN DESTINATAIRE$   
                    End If

                    If IsDbNull(mymynewarray.Fields("tel").Value) = False Then
                        g_typeDesti(i_desti).tel = mymynewarray.Fields("tel").Value    '$TEL MEDECIN DESTINATAIRE$   
                    End If

                    ' For patients, the mail address is read from the "telsup0" column.
                    If IsDbNull(mymynewarray.Fields("telsup0").Value) = False Then
                        g_typeDesti(i_desti).Email = mymynewarray.Fields("telsup0").Value
                    End If

                    If IsDbNull(mymynewarray.Fields("telp").Value) = False Then
                        g_typeDesti(i_desti).telp = mymynewarray.Fields("telp").Value    '$TELP MEDECIN DESTINATAIRE$   
                    End If

                    If IsDbNull(mymynewarray.Fields("Titre").Value) = False Then
                        g_typeDesti(i_desti).Titre = mymynewarray.Fields("Titre").Value    '$Titre MEDECIN DESTINATAIRE
                    End If


                Else
                    ' Both colleague tables, confrere and the other contacts, are read with the
                    ' same column names here.
                    If IsDbNull(mymynewarray.Fields("cpa").Value) = False Then
                        g_typeDesti(i_desti).CP = mymynewarray.Fields("cpa").Value    '$CODE POSTAL MEDECIN DESTINATAIRE$   
                    End If

                    If IsDbNull(mymynewarray.Fields("civilite").Value) = False Then
                        g_typeDesti(i_desti).civilite = mymynewarray.Fields("civilite").Value    '$civilite MEDECIN DESTINATAIRE$   
                    End If

                    If IsDbNull(mymynewarray.Fields("fax").Value) = False Then
                        g_typeDesti(i_desti).fax = mymynewarray.Fields("fax").Value    '$fax MEDECIN DESTINATAIRE$   
                    End If

                    If IsDbNull(mymynewarray.Fields("tel").Value) = False Then
                        g_typeDesti(i_desti).tel = mymynewarray.Fields("tel").Value    '$TEL MEDECIN DESTINATAIRE$   
                    End If

                    If IsDbNull(mymynewarray.Fields("Email").Value) = False Then
                        g_typeDesti(i_desti).Email = mymynewarray.Fields("Email").Value
                    End If

                    If IsDbNull(mymynewarray.Fields("telp").Value) = False Then
                        g_typeDesti(i_desti).telp = mymynewarray.Fields("telp").Value    '$TELP MEDECIN DESTINATAIRE$   
                    End If

                    If IsDbNull(mymynewarray.Fields("Titre").Value) = False Then
                        g_typeDesti(i_desti).Titre = mymynewarray.Fields("Titre").Value
                    End If

                End If

                ' The town is read the same way whatever table the row comes from.
                If IsDbNull(mymynewarray.Fields("ville").Value) = False Then
                    g_typeDesti(i_desti).ville = mymynewarray.Fields("ville").Value    '$VILLE MEDECIN DESTINATAIRE$   
                End If


            End If
            ' A recordset is opened for every chosen item, so each one is closed before the next
            ' is opened.
            mymynewarray.Close()
        Next myinc

        ' Assigning to the function's name sets its return value; VB does not care about the
        ' difference in letter case.
        Load_struct_desti = i_desti
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Function

    ''' <summary>
    ''' Empties the addressee list and the address, mail and RPPS fields. It also disables
    ''' SSCommand1 and puts the focus on the civility box, ready for an address typed by hand.
    ''' </summary>
    Sub vide_adresse()

        SSCommand1.Enabled = False
        combomedtrait.Items.Clear()
        Combo1.Text = ""
		Combo2.Text = ""
		Text4.Text = ""
		Text5.Text = ""
		Text6.Text = ""
		Text7.Text = ""
		text8.Text = ""
		Text10.Text = ""
        TextBox_mail.Text = ""
        TextBox_RPPS.Text = ""

		Combo2.Focus()

    End Sub

	''' <summary>
	''' Lists the other contacts whose name starts with the text in Text3. The third column of each
	''' item holds the contact's id, which load_struct_desti later reads.
	''' </summary>
	Sub loadcomboautre()

		Dim temp As String
		Dim nomRecherche As String
		Dim libelle As String
		Dim identifiant As String
		Dim lastcode As String
		Dim itmx As Object
		combomedtrait.Items.Clear()
		Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		' Double quotes would end the SQL string, which is itself delimited by double quotes, so
		' they become single quotes.
		nomRecherche = replacecaractère(Trim(Text3.Text), Chr(34), "'")
		' "*" is the Jet wildcard, so an empty search lists every contact, sorted by name.
		Msg = "select * from " & vtb_confautre & " where nom like """ & nomRecherche & "*"" order by nom "
		mycombomedtrait = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

		' With no match, the list has already been emptied above, and videdestinataire is called
		' before leaving.
		If (mycombomedtrait.BOF And mycombomedtrait.EOF) = True Then
			Cursor.Current = System.Windows.Forms.Cursors.Default

			mycombomedtrait.Close()
			videdestinataire()
			Exit Sub
		End If

		' Vide le combo courrier de ses données.
		Erase myarraymedconf
		' Moving to the last row and back makes the whole result load before it is read from the
		' start.
		mycombomedtrait.MoveLast()
		mycombomedtrait.MoveFirst()

		' CStr(True) is "True", so lastcode has four characters, and a contact with no name gets a
		' label of four spaces.
		lastcode = CStr(True)
		Do While Not mycombomedtrait.EOF
			temp = ""
			libelle = ""
			identifiant = ""
			If Not IsDbNull(mycombomedtrait.Fields("nom").Value) Then
				temp = Trim(mycombomedtrait.Fields("nom").Value)    '$NOM MEDECIN TRAITANT$
			Else
				temp = LSet("", Len(lastcode))
			End If

			identifiant = Trim(mycombomedtrait.Fields("identconfrere").Value)    '$CODE MEDECIN TRAITANT$

            ' Image 5 is the item's icon; the empty second column and the id in the third keep the
            ' same layout as the other two lists.
            itmx = combomedtrait.Items.Add(temp, 5)
            itmx.SubItems.Add(libelle)
            itmx.SubItems.Add(identifiant)

            mycombomedtrait.MoveNext()
        Loop 

        mycombomedtrait.Close()
        ' The first item is selected so the addressee shown follows the list as soon as it is
        ' filled.
        If combomedtrait.Items.Count > 0 Then
            combomedtrait.Items.Item(0).Focused = True
			combomedtrait.Items.Item(0).Selected = True
        Else
            vide_adresse()
        End If
        Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub

	''' <summary>
	''' Lists the people linked to the current patient (identgene) whose name starts with the search
	''' text. Each label reads "name first name - link type", followed by an archived marker when
	''' that record is archived.
	''' </summary>
	Sub loadcomboliens()

		Dim itmx As Object

		Dim nomRecherche As String = ""
		Dim libelle As String = ""
		Dim mymedtrait As String = ""
        Dim identifiant As String = ""


        ' The list is hidden while it is filled, and shown again once it is complete.
        combomedtrait.Visible = False

		combomedtrait.Items.Clear()
		nomRecherche = replacecaractère(Trim(Text3.Text), Chr(34), "'")

		Dim req1 As String

		' Each link row gives a link type code and the linked patient's id in ident_d.
		req1 = "select * from famille_lien where ident_o =" & identgene
		Dim rs1 As DAO.Recordset

		rs1 = mydb.OpenRecordset(req1, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)

		Dim rs2 As DAO.Recordset
		Dim req2 As String

		If Not rs1.EOF Then
			rs1.MoveLast()
			rs1.MoveFirst()
		End If

		While Not rs1.EOF

			libelle = ""
			mymedtrait = ""
			identifiant = ""

			' A link whose type code has no row in famille_type is left out of the list.
			req2 = "select * from famille_type where code = '" & rs1.Fields("Code").Value & "'"

			rs2 = mydb.OpenRecordset(req2, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)

			If Not rs2.EOF Then
				rs2.MoveLast()
				rs2.MoveFirst()
			End If

			If Not rs2.EOF Then
				Dim rs3 As DAO.Recordset

				' The name filter is applied to the linked patient's row, so a link whose person
				' does not match the search adds no item.
				req2 = "select * from patient where identifiant =" & rs1.Fields("ident_d").Value & " and nom like """ & nomRecherche & "*"" order by nom "
				rs3 = mydb.OpenRecordset(req2, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
				If Not rs3.EOF Then
					libelle = Trim(rs3.Fields("nom").Value)
					libelle = libelle & " " & rs3.Fields("prenom").Value
					' The link type's label is appended to the name, so the same person can appear
					' once for each link they have.
					libelle = libelle & " - " & Trim(rs2.Fields("Libelle").Value)
					If rs3.Fields("Archivage").Value Then
                        libelle = libelle & " [Dossier Archivé]"
                    End If
                    identifiant = rs1.Fields("ident_d").Value
                    itmx = combomedtrait.Items.Add(libelle, 5)
                    itmx.SubItems.Add(mymedtrait)
                    itmx.SubItems.Add(identifiant)
                End If
                rs3.Close()
            End If
            rs2.Close()


            rs1.MoveNext()

        End While
        rs1.Close()


        ' Shown again even when nothing matched; vide_adresse then clears the address fields.
        combomedtrait.Visible = True


        If combomedtrait.Items.Count > 0 Then
            combomedtrait.Items.Item(0).Focused = True
            combomedtrait.Items.Item(0).Selected = True
        Else
            vide_adresse()
        End If
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Lists the colleagues whose name starts with the search text. When the search box is empty,
    ''' Text3.Tag, read from the ini file on the previous call, decides what is listed.
    ''' </summary>
    Sub loadcomboconfrere()
        Dim temp As String
        Dim itmx As Object

        Dim nomRecherche As String
        Dim libelle As String
        Dim identifiant As String
        Dim lastcode As String
        Dim code_perso As String
        Dim mldret As Integer

        combomedtrait.Visible = False

        combomedtrait.Items.Clear()

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        nomRecherche = replacecaractère(Trim(Text3.Text), Chr(34), "'")

        ' With an empty box, a Tag of "*" or "" lists everyone, "/" leaves the list empty and
        ' stops before any query, and any other Tag is used as the name to search.
        If nomRecherche = "" Then '
            Select Case Text3.Tag
                Case "*", ""
                Case "/"
                    combomedtrait.Visible = True

                    Exit Sub
                Case Else
                    nomRecherche = Trim(Text3.Tag)
            End Select
        End If

        ' The buffer is filled with spaces before the ini call; only the characters that call
        ' reports are kept.
        code_perso = Space(255)

        If Me.Name = "Form7cou" Then
            ' The letters screen reads the "courrier" section and any other form reads the "cro"
            ' section; the default "*" means list all. At most 250 characters are read.
            mldret = DeclareCS32.GetPrivateProfileString("courrier", "liste", "*", code_perso, 250, Filenameini)

        Else
            mldret = DeclareCS32.GetPrivateProfileString("cro", "liste", "*", code_perso, 250, Filenameini)

        End If
        ' The call returns the number of characters copied, so Left removes the padding spaces.
        code_perso = Microsoft.VisualBasic.Left(code_perso, mldret)
        Text3.Tag = code_perso

        ' Tag is written before this query runs, so the ini value takes effect on the next empty
        ' search, not this one. For example, with "/" in the ini file, the first call lists
        ' everyone and the next empty search lists nobody.
        Msg = "select * from confrere where nom like """ & nomRecherche & "*"" order by nom "

        mycombomedtrait = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        ' As in loadcomboautre, no match clears the addressee through videdestinataire; the list
        ' is shown again before leaving.
        If (mycombomedtrait.BOF And mycombomedtrait.EOF) = True Then
            Cursor.Current = System.Windows.Forms.Cursors.Default

            mycombomedtrait.Close()
            videdestinataire()
            combomedtrait.Visible = True

            Exit Sub
        End If

        ' Vide le combo courrier de ses données.
        mycombomedtrait.MoveLast()
        mycombomedtrait.MoveFirst()
        lastcode = CStr(True)
        Do While Not mycombomedtrait.EOF
            temp = ""
            libelle = ""
            identifiant = ""

            identifiant = Trim(mycombomedtrait.Fields("identconfrere").Value)    '$CODE MEDECIN TRAITANT$
            ' The label is the name, then two spaces and the first name when there is one.
            If Not IsDbNull(mycombomedtrait.Fields("nom").Value) Then
                If Not IsDbNull(mycombomedtrait.Fields("prenom").Value) Then
                    temp = Trim(mycombomedtrait.Fields("nom").Value) & "  " & Trim(mycombomedtrait.Fields("prenom").Value)    '$NOM MEDECIN TRAITANT$
                Else
                    temp = Trim(mycombomedtrait.Fields("nom").Value)    '$NOM MEDECIN TRAITANT$
                End If
            Else
                ' temp was just reset to "", so a colleague with no name gets an empty label.
                temp = LSet("", Len(temp))
            End If

            itmx = combomedtrait.Items.Add(temp, 5)
            itmx.SubItems.Add(libelle)
            itmx.SubItems.Add(identifiant)

            mycombomedtrait.MoveNext()
        Loop

        mycombomedtrait.Close()
        combomedtrait.Visible = True

        If combomedtrait.Items.Count > 0 Then
            combomedtrait.Items.Item(0).Focused = True
            combomedtrait.Items.Item(0).Selected = True
        Else
            vide_adresse()
        End If
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

End Class
