Imports EMConstants.Directories
Imports TELVOTOR_LanriVik.StringProcessor

''' <summary>
''' GiタッチでたたくSolid用のパネル表現
''' CF(計測管理データ)
''' </summary>
Public NotInheritable Class GiTouchPanel

	''' <summary>
	''' The entry passed to the constructor, held by reference.
	''' </summary>
	Private m_data As StoreDataEntry = Nothing

	' 起動時、または検収セット変更時に選択＆取得されるもの
	Private m_fileList As List(Of String) = New List(Of String)
	''' <summary>
	''' Returns the same list instance, so callers' changes affect this panel.
	''' </summary>
	Public ReadOnly Property FileList() As List(Of String)
		Get
			Return m_fileList
		End Get
	End Property

	Public Sub New(ByVal datas As StoreDataEntry)
		m_data = datas
	End Sub

	''' <summary>
	''' This field initializer reads the user setting each time an instance is created, before the
	''' constructor body runs.
	''' </summary>
	Private m_filePattern As String = UserSetting.GetObject(True).CFファイルパターン
End Class
