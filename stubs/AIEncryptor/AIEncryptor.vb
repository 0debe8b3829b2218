' Stand-in for the AcceleratedIdeas AIEncryptor component, which no registry serves: AES-256 in
' CBC mode, its key derived from PassPhrase and SaltValue with HashType over PassPhraseStrength
' iterations, its IV from InitVector, the cipher text kept as Base64.

Namespace Global.AcceleratedIdeas

    Public Class AIEncryptor
        Inherits Component

        Public Enum AIHashTypes
            Md5
            Sha1
        End Enum

        Public Property FileEncryptExtension As String
        Public Property FileDecryptExtension As String
        Public Property HashType As AIHashTypes = AIHashTypes.Md5
        Public Property InitVector As String
        Public Property PassPhrase As String
        Public Property PassPhraseStrength As Integer = 2
        Public Property SaltValue As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Function EncryptString(ByVal plainText As String) As String
            Return Convert.ToBase64String(Transform(Encoding.UTF8.GetBytes(plainText), True))
        End Function

        ''' <summary>Throws on text that EncryptString did not make with the same settings.</summary>
        Public Function DecryptString(ByVal cipherText As String) As String
            Return Encoding.UTF8.GetString(Transform(Convert.FromBase64String(cipherText), False))
        End Function

        Private Function Transform(ByVal data As Byte(), ByVal encrypt As Boolean) As Byte()
            Dim keyBytes As New PasswordDeriveBytes(PassPhrase, Encoding.ASCII.GetBytes(SaltValue), HashType.ToString().ToUpperInvariant(), PassPhraseStrength)
            Using aes As New RijndaelManaged()
                aes.Mode = CipherMode.CBC
                aes.Key = keyBytes.GetBytes(32)
                aes.IV = Encoding.ASCII.GetBytes(InitVector)
                Dim transformer As ICryptoTransform = If(encrypt, aes.CreateEncryptor(), aes.CreateDecryptor())
                Return transformer.TransformFinalBlock(data, 0, data.Length)
            End Using
        End Function

    End Class

End Namespace
