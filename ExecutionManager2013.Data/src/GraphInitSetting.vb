' Holds default values for graph display and printing. Const switches control which footer, column
' and header items the construction and layer graphs show, and further constants set each series'
' colour, width and line pattern. Shared fields hold the fonts, background colours and grid pen
' settings. Const values are compiled into the code that reads them, while the Shared fields are
' created when the class is first used and any caller can reassign them at run time. Every font
' takes its face name from the 印刷フォント resource message through ResMessage, and Option Strict Off
' allows implicit narrowing conversions anywhere in this file.
Option Strict Off

Imports TELVOTOR.LanriVik.Control.SuperPen

Public Class GraphInitSetting

    ''-------------------------------------------
    ''現場情報表示　背景色
    Public Const 背景色 As Integer = -1
    ''-------------------------------------------

    '****************************************************************************************
    '****************************************************************************************
    ' 施工グラフ フッター
    '****************************************************************************************
    '****************************************************************************************
    Public Const 施工グラフ_フッター_最大深度 As Boolean = False
    ''' <summary>
    ''' Construction graph footer items default to off, like the 最大深度 flag above, whereas most layer
    ''' graph footer items further down default to on.
    ''' </summary>
    Public Const 施工グラフ_フッター_積算流量 As Boolean = False
    Public Const 施工グラフ_フッター_最大トルク As Boolean = False
    '****************************************************************************************
    '****************************************************************************************
    ' ①階層
    '****************************************************************************************
    ''グラフ種類
    Public Const グラフ_階層_グラフ種類 As UserSettingClassGraphType = UserSettingClassGraphType.回転トルク
    ''-------------------------------------------

    Public Const グラフ_階層_列_階層 As Boolean = True
    ''' <summary>
    ''' Every layer table column, including the two cumulative ones below, defaults to shown.
    ''' </summary>
    Public Const グラフ_階層_列_添加量 As Boolean = True
    Public Const グラフ_階層_列_距離 As Boolean = True
    Public Const グラフ_階層_列_貫入速度 As Boolean = True
    Public Const グラフ_階層_列_実施流量1 As Boolean = True
    Public Const グラフ_階層_列_実施流量2 As Boolean = True
    Public Const グラフ_階層_列_実施羽根切1 As Boolean = True
    Public Const グラフ_階層_列_実施羽根切2 As Boolean = True
    Public Const グラフ_階層_列_回転トルク As Boolean = True
    Public Const グラフ_階層_列_圧入力 As Boolean = True
    '''-------------------------------------------

    Public Const グラフ_階層_流量羽切小数点表示 As Boolean = True
    ''' <summary>
    ''' Pairs with the flag above: decimals on, with one digit. The Shared 区間 pair further down
    ''' defaults to decimals off with the same digit count.
    ''' </summary>
    Public Const グラフ_階層_流量羽切小数点桁数 As Integer = 1

    Public Const グラフ_階層_列_積算流量 As Boolean = True
    Public Const グラフ_階層_列_積算羽根切 As Boolean = True
    ''-------------------------------------------

    ''-------------------------------------------
    Public Const グラフ_階層_ヘッダー_現場 As Boolean = True
    ''' <summary>
    ''' All layer graph header items default to shown; the 多層 block below lists the same eleven
    ''' items, also all shown.
    ''' </summary>
    Public Const グラフ_階層_ヘッダー_担当 As Boolean = True
    ''-------------------------------------------
    Public Const グラフ_階層_ヘッダー_号棟 As Boolean = True
    Public Const グラフ_階層_ヘッダー_杭番 As Boolean = True
    Public Const グラフ_階層_ヘッダー_改良径 As Boolean = True
    Public Const グラフ_階層_ヘッダー_WC As Boolean = True
    Public Const グラフ_階層_ヘッダー_羽根枚数 As Boolean = True
    Public Const グラフ_階層_ヘッダー_セメント比重 As Boolean = True
    Public Const グラフ_階層_ヘッダー_施工日時 As Boolean = True
    Public Const グラフ_階層_ヘッダー_施工時間 As Boolean = True

    Public Const グラフ_階層_ヘッダー_ゼロフィル As Boolean = True
    ''-------------------------------------------


    ''-------------------------------------------
    Public Const グラフ_階層_フッター_最大深度 As Boolean = True
    ''' <summary>
    ''' Layer footer items are on by default except 左グラフ_一致.
    ''' </summary>
    Public Const グラフ_階層_フッター_左グラフ As Boolean = True
    Public Const グラフ_階層_フッター_積算流量 As Boolean = True
    Public Const グラフ_階層_フッター_積算羽根切 As Boolean = True
    Public Const グラフ_階層_フッター_左グラフ_一致 As Boolean = False
    ''-------------------------------------------


    Public Const グラフ_多層_ヘッダー_現場 As Boolean = True
    ''' <summary>
    ''' Unlike the layer block, the 多層 block has no column or footer switches here, only header
    ''' items.
    ''' </summary>
    Public Const グラフ_多層_ヘッダー_担当 As Boolean = True
    Public Const グラフ_多層_ヘッダー_号棟 As Boolean = True
    Public Const グラフ_多層_ヘッダー_杭番 As Boolean = True
    Public Const グラフ_多層_ヘッダー_改良径 As Boolean = True
    Public Const グラフ_多層_ヘッダー_WC As Boolean = True
    Public Const グラフ_多層_ヘッダー_羽根枚数 As Boolean = True
    Public Const グラフ_多層_ヘッダー_セメント比重 As Boolean = True
    Public Const グラフ_多層_ヘッダー_施工日時 As Boolean = True
    Public Const グラフ_多層_ヘッダー_施工時間 As Boolean = True
    Public Const グラフ_多層_ヘッダー_ゼロフィル As Boolean = True

    '-------------------------------------------


    '-------------------------------------------
    ''深度
    Public Const 表示色_深度 As Integer = -12550016
    ''' <summary>
    ''' Every series block in this section pairs a display colour and a print colour of equal value,
    ''' with width 1 and Pattern.実線. Changing only the print constant makes printouts differ from
    ''' the screen.
    ''' </summary>
    Public Const 印刷色_深度 As Integer = -12550016

    Public Const 線幅_深度 As Integer = 1

    Public Const 線種_深度 As TELVOTOR.LanriVik.Control.SuperPen.Pattern = Pattern.実線
    '-------------------------------------------


    '-------------------------------------------
    ''フィード速度
    Public Const 表示色_フィード速度 As Integer = -256
    Public Const 印刷色_フィード速度 As Integer = -256

    Public Const 線幅_フィード速度 As Integer = 1

    Public Const 線種_フィード速度 As TELVOTOR.LanriVik.Control.SuperPen.Pattern = Pattern.実線
    '-------------------------------------------

    '-------------------------------------------
    ''瞬時流量
    Public Const 表示色_瞬時流量 As Integer = -65281
    Public Const 印刷色_瞬時流量 As Integer = -65281

    Public Const 線幅_瞬時流量 As Integer = 1

    Public Const 線種_瞬時流量 As TELVOTOR.LanriVik.Control.SuperPen.Pattern = Pattern.実線
    '-------------------------------------------

    '-------------------------------------------
    ''積算流量
    Public Const 表示色_積算流量 As Integer = -65536
    Public Const 印刷色_積算流量 As Integer = -65536

    Public Const 線幅_積算流量 As Integer = 1

    Public Const 線種_積算流量 As TELVOTOR.LanriVik.Control.SuperPen.Pattern = Pattern.実線

    '-------------------------------------------


    ''-------------------------------------------
    ''回転数
    Public Const 表示色_回転数 As Integer = -16711936
    Public Const 印刷色_回転数 As Integer = -16711936

    Public Const 線幅_回転数 As Integer = 1

    Public Const 線種_回転数 As TELVOTOR.LanriVik.Control.SuperPen.Pattern = Pattern.実線
    '-------------------------------------------

    '-------------------------------------------
    ''積算回転数
    Public Const 表示色_積算回転数 As Integer = -16711681
    Public Const 印刷色_積算回転数 As Integer = -16711681

    Public Const 線幅_積算回転数 As Integer = 1

    Public Const 線種_積算回転数 As TELVOTOR.LanriVik.Control.SuperPen.Pattern = Pattern.実線
    '-------------------------------------------

    '-------------------------------------------
    ''回転トルク
    Public Const 表示色_回転トルク As Integer = -16776961
    Public Const 印刷色_回転トルク As Integer = -16776961

    Public Const 線幅_回転トルク As Integer = 1

    Public Const 線種_回転トルク As TELVOTOR.LanriVik.Control.SuperPen.Pattern = Pattern.実線
    '-------------------------------------------

    '-------------------------------------------
    ''電流
    Public Const 表示色_電流 As Integer = -16776961
    ''' <summary>
    ''' Holds the same colour value as 回転トルク, so these two series share a colour unless one of them
    ''' is changed.
    ''' </summary>
    Public Const 印刷色_電流 As Integer = -16776961

    Public Const 線幅_電流 As Integer = 1

    Public Const 線種_電流 As TELVOTOR.LanriVik.Control.SuperPen.Pattern = Pattern.実線
    '-------------------------------------------

    '-------------------------------------------
    ''圧入力
    Public Const 表示色_圧入力 As Integer = -32704
    Public Const 印刷色_圧入力 As Integer = -32704

    Public Const 線幅_圧入力 As Integer = 1

    Public Const 線種_圧入力 As TELVOTOR.LanriVik.Control.SuperPen.Pattern = Pattern.実線
    '-------------------------------------------

    '-------------------------------------------
    '-------------------------------------------
    Public Const 印刷_グラフ_座標グリッド描画 As Boolean = False

    ''フォント
    Public Shared グラフ_フォント_ヘッダー As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 8.0F, FontStyle.Regular)
    ''' <summary>
    ''' Each font is a separate instance built at type initialisation, with its face taken from the
    ''' 印刷フォント resource. All are 8 point regular except the 区間 data and TOTAL fonts, which are 10
    ''' point bold.
    ''' </summary>
    Public Shared グラフ_フォント_フッター As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 8.0F, FontStyle.Regular)
    Public Shared グラフ_フォント_線色説明 As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 8.0F, FontStyle.Regular)
    Public Shared グラフ_フォント_パラメータ軸ラベル As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 8.0F, FontStyle.Regular)
    Public Shared グラフ_フォント_深度軸ラベル As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 8.0F, FontStyle.Regular)
    Public Shared グラフ_フォント_フィード速度軸ラベル As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 8.0F, FontStyle.Regular)
    Public Shared グラフ_フォント_瞬時流量軸ラベル As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 8.0F, FontStyle.Regular)
    Public Shared グラフ_フォント_積算流量軸ラベル As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 8.0F, FontStyle.Regular)
    Public Shared グラフ_フォント_回転数軸ラベル As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 8.0F, FontStyle.Regular)
    Public Shared グラフ_フォント_積算回転数軸ラベル As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 8.0F, FontStyle.Regular)
    Public Shared グラフ_フォント_回転トルク軸ラベル As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 8.0F, FontStyle.Regular)
    Public Shared グラフ_フォント_電流軸ラベル As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 8.0F, FontStyle.Regular)
    Public Shared グラフ_フォント_圧入力軸ラベル As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 8.0F, FontStyle.Regular)

    ''区間
    Public Shared グラフ_区間_フォント_ヘッダー As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 8.0F, FontStyle.Regular)
    ''' <summary>
    ''' These 区間 fonts are the only bold ones in the class, and also the only ones at 10 point.
    ''' </summary>
    Public Shared グラフ_区間_フォント_データ As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 10.0F, FontStyle.Bold)
    Public Shared グラフ_区間_フォント_目盛 As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 8.0F, FontStyle.Regular)
    Public Shared グラフ_区間_フォント_TOTALラベル As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 10.0F, FontStyle.Bold)
    Public Shared グラフ_区間_フォント_TOTALデータ As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 10.0F, FontStyle.Bold)
    ''' <summary>
    ''' Three-argument FromArgb gives a fully opaque colour; the 区間 flow and blade backgrounds use
    ''' the same RGB values as the 階層 ones below.
    ''' </summary>
    Public Shared グラフ_区間_流量背景色 As Color = Color.FromArgb(135, 221, 184)
    Public Shared グラフ_区間_羽根背景色 As Color = Color.FromArgb(255, 168, 217)
    ''' <summary>
    ''' Stored as an Integer through ToArgb, matching the Integer colour constants above, whereas
    ''' the background colours remain Color values.
    ''' </summary>
    Public Shared グラフ_区間_深度一致線色 As Integer = Color.OrangeRed.ToArgb()
    ''' <summary>
    ''' The width is Decimal here, while each per-series width above is an Integer.
    ''' </summary>
    Public Shared グラフ_区間_深度一致線幅 As Decimal = 1D
    Public Shared グラフ_区間_深度一致線線種 As TELVOTOR.LanriVik.Control.SuperPen.Pattern = Pattern.二点鎖線
    ''' <summary>
    ''' Defaults to no decimals, unlike the Const 階層 setting, and being Shared it can be switched at
    ''' run time.
    ''' </summary>
    Public Shared グラフ_区間_流量羽切小数点表示 As Boolean = False
    Public Shared グラフ_区間_流量羽切小数点桁数 As Integer = 1

    ''階層
    Public Shared グラフ_階層_フォント As Font = New Font(ResMessage.GetObject().GetMessage("印刷フォント"), 8.0F, FontStyle.Regular)
    ''' <summary>
    ''' The label frame background has equal red, green and blue components; the 空掘 background uses
    ''' the named Gold colour instead of RGB values.
    ''' </summary>
    Public Shared グラフ_階層_ラベル枠背景色 As Color = Color.FromArgb(200, 200, 200)
    Public Shared グラフ_階層_流量背景色 As Color = Color.FromArgb(135, 221, 184)
    Public Shared グラフ_階層_羽根背景色 As Color = Color.FromArgb(255, 168, 217)
    Public Shared グラフ_階層_空掘背景色 As Color = Color.Gold

    ''座標グリッド_色
    Public Shared 印刷_グラフ_座標グリッド線色 As Integer = Color.DarkGray.ToArgb()
    ''座標グリッド_線幅
    Public Shared 印刷_グラフ_座標グリッド線幅 As Decimal = 0.2D
    ''座標グリッド_線種
    Public Shared 印刷_グラフ_座標グリッド線種 As TELVOTOR.LanriVik.Control.SuperPen.Pattern = Pattern.二点鎖線


End Class
