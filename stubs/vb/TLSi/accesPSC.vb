' Stand-in for TLSi_AssertionLibrary2.accesPSC (TLSi_AssertionLibrary2.dll, which can't be had here): sign-in
' through the remote Pro Santé Connect service. No such service is reached here, so no sign-in succeeds: no
' token, not connected, and calls to the service's API give no answer.
Imports System.Text

Namespace TLSi_AssertionLibrary2

    Public Class accesPSC

        ''' <summary>The token of the signed-in practitioner: Nothing while nobody is signed in.</summary>
        Public Shared _tokenPrincipalPSC As TokenPSC = Nothing
        Public Shared connectePSC As Boolean = False
        ''' <summary>The state of the sign-in exchange; empty while none is under way.</summary>
        Public Shared StatePSC As String = ""

        Public Shared Sub AuthentifierProSanteConnect(ByVal code As String, ByVal mode As String, ByVal valeur As String, ByVal scope As String)
            _tokenPrincipalPSC = Nothing
            connectePSC = False
        End Sub

        Public Shared Sub AuthentifierProSanteConnectSansCIBA(ByVal code As String, ByVal carteDeTest As String)
            _tokenPrincipalPSC = Nothing
            connectePSC = False
        End Sub

        Public Shared Sub FermePSC(ByVal identifiantNational As String)
            _tokenPrincipalPSC = Nothing
            connectePSC = False
            StatePSC = ""
        End Sub

        ''' <summary>Sends a SOAP request through the service's API: without the service there is no answer.</summary>
        Public Shared Function AppelServiceAPIPSC(ByVal requete As String, ByVal soapAction As String, ByVal options As String) As String
            Return ""
        End Function

        ''' <summary>The text held in a Base64 string (UTF-8); url gives the URL-safe alphabet.</summary>
        Public Shared Function Base64Decode(ByVal texte As String, ByVal url As Boolean) As String
            If String.IsNullOrEmpty(texte) Then Return ""
            If url Then
                texte = texte.Replace("-"c, "+"c).Replace("_"c, "/"c)
                texte = texte.PadRight(texte.Length + (4 - texte.Length Mod 4) Mod 4, "="c)
            End If
            Return Encoding.UTF8.GetString(Convert.FromBase64String(texte))
        End Function
    End Class

    ''' <summary>A Pro Santé Connect token: its claims by name (sub, SubjectNameID...).</summary>
    Public Class TokenPSC
        Public DicAccessTokenPSC As New Dictionary(Of String, String)
    End Class

End Namespace
