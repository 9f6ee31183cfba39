<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form7
#Region "Windows フォーム デザイナ"

	Inherits System.Windows.Forms.Form

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents CmdDel As System.Windows.Forms.Button
	Public WithEvents CmdUndo As System.Windows.Forms.Button
	Public WithEvents CmdDownAll As System.Windows.Forms.Button
	Public WithEvents CmdAllUp As System.Windows.Forms.Button
	Public WithEvents CmdSort As System.Windows.Forms.Button
	Public WithEvents CmdSheedDown As System.Windows.Forms.Button
	Public WithEvents CmdImport As System.Windows.Forms.Button
	Public WithEvents CmdSortSd As System.Windows.Forms.Button
	Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents DataSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ファイル As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CmdSyozoku As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CmdSheed As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CmdHojyo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 昇順ソート As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 降順ソート As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 特定文字削除 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 文字の置換え As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents No振直し As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 列削除 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 行の移動 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents この行の上に挿入 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents この行の下に挿入 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 行の削除 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 行の上に空白行挿入 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents エラーログ As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form7))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdSort = New System.Windows.Forms.Button()
        Me.CmdSortSd = New System.Windows.Forms.Button()
        Me.CmdDel = New System.Windows.Forms.Button()
        Me.CmdUndo = New System.Windows.Forms.Button()
        Me.CmdDownAll = New System.Windows.Forms.Button()
        Me.CmdAllUp = New System.Windows.Forms.Button()
        Me.CmdSheedDown = New System.Windows.Forms.Button()
        Me.CmdImport = New System.Windows.Forms.Button()
        Me.CmdRedo = New System.Windows.Forms.Button()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.ファイル = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmdHojyo = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmdSyozoku = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmdSheed = New System.Windows.Forms.ToolStripMenuItem()
        Me.エラーログ = New System.Windows.Forms.ToolStripMenuItem()
        Me.見出し = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.昇順ソート = New System.Windows.Forms.ToolStripMenuItem()
        Me.降順ソート = New System.Windows.Forms.ToolStripMenuItem()
        Me.特定文字削除 = New System.Windows.Forms.ToolStripMenuItem()
        Me.文字の置換え = New System.Windows.Forms.ToolStripMenuItem()
        Me.No振直し = New System.Windows.Forms.ToolStripMenuItem()
        Me.列削除 = New System.Windows.Forms.ToolStripMenuItem()
        Me.行編集 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行の削除 = New System.Windows.Forms.ToolStripMenuItem()
        Me.bar1 = New System.Windows.Forms.ToolStripSeparator()
        Me.行の移動 = New System.Windows.Forms.ToolStripMenuItem()
        Me.bar2 = New System.Windows.Forms.ToolStripSeparator()
        Me.この行の上に挿入 = New System.Windows.Forms.ToolStripMenuItem()
        Me.この行の下に挿入 = New System.Windows.Forms.ToolStripMenuItem()
        Me.bar3 = New System.Windows.Forms.ToolStripSeparator()
        Me.行の上に空白行挿入 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NameGrid1 = New TnmtPro.exe.NewDataGrid()
        Me.NameGrid = New TnmtPro.exe.NewDataGrid()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.選手名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.所属 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ｼｰﾄﾞ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.その他 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.団体選手名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainMenu1.SuspendLayout()
        Me.見出し.SuspendLayout()
        Me.行編集.SuspendLayout()
        CType(Me.NameGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdSort
        '
        Me.CmdSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSort.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdSort.Font = New System.Drawing.Font("メイリオ", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdSort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSort.Location = New System.Drawing.Point(89, 31)
        Me.CmdSort.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdSort.Name = "CmdSort"
        Me.CmdSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSort.Size = New System.Drawing.Size(43, 30)
        Me.CmdSort.TabIndex = 8
        Me.CmdSort.TabStop = False
        Me.CmdSort.Text = "並１"
        Me.ToolTip1.SetToolTip(Me.CmdSort, "入力順のデータが離れた位置に来るように並び替え")
        '
        'CmdSortSd
        '
        Me.CmdSortSd.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSortSd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdSortSd.Font = New System.Drawing.Font("メイリオ", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdSortSd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSortSd.Location = New System.Drawing.Point(132, 31)
        Me.CmdSortSd.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdSortSd.Name = "CmdSortSd"
        Me.CmdSortSd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSortSd.Size = New System.Drawing.Size(43, 30)
        Me.CmdSortSd.TabIndex = 5
        Me.CmdSortSd.TabStop = False
        Me.CmdSortSd.Text = "並２"
        Me.ToolTip1.SetToolTip(Me.CmdSortSd, "標準罫線の時、所属ができるだけ均等になるよう並び替え")
        '
        'CmdDel
        '
        Me.CmdDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDel.Image = My.Resources.Resources.delete
        Me.CmdDel.Location = New System.Drawing.Point(46, 31)
        Me.CmdDel.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdDel.Name = "CmdDel"
        Me.CmdDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDel.Size = New System.Drawing.Size(43, 30)
        Me.CmdDel.TabIndex = 12
        Me.CmdDel.TabStop = False
        Me.CmdDel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdDel, "グリッド内の全データ削除")
        '
        'CmdUndo
        '
        Me.CmdUndo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdUndo.Enabled = False
        Me.CmdUndo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdUndo.Image = My.Resources.Resources.undo
        Me.CmdUndo.Location = New System.Drawing.Point(304, 31)
        Me.CmdUndo.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdUndo.Name = "CmdUndo"
        Me.CmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdUndo.Size = New System.Drawing.Size(33, 30)
        Me.CmdUndo.TabIndex = 11
        Me.CmdUndo.TabStop = False
        Me.CmdUndo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdUndo, "グリッド操作のやり直し")
        '
        'CmdDownAll
        '
        Me.CmdDownAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDownAll.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdDownAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDownAll.Image = My.Resources.Resources.arw04dn
        Me.CmdDownAll.Location = New System.Drawing.Point(218, 31)
        Me.CmdDownAll.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdDownAll.Name = "CmdDownAll"
        Me.CmdDownAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDownAll.Size = New System.Drawing.Size(43, 30)
        Me.CmdDownAll.TabIndex = 10
        Me.CmdDownAll.TabStop = False
        Me.CmdDownAll.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdDownAll, "全ドロップ(一覧の上から順番に表に落とします)")
        '
        'CmdAllUp
        '
        Me.CmdAllUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAllUp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdAllUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAllUp.Image = My.Resources.Resources.arw04up
        Me.CmdAllUp.Location = New System.Drawing.Point(261, 31)
        Me.CmdAllUp.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdAllUp.Name = "CmdAllUp"
        Me.CmdAllUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAllUp.Size = New System.Drawing.Size(43, 30)
        Me.CmdAllUp.TabIndex = 9
        Me.CmdAllUp.TabStop = False
        Me.CmdAllUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdAllUp, "一覧に全て戻す")
        '
        'CmdSheedDown
        '
        Me.CmdSheedDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSheedDown.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdSheedDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSheedDown.Image = My.Resources.Resources.point03
        Me.CmdSheedDown.Location = New System.Drawing.Point(175, 31)
        Me.CmdSheedDown.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdSheedDown.Name = "CmdSheedDown"
        Me.CmdSheedDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSheedDown.Size = New System.Drawing.Size(43, 30)
        Me.CmdSheedDown.TabIndex = 7
        Me.CmdSheedDown.TabStop = False
        Me.CmdSheedDown.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdSheedDown, "「シード」のみを設定")
        '
        'CmdImport
        '
        Me.CmdImport.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdImport.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdImport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdImport.Image = My.Resources.Resources.open
        Me.CmdImport.Location = New System.Drawing.Point(3, 31)
        Me.CmdImport.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdImport.Name = "CmdImport"
        Me.CmdImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdImport.Size = New System.Drawing.Size(43, 30)
        Me.CmdImport.TabIndex = 6
        Me.CmdImport.TabStop = False
        Me.CmdImport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdImport, "名簿を開く")
        '
        'CmdRedo
        '
        Me.CmdRedo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRedo.Enabled = False
        Me.CmdRedo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdRedo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRedo.Image = CType(resources.GetObject("CmdRedo.Image"), System.Drawing.Image)
        Me.CmdRedo.Location = New System.Drawing.Point(337, 31)
        Me.CmdRedo.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdRedo.Name = "CmdRedo"
        Me.CmdRedo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRedo.Size = New System.Drawing.Size(33, 30)
        Me.CmdRedo.TabIndex = 17
        Me.CmdRedo.TabStop = False
        Me.CmdRedo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdRedo, "やり直し")
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(0, 568)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(399, 71)
        Me.Label1.TabIndex = 2
        '
        'MainMenu1
        '
        Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイル, Me.CmdHojyo, Me.エラーログ})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(399, 28)
        Me.MainMenu1.TabIndex = 13
        '
        'ファイル
        '
        Me.ファイル.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataSave})
        Me.ファイル.Name = "ファイル"
        Me.ファイル.Size = New System.Drawing.Size(82, 24)
        Me.ファイル.Text = "ファイル(&F)"
        '
        'DataSave
        '
        Me.DataSave.Name = "DataSave"
        Me.DataSave.Size = New System.Drawing.Size(180, 26)
        Me.DataSave.Text = "エクスポート(&S) "
        '
        'CmdHojyo
        '
        Me.CmdHojyo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdSyozoku, Me.CmdSheed})
        Me.CmdHojyo.Name = "CmdHojyo"
        Me.CmdHojyo.Size = New System.Drawing.Size(83, 24)
        Me.CmdHojyo.Text = "入力補助"
        '
        'CmdSyozoku
        '
        Me.CmdSyozoku.Enabled = False
        Me.CmdSyozoku.Name = "CmdSyozoku"
        Me.CmdSyozoku.Size = New System.Drawing.Size(173, 26)
        Me.CmdSyozoku.Text = "所属入力(&Z)"
        '
        'CmdSheed
        '
        Me.CmdSheed.Enabled = False
        Me.CmdSheed.Name = "CmdSheed"
        Me.CmdSheed.Size = New System.Drawing.Size(173, 26)
        Me.CmdSheed.Text = "シード入力(&S)"
        '
        'エラーログ
        '
        Me.エラーログ.Name = "エラーログ"
        Me.エラーログ.Size = New System.Drawing.Size(77, 24)
        Me.エラーログ.Text = "エラーログ"
        '
        '見出し
        '
        Me.見出し.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.見出し.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.昇順ソート, Me.降順ソート, Me.特定文字削除, Me.文字の置換え, Me.No振直し, Me.列削除})
        Me.見出し.Name = "見出し"
        Me.見出し.Size = New System.Drawing.Size(182, 148)
        Me.見出し.Text = "見出し"
        '
        '昇順ソート
        '
        Me.昇順ソート.Enabled = False
        Me.昇順ソート.Name = "昇順ソート"
        Me.昇順ソート.Size = New System.Drawing.Size(181, 24)
        Me.昇順ソート.Text = "昇順ソート"
        '
        '降順ソート
        '
        Me.降順ソート.Enabled = False
        Me.降順ソート.Name = "降順ソート"
        Me.降順ソート.Size = New System.Drawing.Size(181, 24)
        Me.降順ソート.Text = "降順ソート"
        '
        '特定文字削除
        '
        Me.特定文字削除.Enabled = False
        Me.特定文字削除.Name = "特定文字削除"
        Me.特定文字削除.Size = New System.Drawing.Size(181, 24)
        Me.特定文字削除.Text = "特定文字削除"
        '
        '文字の置換え
        '
        Me.文字の置換え.Name = "文字の置換え"
        Me.文字の置換え.Size = New System.Drawing.Size(181, 24)
        Me.文字の置換え.Text = "文字の置換え(&R)"
        '
        'No振直し
        '
        Me.No振直し.Enabled = False
        Me.No振直し.Name = "No振直し"
        Me.No振直し.Size = New System.Drawing.Size(181, 24)
        Me.No振直し.Text = "No振直し"
        '
        '列削除
        '
        Me.列削除.Name = "列削除"
        Me.列削除.Size = New System.Drawing.Size(181, 24)
        Me.列削除.Text = "削 除(&D)"
        '
        '行編集
        '
        Me.行編集.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.行編集.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行の削除, Me.bar1, Me.行の移動, Me.bar2, Me.この行の上に挿入, Me.この行の下に挿入, Me.bar3, Me.行の上に空白行挿入})
        Me.行編集.Name = "行編集"
        Me.行編集.Size = New System.Drawing.Size(208, 142)
        Me.行編集.Text = "行編集"
        '
        '行の削除
        '
        Me.行の削除.Name = "行の削除"
        Me.行の削除.Size = New System.Drawing.Size(207, 24)
        Me.行の削除.Text = "行の削除(&D)"
        '
        'bar1
        '
        Me.bar1.Name = "bar1"
        Me.bar1.Size = New System.Drawing.Size(204, 6)
        '
        '行の移動
        '
        Me.行の移動.Name = "行の移動"
        Me.行の移動.Size = New System.Drawing.Size(207, 24)
        Me.行の移動.Text = "行の移動(&M)"
        '
        'bar2
        '
        Me.bar2.Name = "bar2"
        Me.bar2.Size = New System.Drawing.Size(204, 6)
        '
        'この行の上に挿入
        '
        Me.この行の上に挿入.Name = "この行の上に挿入"
        Me.この行の上に挿入.Size = New System.Drawing.Size(207, 24)
        Me.この行の上に挿入.Text = "この行の上に挿入"
        '
        'この行の下に挿入
        '
        Me.この行の下に挿入.Name = "この行の下に挿入"
        Me.この行の下に挿入.Size = New System.Drawing.Size(207, 24)
        Me.この行の下に挿入.Text = "この行の下に挿入"
        '
        'bar3
        '
        Me.bar3.Name = "bar3"
        Me.bar3.Size = New System.Drawing.Size(204, 6)
        '
        '行の上に空白行挿入
        '
        Me.行の上に空白行挿入.Name = "行の上に空白行挿入"
        Me.行の上に空白行挿入.Size = New System.Drawing.Size(207, 24)
        Me.行の上に空白行挿入.Text = "行の上に空白行挿入"
        '
        'NameGrid1
        '
        Me.NameGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.NameGrid1.Location = New System.Drawing.Point(-2, 610)
        Me.NameGrid1.Margin = New System.Windows.Forms.Padding(4)
        Me.NameGrid1.Name = "NameGrid1"
        Me.NameGrid1.RowHeadersWidth = 51
        Me.NameGrid1.RowTemplate.Height = 21
        Me.NameGrid1.Size = New System.Drawing.Size(339, 10)
        Me.NameGrid1.TabIndex = 15
        Me.NameGrid1.Visible = False
        '
        'NameGrid
        '
        Me.NameGrid.AllowDrop = True
        Me.NameGrid.AllowUserToDeleteRows = False
        Me.NameGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NameGrid.BackgroundColor = System.Drawing.SystemColors.Menu
        Me.NameGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.NameGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.RaisedHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.NameGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.NameGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.NameGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.NO, Me.選手名, Me.所属, Me.ｼｰﾄﾞ, Me.その他, Me.団体選手名})
        Me.NameGrid.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.NameGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.NameGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.NameGrid.EnableHeadersVisualStyles = False
        Me.NameGrid.GridColor = System.Drawing.Color.DarkGray
        Me.NameGrid.Location = New System.Drawing.Point(3, 63)
        Me.NameGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.NameGrid.Name = "NameGrid"
        Me.NameGrid.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.NameGrid.RowHeadersWidth = 30
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        Me.NameGrid.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.NameGrid.RowTemplate.Height = 21
        Me.NameGrid.ShowCellToolTips = False
        Me.NameGrid.Size = New System.Drawing.Size(383, 503)
        Me.NameGrid.TabIndex = 14
        '
        'ID
        '
        Me.ID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.DarkGray
        Me.ID.DefaultCellStyle = DataGridViewCellStyle4
        Me.ID.FillWeight = 1.0!
        Me.ID.HeaderText = "ID"
        Me.ID.MinimumWidth = 25
        Me.ID.Name = "ID"
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ID.Visible = False
        Me.ID.Width = 25
        '
        'NO
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        Me.NO.DefaultCellStyle = DataGridViewCellStyle5
        Me.NO.DividerWidth = 1
        Me.NO.HeaderText = "NO"
        Me.NO.MinimumWidth = 6
        Me.NO.Name = "NO"
        Me.NO.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.NO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.NO.Width = 40
        '
        '選手名
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        Me.選手名.DefaultCellStyle = DataGridViewCellStyle6
        Me.選手名.DividerWidth = 1
        Me.選手名.HeaderText = "選手名"
        Me.選手名.MaxInputLength = 200
        Me.選手名.MinimumWidth = 6
        Me.選手名.Name = "選手名"
        Me.選手名.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.選手名.Width = 125
        '
        '所属
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        Me.所属.DefaultCellStyle = DataGridViewCellStyle7
        Me.所属.DividerWidth = 1
        Me.所属.HeaderText = "所属"
        Me.所属.MinimumWidth = 6
        Me.所属.Name = "所属"
        Me.所属.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.所属.Width = 125
        '
        'ｼｰﾄﾞ
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.White
        Me.ｼｰﾄﾞ.DefaultCellStyle = DataGridViewCellStyle8
        Me.ｼｰﾄﾞ.DividerWidth = 1
        Me.ｼｰﾄﾞ.FillWeight = 50.0!
        Me.ｼｰﾄﾞ.HeaderText = "シード"
        Me.ｼｰﾄﾞ.MaxInputLength = 5
        Me.ｼｰﾄﾞ.MinimumWidth = 6
        Me.ｼｰﾄﾞ.Name = "ｼｰﾄﾞ"
        Me.ｼｰﾄﾞ.Width = 50
        '
        'その他
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
        Me.その他.DefaultCellStyle = DataGridViewCellStyle9
        Me.その他.DividerWidth = 1
        Me.その他.HeaderText = "その他"
        Me.その他.MinimumWidth = 6
        Me.その他.Name = "その他"
        Me.その他.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.その他.Width = 125
        '
        '団体選手名
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        Me.団体選手名.DefaultCellStyle = DataGridViewCellStyle10
        Me.団体選手名.DividerWidth = 1
        Me.団体選手名.HeaderText = "団体選手名"
        Me.団体選手名.MinimumWidth = 6
        Me.団体選手名.Name = "団体選手名"
        Me.団体選手名.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.団体選手名.Width = 125
        '
        'Form7
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(399, 641)
        Me.Controls.Add(Me.CmdRedo)
        Me.Controls.Add(Me.NameGrid1)
        Me.Controls.Add(Me.NameGrid)
        Me.Controls.Add(Me.CmdDel)
        Me.Controls.Add(Me.CmdUndo)
        Me.Controls.Add(Me.CmdDownAll)
        Me.Controls.Add(Me.CmdAllUp)
        Me.Controls.Add(Me.CmdSort)
        Me.Controls.Add(Me.CmdSheedDown)
        Me.Controls.Add(Me.CmdImport)
        Me.Controls.Add(Me.CmdSortSd)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1000, 1400)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(417, 688)
        Me.Name = "Form7"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "選手一覧(チーム一覧)"
        Me.TopMost = True
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.見出し.ResumeLayout(False)
        Me.行編集.ResumeLayout(False)
        CType(Me.NameGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NameGrid1 As NewDataGrid
    Friend WithEvents NameGrid As TnmtPro.exe.NewDataGrid
    Friend WithEvents 行編集 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 見出し As System.Windows.Forms.ContextMenuStrip
    Public WithEvents CmdRedo As System.Windows.Forms.Button
    Friend WithEvents bar2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bar3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bar1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 選手名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 所属 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ｼｰﾄﾞ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents その他 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 団体選手名 As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region 'Windows フォーム デザイナ
End Class
