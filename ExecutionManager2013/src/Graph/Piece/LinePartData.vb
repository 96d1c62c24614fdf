' Builds the data for one line of an execution-result graph: one measured column (depth, feed
' speed, flows, rotation, torque, current or press-in force) plotted against elapsed minutes or
' depth, with its pen, colors, fonts, axis captions, tick intervals and extreme values.
' CreateObjectList creates one instance for each column enabled in the user settings, calls
' LoadFromMemory on each, and sorts them by enum order through CompareTo. LoadFromMemory must run
' before the read-only properties hold more than constructor defaults. It reads the settings,
' turns each result row into a ValueSet and tracks minima and maxima. It then builds the
' maximum-value caption, applies any fixed axis maximum, and derives tick intervals from the final
' maxima.
Imports ExecutionManager2013.Graph.YFunc

Namespace Graph.Piece

    Public NotInheritable Class LinePartData
        Implements IComparable(Of LinePartData)

        ''' <summary>
        ''' The numeric values set the order of the finished list, because CompareTo subtracts them:
        ''' depth (0) comes first and press-in force (8) comes last.
        ''' </summary>
        Public Enum ColumnT
            深度 = 0
            フィード速度 = 1
            瞬時流量 = 2
            積算流量 = 3
            回転数 = 4
            積算回転数 = 5
            回転トルク = 6
            電流 = 7
            圧入力 = 8
        End Enum

        ''' <summary>
        ''' Set only by LoadFromMemory. Until then it holds the enum default 深度, and CompareTo uses
        ''' that value.
        ''' </summary>
        Private m_column As ColumnT

        ''' <summary>
        ''' Holds one entry per result row, in the same order as the input list. An index stored in
        ''' the min/max sets therefore points into both this list and the results. The list is
        ''' emptied at the start of every load.
        ''' </summary>
        Private m_valueSets As New List(Of ValueSet)
        ''' <summary>
        ''' Running extremes gathered in LoadFromMemory. X and Y hold the plain extremes over every
        ''' row. The *_filter members hold the extremes limited by the exclusion depth or the
        ''' landing-point rule. Each value is kept with the index of the row where it was found.
        ''' </summary>
        Private m_minValueSet As New ValueSet
        ''' <summary>
        ''' After loading, X may be replaced by a fixed or rounded axis maximum from the settings,
        ''' so it is not always a value from the data. The caption in m_maxValueRep is built before
        ''' that replacement.
        ''' </summary>
        Private m_maxValueSet As New ValueSet

        Private m_lineColor As Color
        ''' <summary>
        ''' m_maxValueRep stays empty unless the caption for this column is switched on in the
        ''' settings.
        ''' </summary>
        Private m_xCoordLabel, m_yCoordLabel, m_maxValueRep As String
        Private m_lineStyle As TELVOTOR.LanriVik.Control.SuperPen.Pattern
        Private m_xCoordColor, m_yCoordColor, m_xCoordLabelColor, m_yCoordLabelColor As Color
        Private m_xCoordLabelFont, m_yCoordLabelFont As Font
        Private m_xCoordInterval, m_yCoordInterval, m_lineWidth As Integer
        ''' <summary>
        ''' The axis widths default to 8 and are replaced by settings on load. The interval widths
        ''' keep 8, because nothing in this class assigns them.
        ''' </summary>
        Private m_xCoordWidth As Single = 8
        Private m_xCoordIntervalWidth As Integer = 8
        Private m_yCoordWidth As Single = 8
        Private m_yCoordIntervalWidth As Integer = 8

        ''' <summary>
        ''' Gives a line width of 1, pen style 0 and an empty caption. Colors, fonts and labels stay
        ''' unset until LoadFromMemory fills them.
        ''' </summary>
        Public Sub New()
            m_lineWidth = 1
            m_lineStyle = 0
            m_maxValueRep = ""
        End Sub

        ReadOnly Property Column As ColumnT
            Get
                Return m_column
            End Get
        End Property

        ReadOnly Property LineColor As Color
            Get
                Return m_lineColor
            End Get
        End Property

        ReadOnly Property XCoordColor As Color
            Get
                Return m_xCoordColor
            End Get
        End Property

        ReadOnly Property XCoordLabelColor As Color
            Get
                Return m_xCoordLabelColor
            End Get
        End Property

        ReadOnly Property XCoordLabelFont As Font
            Get
                Return m_xCoordLabelFont
            End Get
        End Property

        ReadOnly Property YCoordColor As Color
            Get
                Return m_yCoordColor
            End Get
        End Property

        ReadOnly Property YCoordLabelColor As Color
            Get
                Return m_yCoordLabelColor
            End Get
        End Property

        ReadOnly Property YCoordLabelFont As Font
            Get
                Return m_yCoordLabelFont
            End Get
        End Property

        ReadOnly Property XCoordInterval As Integer
            Get
                Return m_xCoordInterval
            End Get
        End Property

        ReadOnly Property YCoordInterval As Integer
            Get
                Return m_yCoordInterval
            End Get
        End Property

        ''' <summary>
        ''' Returns the internal list itself, not a copy. A caller that changes it changes this
        ''' object's data until the next load clears it.
        ''' </summary>
        ReadOnly Property ValueSets As List(Of ValueSet)
            Get
                Return m_valueSets
            End Get
        End Property

        ''' <summary>
        ''' Smallest values found in the last load. The *_filter members are filled only for torque,
        ''' current and press-in force, the only columns that reach the filter branch.
        ''' </summary>
        ReadOnly Property MinValueSet As ValueSet
            Get
                Return m_minValueSet
            End Get
        End Property

        ''' <summary>
        ''' Largest values found in the last load. For the value axis, X may afterwards hold the
        ''' configured axis maximum instead.
        ''' </summary>
        ReadOnly Property MaxValueSet As ValueSet
            Get
                Return m_maxValueSet
            End Get
        End Property

        ReadOnly Property XCoordLabel As String
            Get
                Return m_xCoordLabel
            End Get
        End Property

        ReadOnly Property YCoordLabel As String
            Get
                Return m_yCoordLabel
            End Get
        End Property

        ReadOnly Property LineWidth As Integer
            Get
                Return m_lineWidth
            End Get
        End Property

        ReadOnly Property XCoordWidth As Single
            Get
                Return m_xCoordWidth
            End Get
        End Property

        ReadOnly Property YCoordWidth As Single
            Get
                Return m_yCoordWidth
            End Get
        End Property

        ReadOnly Property XCoordIntervalWidth As Integer
            Get
                Return m_xCoordIntervalWidth
            End Get
        End Property

        ReadOnly Property YCoordIntervalWidth As Integer
            Get
                Return m_yCoordIntervalWidth
            End Get
        End Property

        ReadOnly Property LineStyle As TELVOTOR.LanriVik.Control.SuperPen.Pattern
            Get
                Return m_lineStyle
            End Get
        End Property

        ''' <summary>
        ''' Caption built from the data maximum before any axis override. It is empty when the
        ''' caption for the column is turned off.
        ''' </summary>
        ReadOnly Property MaxValueRep As String
            Get
                Return m_maxValueRep
            End Get
        End Property

        ''' <summary>
        ''' Chooses a tick step from an axis maximum using fixed bands. For example, a maximum of
        ''' 350 is above 100 and within 500, so the step is 100, while 12 gives 2 and 6000 gives
        ''' 2000. It is used for the value axis, and also for the vertical axis when depth is placed
        ''' there.
        ''' </summary>
        Private Function calcXInterval(ByVal v As Decimal, uss As UserSetting, col As Integer) As Integer
            If v <= 10.0 Then
                Return 1
            ElseIf v <= 20.0 Then
                Return 2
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
        ''' Picks a tick step in minutes for a time axis from its maximum in minutes. A maximum of
        ''' 45 falls in the up-to-120 band and gives 10-minute ticks, 200 gives 30, and anything
        ''' above 240 gives 60.
        ''' </summary>
        Private Function calcYInterval(ByVal v As Decimal) As Integer
            If v <= 10 Then   '10分まで
                Return 1      '1分間隔
            ElseIf v <= 30 Then   '30分まで
                Return 5          '5分間隔
            ElseIf v <= 120 Then   '120分まで
                Return 10          '10分間隔
            ElseIf v <= 180 Then   '180分まで
                Return 20          '20分間隔
            ElseIf v <= 240 Then
                Return 30
            Else                '240分以降
                Return 60          '60分間隔
            End If
        End Function

        ''' <summary>
        ''' 与えられた実行結果から、VALUESetを読み込み、
        ''' LinePartデータとしてフォーマットする。また最大最小値をセット
        ''' </summary>
        Public Sub LoadFromMemory(ByVal ers As List(Of ExecutionResult), ByVal col As ColumnT, Optional ByVal forPrint As Boolean = False)
            ' Every caption, color, pen and rule below is read from these shared message and
            ' settings objects.
            Dim rm = ResMessage.GetObject
            Dim uss = UserSetting.GetObject(True)
            ' The column is stored first because every later Select Case branches on m_column, not
            ' on the argument.
            m_column = col
            ' グラフ_パラメータ 0 puts elapsed time on the vertical axis, and any other value puts depth
            ' there. The same test later decides what each ValueSet.Y holds and which interval
            ' function is used.
            If uss.グラフ_パラメータ = 0 Then
                m_yCoordLabel = rm.GetMessage("グラフ_軸_時間")
            Else
                m_yCoordLabel = rm.GetMessage("グラフ_軸_深度")

                '20150409
                If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_深度.Trim.Length > 0 Then
                    m_yCoordLabel = uss.印刷_グラフ_表記_深度 & "(m)"
                End If
            End If

            ' The horizontal axis width comes from the setting named for Y and the vertical one
            ' from the setting named for X. The axis color settings below are paired the same
            ' crossed way.
            m_xCoordWidth = uss.グラフ_Y座標軸_幅
            m_yCoordWidth = uss.グラフ_X座標軸_幅
            m_yCoordLabelFont = uss.グラフ_フォント_パラメータ軸ラベル
            ' max_rot_torque holds the largest value accepted so far by the landing-point rule,
            ' whichever of torque, current or press-in force is loaded. It starts at 0, so values
            ' below zero are never accepted.
            Dim max_depth As Decimal = 0
            Dim max_rot_torque As Decimal = 0

            ' Each column gets its own pen width, pen style, axis caption and caption font. The
            ' optional custom print wording repeats per column, each with its own unit suffix.
            Select Case m_column
                Case ColumnT.深度
                    m_lineWidth = uss.線幅_深度
                    m_lineStyle = uss.線種_深度
                    m_xCoordLabel = rm.GetMessage("グラフ_軸_深度")

                    '20150409
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_深度.Trim.Length > 0 Then
                        m_xCoordLabel = uss.印刷_グラフ_表記_深度 & "(m)"
                    End If

                    m_xCoordLabelFont = uss.グラフ_フォント_深度軸ラベル
                Case ColumnT.フィード速度
                    m_lineWidth = uss.線幅_フィード速度
                    m_lineStyle = uss.線種_フィード速度
                    m_xCoordLabel = rm.GetMessage("グラフ_軸_フィード速度")
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_フィード速度.Trim.Length > 0 Then
                        m_xCoordLabel = uss.印刷_グラフ_表記_フィード速度 & "(cm/min)"
                    End If
                    m_xCoordLabelFont = uss.グラフ_フォント_フィード速度軸ラベル
                Case ColumnT.瞬時流量
                    m_lineWidth = uss.線幅_瞬時流量
                    m_lineStyle = uss.線種_瞬時流量
                    m_xCoordLabel = rm.GetMessage("グラフ_軸_瞬時流量")
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_瞬時流量.Trim.Length > 0 Then
                        m_xCoordLabel = uss.印刷_グラフ_表記_瞬時流量 & "(L/min)"
                    End If
                    m_xCoordLabelFont = uss.グラフ_フォント_瞬時流量軸ラベル
                Case ColumnT.積算流量
                    m_lineWidth = uss.線幅_積算流量
                    m_lineStyle = uss.線種_積算流量
                    m_xCoordLabel = rm.GetMessage("グラフ_軸_積算流量")
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_積算流量.Trim.Length > 0 Then
                        m_xCoordLabel = uss.印刷_グラフ_表記_積算流量 & "(L)"
                    End If
                    m_xCoordLabelFont = uss.グラフ_フォント_積算流量軸ラベル
                Case ColumnT.回転数
                    m_lineWidth = uss.線幅_回転数
                    m_lineStyle = uss.線種_回転数
                    m_xCoordLabel = rm.GetMessage("グラフ_軸_回転数")
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_回転数.Trim.Length > 0 Then
                        m_xCoordLabel = uss.印刷_グラフ_表記_回転数 & "(min-1)"
                    End If
                    m_xCoordLabelFont = uss.グラフ_フォント_回転数軸ラベル
                Case ColumnT.積算回転数
                    m_lineWidth = uss.線幅_積算回転数
                    m_lineStyle = uss.線種_積算回転数
                    m_xCoordLabel = rm.GetMessage("グラフ_軸_積算回転数")
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_積算回転数.Trim.Length > 0 Then
                        m_xCoordLabel = uss.印刷_グラフ_表記_積算回転数 & "(Rev)"
                    End If
                    m_xCoordLabelFont = uss.グラフ_フォント_積算回転数軸ラベル
                Case ColumnT.回転トルク
                    m_lineWidth = uss.線幅_回転トルク
                    m_lineStyle = uss.線種_回転トルク
                    m_xCoordLabel = rm.GetMessage("グラフ_軸_回転トルク")
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_回転トルク.Trim.Length > 0 Then
                        m_xCoordLabel = uss.印刷_グラフ_表記_回転トルク & "(kN・m)"
                    End If
                    m_xCoordLabelFont = uss.グラフ_フォント_回転トルク軸ラベル
                Case ColumnT.電流
                    m_lineWidth = uss.線幅_電流
                    m_lineStyle = uss.線種_電流
                    m_xCoordLabel = rm.GetMessage("グラフ_軸_電流")
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_電流.Trim.Length > 0 Then
                        m_xCoordLabel = uss.印刷_グラフ_表記_電流 & "(A)"
                    End If
                    m_xCoordLabelFont = uss.グラフ_フォント_電流軸ラベル
                Case ColumnT.圧入力
                    m_lineWidth = uss.線幅_圧入力
                    m_lineStyle = uss.線種_圧入力
                    m_xCoordLabel = rm.GetMessage("グラフ_軸_圧入力")
                    If uss.印刷_グラフ_表記_変換 AndAlso uss.印刷_グラフ_表記_圧入力.Trim.Length > 0 Then
                        m_xCoordLabel = uss.印刷_グラフ_表記_圧入力 & "(kN)"
                    End If
                    m_xCoordLabelFont = uss.グラフ_フォント_圧入力軸ラベル
            End Select

            ' Printing uses the print palette for the axes and their captions. On screen, the
            ' value-axis caption takes its column's line color, so the caption matches the curve.
            If forPrint Then
                m_yCoordLabelColor = uss.印刷色_X座標軸ラベル
                m_xCoordColor = uss.印刷色_Y座標軸
                m_xCoordLabelColor = uss.印刷色_Y座標軸ラベル
                m_yCoordColor = uss.印刷色_X座標軸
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
                m_yCoordLabelColor = uss.表示色_X座標軸ラベル
                m_xCoordColor = uss.表示色_Y座標軸
                m_yCoordColor = uss.表示色_X座標軸
                Select Case m_column
                    Case ColumnT.深度
                        m_lineColor = uss.表示色_深度
                        m_xCoordLabelColor = uss.表示色_深度
                    Case ColumnT.フィード速度
                        m_lineColor = uss.表示色_フィード速度
                        m_xCoordLabelColor = uss.表示色_フィード速度
                    Case ColumnT.瞬時流量
                        m_lineColor = uss.表示色_瞬時流量
                        m_xCoordLabelColor = uss.表示色_瞬時流量
                    Case ColumnT.積算流量
                        m_lineColor = uss.表示色_積算流量
                        m_xCoordLabelColor = uss.表示色_積算流量
                    Case ColumnT.回転数
                        m_lineColor = uss.表示色_回転数
                        m_xCoordLabelColor = uss.表示色_回転数
                    Case ColumnT.積算回転数
                        m_lineColor = uss.表示色_積算回転数
                        m_xCoordLabelColor = uss.表示色_積算回転数
                    Case ColumnT.回転トルク
                        m_lineColor = uss.表示色_回転トルク
                        m_xCoordLabelColor = uss.表示色_回転トルク
                    Case ColumnT.電流
                        m_lineColor = uss.表示色_電流
                        m_xCoordLabelColor = uss.表示色_電流
                    Case ColumnT.圧入力
                        m_lineColor = uss.表示色_圧入力
                        m_xCoordLabelColor = uss.表示色_圧入力
                End Select
            End If

            '全体の着底深度を求める
            max_depth = Pile.calcMaxDepth(ers)

            ' The list is emptied even when the input is empty. In that case the extremes below
            ' are not reset: they keep what the previous load or the constructor left, and the
            ' caption and intervals are built from them. max_depth is computed from the whole
            ' input before any row is read, because the landing-point rules compare each row with
            ' it.
            m_valueSets.Clear()
            If ers.Count > 0 Then
                ' Maxima start at Decimal.MinValue and minima at Decimal.MaxValue, so the first
                ' row replaces all four plain extremes. Indices start at 0.
                m_maxValueSet.X = Decimal.MinValue
                m_maxValueSet.X_index = 0
                m_maxValueSet.Y = Decimal.MinValue
                m_maxValueSet.Y_index = 0
                m_minValueSet.X = Decimal.MaxValue
                m_minValueSet.X_index = 0
                m_minValueSet.Y = Decimal.MaxValue
                m_minValueSet.Y_index = 0
                Dim initialSet As New ValueSet
                ' The filtered maximum starts from a fresh ValueSet's own defaults, while the
                ' filtered minimum starts at Decimal.MaxValue. The landing-point rule overwrites
                ' the maximum directly, so its starting value remains only when no row is
                ' accepted.
                m_maxValueSet.X_filter = initialSet.X_filter
                m_maxValueSet.X_index_filter = 0
                m_maxValueSet.Y_filter = initialSet.Y_filter
                m_maxValueSet.Y_index_filter = 0
                m_minValueSet.X_filter = Decimal.MaxValue
                m_minValueSet.X_index_filter = 0
                m_minValueSet.Y_filter = Decimal.MaxValue
                m_minValueSet.Y_index_filter = 0
                ' Counts rows accepted by the landing-point rule. Only rule type 1 reads it, to
                ' stop after its first accepted row.
                Dim maxCount = 0
                For i = 0 To ers.Count - 1
                    Dim vs As New ValueSet
                    ' 差分時間 is converted to whole seconds. For a time axis it is divided by 60 with
                    ' floating division, so 150 seconds plots at 2.5 minutes.
                    Dim dt_value As Integer = UnitConverter.TimeToSeconds(ers(i).差分時間)
                    If uss.グラフ_パラメータ = 0 Then
                        vs.Y = dt_value / 60
                        vs.Y_filter = dt_value / 60
                    Else
                        vs.Y = ers(i).深度
                        vs.Y_filter = ers(i).深度
                    End If
                    ' X is the measured value of the loaded column. For torque, current and
                    ' press-in force, the filter value is filled here only when the exclusion
                    ' depth is enabled. Otherwise it is left for the landing-point rule to set.
                    Select Case m_column
                        Case ColumnT.深度
                            vs.X = ers(i).深度
                        Case ColumnT.フィード速度
                            vs.X = ers(i).フィード速度
                        Case ColumnT.瞬時流量
                            vs.X = ers(i).瞬時流量
                        Case ColumnT.積算流量
                            vs.X = ers(i).積算流量
                        Case ColumnT.回転数
                            vs.X = ers(i).回転数
                        Case ColumnT.積算回転数
                            vs.X = ers(i).積算回転数
                        Case ColumnT.回転トルク
                            vs.X = ers(i).回転トルク
                            If uss.読込_除外深度_有効 Then
                                vs.X_filter = ers(i).回転トルク
                            End If
                        Case ColumnT.電流
                            vs.X = ers(i).電流
                            If uss.読込_除外深度_有効 Then
                                vs.X_filter = ers(i).電流
                            End If
                        Case ColumnT.圧入力
                            vs.X = ers(i).圧入力
                            If uss.読込_除外深度_有効 Then
                                vs.X_filter = ers(i).圧入力
                            End If
                    End Select
                    m_valueSets.Add(vs)

                    ' Filtered extremes apply only to torque, current and press-in force. The
                    ' exclusion depth takes precedence: when it is enabled, the landing-point rule
                    ' is not checked at all.
                    Select Case m_column
                        Case ColumnT.回転トルク, ColumnT.電流, ColumnT.圧入力
                            If uss.読込_除外深度_有効 Then
                                ' A row counts only when its depth lies outside the excluded band.
                                ' With start 2 and end 4, depths 1.5 and 4.5 are used, while 3 and
                                ' both bounds, 2 and 4, are skipped.
                                If ers(i).深度 < uss.読込_除外深度_開始 Or ers(i).深度 > uss.読込_除外深度_終了 Then
                                    If vs.X_filter > m_maxValueSet.X_filter Then
                                        m_maxValueSet.X_filter = vs.X_filter
                                        m_maxValueSet.X_index_filter = i
                                    End If
                                    If vs.X_filter < m_minValueSet.X_filter Then
                                        m_minValueSet.X_filter = vs.X_filter
                                        m_minValueSet.X_index_filter = i
                                    End If

                                    If vs.Y_filter > m_maxValueSet.Y_filter Then
                                        m_maxValueSet.Y_filter = vs.Y_filter
                                        m_maxValueSet.Y_index_filter = i
                                    End If
                                    If vs.Y_filter < m_minValueSet.Y_filter Then
                                        m_minValueSet.Y_filter = vs.Y_filter
                                        m_minValueSet.Y_index_filter = i
                                    End If
                                End If
                            ElseIf uss.杭最大値_着点 Then
                                ' Under the landing-point rule, a row is accepted only if it
                                ' passes the chosen type's depth test and its value is at least
                                ' max_rot_torque. Because the test is <=, a later row with an
                                ' equal value replaces an earlier one.
                                Dim is_max_row As Boolean = False
                                ' Type 1 accepts rows at or beyond the overall maximum depth, but
                                ' stops after the first accepted row. That row wins even if a
                                ' later qualifying row holds a larger value.
                                If uss.杭最大値_着点_タイプ = 1 Then
                                    '指定深度で抽出
                                    If ers(i).深度 >= max_depth Then
                                        If maxCount = 0 Then '抽出データ上複数となるのを避ける
                                            Select Case m_column
                                                Case ColumnT.回転トルク
                                                    If max_rot_torque <= ers(i).回転トルク Then
                                                        max_rot_torque = ers(i).回転トルク
                                                        vs.X_filter = ers(i).回転トルク
                                                        is_max_row = True
                                                    End If
                                                Case ColumnT.電流
                                                    If max_rot_torque <= ers(i).電流 Then
                                                        max_rot_torque = ers(i).電流
                                                        vs.X_filter = ers(i).電流
                                                        is_max_row = True
                                                    End If
                                                Case ColumnT.圧入力
                                                    If max_rot_torque <= ers(i).圧入力 Then
                                                        max_rot_torque = ers(i).圧入力
                                                        vs.X_filter = ers(i).圧入力
                                                        is_max_row = True
                                                    End If
                                            End Select
                                        End If
                                    End If
                                ElseIf uss.杭最大値_着点_タイプ = 0 Then
                                    '着底深度で抽出
                                    If max_depth = ers(i).深度 Then
                                        ' Type 0 accepts only rows whose depth exactly equals the
                                        ' maximum depth. Several rows at that depth can be
                                        ' accepted in turn, and the last row holding the largest
                                        ' value ends up as the maximum.
                                        Select Case m_column
                                            Case ColumnT.回転トルク
                                                If max_rot_torque <= ers(i).回転トルク Then
                                                    max_rot_torque = ers(i).回転トルク
                                                    vs.X_filter = ers(i).回転トルク
                                                    is_max_row = True
                                                End If
                                            Case ColumnT.電流
                                                If max_rot_torque <= ers(i).電流 Then
                                                    max_rot_torque = ers(i).電流
                                                    vs.X_filter = ers(i).電流
                                                    is_max_row = True
                                                End If
                                            Case ColumnT.圧入力
                                                If max_rot_torque <= ers(i).圧入力 Then
                                                    max_rot_torque = ers(i).圧入力
                                                    vs.X_filter = ers(i).圧入力
                                                    is_max_row = True
                                                End If
                                        End Select
                                    End If
                                ElseIf uss.杭最大値_着点_タイプ = 2 Then
                                    Dim isDeep As Boolean = True
                                    ' When withdrawal exclusion is set, a row shallower than the
                                    ' row before it is ignored. The first row is never ignored on
                                    ' this ground, because it has no row before it.
                                    If uss.杭最大値_着底_引抜除外 AndAlso i <> 0 AndAlso ers(i).深度 < ers(i - 1).深度 Then
                                        isDeep = False
                                    End If
                                    ' The range setting is divided by 100 before it is subtracted.
                                    ' For example, a range of 50 with a maximum depth of 12.3
                                    ' admits rows at depth 11.8 or deeper.
                                    If isDeep AndAlso ers(i).深度 >= max_depth - (uss.杭最大値_着底_範囲 / 100.0) Then
                                        Select Case m_column
                                            Case ColumnT.回転トルク
                                                If max_rot_torque <= ers(i).回転トルク Then
                                                    max_rot_torque = ers(i).回転トルク
                                                    vs.X_filter = ers(i).回転トルク
                                                    is_max_row = True
                                                End If
                                            Case ColumnT.電流
                                                If max_rot_torque <= ers(i).電流 Then
                                                    max_rot_torque = ers(i).電流
                                                    vs.X_filter = ers(i).電流
                                                    is_max_row = True
                                                End If
                                            Case ColumnT.圧入力
                                                If max_rot_torque <= ers(i).圧入力 Then
                                                    max_rot_torque = ers(i).圧入力
                                                    vs.X_filter = ers(i).圧入力
                                                    is_max_row = True
                                                End If
                                        End Select
                                    End If
                                End If
                                ' An accepted row overwrites the filtered maximum directly,
                                ' because its value is already at least every earlier accepted
                                ' one. Its Y becomes the filtered maximum Y whatever its size. The
                                ' filtered minimum only ever considers accepted rows.
                                If is_max_row Then
                                    maxCount += 1
                                    m_maxValueSet.X_filter = vs.X_filter
                                    m_maxValueSet.X_index_filter = i
                                    If vs.X_filter < m_minValueSet.X_filter Then
                                        m_minValueSet.X_filter = vs.X_filter
                                        m_minValueSet.X_index_filter = i
                                    End If

                                    m_maxValueSet.Y_filter = vs.Y_filter
                                    m_maxValueSet.Y_index_filter = i
                                    If vs.Y_filter < m_minValueSet.Y_filter Then
                                        m_minValueSet.Y_filter = vs.Y_filter
                                        m_minValueSet.Y_index_filter = i
                                    End If
                                End If
                            End If
                    End Select

                    ' Plain extremes cover every row whatever the filters do. The strict
                    ' comparisons keep the earliest row's index when values tie.
                    If vs.X > m_maxValueSet.X Then
                        m_maxValueSet.X = vs.X
                        m_maxValueSet.X_index = i
                    End If
                    If vs.X < m_minValueSet.X Then
                        m_minValueSet.X = vs.X
                        m_minValueSet.X_index = i
                    End If

                    If vs.Y > m_maxValueSet.Y Then
                        m_maxValueSet.Y = vs.Y
                        m_maxValueSet.Y_index = i
                    End If
                    If vs.Y < m_minValueSet.Y Then
                        m_minValueSet.Y = vs.Y
                        m_minValueSet.Y_index = i
                    End If

                Next
            End If

            ' The caption uses the data maximum, because the axis maximum step below may still
            ' replace X. For torque, current and press-in force, the filtered maximum is shown
            ' whenever either filter rule is enabled.
            Select Case m_column
                Case ColumnT.深度
                    If uss.グラフ_最大値表示_深度 Then
                        m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_深度"), m_maxValueSet.X)
                    End If
                Case ColumnT.フィード速度
                    If uss.グラフ_最大値表示_フィード速度 Then
                        m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_フィード速度"), m_maxValueSet.X)
                    End If
                Case ColumnT.瞬時流量
                    If uss.グラフ_最大値表示_瞬時流量 Then
                        m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_瞬時流量"), m_maxValueSet.X)
                    End If
                Case ColumnT.積算流量
                    If uss.グラフ_最大値表示_積算流量 Then
                        ' Cumulative flow and cumulative rotation pass the maximum through
                        ' RenderUtil.repFix0Decimal before formatting. The other columns format
                        ' the Decimal directly.
                        m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_積算流量"), RenderUtil.repFix0Decimal(m_maxValueSet.X))
                    End If
                Case ColumnT.回転数
                    If uss.グラフ_最大値表示_回転数 Then
                        m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_回転数"), m_maxValueSet.X)
                    End If
                Case ColumnT.積算回転数
                    If uss.グラフ_最大値表示_積算回転数 Then
                        m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_積算回転数"), RenderUtil.repFix0Decimal(m_maxValueSet.X))
                    End If
                Case ColumnT.回転トルク
                    If uss.グラフ_最大値表示_回転トルク Then
                        If uss.読込_除外深度_有効 OrElse uss.杭最大値_着点 Then
                            m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_回転トルク"), m_maxValueSet.X_filter)
                        Else
                            m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_回転トルク"), m_maxValueSet.X)
                        End If
                    End If
                Case ColumnT.電流
                    If uss.グラフ_最大値表示_電流 Then
                        If uss.読込_除外深度_有効 OrElse uss.杭最大値_着点 Then
                            m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_電流"), m_maxValueSet.X_filter)
                        Else
                            m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_電流"), m_maxValueSet.X)
                        End If
                    End If
                Case ColumnT.圧入力
                    If uss.グラフ_最大値表示_圧入力 Then
                        If uss.読込_除外深度_有効 OrElse uss.杭最大値_着点 Then
                            m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_圧入力"), m_maxValueSet.X_filter)
                        Else
                            m_maxValueRep = String.Format(rm.GetMessage("グラフ_最大値_圧入力"), m_maxValueSet.X)
                        End If
                    End If
            End Select

            ' Sets the axis maximum. For depth, 5m区切自動 rounds up to the next of 5, 10, 15 or 20,
            ' so 7.3 becomes 10 and 20 stays 20, while values above 20 keep the data maximum. Any
            ' setting other than 自動 is parsed as a fixed number, and Decimal.TryParse writes 0
            ' when the text does not parse.
            Select Case m_column
                Case ColumnT.深度
                    If uss.グラフ_最大値_深度 = "5m区切自動" Then
                        Dim thisValue = m_maxValueSet.X
                        If thisValue <= 5.0 Then
                            m_maxValueSet.X = 5
                        ElseIf thisValue <= 10 Then
                            m_maxValueSet.X = 10
                        ElseIf thisValue <= 15 Then
                            m_maxValueSet.X = 15
                        ElseIf thisValue <= 20 Then
                            m_maxValueSet.X = 20
                        Else
                            'なし
                        End If
                    ElseIf uss.グラフ_最大値_深度 <> "自動" Then
                        Decimal.TryParse(uss.グラフ_最大値_深度, m_maxValueSet.X)
                    End If
                Case ColumnT.フィード速度
                    If uss.グラフ_最大値_フィード速度 <> "自動" Then
                        Decimal.TryParse(uss.グラフ_最大値_フィード速度, m_maxValueSet.X)
                    End If
                Case ColumnT.瞬時流量
                    If uss.グラフ_最大値_瞬時流量 <> "自動" Then
                        Decimal.TryParse(uss.グラフ_最大値_瞬時流量, m_maxValueSet.X)
                    End If
                Case ColumnT.積算流量
                    If uss.グラフ_最大値_積算流量 <> "自動" Then
                        Decimal.TryParse(uss.グラフ_最大値_積算流量, m_maxValueSet.X)
                    End If
                Case ColumnT.回転数
                    If uss.グラフ_最大値_回転数 <> "自動" Then
                        Decimal.TryParse(uss.グラフ_最大値_回転数, m_maxValueSet.X)
                    End If
                Case ColumnT.積算回転数
                    If uss.グラフ_最大値_積算回転数 <> "自動" Then
                        Decimal.TryParse(uss.グラフ_最大値_積算回転数, m_maxValueSet.X)
                    End If
                Case ColumnT.回転トルク
                    If uss.グラフ_最大値_回転トルク <> "自動" Then
                        Decimal.TryParse(uss.グラフ_最大値_回転トルク, m_maxValueSet.X)
                    End If
                Case ColumnT.電流
                    If uss.グラフ_最大値_電流 <> "自動" Then
                        Decimal.TryParse(uss.グラフ_最大値_電流, m_maxValueSet.X)
                    End If
                Case ColumnT.圧入力
                    If uss.グラフ_最大値_圧入力 <> "自動" Then
                        Decimal.TryParse(uss.グラフ_最大値_圧入力, m_maxValueSet.X)
                    End If
            End Select

            ' Intervals are computed last because they depend on the maxima as finally set. With
            ' time on the vertical axis, the maximum in minutes goes through calcYInterval. With
            ' depth there, the depth maximum uses the value-axis bands, so a maximum of 12 gives
            ' steps of 2.
            If uss.グラフ_パラメータ = 0 Then
                m_yCoordInterval = calcYInterval(m_maxValueSet.Y)
            Else
                m_yCoordInterval = calcXInterval(m_maxValueSet.Y, uss, m_column)
            End If

            ' The value-axis step follows any fixed maximum: a configured 350 gives 100 whatever
            ' the data held.
            m_xCoordInterval = calcXInterval(m_maxValueSet.X, uss, m_column)

        End Sub

        ''' <summary>
        ''' 与えられた実行結果から、LinePartデータを順番に生成する
        ''' </summary>
        Public Shared Function CreateObjectList(ByVal p As Pile, ByVal ers As List(Of ExecutionResult), Optional ByVal forPrint As Boolean = False) As List(Of LinePartData)
            ' Each enabled column gets its own instance loaded from the same result list. Every
            ' instance therefore repeats the settings lookup and the maximum-depth calculation.
            Dim rval As New List(Of LinePartData)
            Dim uss = UserSetting.GetObject(True)
            If uss.グラフ_深度 Then
                Dim lpd As New LinePartData
                lpd.LoadFromMemory(ers, ColumnT.深度, forPrint)
                rval.Add(lpd)
            End If

            If uss.グラフ_フィード速度 Then
                Dim lpd As New LinePartData
                lpd.LoadFromMemory(ers, ColumnT.フィード速度, forPrint)
                rval.Add(lpd)
            End If

            If uss.グラフ_瞬時流量 Then
                Dim lpd As New LinePartData
                lpd.LoadFromMemory(ers, ColumnT.瞬時流量, forPrint)
                rval.Add(lpd)
            End If

            If uss.グラフ_積算流量 Then
                Dim lpd As New LinePartData
                lpd.LoadFromMemory(ers, ColumnT.積算流量, forPrint)
                rval.Add(lpd)
            End If

            If uss.グラフ_回転数 Then
                Dim lpd As New LinePartData
                lpd.LoadFromMemory(ers, ColumnT.回転数, forPrint)
                rval.Add(lpd)
            End If

            If uss.グラフ_積算回転数 Then
                Dim lpd As New LinePartData
                lpd.LoadFromMemory(ers, ColumnT.積算回転数, forPrint)
                rval.Add(lpd)
            End If

            ' Torque and current exclude each other: 電流データ有り 0 selects torque, 1 selects current,
            ' and any other value shows neither.
            If uss.グラフ_回転トルク AndAlso p.電流データ有り = 0 Then
                Dim lpd As New LinePartData
                lpd.LoadFromMemory(ers, ColumnT.回転トルク, forPrint)
                rval.Add(lpd)
            End If

            If uss.グラフ_電流 AndAlso p.電流データ有り = 1 Then
                Dim lpd As New LinePartData
                lpd.LoadFromMemory(ers, ColumnT.電流, forPrint)
                rval.Add(lpd)
            End If

            If uss.グラフ_圧入力 Then
                Dim lpd As New LinePartData
                lpd.LoadFromMemory(ers, ColumnT.圧入力, forPrint)
                rval.Add(lpd)
            End If

            ' Instances are already added in enum order, so this sort through CompareTo keeps that
            ' order. It would still order the list by column if the additions above were
            ' rearranged.
            rval.Sort()

            Return rval
        End Function

        ''' <summary>
        ''' Orders by column enum value and returns 0 for the same column. The values run from 0 to
        ''' 8, so the subtraction cannot overflow.
        ''' </summary>
        Public Function CompareTo(ByVal other As LinePartData) As Integer Implements System.IComparable(Of LinePartData).CompareTo
            Return Me.m_column - other.m_column
        End Function
    End Class

End Namespace
