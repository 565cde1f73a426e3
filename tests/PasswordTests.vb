Public Class PasswordTests
    <Fact>
    Public Sub MD5PasswordIsLowercaseHexAndHashPasswordIsSaltedSha256()
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", MD5Encryption.MD5Password("abc"))
        ' MariaDB's MD5('contraseña'), as README's MD5() stores it: the UTF-8 bytes.
        Assert.Equal("4c882dcb24bcb1bc225391a602feca7c", MD5Encryption.MD5Password("contraseña"))
        ' SHA-256 of "abc", the password followed by its salt, in Base64.
        Assert.Equal("ungWv48Bz+pBQUDeXa4iI7ADYaOWF3qctBD/YfIAFa0=", MD5Encryption.HashPassword("ab", "c"))
    End Sub
End Class
