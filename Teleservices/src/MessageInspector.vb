Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Dispatcher

''' <summary>
''' The teleservices' message inspector: DMPLibrary's (it keeps the last request and answer) plus
''' the delegated access. When the user is signed in through Pro Santé Connect rather than with
''' the card, the SOAP request is not sent: the inspector keeps it with its action and cancels the
''' call, and the caller hands it to the Pro Santé Connect proxy (accesPSC.AppelServiceAPIPSC).
''' </summary>
Public Class MessageInspector
    Inherits DMPLibrary.SoapService.MessageInspector
    Implements IClientMessageInspector

    ''' <summary>True when the last call was to go through the Pro Santé Connect proxy.</summary>
    Public accesDelegueParProxy As Boolean = False
    ''' <summary>SOAP action of the last request.</summary>
    Public soapAction As String = ""

    Private Function BeforeSendRequest(ByRef request As Message, channel As IClientChannel) As Object Implements IClientMessageInspector.BeforeSendRequest
        RequestMessage = request.ToString()
        soapAction = If(request.Headers.Action, "")
        accesDelegueParProxy = TLSi_AssertionLibrary2.accesPSC.connectePSC
        If accesDelegueParProxy Then Throw New OperationCanceledException("Requête transmise par Pro Santé Connect")
        Return Nothing
    End Function

    Private Sub AfterReceiveReply(ByRef reply As Message, correlationState As Object) Implements IClientMessageInspector.AfterReceiveReply
        ResponseMessage = reply.ToString()
    End Sub

End Class
