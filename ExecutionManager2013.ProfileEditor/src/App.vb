' Gives the editor its process-wide helpers and its entry point: a lazily created shared instance,
' a check for another running copy of the program, and the folder of the entry executable. Main
' enables visual styles, shows the password dialog modally, and opens the main form only after
' that dialog returns OK.
Imports System.IO
Public Class App

    Private Shared m_instance As App = Nothing
    Public Shared Function GetObject() As App
        ' The instance is created on the first call, and later calls return that same object.
        If m_instance Is Nothing Then
            m_instance = New App
        End If
        Return m_instance
    End Function

    ''' <summary>
    ''' 重複起動チェック
    ''' </summary>
    Public Function DuplicateCheck() As Boolean
        Dim Proc1() As Process
        Proc1 = System.Diagnostics.Process.GetProcessesByName _
            (System.Diagnostics.Process.GetCurrentProcess.ProcessName)
        ' UBound gives the highest index, so a value above 0 means at least two processes share
        ' this name. For example, one process gives UBound 0 and the method returns True.
        If UBound(Proc1) > 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' 実行ファイルがあるディレクトリを返す
    ''' </summary>
    Public Function ExeDirectory() As String
        Dim retval As String = ""
        Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetEntryAssembly()
        ' GetEntryAssembly can return Nothing, and in that case an empty string is returned
        ' instead of a path.
        If Not (asm Is Nothing) Then
            Dim asmFile As New System.IO.FileInfo(asm.Location)
            retval = asmFile.DirectoryName
        End If
        Return retval
    End Function

    '管理者として実行されているかどうかを表すフラグ
    Private Shared _admin As Boolean = False
    '管理者として実行されているかを調べる
    Public Shared ReadOnly Property IsAdmin() As Boolean
        Get
            Return _admin
        End Get
    End Property
    ''' <summary>
    ''' アプリケーションのメイン エントリ ポイントです。
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()

        Application.VisualStyleState = VisualStyles.VisualStyleState.ClientAndNonClientAreasEnabled
        Application.EnableVisualStyles()

        Dim frmP As New frm_Password
        ' Any other dialog result, including Cancel after a wrong password, ends Main and so the
        ' application.
        If frmP.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim frm As New frm_Main
            frm.ShowDialog()
        End If

    End Sub
End Class
