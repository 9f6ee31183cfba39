<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormA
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
	Public WithEvents _OptVH_2 As System.Windows.Forms.RadioButton
	Public WithEvents _OptVH_1 As System.Windows.Forms.RadioButton
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents _OptBest_64 As System.Windows.Forms.RadioButton
	Public WithEvents _OptBest_32 As System.Windows.Forms.RadioButton
	Public WithEvents _OptBest_16 As System.Windows.Forms.RadioButton
	Public WithEvents _OptBest_8 As System.Windows.Forms.RadioButton
	Public WithEvents _OptBest_4 As System.Windows.Forms.RadioButton
	Public WithEvents _OptBest_2 As System.Windows.Forms.RadioButton
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents CmdOK As System.Windows.Forms.Button
    Public WithEvents _Optype_4 As System.Windows.Forms.RadioButton
    Public WithEvents _Line1_3 As System.Windows.Forms.Label
    Public WithEvents _Line2_5 As System.Windows.Forms.Label
    Public WithEvents _Line3_4 As System.Windows.Forms.Label
    Public WithEvents _Line4_4 As System.Windows.Forms.Label
    Public WithEvents _Picture2_3 As System.Windows.Forms.PictureBox
    Public WithEvents _Optype_3 As System.Windows.Forms.RadioButton
    Public WithEvents _Optype_2 As System.Windows.Forms.RadioButton
    Public WithEvents _Optype_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Line2_4 As System.Windows.Forms.Label
    Public WithEvents _Line2_3 As System.Windows.Forms.Label
    Public WithEvents _Line3_3 As System.Windows.Forms.Label
    Public WithEvents _Line4_3 As System.Windows.Forms.Label
    Public WithEvents _Line1_2 As System.Windows.Forms.Label
    Public WithEvents _Line2_2 As System.Windows.Forms.Label
    Public WithEvents _Line3_2 As System.Windows.Forms.Label
    Public WithEvents _Line4_2 As System.Windows.Forms.Label
	Public WithEvents _Picture2_2 As System.Windows.Forms.PictureBox
    Public WithEvents _Line4_0 As System.Windows.Forms.Label
    Public WithEvents _Line3_0 As System.Windows.Forms.Label
    Public WithEvents _Line2_0 As System.Windows.Forms.Label
    Public WithEvents _Line1_0 As System.Windows.Forms.Label
    Public WithEvents _Picture2_1 As System.Windows.Forms.PictureBox
    Public WithEvents _Line1_1 As System.Windows.Forms.Label
    Public WithEvents _Line2_1 As System.Windows.Forms.Label
    Public WithEvents _Line3_1 As System.Windows.Forms.Label
    Public WithEvents _Line4_1 As System.Windows.Forms.Label
    Public WithEvents _Picture2_0 As System.Windows.Forms.PictureBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me._OptVH_2 = New System.Windows.Forms.RadioButton()
		Me._OptVH_1 = New System.Windows.Forms.RadioButton()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me._OptBest_64 = New System.Windows.Forms.RadioButton()
		Me._OptBest_32 = New System.Windows.Forms.RadioButton()
		Me._OptBest_16 = New System.Windows.Forms.RadioButton()
		Me._OptBest_8 = New System.Windows.Forms.RadioButton()
		Me._OptBest_4 = New System.Windows.Forms.RadioButton()
		Me._OptBest_2 = New System.Windows.Forms.RadioButton()
		Me.CmdOK = New System.Windows.Forms.Button()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me._Optype_4 = New System.Windows.Forms.RadioButton()
		Me._Picture2_3 = New System.Windows.Forms.PictureBox()
		Me._Line1_3 = New System.Windows.Forms.Label()
		Me._Line2_5 = New System.Windows.Forms.Label()
		Me._Line3_4 = New System.Windows.Forms.Label()
		Me._Line4_4 = New System.Windows.Forms.Label()
		Me._Optype_3 = New System.Windows.Forms.RadioButton()
		Me._Optype_2 = New System.Windows.Forms.RadioButton()
		Me._Optype_1 = New System.Windows.Forms.RadioButton()
		Me._Picture2_2 = New System.Windows.Forms.PictureBox()
		Me._Line2_4 = New System.Windows.Forms.Label()
		Me._Line2_3 = New System.Windows.Forms.Label()
		Me._Line3_3 = New System.Windows.Forms.Label()
		Me._Line4_3 = New System.Windows.Forms.Label()
		Me._Line1_2 = New System.Windows.Forms.Label()
		Me._Line2_2 = New System.Windows.Forms.Label()
		Me._Line3_2 = New System.Windows.Forms.Label()
		Me._Line4_2 = New System.Windows.Forms.Label()
		Me._Picture2_1 = New System.Windows.Forms.PictureBox()
		Me._Line4_0 = New System.Windows.Forms.Label()
		Me._Line3_0 = New System.Windows.Forms.Label()
		Me._Line2_0 = New System.Windows.Forms.Label()
		Me._Line1_0 = New System.Windows.Forms.Label()
		Me._Picture2_0 = New System.Windows.Forms.PictureBox()
		Me._Line1_1 = New System.Windows.Forms.Label()
		Me._Line2_1 = New System.Windows.Forms.Label()
		Me._Line3_1 = New System.Windows.Forms.Label()
		Me._Line4_1 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me._Picture2_3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._Picture2_3.SuspendLayout()
		CType(Me._Picture2_2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._Picture2_2.SuspendLayout()
		CType(Me._Picture2_1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._Picture2_1.SuspendLayout()
		CType(Me._Picture2_0, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._Picture2_0.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me._OptVH_2)
		Me.Frame3.Controls.Add(Me._OptVH_1)
		Me.Frame3.Controls.Add(Me.Label1)
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(256, 160)
		Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(4)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(173, 70)
		Me.Frame3.TabIndex = 17
		Me.Frame3.TabStop = False
		'
		'_OptVH_2
		'
		Me._OptVH_2.BackColor = System.Drawing.SystemColors.Control
		Me._OptVH_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptVH_2.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptVH_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptVH_2.Location = New System.Drawing.Point(85, 34)
		Me._OptVH_2.Margin = New System.Windows.Forms.Padding(4)
		Me._OptVH_2.Name = "_OptVH_2"
		Me._OptVH_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptVH_2.Size = New System.Drawing.Size(79, 29)
		Me._OptVH_2.TabIndex = 19
		Me._OptVH_2.TabStop = True
		Me._OptVH_2.Text = "横書き"
		Me._OptVH_2.UseVisualStyleBackColor = False
		'
		'_OptVH_1
		'
		Me._OptVH_1.BackColor = System.Drawing.SystemColors.Control
		Me._OptVH_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptVH_1.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptVH_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptVH_1.Location = New System.Drawing.Point(5, 34)
		Me._OptVH_1.Margin = New System.Windows.Forms.Padding(4)
		Me._OptVH_1.Name = "_OptVH_1"
		Me._OptVH_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptVH_1.Size = New System.Drawing.Size(85, 29)
		Me._OptVH_1.TabIndex = 18
		Me._OptVH_1.TabStop = True
		Me._OptVH_1.Text = "縦書き"
		Me._OptVH_1.UseVisualStyleBackColor = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(64, 10)
		Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(56, 18)
		Me.Label1.TabIndex = 20
		Me.Label1.Text = "名前"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me._OptBest_64)
		Me.Frame2.Controls.Add(Me._OptBest_32)
		Me.Frame2.Controls.Add(Me._OptBest_16)
		Me.Frame2.Controls.Add(Me._OptBest_8)
		Me.Frame2.Controls.Add(Me._OptBest_4)
		Me.Frame2.Controls.Add(Me._OptBest_2)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(11, 160)
		Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(4)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(236, 111)
		Me.Frame2.TabIndex = 11
		Me.Frame2.TabStop = False
		'
		'_OptBest_64
		'
		Me._OptBest_64.BackColor = System.Drawing.SystemColors.Control
		Me._OptBest_64.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptBest_64.Font = New System.Drawing.Font("メイリオ", 7.0!)
		Me._OptBest_64.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptBest_64.Location = New System.Drawing.Point(117, 75)
		Me._OptBest_64.Margin = New System.Windows.Forms.Padding(4)
		Me._OptBest_64.Name = "_OptBest_64"
		Me._OptBest_64.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptBest_64.Size = New System.Drawing.Size(90, 21)
		Me._OptBest_64.TabIndex = 17
		Me._OptBest_64.TabStop = True
		Me._OptBest_64.Text = "ベスト64"
		Me._OptBest_64.UseVisualStyleBackColor = False
		'
		'_OptBest_32
		'
		Me._OptBest_32.BackColor = System.Drawing.SystemColors.Control
		Me._OptBest_32.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptBest_32.Font = New System.Drawing.Font("メイリオ", 7.0!)
		Me._OptBest_32.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptBest_32.Location = New System.Drawing.Point(117, 49)
		Me._OptBest_32.Margin = New System.Windows.Forms.Padding(4)
		Me._OptBest_32.Name = "_OptBest_32"
		Me._OptBest_32.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptBest_32.Size = New System.Drawing.Size(90, 21)
		Me._OptBest_32.TabIndex = 16
		Me._OptBest_32.TabStop = True
		Me._OptBest_32.Text = "ベスト32"
		Me._OptBest_32.UseVisualStyleBackColor = False
		'
		'_OptBest_16
		'
		Me._OptBest_16.BackColor = System.Drawing.SystemColors.Control
		Me._OptBest_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptBest_16.Font = New System.Drawing.Font("メイリオ", 7.0!)
		Me._OptBest_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptBest_16.Location = New System.Drawing.Point(117, 20)
		Me._OptBest_16.Margin = New System.Windows.Forms.Padding(4)
		Me._OptBest_16.Name = "_OptBest_16"
		Me._OptBest_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptBest_16.Size = New System.Drawing.Size(90, 21)
		Me._OptBest_16.TabIndex = 15
		Me._OptBest_16.TabStop = True
		Me._OptBest_16.Text = "ベスト16"
		Me._OptBest_16.UseVisualStyleBackColor = False
		'
		'_OptBest_8
		'
		Me._OptBest_8.BackColor = System.Drawing.SystemColors.Control
		Me._OptBest_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptBest_8.Font = New System.Drawing.Font("メイリオ", 7.0!)
		Me._OptBest_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptBest_8.Location = New System.Drawing.Point(32, 75)
		Me._OptBest_8.Margin = New System.Windows.Forms.Padding(4)
		Me._OptBest_8.Name = "_OptBest_8"
		Me._OptBest_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptBest_8.Size = New System.Drawing.Size(88, 21)
		Me._OptBest_8.TabIndex = 14
		Me._OptBest_8.TabStop = True
		Me._OptBest_8.Text = "ベスト8"
		Me._OptBest_8.UseVisualStyleBackColor = False
		'
		'_OptBest_4
		'
		Me._OptBest_4.BackColor = System.Drawing.SystemColors.Control
		Me._OptBest_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptBest_4.Font = New System.Drawing.Font("メイリオ", 7.0!)
		Me._OptBest_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptBest_4.Location = New System.Drawing.Point(32, 49)
		Me._OptBest_4.Margin = New System.Windows.Forms.Padding(4)
		Me._OptBest_4.Name = "_OptBest_4"
		Me._OptBest_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptBest_4.Size = New System.Drawing.Size(88, 21)
		Me._OptBest_4.TabIndex = 13
		Me._OptBest_4.TabStop = True
		Me._OptBest_4.Text = "ベスト4"
		Me._OptBest_4.UseVisualStyleBackColor = False
		'
		'_OptBest_2
		'
		Me._OptBest_2.BackColor = System.Drawing.SystemColors.Control
		Me._OptBest_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptBest_2.Font = New System.Drawing.Font("メイリオ", 7.0!)
		Me._OptBest_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptBest_2.Location = New System.Drawing.Point(32, 20)
		Me._OptBest_2.Margin = New System.Windows.Forms.Padding(4)
		Me._OptBest_2.Name = "_OptBest_2"
		Me._OptBest_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptBest_2.Size = New System.Drawing.Size(88, 21)
		Me._OptBest_2.TabIndex = 12
		Me._OptBest_2.TabStop = True
		Me._OptBest_2.Tag = ""
		Me._OptBest_2.Text = "ベスト2"
		Me._OptBest_2.UseVisualStyleBackColor = False
		'
		'CmdOK
		'
		Me.CmdOK.BackColor = System.Drawing.Color.Silver
		Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOK.Location = New System.Drawing.Point(288, 230)
		Me.CmdOK.Margin = New System.Windows.Forms.Padding(4)
		Me.CmdOK.Name = "CmdOK"
		Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOK.Size = New System.Drawing.Size(131, 38)
		Me.CmdOK.TabIndex = 0
		Me.CmdOK.Text = "OK"
		Me.CmdOK.UseVisualStyleBackColor = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me._Optype_4)
		Me.Frame1.Controls.Add(Me._Picture2_3)
		Me.Frame1.Controls.Add(Me._Optype_3)
		Me.Frame1.Controls.Add(Me._Optype_2)
		Me.Frame1.Controls.Add(Me._Optype_1)
		Me.Frame1.Controls.Add(Me._Picture2_2)
		Me.Frame1.Controls.Add(Me._Picture2_1)
		Me.Frame1.Controls.Add(Me._Picture2_0)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(11, 0)
		Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(4)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(424, 161)
		Me.Frame1.TabIndex = 1
		Me.Frame1.TabStop = False
		'
		'_Optype_4
		'
		Me._Optype_4.BackColor = System.Drawing.SystemColors.Control
		Me._Optype_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Optype_4.Font = New System.Drawing.Font("メイリオ", 7.0!)
		Me._Optype_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Optype_4.Location = New System.Drawing.Point(213, 110)
		Me._Optype_4.Margin = New System.Windows.Forms.Padding(4)
		Me._Optype_4.Name = "_Optype_4"
		Me._Optype_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optype_4.Size = New System.Drawing.Size(85, 43)
		Me._Optype_4.TabIndex = 9
		Me._Optype_4.Text = "1ブロック縦(右)"
		Me._Optype_4.UseVisualStyleBackColor = False
		'
		'_Picture2_3
		'
		Me._Picture2_3.BackColor = System.Drawing.SystemColors.Control
		Me._Picture2_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._Picture2_3.Controls.Add(Me._Line1_3)
		Me._Picture2_3.Controls.Add(Me._Line2_5)
		Me._Picture2_3.Controls.Add(Me._Line3_4)
		Me._Picture2_3.Controls.Add(Me._Line4_4)
		Me._Picture2_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Picture2_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Picture2_3.Location = New System.Drawing.Point(224, 20)
		Me._Picture2_3.Margin = New System.Windows.Forms.Padding(4)
		Me._Picture2_3.Name = "_Picture2_3"
		Me._Picture2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Picture2_3.Size = New System.Drawing.Size(60, 86)
		Me._Picture2_3.TabIndex = 8
		Me._Picture2_3.TabStop = False
		'
		'_Line1_3
		'
		Me._Line1_3.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line1_3.Location = New System.Drawing.Point(29, 75)
		Me._Line1_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line1_3.Name = "_Line1_3"
		Me._Line1_3.Size = New System.Drawing.Size(19, 1)
		Me._Line1_3.TabIndex = 0
		'
		'_Line2_5
		'
		Me._Line2_5.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line2_5.Location = New System.Drawing.Point(11, 41)
		Me._Line2_5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line2_5.Name = "_Line2_5"
		Me._Line2_5.Size = New System.Drawing.Size(19, 1)
		Me._Line2_5.TabIndex = 1
		'
		'_Line3_4
		'
		Me._Line3_4.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line3_4.Location = New System.Drawing.Point(27, 9)
		Me._Line3_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line3_4.Name = "_Line3_4"
		Me._Line3_4.Size = New System.Drawing.Size(1, 68)
		Me._Line3_4.TabIndex = 2
		'
		'_Line4_4
		'
		Me._Line4_4.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line4_4.Location = New System.Drawing.Point(29, 9)
		Me._Line4_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line4_4.Name = "_Line4_4"
		Me._Line4_4.Size = New System.Drawing.Size(19, 1)
		Me._Line4_4.TabIndex = 3
		'
		'_Optype_3
		'
		Me._Optype_3.BackColor = System.Drawing.SystemColors.Control
		Me._Optype_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Optype_3.Font = New System.Drawing.Font("メイリオ", 7.0!)
		Me._Optype_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Optype_3.Location = New System.Drawing.Point(320, 110)
		Me._Optype_3.Margin = New System.Windows.Forms.Padding(4)
		Me._Optype_3.Name = "_Optype_3"
		Me._Optype_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optype_3.Size = New System.Drawing.Size(88, 43)
		Me._Optype_3.TabIndex = 7
		Me._Optype_3.Text = "2ブロック左右"
		Me._Optype_3.UseVisualStyleBackColor = False
		'
		'_Optype_2
		'
		Me._Optype_2.BackColor = System.Drawing.SystemColors.Control
		Me._Optype_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Optype_2.Font = New System.Drawing.Font("メイリオ", 7.0!)
		Me._Optype_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Optype_2.Location = New System.Drawing.Point(117, 110)
		Me._Optype_2.Margin = New System.Windows.Forms.Padding(4)
		Me._Optype_2.Name = "_Optype_2"
		Me._Optype_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optype_2.Size = New System.Drawing.Size(88, 43)
		Me._Optype_2.TabIndex = 6
		Me._Optype_2.Text = "1ブロック縦(左)"
		Me._Optype_2.UseVisualStyleBackColor = False
		'
		'_Optype_1
		'
		Me._Optype_1.BackColor = System.Drawing.SystemColors.Control
		Me._Optype_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Optype_1.Font = New System.Drawing.Font("メイリオ", 7.0!)
		Me._Optype_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Optype_1.Location = New System.Drawing.Point(21, 110)
		Me._Optype_1.Margin = New System.Windows.Forms.Padding(4)
		Me._Optype_1.Name = "_Optype_1"
		Me._Optype_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optype_1.Size = New System.Drawing.Size(88, 43)
		Me._Optype_1.TabIndex = 5
		Me._Optype_1.Text = "1ブロック  横"
		Me._Optype_1.UseVisualStyleBackColor = False
		'
		'_Picture2_2
		'
		Me._Picture2_2.BackColor = System.Drawing.SystemColors.Control
		Me._Picture2_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._Picture2_2.Controls.Add(Me._Line2_4)
		Me._Picture2_2.Controls.Add(Me._Line2_3)
		Me._Picture2_2.Controls.Add(Me._Line3_3)
		Me._Picture2_2.Controls.Add(Me._Line4_3)
		Me._Picture2_2.Controls.Add(Me._Line1_2)
		Me._Picture2_2.Controls.Add(Me._Line2_2)
		Me._Picture2_2.Controls.Add(Me._Line3_2)
		Me._Picture2_2.Controls.Add(Me._Line4_2)
		Me._Picture2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Picture2_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Picture2_2.Location = New System.Drawing.Point(309, 20)
		Me._Picture2_2.Margin = New System.Windows.Forms.Padding(4)
		Me._Picture2_2.Name = "_Picture2_2"
		Me._Picture2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Picture2_2.Size = New System.Drawing.Size(100, 86)
		Me._Picture2_2.TabIndex = 4
		Me._Picture2_2.TabStop = False
		'
		'_Line2_4
		'
		Me._Line2_4.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line2_4.Location = New System.Drawing.Point(72, 75)
		Me._Line2_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line2_4.Name = "_Line2_4"
		Me._Line2_4.Size = New System.Drawing.Size(19, 1)
		Me._Line2_4.TabIndex = 0
		'
		'_Line2_3
		'
		Me._Line2_3.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line2_3.Location = New System.Drawing.Point(53, 42)
		Me._Line2_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line2_3.Name = "_Line2_3"
		Me._Line2_3.Size = New System.Drawing.Size(19, 1)
		Me._Line2_3.TabIndex = 1
		'
		'_Line3_3
		'
		Me._Line3_3.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line3_3.Location = New System.Drawing.Point(72, 9)
		Me._Line3_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line3_3.Name = "_Line3_3"
		Me._Line3_3.Size = New System.Drawing.Size(1, 68)
		Me._Line3_3.TabIndex = 2
		'
		'_Line4_3
		'
		Me._Line4_3.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line4_3.Location = New System.Drawing.Point(72, 9)
		Me._Line4_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line4_3.Name = "_Line4_3"
		Me._Line4_3.Size = New System.Drawing.Size(19, 1)
		Me._Line4_3.TabIndex = 3
		'
		'_Line1_2
		'
		Me._Line1_2.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line1_2.Location = New System.Drawing.Point(9, 75)
		Me._Line1_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line1_2.Name = "_Line1_2"
		Me._Line1_2.Size = New System.Drawing.Size(19, 1)
		Me._Line1_2.TabIndex = 4
		'
		'_Line2_2
		'
		Me._Line2_2.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line2_2.Location = New System.Drawing.Point(27, 42)
		Me._Line2_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line2_2.Name = "_Line2_2"
		Me._Line2_2.Size = New System.Drawing.Size(19, 1)
		Me._Line2_2.TabIndex = 5
		'
		'_Line3_2
		'
		Me._Line3_2.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line3_2.Location = New System.Drawing.Point(27, 9)
		Me._Line3_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line3_2.Name = "_Line3_2"
		Me._Line3_2.Size = New System.Drawing.Size(1, 68)
		Me._Line3_2.TabIndex = 6
		'
		'_Line4_2
		'
		Me._Line4_2.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line4_2.Location = New System.Drawing.Point(9, 9)
		Me._Line4_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line4_2.Name = "_Line4_2"
		Me._Line4_2.Size = New System.Drawing.Size(19, 1)
		Me._Line4_2.TabIndex = 7
		'
		'_Picture2_1
		'
		Me._Picture2_1.BackColor = System.Drawing.SystemColors.Control
		Me._Picture2_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._Picture2_1.Controls.Add(Me._Line4_0)
		Me._Picture2_1.Controls.Add(Me._Line3_0)
		Me._Picture2_1.Controls.Add(Me._Line2_0)
		Me._Picture2_1.Controls.Add(Me._Line1_0)
		Me._Picture2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Picture2_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Picture2_1.Location = New System.Drawing.Point(128, 20)
		Me._Picture2_1.Margin = New System.Windows.Forms.Padding(4)
		Me._Picture2_1.Name = "_Picture2_1"
		Me._Picture2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Picture2_1.Size = New System.Drawing.Size(60, 86)
		Me._Picture2_1.TabIndex = 3
		Me._Picture2_1.TabStop = False
		'
		'_Line4_0
		'
		Me._Line4_0.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line4_0.Location = New System.Drawing.Point(9, 9)
		Me._Line4_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line4_0.Name = "_Line4_0"
		Me._Line4_0.Size = New System.Drawing.Size(19, 1)
		Me._Line4_0.TabIndex = 0
		'
		'_Line3_0
		'
		Me._Line3_0.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line3_0.Location = New System.Drawing.Point(27, 9)
		Me._Line3_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line3_0.Name = "_Line3_0"
		Me._Line3_0.Size = New System.Drawing.Size(1, 68)
		Me._Line3_0.TabIndex = 1
		'
		'_Line2_0
		'
		Me._Line2_0.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line2_0.Location = New System.Drawing.Point(27, 42)
		Me._Line2_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line2_0.Name = "_Line2_0"
		Me._Line2_0.Size = New System.Drawing.Size(19, 1)
		Me._Line2_0.TabIndex = 2
		'
		'_Line1_0
		'
		Me._Line1_0.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line1_0.Location = New System.Drawing.Point(9, 75)
		Me._Line1_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line1_0.Name = "_Line1_0"
		Me._Line1_0.Size = New System.Drawing.Size(19, 1)
		Me._Line1_0.TabIndex = 3
		'
		'_Picture2_0
		'
		Me._Picture2_0.BackColor = System.Drawing.SystemColors.Control
		Me._Picture2_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._Picture2_0.Controls.Add(Me._Line1_1)
		Me._Picture2_0.Controls.Add(Me._Line2_1)
		Me._Picture2_0.Controls.Add(Me._Line3_1)
		Me._Picture2_0.Controls.Add(Me._Line4_1)
		Me._Picture2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Picture2_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Picture2_0.Location = New System.Drawing.Point(11, 20)
		Me._Picture2_0.Margin = New System.Windows.Forms.Padding(4)
		Me._Picture2_0.Name = "_Picture2_0"
		Me._Picture2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Picture2_0.Size = New System.Drawing.Size(92, 86)
		Me._Picture2_0.TabIndex = 2
		Me._Picture2_0.TabStop = False
		'
		'_Line1_1
		'
		Me._Line1_1.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line1_1.Location = New System.Drawing.Point(9, 50)
		Me._Line1_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line1_1.Name = "_Line1_1"
		Me._Line1_1.Size = New System.Drawing.Size(1, 18)
		Me._Line1_1.TabIndex = 0
		'
		'_Line2_1
		'
		Me._Line2_1.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line2_1.Location = New System.Drawing.Point(80, 50)
		Me._Line2_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line2_1.Name = "_Line2_1"
		Me._Line2_1.Size = New System.Drawing.Size(1, 18)
		Me._Line2_1.TabIndex = 1
		'
		'_Line3_1
		'
		Me._Line3_1.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line3_1.Location = New System.Drawing.Point(9, 50)
		Me._Line3_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line3_1.Name = "_Line3_1"
		Me._Line3_1.Size = New System.Drawing.Size(72, 1)
		Me._Line3_1.TabIndex = 2
		'
		'_Line4_1
		'
		Me._Line4_1.BackColor = System.Drawing.SystemColors.WindowText
		Me._Line4_1.Location = New System.Drawing.Point(45, 34)
		Me._Line4_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._Line4_1.Name = "_Line4_1"
		Me._Line4_1.Size = New System.Drawing.Size(1, 18)
		Me._Line4_1.TabIndex = 3
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(21, 340)
		Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(385, 21)
		Me.Label3.TabIndex = 10
		'
		'FormA
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(441, 280)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.CmdOK)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Label3)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 22)
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FormA"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "枠ﾀｲﾌﾟの設定"
		Me.Frame3.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		CType(Me._Picture2_3, System.ComponentModel.ISupportInitialize).EndInit()
		Me._Picture2_3.ResumeLayout(False)
		CType(Me._Picture2_2, System.ComponentModel.ISupportInitialize).EndInit()
		Me._Picture2_2.ResumeLayout(False)
		CType(Me._Picture2_1, System.ComponentModel.ISupportInitialize).EndInit()
		Me._Picture2_1.ResumeLayout(False)
		CType(Me._Picture2_0, System.ComponentModel.ISupportInitialize).EndInit()
		Me._Picture2_0.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
