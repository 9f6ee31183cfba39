<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form9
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
	Public WithEvents _Txt余白_1 As System.Windows.Forms.TextBox
	Public WithEvents _Txt余白_2 As System.Windows.Forms.TextBox
	Public WithEvents _Txt余白_3 As System.Windows.Forms.TextBox
	Public WithEvents _Txt余白_4 As System.Windows.Forms.TextBox
	Public WithEvents CmdOK As System.Windows.Forms.Button
	Public WithEvents _Opt用紙向き_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Opt用紙向き_2 As System.Windows.Forms.RadioButton
	Public WithEvents Label1_1 As System.Windows.Forms.Label
	Public WithEvents Label1_4 As System.Windows.Forms.Label
	Public WithEvents Label1_7 As System.Windows.Forms.Label
	Public WithEvents Label1_10 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3_1 As System.Windows.Forms.Label
	Public WithEvents Label3_0 As System.Windows.Forms.Label
	Public WithEvents Label3_3 As System.Windows.Forms.Label
	Public WithEvents Label5_5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me._Txt余白_1 = New System.Windows.Forms.TextBox()
		Me._Txt余白_2 = New System.Windows.Forms.TextBox()
		Me._Txt余白_3 = New System.Windows.Forms.TextBox()
		Me._Txt余白_4 = New System.Windows.Forms.TextBox()
		Me.CmdOK = New System.Windows.Forms.Button()
		Me._Opt用紙向き_1 = New System.Windows.Forms.RadioButton()
		Me._Opt用紙向き_2 = New System.Windows.Forms.RadioButton()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label5_5 = New System.Windows.Forms.Label()
		Me.Label3_1 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3_3 = New System.Windows.Forms.Label()
		Me.Label3_0 = New System.Windows.Forms.Label()
		Me.Label1_10 = New System.Windows.Forms.Label()
		Me.Label1_7 = New System.Windows.Forms.Label()
		Me.Label1_4 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label1_1 = New System.Windows.Forms.Label()
		Me.Cmb用紙 = New System.Windows.Forms.ComboBox()
		Me.SuspendLayout()
		'
		'_Txt余白_1
		'
		Me._Txt余白_1.AcceptsReturn = True
		Me._Txt余白_1.BackColor = System.Drawing.SystemColors.Window
		Me._Txt余白_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Txt余白_1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._Txt余白_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Txt余白_1.Location = New System.Drawing.Point(85, 130)
		Me._Txt余白_1.Margin = New System.Windows.Forms.Padding(4)
		Me._Txt余白_1.Name = "_Txt余白_1"
		Me._Txt余白_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Txt余白_1.Size = New System.Drawing.Size(32, 30)
		Me._Txt余白_1.TabIndex = 20
		Me._Txt余白_1.Text = "15"
		'
		'_Txt余白_2
		'
		Me._Txt余白_2.AcceptsReturn = True
		Me._Txt余白_2.BackColor = System.Drawing.SystemColors.Window
		Me._Txt余白_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Txt余白_2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._Txt余白_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Txt余白_2.Location = New System.Drawing.Point(213, 130)
		Me._Txt余白_2.Margin = New System.Windows.Forms.Padding(4)
		Me._Txt余白_2.Name = "_Txt余白_2"
		Me._Txt余白_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Txt余白_2.Size = New System.Drawing.Size(32, 30)
		Me._Txt余白_2.TabIndex = 3
		Me._Txt余白_2.Text = "15"
		'
		'_Txt余白_3
		'
		Me._Txt余白_3.AcceptsReturn = True
		Me._Txt余白_3.BackColor = System.Drawing.SystemColors.Window
		Me._Txt余白_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Txt余白_3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._Txt余白_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Txt余白_3.Location = New System.Drawing.Point(85, 100)
		Me._Txt余白_3.Margin = New System.Windows.Forms.Padding(4)
		Me._Txt余白_3.Name = "_Txt余白_3"
		Me._Txt余白_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Txt余白_3.Size = New System.Drawing.Size(32, 30)
		Me._Txt余白_3.TabIndex = 19
		Me._Txt余白_3.Text = "15"
		'
		'_Txt余白_4
		'
		Me._Txt余白_4.AcceptsReturn = True
		Me._Txt余白_4.BackColor = System.Drawing.SystemColors.Window
		Me._Txt余白_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Txt余白_4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._Txt余白_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Txt余白_4.Location = New System.Drawing.Point(213, 100)
		Me._Txt余白_4.Margin = New System.Windows.Forms.Padding(4)
		Me._Txt余白_4.Name = "_Txt余白_4"
		Me._Txt余白_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Txt余白_4.Size = New System.Drawing.Size(32, 30)
		Me._Txt余白_4.TabIndex = 4
		Me._Txt余白_4.Text = "15"
		'
		'CmdOK
		'
		Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOK.Location = New System.Drawing.Point(160, 170)
		Me.CmdOK.Margin = New System.Windows.Forms.Padding(4)
		Me.CmdOK.Name = "CmdOK"
		Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOK.Size = New System.Drawing.Size(119, 31)
		Me.CmdOK.TabIndex = 5
		Me.CmdOK.Text = "O　K "
		'
		'_Opt用紙向き_1
		'
		Me._Opt用紙向き_1.BackColor = System.Drawing.SystemColors.Control
		Me._Opt用紙向き_1.Checked = True
		Me._Opt用紙向き_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Opt用紙向き_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Opt用紙向き_1.Location = New System.Drawing.Point(117, 61)
		Me._Opt用紙向き_1.Margin = New System.Windows.Forms.Padding(4)
		Me._Opt用紙向き_1.Name = "_Opt用紙向き_1"
		Me._Opt用紙向き_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Opt用紙向き_1.Size = New System.Drawing.Size(21, 21)
		Me._Opt用紙向き_1.TabIndex = 1
		Me._Opt用紙向き_1.TabStop = True
		Me._Opt用紙向き_1.Text = "横"
		Me._Opt用紙向き_1.UseVisualStyleBackColor = False
		'
		'_Opt用紙向き_2
		'
		Me._Opt用紙向き_2.BackColor = System.Drawing.SystemColors.Control
		Me._Opt用紙向き_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Opt用紙向き_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Opt用紙向き_2.Location = New System.Drawing.Point(213, 60)
		Me._Opt用紙向き_2.Margin = New System.Windows.Forms.Padding(4)
		Me._Opt用紙向き_2.Name = "_Opt用紙向き_2"
		Me._Opt用紙向き_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Opt用紙向き_2.Size = New System.Drawing.Size(21, 21)
		Me._Opt用紙向き_2.TabIndex = 2
		Me._Opt用紙向き_2.Text = "縦"
		Me._Opt用紙向き_2.UseVisualStyleBackColor = False
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(28, 133)
		Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(55, 21)
		Me.Label2.TabIndex = 18
		Me.Label2.Text = "左余白"
		'
		'Label5_5
		'
		Me.Label5_5.BackColor = System.Drawing.Color.Transparent
		Me.Label5_5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5_5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label5_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5_5.Location = New System.Drawing.Point(28, 100)
		Me.Label5_5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label5_5.Name = "Label5_5"
		Me.Label5_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5_5.Size = New System.Drawing.Size(55, 21)
		Me.Label5_5.TabIndex = 17
		Me.Label5_5.Text = "上余白"
		'
		'Label3_1
		'
		Me.Label3_1.BackColor = System.Drawing.Color.Transparent
		Me.Label3_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3_1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3_1.Location = New System.Drawing.Point(117, 110)
		Me.Label3_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label3_1.Name = "Label3_1"
		Me.Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3_1.Size = New System.Drawing.Size(25, 21)
		Me.Label3_1.TabIndex = 16
		Me.Label3_1.Text = "mm"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(156, 100)
		Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(55, 21)
		Me.Label6.TabIndex = 15
		Me.Label6.Text = "下余白"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(245, 110)
		Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(27, 21)
		Me.Label7.TabIndex = 14
		Me.Label7.Text = "mm"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(156, 133)
		Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(55, 21)
		Me.Label4.TabIndex = 13
		Me.Label4.Text = "右余白"
		'
		'Label3_3
		'
		Me.Label3_3.BackColor = System.Drawing.Color.Transparent
		Me.Label3_3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3_3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label3_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3_3.Location = New System.Drawing.Point(117, 141)
		Me.Label3_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label3_3.Name = "Label3_3"
		Me.Label3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3_3.Size = New System.Drawing.Size(25, 21)
		Me.Label3_3.TabIndex = 12
		Me.Label3_3.Text = "mm"
		'
		'Label3_0
		'
		Me.Label3_0.BackColor = System.Drawing.Color.Transparent
		Me.Label3_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3_0.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3_0.Location = New System.Drawing.Point(245, 141)
		Me.Label3_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label3_0.Name = "Label3_0"
		Me.Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3_0.Size = New System.Drawing.Size(25, 21)
		Me.Label3_0.TabIndex = 11
		Me.Label3_0.Text = "mm"
		'
		'Label1_10
		'
		Me.Label1_10.BackColor = System.Drawing.Color.Transparent
		Me.Label1_10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1_10.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label1_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1_10.Location = New System.Drawing.Point(43, 62)
		Me.Label1_10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label1_10.Name = "Label1_10"
		Me.Label1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1_10.Size = New System.Drawing.Size(45, 20)
		Me.Label1_10.TabIndex = 10
		Me.Label1_10.Text = "向き"
		'
		'Label1_7
		'
		Me.Label1_7.BackColor = System.Drawing.Color.Transparent
		Me.Label1_7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1_7.Location = New System.Drawing.Point(213, 30)
		Me.Label1_7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label1_7.Name = "Label1_7"
		Me.Label1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1_7.Size = New System.Drawing.Size(33, 21)
		Me.Label1_7.TabIndex = 9
		Me.Label1_7.Text = "縦"
		'
		'Label1_4
		'
		Me.Label1_4.BackColor = System.Drawing.Color.Transparent
		Me.Label1_4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1_4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1_4.Location = New System.Drawing.Point(192, 60)
		Me.Label1_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label1_4.Name = "Label1_4"
		Me.Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1_4.Size = New System.Drawing.Size(19, 22)
		Me.Label1_4.TabIndex = 8
		Me.Label1_4.Text = "横"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(13, 1)
		Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(104, 21)
		Me.Label9.TabIndex = 7
		Me.Label9.Text = "用紙選択"
		'
		'Label1_1
		'
		Me.Label1_1.BackColor = System.Drawing.Color.Transparent
		Me.Label1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1_1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1_1.Location = New System.Drawing.Point(96, 60)
		Me.Label1_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label1_1.Name = "Label1_1"
		Me.Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1_1.Size = New System.Drawing.Size(21, 21)
		Me.Label1_1.TabIndex = 6
		Me.Label1_1.Text = "縦"
		'
		'Cmb用紙
		'
		Me.Cmb用紙.DropDownWidth = 310
		Me.Cmb用紙.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.Cmb用紙.FormattingEnabled = True
		Me.Cmb用紙.Location = New System.Drawing.Point(13, 26)
		Me.Cmb用紙.Margin = New System.Windows.Forms.Padding(4)
		Me.Cmb用紙.Name = "Cmb用紙"
		Me.Cmb用紙.Size = New System.Drawing.Size(266, 31)
		Me.Cmb用紙.TabIndex = 22
		'
		'Form9
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(297, 214)
		Me.Controls.Add(Me.Cmb用紙)
		Me.Controls.Add(Me._Txt余白_1)
		Me.Controls.Add(Me._Txt余白_2)
		Me.Controls.Add(Me._Txt余白_3)
		Me.Controls.Add(Me._Txt余白_4)
		Me.Controls.Add(Me.CmdOK)
		Me.Controls.Add(Me._Opt用紙向き_1)
		Me.Controls.Add(Me._Opt用紙向き_2)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label5_5)
		Me.Controls.Add(Me.Label3_1)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3_3)
		Me.Controls.Add(Me.Label3_0)
		Me.Controls.Add(Me.Label1_10)
		Me.Controls.Add(Me.Label1_7)
		Me.Controls.Add(Me.Label1_4)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.Label1_1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 29)
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form9"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.Text = "用紙設定"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents Cmb用紙 As System.Windows.Forms.ComboBox
#End Region 
End Class
