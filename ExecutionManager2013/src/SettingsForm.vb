' Declares the control fields and private state of the designer-generated SettingsForm, a Windows
' Forms settings dialog built from a DB settings tab, check boxes, buttons, labels, two
' OpenFileDialogs, and SuperTextBox and SuperComboBox controls from the imported library. Every
' control field is declared WithEvents, so Handles clauses in the class can bind to that control's
' events. The private arrays and Boolean flags have no initializers, so they begin as Nothing and
' False.
Imports TELVOTOR.LanriVik

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SettingsForm

    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tab_DB設定 As System.Windows.Forms.TabPage
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents chk_起動時にリストアップ As System.Windows.Forms.CheckBox
    Friend WithEvents grp_外観 As System.Windows.Forms.GroupBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cbo_リボンテーマ As System.Windows.Forms.ComboBox
    Friend WithEvents btn_SQLite_Datasource As System.Windows.Forms.Button
    ''' <summary>
    ''' This field is typed by its fully qualified name, so it does not rely on the Imports line
    ''' above.
    ''' </summary>
    Friend WithEvents txt_SQLite_Datasource As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents ofd_FB_Database As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ofd_SQLite_Datasource As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btn_共有設定_ファイルの場所を開く As System.Windows.Forms.Button
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents btn_共有設定_初期化 As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents chk_杭一覧_目標設定 As System.Windows.Forms.CheckBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents chk_杭一覧_セメント比重編集 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_破損データの補正 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_その他_読込時エラー無視 As System.Windows.Forms.CheckBox
    Friend WithEvents cbo_杭一覧_断面積_小数点桁数 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents cbo_杭一覧_断面積_小数点処理 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents lbl_着底範囲 As System.Windows.Forms.Label
    Friend WithEvents cbo_杭一覧_着底範囲 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents chk_杭一覧_引抜除外 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Each of these ComboBoxItem(Of Integer) arrays starts as Nothing, so any code that reads or
    ''' indexes one must run after it is assigned.
    ''' </summary>
    Private m_更新通知間隔 As ComboBoxItem(Of Integer)()
    Private m_杭一覧_深度最大種類 As ComboBoxItem(Of Integer)()
    Private m_杭一覧_着底判定範囲 As ComboBoxItem(Of Integer)()
    Private m_杭一覧_断面積_小数点桁数 As ComboBoxItem(Of Integer)()
    Private m_杭一覧_断面積_小数点処理 As ComboBoxItem(Of Integer)()
    ''' <summary>
    ''' These three flags start as False and stay False until code in the class sets them.
    ''' </summary>
    Private m_needRestart As Boolean
    Private m_needFieldReload As Boolean
    Private m_change_固化材使用量 As Boolean
End Class
