''' <summary>
''' A named settings row with an enabled flag and CF and NC2 configuration strings; ID starts at
''' Table.INVALID_ID until it is assigned, and Clone copies all five fields into a new Profile.
''' </summary>
Public NotInheritable Class Profile
    Inherits Table
    Implements ICloneable
    Public ID As Integer = Table.INVALID_ID
    Public 名前 As String
    Public 有効 As Boolean
    Public CF設定 As String
    Public NC2設定 As String

    Function Clone() As Object Implements System.ICloneable.Clone
        Dim p = New Profile With {.ID = ID, .名前 = 名前, .有効 = 有効, .CF設定 = CF設定, .NC2設定 = NC2設定}
        Return p
    End Function
End Class
