' Holds one layer-data record for a pile: identification strings, pile-level values, up to 54
' interval rows of eight measurements or judgements each, and two extra integer values. It
' converts the record to and from a flat CSV row. The interval rows are handled in two halves,
' 0–26 and 27–53, with the two extra values written between them. ToCSV, FromCSV and Clone all
' follow that same split, so positions stay aligned. RowNum treats the first zero depth as the end
' of the filled rows.
Imports TELVOTOR.LanriVik.Common

Public Class ClassData
    Inherits Table
    Implements ICloneable
    ''' <summary>
    ''' These are the last indexes of the first and second halves of the interval arrays. The arrays
    ''' themselves are declared with bound 53, so they have 54 elements.
    ''' </summary>
    Public Const ITEMS_NUM As Integer = 26
    Public Const ITEMS_NUM2 As Integer = 53

    '杭
    Public 杭 As Pile = Nothing
    Public 杭ID As Long = -1
    '階層データ情報
    Public 階層ID As Long = -1

    Public 日付 As String = INVALID_DATE
    Public 時間 As String = INVALID_TIME

    Public 号棟 As String = ""
    Public 杭番 As String = ""

    Public 添加量 As Decimal = 0     '添加量
    Public 杭径 As Decimal = 0       '杭径(m)

    Public 空掘深度 As Decimal = 0      '空堀深度(m)
    Public 階層流量 As Decimal = 0
    Public 階層羽根切 As Decimal = 0

    ''' <summary>
    ''' All eight interval arrays share one index per row. The two judgement arrays hold integers
    ''' and the others hold decimals.
    ''' </summary>
    Public 区間深度(53) As Decimal
    Public 区間流量(53) As Decimal
    Public 流量(53) As Decimal
    Public 区間羽根(53) As Decimal
    Public 羽根切回数(53) As Decimal
    Public 貫入速度(53) As Decimal
    Public 流量判定(53) As Integer
    Public 羽根切判定(53) As Integer

    '<追加データ>
    Public 回転トルク As Integer = 0
    Public 圧入力 As Integer = 0
    Public ELEMENT_NAME As String = "階層データ"

    ''' <summary>
    ''' Only a strictly positive 空掘深度 counts; zero and negative values give False.
    ''' </summary>
    ReadOnly Property EmptyDepthContains As Boolean
        Get
            If 空掘深度 > 0 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Counts rows from index 0 up to, but not including, the first row whose 区間深度 is zero, so
    ''' non-zero rows after a gap are not counted. Example: depths 1.0, 2.5, 0, 4.0 give 2, and 54
    ''' non-zero depths give 54.
    ''' </summary>
    ReadOnly Property RowNum As Integer
        Get
            Dim result As Integer = 0
            For idx As Integer = 0 To 53
                If 区間深度(idx) = 0 Then
                    Exit For
                End If
                result = result + 1
            Next
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Copies the interval rows in the same two halves as the CSV layout. Together the two loops
    ''' cover indexes 0 to 53 in the clone's own arrays.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim cln As New ClassData
        With cln
            .杭 = Me.杭
            .杭ID = Me.杭ID
            .階層ID = Me.階層ID


            .日付 = Me.日付
            .時間 = Me.時間
            .号棟 = Me.号棟
            .杭番 = Me.杭番

            .添加量 = Me.添加量
            .杭径 = Me.杭径

            .空掘深度 = Me.空掘深度

            .階層流量 = Me.階層流量
            .階層羽根切 = Me.階層羽根切

            For i As Integer = 0 To 26
                .区間深度(i) = Me.区間深度(i)
                .区間流量(i) = Me.区間流量(i)
                .流量(i) = Me.流量(i)
                .区間羽根(i) = Me.区間羽根(i)
                .羽根切回数(i) = Me.羽根切回数(i)
                .貫入速度(i) = Me.貫入速度(i)
                .流量判定(i) = Me.流量判定(i)
                .羽根切判定(i) = Me.羽根切判定(i)
            Next
            .回転トルク = Me.回転トルク
            .圧入力 = Me.圧入力

            For i As Integer = 27 To 53
                .区間深度(i) = Me.区間深度(i)
                .区間流量(i) = Me.区間流量(i)
                .流量(i) = Me.流量(i)
                .区間羽根(i) = Me.区間羽根(i)
                .羽根切回数(i) = Me.羽根切回数(i)
                .貫入速度(i) = Me.貫入速度(i)
                .流量判定(i) = Me.流量判定(i)
                .羽根切判定(i) = Me.羽根切判定(i)
            Next
        End With
        Return cln
    End Function

    ''' <summary>
    ''' Column layout is nine header values, then 27 rows × 8 = 216 values, then 回転トルク and 圧入力, then
    ''' another 216 values for rows 27–53: 443 columns in all. Inserting a column anywhere shifts
    ''' every later position that FromCSV reads.
    ''' </summary>
    Public Overrides Function ToCSV() As String
        Dim lstCols As New List(Of String)

        lstCols.Add(日付.ToString())
        lstCols.Add(時間.ToString())
        lstCols.Add(号棟.ToString())
        lstCols.Add(杭番.ToString())
        lstCols.Add(添加量.ToString())
        lstCols.Add(杭径.ToString())
        lstCols.Add(空掘深度.ToString())     '空掘深度
        lstCols.Add(階層流量.ToString())     '階層流量
        lstCols.Add(階層羽根切.ToString())   '階層羽根切

        For i As Integer = 0 To 26
            lstCols.Add(区間深度(i).ToString())
            lstCols.Add(区間流量(i).ToString())
            lstCols.Add(流量(i).ToString())
            lstCols.Add(区間羽根(i).ToString())
            lstCols.Add(羽根切回数(i).ToString())
            lstCols.Add(貫入速度(i).ToString())
            lstCols.Add(流量判定(i).ToString())
            lstCols.Add(羽根切判定(i).ToString())
        Next

        lstCols.Add(回転トルク.ToString())
        lstCols.Add(圧入力.ToString())

        For i As Integer = 27 To 53
            lstCols.Add(区間深度(i).ToString())
            lstCols.Add(区間流量(i).ToString())
            lstCols.Add(流量(i).ToString())
            lstCols.Add(区間羽根(i).ToString())
            lstCols.Add(羽根切回数(i).ToString())
            lstCols.Add(貫入速度(i).ToString())
            lstCols.Add(流量判定(i).ToString())
            lstCols.Add(羽根切判定(i).ToString())
        Next

        Return CSVEncoder.Encode(lstCols)
    End Function

    ''' <summary>
    ''' Unlike AutoOperationColumnar.FromCSV there is no single-column shortcut. Every field is read
    ''' by running position and only when that column exists, so a short row leaves the remaining
    ''' fields unchanged.
    ''' </summary>
    Public Overrides Sub FromCSV(csv As String)
        MyBase.FromCSV(csv)            'IDを取得

        Dim lstCols As List(Of String)
        lstCols = CSVEncoder.Decode(csv)
        Dim cnt As Integer = lstCols.Count     'データ件数

        ' The four text fields are taken as trimmed strings. Numeric fields use TryParse, so
        ' unparsable text becomes zero rather than raising.
        Dim i As Integer = 0
        If i < cnt Then 日付 = lstCols(i).Trim
        i = i + 1
        If i < cnt Then 時間 = lstCols(i).Trim
        i = i + 1
        If i < cnt Then 号棟 = lstCols(i).Trim
        i = i + 1
        If i < cnt Then 杭番 = lstCols(i).Trim
        i = i + 1
        If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 添加量)
        i = i + 1
        If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 杭径)
        i = i + 1
        If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 空掘深度)
        i = i + 1
        If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 階層流量)
        i = i + 1
        If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 階層羽根切)
        i = i + 1

        For idx As Integer = 0 To ClassData.ITEMS_NUM
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 区間深度(idx))
            i = i + 1
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 区間流量(idx))
            i = i + 1
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 流量(idx))
            i = i + 1
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 区間羽根(idx))
            i = i + 1
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 羽根切回数(idx))
            i = i + 1
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 貫入速度(idx))
            i = i + 1
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 流量判定(idx))
            i = i + 1
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 羽根切判定(idx))
            i = i + 1
        Next
        ' These two integers sit between the halves, at 0-based positions 225 and 226 (9 + 216 =
        ' 225), so they must be read before the second half.
        If i < cnt Then Integer.TryParse(lstCols(i).Trim, 回転トルク)
        i = i + 1
        If i < cnt Then Integer.TryParse(lstCols(i).Trim, 圧入力)
        i = i + 1

        ' The second half starts at position 227 and fills indexes 27 to 53.
        For idx As Integer = 27 To ClassData.ITEMS_NUM2
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 区間深度(idx))
            i = i + 1
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 区間流量(idx))
            i = i + 1
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 流量(idx))
            i = i + 1
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 区間羽根(idx))
            i = i + 1
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 羽根切回数(idx))
            i = i + 1
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 貫入速度(idx))
            i = i + 1
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 流量判定(idx))
            i = i + 1
            If i < cnt Then Decimal.TryParse(lstCols(i).Trim, 羽根切判定(idx))
            i = i + 1
        Next
    End Sub
End Class
