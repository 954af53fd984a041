' Stand-in for the maker's DocuProSecUtil library (BrateNoSecUtil is the same library): Security.Decrypt
' decodes nothing and Security.GetHash hashes with the framework's MD5, written from the calls in DocuPro
' (modMain.PT55Export.vb LicenseDaysRemaining/OverrideDaysRemaining, EmailCustomerStatementsForm.vb SMTP password).

Namespace DocuProSecUtil

    Public Class Security

        ''' <summary>
        ''' Decodes nothing. No decoder for the strings the code hides (licence keys, stored
        ''' passwords) is written, so the result is always an empty string: a licence key then stays
        ''' closed (0 days remaining) and a stored password is read as empty.
        ''' </summary>
        Public Function Decrypt(ByVal text As String, ByVal key As String) As String
            Return String.Empty
        End Function

        ''' <summary>
        ''' Hash of the text, with the framework's MD5 (System.Security.Cryptography.MD5) over its
        ''' UTF-8 bytes, written as Base64. A 16-byte digest gives 24 characters, the length of the
        ''' key part that LicenseDaysRemaining compares with it. Nothing hashes as the empty string.
        ''' </summary>
        Public Function GetHash(ByVal text As String) As String
            Using md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
                Dim digest As Byte() = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(If(text, String.Empty)))
                Return Convert.ToBase64String(digest)
            End Using
        End Function

    End Class

End Namespace
