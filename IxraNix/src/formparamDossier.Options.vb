' Event handlers for a settings form, plus code that fills some of its controls. Most change,
' click and selection handlers set btOK.Tag to True, a flag shared across the form that marks that
' something was edited. The two color panels set it only when the picked color differs from the
' old one. Text9 acts as a temporary editor for one List2 item, whose index it carries in its Tag.
' The pathology button sends the tree's entries to a dictionary search dialog and rebuilds the
' tree from what comes back, and loadcombotitre refills the title combo from the database.
Partial Friend Class formparamDossier
	Inherits System.Windows.Forms.Form
#Region "Code généré par le Concepteur Windows Form "
#End Region 

	Private Sub Text9_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text9.Leave
		If Text9.Text <> "" Then
			' Only the first three characters of the List2 item at index Text9.Tag are replaced,
			' with the typed number padded to three digits; the rest of the item is kept. For
			' example, typing "7" over item "012 abc" gives "007 abc", and non-numeric text gives
			' "000" because Val returns 0.
			List2.Items.Item(Text9.Tag) = Format(Val(Text9.Text), "000") & Strings.Right(List2.Items.Item(Text9.Tag).ToString, Len(List2.Items.Item(Text9.Tag).ToString) - 3)
		End If
		' The editor is emptied and hidden after each use, so leaving it again while empty leaves
		' List2 untouched.
		Text9.Text = ""
		Text9.Visible = False
	End Sub
	
	
    Private Sub Tooltip_tel_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tooltip_tel.TextChanged
		Dim Index As Short = Tooltip_tel.GetIndex(eventSender)
		btOK.Tag = True
	End Sub
	
    Private Sub Tooltip_tel_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tooltip_tel.Leave
		Dim Index As Short = Tooltip_tel.GetIndex(eventSender)
		' A phone field is never left empty; blank text is replaced by a single backslash.
		If Tooltip_tel(Index).Text = "" Then
			Tooltip_tel(Index).Text = "\"
		End If
	End Sub
	
    Private Sub SSCheck2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCheck2.Click
        Dim i As Short = SSCheck2.GetIndex(sender)
        btOK.Tag = True
    End Sub

    Private Sub SSCheck_cpville_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCheck_cpville.Click
        btOK.Tag = True
    End Sub

    Private Sub SSCheck_Rnomassu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCheck_Rnomassu.Click
        btOK.Tag = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSPanelcolorlist_1.Click
        On Error GoTo LocalError
        ' The current color is stored in the panel's Tag before the dialog opens, so the
        ' comparison below can tell whether the user really changed it.
        SSPanelcolorlist_1.Tag = SSPanelcolorlist_1.BackColor
        MDIForm1.CMDialog1Color.FullOpen = True
        MDIForm1.CMDialog1Color.Color = SSPanelcolorlist_1.BackColor
        MDIForm1.CMDialog1Color.ShowDialog()
        ' The result of ShowDialog is not checked. On cancel, ColorDialog keeps the Color set just
        ' above, so the panel keeps its old color and the flag is not raised.
        SSPanelcolorlist_1.BackColor = MDIForm1.CMDialog1Color.Color
        If CType(SSPanelcolorlist_1.Tag, Color) <> SSPanelcolorlist_1.BackColor Then
            btOK.Tag = True
        End If
ExitSub:
        Exit Sub
LocalError:  'Si cancel dans la boite de couleur est validée
        ' Error 32755 is treated as a cancel of the color box and exits silently. Any other error
        ' shows a critical message whose title comes from resource 110 with the error number, and
        ' whose text comes from resource 102.
        Select Case Err.Number
            Case 32755   'Si cancel dans la boite de couleur est validée
                Resume ExitSub
        End Select
        g_MSG_titre = FlashScreen.ChargerRessource(110, Str(Err.Number), "", "", "", "")
        g_MSG1 = FlashScreen.ChargerRessource(102, "", "", "", "", "")
        MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
        Resume ExitSub
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSPanelcolorlist_2.Click
        On Error GoTo LocalError
        ' Same steps as for the first color panel, applied to the second one: save the old color,
        ' show the dialog, and raise the flag only if the color changed.
        SSPanelcolorlist_2.Tag = SSPanelcolorlist_2.BackColor
        MDIForm1.CMDialog1Color.FullOpen = True
        MDIForm1.CMDialog1Color.Color = SSPanelcolorlist_2.BackColor
        MDIForm1.CMDialog1Color.ShowDialog()
        SSPanelcolorlist_2.BackColor = MDIForm1.CMDialog1Color.Color
        If CType(SSPanelcolorlist_2.Tag, Color) <> SSPanelcolorlist_2.BackColor Then
            btOK.Tag = True
        End If
ExitSub:
        Exit Sub
LocalError:  'Si cancel dans la boite de couleur est validée
        Select Case Err.Number
            Case 32755   'Si cancel dans la boite de couleur est validée
                Resume ExitSub
        End Select
        g_MSG_titre = FlashScreen.ChargerRessource(110, Str(Err.Number), "", "", "", "")
        g_MSG1 = FlashScreen.ChargerRessource(102, "", "", "", "", "")
        MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
        Resume ExitSub
    End Sub

    Private Sub _Text_free_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Text_free_0.TextChanged
        btOK.Tag = True
    End Sub
    Private Sub _CheckFree_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CheckFree_3.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub _CheckFree_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CheckFree_1.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub _CheckFree_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CheckFree_0.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub _CheckFree_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CheckFree_2.CheckedChanged
        btOK.Tag = True
    End Sub
    Private Sub Combo9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo9.SelectedIndexChanged
        btOK.Tag = True
    End Sub

    Private Sub _SSCheck2_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _SSCheck2_0.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub _SSCheck2_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _SSCheck2_1.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub _SSCheck2_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _SSCheck2_2.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub _SSCheck2_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _SSCheck2_3.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub _SSCheck2_4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _SSCheck2_4.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub _SSCheck2_5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _SSCheck2_5.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub _SSCheck2_6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _SSCheck2_6.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub ComboTitre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboTitre.SelectedIndexChanged
        btOK.Tag = True
    End Sub
    ''' <summary>
    ''' Rebuilds ComboTitre from the civilite table, read as a read-only snapshot.
    ''' </summary>
    Public Sub loadcombotitre()
        Dim rstop1 As DAO.Recordset

        ComboTitre.Items.Clear()
        rstop1 = mydb.OpenRecordset("civilite", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)

        ' The blank first entry lets the user leave the title empty, which the option handlers
        ' below also do by clearing the text.
        ComboTitre.Items.Add("")
        While Not rstop1.EOF
            ' Null values are skipped and the others are trimmed, so blank-padded database values
            ' appear without trailing spaces.
            If Not IsDBNull(rstop1.Fields("civilite").Value) Then
                ComboTitre.Items.Add(Trim(rstop1.Fields("civilite").Value))
            End If
            rstop1.MoveNext()
        End While
        rstop1.Close()

    End Sub

    Private Sub Label16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label16.Click

    End Sub

    Private Sub Option0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option0.CheckedChanged
        ' CheckedChanged fires both when the option is checked and when it is unchecked. Testing
        ' sender.Checked, which is late-bound on Object, makes the flag and the title reset happen
        ' only for the option that became selected.
        If sender.Checked Then
            btOK.Tag = True
            ComboTitre.Text = ""
        End If
    End Sub

    Private Sub CheckAge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAge.Click
        btOK.Tag = True
    End Sub
    Private Sub cbFreqVSM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFreqVSM.SelectedIndexChanged
        btOK.Tag = True
    End Sub

    Private Sub cbPatientsVSM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPatientsVSM.SelectedIndexChanged
        btOK.Tag = True
    End Sub

    Private Sub cbAffMajAutoVSM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAffMajAutoVSM.SelectedIndexChanged
        btOK.Tag = True
    End Sub

    Private Sub SSCheck_actualiser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCheck_actualiser.Click
        btOK.Tag = True
    End Sub

    Private Sub btPathologies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPathologies.Click
        Dim [lib] As String
        Dim rc As Integer
        Dim la_taille As Integer
        Dim IndiceDonnees As Integer
        Dim recherche As New S_RechercheDictionnaire
        recherche.enregistre = False
        recherche.db = mydb

        recherche.Ini = Filenameini
        ' GetPrivateProfileString writes into this 255-space buffer and returns the number of
        ' characters copied. Left with that count cuts off the leftover padding, and an empty
        ' string results when the key is missing.
        [lib] = Space(255)
        rc = GetPrivateProfileString("licence", "consultant", "", [lib], 250, Filenameini)
        recherche.consultant = Strings.Left([lib], rc)
        recherche.IdCategorie = 0
        recherche.IdPatient = -1
        recherche.DefautOnglet = 1


        ' ReDim with Count as the upper bound gives Count+1 slots. Slot 0 holds an empty
        ' placeholder and the tree entries start at index 1; for three nodes, the slots are 0 to 3
        ' and nodes 0 to 2 go to slots 1 to 3.
        ReDim recherche.donnees_a_charger(Liste.Nodes.Count)
        recherche.donnees_a_charger(0) = New S_General.T_DonneeStruct
        For IndiceDonnees = 0 To Liste.Nodes.Count - 1
            recherche.donnees_a_charger(IndiceDonnees + 1) = New S_General.T_DonneeStruct
            ' Each node's Name serves as the code and its Text as the label. Every entry is tagged
            ' as a PATHOLOGIE of the BCB classification.
            recherche.donnees_a_charger(IndiceDonnees + 1).Code = Liste.Nodes(IndiceDonnees).Name
            recherche.donnees_a_charger(IndiceDonnees + 1).Type = "PATHOLOGIE"
            recherche.donnees_a_charger(IndiceDonnees + 1).Classification = "BCB"
            recherche.donnees_a_charger(IndiceDonnees + 1).Libelle = Liste.Nodes(IndiceDonnees).Text
        Next
        recherche.Mode = 4
        [lib] = Space(255)
        ' The Vidal link is turned on only when the ini value, after trimming to its length, is
        ' exactly "yes". The default "no " keeps its trailing space and compares unequal.
        la_taille = GetPrivateProfileString("vidal", "lien", "no ", [lib], 250, Filenameini)
        [lib] = Strings.Left([lib], la_taille)
        If [lib] = "yes" Then
            recherche.AvecVidal = True
        Else
            recherche.AvecVidal = False
        End If
        ' The BCB link is on whenever the ini integer is nonzero, and off when the key is missing,
        ' since the default is 0.
        recherche.AvecBCB = (GetPrivateProfileInt("BCBsession", "Lien", 0, Filenameini) <> 0)
        recherche.ShowDialog(Me)

        ' The tree is cleared and rebuilt from m_Donnees after the modal dialog closes. Reading
        ' starts at index 1, matching the placeholder slot above, and entries marked Supprime are
        ' dropped. Node keys are set to the codes.
        Liste.Nodes.Clear()
        For IndiceDonnees = 1 To recherche.m_Donnees.Length - 1
            If recherche.m_Donnees(IndiceDonnees).Supprime = False Then
                Liste.Nodes.Add(recherche.m_Donnees(IndiceDonnees).Code, recherche.m_Donnees(IndiceDonnees).Libelle)
            End If
        Next

        ' The flag is raised whenever the dialog was opened, even if the list comes back
        ' unchanged.
        btOK.Tag = True

    End Sub

    Private Sub tbMotifMajVSM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        btOK.Tag = True
    End Sub

    Private Sub btAfficheListe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAfficheListe.Click

    End Sub
    Private Sub SSTab3_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSTab3.MouseHover

    End Sub


    Private Sub CB_formaTEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_formaTEL.Click
        btOK.Tag = True
    End Sub

    Private Sub Option3I_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option3I.CheckedChanged
        ' Same pattern as Option0: act only for the newly checked option, raise the flag and clear
        ' the title.
        If sender.Checked Then
            btOK.Tag = True
            ComboTitre.Text = ""
        End If
    End Sub

    Private Sub CheckLieuNaissMaj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckLieuNaissMaj.CheckedChanged
        btOK.Tag = True
    End Sub

    Private Sub CheckLieuNaissNew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckLieuNaissNew.CheckedChanged
        btOK.Tag = True
    End Sub
End Class
