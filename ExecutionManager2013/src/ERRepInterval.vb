''' <summary>
''' Computes one Boolean per ExecutionResult row, in input order, where True marks a row to leave
''' out of the interval view and False keeps it. Pass picks a builder from Param: pass_All marks
''' only invalid rows, while pass_Interval_柱状 and pass_Interval_鋼管 keep rows on the 間隔 grid above a
''' reference depth and then let later rules force chosen rows back to False. Every builder finishes
''' with mark_無効データ, so the bit2 invalid flag overrides all earlier rules. Neighbour checks read
''' rows by index, so the result depends on the row order of ers.
''' </summary>
Public NotInheritable Class ERRepInterval
    ''' <summary>
    ''' 間隔 and 頂点表示閾値 are compared with depths after UnitConverter.m2cm, while 対象外_cm goes through
    ''' cm2m before it is subtracted from a depth.
    ''' </summary>
    Public Class Param
        Public 全深度表示 As Boolean
        Public 柱状 As Boolean
        Public 開始位置基準 As Boolean
        Public 間隔 As Integer

        Public 頂点表示 As Boolean
        Public 頂点表示閾値 As Integer

        Public 対象外 As Boolean
        Public 対象外_cm As Integer

        Public 開始終了データ表示 As Boolean

        Public 任意データ表示 As Boolean
    End Class


    ''' <summary>
    ''' All rows start False, so only rows with the invalid bit end up True; prm is not read.
    ''' </summary>
    Private Shared Function pass_All(ByVal ers As List(Of ExecutionResult), ByVal prm As Param) As List(Of Boolean)
        Dim r As New List(Of Boolean)

        For i As Integer = 0 To ers.Count - 1
            r.Add(False)
        Next

        mark_無効データ(ers, r)

        Return r
    End Function

    ''' <summary>
    ''' Marks every row whose 各種フラグ bit2 (無効データ) is set, whatever the rules before it decided.
    ''' </summary>
    Private Shared Sub mark_無効データ(ByVal ers As List(Of ExecutionResult), ByVal r As List(Of Boolean))
        For i As Integer = 0 To ers.Count - 1
            Application.DoEvents()
            '各種フラグ　bit2（無効データ）をチェックする
            If (ers(i).各種フラグ And 4) = 4 Then
                r(i) = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' The first branch adds exactly one base flag per row, and every later rule indexes r by row
    ''' and only clears flags, until mark_無効データ sets invalid rows True.
    ''' </summary>
    Private Shared Function pass_Interval_柱状(ByVal ers As List(Of ExecutionResult), ByVal prm As Param, ByVal pileid As Integer) As List(Of Boolean)
        Dim ud As UserSetting = UserSetting.GetObject(True)
        Dim r As New List(Of Boolean)

        ' End-based: sl is the deepest raw depth, lowered by 対象外_cm when 対象外 is on, so rows in
        ' that bottom band skip the grid test and are kept.
        If prm.開始位置基準 = False Then
            '掘進終了位置基準
            '最も深い深度を参照深度とする
            Dim sl As Decimal = Decimal.MinValue
            For i As Integer = 0 To ers.Count - 1
                Dim d As Decimal = ers(i).深度
                sl = Math.Max(sl, d)
            Next


            If prm.対象外 Then
                sl = sl - UnitConverter.cm2m(prm.対象外_cm)
            End If

            '----------------------------------

            For i As Integer = 0 To ers.Count - 1
                Application.DoEvents()
                Dim d As Decimal = ers(i).深度
                ' Example with 間隔 50: a converted depth of 150 leaves remainder 0 and stays False,
                ' while 125 leaves 25 and becomes True; rows at sl or deeper are False here.
                If d < sl Then
                    If UnitConverter.m2cm(d) Mod prm.間隔 = 0 Then
                        r.Add(False)
                    Else
                        r.Add(True)
                    End If
                Else
                    r.Add(False)
                End If
            Next


        Else
            '掘進開始位置基準
            '最も深い深度を参照深度とする
            '(最も下にあるもの)
            Dim sl As Decimal = Decimal.MinValue
            ' Start-based: depths become offsets from the first row, so ers needs at least one
            ' row, and sl and the grid test work on those offsets rather than on absolute depths.
            Dim ds As Decimal = ers(0).深度
            For i As Integer = 0 To ers.Count - 1
                Dim d As Decimal = ers(i).深度 - ds
                sl = Math.Max(sl, d)
            Next


            '----------------------------------
            If prm.対象外 Then
                sl = sl - UnitConverter.cm2m(prm.対象外_cm)
            End If
            For i As Integer = 0 To ers.Count - 1
                Application.DoEvents()
                Dim d As Decimal = ers(i).深度 - ds

                If d < sl Then
                    If UnitConverter.m2cm(d) Mod prm.間隔 = 0 Then
                        r.Add(False)
                    Else
                        r.Add(True)
                    End If
                Else
                    r.Add(False)
                End If

            Next



        End If

        '頂点データ表示
        If prm.頂点表示 Then
            ' Apex rule: prvd is the previous non-zero step, and when the next step reverses with
            ' both steps at least 頂点表示閾値 in size, the turning row i - 1 is kept. Example with
            ' threshold 5: converted depths 300, 310, 302 give steps +10 and -8, so row 1 becomes
            ' False. Zero steps leave prvd unchanged, and with a positive threshold the first step
            ' cannot mark an apex because prvd starts at 0.
            Dim prvd As Decimal = 0

            For i As Integer = 1 To ers.Count - 1
                Application.DoEvents()
                Dim d1 As Decimal = UnitConverter.m2cm(ers(i).深度 - ers(i - 1).深度)
                If d1 <> 0 Then
                    If d1 >= prm.頂点表示閾値 AndAlso prvd <= -prm.頂点表示閾値 Then
                        r(i - 1) = False
                    ElseIf d1 <= -prm.頂点表示閾値 AndAlso prvd >= prm.頂点表示閾値 Then
                        r(i - 1) = False
                    End If

                    prvd = d1
                End If
            Next
        End If

        ' Keeps the first and last rows; with a single row both indexes are 0.
        If prm.開始終了データ表示 Then
            For i As Integer = 0 To ers.Count - 1
                If i = 0 OrElse i = ers.Count - 1 Then
                    r(i) = False
                End If
            Next
        End If

        '任意データ・無効データ
        If DataMediator.GetObject.getPilesType(pileid) Then
            '深度マーカー表示
            If prm.任意データ表示 Then
                ' When getPilesType returns True, only rows with 各種フラグ bit0 (任意データ) are forced to
                ' False.
                For i As Integer = 0 To ers.Count - 1
                    Application.DoEvents()
                    If (ers(i).各種フラグ And 1) = 1 Then
                        r(i) = False
                    End If
                Next
            End If

        Else
            If prm.任意データ表示 Then
                ' Otherwise, from the second row on, rows off the 10-unit grid are kept, as are
                ' grid rows equal to the previous row's converted depth: 123 leaves 3 and is kept,
                ' and 120 right after 120 is kept. Row 0 is not examined by this loop.
                For i As Integer = 1 To ers.Count - 1
                    Application.DoEvents()
                    Dim d As Decimal = ers(i).深度

                    If UnitConverter.m2cm(d) Mod 10 <> 0 Then
                        r(i) = False
                    Else
                        Dim v_Prev As Decimal = ers(i - 1).深度
                        If UnitConverter.m2cm(d) = UnitConverter.m2cm(v_Prev) Then
                            r(i) = False
                        End If
                    End If

                    '各種フラグ　bit0（任意データ）をチェックする
                    If (ers(i).各種フラグ And 1) = 1 Then
                        r(i) = False
                    End If
                Next
            End If
        End If

        ' Runs last so an invalid row ends True even if a rule above forced it False.
        mark_無効データ(ers, r)


        Return r
    End Function

    ''' <summary>
    ''' Same flow and later rules as pass_Interval_柱状; only the base flag differs, testing depths
    ''' truncated to the 10-unit step and skipping that test for rows at sl or deeper.
    ''' </summary>
    Private Shared Function pass_Interval_鋼管(ByVal ers As List(Of ExecutionResult), ByVal prm As Param, ByVal pileid As Integer) As List(Of Boolean)
        Dim ud As UserSetting = UserSetting.GetObject(True)
        Dim r As New List(Of Boolean)

        If prm.開始位置基準 = False Then
            '掘進終了位置基準
            '最も深い深度を参照深度とする
            Dim sl As Decimal = Decimal.MinValue
            For i As Integer = 0 To ers.Count - 1
                Dim d As Decimal = ers(i).深度
                sl = Math.Max(sl, d)
            Next

            '----------------------------------
            If prm.対象外 Then
                sl = sl - UnitConverter.cm2m(prm.対象外_cm)
            End If


            For i As Integer = 0 To ers.Count - 1
                Dim d As Decimal = ers(i).深度
                If d >= sl Then     '開削位置は除外
                    r.Add(False)
                    Continue For
                End If
                ' d1 removes the converted remainder modulo 10, so a whole 10-unit band is kept:
                ' with 間隔 40, converted depths 120 to 129 all truncate to 120 and stay False,
                ' while 130 leaves remainder 10 and becomes True.
                Dim d1 As Decimal = d - UnitConverter.cm2m(UnitConverter.m2cm(d) Mod 10)
                If d1 < sl Then
                    If UnitConverter.m2cm(d1) Mod prm.間隔 = 0 Then
                        r.Add(False)
                    Else
                        r.Add(True)
                    End If
                Else
                    r.Add(False)
                End If
            Next


        Else
            '掘進開始位置基準
            '最も深い深度を参照深度とする
            '(最も下にあるもの)
            Dim sl As Decimal = Decimal.MinValue
            ' As in the column builder, offsets are measured from ers(0), which must exist.
            Dim ds As Decimal = ers(0).深度
            For i As Integer = 0 To ers.Count - 1
                Dim d As Decimal = ers(i).深度 - ds
                sl = Math.Max(sl, d)
            Next


            '----------------------------------
            If prm.対象外 Then
                sl = sl - UnitConverter.cm2m(prm.対象外_cm)
            End If

            For i As Integer = 0 To ers.Count - 1
                Dim d As Decimal = ers(i).深度 - ds
                If d >= sl Then     '開削位置は除外
                    r.Add(False)
                    Continue For
                End If
                Dim d1 As Decimal = d - UnitConverter.cm2m(UnitConverter.m2cm(d) Mod 10)
                If d1 < sl Then

                    If UnitConverter.m2cm(d1) Mod prm.間隔 = 0 Then
                        r.Add(False)
                    Else
                        r.Add(True)
                    End If
                Else
                    r.Add(False)
                End If
            Next
        End If

        '頂点データ表示
        If prm.頂点表示 Then
            Dim prvd As Decimal = 0

            For i As Integer = 1 To ers.Count - 1
                Application.DoEvents()
                Dim d1 As Decimal = UnitConverter.m2cm(ers(i).深度 - ers(i - 1).深度)
                If d1 <> 0 Then
                    If d1 >= prm.頂点表示閾値 AndAlso prvd <= -prm.頂点表示閾値 Then
                        r(i - 1) = False
                    ElseIf d1 <= -prm.頂点表示閾値 AndAlso prvd >= prm.頂点表示閾値 Then
                        r(i - 1) = False
                    End If

                    prvd = d1
                End If
            Next
        End If

        If prm.開始終了データ表示 Then
            For i As Integer = 0 To ers.Count - 1
                If i = 0 OrElse i = ers.Count - 1 Then
                    r(i) = False
                End If
            Next
        End If

        '任意データ・無効データ
        If DataMediator.GetObject.getPilesType(pileid) Then
            '深度マーカー表示
            If prm.任意データ表示 Then
                For i As Integer = 0 To ers.Count - 1
                    Application.DoEvents()
                    If (ers(i).各種フラグ And 1) = 1 Then
                        r(i) = False
                    End If
                Next
            End If

        Else
            If prm.任意データ表示 Then
                For i As Integer = 1 To ers.Count - 1
                    Application.DoEvents()
                    Dim d As Decimal = ers(i).深度

                    If UnitConverter.m2cm(d) Mod 10 <> 0 Then
                        r(i) = False
                    Else
                        Dim v_Prev As Decimal = ers(i - 1).深度
                        If UnitConverter.m2cm(d) = UnitConverter.m2cm(v_Prev) Then
                            r(i) = False
                        End If
                    End If

                    '各種フラグ　bit0（任意データ）をチェックする
                    If (ers(i).各種フラグ And 1) = 1 Then
                        r(i) = False
                    End If
                Next
            End If
        End If

        mark_無効データ(ers, r)

        Return r
    End Function

    ''' <summary>
    ''' 全深度表示 takes precedence over 柱状; the result has one entry per row of ers.
    ''' </summary>
    Public Shared Function Pass(ByVal ers As List(Of ExecutionResult), ByVal prm As Param, ByVal pileid As Integer) As List(Of Boolean)
        If prm.全深度表示 Then
            Return pass_All(ers, prm)
        Else
            If prm.柱状 Then
                Return pass_Interval_柱状(ers, prm, pileid)
            Else
                Return pass_Interval_鋼管(ers, prm, pileid)
            End If
        End If
    End Function
End Class
