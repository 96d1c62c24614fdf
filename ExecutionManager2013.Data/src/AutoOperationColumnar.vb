' Holds one set of automatic-operation parameters for a pile: four depth values plus 30 indexed
' steps, each with six step settings and a rotation direction. It converts them to and from a flat
' CSV row. FromCSV finds each value only by its running position, so ToCSV and FromCSV must walk
' the columns in the same order. Clone copies the same fields into the new instance's own arrays,
' so the copy can be edited on its own.
Imports TELVOTOR.LanriVik.Common

Public NotInheritable Class AutoOperationColumnar
    Inherits Table
    Implements ICloneable
    ''' <summary>
    ''' Arrays declared with this bound hold ITEMS_NUM + 1 = 30 elements (indexes 0 to 29). Every
    ''' loop below runs 0 To ITEMS_NUM, so all of them are covered.
    ''' </summary>
    Public Const ITEMS_NUM As Integer = 29

    '杭
    Public 杭 As Pile = Nothing
    Public 杭ID As Long = -1
    '自動運転パラメータ
    Public 自動運転ID As Long = -1
    '1 杭天部練り返し深度 (m)
    Public 杭天部練り返し深度 As Decimal = 0
    '2 下段上端深度 (m)
    Public 下段上端深度 As Decimal = 0
    '3 上段下端深度 (m)
    Public 上段下端深度 As Decimal = 0
    '4 着底部練り返し深度 (m)
    Public 着底部練り返し深度 As Decimal = 0
    '---------------------
    Public 工程選択(ITEMS_NUM) As Integer
    Public スラリー吐出量(ITEMS_NUM) As Decimal
    Public 基準流量(ITEMS_NUM) As Decimal
    Public 基準速度(ITEMS_NUM) As Decimal
    Public 停滞時間(ITEMS_NUM) As Decimal
    Public 羽切確保制御(ITEMS_NUM) As Integer
    Public 回転方向(ITEMS_NUM) As Integer

    Public Sub New()

    End Sub
    Public ELEMENT_NAME As String = "自動運転パラメータ"

    ''' <summary>
    ''' The numeric fields and array elements are copied one by one into the new instance's arrays.
    ''' 杭 is assigned directly rather than cloned, and ELEMENT_NAME keeps its initializer value.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim cln As New AutoOperationColumnar

        With cln
            .杭 = Me.杭
            .杭ID = Me.杭ID
            .自動運転ID = Me.自動運転ID
            .杭天部練り返し深度 = Me.杭天部練り返し深度
            .下段上端深度 = Me.下段上端深度
            .上段下端深度 = Me.上段下端深度
            .着底部練り返し深度 = Me.着底部練り返し深度
            For i As Integer = 0 To AutoOperationColumnar.ITEMS_NUM
                .工程選択(i) = Me.工程選択(i)
                .スラリー吐出量(i) = Me.スラリー吐出量(i)
                .基準流量(i) = Me.基準流量(i)
                .基準速度(i) = Me.基準速度(i)
                .停滞時間(i) = Me.停滞時間(i)
                .羽切確保制御(i) = Me.羽切確保制御(i)
            Next
            For i As Integer = 0 To AutoOperationColumnar.ITEMS_NUM
                .回転方向(i) = Me.回転方向(i)
            Next
        End With

        Return cln
    End Function

    ''' <summary>
    ''' Column layout is four depths, then the six values of each of the 30 steps interleaved, then
    ''' all 30 rotation directions. That gives 4 + 180 + 30 = 214 columns.
    ''' </summary>
    Public Overrides Function ToCSV() As String
        Dim lstCols As New List(Of String)

        lstCols.Add(杭天部練り返し深度.ToString())
        lstCols.Add(下段上端深度.ToString())
        lstCols.Add(上段下端深度.ToString())
        lstCols.Add(着底部練り返し深度.ToString())

        For i As Integer = 0 To AutoOperationColumnar.ITEMS_NUM
            lstCols.Add(工程選択(i).ToString())
            lstCols.Add(スラリー吐出量(i).ToString())
            lstCols.Add(基準流量(i).ToString())
            lstCols.Add(基準速度(i).ToString())
            lstCols.Add(停滞時間(i).ToString())
            lstCols.Add(羽切確保制御(i).ToString())
        Next

        For i As Integer = 0 To AutoOperationColumnar.ITEMS_NUM
            lstCols.Add(回転方向(i).ToString())
        Next

        Return CSVEncoder.Encode(lstCols)
    End Function
    Public Overrides Sub FromCSV(csv As String)

        MyBase.FromCSV(csv)            'IDを取得

        Dim lstCols As List(Of String)
        lstCols = CSVEncoder.Decode(csv)
        Dim cnt As Integer = lstCols.Count     'データ件数

        ' Each column is read only if it exists (i < cnt), and i still advances past missing ones,
        ' so a short row leaves the trailing fields unchanged. The four depths use CType and throw
        ' on non-numeric text. The array values use TryParse and become zero instead.
        Dim i As Integer = 0
        ' A row that decodes to a single column is treated as carrying no parameters, so every
        ' field keeps its current value.
        If lstCols.Count = 1 Then GoTo onExit

        '1; 杭天部練り返し深度 (m)
        If i < cnt Then 杭天部練り返し深度 = CType(lstCols(i).Trim, Decimal)
        i = i + 1
        '2; 下段上端深度 (m)
        If i < cnt Then 下段上端深度 = CType(lstCols(i).Trim, Decimal)
        i = i + 1
        '3; 上段下端深度 (m)
        If i < cnt Then 上段下端深度 = CType(lstCols(i).Trim, Decimal)
        i = i + 1
        '4; 着底部練り返し深度 (m)
        If i < cnt Then 着底部練り返し深度 = CType(lstCols(i).Trim, Decimal)
        i = i + 1
        For idx As Integer = 0 To AutoOperationColumnar.ITEMS_NUM
            '1; 工程選択
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 工程選択(idx))
            i = i + 1
            '2; スラリー吐出量
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, スラリー吐出量(idx))
            i = i + 1
            '3; 基準流量
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 基準流量(idx))
            i = i + 1
            '4; 基準速度
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 基準速度(idx))
            i = i + 1
            '5; 停滞時間
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 停滞時間(idx))
            i = i + 1
            '6; 羽切確保制御
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 羽切確保制御(idx))
            i = i + 1
        Next
        For idx As Integer = 0 To AutoOperationColumnar.ITEMS_NUM
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 回転方向(idx))
            i = i + 1
        Next
onExit:
        Return
    End Sub
End Class
