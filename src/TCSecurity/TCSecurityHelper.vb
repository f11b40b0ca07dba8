Imports System.Security.Cryptography
Imports System.Text

Namespace Global.TCSecurity

    ''' <summary>
    ''' Triple DES for saved settings and passwords, and the service code that guards the built-in
    ''' login.
    ''' </summary>
    Public Class TCSecurityHelper

        Private Const Passphrase As String = "CyviNia.TeraCash.TCSecurity"

        Private Function CreateCipher() As TripleDES
            Dim des As TripleDES = TripleDES.Create()
            Using md5 As MD5 = MD5.Create()
                des.Key = md5.ComputeHash(Encoding.UTF8.GetBytes(Passphrase))
            End Using
            des.Mode = CipherMode.ECB
            des.Padding = PaddingMode.PKCS7
            Return des
        End Function

        ''' <summary>Encrypts text to Base64, which fits a registry string and a text column.</summary>
        Public Function Encrypt3DES(ByVal Text As String) As String
            Using des As TripleDES = CreateCipher(), enc As ICryptoTransform = des.CreateEncryptor()
                Dim bytes() As Byte = Encoding.UTF8.GetBytes(Text)
                Return Convert.ToBase64String(enc.TransformFinalBlock(bytes, 0, bytes.Length))
            End Using
        End Function

        Public Function Decrypt3DES(ByVal Text As String) As String
            Using des As TripleDES = CreateCipher(), dec As ICryptoTransform = des.CreateDecryptor()
                Dim bytes() As Byte = Convert.FromBase64String(Text)
                Return Encoding.UTF8.GetString(dec.TransformFinalBlock(bytes, 0, bytes.Length))
            End Using
        End Function

        ''' <summary>A new numeric challenge of six digits for the user to read out.</summary>
        Public Function GetServiceCode() As String
            Dim bytes(3) As Byte
            Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
                rng.GetBytes(bytes)
            End Using
            Return (100000 + BitConverter.ToUInt32(bytes, 0) Mod 900000UI).ToString()
        End Function

        ''' <summary>The answer to a challenge: eight upper-case hex digits of its encryption.</summary>
        Public Function CryptServiceCode(ByVal Code As Integer) As String
            Dim bytes() As Byte = Convert.FromBase64String(Encrypt3DES(Code.ToString()))
            Return BitConverter.ToString(bytes, 0, 4).Replace("-", "")
        End Function
    End Class
End Namespace
