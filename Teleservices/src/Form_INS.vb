''' <summary>
''' Shows the identity traits about to be sent to INSi (search: the traits typed; verification:
''' the stored INS and traits) and asks to go on. In test runs a saved answer file can be chosen
''' instead of the service's answer (fichierINS).
''' </summary>
Public Class Form_INS
    Inherits System.Windows.Forms.Form

    ''' <summary>Answer file chosen by the user, "" to ask the service.</summary>
    Public fichierINS As String = ""

    Private WithEvents btOK As New Button
    Private WithEvents btAnnuler As New Button
    Private WithEvents btFichier As New Button
    Private tbFichier As New TextBox
    Private lbTraits As New Label

    ''' <summary>
    ''' A mode of "verification" gives the verification title; any other value gives the search
    ''' title. Either traits or individu may be Nothing.
    ''' </summary>
    Public Sub New(ByVal traits As ServiceICIR.TraitsDIdentite1, ByVal mode As String, ByVal individu As ServiceIDIR.Individu)
        Text = If(mode = "verification", "Vérification de l'INS", "Recherche de l'INS")
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(460, 240)
        lbTraits.Location = New Point(12, 12)
        lbTraits.Size = New Size(436, 140)
        ' The summary is built once here and is not refreshed while the form is open.
        lbTraits.Text = decrire(traits, individu)
        ' The box can also be typed into, so a path can be given without the file dialog.
        tbFichier.Location = New Point(12, 160)
        tbFichier.Size = New Size(340, 22)
        btFichier.Text = "Fichier..."
        btFichier.Location = New Point(360, 158)
        btOK.Text = "Envoyer"
        btOK.Location = New Point(268, 200)
        btAnnuler.Text = "Annuler"
        btAnnuler.Location = New Point(360, 200)
        ' Enter clicks btOK, so pressing it also trims and stores the file path.
        AcceptButton = btOK
        CancelButton = btAnnuler
        Controls.AddRange(New Control() {lbTraits, tbFichier, btFichier, btOK, btAnnuler})
    End Sub

    ''' <summary>
    ''' Lists the typed traits first, then the stored INS and traits; a Nothing part adds nothing,
    ''' and when both are given both blocks appear one after the other.
    ''' </summary>
    Private Function decrire(ByVal traits As ServiceICIR.TraitsDIdentite1, ByVal individu As ServiceIDIR.Individu) As String
        Dim sb As New System.Text.StringBuilder
        If traits IsNot Nothing Then
            sb.AppendLine("Nom de naissance : " & traits.NomNaissance)
            ' The first names are joined with spaces; a missing list gives an empty value rather
            ' than an exception.
            sb.AppendLine("Prénom(s) : " & If(traits.Prenom Is Nothing, "", String.Join(" ", traits.Prenom)))
            sb.AppendLine("Sexe : " & traits.Sexe)
            sb.AppendLine("Date de naissance : " & traits.DateNaissance)
            sb.AppendLine("Lieu de naissance : " & traits.LieuNaissance)
        End If
        If individu IsNot Nothing Then
            ' The INS line needs both the supplied INS and its identifier; the number and its key
            ' are separated by a space.
            If individu.INSFourni IsNot Nothing AndAlso individu.INSFourni.IdIndividu IsNot Nothing Then
                sb.AppendLine("INS : " & individu.INSFourni.IdIndividu.NumIdentifiant & " " & individu.INSFourni.IdIndividu.Cle)
            End If
            If individu.TraitsIdentiteIndividu IsNot Nothing Then
                sb.AppendLine("Nom de naissance : " & individu.TraitsIdentiteIndividu.NomNaissance)
                sb.AppendLine("Prénom(s) : " & individu.TraitsIdentiteIndividu.ListePrenom)
                sb.AppendLine("Sexe : " & individu.TraitsIdentiteIndividu.Sexe)
                sb.AppendLine("Date de naissance : " & individu.TraitsIdentiteIndividu.DateNaissance)
                sb.AppendLine("Lieu de naissance : " & individu.TraitsIdentiteIndividu.LieuNaissance)
            End If
        End If
        Return sb.ToString()
    End Function

    Private Sub btFichier_Click(sender As Object, e As EventArgs) Handles btFichier.Click
        Using dlg As New OpenFileDialog
            dlg.Filter = "Réponse INSi (*.xml)|*.xml"
            ' Only a confirmed choice replaces the box's text, so cancelling the file dialog keeps
            ' whatever was there.
            If dlg.ShowDialog(Me) = DialogResult.OK Then tbFichier.Text = dlg.FileName
        End Using
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        ' Trimming means a blank box yields "", which asks the service instead of reading a file.
        fichierINS = tbFichier.Text.Trim()
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btAnnuler_Click(sender As Object, e As EventArgs) Handles btAnnuler.Click
        ' Cancel leaves fichierINS at its previous value, "" unless OK was pressed earlier.
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

End Class
