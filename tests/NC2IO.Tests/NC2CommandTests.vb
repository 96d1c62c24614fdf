Imports System.IO
Imports System.Text
Imports Xunit

''' <summary>NC2IO's NC2Command over NC2Device against the NC2 device stand-in, and the replies it refuses.</summary>
Public Class NC2CommandTests
  Private Const STX As String = ChrW(2)

  ''' <summary>A 64 KB card whose header (last address) is "000123".</summary>
  Private Shared Function card64k() As Byte()
    ' card(65535) holds 65536 bytes, which is 64 KB. All bytes are zero except the six ASCII
    ' header characters at offset 0.
    Dim card(65535) As Byte
    Encoding.ASCII.GetBytes("000123").CopyTo(card, 0)
    Return card
  End Function

  <Fact>
  Public Sub カードの挿入_電源_ロック_LED_電池_メモリ情報_最終アドレス()
    Using line As New NC2Line(card64k()), dev As New NC2Device(line.Port)
      dev.Open()
      Assert.True(NC2Command.CheckCardInserted(dev))
      Assert.True(NC2Command.CardPowerOn(dev))
      Assert.True(NC2Command.CardLock(dev))
      Assert.True(NC2Command.LEDRed(dev) AndAlso NC2Command.LEDGreen(dev) AndAlso NC2Command.LEDOff(dev))
      Assert.True(NC2Command.CheckBattery(dev))
      Dim info As NC2MemoryInfo = NC2Command.GetMemoryInfo(dev)
      Assert.Equal(NC2MemoryInfo.Kind.SRAM, info.MemoryKind)
      Assert.Equal(64, info.Capacity)
      ' Yields &HFFFF, the last index of the 65536-byte card, not the "000123" header text.
      Assert.Equal(&HFFFF, NC2Command.GetLastAddress(dev))
      Assert.True(NC2Command.CardPowerOff(dev) AndAlso NC2Command.CardUnlock(dev))
    End Using
  End Sub

  <Fact>
  Public Sub 読み込み_書き込み_消去がカードに届く()
    Using line As New NC2Line(card64k()), dev As New NC2Device(line.Port)
      dev.Open()
      Assert.True(NC2Command.CardPowerOn(dev) AndAlso NC2Command.CardLock(dev))
      Assert.Equal("000123", NC2Command.ReadData(dev, 0, 6))
      Assert.True(NC2Command.WriteData(dev, "PILE-7", &H1000, 6))
      ' The rejected write leaves &H1006 onward as zeros, which the image check below confirms.
      Assert.False(NC2Command.WriteData(dev, "PILE-8", &H1006, 5)) ' size differs from the data: not sent
      Assert.Equal("PILE-7", NC2Command.ReadData(dev, &H1000, 6))
      Assert.True(NC2Command.ClearData(dev, 0, 6))
      ' ReadData returns Nothing when the first byte is zero. With no reply at all it returns ""
      ' instead.
      Assert.Null(NC2Command.ReadData(dev, 0, 6)) ' cleared memory starts with a zero byte
      Assert.True(NC2Command.SetCurrentAddress(dev, &H20) AndAlso NC2Command.WriteByte(dev, "Z"))
      ' WriteByte advances the current address by one, so &H20 becomes &H21.
      Assert.Equal(&H21, NC2Command.GetCurrentAddress(dev))
      Dim image() As Byte = File.ReadAllBytes(line.Card)
      ' The twelve bytes from &H1000 are "PILE-7" followed by six zeros, so the size-mismatched
      ' write never landed.
      Assert.Equal("PILE-7" & New String(ChrW(0), 6), Encoding.ASCII.GetString(image, &H1000, 12))
      Assert.Equal(New String(ChrW(0), 6), Encoding.ASCII.GetString(image, 0, 6))
      Assert.Equal(AscW("Z"c), CInt(image(&H20)))
    End Using
  End Sub

  <Fact>
  Public Sub 応答なし_不正な応答()
    ' ReceiveTimeout is shared state. It is lowered so that no-reply cases end quickly, and
    ' restored in Finally so other tests keep the original value.
    Dim timeout As Integer = NC2Command.ReceiveTimeout
    NC2Command.ReceiveTimeout = 300
    Try
      ' Passing Nothing instead of a card gives a second pty, which the test answers itself
      ' through ask.
      Using line As New NC2Line(Nothing), dev As New NC2Device(line.Port)
        ' Before Open, a command returns False rather than throwing.
        Assert.False(NC2Command.CardPowerOn(dev)) ' port not open
        dev.Open()
        ' no reply within ReceiveTimeout
        Assert.False(ask(line, Nothing, Function() NC2Command.CheckCardInserted(dev)))
        Assert.Equal("", ask(line, Nothing, Function() NC2Command.ReadData(dev, 0, 6)))
        Assert.Equal(0, ask(line, Nothing, Function() NC2Command.GetLastAddress(dev)))
        ' replies the commands refuse
        Assert.False(ask(line, ChrW(&H15), Function() NC2Command.CardPowerOn(dev)))
        Assert.False(ask(line, STX & "N" & vbCrLf, Function() NC2Command.CheckCardInserted(dev)))
        Assert.False(ask(line, STX & "L" & vbCrLf, Function() NC2Command.CheckBattery(dev)))
        Assert.Null(ask(line, STX & "S00064" & vbCrLf, Function() NC2Command.GetMemoryInfo(dev)))
        Assert.Null(ask(line, ChrW(&H15), Function() NC2Command.ReadDataAsByte(dev, 0, 6)))
        Assert.Null(ask(line, STX & "0001", Function() NC2Command.ReadDataAsByte(dev, 0, 6))) ' data cut short: no CR LF
        ' any letter but S is EEPROM; a reply cut short still counts once the timeout ends
        Assert.Equal(NC2MemoryInfo.Kind.EEPROM, ask(line, STX & "E0128" & vbCrLf, Function() NC2Command.GetMemoryInfo(dev)).MemoryKind)
        Assert.True(ask(line, STX & "F", Function() NC2Command.CheckCardInserted(dev)))
      End Using
    Finally
      NC2Command.ReceiveTimeout = timeout
    End Try
  End Sub

  ''' <summary>
  ''' Starts the peer's answer before running the command, so the reply is ready when the command's
  ''' frame arrives. Wait(5000) fails the test if the peer never reads a frame ending in a line
  ''' feed.
  ''' </summary>
  Private Shared Function ask(Of T)(ByVal line As NC2Line, ByVal reply As String, ByVal command As Func(Of T)) As T
    Dim answered As Threading.Tasks.Task = line.Answer(reply)
    Dim result As T = command()
    Assert.True(answered.Wait(5000))
    Return result
  End Function
End Class
