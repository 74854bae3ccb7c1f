Imports System.Security.Cryptography
Imports System.Text

Namespace Encrypt
    ' パスワードを iniファイルに保存できる文字列に暗号化（Triple DES，Base64）
    Public NotInheritable Class Simple3Des
        Private TripleDes As New TripleDESCryptoServiceProvider

        Public Sub New(ByVal key As String)
            ' 鍵と IV を key のハッシュから作成
            Dim Hash() As Byte = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(key))
            ' SHA-256 gives 32 bytes, and the first 24 of them form a three-part Triple DES key.
            TripleDes.Key = Hash.Take(24).ToArray()
            ' The remaining 8 bytes match Triple DES's 8-byte block, so any instance built from
            ' the same key string derives the same key and IV and can decrypt another instance's
            ' output.
            TripleDes.IV = Hash.Skip(24).ToArray()
        End Sub

        Public Function EncryptData(ByVal plaintext As String) As String
            Dim Bytes() As Byte = Encoding.UTF8.GetBytes(plaintext)
            ' Base64 turns the cipher bytes into plain text that one INI line can hold.
            Return Convert.ToBase64String(TripleDes.CreateEncryptor().TransformFinalBlock(Bytes, 0, Bytes.Length))
        End Function

        Public Function DecryptData(ByVal encryptedtext As String) As String
            Dim Bytes() As Byte = Convert.FromBase64String(encryptedtext)
            Return Encoding.UTF8.GetString(TripleDes.CreateDecryptor().TransformFinalBlock(Bytes, 0, Bytes.Length))
        End Function
    End Class
End Namespace
