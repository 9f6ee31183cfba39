<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormK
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
	Public WithEvents _CmdColor_2 As System.Windows.Forms.Button
	Public WithEvents _CmbLineKind_2 As System.Windows.Forms.ComboBox
	Public WithEvents _Label2_5 As System.Windows.Forms.Label
	Public WithEvents _Label2_0 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _LWidth_1 As System.Windows.Forms.ComboBox
	Public WithEvents _LWidth_2 As System.Windows.Forms.ComboBox
	Public WithEvents _CmdColor_1 As System.Windows.Forms.Button
	Public WithEvents _CmbLineKind_1 As System.Windows.Forms.ComboBox
	Public WithEvents _Label2_2 As System.Windows.Forms.Label
	Public WithEvents _Label2_1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CmdOK As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使って変更できます。  
	'コード エディタを使って変更しないでください。
	Private components As System.ComponentModel.IContainer
	'注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更可能です。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.LPic2 = New System.Windows.Forms.PictureBox
		Me._LWidth_2 = New System.Windows.Forms.ComboBox
		Me._CmdColor_2 = New System.Windows.Forms.Button
		Me._CmbLineKind_2 = New System.Windows.Forms.ComboBox
		Me._Label2_5 = New System.Windows.Forms.Label
		Me._Label2_0 = New System.Windows.Forms.Label
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.LPic1 = New System.Windows.Forms.PictureBox
		Me._LWidth_1 = New System.Windows.Forms.ComboBox
		Me._CmdColor_1 = New System.Windows.Forms.Button
		Me._CmbLineKind_1 = New System.Windows.Forms.ComboBox
		Me._Label2_2 = New System.Windows.Forms.Label
		Me._Label2_1 = New System.Windows.Forms.Label
		Me.CmdOK = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.Frame2.SuspendLayout()
		CType(Me.LPic2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame1.SuspendLayout()
		CType(Me.LPic1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.LPic2)
		Me.Frame2.Controls.Add(Me._LWidth_2)
		Me.Frame2.Controls.Add(Me._CmdColor_2)
		Me.Frame2.Controls.Add(Me._CmbLineKind_2)
		Me.Frame2.Controls.Add(Me._Label2_5)
		Me.Frame2.Controls.Add(Me._Label2_0)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(245, 10)
		Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(4)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(215, 144)
		Me.Frame2.TabIndex = 2
		Me.Frame2.TabStop = False
		'
		'LPic2
		'
		Me.LPic2.Location = New System.Drawing.Point(93, 89)
		Me.LPic2.Margin = New System.Windows.Forms.Padding(4)
		Me.LPic2.Name = "LPic2"
		Me.LPic2.Size = New System.Drawing.Size(108, 45)
		Me.LPic2.TabIndex = 16
		Me.LPic2.TabStop = False
		'
		'_LWidth_2
		'
		Me._LWidth_2.BackColor = System.Drawing.SystemColors.Window
		Me._LWidth_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._LWidth_2.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._LWidth_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LWidth_2.Location = New System.Drawing.Point(11, 50)
		Me._LWidth_2.Margin = New System.Windows.Forms.Padding(4)
		Me._LWidth_2.Name = "_LWidth_2"
		Me._LWidth_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LWidth_2.Size = New System.Drawing.Size(80, 31)
		Me._LWidth_2.TabIndex = 12
		Me._LWidth_2.Text = "Combo1"
		'
		'_CmdColor_2
		'
		Me._CmdColor_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._CmdColor_2.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._CmdColor_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CmdColor_2.Location = New System.Drawing.Point(117, 50)
		Me._CmdColor_2.Margin = New System.Windows.Forms.Padding(4)
		Me._CmdColor_2.Name = "_CmdColor_2"
		Me._CmdColor_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CmdColor_2.Size = New System.Drawing.Size(84, 31)
		Me._CmdColor_2.TabIndex = 4
		Me._CmdColor_2.Text = "色変更"
		'
		'_CmbLineKind_2
		'
		Me._CmbLineKind_2.BackColor = System.Drawing.SystemColors.Window
		Me._CmbLineKind_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._CmbLineKind_2.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._CmbLineKind_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._CmbLineKind_2.Items.AddRange(New Object() {"実線", "点線"})
		Me._CmbLineKind_2.Location = New System.Drawing.Point(11, 80)
		Me._CmbLineKind_2.Margin = New System.Windows.Forms.Padding(4)
		Me._CmbLineKind_2.Name = "_CmbLineKind_2"
		Me._CmbLineKind_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CmbLineKind_2.Size = New System.Drawing.Size(80, 31)
		Me._CmbLineKind_2.TabIndex = 3
		Me._CmbLineKind_2.Text = "実線"
		'
		'_Label2_5
		'
		Me._Label2_5.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_5.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._Label2_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label2_5.Location = New System.Drawing.Point(11, 30)
		Me._Label2_5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Label2_5.Name = "_Label2_5"
		Me._Label2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_5.Size = New System.Drawing.Size(122, 21)
		Me._Label2_5.TabIndex = 10
		Me._Label2_5.Text = "線幅(ピクセル)"
		'
		'_Label2_0
		'
		Me._Label2_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_0.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label2_0.Location = New System.Drawing.Point(57, 0)
		Me._Label2_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Label2_0.Name = "_Label2_0"
		Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_0.Size = New System.Drawing.Size(87, 21)
		Me._Label2_0.TabIndex = 5
		Me._Label2_0.Text = "勝者の線種"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.LPic1)
		Me.Frame1.Controls.Add(Me._LWidth_1)
		Me.Frame1.Controls.Add(Me._CmdColor_1)
		Me.Frame1.Controls.Add(Me._CmbLineKind_1)
		Me.Frame1.Controls.Add(Me._Label2_2)
		Me.Frame1.Controls.Add(Me._Label2_1)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(11, 10)
		Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(4)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(215, 144)
		Me.Frame1.TabIndex = 1
		Me.Frame1.TabStop = False
		'
		'LPic1
		'
		Me.LPic1.Location = New System.Drawing.Point(93, 89)
		Me.LPic1.Margin = New System.Windows.Forms.Padding(4)
		Me.LPic1.Name = "LPic1"
		Me.LPic1.Size = New System.Drawing.Size(108, 45)
		Me.LPic1.TabIndex = 15
		Me.LPic1.TabStop = False
		'
		'_LWidth_1
		'
		Me._LWidth_1.BackColor = System.Drawing.SystemColors.Window
		Me._LWidth_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._LWidth_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._LWidth_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LWidth_1.Location = New System.Drawing.Point(8, 50)
		Me._LWidth_1.Margin = New System.Windows.Forms.Padding(4)
		Me._LWidth_1.Name = "_LWidth_1"
		Me._LWidth_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LWidth_1.Size = New System.Drawing.Size(80, 31)
		Me._LWidth_1.TabIndex = 13
		Me._LWidth_1.Text = "Combo1"
		'
		'_CmdColor_1
		'
		Me._CmdColor_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CmdColor_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._CmdColor_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CmdColor_1.Location = New System.Drawing.Point(128, 50)
		Me._CmdColor_1.Margin = New System.Windows.Forms.Padding(4)
		Me._CmdColor_1.Name = "_CmdColor_1"
		Me._CmdColor_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CmdColor_1.Size = New System.Drawing.Size(76, 31)
		Me._CmdColor_1.TabIndex = 7
		Me._CmdColor_1.Text = "色変更"
		'
		'_CmbLineKind_1
		'
		Me._CmbLineKind_1.BackColor = System.Drawing.SystemColors.Window
		Me._CmbLineKind_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CmbLineKind_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._CmbLineKind_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._CmbLineKind_1.Items.AddRange(New Object() {"実線", "点線"})
		Me._CmbLineKind_1.Location = New System.Drawing.Point(8, 80)
		Me._CmbLineKind_1.Margin = New System.Windows.Forms.Padding(4)
		Me._CmbLineKind_1.Name = "_CmbLineKind_1"
		Me._CmbLineKind_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CmbLineKind_1.Size = New System.Drawing.Size(80, 31)
		Me._CmbLineKind_1.TabIndex = 6
		Me._CmbLineKind_1.Text = "実線"
		'
		'_Label2_2
		'
		Me._Label2_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_2.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._Label2_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label2_2.Location = New System.Drawing.Point(11, 30)
		Me._Label2_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Label2_2.Name = "_Label2_2"
		Me._Label2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_2.Size = New System.Drawing.Size(133, 21)
		Me._Label2_2.TabIndex = 11
		Me._Label2_2.Text = "線幅(ピクセル)"
		'
		'_Label2_1
		'
		Me._Label2_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label2_1.Location = New System.Drawing.Point(57, 0)
		Me._Label2_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Label2_1.Name = "_Label2_1"
		Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_1.Size = New System.Drawing.Size(87, 21)
		Me._Label2_1.TabIndex = 8
		Me._Label2_1.Text = "通常の線種"
		'
		'CmdOK
		'
		Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOK.Location = New System.Drawing.Point(320, 160)
		Me.CmdOK.Margin = New System.Windows.Forms.Padding(4)
		Me.CmdOK.Name = "CmdOK"
		Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOK.Size = New System.Drawing.Size(140, 31)
		Me.CmdOK.TabIndex = 0
		Me.CmdOK.Text = "更新OK"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(11, 170)
		Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(300, 21)
		Me.Label1.TabIndex = 9
		'
		'FormK
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(469, 208)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.CmdOK)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 29)
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FormK"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.Text = "線　種"
		Me.Frame2.ResumeLayout(False)
		CType(Me.LPic2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame1.ResumeLayout(False)
		CType(Me.LPic1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents LPic2 As System.Windows.Forms.PictureBox
	Friend WithEvents LPic1 As System.Windows.Forms.PictureBox
#End Region 
End Class
