' Drives a serial device through short ASCII frames: STX, a one-letter command, optional
' fixed-width hex address, count or data, then CR LF. Each public function builds its frame and
' passes it to sendCommand. sendCommand waits for CTS, writes, waits for DSR, then gathers the
' reply until it ends in LF, starts with ACK or ReceiveTimeout runs out. State-changing commands
' succeed when the reply starts with ACK, while queries expect STX followed by their payload.
' Frames and replies are appended to a debug log. Waiting pumps Windows Forms messages, so other
' handlers can run during a call.
Imports System.IO.Ports
Imports System.Windows.Forms

Public Class NC2Command
  ''' <summary>
  ''' ASCII control codes. STX opens every frame sent and every query reply, ACK marks success, and
  ''' CR LF ends every frame.
  ''' </summary>
  Private Const SOH As Byte = &H1
  Private Const STX As Byte = &H2
  Private Const ETX As Byte = &H3
  Private Const ACK As Byte = &H6
  Private Const NAK As Byte = &H15
  Private Const ETB As Byte = &H17
  Private Const LF As Byte = &HA
  Private Const CR As Byte = &HD

  ''' <summary>
  ''' Milliseconds, shared by all devices and calls. sendCommand applies it separately to the CTS
  ''' wait, the DSR wait and the reply read, so one call can last about three times this value.
  ''' </summary>
  Public Shared ReceiveTimeout As Integer = 6000
  ''' <summary>
  ''' Log file in the user's Personal folder. Nothing here truncates it, so it grows across
  ''' sessions.
  ''' </summary>
  Private Shared m_debugLogFilename As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "nc2io.debug.log")

  ''' <summary>
  ''' Opens the file, appends one line and closes it on each call, so every entry is written out
  ''' before the call returns.
  ''' </summary>
  Private Shared Sub debugWriteLog(ByVal msg As String)
    Using w As New System.IO.StreamWriter(m_debugLogFilename, True)
      w.WriteLine(msg)
    End Using
  End Sub

#Region " send native command "


  ''' <summary>
  ''' Returns the raw reply bytes, or Nothing when no byte arrived or an exception was raised inside
  ''' the Try. The reply may be partial when the timeout ends the read. No framing is checked here,
  ''' so callers inspect the first and last bytes themselves.
  ''' </summary>
  Private Shared Function sendCommand(ByVal device As NC2Device, ByVal cmd() As Byte) As Byte()
    Dim result() As Byte = Nothing
    Dim total_length As Integer
    Dim read_length As Integer
    Try
      'いずれであってもコマンドの送信が可能
      Dim start_tick As Integer = Environment.TickCount
      ' Busy-waits for CTS, but also leaves the loop on timeout, so the frame is written even if
      ' CTS never comes on. DoEvents keeps the window responsive and lets other queued events run
      ' meanwhile.
      While True
        'send when CTS ON
        Application.DoEvents()
        If device.CtsHolding Then
          Exit While
        End If
        Dim tick As Integer = Environment.TickCount()
        If (tick - start_tick) > NC2Command.ReceiveTimeout Then
          Exit While
        End If
      End While

      'send native command
      device.Write(cmd, 0, cmd.Length)
      debugWriteLog(System.Text.Encoding.ASCII.GetString(cmd))

      ' Same wait shape for DSR. Its outcome is not checked, so reading starts either way.
      start_tick = Environment.TickCount
      While True
        'DSR must be ON before reading any responce, but ignore this condition.
        Application.DoEvents()
        If device.DsrHolding Then
          Exit While
        End If
        Dim tick As Integer = Environment.TickCount()
        If (tick - start_tick) > NC2Command.ReceiveTimeout Then
          Exit While
        End If
      End While

      'read responce from upper request.
      start_tick = Environment.TickCount
      ' Holds the index of the last received byte, or -1 while nothing has arrived, so
      ' total_length + 1 is where the next chunk goes.
      total_length = -1
      While True
        Application.DoEvents()
        If device.BytesToRead > 0 Then
          read_length = device.BytesToRead
          ' Grows the buffer by exactly the bytes waiting. For example, 3 bytes then 5 bytes give
          ' ReDim result(2), a read at 0 and total_length 2, then ReDim result(7), a read at 3 and
          ' total_length 7.
          ReDim Preserve result(total_length + read_length)
          device.Read(result, total_length + 1, read_length)
          total_length = result.Length - 1
          ' receive completed when end by ACK or LF.
          If result(total_length) = NC2Command.LF OrElse result(0) = NC2Command.ACK Then
            ' success
            Exit While
          End If
        End If
        Dim tick As Integer = Environment.TickCount()
        ' start_tick is not reset when data arrives, so the timeout bounds the whole reply, and
        ' whatever arrived by then is returned as is.
        If (tick - start_tick) > NC2Command.ReceiveTimeout Then
          Exit While
        End If
      End While
    Catch ex As Exception
      ' Any exception, such as writing to a closed port, makes the call return Nothing, which
      ' every caller treats as failure.
      result = Nothing
    End Try
    If result IsNot Nothing Then
      debugWriteLog(System.Text.Encoding.ASCII.GetString(result))
    End If
    Return result
  End Function


#End Region

#Region " native commands "

  ''' <summary>
  ''' True only when the reply starts with STX followed by 'F'. Any other reply, a timeout or
  ''' Nothing gives False.
  ''' </summary>
  Public Shared Function CheckCardInserted(ByVal device As NC2Device) As Boolean
    Dim cmd(3) As Byte
    cmd(0) = NC2Command.STX
    ' Takes the single ASCII byte of the command letter.
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("I")(0)
    cmd(2) = NC2Command.CR
    cmd(3) = NC2Command.LF
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.STX Then
        If result(1) = System.Text.Encoding.ASCII.GetBytes("F")(0) Then
          Return True
        End If
      End If
    End If
    Return False
  End Function

  ''' <summary>
  ''' Four-byte frame STX 'P' CR LF. Like the other state-changing commands below, it succeeds only
  ''' when the first reply byte is ACK, and that byte also ends sendCommand's read at once.
  ''' </summary>
  Public Shared Function CardPowerOn(ByVal device As NC2Device) As Boolean
    Dim cmd(3) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("P")(0)
    cmd(2) = NC2Command.CR
    cmd(3) = NC2Command.LF
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.ACK Then
        Return True
      End If
    End If
    Return False
  End Function

  Public Shared Function CardPowerOff(ByVal device As NC2Device) As Boolean
    Dim cmd(3) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("O")(0)
    cmd(2) = NC2Command.CR
    cmd(3) = NC2Command.LF
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.ACK Then
        Return True
      End If
    End If
    Return False
  End Function

  Public Shared Function CardLock(ByVal device As NC2Device) As Boolean
    Dim cmd(3) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("L")(0)
    cmd(2) = NC2Command.CR
    cmd(3) = NC2Command.LF
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.ACK Then
        Return True
      End If
    End If
    Return False
  End Function

  Public Shared Function CardUnlock(ByVal device As NC2Device) As Boolean
    Dim cmd(3) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("U")(0)
    cmd(2) = NC2Command.CR
    cmd(3) = NC2Command.LF
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.ACK Then
        Return True
      End If
    End If
    Return False
  End Function

  Public Shared Function CardEject(ByVal device As NC2Device) As Boolean
    Dim cmd(3) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("J")(0)
    cmd(2) = NC2Command.CR
    cmd(3) = NC2Command.LF
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.ACK Then
        Return True
      End If
    End If
    Return False
  End Function

  Public Shared Function LEDGreen(ByVal device As NC2Device) As Boolean
    Dim cmd(3) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("H")(0)
    cmd(2) = NC2Command.CR
    cmd(3) = NC2Command.LF
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.ACK Then
        Return True
      End If
    End If
    Return False
  End Function

  Public Shared Function LEDRed(ByVal device As NC2Device) As Boolean
    Dim cmd(3) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("Q")(0)
    cmd(2) = NC2Command.CR
    cmd(3) = NC2Command.LF
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.ACK Then
        Return True
      End If
    End If
    Return False
  End Function

  Public Shared Function LEDOff(ByVal device As NC2Device) As Boolean
    Dim cmd(3) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("K")(0)
    cmd(2) = NC2Command.CR
    cmd(3) = NC2Command.LF
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.ACK Then
        Return True
      End If
    End If
    Return False
  End Function

  ''' <summary>
  ''' 'S' and 'N' form a pair. Each reports only whether the device acknowledged the frame.
  ''' </summary>
  Public Shared Function AutoPowerSaveOn(ByVal device As NC2Device) As Boolean
    Dim cmd(3) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("S")(0)
    cmd(2) = NC2Command.CR
    cmd(3) = NC2Command.LF
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.ACK Then
        Return True
      End If
    End If
    Return False
  End Function

  Public Shared Function AutoPowerSaveOff(ByVal device As NC2Device) As Boolean
    Dim cmd(3) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("N")(0)
    cmd(2) = NC2Command.CR
    cmd(3) = NC2Command.LF
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.ACK Then
        Return True
      End If
    End If
    Return False
  End Function

  ''' <summary>
  ''' Lowercase 'r'. Uppercase 'R' is ReadDataAsByte's frame, so the case of the letter matters.
  ''' </summary>
  Public Shared Function CardReset(ByVal device As NC2Device) As Boolean
    Dim cmd(3) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("r")(0)
    cmd(2) = NC2Command.CR
    cmd(3) = NC2Command.LF
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.ACK Then
        Return True
      End If
    End If
    Return False
  End Function

  Public Sub QueryDataRepeat(ByVal device As NC2Device)
    '今回は使わない
  End Sub

  ''' <summary>
  ''' Frame is STX 'W', six hex address digits, four hex count digits, the data bytes, then CR LF.
  ''' adr must be 0 to &amp;HFFFFFF and size 0 to &amp;HFFFF; a larger or negative value formats to
  ''' more digits, and only the leading six or four are copied. Example: adr &amp;H1A, size 3 and
  ''' data ABC send STX W 00001A 0003 ABC CR LF, 17 bytes.
  ''' </summary>
  Public Shared Function WriteData(ByVal device As NC2Device, ByVal data As String, ByVal adr As Integer, ByVal size As Integer) As Boolean
    Dim bin() As Byte = System.Text.Encoding.ASCII.GetBytes(data)
    ' data must encode to exactly size ASCII bytes, so that the count field matches the payload;
    ' otherwise nothing is sent.
    If bin.Length <> size Then
      'not accept 
      Return False
    End If

    ' Upper bound bin.Length + 13 gives bin.Length + 14 bytes: 2 header, 6 address, 4 count, the
    ' data and 2 trailer.
    Dim cmd(bin.Length + 13) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("W")(0)
    'address
    Dim buf() As Byte = System.Text.Encoding.ASCII.GetBytes(adr.ToString("X06"))
    cmd(2) = buf(0)
    cmd(3) = buf(1)
    cmd(4) = buf(2)
    cmd(5) = buf(3)
    cmd(6) = buf(4)
    cmd(7) = buf(5)
    'count
    Dim psize() As Byte = System.Text.Encoding.ASCII.GetBytes(size.ToString("X04"))
    cmd(8) = psize(0)
    cmd(9) = psize(1)
    cmd(10) = psize(2)
    cmd(11) = psize(3)
    'data
    For n As Integer = 0 To size - 1
      cmd(12 + n) = bin(n)
    Next
    cmd(bin.Length + 12) = NC2Command.CR
    cmd(bin.Length + 13) = NC2Command.LF

    '実行
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.ACK Then
        Return True
      End If
    End If
    Return False
  End Function

  ''' <summary>
  ''' Returns an empty string when ReadDataAsByte returns Nothing, Nothing when the first payload
  ''' byte is 0, and otherwise the payload decoded as ASCII. An empty payload raises
  ''' IndexOutOfRangeException at bin(0).
  ''' </summary>
  Public Shared Function ReadData(ByVal device As NC2Device, ByVal adr As Integer, ByVal size As Integer) As String
    Dim bin() As Byte = ReadDataAsByte(device, adr, size)
    If bin Is Nothing Then
      'do nothing 
      Return ""
    ElseIf bin(0) = 0 Then
      Return Nothing
    End If
    Return System.Text.Encoding.ASCII.GetString(bin)
  End Function

  ''' <summary>
  ''' Same address and count ranges as WriteData. Returns the payload without framing, or Nothing
  ''' when the reply is missing, does not start with STX or does not end with CR LF.
  ''' </summary>
  Public Shared Function ReadDataAsByte(ByVal device As NC2Device, ByVal adr As Integer, ByVal size As Integer) As Byte()
    Dim cmd(13) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("R")(0)
    'address
    Dim buf() As Byte = System.Text.Encoding.ASCII.GetBytes(adr.ToString("X06"))
    cmd(2) = buf(0)
    cmd(3) = buf(1)
    cmd(4) = buf(2)
    cmd(5) = buf(3)
    cmd(6) = buf(4)
    cmd(7) = buf(5)
    'count
    Dim psize() As Byte = System.Text.Encoding.ASCII.GetBytes(size.ToString("X04"))
    cmd(8) = psize(0)
    cmd(9) = psize(1)
    cmd(10) = psize(2)
    cmd(11) = psize(3)
    cmd(12) = NC2Command.CR
    cmd(13) = NC2Command.LF

    '実行
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.STX AndAlso result.Length >= 3 AndAlso result(result.Length - 2) = NC2Command.CR AndAlso result(result.Length - 1) = NC2Command.LF Then
        ' Upper bound Length - 4 gives Length - 3 bytes, the payload between STX and CR. A 6-byte
        ' reply STX A B C CR LF yields A B C, and a 3-byte reply yields an empty array.
        Dim buffer(result.Length - 4) As Byte
        Array.Copy(result, 1, buffer, 0, result.Length - 3)
        Return buffer
      End If
    End If
    Return Nothing
  End Function

  ''' <summary>
  ''' Same frame layout and ranges as ReadDataAsByte, with letter 'C'. Success is an ACK reply.
  ''' </summary>
  Public Shared Function ClearData(ByVal device As NC2Device, ByVal adr As Integer, ByVal size As Integer) As Boolean
    Dim cmd(13) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("C")(0)
    'address
    Dim buf() As Byte = System.Text.Encoding.ASCII.GetBytes(adr.ToString("X06"))
    cmd(2) = buf(0)
    cmd(3) = buf(1)
    cmd(4) = buf(2)
    cmd(5) = buf(3)
    cmd(6) = buf(4)
    cmd(7) = buf(5)
    'count
    Dim psize() As Byte = System.Text.Encoding.ASCII.GetBytes(size.ToString("X04"))
    cmd(8) = psize(0)
    cmd(9) = psize(1)
    cmd(10) = psize(2)
    cmd(11) = psize(3)
    cmd(12) = NC2Command.CR
    cmd(13) = NC2Command.LF

    '実行
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.ACK Then
        Return True
      End If
    End If
    Return False
  End Function


  Public Shared Function FillData(ByVal device As NC2Device, ByVal adr As Integer, ByVal size As Integer) As Boolean
    'すみません
  End Function

  Public Shared Function WriteDataWithVerify(ByVal device As NC2Device, ByVal data As String, ByVal adr As Integer, ByVal size As Integer) As Boolean
    'すみません
  End Function

  ''' <summary>
  ''' Ten-byte frame: STX 'A', six hex address digits, CR LF. The address range is the same 0 to
  ''' &amp;HFFFFFF as in WriteData.
  ''' </summary>
  Public Shared Function SetCurrentAddress(ByVal device As NC2Device, ByVal adr As Integer) As Boolean
    Dim cmd(9) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("A")(0)
    'address
    Dim buf() As Byte = System.Text.Encoding.ASCII.GetBytes(adr.ToString("X06"))
    cmd(2) = buf(0)
    cmd(3) = buf(1)
    cmd(4) = buf(2)
    cmd(5) = buf(3)
    cmd(6) = buf(4)
    cmd(7) = buf(5)
    cmd(8) = NC2Command.CR
    cmd(9) = NC2Command.LF

    '実行
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.ACK Then
        Return True
      End If
    End If
    Return False
  End Function

  ''' <summary>
  ''' Sends only the first ASCII byte of data, so extra characters are dropped. An empty string
  ''' raises IndexOutOfRangeException before anything is sent.
  ''' </summary>
  Public Shared Function WriteByte(ByVal device As NC2Device, ByVal data As String) As Boolean
    Dim cmd(4) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("D")(0)
    'data
    Dim buf() As Byte = System.Text.Encoding.ASCII.GetBytes(data)
    cmd(2) = buf(0)
    cmd(3) = NC2Command.CR
    cmd(4) = NC2Command.LF

    '実行
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.ACK Then
        Return True
      End If
    End If
    Return False
  End Function

  ''' <summary>
  ''' Returns the byte after STX in the reply. On any other outcome, False is converted to the Byte
  ''' 0.
  ''' </summary>
  Public Shared Function ReadByte(ByVal device As NC2Device) As Byte
    Dim cmd(3) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("G")(0)
    cmd(2) = NC2Command.CR
    cmd(3) = NC2Command.LF
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.STX Then
        Return result(1)
      End If
    End If
    Return False
  End Function

  ''' <summary>
  ''' Reply is STX plus six hex digits; for example, 00012F is read through CInt("&amp;H00012F") as
  ''' 303. The result is 0 when there is no STX reply. A reply shorter than 7 bytes, or one with
  ''' non-hex digits, raises an exception to the caller.
  ''' </summary>
  Public Shared Function GetCurrentAddress(ByVal device As NC2Device) As Integer
    Dim result As Integer = 0
    Dim cmd(3) As Byte
    cmd(0) = NC2Command.STX
    ' Lowercase 'a' reads the address. Uppercase 'A' is SetCurrentAddress.
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("a")(0)
    cmd(2) = NC2Command.CR
    cmd(3) = NC2Command.LF
    Dim buf() As Byte = sendCommand(device, cmd)
    If buf IsNot Nothing Then
      If buf(0) = NC2Command.STX Then
        Dim padr(5) As Byte
        Array.Copy(buf, 1, padr, 0, 6)
        Dim stradr As String = System.Text.Encoding.ASCII.GetString(padr)
        result = CInt("&H" + stradr)
      End If
    End If
    Return result
  End Function

  ''' <summary>
  ''' True only for STX 'F'. STX 'L' and every other reply give False alike.
  ''' </summary>
  Public Shared Function CheckBattery(ByVal device As NC2Device) As Boolean
    Dim cmd(3) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("B")(0)
    cmd(2) = NC2Command.CR
    cmd(3) = NC2Command.LF
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.STX Then
        If result(1) = System.Text.Encoding.ASCII.GetBytes("F")(0) Then
          'OK
          Return True
        ElseIf result(1) = System.Text.Encoding.ASCII.GetBytes("L")(0) Then
          'NG
          Return False
        End If
      End If
    End If
    Return False
  End Function

  ''' <summary>
  ''' Expects exactly 8 reply bytes: STX, a kind letter, four digits and two unchecked bytes. 'S'
  ''' maps to SRAM and any other letter to EEPROM, so Kind.Unknown is never returned here. The
  ''' digits are parsed as decimal and give 0 if unparseable; for example, STX S 0032 CR LF gives
  ''' SRAM with capacity 32. Any other reply returns Nothing.
  ''' </summary>
  Public Shared Function GetMemoryInfo(ByVal device As NC2Device) As NC2MemoryInfo
    'get memory info
    Dim cmd(3) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("M")(0)
    cmd(2) = NC2Command.CR
    cmd(3) = NC2Command.LF
    Dim result() As Byte = sendCommand(device, cmd)
    If result IsNot Nothing Then
      If result(0) = NC2Command.STX And result.Length = 8 Then
        'type
        Dim k As NC2MemoryInfo.Kind = NC2MemoryInfo.Kind.Unknown
        If result(1) = System.Text.Encoding.ASCII.GetBytes("S")(0) Then
          'sram
          k = NC2MemoryInfo.Kind.SRAM
        Else
          'eeprom
          k = NC2MemoryInfo.Kind.EEPROM
        End If
        'size
        Dim sizeAscii(3) As Byte
        Array.Copy(result, 2, sizeAscii, 0, 4)
        Dim sizeString As String = System.Text.Encoding.ASCII.GetString(sizeAscii)
        Dim size As Integer
        Integer.TryParse(sizeString, size)
        Dim memInfo As New NC2MemoryInfo(k, size)
        Return memInfo
      End If
    End If
    Return Nothing
  End Function

  ''' <summary>
  ''' Same reply format and parsing as GetCurrentAddress, with letter 'E'. The result is 0 when
  ''' there is no STX reply.
  ''' </summary>
  Public Shared Function GetLastAddress(ByVal device As NC2Device) As Integer
    Dim result As Integer = 0
    Dim cmd(3) As Byte
    cmd(0) = NC2Command.STX
    cmd(1) = System.Text.Encoding.ASCII.GetBytes("E")(0)
    cmd(2) = NC2Command.CR
    cmd(3) = NC2Command.LF
    Dim buf() As Byte = sendCommand(device, cmd)
    If buf IsNot Nothing Then
      If buf(0) = NC2Command.STX Then
        Dim padr(5) As Byte
        Array.Copy(buf, 1, padr, 0, 6)
        Dim stradr As String = System.Text.Encoding.ASCII.GetString(padr)
        result = CInt("&H" + stradr)
      End If
    End If
    Return result
  End Function


#End Region

End Class
