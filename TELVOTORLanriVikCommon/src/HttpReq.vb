' Builds and sends HTTP requests from form fields and files collected beforehand. Entries added
' with AddValue feed two methods. GetMethod appends them to the URL as a query string and
' downloads the response with WebClient. PostMethod sends them, together with the AddPostFile
' entries, as a multipart/form-data body through HttpWebRequest. Entries stay in place across
' calls until ClearValues or ClearPostFile. Optional benchmarking, shared by all instances through
' Shared fields, times each request with Environment.TickCount and can append the elapsed
' milliseconds to a log file.
Imports System.Web
Imports System.Text
Imports System.Net
Imports System.IO

Public Class HttpReq

    Private Class data_entry_t
        Public key As String = ""
        Public value As String = ""

        Public Function ToGetString() As String

            ' Only the value is URL-encoded as UTF-8; the key is used as given. For example, ("q",
            ' "a b") gives "q=a+b".
            Dim result As String = key + "=" + HttpUtility.UrlEncode(value, Encoding.UTF8)

            Return result
        End Function

        ''' <summary>
        ''' One part consists of a delimiter line, a Content-Disposition line, a blank line, the raw
        ''' value and a CRLF. Neither key nor value is escaped.
        ''' </summary>
        Public Function ToMultipartString(ByVal boundary As String) As String
            Dim result As String = "--" + boundary + ControlChars.NewLine +
                "Content-Disposition: form-data; name=""" + key + """" + ControlChars.NewLine +
                ControlChars.NewLine +
                value + ControlChars.NewLine

            Return result
        End Function
    End Class

    Private m_data_entries As New List(Of data_entry_t)

    Private Class file_entry_t
        Public key As String = ""

        Private m_filename As String = ""
        Private m_filesize As Integer = 0
        ''' <summary>
        ''' The size is taken when the name is set, and stays 0 if the file is missing or
        ''' FileInfo fails. PostMethod reads the size again for ContentLength.
        ''' </summary>
        Public Property filename() As String
            Get
                Return m_filename
            End Get
            Set(ByVal value As String)
                m_filename = value
                If IO.File.Exists(value) Then
                    Try
                        Dim fi As New IO.FileInfo(value)
                        m_filesize = fi.Length
                    Catch ex As Exception

                    End Try
                End If
            End Set
        End Property

        Public ReadOnly Property filesize() As Integer
            Get
                Return m_filesize
            End Get
        End Property

        ''' <summary>
        ''' Only the file name, without its directory, goes into the header. For example,
        ''' "dir\photo.jpg" is sent as "photo.jpg".
        ''' </summary>
        Public Function ToMultipartStringStart(ByVal boundary) As String
            Dim fn As String = Path.GetFileName(m_filename)

            Dim result As String = "--" + boundary + ControlChars.NewLine +
                    "Content-Disposition: form-data; name=""" + key + """; filename=""" + fn + """" + ControlChars.NewLine +
                    "Content-Type: application/octet-stream" + ControlChars.NewLine +
                    "Content-Transfer-Encoding: binary" + ControlChars.NewLine +
                    ControlChars.NewLine

            Return result
        End Function

        ''' <summary>
        ''' This CRLF ends the file bytes before the next delimiter line.
        ''' </summary>
        Public Function ToMultipartStringEnd() As String
            Dim result As String = ControlChars.NewLine
            Return result
        End Function

    End Class

    Private m_file_entries As New List(Of file_entry_t)

    ''' <summary>
    ''' These fields are Shared, so every instance starts and stops the same timer and writes to the
    ''' same log.
    ''' </summary>
    Private Shared _benchmark As Boolean = False
    Private Shared _benchmark_prevtick As Integer = 0
    Private Shared _benchmark_nexttick As Integer = 0
    Private Shared _benchmark_outlog As Boolean = True
    Private Shared _benchmark_logname As String = ""
    Private Shared _benchmark_logfile As LogFile = Nothing

    Public Shared Sub EnableBenchmark(ByVal enable)
        _benchmark = enable
    End Sub

    ''' <summary>
    ''' Returns the milliseconds between the start and end ticks of the latest timed request from
    ''' any instance.
    ''' </summary>
    Public Shared Function GetBenckmarkCount() As Integer
        Return _benchmark_nexttick - _benchmark_prevtick
    End Function

    Public Shared Sub EnableBenchmarkOutlog(ByVal enable As Boolean)
        _benchmark_outlog = enable
    End Sub

    Public Shared Sub SetBenchmarkLogFileName(ByVal filename As String)
        _benchmark_logname = filename
    End Sub
    ''' <summary>
    ''' The log file object is created once and then kept. A name set after the first log entry
    ''' therefore has no effect. Without a name, it goes to HttpReq.log on the Desktop. Close is
    ''' called after each entry.
    ''' </summary>
    Private Sub _benchmark_outlog_do(ByVal url As String)
        If _benchmark_logfile Is Nothing Then
            If _benchmark_logname = "" Then
                _benchmark_logname = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "HttpReq.log")
            End If
            _benchmark_logfile = New LogFile(_benchmark_logname, True, False)
        End If

        Dim msg As String = String.Format("{0}ms==>{1}", (_benchmark_nexttick - _benchmark_prevtick), url)
        _benchmark_logfile.Add(msg)
        _benchmark_logfile.Close()
    End Sub

    Public Sub AddValue(ByVal key As String, ByVal value As String)
        Dim entry As New data_entry_t
        entry.key = key
        entry.value = value
        m_data_entries.Add(entry)
    End Sub

    Public Sub ClearValues()
        m_data_entries.Clear()
    End Sub

    Public Function GetMethod(ByVal url As String) As String
        Dim wc As New WebClient

        wc.Encoding = System.Text.Encoding.UTF8

        Dim sb As New StringBuilder(url)

        ' With entries a=1 and b="x y", the URL gets "?a=1&b=x+y". With no entries, the URL is
        ' used unchanged.
        If m_data_entries.Count > 0 Then
            sb.Append("?")
            For i As Integer = 0 To m_data_entries.Count - 1
                If i <> 0 Then
                    sb.Append("&")
                End If
                sb.Append(m_data_entries(i).ToGetString)
            Next

        End If

        ' The timing covers only the download, not building the URL.
        If _benchmark Then
            _benchmark_prevtick = System.Environment.TickCount
        End If

        ' If the download throws, the exception leaves here and no end tick or log entry is
        ' recorded.
        Dim result As String = wc.DownloadString(sb.ToString)

        If _benchmark Then
            _benchmark_nexttick = System.Environment.TickCount
            If _benchmark_outlog Then
                _benchmark_outlog_do(url)
            End If
        End If

        Return result
    End Function

    Public Sub AddPostFile(ByVal key As String, ByVal filename As String)
        Dim fe As New file_entry_t
        fe.key = key
        ' Setting filename also records the file size. The same key may be added several times,
        ' and each entry is sent as its own part.
        fe.filename = filename
        m_file_entries.Add(fe)
    End Sub

    Public Sub ClearPostFile()
        m_file_entries.Clear()
    End Sub


    ''' <summary>
    ''' The boundary separates parts, so it must not occur inside any field or file
    ''' content.
    ''' </summary>
    Private Function _gen_boundary() As String
        ' The "N" format gives 32 hex digits, so the boundary is 36 characters long.
        Return "----" + Guid.NewGuid().ToString("N")
    End Function

    ''' <summary>
    ''' The body is all field parts, then each file as header, raw bytes and CRLF, then the closing
    ''' delimiter. The response is read as text.
    ''' </summary>
    Public Function PostMethod(ByVal url As String) As String

        Dim result As String = ""

        Dim enc As Encoding = Encoding.UTF8
        Dim boundary As String = _gen_boundary()

        If _benchmark Then
            _benchmark_prevtick = System.Environment.TickCount
        End If


        Dim requ As HttpWebRequest = HttpWebRequest.Create(url)
        requ.Method = "POST"
        requ.ContentType = "multipart/form-data; boundary=" + boundary

        ' ContentLength must equal exactly the bytes written below, so this count follows the
        ' writes piece by piece. Each file counts with its size on disk at this point.
        Dim content_length As Long = 0
        Dim sb As New System.Text.StringBuilder
        For Each de As data_entry_t In m_data_entries
            sb.Append(de.ToMultipartString(boundary))
        Next
        Dim bytes As Byte() = enc.GetBytes(sb.ToString())
        content_length += bytes.Length

        ' The file header and trailer strings are built again at write time. With the same
        ' boundary they give the same text, so the counted bytes match the written ones.
        For Each fe As file_entry_t In m_file_entries
            Dim body1 As String = fe.ToMultipartStringStart(boundary)
            Dim body2 As String = fe.ToMultipartStringEnd()
            content_length += enc.GetByteCount(body1)
            content_length += New IO.FileInfo(fe.filename).Length
            content_length += enc.GetByteCount(body2)
        Next

        ' The closing delimiter is the boundary with "--" on both sides.
        Dim bytes3 As Byte() = enc.GetBytes("--" + boundary + "--" + ControlChars.NewLine)
        content_length += bytes3.Length
        requ.ContentLength = content_length

        Dim st As IO.Stream = requ.GetRequestStream()
        Try

            st.Write(bytes, 0, bytes.Length)

            For Each fe As file_entry_t In m_file_entries
                Dim body1 As String = fe.ToMultipartStringStart(boundary)
                Dim bytes1 As Byte() = enc.GetBytes(body1)

                st.Write(bytes1, 0, bytes1.Length)

                Using fs As New FileStream(fe.filename, IO.FileMode.Open, IO.FileAccess.Read)
                    Dim buf(0 To 4096) As Byte
                    Do While True
                        ' DoEvents processes this thread's pending window messages between chunks.
                        ' Form event handlers can therefore run in the middle of a post.
                        System.Windows.Forms.Application.DoEvents()
                        Dim slen As Integer = fs.Read(buf, 0, buf.Length)
                        If slen = 0 Then
                            Exit Do
                        End If
                        st.Write(buf, 0, slen)
                    Loop

                End Using

                Dim body2 As String = fe.ToMultipartStringEnd()
                Dim bytes2 As Byte() = enc.GetBytes(body2)

                st.Write(bytes2, 0, bytes2.Length)

            Next


            st.Write(bytes3, 0, bytes3.Length)

            ' The request stream is closed to complete the body before GetResponse is called.
            st.Close()

            Using resp As HttpWebResponse = requ.GetResponse()

                Dim rst As System.IO.Stream = resp.GetResponseStream()

                Using rstr As System.IO.StreamReader = New System.IO.StreamReader(rst)
                    result = rstr.ReadToEnd()
                End Using
                rst.Close()
                resp.Close()
            End Using
        Catch
            requ.Abort()
            Throw
        End Try

        If _benchmark Then
            _benchmark_nexttick = System.Environment.TickCount
            If _benchmark_outlog Then
                _benchmark_outlog_do(url)
            End If
        End If

        Return result
    End Function

End Class
