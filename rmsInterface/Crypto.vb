Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Turns a password into what the Accounts table keeps: a SHA-256 digest, written as Base64
''' text in UTF-16 bytes so that callers can read the bytes back as a String unchanged.
''' </summary>
Public Class Crypto

    Public Function EncryptPassword(ByVal vstrPassword As String) As Byte()
        Using objHash As SHA256 = SHA256.Create()
            Dim bytDigest As Byte() = objHash.ComputeHash(Encoding.Unicode.GetBytes(vstrPassword))
            Return Encoding.Unicode.GetBytes(Convert.ToBase64String(bytDigest))
        End Using
    End Function

End Class
