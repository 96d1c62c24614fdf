''' <summary>
''' Extracts one bit of a byte, position 0 being the most significant.
''' </summary>
Public Class BitUtil

  Public Shared Function GetBit(ByVal data As Byte, ByVal pos As Integer) As Byte
    Return data >> (7 - pos) And 1
  End Function

End Class
