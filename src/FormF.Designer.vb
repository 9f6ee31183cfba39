<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormF
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form は Dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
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
	Public WithEvents RTextBox1 As System.Windows.Forms.RichTextBox
	Public WithEvents CmdFont As System.Windows.Forms.Button
	Public WithEvents GroupBox0 As System.Windows.Forms.GroupBox
	Public WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
	Public WithEvents _SoroeOpt_3 As System.Windows.Forms.RadioButton
	Public WithEvents _SoroeOpt_4 As System.Windows.Forms.RadioButton
	Public WithEvents _SoroeOpt_2 As System.Windows.Forms.RadioButton
	Public WithEvents _SoroeOpt_1 As System.Windows.Forms.RadioButton
	Public WithEvents _SoroeOpt_0 As System.Windows.Forms.RadioButton
	Public WithEvents _SoroeOpt_5 As System.Windows.Forms.RadioButton
	Public WithEvents ファイルFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Public WithEvents _Opt縦横_2 As System.Windows.Forms.RadioButton
	Public WithEvents _Opt縦横_1 As System.Windows.Forms.RadioButton
	Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Public WithEvents _Opt位置_0 As System.Windows.Forms.RadioButton
	Public WithEvents _Opt位置_2 As System.Windows.Forms.RadioButton
	Public WithEvents _Opt位置_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Opt位置_3 As System.Windows.Forms.RadioButton
	Public WithEvents TxtX As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents TxtY As System.Windows.Forms.TextBox
	Public WithEvents Cmb文字間 As System.Windows.Forms.ComboBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents _Label6_0 As System.Windows.Forms.Label
	Public WithEvents _Label6_1 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Cmb行間 As System.Windows.Forms.ComboBox
	Public WithEvents CmdOK As System.Windows.Forms.Button
	Public WithEvents コメントを開く As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents コメントを保存 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents CommonDialogOpen As System.Windows.Forms.OpenFileDialog
	Public WithEvents CommonDialogSave As System.Windows.Forms.SaveFileDialog
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormF))
        Me.RTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.CmdFont = New System.Windows.Forms.Button()
        Me.GroupBox0 = New System.Windows.Forms.GroupBox()
        Me._SoroeOpt_5 = New System.Windows.Forms.RadioButton()
        Me._SoroeOpt_3 = New System.Windows.Forms.RadioButton()
        Me._SoroeOpt_2 = New System.Windows.Forms.RadioButton()
        Me._SoroeOpt_1 = New System.Windows.Forms.RadioButton()
        Me._SoroeOpt_0 = New System.Windows.Forms.RadioButton()
        Me._SoroeOpt_4 = New System.Windows.Forms.RadioButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.コメントを開く = New System.Windows.Forms.ToolStripMenuItem()
        Me.コメントを保存 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._Opt縦横_2 = New System.Windows.Forms.RadioButton()
        Me._Opt縦横_1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me._Opt位置_0 = New System.Windows.Forms.RadioButton()
        Me._Opt位置_2 = New System.Windows.Forms.RadioButton()
        Me._Opt位置_1 = New System.Windows.Forms.RadioButton()
        Me._Opt位置_3 = New System.Windows.Forms.RadioButton()
        Me.TxtX = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtY = New System.Windows.Forms.TextBox()
        Me.Cmb文字間 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._Label6_0 = New System.Windows.Forms.Label()
        Me._Label6_1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Cmb行間 = New System.Windows.Forms.ComboBox()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.CommonDialogOpen = New System.Windows.Forms.OpenFileDialog()
        Me.CommonDialogSave = New System.Windows.Forms.SaveFileDialog()
        Me.CmdDel = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ListFight = New System.Windows.Forms.ComboBox()
        Me.TxtWaku = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox0.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'RTextBox1
        '
        Me.RTextBox1.Location = New System.Drawing.Point(12, 82)
        Me.RTextBox1.Name = "RTextBox1"
        Me.RTextBox1.Size = New System.Drawing.Size(774, 314)
        Me.RTextBox1.TabIndex = 0
        Me.RTextBox1.Text = ""
        '
        'CmdFont
        '
        Me.CmdFont.Image = CType(resources.GetObject("CmdFont.Image"), System.Drawing.Image)
        Me.CmdFont.Location = New System.Drawing.Point(2, 31)
        Me.CmdFont.Name = "CmdFont"
        Me.CmdFont.Size = New System.Drawing.Size(44, 45)
        Me.CmdFont.TabIndex = 1
        Me.CmdFont.UseVisualStyleBackColor = True
        '
        'GroupBox0
        '
        Me.GroupBox0.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox0.Controls.Add(Me._SoroeOpt_5)
        Me.GroupBox0.Controls.Add(Me._SoroeOpt_3)
        Me.GroupBox0.Controls.Add(Me._SoroeOpt_2)
        Me.GroupBox0.Controls.Add(Me._SoroeOpt_1)
        Me.GroupBox0.Controls.Add(Me._SoroeOpt_0)
        Me.GroupBox0.Controls.Add(Me._SoroeOpt_4)
        Me.GroupBox0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox0.Location = New System.Drawing.Point(47, 28)
        Me.GroupBox0.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox0.Name = "GroupBox0"
        Me.GroupBox0.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox0.Size = New System.Drawing.Size(216, 53)
        Me.GroupBox0.TabIndex = 2
        Me.GroupBox0.TabStop = False
        '
        '_SoroeOpt_5
        '
        Me._SoroeOpt_5.AutoSize = True
        Me._SoroeOpt_5.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me._SoroeOpt_5.Location = New System.Drawing.Point(12, 26)
        Me._SoroeOpt_5.Name = "_SoroeOpt_5"
        Me._SoroeOpt_5.Size = New System.Drawing.Size(59, 25)
        Me._SoroeOpt_5.TabIndex = 5
        Me._SoroeOpt_5.TabStop = True
        Me._SoroeOpt_5.Text = "右詰"
        Me._SoroeOpt_5.UseVisualStyleBackColor = True
        '
        '_SoroeOpt_3
        '
        Me._SoroeOpt_3.AutoSize = True
        Me._SoroeOpt_3.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me._SoroeOpt_3.Location = New System.Drawing.Point(12, 4)
        Me._SoroeOpt_3.Name = "_SoroeOpt_3"
        Me._SoroeOpt_3.Size = New System.Drawing.Size(59, 25)
        Me._SoroeOpt_3.TabIndex = 0
        Me._SoroeOpt_3.TabStop = True
        Me._SoroeOpt_3.Text = "均等"
        Me._SoroeOpt_3.UseVisualStyleBackColor = True
        '
        '_SoroeOpt_2
        '
        Me._SoroeOpt_2.AutoSize = True
        Me._SoroeOpt_2.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me._SoroeOpt_2.Location = New System.Drawing.Point(76, 26)
        Me._SoroeOpt_2.Name = "_SoroeOpt_2"
        Me._SoroeOpt_2.Size = New System.Drawing.Size(59, 25)
        Me._SoroeOpt_2.TabIndex = 3
        Me._SoroeOpt_2.TabStop = True
        Me._SoroeOpt_2.Text = "内側"
        Me._SoroeOpt_2.UseVisualStyleBackColor = True
        '
        '_SoroeOpt_1
        '
        Me._SoroeOpt_1.AutoSize = True
        Me._SoroeOpt_1.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me._SoroeOpt_1.Location = New System.Drawing.Point(149, 4)
        Me._SoroeOpt_1.Name = "_SoroeOpt_1"
        Me._SoroeOpt_1.Size = New System.Drawing.Size(59, 25)
        Me._SoroeOpt_1.TabIndex = 2
        Me._SoroeOpt_1.TabStop = True
        Me._SoroeOpt_1.Text = "中央"
        Me._SoroeOpt_1.UseVisualStyleBackColor = True
        '
        '_SoroeOpt_0
        '
        Me._SoroeOpt_0.AutoSize = True
        Me._SoroeOpt_0.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me._SoroeOpt_0.Location = New System.Drawing.Point(76, 4)
        Me._SoroeOpt_0.Name = "_SoroeOpt_0"
        Me._SoroeOpt_0.Size = New System.Drawing.Size(59, 25)
        Me._SoroeOpt_0.TabIndex = 1
        Me._SoroeOpt_0.TabStop = True
        Me._SoroeOpt_0.Text = "左詰"
        Me._SoroeOpt_0.UseVisualStyleBackColor = True
        '
        '_SoroeOpt_4
        '
        Me._SoroeOpt_4.AutoSize = True
        Me._SoroeOpt_4.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me._SoroeOpt_4.Location = New System.Drawing.Point(149, 26)
        Me._SoroeOpt_4.Name = "_SoroeOpt_4"
        Me._SoroeOpt_4.Size = New System.Drawing.Size(59, 25)
        Me._SoroeOpt_4.TabIndex = 4
        Me._SoroeOpt_4.TabStop = True
        Me._SoroeOpt_4.Text = "外側"
        Me._SoroeOpt_4.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルFToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(800, 28)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コメントを開く, Me.コメントを保存})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Size = New System.Drawing.Size(82, 24)
        Me.ファイルFToolStripMenuItem.Text = "ファイル(F)"
        '
        'コメントを開く
        '
        Me.コメントを開く.Name = "コメントを開く"
        Me.コメントを開く.Size = New System.Drawing.Size(193, 26)
        Me.コメントを開く.Text = "コメントを開く(&O)"
        '
        'コメントを保存
        '
        Me.コメントを保存.Name = "コメントを保存"
        Me.コメントを保存.Size = New System.Drawing.Size(193, 26)
        Me.コメントを保存.Text = "コメントを保存(&S)"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me._Opt縦横_2)
        Me.GroupBox1.Controls.Add(Me._Opt縦横_1)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(273, 28)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Size = New System.Drawing.Size(164, 48)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        '_Opt縦横_2
        '
        Me._Opt縦横_2.AutoSize = True
        Me._Opt縦横_2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Opt縦横_2.Location = New System.Drawing.Point(93, 13)
        Me._Opt縦横_2.Name = "_Opt縦横_2"
        Me._Opt縦横_2.Size = New System.Drawing.Size(61, 27)
        Me._Opt縦横_2.TabIndex = 1
        Me._Opt縦横_2.TabStop = True
        Me._Opt縦横_2.Text = "縦書"
        Me._Opt縦横_2.UseVisualStyleBackColor = True
        '
        '_Opt縦横_1
        '
        Me._Opt縦横_1.AutoSize = True
        Me._Opt縦横_1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Opt縦横_1.Location = New System.Drawing.Point(12, 13)
        Me._Opt縦横_1.Name = "_Opt縦横_1"
        Me._Opt縦横_1.Size = New System.Drawing.Size(61, 27)
        Me._Opt縦横_1.TabIndex = 0
        Me._Opt縦横_1.TabStop = True
        Me._Opt縦横_1.Text = "横書"
        Me._Opt縦横_1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me._Opt位置_0)
        Me.GroupBox2.Controls.Add(Me._Opt位置_2)
        Me.GroupBox2.Controls.Add(Me._Opt位置_1)
        Me.GroupBox2.Controls.Add(Me._Opt位置_3)
        Me.GroupBox2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(449, 28)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.Size = New System.Drawing.Size(288, 48)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "枠上のコメント挿入場所"
        '
        '_Opt位置_0
        '
        Me._Opt位置_0.AutoSize = True
        Me._Opt位置_0.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Opt位置_0.Location = New System.Drawing.Point(10, 18)
        Me._Opt位置_0.Name = "_Opt位置_0"
        Me._Opt位置_0.Size = New System.Drawing.Size(91, 27)
        Me._Opt位置_0.TabIndex = 5
        Me._Opt位置_0.TabStop = True
        Me._Opt位置_0.Text = "指定なし"
        Me._Opt位置_0.UseVisualStyleBackColor = True
        '
        '_Opt位置_2
        '
        Me._Opt位置_2.AutoSize = True
        Me._Opt位置_2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Opt位置_2.Location = New System.Drawing.Point(163, 18)
        Me._Opt位置_2.Name = "_Opt位置_2"
        Me._Opt位置_2.Size = New System.Drawing.Size(61, 27)
        Me._Opt位置_2.TabIndex = 4
        Me._Opt位置_2.TabStop = True
        Me._Opt位置_2.Text = "中央"
        Me._Opt位置_2.UseVisualStyleBackColor = True
        '
        '_Opt位置_1
        '
        Me._Opt位置_1.AutoSize = True
        Me._Opt位置_1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Opt位置_1.Location = New System.Drawing.Point(110, 18)
        Me._Opt位置_1.Name = "_Opt位置_1"
        Me._Opt位置_1.Size = New System.Drawing.Size(46, 27)
        Me._Opt位置_1.TabIndex = 3
        Me._Opt位置_1.TabStop = True
        Me._Opt位置_1.Text = "左"
        Me._Opt位置_1.UseVisualStyleBackColor = True
        '
        '_Opt位置_3
        '
        Me._Opt位置_3.AutoSize = True
        Me._Opt位置_3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Opt位置_3.Location = New System.Drawing.Point(230, 18)
        Me._Opt位置_3.Name = "_Opt位置_3"
        Me._Opt位置_3.Size = New System.Drawing.Size(46, 27)
        Me._Opt位置_3.TabIndex = 2
        Me._Opt位置_3.TabStop = True
        Me._Opt位置_3.Text = "右"
        Me._Opt位置_3.UseVisualStyleBackColor = True
        '
        'TxtX
        '
        Me.TxtX.Location = New System.Drawing.Point(211, 402)
        Me.TxtX.Name = "TxtX"
        Me.TxtX.Size = New System.Drawing.Size(67, 22)
        Me.TxtX.TabIndex = 8
        Me.TxtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(165, 401)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 23)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "X座標"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(281, 402)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 23)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "mm"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(281, 431)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 23)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "mm"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(165, 430)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 23)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Y座標"
        '
        'TxtY
        '
        Me.TxtY.Location = New System.Drawing.Point(211, 432)
        Me.TxtY.Name = "TxtY"
        Me.TxtY.Size = New System.Drawing.Size(67, 22)
        Me.TxtY.TabIndex = 11
        Me.TxtY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Cmb文字間
        '
        Me.Cmb文字間.FormattingEnabled = True
        Me.Cmb文字間.Location = New System.Drawing.Point(382, 422)
        Me.Cmb文字間.Name = "Cmb文字間"
        Me.Cmb文字間.Size = New System.Drawing.Size(77, 23)
        Me.Cmb文字間.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(328, 422)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 23)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "文字間:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(462, 422)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 23)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "％"
        '
        '_Label6_0
        '
        Me._Label6_0.AutoSize = True
        Me._Label6_0.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label6_0.Location = New System.Drawing.Point(389, 399)
        Me._Label6_0.Margin = New System.Windows.Forms.Padding(0)
        Me._Label6_0.Name = "_Label6_0"
        Me._Label6_0.Size = New System.Drawing.Size(70, 23)
        Me._Label6_0.TabIndex = 17
        Me._Label6_0.Text = "文字幅の"
        '
        '_Label6_1
        '
        Me._Label6_1.AutoSize = True
        Me._Label6_1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label6_1.Location = New System.Drawing.Point(557, 399)
        Me._Label6_1.Margin = New System.Windows.Forms.Padding(0)
        Me._Label6_1.Name = "_Label6_1"
        Me._Label6_1.Size = New System.Drawing.Size(70, 23)
        Me._Label6_1.TabIndex = 21
        Me._Label6_1.Text = "文字高の"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(630, 422)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 23)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "％"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(511, 422)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 23)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "行間:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Cmb行間
        '
        Me.Cmb行間.FormattingEnabled = True
        Me.Cmb行間.Location = New System.Drawing.Point(550, 422)
        Me.Cmb行間.Name = "Cmb行間"
        Me.Cmb行間.Size = New System.Drawing.Size(77, 23)
        Me.Cmb行間.TabIndex = 18
        '
        'CmdOK
        '
        Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdOK.Location = New System.Drawing.Point(693, 399)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.Size = New System.Drawing.Size(92, 44)
        Me.CmdOK.TabIndex = 22
        Me.CmdOK.Text = "O K"
        Me.CmdOK.UseVisualStyleBackColor = True
        '
        'CommonDialogOpen
        '
        Me.CommonDialogOpen.Title = "ファイルを開く"
        '
        'CommonDialogSave
        '
        Me.CommonDialogSave.Title = "ファイルに保存する"
        '
        'CmdDel
        '
        Me.CmdDel.Image = My.Resources.Resources.delete
        Me.CmdDel.Location = New System.Drawing.Point(740, 32)
        Me.CmdDel.Name = "CmdDel"
        Me.CmdDel.Size = New System.Drawing.Size(45, 44)
        Me.CmdDel.TabIndex = 23
        Me.CmdDel.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.ListFight)
        Me.GroupBox3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(449, 33)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox3.Size = New System.Drawing.Size(288, 48)
        Me.GroupBox3.TabIndex = 24
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "回戦"
        '
        'ListFight
        '
        Me.ListFight.BackColor = System.Drawing.SystemColors.Window
        Me.ListFight.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListFight.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.ListFight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListFight.Location = New System.Drawing.Point(53, 13)
        Me.ListFight.Margin = New System.Windows.Forms.Padding(4)
        Me.ListFight.Name = "ListFight"
        Me.ListFight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListFight.Size = New System.Drawing.Size(192, 31)
        Me.ListFight.TabIndex = 5
        Me.ListFight.TabStop = False
        '
        'TxtWaku
        '
        Me.TxtWaku.Location = New System.Drawing.Point(95, 421)
        Me.TxtWaku.Name = "TxtWaku"
        Me.TxtWaku.Size = New System.Drawing.Size(47, 22)
        Me.TxtWaku.TabIndex = 25
        Me.TxtWaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 420)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 23)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "関連枠番号 "
        '
        'FormF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 463)
        Me.Controls.Add(Me.TxtWaku)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.CmdDel)
        Me.Controls.Add(Me.TxtX)
        Me.Controls.Add(Me.Cmb行間)
        Me.Controls.Add(Me.Cmb文字間)
        Me.Controls.Add(Me.TxtY)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me._Label6_1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me._Label6_0)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CmdFont)
        Me.Controls.Add(Me.RTextBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox0)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormF"
        Me.Text = "コメント挿入"
        Me.GroupBox0.ResumeLayout(False)
        Me.GroupBox0.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents CmdDel As System.Windows.Forms.Button
	Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Public WithEvents ListFight As System.Windows.Forms.ComboBox
	Public WithEvents TxtWaku As System.Windows.Forms.TextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
#End Region
End Class
