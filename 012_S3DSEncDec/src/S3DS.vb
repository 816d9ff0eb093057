''' <summary>
''' Triple DES for the passwords the programs keep in their settings (FTP, enterprise, host keys):
''' text in, Base64 text out. Key and IV come from this project's own phrase, shared with nothing
''' outside it, so what one part encrypts every other part decrypts.
''' </summary>
Public Class S3DS
    Private ReadOnly des As New TripleDESCryptoServiceProvider()

    Public Sub New()
        Dim hash As Byte() = New SHA256Managed().ComputeHash(Encoding.UTF8.GetBytes("S3DSEncDec home unit settings"))
        des.Key = hash.Take(24).ToArray()
        des.IV = hash.Skip(24).ToArray()
    End Sub

    Public Function EncryptData(plaintext As String) As String
        Dim data As Byte() = Encoding.Unicode.GetBytes(plaintext)
        Return Convert.ToBase64String(des.CreateEncryptor().TransformFinalBlock(data, 0, data.Length))
    End Function

    ''' <summary>An empty text (a setting never saved) gives ""; text this class did not make throws (FormatException or CryptographicException).</summary>
    Public Function DecryptData(encryptedtext As String) As String
        If encryptedtext = "" Then Return ""
        Dim data As Byte() = Convert.FromBase64String(encryptedtext)
        Return Encoding.Unicode.GetString(des.CreateDecryptor().TransformFinalBlock(data, 0, data.Length))
    End Function
End Class
