''' <summary>
''' Triple DES for the repository settings kept in the settings file. The key and IV are
''' derived from a key string through SHA1; the result is Base64 text.
''' </summary>
Public NotInheritable Class Simple3DES

    Private Const KeyString As String = "KeyManagerRepository"
    Private ReadOnly TripleDes As New Security.Cryptography.TripleDESCryptoServiceProvider

    Public Sub New()
        ' KeySize is in bits, so dividing by 8 gives bytes. The default 192-bit key needs 24
        ' bytes, four more than the 20-byte SHA1 digest, so TruncateHash supplies them.
        TripleDes.Key = TruncateHash(KeyString, TripleDes.KeySize \ 8)
        ' BlockSize is 64 bits, so the IV takes the first 8 bytes of its hash.
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
    End Sub

    Private Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()
        Dim hash As Byte() = New Security.Cryptography.SHA1CryptoServiceProvider().ComputeHash(Text.Encoding.Unicode.GetBytes(key))
        ' Shortens the 20-byte digest to length bytes, or extends it with zero bytes when length
        ' is larger.
        ReDim Preserve hash(length - 1)
        Return hash
    End Function

    Public Function EncryptData(ByVal plaintext As String) As String
        Dim plaintextBytes As Byte() = Text.Encoding.Unicode.GetBytes(plaintext)
        Using ms As New IO.MemoryStream
            Using encStream As New Security.Cryptography.CryptoStream(ms, TripleDes.CreateEncryptor(), Security.Cryptography.CryptoStreamMode.Write)
                encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
                ' The last, padded block is written only here, so ms is read afterwards.
                encStream.FlushFinalBlock()
                Return Convert.ToBase64String(ms.ToArray)
            End Using
        End Using
    End Function

    Public Function DecryptData(ByVal encryptedtext As String) As String
        Dim encryptedBytes As Byte() = Convert.FromBase64String(encryptedtext)
        Using ms As New IO.MemoryStream
            Using decStream As New Security.Cryptography.CryptoStream(ms, TripleDes.CreateDecryptor(), Security.Cryptography.CryptoStreamMode.Write)
                decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
                ' Removes the padding and throws if it is invalid. Unicode decoding mirrors the
                ' encoding in EncryptData.
                decStream.FlushFinalBlock()
                Return Text.Encoding.Unicode.GetString(ms.ToArray)
            End Using
        End Using
    End Function

End Class
