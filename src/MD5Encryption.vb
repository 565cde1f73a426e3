Imports System.Security.Cryptography
Imports System.Text
Module MD5Encryption
    Public Function MD5Password(password As String) As String

        Dim md5Hasher As MD5 = MD5.Create()
        'convert the received credentials into Byte array (UTF-8, as MariaDB's MD5() reads them)
        Dim byteArray As Byte() = Encoding.UTF8.GetBytes(password)
        'generate the hash value of the credentials
        Dim hashedArray As Byte() = md5Hasher.ComputeHash(byteArray)
        'convert the hashed value into string
        Dim stringBuilder As New StringBuilder()
        For i As Integer = 0 To hashedArray.Length - 1
            stringBuilder.Append(hashedArray(i).ToString("x2"))
        Next
        Dim hashedPassword As String = stringBuilder.ToString()

        Return hashedPassword
    End Function

    Public Function HashPassword(ByVal Password As String, ByVal Salt As String) As String
        Dim CombinedString As String = Password & Salt

        Dim sha As New SHA256Managed()
        ' Hash The Combined String
        Dim Bytes As Byte() = Encoding.UTF8.GetBytes(CombinedString)
        Dim HashBytes As Byte() = sha.ComputeHash(Bytes)
        Return Convert.ToBase64String(HashBytes)
    End Function
End Module
