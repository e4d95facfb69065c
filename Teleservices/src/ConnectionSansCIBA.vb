''' <summary>
''' Offers two ways out of a login form: btPSC tries a PSC authentication and closes the form only
''' when a principal token results, while btAutre closes it and opens fcodepin2 modally with
''' password entry allowed.
''' </summary>
Public Class ConnectionSansCIBA

    Private Sub btPSC_Click(sender As Object, e As EventArgs) Handles btPSC.Click


        ' The second argument is "1" when structures_publiques_cps.carte_de_test is set, otherwise
        ' "0".
        TLSi_AssertionLibrary2.accesPSC.AuthentifierProSanteConnectSansCIBA("99", CStr(IIf(structures_publiques_cps.carte_de_test, "1", "0")))
        If TLSi_AssertionLibrary2.accesPSC._tokenPrincipalPSC Is Nothing Then
            MsgBox("Erreur de Connection à PSC, Veuillez Réessayer ou essayer un autre moeyn de connection")
        Else
            Me.Close()
        End If

    End Sub

    Private Sub btAutre_Click(sender As Object, e As EventArgs) Handles btAutre.Click
        Me.Close()
        Dim newForm As New fcodepin2
        newForm.autoriseMdp = True
        newForm.ShowDialog()

    End Sub
End Class
