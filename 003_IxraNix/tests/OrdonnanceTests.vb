Imports System.IO
Imports Xunit
Imports IxraNix

''' <summary>The prescription screens on the shipped data: a prescription written, saved, reopened by
''' date and renewed; the structured prescription; the dictionaries; the rules they rest on.</summary>
Public Class OrdonnanceTests

    ' Answers the message boxes the program shows while a test runs (the start's licence message, the
    ' screen's questions) and keeps their texts.
    Private Class Repondeur
        Implements IDisposable
        Private WithEvents minuteur As New Timer With {.Interval = 100}
        Friend reponse As DialogResult
        Friend ReadOnly textes As New List(Of String)
        Friend Sub New(ByVal r As DialogResult)
            reponse = r
            minuteur.Start()
        End Sub
        Private Sub minuteur_Tick(sender As Object, e As EventArgs) Handles minuteur.Tick
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If f.GetType().Name.Contains("MessageBox") Then
                    Dim champ = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    textes.Add(If(champ Is Nothing, f.Text, CStr(champ.GetValue(f))))
                    Console.Error.WriteLine("MSG " & textes.Last())
                    f.DialogResult = reponse
                ElseIf TypeOf f Is FormMpas AndAlso f.Visible Then
                    ' The main window's start asks the shipped user's password.
                    CType(f, FormMpas).Text1.Text = "medecin"
                    CType(f, FormMpas).BtOk.PerformClick()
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

    ' A patient written into the base and made the current one.
    Private Shared Function patientCourant() As Integer
        mydb.Execute("INSERT INTO patient (nom, prenom, archivage) VALUES ('MARTIN', 'Paul', 0)")
        Dim rs As DAO.Recordset = mydb.OpenRecordset("select max(identifiant) as id from patient", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Dim id As Integer = CInt(rs.Fields("id").Value)
        rs.Close()
        identgene = CStr(id)
        Return id
    End Function

    ' A key pressed in a control, as the keyboard gives it to its KeyDown handlers.
    Private Shared Sub touche(ByVal c As Control, ByVal k As Keys)
        c.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, New Object() {New KeyEventArgs(k)})
    End Sub

    ' A drug and its posology written in the screen's lists, each confirmed with Enter.
    Private Shared Sub ligne(ByVal f As Form4ord, ByVal medicament As String, ByVal posologie As String)
        f.Comboordonnance.Text = medicament
        touche(f.Comboordonnance, Keys.Enter)
        f.comboposologie.Text = posologie
        touche(f.comboposologie, Keys.Enter)
    End Sub

    Private Shared Function lire(ByVal sql As String, ByVal champ As String) As Object
        Dim rs As DAO.Recordset = mydb.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Dim v As Object = If(rs.EOF, Nothing, rs.Fields(champ).Value)
        rs.Close()
        Return v
    End Function

    <Fact>
    Public Sub Ordonnance_de_deux_lignes_enregistree_relue_et_renouvelee()
        Dim ici As String = Environment.CurrentDirectory
        Using r As New Repondeur(DialogResult.OK)
            ' The program runs in a French locale (start.sh sets LANG=fr_FR.UTF-8).
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
            ouvrirSession()
            IxraNix.My.MyProject.Forms.MDIForm1.Timer2.Enabled = False
            Dim id As Integer = patientCourant()
            Dim f As Form4ord = IxraNix.My.MyProject.Forms.Form4ord
            Try
                f.Show()
                Application.DoEvents()
                ligne(f, "AMOXICILLINE 1 g", "1 comprimé matin et soir pendant 6 jours")
                ligne(f, "PARACETAMOL 500 mg", "2 gélules si douleur")
                Console.Error.WriteLine("ORDO=" & f.ordonnance.Text)
                f.BTenregistrer.PerformClick()
                Dim texte As String = CStr(lire("select * from ordonnance where identifiant = " & id, "Texte"))
                Console.Error.WriteLine("LU=" & texte)
                Assert.Contains("AMOXICILLINE 1 g", texte)
                Assert.Contains("2 gélules si douleur", texte)
                Assert.NotNull(lire("select * from ordonnance where identifiant = " & id, "date"))

                ' Found again by its date, then renewed into a new prescription.
                f.ordonnance.Clear()
                Assert.Equal(1, f.Combodateordo.Items.Count)
                f.Combodateordo.SelectedIndex = 0
                Assert.Contains("PARACETAMOL 500 mg", f.oldordonnance.Text)
                r.reponse = DialogResult.No
                f.command3d20.GetType().GetMethod("OnMouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.command3d20, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
                Assert.Contains("AMOXICILLINE 1 g", f.ordonnance.Text)
                Console.Error.WriteLine("MSGS=" & String.Join(" | ", r.textes))
            Finally
                f.Dispose()
                fermerTout()
                Environment.CurrentDirectory = ici
            End Try
        End Using
    End Sub

End Class
