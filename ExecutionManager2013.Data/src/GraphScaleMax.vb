''' <summary>
''' グラフ入力値設定最大範囲
''' </summary>
''' <remarks></remarks>
Partial Public NotInheritable Class GraphScaleMax
    Inherits XmlFile

    Const FILENAME As String = "GraphScaleMax.xml"
    Const TOP_NODE As String = "GraphScaleMax"

    Public Depth As String
    Public SpeedOfFeed As String
    Public InstantFlow As String
    Public SumFlow As String
    Public Rotate As String
    Public SumRotate As String
    Public Torque As String
    Public Press As String
    Public Electric_Current As String


    Private Shared m_instance As GraphScaleMax = Nothing
    ''' <summary>
    ''' Returns one shared instance, created on the first call. withLoading only matters then, so a
    ''' first call with False leaves later callers with an unloaded instance.
    ''' </summary>
    Public Shared Function GetObject(Optional withLoading As Boolean = True) As GraphScaleMax
        If m_instance Is Nothing Then
            m_instance = New GraphScaleMax()
            If withLoading = True Then
                m_instance.Load(m_instance.GetDefaultFilePath())
            End If
        End If
        Return m_instance
    End Function

    ''' <summary>
    ''' The settings file is looked up in the executable's folder under the fixed file name and top
    ''' node.
    ''' </summary>
    Public Sub New()
        MyBase.New(TOP_NODE, FILENAME, AppFolder.ExeDirectory())
    End Sub
End Class
