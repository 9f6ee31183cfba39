<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormH
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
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
	Public WithEvents 参照 As System.Windows.Forms.Button
	Public WithEvents TxtPath As System.Windows.Forms.TextBox
	Public WithEvents CmbFight As System.Windows.Forms.ComboBox
	Public WithEvents CmdSelect As System.Windows.Forms.Button
	Public WithEvents LstNo As System.Windows.Forms.ListBox
	Public WithEvents _OptAll_2 As System.Windows.Forms.RadioButton
	Public WithEvents _OptAll_1 As System.Windows.Forms.RadioButton
	Public WithEvents TxtRange As System.Windows.Forms.TextBox
	Public WithEvents CmdOpen As System.Windows.Forms.Button
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents _Label5_0 As System.Windows.Forms.Label
	Public WithEvents _Label5_1 As System.Windows.Forms.Label
	Public WithEvents _Label5_2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents _Label2_1 As System.Windows.Forms.Label
	Public WithEvents _Label2_0 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Shape1 As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.参照 = New System.Windows.Forms.Button
        Me.TxtPath = New System.Windows.Forms.TextBox
        Me.CmbFight = New System.Windows.Forms.ComboBox
        Me.CmdSelect = New System.Windows.Forms.Button
        Me.LstNo = New System.Windows.Forms.ListBox
        Me._OptAll_2 = New System.Windows.Forms.RadioButton
        Me._OptAll_1 = New System.Windows.Forms.RadioButton
        Me.TxtRange = New System.Windows.Forms.TextBox
        Me.CmdOpen = New System.Windows.Forms.Button
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me._Label5_0 = New System.Windows.Forms.Label
        Me._Label5_1 = New System.Windows.Forms.Label
        Me._Label5_2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me._Label2_1 = New System.Windows.Forms.Label
        Me._Label2_0 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Shape1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '参照
        '
        Me.参照.BackColor = System.Drawing.SystemColors.Control
        Me.参照.Cursor = System.Windows.Forms.Cursors.Default
        Me.参照.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.参照.ForeColor = System.Drawing.SystemColors.ControlText
        Me.参照.Location = New System.Drawing.Point(272, 1)
        Me.参照.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.参照.Name = "参照"
        Me.参照.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.参照.Size = New System.Drawing.Size(65, 36)
        Me.参照.TabIndex = 18
        Me.参照.Text = "....."
        Me.参照.UseVisualStyleBackColor = False
        '
        'TxtPath
        '
        Me.TxtPath.AcceptsReturn = True
        Me.TxtPath.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPath.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPath.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.TxtPath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPath.Location = New System.Drawing.Point(8, 37)
        Me.TxtPath.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TxtPath.MaxLength = 0
        Me.TxtPath.Name = "TxtPath"
        Me.TxtPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPath.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.TxtPath.Size = New System.Drawing.Size(329, 27)
        Me.TxtPath.TabIndex = 17
        Me.TxtPath.Text = "Text1"
        Me.TxtPath.WordWrap = False
        '
        'CmbFight
        '
        Me.CmbFight.BackColor = System.Drawing.SystemColors.Window
        Me.CmbFight.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbFight.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbFight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbFight.Location = New System.Drawing.Point(240, 96)
        Me.CmbFight.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmbFight.Name = "CmbFight"
        Me.CmbFight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbFight.Size = New System.Drawing.Size(97, 28)
        Me.CmbFight.TabIndex = 10
        '
        'CmdSelect
        '
        Me.CmdSelect.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSelect.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSelect.Location = New System.Drawing.Point(240, 128)
        Me.CmdSelect.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmdSelect.Name = "CmdSelect"
        Me.CmdSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSelect.Size = New System.Drawing.Size(97, 32)
        Me.CmdSelect.TabIndex = 9
        Me.CmdSelect.Text = "全て選択"
        Me.CmdSelect.UseVisualStyleBackColor = False
        '
        'LstNo
        '
        Me.LstNo.BackColor = System.Drawing.SystemColors.Window
        Me.LstNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LstNo.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.LstNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LstNo.ItemHeight = 20
        Me.LstNo.Location = New System.Drawing.Point(240, 170)
        Me.LstNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LstNo.Name = "LstNo"
        Me.LstNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LstNo.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.LstNo.Size = New System.Drawing.Size(97, 264)
        Me.LstNo.TabIndex = 8
        '
        '_OptAll_2
        '
        Me._OptAll_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptAll_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptAll_2.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._OptAll_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptAll_2.Location = New System.Drawing.Point(128, 90)
        Me._OptAll_2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._OptAll_2.Name = "_OptAll_2"
        Me._OptAll_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptAll_2.Size = New System.Drawing.Size(111, 23)
        Me._OptAll_2.TabIndex = 6
        Me._OptAll_2.TabStop = True
        Me._OptAll_2.Text = "対戦決定のみ"
        Me._OptAll_2.UseVisualStyleBackColor = False
        '
        '_OptAll_1
        '
        Me._OptAll_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptAll_1.Checked = True
        Me._OptAll_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptAll_1.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._OptAll_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptAll_1.Location = New System.Drawing.Point(24, 90)
        Me._OptAll_1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._OptAll_1.Name = "_OptAll_1"
        Me._OptAll_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptAll_1.Size = New System.Drawing.Size(89, 23)
        Me._OptAll_1.TabIndex = 5
        Me._OptAll_1.TabStop = True
        Me._OptAll_1.Text = "全て出力"
        Me._OptAll_1.UseVisualStyleBackColor = False
        '
        'TxtRange
        '
        Me.TxtRange.AcceptsReturn = True
        Me.TxtRange.BackColor = System.Drawing.SystemColors.Window
        Me.TxtRange.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtRange.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtRange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtRange.Location = New System.Drawing.Point(79, 184)
        Me.TxtRange.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TxtRange.MaxLength = 0
        Me.TxtRange.Name = "TxtRange"
        Me.TxtRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtRange.Size = New System.Drawing.Size(113, 27)
        Me.TxtRange.TabIndex = 2
        Me.TxtRange.Text = "Text1"
        '
        'CmdOpen
        '
        Me.CmdOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CmdOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOpen.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOpen.Location = New System.Drawing.Point(239, 442)
        Me.CmdOpen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmdOpen.Name = "CmdOpen"
        Me.CmdOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOpen.Size = New System.Drawing.Size(97, 40)
        Me.CmdOpen.TabIndex = 1
        Me.CmdOpen.Text = "対戦票出力"
        Me.CmdOpen.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(24, 234)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(129, 23)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "※置換え文字"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(258, 23)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "対戦票の雛形ファイル(Exel)の場所"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(144, 117)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(105, 23)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "現在選択中の枠"
        '
        '_Label5_2
        '
        Me._Label5_2.BackColor = System.Drawing.Color.Transparent
        Me._Label5_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label5_2.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label5_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label5_2.Location = New System.Drawing.Point(22, 309)
        Me._Label5_2.Name = "_Label5_2"
        Me._Label5_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label5_2.Size = New System.Drawing.Size(204, 23)
        Me._Label5_2.TabIndex = 15
        Me._Label5_2.Text = "Label5"
        '
        '_Label5_1
        '
        Me._Label5_1.BackColor = System.Drawing.Color.Transparent
        Me._Label5_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label5_1.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label5_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label5_1.Location = New System.Drawing.Point(22, 283)
        Me._Label5_1.Name = "_Label5_1"
        Me._Label5_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label5_1.Size = New System.Drawing.Size(204, 23)
        Me._Label5_1.TabIndex = 14
        Me._Label5_1.Text = "Label5"
        '
        '_Label5_0
        '
        Me._Label5_0.BackColor = System.Drawing.Color.Transparent
        Me._Label5_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label5_0.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label5_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label5_0.Location = New System.Drawing.Point(22, 257)
        Me._Label5_0.Name = "_Label5_0"
        Me._Label5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label5_0.Size = New System.Drawing.Size(204, 23)
        Me._Label5_0.TabIndex = 13
        Me._Label5_0.Text = "Label5"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(22, 382)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(204, 75)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Label3"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(22, 337)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(204, 45)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Label1"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(246, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(98, 21)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "試合番号選択"
        '
        '_Label2_1
        '
        Me._Label2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_1.Location = New System.Drawing.Point(168, 203)
        Me._Label2_1.Name = "_Label2_1"
        Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_1.Size = New System.Drawing.Size(9, 33)
        Me._Label2_1.TabIndex = 4
        Me._Label2_1.Text = ")"
        '
        '_Label2_0
        '
        Me._Label2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_0.Location = New System.Drawing.Point(64, 203)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(9, 33)
        Me._Label2_0.TabIndex = 3
        Me._Label2_0.Text = "("
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(24, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(181, 23)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "■置換え部分のセル範囲"
        '
        'Shape1
        '
        Me.Shape1.BackColor = System.Drawing.Color.Transparent
        Me.Shape1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape1.Location = New System.Drawing.Point(12, 140)
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Size = New System.Drawing.Size(225, 332)
        Me.Shape1.TabIndex = 21
        '
        'FormH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(345, 502)
        Me.Controls.Add(Me.参照)
        Me.Controls.Add(Me.TxtPath)
        Me.Controls.Add(Me.CmbFight)
        Me.Controls.Add(Me.CmdSelect)
        Me.Controls.Add(Me.LstNo)
        Me.Controls.Add(Me._OptAll_2)
        Me.Controls.Add(Me._OptAll_1)
        Me.Controls.Add(Me.TxtRange)
        Me.Controls.Add(Me.CmdOpen)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me._Label5_2)
        Me.Controls.Add(Me._Label5_1)
        Me.Controls.Add(Me._Label5_0)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me._Label2_1)
        Me.Controls.Add(Me._Label2_0)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Shape1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormH"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "対戦票"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
