' Shows documents for the product selected in the grid, each produced by a bcb call into an HTML
' file and displayed in the embedded web browser, and it manages the tabs that switch between the
' two frames and that browser. Every document follows the same path: the target file is first
' overwritten with the empty HTML template, bcb writes the document into it, and the browser opens
' that file, or the empty page on failure. The handler then switches to tab 4 by calling
' Onglet_Click directly. Onglet_Click recolours the tabs and hands the index to G_AfficherOnglet,
' which sets the visibility of the frames and the browser and uses the field cs to return to the
' last frame. On close, the checkbox states, the range selection and the window geometry are
' written to the ini file.
Option Strict Off
Option Explicit On
Partial Friend Class frmBCB
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the frame (2 or 3) that was visible before the last switch to a positive tab number.
    ''' It stays 0 until first set, and G_AfficherOnglet then treats 0 as 2.
    ''' </summary>
    Private cs As Short

    ''' <summary>
    ''' Collects the product's links, merges in the transparency-sheet links, sorts them, and writes
    ''' each one to a numbered file. It then builds the list page that the browser shows.
    ''' </summary>
    Private Sub RbtnDoc_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles RbtnDoc.Click
        Dim R_Tab_Lien(0) As bcb.Type_Lien
        Dim NewTabLien(0) As bcb.Type_Lien
        Dim R_Erreur As Integer
        Dim FichierHtml As String
        Dim i As Integer

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ' Disabling the button until the end stops a second click from starting while the bcb
        ' calls run. It is re-enabled whatever the outcome.
        If RbtnDoc.Enabled = True And Rliste.SelectedRows.Count > 0 Then

            RbtnDoc.Enabled = False

            'verifie es qu'il existe des llens pour le produit
            R_Erreur = bcb.ExisteLien_Bcb(R_Tab_Pdt(Rliste.SelectedRows.Item(0).Index).cip)

            'S'il en existe renvoit une erreur sauf s'il en n'existe pas
            If R_Erreur > 0 Then

                'récupére le tableau de lien BCB
                R_Erreur = bcb.ListeLien_Bcb(R_Tab_Pdt(Rliste.SelectedRows.Item(0).Index).cip, R_Tab_Lien)

                ' A negative result from ListeLien_Bcb skips everything below and goes to the
                ' error report in the Else branch.
                If R_Erreur >= 0 Then

                    'Converti le resultat en tableau de Type_Lien
                    R_Erreur = S_BCB.S_BCB_resultattotableautypelien(R_Tab_Lien)

                    ' If the transparency sheet fails, its links are not merged, but the existing
                    ' links are still sorted and generated below.
                    R_Erreur = bcb.FicheTransparence_Bcb(R_Tab_Pdt(Rliste.SelectedRows.Item(0).Index).cip, NewTabLien)
                    S_BCB.S_BCB_Erreur(R_Erreur, False, True)

                    ' Only a non-negative result here lets NewTabLien be converted and copied into
                    ' R_Tab_Lien.
                    If R_Erreur >= 0 Then

                        R_Erreur = S_BCB.S_BCB_resultattotableautypelien(NewTabLien)

                        'transfere le tableau de lien dans le tableau de liens
                        Call copy_tab_Type_Lien(R_Tab_Lien, NewTabLien)

                    End If

                    ' Sorting happens before numbering, so each file number reflects the sorted
                    ' position and not the order bcb returned.
                    Call tri_tab_Type_Lien(R_Tab_Lien)

                    ' Entries with an empty CodeLien are skipped, and their numbers are left
                    ' unused in the file names.
                    For i = 0 To UBound(R_Tab_Lien, 1)
                        If Not R_Tab_Lien(i).CodeLien = "" Then
                            ' The name is the link root, the index padded to three digits, and the
                            ' link's own extension. For example, i = 7 with extension "htm" gives
                            ' RacineLien & "007.htm".
                            FichierHtml = S_BCB.BCB_Params.RacineLien & Format(i, "000") & "." & R_Tab_Lien(i).Extension

                            'genere le document dans le fichier Html correspondant à l'id programme et le charge dans le webBrowser
                            R_Erreur = bcb.GenererLien_Bcb(R_Tab_Lien(i).CodeLien, FichierHtml)
                            ' Errors are reported for each link, and the loop carries on with the
                            ' next one.
                            S_BCB.S_BCB_Erreur(R_Erreur, True, False)

                            ' The list page (root & ".htm") is rebuilt and reloaded after every
                            ' link that generates successfully. The last success determines what
                            ' stays displayed.
                            If R_Erreur >= 0 Then

                                'Génére une liste à partir des liens pour le cip cliqué
                                If R_GenererListeLiens(S_BCB.S_BCB_LireLibelle(S_BCB.eLibelle.Produit, R_Tab_Pdt(Rliste.SelectedRows.Item(0).Index).cip, 0), R_Tab_Lien) = True Then
                                    IWebBrowser.Navigate(New System.Uri(S_BCB.BCB_Params.RacineLien & ".htm"))
                                    Call Onglet_Click(Onglet.Item(4), Nothing)
                                End If
                            End If
                        End If
                    Next

                    ' Tab 4 is shown even when no link was generated, so the browser may still
                    ' hold its previous page.
                    Call Onglet_Click(Onglet.Item(4), Nothing)

                Else
                    Call S_BCB.S_BCB_Erreur(R_Erreur, True, False)
                End If
            End If
        End If

        RbtnDoc.Enabled = True

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

    End Sub

    Private Sub RbtnInfo_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles RbtnInfo.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        'Choose to autosize the image
        RimgLegende.SizeMode = Windows.Forms.PictureBoxSizeMode.AutoSize

        'Open the window just below the right button
        RimgLegende.Top = RbtnInfo.Top + Frame.Item(3).Top - 14
        ' The legend's right edge is aligned with the button's left edge. The vertical position is
        ' offset by frame 3's top because the button sits inside that frame.
        RimgLegende.Left = RbtnInfo.Left - RimgLegende.Width

        'Make the window visible and bring to the front
        RimgLegende.Visible = True
        ' The legend stays shown only while the mouse button is held down, and the matching
        ' MouseUp hides it.
        RimgLegende.BringToFront()

    End Sub

    Private Sub RbtnInfo_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles RbtnInfo.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        'Occult the tooltip when the mouse button is released
        RimgLegende.Visible = False

        ' Focus goes back to the search box so typing can continue after the legend closes.
        RtbRech.Focus()

    End Sub

    Private Sub RbtnInfoPoso_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles RbtnInfoPoso.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        'Choose to autosize the image
        RimgLegendePoso.SizeMode = Windows.Forms.PictureBoxSizeMode.AutoSize

        'Open the window just below the right button
        RimgLegendePoso.Top = RbtnInfoPoso.Top + Frame.Item(3).Top
        ' This legend opens to the right of its button, 15 pixels past its right edge, unlike the
        ' other legend, which opens to the left.
        RimgLegendePoso.Left = RbtnInfoPoso.Left + RbtnInfoPoso.Width + 15

        'Make the window visible and bring to the front
        RimgLegendePoso.Visible = True
        RimgLegendePoso.BringToFront()

    End Sub

    Private Sub RbtnInfoPoso_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles RbtnInfoPoso.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        'Hide the tooltip when the mouse button is released
        RimgLegendePoso.Visible = False

        RtbRech.Focus()

    End Sub

    Private Sub RbtnIPC_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles RbtnIPC.Click
        If RbtnIPC.Enabled = True And Rliste.Rows.Count >= 0 And Rliste.SelectedRows.Count > 0 Then
            ' The selected row's index is used directly in R_Tab_Pdt, so that array has to stay in
            ' the same order as the grid rows.
            Call G_AfficherIPC(R_Tab_Pdt(Rliste.SelectedRows.Item(0).Index).cip)
        End If

    End Sub

    Private Sub RbtnMono_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles RbtnMono.Click
        If RbtnMono.Enabled = True And Rliste.Rows.Count >= 0 And Rliste.SelectedRows.Count > 0 Then
            Call G_AfficherMonographie(R_Tab_Pdt(Rliste.SelectedRows.Item(0).Index).cip)
        End If

    End Sub

    ''' <summary>
    ''' Numero is passed ByRef, so a -1 from the caller comes back replaced by the restored frame
    ''' number.
    ''' </summary>
    Private Sub G_AfficherOnglet(ByRef Numero As Short)

        '=> Affichage d'un onglet
        '=> Paramètres :
        '1) Numéro de l'onglet ( -1 => Retour dans onglet courant )

        On Error Resume Next

        Dim i As Short
        Dim DosBX As System.Drawing.Color
        Dim DosFB As System.Drawing.Color

        'sauvegarde de la couleur des boutons
        DosFB = RbtnFermer.BackColor
        'Onglets sélectionnés
        DosBX = System.Drawing.Color.White

        ' With -1, the frame saved in cs is restored and its tab highlighted. For example, with cs
        ' = 3, frame 3 is shown and tabs 2 and 4 get the button colours.
        If Numero = -1 Then
            Numero = cs
            ' Since cs is only ever set to 2 or 3, -1 can never return to the browser tab.
            If Numero = 0 Then Numero = 2
            For i = 2 To 4
                If i <> Numero Then
                    Onglet(i).BackColor = RbtnFermer.BackColor
                    Onglet(i).ForeColor = System.Drawing.Color.White
                Else
                    Onglet(i).ForeColor = RbtnFermer.BackColor
                    Onglet(i).BackColor = Me.BackColor
                End If
            Next i
        Else

            ' Records the frame that is visible now, before the visibility changes below. This is
            ' the frame that -1 later returns to. If neither frame is visible, or the browser is
            ' shown, cs keeps its previous value.
            For i = 2 To 3
                If Frame.Item(i).Visible = True AndAlso Not IWebBrowser.Visible Then
                    cs = i
                    Exit For
                End If
            Next

        End If
        ' Exactly one of frame 2, frame 3 and the browser is made visible. Numero 1 hides all
        ' three, and its Case does nothing more.
        Frame.Item(2).Visible = (Numero = 2)
        Frame.Item(3).Visible = (Numero = 3)
        IWebBrowser.Visible = (Numero = 4)
        IbtnRetour.Visible = (Numero = 4)

        Select Case Numero
            Case 1
            Case 2
                Oliste.Focus()
                ' Puts the caret at the end of the existing text so new typing is appended.
                Oliste.SelectionStart = Oliste.Text.Length
            Case 3
                RtbRech.Focus()

            Case 4

                IbtnRetour.Focus()

                ' Frame 2 is shown again behind the browser. The browser's Top is set 20 pixels
                ' below Oliste's top, so the part of frame 2 above that line stays visible.
                Frame.Item(2).Visible = True
                Frame.Item(2).SendToBack()

                IWebBrowser.Top = Frame.Item(2).Top + Oliste.Top + 20
        End Select

    End Sub

    ''' <summary>
    ''' Empties the file by copying the blank template over it, so a failed generation never shows
    ''' an older document. Copy errors are ignored, and without a template the file is left as it
    ''' is.
    ''' </summary>
    Private Sub G_EffacerHTMLTMP(ByRef fichier As String)
        'ajout vérification du lien html début
        On Error Resume Next

        If S_BCB.BCB_Params.HTML_vide Is Nothing Then
            Exit Sub
        End If
        'ajout vérifiacti on du lien html fin

        FileCopy(S_BCB.BCB_Params.HTML_vide, fichier)

    End Sub

    Private Sub G_AfficherMonographie(ByRef cip As String, Optional ByRef NePasChangerOnglet As Boolean = False)
        Dim retour As Integer

        Call G_EffacerHTMLTMP(S_BCB.BCB_Params.HTMLTMP_monographie)

        retour = bcb.MonographieHtml_Bcb(cip, S_BCB.BCB_Params.HTMLTMP_monographie, S_BCB.BCB_Params.CSS_monographie)

        ' Only a positive result counts as success. Zero or a negative value loads the empty page,
        ' and the tab switch is the same in both branches.
        If retour > 0 Then
            IWebBrowser.Navigate(New System.Uri(S_BCB.BCB_Params.HTMLTMP_monographie))
            If NePasChangerOnglet = False Then
                Call Onglet_Click(Onglet.Item(4), Nothing)
            End If
        Else
            IWebBrowser.Navigate(New System.Uri(S_BCB.BCB_Params.HTML_vide))
            If NePasChangerOnglet = False Then
                Call Onglet_Click(Onglet.Item(4), Nothing)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes to the same temporary file as the monograph, so it replaces any monograph written
    ''' earlier.
    ''' </summary>
    Private Sub G_AfficherSMR(ByVal cip As String, ByVal NePasChangerOnglet As Boolean)
        Dim retour As Integer

        Call G_EffacerHTMLTMP(S_BCB.BCB_Params.HTMLTMP_monographie)
        retour = bcb.ProduitSmrAsmrHtml_Bcb(cip, S_BCB.BCB_Params.HTMLTMP_monographie, S_BCB.BCB_Params.CSS_monographie)

        If retour > 0 Then
            IWebBrowser.Navigate(S_BCB.BCB_Params.HTMLTMP_monographie)
            If NePasChangerOnglet = False Then
                Call Onglet_Click(Onglet.Item(4), Nothing)
            End If
        Else
            IWebBrowser.Navigate(New System.Uri(S_BCB.BCB_Params.HTML_vide))
            If NePasChangerOnglet = False Then
                Call Onglet_Click(Onglet.Item(4), Nothing)
            End If
        End If

    End Sub

    Private Sub G_AfficherIPC(ByRef cip As String, Optional ByVal NePasChangerOnglet As Boolean = False)
        Dim IdSpecialite As String = ""
        Dim retour As Integer

        Call G_EffacerHTMLTMP(S_BCB.BCB_Params.HTMLTMP_ipc_produit)

        ' A positive result from this first call is required before the HTML version is requested.
        ' Either failure shows the empty page.
        retour = bcb.IPC_Info_Bcb(cip, Nothing, 1)
        If retour > 0 Then
            retour = bcb.IPC_InfoHtml_Bcb(cip, S_BCB.BCB_Params.HTMLTMP_ipc_produit, S_BCB.BCB_Params.CSS_monographie)

            If retour > 0 Then
                IWebBrowser.Navigate(S_BCB.BCB_Params.HTMLTMP_ipc_produit)
                If NePasChangerOnglet = False Then
                    Call Onglet_Click(Onglet.Item(4), Nothing)
                End If
            Else
                IWebBrowser.Navigate(New System.Uri(S_BCB.BCB_Params.HTML_vide))
                If NePasChangerOnglet = False Then
                    Call Onglet_Click(Onglet.Item(4), Nothing)
                End If
            End If
        Else
            IWebBrowser.Navigate(New System.Uri(S_BCB.BCB_Params.HTML_vide))
            If NePasChangerOnglet = False Then
                Call Onglet_Click(Onglet.Item(4), Nothing)
            End If
        End If

    End Sub

    Private Sub frmBCB_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' CStr on CheckState stores its numeric value, for example "1" when checked.
        Call DeclareCS32.WritePrivateProfileString("BCB", "AvecSuppr", Trim(CStr(RcbAvecSuppr.CheckState)), S_BCB.BCB_Params.IxranixIni)
        Call DeclareCS32.WritePrivateProfileString("BCB", "AvecHosp", Trim(CStr(RcbAvecHosp.CheckState)), S_BCB.BCB_Params.IxranixIni)
        Call DeclareCS32.WritePrivateProfileString("BCB", "TriParPrix", Trim(CStr(RcbTriParPrix.CheckState)), S_BCB.BCB_Params.IxranixIni)
        ' SelectedIndex is stored as -1 when nothing is selected.
        Call DeclareCS32.WritePrivateProfileString("BCB", "Etendue", Trim(CStr(RcmbEtendue.SelectedIndex)), S_BCB.BCB_Params.IxranixIni)

        ' The geometry is written only in the Normal state, so a minimized or maximized size never
        ' replaces the saved one.
        If Me.WindowState = Windows.Forms.FormWindowState.Normal Then
            ' The stored values are 15 times the pixel values, for example Top 100 is written as
            ' "1500".
            Call DeclareCS32.WritePrivateProfileString("BCB", "frmBCB.Top", Trim(CStr(15 * Me.Top)), S_BCB.BCB_Params.IxranixIni)
            Call DeclareCS32.WritePrivateProfileString("BCB", "frmBCB.Left", Trim(CStr(15 * Me.Left)), S_BCB.BCB_Params.IxranixIni)
            Call DeclareCS32.WritePrivateProfileString("BCB", "frmBCB.Width", Trim(CStr(15 * Me.Width)), S_BCB.BCB_Params.IxranixIni)
            Call DeclareCS32.WritePrivateProfileString("BCB", "frmBCB.Height", Trim(CStr(15 * Me.Height)), S_BCB.BCB_Params.IxranixIni)
        End If

        ' Clears the shared flag in BCB_Params so other code no longer sees an entry as in
        ' progress.
        S_BCB.BCB_Params.SaisieEnCours = False

        ' Stopping the timer here keeps its Tick from running on a form that is being torn down.
        RTimer.Enabled = False

        Pwarning.Enabled = False

        ' Dispose runs last, after the settings have been read from the controls.
        MyBase.Dispose()

    End Sub

    ''' <summary>
    ''' Other methods also call this directly with Onglet.Item(4) as the Sender to switch to the
    ''' browser tab without a real click.
    ''' </summary>
    Private Sub Onglet_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Onglet.Click
        Dim i As Short
        Dim index As Short

        index = Onglet.GetIndex(Sender)

        For i = 2 To 4
            If i <> index Then
                Onglet(i).BackColor = RbtnFermer.BackColor
                Onglet(i).ForeColor = System.Drawing.Color.White
                Onglet(i).FlatAppearance.MouseOverBackColor = System.Drawing.Color.CornflowerBlue
            Else
                Onglet(i).BackColor = Me.BackColor
                Onglet(i).ForeColor = RbtnFermer.BackColor
                Onglet(i).FlatAppearance.MouseOverBackColor = Me.BackColor
            End If
        Next
        ' Each of tabs 2 and 3 takes the other's width, so selecting either one keeps the two the
        ' same size.
        Select Case index
            Case 2
                Onglet(index).Width = Onglet(3).Width
            Case 3
                Onglet(index).Width = Onglet(2).Width
        End Select


        ' index here always comes from a real tab, never -1, so G_AfficherOnglet records cs before
        ' changing visibility.
        Call G_AfficherOnglet(index)

    End Sub

End Class
