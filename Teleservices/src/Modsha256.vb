''' <summary>
''' SHA-256 digest of a text (its UTF-8 bytes), as 64 upper-case hex digits.
''' </summary>
Public Module Modsha256
    Public Function SHA256(ByVal texte As String) As String
        Using sha As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create()
            Dim empreinte As Byte() = sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(If(texte, "")))
            Return BitConverter.ToString(empreinte).Replace("-", "")
        End Using
    End Function
End Module
