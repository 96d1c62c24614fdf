' Holds the state of a Windows Forms form for pile data, declared as one part of the partial class
' PileForm. The controls are declared WithEvents so that handlers in the class can attach to them
' with Handles clauses. The other private fields keep the loaded pile, its execution results, and
' its section, class and multilayer data. They also hold graph data sets, one cached background
' image and one update state per data kind, and flags for loading and sheet edits. No methods
' appear here, so every field starts at its default: Nothing, False or 0.
Imports System.ComponentModel
Imports System.Math
Imports EMData
Imports EMData.DataTable
Imports EMData.DataTable.ClassSetting
Imports EMData.DataTable.ExecutionData
Imports ExecutionManager2013.UTIL
Imports GrapeCity.Win.ElTabelleSheet
Imports GrapeCity.Win.ElTabelleSheet.Data
Imports GrapeCity.Win.ElTabelleSheet.ElTabelleExtension
Imports GrapeCity.Win.ElTabelleSheet.ElTabelleExtension.FormulaExtension
Imports GrapeCity.Win.ElTabelleSheet.Events
Imports TELVOTOR
Imports TELVOTOR.Diameter
Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.Settings
Imports TELVOTOR.Printing
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Common.ElTabelle
Imports TELVOTOR.LanriVik.Common.ElTabelleFormulaExtension
Imports ExecutionManager2013.Graph
Imports ExecutionManager2013.Graph.GraphParts.GraphBackground


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PileForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing until assigned; the designer pattern uses this container to track the form's
    ''' non-visual components.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents pnl_杭打設結果表 As System.Windows.Forms.Panel
    Friend WithEvents sht_階層_編集用 As GrapeCity.Win.ElTabelleSheet.Sheet
    ''' <summary>
    ''' Paired show and hide buttons for this sheet's Null display; the multilayer sheet has its own
    ''' pair.
    ''' </summary>
    Friend WithEvents btn_NullVisible As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_NullInVisible As System.Windows.Forms.ToolStripButton
    Friend WithEvents rdo_施工_柱状 As System.Windows.Forms.RadioButton
    Friend WithEvents spl_多層 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents sht_多層 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents tol_多層_データ As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_多層_データ_コピー As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_多層_NullVisible As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_多層_NullInVisible As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents pic_多層 As System.Windows.Forms.PictureBox
    Friend WithEvents tol_多層_グラフ As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbo_多層_グラフ_ズーム As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_多層_グラフ_コピー As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_多層_グラフ_出力 As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmn_多層_グラフ As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnu_多層_グラフ_コピー As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_多層_グラフ_出力 As System.Windows.Forms.ToolStripMenuItem

    '// 施工データシートの変更行を表す文字
    Private Const ChangedRowMark As String = "*"

    ''' <summary>
    ''' Callbacks held by the form for closing the window, the up and down buttons and finishing a
    ''' save; each stays Nothing until assigned.
    ''' </summary>
    Private m_closeWindowDelegate As CloseWindowDelegate
    Private m_upButtonDownDelegate As UpButtonDownDelegate
    Private m_downButtonDownDelegate As DownButtonDownDelegate
    Private m_saveDoneDelegate As SaveDoneDelegate

    ''' <summary>
    ''' The pile being shown, together with its list of execution results.
    ''' </summary>
    Private m_pile As Pile
    Private m_executionResults As List(Of ExecutionResult)

    ''' <summary>
    ''' Section data plus the class, class setting and multilayer lists that the class and
    ''' multilayer tabs read.
    ''' </summary>
    Private m_sectionData As SectionData
    Private m_classDatas As List(Of ClassData)
    Private m_classSetting As List(Of ClassSetting)
    Private m_multilayer As List(Of MultilayerData)

    ''' <summary>
    ''' Three separate graph data set types are kept side by side, each from its own Graph
    ''' namespace.
    ''' </summary>
    Private m_autooc As AutoOperationColumnar
    Private m_graphDataSetOld As Graph.Old2.GraphDataSet
    Private m_graphDataSetPiece As Graph.Piece.GraphDataSet
    Private m_graphDataSetOnlySectionData As ExecutionManager2013.Graph.OnlySectionData.GraphDataSet


    ' 指定間隔のグラフ表示用の背景バッファ
    Private m_graphBackbufferER As Image
    ''' <summary>
    ''' Same use as the buffer above, with one Image each for the section, class and multilayer
    ''' graphs.
    ''' </summary>
    Private m_graphBackbufferSection As Image
    Private m_graphBackbufferClass As Image
    Private m_graphBackbufferMultilayer As Image

    ''' <summary>
    ''' Nothing until a preview is created.
    ''' </summary>
    Private m_previewForm As PrintPreviewForm
    ''' <summary>
    ''' One update state per data kind, with the same suffixes as the four background buffers.
    ''' </summary>
    Private m_update_stateER As DataUpdateState
    Private m_update_stateSection As DataUpdateState
    Private m_update_stateClass As DataUpdateState
    Private m_update_stateMulti As DataUpdateState

    ''' <summary>
    ''' Starts at 0, the Integer default, before any row selection is stored.
    ''' </summary>
    Private m_lastSelectedRowInSheet As Integer

    ' 階層タブのグラフズーム用コンボボックスのアイテム
    Private m_items_classgraph_zoom As ComboBoxItem(Of Single)()

    ' 多層タブのグラフズーム用コンボボックスのアイテム
    Private m_items_multigraph_zoom As ComboBoxItem(Of Single)()

    ' 一度保存ボタンを押した施工データであること
    Private _need_save_check_saved As Boolean

    ' 読み込み完了フラグ
    Private m_loaded As Boolean

    ' 問題の無いセル値変更の発生を管理するフラグ
    Dim _disableSheetValueChanged As Boolean

    ' 指定間隔チェックボックスの状態を保持
    ' 指定間隔背景色の表示を開始時に変更するため
    Dim _prev指定間隔chk As Boolean
End Class
