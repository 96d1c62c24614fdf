''' <summary>
''' 現場ごとの環境設定
''' </summary>
''' <remarks></remarks>
Public Class Field_Pref
    Inherits Table

    ''' <summary>
    ''' The -1 and Nothing defaults mean no 現場 has been assigned yet.
    ''' </summary>
    Public 現場ID As Integer = -1
    Public 現場 As Field = Nothing

    ''' <summary>
    ''' 環境設定のペア一覧から、プロパティ値を読み込む
    ''' </summary>
    ''' <param name="dic">ペア一覧</param>
    ''' <remarks></remarks>
    Public Sub LoadFromPair(dic As Dictionary(Of String, String))
        For Each item As KeyValuePair(Of String, String) In dic

        Next
    End Sub
End Class
