<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FormU
#Region "Windows フォーム デザイナーで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents ChkView2 As System.Windows.Forms.CheckBox
	Public WithEvents ChkView3 As System.Windows.Forms.CheckBox
	Public WithEvents ChkView1 As System.Windows.Forms.CheckBox
	Public WithEvents CmdDelete As System.Windows.Forms.Button
	Public WithEvents CmdUndo As System.Windows.Forms.Button
    Public WithEvents TxtFight1 As System.Windows.Forms.TextBox
    Public WithEvents Txtymd As System.Windows.Forms.TextBox
    Public WithEvents TxtFight2 As System.Windows.Forms.TextBox
    Public WithEvents CmdTimeSet As System.Windows.Forms.Button
    Public WithEvents TxtInterval As System.Windows.Forms.TextBox
    Public WithEvents TxtStart As System.Windows.Forms.TextBox
    Public WithEvents TxtEnd As System.Windows.Forms.TextBox
    Public WithEvents RTxtTime As System.Windows.Forms.RichTextBox
    Public WithEvents Label1_0 As System.Windows.Forms.Label
    Public WithEvents Label1_1 As System.Windows.Forms.Label
    Public WithEvents Label1_2 As System.Windows.Forms.Label
    Public WithEvents Label1_3 As System.Windows.Forms.Label
    Public WithEvents Label1_4 As System.Windows.Forms.Label
    Public WithEvents Label2_0 As System.Windows.Forms.Label
    Public WithEvents Label2_1 As System.Windows.Forms.Label
    Public WithEvents Label3_1 As System.Windows.Forms.Label
    Public WithEvents Label4_1 As System.Windows.Forms.Label
    Public WithEvents Label5_0 As System.Windows.Forms.Label
    Public WithEvents Label5_1 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents TxtFuka As System.Windows.Forms.TextBox
    Public WithEvents TxtPCnt As System.Windows.Forms.TextBox
    Public WithEvents RTxtPlace As System.Windows.Forms.RichTextBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents CmdOK As System.Windows.Forms.Button
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormU))
        Me.CmdDelete = New System.Windows.Forms.Button()
        Me.CmdUndo = New System.Windows.Forms.Button()
        Me.ChkView2 = New System.Windows.Forms.CheckBox()
        Me.ChkView3 = New System.Windows.Forms.CheckBox()
        Me.ChkView1 = New System.Windows.Forms.CheckBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.TxtFight1 = New System.Windows.Forms.TextBox()
        Me.Txtymd = New System.Windows.Forms.TextBox()
        Me.TxtFight2 = New System.Windows.Forms.TextBox()
        Me.CmdTimeSet = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.TxtEnd = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtStart = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtInterval = New System.Windows.Forms.TextBox()
        Me.RTxtTime = New System.Windows.Forms.RichTextBox()
        Me.Label5_1 = New System.Windows.Forms.Label()
        Me.Label2_0 = New System.Windows.Forms.Label()
        Me.Label1_1 = New System.Windows.Forms.Label()
        Me.Label1_0 = New System.Windows.Forms.Label()
        Me.Label1_4 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtPCnt = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtFuka = New System.Windows.Forms.TextBox()
        Me.RTxtPlace = New System.Windows.Forms.RichTextBox()
        Me.Label1_3 = New System.Windows.Forms.Label()
        Me.Label5_0 = New System.Windows.Forms.Label()
        Me.Label1_2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3_1 = New System.Windows.Forms.Label()
        Me.Label4_1 = New System.Windows.Forms.Label()
        Me.Label2_1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.ChkView4 = New System.Windows.Forms.CheckBox()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdDelete
        '
        Me.CmdDelete.BackColor = System.Drawing.Color.Silver
        Me.CmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDelete.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDelete.Image = CType(resources.GetObject("CmdDelete.Image"), System.Drawing.Image)
        Me.CmdDelete.Location = New System.Drawing.Point(401, 11)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDelete.Size = New System.Drawing.Size(41, 24)
        Me.CmdDelete.TabIndex = 31
        Me.CmdDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdDelete.UseVisualStyleBackColor = False
        '
        'CmdUndo
        '
        Me.CmdUndo.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.CmdUndo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdUndo.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdUndo.Image = CType(resources.GetObject("CmdUndo.Image"), System.Drawing.Image)
        Me.CmdUndo.Location = New System.Drawing.Point(328, 8)
        Me.CmdUndo.Name = "CmdUndo"
        Me.CmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdUndo.Size = New System.Drawing.Size(41, 24)
        Me.CmdUndo.TabIndex = 30
        Me.CmdUndo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdUndo.UseVisualStyleBackColor = False
        Me.CmdUndo.Visible = False
        '
        'ChkView2
        '
        Me.ChkView2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ChkView2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkView2.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.ChkView2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkView2.Location = New System.Drawing.Point(20, 514)
        Me.ChkView2.Name = "ChkView2"
        Me.ChkView2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkView2.Size = New System.Drawing.Size(193, 24)
        Me.ChkView2.TabIndex = 33
        Me.ChkView2.Text = "試合時刻を表示する"
        Me.ChkView2.UseVisualStyleBackColor = False
        '
        'ChkView3
        '
        Me.ChkView3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ChkView3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkView3.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.ChkView3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkView3.Location = New System.Drawing.Point(20, 538)
        Me.ChkView3.Name = "ChkView3"
        Me.ChkView3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkView3.Size = New System.Drawing.Size(241, 24)
        Me.ChkView3.TabIndex = 32
        Me.ChkView3.Text = "日付分割用の罫線を表示する"
        Me.ChkView3.UseVisualStyleBackColor = False
        '
        'ChkView1
        '
        Me.ChkView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ChkView1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkView1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.ChkView1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkView1.Location = New System.Drawing.Point(20, 490)
        Me.ChkView1.Name = "ChkView1"
        Me.ChkView1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkView1.Size = New System.Drawing.Size(193, 24)
        Me.ChkView1.TabIndex = 27
        Me.ChkView1.Text = "試合場所を表示する"
        Me.ChkView1.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.CmdUndo)
        Me.Frame3.Controls.Add(Me.TxtFight1)
        Me.Frame3.Controls.Add(Me.Txtymd)
        Me.Frame3.Controls.Add(Me.TxtFight2)
        Me.Frame3.Controls.Add(Me.CmdTimeSet)
        Me.Frame3.Controls.Add(Me.Frame2)
        Me.Frame3.Controls.Add(Me.Frame1)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Controls.Add(Me.Label3_1)
        Me.Frame3.Controls.Add(Me.Label4_1)
        Me.Frame3.Controls.Add(Me.Label2_1)
        Me.Frame3.Controls.Add(Me.Label16)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 0)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(466, 484)
        Me.Frame3.TabIndex = 1
        Me.Frame3.TabStop = False
        '
        'TxtFight1
        '
        Me.TxtFight1.AcceptsReturn = True
        Me.TxtFight1.BackColor = System.Drawing.SystemColors.Window
        Me.TxtFight1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFight1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtFight1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFight1.Location = New System.Drawing.Point(190, 27)
        Me.TxtFight1.Name = "TxtFight1"
        Me.TxtFight1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFight1.ShortcutsEnabled = False
        Me.TxtFight1.Size = New System.Drawing.Size(37, 30)
        Me.TxtFight1.TabIndex = 22
        Me.TxtFight1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Txtymd
        '
        Me.Txtymd.AcceptsReturn = True
        Me.Txtymd.BackColor = System.Drawing.SystemColors.Window
        Me.Txtymd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txtymd.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txtymd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txtymd.Location = New System.Drawing.Point(65, 27)
        Me.Txtymd.MaxLength = 0
        Me.Txtymd.Name = "Txtymd"
        Me.Txtymd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txtymd.ShortcutsEnabled = False
        Me.Txtymd.Size = New System.Drawing.Size(118, 30)
        Me.Txtymd.TabIndex = 21
        Me.Txtymd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtFight2
        '
        Me.TxtFight2.AcceptsReturn = True
        Me.TxtFight2.BackColor = System.Drawing.SystemColors.Window
        Me.TxtFight2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFight2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtFight2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFight2.Location = New System.Drawing.Point(262, 27)
        Me.TxtFight2.Name = "TxtFight2"
        Me.TxtFight2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFight2.ShortcutsEnabled = False
        Me.TxtFight2.Size = New System.Drawing.Size(37, 30)
        Me.TxtFight2.TabIndex = 20
        Me.TxtFight2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmdTimeSet
        '
        Me.CmdTimeSet.BackColor = System.Drawing.Color.Silver
        Me.CmdTimeSet.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdTimeSet.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdTimeSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdTimeSet.Location = New System.Drawing.Point(262, 448)
        Me.CmdTimeSet.Name = "CmdTimeSet"
        Me.CmdTimeSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdTimeSet.Size = New System.Drawing.Size(174, 36)
        Me.CmdTimeSet.TabIndex = 19
        Me.CmdTimeSet.Text = "場所・時間追加"
        Me.CmdTimeSet.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Frame2.Controls.Add(Me.TxtEnd)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.TxtStart)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.TxtInterval)
        Me.Frame2.Controls.Add(Me.RTxtTime)
        Me.Frame2.Controls.Add(Me.Label5_1)
        Me.Frame2.Controls.Add(Me.Label2_0)
        Me.Frame2.Controls.Add(Me.Label1_1)
        Me.Frame2.Controls.Add(Me.Label1_0)
        Me.Frame2.Controls.Add(Me.Label1_4)
        Me.Frame2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(4, 273)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(462, 169)
        Me.Frame2.TabIndex = 10
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "試合開始時間"
        '
        'TxtEnd
        '
        Me.TxtEnd.AcceptsReturn = True
        Me.TxtEnd.BackColor = System.Drawing.SystemColors.Window
        Me.TxtEnd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEnd.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtEnd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEnd.Location = New System.Drawing.Point(96, 76)
        Me.TxtEnd.MaxLength = 0
        Me.TxtEnd.Name = "TxtEnd"
        Me.TxtEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEnd.ShortcutsEnabled = False
        Me.TxtEnd.Size = New System.Drawing.Size(83, 30)
        Me.TxtEnd.TabIndex = 11
        Me.TxtEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(96, 107)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(57, 25)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "省略可"
        '
        'TxtStart
        '
        Me.TxtStart.AcceptsReturn = True
        Me.TxtStart.BackColor = System.Drawing.SystemColors.Window
        Me.TxtStart.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtStart.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtStart.Location = New System.Drawing.Point(96, 40)
        Me.TxtStart.MaxLength = 0
        Me.TxtStart.Name = "TxtStart"
        Me.TxtStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtStart.ShortcutsEnabled = False
        Me.TxtStart.Size = New System.Drawing.Size(83, 30)
        Me.TxtStart.TabIndex = 12
        Me.TxtStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(26, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(84, 25)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "(hh:mm)"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(26, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(84, 25)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "(hh:mm)"
        '
        'TxtInterval
        '
        Me.TxtInterval.AcceptsReturn = True
        Me.TxtInterval.BackColor = System.Drawing.SystemColors.Window
        Me.TxtInterval.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInterval.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtInterval.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInterval.Location = New System.Drawing.Point(96, 138)
        Me.TxtInterval.MaxLength = 0
        Me.TxtInterval.Name = "TxtInterval"
        Me.TxtInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInterval.ShortcutsEnabled = False
        Me.TxtInterval.Size = New System.Drawing.Size(44, 30)
        Me.TxtInterval.TabIndex = 13
        Me.TxtInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RTxtTime
        '
        Me.RTxtTime.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.RTxtTime.Location = New System.Drawing.Point(211, 35)
        Me.RTxtTime.Name = "RTxtTime"
        Me.RTxtTime.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RTxtTime.Size = New System.Drawing.Size(244, 129)
        Me.RTxtTime.TabIndex = 14
        Me.RTxtTime.Text = ""
        '
        'Label5_1
        '
        Me.Label5_1.BackColor = System.Drawing.Color.Transparent
        Me.Label5_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label5_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_1.Location = New System.Drawing.Point(207, 12)
        Me.Label5_1.Name = "Label5_1"
        Me.Label5_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5_1.Size = New System.Drawing.Size(213, 23)
        Me.Label5_1.TabIndex = 29
        Me.Label5_1.Text = "試合時間は直接修正できます。"
        Me.Label5_1.Visible = False
        '
        'Label2_0
        '
        Me.Label2_0.BackColor = System.Drawing.Color.Transparent
        Me.Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2_0.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2_0.Location = New System.Drawing.Point(144, 141)
        Me.Label2_0.Name = "Label2_0"
        Me.Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2_0.Size = New System.Drawing.Size(24, 25)
        Me.Label2_0.TabIndex = 18
        Me.Label2_0.Text = "分"
        '
        'Label1_1
        '
        Me.Label1_1.BackColor = System.Drawing.Color.Transparent
        Me.Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_1.Location = New System.Drawing.Point(16, 141)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1_1.Size = New System.Drawing.Size(110, 25)
        Me.Label1_1.TabIndex = 17
        Me.Label1_1.Text = "※試合間隔"
        '
        'Label1_0
        '
        Me.Label1_0.BackColor = System.Drawing.Color.Transparent
        Me.Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1_0.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_0.Location = New System.Drawing.Point(23, 35)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1_0.Size = New System.Drawing.Size(87, 25)
        Me.Label1_0.TabIndex = 16
        Me.Label1_0.Text = "※開　始　　(hh:mm)"
        '
        'Label1_4
        '
        Me.Label1_4.BackColor = System.Drawing.Color.Transparent
        Me.Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1_4.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_4.Location = New System.Drawing.Point(16, 80)
        Me.Label1_4.Name = "Label1_4"
        Me.Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1_4.Size = New System.Drawing.Size(84, 25)
        Me.Label1_4.TabIndex = 15
        Me.Label1_4.Text = "　最　終　　(hh:mm)"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Frame1.Controls.Add(Me.CmdDelete)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me.TxtPCnt)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.TxtFuka)
        Me.Frame1.Controls.Add(Me.RTxtPlace)
        Me.Frame1.Controls.Add(Me.Label1_3)
        Me.Frame1.Controls.Add(Me.Label5_0)
        Me.Frame1.Controls.Add(Me.Label1_2)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(4, 84)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(462, 198)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "試合場所"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(45, 165)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(87, 22)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "・・・・・"
        '
        'TxtPCnt
        '
        Me.TxtPCnt.AcceptsReturn = True
        Me.TxtPCnt.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPCnt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPCnt.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtPCnt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPCnt.Location = New System.Drawing.Point(134, 23)
        Me.TxtPCnt.MaxLength = 0
        Me.TxtPCnt.Name = "TxtPCnt"
        Me.TxtPCnt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPCnt.ShortcutsEnabled = False
        Me.TxtPCnt.Size = New System.Drawing.Size(49, 30)
        Me.TxtPCnt.TabIndex = 3
        Me.TxtPCnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(56, 147)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(99, 22)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "第3会場　　　　　　　　　　・・・・・"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(56, 127)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(99, 22)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "第2会場"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(56, 105)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(99, 22)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "第1会場"
        '
        'TxtFuka
        '
        Me.TxtFuka.AcceptsReturn = True
        Me.TxtFuka.BackColor = System.Drawing.SystemColors.Window
        Me.TxtFuka.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFuka.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtFuka.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFuka.Location = New System.Drawing.Point(100, 56)
        Me.TxtFuka.MaxLength = 0
        Me.TxtFuka.Name = "TxtFuka"
        Me.TxtFuka.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFuka.ShortcutsEnabled = False
        Me.TxtFuka.Size = New System.Drawing.Size(83, 30)
        Me.TxtFuka.TabIndex = 4
        Me.TxtFuka.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RTxtPlace
        '
        Me.RTxtPlace.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.RTxtPlace.Location = New System.Drawing.Point(213, 54)
        Me.RTxtPlace.Name = "RTxtPlace"
        Me.RTxtPlace.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RTxtPlace.Size = New System.Drawing.Size(242, 129)
        Me.RTxtPlace.TabIndex = 5
        Me.RTxtPlace.Text = ""
        '
        'Label1_3
        '
        Me.Label1_3.BackColor = System.Drawing.Color.Transparent
        Me.Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1_3.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_3.Location = New System.Drawing.Point(15, 56)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1_3.Size = New System.Drawing.Size(87, 24)
        Me.Label1_3.TabIndex = 9
        Me.Label1_3.Text = "付加文字"
        Me.Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5_0
        '
        Me.Label5_0.BackColor = System.Drawing.Color.Transparent
        Me.Label5_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5_0.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label5_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_0.Location = New System.Drawing.Point(209, 29)
        Me.Label5_0.Name = "Label5_0"
        Me.Label5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5_0.Size = New System.Drawing.Size(186, 37)
        Me.Label5_0.TabIndex = 8
        Me.Label5_0.Text = "試合場所は直接修正できます。"
        Me.Label5_0.Visible = False
        '
        'Label1_2
        '
        Me.Label1_2.BackColor = System.Drawing.Color.Transparent
        Me.Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1_2.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_2.Location = New System.Drawing.Point(30, 31)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1_2.Size = New System.Drawing.Size(125, 25)
        Me.Label1_2.TabIndex = 7
        Me.Label1_2.Text = "場所数(ｺｰﾄ数) "
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(27, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(165, 31)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "「第*会場」とすると　　　　　　　　第1コート　　　　　　　　　　　第2コート　　　　　　　　　　　第3コート　　　　　　　　　　　　・・・・・"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(296, 456)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(105, 1)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "Label9"
        '
        'Label3_1
        '
        Me.Label3_1.BackColor = System.Drawing.Color.Transparent
        Me.Label3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3_1.Location = New System.Drawing.Point(233, 29)
        Me.Label3_1.Name = "Label3_1"
        Me.Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3_1.Size = New System.Drawing.Size(17, 17)
        Me.Label3_1.TabIndex = 25
        Me.Label3_1.Text = "～"
        '
        'Label4_1
        '
        Me.Label4_1.BackColor = System.Drawing.Color.Transparent
        Me.Label4_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label4_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4_1.Location = New System.Drawing.Point(81, 9)
        Me.Label4_1.Name = "Label4_1"
        Me.Label4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4_1.Size = New System.Drawing.Size(93, 22)
        Me.Label4_1.TabIndex = 24
        Me.Label4_1.Text = "※試合日付"
        Me.Label4_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2_1
        '
        Me.Label2_1.BackColor = System.Drawing.Color.Transparent
        Me.Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2_1.Location = New System.Drawing.Point(214, 9)
        Me.Label2_1.Name = "Label2_1"
        Me.Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2_1.Size = New System.Drawing.Size(64, 22)
        Me.Label2_1.TabIndex = 23
        Me.Label2_1.Text = "※回戦"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(83, 60)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(216, 32)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "日付が異なれば、複数登録可能"
        '
        'CmdOK
        '
        Me.CmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOK.Enabled = False
        Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOK.Location = New System.Drawing.Point(315, 530)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOK.Size = New System.Drawing.Size(129, 40)
        Me.CmdOK.TabIndex = 0
        Me.CmdOK.Text = "OK"
        Me.CmdOK.UseVisualStyleBackColor = False
        '
        'ChkView4
        '
        Me.ChkView4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ChkView4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkView4.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.ChkView4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkView4.Location = New System.Drawing.Point(20, 562)
        Me.ChkView4.Name = "ChkView4"
        Me.ChkView4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkView4.Size = New System.Drawing.Size(266, 24)
        Me.ChkView4.TabIndex = 34
        Me.ChkView4.Text = "試合場所と試合時間は改行する"
        Me.ChkView4.UseVisualStyleBackColor = False
        '
        'FormU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(479, 595)
        Me.Controls.Add(Me.ChkView4)
        Me.Controls.Add(Me.ChkView2)
        Me.Controls.Add(Me.ChkView3)
        Me.Controls.Add(Me.ChkView1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.CmdOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormU"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "試合進行予定"
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents ChkView4 As System.Windows.Forms.CheckBox
#End Region 
End Class
