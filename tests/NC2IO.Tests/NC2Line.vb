Imports System.IO
Imports System.Threading.Tasks

''' <summary>
''' The serial line of one test: socat makes a pty (Port) whose other end is the NC2 device stand-in
''' holding the card image given, or, with no image, a second pty that the test answers itself.
''' The test process needs libptymodem.so preloaded: a pty has no CTS/DSR (stubs/NC2Device).
''' </summary>
Friend NotInheritable Class NC2Line
  Implements IDisposable

  Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "nc2-" & Guid.NewGuid().ToString("N"))
  Public ReadOnly Port As String = Path.Combine(Folder, "tty")
  Public ReadOnly Card As String = Path.Combine(Folder, "card.img")
  Private ReadOnly m_socat As Process
  Private ReadOnly m_peerIn, m_peerOut As FileStream ' apart: one Mono FileStream both read and written sends back the bytes it read ahead

  Public Sub New(ByVal card() As Byte)
    If Not (Environment.GetEnvironmentVariable("LD_PRELOAD") & "").Contains("libptymodem.so") Then
      Throw New InvalidOperationException("run with LD_PRELOAD=<repo>/stubs/NC2Device/bin/Release/libptymodem.so")
    End If
    Directory.CreateDirectory(Folder)
    Dim peer As String = Path.Combine(Folder, "peer")
    Dim other As String = "PTY,link=" & peer & ",raw,echo=0"
    If card IsNot Nothing Then
      File.WriteAllBytes(Me.Card, card)
      Dim exe As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(NC2Line).Assembly.Location), "../../../../stubs/NC2Device/bin/Release/NC2Device.exe"))
      other = """EXEC:mono " & exe & " " & Me.Card & """"
    End If
    m_socat = Process.Start(New ProcessStartInfo("socat", "PTY,link=" & Port & ",raw,echo=0 " & other) With {.UseShellExecute = False})
    Dim until As Date = Now.AddSeconds(10)
    While Not File.Exists(Port) OrElse (card Is Nothing AndAlso Not File.Exists(peer))
      If Now > until Then Throw New TimeoutException("socat made no pty")
      Threading.Thread.Sleep(50)
    End While
    If card Is Nothing Then
      m_peerIn = New FileStream(peer, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
      m_peerOut = New FileStream(peer, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
    End If
  End Sub

  ''' <summary>Reads the next frame on the test's end and answers it with reply (Nothing: no answer).</summary>
  Public Function Answer(ByVal reply As String) As Task
    Return Task.Run(Sub()
                      Dim b As Integer
                      Do
                        b = m_peerIn.ReadByte()
                      Loop Until b = 10 OrElse b < 0
                      If reply IsNot Nothing Then
                        m_peerOut.Write(Text.Encoding.ASCII.GetBytes(reply), 0, reply.Length)
                        m_peerOut.Flush()
                      End If
                    End Sub)
  End Function

  Public Sub Dispose() Implements IDisposable.Dispose
    If m_peerIn IsNot Nothing Then m_peerIn.Dispose() : m_peerOut.Dispose()
    Process.Start("kill", m_socat.Id.ToString()).WaitForExit()
    If Not m_socat.WaitForExit(5000) Then m_socat.Kill()
    Directory.Delete(Folder, True)
  End Sub
End Class
