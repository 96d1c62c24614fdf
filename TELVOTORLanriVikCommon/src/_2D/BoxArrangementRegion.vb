Namespace _2D
    ''' <summary>
    ''' BoxArrangement用の領域クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public NotInheritable Class BoxArrangementRegion

        ''' <summary>
        ''' 左上隅のX座標
        ''' </summary>
        ''' <remarks></remarks>
        Public x As Integer = 0

        ''' <summary>
        ''' 左上隅のY座標
        ''' </summary>
        ''' <remarks></remarks>
        Public y As Integer = 0

        ''' <summary>
        ''' 幅
        ''' </summary>
        ''' <remarks></remarks>
        Public w As Integer = 0

        ''' <summary>
        ''' 高さ
        ''' </summary>
        ''' <remarks></remarks>
        Public h As Integer = 0

        ''' <summary>
        ''' (x + w)値
        ''' </summary>
        ''' <remarks></remarks>
        Public ReadOnly Property r() As Integer
            Get
                Return x + w
            End Get
        End Property

        ''' <summary>
        ''' (y + h)値
        ''' </summary>
        ''' <remarks></remarks>
        Public ReadOnly Property b() As Integer
            Get
                Return y + h
            End Get
        End Property

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="x"></param>
        ''' <param name="y"></param>
        ''' <param name="w"></param>
        ''' <param name="h"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer)

            Me.x = x
            Me.y = y
            Me.w = w
            Me.h = h
        End Sub

        ''' <summary>
        ''' 引数のBOXの内容が全て自身の領域に含まれているか判断する
        ''' </summary>
        ''' <param name="box"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Contain(ByVal box As BoxArrangementBox) As Boolean
            If box.x >= x AndAlso box.r <= r AndAlso box.y >= y AndAlso box.b <= b Then
                Return True
            Else
                Return False
            End If
        End Function
    End Class
End Namespace
