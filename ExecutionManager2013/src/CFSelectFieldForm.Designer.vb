<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CFSelectFieldForm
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CFSelectFieldForm))
        Me.btn_キャンセル = New System.Windows.Forms.Button
        Me.btn_OK = New System.Windows.Forms.Button
        Me.sht_現場一覧 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.C1StatusBar1 = New C1.Win.C1Ribbon.C1StatusBar
        Me.sts_message = New C1.Win.C1Ribbon.RibbonLabel
        Me.cmn_現場一覧 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_現場一覧_ファイル情報 = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.sht_現場一覧, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmn_現場一覧.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_キャンセル.ForeColor = System.Drawing.Color.Red
        Me.btn_キャンセル.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_キャンセル.Location = New System.Drawing.Point(470, 342)
        Me.btn_キャンセル.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(87, 29)
        Me.btn_キャンセル.TabIndex = 16
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_OK.Location = New System.Drawing.Point(377, 342)
        Me.btn_OK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(87, 29)
        Me.btn_OK.TabIndex = 15
        Me.btn_OK.Text = "読込"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'sht_現場一覧
        '
        Me.sht_現場一覧.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.sht_現場一覧.ContextMenuStrip = Me.cmn_現場一覧
        Me.sht_現場一覧.Data = CType(resources.GetObject("sht_現場一覧.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me.sht_現場一覧.Location = New System.Drawing.Point(-1, 0)
        Me.sht_現場一覧.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.sht_現場一覧.Name = "sht_現場一覧"
        Me.sht_現場一覧.Size = New System.Drawing.Size(573, 339)
        Me.sht_現場一覧.TabIndex = 18
        '
        'C1StatusBar1
        '
        Me.C1StatusBar1.LeftPaneItems.Add(Me.sts_message)
        Me.C1StatusBar1.Location = New System.Drawing.Point(0, 377)
        Me.C1StatusBar1.Name = "C1StatusBar1"
        Me.C1StatusBar1.Size = New System.Drawing.Size(572, 23)
        Me.C1StatusBar1.VisualStyle = C1.Win.C1Ribbon.VisualStyle.Office2010Black
        '
        'sts_message
        '
        Me.sts_message.Name = "sts_message"
        '
        'cmn_現場一覧
        '
        Me.cmn_現場一覧.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_現場一覧_ファイル情報})
        Me.cmn_現場一覧.Name = "cmn_CF柱状_読込先"
        Me.cmn_現場一覧.Size = New System.Drawing.Size(133, 26)
        '
        'mnu_現場一覧_ファイル情報
        '
        Me.mnu_現場一覧_ファイル情報.Image = CType(resources.GetObject("mnu_現場一覧_ファイル情報.Image"), System.Drawing.Image)
        Me.mnu_現場一覧_ファイル情報.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnu_現場一覧_ファイル情報.Name = "mnu_現場一覧_ファイル情報"
        Me.mnu_現場一覧_ファイル情報.Size = New System.Drawing.Size(132, 22)
        Me.mnu_現場一覧_ファイル情報.Text = "ファイル情報"
        '
        'CFSelectFieldForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(572, 400)
        Me.Controls.Add(Me.C1StatusBar1)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.sht_現場一覧)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "CFSelectFieldForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "USBメモリ内データ一覧"
        CType(Me.sht_現場一覧, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmn_現場一覧.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents sht_現場一覧 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents C1StatusBar1 As C1.Win.C1Ribbon.C1StatusBar
    Friend WithEvents sts_message As C1.Win.C1Ribbon.RibbonLabel
    Friend WithEvents cmn_現場一覧 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnu_現場一覧_ファイル情報 As System.Windows.Forms.ToolStripMenuItem


End Class
