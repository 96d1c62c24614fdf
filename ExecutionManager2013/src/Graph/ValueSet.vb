' Holds decimal X and Y with integer indexes plus a parallel filter set; ToPoint converts X and Y
' to a Point with CInt rounding.
Namespace Graph


    Public NotInheritable Class ValueSet
        Public X As Decimal = 0D
        Public X_index As Int32 = 0
        Public Y As Decimal = 0D
        Public Y_index As Int32 = 0

        Public X_filter As Decimal = 0D
        Public X_index_filter As Int32 = 0
        Public Y_filter As Decimal = 0D
        Public Y_index_filter As Int32 = 0

        Public Function ToPoint() As Point
            Return New Point(CInt(Me.X), CInt(Me.Y))
        End Function

    End Class

End Namespace
