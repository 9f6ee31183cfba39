<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents CmdGyosu As System.Windows.Forms.Button
	Public WithEvents CmbPage As System.Windows.Forms.ComboBox
	Public WithEvents CmdOK As System.Windows.Forms.Button
	Public WithEvents _Optype_4 As System.Windows.Forms.RadioButton
	Public WithEvents Line1_0 As System.Windows.Forms.Label
	Public WithEvents Line1_1 As System.Windows.Forms.Label
	Public WithEvents Line1_2 As System.Windows.Forms.Label
	Public WithEvents Line1_3 As System.Windows.Forms.Label
	Public WithEvents Line2_0 As System.Windows.Forms.Label
	Public WithEvents Line2_1 As System.Windows.Forms.Label
	Public WithEvents Line2_2 As System.Windows.Forms.Label
	Public WithEvents Line2_3 As System.Windows.Forms.Label
	Public WithEvents Line2_4 As System.Windows.Forms.Label
	Public WithEvents Line2_5 As System.Windows.Forms.Label
	Public WithEvents Line3_0 As System.Windows.Forms.Label
	Public WithEvents Line3_1 As System.Windows.Forms.Label
	Public WithEvents Line3_2 As System.Windows.Forms.Label
	Public WithEvents Line3_3 As System.Windows.Forms.Label
	Public WithEvents Line3_4 As System.Windows.Forms.Label
	Public WithEvents Line4_0 As System.Windows.Forms.Label
	Public WithEvents Line4_1 As System.Windows.Forms.Label
	Public WithEvents Line4_2 As System.Windows.Forms.Label
	Public WithEvents Line4_3 As System.Windows.Forms.Label
	Public WithEvents Line4_4 As System.Windows.Forms.Label
	Public WithEvents _OptAuto_1 As System.Windows.Forms.RadioButton
	Public WithEvents _OptAuto_2 As System.Windows.Forms.RadioButton
	Public WithEvents _OptNew_0 As System.Windows.Forms.RadioButton
	Public WithEvents _OptNew_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Optype_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Optype_2 As System.Windows.Forms.RadioButton
	Public WithEvents _Optype_3 As System.Windows.Forms.RadioButton
	Public WithEvents _Opt重視_0 As System.Windows.Forms.RadioButton
	Public WithEvents _Opt重視_1 As System.Windows.Forms.RadioButton
	Public WithEvents Picture2_0 As System.Windows.Forms.Panel
	Public WithEvents Picture2_1 As System.Windows.Forms.Panel
	Public WithEvents Picture2_2 As System.Windows.Forms.Panel
	Public WithEvents Picture2_3 As System.Windows.Forms.Panel
	Public WithEvents CmbPair As System.Windows.Forms.ComboBox
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label1_0 As System.Windows.Forms.Label
	Public WithEvents Frame_0 As System.Windows.Forms.GroupBox
	Public WithEvents TxtFight As System.Windows.Forms.TextBox
	Public WithEvents TxtEntry As System.Windows.Forms.TextBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents PageLabel As System.Windows.Forms.Label
	Public WithEvents LblFightMax As System.Windows.Forms.Label
	Public WithEvents FightLabel As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me._OptNew_1 = New System.Windows.Forms.RadioButton
		Me._OptNew_0 = New System.Windows.Forms.RadioButton
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me._Opt重視_1 = New System.Windows.Forms.RadioButton
		Me._Opt重視_0 = New System.Windows.Forms.RadioButton
		Me.CmdGyosu = New System.Windows.Forms.Button
		Me.CmbPage = New System.Windows.Forms.ComboBox
		Me.CmdOK = New System.Windows.Forms.Button
		Me.Frame_0 = New System.Windows.Forms.GroupBox
		Me._Optype_4 = New System.Windows.Forms.RadioButton
		Me.Picture2_3 = New System.Windows.Forms.Panel
		Me.Line1_3 = New System.Windows.Forms.Label
		Me.Line2_5 = New System.Windows.Forms.Label
		Me.Line3_4 = New System.Windows.Forms.Label
		Me.Line4_4 = New System.Windows.Forms.Label
		Me.CmbPair = New System.Windows.Forms.ComboBox
		Me._Optype_3 = New System.Windows.Forms.RadioButton
		Me._Optype_2 = New System.Windows.Forms.RadioButton
		Me._Optype_1 = New System.Windows.Forms.RadioButton
		Me.Picture2_2 = New System.Windows.Forms.Panel
		Me.Line2_4 = New System.Windows.Forms.Label
		Me.Line2_3 = New System.Windows.Forms.Label
		Me.Line3_3 = New System.Windows.Forms.Label
		Me.Line4_3 = New System.Windows.Forms.Label
		Me.Line1_2 = New System.Windows.Forms.Label
		Me.Line2_2 = New System.Windows.Forms.Label
		Me.Line3_2 = New System.Windows.Forms.Label
		Me.Line4_2 = New System.Windows.Forms.Label
		Me.Picture2_1 = New System.Windows.Forms.Panel
		Me.Line4_0 = New System.Windows.Forms.Label
		Me.Line3_0 = New System.Windows.Forms.Label
		Me.Line2_0 = New System.Windows.Forms.Label
		Me.Line1_0 = New System.Windows.Forms.Label
		Me.Picture2_0 = New System.Windows.Forms.Panel
		Me.Line1_1 = New System.Windows.Forms.Label
		Me.Line2_1 = New System.Windows.Forms.Label
		Me.Line3_1 = New System.Windows.Forms.Label
		Me.Line4_1 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label1_0 = New System.Windows.Forms.Label
		Me.TxtFight = New System.Windows.Forms.TextBox
		Me.TxtEntry = New System.Windows.Forms.TextBox
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me._OptAuto_2 = New System.Windows.Forms.RadioButton
		Me._OptAuto_1 = New System.Windows.Forms.RadioButton
		Me.Label2 = New System.Windows.Forms.Label
		Me.PageLabel = New System.Windows.Forms.Label
		Me.LblFightMax = New System.Windows.Forms.Label
		Me.FightLabel = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Frame4.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame_0.SuspendLayout()
		Me.Picture2_3.SuspendLayout()
		Me.Picture2_2.SuspendLayout()
		Me.Picture2_1.SuspendLayout()
		Me.Picture2_0.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.Color.WhiteSmoke
		Me.Frame4.Controls.Add(Me._OptNew_1)
		Me.Frame4.Controls.Add(Me._OptNew_0)
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(304, 160)
		Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Padding = New System.Windows.Forms.Padding(4)
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(131, 81)
		Me.Frame4.TabIndex = 26
		Me.Frame4.TabStop = False
		'
		'_OptNew_1
		'
		Me._OptNew_1.BackColor = System.Drawing.Color.Transparent
		Me._OptNew_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptNew_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._OptNew_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptNew_1.Location = New System.Drawing.Point(24, 50)
		Me._OptNew_1.Margin = New System.Windows.Forms.Padding(4)
		Me._OptNew_1.Name = "_OptNew_1"
		Me._OptNew_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptNew_1.Size = New System.Drawing.Size(76, 25)
		Me._OptNew_1.TabIndex = 28
		Me._OptNew_1.TabStop = True
		Me._OptNew_1.Text = "再描画"
		Me._OptNew_1.UseVisualStyleBackColor = False
		'
		'_OptNew_0
		'
		Me._OptNew_0.BackColor = System.Drawing.Color.Transparent
		Me._OptNew_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptNew_0.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._OptNew_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptNew_0.Location = New System.Drawing.Point(24, 20)
		Me._OptNew_0.Margin = New System.Windows.Forms.Padding(4)
		Me._OptNew_0.Name = "_OptNew_0"
		Me._OptNew_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptNew_0.Size = New System.Drawing.Size(76, 21)
		Me._OptNew_0.TabIndex = 27
		Me._OptNew_0.TabStop = True
		Me._OptNew_0.Text = "新規"
		Me._OptNew_0.UseVisualStyleBackColor = False
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.Color.WhiteSmoke
		Me.Frame3.Controls.Add(Me._Opt重視_1)
		Me.Frame3.Controls.Add(Me._Opt重視_0)
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(171, 160)
		Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(4)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(137, 81)
		Me.Frame3.TabIndex = 23
		Me.Frame3.TabStop = False
		'
		'_Opt重視_1
		'
		Me._Opt重視_1.BackColor = System.Drawing.Color.Transparent
		Me._Opt重視_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Opt重視_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._Opt重視_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Opt重視_1.Location = New System.Drawing.Point(8, 50)
		Me._Opt重視_1.Margin = New System.Windows.Forms.Padding(4)
		Me._Opt重視_1.Name = "_Opt重視_1"
		Me._Opt重視_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Opt重視_1.Size = New System.Drawing.Size(132, 24)
		Me._Opt重視_1.TabIndex = 25
		Me._Opt重視_1.TabStop = True
		Me._Opt重視_1.Text = "試合順番重視"
		Me._Opt重視_1.UseVisualStyleBackColor = False
		'
		'_Opt重視_0
		'
		Me._Opt重視_0.BackColor = System.Drawing.Color.Transparent
		Me._Opt重視_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Opt重視_0.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._Opt重視_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Opt重視_0.Location = New System.Drawing.Point(8, 20)
		Me._Opt重視_0.Margin = New System.Windows.Forms.Padding(4)
		Me._Opt重視_0.Name = "_Opt重視_0"
		Me._Opt重視_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Opt重視_0.Size = New System.Drawing.Size(125, 25)
		Me._Opt重視_0.TabIndex = 24
		Me._Opt重視_0.TabStop = True
		Me._Opt重視_0.Text = "シード重視"
		Me._Opt重視_0.UseVisualStyleBackColor = False
		'
		'CmdGyosu
		'
		Me.CmdGyosu.BackColor = System.Drawing.SystemColors.Control
		Me.CmdGyosu.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdGyosu.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.CmdGyosu.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdGyosu.Location = New System.Drawing.Point(331, 260)
		Me.CmdGyosu.Margin = New System.Windows.Forms.Padding(4)
		Me.CmdGyosu.Name = "CmdGyosu"
		Me.CmdGyosu.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdGyosu.Size = New System.Drawing.Size(87, 31)
		Me.CmdGyosu.TabIndex = 21
		Me.CmdGyosu.TabStop = False
		Me.CmdGyosu.Text = "行数確認"
		Me.CmdGyosu.UseVisualStyleBackColor = False
		'
		'CmbPage
		'
		Me.CmbPage.BackColor = System.Drawing.SystemColors.Window
		Me.CmbPage.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbPage.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbPage.Location = New System.Drawing.Point(160, 269)
		Me.CmbPage.Margin = New System.Windows.Forms.Padding(4)
		Me.CmbPage.Name = "CmbPage"
		Me.CmbPage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbPage.Size = New System.Drawing.Size(63, 23)
		Me.CmbPage.TabIndex = 1
		Me.CmbPage.TabStop = False
		Me.CmbPage.Text = "1"
		'
		'CmdOK
		'
		Me.CmdOK.BackColor = System.Drawing.Color.PowderBlue
		Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOK.Location = New System.Drawing.Point(288, 320)
		Me.CmdOK.Margin = New System.Windows.Forms.Padding(4)
		Me.CmdOK.Name = "CmdOK"
		Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOK.Size = New System.Drawing.Size(119, 38)
		Me.CmdOK.TabIndex = 1
		Me.CmdOK.Text = "OK"
		Me.CmdOK.UseVisualStyleBackColor = False
		'
		'Frame_0
		'
		Me.Frame_0.BackColor = System.Drawing.Color.WhiteSmoke
		Me.Frame_0.Controls.Add(Me._Optype_4)
		Me.Frame_0.Controls.Add(Me.Picture2_3)
		Me.Frame_0.Controls.Add(Me.CmbPair)
		Me.Frame_0.Controls.Add(Me._Optype_3)
		Me.Frame_0.Controls.Add(Me._Optype_2)
		Me.Frame_0.Controls.Add(Me._Optype_1)
		Me.Frame_0.Controls.Add(Me.Picture2_2)
		Me.Frame_0.Controls.Add(Me.Picture2_1)
		Me.Frame_0.Controls.Add(Me.Picture2_0)
		Me.Frame_0.Controls.Add(Me.Label11)
		Me.Frame_0.Controls.Add(Me.Label1_0)
		Me.Frame_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame_0.Location = New System.Drawing.Point(11, 0)
		Me.Frame_0.Margin = New System.Windows.Forms.Padding(4)
		Me.Frame_0.Name = "Frame_0"
		Me.Frame_0.Padding = New System.Windows.Forms.Padding(4)
		Me.Frame_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame_0.Size = New System.Drawing.Size(424, 161)
		Me.Frame_0.TabIndex = 6
		Me.Frame_0.TabStop = False
		'
		'_Optype_4
		'
		Me._Optype_4.BackColor = System.Drawing.Color.Transparent
		Me._Optype_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Optype_4.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._Optype_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Optype_4.Location = New System.Drawing.Point(213, 110)
		Me._Optype_4.Margin = New System.Windows.Forms.Padding(4)
		Me._Optype_4.Name = "_Optype_4"
		Me._Optype_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optype_4.Size = New System.Drawing.Size(99, 35)
		Me._Optype_4.TabIndex = 18
		Me._Optype_4.Text = "右やぐら"
		Me._Optype_4.UseVisualStyleBackColor = False
		'
		'Picture2_3
		'
		Me.Picture2_3.BackColor = System.Drawing.SystemColors.Control
		Me.Picture2_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Picture2_3.Controls.Add(Me.Line1_3)
		Me.Picture2_3.Controls.Add(Me.Line2_5)
		Me.Picture2_3.Controls.Add(Me.Line3_4)
		Me.Picture2_3.Controls.Add(Me.Line4_4)
		Me.Picture2_3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture2_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture2_3.Location = New System.Drawing.Point(224, 20)
		Me.Picture2_3.Margin = New System.Windows.Forms.Padding(4)
		Me.Picture2_3.Name = "Picture2_3"
		Me.Picture2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture2_3.Size = New System.Drawing.Size(60, 86)
		Me.Picture2_3.TabIndex = 17
		'
		'Line1_3
		'
		Me.Line1_3.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line1_3.Location = New System.Drawing.Point(29, 75)
		Me.Line1_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line1_3.Name = "Line1_3"
		Me.Line1_3.Size = New System.Drawing.Size(19, 1)
		Me.Line1_3.TabIndex = 0
		'
		'Line2_5
		'
		Me.Line2_5.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line2_5.Location = New System.Drawing.Point(11, 41)
		Me.Line2_5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line2_5.Name = "Line2_5"
		Me.Line2_5.Size = New System.Drawing.Size(19, 1)
		Me.Line2_5.TabIndex = 1
		'
		'Line3_4
		'
		Me.Line3_4.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line3_4.Location = New System.Drawing.Point(27, 9)
		Me.Line3_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line3_4.Name = "Line3_4"
		Me.Line3_4.Size = New System.Drawing.Size(1, 68)
		Me.Line3_4.TabIndex = 2
		'
		'Line4_4
		'
		Me.Line4_4.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line4_4.Location = New System.Drawing.Point(29, 9)
		Me.Line4_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line4_4.Name = "Line4_4"
		Me.Line4_4.Size = New System.Drawing.Size(19, 1)
		Me.Line4_4.TabIndex = 3
		'
		'CmbPair
		'
		Me.CmbPair.BackColor = System.Drawing.SystemColors.Window
		Me.CmbPair.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbPair.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbPair.Location = New System.Drawing.Point(335, 130)
		Me.CmbPair.Margin = New System.Windows.Forms.Padding(4)
		Me.CmbPair.Name = "CmbPair"
		Me.CmbPair.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbPair.Size = New System.Drawing.Size(41, 23)
		Me.CmbPair.TabIndex = 14
		Me.CmbPair.TabStop = False
		Me.CmbPair.Text = "1"
		'
		'_Optype_3
		'
		Me._Optype_3.BackColor = System.Drawing.Color.Transparent
		Me._Optype_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Optype_3.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._Optype_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Optype_3.Location = New System.Drawing.Point(320, 110)
		Me._Optype_3.Margin = New System.Windows.Forms.Padding(4)
		Me._Optype_3.Name = "_Optype_3"
		Me._Optype_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optype_3.Size = New System.Drawing.Size(104, 26)
		Me._Optype_3.TabIndex = 12
		Me._Optype_3.Text = "両やぐら"
		Me._Optype_3.UseVisualStyleBackColor = False
		'
		'_Optype_2
		'
		Me._Optype_2.BackColor = System.Drawing.Color.Transparent
		Me._Optype_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Optype_2.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._Optype_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Optype_2.Location = New System.Drawing.Point(111, 110)
		Me._Optype_2.Margin = New System.Windows.Forms.Padding(4)
		Me._Optype_2.Name = "_Optype_2"
		Me._Optype_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optype_2.Size = New System.Drawing.Size(121, 35)
		Me._Optype_2.TabIndex = 11
		Me._Optype_2.Text = "左やぐら"
		Me._Optype_2.UseVisualStyleBackColor = False
		'
		'_Optype_1
		'
		Me._Optype_1.BackColor = System.Drawing.Color.Transparent
		Me._Optype_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Optype_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._Optype_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Optype_1.Location = New System.Drawing.Point(7, 114)
		Me._Optype_1.Margin = New System.Windows.Forms.Padding(4)
		Me._Optype_1.Name = "_Optype_1"
		Me._Optype_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Optype_1.Size = New System.Drawing.Size(110, 31)
		Me._Optype_1.TabIndex = 10
		Me._Optype_1.Text = "下やぐら"
		Me._Optype_1.UseVisualStyleBackColor = False
		'
		'Picture2_2
		'
		Me.Picture2_2.BackColor = System.Drawing.SystemColors.Control
		Me.Picture2_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Picture2_2.Controls.Add(Me.Line2_4)
		Me.Picture2_2.Controls.Add(Me.Line2_3)
		Me.Picture2_2.Controls.Add(Me.Line3_3)
		Me.Picture2_2.Controls.Add(Me.Line4_3)
		Me.Picture2_2.Controls.Add(Me.Line1_2)
		Me.Picture2_2.Controls.Add(Me.Line2_2)
		Me.Picture2_2.Controls.Add(Me.Line3_2)
		Me.Picture2_2.Controls.Add(Me.Line4_2)
		Me.Picture2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture2_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture2_2.Location = New System.Drawing.Point(309, 20)
		Me.Picture2_2.Margin = New System.Windows.Forms.Padding(4)
		Me.Picture2_2.Name = "Picture2_2"
		Me.Picture2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture2_2.Size = New System.Drawing.Size(100, 86)
		Me.Picture2_2.TabIndex = 9
		'
		'Line2_4
		'
		Me.Line2_4.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line2_4.Location = New System.Drawing.Point(72, 75)
		Me.Line2_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line2_4.Name = "Line2_4"
		Me.Line2_4.Size = New System.Drawing.Size(19, 1)
		Me.Line2_4.TabIndex = 0
		'
		'Line2_3
		'
		Me.Line2_3.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line2_3.Location = New System.Drawing.Point(53, 42)
		Me.Line2_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line2_3.Name = "Line2_3"
		Me.Line2_3.Size = New System.Drawing.Size(19, 1)
		Me.Line2_3.TabIndex = 1
		'
		'Line3_3
		'
		Me.Line3_3.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line3_3.Location = New System.Drawing.Point(72, 9)
		Me.Line3_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line3_3.Name = "Line3_3"
		Me.Line3_3.Size = New System.Drawing.Size(1, 68)
		Me.Line3_3.TabIndex = 2
		'
		'Line4_3
		'
		Me.Line4_3.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line4_3.Location = New System.Drawing.Point(72, 9)
		Me.Line4_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line4_3.Name = "Line4_3"
		Me.Line4_3.Size = New System.Drawing.Size(19, 1)
		Me.Line4_3.TabIndex = 3
		'
		'Line1_2
		'
		Me.Line1_2.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line1_2.Location = New System.Drawing.Point(9, 75)
		Me.Line1_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line1_2.Name = "Line1_2"
		Me.Line1_2.Size = New System.Drawing.Size(19, 1)
		Me.Line1_2.TabIndex = 4
		'
		'Line2_2
		'
		Me.Line2_2.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line2_2.Location = New System.Drawing.Point(27, 42)
		Me.Line2_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line2_2.Name = "Line2_2"
		Me.Line2_2.Size = New System.Drawing.Size(19, 1)
		Me.Line2_2.TabIndex = 5
		'
		'Line3_2
		'
		Me.Line3_2.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line3_2.Location = New System.Drawing.Point(27, 9)
		Me.Line3_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line3_2.Name = "Line3_2"
		Me.Line3_2.Size = New System.Drawing.Size(1, 68)
		Me.Line3_2.TabIndex = 6
		'
		'Line4_2
		'
		Me.Line4_2.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line4_2.Location = New System.Drawing.Point(9, 9)
		Me.Line4_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line4_2.Name = "Line4_2"
		Me.Line4_2.Size = New System.Drawing.Size(19, 1)
		Me.Line4_2.TabIndex = 7
		'
		'Picture2_1
		'
		Me.Picture2_1.BackColor = System.Drawing.SystemColors.Control
		Me.Picture2_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Picture2_1.Controls.Add(Me.Line4_0)
		Me.Picture2_1.Controls.Add(Me.Line3_0)
		Me.Picture2_1.Controls.Add(Me.Line2_0)
		Me.Picture2_1.Controls.Add(Me.Line1_0)
		Me.Picture2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture2_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture2_1.Location = New System.Drawing.Point(128, 20)
		Me.Picture2_1.Margin = New System.Windows.Forms.Padding(4)
		Me.Picture2_1.Name = "Picture2_1"
		Me.Picture2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture2_1.Size = New System.Drawing.Size(60, 86)
		Me.Picture2_1.TabIndex = 8
		'
		'Line4_0
		'
		Me.Line4_0.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line4_0.Location = New System.Drawing.Point(9, 9)
		Me.Line4_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line4_0.Name = "Line4_0"
		Me.Line4_0.Size = New System.Drawing.Size(19, 1)
		Me.Line4_0.TabIndex = 0
		'
		'Line3_0
		'
		Me.Line3_0.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line3_0.Location = New System.Drawing.Point(27, 9)
		Me.Line3_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line3_0.Name = "Line3_0"
		Me.Line3_0.Size = New System.Drawing.Size(1, 68)
		Me.Line3_0.TabIndex = 1
		'
		'Line2_0
		'
		Me.Line2_0.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line2_0.Location = New System.Drawing.Point(27, 42)
		Me.Line2_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line2_0.Name = "Line2_0"
		Me.Line2_0.Size = New System.Drawing.Size(19, 1)
		Me.Line2_0.TabIndex = 2
		'
		'Line1_0
		'
		Me.Line1_0.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line1_0.Location = New System.Drawing.Point(9, 75)
		Me.Line1_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line1_0.Name = "Line1_0"
		Me.Line1_0.Size = New System.Drawing.Size(19, 1)
		Me.Line1_0.TabIndex = 3
		'
		'Picture2_0
		'
		Me.Picture2_0.BackColor = System.Drawing.SystemColors.Control
		Me.Picture2_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Picture2_0.Controls.Add(Me.Line1_1)
		Me.Picture2_0.Controls.Add(Me.Line2_1)
		Me.Picture2_0.Controls.Add(Me.Line3_1)
		Me.Picture2_0.Controls.Add(Me.Line4_1)
		Me.Picture2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture2_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture2_0.Location = New System.Drawing.Point(11, 20)
		Me.Picture2_0.Margin = New System.Windows.Forms.Padding(4)
		Me.Picture2_0.Name = "Picture2_0"
		Me.Picture2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture2_0.Size = New System.Drawing.Size(92, 86)
		Me.Picture2_0.TabIndex = 7
		'
		'Line1_1
		'
		Me.Line1_1.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line1_1.Location = New System.Drawing.Point(9, 50)
		Me.Line1_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line1_1.Name = "Line1_1"
		Me.Line1_1.Size = New System.Drawing.Size(1, 18)
		Me.Line1_1.TabIndex = 0
		'
		'Line2_1
		'
		Me.Line2_1.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line2_1.Location = New System.Drawing.Point(80, 50)
		Me.Line2_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line2_1.Name = "Line2_1"
		Me.Line2_1.Size = New System.Drawing.Size(1, 18)
		Me.Line2_1.TabIndex = 1
		'
		'Line3_1
		'
		Me.Line3_1.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line3_1.Location = New System.Drawing.Point(9, 50)
		Me.Line3_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line3_1.Name = "Line3_1"
		Me.Line3_1.Size = New System.Drawing.Size(72, 1)
		Me.Line3_1.TabIndex = 2
		'
		'Line4_1
		'
		Me.Line4_1.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line4_1.Location = New System.Drawing.Point(45, 34)
		Me.Line4_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Line4_1.Name = "Line4_1"
		Me.Line4_1.Size = New System.Drawing.Size(1, 18)
		Me.Line4_1.TabIndex = 3
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(320, 130)
		Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(23, 21)
		Me.Label11.TabIndex = 15
		Me.Label11.Text = "x"
		'
		'Label1_0
		'
		Me.Label1_0.BackColor = System.Drawing.Color.Transparent
		Me.Label1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1_0.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1_0.Location = New System.Drawing.Point(376, 135)
		Me.Label1_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label1_0.Name = "Label1_0"
		Me.Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1_0.Size = New System.Drawing.Size(41, 26)
		Me.Label1_0.TabIndex = 13
		Me.Label1_0.Text = "/1枠"
		'
		'TxtFight
		'
		Me.TxtFight.AcceptsReturn = True
		Me.TxtFight.BackColor = System.Drawing.SystemColors.Window
		Me.TxtFight.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtFight.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtFight.Location = New System.Drawing.Point(256, 269)
		Me.TxtFight.Margin = New System.Windows.Forms.Padding(4)
		Me.TxtFight.Name = "TxtFight"
		Me.TxtFight.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtFight.Size = New System.Drawing.Size(53, 22)
		Me.TxtFight.TabIndex = 3
		Me.TxtFight.TabStop = False
		'
		'TxtEntry
		'
		Me.TxtEntry.AcceptsReturn = True
		Me.TxtEntry.BackColor = System.Drawing.SystemColors.Window
		Me.TxtEntry.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtEntry.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtEntry.Location = New System.Drawing.Point(64, 269)
		Me.TxtEntry.Margin = New System.Windows.Forms.Padding(4)
		Me.TxtEntry.Name = "TxtEntry"
		Me.TxtEntry.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtEntry.Size = New System.Drawing.Size(64, 22)
		Me.TxtEntry.TabIndex = 0
		'
		'Frame2
		'
		Me.Frame2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.Frame2.Controls.Add(Me._OptAuto_2)
		Me.Frame2.Controls.Add(Me._OptAuto_1)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(11, 160)
		Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(4)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(168, 81)
		Me.Frame2.TabIndex = 22
		Me.Frame2.TabStop = False
		'
		'_OptAuto_2
		'
		Me._OptAuto_2.BackColor = System.Drawing.Color.Transparent
		Me._OptAuto_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptAuto_2.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._OptAuto_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptAuto_2.Location = New System.Drawing.Point(3, 50)
		Me._OptAuto_2.Margin = New System.Windows.Forms.Padding(4)
		Me._OptAuto_2.Name = "_OptAuto_2"
		Me._OptAuto_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptAuto_2.Size = New System.Drawing.Size(148, 25)
		Me._OptAuto_2.TabIndex = 30
		Me._OptAuto_2.TabStop = True
		Me._OptAuto_2.Text = "名前欄のみ作成"
		Me._OptAuto_2.UseVisualStyleBackColor = False
		'
		'_OptAuto_1
		'
		Me._OptAuto_1.BackColor = System.Drawing.Color.Transparent
		Me._OptAuto_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptAuto_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me._OptAuto_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptAuto_1.Location = New System.Drawing.Point(3, 20)
		Me._OptAuto_1.Margin = New System.Windows.Forms.Padding(4)
		Me._OptAuto_1.Name = "_OptAuto_1"
		Me._OptAuto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptAuto_1.Size = New System.Drawing.Size(165, 25)
		Me._OptAuto_1.TabIndex = 29
		Me._OptAuto_1.TabStop = True
		Me._OptAuto_1.Text = "罫線まで自動作成"
		Me._OptAuto_1.UseVisualStyleBackColor = False
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(64, 295)
		Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(98, 21)
		Me.Label2.TabIndex = 20
		Me.Label2.Text = "(2047まで)"
		'
		'PageLabel
		'
		Me.PageLabel.BackColor = System.Drawing.Color.Transparent
		Me.PageLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.PageLabel.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.PageLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PageLabel.Location = New System.Drawing.Point(160, 245)
		Me.PageLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.PageLabel.Name = "PageLabel"
		Me.PageLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PageLabel.Size = New System.Drawing.Size(76, 21)
		Me.PageLabel.TabIndex = 19
		Me.PageLabel.Text = "ページ数"
		'
		'LblFightMax
		'
		Me.LblFightMax.BackColor = System.Drawing.Color.Transparent
		Me.LblFightMax.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblFightMax.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblFightMax.Location = New System.Drawing.Point(245, 295)
		Me.LblFightMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.LblFightMax.Name = "LblFightMax"
		Me.LblFightMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblFightMax.Size = New System.Drawing.Size(161, 21)
		Me.LblFightMax.TabIndex = 16
		'
		'FightLabel
		'
		Me.FightLabel.BackColor = System.Drawing.Color.Transparent
		Me.FightLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.FightLabel.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.FightLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FightLabel.Location = New System.Drawing.Point(263, 245)
		Me.FightLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.FightLabel.Name = "FightLabel"
		Me.FightLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FightLabel.Size = New System.Drawing.Size(71, 21)
		Me.FightLabel.TabIndex = 5
		Me.FightLabel.Text = "回戦数"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.0!)
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(68, 245)
		Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(84, 21)
		Me.Label5.TabIndex = 4
		Me.Label5.Text = "ｴﾝﾄﾘｰ数"
		'
		'Form2
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.WhiteSmoke
		Me.ClientSize = New System.Drawing.Size(441, 376)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.CmdGyosu)
		Me.Controls.Add(Me.CmbPage)
		Me.Controls.Add(Me.CmdOK)
		Me.Controls.Add(Me.Frame_0)
		Me.Controls.Add(Me.TxtFight)
		Me.Controls.Add(Me.TxtEntry)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.PageLabel)
		Me.Controls.Add(Me.LblFightMax)
		Me.Controls.Add(Me.FightLabel)
		Me.Controls.Add(Me.Label5)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 22)
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form2"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "基本設定"
		Me.Frame4.ResumeLayout(False)
		Me.Frame3.ResumeLayout(False)
		Me.Frame_0.ResumeLayout(False)
		Me.Picture2_3.ResumeLayout(False)
		Me.Picture2_2.ResumeLayout(False)
		Me.Picture2_1.ResumeLayout(False)
		Me.Picture2_0.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
