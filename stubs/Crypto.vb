' Stand-ins for the host framework's AES helper (TORTERIO.Crypto, on System.Security.Cryptography) and QR code helper (TORTERIO.QRCode, on QRCoder).
Imports System.Security.Cryptography
Imports System.Text

Namespace TORTERIO.Crypto
    Public Class AESCrypto
        ''' <summary>AES-256-CBC of the UTF-8 text; key and IV derived from password and salt (PBKDF2); Base64 result.</summary>
        Public Shared Function EncryptByPassword(plainText As String, password As String, salt As String) As String
            Using kdf As New Rfc2898DeriveBytes(password, Encoding.UTF8.GetBytes(salt), 1000), aes As Aes = Aes.Create()
                aes.Key = kdf.GetBytes(32)
                aes.IV = kdf.GetBytes(16)
                Dim data As Byte() = Encoding.UTF8.GetBytes(plainText)
                Using enc = aes.CreateEncryptor()
                    Return Convert.ToBase64String(enc.TransformFinalBlock(data, 0, data.Length))
                End Using
            End Using
        End Function
    End Class
End Namespace

Namespace TORTERIO.QRCode
    Public Class QRCode
        Public Enum BorderSize
            [default]
            none
        End Enum

        ''' <summary>QR code of the text as a square bitmap of size pixels.</summary>
        Public Shared Function GetQRCode(text As String, size As Integer, border As BorderSize) As Bitmap
            Using gen As New QRCoder.QRCodeGenerator(), data = gen.CreateQrCode(text, QRCoder.QRCodeGenerator.ECCLevel.Q), code As New QRCoder.QRCode(data)
                Using img As Bitmap = code.GetGraphic(10, Color.Black, Color.White, border = BorderSize.default)
                    Return New Bitmap(img, size, size)
                End Using
            End Using
        End Function
    End Class
End Namespace
