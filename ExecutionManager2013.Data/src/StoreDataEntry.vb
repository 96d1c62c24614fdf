' Parses an EM2007/EM2013 export text file into one field and its piles, with the records attached
' to each pile. Each line starts with a one-character tag, and the CSV content begins at the third
' character. "F" starts a new StoreDataEntry, "P" starts a new PileAndResults, and S, C, R, A, T
' and W lines attach records to the current pile. The previous pile is pushed when the next "P"
' arrives, and the last pile is pushed after the loop. An F line must come before any P, and a P
' before any child line, because those branches dereference sd and psd.
Imports TELVOTOR.LanriVik.Control

''' <summary>
''' Holds one pile and its related records. SectionData and AutoOperationColumnar stay Nothing if
''' the file has none, and the parser creates the three lists other than ExecutionResults only when
''' their first record arrives.
''' </summary>
Public NotInheritable Class PileAndResults
    Private m_pile As Pile = Nothing
    Private m_executionResults As List(Of ExecutionResult) = Nothing
    Private m_sectionData As SectionData = Nothing
    Private m_classDatas As List(Of ClassData) = Nothing
    Private m_autopperationcolumnar As AutoOperationColumnar = Nothing
    Private m_classSettings As List(Of ClassSetting) = Nothing
    Private m_multilayerDatas As List(Of MultilayerData) = Nothing

    Public Property Pile As Pile
        Get
            Return m_pile
        End Get
        Set(value As Pile)
            m_pile = value
        End Set
    End Property
    Public Property ExecutionResults As List(Of ExecutionResult)
        Get
            Return m_executionResults
        End Get
        Set(value As List(Of ExecutionResult))
            m_executionResults = value
        End Set
    End Property
    Public Property SectionData As SectionData
        Get
            Return m_sectionData
        End Get
        Set(value As SectionData)
            m_sectionData = value
        End Set
    End Property
    Public Property ClassDatas As List(Of ClassData)
        Get
            Return m_classDatas
        End Get
        Set(value As List(Of ClassData))
            m_classDatas = value
        End Set
    End Property
    Public Property ClassSettings As List(Of ClassSetting)
        Get
            Return m_classSettings
        End Get
        Set(value As List(Of ClassSetting))
            m_classSettings = value
        End Set
    End Property
    Public Property MultilayerDatas As List(Of MultilayerData)
        Get
            Return m_multilayerDatas
        End Get
        Set(value As List(Of MultilayerData))
            m_multilayerDatas = value
        End Set
    End Property
    Public Property AutoOperationColumnar As AutoOperationColumnar
        Get
            Return m_autopperationcolumnar
        End Get
        Set(value As AutoOperationColumnar)
            m_autopperationcolumnar = value
        End Set
    End Property

    ''' <summary>
    ''' Leaves every member Nothing.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Stores the given references as they are, so the lists are shared with the caller.
    ''' </summary>
    Public Sub New(p As Pile,
                   ers As List(Of ExecutionResult),
                   secd As SectionData,
                   classds As List(Of ClassData),
                   autooc As AutoOperationColumnar,
                   clsset As List(Of ClassSetting),
                   multilayerds As List(Of MultilayerData))
        m_pile = p
        m_executionResults = ers
        m_sectionData = secd
        m_classDatas = classds
        m_autopperationcolumnar = autooc
        m_classSettings = clsset
        m_multilayerDatas = multilayerds
    End Sub
End Class

'テキストファイル抽出の場合、変換した後のデータ
Public NotInheritable Class StoreDataEntry

    Private m_field As Field = Nothing
    ''' <summary>
    ''' The lists are created up front and exposed read-only, so callers add to them instead of
    ''' replacing them.
    ''' </summary>
    Private m_pilesAndResults As List(Of PileAndResults) = New List(Of PileAndResults)
    Private m_oldPiles As List(Of Pile) = New List(Of Pile)

    Public Sub New()
    End Sub

    Public Property Field As Field
        Get
            Return m_field
        End Get
        Set(value As Field)
            m_field = value
        End Set
    End Property

    Public ReadOnly Property PilesAndResults As List(Of PileAndResults)
        Get
            Return m_pilesAndResults
        End Get
    End Property

    ''' <summary>
    ''' FromEM2007and2013File never adds to this list.
    ''' </summary>
    Public ReadOnly Property OldPiles As List(Of Pile)
        Get
            Return m_oldPiles
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing for a file with no non-empty lines. A file with an F line but no P lines
    ''' gives an entry with an empty PilesAndResults.
    ''' </summary>
    Public Shared Function FromEM2007and2013File(filename As String) As StoreDataEntry

        Dim sd As StoreDataEntry = Nothing
        Dim psd As PileAndResults = Nothing
        Dim ln As String
        Dim num As Integer = 0

        ' Uses the same encoding XL writes with.
        Using reader As New IO.StreamReader(filename, ConstantValue.DefaultOutputEncoding)
            Do
                ln = reader.ReadLine()
                If ln Is Nothing Then Exit Do
                num += 1
                ' Lets UI events run between lines during long imports.
                Application.DoEvents()

                ' Skipping empty lines is needed because Substring(0, 1) throws on an empty
                ' string.
                If ln.Length = 0 Then Continue Do

                'タグ、内容に分割し、タグによって処理を分ける
                Dim tag As String = ln.Substring(0, 1)
                Select Case tag
                    ' Each F line creates a fresh entry and replaces sd, so only the entry from
                    ' the last F line is returned.
                    Case "F"
                        'フィールドデータ
                        sd = New StoreDataEntry
                        sd.Field = New Field
                        sd.Field.FromCSV(ln.Substring(2))
                    Case "P"
                        ' Pushes the pile that was being filled; for the first P nothing is
                        ' pending yet.
                        If psd IsNot Nothing Then
                            sd.PilesAndResults.Add(psd)
                        End If
                        'パイルデータ
                        psd = New PileAndResults
                        Dim p As Pile = New Pile
                        ' The field link and field ID are set before the pile's own CSV is parsed.
                        p.現場 = sd.Field
                        p.現場ID = sd.Field.現場ID
                        p.FromCSV(ln.Substring(2))
                        psd.Pile = p

                        '新しい杭の場合、それらを一度初期化
                        psd.ExecutionResults = New List(Of ExecutionResult)
                        psd.SectionData = Nothing
                        psd.ClassDatas = Nothing
                    ' Holds a single section record per pile, so a later S line replaces an
                    ' earlier one.
                    Case "S"
                        '区間データ
                        Dim secd As SectionData = New SectionData
                        secd.杭 = psd.Pile
                        ' The ID is read from the pile after its FromCSV has run, so child records
                        ' carry the parsed pile ID.
                        secd.杭ID = psd.Pile.杭ID
                        secd.FromCSV(ln.Substring(2))
                        psd.SectionData = secd
                    Case "C"
                        '階層
                        If psd.ClassDatas Is Nothing Then psd.ClassDatas = New List(Of ClassData)
                        Dim classd As ClassData = New ClassData
                        classd.杭 = psd.Pile
                        classd.杭ID = psd.Pile.杭ID
                        classd.FromCSV(ln.Substring(2))
                        psd.ClassDatas.Add(classd)
                    Case "R"
                        '施工データ
                        Dim ers As ExecutionResult = New ExecutionResult
                        ers.杭 = psd.Pile
                        ers.杭ID = psd.Pile.杭ID
                        ers.FromCSV(ln.Substring(2))
                        psd.ExecutionResults.Add(ers)
                    ' Holds a single record per pile, so the last A line wins.
                    Case "A"
                        Dim autooc As AutoOperationColumnar = New AutoOperationColumnar
                        autooc.杭 = psd.Pile
                        autooc.杭ID = psd.Pile.杭ID
                        autooc.FromCSV(ln.Substring(2))
                        psd.AutoOperationColumnar = autooc
                    Case "T"
                        If psd.ClassSettings Is Nothing Then psd.ClassSettings = New List(Of ClassSetting)
                        Dim cls As ClassSetting = New ClassSetting
                        cls.杭 = psd.Pile
                        cls.杭ID = psd.Pile.杭ID
                        cls.FromCSV(ln.Substring(2))
                        psd.ClassSettings.Add(cls)
                    Case "W"
                        If psd.MultilayerDatas Is Nothing Then psd.MultilayerDatas = New List(Of MultilayerData)
                        Dim _multilayer As MultilayerData = New MultilayerData
                        _multilayer.杭 = psd.Pile
                        _multilayer.杭ID = psd.Pile.杭ID
                        _multilayer.FromCSV(ln.Substring(2))
                        psd.MultilayerDatas.Add(_multilayer)
                End Select
            Loop
        End Using
        ' Flushes the final pile, because no further P line will push it.
        If psd IsNot Nothing Then
            sd.PilesAndResults.Add(psd)
        End If
        Return sd
    End Function

End Class
