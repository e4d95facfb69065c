' Shows a patient's DMP status in a dialog, and the caller must set the public infosdmp field
' before showing it, because both the Load and the picture-click handlers read it. On load the
' status label and picture are filled first. If the DMP is not authorized or not created,
' authorization is marked as not applicable. Otherwise the form shows the authorization state and
' the treating-physician flag, and warns when the authorization has expired. Clicking the status
' picture of a not-authorized DMP opens frmCloseInfos modally with the same infos.
Imports System.IO.Directory
Imports System.IO.Path
Public Class frmStatutDMP
    ''' <summary>
    ''' Read by the Load handler, so it must be assigned before the form is shown.
    ''' </summary>
    Public infosdmp As DMPLibrary.ServicesDMP.tInfosDMP

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Any status not listed, like dmpNonAutorise, falls back to the closed-DMP icon.
    ''' </summary>
    Public Function getImageFromStatut(statutDmp As DMPLibrary.ServicesDMP.tStatutDMP) As Drawing.Image
        Select Case statutDmp
            Case DMPLibrary.ServicesDMP.tStatutDMP.dmpAutorise
                Return My.Resources.BoutonDMP_PSautorise20x20
            Case DMPLibrary.ServicesDMP.tStatutDMP.dmpNonAutorise
                Return My.Resources.BoutonDMP_ferme_20x20
            Case DMPLibrary.ServicesDMP.tStatutDMP.dmpNonCree
                Return My.Resources.BoutonDMP_nonCree20x20
            Case Else
                Return My.Resources.BoutonDMP_ferme_20x20
        End Select

    End Function
    Private Sub frmStatutDMP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblStatut.Text = DMPLibrary.ServicesDMP.CreationPatient.getTextFromStatut(infosdmp.statutDMP)
        imgStatut.Image = getImageFromStatut(infosdmp.statutDMP)
        If infosdmp.statutDMP = DMPLibrary.ServicesDMP.tStatutDMP.dmpNonAutorise Or infosdmp.statutDMP = DMPLibrary.ServicesDMP.tStatutDMP.dmpNonCree Then
            ' Clears any file path so that the PictureBox displays the resource image assigned
            ' next.
            imgAutorisation.ImageLocation = Nothing
            imgAutorisation.Image = My.Resources.BoutonDMP_PSnonAutorise20x20
            imgMedecinTraitant.Image = My.Resources.Invalid
            lblAutorisation.Text = "Sans Objet"
        Else
            ' Only en_vigueur earns the authorized icon, and every other state, including expire,
            ' gets the not-authorized one.
            If infosdmp.statutAutorisation = DMPLibrary.ServicesDMP.tStatutAutorisation.en_vigueur Then
                imgAutorisation.Image = My.Resources.BoutonDMP_PSautorise20x20
            Else
                imgAutorisation.Image = My.Resources.BoutonDMP_PSnonAutorise20x20
            End If
            If infosdmp.autorisationMedecinTraitant = True Then
                imgMedecinTraitant.Image = My.Resources.valid
                lblMedecin.Text = "Oui"
            Else
                imgMedecinTraitant.Image = My.Resources.Invalid
                lblMedecin.Text = "Non"
            End If
            lblAutorisation.Text = DMPLibrary.ServicesDMP.CreationPatient.getAutorisationText(infosdmp.statutAutorisation)
            ' Runs during Load, so the warning appears before the form itself becomes visible.
            If infosdmp.statutAutorisation = DMPLibrary.ServicesDMP.tStatutAutorisation.expire Then
                MessageBox.Show("L'autorisation d'accès au DMP est expiré, vos devez effectuer une nouvelle autorisation")
            End If
        End If


    End Sub

    Private Sub imgStatut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgStatut.Click
        If infosdmp.statutDMP = DMPLibrary.ServicesDMP.tStatutDMP.dmpNonAutorise Then
            Dim frmclose As New frmCloseInfos
            frmclose.infosdmp = Me.infosdmp
            ' ShowDialog does not dispose the form it shows, hence the explicit Dispose once it
            ' closes.
            frmclose.ShowDialog()
            frmclose.Dispose()
        End If

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
