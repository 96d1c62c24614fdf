''' <summary>
''' Lets the user choose which columns of a pile list sheet are visible, and keeps each choice as a
''' Boolean flag on the shared UserSetting object. On load, the form copies the stored flags into
''' its checkboxes. The OK button writes them back, and the two preset buttons overwrite the
''' checkboxes with fixed patterns without saving anything. The shared Apply method reads the same
''' flags on its own and hides or shows fixed column indexes of an ElTabelle sheet. It does not
''' depend on the form instance. Callers must open the form through the ShowDialog(Boolean)
''' overload, so that m_withElectricCurrent is set before Load decides whether the torque or the
''' current checkbox is shown.
''' </summary>
Public Class PileListsColumnsForm

    ''' <summary>
    ''' Set only by the ShowDialog(Boolean) overload. If the inherited parameterless ShowDialog is
    ''' used, it stays False, so the torque checkbox is shown and the current checkbox is hidden.
    ''' </summary>
    Private m_withElectricCurrent As Boolean

    Private pileId As Long

    ''' <summary>
    ''' Every checkbox gets its stored value, even ones that are then hidden because a feature flag
    ''' is off. Because OK writes all checkboxes back, a hidden option keeps its saved value
    ''' unchanged.
    ''' </summary>
    Private Sub frm_現場表示項目_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim us As UserSetting = UserSetting.GetObject(True)
        With us
            chk_日付.Checked = .杭一覧_日付
            chk_開始時間.Checked = .杭一覧_開始時間
            chk_終了時間.Checked = .杭一覧_終了時間
            chk_号棟.Checked = .杭一覧_号棟
            chk_杭番.Checked = .杭一覧_杭番
            chk_最大深度.Checked = .杭一覧_最大深度
            chk_積算流量.Checked = .杭一覧_積算流量
            chk_積算回転数.Checked = .杭一覧_積算回転数
            chk_回転トルク.Checked = .杭一覧_回転トルク
            chk_電流.Checked = .杭一覧_電流
            chk_圧入力.Checked = .杭一覧_圧入力
            chk_固化材使用量.Checked = .杭一覧_固化材使用量
            chk_施工時間.Checked = .杭一覧_施工時間
            chk_区間データ.Checked = .杭一覧_区間データ
            chk_区間データ.Visible = .SectionDataEnabled
            chk_階層データ.Checked = .杭一覧_階層データ
            chk_階層データ.Visible = .ClassDataEnabled
            chk_種別.Checked = .杭一覧_種別
            chk_多層データ.Checked = .杭一覧_多層データ
            chk_自動運転データ.Checked = .杭一覧_自動運転データ
            chk_階層設定データ.Checked = .杭一覧_階層設定データ

            ' Torque and current share one slot, and only one of them is ever visible. Both
            ' checkboxes still load and save their own flags.
            chk_回転トルク.Visible = Not m_withElectricCurrent
            chk_電流.Visible = m_withElectricCurrent

            chk_目標深度.Visible = us.PileCheckTargetEnabled
            chk_目標積算流量.Visible = us.PileCheckTargetEnabled
            chk_判定.Visible = us.PileCheckTargetEnabled

            chk_目標深度.Checked = us.杭一覧_目標深度
            chk_目標積算流量.Checked = us.杭一覧_目標積算流量
            chk_判定.Checked = us.杭一覧_判定

            chk_杭径.Checked = us.杭一覧_杭径
            chk_断面積.Checked = us.杭一覧_断面積
            chk_セメント比重.Checked = us.杭一覧_セメント比重
            chk_配合比.Checked = us.杭一覧_配合比
            chk_羽根枚数.Checked = us.杭一覧_羽根枚数

            ' When the alias setting is on, the building and pile number checkboxes take custom
            ' labels. Otherwise the fixed default labels are restored.
            If .MRC用_号棟杭番別名表記 Then
                chk_号棟.Text = .MRC用_号棟
                chk_杭番.Text = .MRC用_杭番
            Else
                chk_号棟.Text = "号棟"
                chk_杭番.Text = "杭番"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Stores the flag before calling the base ShowDialog. The base call raises Load, which reads
    ''' the field, so this order matters.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal withElectricCurrent As Boolean) As Windows.Forms.DialogResult
        m_withElectricCurrent = withElectricCurrent
        Return MyBase.ShowDialog()
    End Function

    ''' <summary>
    ''' Column positions are hard-coded and must match the sheet layout. Columns 0, 1, 8 and 9 are
    ''' never touched here and keep their current Hidden state.
    ''' </summary>
    Public Shared Sub Apply(ByVal s As GrapeCity.Win.ElTabelleSheet.Sheet, ByVal withElectricCurrent As Boolean)
        Dim us As UserSetting = UserSetting.GetObject(True)

        ' Suspends repainting while about thirty columns change, so the sheet redraws once when
        ' Redraw is set back to True.
        s.Redraw = False

        With s
            .Columns(2).Hidden = Not us.杭一覧_日付
            .Columns(3).Hidden = Not us.杭一覧_開始時間
            .Columns(4).Hidden = Not us.杭一覧_終了時間
            .Columns(6).Hidden = Not us.杭一覧_号棟
            .Columns(7).Hidden = Not us.杭一覧_杭番
            .Columns(13).Hidden = Not us.杭一覧_最大深度
            .Columns(14).Hidden = Not us.杭一覧_積算流量
            .Columns(15).Hidden = Not us.杭一覧_積算回転数

            ' The mode overrides the user flag. For example, with 杭一覧_回転トルク True and
            ' withElectricCurrent True, column 16 gets Not True OrElse True, so it is hidden.
            ' Column 17 gets Not 杭一覧_電流 OrElse False, so it shows only if the current flag is set.
            .Columns(16).Hidden = Not us.杭一覧_回転トルク OrElse withElectricCurrent
            .Columns(17).Hidden = Not us.杭一覧_電流 OrElse Not withElectricCurrent

            .Columns(18).Hidden = Not us.杭一覧_圧入力
            .Columns(19).Hidden = Not us.杭一覧_固化材使用量
            .Columns(5).Hidden = Not us.杭一覧_施工時間
            ' A disabled feature always hides its column, whatever the user flag says. This
            ' matches the form, which hides the matching checkbox.
            .Columns(25).Hidden = Not us.杭一覧_区間データ OrElse Not us.SectionDataEnabled
            .Columns(26).Hidden = Not us.杭一覧_階層データ OrElse Not us.ClassDataEnabled


            .Columns(27).Hidden = Not us.杭一覧_多層データ
            .Columns(28).Hidden = Not us.杭一覧_自動運転データ
            .Columns(29).Hidden = Not us.杭一覧_階層設定データ
            .Columns(30).Hidden = Not us.杭一覧_種別

            .Columns(20).Hidden = Not us.杭一覧_目標深度 OrElse Not us.PileCheckTargetEnabled
            .Columns(21).Hidden = Not us.杭一覧_目標積算流量 OrElse Not us.PileCheckTargetEnabled
            .Columns(22).Hidden = Not us.杭一覧_判定 OrElse Not us.PileCheckTargetEnabled

            .Columns(23).Hidden = Not us.杭一覧_杭径
            .Columns(24).Hidden = Not us.杭一覧_断面積
            .Columns(10).Hidden = Not us.杭一覧_セメント比重
            .Columns(11).Hidden = Not us.杭一覧_配合比
            .Columns(12).Hidden = Not us.杭一覧_羽根枚数

        End With

        s.Redraw = True
    End Sub

    ''' <summary>
    ''' Copies every checkbox into the settings, including hidden ones. Nothing here refreshes a
    ''' sheet, so Apply must be called separately for the change to appear.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Dim us As UserSetting = UserSetting.GetObject(True)

        us.杭一覧_日付 = chk_日付.Checked
        us.杭一覧_開始時間 = chk_開始時間.Checked
        us.杭一覧_終了時間 = chk_終了時間.Checked
        us.杭一覧_号棟 = chk_号棟.Checked
        us.杭一覧_杭番 = chk_杭番.Checked
        us.杭一覧_最大深度 = chk_最大深度.Checked
        us.杭一覧_積算流量 = chk_積算流量.Checked
        us.杭一覧_積算回転数 = chk_積算回転数.Checked
        us.杭一覧_回転トルク = chk_回転トルク.Checked
        us.杭一覧_電流 = chk_電流.Checked
        us.杭一覧_圧入力 = chk_圧入力.Checked
        us.杭一覧_固化材使用量 = chk_固化材使用量.Checked
        us.杭一覧_施工時間 = chk_施工時間.Checked
        us.杭一覧_区間データ = chk_区間データ.Checked
        us.杭一覧_階層データ = chk_階層データ.Checked
        us.杭一覧_多層データ = chk_多層データ.Checked
        us.杭一覧_自動運転データ = chk_自動運転データ.Checked
        us.杭一覧_階層設定データ = chk_階層設定データ.Checked
        us.杭一覧_種別 = chk_種別.Checked

        us.杭一覧_目標深度 = chk_目標深度.Checked
        us.杭一覧_目標積算流量 = chk_目標積算流量.Checked
        us.杭一覧_判定 = chk_判定.Checked

        us.杭一覧_杭径 = chk_杭径.Checked
        us.杭一覧_断面積 = chk_断面積.Checked
        us.杭一覧_セメント比重 = chk_セメント比重.Checked
        us.杭一覧_配合比 = chk_配合比.Checked
        us.杭一覧_羽根枚数 = chk_羽根枚数.Checked

    End Sub

    ''' <summary>
    ''' Sets checkboxes only, and nothing is stored until OK. Torque and current are both checked,
    ''' so the preset holds whichever one is visible.
    ''' </summary>
    Private Sub btn_初期値柱状_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_初期値柱状.Click
        chk_日付.Checked = True
        chk_開始時間.Checked = True
        chk_終了時間.Checked = False
        chk_号棟.Checked = False
        chk_杭番.Checked = True
        chk_最大深度.Checked = True
        chk_積算流量.Checked = True
        chk_積算回転数.Checked = True

        chk_回転トルク.Checked = True
        chk_電流.Checked = True

        chk_圧入力.Checked = True

        chk_固化材使用量.Checked = False
        chk_施工時間.Checked = False

        chk_区間データ.Checked = True
        chk_階層データ.Checked = True

        chk_多層データ.Checked = False
        chk_自動運転データ.Checked = False
        chk_階層設定データ.Checked = False
        chk_種別.Checked = True

        chk_目標深度.Checked = False
        chk_目標積算流量.Checked = False
        chk_判定.Checked = False

        chk_杭径.Checked = False
        chk_断面積.Checked = False
        chk_セメント比重.Checked = False
        chk_配合比.Checked = False
        chk_羽根枚数.Checked = False

    End Sub

    ''' <summary>
    ''' Identical to the other preset except that the 積算流量 column is turned off.
    ''' </summary>
    Private Sub btn_初期値鋼管_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_初期値鋼管.Click
        chk_日付.Checked = True
        chk_開始時間.Checked = True
        chk_終了時間.Checked = False
        chk_号棟.Checked = False
        chk_杭番.Checked = True
        chk_最大深度.Checked = True
        chk_積算流量.Checked = False
        chk_積算回転数.Checked = True

        chk_回転トルク.Checked = True
        chk_電流.Checked = True

        chk_圧入力.Checked = True

        chk_固化材使用量.Checked = False
        chk_施工時間.Checked = False
        chk_区間データ.Checked = True
        chk_階層データ.Checked = True

        chk_多層データ.Checked = False
        chk_自動運転データ.Checked = False
        chk_階層設定データ.Checked = False
        chk_種別.Checked = True

        chk_目標深度.Checked = False
        chk_目標積算流量.Checked = False
        chk_判定.Checked = False

        chk_杭径.Checked = False
        chk_断面積.Checked = False
        chk_セメント比重.Checked = False
        chk_配合比.Checked = False
        chk_羽根枚数.Checked = False
    End Sub
End Class
