''' <summary>
''' The biology report: the exam shown in Bio_Form (patient, date, title, laboratory, its lines with their
''' reference ranges and comments), to read, print (SSCommand1) or send straight to the printer (Btdirectprint).
''' From the biology settings it only shows the report's layout.
''' </summary>
Friend Class bio_rapport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A copy of RichTextBox1's lines, taken by imprimer, that PrintPage reads page after page.
    ''' </summary>
    Private lignesAImprimer As New List(Of String)
    ''' <summary>
    ''' Index of the next line to draw; it carries over between PrintPage calls, so each page
    ''' resumes where the last one stopped.
    ''' </summary>
    Private lignePrinted As Integer

    Private Sub bio_rapport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim t As New System.Text.StringBuilder
        t.AppendLine("Examen de biologie")
        ' When Bio_Form is not open, only the heading line is shown.
        If My.Application.OpenForms("Bio_Form") IsNot Nothing Then
            With Bio_Form
                t.AppendLine(Trim(.LblNom.Text & " " & .LblPrenom.Text))
                t.AppendLine(.CmbLibelEx.Text & "    " & .CmbDate.Text)
                If .CmbOldLabo.Text <> "" Then t.AppendLine("Laboratoire : " & .CmbOldLabo.Text)
                t.AppendLine()
                For Each item As ListViewItem In .FisiOldPresc.Items
                    Dim ligne As String = item.Text
                    ' SubItems(0) is the item itself, so each Count test checks that the subitem
                    ' it reads exists; the range is added when either bound is filled.
                    If item.SubItems.Count > 2 Then ligne = ligne & " : " & item.SubItems(1).Text & " " & item.SubItems(2).Text
                    If item.SubItems.Count > 4 AndAlso (item.SubItems(3).Text <> "" Or item.SubItems(4).Text <> "") Then ligne = ligne & "   (" & item.SubItems(3).Text & " - " & item.SubItems(4).Text & ")"
                    If item.SubItems.Count > 5 AndAlso item.SubItems(5).Text <> "" Then ligne = ligne & "   " & item.SubItems(5).Text
                    t.AppendLine(ligne)
                Next
                If .TxtComGenOld.Text <> "" Then
                    t.AppendLine()
                    t.AppendLine(.TxtComGenOld.Text)
                End If
            End With
        End If
        RichTextBox1.Text = t.ToString()
    End Sub

    Private Sub imprimer()
        ' Resetting the index here lets a second print start again from the first line.
        lignesAImprimer = New List(Of String)(RichTextBox1.Lines)
        lignePrinted = 0
        PrintDocument1.Print()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim y As Single = e.MarginBounds.Top
        Dim h As Single = RichTextBox1.Font.GetHeight(e.Graphics)
        ' A line is drawn only if it fits above the bottom margin: with a 900-unit margin height
        ' and 18-unit lines, 50 lines fit per page.
        Do While lignePrinted < lignesAImprimer.Count And y + h <= e.MarginBounds.Bottom
            e.Graphics.DrawString(lignesAImprimer(lignePrinted), RichTextBox1.Font, System.Drawing.Brushes.Black, e.MarginBounds.Left, y)
            y = y + h
            lignePrinted = lignePrinted + 1
        Loop
        ' True makes PrintDocument raise PrintPage again for the next page.
        e.HasMorePages = lignePrinted < lignesAImprimer.Count
    End Sub

    ' Imprimer: through the print dialog.
    Private Sub SSCommand1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SSCommand1.Click
        ' Linking the document first lets the printer chosen in the dialog apply to
        ' PrintDocument1.
        PrintDialog1.Document = PrintDocument1
        If PrintDialog1.ShowDialog() = DialogResult.OK Then imprimer()
    End Sub

    ' Straight to the default printer.
    Private Sub Btdirectprint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btdirectprint.Click
        imprimer()
    End Sub

    Private Sub SSCommand2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SSCommand2.Click
        Me.Close()
    End Sub
End Class
