' Responds to edits on a practitioner settings form. Most handlers only store True in the OK
' button's Tag, so changes to the replacement list, the AM number, the cancel-message box and the
' text fields all leave the same mark. The health-centre box fills the AM number from the current
' card entry and, when unticked, puts back the earlier number kept in the AM box's Tag. The info
' button reads the PSC identifier from the licence section of the settings file, and the Segur box
' redraws the theme.
Imports System
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Data.Odbc
Imports DALNERIA_Biologie.structures_biologie
Imports IxraNix.frmMoteur_SP
Imports IxraNix.StructuresPublique
Imports IxraNix.structures_publiques_dm
Imports IxraNix.structures_publiques_cps
Imports IxraNix.Feuille_de_soins
Imports IxraNix.structures_publiques_generales
Imports IxraNix.structures_publiques_med_hist_mail
Imports Microsoft.VisualBasic.Devices
Imports IxraNix.FrmSMUS
Imports IxraNix.structures_publiques_dm_util
Imports System.Text.Json
Imports System.Text.Json.Serialization

Partial Friend Class Formparamprop
    Inherits System.Windows.Forms.Form

    Private Sub ComboBox_remplacant_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_remplacant.SelectedIndexChanged
        ' True in btOK.Tag is the change mark that the edit handlers in this form set.
        btOK.Tag = True
    End Sub
    Private Sub Text_AM_TextChanged(sender As Object, e As EventArgs) Handles Text_AM.TextChanged
        btOK.Tag = True
    End Sub
    Private Sub CheckBox_mess_annuler_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBox_mess_annuler.CheckStateChanged
        btOK.Tag = True
    End Sub
    Private Sub btInfos_Click(sender As Object, e As EventArgs) Handles btInfos.Click
        Dim dataip1 As String = Space(255)
        Dim nonfich As String = Space(255)

        ' The identPSC key of the Licence section is copied into the 255-character buffer nonfich,
        ' which is what the message shows. The call's return value goes to dataip1.
        dataip1 = GetPrivateProfileString("Licence", "identPSC", "", nonfich, 255, Filenameini)

        System.Windows.Forms.MessageBox.Show("Informations Pro Santé Connect" + vbCrLf + "sub : " + nonfich)
    End Sub

    Private Sub Check_centredesante_Click(sender As Object, e As EventArgs) Handles Check_centredesante.Click
        btOK.Tag = True
        ' A CheckBox has already toggled by the time Click is raised, so checked gives the new
        ' state.
        If sender.checked Then
            ' Tag keeps the number the box held before the tick, and unticking writes Tag back
            ' into the box.
            Text_AM.Tag = Text_AM.Text
            ' Fields 8 and 9 of the current card entry are joined to form the number; with no card
            ' read there is none, and the number stays. Setting Text also raises Text_AM_TextChanged.
            If situcps IsNot Nothing Then Text_AM.Text = situcps(situec).Fields(8) + situcps(situec).Fields(9)
        Else
            ' If no tick has stored a number yet, whatever Tag already holds is written back
            ' instead.
            Text_AM.Text = Text_AM.Tag
        End If
    End Sub

    Private Sub CheckActiverSegur_CheckedChanged(sender As Object, e As EventArgs) Handles CheckActiverSegur.CheckedChanged
        ' Runs on both ticking and unticking, so the theme follows every change of the box.
        changetheme()
    End Sub

    Private Sub cbSecuriserBase_CheckedChanged(sender As Object, e As EventArgs) Handles cbSecuriserBase.CheckedChanged
    End Sub


    Private Sub cbSecuriserBase_Click(sender As Object, e As EventArgs) Handles cbSecuriserBase.Click
    End Sub

    Private Sub Text_Savoir_Faire_TextChanged(sender As Object, e As EventArgs) Handles Text_Savoir_Faire.TextChanged
        btOK.Tag = True
    End Sub

    Private Sub Text_SecteurActivite_TextChanged(sender As Object, e As EventArgs) Handles Text_SecteurActivite.TextChanged
        btOK.Tag = True
    End Sub

    Private Sub Text_IdentStructure_TextChanged(sender As Object, e As EventArgs) Handles Text_IdentStructure.TextChanged
        btOK.Tag = True
    End Sub
    Private Sub tbTempoAffichage_TextChanged()
        ' Sets the same change mark as the text handlers above.
        btOK.Tag = True
    End Sub

End Class
