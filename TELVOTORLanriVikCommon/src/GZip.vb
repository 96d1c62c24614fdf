Option Explicit On

Imports System.IO
Imports System.IO.Compression


Public NotInheritable Class GZip
    Public Shared Function Compress(ByVal inputFilename As String, ByVal outputFilename As String) As Boolean
        Dim result As Boolean = False
        Try
            Dim readSize As Integer
            ' A VB array declared with bound 1024 holds 1025 bytes. Read may return fewer, and
            ' only readSize bytes are written.
            Dim buff(1024) As Byte

            Using fr As New FileStream(inputFilename, FileMode.Open, FileAccess.Read)
                Using fw As New FileStream(outputFilename, FileMode.Create)
                    ' gzw is disposed before fw, so the GZip trailer is written into the file
                    ' before the file closes.
                    Using gzw As New GZipStream(fw, CompressionMode.Compress)
                        Do
                            readSize = fr.Read(buff, 0, buff.Length)
                            ' Read returns 0 at end of input, which ends the loop.
                            If readSize <= 0 Then
                                Exit Do
                            End If

                            gzw.Write(buff, 0, readSize)
                        Loop

                    End Using
                End Using
            End Using
            ' This is reached only when every stream closed without error. Any exception,
            ' including a missing input file, yields False and may leave a partial output file.
            result = True
        Catch ex As Exception
        End Try

        Return result
    End Function


    Public Shared Function Decompress(ByVal inputFilename As String, ByVal outputFilename As String) As Boolean
        Dim result As Boolean = False
        Try
            Dim readSize As Integer
            Dim buff(1024) As Byte
            ' Despite the names, fw reads the compressed input and fr receives the decompressed
            ' output.
            Using fw As New FileStream(inputFilename, FileMode.Open, FileAccess.Read)
                Using fr As New FileStream(outputFilename, FileMode.Create)
                    ' Reading through gzr decompresses on demand. Input that is not gzip data
                    ' makes Read throw, which returns False.
                    Using gzr As New GZipStream(fw, CompressionMode.Decompress)

                        Do
                            readSize = gzr.Read(buff, 0, buff.Length)
                            If readSize <= 0 Then
                                Exit Do
                            End If

                            fr.Write(buff, 0, readSize)
                        Loop

                    End Using
                End Using
            End Using
            ' As in Compress, success is reported only after all three streams are disposed
            ' without error.
            result = True
        Catch ex As Exception
        End Try

        Return result
    End Function
End Class
