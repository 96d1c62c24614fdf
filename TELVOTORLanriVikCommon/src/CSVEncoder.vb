Option Explicit On

Imports System.Text

''' <summary>
''' カンマ区切りで保存する文字列をエンコードするためのクラス
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class CSVEncoder
    ''' <summary>
    ''' 文字列配列をエンコードする
    ''' </summary>
    ''' <param name="tokens">文字列配列</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Encode(ByVal tokens As List(Of String)) As String
        ' Every token is wrapped in quotes, even one with no comma or quote in it. Decode relies
        ' on the opening quote to start each token.
        Dim buff As New StringBuilder
        For Each t As String In tokens
            ' A comma goes before every token except the first. An empty list gives an empty
            ' string, and an empty token gives two quote characters.
            If 0 < buff.Length Then
                buff.Append(",")
            End If
            buff.Append("""")
            ' Embedded quotes are doubled, so a"b is written as "a""b".
            buff.Append(t.Replace("""", """"""))
            buff.Append("""")
        Next
        Return buff.ToString
    End Function

    ''' <summary>
    ''' CSVエンコードされた文字列を文字分解して返す
    ''' </summary>
    ''' <param name="encodedString"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Decode(ByVal encodedString As String) As List(Of String)
        Dim tokens As New List(Of String)

        ' Any exception is swallowed and the tokens decoded so far are returned. A null input
        ' therefore yields an empty list.
        Try
            ' True while the scanner is inside a quoted token.
            Dim encoded As Boolean = False
            Dim buff As New StringBuilder
            For i As Integer = 0 To encodedString.Length - 1
                If encodedString(i) = """" Then
                    If encoded = False Then
                        encoded = True
                        ' An opening quote clears whatever was collected between tokens, so stray
                        ' text outside quotes is dropped.
                        buff.Remove(0, buff.Length)
                    Else
                        Dim localCheckQuot As Boolean = False
                        ' A doubled quote inside a token is an escaped quote. One quote is kept
                        ' and the index skips the second, so "a""b" decodes to a"b.
                        If encoded = True AndAlso _
                            i + 1 < encodedString.Length AndAlso encodedString(i + 1) = """" Then
                            buff.Append("""")
                            i += 1
                            localCheckQuot = True
                        End If

                        ' A lone closing quote ends the token, so "x","" decodes to x and an empty
                        ' string.
                        If Not localCheckQuot Then
                            encoded = False
                            tokens.Add(buff.ToString)
                        End If
                    End If
                ElseIf encodedString(i) = ","c And encoded = False Then
                Else
                    ' Commas outside quotes are skipped by the empty branch above. Commas inside
                    ' quotes and all other characters are collected.
                    buff.Append(encodedString(i))
                End If
            Next

        Catch ex As Exception
        End Try

        ' An unterminated final token is never added, because tokens are added only at a closing
        ' quote.
        Return tokens
    End Function
End Class
