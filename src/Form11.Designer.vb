<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form11
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
	Public WithEvents クリア As System.Windows.Forms.Button
	Public WithEvents 検索開始 As System.Windows.Forms.Button
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	'メモ: プロシージャ 'InitializeComponent' は Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.クリア = New System.Windows.Forms.Button
Me.検索開始 = New System.Windows.Forms.Button
Me.Text1 = New System.Windows.Forms.TextBox
Me.Label1 = New System.Windows.Forms.Label
Me.SuspendLayout()
'
'クリア
'
Me.クリア.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
Me.クリア.Cursor = System.Windows.Forms.Cursors.Default
Me.クリア.Font = New System.Drawing.Font("メイリオ", 9.0!)
Me.クリア.ForeColor = System.Drawing.SystemColors.ControlText
Me.クリア.Location = New System.Drawing.Point(247, 48)
Me.クリア.Name = "クリア"
Me.クリア.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.クリア.Size = New System.Drawing.Size(82, 28)
Me.クリア.TabIndex = 3
Me.クリア.TabStop = False
Me.クリア.Text = "クリア"
Me.クリア.UseVisualStyleBackColor = False
'
'検索開始
'
Me.検索開始.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
Me.検索開始.Cursor = System.Windows.Forms.Cursors.Default
Me.検索開始.Font = New System.Drawing.Font("メイリオ", 9.0!)
Me.検索開始.ForeColor = System.Drawing.SystemColors.ControlText
Me.検索開始.Location = New System.Drawing.Point(144, 48)
Me.検索開始.Name = "検索開始"
Me.検索開始.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.検索開始.Size = New System.Drawing.Size(97, 28)
Me.検索開始.TabIndex = 1
Me.検索開始.Text = "検索開始"
Me.検索開始.UseVisualStyleBackColor = False
'
'Text1
'
Me.Text1.AcceptsReturn = True
Me.Text1.BackColor = System.Drawing.SystemColors.Window
Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text1.Font = New System.Drawing.Font("メイリオ", 9.0!)
Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text1.Location = New System.Drawing.Point(144, 16)
Me.Text1.MaxLength = 0
Me.Text1.Name = "Text1"
Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text1.Size = New System.Drawing.Size(185, 30)
Me.Text1.TabIndex = 0
'
'Label1
'
Me.Label1.BackColor = System.Drawing.SystemColors.Control
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!)
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(31, 16)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(106, 25)
Me.Label1.TabIndex = 2
Me.Label1.Text = "検索する文字列(&F)"
'
'Form11
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(345, 92)
Me.Controls.Add(クリア)
Me.Controls.Add(検索開始)
Me.Controls.Add(Text1)
Me.Controls.Add(Label1)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
Me.Location = New System.Drawing.Point(3, 29)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "Form11"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text = "検索"
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
#End Region 
End Class
