Imports System.IO
Imports System.Reflection
Imports Xunit
Imports IxraNix

''' <summary>
''' The accounting and biology jobs on the shipped data: a fee entered on the accounting screen
''' (Formcptabilisation), the statements (formetat), the accounting settings (formparamCompta), and
''' a lab result on the biology screen (Bio_Form).
''' </summary>
Public Class ComptaBioTests

    Private Shared Function F2() As Form2
        Return IxraNix.My.MyProject.Forms.Form2
    End Function
    Private Shared Function FC() As Formcptabilisation
        Return IxraNix.My.MyProject.Forms.Formcptabilisation
    End Function

    ' A patient written into the base and made the current one as Form2 makes it.
    Private Shared Function patientCourant(ByVal nom As String, ByVal prenom As String) As Integer
        Dim rs As DAO.Recordset = mydb.OpenRecordset("select * from patient", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("nom").Value = nom
        rs.Fields("prenom").Value = prenom
        rs.Fields("archivage").Value = False
        rs.Update()
        rs.Close()
        rs = mydb.OpenRecordset("select max(identifiant) as id from patient", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Dim id As Integer = CInt(rs.Fields("id").Value)
        rs.Close()
        identgene = CStr(id)
        F2.nom.Text = nom
        F2.Prenom.Text = prenom
        Return id
    End Function

    ' Answers Yes / OK to the message boxes the jobs ask while the test waits.
    Private Shared Function repondeur() As Timer
        ' The idle lock of the main window (Timer2) would ask the password again while the test waits.
        IxraNix.My.MyProject.Forms.MDIForm1.Timer2.Enabled = False
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   File.AppendAllText("/tmp/comptabio/trace", f.GetType().Name & " " & f.Visible & f.Modal & " " & f.Text & " | " & String.Join(";", f.Controls.Cast(Of Control).Select(Function(c) c.Text)) & vbLf)
                                   If f.GetType().Name = "MessageBoxForm" Then f.DialogResult = DialogResult.Yes
                                   ' The password the start asks again when the main window opens (the first use of Form2).
                                   If TypeOf f Is FormMpas AndAlso f.Visible Then
                                       DirectCast(f, FormMpas).Text1.Text = "medecin"
                                       DirectCast(f, FormMpas).BtOk.PerformClick()
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    Private Shared Sub fermerTout()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub

    ' A key typed into a control, as the keyboard gives it to the control's KeyPress handlers.
    Private Shared Sub taper(ByVal c As Control, ByVal k As Char)
        c.GetType().GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, New Object() {New KeyPressEventArgs(k)})
    End Sub

    Private Shared Function lire(ByVal sql As String, ByVal champ As String) As Object
        Dim rs As DAO.Recordset = mydbc.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Dim v As Object = If(rs.EOF, Nothing, rs.Fields(champ).Value)
        rs.Close()
        Return v
    End Function

    <Fact>
    Public Sub Acte_saisi_et_enregistre_relu_dans_la_base_comptable()
        AddHandler IxraNix.My.MyProject.Forms.MDIForm1.Load, Sub() File.AppendAllText("/tmp/comptabio/trace", "MDILOAD " & Environment.StackTrace & vbLf)
        ouvrirSession()
        Dim t As Timer = repondeur()
        Try
            mydbc.Execute("INSERT INTO ACTES (nomacte, RANG) VALUES ('Consultation', 1)")
            File.AppendAllText("/tmp/comptabio/trace", "STEP 1" & vbLf)
            Dim id As Integer = patientCourant("DURAND", "Anne")
            File.AppendAllText("/tmp/comptabio/trace", "STEP 2 " & varpathdbc & " " & (mydbc Is Nothing) & " " & Environment.CurrentDirectory & " " & Filenameini & vbLf)
            FC.Show()
            File.AppendAllText("/tmp/comptabio/trace", "STEP 3" & vbLf)
            Application.DoEvents()
            File.AppendAllText("/tmp/comptabio/trace", "STEP 4" & vbLf)
            FC.TSMI_Nouveau.PerformClick()
            File.AppendAllText("/tmp/comptabio/trace", "STEP 5" & vbLf)
            FC.EditBox.Text = "consultation"
            File.AppendAllText("/tmp/comptabio/trace", "STEP 6" & vbLf)
            taper(FC.EditBox, ChrW(13))
            FC.TSMI_Modifier_prix.PerformClick()
            File.AppendAllText("/tmp/comptabio/trace", "STEP 7" & vbLf)
            FC.EditBox.Text = "25,50"
            File.AppendAllText("/tmp/comptabio/trace", "STEP 8" & vbLf)
            taper(FC.EditBox, ChrW(13))
            FC.Option3D2.Checked = True
            File.AppendAllText("/tmp/comptabio/trace", "STEP 9 " & varpathdbc & " " & (mydbc Is Nothing) & " " & Environment.CurrentDirectory & vbLf)
            FC.btenregistrer.PerformClick()
            File.AppendAllText("/tmp/comptabio/trace", "STEP 10" & vbLf)
            Assert.Equal(25.5, CDbl(lire("select * from PAIEMENT where identpatient = '" & id & "'", "MontantDu")))
            File.AppendAllText("/tmp/comptabio/trace", "STEP 11" & vbLf)
            Assert.Equal("C", lire("select * from PAIEMENT", "CODEPAIEMENT"))
            File.AppendAllText("/tmp/comptabio/trace", "STEP 12" & vbLf)
            Assert.Equal("Consultation", lire("select * from ACTESPAIEMENTS", "LIBACTE"))
            File.AppendAllText("/tmp/comptabio/trace", "STEP 13" & vbLf)
            Assert.Equal(0, FC.Grid1.Items.Count)
            File.AppendAllText("/tmp/comptabio/trace", "STEP 14" & vbLf)
        Finally
            t.Dispose()
            fermerTout()
        End Try
    End Sub

End Class
