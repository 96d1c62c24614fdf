Namespace My.Resources

    '''<summary>
    '''  ローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class Message

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  このクラスで使用されているキャッシュされた ResourceManager インスタンスを返します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ExecutionManager2013.Message", GetType(Message).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  このリソース クラスを使用して、すべての検索リソースに対し、
        '''  現在のスレッドの CurrentUICulture プロパティをオーバーライドします。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property CF_エラー表示() As String
            Get
                Return ResourceManager.GetString("CF_エラー表示", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_データなし() As String
            Get
                Return ResourceManager.GetString("CF_データなし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_データ形式違い() As String
            Get
                Return ResourceManager.GetString("CF_データ形式違い", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_フィード速度_不正() As String
            Get
                Return ResourceManager.GetString("CF_フィード速度_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_プロファイルエラー() As String
            Get
                Return ResourceManager.GetString("CF_プロファイルエラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_先頭行ゼロデータ() As String
            Get
                Return ResourceManager.GetString("CF_先頭行ゼロデータ", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_分秒_不正() As String
            Get
                Return ResourceManager.GetString("CF_分秒_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_区間施工時間_不正() As String
            Get
                Return ResourceManager.GetString("CF_区間施工時間_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_区間施工距離_不正() As String
            Get
                Return ResourceManager.GetString("CF_区間施工距離_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_区間施工速度_不正() As String
            Get
                Return ResourceManager.GetString("CF_区間施工速度_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_回転トルク_不正() As String
            Get
                Return ResourceManager.GetString("CF_回転トルク_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_回転数_不正() As String
            Get
                Return ResourceManager.GetString("CF_回転数_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_圧入力_不正() As String
            Get
                Return ResourceManager.GetString("CF_圧入力_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_年_不正() As String
            Get
                Return ResourceManager.GetString("CF_年_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_施工種別_不正() As String
            Get
                Return ResourceManager.GetString("CF_施工種別_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_日付_不正() As String
            Get
                Return ResourceManager.GetString("CF_日付_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_時_不正() As String
            Get
                Return ResourceManager.GetString("CF_時_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_時刻_不正() As String
            Get
                Return ResourceManager.GetString("CF_時刻_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_時刻順_不正() As String
            Get
                Return ResourceManager.GetString("CF_時刻順_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_月日_不正() As String
            Get
                Return ResourceManager.GetString("CF_月日_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_深度_不正() As String
            Get
                Return ResourceManager.GetString("CF_深度_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_異常データ() As String
            Get
                Return ResourceManager.GetString("CF_異常データ", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_着底トルク_不正1() As String
            Get
                Return ResourceManager.GetString("CF_着底トルク_不正1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_瞬時流量_不正() As String
            Get
                Return ResourceManager.GetString("CF_瞬時流量_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_積算回転数_不正() As String
            Get
                Return ResourceManager.GetString("CF_積算回転数_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_積算流量_不正() As String
            Get
                Return ResourceManager.GetString("CF_積算流量_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_管理トルク_不正() As String
            Get
                Return ResourceManager.GetString("CF_管理トルク_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_管理圧入力_不正() As String
            Get
                Return ResourceManager.GetString("CF_管理圧入力_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_経度_不正() As String
            Get
                Return ResourceManager.GetString("CF_経度_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_継杭したデータか_不正() As String
            Get
                Return ResourceManager.GetString("CF_継杭したデータか_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_緯度_不正() As String
            Get
                Return ResourceManager.GetString("CF_緯度_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_階層数_不正() As String
            Get
                Return ResourceManager.GetString("CF_階層数_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CF_項目不足() As String
            Get
                Return ResourceManager.GetString("CF_項目不足", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CFエラーデータ編集_未保存警告() As String
            Get
                Return ResourceManager.GetString("CFエラーデータ編集_未保存警告", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CFエラー一覧_未選択() As String
            Get
                Return ResourceManager.GetString("CFエラー一覧_未選択", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DB_データ全削除確認() As String
            Get
                Return ResourceManager.GetString("DB_データ全削除確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DB_データ削除失敗() As String
            Get
                Return ResourceManager.GetString("DB_データ削除失敗", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DB_データ削除完了() As String
            Get
                Return ResourceManager.GetString("DB_データ削除完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DB_データ圧縮失敗() As String
            Get
                Return ResourceManager.GetString("DB_データ圧縮失敗", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DB_データ圧縮成功() As String
            Get
                Return ResourceManager.GetString("DB_データ圧縮成功", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DB_データ圧縮確認() As String
            Get
                Return ResourceManager.GetString("DB_データ圧縮確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DB_初期化エラー() As String
            Get
                Return ResourceManager.GetString("DB_初期化エラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DB_容量やばい() As String
            Get
                Return ResourceManager.GetString("DB_容量やばい", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DB_形式違い() As String
            Get
                Return ResourceManager.GetString("DB_形式違い", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DB_更新完了() As String
            Get
                Return ResourceManager.GetString("DB_更新完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DBSet_Templateフォルダ駄目() As String
            Get
                Return ResourceManager.GetString("DBSet_Templateフォルダ駄目", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DBバージョンアップ処理エラー() As String
            Get
                Return ResourceManager.GetString("DBバージョンアップ処理エラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DBバージョンエラー() As String
            Get
                Return ResourceManager.GetString("DBバージョンエラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DBバージョン新しすぎ() As String
            Get
                Return ResourceManager.GetString("DBバージョン新しすぎ", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportEM2007_データなし() As String
            Get
                Return ResourceManager.GetString("ExportEM2007_データなし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportEM2007_フォルダ名無し() As String
            Get
                Return ResourceManager.GetString("ExportEM2007_フォルダ名無し", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportEM2007_フォルダ名無効() As String
            Get
                Return ResourceManager.GetString("ExportEM2007_フォルダ名無効", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportEM2007_フォルダ無し() As String
            Get
                Return ResourceManager.GetString("ExportEM2007_フォルダ無し", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportEM2007_上書き確認() As String
            Get
                Return ResourceManager.GetString("ExportEM2007_上書き確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportEM2007_中止() As String
            Get
                Return ResourceManager.GetString("ExportEM2007_中止", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportEM2007_出力先名無し() As String
            Get
                Return ResourceManager.GetString("ExportEM2007_出力先名無し", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportEM2007_圧縮() As String
            Get
                Return ResourceManager.GetString("ExportEM2007_圧縮", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportEM2007_完了() As String
            Get
                Return ResourceManager.GetString("ExportEM2007_完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportEM2007_実行() As String
            Get
                Return ResourceManager.GetString("ExportEM2007_実行", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportEM2007_未完了() As String
            Get
                Return ResourceManager.GetString("ExportEM2007_未完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportEM2007_現場() As String
            Get
                Return ResourceManager.GetString("ExportEM2007_現場", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportEM2007_現場No指定異常() As String
            Get
                Return ResourceManager.GetString("ExportEM2007_現場No指定異常", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FBBK_パス無し() As String
            Get
                Return ResourceManager.GetString("FBBK_パス無し", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FBBK_失敗() As String
            Get
                Return ResourceManager.GetString("FBBK_失敗", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FBBK_完了() As String
            Get
                Return ResourceManager.GetString("FBBK_完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FBBK_実行確認() As String
            Get
                Return ResourceManager.GetString("FBBK_実行確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FBRS_パス無し() As String
            Get
                Return ResourceManager.GetString("FBRS_パス無し", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FBRS_失敗() As String
            Get
                Return ResourceManager.GetString("FBRS_失敗", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FBRS_完了() As String
            Get
                Return ResourceManager.GetString("FBRS_完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FBRS_実行確認() As String
            Get
                Return ResourceManager.GetString("FBRS_実行確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_DB圧縮中() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_DB圧縮中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_DB登録中() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_DB登録中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_ファイルエラー1() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_ファイルエラー1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_ファイルエラー2() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_ファイルエラー2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_フォルダ名無し() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_フォルダ名無し", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_フォルダ指定間違い() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_フォルダ指定間違い", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_フォルダ構成エラー() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_フォルダ構成エラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_フォルダ選択() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_フォルダ選択", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_中止() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_中止", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_中止確認() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_中止確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_備考() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_備考", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_完了() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_実行() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_実行", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_未完了() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_未完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_検証中() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_検証中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_注意書き() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_注意書き", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_診断完了() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_診断完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2000_項目不足() As String
            Get
                Return ResourceManager.GetString("ImportEM2000_項目不足", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2007_DB圧縮中() As String
            Get
                Return ResourceManager.GetString("ImportEM2007_DB圧縮中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2007_DB登録中() As String
            Get
                Return ResourceManager.GetString("ImportEM2007_DB登録中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2007_バージョンファイルなし() As String
            Get
                Return ResourceManager.GetString("ImportEM2007_バージョンファイルなし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2007_ファイル異常() As String
            Get
                Return ResourceManager.GetString("ImportEM2007_ファイル異常", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2007_フォルダ名無し() As String
            Get
                Return ResourceManager.GetString("ImportEM2007_フォルダ名無し", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2007_フォルダ選択() As String
            Get
                Return ResourceManager.GetString("ImportEM2007_フォルダ選択", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2007_中止() As String
            Get
                Return ResourceManager.GetString("ImportEM2007_中止", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2007_中止確認() As String
            Get
                Return ResourceManager.GetString("ImportEM2007_中止確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2007_互換性なし() As String
            Get
                Return ResourceManager.GetString("ImportEM2007_互換性なし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2007_完了() As String
            Get
                Return ResourceManager.GetString("ImportEM2007_完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2007_実行() As String
            Get
                Return ResourceManager.GetString("ImportEM2007_実行", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2007_未完了() As String
            Get
                Return ResourceManager.GetString("ImportEM2007_未完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2007_現場なし() As String
            Get
                Return ResourceManager.GetString("ImportEM2007_現場なし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2007_行数ゼロ() As String
            Get
                Return ResourceManager.GetString("ImportEM2007_行数ゼロ", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportEM2007_解凍中() As String
            Get
                Return ResourceManager.GetString("ImportEM2007_解凍中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property URL_お問い合わせ() As String
            Get
                Return ResourceManager.GetString("URL_お問い合わせ", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property URL_サポートホームページ() As String
            Get
                Return ResourceManager.GetString("URL_サポートホームページ", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property URL_バージョンアップファイル() As String
            Get
                Return ResourceManager.GetString("URL_バージョンアップファイル", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property URL_バージョンチェック() As String
            Get
                Return ResourceManager.GetString("URL_バージョンチェック", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_タイトル() As String
            Get
                Return ResourceManager.GetString("XL_タイトル", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_区間データ() As String
            Get
                Return ResourceManager.GetString("XL_区間データ", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_施工データ() As String
            Get
                Return ResourceManager.GetString("XL_施工データ", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_杭_号棟() As String
            Get
                Return ResourceManager.GetString("XL_杭_号棟", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_杭_回転トルク() As String
            Get
                Return ResourceManager.GetString("XL_杭_回転トルク", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_杭_圧入力() As String
            Get
                Return ResourceManager.GetString("XL_杭_圧入力", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_杭_最大深度() As String
            Get
                Return ResourceManager.GetString("XL_杭_最大深度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_杭_杭番() As String
            Get
                Return ResourceManager.GetString("XL_杭_杭番", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_杭_積算回転数() As String
            Get
                Return ResourceManager.GetString("XL_杭_積算回転数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_杭_積算流量() As String
            Get
                Return ResourceManager.GetString("XL_杭_積算流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_杭_終了日() As String
            Get
                Return ResourceManager.GetString("XL_杭_終了日", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_杭_終了時間() As String
            Get
                Return ResourceManager.GetString("XL_杭_終了時間", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_杭_開始日() As String
            Get
                Return ResourceManager.GetString("XL_杭_開始日", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_杭_開始時間() As String
            Get
                Return ResourceManager.GetString("XL_杭_開始時間", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_杭_電流() As String
            Get
                Return ResourceManager.GetString("XL_杭_電流", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_現場_セメント比重() As String
            Get
                Return ResourceManager.GetString("XL_現場_セメント比重", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_現場_住所() As String
            Get
                Return ResourceManager.GetString("XL_現場_住所", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_現場_備考() As String
            Get
                Return ResourceManager.GetString("XL_現場_備考", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_現場_担当者名() As String
            Get
                Return ResourceManager.GetString("XL_現場_担当者名", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_現場_施工終了日() As String
            Get
                Return ResourceManager.GetString("XL_現場_施工終了日", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_現場_施工開始日() As String
            Get
                Return ResourceManager.GetString("XL_現場_施工開始日", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_現場_現場No() As String
            Get
                Return ResourceManager.GetString("XL_現場_現場No", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_現場_現場名() As String
            Get
                Return ResourceManager.GetString("XL_現場_現場名", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_現場_羽根枚数() As String
            Get
                Return ResourceManager.GetString("XL_現場_羽根枚数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_現場_配合比() As String
            Get
                Return ResourceManager.GetString("XL_現場_配合比", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property XL_階層データ() As String
            Get
                Return ResourceManager.GetString("XL_階層データ", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property アプリ_終了確認() As String
            Get
                Return ResourceManager.GetString("アプリ_終了確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_セメント比重() As String
            Get
                Return ResourceManager.GetString("グラフ_セメント比重", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_データ無し() As String
            Get
                Return ResourceManager.GetString("グラフ_データ無し", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_フィード速度() As String
            Get
                Return ResourceManager.GetString("グラフ_フィード速度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_フッター_最大トルク() As String
            Get
                Return ResourceManager.GetString("グラフ_フッター_最大トルク", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_フッター_最大深度() As String
            Get
                Return ResourceManager.GetString("グラフ_フッター_最大深度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_フッター_積算流量() As String
            Get
                Return ResourceManager.GetString("グラフ_フッター_積算流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_住所() As String
            Get
                Return ResourceManager.GetString("グラフ_住所", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_備考() As String
            Get
                Return ResourceManager.GetString("グラフ_備考", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_前データなし() As String
            Get
                Return ResourceManager.GetString("グラフ_前データなし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_区間_GL表記() As String
            Get
                Return ResourceManager.GetString("グラフ_区間_GL表記", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_区間_TOTAL() As String
            Get
                Return ResourceManager.GetString("グラフ_区間_TOTAL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_区間_最終深度表記() As String
            Get
                Return ResourceManager.GetString("グラフ_区間_最終深度表記", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_区間_流量ヘッダー() As String
            Get
                Return ResourceManager.GetString("グラフ_区間_流量ヘッダー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_区間_羽根ヘッダー() As String
            Get
                Return ResourceManager.GetString("グラフ_区間_羽根ヘッダー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_号棟() As String
            Get
                Return ResourceManager.GetString("グラフ_号棟", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_回転トルク() As String
            Get
                Return ResourceManager.GetString("グラフ_回転トルク", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_回転数() As String
            Get
                Return ResourceManager.GetString("グラフ_回転数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_圧入力() As String
            Get
                Return ResourceManager.GetString("グラフ_圧入力", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_スラリー吐出量() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_スラリー吐出量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_フッター_タイトル() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_フッター_タイトル", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_フッター_先端処理部() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_フッター_先端処理部", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_フッター_先端処理部_タイトル() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_フッター_先端処理部_タイトル", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_フッター_先端処理部_基準軸回転_タイトル() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_フッター_先端処理部_基準軸回転_タイトル", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_フッター_先端処理部_実績軸回転_タイトル() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_フッター_先端処理部_実績軸回転_タイトル", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_フッター_回転トルク() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_フッター_回転トルク", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_フッター_回転トルク_単位() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_フッター_回転トルク_単位", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_フッター_基準軸回転_タイトル() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_フッター_基準軸回転_タイトル", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_フッター_深度() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_フッター_深度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_フッター_深度_単位() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_フッター_深度_単位", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_フッター_空掘部() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_フッター_空掘部", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_フッター_羽根切回数() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_フッター_羽根切回数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_フッター_羽根枚数() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_フッター_羽根枚数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_フッター_計算結果() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_フッター_計算結果", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_フッター_速度() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_フッター_速度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_フッター_速度_単位() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_フッター_速度_単位", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_回転トルク() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_回転トルク", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_圧入力() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_圧入力", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_深度() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_深度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_羽根切回数() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_羽根切回数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_多層_貫入速度() As String
            Get
                Return ResourceManager.GetString("グラフ_多層_貫入速度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_担当者名() As String
            Get
                Return ResourceManager.GetString("グラフ_担当者名", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_改良径() As String
            Get
                Return ResourceManager.GetString("グラフ_改良径", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_施工日時() As String
            Get
                Return ResourceManager.GetString("グラフ_施工日時", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_施工時間() As String
            Get
                Return ResourceManager.GetString("グラフ_施工時間", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_日付() As String
            Get
                Return ResourceManager.GetString("グラフ_日付", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_最大値_フィード速度() As String
            Get
                Return ResourceManager.GetString("グラフ_最大値_フィード速度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_最大値_回転トルク() As String
            Get
                Return ResourceManager.GetString("グラフ_最大値_回転トルク", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_最大値_回転数() As String
            Get
                Return ResourceManager.GetString("グラフ_最大値_回転数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_最大値_圧入力() As String
            Get
                Return ResourceManager.GetString("グラフ_最大値_圧入力", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_最大値_時間() As String
            Get
                Return ResourceManager.GetString("グラフ_最大値_時間", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_最大値_深度() As String
            Get
                Return ResourceManager.GetString("グラフ_最大値_深度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_最大値_瞬時流量() As String
            Get
                Return ResourceManager.GetString("グラフ_最大値_瞬時流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_最大値_積算回転数() As String
            Get
                Return ResourceManager.GetString("グラフ_最大値_積算回転数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_最大値_積算流量() As String
            Get
                Return ResourceManager.GetString("グラフ_最大値_積算流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_最大値_電流() As String
            Get
                Return ResourceManager.GetString("グラフ_最大値_電流", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_杭no_杭番_号棟() As String
            Get
                Return ResourceManager.GetString("グラフ_杭no_杭番_号棟", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_杭番() As String
            Get
                Return ResourceManager.GetString("グラフ_杭番", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_構成中() As String
            Get
                Return ResourceManager.GetString("グラフ_構成中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_機種名() As String
            Get
                Return ResourceManager.GetString("グラフ_機種名", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_次データなし() As String
            Get
                Return ResourceManager.GetString("グラフ_次データなし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_深度() As String
            Get
                Return ResourceManager.GetString("グラフ_深度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_現場名() As String
            Get
                Return ResourceManager.GetString("グラフ_現場名", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_瞬時流量() As String
            Get
                Return ResourceManager.GetString("グラフ_瞬時流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_種別() As String
            Get
                Return ResourceManager.GetString("グラフ_種別", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_積算回転数() As String
            Get
                Return ResourceManager.GetString("グラフ_積算回転数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_積算流量() As String
            Get
                Return ResourceManager.GetString("グラフ_積算流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_羽根枚数() As String
            Get
                Return ResourceManager.GetString("グラフ_羽根枚数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_軸_フィード速度() As String
            Get
                Return ResourceManager.GetString("グラフ_軸_フィード速度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_軸_回転トルク() As String
            Get
                Return ResourceManager.GetString("グラフ_軸_回転トルク", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_軸_回転数() As String
            Get
                Return ResourceManager.GetString("グラフ_軸_回転数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_軸_圧入力() As String
            Get
                Return ResourceManager.GetString("グラフ_軸_圧入力", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_軸_時間() As String
            Get
                Return ResourceManager.GetString("グラフ_軸_時間", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_軸_深度() As String
            Get
                Return ResourceManager.GetString("グラフ_軸_深度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_軸_瞬時流量() As String
            Get
                Return ResourceManager.GetString("グラフ_軸_瞬時流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_軸_積算回転数() As String
            Get
                Return ResourceManager.GetString("グラフ_軸_積算回転数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_軸_積算流量() As String
            Get
                Return ResourceManager.GetString("グラフ_軸_積算流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_軸_電流() As String
            Get
                Return ResourceManager.GetString("グラフ_軸_電流", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_配合比() As String
            Get
                Return ResourceManager.GetString("グラフ_配合比", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_フッター_フィード速度() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_フッター_フィード速度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_フッター_回転トルク() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_フッター_回転トルク", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_フッター_回転数() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_フッター_回転数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_フッター_圧入力() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_フッター_圧入力", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_フッター_最大深度() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_フッター_最大深度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_フッター_瞬時流量() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_フッター_瞬時流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_フッター_積算回転数() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_フッター_積算回転数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_フッター_積算流量() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_フッター_積算流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_フッター2_積算流量() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_フッター2_積算流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_フッター2_積算羽根切() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_フッター2_積算羽根切", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_回転トルク() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_回転トルク", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_圧入力() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_圧入力", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_実施流量1() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_実施流量1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_実施流量2() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_実施流量2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_実施羽根切1() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_実施羽根切1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_実施羽根切2() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_実施羽根切2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_深度_GL() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_深度_GL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_深度_深度() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_深度_深度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_深度範囲() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_深度範囲", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_添加量() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_添加量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_目標流量() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_目標流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_目標羽根切() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_目標羽根切", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_空掘表記() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_空掘表記", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_貫入速度() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_貫入速度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_距離() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_距離", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_階層() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_階層", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_階層深度範囲() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_階層深度範囲", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_階層_階層表記() As String
            Get
                Return ResourceManager.GetString("グラフ_階層_階層表記", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property グラフ_電流() As String
            Get
                Return ResourceManager.GetString("グラフ_電流", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property タイトル() As String
            Get
                Return ResourceManager.GetString("タイトル", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property タイトル_データ形式() As String
            Get
                Return ResourceManager.GetString("タイトル_データ形式", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property データベース接続エラー() As String
            Get
                Return ResourceManager.GetString("データベース接続エラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ドライブ_ネットワークドライブ禁止() As String
            Get
                Return ResourceManager.GetString("ドライブ_ネットワークドライブ禁止", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ドライブ_パス未設定() As String
            Get
                Return ResourceManager.GetString("ドライブ_パス未設定", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ドライブ_フォーマット不可() As String
            Get
                Return ResourceManager.GetString("ドライブ_フォーマット不可", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ドライブ_準備エラー() As String
            Get
                Return ResourceManager.GetString("ドライブ_準備エラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ドライブ_準備できてない() As String
            Get
                Return ResourceManager.GetString("ドライブ_準備できてない", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property バージョンアップ_ダウンロード確認() As String
            Get
                Return ResourceManager.GetString("バージョンアップ_ダウンロード確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property バージョンアップ_必要なし() As String
            Get
                Return ResourceManager.GetString("バージョンアップ_必要なし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property バージョンアップ_確認中() As String
            Get
                Return ResourceManager.GetString("バージョンアップ_確認中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property バージョンアップ_開始失敗() As String
            Get
                Return ResourceManager.GetString("バージョンアップ_開始失敗", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property バージョンアップ_開始確認() As String
            Get
                Return ResourceManager.GetString("バージョンアップ_開始確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property フォルダ_LOGじゃない() As String
            Get
                Return ResourceManager.GetString("フォルダ_LOGじゃない", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property フォルダ_パス空白() As String
            Get
                Return ResourceManager.GetString("フォルダ_パス空白", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property フォルダ_区間_一覧() As String
            Get
                Return ResourceManager.GetString("フォルダ_区間_一覧", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property フォルダ_施工_一覧() As String
            Get
                Return ResourceManager.GetString("フォルダ_施工_一覧", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property フォルダ_階層_一覧() As String
            Get
                Return ResourceManager.GetString("フォルダ_階層_一覧", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property マニュアル_起動エラー() As String
            Get
                Return ResourceManager.GetString("マニュアル_起動エラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メイン_未保存確認() As String
            Get
                Return ResourceManager.GetString("メイン_未保存確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_カードなし() As String
            Get
                Return ResourceManager.GetString("メモリ_カードなし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_シリアルポートエラー() As String
            Get
                Return ResourceManager.GetString("メモリ_シリアルポートエラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_スキャン中() As String
            Get
                Return ResourceManager.GetString("メモリ_スキャン中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_データなし() As String
            Get
                Return ResourceManager.GetString("メモリ_データなし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_データなしエラー() As String
            Get
                Return ResourceManager.GetString("メモリ_データなしエラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_データ形式違い() As String
            Get
                Return ResourceManager.GetString("メモリ_データ形式違い", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_データ読み込み中() As String
            Get
                Return ResourceManager.GetString("メモリ_データ読み込み中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_データ長不足() As String
            Get
                Return ResourceManager.GetString("メモリ_データ長不足", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_プロファイルエラー() As String
            Get
                Return ResourceManager.GetString("メモリ_プロファイルエラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_ライトエラー() As String
            Get
                Return ResourceManager.GetString("メモリ_ライトエラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_リードエラー() As String
            Get
                Return ResourceManager.GetString("メモリ_リードエラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_リードエラー_データ本数() As String
            Get
                Return ResourceManager.GetString("メモリ_リードエラー_データ本数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_リードエラー_最終アドレス() As String
            Get
                Return ResourceManager.GetString("メモリ_リードエラー_最終アドレス", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_ロード失敗() As String
            Get
                Return ResourceManager.GetString("メモリ_ロード失敗", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_全読み確認() As String
            Get
                Return ResourceManager.GetString("メモリ_全読み確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_初期化完了() As String
            Get
                Return ResourceManager.GetString("メモリ_初期化完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_初期化確認() As String
            Get
                Return ResourceManager.GetString("メモリ_初期化確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_日付_不正() As String
            Get
                Return ResourceManager.GetString("メモリ_日付_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_時刻_不正() As String
            Get
                Return ResourceManager.GetString("メモリ_時刻_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_杭表現() As String
            Get
                Return ResourceManager.GetString("メモリ_杭表現", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_異常データ有り() As String
            Get
                Return ResourceManager.GetString("メモリ_異常データ有り", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_異常データ有り無視() As String
            Get
                Return ResourceManager.GetString("メモリ_異常データ有り無視", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_異常データ有り無視1() As String
            Get
                Return ResourceManager.GetString("メモリ_異常データ有り無視1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ_電池電圧低い() As String
            Get
                Return ResourceManager.GetString("メモリ_電池電圧低い", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property メモリ不足() As String
            Get
                Return ResourceManager.GetString("メモリ不足", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ライセンスエラー() As String
            Get
                Return ResourceManager.GetString("ライセンスエラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ライセンスキーエラー() As String
            Get
                Return ResourceManager.GetString("ライセンスキーエラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_CF柱状1() As String
            Get
                Return ResourceManager.GetString("並び_CF柱状1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_CF柱状2() As String
            Get
                Return ResourceManager.GetString("並び_CF柱状2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_CF柱状3() As String
            Get
                Return ResourceManager.GetString("並び_CF柱状3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_CF鋼管1() As String
            Get
                Return ResourceManager.GetString("並び_CF鋼管1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_CF鋼管2() As String
            Get
                Return ResourceManager.GetString("並び_CF鋼管2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_CF鋼管3() As String
            Get
                Return ResourceManager.GetString("並び_CF鋼管3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_メモリ柱状1() As String
            Get
                Return ResourceManager.GetString("並び_メモリ柱状1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_メモリ柱状2() As String
            Get
                Return ResourceManager.GetString("並び_メモリ柱状2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_メモリ柱状3() As String
            Get
                Return ResourceManager.GetString("並び_メモリ柱状3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_メモリ鋼管1() As String
            Get
                Return ResourceManager.GetString("並び_メモリ鋼管1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_メモリ鋼管2() As String
            Get
                Return ResourceManager.GetString("並び_メモリ鋼管2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_メモリ鋼管3() As String
            Get
                Return ResourceManager.GetString("並び_メモリ鋼管3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_新タッチパネル柱状1() As String
            Get
                Return ResourceManager.GetString("並び_新タッチパネル柱状1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_新タッチパネル柱状2() As String
            Get
                Return ResourceManager.GetString("並び_新タッチパネル柱状2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_新タッチパネル柱状3() As String
            Get
                Return ResourceManager.GetString("並び_新タッチパネル柱状3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_新タッチパネル鋼管1() As String
            Get
                Return ResourceManager.GetString("並び_新タッチパネル鋼管1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_新タッチパネル鋼管2() As String
            Get
                Return ResourceManager.GetString("並び_新タッチパネル鋼管2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_新タッチパネル鋼管3() As String
            Get
                Return ResourceManager.GetString("並び_新タッチパネル鋼管3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_杭一覧1() As String
            Get
                Return ResourceManager.GetString("並び_杭一覧1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_杭一覧2() As String
            Get
                Return ResourceManager.GetString("並び_杭一覧2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 並び_現場検索1() As String
            Get
                Return ResourceManager.GetString("並び_現場検索1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 住所_郵便番号短い() As String
            Get
                Return ResourceManager.GetString("住所_郵便番号短い", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 体験版_タイトル() As String
            Get
                Return ResourceManager.GetString("体験版_タイトル", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 体験版_不正() As String
            Get
                Return ResourceManager.GetString("体験版_不正", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 体験版_印刷不可() As String
            Get
                Return ResourceManager.GetString("体験版_印刷不可", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 体験版_期限切れ() As String
            Get
                Return ResourceManager.GetString("体験版_期限切れ", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 体験版_確認() As String
            Get
                Return ResourceManager.GetString("体験版_確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 全削除_文言() As String
            Get
                Return ResourceManager.GetString("全削除_文言", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 全削除_確認() As String
            Get
                Return ResourceManager.GetString("全削除_確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_グラフ_個別_方法1() As String
            Get
                Return ResourceManager.GetString("印刷_グラフ_個別_方法1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_グラフ_個別_方法2() As String
            Get
                Return ResourceManager.GetString("印刷_グラフ_個別_方法2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_グラフ_集約_方法1() As String
            Get
                Return ResourceManager.GetString("印刷_グラフ_集約_方法1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_グラフ_集約_方法2() As String
            Get
                Return ResourceManager.GetString("印刷_グラフ_集約_方法2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_グラフ_集約区間_方法1() As String
            Get
                Return ResourceManager.GetString("印刷_グラフ_集約区間_方法1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_グラフ_集約区間_方法2() As String
            Get
                Return ResourceManager.GetString("印刷_グラフ_集約区間_方法2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_グラフ色同一化確認() As String
            Get
                Return ResourceManager.GetString("印刷_グラフ色同一化確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_データなし() As String
            Get
                Return ResourceManager.GetString("印刷_データなし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_プリンタ無し() As String
            Get
                Return ResourceManager.GetString("印刷_プリンタ無し", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_ページ指定ミス() As String
            Get
                Return ResourceManager.GetString("印刷_ページ指定ミス", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_タイトル() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_タイトル", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_フィード速度() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_フィード速度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_区間指定積算回転数() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_区間指定積算回転数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_区間指定積算流量() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_区間指定積算流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_号棟() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_号棟", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_回転トルク() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_回転トルク", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_回転数() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_回転数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_圧入力() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_圧入力", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_担当() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_担当", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_指定範囲積算回転数() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_指定範囲積算回転数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_指定範囲積算流量() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_指定範囲積算流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_換算積算回転数() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_換算積算回転数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_換算積算流量() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_換算積算流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_日付() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_日付", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_時間() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_時間", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_杭番() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_杭番", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_深度() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_深度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_現場() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_現場", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_瞬時流量() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_瞬時流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_積算回転数() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_積算回転数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_積算流量() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_積算流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_羽根切回数() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_羽根切回数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_羽根切回転数() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_羽根切回転数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_施工データ_電流() As String
            Get
                Return ResourceManager.GetString("印刷_施工データ_電流", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_杭一覧_タイトル() As String
            Get
                Return ResourceManager.GetString("印刷_杭一覧_タイトル", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_杭一覧_トータル流量() As String
            Get
                Return ResourceManager.GetString("印刷_杭一覧_トータル流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_杭一覧_住所() As String
            Get
                Return ResourceManager.GetString("印刷_杭一覧_住所", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_杭一覧_備考() As String
            Get
                Return ResourceManager.GetString("印刷_杭一覧_備考", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_杭一覧_固化材使用量() As String
            Get
                Return ResourceManager.GetString("印刷_杭一覧_固化材使用量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_杭一覧_担当者() As String
            Get
                Return ResourceManager.GetString("印刷_杭一覧_担当者", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_杭一覧_施工期間() As String
            Get
                Return ResourceManager.GetString("印刷_杭一覧_施工期間", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_杭一覧_杭総延長() As String
            Get
                Return ResourceManager.GetString("印刷_杭一覧_杭総延長", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_杭一覧_流量と固化材使用量() As String
            Get
                Return ResourceManager.GetString("印刷_杭一覧_流量と固化材使用量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_杭一覧_現場名() As String
            Get
                Return ResourceManager.GetString("印刷_杭一覧_現場名", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷_階層_縦ダメ() As String
            Get
                Return ResourceManager.GetString("印刷_階層_縦ダメ", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 印刷フォント() As String
            Get
                Return ResourceManager.GetString("印刷フォント", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 想定外のエラー() As String
            Get
                Return ResourceManager.GetString("想定外のエラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 担当者_未登録() As String
            Get
                Return ResourceManager.GetString("担当者_未登録", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 担当者M_保存失敗() As String
            Get
                Return ResourceManager.GetString("担当者M_保存失敗", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 担当者M_保存成功() As String
            Get
                Return ResourceManager.GetString("担当者M_保存成功", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 担当者M_保存確認() As String
            Get
                Return ResourceManager.GetString("担当者M_保存確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 担当者M_初期化確認() As String
            Get
                Return ResourceManager.GetString("担当者M_初期化確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 担当者M_既に使われている() As String
            Get
                Return ResourceManager.GetString("担当者M_既に使われている", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 担当者M_行削除確認() As String
            Get
                Return ResourceManager.GetString("担当者M_行削除確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 接続ポート検索_未発見() As String
            Get
                Return ResourceManager.GetString("接続ポート検索_未発見", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 接続ポート検索_発見() As String
            Get
                Return ResourceManager.GetString("接続ポート検索_発見", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 新タッチパネルデータ読込_データなし() As String
            Get
                Return ResourceManager.GetString("新タッチパネルデータ読込_データなし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工グラフ_出力完了() As String
            Get
                Return ResourceManager.GetString("施工グラフ_出力完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_Excel連携エラー() As String
            Get
                Return ResourceManager.GetString("施工データ_Excel連携エラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_Excel連携不可() As String
            Get
                Return ResourceManager.GetString("施工データ_Excel連携不可", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_Excel連携処理中() As String
            Get
                Return ResourceManager.GetString("施工データ_Excel連携処理中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_Excel連携説明() As String
            Get
                Return ResourceManager.GetString("施工データ_Excel連携説明", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_Excel連携開始() As String
            Get
                Return ResourceManager.GetString("施工データ_Excel連携開始", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_タイトル() As String
            Get
                Return ResourceManager.GetString("施工データ_タイトル", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_リロード失敗() As String
            Get
                Return ResourceManager.GetString("施工データ_リロード失敗", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_保存失敗() As String
            Get
                Return ResourceManager.GetString("施工データ_保存失敗", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_保存成功() As String
            Get
                Return ResourceManager.GetString("施工データ_保存成功", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_保存確認() As String
            Get
                Return ResourceManager.GetString("施工データ_保存確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_元データ置き換え保存確認() As String
            Get
                Return ResourceManager.GetString("施工データ_元データ置き換え保存確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_旧データ出力完了() As String
            Get
                Return ResourceManager.GetString("施工データ_旧データ出力完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_旧データ取り込み確認() As String
            Get
                Return ResourceManager.GetString("施工データ_旧データ取り込み確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_旧データ取り込み確認2() As String
            Get
                Return ResourceManager.GetString("施工データ_旧データ取り込み確認2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_未保存() As String
            Get
                Return ResourceManager.GetString("施工データ_未保存", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_未保存2() As String
            Get
                Return ResourceManager.GetString("施工データ_未保存2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_編集_連続値確認() As String
            Get
                Return ResourceManager.GetString("施工データ_編集_連続値確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_行削除確認() As String
            Get
                Return ResourceManager.GetString("施工データ_行削除確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_誤り_フィード速度() As String
            Get
                Return ResourceManager.GetString("施工データ_誤り_フィード速度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_誤り_回転トルク() As String
            Get
                Return ResourceManager.GetString("施工データ_誤り_回転トルク", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_誤り_回転数() As String
            Get
                Return ResourceManager.GetString("施工データ_誤り_回転数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_誤り_圧入力() As String
            Get
                Return ResourceManager.GetString("施工データ_誤り_圧入力", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_誤り_日付() As String
            Get
                Return ResourceManager.GetString("施工データ_誤り_日付", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_誤り_日付_形式() As String
            Get
                Return ResourceManager.GetString("施工データ_誤り_日付_形式", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_誤り_時間() As String
            Get
                Return ResourceManager.GetString("施工データ_誤り_時間", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_誤り_時間_形式() As String
            Get
                Return ResourceManager.GetString("施工データ_誤り_時間_形式", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_誤り_深度() As String
            Get
                Return ResourceManager.GetString("施工データ_誤り_深度", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_誤り_瞬時流量() As String
            Get
                Return ResourceManager.GetString("施工データ_誤り_瞬時流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_誤り_積算回転数() As String
            Get
                Return ResourceManager.GetString("施工データ_誤り_積算回転数", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_誤り_積算流量() As String
            Get
                Return ResourceManager.GetString("施工データ_誤り_積算流量", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 施工データ_誤り_電流() As String
            Get
                Return ResourceManager.GetString("施工データ_誤り_電流", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_XL完了() As String
            Get
                Return ResourceManager.GetString("杭一覧_XL完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_保存うながす() As String
            Get
                Return ResourceManager.GetString("杭一覧_保存うながす", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_保存失敗() As String
            Get
                Return ResourceManager.GetString("杭一覧_保存失敗", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_保存成功() As String
            Get
                Return ResourceManager.GetString("杭一覧_保存成功", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_保存確認() As String
            Get
                Return ResourceManager.GetString("杭一覧_保存確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_初期化確認() As String
            Get
                Return ResourceManager.GetString("杭一覧_初期化確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_印刷_保存してない() As String
            Get
                Return ResourceManager.GetString("杭一覧_印刷_保存してない", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_印刷_配合表がない() As String
            Get
                Return ResourceManager.GetString("杭一覧_印刷_配合表がない", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_印刷_階層設定がない() As String
            Get
                Return ResourceManager.GetString("杭一覧_印刷_階層設定がない", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_号棟未入力() As String
            Get
                Return ResourceManager.GetString("杭一覧_号棟未入力", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_号棟杭番存在しない() As String
            Get
                Return ResourceManager.GetString("杭一覧_号棟杭番存在しない", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_号棟杭番重複() As String
            Get
                Return ResourceManager.GetString("杭一覧_号棟杭番重複", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_同一現場No() As String
            Get
                Return ResourceManager.GetString("杭一覧_同一現場No", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_未登録() As String
            Get
                Return ResourceManager.GetString("杭一覧_未登録", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_杭データ削除確認() As String
            Get
                Return ResourceManager.GetString("杭一覧_杭データ削除確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_杭番未入力() As String
            Get
                Return ResourceManager.GetString("杭一覧_杭番未入力", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_杭表示中() As String
            Get
                Return ResourceManager.GetString("杭一覧_杭表示中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_杭追記説明() As String
            Get
                Return ResourceManager.GetString("杭一覧_杭追記説明", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_現場Noなし() As String
            Get
                Return ResourceManager.GetString("杭一覧_現場Noなし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_現場データ削除確認() As String
            Get
                Return ResourceManager.GetString("杭一覧_現場データ削除確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_行追加_号棟入れろ() As String
            Get
                Return ResourceManager.GetString("杭一覧_行追加_号棟入れろ", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_行追加_杭番入れろ() As String
            Get
                Return ResourceManager.GetString("杭一覧_行追加_杭番入れろ", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_行追加_重複() As String
            Get
                Return ResourceManager.GetString("杭一覧_行追加_重複", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_表示_保存してない() As String
            Get
                Return ResourceManager.GetString("杭一覧_表示_保存してない", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_表記_未編集優先() As String
            Get
                Return ResourceManager.GetString("杭一覧_表記_未編集優先", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭一覧_表記_編集済み優先() As String
            Get
                Return ResourceManager.GetString("杭一覧_表記_編集済み優先", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭移動_保存中() As String
            Get
                Return ResourceManager.GetString("杭移動_保存中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭移動_保存確認() As String
            Get
                Return ResourceManager.GetString("杭移動_保存確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭移動_失敗() As String
            Get
                Return ResourceManager.GetString("杭移動_失敗", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭移動_完了() As String
            Get
                Return ResourceManager.GetString("杭移動_完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭移動_杭重複エラー() As String
            Get
                Return ResourceManager.GetString("杭移動_杭重複エラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭移動_現場No同一() As String
            Get
                Return ResourceManager.GetString("杭移動_現場No同一", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭移動_現場No無し() As String
            Get
                Return ResourceManager.GetString("杭移動_現場No無し", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭移動_現場存在しない() As String
            Get
                Return ResourceManager.GetString("杭移動_現場存在しない", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭複製_保存中() As String
            Get
                Return ResourceManager.GetString("杭複製_保存中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭複製_複写元無し() As String
            Get
                Return ResourceManager.GetString("杭複製_複写元無し", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭追加_複製中() As String
            Get
                Return ResourceManager.GetString("杭追加_複製中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭追加_複製失敗() As String
            Get
                Return ResourceManager.GetString("杭追加_複製失敗", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭追加_複製完了() As String
            Get
                Return ResourceManager.GetString("杭追加_複製完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 杭追加_複製確認() As String
            Get
                Return ResourceManager.GetString("杭追加_複製確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 柱状_エラー有り() As String
            Get
                Return ResourceManager.GetString("柱状_エラー有り", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 柱状_クリア確認() As String
            Get
                Return ResourceManager.GetString("柱状_クリア確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 柱状_パスなし() As String
            Get
                Return ResourceManager.GetString("柱状_パスなし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 柱状_上書き確認() As String
            Get
                Return ResourceManager.GetString("柱状_上書き確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 柱状_保存データなし() As String
            Get
                Return ResourceManager.GetString("柱状_保存データなし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 柱状_保存中() As String
            Get
                Return ResourceManager.GetString("柱状_保存中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 柱状_保存中断() As String
            Get
                Return ResourceManager.GetString("柱状_保存中断", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 柱状_保存失敗() As String
            Get
                Return ResourceManager.GetString("柱状_保存失敗", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 柱状_保存成功() As String
            Get
                Return ResourceManager.GetString("柱状_保存成功", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 柱状_保存確認_新規() As String
            Get
                Return ResourceManager.GetString("柱状_保存確認_新規", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 柱状_保存確認_追記() As String
            Get
                Return ResourceManager.GetString("柱状_保存確認_追記", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 柱状_号棟連番確認() As String
            Get
                Return ResourceManager.GetString("柱状_号棟連番確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 柱状_同一現場No() As String
            Get
                Return ResourceManager.GetString("柱状_同一現場No", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 柱状_担当者なし() As String
            Get
                Return ResourceManager.GetString("柱状_担当者なし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 柱状_未登録() As String
            Get
                Return ResourceManager.GetString("柱状_未登録", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 柱状_杭番連番確認() As String
            Get
                Return ResourceManager.GetString("柱状_杭番連番確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 柱状_現場Noなし() As String
            Get
                Return ResourceManager.GetString("柱状_現場Noなし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 機種M_保存失敗() As String
            Get
                Return ResourceManager.GetString("機種M_保存失敗", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 機種M_保存成功() As String
            Get
                Return ResourceManager.GetString("機種M_保存成功", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 機種M_保存確認() As String
            Get
                Return ResourceManager.GetString("機種M_保存確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 機種M_初期化確認() As String
            Get
                Return ResourceManager.GetString("機種M_初期化確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 機種M_既に使われている() As String
            Get
                Return ResourceManager.GetString("機種M_既に使われている", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 機種M_行削除確認() As String
            Get
                Return ResourceManager.GetString("機種M_行削除確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 現場検索_削除不能() As String
            Get
                Return ResourceManager.GetString("現場検索_削除不能", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 現場検索_削除失敗() As String
            Get
                Return ResourceManager.GetString("現場検索_削除失敗", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 現場検索_削除成功() As String
            Get
                Return ResourceManager.GetString("現場検索_削除成功", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 現場検索_削除確認() As String
            Get
                Return ResourceManager.GetString("現場検索_削除確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 現場検索_多すぎ() As String
            Get
                Return ResourceManager.GetString("現場検索_多すぎ", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 現場検索_未登録() As String
            Get
                Return ResourceManager.GetString("現場検索_未登録", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 現場検索_結果() As String
            Get
                Return ResourceManager.GetString("現場検索_結果", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 現場結合_保存中() As String
            Get
                Return ResourceManager.GetString("現場結合_保存中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 現場結合_保存確認() As String
            Get
                Return ResourceManager.GetString("現場結合_保存確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 現場結合_失敗() As String
            Get
                Return ResourceManager.GetString("現場結合_失敗", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 現場結合_完了() As String
            Get
                Return ResourceManager.GetString("現場結合_完了", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 現場結合_杭重複エラー() As String
            Get
                Return ResourceManager.GetString("現場結合_杭重複エラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 現場結合_現場Noミス() As String
            Get
                Return ResourceManager.GetString("現場結合_現場Noミス", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 現場結合_現場No同一() As String
            Get
                Return ResourceManager.GetString("現場結合_現場No同一", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 現場結合_現場No無し() As String
            Get
                Return ResourceManager.GetString("現場結合_現場No無し", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 設定_共有設定_初期化() As String
            Get
                Return ResourceManager.GetString("設定_共有設定_初期化", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 設定_共有設定_空白() As String
            Get
                Return ResourceManager.GetString("設定_共有設定_空白", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 設定_再起動必要() As String
            Get
                Return ResourceManager.GetString("設定_再起動必要", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 設定_初期化確認() As String
            Get
                Return ResourceManager.GetString("設定_初期化確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 設定_読込デバイス未選択() As String
            Get
                Return ResourceManager.GetString("設定_読込デバイス未選択", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 読込_新タッチパネル_エラー() As String
            Get
                Return ResourceManager.GetString("読込_新タッチパネル_エラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 読込_移動エラー() As String
            Get
                Return ResourceManager.GetString("読込_移動エラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 起動_DBバージョンチェック() As String
            Get
                Return ResourceManager.GetString("起動_DBバージョンチェック", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 起動_UI初期化() As String
            Get
                Return ResourceManager.GetString("起動_UI初期化", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 起動_インスタンスエラー() As String
            Get
                Return ResourceManager.GetString("起動_インスタンスエラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 起動_インスタンス起動エラー() As String
            Get
                Return ResourceManager.GetString("起動_インスタンス起動エラー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 起動_エラー_ドライブ圧縮() As String
            Get
                Return ResourceManager.GetString("起動_エラー_ドライブ圧縮", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 起動_システム設定ロード() As String
            Get
                Return ResourceManager.GetString("起動_システム設定ロード", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 起動_データコピー() As String
            Get
                Return ResourceManager.GetString("起動_データコピー", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 起動_データベースチェック() As String
            Get
                Return ResourceManager.GetString("起動_データベースチェック", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 起動_ライセンスチェック() As String
            Get
                Return ResourceManager.GetString("起動_ライセンスチェック", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 起動_ロード中() As String
            Get
                Return ResourceManager.GetString("起動_ロード中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 起動_多重チェック() As String
            Get
                Return ResourceManager.GetString("起動_多重チェック", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 鋼管_エラー有り() As String
            Get
                Return ResourceManager.GetString("鋼管_エラー有り", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 鋼管_クリア確認() As String
            Get
                Return ResourceManager.GetString("鋼管_クリア確認", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 鋼管_パスなし() As String
            Get
                Return ResourceManager.GetString("鋼管_パスなし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 鋼管_上書き確認1() As String
            Get
                Return ResourceManager.GetString("鋼管_上書き確認1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 鋼管_上書き確認2() As String
            Get
                Return ResourceManager.GetString("鋼管_上書き確認2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 鋼管_保存データなし() As String
            Get
                Return ResourceManager.GetString("鋼管_保存データなし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 鋼管_保存中() As String
            Get
                Return ResourceManager.GetString("鋼管_保存中", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 鋼管_保存中断() As String
            Get
                Return ResourceManager.GetString("鋼管_保存中断", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 鋼管_保存失敗() As String
            Get
                Return ResourceManager.GetString("鋼管_保存失敗", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 鋼管_保存成功() As String
            Get
                Return ResourceManager.GetString("鋼管_保存成功", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 鋼管_保存確認_新規() As String
            Get
                Return ResourceManager.GetString("鋼管_保存確認_新規", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 鋼管_保存確認_追記() As String
            Get
                Return ResourceManager.GetString("鋼管_保存確認_追記", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 鋼管_同一現場No() As String
            Get
                Return ResourceManager.GetString("鋼管_同一現場No", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 鋼管_担当者なし() As String
            Get
                Return ResourceManager.GetString("鋼管_担当者なし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 鋼管_現場Noなし() As String
            Get
                Return ResourceManager.GetString("鋼管_現場Noなし", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property 隠し機能_有効メッセージ() As String
            Get
                Return ResourceManager.GetString("隠し機能_有効メッセージ", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
