Imports GrapeCity.Win.ElTabelleSheet

''' <summary>
''' シートの並べ替えキー（列見出し）を３つまで選ぶ。Sort で選んだ順にシートの行を並べ替える。
''' </summary>
Public Class SortForm

    ''' <summary>
    ''' The three keys and their directions are preset from the arguments. The caller then passes
    ''' the sheet to Sort.
    ''' </summary>
    Public Sub New(ByVal sheet As Sheet, _
                   ByVal key1 As String, ByVal asc1 As Boolean, _
                   ByVal key2 As String, ByVal asc2 As Boolean, _
                   ByVal key3 As String, ByVal asc3 As Boolean)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        initializeKey(sheet, cbo_キー1, rdo_昇順1, rdo_降順1, key1, asc1)
        initializeKey(sheet, cbo_キー2, rdo_昇順2, rdo_降順2, key2, asc2)
        initializeKey(sheet, cbo_キー3, rdo_昇順3, rdo_降順3, key3, asc3)
    End Sub

    ''' <summary>
    ''' キーの候補はシートの列見出し（先頭の空白は「なし」）
    ''' </summary>
    Private Sub initializeKey(ByVal sheet As Sheet, ByVal cbo As ComboBox, ByVal rdo昇順 As RadioButton, ByVal rdo降順 As RadioButton, ByVal key As String, ByVal asc As Boolean)
        cbo.Items.Clear()
        ' The empty first item means no key. addSortItem skips a key whose text is blank.
        cbo.Items.Add("")
        For col As Integer = 0 To sheet.MaxColumns - 1
            Dim caption As String = sheet.ColumnHeaders(col, 0).Caption
            ' A caption shared by several columns is listed once. addSortItem sorts on the first
            ' column with that caption.
            If caption IsNot Nothing AndAlso caption.Trim.Length > 0 AndAlso Not cbo.Items.Contains(caption) Then
                cbo.Items.Add(caption)
            End If
        Next
        ' A key that is missing or Nothing gives IndexOf -1, which Math.Max turns into 0, so no
        ' key is selected.
        cbo.SelectedIndex = Math.Max(0, cbo.Items.IndexOf(If(key, "")))
        rdo昇順.Checked = asc
        rdo降順.Checked = Not asc
    End Sub

    ''' <summary>
    ''' 選ばれたキーの列で行を並べ替える。見出しが見つからないキーは使わない。
    ''' </summary>
    Public Sub Sort(ByVal sheet As Sheet)
        Dim items As New List(Of SortItem)
        addSortItem(items, sheet, cbo_キー1.Text, rdo_昇順1.Checked)
        addSortItem(items, sheet, cbo_キー2.Text, rdo_昇順2.Checked)
        addSortItem(items, sheet, cbo_キー3.Text, rdo_昇順3.Checked)
        If items.Count > 0 Then
            ' The order of the items sets the precedence: key 1 first, then key 2, then key 3.
            sheet.Sort(items.ToArray())
        End If
    End Sub

    Private Sub addSortItem(ByVal items As List(Of SortItem), ByVal sheet As Sheet, ByVal key As String, ByVal asc As Boolean)
        If key.Trim.Length = 0 Then Return
        For col As Integer = 0 To sheet.MaxColumns - 1
            If sheet.ColumnHeaders(col, 0).Caption = key Then
                ' 列の Tag に比較子があればそれで比べる（ElCommon の比較子）
                items.Add(New SortItem(col, GrapeCity.Win.ElTabelleSheet.SortOrder.Asc, New KeyComparer(TryCast(sheet.Columns(col).Tag, IComparer), asc)))
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' 列の比較子（無ければ数値同士は数値、それ以外は文字列で比較）に昇順・降順を掛ける
    ''' </summary>
    Private Class KeyComparer
        Implements IComparer

        Private m_base As IComparer
        Private m_asc As Boolean

        Public Sub New(ByVal base As IComparer, ByVal asc As Boolean)
            m_base = base
            m_asc = asc
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim d As Integer
            If m_base IsNot Nothing Then
                d = m_base.Compare(x, y)
            ElseIf IsNumeric(x) AndAlso IsNumeric(y) Then
                ' Numeric values compare as numbers. "10" and "9" give 10 > 9, while a string
                ' comparison would put "10" first.
                d = CDec(x).CompareTo(CDec(y))
            Else
                d = String.Compare(Convert.ToString(x), Convert.ToString(y))
            End If
            If m_asc Then
                Return d
            End If
            ' Descending reverses the sign, so a result of 1 becomes -1.
            Return -d
        End Function
    End Class
End Class
