''' <summary>
''' Lists, for the medicine focused in TVS_Form5's list, the other packs of its common-name group
''' that are generics or references, and lets the user put one of them in its place. On load it
''' restores its size and position from an INI file, builds two columns, and uses its Tag to pick a
''' loader: "générique" shows the replace button and runs the Vidal API loader, an empty Tag loads
''' nothing, and any other value runs load_liste. Clicking a row enables replacement only when its
''' CIP differs from the current medicine's. Double-click or the button asks for confirmation,
''' writes the chosen row back into TVS_Form5 and refreshes contraindications and interactions.
''' Closing saves the geometry.
''' </summary>
Friend Class TVS_Form3

	Private Sub Command1_Click()
	End Sub

	Public Sub load_liste()
		Dim item As String, cip As String
		Dim msg As String
		Dim objX As Object

		item = ""
		cip = ""
		msg = ""

        ' The list's Tag takes g_cip only while it is empty, so a value set earlier is kept.
        If ListView1.Tag = "" Then ListView1.Tag = g_cip


        Cursor.Current = Cursors.WaitCursor

        objX = ListView1.Items.Add(msg)

        ' SubItems(0) is the item itself, so this sets the row text again, here to the empty cip.
        objX.SubItems(0).text = cip

        Cursor.Current = Cursors.Default

	End Sub

	''' <summary>
	''' Starts from the CIP of TVS_Form5's focused row, which must exist, and goes from pack to
	''' product, then to its common-name group, then to every product of the group and each of its
	''' packs. Each pack that is typed Generic or Ref and is not the starting CIP becomes a row.
	''' </summary>
	Public Sub load_liste_gen_VidalAPI()
		Dim i As Integer
		Dim item, cip, nom_pack, origine As String

        Dim origine_old As String
        Dim id_commonNqme As Long
        Dim id_produit As Long
        Dim nom As String
        Dim typeGen As VidalAPI.Domain.GenericType
        Dim objX As Object
        Dim packid As Long
        Dim nbr_packs As Long
        Dim nbr_prods As Long
        Dim i_prod As Long
        Dim i_pack As Long
        Dim cip_pack As String
        Dim msg As String

        ' Assigning True to these String variables stores the text "True"; cip is replaced by the
        ' selected CIP before it is used.
        cip = True
        origine_old = True
        nom_pack = True
        origine = True
        item = ""

        Cursor.Current = Cursors.WaitCursor

        ' liste produits
        i = TVS_Form5.ListView1.FocusedItem.Index
        ' This CIP is later compared with each pack's CIP so that the starting medicine is left
        ' out of the list.
        cip = TVS_Form5.ListView1.Items(i).Text
        ' API => Packid
        Dim Packs As VidalAPI.Domain.Pack = vapi.GetService(Of VidalAPI.Services.PackService).SearchByCip(cip)

        ' With no pack for this CIP, the method returns before any row is added or Label1 is
        ' updated.
        If IsNothing(Packs) Then
            Exit Sub

        End If

        ' Only the product id is kept, so the pack can be disposed right after.
        packid = Packs.ProductId

        Packs.Dispose()

        ' # Recherche du CommonNameGroup du produit
        Dim cmgs As VidalAPI.Domain.CommonNameGroup =
				vapi.GetService(Of VidalAPI.Services.CommonNameGroupService).SearchByProductId(packid)

        ' With no group found, id_commonNqme keeps its default 0 and the product search below runs
        ' with 0.
        If Not IsNothing(cmgs) Then id_commonNqme = cmgs.Id

        ' # Recuperation de tous les produits du groupe via le CommonNameGroup Id
        Dim produits As VidalAPI.Domain.ProductList =
				vapi.GetService(Of VidalAPI.Services.ProductService).SearchByCommonNameGroupId(id_commonNqme)

        ' boucle sur tous les produits du groupe : remarque c'est une double boucle de boucles... car pour chaque produit il faut charger les packs

        nbr_prods = produits.Count
        ' An empty product list skips the loop, leaving the list empty and the label showing 0.
        For i_prod = 0 To nbr_prods - 1
            ' API ==> id du produit
            id_produit = produits(i_prod).Id

            ' # Recuperation de la formedosageenum correspondant à la forme/voie du produit
            Dim formes As VidalAPI.Domain.GalenicForm = vapi.GetService(Of VidalAPI.Services.ProductService).GetGalenicForm(id_produit)

            nom = produits.Item(i_prod).Name

            ' # Recuperation de la liste des conditionnements du produits
            listepackslp1 = vapi.GetService(Of VidalAPI.Services.PackService).SearchByProductId(id_produit)
            ' listepackslp1 is declared outside this method; it is refilled for each product and
            ' disposed at the end of each pass.
            nbr_packs = listepackslp1.Count

            If nbr_packs > 0 Then

                For i_pack = 0 To nbr_packs - 1
                    ''se mettre sur conditionnement du produit

                    item = listepackslp1(i_pack).Name
                    cip_pack = listepackslp1(i_pack).Cip
                    typeGen = listepackslp1(i_pack).GenericType


                    ' Example: a group holding the starting pack, one generic and one reference
                    ' pack gives two rows.
                    If cip_pack <> cip Then

                        If typeGen = Global.VidalAPI.Domain.GenericType.Generic Or typeGen = Global.VidalAPI.Domain.GenericType.Ref Then

                            objX = ListView1.Items.Add(cip_pack)
                            ' Each empty subitem is added before its index is written, so that
                            ' indexes 1 and 2 exist. The row ends as CIP, pack name, "Ref" or
                            ' "Gen".
                            objX.SubItems.Add("")
                            objX.SubItems(1).Text = item
                            objX.SubItems.Add("")

                            If typeGen = Global.VidalAPI.Domain.GenericType.Ref Then
                                objX.SubItems(2).text = "Ref"
                                ' Image 3 marks a reference and image 2 a generic.
                                objX.ImageIndex = 3
                            Else
                                objX.SubItems(2).text = "Gen"
                                objX.ImageIndex = 2
                            End If

                        End If

                    End If
                Next i_pack


            End If

            listepackslp1.Dispose()

        Next i_prod

        ' END ForEach produits -------------

        ListView1.Visible = True

        ' Zero or one row gives the singular label, more than one the plural.
        If ListView1.Items.Count > 1 Then
            msg = " médicaments"
        Else
            msg = " médicament"
        End If

        Label1.Text = CStr(ListView1.Items.Count) & msg

        Cursor.Current = Cursors.Default

	End Sub

    Private Sub bt_fermer_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Bt_fermer.Click
        Me.Close()

    End Sub

	''' <summary>
	''' Needs a focused row here (checked) and a focused row in TVS_Form5 (not checked). Title, Msg,
	''' DgDef and Response are declared outside this method.
	''' </summary>
	Private Sub Bt_remplacer_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Bt_remplacer.Click
        Dim i, j As Integer
        Dim cip_sel, cip_drug As String

        cip_sel = ""
        cip_drug = ""

        If Me.ListView1.FocusedItem Is Nothing Then Exit Sub

        i = Me.ListView1.FocusedItem.Index
        ' cip_sel takes the second column, which holds the pack name in rows made by the generic
        ' loader.
        cip_sel = Me.ListView1.Items(i).SubItems(1).Text

        j = TVS_Form5.ListView1.FocusedItem.Index
        ' TVS_Form5 rows may have only their main text; then that text is shown instead.
        If TVS_Form5.ListView1.Items(j).SubItems.Count > 1 Then
            cip_drug = TVS_Form5.ListView1.Items(j).SubItems(1).Text
        Else
            cip_drug = TVS_Form5.ListView1.Items(j).Text
        End If

        '--------------------------
        Title = "Remplacement par un générique ou référent"

        Msg = "Vous allez remplacer" & vbCrLf
        Msg = Msg & " => " & cip_drug & vbCrLf

        Msg = Msg & "par" & vbCrLf
        Msg = Msg & " => " & cip_sel & vbCrLf & vbCrLf


        Msg = Msg & "Attention : la recherche qui vient d'aboutir ne tient compte que des interactions médicamenteuses." & vbCrLf & vbCrLf
        Msg = Msg & "il vous appartient de vérifier les autres conditions de prescription :" & vbCrLf
        Msg = Msg & "-interactions," & vbCrLf
        Msg = Msg & "-contre-indications," & vbCrLf
        Msg = Msg & "-effet indésirables." & vbCrLf & vbCrLf

        Msg = Msg & "Vous devez également relancer la recherche d'interactions pour vous assurer qu'aucune ne subsite."

        ' YesNo (4) plus Exclamation (48) becomes the string "52", which CType turns back into the
        ' style 52.
        DgDef = CStr(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation)
        Response = MsgBox(Msg, CType(DgDef, MsgBoxStyle), Title)

        ' Only Yes acts; No leaves this form open and TVS_Form5 unchanged.
        Select Case Response
            Case MsgBoxResult.Yes
                ' The chosen CIP replaces the main text of the TVS_Form5 row.
                TVS_Form5.ListView1.Items(j).Text = Me.ListView1.Items(i).Text

                If TVS_Form5.ListView1.Items(j).SubItems.Count > 1 Then
                    TVS_Form5.ListView1.Items(j).SubItems(1).Text = Me.ListView1.Items(i).SubItems(1).Text
                Else
                    ' A row without a second column gets one at index 1, so that the name lands
                    ' where other rows keep it.
                    TVS_Form5.ListView1.Items(j).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, Me.ListView1.Items(i).SubItems(1).Text))
                End If

                ' Bt_IAM is only ever enabled here, once TVS_Form5 holds more than two rows;
                ' otherwise its state is left as it was.
                If TVS_Form5.ListView1.Items.Count > 2 Then
                    TVS_Form5.Bt_IAM.Enabled = True
                End If

                ' # affichage des contre-indications
                TVS_Module1.load_contreindic_selection_VidalAPI()

                TVS_Module1.IAM_refresh_selection()

                ' Closing raises FormClosed, which saves the geometry and disposes the form.
                Me.Close()

        End Select


    End Sub

    Private Sub TVS_Form3_Activated(eventSender As System.Object, eventArgs As System.EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' Multiplying by 15 reverses the division done in Load. A 658-pixel width is stored as 9870,
    ''' and the form's Name is the key.
    ''' </summary>
    Private Sub TVS_Form3_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '- sauvegarder les dimensions de la form
        SaveDel.savesize(15 * Width, 15 * Height, 15 * Top, 15 * Left, Me.WindowState, ColorTranslator.ToOle(Me.BackColor), Name)
        MyBase.Dispose()
    End Sub

    Private Sub TVS_Form3_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles Me.Load
        '- GERE LES DIMENSIONS DE LA FORM
        If Me.WindowState <> FormWindowState.Maximized Then
            Dim wnd, hwn As Integer
            Dim tpn, lft As Integer
            ' Without stored keys the defaults 9870, 6285, 60 and 90, each divided by 15, give a
            ' 658 by 419 form at top 4 and left 6.
            wnd = DeclareCS32.GetPrivateProfileInt(Me.Name, "width", 9870, structures_publiques_generales.Filenameini)
            hwn = DeclareCS32.GetPrivateProfileInt(Me.Name, "height", 6285, structures_publiques_generales.Filenameini)
            tpn = DeclareCS32.GetPrivateProfileInt(Me.Name, "top", 60, structures_publiques_generales.Filenameini)
            lft = DeclareCS32.GetPrivateProfileInt(Me.Name, "left", 90, structures_publiques_generales.Filenameini)
            Me.Width = CInt(wnd / 15)
            Me.Height = CInt(hwn / 15)
            Me.Top = CInt(tpn / 15)
            Me.Left = CInt(lft / 15)
        End If

        Dim objz As Object = ListView1.Columns.Add("")
        objz.Text = "CIP"
        ' 1100/15 is about 73.3; the late-bound width takes it as an Integer, and the second
        ' column fills the rest of the list's width at load time.
        objz.width = 1100 / 15

        Dim objz2 As Object = ListView1.Columns.Add("")
        objz2.Text = "Désignation"
        objz2.width = ListView1.Width - 1100 / 15
        ListView1.Refresh()

        ' The Tag must be set before the form loads, because it alone chooses which loader runs.
        Select Case Me.Tag

            Case "générique"
                Bt_remplacer.visible = True
                load_liste_gen_VidalAPI()

            Case ""

            Case Else
                load_liste()

        End Select


    End Sub

    Private Sub TVS_Form3_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize


    End Sub

    ''' <summary>
    ''' Acts only in generic mode, where the replace button is visible. It compares the clicked
    ''' row's CIP with the main text of TVS_Form5's focused row, and both focused rows must exist.
    ''' </summary>
    Private Sub ListView1_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles ListView1.Click
        Dim i As Integer
        Dim cip_sel, cip_drug As String

        cip_sel = ""
        cip_drug = ""

        ' si on alanceà partir
        ' de this.tag == "générique"
        '----------- pour le generique ////////////
        If Bt_remplacer.visible Then
            ' on recupere le cip du selectionnée

            i = Me.ListView1.FocusedItem.Index
            cip_sel = Me.ListView1.Items(i).Text

            ' on recupere le cip du medicament en cours
            i = TVS_Form5.ListView1.FocusedItem.Index
            cip_drug = TVS_Form5.ListView1.Items(i).Text

            If cip_sel = cip_drug Then
                Bt_remplacer.Enabled = False
            Else
                Bt_remplacer.Enabled = True
            End If

        End If
    End Sub

	''' <summary>
	''' col is read, but the sort direction flips the same way whichever header is clicked.
	''' </summary>
	Private Sub ListView1_ColumnClick(eventSender As System.Object, eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
		Dim col As System.Windows.Forms.ColumnHeader
		col = Me.ListView1.Columns.Item(eventArgs.Column)

        If ListView1.Sorting = SortOrder.Ascending Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending

        End If


    End Sub
    Private Sub ListView1_DoubleClick(eventSender As Object, eventArgs As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click goes through the same visible-and-enabled checks as a button press before
        ' reusing the handler.
        If Bt_remplacer.Visible AndAlso Bt_remplacer.Enabled Then
            Bt_remplacer_Click(Bt_remplacer, New System.EventArgs())
        End If

    End Sub

    Private Sub StatusBar1_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs)

    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub TableLayoutPanel1_Resize(sender As Object, e As EventArgs) Handles TableLayoutPanel1.Resize

        ' Fonts are resized only when g_form_max is set, and layout is suspended so that the panel
        ' lays out once afterwards.
        If g_form_max Then
            TableLayoutPanel1.SuspendLayout()
            SIZING.Gere_Resize_police(Me, False)
            TableLayoutPanel1.ResumeLayout()
        End If
    End Sub
End Class
