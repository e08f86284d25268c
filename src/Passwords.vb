Imports System.Security.Cryptography
' Kund keeps no password as typed, only its PBKDF2 hash. The salt comes from the user name,
' so that registering and signing in give the same hash and match it with pass = ?.
Public Module Passwords
    Public Function Hash(ByVal user As String, ByVal pass As String) As String
        Dim salt As Byte() = SHA256.Create().ComputeHash(Text.Encoding.UTF8.GetBytes(user))
        Using pbkdf2 As New Rfc2898DeriveBytes(pass, salt, 100000, HashAlgorithmName.SHA256)
            Return Convert.ToBase64String(pbkdf2.GetBytes(32))
        End Using
    End Function
End Module
