Imports System.Collections.Generic
Imports TELVOTOR.LanriVik.Common

''' <summary>
''' 多層データクラス
''' </summary>
''' <remarks></remarks>
Public Class MultilayerData
    Inherits Table

    Implements ICloneable


    ''' <summary>
    ''' Both are upper indices. The first group has 5 items (0 to 4) and the row arrays have 150
    ''' rows (0 to 149).
    ''' </summary>
    Public Const ITEMS_NUM As Integer = 4
    Public Const ITEMS_NUM2 As Integer = 149
    ''' <summary>
    ''' ToCSV writes none of 杭, 杭ID and 多層ID, and this class's FromCSV reads none of them, so a CSV
    ''' round trip leaves these three fields as they were.
    ''' </summary>
    Public 杭 As Pile = Nothing
    Public 杭ID As Long = -1
    Public 多層ID As Long = -1
    Public FLAG_空掘の有無 As Integer = 0
    Public FLAG_ダブリングの有無 As Integer = 0
    Public 基準_計算結果 As Decimal = 0
    Public 基準_羽根回数 As Decimal = 0
    Public 基準_羽根枚数 As Decimal = 0
    Public 先端処理_基準_計算結果 As Decimal = 0
    Public 先端処理_基準_羽根回数 As Decimal = 0
    Public 先端処理_基準_羽根枚数 As Decimal = 0
    Public 先端処理_実績_計算結果 As Decimal = 0
    Public 先端処理_実績_羽根回数 As Decimal = 0
    Public 先端処理_実績_羽根枚数 As Decimal = 0
    ''' <summary>
    ''' The three landing-check arrays are written interleaved by index, so item n sits at CSV
    ''' positions 11 + 3n to 13 + 3n. For example, item 4 uses positions 23, 24 and 25.
    ''' </summary>
    Public 着底判定_実施深度(ITEMS_NUM) As Decimal
    Public 着底判定_実施速度(ITEMS_NUM) As Decimal
    Public 着底判定_実施回転トルク(ITEMS_NUM) As Decimal

    ''' <summary>
    ''' 工程 is the only Integer row array. Every other row array holds Decimal values.
    ''' </summary>
    Public 工程(ITEMS_NUM2) As Integer
    Public 深度(ITEMS_NUM2) As Decimal
    Public 昇降速度(ITEMS_NUM2) As Decimal
    Public 実施流量毎m(ITEMS_NUM2) As Decimal
    Public 実施羽切回数毎m(ITEMS_NUM2) As Decimal
    Public 回転トルク(ITEMS_NUM2) As Decimal
    Public 圧入力(ITEMS_NUM2) As Decimal


#Region "すべてのクラスで共通化するもの"
    ''' <summary>
    ''' 要素の名前（ToXml用）
    ''' </summary>
    Public ELEMENT_NAME As String = "多層データ"
#End Region


    ''' <summary>
    ''' Scalars are copied, and both array groups are copied item by item into the new object's own
    ''' arrays.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        ' Only the fields declared in this class are copied. Anything held by Table keeps the new
        ' object's defaults.
        Dim ret As New MultilayerData

        With ret
            .杭 = 杭
            .杭ID = 杭ID
            .多層ID = 多層ID
            .FLAG_空掘の有無 = FLAG_空掘の有無
            .FLAG_ダブリングの有無 = FLAG_ダブリングの有無
            .基準_計算結果 = 基準_計算結果
            .基準_羽根回数 = 基準_羽根回数
            .基準_羽根枚数 = 基準_羽根枚数
            .先端処理_基準_計算結果 = 先端処理_基準_計算結果
            .先端処理_基準_羽根回数 = 先端処理_基準_羽根回数
            .先端処理_基準_羽根枚数 = 先端処理_基準_羽根枚数
            .先端処理_実績_計算結果 = 先端処理_実績_計算結果
            .先端処理_実績_羽根回数 = 先端処理_実績_羽根回数
            .先端処理_実績_羽根枚数 = 先端処理_実績_羽根枚数

            ' The two groups have different bounds, so each needs its own loop. Merging them would
            ' either skip rows or index past the end of the five-item arrays.
            For n As Integer = 0 To ITEMS_NUM
                .着底判定_実施深度(n) = Me.着底判定_実施深度(n)
                .着底判定_実施速度(n) = Me.着底判定_実施速度(n)
                .着底判定_実施回転トルク(n) = Me.着底判定_実施回転トルク(n)
            Next


            For n As Integer = 0 To ITEMS_NUM2
                .工程(n) = Me.工程(n)
                .深度(n) = Me.深度(n)
                .昇降速度(n) = Me.昇降速度(n)
                .実施流量毎m(n) = Me.実施流量毎m(n)
                .実施羽切回数毎m(n) = Me.実施羽切回数毎m(n)
                .回転トルク(n) = Me.回転トルク(n)
                .圧入力(n) = Me.圧入力(n)
            Next
        End With

        Return ret
    End Function


    ''' <summary>
    ''' Layout: 11 scalars, then 5 × 3 landing-check values, then 150 × 7 row values, 1076 fields in
    ''' all. Row n starts at position 26 + 7n, e.g. row 149 at 1069. FromCSV reads in the same
    ''' order.
    ''' </summary>
    Public Overrides Function ToCSV() As String
        Dim ret As New List(Of String)

        ' The eleven scalars take CSV positions 0 to 10, in this order.
        ret.Add(FLAG_空掘の有無.ToString())
        ret.Add(FLAG_ダブリングの有無.ToString())
        ret.Add(基準_計算結果.ToString())
        ret.Add(基準_羽根回数.ToString())
        ret.Add(基準_羽根枚数.ToString())
        ret.Add(先端処理_基準_計算結果.ToString())
        ret.Add(先端処理_基準_羽根回数.ToString())
        ret.Add(先端処理_基準_羽根枚数.ToString())
        ret.Add(先端処理_実績_計算結果.ToString())
        ret.Add(先端処理_実績_羽根回数.ToString())
        ret.Add(先端処理_実績_羽根枚数.ToString())


        For n As Integer = 0 To ITEMS_NUM
            ret.Add(着底判定_実施深度(n).ToString())
            ret.Add(着底判定_実施速度(n).ToString())
            ret.Add(着底判定_実施回転トルク(n).ToString())
        Next


        ' 工程(n).ToString() comes from an Integer, so its field never carries a decimal point. The
        ' other six fields in each row come from Decimal.ToString().
        For n As Integer = 0 To ITEMS_NUM2
            ret.Add(工程(n).ToString())
            ret.Add(深度(n).ToString())
            ret.Add(昇降速度(n).ToString())
            ret.Add(実施流量毎m(n).ToString())
            ret.Add(実施羽切回数毎m(n).ToString())
            ret.Add(回転トルク(n).ToString())
            ret.Add(圧入力(n).ToString())
        Next

        Return CSVEncoder.Encode(ret)
    End Function


    Public Overrides Sub FromCSV(csv As String)
        Dim ls As List(Of String)
        Dim total As Integer
        Dim cnt As Integer

        ' MyBase.FromCSV gets the whole string too. This method then decodes it again and starts
        ' counting at position 0 instead of after any base fields.
        MyBase.FromCSV(csv)
        ls = CSVEncoder.Decode(csv)
        total = ls.Count

        ' cnt moves on by one for every field, whether or not that field exists. This keeps every
        ' field at a fixed position. A row with fewer fields than expected leaves the remaining
        ' members at their current values.
        cnt = 0
        ' These scalars are assigned straight from text with an implicit conversion. Non-numeric
        ' text throws here, unlike the TryParse loops below, where it becomes 0.
        If cnt < total Then FLAG_空掘の有無 = ls(cnt).Trim()
        cnt += 1
        If cnt < total Then FLAG_ダブリングの有無 = ls(cnt).Trim()
        cnt += 1
        If cnt < total Then 基準_計算結果 = ls(cnt).Trim()
        cnt += 1
        If cnt < total Then 基準_羽根回数 = ls(cnt).Trim()
        cnt += 1
        If cnt < total Then 基準_羽根枚数 = ls(cnt).Trim()
        cnt += 1
        If cnt < total Then 先端処理_基準_計算結果 = ls(cnt).Trim()
        cnt += 1
        If cnt < total Then 先端処理_基準_羽根回数 = ls(cnt).Trim()
        cnt += 1
        If cnt < total Then 先端処理_基準_羽根枚数 = ls(cnt).Trim()
        cnt += 1
        If cnt < total Then 先端処理_実績_計算結果 = ls(cnt).Trim()
        cnt += 1
        If cnt < total Then 先端処理_実績_羽根回数 = ls(cnt).Trim()
        cnt += 1
        If cnt < total Then 先端処理_実績_羽根枚数 = ls(cnt).Trim()
        cnt += 1


        ' cnt is 11 on entry. It is 26 when the loop ends.
        For n As Integer = 0 To ITEMS_NUM
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 着底判定_実施深度(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 着底判定_実施速度(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 着底判定_実施回転トルク(n))
            cnt += 1
        Next


        ' Row n reads positions 26 + 7n to 32 + 7n. If total is 30, row 0 gets 工程, 深度, 昇降速度 and
        ' 実施流量毎m from positions 26 to 29. Every later member keeps its value.
        For n As Integer = 0 To ITEMS_NUM2
            ' 工程(n) is an Integer passed to a ByRef Decimal parameter. VB converts the parsed
            ' Decimal back to Integer on return, rounding half to even, so "2.5" becomes 2 and
            ' "3.5" becomes 4. A failed parse writes 0.
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 工程(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 深度(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 昇降速度(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 実施流量毎m(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 実施羽切回数毎m(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 回転トルク(n))
            cnt += 1
            ' For row 149 this reads position 1075, the last of the 1076 fields ToCSV writes.
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 圧入力(n))
            cnt += 1
        Next
    End Sub
End Class
