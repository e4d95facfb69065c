''' <summary>
''' The settings hub, opened from the main window's Options menu: one button per settings screen.
''' Each screen saves its own settings; a screen that saved sets cmdOK.Tag.
''' </summary>
Friend Class Formparam
    Inherits System.Windows.Forms.Form

    Private Sub Formparam_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Reset on every load, so the flag only reflects screens that saved during this opening of
        ' the hub.
        cmdOK.Tag = False
    End Sub

    ''' <summary>
    ''' Every settings screen opened through this routine is modal. It returns only after the screen
    ''' has closed.
    ''' </summary>
    Private Sub ouvrir(ByVal f As System.Windows.Forms.Form)
        ' ShowDialog throws on a form that is already visible, so the form is hidden first.
        f.Hide()
        ' The hub cannot be clicked while the dialog is up, so at most one settings screen at a
        ' time is opened from here.
        f.ShowDialog()
    End Sub

    Private Sub btprop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btprop.Click
        ouvrir(Formparamprop)
    End Sub

    Private Sub btetete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btetete.Click
        ouvrir(FormparamEtete)
    End Sub

    Private Sub btdossier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btdossier.Click
        ouvrir(formparamDossier)
    End Sub

    Private Sub btconsult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btconsult.Click
        ouvrir(formparamConsult)
    End Sub

    Private Sub btordo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btordo.Click
        ouvrir(formparamordo)
    End Sub

    Private Sub btbcb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btbcb.Click
        ' The bcb, vidal, ag2035 and save buttons go through Formparamfliens.ouvrirlien with a key
        ' string rather than ouvrir, so this form neither hides nor shows anything itself for
        ' them.
        Formparamfliens.ouvrirlien("bcb")
    End Sub

    Private Sub btvidal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btvidal.Click
        Formparamfliens.ouvrirlien("vidal")
    End Sub

    Private Sub btag2035_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btag2035.Click
        Formparamfliens.ouvrirlien("ag2035")
    End Sub

    Private Sub btsauvegarde_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btsauvegarde.Click
        Formparamfliens.ouvrirlien("save")
    End Sub

    Private Sub btteleservices_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btteleservices.Click
        ' Unlike the four link buttons above, téléservices opens formparamLien through ouvrir.
        ouvrir(formparamLien)
    End Sub

    Private Sub btbio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btbio.Click
        ouvrir(formparamBio)
    End Sub

    Private Sub btcompta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btcompta.Click
        ouvrir(formparamCompta)
    End Sub

    Private Sub btusers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btusers.Click
        ouvrir(FormParamUsers)
    End Sub

    Private Sub bttypesdmp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bttypesdmp.Click
        ouvrir(Form_param_typesDMP)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Closing does not touch cmdOK.Tag, which keeps whatever value the settings screens set
        ' during this opening.
        Me.Close()
    End Sub
End Class
