<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormW
#Region "Windows フォーム デザイナーで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents CmdCancel As System.Windows.Forms.Button
	Public WithEvents _Text1_0 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_1 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_2 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_3 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_4 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_5 As System.Windows.Forms.TextBox
	Public WithEvents CmdOK As System.Windows.Forms.Button
    Public WithEvents Label1_0 As System.Windows.Forms.Label
    Public WithEvents Label1_1 As System.Windows.Forms.Label
    Public WithEvents Label1_2 As System.Windows.Forms.Label
    Public WithEvents Label1_3 As System.Windows.Forms.Label
    Public WithEvents Label1_4 As System.Windows.Forms.Label
    Public WithEvents Label1_5 As System.Windows.Forms.Label
    Public WithEvents Label2_1 As System.Windows.Forms.Label
    Public WithEvents Label2_2 As System.Windows.Forms.Label
    Public WithEvents Label2_3 As System.Windows.Forms.Label
    Public WithEvents Label2_4 As System.Windows.Forms.Label
    Public WithEvents Label3_2 As System.Windows.Forms.Label
    Public WithEvents Label3_3 As System.Windows.Forms.Label
    Public WithEvents Label3_4 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5_1 As System.Windows.Forms.Label
    Public WithEvents Label5_0 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Line1_2 As System.Windows.Forms.Label
    Public WithEvents Line1_3 As System.Windows.Forms.Label
    Public WithEvents Line1_4 As System.Windows.Forms.Label
    Public WithEvents Line1_5 As System.Windows.Forms.Label
    Public WithEvents Line1_6 As System.Windows.Forms.Label
    Public WithEvents Line1_7 As System.Windows.Forms.Label
    Public WithEvents Line1_8 As System.Windows.Forms.Label
    Public WithEvents Line1_9 As System.Windows.Forms.Label
    Public WithEvents Line1_10 As System.Windows.Forms.Label
    Public WithEvents Line1_11 As System.Windows.Forms.Label
    Public WithEvents Line1_12 As System.Windows.Forms.Label
    Public WithEvents Line1_13 As System.Windows.Forms.Label
    Public WithEvents Line1_14 As System.Windows.Forms.Label
    Public WithEvents Line1_15 As System.Windows.Forms.Label
    Public WithEvents Line2_0 As System.Windows.Forms.Label
    Public WithEvents Line2_2 As System.Windows.Forms.Label
    Public WithEvents Line2_3 As System.Windows.Forms.Label
    Public WithEvents Line2_4 As System.Windows.Forms.Label
    Public WithEvents Line3_1 As System.Windows.Forms.Label
    Public WithEvents Line3_2 As System.Windows.Forms.Label
    Public WithEvents Line3_3 As System.Windows.Forms.Label
    Public WithEvents Line3_0 As System.Windows.Forms.Label
    Public WithEvents Line4_0 As System.Windows.Forms.Label
    Public WithEvents Line4_1 As System.Windows.Forms.Label
    Public WithEvents Line4_2 As System.Windows.Forms.Label
    Public WithEvents Line5_0 As System.Windows.Forms.Label
    Public WithEvents Line5_1 As System.Windows.Forms.Label
    Public WithEvents Line5_2 As System.Windows.Forms.Label
    Public WithEvents Line5_3 As System.Windows.Forms.Label
    Public WithEvents Line5_4 As System.Windows.Forms.Label
    Public WithEvents Line5_5 As System.Windows.Forms.Label
    Public WithEvents Line5_6 As System.Windows.Forms.Label
    Public WithEvents Line5_7 As System.Windows.Forms.Label
    Public WithEvents Line5_8 As System.Windows.Forms.Label
    Public WithEvents Line2_1 As System.Windows.Forms.Label
    Public WithEvents Line6_0 As System.Windows.Forms.Label
    Public WithEvents Line6_1 As System.Windows.Forms.Label
    Public WithEvents Line6_2 As System.Windows.Forms.Label
    Public WithEvents Line6_3 As System.Windows.Forms.Label
    Public WithEvents Line6_4 As System.Windows.Forms.Label
    Public WithEvents Line6_5 As System.Windows.Forms.Label
    Public WithEvents Line6_6 As System.Windows.Forms.Label
    Public WithEvents Line6_7 As System.Windows.Forms.Label
    Public WithEvents Line6_8 As System.Windows.Forms.Label
    Public WithEvents Line7_0 As System.Windows.Forms.Label
    Public WithEvents Line7_2 As System.Windows.Forms.Label
    Public WithEvents Line8 As System.Windows.Forms.Label
#End Region
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Line2_4 = New System.Windows.Forms.Label()
        Me.Line5_8 = New System.Windows.Forms.Label()
        Me.Line5_7 = New System.Windows.Forms.Label()
        Me.Line5_6 = New System.Windows.Forms.Label()
        Me.Line5_5 = New System.Windows.Forms.Label()
        Me.Line2_3 = New System.Windows.Forms.Label()
        Me.Line6_2 = New System.Windows.Forms.Label()
        Me.Line6_0 = New System.Windows.Forms.Label()
        Me.Label5_0 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5_1 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me._Text1_0 = New System.Windows.Forms.TextBox()
        Me._Text1_1 = New System.Windows.Forms.TextBox()
        Me._Text1_2 = New System.Windows.Forms.TextBox()
        Me._Text1_3 = New System.Windows.Forms.TextBox()
        Me._Text1_4 = New System.Windows.Forms.TextBox()
        Me._Text1_5 = New System.Windows.Forms.TextBox()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.Label1_5 = New System.Windows.Forms.Label()
        Me.Label1_0 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Line8 = New System.Windows.Forms.Label()
        Me.Line6_5 = New System.Windows.Forms.Label()
        Me.Line6_6 = New System.Windows.Forms.Label()
        Me.Line6_7 = New System.Windows.Forms.Label()
        Me.Line6_8 = New System.Windows.Forms.Label()
        Me.Line7_2 = New System.Windows.Forms.Label()
        Me.Line2_2 = New System.Windows.Forms.Label()
        Me.Line7_0 = New System.Windows.Forms.Label()
        Me.Line2_0 = New System.Windows.Forms.Label()
        Me.Line5_4 = New System.Windows.Forms.Label()
        Me.Line5_3 = New System.Windows.Forms.Label()
        Me.Label1_3 = New System.Windows.Forms.Label()
        Me.Label1_1 = New System.Windows.Forms.Label()
        Me.Label1_2 = New System.Windows.Forms.Label()
        Me.Label1_4 = New System.Windows.Forms.Label()
        Me.Line5_2 = New System.Windows.Forms.Label()
        Me.Line5_1 = New System.Windows.Forms.Label()
        Me.Line5_0 = New System.Windows.Forms.Label()
        Me.Label3_2 = New System.Windows.Forms.Label()
        Me.Label2_2 = New System.Windows.Forms.Label()
        Me.Label3_4 = New System.Windows.Forms.Label()
        Me.Label2_4 = New System.Windows.Forms.Label()
        Me.Label3_3 = New System.Windows.Forms.Label()
        Me.Label2_3 = New System.Windows.Forms.Label()
        Me.Label2_1 = New System.Windows.Forms.Label()
        Me.Line1_15 = New System.Windows.Forms.Label()
        Me.Line1_14 = New System.Windows.Forms.Label()
        Me.Line1_9 = New System.Windows.Forms.Label()
        Me.Line3_3 = New System.Windows.Forms.Label()
        Me.Line4_0 = New System.Windows.Forms.Label()
        Me.Line1_5 = New System.Windows.Forms.Label()
        Me.Line1_4 = New System.Windows.Forms.Label()
        Me.Line1_3 = New System.Windows.Forms.Label()
        Me.Line3_1 = New System.Windows.Forms.Label()
        Me.Line1_2 = New System.Windows.Forms.Label()
        Me.Line4_1 = New System.Windows.Forms.Label()
        Me.Line1_8 = New System.Windows.Forms.Label()
        Me.Line1_7 = New System.Windows.Forms.Label()
        Me.Line1_6 = New System.Windows.Forms.Label()
        Me.Line3_2 = New System.Windows.Forms.Label()
        Me.Line4_2 = New System.Windows.Forms.Label()
        Me.Line1_13 = New System.Windows.Forms.Label()
        Me.Line1_12 = New System.Windows.Forms.Label()
        Me.Line1_11 = New System.Windows.Forms.Label()
        Me.Line3_0 = New System.Windows.Forms.Label()
        Me.Line1_10 = New System.Windows.Forms.Label()
        Me.Line2_1 = New System.Windows.Forms.Label()
        Me.Line6_1 = New System.Windows.Forms.Label()
        Me.Line6_3 = New System.Windows.Forms.Label()
        Me.Line6_4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        '_Text1_5
        '
        Me._Text1_5.AcceptsReturn = True
        Me._Text1_5.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_5.Location = New System.Drawing.Point(248, 51)
        Me._Text1_5.Margin = New System.Windows.Forms.Padding(4)
        Me._Text1_5.Name = "_Text1_5"
        Me._Text1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_5.Size = New System.Drawing.Size(43, 22)
        Me._Text1_5.TabIndex = 25
        '
        '_Text1_0
        '
        Me._Text1_0.AcceptsReturn = True
        Me._Text1_0.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_0.Location = New System.Drawing.Point(128, 50)
        Me._Text1_0.Margin = New System.Windows.Forms.Padding(4)
        Me._Text1_0.Name = "_Text1_0"
        Me._Text1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_0.Size = New System.Drawing.Size(43, 22)
        Me._Text1_0.TabIndex = 24
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.Line2_4)
        Me.Frame2.Controls.Add(Me.Line5_8)
        Me.Frame2.Controls.Add(Me.Line5_7)
        Me.Frame2.Controls.Add(Me.Line5_6)
        Me.Frame2.Controls.Add(Me.Line5_5)
        Me.Frame2.Controls.Add(Me.Line2_3)
        Me.Frame2.Controls.Add(Me.Line6_2)
        Me.Frame2.Controls.Add(Me.Line6_0)
        Me.Frame2.Controls.Add(Me.Label5_0)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label5_1)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(96, 10)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(4)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(296, 51)
        Me.Frame2.TabIndex = 18
        Me.Frame2.TabStop = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Blue
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(172, 24)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(5, 10)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Label10"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Blue
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(158, 24)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(5, 10)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Label9"
        '
        'Line2_4
        '
        Me.Line2_4.BackColor = System.Drawing.Color.Blue
        Me.Line2_4.Location = New System.Drawing.Point(162, 30)
        Me.Line2_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line2_4.Name = "Line2_4"
        Me.Line2_4.Size = New System.Drawing.Size(13, 1)
        Me.Line2_4.TabIndex = 0
        '
        'Line5_8
        '
        Me.Line5_8.BackColor = System.Drawing.Color.Blue
        Me.Line5_8.Location = New System.Drawing.Point(176, 12)
        Me.Line5_8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line5_8.Name = "Line5_8"
        Me.Line5_8.Size = New System.Drawing.Size(1, 29)
        Me.Line5_8.TabIndex = 2
        '
        'Line5_7
        '
        Me.Line5_7.BackColor = System.Drawing.Color.Blue
        Me.Line5_7.Location = New System.Drawing.Point(159, 14)
        Me.Line5_7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line5_7.Name = "Line5_7"
        Me.Line5_7.Size = New System.Drawing.Size(1, 29)
        Me.Line5_7.TabIndex = 3
        '
        'Line5_6
        '
        Me.Line5_6.BackColor = System.Drawing.Color.Blue
        Me.Line5_6.Location = New System.Drawing.Point(43, 14)
        Me.Line5_6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line5_6.Name = "Line5_6"
        Me.Line5_6.Size = New System.Drawing.Size(1, 29)
        Me.Line5_6.TabIndex = 4
        '
        'Line5_5
        '
        Me.Line5_5.BackColor = System.Drawing.Color.Blue
        Me.Line5_5.Location = New System.Drawing.Point(64, 14)
        Me.Line5_5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line5_5.Name = "Line5_5"
        Me.Line5_5.Size = New System.Drawing.Size(1, 29)
        Me.Line5_5.TabIndex = 5
        '
        'Line2_3
        '
        Me.Line2_3.BackColor = System.Drawing.Color.Blue
        Me.Line2_3.Location = New System.Drawing.Point(43, 30)
        Me.Line2_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line2_3.Name = "Line2_3"
        Me.Line2_3.Size = New System.Drawing.Size(21, 1)
        Me.Line2_3.TabIndex = 6
        '
        'Line6_2
        '
        Me.Line6_2.BackColor = System.Drawing.Color.Blue
        Me.Line6_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line6_2.ForeColor = System.Drawing.Color.Black
        Me.Line6_2.Location = New System.Drawing.Point(59, 25)
        Me.Line6_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line6_2.Name = "Line6_2"
        Me.Line6_2.Size = New System.Drawing.Size(5, 10)
        Me.Line6_2.TabIndex = 7
        Me.Line6_2.Text = "_Line6_15"
        '
        'Line6_0
        '
        Me.Line6_0.BackColor = System.Drawing.Color.Blue
        Me.Line6_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line6_0.ForeColor = System.Drawing.Color.Black
        Me.Line6_0.Location = New System.Drawing.Point(43, 25)
        Me.Line6_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line6_0.Name = "Line6_0"
        Me.Line6_0.Size = New System.Drawing.Size(5, 10)
        Me.Line6_0.TabIndex = 9
        Me.Line6_0.Text = "_Line6_13"
        '
        'Label5_0
        '
        Me.Label5_0.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5_0.Font = New System.Drawing.Font("メイリオ", 10.0!)
        Me.Label5_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_0.Location = New System.Drawing.Point(64, 20)
        Me.Label5_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5_0.Name = "Label5_0"
        Me.Label5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5_0.Size = New System.Drawing.Size(90, 21)
        Me.Label5_0.TabIndex = 20
        Me.Label5_0.Text = "山田 太郎"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(21, 20)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(23, 21)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "12"
        '
        'Label5_1
        '
        Me.Label5_1.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5_1.Font = New System.Drawing.Font("メイリオ", 10.0!)
        Me.Label5_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_1.Location = New System.Drawing.Point(149, 16)
        Me.Label5_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5_1.Name = "Label5_1"
        Me.Label5_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5_1.Size = New System.Drawing.Size(128, 27)
        Me.Label5_1.TabIndex = 21
        Me.Label5_1.Text = "(　青 春 学　)"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(11, 90)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(4)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(65, 31)
        Me.Frame1.TabIndex = 17
        Me.Frame1.TabStop = False
        '
        'CmdCancel
        '
        Me.CmdCancel.BackColor = System.Drawing.SystemColors.Menu
        Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCancel.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancel.Location = New System.Drawing.Point(256, 250)
        Me.CmdCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCancel.Size = New System.Drawing.Size(108, 40)
        Me.CmdCancel.TabIndex = 12
        Me.CmdCancel.Text = "元に戻す"
        Me.CmdCancel.UseVisualStyleBackColor = False
        '
        '_Text1_2
        '
        Me._Text1_2.AcceptsReturn = True
        Me._Text1_2.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_2.Location = New System.Drawing.Point(84, 130)
        Me._Text1_2.Margin = New System.Windows.Forms.Padding(4)
        Me._Text1_2.Name = "_Text1_2"
        Me._Text1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_2.Size = New System.Drawing.Size(43, 22)
        Me._Text1_2.TabIndex = 10
        '
        '_Text1_4
        '
        Me._Text1_4.AcceptsReturn = True
        Me._Text1_4.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_4.Location = New System.Drawing.Point(107, 240)
        Me._Text1_4.Margin = New System.Windows.Forms.Padding(4)
        Me._Text1_4.Name = "_Text1_4"
        Me._Text1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_4.Size = New System.Drawing.Size(43, 22)
        Me._Text1_4.TabIndex = 7
        '
        '_Text1_3
        '
        Me._Text1_3.AcceptsReturn = True
        Me._Text1_3.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_3.Location = New System.Drawing.Point(419, 120)
        Me._Text1_3.Margin = New System.Windows.Forms.Padding(4)
        Me._Text1_3.Name = "_Text1_3"
        Me._Text1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_3.Size = New System.Drawing.Size(43, 22)
        Me._Text1_3.TabIndex = 4
        '
        '_Text1_1
        '
        Me._Text1_1.AcceptsReturn = True
        Me._Text1_1.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_1.Location = New System.Drawing.Point(251, 120)
        Me._Text1_1.Margin = New System.Windows.Forms.Padding(4)
        Me._Text1_1.Name = "_Text1_1"
        Me._Text1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_1.Size = New System.Drawing.Size(43, 22)
        Me._Text1_1.TabIndex = 1
        '
        'CmdOK
        '
        Me.CmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOK.Location = New System.Drawing.Point(373, 250)
        Me.CmdOK.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOK.Size = New System.Drawing.Size(119, 40)
        Me.CmdOK.TabIndex = 0
        Me.CmdOK.Text = "OK"
        Me.CmdOK.UseVisualStyleBackColor = False
        '
        'Label1_5
        '
        Me.Label1_5.BackColor = System.Drawing.Color.Transparent
        Me.Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1_5.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_5.Location = New System.Drawing.Point(291, 60)
        Me.Label1_5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1_5.Name = "Label1_5"
        Me.Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1_5.Size = New System.Drawing.Size(53, 21)
        Me.Label1_5.TabIndex = 26
        Me.Label1_5.Text = "mm"
        '
        'Label1_0
        '
        Me.Label1_0.BackColor = System.Drawing.Color.Transparent
        Me.Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1_0.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_0.Location = New System.Drawing.Point(171, 60)
        Me.Label1_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1_0.Size = New System.Drawing.Size(54, 21)
        Me.Label1_0.TabIndex = 23
        Me.Label1_0.Text = "mm"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(43, 10)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(55, 21)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "名前欄"
        '
        'Line8
        '
        Me.Line8.BackColor = System.Drawing.Color.DarkGray
        Me.Line8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line8.ForeColor = System.Drawing.Color.DarkGray
        Me.Line8.Location = New System.Drawing.Point(43, 50)
        Me.Line8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line8.Name = "Line8"
        Me.Line8.Size = New System.Drawing.Size(53, 1)
        Me.Line8.TabIndex = 27
        Me.Line8.Text = "Line8"
        '
        'Line6_5
        '
        Me.Line6_5.BackColor = System.Drawing.Color.Blue
        Me.Line6_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line6_5.ForeColor = System.Drawing.Color.Black
        Me.Line6_5.Location = New System.Drawing.Point(245, 175)
        Me.Line6_5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line6_5.Name = "Line6_5"
        Me.Line6_5.Size = New System.Drawing.Size(5, 10)
        Me.Line6_5.TabIndex = 29
        Me.Line6_5.Text = "_Line6_10"
        '
        'Line6_6
        '
        Me.Line6_6.BackColor = System.Drawing.Color.Blue
        Me.Line6_6.Location = New System.Drawing.Point(128, 230)
        Me.Line6_6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line6_6.Name = "Line6_6"
        Me.Line6_6.Size = New System.Drawing.Size(5, 5)
        Me.Line6_6.TabIndex = 36
        '
        'Line6_7
        '
        Me.Line6_7.BackColor = System.Drawing.Color.Blue
        Me.Line6_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line6_7.ForeColor = System.Drawing.Color.Black
        Me.Line6_7.Location = New System.Drawing.Point(295, 175)
        Me.Line6_7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line6_7.Name = "Line6_7"
        Me.Line6_7.Size = New System.Drawing.Size(5, 10)
        Me.Line6_7.TabIndex = 34
        Me.Line6_7.Text = "_Line6_7"
        '
        'Line6_8
        '
        Me.Line6_8.BackColor = System.Drawing.Color.Blue
        Me.Line6_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line6_8.ForeColor = System.Drawing.Color.Black
        Me.Line6_8.Location = New System.Drawing.Point(145, 225)
        Me.Line6_8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line6_8.Name = "Line6_8"
        Me.Line6_8.Size = New System.Drawing.Size(5, 10)
        Me.Line6_8.TabIndex = 30
        Me.Line6_8.Text = "_Line6_9"
        '
        'Line7_2
        '
        Me.Line7_2.BackColor = System.Drawing.Color.Blue
        Me.Line7_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line7_2.ForeColor = System.Drawing.Color.Black
        Me.Line7_2.Location = New System.Drawing.Point(128, 225)
        Me.Line7_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line7_2.Name = "Line7_2"
        Me.Line7_2.Size = New System.Drawing.Size(5, 10)
        Me.Line7_2.TabIndex = 35
        Me.Line7_2.Text = "_Line7_2"
        '
        'Line2_2
        '
        Me.Line2_2.BackColor = System.Drawing.Color.Blue
        Me.Line2_2.Location = New System.Drawing.Point(245, 180)
        Me.Line2_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line2_2.Name = "Line2_2"
        Me.Line2_2.Size = New System.Drawing.Size(53, 1)
        Me.Line2_2.TabIndex = 37
        '
        'Line7_0
        '
        Me.Line7_0.BackColor = System.Drawing.Color.Blue
        Me.Line7_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line7_0.ForeColor = System.Drawing.Color.Black
        Me.Line7_0.Location = New System.Drawing.Point(85, 165)
        Me.Line7_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line7_0.Name = "Line7_0"
        Me.Line7_0.Size = New System.Drawing.Size(5, 10)
        Me.Line7_0.TabIndex = 45
        Me.Line7_0.Text = "_Line7_0"
        '
        'Line2_0
        '
        Me.Line2_0.BackColor = System.Drawing.Color.Blue
        Me.Line2_0.Location = New System.Drawing.Point(85, 170)
        Me.Line2_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line2_0.Name = "Line2_0"
        Me.Line2_0.Size = New System.Drawing.Size(43, 1)
        Me.Line2_0.TabIndex = 47
        '
        'Line5_4
        '
        Me.Line5_4.BackColor = System.Drawing.Color.Blue
        Me.Line5_4.Location = New System.Drawing.Point(85, 151)
        Me.Line5_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line5_4.Name = "Line5_4"
        Me.Line5_4.Size = New System.Drawing.Size(1, 50)
        Me.Line5_4.TabIndex = 48
        '
        'Line5_3
        '
        Me.Line5_3.BackColor = System.Drawing.Color.Blue
        Me.Line5_3.Location = New System.Drawing.Point(149, 210)
        Me.Line5_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line5_3.Name = "Line5_3"
        Me.Line5_3.Size = New System.Drawing.Size(1, 60)
        Me.Line5_3.TabIndex = 49
        '
        'Label1_3
        '
        Me.Label1_3.BackColor = System.Drawing.Color.Transparent
        Me.Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1_3.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_3.Location = New System.Drawing.Point(461, 130)
        Me.Label1_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1_3.Size = New System.Drawing.Size(54, 25)
        Me.Label1_3.TabIndex = 16
        Me.Label1_3.Text = "mm"
        '
        'Label1_1
        '
        Me.Label1_1.BackColor = System.Drawing.Color.Transparent
        Me.Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1_1.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_1.Location = New System.Drawing.Point(300, 130)
        Me.Label1_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1_1.Size = New System.Drawing.Size(44, 25)
        Me.Label1_1.TabIndex = 15
        Me.Label1_1.Text = "mm"
        '
        'Label1_2
        '
        Me.Label1_2.BackColor = System.Drawing.Color.Transparent
        Me.Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1_2.Font = New System.Drawing.Font("メイリオ", 7.8!)
        Me.Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_2.Location = New System.Drawing.Point(128, 140)
        Me.Label1_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1_2.Size = New System.Drawing.Size(45, 25)
        Me.Label1_2.TabIndex = 14
        Me.Label1_2.Text = "mm"
        '
        'Label1_4
        '
        Me.Label1_4.BackColor = System.Drawing.Color.Transparent
        Me.Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1_4.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_4.Location = New System.Drawing.Point(149, 250)
        Me.Label1_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1_4.Name = "Label1_4"
        Me.Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1_4.Size = New System.Drawing.Size(55, 20)
        Me.Label1_4.TabIndex = 13
        Me.Label1_4.Text = "mm"
        '
        'Line5_2
        '
        Me.Line5_2.BackColor = System.Drawing.Color.Blue
        Me.Line5_2.Location = New System.Drawing.Point(448, 130)
        Me.Line5_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line5_2.Name = "Line5_2"
        Me.Line5_2.Size = New System.Drawing.Size(1, 60)
        Me.Line5_2.TabIndex = 50
        '
        'Line5_1
        '
        Me.Line5_1.BackColor = System.Drawing.Color.Blue
        Me.Line5_1.Location = New System.Drawing.Point(299, 90)
        Me.Line5_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line5_1.Name = "Line5_1"
        Me.Line5_1.Size = New System.Drawing.Size(1, 150)
        Me.Line5_1.TabIndex = 51
        '
        'Line5_0
        '
        Me.Line5_0.BackColor = System.Drawing.Color.Blue
        Me.Line5_0.Location = New System.Drawing.Point(245, 90)
        Me.Line5_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line5_0.Name = "Line5_0"
        Me.Line5_0.Size = New System.Drawing.Size(1, 150)
        Me.Line5_0.TabIndex = 52
        '
        'Label3_2
        '
        Me.Label3_2.BackColor = System.Drawing.Color.Transparent
        Me.Label3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3_2.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label3_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3_2.Location = New System.Drawing.Point(21, 180)
        Me.Label3_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3_2.Name = "Label3_2"
        Me.Label3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3_2.Size = New System.Drawing.Size(76, 21)
        Me.Label3_2.TabIndex = 11
        Me.Label3_2.Text = "挿入単語"
        '
        'Label2_2
        '
        Me.Label2_2.BackColor = System.Drawing.Color.Transparent
        Me.Label2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2_2.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label2_2.ForeColor = System.Drawing.Color.Red
        Me.Label2_2.Location = New System.Drawing.Point(31, 160)
        Me.Label2_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2_2.Name = "Label2_2"
        Me.Label2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2_2.Size = New System.Drawing.Size(55, 30)
        Me.Label2_2.TabIndex = 9
        Me.Label2_2.Text = "14:00"
        '
        'Label3_4
        '
        Me.Label3_4.BackColor = System.Drawing.SystemColors.Control
        Me.Label3_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3_4.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label3_4.ForeColor = System.Drawing.Color.Black
        Me.Label3_4.Location = New System.Drawing.Point(72, 241)
        Me.Label3_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3_4.Name = "Label3_4"
        Me.Label3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3_4.Size = New System.Drawing.Size(38, 22)
        Me.Label3_4.TabIndex = 8
        Me.Label3_4.Text = "得点"
        Me.Label3_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2_4
        '
        Me.Label2_4.BackColor = System.Drawing.Color.Transparent
        Me.Label2_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2_4.ForeColor = System.Drawing.Color.Red
        Me.Label2_4.Location = New System.Drawing.Point(149, 210)
        Me.Label2_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2_4.Name = "Label2_4"
        Me.Label2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2_4.Size = New System.Drawing.Size(23, 31)
        Me.Label2_4.TabIndex = 6
        Me.Label2_4.Text = "3"
        '
        'Label3_3
        '
        Me.Label3_3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3_3.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label3_3.ForeColor = System.Drawing.Color.Black
        Me.Label3_3.Location = New System.Drawing.Point(448, 180)
        Me.Label3_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3_3.Name = "Label3_3"
        Me.Label3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3_3.Size = New System.Drawing.Size(80, 66)
        Me.Label3_3.TabIndex = 5
        Me.Label3_3.Text = "試合順番 進行予定 結果詳細"
        '
        'Label2_3
        '
        Me.Label2_3.BackColor = System.Drawing.Color.Transparent
        Me.Label2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2_3.ForeColor = System.Drawing.Color.Red
        Me.Label2_3.Location = New System.Drawing.Point(448, 150)
        Me.Label2_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2_3.Name = "Label2_3"
        Me.Label2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2_3.Size = New System.Drawing.Size(44, 41)
        Me.Label2_3.TabIndex = 2
        Me.Label2_3.Text = "Ａ1"
        '
        'Label2_1
        '
        Me.Label2_1.BackColor = System.Drawing.SystemColors.Control
        Me.Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2_1.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label2_1.ForeColor = System.Drawing.Color.Black
        Me.Label2_1.Location = New System.Drawing.Point(212, 148)
        Me.Label2_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2_1.Name = "Label2_1"
        Me.Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2_1.Size = New System.Drawing.Size(129, 21)
        Me.Label2_1.TabIndex = 3
        Me.Label2_1.Text = "ブロック間の隙間"
        '
        'Line1_15
        '
        Me.Line1_15.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1_15.Location = New System.Drawing.Point(128, 170)
        Me.Line1_15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line1_15.Name = "Line1_15"
        Me.Line1_15.Size = New System.Drawing.Size(21, 2)
        Me.Line1_15.TabIndex = 53
        '
        'Line1_14
        '
        Me.Line1_14.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1_14.Location = New System.Drawing.Point(75, 230)
        Me.Line1_14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line1_14.Name = "Line1_14"
        Me.Line1_14.Size = New System.Drawing.Size(53, 2)
        Me.Line1_14.TabIndex = 54
        '
        'Line1_9
        '
        Me.Line1_9.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1_9.Location = New System.Drawing.Point(75, 110)
        Me.Line1_9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line1_9.Name = "Line1_9"
        Me.Line1_9.Size = New System.Drawing.Size(53, 2)
        Me.Line1_9.TabIndex = 55
        '
        'Line3_3
        '
        Me.Line3_3.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line3_3.Location = New System.Drawing.Point(128, 110)
        Me.Line3_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line3_3.Name = "Line3_3"
        Me.Line3_3.Size = New System.Drawing.Size(2, 120)
        Me.Line3_3.TabIndex = 56
        '
        'Line4_0
        '
        Me.Line4_0.BackColor = System.Drawing.Color.Red
        Me.Line4_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line4_0.ForeColor = System.Drawing.Color.Black
        Me.Line4_0.Location = New System.Drawing.Point(11, 90)
        Me.Line4_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line4_0.Name = "Line4_0"
        Me.Line4_0.Size = New System.Drawing.Size(1, 1)
        Me.Line4_0.TabIndex = 57
        Me.Line4_0.Text = "_Line4_3"
        '
        'Line1_5
        '
        Me.Line1_5.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1_5.Location = New System.Drawing.Point(171, 170)
        Me.Line1_5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line1_5.Name = "Line1_5"
        Me.Line1_5.Size = New System.Drawing.Size(21, 2)
        Me.Line1_5.TabIndex = 58
        '
        'Line1_4
        '
        Me.Line1_4.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1_4.Location = New System.Drawing.Point(192, 230)
        Me.Line1_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line1_4.Name = "Line1_4"
        Me.Line1_4.Size = New System.Drawing.Size(53, 2)
        Me.Line1_4.TabIndex = 59
        '
        'Line1_3
        '
        Me.Line1_3.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1_3.Location = New System.Drawing.Point(299, 110)
        Me.Line1_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line1_3.Name = "Line1_3"
        Me.Line1_3.Size = New System.Drawing.Size(53, 2)
        Me.Line1_3.TabIndex = 60
        '
        'Line3_1
        '
        Me.Line3_1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line3_1.Location = New System.Drawing.Point(192, 110)
        Me.Line3_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line3_1.Name = "Line3_1"
        Me.Line3_1.Size = New System.Drawing.Size(2, 120)
        Me.Line3_1.TabIndex = 61
        '
        'Line1_2
        '
        Me.Line1_2.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1_2.Location = New System.Drawing.Point(107, 110)
        Me.Line1_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line1_2.Name = "Line1_2"
        Me.Line1_2.Size = New System.Drawing.Size(11, 1)
        Me.Line1_2.TabIndex = 62
        '
        'Line4_1
        '
        Me.Line4_1.BackColor = System.Drawing.Color.Red
        Me.Line4_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line4_1.ForeColor = System.Drawing.Color.Black
        Me.Line4_1.Location = New System.Drawing.Point(181, 150)
        Me.Line4_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line4_1.Name = "Line4_1"
        Me.Line4_1.Size = New System.Drawing.Size(1, 1)
        Me.Line4_1.TabIndex = 63
        Me.Line4_1.Text = "_Line4_1"
        '
        'Line1_8
        '
        Me.Line1_8.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1_8.Location = New System.Drawing.Point(352, 170)
        Me.Line1_8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line1_8.Name = "Line1_8"
        Me.Line1_8.Size = New System.Drawing.Size(21, 2)
        Me.Line1_8.TabIndex = 64
        '
        'Line1_7
        '
        Me.Line1_7.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1_7.Location = New System.Drawing.Point(299, 230)
        Me.Line1_7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line1_7.Name = "Line1_7"
        Me.Line1_7.Size = New System.Drawing.Size(53, 2)
        Me.Line1_7.TabIndex = 65
        '
        'Line1_6
        '
        Me.Line1_6.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1_6.Location = New System.Drawing.Point(192, 110)
        Me.Line1_6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line1_6.Name = "Line1_6"
        Me.Line1_6.Size = New System.Drawing.Size(53, 2)
        Me.Line1_6.TabIndex = 66
        '
        'Line3_2
        '
        Me.Line3_2.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line3_2.Location = New System.Drawing.Point(352, 110)
        Me.Line3_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line3_2.Name = "Line3_2"
        Me.Line3_2.Size = New System.Drawing.Size(2, 120)
        Me.Line3_2.TabIndex = 67
        '
        'Line4_2
        '
        Me.Line4_2.BackColor = System.Drawing.Color.Red
        Me.Line4_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line4_2.ForeColor = System.Drawing.Color.Black
        Me.Line4_2.Location = New System.Drawing.Point(203, 150)
        Me.Line4_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line4_2.Name = "Line4_2"
        Me.Line4_2.Size = New System.Drawing.Size(1, 1)
        Me.Line4_2.TabIndex = 68
        Me.Line4_2.Text = "_Line4_2"
        '
        'Line1_13
        '
        Me.Line1_13.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1_13.Location = New System.Drawing.Point(395, 170)
        Me.Line1_13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line1_13.Name = "Line1_13"
        Me.Line1_13.Size = New System.Drawing.Size(21, 2)
        Me.Line1_13.TabIndex = 69
        '
        'Line1_12
        '
        Me.Line1_12.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1_12.Location = New System.Drawing.Point(416, 230)
        Me.Line1_12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line1_12.Name = "Line1_12"
        Me.Line1_12.Size = New System.Drawing.Size(53, 2)
        Me.Line1_12.TabIndex = 70
        '
        'Line1_11
        '
        Me.Line1_11.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1_11.Location = New System.Drawing.Point(416, 110)
        Me.Line1_11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line1_11.Name = "Line1_11"
        Me.Line1_11.Size = New System.Drawing.Size(53, 2)
        Me.Line1_11.TabIndex = 71
        '
        'Line3_0
        '
        Me.Line3_0.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line3_0.Location = New System.Drawing.Point(416, 110)
        Me.Line3_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line3_0.Name = "Line3_0"
        Me.Line3_0.Size = New System.Drawing.Size(2, 120)
        Me.Line3_0.TabIndex = 72
        '
        'Line1_10
        '
        Me.Line1_10.BackColor = System.Drawing.Color.Red
        Me.Line1_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line1_10.ForeColor = System.Drawing.Color.Black
        Me.Line1_10.Location = New System.Drawing.Point(245, 110)
        Me.Line1_10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line1_10.Name = "Line1_10"
        Me.Line1_10.Size = New System.Drawing.Size(1, 1)
        Me.Line1_10.TabIndex = 73
        Me.Line1_10.Text = "_Line1_10"
        '
        'Line2_1
        '
        Me.Line2_1.BackColor = System.Drawing.Color.Blue
        Me.Line2_1.Location = New System.Drawing.Point(416, 160)
        Me.Line2_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line2_1.Name = "Line2_1"
        Me.Line2_1.Size = New System.Drawing.Size(32, 1)
        Me.Line2_1.TabIndex = 42
        '
        'Line6_1
        '
        Me.Line6_1.BackColor = System.Drawing.Color.Blue
        Me.Line6_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line6_1.ForeColor = System.Drawing.Color.Black
        Me.Line6_1.Location = New System.Drawing.Point(124, 165)
        Me.Line6_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line6_1.Name = "Line6_1"
        Me.Line6_1.Size = New System.Drawing.Size(5, 10)
        Me.Line6_1.TabIndex = 44
        Me.Line6_1.Text = "_Line6_1"
        '
        'Line6_3
        '
        Me.Line6_3.BackColor = System.Drawing.Color.Blue
        Me.Line6_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line6_3.ForeColor = System.Drawing.Color.Black
        Me.Line6_3.Location = New System.Drawing.Point(416, 155)
        Me.Line6_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line6_3.Name = "Line6_3"
        Me.Line6_3.Size = New System.Drawing.Size(5, 10)
        Me.Line6_3.TabIndex = 41
        Me.Line6_3.Text = "_Line6_3"
        '
        'Line6_4
        '
        Me.Line6_4.BackColor = System.Drawing.Color.Blue
        Me.Line6_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line6_4.ForeColor = System.Drawing.Color.Black
        Me.Line6_4.Location = New System.Drawing.Point(444, 155)
        Me.Line6_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Line6_4.Name = "Line6_4"
        Me.Line6_4.Size = New System.Drawing.Size(5, 10)
        Me.Line6_4.TabIndex = 39
        Me.Line6_4.Text = "_Line6_4"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(125, 230)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 1)
        Me.Label7.TabIndex = 74
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.DarkGray
        Me.Label8.ForeColor = System.Drawing.Color.DarkGray
        Me.Label8.Location = New System.Drawing.Point(43, 51)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(1, 49)
        Me.Label8.TabIndex = 75
        Me.Label8.Text = "Label8"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(72, 40)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(22, 21)
        Me.Label11.TabIndex = 76
        Me.Label11.Text = "→"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FormW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(528, 306)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Line5_1)
        Me.Controls.Add(Me.Label1_5)
        Me.Controls.Add(Me._Text1_5)
        Me.Controls.Add(Me._Text1_0)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Line5_0)
        Me.Controls.Add(Me.Label3_2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Line3_3)
        Me.Controls.Add(Me._Text1_2)
        Me.Controls.Add(Me.Line5_4)
        Me.Controls.Add(Me.Label2_2)
        Me.Controls.Add(Me.Label2_1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me._Text1_4)
        Me.Controls.Add(Me._Text1_3)
        Me.Controls.Add(Me._Text1_1)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.Label1_0)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Line8)
        Me.Controls.Add(Me.Line6_5)
        Me.Controls.Add(Me.Line6_8)
        Me.Controls.Add(Me.Line6_7)
        Me.Controls.Add(Me.Line7_2)
        Me.Controls.Add(Me.Line6_6)
        Me.Controls.Add(Me.Line2_2)
        Me.Controls.Add(Me.Line6_4)
        Me.Controls.Add(Me.Line6_3)
        Me.Controls.Add(Me.Line2_1)
        Me.Controls.Add(Me.Line6_1)
        Me.Controls.Add(Me.Line7_0)
        Me.Controls.Add(Me.Line2_0)
        Me.Controls.Add(Me.Line5_3)
        Me.Controls.Add(Me.Label1_3)
        Me.Controls.Add(Me.Label1_1)
        Me.Controls.Add(Me.Label1_2)
        Me.Controls.Add(Me.Label1_4)
        Me.Controls.Add(Me.Line5_2)
        Me.Controls.Add(Me.Label3_4)
        Me.Controls.Add(Me.Label2_4)
        Me.Controls.Add(Me.Label3_3)
        Me.Controls.Add(Me.Label2_3)
        Me.Controls.Add(Me.Line1_15)
        Me.Controls.Add(Me.Line1_14)
        Me.Controls.Add(Me.Line1_9)
        Me.Controls.Add(Me.Line4_0)
        Me.Controls.Add(Me.Line1_5)
        Me.Controls.Add(Me.Line1_4)
        Me.Controls.Add(Me.Line1_3)
        Me.Controls.Add(Me.Line3_1)
        Me.Controls.Add(Me.Line1_2)
        Me.Controls.Add(Me.Line4_1)
        Me.Controls.Add(Me.Line1_8)
        Me.Controls.Add(Me.Line1_7)
        Me.Controls.Add(Me.Line1_6)
        Me.Controls.Add(Me.Line3_2)
        Me.Controls.Add(Me.Line4_2)
        Me.Controls.Add(Me.Line1_13)
        Me.Controls.Add(Me.Line1_12)
        Me.Controls.Add(Me.Line1_11)
        Me.Controls.Add(Me.Line3_0)
        Me.Controls.Add(Me.Line1_10)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormW"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "位置(隙間)調整"
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
