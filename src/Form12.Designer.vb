<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form12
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
	Public WithEvents TxtRange As System.Windows.Forms.TextBox
	Public WithEvents 参照 As System.Windows.Forms.Button
	Public WithEvents TxtPath As System.Windows.Forms.TextBox
	Public WithEvents CmdOK As System.Windows.Forms.Button
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	Public WithEvents Label2_0 As System.Windows.Forms.Label
	Public WithEvents Shape1 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2_1 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.TxtRange = New System.Windows.Forms.TextBox
		Me.参照 = New System.Windows.Forms.Button
		Me.TxtPath = New System.Windows.Forms.TextBox
		Me.CmdOK = New System.Windows.Forms.Button
		Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
		Me.Label2_0 = New System.Windows.Forms.Label
		Me.Label2_1 = New System.Windows.Forms.Label
		Me.Shape1 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'TxtRange
		'
		Me.TxtRange.AcceptsReturn = True
		Me.TxtRange.BackColor = System.Drawing.SystemColors.Window
		Me.TxtRange.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtRange.Font = New System.Drawing.Font("メイリオ", 8.25!)
		Me.TxtRange.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtRange.Location = New System.Drawing.Point(228, 84)
		Me.TxtRange.MaxLength = 0
		Me.TxtRange.Name = "TxtRange"
		Me.TxtRange.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtRange.Size = New System.Drawing.Size(89, 28)
		Me.TxtRange.TabIndex = 7
		Me.TxtRange.Text = "Text1"
		'
		'参照
		'
		Me.参照.BackColor = System.Drawing.SystemColors.Control
		Me.参照.Cursor = System.Windows.Forms.Cursors.Default
		Me.参照.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.参照.ForeColor = System.Drawing.SystemColors.ControlText
		Me.参照.Location = New System.Drawing.Point(280, 8)
		Me.参照.Name = "参照"
		Me.参照.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.参照.Size = New System.Drawing.Size(41, 26)
		Me.参照.TabIndex = 4
		Me.参照.Text = "...."
		Me.参照.UseVisualStyleBackColor = False
		'
		'TxtPath
		'
		Me.TxtPath.AcceptsReturn = True
		Me.TxtPath.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPath.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPath.Font = New System.Drawing.Font("メイリオ", 7.0!)
		Me.TxtPath.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPath.Location = New System.Drawing.Point(8, 37)
		Me.TxtPath.MaxLength = 0
		Me.TxtPath.Name = "TxtPath"
		Me.TxtPath.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPath.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
		Me.TxtPath.Size = New System.Drawing.Size(313, 25)
		Me.TxtPath.TabIndex = 3
		Me.TxtPath.Text = "Text1"
		Me.TxtPath.WordWrap = False
		'
		'CmdOK
		'
		Me.CmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 8.25!)
		Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOK.Location = New System.Drawing.Point(204, 283)
		Me.CmdOK.Name = "CmdOK"
		Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOK.Size = New System.Drawing.Size(117, 44)
		Me.CmdOK.TabIndex = 0
		Me.CmdOK.Text = "対戦一覧出力"
		Me.CmdOK.UseVisualStyleBackColor = False
		'
		'Label2_0
		'
		Me.Label2_0.BackColor = System.Drawing.SystemColors.Control
		Me.Label2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2_0.Location = New System.Drawing.Point(200, 80)
		Me.Label2_0.Name = "Label2_0"
		Me.Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2_0.Size = New System.Drawing.Size(9, 25)
		Me.Label2_0.TabIndex = 9
		Me.Label2_0.Text = "("
		'
		'Label2_1
		'
		Me.Label2_1.BackColor = System.Drawing.SystemColors.Control
		Me.Label2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2_1.Location = New System.Drawing.Point(296, 80)
		Me.Label2_1.Name = "Label2_1"
		Me.Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2_1.Size = New System.Drawing.Size(9, 25)
		Me.Label2_1.TabIndex = 8
		Me.Label2_1.Text = ")"
		'
		'Shape1
		'
		Me.Shape1.BackColor = System.Drawing.Color.Transparent
		Me.Shape1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Shape1.Location = New System.Drawing.Point(8, 79)
		Me.Shape1.Name = "Shape1"
		Me.Shape1.Size = New System.Drawing.Size(313, 201)
		Me.Shape1.TabIndex = 10
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(111, 87)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(124, 32)
		Me.Label1.TabIndex = 10
		Me.Label1.Text = "置換文字の範囲"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(16, 80)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(113, 17)
		Me.Label6.TabIndex = 6
		Me.Label6.Text = "※置換え文字"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("メイリオ", 8.25!)
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(8, 8)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(266, 26)
		Me.Label9.TabIndex = 5
		Me.Label9.Text = "対戦一覧の雛形ファイル(Excel)の場所"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(24, 112)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(273, 73)
		Me.Label5.TabIndex = 2
		Me.Label5.Text = "Label5"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("メイリオ", 8.25!)
		Me.Label3.ForeColor = System.Drawing.Color.Black
		Me.Label3.Location = New System.Drawing.Point(24, 200)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(273, 79)
		Me.Label3.TabIndex = 1
		Me.Label3.Text = "Label3"
		'
		'Form12
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(329, 330)
		Me.Controls.Add(Me.TxtRange)
		Me.Controls.Add(Me.参照)
		Me.Controls.Add(Me.TxtPath)
		Me.Controls.Add(Me.CmdOK)
		Me.Controls.Add(Me.Label2_0)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label2_1)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Shape1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form12"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "対戦一覧"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
