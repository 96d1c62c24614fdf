' Stores one pile's section measurements as depth, flow and blade arrays of 63 entries each plus a
' separate 空掘長, and turns them into SectionDataBridge rows for board output. GenBridge pairs each
' depth with the next one to form intervals in metres, and 最大深度m takes the end of the last
' interval. ToCSV, FromCSV and Clone all walk the arrays in two runs: indices 0 to 20, then 空掘長,
' then 21 to 62.
Imports System.Windows.Forms
Imports TELVOTOR.LanriVik.Common

''' <summary>
''' フレキシブルボード出力用のデータクラス
''' </summary>
''' <remarks></remarks>
Public Class SectionDataBridge
    ''' <summary>
    ''' One output interval in metres, with start and end depths plus that interval's flow and blade
    ''' values, as filled by GenBridge.
    ''' </summary>
    Public 開始深度m As Decimal = 0
    Public 終了深度m As Decimal = 0
    Public 区間流量 As Decimal = 0
    Public 区間羽根 As Decimal = 0
End Class


''' <summary>
''' 区間データクラス
''' </summary>
''' <remarks></remarks>
Public Class SectionData
    Inherits Table

    Implements ICloneable


    ''' <summary>
    ''' Indices 0 to ITEMS_NUM form the first run of the CSV and Clone order. ITEMS_NUM2 is the
    ''' array upper bound, so each array holds 63 entries.
    ''' </summary>
    Public Const ITEMS_NUM As Integer = 20
    Public Const ITEMS_NUM2 As Integer = 62

    Public 杭 As Pile = Nothing
    Public 杭ID As Long = -1
    Public 区間ID As Long = -1
    Public 日付 As String = INVALID_DATE
    Public 時間 As String = INVALID_TIME
    Public 号棟 As String = ""
    Public 杭番 As String = ""

    Public 区間深度(ITEMS_NUM2) As Decimal
    Public 区間流量(ITEMS_NUM2) As Decimal
    Public 区間羽根切(ITEMS_NUM2) As Decimal
    Public 空掘長 As Decimal = 0


#Region "すべてのクラスで共通化するもの"
    ''' <summary>
    ''' 要素の名前（ToXml用）
    ''' </summary>
    Public ELEMENT_NAME As String = "区間データ"
#End Region


    ''' <summary>
    ''' 区間深度をｍ単位で取得する
    ''' </summary>
    ''' <param name="index">区間位置</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function 区間深度m(index As Integer) As Decimal
        Dim dec As Decimal

        ' Goes through Double and is converted back to Decimal on return; for example, a stored
        ' 250 gives 2.5.
        dec = Convert.ToDouble(区間深度(index)) / 100.0
        Return dec
    End Function


    ''' <summary>
    ''' 空掘長を「ｍ」単位に変換して取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function 空掘長m() As Decimal
        Dim dec As Decimal

        dec = Convert.ToDouble(空掘長) / 100.0
        Return dec
    End Function


    ''' <summary>
    ''' 区間深度の幅を取得する（単位はｍ）
    ''' </summary>
    ''' <returns>幅</returns>
    ''' <remarks></remarks>
    Public Function 区間深度幅m() As Decimal
        Return 1
    End Function


    ''' <summary>
    ''' 最大深度を取得する
    ''' </summary>
    ''' <param name="secd_bridge">区間ブリッジ一覧（省略時はGenBridgeから取得）</param>
    ''' <returns>最大深度</returns>
    ''' <remarks></remarks>
    Public Function 最大深度m(Optional secd_bridge As List(Of SectionDataBridge) = Nothing) As Decimal
        ' Passing a list that is already built avoids running GenBridge's loop a second time; an
        ' empty list gives 0.
        If secd_bridge Is Nothing Then secd_bridge = GenBridge()

        If secd_bridge.Count = 0 Then Return 0
        Return secd_bridge(secd_bridge.Count - 1).終了深度m
    End Function


    ''' <summary>
    ''' フレキシブルボード出力用のオブジェクトを生成する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GenBridge() As List(Of SectionDataBridge)
        Dim ret As New List(Of SectionDataBridge)

        ' Only indices 0 to 39 are considered, and the loop stops at the first section whose next
        ' depth, flow and blade value are all zero. For depths 0, 100, 200, 0 with zero flow and
        ' blade at index 2, it yields 0–1.0 m and 1.0–2.0 m, stops at n=2, and 最大深度m returns 2.0.
        For n As Integer = 0 To 39
            ' Lets pending window messages be handled on each pass.
            Application.DoEvents()

            If Me.区間深度(n + 1) = 0 AndAlso Me.区間流量(n) = 0 AndAlso Me.区間羽根切(n) = 0 Then
                Exit For
            End If

            Dim sd_br As New SectionDataBridge
            sd_br.開始深度m = Me.区間深度m(n)
            sd_br.終了深度m = Me.区間深度m(n + 1)
            ' A missing next depth gives a zero-length interval ending where it starts, rather
            ' than one running back to 0.
            If sd_br.終了深度m = 0 Then
                sd_br.終了深度m = sd_br.開始深度m
            End If
            sd_br.区間流量 = Me.区間流量(n)
            sd_br.区間羽根 = Me.区間羽根切(n)

            ret.Add(sd_br)
        Next

        Return ret
    End Function


    Public Function Clone() As Object Implements ICloneable.Clone
        Dim ret As New SectionData

        With ret
            .杭 = 杭
            .杭ID = 杭ID
            .区間ID = 区間ID
            .日付 = 日付
            .時間 = 時間
            .号棟 = 号棟
            .杭番 = 杭番

            For n As Integer = 0 To ITEMS_NUM
                .区間深度(n) = Me.区間深度(n)
                .区間流量(n) = Me.区間流量(n)
                .区間羽根切(n) = Me.区間羽根切(n)
            Next

            .空掘長 = 空掘長


            For n As Integer = 21 To ITEMS_NUM2
                .区間深度(n) = Me.区間深度(n)
                .区間流量(n) = Me.区間流量(n)
                .区間羽根切(n) = Me.区間羽根切(n)
            Next

        End With

        Return ret
    End Function


    ''' <summary>
    ''' Field layout: 日付, 時間, 号棟 and 杭番 at 0–3, triples for indices 0–20 at 4–66, 空掘長 at 67, then
    ''' triples for 21–62 at 68–193, for 194 fields in all.
    ''' </summary>
    Public Overrides Function ToCSV() As String
        Dim ret As New List(Of String)

        ret.Add(日付.ToString())
        ret.Add(時間.ToString())
        ret.Add(号棟.ToString())
        ret.Add(杭番.ToString())

        For n As Integer = 0 To ITEMS_NUM
            ret.Add(区間深度(n).ToString())
            ret.Add(区間流量(n).ToString())
            ret.Add(区間羽根切(n).ToString())
        Next

        ret.Add(空掘長.ToString())

        For n As Integer = 21 To ITEMS_NUM2
            ret.Add(区間深度(n).ToString())
            ret.Add(区間流量(n).ToString())
            ret.Add(区間羽根切(n).ToString())
        Next

        Return CSVEncoder.Encode(ret)
    End Function


    Public Overrides Sub FromCSV(csv As String)
        Dim ls As List(Of String)
        Dim total As Integer
        Dim cnt As Integer

        MyBase.FromCSV(csv)
        ls = CSVEncoder.Decode(csv)
        total = ls.Count

        ' Reads back in ToCSV's layout with one running counter. Missing trailing fields leave
        ' values unchanged, text fields are trimmed, and an unparsable number sets its element to
        ' 0.
        cnt = 0
        If cnt < total Then 日付 = ls(cnt).Trim()
        cnt += 1
        If cnt < total Then 時間 = ls(cnt).Trim()
        cnt += 1
        If cnt < total Then 号棟 = ls(cnt).Trim()
        cnt += 1
        If cnt < total Then 杭番 = ls(cnt).Trim()
        cnt += 1

        For n As Integer = 0 To ITEMS_NUM
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 区間深度(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 区間流量(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 区間羽根切(n))
            cnt += 1
        Next

        If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 空掘長)
        cnt += 1

        For n As Integer = 21 To ITEMS_NUM2
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 区間深度(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 区間流量(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 区間羽根切(n))
            cnt += 1
        Next
    End Sub
End Class
