Option Explicit On

Imports System.Text.RegularExpressions


''' <summary>
''' 指定された文字列がE-Mailフォーマットにあっているかをチェックするクラス
''' </summary>
''' <remarks></remarks>
Public Class TextCheck
    Private Shared _regexEmail As Regex = _
            New Regex("^.+@[\w\.-]+\.\w{2,}$")

    ''' <summary>
    ''' Allows only digits and hyphens, at least one character. Spaces, parentheses or a leading +
    ''' fail.
    ''' </summary>
    Private Shared _regexTel As Regex = _
            New Regex("^[0-9-]+$")

    ''' <summary>
    ''' Same pattern as _regexTel; ValidAddress checks against it.
    ''' </summary>
    Private Shared _regexAddress As Regex = _
            New Regex("^[0-9-]+$")


    ''' <summary>
    ''' Eメールアドレスのチェック
    ''' </summary>
    ''' <param name="email">eメールアドレス</param>
    ''' <returns></returns>
    ''' <remarks>
    ''' , or ; or CrLf 区切り可能
    ''' </remarks>
    Public Shared Function ValidEmailAddress(ByVal email As String) As Boolean

        '***************************
        '正規表現
        '***************************


        Dim emailAddressList() As String = email.Split(New String() {",", ";", ControlChars.CrLf}, StringSplitOptions.RemoveEmptyEntries)
        If 0 < emailAddressList.Length Then
            For Each ea As String In emailAddressList
                ' The first address that fails the pattern ends the check with False.
                If Not _regexEmail.IsMatch(ea) Then
                    Return False
                End If
            Next
        End If
        Return True
    End Function

    Public Shared Function ValidTel(ByVal tel As String) As Boolean
        If _regexTel.IsMatch(tel) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Function ValidAddress(ByVal tel As String) As Boolean
        If _regexAddress.IsMatch(tel) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Function HasString(ByVal target As String, ByVal word As String) As Boolean
        ' An empty word is reported as absent rather than as found at index 0.
        If word = "" Then
            Return False
        ElseIf 0 <= target.IndexOf(word) Then
            Return True
        Else
            Return False
        End If

    End Function

End Class
