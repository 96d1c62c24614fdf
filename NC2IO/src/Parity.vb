''' <summary>
''' Computes a one-byte block check. Each result bit is set when that bit position holds an even
''' number of ones across the bytes.
''' </summary>
Public Class Parity

  Public Shared Function BCC(ByVal data() As Byte, ByVal startIndex As Integer, ByVal length As Integer) As Byte
    Dim buffer(length - 1) As Byte
    For n As Integer = 0 To length - 1
      buffer(n) = data(startIndex + n)
    Next
    Return BCC(buffer)
  End Function

  Public Shared Function BCC(ByVal data() As Byte) As Byte
    Dim result As Byte = &H0
    Dim b As Byte
    Dim i As Integer
    Dim x As Integer
    Dim s() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
    For Each bin As Byte In data
      For i = 0 To 7
        b = BitUtil.GetBit(bin, i)
        s(i) = s(i) Xor b
      Next
    Next
    ' The result is the inverted XOR of all bytes: 0F and 01 XOR to 0E and give F1, while empty
    ' input gives FF.
    For x = 0 To 7
      If s(x) Mod 2 = 0 Then
        'change no-parity bit as a result odd-parity
        result += CByte(1 << 7 - x)
      Else
      End If
    Next
    Return result
  End Function
End Class
