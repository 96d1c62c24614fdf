' Locates folders the application needs: the directory of the entry executable, the shared
' documents folder through the shell API, and the per-user VirtualStore folder under local
' application data. Each method returns a path string without checking that the folder exists.
#Region "Imports"
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Reflection
Imports System.Runtime.InteropServices

#End Region

''' -------------------------------------------------------------
''' <summary>
''' フォルダ関連操作　雑多なもの
''' </summary>
''' -------------------------------------------------------------
Public NotInheritable Class PathUtil

#Region "DLL Deleclarations"

    ''' <param name="hwndOwner">IntPtr.Zero to get the default directory</param>
    ''' <param name="hToken">−1 if you want the current login user.</param>
    <DllImport("shell32.dll")> _
    Private Shared Function SHGetFolderPath(ByVal hwndOwner As IntPtr, ByVal nFolder As Integer, ByVal hToken As IntPtr, ByVal dwFlags As Integer, ByVal pszPath As StringBuilder) As Integer
    End Function

#End Region

    Public Shared Function GetExeFolder() As String

        Dim path As String = ""

        Dim asmName As Assembly = Assembly.GetEntryAssembly()
        ' GetEntryAssembly returns Nothing when no managed entry point started the process, and
        ' the method then returns an empty string.
        If asmName IsNot Nothing Then
            Dim fi As New FileInfo(asmName.Location)
            path = fi.DirectoryName
        End If

        Return path
    End Function

    Public Shared Function GetCommonDataPath() As String
        Const CSIDL_COMMON_DOCUMENTS As Integer = &H2E

        ' Vista以降
        Dim path As New StringBuilder(1024)
        ' The result is read from the buffer the shell filled, and the call's return value plays
        ' no part in it.
        SHGetFolderPath(IntPtr.Zero, CSIDL_COMMON_DOCUMENTS, IntPtr.Zero, 0, path)
        Return path.ToString()
    End Function

    Public Shared Function GetVistaVirtualStorePath() As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "VirtualStore")
    End Function

End Class
