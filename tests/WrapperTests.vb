''' <summary>
''' Exercises Wrapper by passing arrays and reading the same variables back, so results arrive
''' through the methods changing or replacing them. Encryption meets a fixed ciphertext; compression
''' a round trip.
''' </summary>
Public Class WrapperTests

    Private Key() As Byte = Encoding.ASCII.GetBytes("0123456789abcdef")
    'What openssl enc -aes-128-cbc gives for "NetFxWrapper" with Key as key and IV
    Private Crypted() As Byte = Convert.FromBase64String("f9hheZzJkZeg2+QuSIrIHw==")

    <Fact>
    Sub EncryptGivesAes128Cbc()
        Dim Buffer() As Byte = Encoding.ASCII.GetBytes("NetFxWrapper")
        Call New Wrapper().Encrypt(Key, Buffer)
        Assert.Equal(Crypted, Buffer)
    End Sub

    <Fact>
    Sub DeCryptGivesTextBack()
        ' xUnit builds a new instance for each test, so the altered Crypted field does not reach
        ' other tests.
        Call New Wrapper().DeCrypt(Key, Crypted)
        Assert.Equal("NetFxWrapper", Encoding.ASCII.GetString(Crypted))
    End Sub

    <Fact>
    Sub EncryptRefusesBadKey()
        Dim Buffer() As Byte = {1, 2, 3}
        Assert.Throws(Of Security.Cryptography.CryptographicException)(Sub() Call New Wrapper().Encrypt(New Byte(4) {}, Buffer))
    End Sub

    <Fact>
    Sub CompressAndDeCompress()
        Dim Text() As Byte = Encoding.ASCII.GetBytes(New String("a"c, 3000))
        Dim Buffer() As Byte = Text
        Call New Wrapper().Compress(Buffer)
        ' Arrays cannot shrink, so this passes only if Compress gives Buffer a new, shorter array
        ' while Text keeps the original.
        Assert.True(Buffer.Length < Text.Length)
        Call New Wrapper().DeCompress(Buffer)
        Assert.Equal(Text, Buffer)
    End Sub

    <Fact>
    Sub DeCompressRefusesOtherBytes()
        Dim Buffer() As Byte = {&HFF, 1, 2, 3}
        Assert.ThrowsAny(Of Exception)(Sub() Call New Wrapper().DeCompress(Buffer))
    End Sub

End Class
