' NC2Device.exe: a stand-in for the NC2 memory-card reader device, written from the program's own
' protocol code (NC2IO NC2Command; ExecutionManager2013 NC2MemoryCard, NC2FormatForm, RS232 forms), not from the device.
' It holds the card image it is given (a file; none there = no card inserted), answers each frame
' NC2Command sends (STX, letter, hex arguments, CR LF) with ACK/NAK or STX data CR LF, and reads,
' writes and clears the image as commanded, saving it back to the file.
' It talks on stdin/stdout; socat puts it on one end of a pty:
'   socat PTY,link=/tmp/ttyNC2,raw,echo=0 EXEC:"mono NC2Device.exe card.img"
' and the program opens /tmp/ttyNC2 with libptymodem.so preloaded (the pty's CTS/DSR, ptymodem.c).
Imports System.IO
Imports System.Text

Module NC2Device
  Const STX As Byte = &H2
  Const ACK As Byte = &H6
  Const NAK As Byte = &H15
  Const CR As Byte = &HD
  Const LF As Byte = &HA

  Private m_path As String
  Private m_card() As Byte
  Private m_inserted As Boolean
  Private m_power As Boolean
  Private m_lock As Boolean
  Private m_current As Integer

  Function Main(ByVal args() As String) As Integer
    If args.Length <> 1 Then
      Console.Error.WriteLine("usage: NC2Device.exe card-image")
      Return 2
    End If
    m_path = args(0)
    m_inserted = File.Exists(m_path)
    If m_inserted Then m_card = File.ReadAllBytes(m_path)
    Dim input As Stream = Console.OpenStandardInput()
    Dim output As Stream = Console.OpenStandardOutput()
    Dim pending As New List(Of Byte)
    Dim buf(4095) As Byte
    While True
      Dim n As Integer = input.Read(buf, 0, buf.Length)
      If n <= 0 Then Return 0
      pending.AddRange(buf.Take(n))
      Dim frame() As Byte = takeFrame(pending)
      While frame IsNot Nothing
        Dim reply() As Byte = answer(frame)
        output.Write(reply, 0, reply.Length)
        output.Flush()
        frame = takeFrame(pending)
      End While
    End While
    Return 0
  End Function

  ''' <summary>
  ''' One whole frame from STX to LF, or Nothing until it has come. A 'W' frame is as long as its
  ''' count says, since its data may hold any byte.
  ''' </summary>
  Private Function takeFrame(ByVal pending As List(Of Byte)) As Byte()
    Dim start As Integer = pending.IndexOf(STX)
    If start < 0 Then pending.Clear() : Return Nothing
    pending.RemoveRange(0, start)
    Dim length As Integer = -1
    If pending.Count >= 2 AndAlso pending(1) = AscW("W"c) Then
      Dim count As Integer
      If pending.Count < 12 Then Return Nothing
      If Not Integer.TryParse(Encoding.ASCII.GetString(pending.ToArray(), 8, 4), Globalization.NumberStyles.HexNumber, Nothing, count) Then count = 0
      If pending.Count >= count + 14 Then length = count + 14
    Else
      Dim lfAt As Integer = pending.IndexOf(LF)
      If lfAt > 0 Then length = lfAt + 1
    End If
    If length < 0 Then Return Nothing
    Dim frame() As Byte = pending.GetRange(0, length).ToArray()
    pending.RemoveRange(0, length)
    Return frame
  End Function

  Private Function answer(ByVal f() As Byte) As Byte()
    Dim ready As Boolean = m_inserted AndAlso m_power AndAlso m_lock
    Dim adr As Integer = hexAt(f, 2, 6)
    Dim size As Integer = hexAt(f, 8, 4)
    Select Case ChrW(f(1))
      Case "I"c  ' card inserted?
        Return data(If(m_inserted, "F", "N"))
      Case "P"c  ' power on
        If Not m_inserted Then Return {NAK}
        m_power = True
      Case "O"c  ' power off
        m_power = False
      Case "L"c  ' lock
        If Not (m_inserted AndAlso m_power) Then Return {NAK}
        m_lock = True
      Case "U"c  ' unlock
        m_lock = False
      Case "J"c  ' eject
        If Not m_inserted OrElse m_lock Then Return {NAK}
        m_inserted = False
        m_power = False
      Case "H"c, "Q"c, "K"c, "S"c, "N"c  ' LED green, red, off; auto power save on, off
      Case "r"c  ' reset
        m_power = False
        m_lock = False
        m_current = 0
      Case "B"c  ' battery: F full (this stand-in's battery never runs low)
        If Not ready Then Return {NAK}
        Return data("F")
      Case "M"c  ' memory kind and size in KB (decimal)
        If Not ready Then Return {NAK}
        Return data("S" & (m_card.Length \ 1024).ToString("0000"))
      Case "E"c  ' last address of the card
        If Not ready Then Return {NAK}
        Return data((m_card.Length - 1).ToString("X6"))
      Case "a"c  ' current address
        Return data(m_current.ToString("X6"))
      Case "A"c  ' set current address
        If adr < 0 Then Return {NAK}
        m_current = adr
      Case "R"c  ' read size bytes at adr
        If Not ready OrElse Not fits(adr, size) Then Return {NAK}
        Dim reply(size + 2) As Byte
        reply(0) = STX
        Array.Copy(m_card, adr, reply, 1, size)
        reply(size + 1) = CR
        reply(size + 2) = LF
        Return reply
      Case "W"c  ' write size bytes at adr
        If Not ready OrElse Not fits(adr, size) OrElse f.Length <> size + 14 Then Return {NAK}
        Array.Copy(f, 12, m_card, adr, size)
        save()
      Case "C"c  ' clear size bytes at adr
        If Not ready OrElse Not fits(adr, size) Then Return {NAK}
        Array.Clear(m_card, adr, size)
        save()
      Case "D"c  ' write one byte at the current address
        If Not ready OrElse Not fits(m_current, 1) Then Return {NAK}
        m_card(m_current) = f(2)
        m_current += 1
        save()
      Case "G"c  ' read the byte at the current address
        If Not ready OrElse Not fits(m_current, 1) Then Return {NAK}
        m_current += 1
        Return {STX, m_card(m_current - 1), CR, LF}
      Case Else
        Return {NAK}
    End Select
    Return {ACK}
  End Function

  Private Function data(ByVal text As String) As Byte()
    Return Encoding.ASCII.GetBytes(ChrW(STX) & text & vbCrLf)
  End Function

  ''' <summary>The hex number at f(start) of digits characters, or -1 when it is not there.</summary>
  Private Function hexAt(ByVal f() As Byte, ByVal start As Integer, ByVal digits As Integer) As Integer
    Dim value As Integer = -1
    If f.Length < start + digits + 2 OrElse
       Not Integer.TryParse(Encoding.ASCII.GetString(f, start, digits), Globalization.NumberStyles.HexNumber, Nothing, value) Then
      Return -1
    End If
    Return value
  End Function

  Private Function fits(ByVal adr As Integer, ByVal size As Integer) As Boolean
    Return adr >= 0 AndAlso size >= 0 AndAlso adr + size <= m_card.Length
  End Function

  Private Sub save()
    File.WriteAllBytes(m_path, m_card)
  End Sub
End Module
