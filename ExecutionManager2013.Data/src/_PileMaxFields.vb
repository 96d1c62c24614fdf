''' <summary>
''' 杭の最大値を表します
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class _PileMaxFields
    ''' <summary>
    ''' Per-pile results that Load overwrites, either from the execution results or from the data
    ''' mediator, depending on the user setting.
    ''' </summary>
    Public 最大深度 As Decimal = 0
    Public 積算流量 As Decimal = 0
    Public 積算回転数 As Decimal = 0
    Public 回転トルク As Decimal = 0
    Public 圧入力 As Decimal = 0
    Public 電流 As Decimal = 0
    Public 施工時間 As String = ""      'INFO:初期・終点データにしか存在しない


    ''' <summary>
    ''' The pile whose results Load reads; it is set only by the constructor.
    ''' </summary>
    Private _pile As Pile = Nothing


    ''' <summary>
    ''' 実データベースを更新する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Load()
        Dim env As UserSetting = UserSetting.GetObject(True)
        Dim dm As DataMediator = DataMediator.GetObject()
        ' When this setting is on, the values are computed here from the pile's execution results;
        ' otherwise the mediator fills this object directly.
        If env.杭最大値_着点 Then
            Dim ers As List(Of ExecutionResult) = dm.LoadExecutionResults(Me._pile)
            ' With no results, every field keeps its previous value, including 施工時間.
            If ers.Count = 0 Then Exit Sub
            ' Starting at Decimal.MinValue lets the first row win every Math.Max comparison,
            ' negative values included.
            Me.最大深度 = Decimal.MinValue
            Me.積算流量 = Decimal.MinValue
            Me.積算回転数 = Decimal.MinValue
            Me.回転トルク = Decimal.MinValue
            Me.圧入力 = Decimal.MinValue
            Me.電流 = Decimal.MinValue

            If env.杭最大値_着点_タイプ = UserSettingPileMaxAtMaxDepthType.最初の深度の時の値 Then
                Dim idx As Integer = 0
                For n As Integer = 0 To ers.Count - 1
                    With ers(n)
                        ' Strict > keeps the first row that reaches the greatest depth, so with
                        ' depths 1.0, 2.0, 2.0 idx is 1. Torque, pressure and current come from
                        ' that one row, while the two totals are maxima over all rows.
                        If .深度 > Me.最大深度 Then
                            Me.最大深度 = .深度
                            idx = n
                        End If
                        Me.積算流量 = Math.Max(Me.積算流量, .積算流量)
                        Me.積算回転数 = Math.Max(Me.積算回転数, .積算回転数)
                    End With
                Next
                Me.回転トルク = ers(idx).回転トルク
                Me.圧入力 = ers(idx).圧入力
                Me.電流 = ers(idx).電流
            ElseIf env.杭最大値_着点_タイプ = UserSettingPileMaxAtMaxDepthType.最大値 Then
                For n As Integer = 0 To ers.Count - 1
                    With ers(n)
                        Me.最大深度 = Math.Max(Me.最大深度, .深度)
                        Me.積算流量 = Math.Max(Me.積算流量, .積算流量)
                        Me.積算回転数 = Math.Max(Me.積算回転数, .積算回転数)
                    End With
                Next
                ' Takes the largest torque, pressure and current among all rows at exactly the
                ' maximum depth; at least one row matches, so none of them stays at MinValue.
                For n As Integer = 0 To ers.Count - 1
                    With ers(n)
                        If .深度 = Me.最大深度 Then
                            Me.回転トルク = Math.Max(Me.回転トルク, .回転トルク)
                            Me.圧入力 = Math.Max(Me.圧入力, .圧入力)
                            Me.電流 = Math.Max(Me.電流, .電流)
                        End If
                    End With
                Next
            ElseIf env.杭最大値_着点_タイプ = UserSettingPileMaxAtMaxDepthType.着底範囲の最大値 Then
                '最大深度、積算流量、積算回転数はデータ単位の最大値
                For n As Integer = 0 To ers.Count - 1
                    With ers(n)
                        Me.最大深度 = Math.Max(Me.最大深度, .深度)
                        Me.積算流量 = Math.Max(Me.積算流量, .積算流量)
                        Me.積算回転数 = Math.Max(Me.積算回転数, .積算回転数)
                    End With
                Next

                If Me._pile.施工種別 = Enm__施工種別.初期堀 Then
                    '初期掘りは単純に最大深度行が含む値の最大のものを利用（複数あった場合はあった分だけ利用する）
                    For n As Integer = 0 To ers.Count - 1
                        With ers(n)
                            If .深度 = Me.最大深度 Then
                                Me.回転トルク = Math.Max(Me.回転トルク, .回転トルク)
                                Me.圧入力 = Math.Max(Me.圧入力, .圧入力)
                                Me.電流 = Math.Max(Me.電流, .電流)
                            End If
                        End With
                    Next
                Else
                    '非・初期掘りは着底判定を行う

                    For n As Integer = 0 To ers.Count - 1
                        Dim flg As Boolean = True   '除外してよければFalseにする
                        ' Row 0 is never excluded, and later rows shallower than the row before
                        ' are skipped when this setting is on. A row at the maximum depth is never
                        ' skipped by this check.
                        If env.杭最大値_着底_引抜除外 = True Then
                            If n <> 0 Then  '登録データのみ設定を有効とする
                                '数字が小さくなっている場合はスルー
                                If ers(n).深度 < ers(n - 1).深度 Then
                                    flg = False
                                End If
                            End If
                        End If
                        If flg = True Then
                            With ers(n)
                                '範囲内データのみ抜き出し
                                If .深度 >= Me.最大深度 - (env.杭最大値_着底_範囲 / 100) Then
                                    Me.回転トルク = Math.Max(Me.回転トルク, .回転トルク)
                                    Me.圧入力 = Math.Max(Me.圧入力, .圧入力)
                                    Me.電流 = Math.Max(Me.電流, .電流)
                                End If
                            End With
                        End If
                    Next
                End If
            End If
            ' Taken from the last row in load order, whichever rule was used.
            Me.施工時間 = ers(ers.Count - 1).差分時間
        Else
            'XXX:液状化を除去したため、表示されるアドレスで着底を取得
            dm.LoadPileMaxFields(Me._pile, Me)
        End If
    End Sub


    Public Sub New(p As Pile)
        Me._pile = p
    End Sub
End Class
