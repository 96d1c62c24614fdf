''' <summary>
''' Cleans lists of time, depth and feed-speed records by applying the filters enabled in
''' UserSetting in ascending 優先順位 order. Each public Pass* method copies its records into TargetLine
''' working rows and runs the private Pass once per enabled Param. After each Param that flagged
''' anything, it rebuilds a new container from clones of the original records, dropping rows marked
''' 削除 and writing back rows marked 置換. The working rows and their Action marks are shared across
''' Params, so a later rebuild also reflects earlier filters. With no enabled filter, no records or
''' no match, the methods return Nothing rather than the input.
''' </summary>
Public NotInheritable Class Filter
    Public Enum Kind
        深度
        フィード速度
        時間重複
    End Enum

    Public Enum AfterProcess
        消す
        置き換え
    End Enum

    ''' <summary>
    ''' Settings for one filter, loaded from UserSetting for the given Kind; a Kind outside the
    ''' three cases leaves every field at its default.
    ''' </summary>
    Public Class Param
        Implements IComparable(Of Param)

        Public ラベル As String
        Public 種類 As Kind
        Public 条件 As Single
        Public 処理 As AfterProcess
        Public 置換値 As Single
        Public 優先順位 As Integer


        Public Sub New(ByVal k As Kind)
            Dim ud As UserSetting = UserSetting.GetObject(True)
            Select Case k
                Case Kind.深度
                    ラベル = "深度"
                    種類 = Kind.深度
                    条件 = ud.フィルタリング_深度_条件
                    処理 = ud.フィルタリング_深度_処理
                    置換値 = ud.フィルタリング_深度_置換値
                    優先順位 = ud.フィルタリング_深度_優先順位

                Case Kind.フィード速度
                    ラベル = "フィード速度"
                    種類 = Kind.フィード速度
                    条件 = ud.フィルタリング_フィード速度_条件
                    処理 = ud.フィルタリング_フィード速度_処理
                    置換値 = ud.フィルタリング_フィード速度_置換値
                    優先順位 = ud.フィルタリング_フィード速度_優先順位

                Case Kind.時間重複
                    ラベル = "時間重複"
                    種類 = Kind.時間重複
                    条件 = ud.フィルタリング_時間重複_条件
                    処理 = ud.フィルタリング_時間重複_処理
                    置換値 = ud.フィルタリング_時間重複_置換値
                    優先順位 = ud.フィルタリング_時間重複_優先順位


            End Select
        End Sub

        Public Overrides Function toString() As String
            Return ラベル
        End Function

        ''' <summary>
        ''' Sorts ascending by 優先順位: a Param with 1 comes before one with 3, so lower numbers run
        ''' first in the Pass* loops.
        ''' </summary>
        Public Function CompareTo(ByVal other As Param) As Integer Implements System.IComparable(Of Param).CompareTo
            Return 優先順位 - other.優先順位
        End Function


    End Class


    Private Enum TargetLineAction
        何も
        削除
        置換
    End Enum

    ''' <summary>
    ''' Working copy of one record; its index matches the record's index in the source list, which
    ''' the rebuild relies on. Action starts as 何も and is only changed to 削除 or 置換, never back.
    ''' </summary>
    Private Class TargetLine
        Public Src As Object
        Public 時刻 As String
        Public 深度 As Decimal
        Public フィード速度 As Decimal
        Public Action As TargetLineAction = TargetLineAction.何も
    End Class

    ''' <summary>
    ''' Applies one Param to all working rows, editing them in place, and returns True if at least
    ''' one row matched. Rows flagged by an earlier Param still take part and can be flagged again,
    ''' the last assignment to Action winning.
    ''' </summary>
    Private Function Pass(ByVal tls As List(Of TargetLine), ByVal prm As Param) As Boolean
        Dim changed As Boolean = False

        '開削位置の深度を取得
        Dim targetd As Decimal = Decimal.MaxValue
        ' targetd starts at the smallest depth in the list; in the depth filter it then follows
        ' the last row that did not match.
        For i As Integer = 0 To tls.Count - 1
            targetd = Math.Min(targetd, tls(i).深度)
        Next

        Select Case prm.種類
            Case Kind.深度
                ' A row matches when it lies at least 条件 above targetd. Example with 条件 0.5 and
                ' depths 1.0, 1.2, 2.0, 1.3: targetd goes 1.0, 1.2, stays 1.2 while 2.0 matches
                ' with a difference of 0.8, then becomes 1.3. Falling depths never match because
                ' their difference is negative.
                For i1 As Integer = 0 To tls.Count - 1
                    'データが対象の条件に合致？
                    If System.Convert.ToSingle(tls(i1).深度 - targetd) >= prm.条件 Then
                        Select Case prm.処理
                            Case AfterProcess.消す
                                tls(i1).Action = TargetLineAction.削除
                            Case AfterProcess.置き換え
                                ' The replacement goes into the working row and is copied onto the
                                ' rebuilt record; matched rows do not move targetd.
                                tls(i1).深度 = prm.置換値
                                tls(i1).Action = TargetLineAction.置換
                        End Select
                        changed = True
                    Else
                        targetd = tls(i1).深度
                    End If
                Next
            Case Kind.フィード速度
                For i1 As Integer = 0 To tls.Count - 1
                    If System.Convert.ToSingle(tls(i1).フィード速度) >= prm.条件 Then
                        Select Case prm.処理
                            Case AfterProcess.消す
                                tls(i1).Action = TargetLineAction.削除
                            Case AfterProcess.置き換え
                                tls(i1).フィード速度 = prm.置換値
                                tls(i1).Action = TargetLineAction.置換
                        End Select
                        changed = True
                    End If
                Next
            Case Kind.時間重複
                Dim lastts As String = ""
                For i As Integer = 0 To tls.Count - 1
                    ' Only consecutive repeats are caught: lastts is updated on every row, so in a
                    ' run of three equal 時刻 strings the second and third are flagged and the first
                    ' is kept.
                    If tls(i).時刻 = lastts Then
                        tls(i).Action = TargetLineAction.削除
                        changed = True
                    End If
                    lastts = tls(i).時刻
                Next
        End Select
        Return changed

    End Function

    Public Function PassGiTouchPanelFile(ByVal cardFile As GiTouchPanelFile) As GiTouchPanelFile
        Dim r As GiTouchPanelFile = Nothing

        Dim ud As UserSetting = UserSetting.GetObject(True)

        '有効なパラメータの取得
        Dim lst As New List(Of Param)
        ' Params are built fresh from UserSetting on every call; List.Sort is not stable, so
        ' Params with equal 優先順位 have no fixed relative order.
        If ud.フィルタリング_深度_有効 Then
            lst.Add(New Param(Kind.深度))
        End If
        If ud.フィルタリング_フィード速度_有効 Then
            lst.Add(New Param(Kind.フィード速度))
        End If
        If ud.フィルタリング_時間重複_有効 Then
            lst.Add(New Param(Kind.時間重複))
        End If
        lst.Sort()

        ' And evaluates both sides; unless both counts are positive, r stays Nothing.
        If cardFile.Records.Count > 0 And lst.Count > 0 Then
            '作業用処理データコピー
            Dim tls As New List(Of TargetLine)
            For Each rec As GiTouchPanelRecord In cardFile.Records
                Dim tlx As New TargetLine
                tlx.時刻 = rec.時刻
                tlx.深度 = rec.深度
                tlx.フィード速度 = rec.フィード速度
                tls.Add(tlx)
            Next

            ' Each Param that changed something triggers a full rebuild from the original records,
            ' so r ends as the last rebuild, which already carries the marks of all earlier
            ' Params. Rows marked 削除 match no Case and are left out.
            For Each prm As Param In lst
                If Pass(tls, prm) Then
                    Dim nlst As New List(Of GiTouchPanelRecord)
                    For i As Integer = 0 To cardFile.Records.Count - 1
                        Dim c As GiTouchPanelRecord = cardFile.Records(i).Clone
                        Select Case tls(i).Action
                            Case TargetLineAction.何も
                                nlst.Add(c)
                            Case TargetLineAction.置換
                                c.時刻 = tls(i).時刻
                                c.深度 = tls(i).深度
                                c.フィード速度 = tls(i).フィード速度
                                nlst.Add(c)
                        End Select
                    Next
                    r = New GiTouchPanelFile(Nothing)
                    r.Records = nlst
                End If

            Next
        End If


        Return r
    End Function


    ''' <summary>
    ''' Same steps as PassGiTouchPanelFile, applied to CFCardFile records.
    ''' </summary>
    Public Function PassCardFile(ByVal cardFile As CFCardFile) As CFCardFile
        Dim r As CFCardFile = Nothing

        Dim ud As UserSetting = UserSetting.GetObject(True)

        '有効なパラメータの取得
        Dim lst As New List(Of Param)
        If ud.フィルタリング_深度_有効 Then
            lst.Add(New Param(Kind.深度))
        End If
        If ud.フィルタリング_フィード速度_有効 Then
            lst.Add(New Param(Kind.フィード速度))
        End If
        If ud.フィルタリング_時間重複_有効 Then
            lst.Add(New Param(Kind.時間重複))
        End If
        lst.Sort()

        If cardFile.Records.Count > 0 And lst.Count > 0 Then
            '作業用処理データコピー
            Dim tls As New List(Of TargetLine)
            For Each rec As CFDataRecord In cardFile.Records
                Dim tlx As New TargetLine
                tlx.時刻 = rec.時刻
                tlx.深度 = rec.深度
                tlx.フィード速度 = rec.フィード速度
                tls.Add(tlx)
            Next

            For Each prm As Param In lst
                If Pass(tls, prm) Then
                    Dim nlst As New List(Of CFDataRecord)
                    For i As Integer = 0 To cardFile.Records.Count - 1
                        Dim c As CFDataRecord = cardFile.Records(i).Clone
                        Select Case tls(i).Action
                            Case TargetLineAction.何も
                                nlst.Add(c)
                            Case TargetLineAction.置換
                                c.時刻 = tls(i).時刻
                                c.深度 = tls(i).深度
                                c.フィード速度 = tls(i).フィード速度
                                nlst.Add(c)
                        End Select
                    Next
                    ' Unlike PassGiTouchPanelFile, the rebuilt container keeps the source
                    ' FileName.
                    r = New CFCardFile(cardFile.FileName)
                    r.Records = nlst
                End If

            Next
        End If


        Return r
    End Function

    ''' <summary>
    ''' Same steps again for NC2DataReader records; callers must handle a Nothing result.
    ''' </summary>
    Public Function PassMemData(ByVal dr As NC2DataReader) As NC2DataReader
        Dim r As NC2DataReader = Nothing

        Dim ud As UserSetting = UserSetting.GetObject(True)

        '有効なパラメータの取得
        Dim lst As New List(Of Param)
        If ud.フィルタリング_深度_有効 Then
            lst.Add(New Param(Kind.深度))
        End If
        If ud.フィルタリング_フィード速度_有効 Then
            lst.Add(New Param(Kind.フィード速度))
        End If
        If ud.フィルタリング_時間重複_有効 Then
            lst.Add(New Param(Kind.時間重複))
        End If
        lst.Sort()

        If dr.Records.Count > 0 And lst.Count > 0 Then
            '作業用処理データコピー
            Dim tls As New List(Of TargetLine)
            For Each rec As NC2DataRecord In dr.Records
                Dim tlx As New TargetLine
                tlx.時刻 = rec.時刻
                tlx.深度 = rec.深度
                tlx.フィード速度 = rec.フィード速度
                tls.Add(tlx)
            Next

            For Each prm As Param In lst
                If Pass(tls, prm) Then
                    Dim nlst As New List(Of NC2DataRecord)
                    For i As Integer = 0 To dr.Records.Count - 1
                        Dim c As NC2DataRecord = dr.Records(i).Clone
                        Select Case tls(i).Action
                            Case TargetLineAction.何も
                                nlst.Add(c)
                            Case TargetLineAction.置換
                                c.時刻 = tls(i).時刻
                                c.深度 = tls(i).深度
                                c.フィード速度 = tls(i).フィード速度
                                nlst.Add(c)
                        End Select
                    Next
                    ' The rebuilt reader carries over ResultAddress and ResultNum, so only Records
                    ' differs from the input.
                    r = New NC2DataReader(dr.ResultAddress, dr.ResultNum)
                    r.Records = nlst
                End If

            Next
        End If


        Return r
    End Function

End Class
