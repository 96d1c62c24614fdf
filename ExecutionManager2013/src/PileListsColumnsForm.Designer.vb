<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PileListsColumnsForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PileListsColumnsForm))
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.chk_日付 = New System.Windows.Forms.CheckBox()
        Me.chk_開始時間 = New System.Windows.Forms.CheckBox()
        Me.chk_終了時間 = New System.Windows.Forms.CheckBox()
        Me.chk_号棟 = New System.Windows.Forms.CheckBox()
        Me.chk_杭番 = New System.Windows.Forms.CheckBox()
        Me.chk_最大深度 = New System.Windows.Forms.CheckBox()
        Me.chk_積算流量 = New System.Windows.Forms.CheckBox()
        Me.chk_積算回転数 = New System.Windows.Forms.CheckBox()
        Me.chk_回転トルク = New System.Windows.Forms.CheckBox()
        Me.chk_圧入力 = New System.Windows.Forms.CheckBox()
        Me.btn_初期値鋼管 = New System.Windows.Forms.Button()
        Me.btn_初期値柱状 = New System.Windows.Forms.Button()
        Me.chk_固化材使用量 = New System.Windows.Forms.CheckBox()
        Me.chk_区間データ = New System.Windows.Forms.CheckBox()
        Me.chk_階層データ = New System.Windows.Forms.CheckBox()
        Me.chk_種別 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chk_施工時間 = New System.Windows.Forms.CheckBox()
        Me.chk_電流 = New System.Windows.Forms.CheckBox()
        Me.chk_自動運転データ = New System.Windows.Forms.CheckBox()
        Me.chk_階層設定データ = New System.Windows.Forms.CheckBox()
        Me.chk_判定 = New System.Windows.Forms.CheckBox()
        Me.chk_目標積算流量 = New System.Windows.Forms.CheckBox()
        Me.chk_目標深度 = New System.Windows.Forms.CheckBox()
        Me.chk_配合比 = New System.Windows.Forms.CheckBox()
        Me.chk_セメント比重 = New System.Windows.Forms.CheckBox()
        Me.chk_羽根枚数 = New System.Windows.Forms.CheckBox()
        Me.chk_多層データ = New System.Windows.Forms.CheckBox()
        Me.chk_断面積 = New System.Windows.Forms.CheckBox()
        Me.chk_杭径 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_キャンセル
        '
        resources.ApplyResources(Me.btn_キャンセル, "btn_キャンセル")
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'chk_日付
        '
        resources.ApplyResources(Me.chk_日付, "chk_日付")
        Me.chk_日付.Name = "chk_日付"
        Me.chk_日付.UseVisualStyleBackColor = True
        '
        'chk_開始時間
        '
        resources.ApplyResources(Me.chk_開始時間, "chk_開始時間")
        Me.chk_開始時間.Name = "chk_開始時間"
        Me.chk_開始時間.UseVisualStyleBackColor = True
        '
        'chk_終了時間
        '
        resources.ApplyResources(Me.chk_終了時間, "chk_終了時間")
        Me.chk_終了時間.Name = "chk_終了時間"
        Me.chk_終了時間.UseVisualStyleBackColor = True
        '
        'chk_号棟
        '
        resources.ApplyResources(Me.chk_号棟, "chk_号棟")
        Me.chk_号棟.Name = "chk_号棟"
        Me.chk_号棟.UseVisualStyleBackColor = True
        '
        'chk_杭番
        '
        resources.ApplyResources(Me.chk_杭番, "chk_杭番")
        Me.chk_杭番.Name = "chk_杭番"
        Me.chk_杭番.UseVisualStyleBackColor = True
        '
        'chk_最大深度
        '
        resources.ApplyResources(Me.chk_最大深度, "chk_最大深度")
        Me.chk_最大深度.Name = "chk_最大深度"
        Me.chk_最大深度.UseVisualStyleBackColor = True
        '
        'chk_積算流量
        '
        resources.ApplyResources(Me.chk_積算流量, "chk_積算流量")
        Me.chk_積算流量.Name = "chk_積算流量"
        Me.chk_積算流量.UseVisualStyleBackColor = True
        '
        'chk_積算回転数
        '
        resources.ApplyResources(Me.chk_積算回転数, "chk_積算回転数")
        Me.chk_積算回転数.Name = "chk_積算回転数"
        Me.chk_積算回転数.UseVisualStyleBackColor = True
        '
        'chk_回転トルク
        '
        resources.ApplyResources(Me.chk_回転トルク, "chk_回転トルク")
        Me.chk_回転トルク.Name = "chk_回転トルク"
        Me.chk_回転トルク.UseVisualStyleBackColor = True
        '
        'chk_圧入力
        '
        resources.ApplyResources(Me.chk_圧入力, "chk_圧入力")
        Me.chk_圧入力.Name = "chk_圧入力"
        Me.chk_圧入力.UseVisualStyleBackColor = True
        '
        'btn_初期値鋼管
        '
        resources.ApplyResources(Me.btn_初期値鋼管, "btn_初期値鋼管")
        Me.btn_初期値鋼管.Name = "btn_初期値鋼管"
        Me.btn_初期値鋼管.UseVisualStyleBackColor = True
        '
        'btn_初期値柱状
        '
        resources.ApplyResources(Me.btn_初期値柱状, "btn_初期値柱状")
        Me.btn_初期値柱状.Name = "btn_初期値柱状"
        Me.btn_初期値柱状.UseVisualStyleBackColor = True
        '
        'chk_固化材使用量
        '
        resources.ApplyResources(Me.chk_固化材使用量, "chk_固化材使用量")
        Me.chk_固化材使用量.Name = "chk_固化材使用量"
        Me.chk_固化材使用量.UseVisualStyleBackColor = True
        '
        'chk_区間データ
        '
        resources.ApplyResources(Me.chk_区間データ, "chk_区間データ")
        Me.chk_区間データ.Name = "chk_区間データ"
        Me.chk_区間データ.UseVisualStyleBackColor = True
        '
        'chk_階層データ
        '
        resources.ApplyResources(Me.chk_階層データ, "chk_階層データ")
        Me.chk_階層データ.Name = "chk_階層データ"
        Me.chk_階層データ.UseVisualStyleBackColor = True
        '
        'chk_種別
        '
        resources.ApplyResources(Me.chk_種別, "chk_種別")
        Me.chk_種別.Name = "chk_種別"
        Me.chk_種別.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'chk_施工時間
        '
        resources.ApplyResources(Me.chk_施工時間, "chk_施工時間")
        Me.chk_施工時間.Name = "chk_施工時間"
        Me.chk_施工時間.UseVisualStyleBackColor = True
        '
        'chk_電流
        '
        resources.ApplyResources(Me.chk_電流, "chk_電流")
        Me.chk_電流.Name = "chk_電流"
        Me.chk_電流.UseVisualStyleBackColor = True
        '
        'chk_自動運転データ
        '
        resources.ApplyResources(Me.chk_自動運転データ, "chk_自動運転データ")
        Me.chk_自動運転データ.Name = "chk_自動運転データ"
        Me.chk_自動運転データ.UseVisualStyleBackColor = True
        '
        'chk_階層設定データ
        '
        resources.ApplyResources(Me.chk_階層設定データ, "chk_階層設定データ")
        Me.chk_階層設定データ.Name = "chk_階層設定データ"
        Me.chk_階層設定データ.UseVisualStyleBackColor = True
        '
        'chk_判定
        '
        resources.ApplyResources(Me.chk_判定, "chk_判定")
        Me.chk_判定.Name = "chk_判定"
        Me.chk_判定.UseVisualStyleBackColor = True
        '
        'chk_目標積算流量
        '
        resources.ApplyResources(Me.chk_目標積算流量, "chk_目標積算流量")
        Me.chk_目標積算流量.Name = "chk_目標積算流量"
        Me.chk_目標積算流量.UseVisualStyleBackColor = True
        '
        'chk_目標深度
        '
        resources.ApplyResources(Me.chk_目標深度, "chk_目標深度")
        Me.chk_目標深度.Name = "chk_目標深度"
        Me.chk_目標深度.UseVisualStyleBackColor = True
        '
        'chk_配合比
        '
        resources.ApplyResources(Me.chk_配合比, "chk_配合比")
        Me.chk_配合比.Name = "chk_配合比"
        Me.chk_配合比.UseVisualStyleBackColor = True
        '
        'chk_セメント比重
        '
        resources.ApplyResources(Me.chk_セメント比重, "chk_セメント比重")
        Me.chk_セメント比重.Name = "chk_セメント比重"
        Me.chk_セメント比重.UseVisualStyleBackColor = True
        '
        'chk_羽根枚数
        '
        resources.ApplyResources(Me.chk_羽根枚数, "chk_羽根枚数")
        Me.chk_羽根枚数.Name = "chk_羽根枚数"
        Me.chk_羽根枚数.UseVisualStyleBackColor = True
        '
        'chk_多層データ
        '
        resources.ApplyResources(Me.chk_多層データ, "chk_多層データ")
        Me.chk_多層データ.Name = "chk_多層データ"
        Me.chk_多層データ.UseVisualStyleBackColor = True
        '
        'chk_断面積
        '
        resources.ApplyResources(Me.chk_断面積, "chk_断面積")
        Me.chk_断面積.Name = "chk_断面積"
        Me.chk_断面積.UseVisualStyleBackColor = True
        '
        'chk_杭径
        '
        resources.ApplyResources(Me.chk_杭径, "chk_杭径")
        Me.chk_杭径.Name = "chk_杭径"
        Me.chk_杭径.UseVisualStyleBackColor = True
        '
        'PileListsColumnsForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chk_断面積)
        Me.Controls.Add(Me.chk_杭径)
        Me.Controls.Add(Me.chk_多層データ)
        Me.Controls.Add(Me.chk_羽根枚数)
        Me.Controls.Add(Me.chk_配合比)
        Me.Controls.Add(Me.chk_セメント比重)
        Me.Controls.Add(Me.chk_判定)
        Me.Controls.Add(Me.chk_目標積算流量)
        Me.Controls.Add(Me.chk_目標深度)
        Me.Controls.Add(Me.chk_階層設定データ)
        Me.Controls.Add(Me.chk_自動運転データ)
        Me.Controls.Add(Me.chk_電流)
        Me.Controls.Add(Me.chk_施工時間)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chk_種別)
        Me.Controls.Add(Me.chk_階層データ)
        Me.Controls.Add(Me.chk_区間データ)
        Me.Controls.Add(Me.chk_固化材使用量)
        Me.Controls.Add(Me.btn_初期値鋼管)
        Me.Controls.Add(Me.btn_初期値柱状)
        Me.Controls.Add(Me.chk_圧入力)
        Me.Controls.Add(Me.chk_回転トルク)
        Me.Controls.Add(Me.chk_積算回転数)
        Me.Controls.Add(Me.chk_積算流量)
        Me.Controls.Add(Me.chk_最大深度)
        Me.Controls.Add(Me.chk_杭番)
        Me.Controls.Add(Me.chk_号棟)
        Me.Controls.Add(Me.chk_終了時間)
        Me.Controls.Add(Me.chk_開始時間)
        Me.Controls.Add(Me.chk_日付)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Controls.Add(Me.btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PileListsColumnsForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
    Friend WithEvents chk_日付 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_開始時間 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_終了時間 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_号棟 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_杭番 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_最大深度 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_積算流量 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_積算回転数 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_回転トルク As System.Windows.Forms.CheckBox
    Friend WithEvents chk_圧入力 As System.Windows.Forms.CheckBox
    Friend WithEvents btn_初期値鋼管 As System.Windows.Forms.Button
    Friend WithEvents btn_初期値柱状 As System.Windows.Forms.Button
    Friend WithEvents chk_固化材使用量 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_区間データ As System.Windows.Forms.CheckBox
    Friend WithEvents chk_階層データ As System.Windows.Forms.CheckBox
    Friend WithEvents chk_種別 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chk_施工時間 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_電流 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_自動運転データ As System.Windows.Forms.CheckBox
    Friend WithEvents chk_階層設定データ As System.Windows.Forms.CheckBox
    Friend WithEvents chk_判定 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_目標積算流量 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_目標深度 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_配合比 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_セメント比重 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_羽根枚数 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_多層データ As System.Windows.Forms.CheckBox
    Friend WithEvents chk_断面積 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_杭径 As System.Windows.Forms.CheckBox
End Class
