<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FormO
	Inherits System.Windows.Forms.Form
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
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CmdBack As System.Windows.Forms.Button
	Public WithEvents CmdSheedSet As System.Windows.Forms.Button
	Public WithEvents CmdSheedUpdt As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	'op VB6 デザイナは Windows フォーム デザイナを使用して変更することができます。
	'コード エディタを使用して変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.CmdSheedUpdt = New System.Windows.Forms.Button
		Me.CmdBack = New System.Windows.Forms.Button
		Me.CmdSheedSet = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.StatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
		Me.StatusBar1 = New System.Windows.Forms.StatusStrip
		Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel
		Me.GridView1 = New System.Windows.Forms.DataGridView
		Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.NO = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.選手名 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.所属 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.シード = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.その他 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.団体選手名 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.GridView2 = New System.Windows.Forms.DataGridView
		Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.StatusBar1.SuspendLayout()
		CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'CmdSheedUpdt
		'
		Me.CmdSheedUpdt.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.CmdSheedUpdt.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdSheedUpdt.Enabled = False
		Me.CmdSheedUpdt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.CmdSheedUpdt.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.CmdSheedUpdt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdSheedUpdt.Location = New System.Drawing.Point(376, 12)
		Me.CmdSheedUpdt.Name = "CmdSheedUpdt"
		Me.CmdSheedUpdt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdSheedUpdt.Size = New System.Drawing.Size(121, 31)
		Me.CmdSheedUpdt.TabIndex = 1
		Me.CmdSheedUpdt.TabStop = False
		Me.CmdSheedUpdt.Text = "シードﾞ更新"
		Me.ToolTip1.SetToolTip(Me.CmdSheedUpdt, "「選手一覧」のｼｰﾄﾞを更新")
		Me.CmdSheedUpdt.UseVisualStyleBackColor = False
		'
		'CmdBack
		'
		Me.CmdBack.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.CmdBack.BackColor = System.Drawing.SystemColors.Control
		Me.CmdBack.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdBack.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdBack.Image = My.Resources.Resources.arw04lt
		Me.CmdBack.Location = New System.Drawing.Point(290, 112)
		Me.CmdBack.Name = "CmdBack"
		Me.CmdBack.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdBack.Size = New System.Drawing.Size(34, 34)
		Me.CmdBack.TabIndex = 5
		Me.CmdBack.TabStop = False
		Me.CmdBack.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.CmdBack, "全て戻す")
		Me.CmdBack.UseVisualStyleBackColor = False
		'
		'CmdSheedSet
		'
		Me.CmdSheedSet.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.CmdSheedSet.BackColor = System.Drawing.SystemColors.Control
		Me.CmdSheedSet.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdSheedSet.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdSheedSet.Image = My.Resources.Resources.point04
		Me.CmdSheedSet.Location = New System.Drawing.Point(290, 52)
		Me.CmdSheedSet.Name = "CmdSheedSet"
		Me.CmdSheedSet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdSheedSet.Size = New System.Drawing.Size(34, 34)
		Me.CmdSheedSet.TabIndex = 2
		Me.CmdSheedSet.TabStop = False
		Me.CmdSheedSet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.CmdSheedSet, "ｼｰﾄﾞのみセット")
		Me.CmdSheedSet.UseVisualStyleBackColor = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(-3, 3)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(317, 22)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "■シードの設定は、各行をダブルクリック"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(-2, 25)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(372, 23)
		Me.Label2.TabIndex = 8
		Me.Label2.Text = "■左グリッドの見出しをクリックするとソートされます"
		'
		'StatusLabel1
		'
		Me.StatusLabel1.Name = "StatusLabel1"
		Me.StatusLabel1.Size = New System.Drawing.Size(0, 16)
		'
		'StatusBar1
		'
		Me.StatusBar1.ImageScalingSize = New System.Drawing.Size(20, 20)
		Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel1, Me.StatusLabel})
		Me.StatusBar1.Location = New System.Drawing.Point(0, 461)
		Me.StatusBar1.Name = "StatusBar1"
		Me.StatusBar1.Size = New System.Drawing.Size(599, 22)
		Me.StatusBar1.TabIndex = 7
		'
		'StatusLabel
		'
		Me.StatusLabel.Name = "StatusLabel"
		Me.StatusLabel.Size = New System.Drawing.Size(0, 16)
		'
		'GridView1
		'
		Me.GridView1.AllowUserToAddRows = False
		Me.GridView1.AllowUserToDeleteRows = False
		Me.GridView1.AllowUserToResizeColumns = False
		Me.GridView1.AllowUserToResizeRows = False
		DataGridViewCellStyle1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
		Me.GridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
		Me.GridView1.BackgroundColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 9.0!)
		DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.GridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
		Me.GridView1.ColumnHeadersHeight = 30
		Me.GridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.NO, Me.選手名, Me.所属, Me.シード, Me.その他, Me.団体選手名})
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle3.Font = New System.Drawing.Font("メイリオ", 9.0!)
		DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
		DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.GridView1.DefaultCellStyle = DataGridViewCellStyle3
		Me.GridView1.Location = New System.Drawing.Point(10, 54)
		Me.GridView1.Name = "GridView1"
		Me.GridView1.RowHeadersWidth = 4
		Me.GridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
		Me.GridView1.RowTemplate.Height = 24
		Me.GridView1.Size = New System.Drawing.Size(265, 407)
		Me.GridView1.TabIndex = 9
		'
		'ID
		'
		DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
		Me.ID.DefaultCellStyle = DataGridViewCellStyle4
		Me.ID.HeaderText = "ID"
		Me.ID.MinimumWidth = 6
		Me.ID.Name = "ID"
		Me.ID.ReadOnly = True
		Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.ID.Visible = False
		Me.ID.Width = 6
		'
		'NO
		'
		DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
		Me.NO.DefaultCellStyle = DataGridViewCellStyle5
		Me.NO.HeaderText = "NO"
		Me.NO.MinimumWidth = 6
		Me.NO.Name = "NO"
		Me.NO.ReadOnly = True
		Me.NO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.NO.Width = 30
		'
		'選手名
		'
		Me.選手名.HeaderText = "選手名"
		Me.選手名.MinimumWidth = 6
		Me.選手名.Name = "選手名"
		Me.選手名.ReadOnly = True
		Me.選手名.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.選手名.Width = 125
		'
		'所属
		'
		DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
		Me.所属.DefaultCellStyle = DataGridViewCellStyle6
		Me.所属.HeaderText = "所属"
		Me.所属.MinimumWidth = 6
		Me.所属.Name = "所属"
		Me.所属.ReadOnly = True
		Me.所属.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.所属.Width = 50
		'
		'シード
		'
		DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
		Me.シード.DefaultCellStyle = DataGridViewCellStyle10
		Me.シード.HeaderText = "シード"
		Me.シード.MinimumWidth = 6
		Me.シード.Name = "シード"
		Me.シード.ReadOnly = True
		Me.シード.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.シード.Width = 125
		'
		'その他
		'
		DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
		Me.その他.DefaultCellStyle = DataGridViewCellStyle7
		Me.その他.HeaderText = "その他"
		Me.その他.MinimumWidth = 6
		Me.その他.Name = "その他"
		Me.その他.ReadOnly = True
		Me.その他.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.その他.Width = 125
		'
		'団体選手名
		'
		DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
		Me.団体選手名.DefaultCellStyle = DataGridViewCellStyle8
		Me.団体選手名.HeaderText = "団体選手名"
		Me.団体選手名.MinimumWidth = 6
		Me.団体選手名.Name = "団体選手名"
		Me.団体選手名.ReadOnly = True
		Me.団体選手名.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.団体選手名.Width = 125
		'
		'GridView2
		'
		Me.GridView2.AllowUserToAddRows = False
		Me.GridView2.AllowUserToDeleteRows = False
		Me.GridView2.AllowUserToResizeColumns = False
		Me.GridView2.AllowUserToResizeRows = False
		DataGridViewCellStyle11.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
		Me.GridView2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
		Me.GridView2.BackgroundColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle12.Font = New System.Drawing.Font("メイリオ", 9.0!)
		DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.GridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
		Me.GridView2.ColumnHeadersHeight = 30
		Me.GridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7})
		DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle13.Font = New System.Drawing.Font("メイリオ", 9.0!)
		DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.White
		DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.GridView2.DefaultCellStyle = DataGridViewCellStyle13
		Me.GridView2.Location = New System.Drawing.Point(322, 54)
		Me.GridView2.Name = "GridView2"
		Me.GridView2.RowHeadersWidth = 4
		Me.GridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
		Me.GridView2.RowTemplate.Height = 24
		Me.GridView2.Size = New System.Drawing.Size(265, 407)
		Me.GridView2.TabIndex = 11
		'
		'DataGridViewTextBoxColumn1
		'
		DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
		Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle9
		Me.DataGridViewTextBoxColumn1.HeaderText = "ID"
		Me.DataGridViewTextBoxColumn1.MinimumWidth = 6
		Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
		Me.DataGridViewTextBoxColumn1.ReadOnly = True
		Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.DataGridViewTextBoxColumn1.Visible = False
		Me.DataGridViewTextBoxColumn1.Width = 6
		'
		'DataGridViewTextBoxColumn5
		'
		DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Black
		Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle14
		Me.DataGridViewTextBoxColumn5.HeaderText = "シード"
		Me.DataGridViewTextBoxColumn5.MinimumWidth = 6
		Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
		Me.DataGridViewTextBoxColumn5.ReadOnly = True
		Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.DataGridViewTextBoxColumn5.Width = 125
		'
		'DataGridViewTextBoxColumn2
		'
		DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Black
		Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle15
		Me.DataGridViewTextBoxColumn2.HeaderText = "NO"
		Me.DataGridViewTextBoxColumn2.MinimumWidth = 6
		Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
		Me.DataGridViewTextBoxColumn2.ReadOnly = True
		Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.DataGridViewTextBoxColumn2.Width = 30
		'
		'DataGridViewTextBoxColumn3
		'
		Me.DataGridViewTextBoxColumn3.HeaderText = "選手名"
		Me.DataGridViewTextBoxColumn3.MinimumWidth = 6
		Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
		Me.DataGridViewTextBoxColumn3.ReadOnly = True
		Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.DataGridViewTextBoxColumn3.Width = 125
		'
		'DataGridViewTextBoxColumn4
		'
		DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Black
		Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle16
		Me.DataGridViewTextBoxColumn4.HeaderText = "所属"
		Me.DataGridViewTextBoxColumn4.MinimumWidth = 6
		Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
		Me.DataGridViewTextBoxColumn4.ReadOnly = True
		Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.DataGridViewTextBoxColumn4.Width = 50
		'
		'DataGridViewTextBoxColumn6
		'
		DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Black
		Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle17
		Me.DataGridViewTextBoxColumn6.HeaderText = "その他"
		Me.DataGridViewTextBoxColumn6.MinimumWidth = 6
		Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
		Me.DataGridViewTextBoxColumn6.ReadOnly = True
		Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.DataGridViewTextBoxColumn6.Width = 125
		'
		'DataGridViewTextBoxColumn7
		'
		DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Black
		Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle18
		Me.DataGridViewTextBoxColumn7.HeaderText = "団体選手名"
		Me.DataGridViewTextBoxColumn7.MinimumWidth = 6
		Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
		Me.DataGridViewTextBoxColumn7.ReadOnly = True
		Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.DataGridViewTextBoxColumn7.Width = 125
		'
		'FormO
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.ControlLight
		Me.ClientSize = New System.Drawing.Size(599, 483)
		Me.Controls.Add(Me.GridView2)
		Me.Controls.Add(Me.GridView1)
		Me.Controls.Add(Me.StatusBar1)
		Me.Controls.Add(Me.CmdBack)
		Me.Controls.Add(Me.CmdSheedSet)
		Me.Controls.Add(Me.CmdSheedUpdt)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Location = New System.Drawing.Point(10, 36)
		Me.MaximizeBox = False
		Me.MaximumSize = New System.Drawing.Size(1200, 1100)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(617, 530)
		Me.Name = "FormO"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
		Me.Text = "ｼｰﾄﾞ入力"
		Me.StatusBar1.ResumeLayout(False)
		Me.StatusBar1.PerformLayout()
		CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 選手名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 所属 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents シード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents その他 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 団体選手名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region
End Class
