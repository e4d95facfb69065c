''' <summary>
''' Shows text in a rich text box and keeps its window size between sessions. A button writes the
''' text to a file and passes that path, with the window handle, to executefichier.
''' </summary>
Public Class FormVisuEprescription

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Each click overwrites the same fixed path, because StreamWriter opens the file without
        ' append.
        Dim MyFile As New System.IO.StreamWriter("c:\temp\MyTest1.txt")

        MyFile.WriteLine(RichTextBox1.Text)
        MyFile.Close()
        executefichier("", "c:\temp\MyTest1.txt", Val(CStr(Me.Handle.ToInt32)))
    End Sub

    Private Sub FormVisuEprescription_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        savesize(Me.Width, Me.Height, Me.Top, Me.Left, Me.WindowState, ColorTranslator.ToOle(Me.BackColor), Me.Name)
        MyBase.Dispose()
    End Sub

    Private Sub FormVisuEprescription_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadsizeform(Me, Me.Name)
    End Sub

    Private Sub TableLayoutPanel1_Resize(sender As Object, e As EventArgs) Handles TableLayoutPanel1.Resize
        ' Suspending layout lets Gere_Resize_police change the fonts without the panel redoing its
        ' layout after each change.
        TableLayoutPanel1.SuspendLayout()
        Gere_Resize_police(Me, False)
        TableLayoutPanel1.ResumeLayout()


    End Sub
End Class
