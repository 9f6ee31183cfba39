<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
#Region "Windows フォーム デザイナーによって生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナで必須です。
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
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents 行の削除 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 区切り4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 行の切取 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 行のコピー As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 区切り1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 行の挿入 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 区切り2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents この行の上に挿入 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents この行の下に挿入 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 空白行挿入 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 名前欄を表示 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 試合結果も自動更新する As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 付加文字設定 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 設定 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents セル移動 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents セル右ボタン As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents CmdOK As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents GridView1 As NewDataGrid
    Friend WithEvents 付加文字欄を表示 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 行編集 As System.Windows.Forms.ContextMenuStrip
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.設定 = New System.Windows.Forms.ToolStripMenuItem
        Me.名前欄を表示 = New System.Windows.Forms.ToolStripMenuItem
        Me.付加文字欄を表示 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.付加文字設定 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.試合結果も自動更新する = New System.Windows.Forms.ToolStripMenuItem
        Me.セル右ボタン = New System.Windows.Forms.ToolStripMenuItem
        Me.セル移動 = New System.Windows.Forms.ToolStripMenuItem
        Me.行編集 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行の挿入 = New System.Windows.Forms.ToolStripMenuItem
        Me.この行の上に挿入 = New System.Windows.Forms.ToolStripMenuItem
        Me.この行の下に挿入 = New System.Windows.Forms.ToolStripMenuItem
        Me.区切り2 = New System.Windows.Forms.ToolStripMenuItem
        Me.行の削除 = New System.Windows.Forms.ToolStripMenuItem
        Me.区切り4 = New System.Windows.Forms.ToolStripMenuItem
        Me.行の切取 = New System.Windows.Forms.ToolStripMenuItem
        Me.行のコピー = New System.Windows.Forms.ToolStripMenuItem
        Me.区切り1 = New System.Windows.Forms.ToolStripMenuItem
        Me.空白行挿入 = New System.Windows.Forms.ToolStripMenuItem
        Me.CmdOK = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.GridView1 = New NewDataGrid
        Me.MainMenu1.SuspendLayout()
        Me.行編集.SuspendLayout()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(103, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(186, 25)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Label1"
        '
        'MainMenu1
        '
        Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.設定, Me.セル右ボタン})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(474, 28)
        Me.MainMenu1.TabIndex = 5
        '
        '設定
        '
        Me.設定.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.名前欄を表示, Me.付加文字欄を表示, Me.ToolStripSeparator2, Me.付加文字設定, Me.ToolStripSeparator3, Me.試合結果も自動更新する})
        Me.設定.Name = "設定"
        Me.設定.Size = New System.Drawing.Size(86, 24)
        Me.設定.Text = "設　定(S)"
        '
        '名前欄を表示
        '
        Me.名前欄を表示.Checked = True
        Me.名前欄を表示.CheckState = System.Windows.Forms.CheckState.Checked
        Me.名前欄を表示.Name = "名前欄を表示"
        Me.名前欄を表示.Size = New System.Drawing.Size(246, 26)
        Me.名前欄を表示.Text = "名前欄を表示"
        '
        '付加文字欄を表示
        '
        Me.付加文字欄を表示.Name = "付加文字欄を表示"
        Me.付加文字欄を表示.Size = New System.Drawing.Size(246, 26)
        Me.付加文字欄を表示.Text = "付加文字欄を表示"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(243, 6)
        '
        '付加文字設定
        '
        Me.付加文字設定.Name = "付加文字設定"
        Me.付加文字設定.Size = New System.Drawing.Size(246, 26)
        Me.付加文字設定.Text = "付加文字設定"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(243, 6)
        '
        '試合結果も自動更新する
        '
        Me.試合結果も自動更新する.Name = "試合結果も自動更新する"
        Me.試合結果も自動更新する.Size = New System.Drawing.Size(246, 26)
        Me.試合結果も自動更新する.Text = "試合結果も自動更新する"
        '
        'セル右ボタン
        '
        Me.セル右ボタン.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.セル移動})
        Me.セル右ボタン.Name = "セル右ボタン"
        Me.セル右ボタン.Size = New System.Drawing.Size(97, 24)
        Me.セル右ボタン.Text = "セル右ボタン"
        Me.セル右ボタン.Visible = False
        '
        'セル移動
        '
        Me.セル移動.Name = "セル移動"
        Me.セル移動.Size = New System.Drawing.Size(146, 26)
        Me.セル移動.Text = "セル移動"
        '
        '行編集
        '
        Me.行編集.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.行編集.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行の挿入, Me.区切り2, Me.行の削除, Me.区切り4, Me.行の切取, Me.行のコピー, Me.区切り1, Me.空白行挿入})
        Me.行編集.Name = "行編集"
        Me.行編集.Size = New System.Drawing.Size(163, 196)
        Me.行編集.Text = "行編集"
        '
        '行の挿入
        '
        Me.行の挿入.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.この行の上に挿入, Me.この行の下に挿入})
        Me.行の挿入.Name = "行の挿入"
        Me.行の挿入.Size = New System.Drawing.Size(162, 24)
        Me.行の挿入.Text = "行の挿入(&P)"
        '
        'この行の上に挿入
        '
        Me.この行の上に挿入.Name = "この行の上に挿入"
        Me.この行の上に挿入.Size = New System.Drawing.Size(198, 26)
        Me.この行の上に挿入.Text = "この行の上に挿入"
        '
        'この行の下に挿入
        '
        Me.この行の下に挿入.Name = "この行の下に挿入"
        Me.この行の下に挿入.Size = New System.Drawing.Size(198, 26)
        Me.この行の下に挿入.Text = "この行の下に挿入"
        '
        '区切り2
        '
        Me.区切り2.Enabled = False
        Me.区切り2.Name = "区切り2"
        Me.区切り2.Size = New System.Drawing.Size(162, 24)
        Me.区切り2.Text = "--------------"
        '
        '行の削除
        '
        Me.行の削除.Name = "行の削除"
        Me.行の削除.Size = New System.Drawing.Size(162, 24)
        Me.行の削除.Text = "行の削除(&D)"
        '
        '区切り4
        '
        Me.区切り4.Enabled = False
        Me.区切り4.Name = "区切り4"
        Me.区切り4.Size = New System.Drawing.Size(162, 24)
        Me.区切り4.Text = "--------------"
        '
        '行の切取
        '
        Me.行の切取.Name = "行の切取"
        Me.行の切取.Size = New System.Drawing.Size(162, 24)
        Me.行の切取.Text = "行の切取(&M)"
        '
        '行のコピー
        '
        Me.行のコピー.Name = "行のコピー"
        Me.行のコピー.Size = New System.Drawing.Size(162, 24)
        Me.行のコピー.Text = "行のコピー(&C)"
        '
        '区切り1
        '
        Me.区切り1.Enabled = False
        Me.区切り1.Name = "区切り1"
        Me.区切り1.Size = New System.Drawing.Size(162, 24)
        Me.区切り1.Text = "--------------"
        '
        '空白行挿入
        '
        Me.空白行挿入.Name = "空白行挿入"
        Me.空白行挿入.Size = New System.Drawing.Size(162, 24)
        Me.空白行挿入.Text = "空白行挿入"
        '
        'CmdOK
        '
        Me.CmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOK.Location = New System.Drawing.Point(389, 294)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOK.Size = New System.Drawing.Size(73, 36)
        Me.CmdOK.TabIndex = 2
        Me.CmdOK.TabStop = False
        Me.CmdOK.Text = "更新"
        Me.CmdOK.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(0, 304)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(371, 38)
        Me.TextBox2.TabIndex = 7
        '
        'GridView1
        '
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Blue
        Me.GridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridView1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightCyan
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 8.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.GridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.GridView1.Location = New System.Drawing.Point(12, 31)
        Me.GridView1.Name = "GridView1"
        Me.GridView1.RowHeadersWidth = 51
        Me.GridView1.RowTemplate.Height = 24
        Me.GridView1.Size = New System.Drawing.Size(450, 255)
        Me.GridView1.TabIndex = 17
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(474, 345)
        Me.Controls.Add(Me.GridView1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(15, 58)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(681, 588)
        Me.MinimizeBox = False
        Me.Name = "Form4"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "詳細入力"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.行編集.ResumeLayout(False)
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
