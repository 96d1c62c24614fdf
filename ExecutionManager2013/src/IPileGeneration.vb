''' <summary>
''' 杭と施工データを生成できる読込データ
''' （CFカードファイル、タッチパネルファイル、メモリカードのデータリーダー）
''' </summary>
Public Interface IPileGeneration
    ''' <summary>
    ''' 杭を生成する
    ''' </summary>
    ''' <param name="f">杭を帰属する現場</param>
    Function GenPile(Optional ByVal f As Field = Nothing) As Pile
    ''' <summary>
    ''' 施工データを生成する
    ''' </summary>
    ''' <param name="p">施工データが帰属する杭</param>
    Function GenExecutionResults(Optional ByVal p As Pile = Nothing) As List(Of ExecutionResult)
End Interface
