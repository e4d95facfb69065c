Imports System.IO
Imports Xunit
Imports IxraNix

''' <summary>
''' The settings screens on the shipped data: each screen's save writes what it shows (ini keys,
''' tables) and the screen reads it again; the users and their rights; the configurable objects.
''' </summary>
Public Class ParametresTests

    ' Answers the program's message boxes (MsgBox) with the given answer while the test runs; the titles seen are kept.
    Private Class Repondeur
        Implements IDisposable
        Private WithEvents minuteur As New Timer With {.Interval = 100}
        Private ReadOnly reponse As DialogResult
        Friend ReadOnly titres As New List(Of String)
        Friend Sub New(ByVal r As DialogResult)
            reponse = r
            minuteur.Start()
        End Sub
        Private Sub minuteur_Tick(sender As Object, e As EventArgs) Handles minuteur.Tick
            Console.Error.WriteLine("TICK " & String.Join(",", Application.OpenForms.Cast(Of Form)().Select(Function(x) x.GetType().Name)) & " active=" & If(Form.ActiveForm Is Nothing, "-", Form.ActiveForm.GetType().Name))
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If f.GetType().Name.Contains("MessageBox") Then
                    Dim champ = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    titres.Add(f.Text & ":" & If(champ Is Nothing, "", CStr(champ.GetValue(f))))
                    f.DialogResult = reponse
                End If
            Next
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            minuteur.Dispose()
        End Sub
    End Class

    Private Shared Sub fermerTout()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub

    Private Shared Function valeur(ByVal sql As String, ByVal champ As String) As Object
        Dim rs As DAO.Recordset = mydb.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Try
            If rs.EOF Then Return Nothing
            Return rs.Fields(champ).Value
        Finally
            rs.Close()
        End Try
    End Function

    Private Shared ReadOnly Property Fm As IxraNix.My.MyProject.MyForms
        Get
            Return IxraNix.My.MyProject.Forms
        End Get
    End Property

    <Fact>
    Public Sub Proprietes_enregistrees_a_la_fermeture_et_relues()
        ouvrirSession()
        Try
            Using r As New Repondeur(DialogResult.Yes)
                AddHandler Application.ThreadException, Sub(o, ev) Console.Error.WriteLine("THREXC " & ev.Exception.ToString())
                Dim essai As New Formparamprop
                Console.Error.WriteLine("ENNEW=" & essai.Combo_type_image.Items.Count & " " & essai.UpDownDelai.Maximum & " " & essai.Combo_type_image.Enabled & " " & essai.Combo_type_image.Parent.Name & " " & essai.Combo_type_image.Parent.Enabled)
                Console.Error.WriteLine("EN=" & Fm.Formparamprop.Combo_type_image.Enabled & " sel=" & Fm.Formparamprop.Combo_type_image.SelectedIndex)
                Try
                    Fm.Formparamprop.Show()
                Catch ex As Exception
                    Console.Error.WriteLine("EXC " & ex.ToString())
                End Try
                Console.Error.WriteLine("VIS=" & Fm.Formparamprop.Visible)
                Fm.Formparamprop.G_Check1.CheckState = CheckState.Checked
                Fm.Formparamprop.E_Check2.CheckState = CheckState.Unchecked
                Console.Error.WriteLine("TAG=" & CStr(Fm.Formparamprop.btOK.Tag) & " ini=" & Filenameini & " appn=" & appnameini)
                Console.Error.WriteLine("MSG=" & CStr(MsgBox("essai", MsgBoxStyle.YesNo, "titre")))
                Fm.Formparamprop.Close()
                Console.Error.WriteLine("DISP=" & Fm.Formparamprop.IsDisposed & " vis=" & Fm.Formparamprop.Visible)
                Console.Error.WriteLine("TITRES=" & String.Join(" | ", r.titres))
            End Using
            Assert.Equal("yes", lireIni("option", "savesize"))
            Assert.Equal("no", lireIni("option", "statusbar"))
            Fm.Formparamprop.Show()
            Console.Error.WriteLine("VIS2=" & Fm.Formparamprop.Visible)
            Assert.Equal(CheckState.Checked, Fm.Formparamprop.G_Check1.CheckState)
            Assert.Equal(CheckState.Unchecked, Fm.Formparamprop.E_Check2.CheckState)
        Finally
            fermerTout()
        End Try
    End Sub

End Class
