' Asks for the weight and height of the patient when the chosen posology is given per kg or per
' m². Label3 tells why; the values go into BCB_Patient and mark PoidsOuTailleModifies.
Friend Class frmBCBPoidsTaille
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the two boxes from the stored weight and height on load, and on OK parses them back,
    ''' writing them and raising the flag only when either value changed.
    ''' </summary>
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents tbPoids As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents tbTaille As System.Windows.Forms.TextBox
    Public WithEvents BTok As System.Windows.Forms.Button
    Public WithEvents BTannuler As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Enter acts as OK and Escape as Cancel, which closes without writing anything.
        Me.AcceptButton = BTok
        Me.CancelButton = BTannuler
    End Sub

    Private Sub frmBCBPoidsTaille_Load(sender As Object, e As EventArgs) Handles Me.Load
        centerform(Me)
        ' Zero counts as unknown, so it shows as an empty box.
        tbPoids.Text = IIf(S_BCB.BCB_Patient.poidsKg > 0, CStr(S_BCB.BCB_Patient.poidsKg), "")
        tbTaille.Text = IIf(S_BCB.BCB_Patient.tailleCm > 0, CStr(S_BCB.BCB_Patient.tailleCm), "")
    End Sub

    Private Sub BTok_Click(sender As Object, e As EventArgs) Handles BTok.Click
        ' Commas become dots so Val reads "72,5" as 72.5; empty or non-numeric text gives 0.
        Dim poids As Single = CSng(Val(Replace(tbPoids.Text, ",", ".")))
        Dim taille As Single = CSng(Val(Replace(tbTaille.Text, ",", ".")))
        ' The flag is only ever set here, never cleared.
        If poids <> S_BCB.BCB_Patient.poidsKg Or taille <> S_BCB.BCB_Patient.tailleCm Then
            S_BCB.BCB_Patient.poidsKg = poids
            S_BCB.BCB_Patient.tailleCm = taille
            S_BCB.BCB_Params.PoidsOuTailleModifies = True
        End If
        Me.Close()
    End Sub

    Private Sub BTannuler_Click(sender As Object, e As EventArgs) Handles BTannuler.Click
        Me.Close()
    End Sub

End Class
