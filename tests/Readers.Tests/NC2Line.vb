''' <summary>
''' socat が作る pty (Port) の向こうに、与えたカードの中身（Nothing ならカードなし）を持つ NC2 機器の
''' 代役 (stubs/NC2Device) を置く。pty には CTS/DSR がないので、試験は libptymodem.so を先読みして動かす。
''' </summary>
Friend NotInheritable Class NC2Line
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own temporary folder, which holds the pty link and the card image.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "nc2-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Port As String = Path.Combine(Folder, "tty")
    Public ReadOnly Card As String = Path.Combine(Folder, "card.img")
    Private ReadOnly m_socat As Process

    Public Sub New(ByVal card() As Byte)
        ' Fails before anything starts when the pty helper library is not preloaded.
        If Not (Environment.GetEnvironmentVariable("LD_PRELOAD") & "").Contains("libptymodem.so") Then
            Throw New InvalidOperationException("run with LD_PRELOAD=<repo>/stubs/NC2Device/bin/Release/libptymodem.so")
        End If
        Directory.CreateDirectory(Folder)
        ' With no card, no image file is written, so the device finds none.
        If card IsNot Nothing Then File.WriteAllBytes(Me.Card, card)
        Dim exe As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(NC2Line).Assembly.Location), "../../../../stubs/NC2Device/bin/Release/NC2Device.exe"))
        ' socat makes a raw pty without echo, linked at Port, and connects it to the stub run
        ' under mono with the card path.
        m_socat = Process.Start(New ProcessStartInfo("socat", "PTY,link=" & Port & ",raw,echo=0 ""EXEC:mono " & exe & " " & Me.Card & """") With {.UseShellExecute = False})
        ' Polls every 50 ms, for at most 10 s, until socat has created the link.
        Dim until As Date = Now.AddSeconds(10)
        While Not File.Exists(Port)
            If Now > until Then Throw New TimeoutException("socat made no pty")
            Threading.Thread.Sleep(50)
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' kill sends the default terminate signal so socat can close the pty. It is killed
        ' outright if it has not exited within 5 s, and then the folder is deleted.
        Process.Start("kill", m_socat.Id.ToString()).WaitForExit()
        If Not m_socat.WaitForExit(5000) Then m_socat.Kill()
        Directory.Delete(Folder, True)
    End Sub
End Class
