''' <summary>
''' Shows infosdmp's closing date, then its closing reason with the detail on a second line, when
''' the form loads.
''' </summary>
Public Class frmCloseInfos
    ''' <summary>
    ''' Set this before showing the form, since Load reads it.
    ''' </summary>
    Public infosdmp As DMPLibrary.ServicesDMP.tInfosDMP
    Private Sub frmCloseInfos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblFermeture.Text = infosdmp.infosFermeture.dateFermeture
        rtbRaisonFermeture.Text = infosdmp.infosFermeture.raisonFermeture & ControlChars.NewLine & infosdmp.infosFermeture.detailRaisonFermeture
    End Sub
End Class
