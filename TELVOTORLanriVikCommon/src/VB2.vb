' Byte-oriented string helpers in the style of classic Visual Basic, plus process launching. The
' length, cut, search and pad helpers measure text by its code page 932 (Shift-JIS) byte length,
' where half-width characters take one byte and full-width ones two. The padding and truncation
' build on LenB and LeftB. The two launchers differ: Yobidashi_Loop starts or re-shows a program
' and blocks until its window is minimised or it exits, while OpenVB2Application hands the program
' to a temporary batch file.
#Region "Imports"
Option Strict On
Option Explicit On

Imports System.Text
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.ComponentModel
Imports System.Windows.Forms

#End Region

Public NotInheritable Class VB2

#Region "Static Members"
    ''' <summary>バイト単位の長さを返します。</summary>
    ''' <param name="str">調査する文字列。</param>
    ''' <returns>バイト単位の長さ。</returns>
    Public Shared Function LenB(ByVal str As String) As Integer
        ' "aあ" measures 3: one byte for the half-width letter and two for the full-width one.
        Return Encoding.GetEncoding(932).GetByteCount(str)
    End Function

    ''' <summary>指定されたバイト数で文字列の左端から既定の文字数を返します。</summary>
    ''' <param name="str">取り出し元の文字列</param>
    ''' <param name="len">バイト数。</param>
    ''' <returns>stringType 値の左端から length バイト数。</returns>
    Public Shared Function LeftB(ByVal str As String, ByVal len As Integer) As String
        If str Is Nothing Then Return str
        If LenB(str) <= len Then Return str

        Dim arySJIS() As Byte = Encoding.GetEncoding(932).GetBytes(str)
        Dim aryLeft(len - 1) As Byte
        ' The cut is at a byte boundary, so when len falls inside a two-byte character, its lead
        ' byte alone is decoded at the end of the result.
        Array.Copy(arySJIS, 0, aryLeft, 0, len)

        Return Encoding.GetEncoding(932).GetString(aryLeft)
    End Function

    ''' <summary>指定されたバイト数で文字列の右端から既定の文字数を返します。</summary>
    ''' <param name="str">取り出し元の文字列</param>
    ''' <param name="len">文字数</param>
    ''' <returns>stringType 値の右端から length 文字数</returns>
    Public Shared Function RightB(ByVal str As String, ByVal len As Integer) As String
        If str Is Nothing Then Return str
        If LenB(str) <= len Then Return str

        Dim arySJIS() As Byte = Encoding.GetEncoding(932).GetBytes(str)
        Dim aryRight(len - 1) As Byte

        ' Copies the last len bytes, so the cut can likewise start inside a two-byte character.
        Array.Copy(arySJIS, arySJIS.Length - len, aryRight, 0, len)

        Return Encoding.GetEncoding(932).GetString(aryRight)
    End Function

    ''' <summary>
    ''' VB2008から削除された関数
    ''' </summary>
    ''' <param name="str">文字列</param>
    ''' <param name="start">始まり(1から)</param>
    ''' <param name="len">長さ</param>
    ''' <returns>バイト単位で指定された文字列の位置から既定の文字数を返します。</returns>
    Public Shared Function MidB(ByVal str As String, ByVal start As Integer, ByVal len As Integer) As String

        If str Is Nothing Then Return str

        ' start is a 1-based byte position, and len is clipped to the bytes remaining, so
        ' MidB("abcdef", 3, 10) returns "cdef". A clipped length of 0 or less returns an empty
        ' string.
        If len > LenB(str) - start + 1 Then
            len = LenB(str) - start + 1
        End If

        If len <= 0 Then
            Dim s As Byte() = Encoding.GetEncoding(932).GetBytes("")
            Return Encoding.GetEncoding(932).GetString(s)
        End If

        Dim arySJIS() As Byte = Encoding.GetEncoding(932).GetBytes(str)
        Dim aryMid(len - 1) As Byte
        Array.Copy(arySJIS, start - 1, aryMid, 0, len)

        Return Encoding.GetEncoding(932).GetString(aryMid)
    End Function

    ''' <summary>
    ''' VB2008から削除された関数
    ''' </summary>
    ''' <param name="str">検索される文字列</param>
    ''' <param name="ss">検索する文字列</param>
    Public Shared Function InStrB(ByVal str As String, ByVal ss As String) As String
        ' InStr gives a 1-based character position, and counting the Shift-JIS bytes before it
        ' turns that into a byte position, returned as text. Searching "b" in "あいb" gives
        ' character 3 with four bytes before it, so "5"; not found gives "0".
        Dim tmp As Integer = InStr(str, ss)
        Dim tmp2 As String = str.Substring(0, Math.Max(tmp - 1, 0))
        Return CType(If(tmp = 0, 0, Encoding.GetEncoding(932).GetByteCount(tmp2) + 1), String)
    End Function

    ''' <summary>
    ''' 右側に空白を追加し、指定した長さの文字列を返します。
    ''' </summary>
    ''' <param name="str">対象</param>
    ''' <param name="num">長さ</param>
    ''' <returns>右側に空白を追加し、指定した長さの文字列</returns>
    Public Shared Function MyPadRight(ByVal str As String, ByVal num As Integer) As String

        Dim tmp As Integer = LenB(str)

        ' Width is in bytes: "あ" padded to 4 gets two spaces, and longer text is cut by LeftB.
        If tmp > num Then
            Return LeftB(str, num)
        Else
            Return (str + Space(num - tmp))
        End If
    End Function

    ''' <summary>
    ''' 小文字を大文字へ変換します。
    ''' </summary>
    ''' <param name="str">対象文字列</param>
    ''' <returns>小文字を大文字へ変換した文字列</returns>
    Public Shared Function KanaS2D(ByVal str As String) As String

        ' Maps the small half-width katakana to their full-size half-width forms; other characters
        ' are untouched.
        str = str.Replace("ｧ", "ｱ")
        str = str.Replace("ｨ", "ｲ")
        str = str.Replace("ｩ", "ｳ")
        str = str.Replace("ｪ", "ｴ")
        str = str.Replace("ｫ", "ｵ")
        str = str.Replace("ｬ", "ﾔ")
        str = str.Replace("ｭ", "ﾕ")
        str = str.Replace("ｮ", "ﾖ")
        str = str.Replace("ｯ", "ﾂ")

        Return str
    End Function

    Public Shared Function MkB(ByVal value As Byte) As String
        Dim b As Byte() = New Byte(0) {}
        b(0) = value
        Return CType(Encoding.GetEncoding(932).GetString(b), String)
    End Function

    Public Shared Function MkL(ByVal value As UInt32) As String
        Dim b As Byte() = New Byte(3) {}

        ' Bytes are laid out least significant first, so &H01020304 yields 04 03 02 01 before they
        ' are decoded as code page 932.
        b(0) = CType(&HFF And value, Byte)
        b(1) = CType((&HFF00 And value) >> 8, Byte)
        b(2) = CType((&HFF0000 And value) >> 16, Byte)
        b(3) = CType((&HFF000000 And value) >> 24, Byte)

        Return CType(Encoding.GetEncoding(932).GetString(b), String)
    End Function

    ''' <summary>
    ''' Pro_Name：起動するプロセス名
    ''' Command_Line：プロセスの起動時に渡されたコマンドライン
    ''' Caption_Name：他のアプリケーションを呼び出した後でそのウィンドウをアクティブにするのに使う
    ''' </summary>
    Public Shared Sub Yobidashi_Loop(ByVal Pro_Name As String, ByVal Command_Line As String, ByVal Caption_Name As String)
        Dim ProcName As String
        Dim myProcs As Process()
        Dim myProc As Process
        Dim myStartInfo As ProcessStartInfo

        'Pro_Nameに拡張子が付いたままで渡された場合に対応する
        'プロセス名には拡張子を含めない
        ProcName = System.IO.Path.GetFileNameWithoutExtension(Pro_Name)

        Try
            ' Matching is by process name without extension. When none is running, the program is
            ' started through the shell and waited on until idle; otherwise the first match's main
            ' window gets show command 1, SW_SHOWNORMAL.
            myProcs = Process.GetProcessesByName(ProcName)
            If myProcs Is Nothing Then
                Return
            End If

            If myProcs.Length < 1 Then
                myStartInfo = New ProcessStartInfo
                myStartInfo.WindowStyle = ProcessWindowStyle.Normal

                myStartInfo.UseShellExecute = True
                myStartInfo.FileName = Pro_Name
                myStartInfo.Arguments = Command_Line

                myProc = New Process
                myProc.StartInfo = myStartInfo
                myProc.Start()

                myProc.WaitForInputIdle()

                ReDim myProcs(0)

                myProcs(0) = myProc
            Else
                Win32.ShowWindow(CType(myProcs(0).MainWindowHandle, Integer), 1)
            End If

            '最小化＆終了チェック
            Do
                ' Polls until the window is minimised, the process exits or a check throws.
                ' Refresh updates the cached window handle and exit state on each pass, and
                ' Application.DoEvents keeps the caller's UI responsive while it blocks.
                myProcs(0).Refresh()
                Try
                    If Win32.IsIconic(CType(myProcs(0).MainWindowHandle, Integer)) = 1 Then
                        Exit Do
                    End If
                    If myProcs(0).HasExited = True Then
                        Exit Do
                    End If
                Catch ex As Exception
                    Exit Do
                End Try
                Application.DoEvents()
            Loop
        Catch ex As Win32Exception When ex.NativeErrorCode = 1223
            '起動するために動作をキャンセルしました: ユーザーが起動を許可しませんでした。
        End Try
    End Sub

    '旧YBMCHKから移植
    Public Shared Sub OpenVB2Application(ByVal Pro_Name As String)
        '実行バッチ作成 
        Dim batfile As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\exec.bat" '文書用フォルダにexec.batを作る
        ybmcim.GetObject("YBMCIM.INI")
        Dim str1 As String
        str1 = "cd C:\"
        ' The batch changes to C:\ and runs "start" with the program, so cmd launches it without
        ' waiting. WaitForExit therefore waits only for the batch, after which the file in the
        ' Documents folder is deleted.
        Using SW1ob As StreamWriter = New StreamWriter(batfile)
            '文書用フォルダ上に作った実行バッチファイルに記述
            SW1ob.WriteLine(str1)
            str1 = "start " + Pro_Name
            SW1ob.WriteLine(str1)
            SW1ob.WriteLine("exit")
        End Using

        '起動のための実行バッチを実行
        Dim myProcess As Process = Nothing
        myProcess = Process.Start(batfile)
        myProcess.WaitForExit()

        '実行バッチファイル消去 
        File.Delete(batfile)
    End Sub
#End Region

End Class
