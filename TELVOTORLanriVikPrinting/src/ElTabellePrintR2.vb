' Turns a GrapeCity ElTabelle sheet into the cell, header and footer model of the CellPrinter base
' class so the sheet can be printed. The public properties and the AddHeader/AddFooter lists only
' store settings. Nothing is converted until OnBeginPrint clears the previous run's headers,
' footers, cells and cached fonts and then calls build. build emits the title and page-number
' headers, the user headers and footers, and then the corner, column-header, row-header and data
' cells. These go on a grid from which hidden data columns and rows are removed, and each merged
' block is cut at its first hidden column or row. autoCreateBaseGrid supplies column widths and
' row heights for that grid unless AutoColumnSize hands sizing to the base class, and
' DrawFirstPage drives begin, page and end printing against a Graphics the caller supplies.
Option Strict Off
Option Explicit On
Imports GrapeCity.Win.ElTabelleSheet
Imports System.Drawing
Imports TELVOTOR.LanriVik.Common.ElTabelle

''' <summary>
''' Each instance is bound to one sheet at construction. Every print run rebuilds its content from
''' the sheet's current state and the current property values, so settings changed between runs take
''' effect on the next OnBeginPrint.
''' </summary>
Public Class ElTabellePrintR2
    Inherits CellPrinter
#Region "プロパティ"
    ''' <summary>
    ''' 印刷するシート。
    ''' </summary>
    ''' <remarks></remarks>
    Private m_sheet As Sheet

    ''' <summary>
    ''' Cell type used for data-grid cells only; header and corner cells are plain CellPrinterCell.
    ''' It keeps the source sheet cell and the colour flag given when it is created.
    ''' </summary>
    Private Class MyCell
        Inherits CellPrinterCell
        Private m_cell As Cell = Nothing
        Private m_colorPrint As Boolean = False
        ''' <summary>
        ''' Rendering delegates straight to the base cell with the same graphics and area.
        ''' </summary>
        Public Overrides Sub Render(ByVal g As System.Drawing.Graphics, ByVal area As System.Drawing.Rectangle)
            MyBase.Render(g, area)
        End Sub
        ''' <summary>
        ''' Stores the given cell reference and colour flag as passed, with no check for Nothing.
        ''' </summary>
        Public Sub New(ByVal c As Cell, ByVal colorPrint As Boolean)
            Me.m_cell = c
            Me.m_colorPrint = colorPrint
        End Sub
    End Class

    ''' <summary>
    ''' クリッピングなしか。
    ''' </summary>
    ''' <remarks></remarks>
    Private m_noClip As Boolean = True

    ''' <summary>
    ''' 改行コードのみ。
    ''' </summary>
    ''' <remarks></remarks>
    Private m_newLineCodeOnly As Boolean = True

    ''' <summary>
    ''' クリッピングなしか。
    ''' </summary>
    ''' <remarks></remarks>
    Public Property NoClip() As Boolean
        Get
            ' Read only by build for data cells. True sets NoClip on every data cell, while False
            ' leaves each cell's NoClip at the CellPrinterCell default. Header cells are not
            ' affected either way.
            Return m_noClip
        End Get
        Set(ByVal value As Boolean)
            m_noClip = value
        End Set
    End Property

    ''' <summary>
    ''' 改行コードのみか。
    ''' </summary>
    Public Property NewLineOnly() As Boolean
        Get
            ' When True (the default), build forces MultiLine off for every data cell. When False,
            ' it asks CellUtil.IsMultiLine for each cell position instead.
            Return m_newLineCodeOnly
        End Get
        Set(ByVal value As Boolean)
            m_newLineCodeOnly = value
        End Set
    End Property

    '------------------------- ヘッダ・フッタ -------------------------
    ''' <summary>
    ''' タイトル
    ''' </summary>
    ''' <remarks></remarks>
    Private m_title As New Header

    ''' <summary>
    ''' 左側のヘッダーコントロール。並び順に使用される。
    ''' </summary>
    ''' <remarks></remarks>
    Private m_headersLeft As New List(Of Header)

    ''' <summary>
    ''' 中央のヘッダーコントロール。並び順に使用される。
    ''' </summary>
    ''' <remarks></remarks>
    Private m_headersCenter As New List(Of Header)

    ''' <summary>
    ''' 右側のヘッダーコントロール。並び順に使用される。
    ''' </summary>
    ''' <remarks></remarks>
    Private m_headersRight As New List(Of Header)

    ''' <summary>
    ''' 左側のフッターコントロール。並び順に使用される。
    ''' </summary>
    ''' <remarks></remarks>
    Private m_footersLeft As New List(Of Header)

    ''' <summary>
    ''' 中央のフッターコントロール。並び順に使用される。
    ''' </summary>
    ''' <remarks></remarks>
    Private m_footersCenter As New List(Of Header)

    ''' <summary>
    ''' 右側のフッターコントロール。並び順に使用される。
    ''' </summary>
    ''' <remarks></remarks>
    Private m_footersRight As New List(Of Header)

    '------------------------- 基本プロパティ -------------------------
    ''' <summary>
    ''' 列ヘッダは印刷するか。
    ''' </summary>
    ''' <remarks></remarks>
    Private m_printColumnHeader As Boolean = True

    ''' <summary>
    ''' 行ヘッダは印刷するか。
    ''' </summary>
    ''' <remarks></remarks>
    Private m_printRowHeader As Boolean = False

    ''' <summary>
    ''' 印刷範囲開始ページ。
    ''' </summary>
    ''' <remarks></remarks>
    Private m_pageStart As Integer = -1

    ''' <summary>
    ''' 印刷範囲終了ページ。
    ''' </summary>
    ''' <remarks></remarks>
    Private m_pageEnd As Integer = -1

    ''' <summary>
    ''' カラー印刷判断
    ''' </summary>
    ''' <remarks></remarks>
    Private m_colorPrint As Boolean = False

    ''' <summary>
    ''' ページ番号のフォント
    ''' </summary>
    ''' <remarks></remarks>
    Private m_pageNoFont As New Font("ＭＳ 明朝", 10, FontStyle.Regular, GraphicsUnit.Point)

    ''' <summary>
    ''' ページ番号を印刷するか
    ''' </summary>
    ''' <remarks></remarks>
    Private m_drawPageNo As Boolean = True

    ''' <summary>
    ''' 細線の幅
    ''' </summary>
    ''' <remarks></remarks>
    Private m_thinLineWidth As Single = 0.3

    ''' <summary>
    ''' 太線の幅
    ''' </summary>
    ''' <remarks></remarks>
    Private m_fatLineWidth As Single = 1

    ''' <summary>
    ''' タイトル描画するか
    ''' </summary>
    ''' <remarks></remarks>
    Private m_drawTitle As Boolean = True

    ''' <summary>
    ''' フォント倍率
    ''' </summary>
    ''' <remarks></remarks>
    Private m_fontZoom As Single = 1

    ''' <summary>
    ''' フォントパワーアップ
    ''' </summary>
    ''' <remarks></remarks>
    Private m_fontPointUp As Integer = 0

    ''' <summary>
    ''' 変換済みフォント
    ''' </summary>
    ''' <remarks></remarks>
    Private m_convFonts As New Dictionary(Of Font, Font)

    ''' <summary>
    ''' 自動列幅
    ''' </summary>
    ''' <remarks></remarks>
    Private m_autoColumnSize As Boolean = False

    ''' <summary>
    ''' 横マージン
    ''' </summary>
    ''' <remarks></remarks>
    Private m_cellMarginHorz As Integer = 2

    ''' <summary>
    ''' 縦マージン
    ''' </summary>
    ''' <remarks></remarks>
    Private m_cellMarginVert As Integer = 1
#End Region

#Region "外部インターフェース"
    ''' <summary>
    ''' ヘッダーを全てクリアします。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearHeader()
        ' Only the three user header lists are emptied. The title and page-number headers are
        ' governed by DrawTitle and DrawPageNo and come back on the next build regardless.
        m_headersLeft.Clear()
        m_headersCenter.Clear()
        m_headersRight.Clear()
    End Sub

    Public Sub AddHeader(ByVal h As Header)
        ' Routes the header to one of three lists by its Align value. A value other than Left,
        ' Center or Right matches no case, and the header is silently dropped. Duplicates are
        ' kept, list order is the order build emits them in, and a Nothing header throws when its
        ' Align is read.
        Select Case h.Align
            Case HeaderAlign.Left
                m_headersLeft.Add(h)
            Case HeaderAlign.Center
                m_headersCenter.Add(h)
            Case HeaderAlign.Right
                m_headersRight.Add(h)
        End Select
    End Sub

    ''' <summary>
    ''' フッターを全てクリアします。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearFooter()
        ' Empties the three footer lists. Footers already converted into the base printer stay
        ' until OnBeginPrint clears them.
        m_footersLeft.Clear()
        m_footersCenter.Clear()
        m_footersRight.Clear()
    End Sub

    Public Sub AddFooter(ByVal h As Header)
        ' Same routing as AddHeader, but into the footer lists: unknown alignments are dropped,
        ' and duplicates are kept in insertion order.
        Select Case h.Align
            Case HeaderAlign.Left
                m_footersLeft.Add(h)
            Case HeaderAlign.Center
                m_footersCenter.Add(h)
            Case HeaderAlign.Right
                m_footersRight.Add(h)
        End Select
    End Sub

#Region "TITLE"
    ''' <summary>
    ''' タイトル
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Title() As Header
        Get
            ' build reads only the ForeColor, Font and Text of this header. Its alignment is
            ' ignored and the title is always centred. Setting Nothing makes build fail whenever
            ' DrawTitle is True.
            Return m_title
        End Get
        Set(ByVal value As Header)
            m_title = value
        End Set
    End Property
#End Region


    ''' <summary>
    ''' タイトルを描画するか。
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DrawTitle() As Boolean
        Get
            ' When True, build adds a blank left header before the centred title. If DrawPageNo is
            ' False, it also adds a blank right header after the title.
            Return m_drawTitle
        End Get
        Set(ByVal value As Boolean)
            m_drawTitle = value
        End Set
    End Property

    ''' <summary>
    ''' ページ番号のフォント。
    ''' </summary>
    ''' <remarks></remarks>
    Public Property PageNoFont() As Font
        Get
            ' Passed through convFont like every other font, so FontZoom and FontPointup also
            ' scale the page number. Only the font is taken; the page number gets no colour
            ' conversion.
            Return m_pageNoFont
        End Get
        Set(ByVal value As Font)
            m_pageNoFont = value
        End Set
    End Property

    ''' <summary>
    ''' カラー印刷するかどうか。
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ColorPrint() As Boolean
        Get
            ' False turns every colour produced by convColor into black and leaves cell
            ' backgrounds unfilled. True keeps the sheet colours and fills backgrounds.
            Return m_colorPrint
        End Get
        Set(ByVal value As Boolean)
            m_colorPrint = value
        End Set
    End Property

    ''' <summary>
    ''' 印刷範囲開始ページ。
    ''' </summary>
    ''' <remarks></remarks>
    Public Property PageStart() As Integer
        Get
            Return m_pageStart
        End Get
        Set(ByVal value As Integer)
            m_pageStart = value
        End Set
    End Property

    ''' <summary>
    ''' 印刷範囲終了ページ。
    ''' </summary>
    ''' <remarks></remarks>
    Public Property PageEnd() As Integer
        Get
            Return m_pageEnd
        End Get
        Set(ByVal value As Integer)
            m_pageEnd = value
        End Set
    End Property

    ''' <summary>
    ''' 列ヘッダは印刷するか。
    ''' </summary>
    ''' <remarks></remarks>
    Public Property PrintColumnHeader() As Boolean
        Get
            ' Controls the column-header rows and, together with PrintRowHeader, the corner cells.
            ' iRowSpan in build does not depend on this flag, so data rows are offset by the
            ' column-header row count either way.
            Return m_printColumnHeader
        End Get
        Set(ByVal value As Boolean)
            m_printColumnHeader = value
        End Set
    End Property

    ''' <summary>
    ''' 行ヘッダは印刷するか。
    ''' </summary>
    ''' <remarks></remarks>
    Public Property PrintRowHeader() As Boolean
        Get
            ' When True, build emits the corner and row-header cells, and autoCreateBaseGrid puts
            ' the corner-header widths in front of the column widths. Data and column-header cells
            ' then start at the corner-header column count instead of 0.
            Return m_printRowHeader
        End Get
        Set(ByVal value As Boolean)
            m_printRowHeader = value
        End Set
    End Property


    Public Property ThinLineWidth() As Single
        Get
            ' Width given to every border the sheet leaves unset. build draws those borders as
            ' solid silver lines, or black when ColorPrint is False.
            Return m_thinLineWidth
        End Get
        Set(ByVal value As Single)
            m_thinLineWidth = value
        End Set
    End Property


    Public Property FatLineWidth() As Single
        Get
            ' Width used for every border the sheet does set, whatever that border's own style.
            ' All explicit borders therefore print at the same weight.
            Return m_fatLineWidth
        End Get
        Set(ByVal value As Single)
            m_fatLineWidth = value
        End Set
    End Property


    Public Property DrawPageNo() As Boolean
        Get
            ' True adds a right-aligned page-number header. False with DrawTitle True puts a blank
            ' right header in its place.
            Return m_drawPageNo
        End Get
        Set(ByVal value As Boolean)
            m_drawPageNo = value
        End Set
    End Property

    ''' <summary>
    ''' フォント拡大倍率
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FontZoom() As Single
        Get
            ' Multiplies each font's size in convFont. When this is 1 and FontPointup is 0, fonts
            ' are returned untouched and the cache is skipped.
            Return m_fontZoom
        End Get
        Set(ByVal value As Single)
            m_fontZoom = value
        End Set
    End Property

    ''' <summary>
    ''' フォントパワーアップ量
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FontPointup() As Integer
        Get
            ' Added after zooming, in the font's own unit. For example, 10 point with FontZoom 1.5
            ' and FontPointup 2 becomes 10 × 1.5 + 2 = 17 point.
            Return m_fontPointUp
        End Get
        Set(ByVal value As Integer)
            m_fontPointUp = value
        End Set
    End Property

    ''' <summary>
    ''' 列幅に合わせる
    ''' </summary>
    ''' <remarks></remarks>
    Public Property AutoColumnSize() As Boolean
        Get
            ' True hands row and column sizing to the base autoCreateBaseGrid. False makes the
            ' override copy the sheet's own widths and heights.
            Return m_autoColumnSize
        End Get
        Set(ByVal value As Boolean)
            m_autoColumnSize = value
        End Set
    End Property

    ''' <summary>
    ''' 横マージン
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CellMarginHorz() As Integer
        Get
            ' Used as the left and right margin of every header and data cell that build creates.
            ' CellMarginVert gives the top and bottom margins the same way.
            Return m_cellMarginHorz
        End Get
        Set(ByVal value As Integer)
            m_cellMarginHorz = value
        End Set
    End Property

    ''' <summary>
    ''' 縦マージン
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CellMarginVert() As Integer
        Get
            Return m_cellMarginVert
        End Get
        Set(ByVal value As Integer)
            m_cellMarginVert = value
        End Set
    End Property
#End Region

#Region "内部処理"
    ''' <summary>
    ''' 色を変換する。
    ''' </summary>
    ''' <param name="c"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function convColor(ByVal c As System.Drawing.Color) As System.Drawing.Color
        ' Monochrome output maps every colour to black, including back colours, pattern colours
        ' and the silver used for unset borders. build also sets FillBackground False in that
        ' mode.
        If Me.m_colorPrint Then
            Return c
        Else
            Return Color.Black
        End If
    End Function

    ''' <summary>
    ''' フォントを変換する。
    ''' </summary>
    ''' <param name="f"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function convFont(ByVal f As Font) As Font
        ' Returns the caller's own font when no scaling is configured. Nothing is cached in that
        ' case, and so nothing is disposed later.
        If Me.m_fontZoom = 1 AndAlso Me.m_fontPointUp = 0 Then
            Return f
        End If
        Dim converted As Font = Nothing
        ' Converted fonts are cached per source font for the current run. OnBeginPrint disposes
        ' and clears them, so a change to FontZoom or FontPointup applies on the next print.
        If Me.m_convFonts.TryGetValue(f, converted) Then
            Return converted
        End If
        ' The new size is zoom × size + pointup, in the source font's unit; family, style and unit
        ' are kept. For example, 9 point at zoom 1.2 with pointup 1 gives 11.8 point. A result of
        ' zero or less makes the Font constructor throw.
        converted = New Font(f.FontFamily, Me.m_fontZoom * f.Size + Me.m_fontPointUp, f.Style, f.Unit)
        ' Add is reached only after TryGetValue missed, so the key is not yet present.
        Me.m_convFonts.Add(f, converted)
        Return converted
    End Function

    ''' <summary>
    ''' 線種を返す。
    ''' </summary>
    ''' <param name="s"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function convLineStyle(ByVal s As LineStyle) As CellPrinterBorderLineStyle
        ' The dash styles and Double map one to one. Every other sheet line style falls through to
        ' Solid.
        Select Case s
            Case LineStyle.DashDot
                Return CellPrinterBorderLineStyle.DashDot
            Case LineStyle.Dash
                Return CellPrinterBorderLineStyle.Dashed
            Case LineStyle.DashDotDot
                Return CellPrinterBorderLineStyle.DashDotDot
            Case LineStyle.Dot
                Return CellPrinterBorderLineStyle.Dotted
            Case LineStyle.Double
                Return CellPrinterBorderLineStyle._Double
            Case Else
                Return CellPrinterBorderLineStyle.Solid
        End Select
    End Function

    ''' <summary>
    ''' In manual mode, fills the base column-width and row-height buffers in the same order build
    ''' lays out cells. Columns come first from the corner header when row headers print, then from
    ''' visible sheet columns only. Rows come first from the corner header, then from visible sheet
    ''' rows only. Skipping hidden entries keeps buffer entry n tied to printer column or row n.
    ''' </summary>
    Protected Overrides Sub autoCreateBaseGrid(ByVal g As System.Drawing.Graphics)
        ' 自動サイズは標準機能に任せる。
        If Me.m_autoColumnSize Then
            ' Delegates without touching the buffers.
            MyBase.autoCreateBaseGrid(g)
        Else
            ' 手動部分
            Me.m_cellAreaBuffer.ColumnWidths.Clear()
            Me.m_cellAreaBuffer.RowHeights.Clear()

            Dim ic As Integer
            Dim ir As Integer

            ' One width per corner-header column, read from corner row 0.
            If Me.m_printRowHeader Then
                For ic = 0 To m_sheet.CornerHeaders.MaxColumns - 1
                    Me.m_cellAreaBuffer.ColumnWidths.Add(m_sheet.CornerHeaders(ic, 0).Size.Width)
                Next
            End If
            ' The loop bound is the column-header column count. Each visible column's width is
            ' read from its header cell in header row 0.
            For ic = 0 To m_sheet.ColumnHeaders.MaxColumns - 1
                If m_sheet.Columns(ic).Hidden = False Then
                    Me.m_cellAreaBuffer.ColumnWidths.Add(Me.m_sheet.ColumnHeaders(ic, 0).Size.Width)
                End If
            Next

            ' Corner-header row heights are always added, even when PrintColumnHeader is False,
            ' and are read from corner column 0.
            For ir = 0 To m_sheet.CornerHeaders.MaxRows - 1
                Me.m_cellAreaBuffer.RowHeights.Add(Me.m_sheet.CornerHeaders(0, ir).Size.Height)
            Next
            ' A data row contributes its sheet height only when it is visible, matching the
            ' compacted row indices that build assigns.
            For ir = 0 To m_sheet.MaxRows - 1
                If m_sheet.Rows(ir).Hidden = False Then
                    Me.m_cellAreaBuffer.RowHeights.Add(Me.m_sheet.Rows(ir).Height)
                End If
            Next
        End If
    End Sub

    Protected Function convPattern(ByVal p As PatternStyle) As System.Drawing.Drawing2D.HatchStyle
        ' The starting value doubles as the fallback: a PatternStyle with no matching case prints
        ' as BackwardDiagonal.
        Dim fPattern As Drawing2D.HatchStyle = Drawing2D.HatchStyle.BackwardDiagonal
        Select Case p
            Case PatternStyle.BackwardDiagonal
                fPattern = Drawing2D.HatchStyle.BackwardDiagonal
            Case PatternStyle.DarkDownwardDiagonal
                fPattern = Drawing2D.HatchStyle.DarkDownwardDiagonal
            Case PatternStyle.DarkHorizontal
                fPattern = Drawing2D.HatchStyle.DarkHorizontal
            Case PatternStyle.DarkUpwardDiagonal
                fPattern = Drawing2D.HatchStyle.DarkUpwardDiagonal
            Case PatternStyle.DarkVertical
                fPattern = Drawing2D.HatchStyle.DarkVertical
            Case PatternStyle.DashedDownwardDiagonal
                fPattern = Drawing2D.HatchStyle.DashedDownwardDiagonal
            Case PatternStyle.DashedHorizontal
                fPattern = Drawing2D.HatchStyle.DashedHorizontal
            Case PatternStyle.DashedUpwardDiagonal
                fPattern = Drawing2D.HatchStyle.DashedUpwardDiagonal
            Case PatternStyle.DashedVertical
                fPattern = Drawing2D.HatchStyle.DashedVertical
            Case PatternStyle.DiagonalBrick
                fPattern = Drawing2D.HatchStyle.DiagonalBrick
            Case PatternStyle.DiagonalCross
                fPattern = Drawing2D.HatchStyle.DiagonalCross
            Case PatternStyle.Divot
                fPattern = Drawing2D.HatchStyle.Divot
            Case PatternStyle.DottedDiamond
                fPattern = Drawing2D.HatchStyle.DottedDiamond
            Case PatternStyle.DottedGrid
                fPattern = Drawing2D.HatchStyle.DottedGrid
            Case PatternStyle.ForwardDiagonal
                fPattern = Drawing2D.HatchStyle.ForwardDiagonal
            Case PatternStyle.Horizontal
                fPattern = Drawing2D.HatchStyle.Horizontal
            Case PatternStyle.HorizontalBrick
                fPattern = Drawing2D.HatchStyle.HorizontalBrick
            Case PatternStyle.LargeCheckerBoard
                fPattern = Drawing2D.HatchStyle.LargeCheckerBoard
            Case PatternStyle.LargeConfetti
                fPattern = Drawing2D.HatchStyle.LargeConfetti
            Case PatternStyle.Cross
                fPattern = Drawing2D.HatchStyle.Cross
            Case PatternStyle.LightDownwardDiagonal
                fPattern = Drawing2D.HatchStyle.LightDownwardDiagonal
            Case PatternStyle.LightHorizontal
                fPattern = Drawing2D.HatchStyle.LightHorizontal
            Case PatternStyle.LightUpwardDiagonal
                fPattern = Drawing2D.HatchStyle.LightUpwardDiagonal
            Case PatternStyle.LightVertical
                fPattern = Drawing2D.HatchStyle.LightVertical
            Case PatternStyle.NarrowHorizontal
                fPattern = Drawing2D.HatchStyle.NarrowHorizontal
            Case PatternStyle.NarrowVertical
                fPattern = Drawing2D.HatchStyle.NarrowVertical
            Case PatternStyle.OutlinedDiamond
                fPattern = Drawing2D.HatchStyle.OutlinedDiamond
            Case PatternStyle.Percent05
                fPattern = Drawing2D.HatchStyle.Percent05
            Case PatternStyle.Percent10
                fPattern = Drawing2D.HatchStyle.Percent10
            Case PatternStyle.Percent20
                fPattern = Drawing2D.HatchStyle.Percent20
            Case PatternStyle.Percent25
                fPattern = Drawing2D.HatchStyle.Percent25
            Case PatternStyle.Percent30
                fPattern = Drawing2D.HatchStyle.Percent30
            Case PatternStyle.Percent40
                fPattern = Drawing2D.HatchStyle.Percent40
            Case PatternStyle.Percent50
                fPattern = Drawing2D.HatchStyle.Percent50
            Case PatternStyle.Percent60
                fPattern = Drawing2D.HatchStyle.Percent60
            Case PatternStyle.Percent70
                fPattern = Drawing2D.HatchStyle.Percent70
            Case PatternStyle.Percent75
                fPattern = Drawing2D.HatchStyle.Percent75
            Case PatternStyle.Percent80
                fPattern = Drawing2D.HatchStyle.Percent80
            Case PatternStyle.Percent90
                fPattern = Drawing2D.HatchStyle.Percent90
            Case PatternStyle.Plaid
                fPattern = Drawing2D.HatchStyle.Plaid
            Case PatternStyle.Shingle
                fPattern = Drawing2D.HatchStyle.Shingle
            Case PatternStyle.SmallCheckerBoard
                fPattern = Drawing2D.HatchStyle.SmallCheckerBoard
            Case PatternStyle.SmallConfetti
                fPattern = Drawing2D.HatchStyle.SmallConfetti
            Case PatternStyle.SmallGrid
                fPattern = Drawing2D.HatchStyle.SmallGrid
            Case PatternStyle.SolidDiamond
                fPattern = Drawing2D.HatchStyle.SolidDiamond
            Case PatternStyle.Sphere
                fPattern = Drawing2D.HatchStyle.Sphere
            Case PatternStyle.Trellis
                fPattern = Drawing2D.HatchStyle.Trellis
            Case PatternStyle.Vertical
                fPattern = Drawing2D.HatchStyle.Vertical
            Case PatternStyle.Wave
                fPattern = Drawing2D.HatchStyle.Wave
            Case PatternStyle.Weave
                fPattern = Drawing2D.HatchStyle.Weave
            Case PatternStyle.WideDownwardDiagonal
                fPattern = Drawing2D.HatchStyle.WideDownwardDiagonal
            Case PatternStyle.WideUpwardDiagonal
                fPattern = Drawing2D.HatchStyle.WideUpwardDiagonal
            Case PatternStyle.ZigZag
                fPattern = Drawing2D.HatchStyle.ZigZag
        End Select

        Return fPattern

    End Function

    ''' <summary>
    ''' 列幅や行高さを算出する。
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub build()
        ' Runs once per print, called from OnBeginPrint after the base header, footer and cell
        ' collections are cleared. The order of steps fixes the order the base receives items in.
        ' Title and page number come first, then user headers (left, centre, right), then footers,
        ' then cells row by row. At the end FixedRowIndex is set to ColumnHeaders.MaxRows minus
        ' one, which is -1 when the sheet has no header rows.
        Dim c As Integer
        Dim r As Integer

        Dim iColumnSpan As Integer
        Dim iColumnIndex As Integer
        Dim iRowSpan As Integer
        Dim iRowIndex As Integer
        Dim iMergeTop As Integer
        Dim iMergeBottom As Integer
        Dim bMerge As Boolean
        Dim rgnMerge As Range
        Dim cell As CellPrinterCell
        Dim objHeader As GrapeCity.Win.ElTabelleSheet.Header
        Dim objFooter As CellPrinterFooter
        Dim objHeaderton As CellPrinterHeader

        'タイトルを設定します。
        If Me.m_drawTitle Then
            ' The blank left item and the centred title are added as a pair. When DrawPageNo is
            ' False, a matching blank right item follows below.
            objHeaderton = New CellPrinterHeader
            objHeaderton.Text = " "
            objHeaderton.HorzAlign = CellPrinterHorzAlign.Left
            m_headers.Add(objHeaderton)
            objHeaderton = New CellPrinterHeader
            objHeaderton.ForeColor = convColor(Me.m_title.ForeColor)
            objHeaderton.Font = convFont(Me.m_title.Font)
            objHeaderton.Text = Me.m_title.Text
            objHeaderton.HorzAlign = CellPrinterHorzAlign.Center
            m_headers.Add(objHeaderton)
        End If

        If Me.m_drawPageNo Then
            objHeaderton = New CellPrinterHeader
            ' The text is handed to the base header unchanged; the backslash sequences in it are
            ' not expanded here.
            objHeaderton.Text = "Page:\p/\t"
            objHeaderton.Font = convFont(Me.m_pageNoFont)
            objHeaderton.HorzAlign = CellPrinterHorzAlign.Right
            m_headers.Add(objHeaderton)
        ElseIf Me.m_drawTitle Then
            ' Keeps an item on the right of the title row when there is no page number.
            objHeaderton = New CellPrinterHeader
            objHeaderton.Text = " "
            objHeaderton.HorzAlign = CellPrinterHorzAlign.Right
            m_headers.Add(objHeaderton)
        End If

        ' User headers follow in list order, one CellPrinterHeader each. Each takes colour, font
        ' and text from its Header, but its alignment comes from the list it was routed to.
        For c = 0 To m_headersLeft.Count - 1
            objHeaderton = New CellPrinterHeader
            objHeaderton.ForeColor = convColor(m_headersLeft(c).ForeColor)
            objHeaderton.Font = convFont(m_headersLeft(c).Font)
            objHeaderton.Text = m_headersLeft(c).Text
            objHeaderton.HorzAlign = CellPrinterHorzAlign.Left
            m_headers.Add(objHeaderton)
        Next

        For c = 0 To m_headersCenter.Count - 1
            objHeaderton = New CellPrinterHeader
            objHeaderton.ForeColor = convColor(m_headersCenter(c).ForeColor)
            objHeaderton.Font = convFont(m_headersCenter(c).Font)
            objHeaderton.Text = m_headersCenter(c).Text
            objHeaderton.HorzAlign = CellPrinterHorzAlign.Center
            m_headers.Add(objHeaderton)
        Next

        For c = 0 To m_headersRight.Count - 1
            objHeaderton = New CellPrinterHeader
            objHeaderton.ForeColor = convColor(m_headersRight(c).ForeColor)
            objHeaderton.Font = convFont(m_headersRight(c).Font)
            objHeaderton.Text = m_headersRight(c).Text
            objHeaderton.HorzAlign = CellPrinterHorzAlign.Right
            m_headers.Add(objHeaderton)
        Next

        ' Footers are converted the same way into the base footer list: the left list first, then
        ' centre, then right.
        For c = 0 To m_footersLeft.Count - 1
            objFooter = New CellPrinterFooter
            objFooter.ForeColor = convColor(m_footersLeft(c).ForeColor)
            objFooter.Font = convFont(m_footersLeft(c).Font)
            objFooter.Text = m_footersLeft(c).Text
            objFooter.HorzAlign = CellPrinterHorzAlign.Left
            m_footers.Add(objFooter)
        Next

        For c = 0 To m_footersCenter.Count - 1
            objFooter = New CellPrinterFooter
            objFooter.ForeColor = convColor(m_footersCenter(c).ForeColor)
            objFooter.Font = convFont(m_footersCenter(c).Font)
            objFooter.Text = m_footersCenter(c).Text
            objFooter.HorzAlign = CellPrinterHorzAlign.Center
            m_footers.Add(objFooter)
        Next

        For c = 0 To m_footersRight.Count - 1
            objFooter = New CellPrinterFooter
            objFooter.ForeColor = convColor(m_footersRight(c).ForeColor)
            objFooter.Font = convFont(m_footersRight(c).Font)
            objFooter.Text = m_footersRight(c).Text
            objFooter.HorzAlign = CellPrinterHorzAlign.Right
            m_footers.Add(objFooter)
        Next

        ' 行ヘッダを列番号0として設定
        iColumnSpan = 0
        ' iColumnSpan is the number of printer columns before the first data column. It is the
        ' corner-header column count when row headers print, and 0 otherwise.
        If m_printRowHeader Then
            iColumnSpan = m_sheet.CornerHeaders.MaxColumns
        End If

        ' iRowSpan shifts every row-header and data row down by the column-header row count.
        iRowSpan = m_sheet.ColumnHeaders.MaxRows

        Dim l As System.Collections.Generic.List(Of Range)
        Dim objRange() As Range
        ' Column-header merge blocks, still in sheet column numbers. The loop below trims each
        ' block at its first hidden column.
        objRange = m_sheet.ColumnHeaders.GetMergeBlocks


        ' 表示されている列のみで組み換える？
        l = New List(Of Range)
        Dim iLeft As Integer
        Dim iRight As Integer
        Dim iCol As Integer
        ' Example: a block over columns 2 to 5 with column 4 hidden becomes columns 2 to 3. With
        ' column 2 hidden, the block is dropped entirely. Columns to the right of the first hidden
        ' one print as separate cells.
        For iColumnIndex = 0 To objRange.Length - 1
            iLeft = objRange(iColumnIndex).LeftColumn
            iRight = objRange(iColumnIndex).RightColumn
            iMergeTop = objRange(iColumnIndex).TopRow
            iMergeBottom = objRange(iColumnIndex).BottomRow
            For iCol = objRange(iColumnIndex).LeftColumn To objRange(iColumnIndex).RightColumn
                If m_sheet.Columns(iCol).Hidden Then
                    ' 非表示の列があれば結合をカット
                    iLeft = -1
                    iRight = -1
                    If objRange(iColumnIndex).LeftColumn <= iCol - 1 Then
                        iLeft = objRange(iColumnIndex).LeftColumn
                        iRight = iCol - 1
                    End If
                    Exit For
                End If
            Next

            ' A block is kept only if all four bounds are above -1; one cut away at its left
            ' column fails this test.
            If iLeft > -1 AndAlso iRight > -1 AndAlso iMergeTop > -1 AndAlso iMergeBottom > -1 Then
                l.Add(New Range(iLeft, iMergeTop, iRight, iMergeBottom))
            End If
        Next

        ' Indices of merge blocks already emitted, kept so that only the first cell met in each
        ' block becomes a printer cell. objMergeList tracks column-header blocks and objColList
        ' tracks corner blocks.
        Dim objMergeList As New List(Of Integer)
        Dim objColList As New List(Of Integer)

        'コーナーヘッダー領域設定
        Dim objChorRange() As Range
        ' Corner merge blocks are used as they are; no hidden-column check applies to the corner.
        objChorRange = m_sheet.CornerHeaders.GetMergeBlocks

        iRowIndex = 0
        iColumnIndex = 0

        Dim objHeaderCell As GrapeCity.Win.ElTabelleSheet.Header

        iRowIndex = 0
        ' One pass per column-header row. iRowIndex equals r here, so corner and column-header
        ' cells occupy printer rows 0 to ColumnHeaders.MaxRows - 1.
        For r = 0 To m_sheet.ColumnHeaders.MaxRows - 1
            ' Corner cells print only when both kinds of header print. They fill printer columns 0
            ' to iColumnSpan - 1.
            If Me.m_printRowHeader AndAlso Me.m_printColumnHeader Then
                iColumnIndex = 0
                For c = 0 To m_sheet.CornerHeaders.MaxColumns - 1
                    'セルの生成
                    cell = New CellPrinterCell
                    bMerge = False
                    rgnMerge = Nothing
                    Dim idx As Integer
                    ' Scans the corner blocks for one containing (c, r); the first match wins.
                    For idx = 0 To objChorRange.Length - 1
                        If r >= objChorRange(idx).TopRow AndAlso r <= objChorRange(idx).BottomRow Then
                            If c >= objChorRange(idx).LeftColumn AndAlso c <= objChorRange(idx).RightColumn Then
                                '結合セル領域に含まれているか否かを確認する
                                bMerge = True
                                rgnMerge = objChorRange(idx)     ' マージ範囲
                                ' A later cell of a block already emitted is skipped. The jump
                                ' still lands before the column-counter increment, so later
                                ' positions stay aligned. objColList lives across all header rows,
                                ' so cells in the lower rows of a tall block are skipped too.
                                If objColList.Contains(idx) Then
                                    GoTo NEXT_COL
                                End If
                                objColList.Add(idx)
                                Exit For
                            End If
                        End If
                    Next
                    ' セル情報の設定
                    objHeaderCell = m_sheet.CornerHeaders(c, r)
                    cell.Text = objHeaderCell.Caption

                    cell.Font = convFont(objHeaderCell.Font)

                    cell.ForeColor = convColor(objHeaderCell.ForeColor)
                    cell.BackColor = convColor(objHeaderCell.BackColor)
                    ' Margins come from the shared CellMarginHorz/CellMarginVert settings, not
                    ' from the sheet.
                    cell.Margin = New CellPrinterCellMargin(m_cellMarginHorz, m_cellMarginVert, m_cellMarginHorz, m_cellMarginVert)
                    ' Header cells are centred when the sheet alignment is neither Left nor Right.
                    ' Data cells further down default to Left instead.
                    Select Case objHeaderCell.AlignHorizontal
                        Case AlignHorizontal.Left
                            cell.HorzAlign = CellPrinterHorzAlign.Left
                        Case AlignHorizontal.Right
                            cell.HorzAlign = CellPrinterHorzAlign.Right
                        Case Else
                            cell.HorzAlign = CellPrinterHorzAlign.Center
                    End Select

                    Select Case objHeaderCell.AlignVertical
                        Case AlignVertical.Top
                            cell.VertAlign = CellPrinterVertAlign.Top
                        Case AlignVertical.Bottom
                            cell.VertAlign = CellPrinterVertAlign.Bottom
                        Case Else
                            cell.VertAlign = CellPrinterVertAlign.Center
                    End Select

                    Dim lBorder As BorderLine
                    lBorder = objHeaderCell.GetBorder(Borders.Left)
                    ' An unset border prints thin, solid and silver. A set border prints at
                    ' FatLineWidth with the sheet's mapped style and colour. The same rule is
                    ' repeated for each side of every cell kind below.
                    If lBorder.IsLineStyleNone Then
                        cell.BorderLeft = New CellPrinterBorderLine(m_thinLineWidth, CellPrinterBorderLineStyle.Solid, convColor(Color.Silver))
                    Else
                        cell.BorderLeft = New CellPrinterBorderLine(m_fatLineWidth, Me.convLineStyle(lBorder.LineStyle), convColor(lBorder.Color))
                    End If


                    lBorder = objHeaderCell.GetBorder(Borders.Right)
                    If lBorder.IsLineStyleNone Then
                        cell.BorderRight = New CellPrinterBorderLine(m_thinLineWidth, CellPrinterBorderLineStyle.Solid, convColor(Color.Silver))
                    Else
                        cell.BorderRight = New CellPrinterBorderLine(m_fatLineWidth, convLineStyle(lBorder.LineStyle), convColor(lBorder.Color))
                    End If

                    lBorder = objHeaderCell.GetBorder(Borders.Top)
                    If lBorder.IsLineStyleNone Then
                        cell.BorderTop = New CellPrinterBorderLine(m_thinLineWidth, CellPrinterBorderLineStyle.Solid, convColor(Color.Silver))
                    Else
                        cell.BorderTop = New CellPrinterBorderLine(m_fatLineWidth, convLineStyle(lBorder.LineStyle), convColor(lBorder.Color))
                    End If

                    lBorder = objHeaderCell.GetBorder(Borders.Bottom)
                    If lBorder.IsLineStyleNone Then
                        cell.BorderBottom = New CellPrinterBorderLine(m_thinLineWidth, CellPrinterBorderLineStyle.Solid, convColor(Color.Silver))
                    Else
                        cell.BorderBottom = New CellPrinterBorderLine(m_fatLineWidth, convLineStyle(lBorder.LineStyle), convColor(lBorder.Color))
                    End If

                    If bMerge Then
                        ' A merged cell's range is moved from sheet to printer columns by the gap
                        ' between c and iColumnIndex. For example, a corner block over columns 0
                        ' to 1 met at c = 0 with iColumnIndex = 0 spans printer columns 0 to 1.
                        cell.Range = New CellPrinterRange(New CellPrinterCellPosition(rgnMerge.LeftColumn - c + iColumnIndex, rgnMerge.TopRow - r + iRowIndex), New CellPrinterCellPosition(rgnMerge.RightColumn - c + iColumnIndex, rgnMerge.BottomRow - r + iRowIndex))
                    Else
                        cell.Range = New CellPrinterRange(New CellPrinterCellPosition(iColumnIndex, iRowIndex), New CellPrinterCellPosition(iColumnIndex, iRowIndex))
                    End If
                    ' Backgrounds are filled only in colour mode, the same mode in which convColor
                    ' keeps back colours instead of turning them black.
                    If Me.m_colorPrint Then
                        cell.FillBackground = True
                    Else
                        cell.FillBackground = False
                    End If

                    Cells.Add(cell)

' Skipped merged cells land here and still advance iColumnIndex.
NEXT_COL:

                    iColumnIndex = iColumnIndex + 1
                Next c
            End If

            ' Column-header cells start at printer column iColumnSpan. They advance only for
            ' visible sheet columns.
            If Me.m_printColumnHeader Then
                iColumnIndex = 0
                ' 列にヘッダーテキストを設定
                For c = 0 To m_sheet.MaxColumns - 1
                    If m_sheet.Columns(c).Hidden = False Then
                        'セルの生成
                        cell = New CellPrinterCell
                        bMerge = False
                        rgnMerge = Nothing
                        Dim idx As Integer
                        ' Uses the trimmed blocks from above, so a block never spans a hidden
                        ' column and the column offset below stays valid.
                        For idx = 0 To l.Count - 1
                            If r >= l.Item(idx).TopRow AndAlso r <= l.Item(idx).BottomRow Then
                                If c >= l.Item(idx).LeftColumn AndAlso c <= l.Item(idx).RightColumn Then
                                    '結合セル領域に含まれているか確認
                                    bMerge = True
                                    rgnMerge = l.Item(idx)
                                    ' Same first-cell-only rule as the corner, tracked in
                                    ' objMergeList across all header rows.
                                    If objMergeList.Contains(idx) Then
                                        GoTo NEXT_HEADER
                                    End If
                                    objMergeList.Add(idx)
                                    Exit For
                                End If
                            End If
                        Next

                        '結合しているセル領域のセル情報を取得する
                        objHeader = m_sheet.ColumnHeaders(c, r)

                        'セルにセルの情報を設定していく
                        cell.Text = objHeader.Caption
                        cell.Font = convFont(objHeader.Font)
                        cell.ForeColor = convColor(objHeader.ForeColor)
                        cell.BackColor = convColor(objHeader.BackColor)

                        cell.Margin = New CellPrinterCellMargin(m_cellMarginHorz, m_cellMarginVert, m_cellMarginHorz, m_cellMarginVert)
                        Select Case objHeader.AlignHorizontal
                            Case AlignHorizontal.Left
                                cell.HorzAlign = CellPrinterHorzAlign.Left
                            Case AlignHorizontal.Right
                                cell.HorzAlign = CellPrinterHorzAlign.Right
                            Case Else
                                cell.HorzAlign = CellPrinterHorzAlign.Center
                        End Select
                        Select Case objHeader.AlignVertical
                            Case AlignVertical.Top
                                cell.VertAlign = CellPrinterVertAlign.Top
                            Case AlignVertical.Bottom
                                cell.VertAlign = CellPrinterVertAlign.Bottom
                            Case Else
                                cell.VertAlign = CellPrinterVertAlign.Center
                        End Select

                        Dim lBorder As BorderLine
                        lBorder = objHeader.GetBorder(Borders.Left)
                        If lBorder.IsLineStyleNone Then
                            cell.BorderLeft = New CellPrinterBorderLine(m_thinLineWidth, CellPrinterBorderLineStyle.Solid, convColor(Color.Silver))
                        Else
                            cell.BorderLeft = New CellPrinterBorderLine(m_fatLineWidth, convLineStyle(lBorder.LineStyle), convColor(lBorder.Color))
                        End If


                        lBorder = objHeader.GetBorder(Borders.Right)
                        If lBorder.IsLineStyleNone Then
                            cell.BorderRight = New CellPrinterBorderLine(m_thinLineWidth, CellPrinterBorderLineStyle.Solid, convColor(Color.Silver))
                        Else
                            cell.BorderRight = New CellPrinterBorderLine(m_fatLineWidth, convLineStyle(lBorder.LineStyle), convColor(lBorder.Color))
                        End If

                        lBorder = objHeader.GetBorder(Borders.Top)
                        If lBorder.IsLineStyleNone Then
                            cell.BorderTop = New CellPrinterBorderLine(m_thinLineWidth, CellPrinterBorderLineStyle.Solid, convColor(Color.Silver))
                        Else
                            cell.BorderTop = New CellPrinterBorderLine(m_fatLineWidth, convLineStyle(lBorder.LineStyle), convColor(lBorder.Color))
                        End If

                        lBorder = objHeader.GetBorder(Borders.Bottom)
                        If lBorder.IsLineStyleNone Then
                            cell.BorderBottom = New CellPrinterBorderLine(m_thinLineWidth, CellPrinterBorderLineStyle.Solid, convColor(Color.Silver))
                        Else
                            cell.BorderBottom = New CellPrinterBorderLine(m_fatLineWidth, convLineStyle(lBorder.LineStyle), convColor(lBorder.Color))
                        End If

                        'セルの設定範囲を設定します。
                        'この時、結合していれば、終端位置を結合しているため位置を
                        'ずらします。
                        If bMerge Then
                            ' Worked example: with one corner column (iColumnSpan = 1) and column
                            ' 1 hidden, a block over sheet columns 2 to 3 is met at c = 2 with
                            ' iColumnIndex = 1. It maps to printer columns 2 + 1 - 2 + 1 = 2
                            ' through 3 + 1 - 2 + 1 = 3. Rows need no further shift because
                            ' iRowIndex equals r.
                            cell.Range = New CellPrinterRange(New CellPrinterCellPosition(rgnMerge.LeftColumn + iColumnSpan - c + iColumnIndex, rgnMerge.TopRow - r + iRowIndex), New CellPrinterCellPosition(rgnMerge.RightColumn + iColumnSpan - c + iColumnIndex, rgnMerge.BottomRow - r + iRowIndex))
                        Else
                            ' An unmerged header cell takes one printer cell to the right of the
                            ' corner columns.
                            cell.Range = New CellPrinterRange(New CellPrinterCellPosition(iColumnIndex + iColumnSpan, iRowIndex), New CellPrinterCellPosition(iColumnIndex + iColumnSpan, iRowIndex))
                        End If
                        If Me.m_colorPrint Then
                            cell.FillBackground = True
                        Else
                            cell.FillBackground = False
                        End If

                        Cells.Add(cell)

NEXT_HEADER:

                        ' Advances only inside the visibility check, so hidden columns take no
                        ' printer column.
                        iColumnIndex = iColumnIndex + 1
                    End If
                Next c
            End If
            ' Counts every header row, with no hidden-row check, whether or not any cell was
            ' emitted for it.
            iRowIndex = iRowIndex + 1
        Next r


        'オリジナルから拝借したブロックの取得
        Dim obj() As Range
        ' Merge blocks of the data area, in sheet coordinates.
        obj = m_sheet.GetBlocks(BlocksType.Cells)


        ' 表示されている列のみで結合範囲を作り直す
        Dim objNewMergeList As New List(Of Range)
        Dim icount As Integer
        Dim irow As Integer
        ' Each block is cut at its first hidden column and then at its first hidden row, both in
        ' the same way as the column headers. A block whose left column or top row is hidden
        ' disappears, and its remaining cells print unmerged.
        For icount = 0 To obj.Length - 1
            iLeft = obj(icount).LeftColumn
            iRight = obj(icount).RightColumn

            iMergeTop = obj(icount).TopRow
            iMergeBottom = obj(icount).BottomRow

            For iCol = obj(icount).LeftColumn To obj(icount).RightColumn
                If m_sheet.Columns(iCol).Hidden Then
                    ' 非表示の列があれば結合をカット
                    iLeft = -1
                    iRight = -1
                    If obj(icount).LeftColumn <= iCol - 1 Then
                        iLeft = obj(icount).LeftColumn
                        iRight = iCol - 1
                    End If
                    Exit For
                End If
            Next

            ' 非表示の行があれば結合をカット
            For irow = obj(icount).TopRow To obj(icount).BottomRow
                ' Example: a block over rows 4 to 7 with row 6 hidden keeps rows 4 to 5. With row
                ' 4 hidden, the block is dropped.
                If m_sheet.Rows(irow).Hidden Then
                    iMergeTop = -1
                    iMergeBottom = -1
                    If obj(icount).TopRow <= irow - 1 Then
                        iMergeTop = obj(icount).TopRow
                        iMergeBottom = irow - 1
                    End If
                    Exit For
                End If
            Next

            ' A block is kept only if both its column cut and its row cut leave something.
            If iLeft > -1 AndAlso iRight > -1 AndAlso iMergeTop > -1 AndAlso iMergeBottom > -1 Then
                objNewMergeList.Add(New Range(iLeft, iMergeTop, iRight, iMergeBottom))
            End If
        Next

        'ヘッダーのブロック一覧
        Dim objRowRange() As Range
        ' Row-header merge blocks. Only hidden rows are checked for these.
        objRowRange = m_sheet.RowHeaders.GetMergeBlocks

        ' 表示されている行のみで結合範囲を作り直す
        Dim objNewMergeListRow As New List(Of Range)
        For irow = 0 To objRowRange.Length - 1
            iLeft = objRowRange(irow).LeftColumn
            iRight = objRowRange(irow).RightColumn
            iMergeTop = objRowRange(irow).TopRow
            iMergeBottom = objRowRange(irow).BottomRow

            ' 非表示の行があれば結合をカット
            For iCol = objRowRange(irow).TopRow To objRowRange(irow).BottomRow
                ' The loop variable walks rows here despite its name. The cut works as it does for
                ' data blocks.
                If m_sheet.Rows(iCol).Hidden Then
                    iMergeTop = -1
                    iMergeBottom = -1
                    If objRowRange(irow).TopRow <= iCol - 1 Then
                        iMergeTop = objRowRange(irow).TopRow
                        iMergeBottom = iCol - 1
                    End If
                    Exit For
                End If
            Next
            If iLeft > -1 AndAlso iRight > -1 AndAlso iMergeTop > -1 AndAlso iMergeBottom > -1 Then
                objNewMergeListRow.Add(New Range(iLeft, iMergeTop, iRight, iMergeBottom))
            End If
        Next
        ' Printer row counting restarts for the body; iRowSpan places it below the header rows.
        iRowIndex = 0


        ' Fresh first-cell-only trackers, one for row-header blocks and one for data blocks, each
        ' living across all body rows.
        Dim objMergeListRow As New List(Of Integer)
        Dim objMergeListCell As New List(Of Integer)

        ' One pass per sheet row. A hidden row emits nothing and does not advance iRowIndex.
        For r = 0 To m_sheet.MaxRows - 1

            If m_sheet.Rows(r).Hidden = False Then

                ' Row-header cells start at printer column 0, ahead of the data columns.
                If Me.m_printRowHeader Then
                    iColumnIndex = 0
                    '行にヘッダーテキストを設定
                    For c = 0 To m_sheet.RowHeaders.MaxColumns - 1
                        'セルの生成
                        cell = New CellPrinterCell
                        bMerge = False
                        rgnMerge = Nothing
                        Dim idx As Integer
                        ' Looks up the trimmed row-header blocks. A repeat cell of a block already
                        ' emitted jumps to NEXT_ROW, which still advances iColumnIndex.
                        For idx = 0 To objNewMergeListRow.Count - 1
                            If r >= objNewMergeListRow.Item(idx).TopRow AndAlso r <= objNewMergeListRow.Item(idx).BottomRow Then
                                If c >= objNewMergeListRow.Item(idx).LeftColumn AndAlso c <= objNewMergeListRow.Item(idx).RightColumn Then
                                    bMerge = True
                                    rgnMerge = objNewMergeListRow.Item(idx)
                                    If objMergeListRow.Contains(idx) Then
                                        GoTo NEXT_ROW
                                    End If
                                    objMergeListRow.Add(idx)
                                    Exit For
                                End If
                            End If
                        Next

                        'セル情報を取得
                        objHeader = m_sheet.RowHeaders(c, r)

                        'セルにセルの情報を設定していく
                        cell.Text = objHeader.Caption
                        ' A blank or missing caption prints the 1-based sheet row number, counted
                        ' before hidden rows are removed. For example, sheet row 3 prints "4" even
                        ' when an earlier row is hidden.
                        If cell.Text Is Nothing OrElse cell.Text.Trim.Length = 0 Then
                            cell.Text = (r + 1).ToString
                        End If
                        cell.Font = convFont(objHeader.Font)
                        cell.ForeColor = convColor(objHeader.ForeColor)
                        cell.BackColor = convColor(objHeader.BackColor)

                        cell.Margin = New CellPrinterCellMargin(m_cellMarginHorz, m_cellMarginVert, m_cellMarginHorz, m_cellMarginVert)
                        Select Case objHeader.AlignHorizontal
                            Case AlignHorizontal.Left
                                cell.HorzAlign = CellPrinterHorzAlign.Left
                            Case AlignHorizontal.Right
                                cell.HorzAlign = CellPrinterHorzAlign.Right
                            Case Else
                                cell.HorzAlign = CellPrinterHorzAlign.Center
                        End Select
                        Select Case objHeader.AlignVertical
                            Case AlignVertical.Top
                                cell.VertAlign = CellPrinterVertAlign.Top
                            Case AlignVertical.Bottom
                                cell.VertAlign = CellPrinterVertAlign.Bottom
                            Case Else
                                cell.VertAlign = CellPrinterVertAlign.Center
                        End Select

                        Dim lBorder As BorderLine
                        lBorder = objHeader.GetBorder(Borders.Left)
                        If lBorder.IsLineStyleNone Then
                            cell.BorderLeft = New CellPrinterBorderLine(m_thinLineWidth, CellPrinterBorderLineStyle.Solid, convColor(Color.Silver))
                        Else
                            cell.BorderLeft = New CellPrinterBorderLine(m_fatLineWidth, convLineStyle(lBorder.LineStyle), convColor(lBorder.Color))
                        End If


                        lBorder = objHeader.GetBorder(Borders.Right)
                        If lBorder.IsLineStyleNone Then
                            cell.BorderRight = New CellPrinterBorderLine(m_thinLineWidth, CellPrinterBorderLineStyle.Solid, convColor(Color.Silver))
                        Else
                            cell.BorderRight = New CellPrinterBorderLine(m_fatLineWidth, convLineStyle(lBorder.LineStyle), convColor(lBorder.Color))
                        End If

                        lBorder = objHeader.GetBorder(Borders.Top)
                        If lBorder.IsLineStyleNone Then
                            cell.BorderTop = New CellPrinterBorderLine(m_thinLineWidth, CellPrinterBorderLineStyle.Solid, convColor(Color.Silver))
                        Else
                            cell.BorderTop = New CellPrinterBorderLine(m_fatLineWidth, convLineStyle(lBorder.LineStyle), convColor(lBorder.Color))
                        End If

                        lBorder = objHeader.GetBorder(Borders.Bottom)
                        If lBorder.IsLineStyleNone Then
                            cell.BorderBottom = New CellPrinterBorderLine(m_thinLineWidth, CellPrinterBorderLineStyle.Solid, convColor(Color.Silver))
                        Else
                            cell.BorderBottom = New CellPrinterBorderLine(m_fatLineWidth, convLineStyle(lBorder.LineStyle), convColor(lBorder.Color))
                        End If

                        'セルの設定範囲を設定します。
                        If bMerge Then
                            ' Row-header blocks shift rows by iRowSpan and by the gap between r
                            ' and iRowIndex. Example: with two header rows and row 1 hidden, a
                            ' block over rows 2 to 3 is met at r = 2 with iRowIndex = 1. It maps
                            ' to printer rows 2 + 2 - 2 + 1 = 3 through 4.
                            cell.Range = New CellPrinterRange(New CellPrinterCellPosition(rgnMerge.LeftColumn - c + iColumnIndex, rgnMerge.TopRow + iRowSpan - r + iRowIndex), New CellPrinterCellPosition(rgnMerge.RightColumn - c + iColumnIndex, rgnMerge.BottomRow + iRowSpan - r + iRowIndex))
                        Else
                            ' An unmerged row-header cell goes at its compacted row, below the
                            ' header rows.
                            cell.Range = New CellPrinterRange(New CellPrinterCellPosition(iColumnIndex, iRowIndex + iRowSpan), New CellPrinterCellPosition(iColumnIndex, iRowIndex + iRowSpan))
                        End If
                        If Me.m_colorPrint Then
                            cell.FillBackground = True
                        Else
                            cell.FillBackground = False
                        End If
                        Cells.Add(cell)

NEXT_ROW:

                        iColumnIndex = iColumnIndex + 1
                    Next c

                End If

                ' Data column counting restarts at 0; each cell is placed after iColumnSpan.
                iColumnIndex = 0
                'セルの値を設定します
                For c = 0 To m_sheet.MaxColumns - 1
                    If m_sheet.Columns(c).Hidden = False Then
                        ' Read before the merge check, so a skipped merged cell still fetches its
                        ' sheet cell.
                        Dim e As Cell = m_sheet(c, r)
                        'セルの生成
                        bMerge = False
                        rgnMerge = Nothing
                        Dim idx As Integer
                        ' Uses the trimmed data blocks, with the same first-cell-only tracking
                        ' kept in objMergeListCell.
                        For idx = 0 To objNewMergeList.Count - 1
                            If r >= objNewMergeList.Item(idx).TopRow AndAlso r <= objNewMergeList.Item(idx).BottomRow Then
                                If c >= objNewMergeList.Item(idx).LeftColumn AndAlso c <= objNewMergeList.Item(idx).RightColumn Then
                                    bMerge = True
                                    rgnMerge = objNewMergeList.Item(idx)
                                    If objMergeListCell.Contains(idx) Then
                                        GoTo NEXT_CELL
                                    End If

                                    objMergeListCell.Add(idx)
                                    Exit For
                                End If
                            End If
                        Next
                        ' Data cells are MyCell instances built from the sheet cell. The text
                        ' comes from CellUtil.GetCaption for the position, not from the cell
                        ' object.
                        cell = New MyCell(e, Me.m_colorPrint)
                        cell.Text = CellUtil.GetCaption(Me.m_sheet, New Position(c, r))
                        cell.Font = convFont(e.Font)
                        cell.ForeColor = convColor(e.ForeColor)
                        cell.BackColor = convColor(e.BackColor)

                        cell.Margin = New CellPrinterCellMargin(m_cellMarginHorz, m_cellMarginVert, m_cellMarginHorz, m_cellMarginVert)
                        ' 改行コードのみか？
                        If m_newLineCodeOnly Then
                            ' MultiLine is off for every data cell in this mode.
                            cell.MultiLine = False
                        Else
                            cell.MultiLine = CellUtil.IsMultiLine(Me.m_sheet, New Position(c, r))
                        End If
                        ' NoClip is only ever switched on here; it is never set to False.
                        If Me.m_noClip Then
                            cell.NoClip = True
                        End If
                        ' Pattern colour and style are copied only when the style's integer value
                        ' is not -1. convPattern's BackwardDiagonal fallback covers any style it
                        ' does not list.
                        If CInt(e.PatternStyle) <> -1 Then


                            cell.PatternColor = convColor(e.PatternColor)
                            cell.PatternStyle = convPattern(e.PatternStyle)

                        End If
                        '水平に表示
                        Select Case CellUtil.GetAlignHorizontal(Me.m_sheet, New Position(c, r))
                            Case AlignHorizontal.Center
                                cell.HorzAlign = CellPrinterHorzAlign.Center
                            Case AlignHorizontal.Right
                                cell.HorzAlign = CellPrinterHorzAlign.Right
                            ' Horizontal alignment comes from CellUtil for the position, and
                            ' vertical alignment from the cell itself. Unlisted horizontal values
                            ' print left-aligned, unlike the centred default of header cells.
                            Case Else
                                cell.HorzAlign = CellPrinterHorzAlign.Left
                        End Select
                        Select Case e.AlignVertical
                            Case AlignVertical.Top
                                cell.VertAlign = CellPrinterVertAlign.Top
                            Case AlignVertical.Bottom
                                cell.VertAlign = CellPrinterVertAlign.Bottom
                            Case Else
                                cell.VertAlign = CellPrinterVertAlign.Center
                        End Select

                        Dim lBorder As BorderLine
                        lBorder = e.GetBorder(Borders.Left)
                        ' Same border rule as the headers: sheet borders print at FatLineWidth,
                        ' and unset sides print thin and silver.
                        If lBorder.IsLineStyleNone Then
                            cell.BorderLeft = New CellPrinterBorderLine(m_thinLineWidth, CellPrinterBorderLineStyle.Solid, convColor(Color.Silver))
                        Else
                            cell.BorderLeft = New CellPrinterBorderLine(m_fatLineWidth, convLineStyle(lBorder.LineStyle), convColor(lBorder.Color))
                        End If


                        lBorder = e.GetBorder(Borders.Right)
                        If lBorder.IsLineStyleNone Then
                            cell.BorderRight = New CellPrinterBorderLine(m_thinLineWidth, CellPrinterBorderLineStyle.Solid, convColor(Color.Silver))
                        Else
                            cell.BorderRight = New CellPrinterBorderLine(m_fatLineWidth, convLineStyle(lBorder.LineStyle), convColor(lBorder.Color))
                        End If

                        lBorder = e.GetBorder(Borders.Top)
                        If lBorder.IsLineStyleNone Then
                            cell.BorderTop = New CellPrinterBorderLine(m_thinLineWidth, CellPrinterBorderLineStyle.Solid, convColor(Color.Silver))
                        Else
                            cell.BorderTop = New CellPrinterBorderLine(m_fatLineWidth, convLineStyle(lBorder.LineStyle), convColor(lBorder.Color))
                        End If

                        lBorder = e.GetBorder(Borders.Bottom)
                        If lBorder.IsLineStyleNone Then
                            cell.BorderBottom = New CellPrinterBorderLine(m_thinLineWidth, CellPrinterBorderLineStyle.Solid, convColor(Color.Silver))
                        Else
                            cell.BorderBottom = New CellPrinterBorderLine(m_fatLineWidth, convLineStyle(lBorder.LineStyle), convColor(lBorder.Color))
                        End If

                        If bMerge Then
                            ' Both offsets apply to data blocks. Example: iColumnSpan = 1,
                            ' iRowSpan = 1, column 1 hidden, no hidden rows, and a block over
                            ' columns 2 to 3 and rows 5 to 6 met at c = 2, iColumnIndex = 1, r =
                            ' 5, iRowIndex = 5. This gives printer columns 2 to 3 and rows 6 to 7.
                            cell.Range = New CellPrinterRange(New CellPrinterCellPosition(rgnMerge.LeftColumn + iColumnSpan - c + iColumnIndex, rgnMerge.TopRow + iRowSpan - r + iRowIndex), New CellPrinterCellPosition(rgnMerge.RightColumn + iColumnSpan - c + iColumnIndex, rgnMerge.BottomRow + iRowSpan - r + iRowIndex))
                        Else
                            ' An unmerged data cell goes at its compacted position, after the
                            ' corner columns and below the header rows.
                            cell.Range = New CellPrinterRange(New CellPrinterCellPosition(iColumnIndex + iColumnSpan, iRowIndex + iRowSpan), New CellPrinterCellPosition(iColumnIndex + iColumnSpan, iRowIndex + iRowSpan))
                        End If
                        If Me.m_colorPrint Then
                            cell.FillBackground = True
                        Else
                            cell.FillBackground = False
                        End If

                        Cells.Add(cell)

NEXT_CELL:
                        ' Reached both after a cell is emitted and after a merged cell is skipped,
                        ' so the printer column always follows the count of visible columns.
                        iColumnIndex = iColumnIndex + 1
                    End If
                Next

                ' Only visible rows advance the printer row.
                iRowIndex = iRowIndex + 1
            End If

        Next

        'ヘッダーの設定
        Me.FixedRowIndex = m_sheet.ColumnHeaders.MaxRows - 1
    End Sub
#End Region

#Region "オーバーライド"
    ''' <summary>
    ''' 印刷を開始するときに発生します。 
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
        ' The base begin-print runs first. The clearing and rebuild that follow keep a second
        ' print from appending to the first run's headers, footers and cells.
        MyBase.OnBeginPrint(e)

        '現在のヘッダ、フッダ、行、列大きさをクリアします。
        m_headers.Clear()
        m_footers.Clear()
        m_cells.Clear()
        ' Only converted fonts live in the cache, so sheet fonts and property fonts are never
        ' disposed here. Emptying the cache before build means it refills with fonts for the
        ' current zoom settings.
        For Each convertedFont As Font In m_convFonts.Values
            convertedFont.Dispose()
        Next
        m_convFonts.Clear()

        'ヘッダ、フッダ、行列の大きさを設定します。
        build()
    End Sub

    ''' <summary>
    ''' 印刷されるページを示すのに、印刷中に発生します。 
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' Pagination and drawing are left entirely to the base class.
        MyBase.OnPrintPage(e)

    End Sub
#End Region

    ''' <summary>
    ''' イニシャルの処理
    ''' </summary>
    ''' <param name="g"></param>
    ''' <param name="marginBound"></param>
    ''' <param name="pageBound"></param>
    ''' <param name="ps"></param>
    ''' <remarks></remarks>
    Public Sub DrawFirstPage(ByVal g As Graphics, ByVal marginBound As Rectangle, ByVal pageBound As Rectangle, ByVal ps As System.Drawing.Printing.PageSettings)
        ' Calls the begin, page and end handlers directly on the caller's Graphics, so build runs
        ' inside OnBeginPrint just as it does in a normal print.
        Dim peAfterStartEventArgs As New System.Drawing.Printing.PrintEventArgs
        Me.OnBeginPrint(peAfterStartEventArgs)
        '--------------------------------------------------------------------------------------
        Dim peEventArgs As New System.Drawing.Printing.PrintPageEventArgs(g, marginBound, pageBound, ps)
        ' OnPrintPage is called only once, so only one page is drawn whatever the base sets in
        ' HasMorePages.
        Me.OnPrintPage(peEventArgs)
        '--------------------------------------------------------------------------------------
        Dim peAfterEndEventArgs As New System.Drawing.Printing.PrintEventArgs
        ' The end handler gets its own fresh arguments; no event args are shared between the three
        ' calls.
        Me.OnEndPrint(peAfterEndEventArgs)
    End Sub

    Public Sub New(ByVal s As Sheet)
        MyBase.New()
        ' The sheet is stored without a check. build and autoCreateBaseGrid read it later, so a
        ' Nothing sheet fails only when printing starts.
        m_sheet = s
        ' The title gets an 18 point font here, while the page-number font defaults to 10 point.
        ' Both are still scaled by convFont, and replacing Title through its property replaces
        ' this font.
        m_title.Font = New Font("ＭＳ 明朝", 18, FontStyle.Regular, GraphicsUnit.Point)
    End Sub
End Class
