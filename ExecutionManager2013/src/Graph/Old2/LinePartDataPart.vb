' Turns one measurement column of a list of ExecutionResult rows into a graph line: a list of X/Y
' ValueSets, the smallest and largest values, line and axis styling, axis labels, tick intervals
' and a maximum-value caption. LoadFromMemory is the only method that fills this state. It reads
' the UserSetting and ResMessage objects, picks print or screen colors, and builds points with
' minutes or depth on X. It then tracks plain and filtered extremes, formats the caption,
' overrides the axis maximum and derives tick intervals from it. The read-only properties expose
' the result, and CompareTo orders instances by column.
Imports TELVOTOR.LanriVik.Control

Namespace Graph.Old2
    ''' <summary>
    ''' Before LoadFromMemory runs, the list is empty and the styling fields hold their declared
    ''' defaults; each property returns whatever the latest LoadFromMemory call left.
    ''' </summary>
    Public NotInheritable Class LinePartDataPart
        Implements IComparable(Of LinePartDataPart)

        ''' <summary>
        ''' Members count up from 0 in this order, and CompareTo subtracts them, so reordering
        ''' members changes sort order. Each member selects one ExecutionResult field for Y and its
        ''' own UserSetting colors, width, style, label and font.
        ''' </summary>
        Public Enum ColumnT As Integer
            深度 = 0
            フィード速度
            瞬時流量
            積算流量
            回転数
            積算回転数
            回転トルク
            電流
            圧入力
        End Enum

        Private m_column As ColumnT
        ''' <summary>
        ''' One point per ExecutionResult, in input order; LoadFromMemory clears and refills this
        ''' same list instance.
        ''' </summary>
        Private m_valueSets As New List(Of ValueSet)
        ''' <summary>
        ''' Smallest plain X and Y with their row indices, plus filtered counterparts that only
        ''' torque, current and pressure fill.
        ''' </summary>
        Private m_minValueSet As New ValueSet
        ''' <summary>
        ''' Largest X and Y with row indices; after loading, Y may be replaced by a fixed axis
        ''' maximum, so it is not always a measured value.
        ''' </summary>
        Private m_maxValueSet As New ValueSet
        Private m_lineColor As Color 'ラインの色
        Private m_xCoordLabel As String 'X座標軸のラベル
        Private m_xCoordColor As Color
        Private m_xCoordLabelColor As Color
        Private m_xCoordLabelFont As Font
        Private m_xCoordInterval As Integer 'X座標軸の単位（目盛り間隔）
        ''' <summary>
        ''' Default only until LoadFromMemory copies グラフ_X座標軸_幅 from the settings.
        ''' </summary>
        Private m_xCoordWidth As Single = 8.0F 'X座標軸の幅
        ''' <summary>
        ''' LoadFromMemory never assigns this or m_yCoordIntervalWidth, so both keep the value 8.
        ''' </summary>
        Private m_xCoordIntervalHeight As Integer = 8 'X座標軸の深度表示での目盛り長さ

        Private m_yCoordLabel As String 'Y座標軸のラベル
        Private m_yCoordColor As Color
        Private m_yCoordLabelColor As Color
        Private m_yCoordLabelFont As Font
        Private m_yCoordInterval As Integer 'Y座標軸の単位（目盛り間隔）
        Private m_yCoordWidth As Single = 8.0F 'Y座標軸の幅
        Private m_yCoordIntervalWidth As Integer = 8 'Y座標軸の深度表示での目盛り長さ

        Private m_lineWidth As Integer = 1 'ラインの太さ
        ''' <summary>
        ''' Replaced by the column's 線種 setting on each load.
        ''' </summary>
        Private m_lineStyle As SuperPen.Pattern = SuperPen.Pattern.実線

        ''' <summary>
        ''' Stays as it was unless the column's グラフ_最大値表示 flag is on, because LoadFromMemory does
        ''' not clear it; a reload with the flag off keeps the older text.
        ''' </summary>
        Private m_maxValueRep As String = "" '最大値の表示形式

        ''' <summary>
        ''' Set only by LoadFromMemory; also the sort key in CompareTo.
        ''' </summary>
        Public ReadOnly Property Column As ColumnT
            Get
                Return m_column
            End Get
        End Property

        ''' <summary>
        ''' Print or display color, depending on the forPrint argument of the latest load.
        ''' </summary>
        Public ReadOnly Property LineColor As Color
            Get
                Return m_lineColor
            End Get
        End Property
        Public ReadOnly Property XCoordColor As Color
            Get
                Return m_xCoordColor
            End Get
        End Property
        Public ReadOnly Property XCoordLabelColor As Color
            Get
                Return m_xCoordLabelColor
            End Get
        End Property
        Public ReadOnly Property XCoordLabelFont As Font
            Get
                Return m_xCoordLabelFont
            End Get
        End Property
        Public ReadOnly Property YCoordColor As Color
            Get
                Return m_yCoordColor
            End Get
        End Property
        Public ReadOnly Property YCoordLabelColor As Color
            Get
                Return m_yCoordLabelColor
            End Get
        End Property
        Public ReadOnly Property YCoordLabelFont As Font
            Get
                Return m_yCoordLabelFont
            End Get
        End Property
        ''' <summary>
        ''' Tick step in minutes when X is time, in depth units otherwise.
        ''' </summary>
        Public ReadOnly Property XCoordInterval As Integer
            Get
                Return m_xCoordInterval
            End Get
        End Property
        Public ReadOnly Property YCoordInterval As Integer
            Get
                Return m_yCoordInterval
            End Get
        End Property

        ''' <summary>
        ''' Returns the live list rather than a copy, so a later LoadFromMemory call clears it under
        ''' any caller still holding it.
        ''' </summary>
        Public ReadOnly Property ValueSets As List(Of ValueSet)
            Get
                Return m_valueSets
            End Get
        End Property

        Public ReadOnly Property MinValueSet As ValueSet
            Get
                Return m_minValueSet
            End Get
        End Property

        ''' <summary>
        ''' Y here is the axis maximum after overrides and can differ from the measured maximum
        ''' shown in MaxValueRep.
        ''' </summary>
        Public ReadOnly Property MaxValueSet As ValueSet
            Get
                Return m_maxValueSet
            End Get
        End Property
        Public ReadOnly Property XCoordLabel As String
            Get
                Return m_xCoordLabel
            End Get
        End Property
        Public ReadOnly Property YCoordLabel As String
            Get
                Return m_yCoordLabel
            End Get
        End Property
        Public ReadOnly Property LineWidth As Integer
            Get
                Return m_lineWidth
            End Get
        End Property
        Public ReadOnly Property XCoordWidth As Single
            Get
                Return m_xCoordWidth
            End Get
        End Property
        Public ReadOnly Property YCoordWidth As Single
            Get
                Return m_yCoordWidth
            End Get
        End Property
        Public ReadOnly Property XCoordIntervalHeight As Integer
            Get
                Return m_xCoordIntervalHeight
            End Get
        End Property
        Public ReadOnly Property YCoordIntervalWidth As Integer
            Get
                Return m_yCoordIntervalWidth
            End Get
        End Property
        Public ReadOnly Property LineStyle As SuperPen.Pattern
            Get
                Return m_lineStyle
            End Get
        End Property
        Public ReadOnly Property MaxValueRep As String
            Get
                Return m_maxValueRep
            End Get
        End Property
        ''' <summary>
        ''' Maps an axis maximum to a tick step by fixed thresholds. 15 and 25 are matched exactly,
        ''' so they get steps of 1 and 5 instead of the range defaults. Examples: 8 gives 1, 12
        ''' gives 2, 15 gives 1, 22 gives 10, 25 gives 5, 40 gives 10, 300 gives 100, 800 gives 200,
        ''' 3000 gives 1000 and 6000 gives 2000. It also serves the depth X axis.
        ''' </summary>
        Private Function calcYInterval(ByVal v As Decimal, ByVal uss As UserSetting, ByVal col As Integer) As Integer
            If v <= 10.0 Then
                Return 1
            ElseIf v = 15.0 Then
                Return 1
            ElseIf v <= 20.0 Then
                Return 2
            ElseIf v = 25.0 Then
                Return 5
            ElseIf v <= 100.0 Then
                Return 10
            ElseIf v <= 500.0 Then
                Return 100
            ElseIf v <= 1000.0 Then
                Return 200
            ElseIf v <= 5000.0 Then
                Return 1000
            Else
                Return 2000
            End If
        End Function
        ''' <summary>
        ''' Tick step for the time axis, whose values are minutes: up to 10 gives 1, up to 30 gives
        ''' 5, up to 120 gives 10, up to 180 gives 20, up to 240 gives 30, and anything longer gives
        ''' 60. For example, a 95-minute run gets ticks every 10 minutes.
        ''' </summary>
        Private Function calcXInterval(ByVal v As Decimal) As Integer
            If v <= 10 Then
                Return 1
            ElseIf v <= 30 Then
                Return 5
            ElseIf v <= 120 Then
                Return 10
            ElseIf v <= 180 Then
                Return 20
            ElseIf v <= 240 Then
                Return 30
            Else
                Return 60
            End If
        End Function
        ''' <summary>
        ''' Rebuilds all state for column col from ers. fixMaxDepth above zero forces the depth axis
        ''' maximum and is ignored for other columns; forPrint switches to the print palette. The
        ''' steps run in a fixed order: styling, points and extremes, caption from the measured
        ''' maximum, axis maximum override, then intervals from the overridden maximum. Moving the
        ''' caption after the override would make it show the forced value.
        ''' </summary>
        Public Sub LoadFromMemory(ByVal ers As List(Of ExecutionResult), ByVal col As ColumnT, ByVal fixMaxDepth As Decimal, Optional ByVal forPrint As Boolean = False)
            Dim rm As ResMessage = ResMessage.GetObject
            Dim uss As UserSetting = UserSetting.GetObject(True)
            m_column = col

            '-----------------------------------------------------------
            '初期設定
            '-----------------------------------------------------------
            If uss.グラフ_パラメータ = UserSetting.グラフパラメータt.時間 Then
                ' The time-mode X label always comes from resources; there is no custom override
                ' for it.
                m_xCoordLabel = rm.GetMessage("グラフ_軸_時間")
            Else
                m_xCoordLabel = rm.GetMessage("グラフ_軸_深度")
                ' In depth mode, non-blank custom depth text replaces the resource label with no
                ' unit appended, unlike the Y depth label, which gets (m).
                If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_深度.Trim.Length > 0 Then
                    m_xCoordLabel = uss.印刷_グラフ_表記_深度
                End If
            End If

            ' Axis widths and the X label font come from settings for every column.
            m_xCoordWidth = uss.グラフ_X座標軸_幅
            m_xCoordLabelFont = uss.グラフ_フォント_パラメータ軸ラベル
            m_yCoordWidth = uss.グラフ_Y座標軸_幅
            ' Each case sets the print line color, width, style, Y label and Y label font for one
            ' column. A custom label replaces the resource text only when 印刷_グラフ_表記_変換 is on and
            ' the text is not blank after trimming. It then gets a fixed unit suffix such as (m),
            ' (L/min) or (kN).
            Select Case m_column
                Case ColumnT.深度
                    ' This line color is assigned again below in both the print and the screen
                    ' branch.
                    m_lineColor = uss.印刷色_深度
                    m_lineWidth = uss.線幅_深度
                    m_lineStyle = uss.線種_深度
                    m_yCoordLabel = rm.GetMessage("グラフ_軸_深度")
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_深度.Trim.Length > 0 Then
                        m_yCoordLabel = uss.印刷_グラフ_表記_深度 & "(m)"
                    End If
                    m_yCoordLabelFont = uss.グラフ_フォント_深度軸ラベル

                Case ColumnT.フィード速度
                    m_lineColor = uss.印刷色_フィード速度
                    m_lineWidth = uss.線幅_フィード速度
                    m_lineStyle = uss.線種_フィード速度
                    m_yCoordLabel = rm.GetMessage("グラフ_軸_フィード速度")
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_フィード速度.Trim.Length > 0 Then
                        m_yCoordLabel = uss.印刷_グラフ_表記_フィード速度 & "(cm/min)"
                    End If
                    m_yCoordLabelFont = uss.グラフ_フォント_フィード速度軸ラベル

                Case ColumnT.瞬時流量
                    m_lineColor = uss.印刷色_瞬時流量
                    m_lineWidth = uss.線幅_瞬時流量
                    m_lineStyle = uss.線種_瞬時流量
                    m_yCoordLabel = rm.GetMessage("グラフ_軸_瞬時流量")
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_瞬時流量.Trim.Length > 0 Then
                        m_yCoordLabel = uss.印刷_グラフ_表記_瞬時流量 & "(L/min)"
                    End If
                    m_yCoordLabelFont = uss.グラフ_フォント_瞬時流量軸ラベル

                Case ColumnT.積算流量
                    m_lineColor = uss.印刷色_積算流量
                    m_lineWidth = uss.線幅_積算流量
                    m_lineStyle = uss.線種_積算流量
                    m_yCoordLabel = rm.GetMessage("グラフ_軸_積算流量")
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_積算流量.Trim.Length > 0 Then
                        m_yCoordLabel = uss.印刷_グラフ_表記_積算流量 & "(L)"
                    End If
                    m_yCoordLabelFont = uss.グラフ_フォント_積算流量軸ラベル

                Case ColumnT.回転数
                    m_lineColor = uss.印刷色_回転数
                    m_lineWidth = uss.線幅_回転数
                    m_lineStyle = uss.線種_回転数
                    m_yCoordLabel = rm.GetMessage("グラフ_軸_回転数")
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_回転数.Trim.Length > 0 Then
                        m_yCoordLabel = uss.印刷_グラフ_表記_回転数 & "(min-1)"
                    End If
                    m_yCoordLabelFont = uss.グラフ_フォント_回転数軸ラベル

                Case ColumnT.積算回転数
                    m_lineColor = uss.印刷色_積算回転数
                    m_lineWidth = uss.線幅_積算回転数
                    m_lineStyle = uss.線種_積算回転数
                    m_yCoordLabel = rm.GetMessage("グラフ_軸_積算回転数")
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_積算回転数.Trim.Length > 0 Then
                        m_yCoordLabel = uss.印刷_グラフ_表記_積算回転数 & "(Rev)"
                    End If
                    m_yCoordLabelFont = uss.グラフ_フォント_積算回転数軸ラベル

                Case ColumnT.回転トルク
                    m_lineColor = uss.印刷色_回転トルク
                    m_lineWidth = uss.線幅_回転トルク
                    m_lineStyle = uss.線種_回転トルク
                    m_yCoordLabel = rm.GetMessage("グラフ_軸_回転トルク")
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_回転トルク.Trim.Length > 0 Then
                        m_yCoordLabel = uss.印刷_グラフ_表記_回転トルク & "(kN・m)"
                    End If
                    m_yCoordLabelFont = uss.グラフ_フォント_回転トルク軸ラベル

                Case ColumnT.電流
                    m_lineColor = uss.印刷色_電流
                    m_lineWidth = uss.線幅_電流
                    m_lineStyle = uss.線種_電流
                    m_yCoordLabel = rm.GetMessage("グラフ_軸_電流")
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_電流.Trim.Length > 0 Then
                        m_yCoordLabel = uss.印刷_グラフ_表記_電流 & "(A)"
                    End If
                    m_yCoordLabelFont = uss.グラフ_フォント_電流軸ラベル

                Case ColumnT.圧入力
                    m_lineColor = uss.印刷色_圧入力
                    m_lineWidth = uss.線幅_圧入力
                    m_lineStyle = uss.線種_圧入力
                    m_yCoordLabel = rm.GetMessage("グラフ_軸_圧入力")
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_圧入力.Trim.Length > 0 Then
                        m_yCoordLabel = uss.印刷_グラフ_表記_圧入力 & "(kN)"
                    End If
                    m_yCoordLabelFont = uss.グラフ_フォント_圧入力軸ラベル
            End Select

            ' Print mode takes all four axis colors from the print palette and applies the
            ' column's print line color again.
            If forPrint Then
                m_xCoordColor = uss.印刷色_X座標軸
                m_xCoordLabelColor = uss.印刷色_X座標軸ラベル
                m_yCoordColor = uss.印刷色_Y座標軸
                m_yCoordLabelColor = uss.印刷色_Y座標軸ラベル

                Select Case m_column
                    Case ColumnT.深度
                        m_lineColor = uss.印刷色_深度
                    Case ColumnT.フィード速度
                        m_lineColor = uss.印刷色_フィード速度
                    Case ColumnT.瞬時流量
                        m_lineColor = uss.印刷色_瞬時流量
                    Case ColumnT.積算流量
                        m_lineColor = uss.印刷色_積算流量
                    Case ColumnT.回転数
                        m_lineColor = uss.印刷色_回転数
                    Case ColumnT.積算回転数
                        m_lineColor = uss.印刷色_積算回転数
                    Case ColumnT.回転トルク
                        m_lineColor = uss.印刷色_回転トルク
                    Case ColumnT.電流
                        m_lineColor = uss.印刷色_電流
                    Case ColumnT.圧入力
                        m_lineColor = uss.印刷色_圧入力
                End Select
            Else
                ' Screen mode reads no separate Y label color; below, the Y label takes the series
                ' display color, so the axis text matches its line.
                m_xCoordColor = uss.表示色_X座標軸
                m_xCoordLabelColor = uss.表示色_X座標軸ラベル
                m_yCoordColor = uss.表示色_Y座標軸

                Select Case m_column
                    Case ColumnT.深度
                        m_lineColor = uss.表示色_深度
                        m_yCoordLabelColor = uss.表示色_深度
                    Case ColumnT.フィード速度
                        m_lineColor = uss.表示色_フィード速度
                        m_yCoordLabelColor = uss.表示色_フィード速度
                    Case ColumnT.瞬時流量
                        m_lineColor = uss.表示色_瞬時流量
                        m_yCoordLabelColor = uss.表示色_瞬時流量
                    Case ColumnT.積算流量
                        m_lineColor = uss.表示色_積算流量
                        m_yCoordLabelColor = uss.表示色_積算流量
                    Case ColumnT.回転数
                        m_lineColor = uss.表示色_回転数
                        m_yCoordLabelColor = uss.表示色_回転数
                    Case ColumnT.積算回転数
                        m_lineColor = uss.表示色_積算回転数
                        m_yCoordLabelColor = uss.表示色_積算回転数
                    Case ColumnT.回転トルク
                        m_lineColor = uss.表示色_回転トルク
                        m_yCoordLabelColor = uss.表示色_回転トルク
                    Case ColumnT.電流
                        m_lineColor = uss.表示色_電流
                        m_yCoordLabelColor = uss.表示色_電流
                    Case ColumnT.圧入力
                        m_lineColor = uss.表示色_圧入力
                        m_yCoordLabelColor = uss.表示色_圧入力
                End Select
            End If
            '-----------------------------------------------------------
            '設計深度を計算 bug345
            Dim designDepth As Decimal = Pile.calcMaxDepth(ers)
            ' Running top value for the 杭最大値_着点 capture, shared across rows. Starting at 0 means
            ' negative values are never captured, and each capture must be at least the previous
            ' one. designDepth above is computed by Pile.calcMaxDepth from the same rows.
            Dim topValue As Decimal = 0
            '-----------------------------------------------------------

            '-----------------------------------------------------------
            'グラフ描画に使うデータセットと最大最小値をロード
            '-----------------------------------------------------------
            m_valueSets.Clear()
            ' With no rows, the list stays empty and both extreme sets keep the values from the
            ' previous load, so the caption and intervals are computed from those.
            If ers.Count > 0 Then
                ' Plain extremes start at the opposite ends of the Decimal range, so the first row
                ' sets all four.
                m_maxValueSet.X = Decimal.MinValue
                m_maxValueSet.X_index = 0
                m_maxValueSet.Y = Decimal.MinValue
                m_maxValueSet.Y_index = 0
                m_minValueSet.X = Decimal.MaxValue
                m_minValueSet.X_index = 0
                m_minValueSet.Y = Decimal.MaxValue
                m_minValueSet.Y_index = 0
                ' Filtered maximums start at 0 rather than MinValue, so a filtered maximum is
                ' never negative and stays 0 when no row qualifies; filtered minimums start at
                ' MaxValue.
                m_maxValueSet.X_filter = 0D
                m_maxValueSet.X_index_filter = 0
                m_maxValueSet.Y_filter = 0D
                m_maxValueSet.Y_index_filter = 0
                m_minValueSet.X_filter = Decimal.MaxValue
                m_minValueSet.X_index_filter = 0
                m_minValueSet.Y_filter = Decimal.MaxValue
                m_minValueSet.Y_index_filter = 0
                ' Counts captures in 杭最大値_着点 mode; type 1 accepts a row only while this is still
                ' 0, so it captures at most one row.
                Dim filterFirstResetIdx As Integer = 0

                ' cnt is stored as the index of each extreme, so callers can find the row in
                ' ValueSets or in ers.
                For cnt As Integer = 0 To ers.Count - 1
                    Dim vs As New ValueSet
                    ' Elapsed time of the row converted to whole seconds.
                    Dim t As Integer = UnitConverter.TimeToSeconds(ers(cnt).差分時間)
                    If uss.グラフ_パラメータ = UserSetting.グラフパラメータt.時間 Then
                        ' Time mode plots minutes, so 90 seconds gives X = 1.5.
                        vs.X = t / 60.0
                        vs.X_filter = t / 60.0
                    Else
                        vs.X = ers(cnt).深度
                        vs.X_filter = ers(cnt).深度
                    End If
                    ' Y copies the selected column; for 深度, Y equals the depth itself.
                    Select Case m_column
                        Case ColumnT.深度
                            vs.Y = ers(cnt).深度
                        Case ColumnT.フィード速度
                            vs.Y = ers(cnt).フィード速度
                        Case ColumnT.瞬時流量
                            vs.Y = ers(cnt).瞬時流量
                        Case ColumnT.積算流量
                            vs.Y = ers(cnt).積算流量
                        Case ColumnT.回転数
                            vs.Y = ers(cnt).回転数
                        Case ColumnT.積算回転数
                            vs.Y = ers(cnt).積算回転数
                        Case ColumnT.回転トルク
                            vs.Y = ers(cnt).回転トルク
                            ' Y_filter is filled here only for these three columns, and only when
                            ' the exclusion range is on.
                            If uss.読込_除外深度_有効 Then
                                vs.Y_filter = ers(cnt).回転トルク
                            End If
                        Case ColumnT.電流
                            vs.Y = ers(cnt).電流
                            If uss.読込_除外深度_有効 Then
                                vs.Y_filter = ers(cnt).電流
                            End If
                        Case ColumnT.圧入力
                            vs.Y = ers(cnt).圧入力
                            If uss.読込_除外深度_有効 Then
                                vs.Y_filter = ers(cnt).圧入力
                            End If
                    End Select
                    m_valueSets.Add(vs)

                    ' Only torque, current and pressure update filtered extremes; for the other
                    ' columns the filtered fields keep their reset values.
                    Select Case m_column
                        Case ColumnT.回転トルク, ColumnT.電流, ColumnT.圧入力
                            ' 除外深度にかかっていない場合のみ フラグが立っている場合はFilterのものを利用する
                            If uss.読込_除外深度_有効 Then
                                ' A row counts toward filtered extremes only when its depth lies
                                ' outside the exclusion range, and the range ends themselves are
                                ' excluded. With start 2 and end 3, depths 1.5 and 3.1 count,
                                ' while 2, 2.5 and 3 do not.
                                If (ers(cnt).深度 < uss.読込_除外深度_開始 Or uss.読込_除外深度_終了 < ers(cnt).深度) Then
                                    ' 最大・最小
                                    If m_maxValueSet.X_filter < vs.X_filter Then
                                        m_maxValueSet.X_filter = vs.X_filter
                                        m_maxValueSet.X_index_filter = cnt
                                    End If
                                    If m_minValueSet.X_filter > vs.X_filter Then
                                        m_minValueSet.X_filter = vs.X_filter
                                        m_minValueSet.X_index_filter = cnt
                                    End If
                                    If m_maxValueSet.Y_filter < vs.Y_filter Then
                                        m_maxValueSet.Y_filter = vs.Y_filter
                                        m_maxValueSet.Y_index_filter = cnt
                                    End If
                                    If m_minValueSet.Y_filter > vs.Y_filter Then
                                        m_minValueSet.Y_filter = vs.Y_filter
                                        m_minValueSet.Y_index_filter = cnt
                                    End If
                                End If
                            ElseIf uss.杭最大値_着点 Then
                                ' Without the exclusion range, 杭最大値_着点_タイプ decides which rows feed
                                ' the filtered maximum. A type other than 0, 1 or 2 captures
                                ' nothing and leaves the filtered maximum at 0.
                                Dim filterFlag As Boolean = False

                                If uss.杭最大値_着点_タイプ = 1 Then
                                    '最下深度
                                    If Not (ers(cnt).深度 < designDepth OrElse filterFirstResetIdx <> 0) Then
                                        Select Case m_column
                                            Case ColumnT.回転トルク
                                                ' Exit Select skips any row whose value is below the
                                                ' running top, which keeps successive captures
                                                ' non-decreasing.
                                                If topValue > ers(cnt).回転トルク Then Exit Select
                                                topValue = ers(cnt).回転トルク
                                                vs.Y_filter = ers(cnt).回転トルク
                                                filterFlag = True
                                            Case ColumnT.電流
                                                If topValue > ers(cnt).電流 Then Exit Select
                                                topValue = ers(cnt).電流
                                                vs.Y_filter = ers(cnt).電流
                                                filterFlag = True
                                            Case ColumnT.圧入力
                                                If topValue > ers(cnt).圧入力 Then Exit Select
                                                topValue = ers(cnt).圧入力
                                                vs.Y_filter = ers(cnt).圧入力
                                                filterFlag = True
                                        End Select
                                    End If
                                ElseIf uss.杭最大値_着点_タイプ = 0 Then
                                    '設計深度のみ
                                    If designDepth = ers(cnt).深度 Then
                                        ' Type 0 considers only rows whose depth equals the design
                                        ' depth exactly; among them, the running top keeps the
                                        ' largest, and a tie replaces the earlier row.
                                        Select Case m_column
                                            Case ColumnT.回転トルク
                                                If topValue > ers(cnt).回転トルク Then Exit Select
                                                topValue = ers(cnt).回転トルク
                                                vs.Y_filter = ers(cnt).回転トルク
                                                filterFlag = True
                                            Case ColumnT.電流
                                                If topValue > ers(cnt).電流 Then Exit Select
                                                topValue = ers(cnt).電流
                                                vs.Y_filter = ers(cnt).電流
                                                filterFlag = True
                                            Case ColumnT.圧入力
                                                If topValue > ers(cnt).圧入力 Then Exit Select
                                                topValue = ers(cnt).圧入力
                                                vs.Y_filter = ers(cnt).圧入力
                                                filterFlag = True
                                        End Select
                                    End If
                                ElseIf uss.杭最大値_着点_タイプ = 2 Then
                                    '深度範囲指定
                                    Dim OK As Boolean = True
                                    ' When 引抜除外 is on, a row shallower than the row before it is
                                    ' skipped; the first row has no predecessor and is never
                                    ' skipped.
                                    If uss.杭最大値_着底_引抜除外 AndAlso cnt <> 0 AndAlso ers(cnt).深度 < ers(cnt - 1).深度 Then
                                        OK = False
                                    End If

                                    ' Type 2 considers every row at or deeper than the design
                                    ' depth minus 範囲/100. With design depth 12 and 範囲 50, rows
                                    ' from 11.5 downward qualify, and the largest value among them
                                    ' wins.
                                    If OK = True AndAlso ers(cnt).深度 >= designDepth - uss.杭最大値_着底_範囲 / 100.0 Then
                                        Select Case m_column
                                            Case ColumnT.回転トルク
                                                If topValue > ers(cnt).回転トルク Then Exit Select
                                                topValue = ers(cnt).回転トルク
                                                vs.Y_filter = ers(cnt).回転トルク
                                                filterFlag = True
                                            Case ColumnT.電流
                                                If topValue > ers(cnt).電流 Then Exit Select
                                                topValue = ers(cnt).電流
                                                vs.Y_filter = ers(cnt).電流
                                                filterFlag = True
                                            Case ColumnT.圧入力
                                                If topValue > ers(cnt).圧入力 Then Exit Select
                                                topValue = ers(cnt).圧入力
                                                vs.Y_filter = ers(cnt).圧入力
                                                filterFlag = True
                                        End Select
                                    End If
                                End If
                                ' 除外深度にかかっていない場合のみ フラグが立っている場合はFilterのものを利用する 
                                If filterFlag Then
                                    ' Because topValue only rises, the newest capture is the
                                    ' largest so far and overwrites the filtered maximum without a
                                    ' comparison; the minimum is still compared. Example: values
                                    ' 3, 5, 4 in range capture 3, then 5, and skip 4, leaving a
                                    ' maximum of 5 and a minimum of 3.
                                    filterFirstResetIdx += 1
                                    m_maxValueSet.X_filter = vs.X_filter
                                    m_maxValueSet.X_index_filter = cnt
                                    If m_minValueSet.X_filter > vs.X_filter Then
                                        m_minValueSet.X_filter = vs.X_filter
                                        m_minValueSet.X_index_filter = cnt
                                    End If
                                    m_maxValueSet.Y_filter = vs.Y_filter
                                    m_maxValueSet.Y_index_filter = cnt
                                    If m_minValueSet.Y_filter > vs.Y_filter Then
                                        m_minValueSet.Y_filter = vs.Y_filter
                                        m_minValueSet.Y_index_filter = cnt
                                    End If
                                End If
                            End If
                    End Select

                    ' Plain extremes take every row of every column, regardless of exclusion or
                    ' capture settings.
                    If m_maxValueSet.X < vs.X Then
                        m_maxValueSet.X = vs.X
                        m_maxValueSet.X_index = cnt
                    End If
                    If m_minValueSet.X > vs.X Then
                        m_minValueSet.X = vs.X
                        m_minValueSet.X_index = cnt
                    End If
                    If m_maxValueSet.Y < vs.Y Then
                        m_maxValueSet.Y = vs.Y
                        m_maxValueSet.Y_index = cnt
                    End If
                    If m_minValueSet.Y > vs.Y Then
                        m_minValueSet.Y = vs.Y
                        m_minValueSet.Y_index = cnt
                    End If
                Next
            End If
            '-----------------------------------------------------------
            '最大値表記を作成
            '-----------------------------------------------------------
            Select Case m_column
                ' The caption is formatted from the measured maximum before the axis override
                ' below, so it shows data rather than a forced value. Cumulative flow and
                ' revolutions go through RenderUtil.repFix0Decimal; the other columns pass the
                ' Decimal straight into the resource format string.
                Case ColumnT.深度
                    If uss.グラフ_最大値表示_深度 Then
                        m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_深度"), m_maxValueSet.Y)
                    End If
                Case ColumnT.フィード速度
                    If uss.グラフ_最大値表示_フィード速度 Then
                        m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_フィード速度"), m_maxValueSet.Y)
                    End If
                Case ColumnT.瞬時流量
                    If uss.グラフ_最大値表示_瞬時流量 Then
                        m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_瞬時流量"), m_maxValueSet.Y)
                    End If
                Case ColumnT.積算流量
                    If uss.グラフ_最大値表示_積算流量 Then
                        m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_積算流量"), RenderUtil.repFix0Decimal(m_maxValueSet.Y))
                    End If
                Case ColumnT.回転数
                    If uss.グラフ_最大値表示_回転数 Then
                        m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_回転数"), m_maxValueSet.Y)
                    End If
                Case ColumnT.積算回転数
                    If uss.グラフ_最大値表示_積算回転数 Then
                        m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_積算回転数"), RenderUtil.repFix0Decimal(m_maxValueSet.Y))
                    End If
                Case ColumnT.回転トルク
                    If uss.グラフ_最大値表示_回転トルク Then
                        ' With either the exclusion range or 杭最大値_着点 on, the caption uses the
                        ' filtered maximum. If nothing was captured, that is 0, the value Y_filter max
                        ' was reset to at the top of this load.
                        If uss.読込_除外深度_有効 OrElse uss.杭最大値_着点 Then
                            m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_回転トルク"), m_maxValueSet.Y_filter)
                        Else
                            m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_回転トルク"), m_maxValueSet.Y)
                        End If
                    End If
                Case ColumnT.電流
                    If uss.グラフ_最大値表示_電流 Then
                        If uss.読込_除外深度_有効 OrElse uss.杭最大値_着点 Then
                            m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_電流"), m_maxValueSet.Y_filter)
                        Else
                            m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_電流"), m_maxValueSet.Y)
                        End If
                    End If
                Case ColumnT.圧入力
                    If uss.グラフ_最大値表示_圧入力 Then
                        If uss.読込_除外深度_有効 OrElse uss.杭最大値_着点 Then
                            m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_圧入力"), m_maxValueSet.Y_filter)
                        Else
                            m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_圧入力"), m_maxValueSet.Y)
                        End If
                    End If
            End Select

            '-----------------------------------------------------------
            ' 固定値指定がある場合はMaxValueを上書き
            '-----------------------------------------------------------
            Select Case m_column
                ' A fixMaxDepth above 0 beats every depth setting; 0 or a negative value falls
                ' through to グラフ_最大値_深度.
                Case ColumnT.深度
                    If fixMaxDepth > 0 Then
                        m_maxValueSet.Y = fixMaxDepth
                    Else
                        Select Case uss.グラフ_最大値_深度
                            ' 5m区切自動 rounds the maximum up to the next of 5, 10, 15 or 20, so 12.3
                            ' becomes 15. A maximum above 20 keeps its measured value.
                            Case "5m区切自動"
                                Dim y As Decimal = m_maxValueSet.Y
                                If y <= 5.0 Then
                                    m_maxValueSet.Y = 5
                                ElseIf y <= 10 Then
                                    m_maxValueSet.Y = 10
                                ElseIf y <= 15 Then
                                    m_maxValueSet.Y = 15
                                ElseIf y <= 20 Then
                                    m_maxValueSet.Y = 20
                                End If
                            ' 自動 leaves the measured maximum in place.
                            Case "自動"
                            Case Else
                                ' Any other text is read as a fixed maximum. Decimal.TryParse
                                ' writes 0 when parsing fails, so unreadable text sets the maximum
                                ' to 0.
                                Decimal.TryParse(uss.グラフ_最大値_深度, m_maxValueSet.Y)
                        End Select
                    End If
                Case ColumnT.フィード速度
                    ' The other columns accept only 自動 or a fixed value, parsed the same way.
                    Select Case uss.グラフ_最大値_フィード速度
                        Case "自動"
                        Case Else
                            Decimal.TryParse(uss.グラフ_最大値_フィード速度, m_maxValueSet.Y)
                    End Select
                Case ColumnT.瞬時流量
                    Select Case uss.グラフ_最大値_瞬時流量
                        Case "自動"
                        Case Else
                            Decimal.TryParse(uss.グラフ_最大値_瞬時流量, m_maxValueSet.Y)
                    End Select
                Case ColumnT.積算流量
                    Select Case uss.グラフ_最大値_積算流量
                        Case "自動"
                        Case Else
                            Decimal.TryParse(uss.グラフ_最大値_積算流量, m_maxValueSet.Y)
                    End Select
                Case ColumnT.回転数
                    Select Case uss.グラフ_最大値_回転数
                        Case "自動"
                        Case Else
                            Decimal.TryParse(uss.グラフ_最大値_回転数, m_maxValueSet.Y)
                    End Select
                Case ColumnT.積算回転数
                    Select Case uss.グラフ_最大値_積算回転数
                        Case "自動"
                        Case Else
                            Decimal.TryParse(uss.グラフ_最大値_積算回転数, m_maxValueSet.Y)
                    End Select
                Case ColumnT.回転トルク
                    Select Case uss.グラフ_最大値_回転トルク
                        Case "自動"
                        Case Else
                            Decimal.TryParse(uss.グラフ_最大値_回転トルク, m_maxValueSet.Y)
                    End Select
                Case ColumnT.電流
                    Select Case uss.グラフ_最大値_電流
                        Case "自動"
                        Case Else
                            Decimal.TryParse(uss.グラフ_最大値_電流, m_maxValueSet.Y)
                    End Select
                Case ColumnT.圧入力
                    Select Case uss.グラフ_最大値_圧入力
                        Case "自動"
                        Case Else
                            Decimal.TryParse(uss.グラフ_最大値_圧入力, m_maxValueSet.Y)
                    End Select
            End Select
            '-----------------------------------------------------------
            '目盛間隔を計算
            '-----------------------------------------------------------
            If uss.グラフ_パラメータ = UserSetting.グラフパラメータt.時間 Then
                ' Time mode uses the minute thresholds, and depth mode reuses the Y thresholds.
                ' The X maximum is never overridden, so its interval always follows the data.
                m_xCoordInterval = calcXInterval(m_maxValueSet.X)
            Else
                m_xCoordInterval = calcYInterval(m_maxValueSet.X, uss, m_column)
            End If

            ' The Y interval is taken from the overridden maximum, so a fixed maximum of 25 gives
            ' a step of 5 and 300 gives 100.
            m_yCoordInterval = calcYInterval(m_maxValueSet.Y, uss, m_column)
            ' 区間データ描画が有効な場合、目盛間隔を最小単位(1m)に設定
            If m_column = ColumnT.深度 AndAlso _
                uss.SectionDataEnabled AndAlso _
                uss.印刷_グラフ_区間データも描画 Then
                m_yCoordInterval = 1
            End If
        End Sub
        ''' <summary>
        ''' Orders by ColumnT position through subtraction: 深度 (0) against 電流 (7) gives -7, so 深度
        ''' sorts first. other must not be Nothing, because its field is read directly.
        ''' </summary>
        Public Function CompareTo(ByVal other As LinePartDataPart) As Integer Implements IComparable(Of LinePartDataPart).CompareTo
            Return Convert.ToInt32(m_column) - Convert.ToInt32(other.m_column)
        End Function
    End Class
End Namespace
