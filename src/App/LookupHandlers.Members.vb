Imports System.Security.Cryptography

Namespace App
Partial Friend Class LookupHandlers

    ''' <summary>
    ''' A key of the given length in bytes for the TripleDES callers: the SHA-1 hash of the text,
    ''' cut to that length or padded with zero bytes.
    ''' </summary>
    Friend Shared Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()
        Using sha As New SHA1CryptoServiceProvider()
            Dim hash() As Byte = sha.ComputeHash(System.Text.Encoding.Unicode.GetBytes(key))
            ReDim Preserve hash(length - 1)
            Return hash
        End Using
    End Function

    ''' <summary>
    ''' A value the add-in keeps encrypted in its settings (the scripts and options read through
    ''' LookupValue2): Base64 text of TripleDES over the Unicode text, with the same key and IV as
    ''' SendEncryptedMessage. Text that does not decrypt gives an empty string.
    ''' </summary>
    Friend Shared Function DecodeValue(ByVal text As String) As String
        Try
            Using tripleDes As New TripleDESCryptoServiceProvider()
                tripleDes.Key = TruncateHash(StringTable.ReadString(89248), tripleDes.KeySize \ 8)
                tripleDes.IV = TruncateHash("", tripleDes.BlockSize \ 8)
                Dim bytes() As Byte = Convert.FromBase64String(text)
                Using decryptor As ICryptoTransform = tripleDes.CreateDecryptor()
                    Return System.Text.Encoding.Unicode.GetString(decryptor.TransformFinalBlock(bytes, 0, bytes.Length))
                End Using
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>The host company of the session, as ResetConnections reads it into DictionaryAddIn.CompanyId.</summary>
    Friend Shared Function GetCompanyId() As String
        Return DictionaryAddIn.CompanyId.ToString()
    End Function

End Class
End Namespace
