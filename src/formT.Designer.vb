<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormT
#Region "Windows フォーム デザイナーで生成されたコード "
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
	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CmdColor As System.Windows.Forms.Button
	Public WithEvents CmbLineKind As System.Windows.Forms.ComboBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents CmdOK As System.Windows.Forms.Button
	Public WithEvents _TextY_2 As System.Windows.Forms.TextBox
	Public WithEvents _TextY_1 As System.Windows.Forms.TextBox
	Public WithEvents _TextX_2 As System.Windows.Forms.TextBox
	Public WithEvents _TextX_1 As System.Windows.Forms.TextBox
	Public WithEvents _Label1_5 As System.Windows.Forms.Label
	Public WithEvents _Label1_4 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。  
	'コード エディターを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.LPic1 = New System.Windows.Forms.PictureBox
		Me.LWidth = New System.Windows.Forms.ComboBox
		Me.CmdColor = New System.Windows.Forms.Button
		Me.CmbLineKind = New System.Windows.Forms.ComboBox
		Me.CmdOK = New System.Windows.Forms.Button
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me._TextY_2 = New System.Windows.Forms.TextBox
		Me._TextY_1 = New System.Windows.Forms.TextBox
		Me._TextX_2 = New System.Windows.Forms.TextBox
		Me._TextX_1 = New System.Windows.Forms.TextBox
		Me._Label1_5 = New System.Windows.Forms.Label
		Me._Label1_4 = New System.Windows.Forms.Label
		Me._Label1_2 = New System.Windows.Forms.Label
		Me._Label1_0 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Frame1.SuspendLayout()
		CType(Me.LPic1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame2.SuspendLayout()
		Me.SuspendLayout()
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.LPic1)
		Me.Frame1.Controls.Add(Me.LWidth)
		Me.Frame1.Controls.Add(Me.CmdColor)
		Me.Frame1.Controls.Add(Me.CmbLineKind)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, -2)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(230, 115)
		Me.Frame1.TabIndex = 1
		Me.Frame1.TabStop = False
		Me.LPic1.Location = New System.Drawing.Point(121, 48)
		Me.LPic1.Margin = New System.Windows.Forms.Padding(4)
		Me.LPic1.Name = "LPic1"
		Me.LPic1.Size = New System.Drawing.Size(102, 56)
		Me.LPic1.TabIndex = 16
		Me.LPic1.TabStop = False
		Me.LWidth.BackColor = System.Drawing.SystemColors.Window
		Me.LWidth.Cursor = System.Windows.Forms.Cursors.Default
		Me.LWidth.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.LWidth.ForeColor = System.Drawing.SystemColors.WindowText
		Me.LWidth.Location = New System.Drawing.Point(46, 72)
		Me.LWidth.Margin = New System.Windows.Forms.Padding(4)
		Me.LWidth.Name = "LWidth"
		Me.LWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LWidth.Size = New System.Drawing.Size(67, 31)
		Me.LWidth.TabIndex = 14
		Me.LWidth.Text = "Combo1"
		Me.CmdColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.CmdColor.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdColor.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CmdColor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdColor.Location = New System.Drawing.Point(131, 14)
		Me.CmdColor.Name = "CmdColor"
		Me.CmdColor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdColor.Size = New System.Drawing.Size(84, 27)
		Me.CmdColor.TabIndex = 3
		Me.CmdColor.Text = "色変更"
		Me.CmdColor.UseVisualStyleBackColor = False
		Me.CmbLineKind.BackColor = System.Drawing.SystemColors.Window
		Me.CmbLineKind.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbLineKind.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CmbLineKind.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbLineKind.Items.AddRange(New Object() {"実線", "点線"})
		Me.CmbLineKind.Location = New System.Drawing.Point(45, 21)
		Me.CmbLineKind.Name = "CmbLineKind"
		Me.CmbLineKind.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbLineKind.Size = New System.Drawing.Size(68, 31)
		Me.CmbLineKind.TabIndex = 2
		Me.CmbLineKind.Text = "実線"
		Me.CmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOK.Location = New System.Drawing.Point(139, 216)
		Me.CmdOK.Name = "CmdOK"
		Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOK.Size = New System.Drawing.Size(89, 30)
		Me.CmdOK.TabIndex = 0
		Me.CmdOK.Text = "更新OK"
		Me.CmdOK.UseVisualStyleBackColor = False
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me._TextY_2)
		Me.Frame2.Controls.Add(Me._TextY_1)
		Me.Frame2.Controls.Add(Me._TextX_2)
		Me.Frame2.Controls.Add(Me._TextX_1)
		Me.Frame2.Controls.Add(Me._Label1_5)
		Me.Frame2.Controls.Add(Me._Label1_4)
		Me.Frame2.Controls.Add(Me._Label1_2)
		Me.Frame2.Controls.Add(Me._Label1_0)
		Me.Frame2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(8, 121)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(223, 89)
		Me.Frame2.TabIndex = 8
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "座標(単位：mm)"
		Me._TextY_2.AcceptsReturn = True
		Me._TextY_2.BackColor = System.Drawing.SystemColors.Window
		Me._TextY_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextY_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextY_2.Location = New System.Drawing.Point(130, 58)
		Me._TextY_2.MaxLength = 0
		Me._TextY_2.Name = "_TextY_2"
		Me._TextY_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextY_2.Size = New System.Drawing.Size(57, 30)
		Me._TextY_2.TabIndex = 15
		Me._TextY_2.Text = "Text1"
		Me._TextY_1.AcceptsReturn = True
		Me._TextY_1.BackColor = System.Drawing.SystemColors.Window
		Me._TextY_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextY_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextY_1.Location = New System.Drawing.Point(24, 56)
		Me._TextY_1.MaxLength = 0
		Me._TextY_1.Name = "_TextY_1"
		Me._TextY_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextY_1.Size = New System.Drawing.Size(57, 30)
		Me._TextY_1.TabIndex = 13
		Me._TextY_1.Text = "Text1"
		Me._TextX_2.AcceptsReturn = True
		Me._TextX_2.BackColor = System.Drawing.SystemColors.Window
		Me._TextX_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextX_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextX_2.Location = New System.Drawing.Point(131, 26)
		Me._TextX_2.MaxLength = 0
		Me._TextX_2.Name = "_TextX_2"
		Me._TextX_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextX_2.Size = New System.Drawing.Size(57, 30)
		Me._TextX_2.TabIndex = 11
		Me._TextX_2.Text = "Textx"
		Me._TextX_1.AcceptsReturn = True
		Me._TextX_1.BackColor = System.Drawing.SystemColors.Window
		Me._TextX_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextX_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextX_1.Location = New System.Drawing.Point(24, 24)
		Me._TextX_1.MaxLength = 0
		Me._TextX_1.Name = "_TextX_1"
		Me._TextX_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextX_1.Size = New System.Drawing.Size(57, 30)
		Me._TextX_1.TabIndex = 9
		Me._Label1_5.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label1_5.Location = New System.Drawing.Point(107, 61)
		Me._Label1_5.Name = "_Label1_5"
		Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_5.Size = New System.Drawing.Size(17, 17)
		Me._Label1_5.TabIndex = 16
		Me._Label1_5.Text = "Y2"
		Me._Label1_4.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label1_4.Location = New System.Drawing.Point(8, 59)
		Me._Label1_4.Name = "_Label1_4"
		Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_4.Size = New System.Drawing.Size(17, 17)
		Me._Label1_4.TabIndex = 14
		Me._Label1_4.Text = "Y1"
		Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label1_2.Location = New System.Drawing.Point(108, 29)
		Me._Label1_2.Name = "_Label1_2"
		Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_2.Size = New System.Drawing.Size(17, 17)
		Me._Label1_2.TabIndex = 12
		Me._Label1_2.Text = "X2"
		Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label1_0.Location = New System.Drawing.Point(8, 27)
		Me._Label1_0.Name = "_Label1_0"
		Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_0.Size = New System.Drawing.Size(17, 17)
		Me._Label1_0.TabIndex = 10
		Me._Label1_0.Text = "X1"
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(4, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(43, 31)
		Me.Label1.TabIndex = 17
		Me.Label1.Text = "線種"
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(4, 72)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(43, 31)
		Me.Label2.TabIndex = 18
		Me.Label2.Text = "線幅"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(235, 258)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.CmdOK)
		Me.Controls.Add(Me.Frame2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FormT"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.Text = "線種プロパティ"
		Me.Frame1.ResumeLayout(False)
		CType(Me.LPic1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents LWidth As System.Windows.Forms.ComboBox
	Friend WithEvents LPic1 As System.Windows.Forms.PictureBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
#End Region 
End Class
