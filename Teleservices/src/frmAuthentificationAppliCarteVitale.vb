''' <summary>
''' Lets the user finish an authentication that ends when either the card reader or the shared QR
''' code form delivers a token string. On Load the form saves both sources' current callbacks and
''' points them at LireCarteVitaleAPCV. That method stores the token in accesAPCV._tokenVitale, sets
''' succes and closes. The Command2 button, FormClosed and LireCarteVitaleAPCV all put the saved
''' callbacks back, so the earlier handlers return whether or not a token arrived. Callers read
''' succes once the form has closed.
''' </summary>
Public Class FrmAuthentificationAppliCarteVitale
    Public succes As Boolean = False
    Dim saveAPCV As TLSi_AssertionLibrary2.NFCReader.CallBack_LireVitaleAPCV
    Dim saveAPCVQrCode As StringCallbackMethode
    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        factory.cardReader.lireVitaleAPCV = saveAPCV
        frmLectQrCode.frmQrCode.majIdPrescAPCV = saveAPCVQrCode
        Me.Close()
    End Sub

    Private Sub FrmAuthentificationAppliCarteVitale_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        factory.cardReader.lireVitaleAPCV = saveAPCV
        frmLectQrCode.frmQrCode.majIdPrescAPCV = saveAPCVQrCode
    End Sub

    Private Sub FrmAuthentificationAppliCarteVitale_Load(sender As Object, e As EventArgs) Handles Me.Load
        saveAPCV = factory.cardReader.lireVitaleAPCV
        saveAPCVQrCode = frmLectQrCode.frmQrCode.majIdPrescAPCV
        factory.cardReader.lireVitaleAPCV = New TLSi_AssertionLibrary2.NFCReader.CallBack_LireVitaleAPCV(AddressOf LireCarteVitaleAPCV)
        frmLectQrCode.frmQrCode.majIdPrescAPCV = New StringCallbackMethode(AddressOf LireCarteVitaleAPCV)
    End Sub
    ''' <summary>
    ''' One method fits both delegate types, so either source can deliver the token.
    ''' </summary>
    Sub LireCarteVitaleAPCV(tokenVitale As String)

        accesAPCV._tokenVitale = tokenVitale
        succes = True
        factory.cardReader.lireVitaleAPCV = saveAPCV
        frmLectQrCode.frmQrCode.majIdPrescAPCV = saveAPCVQrCode
        Me.Close()
    End Sub
End Class
