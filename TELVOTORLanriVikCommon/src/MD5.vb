' Computes MD5 digests and renders them as lowercase hexadecimal, two digits per byte, giving a
' 32-character string. The string overload hashes the ASCII bytes of its input, so any non-ASCII
' character is hashed as the ASCII encoder's replacement byte. The stream overload hashes from the
' stream's current position to its end.
Option Strict On
Option Explicit On

Imports System.Text
Imports System.Security.Cryptography

Public NotInheritable Class MD5

    Public Shared Function ToHexString(ByVal s As String) As String
        Dim csp As New MD5CryptoServiceProvider()

        Dim bs As Byte() = csp.ComputeHash(System.Text.Encoding.ASCII.GetBytes(s))

        Dim sb As StringBuilder = New StringBuilder()
        For Each b As Byte In bs
            sb.Append(b.ToString("x2"))
        Next b

        Return sb.ToString()
    End Function

    Public Shared Function ToHexString(ByVal fs As System.IO.FileStream) As Object
        Dim csp As New MD5CryptoServiceProvider()

        Dim bs As Byte() = csp.ComputeHash(fs)

        Dim sb As StringBuilder = New StringBuilder()
        For Each b As Byte In bs
            sb.Append(b.ToString("x2"))
        Next b

        Return sb.ToString()
    End Function

    Public Shared Function FromFileToHexString(ByVal filename As String) As String
        Using f As System.IO.FileStream = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Return CStr(ToHexString(f))
        End Using
    End Function
End Class
