' Starts the desktop application and holds its process-wide state. Main turns on visual styles and
' sets the thread culture through setLanguage. It then shows the splash form and checks that the
' internal database initializes and has the expected type. Only after that does it start the main
' form's message loop; a failed check opens the settings dialog instead and ends Main. App is a
' lazily created single instance that owns the license and two reusable print dialogs, while
' DataUpdateState reports changes of one flag to a callback.
Option Explicit On
Option Strict On

Imports EMData
Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Common.ElTabelle



''' <summary>
''' Each constant is an integer cast to the protocol enum, so code can name these values even where
''' the enum does not declare them.
''' </summary>
Public Class SecurityProtocolTypeExtensions
  Public Const Tls12 As System.Net.SecurityProtocolType = CType(3072, System.Net.SecurityProtocolType)
  Public Const Tls11 As System.Net.SecurityProtocolType = CType(768, System.Net.SecurityProtocolType)
  Public Const SystemDefault As System.Net.SecurityProtocolType = CType(0, System.Net.SecurityProtocolType)
End Class


Public Class DataUpdateState
  Private m_needUpdate As Boolean = False
  Private m_changeState As ChangeStateDelegate = Nothing

  Public Property NeedUpdate() As Boolean
    Get
      Return m_needUpdate
    End Get
    Set(ByVal Value As Boolean)
      ' The change is worked out before assignment so the callback fires only on a real
      ' transition; setting True twice calls it once.
      Dim isChanged As Boolean = (Value <> m_needUpdate)
      m_needUpdate = Value

      If isChanged AndAlso m_changeState IsNot Nothing Then
        m_changeState.Invoke(Me)
      End If
    End Set
  End Property

  Public Delegate Sub ChangeStateDelegate(ByVal this As DataUpdateState)

  ''' <summary>
  ''' The callback runs once here with NeedUpdate still False, so a listener can initialise from the
  ''' starting state; a Nothing callback turns off all notifications.
  ''' </summary>
  Public Sub New(ByVal changeState As ChangeStateDelegate)
    m_changeState = changeState
    If m_changeState IsNot Nothing Then
      m_changeState.Invoke(Me)
    End If
  End Sub

End Class


Public NotInheritable Class App
  Private m_license As License
  ''' <summary>印刷フォーム（全て)オブジェクト</summary>
  Private m_printDialogAll As PrintForm
  ''' <summary>印刷フォーム（データをグラフ)オブジェクト</summary>
  Private m_printDialogUnit As PrintForm

  ''' <summary>隠し機能を解放されましたか？</summary>
  Private _hiddenFunctionOpen As Boolean
  ''' <summary>仕様変更されたので、機能がロックされる</summary>
  Public Shared ReadOnly InvalidateDate As Date = New Date(1970, 1, 1)



  ''' <summary>唯一のオブジェクト</summary>
  Private Shared m_instance As App = Nothing
  ''' <summary>日本語情報ですか？</summary>
  Private Shared m_isJapanese As Boolean = True


  ''' <summary>
  ''' ライセンスオブジェクト
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public ReadOnly Property License() As License
    Get
      Return m_license
    End Get
  End Property

  ''' <summary>
  ''' インスタンスを返す。
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Shared Function GetObject() As App
    ' Created on first request and reused afterwards; the constructor reads the user setting, so
    ' that must be loadable by the first call.
    If m_instance Is Nothing Then
      m_instance = New App()
    End If
    Return m_instance
  End Function

  ''' <summary>
  ''' 二重起動チェック
  ''' </summary>
  ''' <returns>常にTrue</returns>
  ''' <remarks></remarks>
  Public Function DuplicateCheck() As Boolean
    Dim ret As Boolean = True
    Return ret
  End Function

  ''' <summary>
  ''' プリンタがあるかを確認する。
  ''' </summary>
  ''' <returns>True or False</returns>
  ''' <remarks></remarks>
  Public Function PrinterCheck() As Boolean
    ' Returns True only when at least one printer is installed; any exception while listing
    ' printers is swallowed and counts as no printer.
    Dim ret As Boolean = False
    Try
      If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count > 0 Then
        ret = True
      End If
    Catch ex As Exception
      '何が起きたメッセージを出さずに、次のメイン画面に進む
    End Try
    Return ret
  End Function


#Region "印刷ダイアログ"
  ''' <summary>
  ''' 印刷ダイアログ（全て）
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public ReadOnly Property PrintDialogAll() As PrintForm
    Get
      ' Built on first access and then reused, so later calls get the same form along with any
      ' state it keeps; PrintDialogUnit works the same way in its own open mode.
      If m_printDialogAll Is Nothing Then
        m_printDialogAll = New PrintForm(PrintForm.OpenModeT.全部)
      End If
      Return m_printDialogAll
    End Get
  End Property

  ''' <summary>
  ''' 印刷ダイアログ（データをグラフ）
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public ReadOnly Property PrintDialogUnit() As PrintForm
    Get
      If m_printDialogUnit Is Nothing Then
        m_printDialogUnit = New PrintForm(PrintForm.OpenModeT.施工データとグラフ)
      End If
      Return m_printDialogUnit
    End Get
  End Property
#End Region

  ''' <summary>
  ''' 日本語であるか否か
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Shared ReadOnly Property IsJapanese() As Boolean
    Get
      Return m_isJapanese
    End Get
  End Property

  ''' <summary>
  ''' 言語切替
  ''' </summary>
  ''' <remarks></remarks>
  Private Shared Sub setLanguage()
    ' Any culture other than exactly ja-JP switches both the UI and formatting culture of the
    ' current thread to en-us and clears m_isJapanese. Main calls this before creating any form,
    ' so every form is built under the chosen culture.
    If System.Globalization.CultureInfo.CurrentCulture.Name <> "ja-JP" Then
      System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-us")
      System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-us")
      m_isJapanese = False
      ExtMessageBox.Show("Sorry. English version is under construction!", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End If
  End Sub

  ''' <summary>
  ''' 隠し機能を解放されましたか？
  ''' </summary>
  ''' <value>T=解放 F=解放ではない</value>
  ''' <returns>なし</returns>
  ''' <remarks></remarks>
  Public Property HiddenFunctionOpen() As Boolean
    Get
      Return _hiddenFunctionOpen
    End Get
    Set(ByVal value As Boolean)
      _hiddenFunctionOpen = value
    End Set
  End Property

  ''' <summary>
  ''' 初回起動か
  ''' </summary>
  ''' <returns>なし</returns>
  ''' <remarks></remarks>
  Public Shared Function IsFirstBoot() As Boolean
    Dim ret As Boolean


    Dim ds As DataMediator = DataMediator.GetObject()
    'ファイルは存在しない、且つ DBにデータがない場所のみ初回起動
    If Not System.IO.File.Exists(UserSetting.GetObject(True).GetDefaultFilePath()) _
       AndAlso ds.GetFieldCount = 0 Then
      ret = True
    Else
      ret = False
    End If
    Return ret
  End Function


  ''' <summary>
  ''' ファイル名からMD5文字列を生成するコード
  ''' </summary>
  ''' <param name="filename">ファイル名（フルパス）</param>
  ''' <returns>組み上げられたMD5文字列</returns>
  ''' <remarks></remarks>
  Public Shared Function CreateMD5StringFromFile(ByVal filename As String) As String
    ' The result is an empty string when the file is missing or cannot be read.
    ' BinaryReader.ReadString reads one length-prefixed string from the start of the file, so the
    ' hash covers that string, not the raw file bytes.
    Dim ret As String = ""
    Try
      Using fs As New System.IO.FileStream(filename, IO.FileMode.Open)
        Using br As New System.IO.BinaryReader(fs)
          ret = TELVOTOR.LanriVik.Common.MD5.ToHexString(br.ReadString())
        End Using
      End Using
    Catch ex As Exception
    End Try
    Return ret
  End Function

  ''' <summary>
  ''' Private so that GetObject is the only way to get an App; the hidden-function flag starts from
  ''' the stored developer mode.
  ''' </summary>
  Private Sub New()
    m_license = New License()

    _hiddenFunctionOpen = UserSetting.GetObject(True).DeveloperMode

  End Sub



  'アプリケーションのメイン エントリ ポイントです。
  <STAThread()>
  Public Shared Sub Main()

    Windows.Forms.Application.VisualStyleState = System.Windows.Forms.VisualStyles.VisualStyleState.ClientAndNonClientAreasEnabled
    ''スプラッシュ画面を表示する
    Windows.Forms.Application.EnableVisualStyles()

    setLanguage()

    ' Refresh paints the splash at once, because no message loop runs yet while the database
    ' checks below block the thread.
    SplashForm.TopMost = True
    SplashForm.Show()
    SplashForm.Refresh()


    Dim r As ResMessage = ResMessage.GetObject()
    Try
      ' データベースの確認をここで行う。無ければ作る。
      Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
      ' A failed initialization, a database type other than 2013 or an exception all open the
      ' settings dialog and return from Main, so the main form never starts.
      If Not vds.InitializeInternal() Then
        ExtMessageBox.Show(r.GetMessage("DB_初期化エラー"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        App.rbtn_設定_Click()
        Exit Sub
      End If

      If DataMediator.GetObject.SysSetting.DBType <> "2013" Then
        ExtMessageBox.Show(r.GetMessage("DB_形式違い"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        App.rbtn_設定_Click()
        Exit Sub
      End If

    Catch ex As Exception
      SuperMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
      App.rbtn_設定_Click()
      Exit Sub
    End Try

    ' Application.Run blocks until the main form closes; an exception escaping the message loop is
    ' shown and Main then returns.
    Try
      ' 最後にメイン フォームを実行します。
      Windows.Forms.Application.Run(MainForm)
    Catch ex As Exception
      ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub

  ''' <summary>
  ''' Called only from Main's failure paths. It closes the splash and shows the settings modally,
  ''' then applies ribbon colours and the date-time format to MainForm and saves the user settings.
  ''' </summary>
  Private Shared Sub rbtn_設定_Click()
    'スプラッシュフォームを閉じる
    SplashForm.AskToClose()

    'オプションフォームの表示で、バックアップタブを選択する
    Dim stf As New SettingsForm()
    ' Index 6 is a fixed position in the tab control, so reordering its tabs changes which page
    ' opens here.
    stf.tbc_Main.SelectedIndex = 6
    stf.ShowDialog()

    'リボンの色を設定
    Dim us As UserSetting = UserSetting.GetObject(True)
    MainForm.RibonForm_ColorSet()
    '日付・時間表記
    MainForm.setDateTimeRep()
    us.Save(Nothing)
  End Sub

End Class
