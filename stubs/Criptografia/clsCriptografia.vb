' Stand-in for the maker's encryption library (Criptografia.clsCriptografia): Encriptar really
' encrypts, with AES keyed from the SHA-256 of chave and a new random IV put before the cipher text,
' all in Base64.
Imports System.Security.Cryptography
Imports System.Text

Public Class clsCriptografia

    Public Function Encriptar(ByVal texto As String, ByVal chave As String) As String
        Using aes As Aes = Aes.Create(), sha As SHA256 = SHA256.Create()
            aes.Key = sha.ComputeHash(Encoding.UTF8.GetBytes(chave))
            Dim dados As Byte() = Encoding.UTF8.GetBytes(texto)
            Dim cifrado As Byte() = aes.CreateEncryptor().TransformFinalBlock(dados, 0, dados.Length)
            Return Convert.ToBase64String(aes.IV.Concat(cifrado).ToArray())
        End Using
    End Function

End Class
