Namespace _2D
    ''' <summary>
    ''' BoxArrangement用のBOXクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public NotInheritable Class BoxArrangementBox
        Implements System.ICloneable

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
        ''' <remarks></remarks>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer)
            Me.x = x
            Me.y = y
            Me.w = w
            Me.h = h
        End Sub

        ''' <summary>
        ''' 他のBOXとオーバーラップしているかをチェックする
        ''' </summary>
        ''' <param name="other"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Overlap(ByVal other As BoxArrangementBox) As Boolean
            If other.r < Me.x OrElse other.x > Me.r OrElse other.b < Me.y OrElse other.y > Me.b Then
                Return False
            Else
                Return True
            End If
        End Function

        ''' <summary>
        ''' 引数のboxにデータをコピーする
        ''' </summary>
        ''' <param name="other"></param>
        ''' <remarks></remarks>
        Public Sub CopyTo(ByVal other As BoxArrangementBox)
            other.x = Me.x
            other.y = Me.y
            other.w = Me.w
            other.h = Me.h
        End Sub


        ''' <summary>
        ''' 自身をコピーしてインスタンス化する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim box As New BoxArrangementBox
            Me.CopyTo(box)
            Return box
        End Function
    End Class

End Namespace
