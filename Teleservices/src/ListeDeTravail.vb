''' <summary>
''' The work list: the messages received for the practice (HPRIM/MSSanté), newest first, as the
''' program's patient record lists them. A double click opens the message; the buttons integrate the chosen
''' message into the patient record, mark it read or delete it.
''' </summary>
Public Class ListeDeTravail
    Inherits System.Windows.Forms.UserControl

    Private WithEvents lvMessages As New ListView
    Private WithEvents cbNonLus As New CheckBox
    Private WithEvents btActualiser As New Button
    Private WithEvents btIntegrer As New Button
    Private WithEvents btMarquerLu As New Button
    Private WithEvents btSupprimer As New Button
    ''' <summary>
    ''' Holds the list from the last load. Each ListView row's Tag points at one of these entries,
    ''' and a failed load leaves an empty list rather than Nothing.
    ''' </summary>
    Private messages As New List(Of infosMessage)

    Public Sub New()
        cbNonLus.Text = "Non lus seulement"
        cbNonLus.AutoSize = True
        cbNonLus.Location = New Point(8, 8)
        btActualiser.Text = "Actualiser"
        btActualiser.Location = New Point(160, 4)
        btIntegrer.Text = "Intégrer"
        btIntegrer.Location = New Point(250, 4)
        btMarquerLu.Text = "Marquer lu"
        btMarquerLu.Location = New Point(340, 4)
        btSupprimer.Text = "Supprimer"
        btSupprimer.Location = New Point(430, 4)
        lvMessages.View = View.Details
        lvMessages.FullRowSelect = True
        lvMessages.Location = New Point(0, 36)
        ' The list sits 36 pixels down, below the row of buttons. OnLoad and Resize also set its
        ' size so that it fills the rest of the control.
        lvMessages.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        lvMessages.Columns.Add("Date", 120)
        lvMessages.Columns.Add("Patient", 220)
        lvMessages.Columns.Add("Emetteur", 200)
        lvMessages.Columns.Add("Objet", 300)
        lvMessages.Columns.Add("Statut", 100)
        Controls.Add(cbNonLus)
        Controls.Add(btActualiser)
        Controls.AddRange(New Control() {btIntegrer, btMarquerLu, btSupprimer})
        Controls.Add(lvMessages)
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' Math.Max keeps the height at 0 when the control is less than 36 pixels tall.
        lvMessages.Size = New Size(Width, Math.Max(Height - 36, 0))
        chargerMessages()
    End Sub

    Private Sub chargerMessages()
        lvMessages.Items.Clear()
        ' With no patient-record service the list stays empty after the Clear above.
        If structures_publiques_generalesVB.teleservices_dossier_patient Is Nothing Then Exit Sub
        ' Unread messages are always asked for, read ones only while the box is unchecked, and
        ' folders not yet integrated always. The empty strings, -1 and "" mean no date, type or
        ' patient filter.
        messages = structures_publiques_generalesVB.teleservices_dossier_patient.chargerListeMessages(True, Not cbNonLus.Checked, True, "", "", -1, "")
        If messages Is Nothing Then messages = New List(Of infosMessage)
        For Each m As infosMessage In messages
            Dim item As New ListViewItem(m.dateMessage.ToString("dd/MM/yyyy HH:mm"))
            item.SubItems.Add((m.nomNaissance & " " & m.prenom).Trim())
            item.SubItems.Add(m.emetteur)
            item.SubItems.Add(m.objet)
            item.SubItems.Add(If(m.lu, "lu", "non lu"))
            ' Unread rows are shown in bold. The font is derived from the list's own font.
            If Not m.lu Then item.Font = New Font(lvMessages.Font, FontStyle.Bold)
            item.Tag = m
            lvMessages.Items.Add(item)
        Next
    End Sub

    ''' <summary>
    ''' The checkbox shares this handler, so ticking or unticking it reloads the list at once.
    ''' </summary>
    Private Sub btActualiser_Click(sender As Object, e As EventArgs) Handles btActualiser.Click, cbNonLus.CheckedChanged
        chargerMessages()
    End Sub

    Private Sub lvMessages_DoubleClick(sender As Object, e As EventArgs) Handles lvMessages.DoubleClick
        If lvMessages.SelectedItems.Count = 0 Then Exit Sub
        Dim m As infosMessage = CType(lvMessages.SelectedItems(0).Tag, infosMessage)
        ' numMess is text, so Val then CInt turns it into a number, and text that is not numeric
        ' gives 0. The message is marked read only when viewing it returns True.
        If structures_publiques_generalesVB.teleservices_dossier_patient.visualiserMessage(CInt(Val(m.numMess))) Then
            structures_publiques_generalesVB.teleservices_dossier_patient.marquerCommeLu(CInt(Val(m.numMess)))
            chargerMessages()
        End If
    End Sub

    ''' <summary>
    ''' The three buttons share one handler and sender tells which one was clicked.
    ''' </summary>
    Private Sub btIntegrer_Click(sender As Object, e As EventArgs) Handles btIntegrer.Click, btMarquerLu.Click, btSupprimer.Click
        If lvMessages.SelectedItems.Count = 0 Then Exit Sub
        Dim m As infosMessage = CType(lvMessages.SelectedItems(0).Tag, infosMessage)
        If sender Is btIntegrer Then
            structures_publiques_generalesVB.teleservices_dossier_patient.integrerMessage(m.numMess)
        ElseIf sender Is btMarquerLu Then
            structures_publiques_generalesVB.teleservices_dossier_patient.marquerCommeLu(CInt(Val(m.numMess)))
        ElseIf MsgBox("Supprimer ce message ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            structures_publiques_generalesVB.teleservices_dossier_patient.supprimerMessage(CInt(Val(m.numMess)))
        End If
        ' The list is reloaded after every branch, even when the deletion is declined, so the bold
        ' text and status stay current.
        chargerMessages()
    End Sub

    Private Sub ListeDeTravail_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        lvMessages.Size = New Size(Width, Math.Max(Height - 36, 0))
    End Sub

End Class
