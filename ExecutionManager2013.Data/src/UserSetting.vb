' Holds the per-user settings of the application as public fields with built-in defaults, under
' the root element UserSetting in UserSetting.xml in the user folder, through the XmlFile base.
' One shared instance comes from GetObject, which creates it on first use and can load it.
' ReplaceInstance swaps that instance, and CreateObjectForExcelAGM builds a separate, unregistered
' one. loadFromPair, the override that receives the key/value pairs, turns the SQLite path into a
' full path by expanding the |…| directory tokens and rooting relative paths against the
' executable folder. It also flags an empty path. Load then copies the path from DBSetting once
' when that flag is set, and Clone duplicates every public field through reflection.
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports TELVOTOR.Util
Imports TELVOTOR

''' <summary>
''' Sealed, so Clone only ever meets the fields declared here. Every New of this class runs all the
''' initializers below, including each ResMessage lookup and each Font allocation; clones and the
''' AGM instance pay that cost as well.
''' </summary>
Public NotInheritable Class UserSetting
    Inherits XmlFile
    Implements ICloneable

    ''' <summary>
    ''' File name passed to the base constructor together with the folder from
    ''' AppFolder.GetUserPath. GetObject later loads from the base class's GetDefaultFilePath.
    ''' </summary>
    Private Const FILENAME As String = "UserSetting.xml"
    ''' <summary>
    ''' Root element name given to the base constructor as the top node of the XML document.
    ''' </summary>
    Private Const TOP_NODE As String = "UserSetting"

    'システムの初期設定
    '--------------------------------------------------------------
    '動作設定<Operation>
    Public Enum グラフパラメータt
        時間
        深度
    End Enum
    ''' <summary>
    ''' Chooses whether graph headers show the 施工日時 with time or as the date only. グラフ_施工日時 and the
    ''' 階層 and 多層 header fields all default to 施工日のみ.
    ''' </summary>
    Public Enum グラフ施工日時t
        時間も
        施工日のみ
    End Enum
    ''' <summary>
    ''' Graph layout choice; グラフ_種類 defaults to 集約.
    ''' </summary>
    Public Enum グラフ種類t
        集約
        個別
    End Enum
    Public IgnoreVersionupFail As Boolean = False                   'バージョンアップ時のコピーを無視する为フラグをセット
    Public AutoPileNo As Boolean = False                            '杭番の自動採番を行うか
    Public PileCheckTargetEnabled As Boolean = False                '杭チェック対象抽出
    Public セメント比重_配合比_羽根枚数編集可 As Boolean = False      'セメント比重と配合比の変更可
    Public ClassDataEnabled As Boolean = True                       '深度間隔・任意データ　区間施工データ有効
    Public SectionDataEnabled As Boolean = True                     '区間施工データ　有効
    Public SectionGraph_ExecutionTab As Boolean = True              '区間施工データグラフ確認　実行タブ有効
    Public Mrc100Enabled As Boolean = False                         'MRC100対応
    Public AutoOperationColumnar As Boolean = True                  '自動運転記録　柱状設定データ保
    Public ExportEM2000 As Boolean = False                          'EM2000形式エクスポート

    Public IgnoreError As Boolean = False                           'エラーを无視する为フラグをセット
    Public SQLErrorLogWrite As Boolean = False                      'SQLエラーログ出力

    Public DeveloperMode As Boolean = False                         '开発者モード

    Public DB_commandTimeout As Integer = 120

    '起動状態<FormState>
    Public WindowState As System.Windows.Forms.FormWindowState = Windows.Forms.FormWindowState.Normal   'メインフォームの状態
    ''' <summary>
    ''' Default main form size is 915×640. Together with WindowState, these describe the main window
    ''' at start-up.
    ''' </summary>
    Public Width As Integer = 915                                   'メインフォームの幅
    Public Height As Integer = 640                                  'メインフォームの高さ

    Public SubWindowState As System.Windows.Forms.FormWindowState = Windows.Forms.FormWindowState.Normal 'サブフォームの状態
    ''' <summary>
    ''' The sub form and the CFEdit form keep separate sets with the same 800×600 defaults, so each
    ''' window remembers its own size and state.
    ''' </summary>
    Public SubWidth As Integer = 800                                'サブフォームの幅
    Public SubHeight As Integer = 600                               'サブフォームの高さ

    Public CFEditWindowState As System.Windows.Forms.FormWindowState = Windows.Forms.FormWindowState.Normal 'サブフォームの状態
    Public CFEditWidth As Integer = 800                               'サブフォームの幅
    Public CFEditHeight As Integer = 600                              'サブフォームの高さ

    '更新設定<Update>
    Public 多重起動チェック As Boolean = True                    '多重起動チェック
    Public 更新通知 As Boolean = True                                '更新通知
    ''' <summary>
    ''' Kept as text and empty until something sets it; this class never parses it.
    ''' </summary>
    Public 更新最終確認日 As String = ""                            '最終更新確認日

    ''' <summary>
    ''' The default is 30, and Load assigns 30 again after every base load, so a different value
    ''' stored in the file does not survive loading. Change Load as well if this is to become
    ''' configurable.
    ''' </summary>
    Public 更新通知間隔 As Integer = 30                             '更新通知間隔

    '通信手順<ConnectionProcedure>
    Public CurrentProfile As Integer = 0
    ''' <summary>
    ''' Default port name. It is a plain string, so any port name can be stored without checking
    ''' here.
    ''' </summary>
    Public SerialPort As String = "COM1"                            'シリアルポート

    'USB接続<USB・CF・MC>
    Public 新USBフォーマット利用 As Boolean = True
    Public 新USB読込先 As String = ""
    Public メモリカード利用 As Boolean = True
    Public メモリカードDebug As Boolean = False
    Public メモリカード読込不良補正 As Boolean = True
    Public メモリカード全て補正 As Boolean = False
    Public メモリカード補正不可データ削除 As Boolean = True

    'CFカード<CFCard>
    Public CFカード利用 As Boolean = True
    Public CF読込先 As String = ""
    Public CFSEC読込する As Boolean = True
    Public CFClass読込する As Boolean = True
    'CF新タッチパネル読込先を追加
    Public CF新タッチパネル読込先 As String = ""

    ''' <summary>
    ''' Wildcard pattern: ZL*.csv matches file names that start with ZL and end in .csv.
    ''' </summary>
    Public CFファイルパターン As String = "ZL*.csv"
    Public CFSECファイルパターン As String = "SA*.csv"
    'CFClassファイルパターン
    Public CFClassファイルパターン As String = "SA*.csv"
    Public CF機械不具合対応 As Boolean = True

    Public Emdat機械不具合対応 As Boolean = True
    '画面設定<Display>
    Public ドライブフォーマット As String = "FAT"

    Public ツールバーボタン文字 As Boolean = False
    Public VisualStyle As Boolean = True
    Public タブの概観 As Integer = &H0              '&H0 = Windows標準, &H1 = ExcelXPスタイル, &H2 = 旧Officeスタイル
    Public 文字の大きさ As Integer = &H0            '&H0 = 小, &H1 = 中, &H2 = 大
    Public IMEの制御 As Boolean = False
    Public 日時表示 As Boolean = False
    Public 杭本数警告 As Boolean = True
    Public リボン最小化 As Boolean = True

    '    通信用<ConnectionConfig>
    Public NC2IO_BaudRate As Integer = 19200                    '通信速度
    Public NC2IO_TimeoutTime As Integer = 6000                  '通信タイムアウト
    Public NC2IO_DTREnable As Boolean = True
    Public NC2IO_RTSEnable As Boolean = False
    Public NC2IO_Parity As System.IO.Ports.Parity = System.IO.Ports.Parity.Even
    Public NC2IO_StopBits As System.IO.Ports.StopBits = System.IO.Ports.StopBits.Two
    Public NC2IO_Handshake As System.IO.Ports.Handshake = System.IO.Ports.Handshake.RequestToSend
    Public NC2IO_ParityReplace As Integer = &H3F                    '通信時パリティエラーが出た場合に置き換えるバイトの設定
    Public NC2IO_ReceivedBytesThreshold As Integer = Integer.MaxValue       '何バイト受信できたかを返してくるためのバイトの設定
    Public 旧システム連携 As Boolean = True             '画面表示はするけど、システム連携しないＤＢは旧システム 09.05.19 

    'データ<Data>
    Public 指定範囲の計算 As Boolean = False                        '指定範囲の計算を有効にする
    Public 深度間隔_有効 As Boolean = False                         '深度間隔　有効
    Public 深度間隔_開始位置 As Boolean = True                      '深度間隔を開始時も記録する  v4.2対応
    Public 深度間隔_頂点表示 As Boolean = True                      '頂点を表示する
    Public 深度間隔_頂点表示閾値 As Integer = 1                      '頂点表示の閾値
    ''' <summary>
    ''' Depth interval in centimetres. 区間指定間隔 also defaults to 30 but is a separate field, so
    ''' changing one leaves the other alone.
    ''' </summary>
    Public 深度間隔 As Integer = 30                                 '深度間隔（cm）
    Public 深度間隔_対象外 As Boolean = False                       '深度間隔対象外のデータを読み込む
    Public 深度間隔_対象外_cm As Integer = 50                       '深度間隔対象外の読み込みcm数
    Public 区間指定間隔 As Integer = 30                         '区間指定間隔（cm）
    Public 深度間隔_任意データ As Boolean = False                   '深度間隔　任意データ有効
    Public 深度間隔_開始終了データ As Boolean = False                   '深度間隔　開始終了データ有効

    Public 読込_除外深度_有効 As Boolean = False
    Public 読込_除外深度_開始 As Decimal = 0
    ''' <summary>
    ''' Decimal bounds of the excluded depth range, 0 to 1.5 by default. The start is below the end,
    ''' and the enabling flag two lines above defaults to False.
    ''' </summary>
    Public 読込_除外深度_終了 As Decimal = 1.5D

    Public 杭最大値_着点 As Boolean = False                         '杭最大値を着点指定時の状態で印刷
    Public 杭最大値_着点_タイプ As Integer = 0                      '杭最大値を着点指定時のタイプ '対象外無視(0: 深度閾値超過データを無視,1:対象外数値を代入)
    Public 杭最大値_着底_範囲 As Integer = 20                       '杭最大値を着底指定範囲
    Public 杭最大値_着底_引抜除外 As Boolean = False                '杭最大値を着底指定時の引抜データを読み込まない

    Public グラデーション As Boolean = True                         'グラデーションをかける
    Public フィルタリング_深度_有効 As Boolean = False              'フィルター有効
    Public フィルタリング_深度_条件 As Decimal = 8                  '条件値（絶対値）の入力
    Public フィルタリング_深度_処理 As Integer = 0                 '0:無視,1：置換,2:削除   既定値「無視」に設定
    Public フィルタリング_深度_置換値 As Decimal = 0               '0:初期 優先順位：処理毎に上から決める
    ''' <summary>
    ''' The three filters (深度, フィード速度, 時間重複) default to priorities 2, 0 and 1. These are distinct
    ''' values, so each filter starts with its own rank.
    ''' </summary>
    Public フィルタリング_深度_優先順位 As Integer = 2

    Public フィルタリング_フィード速度_有効 As Boolean = False              'フィルター有効
    ''' <summary>
    ''' Absolute-value condition for the feed-speed filter, 1000 by default. The time-overlap filter
    ''' below defaults to a condition of 0.
    ''' </summary>
    Public フィルタリング_フィード速度_条件 As Decimal = 1000                  '条件値（絶対値）
    Public フィルタリング_フィード速度_処理 As Integer = 0                 '0:無視,1：置換,2:削除   既定値「無視」に設定
    Public フィルタリング_フィード速度_置換値 As Decimal = 0               '0:初期 優先順位：処理毎に上から決める
    Public フィルタリング_フィード速度_優先順位 As Integer = 0


    Public フィルタリング_時間重複_有効 As Boolean = False
    Public フィルタリング_時間重複_条件 As Decimal = 0
    Public フィルタリング_時間重複_処理 As Integer = 0
    Public フィルタリング_時間重複_置換値 As Decimal = 0
    Public フィルタリング_時間重複_優先順位 As Integer = 1

    Public 固化材使用量_セメント比重 As Decimal = 3.15D  'セメント比重の初期値 (t/m3)
    Public 固化材使用量_配合比 As Decimal = 0.7D         '配合比（リットル/kg）

    '    印刷<Printing>
    Public 印刷_プリンタ名 As String = ""               '使用するプリンタ名

    Public 杭一覧_号棟杭番編集可 As Boolean = True     '号棟杭番の変更を可能にする
    ''' <summary>
    ''' Evaluated on every construction through ResMessage, so default sort keys follow the resource
    ''' messages loaded at that moment. Keys with no resource default (suffix 2 or 3 here) start as
    ''' empty strings.
    ''' </summary>
    Public 並び_現場検索1 As String = ResMessage.GetObject.GetMessage("並び_現場検索1")
    Public 並び_現場検索2 As String = ""
    Public 並び_現場検索3 As String = ""
    Public 並び_杭一覧1 As String = ResMessage.GetObject.GetMessage("並び_杭一覧1")
    Public 並び_杭一覧2 As String = ResMessage.GetObject.GetMessage("並び_杭一覧2")
    Public 並び_杭一覧3 As String = ""
    Public 並び_新タッチパネル柱状1 As String = ResMessage.GetObject.GetMessage("並び_新タッチパネル柱状1")
    Public 並び_新タッチパネル柱状2 As String = ResMessage.GetObject.GetMessage("並び_新タッチパネル柱状2")
    Public 並び_新タッチパネル柱状3 As String = ResMessage.GetObject.GetMessage("並び_新タッチパネル柱状3")
    Public 並び_新タッチパネル鋼管1 As String = ResMessage.GetObject.GetMessage("並び_新タッチパネル鋼管1")
    Public 並び_新タッチパネル鋼管2 As String = ResMessage.GetObject.GetMessage("並び_新タッチパネル鋼管2")
    Public 並び_新タッチパネル鋼管3 As String = ResMessage.GetObject.GetMessage("並び_新タッチパネル鋼管3")
    Public 並び_CF柱状1 As String = ResMessage.GetObject.GetMessage("並び_CF柱状1")
    Public 並び_CF柱状2 As String = ResMessage.GetObject.GetMessage("並び_CF柱状2")
    Public 並び_CF柱状3 As String = ResMessage.GetObject.GetMessage("並び_CF柱状3")
    Public 並び_CF鋼管1 As String = ResMessage.GetObject.GetMessage("並び_CF鋼管1")
    Public 並び_CF鋼管2 As String = ResMessage.GetObject.GetMessage("並び_CF鋼管2")
    Public 並び_CF鋼管3 As String = ResMessage.GetObject.GetMessage("並び_CF鋼管3")
    Public 並び_メモリ柱状1 As String = ResMessage.GetObject.GetMessage("並び_メモリ柱状1")
    Public 並び_メモリ柱状2 As String = ResMessage.GetObject.GetMessage("並び_メモリ柱状2")
    Public 並び_メモリ柱状3 As String = ResMessage.GetObject.GetMessage("並び_メモリ柱状3")
    Public 並び_メモリ鋼管1 As String = ResMessage.GetObject.GetMessage("並び_メモリ鋼管1")
    Public 並び_メモリ鋼管2 As String = ResMessage.GetObject.GetMessage("並び_メモリ鋼管2")
    Public 並び_メモリ鋼管3 As String = ResMessage.GetObject.GetMessage("並び_メモリ鋼管3")
    ''' <summary>
    ''' One flag per 並び_ key, matched by the same screen name and suffix digit. All 24 default to
    ''' True.
    ''' </summary>
    Public 昇降_現場検索1 As Boolean = True
    Public 昇降_現場検索2 As Boolean = True
    Public 昇降_現場検索3 As Boolean = True
    Public 昇降_杭一覧1 As Boolean = True
    Public 昇降_杭一覧2 As Boolean = True
    Public 昇降_杭一覧3 As Boolean = True
    Public 昇降_新タッチパネル柱状1 As Boolean = True
    Public 昇降_新タッチパネル柱状2 As Boolean = True
    Public 昇降_新タッチパネル柱状3 As Boolean = True
    Public 昇降_新タッチパネル鋼管1 As Boolean = True
    Public 昇降_新タッチパネル鋼管2 As Boolean = True
    Public 昇降_新タッチパネル鋼管3 As Boolean = True
    Public 昇降_CF柱状1 As Boolean = True
    Public 昇降_CF柱状2 As Boolean = True
    Public 昇降_CF柱状3 As Boolean = True
    Public 昇降_CF鋼管1 As Boolean = True
    Public 昇降_CF鋼管2 As Boolean = True
    Public 昇降_CF鋼管3 As Boolean = True
    Public 昇降_メモリ柱状1 As Boolean = True
    Public 昇降_メモリ柱状2 As Boolean = True
    Public 昇降_メモリ柱状3 As Boolean = True
    Public 昇降_メモリ鋼管1 As Boolean = True
    Public 昇降_メモリ鋼管2 As Boolean = True
    Public 昇降_メモリ鋼管3 As Boolean = True

    ''' <summary>
    ''' Default blade counts: 4 for the normal layer and 2 for the tip layer (next line).
    ''' </summary>
    Public 羽根枚数_初期値 As Integer = 4   '通常層と先端層の処理が、データの期録としてはデータを設定せず、
    Public 先端羽根枚数_初期値 As Integer = 2   '排出データなしが基本
    ''' <summary>
    ''' Saved graph image size: 600 in the 縦 field and 800 in the 横 field.
    ''' </summary>
    Public 画像保存_グラフ_縦 As Integer = 600
    Public 画像保存_グラフ_横 As Integer = 800
    Public グラフ_X座標軸_幅 As Decimal = 0.5D                      'X座標軸　目盛幅の大きさ
    Public グラフ_Y座標軸_幅 As Decimal = 0.5D                      'Y座標軸　目盛幅の大きさ
    Public グラフ_選択点サイズ As Integer = 6                       '選択データサイズ
    Public グラフ_選択点表示 As Boolean = True                      '選択データ表示
    Public グラフ_最大値点サイズ As Integer = 6                     '最大値データサイズ

    ''' <summary>
    ''' Integer code for the graph image format in Excel output; the default is 0.
    ''' </summary>
    Public Excel出力_グラフ画像形式 As Integer = 0


    Public AGMGraphEnabled As Boolean = True  'AGMIMPORTでの画像出力を禁止するかどうか

    Public 号棟Enabled As Boolean = False                 '号棟が設定されていない場合に空白とする 

    Public 施工データ編集リアルタイムグラフ描画 As Boolean = False
    Public 階層データ_実施流量_小数点位置調整 As Integer = 0
    Public 階層データ_積算羽根切_実施羽根切回数の和 As Boolean = True
    Public 階層データ_計算値を1回降りるときのみの値にする As Boolean = True
    Public オプション_リボンテーマ As Integer = 0

    'MRC用カスタマイズ
    Public 起動時にリストアップ As Boolean = False                  'MRC用現場名ダブルクリックでリストアップ設定
    Public MRC用_号棟杭番別名表記 As Boolean = False                'MRC用号棟杭番別名表記
    ''' <summary>
    ''' Alternative labels for 号棟 and 杭番, written in half-width katakana. They are used when
    ''' MRC用_号棟杭番別名表記 is on.
    ''' </summary>
    Public MRC用_号棟 As String = "ｹｰｽ"
    Public MRC用_杭番 As String = "ｴﾚﾒﾝﾄNo"

    'DB関連
    Public ServerType As String = "SQLite"
    ''' <summary>
    ''' Empty by default. loadFromPair replaces an empty value with the token path under
    ''' FBAllUsersDir, and always leaves a rooted path here.
    ''' </summary>
    Public SQLite_Datasource As String = ""
    Public SQLite_CopyFromTemplate As Boolean = True
    ''' <summary>
    ''' Defaults to True, but loadFromPair recomputes it from whether the stored path was empty, and
    ''' Load resets it to False after the copy step.
    ''' </summary>
    Public SQLite_DBSettingCopy As Boolean = True

    'ドットマトリックスプリンタ/ページプリンタ  04.24.28 ↓↓↓
    Public 印刷方法_グラフ As Integer = 0    '0：ドットマトリックス 1：ページプリンタ
    'New 杭一覧 設定
    Public 印刷_杭一覧_色ライン As Boolean = False                    '想定色を設定できるラインの色つけy
    ''' <summary>
    ''' The pile-list colour line defaults to the 日付 column in light pink, and is off by default
    ''' (line above).
    ''' </summary>
    Public 印刷_杭一覧_色ライン項目 As UserSettingPileListColorLineColumn = UserSettingPileListColorLineColumn.日付
    Public 印刷_杭一覧_色ライン色 As System.Drawing.Color = Color.LightPink
    Public 印刷_杭一覧_横向き As Boolean = False                    '縦／横
    ''' <summary>
    ''' Margins are in hundredths of an inch, as System.Drawing.Printing.Margins uses. The default
    ''' 50 is half an inch on each side, and the same 50 is used by every print layout below.
    ''' </summary>
    Public 印刷_杭一覧_マージン_左 As Integer = 50                                '印刷時の余白 単位[1/100インチ]
    Public 印刷_杭一覧_マージン_上 As Integer = 50
    Public 印刷_杭一覧_マージン_右 As Integer = 50
    Public 印刷_杭一覧_マージン_下 As Integer = 50
    Public 印刷_杭一覧_印刷サイズ As Integer = 9                                          'データサイズ(後で全キャライジダーと連動させVisibleProperty制御用) 
    ''' <summary>
    ''' Each instance creates its own Font objects from the resource font name. For the pile list,
    ''' the title is 14 pt underlined, the page number 9 pt, and the header, column and list text 10
    ''' pt.
    ''' </summary>
    Public 印刷_杭一覧_フォント_タイトル As Font = New Font(ResMessage.GetObject.GetMessage("印刷フォント"), 14, FontStyle.Underline)      'タイトル
    Public 印刷_杭一覧_フォント_ページ番号 As Font = New Font(ResMessage.GetObject.GetMessage("印刷フォント"), 9, FontStyle.Regular)         'ページ番号 
    Public 印刷_杭一覧_フォント_ヘッダー As Font = New Font(ResMessage.GetObject.GetMessage("印刷フォント"), 10, FontStyle.Regular)                     'ヘッダーテキスト 背景色
    Public 印刷_杭一覧_フォント_カラム As Font = New Font(ResMessage.GetObject.GetMessage("印刷フォント"), 10, FontStyle.Regular)                    'カラムテキスト 背景色
    Public 印刷_杭一覧_フォント_リスト As Font = New Font(ResMessage.GetObject.GetMessage("印刷フォント"), 10, FontStyle.Regular)                      'リスト
    Public 印刷_杭一覧_ヘッダー_現場名 As Boolean = True                    'ヘッダー現場名印字
    Public 印刷_杭一覧_ヘッダー_住所 As Boolean = False                          'ヘッダー住所印字
    Public 印刷_杭一覧_ヘッダー_担当者 As Boolean = False                           '04.30.18↑↑↑
    Public 印刷_杭一覧_ヘッダー_施工期間 As Boolean = False  '施工期間
    Public 印刷_杭一覧_ヘッダー_備考 As Boolean = False
    Public 印刷_杭一覧_ヘッダー_トータル流量 As Boolean = False
    Public 印刷_杭一覧_ヘッダー_杭総延長 As Boolean = False
    Public 印刷_杭一覧_フォント自動 As Boolean = True                              '改行しないスタイル
    Public 印刷_杭一覧_リスト位置 As Integer = 0                              '印刷リストの表示位置
    Public 印刷_杭一覧_均等割り As Boolean = False                                '改行しないスタイル
    Public 印刷_杭一覧_ページ番号描画 As Boolean = True
    Public 印刷_杭一覧_表記_変換 As Boolean = False
    Public 印刷_杭一覧_表記_タイトル As String = ""
    Public 印刷_杭一覧_表記_カラム_行番号 As String = ""
    Public 印刷_杭一覧_表記_カラム_日付 As String = ""
    Public 印刷_杭一覧_表記_カラム_開始時間 As String = ""
    Public 印刷_杭一覧_表記_カラム_終了時間 As String = ""
    Public 印刷_杭一覧_表記_カラム_号棟 As String = ""
    Public 印刷_杭一覧_表記_カラム_杭番 As String = ""
    Public 印刷_杭一覧_表記_カラム_最大深度 As String = ""
    Public 印刷_杭一覧_表記_カラム_積算流量 As String = ""
    Public 印刷_杭一覧_表記_カラム_積算回転数 As String = ""
    Public 印刷_杭一覧_表記_カラム_回転トルク As String = ""
    Public 印刷_杭一覧_表記_カラム_電流 As String = ""
    Public 印刷_杭一覧_表記_カラム_圧入力 As String = ""
    Public 印刷_杭一覧_表記_カラム_固化材使用量 As String = ""
    'データ 
    Public 印刷_データ_横向き As Boolean = False                    '縦／横
    Public 印刷_データ_マージン_左 As Integer = 50                                '印刷時の余白 単位[1/100インチ]
    Public 印刷_データ_マージン_上 As Integer = 50
    Public 印刷_データ_マージン_右 As Integer = 50
    Public 印刷_データ_マージン_下 As Integer = 50
    Public 印刷_データ_印刷サイズ As Integer = 9                                          'データサイズ(後で全キャライジダーと連動させVisibleProperty制御用) 
    ''' <summary>
    ''' Data printing uses smaller fonts than the pile list: 10 pt underlined title, 7 pt page
    ''' number and header, 6 pt column and list text.
    ''' </summary>
    Public 印刷_データ_フォント_タイトル As Font = New Font(ResMessage.GetObject.GetMessage("印刷フォント"), 10, FontStyle.Underline)      'タイトル
    Public 印刷_データ_フォント_ページ番号 As Font = New Font(ResMessage.GetObject.GetMessage("印刷フォント"), 7, FontStyle.Regular)        'ページ番号
    Public 印刷_データ_フォント_ヘッダー As Font = New Font(ResMessage.GetObject.GetMessage("印刷フォント"), 7, FontStyle.Regular)        'ヘッダーテキスト 背景色
    Public 印刷_データ_フォント_カラム As Font = New Font(ResMessage.GetObject.GetMessage("印刷フォント"), 6, FontStyle.Regular)      'カラムテキスト 背景色
    Public 印刷_データ_フォント_リスト As Font = New Font(ResMessage.GetObject.GetMessage("印刷フォント"), 6, FontStyle.Regular)      'リスト
    Public 印刷_データ_フォント自動 As Boolean = True                              '改行しないスタイル
    Public 印刷_データ_リスト位置 As Integer = 0                              '印刷リストの表示位置
    Public 印刷_データ_均等割り As Boolean = False                                '改行しないスタイル
    Public 印刷_データ_ページ番号描画 As Boolean = True
    Public 印刷_データ_表記_変換 As Boolean = False
    Public 印刷_データ_表記_タイトル As String = ""
    Public 印刷_データ_表記_カラム_行番号 As String = ""
    Public 印刷_データ_表記_カラム_号棟 As String = ""
    Public 印刷_データ_表記_カラム_杭番 As String = ""
    Public 印刷_データ_表記_カラム_日付 As String = ""
    Public 印刷_データ_表記_カラム_時間 As String = ""
    Public 印刷_データ_表記_カラム_深度 As String = ""
    Public 印刷_データ_表記_カラム_フィード速度 As String = ""
    Public 印刷_データ_表記_カラム_瞬時流量 As String = ""
    Public 印刷_データ_表記_カラム_積算流量 As String = ""
    Public 印刷_データ_表記_カラム_回転数 As String = ""
    Public 印刷_データ_表記_カラム_積算回転数 As String = ""
    Public 印刷_データ_表記_カラム_羽根切回転数 As String = ""
    Public 印刷_データ_表記_カラム_羽根切回数 As String = ""
    Public 印刷_データ_表記_カラム_回転トルク As String = ""
    Public 印刷_データ_表記_カラム_電流 As String = ""
    Public 印刷_データ_表記_カラム_圧入力 As String = ""
    Public 印刷_データ_表記_カラム_換算積算流量 As String = ""
    Public 印刷_データ_表記_カラム_換算積算回転数 As String = ""
    Public 印刷_データ_表記_カラム_指定範囲積算流量 As String = ""
    Public 印刷_データ_表記_カラム_指定範囲積算回転数 As String = ""
    Public 印刷_データ_表記_カラム_区間指定積算流量 As String = ""
    Public 印刷_データ_表記_カラム_区間指定積算回転数 As String = ""

    'グラフ
    Public 印刷_グラフ_横向き As Boolean = True                    '縦／横
    Public 印刷_グラフ_マージン_左 As Integer = 50                 '印刷時の余白 単位[1/100インチ]
    Public 印刷_グラフ_マージン_上 As Integer = 50
    Public 印刷_グラフ_マージン_右 As Integer = 50
    Public 印刷_グラフ_マージン_下 As Integer = 50
    Public 印刷_グラフ_印刷サイズ As Integer = 9                   'データサイズ(後で全キャライジダーと連動させVisibleProperty制御用) 
    Public 印刷_グラフ_現場 As Boolean = True                       '現場印刷有無
    Public 印刷_グラフ_担当 As Boolean = True
    Public 印刷_グラフ_号棟 As Boolean = True
    Public 印刷_グラフ_杭番 As Boolean = True
    Public 印刷_グラフ_施工日時 As Boolean = True
    Public 印刷_グラフ_施工時間 As Boolean = True
    Public 印刷_グラフ_ページ番号描画 As Boolean = True
    Public 印刷_グラフ_区間データも描画 As Boolean = True
    Public 印刷_グラフ_座標グリッド描画 As Boolean = False
    ''' <summary>
    ''' Color.FromArgb with a single Integer reads a packed 32-bit ARGB value, so GraphInitSetting
    ''' holds this grid colour as an integer. Line width and line style also come from
    ''' GraphInitSetting.
    ''' </summary>
    Public 印刷_グラフ_座標グリッド線色 As Color = Color.FromArgb(GraphInitSetting.印刷_グラフ_座標グリッド線色)
    Public 印刷_グラフ_座標グリッド線幅 As Decimal = GraphInitSetting.印刷_グラフ_座標グリッド線幅
    Public 印刷_グラフ_座標グリッド線種 As Integer = GraphInitSetting.印刷_グラフ_座標グリッド線種
    Public 印刷_グラフ_フッター_最大深度 As Boolean = False
    Public 印刷_グラフ_フッター_積算流量 As Boolean = False
    Public 印刷_グラフ_フッター_最大トルク As Boolean = False
    Public 印刷_グラフ_表記_変換 As Boolean = False
    Public 印刷_グラフ_表記_深度 As String = ""
    Public 印刷_グラフ_表記_フィード速度 As String = ""
    Public 印刷_グラフ_表記_瞬時流量 As String = ""
    Public 印刷_グラフ_表記_積算流量 As String = ""
    Public 印刷_グラフ_表記_回転数 As String = ""
    Public 印刷_グラフ_表記_積算回転数 As String = ""
    Public 印刷_グラフ_表記_回転トルク As String = ""
    Public 印刷_グラフ_表記_電流 As String = ""
    Public 印刷_グラフ_表記_圧入力 As String = ""

    '区間グラフ
    Public 印刷方法_区間グラフ As Integer = 0  '0：ドットマトリックス 1：ページプリンタ  
    Public 印刷_区間_横向き As Boolean = True                    '縦／横
    Public 印刷_区間_マージン_左 As Integer = 50                 '印刷時の余白 単位[1/100インチ]
    Public 印刷_区間_マージン_上 As Integer = 50
    Public 印刷_区間_マージン_右 As Integer = 50
    Public 印刷_区間_マージン_下 As Integer = 50
    Public 印刷_区間_ページ番号描画 As Boolean = True

    'グラフ画像    
    Public 印刷_区間_グラフ_印刷サイズ As Integer = 9                   'データサイズ(後で全キャライジダーと連動させVisibleProperty制御用) 
    ''' <summary>
    ''' These fonts and colours are assigned straight from GraphInitSetting, so this field refers to
    ''' whatever object that member returns. Clone then hands the same reference to the copy.
    ''' </summary>
    Public グラフ_区間_フォント_ヘッダー As Font = GraphInitSetting.グラフ_区間_フォント_ヘッダー
    Public グラフ_区間_フォント_データ As Font = GraphInitSetting.グラフ_区間_フォント_データ
    Public グラフ_区間_フォント_目盛 As Font = GraphInitSetting.グラフ_区間_フォント_目盛
    Public グラフ_区間_フォント_TOTALラベル As Font = GraphInitSetting.グラフ_区間_フォント_TOTALラベル
    Public グラフ_区間_フォント_TOTALデータ As Font = GraphInitSetting.グラフ_区間_フォント_TOTALデータ

    Public グラフ_区間_流量背景色 As Color = GraphInitSetting.グラフ_区間_流量背景色
    Public グラフ_区間_羽根背景色 As Color = GraphInitSetting.グラフ_区間_羽根背景色
    Public グラフ_区間_TOTAL描画 As Boolean = True
    Public グラフ_区間_深度一致線描画 As Boolean = True
    ''' <summary>
    ''' Packed ARGB integer from GraphInitSetting, converted the same way as the grid colour above.
    ''' </summary>
    Public グラフ_区間_深度一致線色 As Color = Color.FromArgb(GraphInitSetting.グラフ_区間_深度一致線色)
    Public グラフ_区間_深度一致線幅 As Decimal = GraphInitSetting.グラフ_区間_深度一致線幅
    Public グラフ_区間_深度一致線線種 As Integer = GraphInitSetting.グラフ_区間_深度一致線線種
    Public グラフ_区間_流量羽切小数点表示 As Boolean = False                                     '桁揃え
    Public グラフ_区間_流量羽切小数点桁数 As Integer = 1

    '階層グラフ
    Public 印刷_階層_グラフ_横向き As Boolean = True                    '縦／横
    Public 印刷_階層_グラフ_マージン_左 As Integer = 50                 '印刷時の余白 単位[1/100インチ]
    Public 印刷_階層_グラフ_マージン_上 As Integer = 50
    Public 印刷_階層_グラフ_マージン_右 As Integer = 50
    Public 印刷_階層_グラフ_マージン_下 As Integer = 50
    Public 印刷_階層_グラフ_ページ番号描画 As Boolean = True
    Public 印刷_階層_グラフ_印刷サイズ As Integer = 9                   'データサイズ(後で全キャライジダーと連動させVisibleProperty制御用) 

    Public 印刷_多層_グラフ_横向き As Boolean = True                    '縦／横
    Public 印刷_多層_グラフ_マージン_左 As Integer = 50                 '印刷時の余白 単位[1/100インチ]
    Public 印刷_多層_グラフ_マージン_上 As Integer = 50
    Public 印刷_多層_グラフ_マージン_右 As Integer = 50
    Public 印刷_多層_グラフ_マージン_下 As Integer = 50
    Public 印刷_多層_グラフ_ページ番号描画 As Boolean = True
    Public 印刷_多層_グラフ_印刷サイズ As Integer = 9                   'データサイズ(後で全キャライジダーと連動させVisibleProperty制御用) 

    '多層日報
    Public 印刷_多層日報_グラフ_横向き As Boolean = True                    '縦／横
    Public 印刷_多層日報_グラフ_マージン_左 As Integer = 50                 '印刷時の余白 単位[1/100インチ]
    Public 印刷_多層日報_グラフ_マージン_上 As Integer = 50
    Public 印刷_多層日報_グラフ_マージン_右 As Integer = 50
    Public 印刷_多層日報_グラフ_マージン_下 As Integer = 50
    Public 印刷_多層日報_グラフ_ページ番号描画 As Boolean = True
    Public 印刷_多層日報_グラフ_印刷サイズ As Integer = 9                   'データサイズ(後で全キャライジダーと連動させVisibleProperty制御用) 

    '総括表（Excel)
    Public 印刷_総括表_グラフ_横向き As Boolean = True                    '縦／横
    Public 印刷_総括表_グラフ_マージン_左 As Integer = 50                 '印刷時の余白 単位[1/100インチ]
    Public 印刷_総括表_グラフ_マージン_上 As Integer = 50
    Public 印刷_総括表_グラフ_マージン_右 As Integer = 50
    Public 印刷_総括表_グラフ_マージン_下 As Integer = 50
    Public 印刷_総括表_グラフ_ページ番号描画 As Boolean = True
    ''' <summary>
    ''' The 総括表 print size defaults to 8, where the other layouts use 9.
    ''' </summary>
    Public 印刷_総括表_グラフ_印刷サイズ As Integer = 8                   'データサイズ(後で全キャライジダーと連動させVisibleProperty制御用)
    Public 印刷_総括表_断面積_小数点桁数 As Integer = 4
    Public 印刷_総括表_断面積_小数点処理 As Integer = 0     '// 0:四捨五入,1:切り上げ,2:切り下げ 

    '杭打設日報
    Public 印刷_杭打設日報_配合表_パーセント表示 As Boolean = False '配合表パーセント表示
    Public 印刷_杭打設日報_ページ番号描画 As Boolean = True
    Public 印刷_杭打設結果表_ページ番号描画 As Boolean = True

    Public グラフ_階層_グラフ種類 As UserSettingClassGraphType = UserSettingClassGraphType.回転トルク                                  '表示する杭情報（0:トルク,1:圧入力,2:電流,3:羽根回転数,4:流量）
    Public グラフ_階層_フォント As Font = GraphInitSetting.グラフ_フォント_ヘッダー                        '階層グラフ用  フォント設定
    Public グラフ_階層_ラベル枠背景色 As Color = GraphInitSetting.グラフ_階層_ラベル枠背景色                                               '一覧部背景色
    Public グラフ_階層_流量背景色 As Color = GraphInitSetting.グラフ_階層_流量背景色                                                  '階層グラフ流量背景色
    Public グラフ_階層_羽根背景色 As Color = GraphInitSetting.グラフ_階層_羽根背景色                                                 '階層グラフ羽根背景色
    Public グラフ_階層_空掘背景色 As Color = GraphInitSetting.グラフ_階層_空掘背景色                                                 '階層グラフ空掘背景色

    Public グラフ_階層_列_階層 As Boolean = True                       '一覧階層列表示
    Public グラフ_階層_列_添加量 As Boolean = True
    Public グラフ_階層_列_距離 As Boolean = True
    Public グラフ_階層_列_貫入速度 As Boolean = True
    Public グラフ_階層_列_実施流量1 As Boolean = True
    Public グラフ_階層_列_実施流量2 As Boolean = True
    Public グラフ_階層_列_実施羽根切1 As Boolean = True
    Public グラフ_階層_列_実施羽根切2 As Boolean = True
    Public グラフ_階層_列_回転トルク As Boolean = True
    Public グラフ_階層_列_圧入力 As Boolean = True
    Public グラフ_階層_流量羽切小数点表示 As Boolean = True
    Public グラフ_階層_流量羽切小数点桁数 As Integer = 1

    ''' <summary>
    ''' The 多層 graph reuses the 階層 defaults from GraphInitSetting for its font and label-frame
    ''' background.
    ''' </summary>
    Public グラフ_多層_フォント As Font = GraphInitSetting.グラフ_フォント_ヘッダー
    Public グラフ_多層_ラベル枠背景色 As Color = GraphInitSetting.グラフ_階層_ラベル枠背景色

    ''' <summary>
    ''' Declared apart from the other 階層 column flags but follows the same convention: True shows
    ''' the column, and both default to True.
    ''' </summary>
    Public グラフ_階層_列_積算流量 As Boolean = True
    Public グラフ_階層_列_積算羽根切 As Boolean = True

    'データ出力項目
    Public データ_号棟 As Boolean = True
    Public データ_杭番 As Boolean = True
    Public データ_日付 As Boolean = True
    Public データ_時間 As Boolean = True
    Public データ_深度 As Boolean = True
    Public データ_フィード速度 As Boolean = True
    Public データ_瞬時流量 As Boolean = True
    Public データ_積算流量 As Boolean = True
    Public データ_回転数 As Boolean = True
    Public データ_積算回転数 As Boolean = True
    Public データ_羽根切回転数 As Boolean = True
    Public データ_羽根切回数 As Boolean = True
    Public データ_回転トルク As Boolean = True
    Public データ_電流 As Boolean = True
    Public データ_圧入力 As Boolean = True
    Public データ_換算積算流量 As Boolean = True
    Public データ_換算積算回転数 As Boolean = True
    Public データ_指定範囲積算流量 As Boolean = True
    Public データ_指定範囲積算回転数 As Boolean = True
    ''' <summary>
    ''' Only these two data output columns default to False; every other データ_ column above defaults
    ''' to True.
    ''' </summary>
    Public データ_区間指定積算流量 As Boolean = False
    Public データ_区間指定積算回転数 As Boolean = False

    'データの最大値を表示
    Public データ_最大値_深度 As Boolean = False
    Public データ_最大値_フィード速度 As Boolean = False
    Public データ_最大値_瞬時流量 As Boolean = False
    Public データ_最大値_積算流量 As Boolean = False
    Public データ_最大値_回転数 As Boolean = False
    Public データ_最大値_積算回転数 As Boolean = False
    Public データ_最大値_羽根切回転数 As Boolean = False
    Public データ_最大値_羽根切回数 As Boolean = False
    Public データ_最大値_回転トルク As Boolean = False
    Public データ_最大値_電流 As Boolean = False
    Public データ_最大値_圧入力 As Boolean = False
    ''' <summary>
    ''' Highlight style for maximum values: black and bold for each of the eleven measures. The
    ''' matching enable flags above all default to False.
    ''' </summary>
    Public データ_最大値_色_深度 As Color = Color.Black
    Public データ_最大値_色_フィード速度 As Color = Color.Black
    Public データ_最大値_色_瞬時流量 As Color = Color.Black
    Public データ_最大値_色_積算流量 As Color = Color.Black
    Public データ_最大値_色_回転数 As Color = Color.Black
    Public データ_最大値_色_積算回転数 As Color = Color.Black
    Public データ_最大値_色_羽根切回転数 As Color = Color.Black
    Public データ_最大値_色_羽根切回数 As Color = Color.Black
    Public データ_最大値_色_回転トルク As Color = Color.Black
    Public データ_最大値_色_電流 As Color = Color.Black
    Public データ_最大値_色_圧入力 As Color = Color.Black
    Public データ_最大値_太字_深度 As Boolean = True
    Public データ_最大値_太字_フィード速度 As Boolean = True
    Public データ_最大値_太字_瞬時流量 As Boolean = True
    Public データ_最大値_太字_積算流量 As Boolean = True
    Public データ_最大値_太字_回転数 As Boolean = True
    Public データ_最大値_太字_積算回転数 As Boolean = True
    Public データ_最大値_太字_羽根切回転数 As Boolean = True
    Public データ_最大値_太字_羽根切回数 As Boolean = True
    Public データ_最大値_太字_回転トルク As Boolean = True
    Public データ_最大値_太字_電流 As Boolean = True
    Public データ_最大値_太字_圧入力 As Boolean = True

    'グラフ表示
    Public グラフ_深度 As Boolean = True
    Public グラフ_フィード速度 As Boolean = False
    Public グラフ_瞬時流量 As Boolean = False
    Public グラフ_積算流量 As Boolean = True
    Public グラフ_回転数 As Boolean = False
    Public グラフ_積算回転数 As Boolean = True
    Public グラフ_回転トルク As Boolean = False
    Public グラフ_電流 As Boolean = False
    Public グラフ_圧入力 As Boolean = False
    Public グラフ_施工日時 As グラフ施工日時t = グラフ施工日時t.施工日のみ '施工日時にデータを表示する 04.27.26
    Public グラフ_種類 As グラフ種類t = グラフ種類t.集約
    ''' <summary>
    ''' The graph's parameter axis defaults to 時間 rather than 深度.
    ''' </summary>
    Public グラフ_パラメータ As グラフパラメータt = グラフパラメータt.時間
    Public グラフ_フォント_ヘッダー As Font = GraphInitSetting.グラフ_フォント_ヘッダー
    Public グラフ_フォント_フッター As Font = GraphInitSetting.グラフ_フォント_フッター
    Public グラフ_フォント_線色説明 As Font = GraphInitSetting.グラフ_フォント_線色説明
    Public グラフ_フォント_パラメータ軸ラベル As Font = GraphInitSetting.グラフ_フォント_パラメータ軸ラベル
    Public グラフ_フォント_深度軸ラベル As Font = GraphInitSetting.グラフ_フォント_深度軸ラベル                          'データ表示フォント
    Public グラフ_フォント_フィード速度軸ラベル As Font = GraphInitSetting.グラフ_フォント_フィード速度軸ラベル
    Public グラフ_フォント_瞬時流量軸ラベル As Font = GraphInitSetting.グラフ_フォント_瞬時流量軸ラベル
    Public グラフ_フォント_積算流量軸ラベル As Font = GraphInitSetting.グラフ_フォント_積算流量軸ラベル
    Public グラフ_フォント_回転数軸ラベル As Font = GraphInitSetting.グラフ_フォント_回転数軸ラベル
    Public グラフ_フォント_積算回転数軸ラベル As Font = GraphInitSetting.グラフ_フォント_積算回転数軸ラベル
    Public グラフ_フォント_回転トルク軸ラベル As Font = GraphInitSetting.グラフ_フォント_回転トルク軸ラベル
    Public グラフ_フォント_電流軸ラベル As Font = GraphInitSetting.グラフ_フォント_電流軸ラベル
    Public グラフ_フォント_圧入力軸ラベル As Font = GraphInitSetting.グラフ_フォント_圧入力軸ラベル                          'データ表示フォント
    Public グラフ_最大値表示_深度 As Boolean = False
    Public グラフ_最大値表示_フィード速度 As Boolean = False
    Public グラフ_最大値表示_瞬時流量 As Boolean = False
    Public グラフ_最大値表示_積算流量 As Boolean = False
    Public グラフ_最大値表示_回転数 As Boolean = False
    Public グラフ_最大値表示_積算回転数 As Boolean = False
    Public グラフ_最大値表示_回転トルク As Boolean = False
    Public グラフ_最大値表示_電流 As Boolean = False
    Public グラフ_最大値表示_圧入力 As Boolean = False
    Public グラフ_折れ線_テンション As Decimal = 0                 '線の張り　０が一般の折れ線 1がある程度補間
    Public グラフ_ヘッダー_ゼロフィル As Boolean = True
    ''' <summary>
    ''' Length of the legend line sample, 20 by default. CreateObjectForExcelAGM raises it to 60.
    ''' </summary>
    Public グラフ_折れ線説明_線長さ As Integer = 20

    ''' <summary>
    ''' All lower bounds start at 0.0D.
    ''' </summary>
    Public 最小値_深度 As Decimal = 0.0D          '最小値 小数点以下の幅 （0.01m 3桁) 
    Public 最小値_フィード速度 As Decimal = 0.0D      '最小値 小数点以下の幅
    Public 最小値_瞬時流量 As Decimal = 0.0D
    Public 最小値_積算流量 As Decimal = 0.0D
    Public 最小値_回転数 As Decimal = 0.0D
    Public 最小値_積算回転数 As Decimal = 0.0D ' 最小値 積算回転数　小数点はなし
    Public 最小値_羽根切回転数 As Decimal = 0.0D
    Public 最小値_羽根切回数 As Decimal = 0.0D
    Public 最小値_回転トルク As Decimal = 0.0D
    Public 最小値_電流 As Decimal = 0.0D              '最小値 ないため０
    Public 最小値_圧入力 As Decimal = 0.0D            '最小値 ないため０
    ''' <summary>
    ''' Color.FromArgb with three components gives full opacity, so every display colour here is
    ''' opaque. The background is white.
    ''' </summary>
    Public 表示色_背景 As Color = Color.FromArgb(255, 255, 255)                  '背景色　白
    Public 表示色_ヘッダー As Color = Color.FromArgb(0, 0, 0)                   'ヘッダー 黒
    Public 表示色_深度 As Color = Color.FromArgb(64, 128, 128)                '深度
    Public 表示色_フィード速度 As Color = Color.FromArgb(255, 255, 0)               'フィード速度　黄色
    Public 表示色_瞬時流量 As Color = Color.FromArgb(255, 0, 255)                '瞬時流量　紫
    Public 表示色_積算流量 As Color = Color.FromArgb(255, 0, 0)                '積算流量　赤
    Public 表示色_回転数 As Color = Color.FromArgb(0, 255, 0)                 '回転数　緑
    Public 表示色_積算回転数 As Color = Color.FromArgb(0, 255, 255)               '積算回転数　水色
    Public 表示色_回転トルク As Color = Color.FromArgb(0, 0, 255)               '回転トルク　青
    Public 表示色_電流 As Color = Color.FromArgb(0, 0, 255)                 '電流　青 
    Public 表示色_圧入力 As Color = Color.FromArgb(255, 128, 64)                '圧入力
    Public 表示色_X座標軸 As Color = Color.FromArgb(0, 0, 0)                  'X座標軸　黒
    Public 表示色_X座標軸ラベル As Color = Color.FromArgb(0, 0, 0)                  'X座標軸ラベル　黒
    Public 表示色_Y座標軸 As Color = Color.FromArgb(0, 0, 0)                  'Y座標軸 黒
    Public 表示色_Y座標軸ラベル As Color = Color.FromArgb(0, 0, 0)                  'Y座標軸ラベル　黒

    ''' <summary>
    ''' Print colours repeat the display defaults as separate fields, so screen and paper can be set
    ''' differently. There is no background entry for print.
    ''' </summary>
    Public 印刷色_ヘッダー As Color = Color.FromArgb(0, 0, 0)                 'ヘッダー 黒
    Public 印刷色_深度 As Color = Color.FromArgb(64, 128, 128)              '深度
    Public 印刷色_フィード速度 As Color = Color.FromArgb(255, 255, 0)             'フィード速度　黄色
    Public 印刷色_瞬時流量 As Color = Color.FromArgb(255, 0, 255)              '瞬時流量　紫
    Public 印刷色_積算流量 As Color = Color.FromArgb(255, 0, 0)              '積算流量　赤
    Public 印刷色_回転数 As Color = Color.FromArgb(0, 255, 0)               '回転数　緑
    Public 印刷色_積算回転数 As Color = Color.FromArgb(0, 255, 255)             '積算回転数　水色
    Public 印刷色_回転トルク As Color = Color.FromArgb(0, 0, 255)             '回転トルク　青
    Public 印刷色_電流 As Color = Color.FromArgb(0, 0, 255)               '電流　青 
    Public 印刷色_圧入力 As Color = Color.FromArgb(255, 128, 64)              '圧入力
    Public 印刷色_X座標軸 As Color = Color.FromArgb(0, 0, 0)                 'X座標軸　黒
    Public 印刷色_X座標軸ラベル As Color = Color.FromArgb(0, 0, 0)                 'X座標軸ラベル　黒
    Public 印刷色_Y座標軸 As Color = Color.FromArgb(0, 0, 0)                  'Y座標軸 黒
    Public 印刷色_Y座標軸ラベル As Color = Color.FromArgb(0, 0, 0)                  'Y座標軸ラベル　黒

    ''' <summary>
    ''' Line widths are Decimal with a default of 1. The line-style codes below all default to 0.
    ''' </summary>
    Public 線幅_深度 As Decimal = 1         '深度
    Public 線幅_フィード速度 As Decimal = 1         'フィード速度
    Public 線幅_瞬時流量 As Decimal = 1          '瞬時流量
    Public 線幅_積算流量 As Decimal = 1         '積算流量
    Public 線幅_回転数 As Decimal = 1           '回転数
    Public 線幅_積算回転数 As Decimal = 1         '積算回転数
    Public 線幅_回転トルク As Decimal = 1         '回転トルク
    Public 線幅_電流 As Decimal = 1           '電流
    Public 線幅_圧入力 As Decimal = 1          '圧入力

    Public 線種_深度 As Integer = 0           '深度
    Public 線種_フィード速度 As Integer = 0           'フィード速度
    Public 線種_瞬時流量 As Integer = 0            '瞬時流量
    Public 線種_積算流量 As Integer = 0           '積算流量
    Public 線種_回転数 As Integer = 0             '回転数
    Public 線種_積算回転数 As Integer = 0           '積算回転数
    Public 線種_回転トルク As Integer = 0           '回転トルク
    Public 線種_電流 As Integer = 0             '電流
    Public 線種_圧入力 As Integer = 0            '圧入力

    ''' <summary>
    ''' Stored as String rather than a number, so the field can hold the word 自動, which every
    ''' maximum here uses as its default. Any reader expecting a number has to allow for it.
    ''' </summary>
    Public グラフ_最大値_深度 As String = "自動"
    Public グラフ_最大値_フィード速度 As String = "自動"
    Public グラフ_最大値_瞬時流量 As String = "自動"

    Public グラフ_最大値_積算流量 As String = "自動"
    Public グラフ_最大値_回転数 As String = "自動"
    Public グラフ_最大値_積算回転数 As String = "自動"
    Public グラフ_最大値_回転トルク As String = "自動"
    Public グラフ_最大値_電流 As String = "自動"
    Public グラフ_最大値_圧入力 As String = "自動"
    '杭一覧　表示項目
    Public 杭一覧_日付 As Boolean = True
    Public 杭一覧_開始時間 As Boolean = True
    Public 杭一覧_終了時間 As Boolean = False
    Public 杭一覧_号棟 As Boolean = False
    Public 杭一覧_杭番 As Boolean = True
    Public 杭一覧_最大深度 As Boolean = True
    Public 杭一覧_積算流量 As Boolean = True
    Public 杭一覧_積算回転数 As Boolean = True
    Public 杭一覧_回転トルク As Boolean = True
    Public 杭一覧_電流 As Boolean = True
    Public 杭一覧_圧入力 As Boolean = True
    Public 杭一覧_固化材使用量 As Boolean = False
    Public 杭一覧_施工時間 As Boolean = False
    Public 杭一覧_区間データ As Boolean = True
    Public 杭一覧_階層データ As Boolean = True
    Public 杭一覧_多層データ As Boolean = True
    Public 杭一覧_種別 As Boolean = False
    Public 杭一覧_自動運転データ As Boolean = False
    Public 杭一覧_階層設定データ As Boolean = False
    Public 杭一覧_目標深度 As Boolean = False
    Public 杭一覧_目標積算流量 As Boolean = False
    Public 杭一覧_判定 As Boolean = False
    Public 杭一覧_杭径 As Boolean = False
    Public 杭一覧_断面積 As Boolean = False
    Public 杭一覧_セメント比重 As Boolean = False
    Public 杭一覧_配合比 As Boolean = False
    Public 杭一覧_羽根枚数 As Boolean = False

    'FBGraph 集約 階層のヘッダー・フッター済ミス対応で変更 Class_Graph.vb参照　階層グラフと整合性を持たせる
    Public 階層_グラフ_ヘッダー_現場 As Boolean = True                    '集約グラフ ヘッダー現場表示有無
    Public 階層_グラフ_ヘッダー_担当 As Boolean = True                      '集約グラフ ヘッダー担当表示有無
    Public 階層_グラフ_ヘッダー_号棟 As Boolean = True
    Public 階層_グラフ_ヘッダー_杭番 As Boolean = True                                '集約グラフ ヘッダー杭番表示有無
    Public 階層_グラフ_ヘッダー_改良径 As Boolean = True                             '集約グラフ ヘッダー杭径表示有無
    Public 階層_グラフ_ヘッダー_WC As Boolean = True
    Public 階層_グラフ_ヘッダー_羽根枚数 As Boolean = True
    Public 階層_グラフ_ヘッダー_セメント比重 As Boolean = True
    Public 階層_グラフ_ヘッダー_施工日時 As Boolean = True                                '集約グラフ ヘッダー施工日時表示有無
    Public 階層_グラフ_ヘッダー_施工時間 As Boolean = True
    Public 階層_グラフ_ヘッダー_施工日時種類 As グラフ施工日時t = グラフ施工日時t.施工日のみ
    Public 階層_グラフ_ヘッダー_フォント As Font = GraphInitSetting.グラフ_フォント_ヘッダー                        '集約グラフ ヘッダーフォント
    Public 階層_グラフ_ヘッダー_ゼロフィル As Boolean = True
    Public 階層_グラフ_フッター_最大深度 As Boolean = True
    Public 階層_グラフ_フッター_左グラフ As Boolean = True
    Public 階層_グラフ_フッター_積算流量 As Boolean = True
    Public 階層_グラフ_フッター_積算羽根切 As Boolean = True
    Public 階層_グラフ_フッター_左グラフ_一致 As Boolean = False

    '多層_グラフ の項目
    Public 多層_グラフ_ヘッダー_現場 As Boolean = True
    Public 多層_グラフ_ヘッダー_担当 As Boolean = True
    Public 多層_グラフ_ヘッダー_号棟 As Boolean = True
    Public 多層_グラフ_ヘッダー_杭番 As Boolean = True
    Public 多層_グラフ_ヘッダー_改良径 As Boolean = True
    Public 多層_グラフ_ヘッダー_WC As Boolean = True
    Public 多層_グラフ_ヘッダー_羽根枚数 As Boolean = True
    Public 多層_グラフ_ヘッダー_セメント比重 As Boolean = True
    Public 多層_グラフ_ヘッダー_施工日時 As Boolean = True
    Public 多層_グラフ_ヘッダー_施工時間 As Boolean = True
    Public 多層_グラフ_ヘッダー_施工日時種類 As グラフ施工日時t = グラフ施工日時t.施工日のみ
    Public 多層_グラフ_ヘッダー_フォント As Font = GraphInitSetting.グラフ_フォント_ヘッダー
    Public 多層_グラフ_ヘッダー_ゼロフィル As Boolean = True

#Region "シングルトンパターン"

    ''' <summary>
    ''' Tokens are written between pipe characters in stored paths, as |Documents| and
    ''' |FBAllUsersDir|. replaceDirToken expands them.
    ''' </summary>
    Private Const DIR_TOKEN_DOCUMENTS As String = "Documents"
    Private Const DIR_TOKEN_FBALLUSERS As String = "FBAllUsersDir"

    'IO2NC使用の場合等でDocuments以下以外に保存されたが為に、Documentsのトークンが置き換わっていないことを識別するフラグ
    Public InDocuemtns As Boolean = False


    ''' <summary>
    ''' Only configures the base with the root node, file name and user folder; it does not load.
    ''' Values stay at the initializer defaults until Load is called, either by GetObject or
    ''' explicitly.
    ''' </summary>
    Public Sub New()
        MyBase.New(TOP_NODE, FILENAME, AppFolder.GetUserPath)
    End Sub

    ''' <summary>
    ''' The shared instance. It is Nothing until the first GetObject or ReplaceInstance.
    ''' </summary>
    Private Shared m_instance As UserSetting = Nothing
    ''' <summary>
    ''' Creates the instance lazily. withLoading matters only on the call that creates it: if that
    ''' first call passes False, later calls with True return the same unloaded instance without
    ''' loading it.
    ''' </summary>
    Public Shared Function GetObject(Optional ByVal withLoading As Boolean = True) As UserSetting
        If m_instance Is Nothing Then
            m_instance = New UserSetting
            If withLoading Then
                ' The Boolean result of Load is discarded. Whether or not loading succeeds, the
                ' instance stays registered with whatever values its fields then hold.
                m_instance.Load(m_instance.GetDefaultFilePath)
            End If
        End If
        Return m_instance
    End Function

    ''' <summary>
    ''' Visual Basic string literals have no escape sequences, so "\n" is the two characters
    ''' backslash and n. Each occurrence becomes CR+LF: "a\nb" turns into a, a line break, then b. s
    ''' must not be Nothing, or the Replace call throws.
    ''' </summary>
    Public Function ReplaceEscapeSymbol(ByVal s As String) As String
        Return s.Replace("\n", ControlChars.NewLine)
    End Function

    ''' <summary>
    ''' The base load runs first; the fix-ups below read the values it left in the fields.
    ''' </summary>
    Public Overrides Function Load(ByVal fn As String) As Boolean
        Dim result As Boolean = MyBase.Load(fn)

        更新通知間隔 = 30  '旧バージョン 10 v3.10
        ' Set by loadFromPair when the stored SQLite path was empty. In that case the path is
        ' taken from DBSetting instead of the token default.
        If SQLite_DBSettingCopy Then
            Dim dbSettingObj As DBSetting = DBSetting.GetObject(True)
            ' Compares this instance's already-expanded path with DBSetting's SQLite_Datasource.
            ' Only on a mismatch is the path rebuilt, from SQLite_DatasourceOrg, through the same
            ' token expansion and rooting that loadFromPair uses.
            If dbSettingObj.SQLite_Datasource <> SQLite_Datasource Then
                SQLite_Datasource = toRootPath(replaceDirToken(dbSettingObj.SQLite_DatasourceOrg))
            End If
            ' Cleared whether or not the paths differed, so the copy happens at most once per
            ' flagged load. A later Load skips it unless loadFromPair sets the flag again.
            SQLite_DBSettingCopy = False
        End If

        ' Returns the base load's result; the path fix-ups do not change it.
        Return result
    End Function

    ''' <summary>
    ''' Copies every public field from this instance to a new one. Type.GetFields without flags
    ''' returns the public fields, private ones such as m_instance are left out, and each field's
    ''' current value is assigned.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim obj As New UserSetting
        Dim fields() As System.Reflection.FieldInfo = Me.[GetType].GetFields()

        For Each field As System.Reflection.FieldInfo In fields
            ' The copy is shallow. Font objects end up shared between original and clone, so
            ' disposing or swapping one affects what the other sees; Color and numeric values copy
            ' as values, and strings cannot change. A Public Const added to this class would also
            ' be returned by GetFields, and SetValue throws on such literal fields.
            field.SetValue(obj, field.GetValue(Me))
        Next

        Return obj

    End Function

    ''' <summary>
    ''' Builds a standalone instance for Excel AGM output. It is never loaded from the file and not
    ''' registered as the shared instance, so it starts from the initializer defaults plus the
    ''' overrides below: the torque line shown, six print header items hidden, 14 pt axis and legend
    ''' fonts, and a 60-unit legend line.
    ''' </summary>
    Public Shared Function CreateObjectForExcelAGM() As UserSetting

        Dim instance As New UserSetting

        instance.グラフ_回転トルク = True
        instance.印刷_グラフ_現場 = False
        instance.印刷_グラフ_担当 = False
        instance.印刷_グラフ_号棟 = False
        instance.印刷_グラフ_杭番 = False
        instance.印刷_グラフ_施工日時 = False
        instance.印刷_グラフ_施工時間 = False

        instance.グラフ_フォント_線色説明 = New Font("ＭＳ ゴシック", 14)
        instance.グラフ_フォント_パラメータ軸ラベル = New Font("ＭＳ ゴシック", 14)
        instance.グラフ_フォント_深度軸ラベル = New Font("ＭＳ ゴシック", 14)
        instance.グラフ_フォント_積算流量軸ラベル = New Font("ＭＳ ゴシック", 14)
        instance.グラフ_フォント_積算回転数軸ラベル = New Font("ＭＳ ゴシック", 14)
        instance.グラフ_フォント_回転トルク軸ラベル = New Font("ＭＳ ゴシック", 14)

        instance.グラフ_折れ線説明_線長さ = 60
        Return instance

    End Function

    ''' <summary>
    ''' Swaps the shared instance without loading it. Passing Nothing makes the next GetObject
    ''' create, and by default load, a fresh one.
    ''' </summary>
    Public Shared Sub ReplaceInstance(ByVal instance As UserSetting)
        m_instance = instance
    End Sub

#End Region


    ''' <summary>
    ''' Always returns SQLite, whatever the ServerType field holds.
    ''' </summary>
    Public Function GetServerType() As ServerTypeT

        Return ServerTypeT.SQLite

    End Function

    ''' <summary>
    ''' GetServerType always yields SQLite, so this returns SQLite_Datasource. The empty result is
    ''' only reached for another server type.
    ''' </summary>
    Public Function GetDatabasePath() As String

        Dim path As String = ""
        Dim currentServerType As ServerTypeT = GetServerType()

        If currentServerType = ServerTypeT.SQLite Then
            path = SQLite_Datasource
        End If

        Return path

    End Function

    ''' <summary>
    ''' Runs the base handling first, then rebuilds SQLite_Datasource. A blank path becomes
    ''' |FBAllUsersDir|\EM2013DB.db and sets the copy flag for Load; any other path is kept and the
    ''' flag cleared. Both cases then go through token expansion and rooting.
    ''' </summary>
    Protected Overrides Sub loadFromPair(ByVal dic As Dictionary(Of String, String))

        MyBase.loadFromPair(dic)

        Dim DBPath As String = ""

        ' Trim makes a path of only spaces count as empty and take the default.
        If SQLite_Datasource.Trim() = "" Then
            DBPath = "|" & DIR_TOKEN_FBALLUSERS & "|\EM2013DB.db"
            SQLite_DBSettingCopy = True
        Else
            DBPath = SQLite_Datasource
            SQLite_DBSettingCopy = False
        End If

        ' Expansion runs before rooting, so a token that expands to an absolute folder is not
        ' joined to the executable folder. A path with no tokens that is already absolute passes
        ' through both calls unchanged.
        SQLite_Datasource = toRootPath(replaceDirToken(DBPath))

    End Sub

    ''' <summary>
    ''' Relative paths are joined to the executable folder: "db\x.db" becomes
    ''' Path.Combine(AppFolder.ExeDirectory, "db\x.db"). "C:\x.db" is returned as is, and so is
    ''' "\x.db", since a leading backslash counts as rooted.
    ''' </summary>
    Public Function toRootPath(ByVal path As String) As String
        Dim rootedPath As String = path
        If System.IO.Path.IsPathRooted(rootedPath) = False Then
            rootedPath = System.IO.Path.Combine(AppFolder.ExeDirectory, rootedPath)
        End If
        Return rootedPath
    End Function

    Public Function replaceDirToken(ByVal src As String) As String

        ' |Documents| is replaced first and sets InDocuemtns only when that token was present. The
        ' flag is never reset to False here, so it stays True for the instance, and Clone carries
        ' it over.
        Dim replaced As String = src.Replace("|" & DIR_TOKEN_DOCUMENTS & "|", AppFolder.GetUserPath)

        If replaced <> src Then
            InDocuemtns = True
        End If

        ' The FBAllUsersDir token is expanded after the Documents check and does not touch
        ' InDocuemtns. For example, "|FBAllUsersDir|\EM2013DB.db" becomes the folder from
        ' AppFolder.GetFBAllUsersDir followed by \EM2013DB.db.
        Return replaced.Replace("|" & DIR_TOKEN_FBALLUSERS & "|", AppFolder.GetFBAllUsersDir)

    End Function

End Class
