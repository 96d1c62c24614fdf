''' <summary>
''' レベル計・記録計の状態変更リストが記録されている
''' Solid と Liquid の GPIO ピン番号.
''' </summary>
Public NotInheritable Class CFSetting

	''' <summary>
	''' Holds the parsed numbers in string order, Solid first. The constructor creates the list
	''' before calling FromString, so Clear always has an instance.
	''' </summary>
	Private m_items As List(Of Integer)

	''' <param name="str">"8,20" のような文字列.ただし順序は Solid,Liquid</param>
	Public Sub FromString(ByVal str As String)

		' Each call replaces the previous contents.
		m_items.Clear()

		If str.Trim.Length > 0 Then
			Dim vals() As String = str.Split(",")
			For i As Integer = 0 To vals.Length - 1
				Dim val As Integer
				' A failed TryParse adds 0 rather than skipping the entry. For example, "8,,20"
				' yields 8, 0, 20, and " 20" parses to 20 because surrounding spaces are allowed.
				Integer.TryParse(vals(i), val)
				m_items.Add(val)

			Next
		End If
	End Sub


	''' <summary>
	''' "8,20" のような文字列.ただし順序は Solid,Liquid
	''' </summary>
	Public Overrides Function ToString() As String
		' Joins the items with commas. An empty list gives "", and "8,20" round-trips unchanged.
		Dim rval As String = ""
		Dim str As String = ""
		For Each item As Integer In m_items
			If str <> "" Then
				str = str & ","
			End If
			str = str & item.ToString
		Next
		rval = rval & str

		Return rval
	End Function


	''' <summary>
	''' A Nothing str throws in FromString at str.Trim.
	''' </summary>
	Public Sub New(ByVal str As String)
		m_items = New List(Of Integer)
		FromString(str)
	End Sub


	Public ReadOnly Property Items() As List(Of Integer)
		Get
			Return m_items
		End Get
	End Property

End Class
