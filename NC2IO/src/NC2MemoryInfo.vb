''' <summary>
''' Holds a memory kind and capacity read by GetMemoryInfo. The only constructor sets both, and
''' nothing can change them afterwards.
''' </summary>
Public NotInheritable Class NC2MemoryInfo
  Public Enum Kind As Integer
    SRAM
    EEPROM
    Unknown
  End Enum
  Private m_memoryKind As Kind = Kind.Unknown
  Private m_capacity As Integer = 0
  Public ReadOnly Property MemoryKind() As Kind
    Get
      Return m_memoryKind
    End Get
  End Property
  Public ReadOnly Property Capacity() As Integer
    Get
      Return m_capacity
    End Get
  End Property
  Public Sub New(ByVal k As Kind, ByVal c As Integer)
    m_memoryKind = k
    m_capacity = c
  End Sub
End Class
