<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form6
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
	Public WithEvents CmdRight As System.Windows.Forms.Button
	Public WithEvents CmdCenter As System.Windows.Forms.Button
	Public WithEvents CmdLeft As System.Windows.Forms.Button
	Public WithEvents CmdBack As System.Windows.Forms.Button
	Public WithEvents _Txt余白_1 As System.Windows.Forms.TextBox
	Public WithEvents _Txt余白_2 As System.Windows.Forms.TextBox
	Public WithEvents _Txt余白_3 As System.Windows.Forms.TextBox
	Public WithEvents _Txt余白_4 As System.Windows.Forms.TextBox
	Public WithEvents Cmb単位 As System.Windows.Forms.ComboBox
	Public WithEvents CmdOK As System.Windows.Forms.Button
	Public WithEvents Label5_0 As System.Windows.Forms.Label
	Public WithEvents Shape1 As System.Windows.Forms.Label
	Public WithEvents Line1 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label5_5 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form6))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.CmdRight = New System.Windows.Forms.Button
		Me.CmdCenter = New System.Windows.Forms.Button
		Me.CmdLeft = New System.Windows.Forms.Button
		Me.CmdBack = New System.Windows.Forms.Button
		Me._Txt余白_1 = New System.Windows.Forms.TextBox
		Me._Txt余白_2 = New System.Windows.Forms.TextBox
		Me._Txt余白_3 = New System.Windows.Forms.TextBox
		Me._Txt余白_4 = New System.Windows.Forms.TextBox
		Me.Cmb単位 = New System.Windows.Forms.ComboBox
		Me.CmdOK = New System.Windows.Forms.Button
		Me.Label5_0 = New System.Windows.Forms.Label
		Me.Shape1 = New System.Windows.Forms.Label
		Me.Line1 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label5_5 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'CmdRight
		'
		Me.CmdRight.BackColor = System.Drawing.SystemColors.Control
		Me.CmdRight.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdRight.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdRight.Image = CType(resources.GetObject("CmdRight.Image"), System.Drawing.Image)
		Me.CmdRight.Location = New System.Drawing.Point(48, 0)
		Me.CmdRight.Name = "CmdRight"
		Me.CmdRight.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdRight.Size = New System.Drawing.Size(25, 25)
		Me.CmdRight.TabIndex = 13
		Me.CmdRight.TabStop = False
		Me.CmdRight.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.CmdRight, "枠を右端へ移動")
		Me.CmdRight.UseVisualStyleBackColor = False
		'
		'CmdCenter
		'
		Me.CmdCenter.BackColor = System.Drawing.SystemColors.Control
		Me.CmdCenter.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdCenter.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdCenter.Image = CType(resources.GetObject("CmdCenter.Image"), System.Drawing.Image)
		Me.CmdCenter.Location = New System.Drawing.Point(24, 0)
		Me.CmdCenter.Name = "CmdCenter"
		Me.CmdCenter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdCenter.Size = New System.Drawing.Size(25, 25)
		Me.CmdCenter.TabIndex = 12
		Me.CmdCenter.TabStop = False
		Me.CmdCenter.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.CmdCenter, "枠を中央へ移動")
		Me.CmdCenter.UseVisualStyleBackColor = False
		'
		'CmdLeft
		'
		Me.CmdLeft.BackColor = System.Drawing.SystemColors.Control
		Me.CmdLeft.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdLeft.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdLeft.Image = CType(resources.GetObject("CmdLeft.Image"), System.Drawing.Image)
		Me.CmdLeft.Location = New System.Drawing.Point(0, 0)
		Me.CmdLeft.Name = "CmdLeft"
		Me.CmdLeft.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdLeft.Size = New System.Drawing.Size(25, 25)
		Me.CmdLeft.TabIndex = 11
		Me.CmdLeft.TabStop = False
		Me.CmdLeft.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.CmdLeft, "枠を左端へ移動")
		Me.CmdLeft.UseVisualStyleBackColor = False
		'
		'CmdBack
		'
		Me.CmdBack.BackColor = System.Drawing.SystemColors.Control
		Me.CmdBack.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdBack.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.CmdBack.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdBack.Location = New System.Drawing.Point(11, 210)
		Me.CmdBack.Name = "CmdBack"
		Me.CmdBack.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdBack.Size = New System.Drawing.Size(78, 30)
		Me.CmdBack.TabIndex = 10
		Me.CmdBack.Text = "元に戻す"
		Me.CmdBack.UseVisualStyleBackColor = False
		'
		'_Txt余白_2
		'
		Me._Txt余白_2.AcceptsReturn = True
		Me._Txt余白_2.BackColor = System.Drawing.SystemColors.Window
		Me._Txt余白_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Txt余白_2.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me._Txt余白_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Txt余白_2.ImeMode = System.Windows.Forms.ImeMode.Off
		Me._Txt余白_2.Location = New System.Drawing.Point(101, 76)
		Me._Txt余白_2.MaxLength = 0
		Me._Txt余白_2.Name = "_Txt余白_2"
		Me._Txt余白_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Txt余白_2.Size = New System.Drawing.Size(34, 27)
		Me._Txt余白_2.TabIndex = 9
		'
		'_Txt余白_3
		'
		Me._Txt余白_3.AcceptsReturn = True
		Me._Txt余白_3.BackColor = System.Drawing.SystemColors.Window
		Me._Txt余白_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Txt余白_3.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me._Txt余白_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Txt余白_3.ImeMode = System.Windows.Forms.ImeMode.Off
		Me._Txt余白_3.Location = New System.Drawing.Point(72, 178)
		Me._Txt余白_3.MaxLength = 0
		Me._Txt余白_3.Name = "_Txt余白_3"
		Me._Txt余白_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Txt余白_3.Size = New System.Drawing.Size(34, 27)
		Me._Txt余白_3.TabIndex = 7
		'
		'Cmb単位
		'
		Me.Cmb単位.BackColor = System.Drawing.SystemColors.Window
		Me.Cmb単位.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cmb単位.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.Cmb単位.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Cmb単位.Items.AddRange(New Object() {"mm", "ﾋﾟｸｾﾙ"})
		Me.Cmb単位.Location = New System.Drawing.Point(56, 37)
		Me.Cmb単位.Name = "Cmb単位"
		Me.Cmb単位.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cmb単位.Size = New System.Drawing.Size(81, 31)
		Me.Cmb単位.TabIndex = 5
		Me.Cmb単位.Text = "ﾋﾟｸｾﾙ"
		'
		'_Txt余白_4
		'
		Me._Txt余白_4.AcceptsReturn = True
		Me._Txt余白_4.BackColor = System.Drawing.SystemColors.Window
		Me._Txt余白_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Txt余白_4.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me._Txt余白_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Txt余白_4.ImeMode = System.Windows.Forms.ImeMode.Off
		Me._Txt余白_4.Location = New System.Drawing.Point(120, 130)
		Me._Txt余白_4.MaxLength = 0
		Me._Txt余白_4.Name = "_Txt余白_4"
		Me._Txt余白_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Txt余白_4.Size = New System.Drawing.Size(34, 27)
		Me._Txt余白_4.TabIndex = 2
		'
		'_Txt余白_1
		'
		Me._Txt余白_1.AcceptsReturn = True
		Me._Txt余白_1.BackColor = System.Drawing.SystemColors.Window
		Me._Txt余白_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Txt余白_1.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me._Txt余白_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Txt余白_1.ImeMode = System.Windows.Forms.ImeMode.Off
		Me._Txt余白_1.Location = New System.Drawing.Point(47, 77)
		Me._Txt余白_1.MaxLength = 0
		Me._Txt余白_1.Name = "_Txt余白_1"
		Me._Txt余白_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Txt余白_1.Size = New System.Drawing.Size(34, 27)
		Me._Txt余白_1.TabIndex = 1
		'
		'CmdOK
		'
		Me.CmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOK.Location = New System.Drawing.Point(88, 210)
		Me.CmdOK.Name = "CmdOK"
		Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOK.Size = New System.Drawing.Size(80, 30)
		Me.CmdOK.TabIndex = 0
		Me.CmdOK.Text = "更新OK"
		Me.CmdOK.UseVisualStyleBackColor = False
		'
		'Label5_0
		'
		Me.Label5_0.BackColor = System.Drawing.Color.Transparent
		Me.Label5_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5_0.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.Label5_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5_0.Location = New System.Drawing.Point(43, 184)
		Me.Label5_0.Name = "Label5_0"
		Me.Label5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5_0.Size = New System.Drawing.Size(30, 23)
		Me.Label5_0.TabIndex = 8
		Me.Label5_0.Text = "幅"
		'
		'Shape1
		'
		Me.Shape1.BackColor = System.Drawing.Color.White
		Me.Shape1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Shape1.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.Shape1.Location = New System.Drawing.Point(48, 107)
		Me.Shape1.Name = "Shape1"
		Me.Shape1.Size = New System.Drawing.Size(65, 64)
		Me.Shape1.TabIndex = 14
		'
		'Line1
		'
		Me.Line1.BackColor = System.Drawing.Color.Silver
		Me.Line1.Location = New System.Drawing.Point(0, 32)
		Me.Line1.Name = "Line1"
		Me.Line1.Size = New System.Drawing.Size(160, 1)
		Me.Line1.TabIndex = 15
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(12, 40)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(45, 28)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "単位"
		'
		'Label5_5
		'
		Me.Label5_5.BackColor = System.Drawing.Color.Transparent
		Me.Label5_5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5_5.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.Label5_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5_5.Location = New System.Drawing.Point(8, 77)
		Me.Label5_5.Name = "Label5_5"
		Me.Label5_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5_5.Size = New System.Drawing.Size(164, 24)
		Me.Label5_5.TabIndex = 4
		Me.Label5_5.Text = "位置(　  　，  　 ) "
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(120, 107)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(48, 22)
		Me.Label2.TabIndex = 3
		Me.Label2.Text = "高さ"
		'
		'Form6
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(184, 253)
		Me.Controls.Add(Me.CmdRight)
		Me.Controls.Add(Me.CmdCenter)
		Me.Controls.Add(Me.CmdLeft)
		Me.Controls.Add(Me.CmdBack)
		Me.Controls.Add(Me._Txt余白_2)
		Me.Controls.Add(Me._Txt余白_3)
		Me.Controls.Add(Me.Cmb単位)
		Me.Controls.Add(Me._Txt余白_4)
		Me.Controls.Add(Me._Txt余白_1)
		Me.Controls.Add(Me.CmdOK)
		Me.Controls.Add(Me.Label5_0)
		Me.Controls.Add(Me.Shape1)
		Me.Controls.Add(Me.Line1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label5_5)
		Me.Controls.Add(Me.Label2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form6"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "枠のサイズ"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
