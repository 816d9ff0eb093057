''' <summary>
''' Checks S3DS: text with non-ASCII and markup characters round-trips through valid Base64, empty
''' decrypts to empty, and text that is not Base64, or not its ciphertext, throws.
''' </summary>
Public Class S3DSTests
    <Fact>
    Public Sub RoundTripsThroughBase64()
        Dim secret = "pässw0rd<&>"
        Dim encrypted = New S3DSEncDec.S3DS().EncryptData(secret)
        Assert.NotEqual(secret, encrypted)
        Convert.FromBase64String(encrypted)
        Assert.Equal(secret, New S3DSEncDec.S3DS().DecryptData(encrypted))
        Assert.Equal("", New S3DSEncDec.S3DS().DecryptData(""))
    End Sub

    <Fact>
    Public Sub RefusesTextItDidNotMake()
        Dim crypt As New S3DSEncDec.S3DS()
        Assert.Throws(Of FormatException)(Function() crypt.DecryptData("plain text"))
        Assert.Throws(Of Security.Cryptography.CryptographicException)(Function() crypt.DecryptData(Convert.ToBase64String(New Byte(15) {})))
    End Sub
End Class
