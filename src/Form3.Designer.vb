<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form3
#Region "Windows フォーム デザイナーで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'Windows フォーム デザイナーで必要です。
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
	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CmdReset As System.Windows.Forms.Button
	Public WithEvents _SrtID_0 As System.Windows.Forms.TextBox
	Public WithEvents _SrtID_1 As System.Windows.Forms.TextBox
	Public WithEvents _SrtID_2 As System.Windows.Forms.TextBox
	Public WithEvents _EndID_0 As System.Windows.Forms.TextBox
	Public WithEvents _EndID_1 As System.Windows.Forms.TextBox
	Public WithEvents _EndID_2 As System.Windows.Forms.TextBox
	Public WithEvents _zokusei_0 As System.Windows.Forms.TextBox
	Public WithEvents _zokusei_1 As System.Windows.Forms.TextBox
	Public WithEvents _zokusei_2 As System.Windows.Forms.TextBox
	Public WithEvents CmdOK As System.Windows.Forms.Button
	Public WithEvents Label1_0 As System.Windows.Forms.Label
	Public WithEvents Label1_2 As System.Windows.Forms.Label
	Public WithEvents Label1_1 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。
	'コード エディターを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.CmdReset = New System.Windows.Forms.Button
		Me._EndID_2 = New System.Windows.Forms.TextBox
		Me._EndID_1 = New System.Windows.Forms.TextBox
		Me._EndID_0 = New System.Windows.Forms.TextBox
		Me._SrtID_2 = New System.Windows.Forms.TextBox
		Me._SrtID_1 = New System.Windows.Forms.TextBox
		Me._SrtID_0 = New System.Windows.Forms.TextBox
		Me._zokusei_2 = New System.Windows.Forms.TextBox
		Me._zokusei_1 = New System.Windows.Forms.TextBox
		Me.CmdOK = New System.Windows.Forms.Button
		Me._zokusei_0 = New System.Windows.Forms.TextBox
		Me.Label1_2 = New System.Windows.Forms.Label
		Me.Label1_1 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1_0 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'CmdReset
		'
		Me.CmdReset.BackColor = System.Drawing.Color.Silver
		Me.CmdReset.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdReset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdReset.Image = My.Resources.Resources.delete
		Me.CmdReset.Location = New System.Drawing.Point(76, 198)
		Me.CmdReset.Margin = New System.Windows.Forms.Padding(0)
		Me.CmdReset.Name = "CmdReset"
		Me.CmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdReset.Size = New System.Drawing.Size(30, 30)
		Me.CmdReset.TabIndex = 16
		Me.CmdReset.TabStop = False
		Me.CmdReset.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.CmdReset, "IDリセット")
		Me.CmdReset.UseVisualStyleBackColor = False
		'
		'_EndID_2
		'
		Me._EndID_2.AcceptsReturn = True
		Me._EndID_2.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._EndID_2.BackColor = System.Drawing.SystemColors.Window
		Me._EndID_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._EndID_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._EndID_2.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me._EndID_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._EndID_2.Location = New System.Drawing.Point(88, 145)
		Me._EndID_2.Margin = New System.Windows.Forms.Padding(0)
		Me._EndID_2.MaxLength = 0
		Me._EndID_2.Name = "_EndID_2"
		Me._EndID_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._EndID_2.Size = New System.Drawing.Size(46, 27)
		Me._EndID_2.TabIndex = 7
		Me._EndID_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_EndID_1
		'
		Me._EndID_1.AcceptsReturn = True
		Me._EndID_1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._EndID_1.BackColor = System.Drawing.SystemColors.Window
		Me._EndID_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._EndID_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._EndID_1.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me._EndID_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._EndID_1.Location = New System.Drawing.Point(88, 111)
		Me._EndID_1.Margin = New System.Windows.Forms.Padding(0)
		Me._EndID_1.MaxLength = 0
		Me._EndID_1.Name = "_EndID_1"
		Me._EndID_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._EndID_1.Size = New System.Drawing.Size(46, 27)
		Me._EndID_1.TabIndex = 4
		Me._EndID_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_EndID_0
		'
		Me._EndID_0.AcceptsReturn = True
		Me._EndID_0.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._EndID_0.BackColor = System.Drawing.SystemColors.Window
		Me._EndID_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._EndID_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._EndID_0.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me._EndID_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._EndID_0.Location = New System.Drawing.Point(88, 77)
		Me._EndID_0.Margin = New System.Windows.Forms.Padding(0)
		Me._EndID_0.MaxLength = 0
		Me._EndID_0.Name = "_EndID_0"
		Me._EndID_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._EndID_0.Size = New System.Drawing.Size(46, 27)
		Me._EndID_0.TabIndex = 1
		Me._EndID_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_SrtID_2
		'
		Me._SrtID_2.AcceptsReturn = True
		Me._SrtID_2.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._SrtID_2.BackColor = System.Drawing.SystemColors.Window
		Me._SrtID_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._SrtID_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._SrtID_2.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me._SrtID_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._SrtID_2.Location = New System.Drawing.Point(16, 145)
		Me._SrtID_2.Margin = New System.Windows.Forms.Padding(0)
		Me._SrtID_2.MaxLength = 0
		Me._SrtID_2.Name = "_SrtID_2"
		Me._SrtID_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._SrtID_2.Size = New System.Drawing.Size(46, 27)
		Me._SrtID_2.TabIndex = 6
		Me._SrtID_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_SrtID_1
		'
		Me._SrtID_1.AcceptsReturn = True
		Me._SrtID_1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._SrtID_1.BackColor = System.Drawing.SystemColors.Window
		Me._SrtID_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._SrtID_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._SrtID_1.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me._SrtID_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._SrtID_1.Location = New System.Drawing.Point(16, 111)
		Me._SrtID_1.Margin = New System.Windows.Forms.Padding(0)
		Me._SrtID_1.MaxLength = 0
		Me._SrtID_1.Name = "_SrtID_1"
		Me._SrtID_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._SrtID_1.Size = New System.Drawing.Size(46, 27)
		Me._SrtID_1.TabIndex = 3
		Me._SrtID_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_SrtID_0
		'
		Me._SrtID_0.AcceptsReturn = True
		Me._SrtID_0.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._SrtID_0.BackColor = System.Drawing.SystemColors.Window
		Me._SrtID_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._SrtID_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._SrtID_0.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me._SrtID_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._SrtID_0.Location = New System.Drawing.Point(16, 77)
		Me._SrtID_0.Margin = New System.Windows.Forms.Padding(0)
		Me._SrtID_0.MaxLength = 0
		Me._SrtID_0.Name = "_SrtID_0"
		Me._SrtID_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._SrtID_0.Size = New System.Drawing.Size(46, 27)
		Me._SrtID_0.TabIndex = 0
		Me._SrtID_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_zokusei_2
		'
		Me._zokusei_2.AcceptsReturn = True
		Me._zokusei_2.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._zokusei_2.BackColor = System.Drawing.SystemColors.Window
		Me._zokusei_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._zokusei_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._zokusei_2.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me._zokusei_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._zokusei_2.Location = New System.Drawing.Point(151, 145)
		Me._zokusei_2.Margin = New System.Windows.Forms.Padding(0)
		Me._zokusei_2.MaxLength = 0
		Me._zokusei_2.Name = "_zokusei_2"
		Me._zokusei_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._zokusei_2.Size = New System.Drawing.Size(159, 27)
		Me._zokusei_2.TabIndex = 8
		Me._zokusei_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_zokusei_1
		'
		Me._zokusei_1.AcceptsReturn = True
		Me._zokusei_1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._zokusei_1.BackColor = System.Drawing.SystemColors.Window
		Me._zokusei_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._zokusei_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._zokusei_1.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me._zokusei_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._zokusei_1.Location = New System.Drawing.Point(151, 111)
		Me._zokusei_1.Margin = New System.Windows.Forms.Padding(0)
		Me._zokusei_1.MaxLength = 0
		Me._zokusei_1.Name = "_zokusei_1"
		Me._zokusei_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._zokusei_1.Size = New System.Drawing.Size(159, 27)
		Me._zokusei_1.TabIndex = 5
		Me._zokusei_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'CmdOK
		'
		Me.CmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOK.Location = New System.Drawing.Point(200, 198)
		Me.CmdOK.Margin = New System.Windows.Forms.Padding(0)
		Me.CmdOK.Name = "CmdOK"
		Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOK.Size = New System.Drawing.Size(110, 41)
		Me.CmdOK.TabIndex = 13
		Me.CmdOK.Text = "所属更新"
		Me.CmdOK.UseVisualStyleBackColor = False
		'
		'_zokusei_0
		'
		Me._zokusei_0.AcceptsReturn = True
		Me._zokusei_0.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._zokusei_0.BackColor = System.Drawing.SystemColors.Window
		Me._zokusei_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._zokusei_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._zokusei_0.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me._zokusei_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._zokusei_0.Location = New System.Drawing.Point(151, 77)
		Me._zokusei_0.Margin = New System.Windows.Forms.Padding(0)
		Me._zokusei_0.MaxLength = 0
		Me._zokusei_0.Name = "_zokusei_0"
		Me._zokusei_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._zokusei_0.Size = New System.Drawing.Size(159, 27)
		Me._zokusei_0.TabIndex = 2
		Me._zokusei_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label1_2
		'
		Me.Label1_2.BackColor = System.Drawing.SystemColors.Control
		Me.Label1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1_2.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me.Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1_2.Location = New System.Drawing.Point(62, 152)
		Me.Label1_2.Name = "Label1_2"
		Me.Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1_2.Size = New System.Drawing.Size(19, 31)
		Me.Label1_2.TabIndex = 15
		Me.Label1_2.Text = "～"
		'
		'Label1_1
		'
		Me.Label1_1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.Label1_1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1_1.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me.Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1_1.Location = New System.Drawing.Point(62, 119)
		Me.Label1_1.Name = "Label1_1"
		Me.Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1_1.Size = New System.Drawing.Size(19, 31)
		Me.Label1_1.TabIndex = 14
		Me.Label1_1.Text = "～"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label4.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(7, 9)
		Me.Label4.Margin = New System.Windows.Forms.Padding(0)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(303, 35)
		Me.Label4.TabIndex = 12
		Me.Label4.Text = "※連続したNoに同じ所属を入れることができます"
		Me.Label4.UseCompatibleTextRendering = True
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(206, 44)
		Me.Label3.Margin = New System.Windows.Forms.Padding(0)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(91, 31)
		Me.Label3.TabIndex = 11
		Me.Label3.Text = "所属入力"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(11, 44)
		Me.Label2.Margin = New System.Windows.Forms.Padding(0)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(188, 31)
		Me.Label2.TabIndex = 10
		Me.Label2.Text = "開始No  ～  終了No"
		'
		'Label1_0
		'
		Me.Label1_0.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.Label1_0.BackColor = System.Drawing.SystemColors.Control
		Me.Label1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1_0.Font = New System.Drawing.Font("メイリオ", 8.0!)
		Me.Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1_0.Location = New System.Drawing.Point(62, 86)
		Me.Label1_0.Name = "Label1_0"
		Me.Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1_0.Size = New System.Drawing.Size(19, 31)
		Me.Label1_0.TabIndex = 1
		Me.Label1_0.Text = "～"
		'
		'Form3
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(327, 273)
		Me.Controls.Add(Me.CmdReset)
		Me.Controls.Add(Me._EndID_2)
		Me.Controls.Add(Me._EndID_1)
		Me.Controls.Add(Me._EndID_0)
		Me.Controls.Add(Me._SrtID_2)
		Me.Controls.Add(Me._SrtID_1)
		Me.Controls.Add(Me._SrtID_0)
		Me.Controls.Add(Me._zokusei_2)
		Me.Controls.Add(Me._zokusei_1)
		Me.Controls.Add(Me.CmdOK)
		Me.Controls.Add(Me._zokusei_0)
		Me.Controls.Add(Me.Label1_2)
		Me.Controls.Add(Me.Label1_1)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1_0)
		Me.Controls.Add(Me.Label4)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(10, 36)
		Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
		Me.MaximizeBox = False
		Me.MaximumSize = New System.Drawing.Size(345, 320)
		Me.MinimumSize = New System.Drawing.Size(345, 320)
		Me.Name = "Form3"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "所属入力"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
