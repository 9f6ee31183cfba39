<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormP
#Region "Windows フォーム デザイナで生成されたコード "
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
	Public WithEvents CmdDefault As System.Windows.Forms.Button
	Public WithEvents ChkPrv As System.Windows.Forms.CheckBox
	Public WithEvents CmdCancel As System.Windows.Forms.Button
	Public WithEvents CmdOK As System.Windows.Forms.Button
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.CmdDefault = New System.Windows.Forms.Button()
        Me.ChkPrv = New System.Windows.Forms.CheckBox()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me._OptBox_1 = New System.Windows.Forms.RadioButton()
        Me._OptBox_2 = New System.Windows.Forms.RadioButton()
        Me._枠線幅_1 = New System.Windows.Forms.RadioButton()
        Me._枠線幅_2 = New System.Windows.Forms.RadioButton()
        Me._枠線幅_3 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.CmbBest = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.枠線色 = New System.Windows.Forms.Button()
        Me.Chk塗潰し = New System.Windows.Forms.CheckBox()
        Me.箱の塗色 = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me._PicBox_1 = New System.Windows.Forms.PictureBox()
        Me._PicBox_2 = New System.Windows.Forms.PictureBox()
        Me.CmbLineKind = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._Line1_1 = New System.Windows.Forms.Label()
        Me._Line1_2 = New System.Windows.Forms.Label()
        Me._Line1_3 = New System.Windows.Forms.Label()
        Me.Shape1 = New System.Windows.Forms.Label()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me._PicBox_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PicBox_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdDefault
        '
        Me.CmdDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdDefault.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDefault.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.CmdDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDefault.Location = New System.Drawing.Point(2, 257)
        Me.CmdDefault.Name = "CmdDefault"
        Me.CmdDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDefault.Size = New System.Drawing.Size(90, 41)
        Me.CmdDefault.TabIndex = 22
        Me.CmdDefault.Text = "初期に戻す"
        Me.CmdDefault.UseVisualStyleBackColor = False
        '
        'ChkPrv
        '
        Me.ChkPrv.BackColor = System.Drawing.Color.Transparent
        Me.ChkPrv.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkPrv.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.ChkPrv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkPrv.Location = New System.Drawing.Point(8, 128)
        Me.ChkPrv.Name = "ChkPrv"
        Me.ChkPrv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkPrv.Size = New System.Drawing.Size(112, 49)
        Me.ChkPrv.TabIndex = 15
        Me.ChkPrv.Text = "Boxを表示しない"
        Me.ChkPrv.UseVisualStyleBackColor = False
        '
        'CmdCancel
        '
        Me.CmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCancel.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancel.Location = New System.Drawing.Point(98, 257)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCancel.Size = New System.Drawing.Size(92, 41)
        Me.CmdCancel.TabIndex = 4
        Me.CmdCancel.Text = "元に戻す"
        Me.CmdCancel.UseVisualStyleBackColor = False
        '
        'CmdOK
        '
        Me.CmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOK.Location = New System.Drawing.Point(216, 257)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOK.Size = New System.Drawing.Size(102, 41)
        Me.CmdOK.TabIndex = 1
        Me.CmdOK.Text = "更新OK"
        '
        '_OptBox_1
        '
        Me._OptBox_1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._OptBox_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptBox_1.Checked = True
        Me._OptBox_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptBox_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptBox_1.Location = New System.Drawing.Point(91, 32)
        Me._OptBox_1.Name = "_OptBox_1"
        Me._OptBox_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptBox_1.Size = New System.Drawing.Size(17, 17)
        Me._OptBox_1.TabIndex = 11
        Me._OptBox_1.TabStop = True
        Me._OptBox_1.UseVisualStyleBackColor = False
        '
        '_OptBox_2
        '
        Me._OptBox_2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._OptBox_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptBox_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptBox_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptBox_2.Location = New System.Drawing.Point(91, 88)
        Me._OptBox_2.Name = "_OptBox_2"
        Me._OptBox_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptBox_2.Size = New System.Drawing.Size(17, 17)
        Me._OptBox_2.TabIndex = 10
        Me._OptBox_2.TabStop = True
        Me._OptBox_2.UseVisualStyleBackColor = False
        '
        '_枠線幅_1
        '
        Me._枠線幅_1.BackColor = System.Drawing.SystemColors.Control
        Me._枠線幅_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._枠線幅_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._枠線幅_1.Location = New System.Drawing.Point(200, 78)
        Me._枠線幅_1.Name = "_枠線幅_1"
        Me._枠線幅_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._枠線幅_1.Size = New System.Drawing.Size(17, 25)
        Me._枠線幅_1.TabIndex = 32
        Me._枠線幅_1.TabStop = True
        Me._枠線幅_1.Text = "Option1"
        Me._枠線幅_1.UseVisualStyleBackColor = False
        '
        '_枠線幅_2
        '
        Me._枠線幅_2.BackColor = System.Drawing.SystemColors.Control
        Me._枠線幅_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._枠線幅_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._枠線幅_2.Location = New System.Drawing.Point(200, 109)
        Me._枠線幅_2.Name = "_枠線幅_2"
        Me._枠線幅_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._枠線幅_2.Size = New System.Drawing.Size(17, 19)
        Me._枠線幅_2.TabIndex = 31
        Me._枠線幅_2.TabStop = True
        Me._枠線幅_2.Text = "Option1"
        Me._枠線幅_2.UseVisualStyleBackColor = False
        '
        '_枠線幅_3
        '
        Me._枠線幅_3.BackColor = System.Drawing.SystemColors.Control
        Me._枠線幅_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._枠線幅_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._枠線幅_3.Location = New System.Drawing.Point(200, 132)
        Me._枠線幅_3.Name = "_枠線幅_3"
        Me._枠線幅_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._枠線幅_3.Size = New System.Drawing.Size(17, 21)
        Me._枠線幅_3.TabIndex = 30
        Me._枠線幅_3.TabStop = True
        Me._枠線幅_3.Text = "Option1"
        Me._枠線幅_3.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(120, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 23)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "以上"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.CmbBest)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(143, 170)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(175, 37)
        Me.Frame3.TabIndex = 36
        Me.Frame3.TabStop = False
        '
        'CmbBest
        '
        Me.CmbBest.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CmbBest.BackColor = System.Drawing.SystemColors.Window
        Me.CmbBest.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbBest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbBest.Location = New System.Drawing.Point(56, 8)
        Me.CmbBest.Name = "CmbBest"
        Me.CmbBest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbBest.Size = New System.Drawing.Size(54, 23)
        Me.CmbBest.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(4, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(54, 24)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "ベスト"
        '
        '枠線色
        '
        Me.枠線色.BackColor = System.Drawing.SystemColors.Control
        Me.枠線色.Cursor = System.Windows.Forms.Cursors.Default
        Me.枠線色.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.枠線色.ForeColor = System.Drawing.SystemColors.ControlText
        Me.枠線色.Location = New System.Drawing.Point(146, 46)
        Me.枠線色.Name = "枠線色"
        Me.枠線色.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.枠線色.Size = New System.Drawing.Size(83, 26)
        Me.枠線色.TabIndex = 29
        Me.枠線色.Text = "境界線色"
        Me.枠線色.UseVisualStyleBackColor = False
        '
        'Chk塗潰し
        '
        Me.Chk塗潰し.BackColor = System.Drawing.SystemColors.Control
        Me.Chk塗潰し.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chk塗潰し.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Chk塗潰し.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk塗潰し.Location = New System.Drawing.Point(231, 15)
        Me.Chk塗潰し.Name = "Chk塗潰し"
        Me.Chk塗潰し.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chk塗潰し.Size = New System.Drawing.Size(99, 26)
        Me.Chk塗潰し.TabIndex = 35
        Me.Chk塗潰し.Text = "塗り潰す"
        Me.Chk塗潰し.UseVisualStyleBackColor = False
        '
        '箱の塗色
        '
        Me.箱の塗色.BackColor = System.Drawing.SystemColors.Control
        Me.箱の塗色.Cursor = System.Windows.Forms.Cursors.Default
        Me.箱の塗色.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.箱の塗色.ForeColor = System.Drawing.SystemColors.ControlText
        Me.箱の塗色.Location = New System.Drawing.Point(146, 12)
        Me.箱の塗色.Name = "箱の塗色"
        Me.箱の塗色.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.箱の塗色.Size = New System.Drawing.Size(83, 26)
        Me.箱の塗色.TabIndex = 28
        Me.箱の塗色.Text = "面の塗色"
        Me.箱の塗色.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._PicBox_1)
        Me.Frame1.Controls.Add(Me._PicBox_2)
        Me.Frame1.Controls.Add(Me._OptBox_1)
        Me.Frame1.Controls.Add(Me._OptBox_2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(2, -1)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(118, 129)
        Me.Frame1.TabIndex = 34
        Me.Frame1.TabStop = False
        '
        '_PicBox_1
        '
        Me._PicBox_1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._PicBox_1.BackColor = System.Drawing.Color.White
        Me._PicBox_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._PicBox_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._PicBox_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._PicBox_1.Location = New System.Drawing.Point(9, 16)
        Me._PicBox_1.Name = "_PicBox_1"
        Me._PicBox_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PicBox_1.Size = New System.Drawing.Size(81, 47)
        Me._PicBox_1.TabIndex = 13
        Me._PicBox_1.TabStop = False
        '
        '_PicBox_2
        '
        Me._PicBox_2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._PicBox_2.BackColor = System.Drawing.Color.White
        Me._PicBox_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._PicBox_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._PicBox_2.Enabled = False
        Me._PicBox_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._PicBox_2.Location = New System.Drawing.Point(9, 72)
        Me._PicBox_2.Name = "_PicBox_2"
        Me._PicBox_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PicBox_2.Size = New System.Drawing.Size(81, 47)
        Me._PicBox_2.TabIndex = 12
        Me._PicBox_2.TabStop = False
        '
        'CmbLineKind
        '
        Me.CmbLineKind.BackColor = System.Drawing.SystemColors.Window
        Me.CmbLineKind.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbLineKind.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.CmbLineKind.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbLineKind.Items.AddRange(New Object() {"実線", "点線"})
        Me.CmbLineKind.Location = New System.Drawing.Point(230, 87)
        Me.CmbLineKind.Name = "CmbLineKind"
        Me.CmbLineKind.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbLineKind.Size = New System.Drawing.Size(79, 31)
        Me.CmbLineKind.TabIndex = 33
        Me.CmbLineKind.Text = "実線"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(15, 210)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(315, 46)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "名前が未入力の時は、「Boxを表示しない」にしても、Boxは表示されます。"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(118, 289)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(113, 1)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Label3"
        '
        '_Line1_1
        '
        Me._Line1_1.BackColor = System.Drawing.SystemColors.WindowText
        Me._Line1_1.Location = New System.Drawing.Point(156, 93)
        Me._Line1_1.Name = "_Line1_1"
        Me._Line1_1.Size = New System.Drawing.Size(32, 1)
        Me._Line1_1.TabIndex = 40
        '
        '_Line1_2
        '
        Me._Line1_2.BackColor = System.Drawing.SystemColors.WindowText
        Me._Line1_2.Location = New System.Drawing.Point(156, 113)
        Me._Line1_2.Name = "_Line1_2"
        Me._Line1_2.Size = New System.Drawing.Size(32, 2)
        Me._Line1_2.TabIndex = 43
        '
        '_Line1_3
        '
        Me._Line1_3.BackColor = System.Drawing.SystemColors.WindowText
        Me._Line1_3.Location = New System.Drawing.Point(156, 134)
        Me._Line1_3.Name = "_Line1_3"
        Me._Line1_3.Size = New System.Drawing.Size(32, 3)
        Me._Line1_3.TabIndex = 44
        '
        'Shape1
        '
        Me.Shape1.BackColor = System.Drawing.Color.Transparent
        Me.Shape1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Shape1.Location = New System.Drawing.Point(143, 44)
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Size = New System.Drawing.Size(175, 121)
        Me.Shape1.TabIndex = 42
        '
        'FormP
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(346, 310)
        Me.Controls.Add(Me._枠線幅_2)
        Me.Controls.Add(Me._枠線幅_1)
        Me.Controls.Add(Me.CmbLineKind)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.枠線色)
        Me.Controls.Add(Me.Chk塗潰し)
        Me.Controls.Add(Me.箱の塗色)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me._枠線幅_3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me._Line1_1)
        Me.Controls.Add(Me._Line1_2)
        Me.Controls.Add(Me._Line1_3)
        Me.Controls.Add(Me.CmdDefault)
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.Shape1)
        Me.Controls.Add(Me.ChkPrv)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormP"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Boxプロパティ"
        Me.Frame3.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        CType(Me._PicBox_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PicBox_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents CmbBest As System.Windows.Forms.ComboBox
	Public WithEvents 枠線色 As System.Windows.Forms.Button
	Public WithEvents Chk塗潰し As System.Windows.Forms.CheckBox
	Public WithEvents 箱の塗色 As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents _PicBox_1 As System.Windows.Forms.PictureBox
	Public WithEvents _PicBox_2 As System.Windows.Forms.PictureBox
	Public WithEvents _OptBox_1 As System.Windows.Forms.RadioButton
	Public WithEvents _OptBox_2 As System.Windows.Forms.RadioButton
	Public WithEvents CmbLineKind As System.Windows.Forms.ComboBox
	Public WithEvents _枠線幅_1 As System.Windows.Forms.RadioButton
	Public WithEvents _枠線幅_2 As System.Windows.Forms.RadioButton
	Public WithEvents _枠線幅_3 As System.Windows.Forms.RadioButton
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents _Line1_1 As System.Windows.Forms.Label
	Public WithEvents _Line1_2 As System.Windows.Forms.Label
	Public WithEvents _Line1_3 As System.Windows.Forms.Label
	Public WithEvents Shape1 As System.Windows.Forms.Label
#End Region 
End Class
