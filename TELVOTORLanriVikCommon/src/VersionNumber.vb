Option Explicit On

''' <summary>
''' バージョン番号比較クラス
''' </summary>
''' <remarks></remarks>
Public Class VersionNumber
    Implements IComparable(Of VersionNumber)

    ''' <summary>
    ''' Fills the four fields of the given instance from a dotted string such as 1.2.3.4. Fewer than
    ''' four parts throws inside the Try and returns False, and extra parts are ignored.
    ''' </summary>
    Public Shared Function TryParse(ByVal versionStr As String, ByVal versionNum As VersionNumber)
        Try
            Dim versionNumberParts As String() = versionStr.Split(New Char() {"."c})
            ' Fields parsed before a failing part stay set. For 1.x.3.4, Major becomes 1, Minor
            ' becomes 0 and False is returned.
            If Not Int32.TryParse(versionNumberParts(0), versionNum.Major) Then Return False
            If Not Int32.TryParse(versionNumberParts(1), versionNum.Minor) Then Return False
            If Not Int32.TryParse(versionNumberParts(2), versionNum.Build) Then Return False
            If Not Int32.TryParse(versionNumberParts(3), versionNum.Revision) Then Return False
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    Public Function CompareTo(ByVal other As VersionNumber) As Integer Implements System.IComparable(Of VersionNumber).CompareTo
        Dim result As Integer
        result = Me.Major - other.Major
        If result = 0 Then
            result = Me.Minor - other.Minor
            If result = 0 Then
                result = Me.Build - other.Build
                If result = 0 Then
                    result = Me.Revision - other.Revision
                End If
            End If
        End If

        Return result
    End Function

    Public Major As Integer
    Public Minor As Integer
    Public Build As Integer
    Public Revision As Integer
End Class
