Imports System.Data.OleDb
Imports TELVOTOR.LanriVik.Control
Imports GrapeCity.Win.ElTabelleSheet
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Common.ApplicationInfomationTool
Imports C1.Win.C1Ribbon
Imports C1.Win.C1Command
Imports NC2IO
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports TELVOTOR.Printing
Imports GrapeCity.Win.ElTabelleSheet.AxInterop.FPSpreadADO
Imports TELVOTOR.LanriVik.Common.ElTabelleTool

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' Because each control field is declared WithEvents, a method anywhere in MainForm can attach
    ''' to its events with a Handles clause naming the field. Assigning a different control to the
    ''' field moves those handlers to the new instance, and assigning Nothing detaches them, so a
    ''' control replaced at run time keeps its handlers only if it is stored through this field.
    ''' </summary>
    Friend WithEvents btn_メモリ柱状_上部切替 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_メモリ鋼管_上部切替 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A ToolStripMenuItem raises Click when the user chooses it from its menu, so a handler for
    ''' this item runs on selection, not when the menu merely opens.
    ''' </summary>
    Friend WithEvents mnu_杭一覧_元CSVファイル生成 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tol_新タッチパネル As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_新タッチパネル_表示 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_新タッチパネル_DB保存 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_新タッチパネル_クリア As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_新タッチパネル_並べ替え As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_新タッチパネル_読込先 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_新タッチパネル_カード情報 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_新タッチパネル_エラー一覧 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_新タッチパネル_フォーマット As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_新タッチパネル_上部切替 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The class is Partial and these fields are Friend, so every part of MainForm and any other
    ''' code in the same assembly can read or replace these controls directly. A Handles clause
    ''' refers to a control by its field name, so renaming a field such as TabPage1 or SuperPanel1
    ''' means changing each clause that names it.
    ''' </summary>
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents SuperPanel1 As TELVOTOR.LanriVik.Control.SuperPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' NumericUpDown1 holds its value as a Decimal in Value, bounded by Minimum and Maximum.
    ''' Setting Value outside that range raises ArgumentOutOfRangeException, so code that assigns it
    ''' must keep the number within the bounds first.
    ''' </summary>
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' NumberTextBox is written without a namespace and resolves through the file's Imports. If two
    ''' imported namespaces both defined a type of that name, this declaration would stop compiling
    ''' as ambiguous, so adding an Imports line can break it.
    ''' </summary>
    Friend WithEvents NumberTextBox2 As NumberTextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents NumberTextBox3 As NumberTextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents SuperTextBox1 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents SuperLabel1 As TELVOTOR.LanriVik.Control.SuperLabel
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents SuperTextBox2 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents SuperComboBox1 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents SuperTextBox3 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents SuperTextBox4 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents DateTextBox1 As TELVOTOR.LanriVik.Control.DateTextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents DateTextBox2 As TELVOTOR.LanriVik.Control.DateTextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Sheet1 and Sheet2 are separate GrapeCity ElTabelleSheet instances, each holding its own
    ''' cells and selection, so a change made through one field is not reflected in the other.
    ''' </summary>
    Friend WithEvents Sheet1 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents SuperLabel17 As TELVOTOR.LanriVik.Control.SuperLabel
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SuperPanel2 As TELVOTOR.LanriVik.Control.SuperPanel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents Sheet2 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents SuperLabel18 As TELVOTOR.LanriVik.Control.SuperLabel
    Friend WithEvents SuperPanel3 As TELVOTOR.LanriVik.Control.SuperPanel
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The btn_機種M_ buttons, like the other ToolStripButton fields, each raise their own Click
    ''' event. Any ordering between the actions they trigger, such as between 保存 and クリア, has to be
    ''' kept by their handlers, not by the buttons.
    ''' </summary>
    Friend WithEvents btn_機種M_保存 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_機種M_クリア As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_機種M_コピー As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_機種M_貼り付け As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_機種M_行追加 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_機種M_行挿入 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_機種M_行削除 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The cbo_…_機種名 combo boxes under the prefixes 現場検索, 新タッチパネル, 杭一覧, CF柱状, CF鋼管, メモリ柱状 and メモリ鋼管
    ''' are distinct controls. Filling or selecting in one leaves the others unchanged, so each must
    ''' be loaded and read on its own.
    ''' </summary>
    Friend WithEvents cbo_現場検索_機種名 As TELVOTOR.LanriVik.Control.SuperComboBox
    ''' <summary>
    ''' Label106 through Label112 and Button26 use the short type names Label and Button rather than
    ''' the qualified System.Windows.Forms names used above. They compile only while a namespace
    ''' supplying those names is in scope for this file.
    ''' </summary>
    Friend WithEvents Label106 As Label
    Friend WithEvents Label108 As Label
    Friend WithEvents cbo_新タッチパネル_機種名 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents cbo_杭一覧_機種名 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents Label107 As Label
    Friend WithEvents Label109 As Label
    Friend WithEvents cbo_CF柱状_機種名 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents Label110 As Label
    Friend WithEvents cbo_CF鋼管_機種名 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents Label111 As Label
    Friend WithEvents cbo_メモリ柱状_機種名 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents Label112 As Label
    Friend WithEvents cbo_メモリ鋼管_機種名 As TELVOTOR.LanriVik.Control.SuperComboBox
    ''' <summary>
    ''' Button26 is the last control field before the ribbon toolbars. Like the other WithEvents
    ''' fields it is Nothing until a control is assigned, so a handler or method that reads it
    ''' before assignment gets a NullReferenceException.
    ''' </summary>
    Friend WithEvents Button26 As Button
    ''' <summary>
    ''' RibbonBottomToolBar and RibbonTopToolBar resolve through Imports C1.Win.C1Ribbon.
    ''' </summary>
    Friend WithEvents RibbonBottomToolBar1 As RibbonBottomToolBar
    Friend WithEvents RibbonTopToolBar1 As RibbonTopToolBar

    ''' <summary>
    ''' As a Const this marker is fixed at compile time. Code that tests a row for the changed mark
    ''' must compare against this name rather than a literal "*", so the two cannot drift apart if
    ''' the marker changes.
    ''' </summary>
    Private Const ChangedRowMark As String = "*"

    ''' <summary>
    ''' Focus管理用
    ''' </summary>
    ''' <remarks></remarks>
    Private m_focusManager As FocusManager

    ''' <summary>
    ''' 上部の高さを記録
    ''' </summary>
    ''' <remarks></remarks>
    Private m_fieldSearchUpperHeight, m_pilesListUpperHeight As Integer

    ''' <summary>
    ''' 上部の高さを記録　柱状
    ''' </summary>
    ''' <remarks></remarks>
    Private m_cfColumnarUpperHeight, m_cfSteelUpperHeight, m_rs232ColumnarUpperHeight, m_rs232SteelUpperHeight As Integer

#Region "プロパティ"

#End Region

#Region " 定数"

    ''' <summary>
    ''' A Public Const is copied into every assembly that uses it when that assembly is compiled, so
    ''' a change here reaches other assemblies only after they are rebuilt. The value includes its
    ''' leading dot, which is the form Path.GetExtension returns, so append it to a bare file name
    ''' without adding another dot.
    ''' </summary>
    Public Const FileExtensionEMDAT As String = ".emdat"


#End Region

#Region "各種フォーム"

#End Region

#Region "型"

#End Region

End Class
