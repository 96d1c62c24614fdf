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
End Class
