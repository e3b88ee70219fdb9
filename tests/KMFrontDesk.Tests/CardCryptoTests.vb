''' <summary>
''' Checks that a 16-byte block encrypted by fnEncrypt, with the key GetEncryptionKey derives from a
''' 7-byte card UID, differs from the plain block, comes back through fnDecrypt, and does not come
''' back under another UID's key.
''' </summary>
Public Class CardCryptoTests

    <Fact>
    Public Sub CardBlockEncryptedWithTheCardKeyDecryptsBack()
        modVarijabli.HEP = Enumerable.Range(1, 16).Select(Function(x) CByte(x)).ToArray()
        Dim key = modFunkcii.GetEncryptionKey(New Byte() {&HA1, &HB2, &HC3, &HD4, 5, 6, 7})
        Dim block = Enumerable.Range(100, 16).Select(Function(x) CByte(x)).ToArray()

        Dim encrypted = modFunkcii.fnEncrypt(block, key)

        Assert.NotEqual(block, encrypted)
        Assert.Equal(block, modFunkcii.fnDecrypt(encrypted, key))
        ' Another card (another UID) cannot read the block.
        Assert.NotEqual(block, modFunkcii.fnDecrypt(encrypted, modFunkcii.GetEncryptionKey(New Byte() {1, 2, 3, 4, 5, 6, 7})))
    End Sub

End Class
