<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintERDataHeaderForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.txt_カラム_行番号 = New System.Windows.Forms.TextBox()
        Me.txt_タイトル = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_カラム_号棟 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_カラム_日付 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_カラム_杭番 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_カラム_瞬時流量 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_カラム_フィード速度 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_カラム_深度 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_カラム_時間 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_カラム_換算積算流量 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_カラム_圧入力 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_カラム_回転トルク = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_カラム_羽根切回数 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt_カラム_羽根切回転数 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt_カラム_積算回転数 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_カラム_回転数 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txt_カラム_積算流量 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txt_カラム_区間指定積算回転数 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txt_カラム_区間指定積算流量 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txt_カラム_指定範囲積算回転数 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txt_カラム_指定範囲積算流量 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txt_カラム_換算積算回転数 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(273, 525)
        Me.btn_OK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(87, 29)
        Me.btn_OK.TabIndex = 7
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Location = New System.Drawing.Point(367, 525)
        Me.btn_キャンセル.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(87, 29)
        Me.btn_キャンセル.TabIndex = 6
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'txt_カラム_行番号
        '
        Me.txt_カラム_行番号.Location = New System.Drawing.Point(215, 60)
        Me.txt_カラム_行番号.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_行番号.Name = "txt_カラム_行番号"
        Me.txt_カラム_行番号.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_行番号.TabIndex = 12
        '
        'txt_タイトル
        '
        Me.txt_タイトル.Location = New System.Drawing.Point(70, 11)
        Me.txt_タイトル.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_タイトル.Name = "txt_タイトル"
        Me.txt_タイトル.Size = New System.Drawing.Size(184, 23)
        Me.txt_タイトル.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 15)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "行番号（カラム）"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 15)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "タイトル"
        '
        'txt_カラム_号棟
        '
        Me.txt_カラム_号棟.Location = New System.Drawing.Point(215, 91)
        Me.txt_カラム_号棟.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_号棟.Name = "txt_カラム_号棟"
        Me.txt_カラム_号棟.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_号棟.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 15)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "号棟（カラム）"
        '
        'txt_カラム_日付
        '
        Me.txt_カラム_日付.Location = New System.Drawing.Point(215, 154)
        Me.txt_カラム_日付.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_日付.Name = "txt_カラム_日付"
        Me.txt_カラム_日付.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_日付.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 158)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 15)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "日付（カラム）"
        '
        'txt_カラム_杭番
        '
        Me.txt_カラム_杭番.Location = New System.Drawing.Point(215, 122)
        Me.txt_カラム_杭番.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_杭番.Name = "txt_カラム_杭番"
        Me.txt_カラム_杭番.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_杭番.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 126)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 15)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "杭番（カラム）"
        '
        'txt_カラム_瞬時流量
        '
        Me.txt_カラム_瞬時流量.Location = New System.Drawing.Point(215, 279)
        Me.txt_カラム_瞬時流量.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_瞬時流量.Name = "txt_カラム_瞬時流量"
        Me.txt_カラム_瞬時流量.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_瞬時流量.TabIndex = 26
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 282)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 15)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "瞬時流量（カラム）"
        '
        'txt_カラム_フィード速度
        '
        Me.txt_カラム_フィード速度.Location = New System.Drawing.Point(215, 248)
        Me.txt_カラム_フィード速度.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_フィード速度.Name = "txt_カラム_フィード速度"
        Me.txt_カラム_フィード速度.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_フィード速度.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 251)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(115, 15)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "フィード速度（カラム）"
        '
        'txt_カラム_深度
        '
        Me.txt_カラム_深度.Location = New System.Drawing.Point(215, 216)
        Me.txt_カラム_深度.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_深度.Name = "txt_カラム_深度"
        Me.txt_カラム_深度.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_深度.TabIndex = 22
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 220)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 15)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "深度（カラム）"
        '
        'txt_カラム_時間
        '
        Me.txt_カラム_時間.Location = New System.Drawing.Point(215, 185)
        Me.txt_カラム_時間.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_時間.Name = "txt_カラム_時間"
        Me.txt_カラム_時間.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_時間.TabIndex = 20
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 189)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 15)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "時間（カラム）"
        '
        'txt_カラム_換算積算流量
        '
        Me.txt_カラム_換算積算流量.Location = New System.Drawing.Point(215, 529)
        Me.txt_カラム_換算積算流量.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_換算積算流量.Name = "txt_カラム_換算積算流量"
        Me.txt_カラム_換算積算流量.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_換算積算流量.TabIndex = 42
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 532)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(142, 15)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "【換算】積算流量（カラム）"
        '
        'txt_カラム_圧入力
        '
        Me.txt_カラム_圧入力.Location = New System.Drawing.Point(215, 498)
        Me.txt_カラム_圧入力.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_圧入力.Name = "txt_カラム_圧入力"
        Me.txt_カラム_圧入力.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_圧入力.TabIndex = 40
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 501)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(94, 15)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "圧入力（カラム）"
        '
        'txt_カラム_回転トルク
        '
        Me.txt_カラム_回転トルク.Location = New System.Drawing.Point(215, 466)
        Me.txt_カラム_回転トルク.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_回転トルク.Name = "txt_カラム_回転トルク"
        Me.txt_カラム_回転トルク.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_回転トルク.TabIndex = 38
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 470)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(108, 15)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "回転トルク（カラム）"
        '
        'txt_カラム_羽根切回数
        '
        Me.txt_カラム_羽根切回数.Location = New System.Drawing.Point(215, 435)
        Me.txt_カラム_羽根切回数.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_羽根切回数.Name = "txt_カラム_羽根切回数"
        Me.txt_カラム_羽根切回数.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_羽根切回数.TabIndex = 36
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(16, 439)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(118, 15)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "羽根切回数（カラム）"
        '
        'txt_カラム_羽根切回転数
        '
        Me.txt_カラム_羽根切回転数.Location = New System.Drawing.Point(215, 404)
        Me.txt_カラム_羽根切回転数.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_羽根切回転数.Name = "txt_カラム_羽根切回転数"
        Me.txt_カラム_羽根切回転数.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_羽根切回転数.TabIndex = 34
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 408)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(130, 15)
        Me.Label15.TabIndex = 33
        Me.Label15.Text = "羽根切回転数（カラム）"
        '
        'txt_カラム_積算回転数
        '
        Me.txt_カラム_積算回転数.Location = New System.Drawing.Point(215, 372)
        Me.txt_カラム_積算回転数.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_積算回転数.Name = "txt_カラム_積算回転数"
        Me.txt_カラム_積算回転数.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_積算回転数.TabIndex = 32
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 376)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(118, 15)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "積算回転数（カラム）"
        '
        'txt_カラム_回転数
        '
        Me.txt_カラム_回転数.Location = New System.Drawing.Point(215, 341)
        Me.txt_カラム_回転数.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_回転数.Name = "txt_カラム_回転数"
        Me.txt_カラム_回転数.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_回転数.TabIndex = 30
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(16, 345)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(94, 15)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "回転数（カラム）"
        '
        'txt_カラム_積算流量
        '
        Me.txt_カラム_積算流量.Location = New System.Drawing.Point(215, 310)
        Me.txt_カラム_積算流量.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_積算流量.Name = "txt_カラム_積算流量"
        Me.txt_カラム_積算流量.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_積算流量.TabIndex = 28
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 314)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(106, 15)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "積算流量（カラム）"
        '
        'txt_カラム_区間指定積算回転数
        '
        Me.txt_カラム_区間指定積算回転数.Location = New System.Drawing.Point(215, 685)
        Me.txt_カラム_区間指定積算回転数.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_区間指定積算回転数.Name = "txt_カラム_区間指定積算回転数"
        Me.txt_カラム_区間指定積算回転数.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_区間指定積算回転数.TabIndex = 52
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(16, 689)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(178, 15)
        Me.Label19.TabIndex = 51
        Me.Label19.Text = "【区間指定】積算回転数（カラム）"
        '
        'txt_カラム_区間指定積算流量
        '
        Me.txt_カラム_区間指定積算流量.Location = New System.Drawing.Point(215, 654)
        Me.txt_カラム_区間指定積算流量.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_区間指定積算流量.Name = "txt_カラム_区間指定積算流量"
        Me.txt_カラム_区間指定積算流量.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_区間指定積算流量.TabIndex = 50
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(16, 658)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(166, 15)
        Me.Label20.TabIndex = 49
        Me.Label20.Text = "【区間指定】積算流量（カラム）"
        '
        'txt_カラム_指定範囲積算回転数
        '
        Me.txt_カラム_指定範囲積算回転数.Location = New System.Drawing.Point(215, 622)
        Me.txt_カラム_指定範囲積算回転数.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_指定範囲積算回転数.Name = "txt_カラム_指定範囲積算回転数"
        Me.txt_カラム_指定範囲積算回転数.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_指定範囲積算回転数.TabIndex = 48
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(16, 626)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(178, 15)
        Me.Label21.TabIndex = 47
        Me.Label21.Text = "【指定範囲】積算回転数（カラム）"
        '
        'txt_カラム_指定範囲積算流量
        '
        Me.txt_カラム_指定範囲積算流量.Location = New System.Drawing.Point(215, 591)
        Me.txt_カラム_指定範囲積算流量.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_指定範囲積算流量.Name = "txt_カラム_指定範囲積算流量"
        Me.txt_カラム_指定範囲積算流量.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_指定範囲積算流量.TabIndex = 46
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(16, 595)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(166, 15)
        Me.Label22.TabIndex = 45
        Me.Label22.Text = "【指定範囲】積算流量（カラム）"
        '
        'txt_カラム_換算積算回転数
        '
        Me.txt_カラム_換算積算回転数.Location = New System.Drawing.Point(215, 560)
        Me.txt_カラム_換算積算回転数.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_換算積算回転数.Name = "txt_カラム_換算積算回転数"
        Me.txt_カラム_換算積算回転数.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_換算積算回転数.TabIndex = 44
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(16, 564)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(154, 15)
        Me.Label23.TabIndex = 43
        Me.Label23.Text = "【換算】積算回転数（カラム）"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(14, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(406, 61)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "変更したい場合は入力してください。空白ならデフォルトの表記になります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "単位は自動的に付加されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "改行をしたい場合は、\nを任意の場所に入力" &
    "して下さい。"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txt_カラム_区間指定積算回転数)
        Me.Panel1.Controls.Add(Me.txt_タイトル)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.txt_カラム_行番号)
        Me.Panel1.Controls.Add(Me.txt_カラム_区間指定積算流量)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.txt_カラム_号棟)
        Me.Panel1.Controls.Add(Me.txt_カラム_指定範囲積算回転数)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.txt_カラム_杭番)
        Me.Panel1.Controls.Add(Me.txt_カラム_指定範囲積算流量)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.txt_カラム_日付)
        Me.Panel1.Controls.Add(Me.txt_カラム_換算積算回転数)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.txt_カラム_時間)
        Me.Panel1.Controls.Add(Me.txt_カラム_換算積算流量)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txt_カラム_深度)
        Me.Panel1.Controls.Add(Me.txt_カラム_圧入力)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txt_カラム_フィード速度)
        Me.Panel1.Controls.Add(Me.txt_カラム_回転トルク)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.txt_カラム_瞬時流量)
        Me.Panel1.Controls.Add(Me.txt_カラム_羽根切回数)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.txt_カラム_積算流量)
        Me.Panel1.Controls.Add(Me.txt_カラム_羽根切回転数)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.txt_カラム_回転数)
        Me.Panel1.Controls.Add(Me.txt_カラム_積算回転数)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Location = New System.Drawing.Point(16, 76)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(439, 428)
        Me.Panel1.TabIndex = 54
        '
        'PrintERDataHeaderForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(469, 569)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "PrintERDataHeaderForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "表記"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
    Friend WithEvents txt_カラム_行番号 As System.Windows.Forms.TextBox
    Friend WithEvents txt_タイトル As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_号棟 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_日付 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_杭番 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_瞬時流量 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_フィード速度 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_深度 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_時間 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_換算積算流量 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_圧入力 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_回転トルク As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_羽根切回数 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_羽根切回転数 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_積算回転数 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_回転数 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_積算流量 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_区間指定積算回転数 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_区間指定積算流量 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_指定範囲積算回転数 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_指定範囲積算流量 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txt_カラム_換算積算回転数 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
