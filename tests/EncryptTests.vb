''' <summary>
''' The ciphertext must differ from the password, and a fresh instance with the same key must
''' recover it.
''' </summary>
Public Class EncryptTests
    <Fact>
    Sub PasswordIsHiddenAndComesBack()
        Dim Cipher As New Encrypt.Simple3Des("hogepiyo")
        Dim Hidden As String = Cipher.EncryptData("p@ssワード")
        Assert.NotEqual("p@ssワード", Hidden)
        Assert.Equal("p@ssワード", New Encrypt.Simple3Des("hogepiyo").DecryptData(Hidden))
    End Sub
End Class
