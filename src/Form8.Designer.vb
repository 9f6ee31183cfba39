<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form8
#Region "Windows フォーム デザイナーで生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Windows フォーム デザイナーに必要です。
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdUpdt As System.Windows.Forms.Button
    Public WithEvents Label2_3 As System.Windows.Forms.Label
    Public WithEvents Label2_0 As System.Windows.Forms.Label
    Public WithEvents Label2_1 As System.Windows.Forms.Label
    Public WithEvents Label2_2 As System.Windows.Forms.Label
    Public WithEvents Line1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.Panel

    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Public WithEvents ListFight As System.Windows.Forms.ComboBox
    Public WithEvents CmdOK As System.Windows.Forms.Button
    Public WithEvents 一覧出力 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 全データエクスポート As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 全データインポート As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ファイル As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 結果を共有する As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 設定 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents マーク一覧 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form8))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdUpdt = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2_3 = New System.Windows.Forms.Label()
        Me.Label2_0 = New System.Windows.Forms.Label()
        Me.Label2_1 = New System.Windows.Forms.Label()
        Me.Label2_2 = New System.Windows.Forms.Label()
        Me.Line1 = New System.Windows.Forms.Label()
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.ListFight = New System.Windows.Forms.ComboBox()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.ファイル = New System.Windows.Forms.ToolStripMenuItem()
        Me.一覧出力 = New System.Windows.Forms.ToolStripMenuItem()
        Me.bar_1 = New System.Windows.Forms.ToolStripSeparator()
        Me.全データエクスポート = New System.Windows.Forms.ToolStripMenuItem()
        Me.全データインポート = New System.Windows.Forms.ToolStripMenuItem()
        Me.bar = New System.Windows.Forms.ToolStripSeparator()
        Me.設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.結果を共有する = New System.Windows.Forms.ToolStripMenuItem()
        Me.マーク一覧 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GridView1 = New System.Windows.Forms.DataGridView()
        Me.Frame1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdUpdt
        '
        Me.cmdUpdt.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUpdt.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUpdt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUpdt.Image = CType(resources.GetObject("cmdUpdt.Image"), System.Drawing.Image)
        Me.cmdUpdt.Location = New System.Drawing.Point(544, 0)
        Me.cmdUpdt.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdUpdt.Name = "cmdUpdt"
        Me.cmdUpdt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUpdt.Size = New System.Drawing.Size(55, 31)
        Me.cmdUpdt.TabIndex = 10
        Me.cmdUpdt.TabStop = False
        Me.cmdUpdt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdUpdt, "他の試合結果更新")
        Me.cmdUpdt.UseVisualStyleBackColor = False
        Me.cmdUpdt.Visible = False
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2_3)
        Me.Frame1.Controls.Add(Me.Label2_0)
        Me.Frame1.Controls.Add(Me.Label2_1)
        Me.Frame1.Controls.Add(Me.Label2_2)
        Me.Frame1.Controls.Add(Me.Line1)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(0, 434)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(419, 147)
        Me.Frame1.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(13, 62)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(402, 23)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "「勝」 ：■同点の場合や得点に関係なく「勝」の場合、"
        '
        'Label2_3
        '
        Me.Label2_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2_3.BackColor = System.Drawing.Color.Transparent
        Me.Label2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2_3.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2_3.Location = New System.Drawing.Point(77, 39)
        Me.Label2_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2_3.Name = "Label2_3"
        Me.Label2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2_3.Size = New System.Drawing.Size(257, 21)
        Me.Label2_3.TabIndex = 9
        Me.Label2_3.Text = "■棄権の場合は「ｷ」を入力"
        '
        'Label2_0
        '
        Me.Label2_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2_0.BackColor = System.Drawing.Color.Transparent
        Me.Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2_0.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2_0.Location = New System.Drawing.Point(3, 10)
        Me.Label2_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2_0.Name = "Label2_0"
        Me.Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2_0.Size = New System.Drawing.Size(275, 21)
        Me.Label2_0.TabIndex = 8
        Me.Label2_0.Text = "「得点」：■得点や決まり手を入力"
        '
        'Label2_1
        '
        Me.Label2_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2_1.BackColor = System.Drawing.Color.Transparent
        Me.Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2_1.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2_1.Location = New System.Drawing.Point(88, 85)
        Me.Label2_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2_1.Name = "Label2_1"
        Me.Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2_1.Size = New System.Drawing.Size(107, 20)
        Me.Label2_1.TabIndex = 7
        Me.Label2_1.Text = "クリック"
        '
        'Label2_2
        '
        Me.Label2_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2_2.BackColor = System.Drawing.Color.Transparent
        Me.Label2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2_2.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2_2.Location = New System.Drawing.Point(77, 111)
        Me.Label2_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2_2.Name = "Label2_2"
        Me.Label2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2_2.Size = New System.Drawing.Size(328, 25)
        Me.Label2_2.TabIndex = 6
        Me.Label2_2.Text = "■「*」を消したい場合は、ダブルクリック"
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Location = New System.Drawing.Point(0, 60)
        Me.Line1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(400, 1)
        Me.Line1.TabIndex = 10
        '
        'ListFight
        '
        Me.ListFight.BackColor = System.Drawing.SystemColors.Window
        Me.ListFight.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListFight.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.ListFight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListFight.Location = New System.Drawing.Point(195, 34)
        Me.ListFight.Margin = New System.Windows.Forms.Padding(4)
        Me.ListFight.Name = "ListFight"
        Me.ListFight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListFight.Size = New System.Drawing.Size(192, 31)
        Me.ListFight.TabIndex = 4
        Me.ListFight.TabStop = False
        '
        'CmdOK
        '
        Me.CmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdOK.BackColor = System.Drawing.Color.LightGray
        Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOK.Location = New System.Drawing.Point(427, 463)
        Me.CmdOK.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOK.Size = New System.Drawing.Size(161, 48)
        Me.CmdOK.TabIndex = 0
        Me.CmdOK.TabStop = False
        Me.CmdOK.Text = "更新OK"
        Me.CmdOK.UseVisualStyleBackColor = False
        '
        'MainMenu1
        '
        Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイル, Me.設定, Me.マーク一覧})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(621, 28)
        Me.MainMenu1.TabIndex = 13
        '
        'ファイル
        '
        Me.ファイル.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.一覧出力, Me.bar_1, Me.全データエクスポート, Me.全データインポート, Me.bar})
        Me.ファイル.Name = "ファイル"
        Me.ファイル.Size = New System.Drawing.Size(82, 24)
        Me.ファイル.Text = "ファイル(&F)"
        '
        '一覧出力
        '
        Me.一覧出力.Name = "一覧出力"
        Me.一覧出力.Size = New System.Drawing.Size(224, 26)
        Me.一覧出力.Text = "一覧出力(&O)"
        '
        'bar_1
        '
        Me.bar_1.Name = "bar_1"
        Me.bar_1.Size = New System.Drawing.Size(221, 6)
        '
        '全データエクスポート
        '
        Me.全データエクスポート.Name = "全データエクスポート"
        Me.全データエクスポート.Size = New System.Drawing.Size(224, 26)
        Me.全データエクスポート.Text = "全データエクスポート(&E)"
        '
        '全データインポート
        '
        Me.全データインポート.Name = "全データインポート"
        Me.全データインポート.Size = New System.Drawing.Size(224, 26)
        Me.全データインポート.Text = "全データインポート(&I)"
        '
        'bar
        '
        Me.bar.Name = "bar"
        Me.bar.Size = New System.Drawing.Size(221, 6)
        '
        '設定
        '
        Me.設定.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.結果を共有する})
        Me.設定.Name = "設定"
        Me.設定.Size = New System.Drawing.Size(71, 24)
        Me.設定.Text = "設定(&S)"
        '
        '結果を共有する
        '
        Me.結果を共有する.Name = "結果を共有する"
        Me.結果を共有する.Size = New System.Drawing.Size(186, 26)
        Me.結果を共有する.Text = "結果を共有する"
        '
        'マーク一覧
        '
        Me.マーク一覧.Name = "マーク一覧"
        Me.マーク一覧.Size = New System.Drawing.Size(85, 24)
        Me.マーク一覧.Text = "得点マーク"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 585)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(621, 26)
        Me.StatusStrip1.TabIndex = 14
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(152, 20)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'GridView1
        '
        Me.GridView1.AllowUserToAddRows = False
        Me.GridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Blue
        Me.GridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridView1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.YellowGreen
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 8.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.GridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle3.Font = New System.Drawing.Font("メイリオ", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.GridView1.GridColor = System.Drawing.SystemColors.Control
        Me.GridView1.Location = New System.Drawing.Point(0, 70)
        Me.GridView1.Name = "GridView1"
        Me.GridView1.RowHeadersWidth = 51
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Blue
        Me.GridView1.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.GridView1.RowTemplate.Height = 24
        Me.GridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GridView1.Size = New System.Drawing.Size(617, 363)
        Me.GridView1.TabIndex = 15
        '
        'Form8
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(621, 611)
        Me.Controls.Add(Me.GridView1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdUpdt)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.ListFight)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(15, 58)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(639, 658)
        Me.Name = "Form8"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "試合結果入力"
        Me.Frame1.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents bar_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bar As System.Windows.Forms.ToolStripSeparator
#End Region 
End Class
