' Handles the dictionary search form's list view and window events. Clicking a column header
' re-sorts the list, double-clicking a row acts as pressing the add button, and resizing the list
' refits its first two columns. Layout resizes rescale fonts only when the form's size actually
' changes, and closing the form stores its geometry and back color.
Partial Friend Class S_RechercheDictionnaire
    Inherits System.Windows.Forms.Form

    Public Enum categorieDictionnaire
        Pathologie
        Allergie
    End Enum

    Public Enum modeDictionnaire
        Patient = 1
        Ordonnance = 2
        LigneOrdonnance = 3

        majVSM = 4

        RechercheDeNomenclature = 5

    End Enum

    Private Sub ListeRecherche_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListeRecherche.ColumnClick
        If g_col <> e.Column Then
            g_col = e.Column
        End If
        ' g_sort flips on every header click, whatever the column: 1 becomes 2 and sorts
        ' descending, any other value becomes 1 and sorts ascending, so a first click on a new
        ' column can sort descending.
        If g_sort = 1 Then
            g_sort = 2
            ListeRecherche.ListViewItemSorter = New ListViewItemComparer(e.Column, SortOrder.Descending)
        Else
            g_sort = 1
            ListeRecherche.ListViewItemSorter = New ListViewItemComparer(e.Column, SortOrder.Ascending)
        End If
    End Sub

    Private Sub ListeRecherche_DoubleClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListeRecherche.DoubleClick
        btnAjouter.PerformClick()
    End Sub

    Private Sub ListeRecherche_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListeRecherche.SizeChanged
        If ListeRecherche.Columns.Count > 0 Then
            ' The first column takes what remains after reserving 230 pixels; a 600-pixel list
            ' gives it 370.
            ListeRecherche.Columns(0).Width = ListeRecherche.Width - 140 - 90
            ListeRecherche.Columns(1).Width = 70
        End If
    End Sub

    Private Sub S_RechercheDictionnaire_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' The back color is stored in OLE form together with the size, position and window state.
        Call SaveDel.savesize(Me.Width, _
                           Me.Height, _
                           Me.Top, _
                           Me.Left, _
                           Me.WindowState, _
                           ColorTranslator.ToOle(Me.BackColor), _
                           "BCB_recherche_AnteStruct")
    End Sub


    Private Sub S_RechercheDictionnaire_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

    End Sub

    Private Sub TableLayoutPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TLP2.Resize
        If MDIForm1.WindowState = FormWindowState.Minimized Then Exit Sub

        If enresize = True Then Exit Sub
        ' Tag caches the last handled size as "height,width", so a 400 by 600 form stores
        ' "400,600" and fonts are rescaled only when that text changes.
        If Me.Tag <> (CStr(Me.Height) + "," + CStr(Me.Width)) Then
            Me.Tag = CStr(Me.Height) + "," + CStr(Me.Width)

            Call Gere_Resize_police(Me, False)

        End If
    End Sub

#Region "Evènements liés aux boutons fonctions "
    Private Sub btnEnregistrer_Click_1()

    End Sub
#End Region
  End Class
