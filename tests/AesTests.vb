''' <summary>
''' Checks the AES helpers by encrypting and decrypting with the module-wide key that gf_Aes_Create
''' sets and gf_Aes_Dispose clears. It also checks how keys of other lengths map onto 32 characters,
''' and that input which is not Base64 decrypts to an empty string.
''' </summary>
Public Class AesTests
    <Fact>
    Public Sub EncryptDecrypt_RoundTripsWithTheCreatedKey()
        Dim text As String = "USB LOCK test bench, several AES blocks long."
        Assert.True(gf_Aes_Create())
        Assert.NotEqual("", gsAesKey)

        Dim cipher As String = gf_Aes_Encrypt(text, gsAesKey)
        ' The 45-character text needs three 16-byte blocks, which makes 48 bytes.
        Assert.Equal(48, Convert.FromBase64String(cipher).Length)
        Assert.Equal(text, gf_Aes_Decrypt(cipher, gsAesKey))
        Assert.NotEqual(text, gf_Aes_Decrypt(cipher, "another key"))

        Assert.True(gf_Aes_Dispose())
        Assert.Equal("", gsAesKey)
    End Sub

    <Fact>
    Public Sub Key_IsPaddedOrCutToThirtyTwo()
        Assert.Equal(gf_Aes_Encrypt("text", "abc" & StrDup(29, "X")), gf_Aes_Encrypt("text", "abc"))
        Assert.Equal(gf_Aes_Encrypt("text", StrDup(32, "k")), gf_Aes_Encrypt("text", StrDup(40, "k")))
    End Sub

    <Fact>
    Public Sub Decrypt_NotBase64_GivesEmpty()
        Assert.Equal("", gf_Aes_Decrypt("not base64!", "abc"))
    End Sub
End Class
