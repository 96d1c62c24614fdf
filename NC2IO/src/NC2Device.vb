Imports System.IO.Ports

Public Class NC2Device
  Inherits SerialPort

  Const WRITE_TIMEOUT As Integer = 6000
  Const READ_TIMEOUT As Integer = 6000

  Public Sub New(ByVal name As String)
    MyBase.New(name)
    'config serialport
    Me.BaudRate = 19200 'note: change transfer rate when NC2-I is blinking
    Me.WriteTimeout = WRITE_TIMEOUT
    Me.ReadTimeout = READ_TIMEOUT
    Me.DtrEnable = True
    Me.RtsEnable = False
    Me.NewLine = Chr(13) & Chr(10)
    Me.Parity = System.IO.Ports.Parity.Even
    Me.StopBits = StopBits.Two
    ' RtsEnable must be set before this line. Once RTS handshaking is on, setting it throws
    ' InvalidOperationException.
    Me.Handshake = Handshake.RequestToSend
    Me.ParityReplace = CByte(Asc("?"))
  End Sub

  ''' <summary>
  ''' Mono's SerialPort does not implement ParityReplace and ReceivedBytesThreshold: setting them
  ''' throws NotImplementedException. These two hide them, pass the value on where the port takes
  ''' it, and keep it.
  ''' </summary>
  Private m_parityReplace As Byte
  Private m_receivedBytesThreshold As Integer = 1

  Public Shadows Property ParityReplace() As Byte
    Get
      Return m_parityReplace
    End Get
    Set(ByVal value As Byte)
      Try
        MyBase.ParityReplace = value
      Catch ex As NotImplementedException
      End Try
      m_parityReplace = value
    End Set
  End Property

  Public Shadows Property ReceivedBytesThreshold() As Integer
    Get
      Return m_receivedBytesThreshold
    End Get
    Set(ByVal value As Integer)
      Try
        MyBase.ReceivedBytesThreshold = value
      Catch ex As NotImplementedException
      End Try
      m_receivedBytesThreshold = value
    End Set
  End Property
End Class
