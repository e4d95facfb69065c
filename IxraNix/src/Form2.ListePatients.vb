' Keeps a virtual-mode patient list filled and sorted, and opens or deletes the object icons
' beside it. Each change of search text, sort column, shown column or agenda day reloads the list
' through LVVM_loadList and then shows the first row with LVVM_Affiche_Fiche("0"). The handlers
' share module-level state: g_order_by holds the SQL order clause, g_requete picks between a query
' and a name search, and varlistecol3 names the field in the fourth column. g_en_recherche is True
' while a timer-driven or column-choice reload runs, and double-clicks on the list are ignored
' during that time.
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing
Partial Friend Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter in the list clicks BTok only while this flag is True.
    ''' </summary>
    Private l_KeyUp As Boolean
    ''' <summary>
    ''' The name Timer1_Tick passes to LVVM_loadList. It falls back to vnomini when every search
    ''' field is empty.
    ''' </summary>
    Private vnom As String

    ''' <summary>
    ''' Each icon control in panel_new_liste holds, in its Tag, an index into this array. The
    ''' context menu uses that index to find the object's ident_objet.
    ''' </summary>
    Dim liste_ico_new() As Declaration.type_liste_ico
    ''' <summary>
    ''' After a deletion, -1 is read as no icon left in the panel.
    ''' </summary>
    Dim max_ico_new As Short

    ''pour ListViewVirtualMode

    Private Sub _Command3D6_3_Click(sender As Object, e As EventArgs) Handles _Command3D6_3.Click
        ' All four buttons stay disabled until lanceobjet returns, and then all four are
        ' re-enabled, even when the button text was empty and nothing was launched.
        _Command3D6_0.Enabled = False
        _Command3D6_1.Enabled = False
        _Command3D6_2.Enabled = False
        _Command3D6_3.Enabled = False
        If _Command3D6_3.Text <> "" Then
            ' Passes the button's trimmed text, the form name, the window handle as a number and
            ' today's date as dd/MM/yyyy.
            lanceobjet(Trim(_Command3D6_3.Text), "", Trim(Name), Val(Handle.ToInt32), Format(Now, "dd/MM/yyyy"))
        End If
        _Command3D6_0.Enabled = True
        _Command3D6_1.Enabled = True
        _Command3D6_2.Enabled = True
        _Command3D6_3.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' A runtime error jumps to ERR_Timer1_Tick. There, error 5 ends the tick silently and any
        ' other error shows a message.
        On Error GoTo ERR_Timer1_Tick
        ' While the form is still loading, vartimer is reset to 0, which drops any pending reload
        ' request.
        If inloadform2 = True Then
            vartimer = 0
            Exit Sub
        End If
        ' vartimer = -1 marks a pending search. The timer switches itself off so that one request
        ' causes at most one reload.
        If vartimer = -1 Then
            Timer1.Enabled = False
            ' The Tags hold the texts used by the last load: Timer1.Tag for recherche, label7.Tag
            ' for recherche2 and recherche_dnaiss.Tag for the birth date. For example, typing "DU"
            ' after a load with "D" makes Timer1.Tag differ, so the list reloads. Unchanged texts
            ' skip the reload.
            If Timer1.Tag <> recherche.Text Or recherche2.Text <> label7.Tag Or recherche_dnaiss.Tag <> recherche_dnaiss.Text Then
                ' The cache and the list index are reset before loading, so nothing kept from the
                ' previous result set is reused.
                myCache = Nothing

                g_index_LVVM = -1

                g_en_recherche = True

                vnom = Trim(recherche.Text)

                ' With g_SEGUR the birth-date field also counts as a criterion. vnomini is used
                ' only when all three fields are empty.
                If g_SEGUR = True Then
                    If vnom = "" And recherche2.Text = "" And recherche_dnaiss.Text = "" Then
                        vnom = vnomini
                    End If
                Else
                    If vnom = "" And recherche2.Text = "" Then
                        vnom = vnomini
                    End If
                End If

                ' Marks this load as a name search, not a query. ColumnClick reads this flag to
                ' decide how to reload.
                g_requete = False

                ' When no column has been clicked yet, the list sorts by name ascending, then
                ' first name, then identifier.
                If g_order_by = "" Then
                    g_order_by = " order by patient.nom ASC, patient.prenom, patient.identifiant "
                End If

                LVVM_loadList(vnom, "")
                ' On an empty result, the texts are still stored in the Tags, so the next tick
                ' does not search the same criteria again. BTok is disabled because no row exists
                ' to open.
                If ListViewVirtualMode.Items.Count = 0 Then
                    Timer1.Tag = recherche.Text
                    label7.Tag = recherche2.Text
                    If (g_SEGUR = True) Then
                        recherche_dnaiss.Tag = recherche_dnaiss.Text
                    End If
                    ' recherche.Tag records which search box was being used: "2" for recherche2,
                    ' "3" for the birth date, and any other value for the name field.
                    Select Case recherche.Tag
                        Case "2"
                            If recherche2.Visible = True Then
                                recherche2.Focus()
                            End If
                        Case "3"
                            If recherche2.Visible = True Then
                                recherche_dnaiss.Focus()
                            End If
                        Case Else
                            If recherche.Visible = True Then
                                recherche.Focus()
                            End If
                    End Select

                    BTok.Enabled = False
                    g_en_recherche = False
                    Exit Sub
                End If
                ' In this branch, label7.Tag is updated only while recherche2 is visible, and
                ' recherche_dnaiss.Tag is not updated at all.
                Timer1.Tag = recherche.Text
                If recherche2.Visible = True Then
                    label7.Tag = recherche2.Text
                End If

                Select Case recherche.Tag
                    Case "2"
                        If recherche2.Visible = True Then
                            recherche2.Focus()
                        End If
                    Case "3"
                        If recherche2.Visible = True Then
                            recherche_dnaiss.Focus()
                        End If
                    Case Else
                        If recherche.Visible = True Then
                            recherche.Focus()
                        End If
                End Select
                g_en_recherche = False
            End If
        End If
        Exit Sub
ERR_Timer1_Tick:
        ' Err 5 is the runtime's invalid procedure call or argument error.
        Select Case Err.Number
            Case 5
                Exit Sub
        End Select

        MsgBox("Erreur lors du rafraîchissement de la liste.", MsgBoxStyle.Critical, "Attention")
    End Sub

    Private Sub Panel3D7_Click(sender As Object, e As EventArgs) Handles Panel3D7.Click
        If Combo3.Enabled = True Then Combo3.Focus()
    End Sub

    Private Sub ContextMenuStrip_objet_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip_objet.ItemClicked
        Dim ctrl As Control
        ' ContextMenuStrip_objet.Tag holds the Name of the icon control the menu was opened on.
        ' The loop stops at the first control with that name.
        For Each ctrl In panel_new_liste.Controls
            If ctrl.Name = ContextMenuStrip_objet.Tag Then
                Select Case e.ClickedItem.Text
                    Case "Ouvrir"
                        ' "Ouvrir" reuses the icon's double-click handler.
                        panel_new_icon_DoubleClick(ctrl, New EventArgs)
                    Case "Supprimer"
                        ' The object is deleted through its ident_objet, and then the whole icon
                        ' list is rebuilt. max_ico_new is read only after that rebuild.
                        del_un_objet(liste_ico_new(ctrl.Tag).ident_objet, -1)
                        load_liste_icone_new()
                        ' When no icon is left and the panel spans divers' width, divers is
                        ' stretched so that its bottom meets the panel's bottom. For example, with
                        ' divers.Top 100, panel top 300 and panel height 50, divers.Height becomes
                        ' 250.
                        If max_ico_new = -1 And panel_new_liste.Width = divers.Width Then
                            divers.Height = panel_new_liste.Top - divers.Top + panel_new_liste.Height
                        End If
                End Select
                Exit For
            End If
        Next
    End Sub

    Private Sub ListViewVirtualMode_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListViewVirtualMode.ColumnClick
        ' An empty list has nothing to sort.
        If ListViewVirtualMode.VirtualListSize = 0 Then Exit Sub
        Dim varname As String = ""
        ' While either pop-up list is open, a header click only closes it, and sorting needs a
        ' second click.
        If Listcol1.Visible = True Then
            Listcol1.Visible = False
        Else
            If Listcol3.Visible = True Then
                Listcol3.Visible = False
            Else
                ''mise à jour des titres si changement de langue (le animation mettant trop de temps, on a choisi d'afficher d'abord))
                If g_SEGUR = True Then
                    ' Both name headers are reset to plain text before the clicked column adds its
                    ' arrow, so only one header shows an arrow.
                    ListViewVirtualMode.Columns(0).Text = "         Nom (N.Nais.[N.Ut])"
                    ListViewVirtualMode.Columns(1).Text = "Prénom (Pr.1[Pr.Ut])"
                Else
                    ListViewVirtualMode.Columns(0).Text = "                 Nom"
                    ListViewVirtualMode.Columns(1).Text = "Prénom"
                End If
                ' Each case flips g_order_by: if the clause is already this column's DESC, it
                ' becomes ASC, and any other clause becomes DESC. So the first click on a new
                ' column sorts descending. For example, from the default name ASC, clicking Nom
                ' gives DESC with "˅", and a second click gives ASC with "˄".
                Select Case e.Column
                    Case 0
                        ListViewVirtualMode.Columns(2).Text = varlistecol3
                        If g_order_by = " order by patient.nom DESC, patient.prenom, patient.identifiant " Then
                            g_order_by = " order by patient.nom ASC, patient.prenom, patient.identifiant "
                            If g_SEGUR = True Then
                                ListViewVirtualMode.Columns(0).Text = "         Nom (N.Nais.[N.Ut])    ˄"
                            Else
                                ListViewVirtualMode.Columns(0).Text = "                 Nom    ˄"
                            End If
                        Else
                            g_order_by = " order by patient.nom DESC, patient.prenom, patient.identifiant "
                            If g_SEGUR = True Then
                                ListViewVirtualMode.Columns(0).Text = "         Nom (N.Nais.[N.Ut])    ˅"
                            Else
                                ListViewVirtualMode.Columns(0).Text = "                 Nom    ˅"
                            End If
                        End If
                    Case 1
                        ListViewVirtualMode.Columns(2).Text = varlistecol3
                        If g_order_by = " order by patient.prenom DESC, patient.nom, patient.identifiant " Then
                            g_order_by = " order by patient.prenom ASC, patient.nom, patient.identifiant "
                            If g_SEGUR = True Then
                                ListViewVirtualMode.Columns(1).Text = "Prénom (Pr.1[Pr.Ut])    ˄"
                            Else
                                ListViewVirtualMode.Columns(1).Text = "Prénom    ˄"
                            End If
                        Else
                            g_order_by = " order by patient.prenom DESC, patient.nom, patient.identifiant "
                            If g_SEGUR = True Then
                                ListViewVirtualMode.Columns(1).Text = "Prénom (Pr.1[Pr.Ut])    ˅"
                            Else
                                ListViewVirtualMode.Columns(1).Text = "Prénom    ˅"
                            End If
                        End If
                    Case 2
                        ' For column 2, the arrow is toggled from the header's own text, while the
                        ' order is toggled separately from g_order_by.
                        If ListViewVirtualMode.Columns(2).Text = varlistecol3 & "    ˅" Then
                            ListViewVirtualMode.Columns(2).Text = varlistecol3 & "    ˄"
                        Else
                            ListViewVirtualMode.Columns(2).Text = varlistecol3 & "    ˅"
                        End If
                        If g_order_by = " order by patient.DNAISS DESC, patient.nom, patient.identifiant " Then
                            g_order_by = " order by patient.DNAISS ASC, patient.nom, patient.identifiant "
                        Else
                            g_order_by = " order by patient.DNAISS DESC, patient.nom, patient.identifiant "
                        End If
                    Case 3
                        If ListViewVirtualMode.Columns(3).Text = varlistecol3 & "    ˅" Then
                            ListViewVirtualMode.Columns(3).Text = varlistecol3 & "    ˄"
                        Else
                            ListViewVirtualMode.Columns(3).Text = varlistecol3 & "    ˅"
                        End If

                        ' Column 3 shows whichever field Listcol3 chose. The sort is picked by
                        ' comparing varlistecol3 with the same resource texts, ignoring case, so
                        ' both must come from the same resources.
                        ''C.Postal
                        Select Case UCase(varlistecol3)
                            ' Per the existing comments, resource 348 is the postal code and 343
                            ' or 344 the phone. The switch in Listcol3 uses the same resource
                            ' numbers.
                            Case UCase(FlashScreen.ChargerRessource(348, "", "", "", "", ""))
                                If g_order_by = " order by patient.CP DESC, patient.nom, patient.identifiant " Then
                                    g_order_by = " order by patient.CP ASC, patient.nom, patient.identifiant "
                                Else
                                    g_order_by = " order by patient.CP DESC, patient.nom, patient.identifiant "
                                End If
                            Case UCase(FlashScreen.ChargerRessource(343, "", "", "", "", "")), UCase(FlashScreen.ChargerRessource(344, "", "", "", "", ""))
                                'Téléphone
                                If g_order_by = " order by patient.tel DESC, patient.nom, patient.identifiant " Then
                                    g_order_by = " order by patient.tel ASC, patient.nom, patient.identifiant "
                                Else
                                    g_order_by = " order by patient.tel DESC, patient.nom, patient.identifiant "
                                End If
                            Case UCase(FlashScreen.ChargerRessource(345, "", "", "", "", ""))
                                ''last VISITE
                                If g_order_by = " order by patient.datecoche DESC, patient.nom, patient.identifiant " Then
                                    g_order_by = " order by patient.datecoche ASC, patient.nom, patient.identifiant "
                                Else
                                    g_order_by = " order by patient.datecoche DESC, patient.nom, patient.identifiant "
                                End If
                            Case UCase(FlashScreen.ChargerRessource(346, "", "", "", "", ""))
                                ''IPP
                                If varnumdossier = False Then
                                    If g_order_by = " order by patient.identifiant DESC,patient.nom " Then
                                        g_order_by = " order by patient.identifiant ASC,patient.nom "
                                    Else
                                        g_order_by = " order by patient.identifiant DESC,patient.nom "
                                    End If
                                Else
                                    If g_order_by = " order by patient.numdossier DESC,patient.nom " Then
                                        g_order_by = " order by patient.numdossier ASC,patient.nom "
                                    Else
                                        g_order_by = " order by patient.numdossier DESC,patient.nom "
                                    End If
                                End If
                            ' Resource 347 gives the same birth-date sort as column 2.
                            Case UCase(FlashScreen.ChargerRessource(347, "", "", "", "", ""))
                                If g_order_by = " order by patient.DNAISS DESC, patient.nom, patient.identifiant " Then
                                    g_order_by = " order by patient.DNAISS ASC, patient.nom, patient.identifiant "
                                Else
                                    g_order_by = " order by patient.DNAISS DESC, patient.nom, patient.identifiant "
                                End If
                            ' For resources 401 and 405, g_order_by stays as it was, but the list
                            ' is still reloaded below.
                            Case UCase(FlashScreen.ChargerRessource(401, "", "", "", "", ""))

                            Case UCase(FlashScreen.ChargerRessource(405, "", "", "", "", ""))
                                ''certificat

                        End Select
                    ' Clicks on any other column end here without a reload.
                    Case Else
                        Exit Sub
                End Select
                ' In query mode, the list reloads with bt_requete's Text and Tag. Otherwise it
                ' reloads with recherche's text, or with an empty name when all three search
                ' fields are empty; the Listcol handlers use vnomini in that case instead.
                If g_requete = True Then
                    LVVM_loadList(bt_requete.Text, bt_requete.Tag)
                Else
                    If recherche.Text = "" And recherche2.Text = "" And Labelacoch.Text = "" Then
                        varname = ""
                    Else
                        varname = recherche.Text
                    End If
                    LVVM_loadList(varname, "")
                End If

                ' After a reload, the record of the first row is shown.
                LVVM_Affiche_Fiche("0")
            End If
        End If
    End Sub

    Private Sub ListViewVirtualMode_DoubleClick(sender As Object, e As EventArgs) Handles ListViewVirtualMode.DoubleClick
        ' Double-clicks arriving during a timer-driven or column-choice reload are ignored.
        If g_en_recherche = True Then Exit Sub
        vzap = 0

        ' BTok takes priority. BTnouveau is clicked only when BTok is disabled, as it is after an
        ' empty search.
        If BTok.Enabled = True Then
            BTok.PerformClick()
        Else
            If BTnouveau.Enabled = True Then
                BTnouveau.PerformClick()
            End If
        End If
    End Sub

    Private Sub ListViewVirtualMode_KeyUp(sender As Object, e As KeyEventArgs) Handles ListViewVirtualMode.KeyUp
        ''comment s'assurer que l_keyup est déjà passer par sous ( lorsqu'en appuie sur check et que le formulaire recuperation dossier amene ici => insi
        Select Case e.KeyCode
            Case Keys.Enter
                If BTok.Enabled = True And l_KeyUp = True Then
                    BTok.PerformClick()
                End If
            ' Keys.Next and Keys.Prior share their values with PageDown and PageUp. When no item
            ' has focus, FocusedItem is Nothing, the call throws, and listevide runs instead.
            Case Keys.Down, Keys.Up, Keys.Next, Keys.PageDown, Keys.Prior, Keys.PageUp, Keys.Home, Keys.End
                'key down=40, 38 up
                Try
                    LVVM_Affiche_Fiche(CStr(ListViewVirtualMode.FocusedItem.Index))
                Catch ex As Exception
                    listevide()
                End Try

                Exit Select

            Case Keys.Left

                Exit Select

            Case Keys.Right


                Exit Select
        End Select
    End Sub

    Private Sub Button1_Click_3(sender As Object, e As EventArgs) Handles Button1.Click
        Listcol1.Top = Button1.Top + Button1.Height
        ' With g_INSI and three or fewer items, "Et nom de naissance" is removed. The heights set
        ' in these branches are replaced on the next line anyway.
        If Listcol1.Items.Count > 3 Then
            Listcol1.Height = nom.Height * 5.6
        Else
            If g_INSI = True Then
                Listcol1.Items.Remove("Et nom de naissance")
                Listcol1.Height = nom.Height * 1.9
            Else
                Listcol1.Height = nom.Height * 1.9
            End If

        End If
        ' The height is one row of (Text0.Height - 4) per item. For example, Text0.Height 24 with
        ' 3 items gives 60.
        Listcol1.Height = (Text0.Height - 4) * Listcol1.Items.Count
        Listcol1.Width = BTnouveau.Width * 1.5
        Listcol1.Visible = Not Listcol1.Visible
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Listcol3.Width = BTnouveau.Width * 1.5
        If g_INSI = True Then
            Dim varmatricule As Boolean = Listcol3.Items.Contains("6 - matricule INS")
            If controle_droit("Utilisateur", "Création") = False Then
            End If
        End If
        ' The list is right-aligned under the list view's right edge.
        Listcol3.Left = ListViewVirtualMode.Left + ListViewVirtualMode.Width - Listcol3.Width
        Listcol3.Visible = Not Listcol3.Visible
        ' Under g_SEGUR, the birth-date entry is removed by position 0. This removal is why
        ' Listcol3_SelectedIndexChanged_1 shifts its indexes by one under g_SEGUR.
        If Listcol3.Visible = True And g_SEGUR = True Then
            If Listcol3.Items.Contains("0 - date de naissance") Then
                Listcol3.Items.RemoveAt(0)
            End If
        End If
        ' The height is computed after the possible removal, so it matches the remaining items.
        Listcol3.Height = (Text0.Height - 4) * Listcol3.Items.Count

    End Sub

    Private Sub Listcol1_MouseLeave(sender As Object, e As EventArgs) Handles Listcol1.MouseLeave
        Listcol1.Visible = False
    End Sub

    Private Sub Listcol1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Listcol1.SelectedIndexChanged
        Dim varname As String = ""
        ' Changes made while the list is hidden do not trigger a reload.
        If Listcol1.Visible = False Then
            Exit Sub
        End If

        Listcol1.Visible = False

        ' With no text in any search field, the list reloads with vnomini.
        If recherche.Text = "" And recherche2.Text = "" And Labelacoch.Text = "" Then
            varname = vnomini
        Else
            varname = recherche.Text
        End If


        LVVM_loadList(varname, "")
        LVVM_Affiche_Fiche("0")
    End Sub

    Private Sub Listcol3_MouseLeave(sender As Object, e As EventArgs) Handles Listcol3.MouseLeave
        Listcol3.Visible = False
    End Sub

    Private Sub Listcol3_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles Listcol3.SelectedIndexChanged
        Dim i As Long
        Dim varname As String = ""
        Dim varmontre_recherche As Boolean = True
        If recherche2.ForeColor <> Color.Black Then
            recherche2.ForeColor = Color.Black
        End If
        ' The list acts as single-choice: every item except the selected one is unchecked. The
        ' chosen item's resource text goes into varlistecol3 and the column-3 header, and
        ' ColumnClick matches it back to a sort field.
        For i = 0 To Listcol3.Items.Count - 1
            ''Turbo
            If sender.SelectedIndex = i Then
                Dim vindex As Long = i


                ' Under g_SEGUR, item 0 has been removed, so positions are shifted. For example, a
                ' selected index 0 becomes vindex 1, which is resource 343.
                If g_SEGUR = True Then
                    vindex = i + 1
                End If

                Select Case vindex
                    Case 1
                        varlistecol3 = FlashScreen.ChargerRessource(343, "", "", "", "", "")

                    Case 5
                        varlistecol3 = FlashScreen.ChargerRessource(344, "", "", "", "", "")

                    Case 4
                        varlistecol3 = FlashScreen.ChargerRessource(345, "", "", "", "", "")
                        ' Choosing resource 345 keeps recherche2 shown even when its Tag is not
                        ' "actif".
                        varmontre_recherche = False
                    Case 3
                        varlistecol3 = FlashScreen.ChargerRessource(346, "", "", "", "", "")

                    Case 0
                        varlistecol3 = FlashScreen.ChargerRessource(347, "", "", "", "", "")
                    Case 6
                        varlistecol3 = FlashScreen.ChargerRessource(401, "", "", "", "", "")

                    Case 7
                        varlistecol3 = FlashScreen.ChargerRessource(405, "", "", "", "", "")

                    Case 2
                        varlistecol3 = FlashScreen.ChargerRessource(348, "", "", "", "", "")
                    Case Else

                End Select
                ListViewVirtualMode.Columns(3).Text = varlistecol3
            Else
                Listcol3.SetItemChecked(CInt(i), False)
            End If

        Next
        ' Otherwise, recherche2 is hidden, disabled and emptied, so its old text no longer counts
        ' as a criterion in the emptiness check below.
        If recherche2.Tag <> "actif" And varmontre_recherche = True Then

            recherche2.Visible = False
            recherche2.Enabled = False
            recherche2.Text = ""
        Else
            recherche2.Visible = True
            recherche2.Enabled = True
            ''voir si acochage barré necessaire
        End If
        Listcol3.Visible = False
        If recherche.Text = "" And recherche2.Text = "" And Labelacoch.Text = "" Then
            varname = vnomini
        Else
            varname = recherche.Text
        End If
        ' g_en_recherche stays True for the whole reload, which blocks double-clicks until focus
        ' has returned to recherche.
        varchangelist = -1
        g_en_recherche = True
        LVVM_loadList(varname, "")
        LVVM_Affiche_Fiche("0")
        If recherche.Visible = True Then recherche.Focus()
        g_en_recherche = False
    End Sub

    Private Sub _ssCommand4_0_Click(sender As Object, e As EventArgs) Handles _ssCommand4_0.Click
        ListViewVirtualMode_mode_agenda()
    End Sub

    Private Sub _SSCommand3_2_Click(sender As Object, e As EventArgs) Handles _SSCommand3_2.Click

        ' Moves one day forward by adding 1 to the OLE Automation date. The label shows the long
        ' form, capitalised by majfirst, and its Tag keeps dd/MM/yy.
        Labelag.Text = majfirst(Convert.ToDateTime(DateTime.FromOADate(g_agdate.ToOADate + 1)).ToString("dddd, d MMMM yyyy"))
        Labelag.Tag = Convert.ToDateTime(DateTime.FromOADate(g_agdate.ToOADate + 1)).ToString("dd/MM/yy")
        ' The cache is dropped because the list is about to be refilled for another day.
        myCache = Nothing

        g_agdate = DateTime.FromOADate(g_agdate.ToOADate + 1)
        ' The dates are compared as dd/MM/yyyy strings, so time of day is ignored. Today takes
        ' _SSCommand3_1's colour, a past day _SSCommand3_0's and a future day _SSCommand3_2's.
        If Convert.ToDateTime(g_agdate).ToString("dd/MM/yyyy") = Format(Now, "dd/MM/yyyy") Then
            Labelag.ForeColor = _SSCommand3_1.ForeColor
        Else
            If DateDiff(DateInterval.Day, CDate(Format(Now, "dd/MM/yyyy")), CDate(Convert.ToDateTime(g_agdate).ToString("dd/MM/yyyy"))) < 0 Then
                Labelag.ForeColor = _SSCommand3_0.ForeColor
            Else
                Labelag.ForeColor = _SSCommand3_2.ForeColor
            End If
        End If

        Suppr_surbrillance()

        ' The agenda list is reloaded with no name filter.
        LVVM_loadList("", "")

        vzap = 0
        LVVM_Affiche_Fiche("0")

    End Sub

End Class
