<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormB
#Region "Windows フォーム デザイナで生成されたコード "
	<Global.System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
	<Global.System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	Public WithEvents CmdCancel As System.Windows.Forms.Button
	Public WithEvents CmdOK As System.Windows.Forms.Button
	Public WithEvents _TxtLng_1 As System.Windows.Forms.TextBox
	Public WithEvents _TxtLng_2 As System.Windows.Forms.TextBox
	Public WithEvents _Label_2 As System.Windows.Forms.Label
	Public WithEvents _Label_1 As System.Windows.Forms.Label
	Public WithEvents _Label4_0 As System.Windows.Forms.Label
	Public WithEvents _Label4_1 As System.Windows.Forms.Label
	Public WithEvents _Label6_0 As System.Windows.Forms.Label
	Public WithEvents _Label6_1 As System.Windows.Forms.Label
	Public WithEvents _Label6_2 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使用して変更しないでください。
	Public ToolTip1 As System.Windows.Forms.ToolTip
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdCancel = New System.Windows.Forms.Button
        Me.CmdOK = New System.Windows.Forms.Button
        Me._TxtLng_1 = New System.Windows.Forms.TextBox
        Me._TxtLng_2 = New System.Windows.Forms.TextBox
        Me._Label_2 = New System.Windows.Forms.Label
        Me._Label_1 = New System.Windows.Forms.Label
        Me._Label4_1 = New System.Windows.Forms.Label
        Me._Label6_2 = New System.Windows.Forms.Label
        Me._Label6_1 = New System.Windows.Forms.Label
        Me._Label6_0 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me._Label4_0 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Cmb用紙 = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'CmdCancel
        '
        Me.CmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCancel.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancel.Location = New System.Drawing.Point(32, 240)
        Me.CmdCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCancel.Size = New System.Drawing.Size(129, 31)
        Me.CmdCancel.TabIndex = 7
        Me.CmdCancel.TabStop = False
        Me.CmdCancel.Text = "戻す"
        Me.CmdCancel.UseVisualStyleBackColor = False
        '
        'CmdOK
        '
        Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOK.Location = New System.Drawing.Point(161, 240)
        Me.CmdOK.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOK.Size = New System.Drawing.Size(128, 31)
        Me.CmdOK.TabIndex = 6
        Me.CmdOK.Text = "OK"
        '
        '_TxtLng_1
        '
        Me._TxtLng_1.AcceptsReturn = True
        Me._TxtLng_1.BackColor = System.Drawing.SystemColors.Window
        Me._TxtLng_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtLng_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtLng_1.Location = New System.Drawing.Point(64, 210)
        Me._TxtLng_1.Margin = New System.Windows.Forms.Padding(4)
        Me._TxtLng_1.MaxLength = 0
        Me._TxtLng_1.Name = "_TxtLng_1"
        Me._TxtLng_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtLng_1.Size = New System.Drawing.Size(52, 22)
        Me._TxtLng_1.TabIndex = 1
        '
        '_TxtLng_2
        '
        Me._TxtLng_2.AcceptsReturn = True
        Me._TxtLng_2.BackColor = System.Drawing.SystemColors.Window
        Me._TxtLng_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtLng_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtLng_2.Location = New System.Drawing.Point(203, 210)
        Me._TxtLng_2.Margin = New System.Windows.Forms.Padding(4)
        Me._TxtLng_2.Name = "_TxtLng_2"
        Me._TxtLng_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtLng_2.Size = New System.Drawing.Size(52, 22)
        Me._TxtLng_2.TabIndex = 0
        '
        '_Label_2
        '
        Me._Label_2.BackColor = System.Drawing.Color.Transparent
        Me._Label_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label_2.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Label_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_2.Location = New System.Drawing.Point(185, 190)
        Me._Label_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label_2.Name = "_Label_2"
        Me._Label_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_2.Size = New System.Drawing.Size(105, 21)
        Me._Label_2.TabIndex = 14
        Me._Label_2.Text = "<=700mm"
        '
        '_Label_1
        '
        Me._Label_1.BackColor = System.Drawing.Color.Transparent
        Me._Label_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Label_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_1.Location = New System.Drawing.Point(47, 190)
        Me._Label_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label_1.Name = "_Label_1"
        Me._Label_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_1.Size = New System.Drawing.Size(104, 21)
        Me._Label_1.TabIndex = 13
        Me._Label_1.Text = "<=1000mm"
        '
        '_Label4_1
        '
        Me._Label4_1.BackColor = System.Drawing.Color.Transparent
        Me._Label4_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Label4_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_1.Location = New System.Drawing.Point(256, 210)
        Me._Label4_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label4_1.Name = "_Label4_1"
        Me._Label4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_1.Size = New System.Drawing.Size(51, 26)
        Me._Label4_1.TabIndex = 12
        Me._Label4_1.Text = "mm"
        '
        '_Label6_2
        '
        Me._Label6_2.BackColor = System.Drawing.Color.Transparent
        Me._Label6_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_2.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Label6_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label6_2.Location = New System.Drawing.Point(-4, 170)
        Me._Label6_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label6_2.Name = "_Label6_2"
        Me._Label6_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_2.Size = New System.Drawing.Size(325, 20)
        Me._Label6_2.TabIndex = 11
        Me._Label6_2.Text = "サンプルにない場合は直接入力して下さい。"
        '
        '_Label6_1
        '
        Me._Label6_1.BackColor = System.Drawing.Color.Transparent
        Me._Label6_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Label6_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label6_1.Location = New System.Drawing.Point(11, 50)
        Me._Label6_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label6_1.Name = "_Label6_1"
        Me._Label6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_1.Size = New System.Drawing.Size(225, 16)
        Me._Label6_1.TabIndex = 10
        Me._Label6_1.Text = "サンプル"
        '
        '_Label6_0
        '
        Me._Label6_0.BackColor = System.Drawing.Color.Transparent
        Me._Label6_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_0.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Label6_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label6_0.Location = New System.Drawing.Point(11, 0)
        Me._Label6_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label6_0.Name = "_Label6_0"
        Me._Label6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_0.Size = New System.Drawing.Size(296, 50)
        Me._Label6_0.TabIndex = 9
        Me._Label6_0.Text = "※サンプルをクリックすると、用紙の向き　に合わせて値が入ります。"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(181, 210)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(23, 21)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "横"
        '
        '_Label4_0
        '
        Me._Label4_0.BackColor = System.Drawing.Color.Transparent
        Me._Label4_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_0.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Label4_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_0.Location = New System.Drawing.Point(116, 210)
        Me._Label4_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label4_0.Name = "_Label4_0"
        Me._Label4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_0.Size = New System.Drawing.Size(45, 21)
        Me._Label4_0.TabIndex = 4
        Me._Label4_0.Text = "mm"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(160, 210)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(23, 21)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "x"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(43, 210)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(23, 31)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "縦"
        '
        'Cmb用紙
        '
        Me.Cmb用紙.BackColor = System.Drawing.SystemColors.Window
        Me.Cmb用紙.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmb用紙.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Cmb用紙.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Cmb用紙.ItemHeight = 20
        Me.Cmb用紙.Location = New System.Drawing.Point(16, 71)
        Me.Cmb用紙.Margin = New System.Windows.Forms.Padding(4)
        Me.Cmb用紙.Name = "Cmb用紙"
        Me.Cmb用紙.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmb用紙.Size = New System.Drawing.Size(261, 84)
        Me.Cmb用紙.TabIndex = 8
        Me.Cmb用紙.TabStop = False
        '
        'FormB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(320, 291)
        Me.Controls.Add(Me.Cmb用紙)
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me._TxtLng_1)
        Me.Controls.Add(Me._TxtLng_2)
        Me.Controls.Add(Me._Label_2)
        Me.Controls.Add(Me._Label_1)
        Me.Controls.Add(Me._Label4_1)
        Me.Controls.Add(Me._Label6_2)
        Me.Controls.Add(Me._Label6_1)
        Me.Controls.Add(Me._Label6_0)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me._Label4_0)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormB"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "用紙のユーザ定義"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Public WithEvents Cmb用紙 As System.Windows.Forms.ListBox
#End Region 
End Class
