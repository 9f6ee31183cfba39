<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormR
#Region "Windows フォーム デザイナーで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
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
	Public WithEvents CmdFileSelect As System.Windows.Forms.Button
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents Statusbar As System.Windows.Forms.StatusBar
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents _Cmddel_1 As System.Windows.Forms.Button
	Public WithEvents _Cmddel_2 As System.Windows.Forms.Button
	Public WithEvents _Cmddel_3 As System.Windows.Forms.Button
	Public WithEvents _Cmddel_4 As System.Windows.Forms.Button
	Public WithEvents _Cmddel_5 As System.Windows.Forms.Button
	Public WithEvents _Cmddel_6 As System.Windows.Forms.Button
	Public WithEvents NoImp As System.Windows.Forms.TextBox
	Public WithEvents Label1_1 As System.Windows.Forms.Label
	Public WithEvents Label1_0 As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents NextCheck As System.Windows.Forms.CheckBox
	Public WithEvents OK As System.Windows.Forms.Button
	Public WithEvents Label2_5 As System.Windows.Forms.Label
	Public WithEvents Label2_0 As System.Windows.Forms.Label
	Public WithEvents Label2_1 As System.Windows.Forms.Label
	Public WithEvents Label2_3 As System.Windows.Forms.Label
	Public WithEvents Label2_2 As System.Windows.Forms.Label
	Public WithEvents Label2_4 As System.Windows.Forms.Label
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5_0 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.Panel
	Public WithEvents Label3 As System.Windows.Forms.Label
	'*************************************************************************************************
	'注意 : 次のプロシージャは、Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないで下さい。
	'*************************************************************************************************
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormR))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._Cmddel_6 = New System.Windows.Forms.Button()
        Me._Cmddel_5 = New System.Windows.Forms.Button()
        Me._Cmddel_4 = New System.Windows.Forms.Button()
        Me._Cmddel_2 = New System.Windows.Forms.Button()
        Me._Cmddel_1 = New System.Windows.Forms.Button()
        Me._Cmddel_3 = New System.Windows.Forms.Button()
        Me.CmdFileSelect = New System.Windows.Forms.Button()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.Frame2 = New System.Windows.Forms.Panel()
        Me.MGyo = New System.Windows.Forms.TextBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.NoImp = New System.Windows.Forms.TextBox()
        Me.Label1_1 = New System.Windows.Forms.Label()
        Me.Label1_0 = New System.Windows.Forms.Label()
        Me.DataGrid1 = New System.Windows.Forms.DataGridView()
        Me._TxtIX_1 = New System.Windows.Forms.TextBox()
        Me._TxtIX_6 = New System.Windows.Forms.TextBox()
        Me._TxtIX_5 = New System.Windows.Forms.TextBox()
        Me._TxtIX_4 = New System.Windows.Forms.TextBox()
        Me._TxtIX_3 = New System.Windows.Forms.TextBox()
        Me._TxtIX_2 = New System.Windows.Forms.TextBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.NextCheck = New System.Windows.Forms.CheckBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.Label2_5 = New System.Windows.Forms.Label()
        Me.Label2_0 = New System.Windows.Forms.Label()
        Me.Label2_1 = New System.Windows.Forms.Label()
        Me.Label2_3 = New System.Windows.Forms.Label()
        Me.Label2_2 = New System.Windows.Forms.Label()
        Me.Label2_4 = New System.Windows.Forms.Label()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5_0 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Frame2.SuspendLayout()
        Me.Frame4.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Cmddel_6
        '
        Me._Cmddel_6.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me._Cmddel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Cmddel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Cmddel_6.Image = CType(resources.GetObject("_Cmddel_6.Image"), System.Drawing.Image)
        Me._Cmddel_6.Location = New System.Drawing.Point(457, 284)
        Me._Cmddel_6.Margin = New System.Windows.Forms.Padding(1)
        Me._Cmddel_6.Name = "_Cmddel_6"
        Me._Cmddel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Cmddel_6.Size = New System.Drawing.Size(24, 22)
        Me._Cmddel_6.TabIndex = 31
        Me._Cmddel_6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._Cmddel_6, "ｲﾝﾎﾟｰﾄしない場合はｸﾘｯｸ")
        Me._Cmddel_6.UseVisualStyleBackColor = False
        '
        '_Cmddel_5
        '
        Me._Cmddel_5.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me._Cmddel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Cmddel_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Cmddel_5.Image = CType(resources.GetObject("_Cmddel_5.Image"), System.Drawing.Image)
        Me._Cmddel_5.Location = New System.Drawing.Point(368, 284)
        Me._Cmddel_5.Margin = New System.Windows.Forms.Padding(1)
        Me._Cmddel_5.Name = "_Cmddel_5"
        Me._Cmddel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Cmddel_5.Size = New System.Drawing.Size(24, 22)
        Me._Cmddel_5.TabIndex = 27
        Me._Cmddel_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._Cmddel_5, "ｲﾝﾎﾟｰﾄしない場合はｸﾘｯｸ")
        Me._Cmddel_5.UseVisualStyleBackColor = False
        '
        '_Cmddel_4
        '
        Me._Cmddel_4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me._Cmddel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Cmddel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Cmddel_4.Image = CType(resources.GetObject("_Cmddel_4.Image"), System.Drawing.Image)
        Me._Cmddel_4.Location = New System.Drawing.Point(279, 284)
        Me._Cmddel_4.Margin = New System.Windows.Forms.Padding(1)
        Me._Cmddel_4.Name = "_Cmddel_4"
        Me._Cmddel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Cmddel_4.Size = New System.Drawing.Size(24, 22)
        Me._Cmddel_4.TabIndex = 26
        Me._Cmddel_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._Cmddel_4, "ｲﾝﾎﾟｰﾄしない場合はｸﾘｯｸ")
        Me._Cmddel_4.UseVisualStyleBackColor = False
        '
        '_Cmddel_2
        '
        Me._Cmddel_2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me._Cmddel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Cmddel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Cmddel_2.Image = CType(resources.GetObject("_Cmddel_2.Image"), System.Drawing.Image)
        Me._Cmddel_2.Location = New System.Drawing.Point(101, 284)
        Me._Cmddel_2.Margin = New System.Windows.Forms.Padding(1)
        Me._Cmddel_2.Name = "_Cmddel_2"
        Me._Cmddel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Cmddel_2.Size = New System.Drawing.Size(24, 22)
        Me._Cmddel_2.TabIndex = 23
        Me._Cmddel_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._Cmddel_2, "ｲﾝﾎﾟｰﾄしない場合はｸﾘｯｸ")
        Me._Cmddel_2.UseVisualStyleBackColor = False
        '
        '_Cmddel_1
        '
        Me._Cmddel_1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me._Cmddel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Cmddel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Cmddel_1.Image = CType(resources.GetObject("_Cmddel_1.Image"), System.Drawing.Image)
        Me._Cmddel_1.Location = New System.Drawing.Point(23, 284)
        Me._Cmddel_1.Margin = New System.Windows.Forms.Padding(1)
        Me._Cmddel_1.Name = "_Cmddel_1"
        Me._Cmddel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Cmddel_1.Size = New System.Drawing.Size(24, 22)
        Me._Cmddel_1.TabIndex = 22
        Me._Cmddel_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._Cmddel_1, "ｲﾝﾎﾟｰﾄしない場合はｸﾘｯｸ")
        Me._Cmddel_1.UseVisualStyleBackColor = False
        '
        '_Cmddel_3
        '
        Me._Cmddel_3.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me._Cmddel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Cmddel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Cmddel_3.Image = CType(resources.GetObject("_Cmddel_3.Image"), System.Drawing.Image)
        Me._Cmddel_3.Location = New System.Drawing.Point(193, 284)
        Me._Cmddel_3.Margin = New System.Windows.Forms.Padding(1)
        Me._Cmddel_3.Name = "_Cmddel_3"
        Me._Cmddel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Cmddel_3.Size = New System.Drawing.Size(24, 22)
        Me._Cmddel_3.TabIndex = 19
        Me._Cmddel_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._Cmddel_3, "ｲﾝﾎﾟｰﾄしない場合はｸﾘｯｸ")
        Me._Cmddel_3.UseVisualStyleBackColor = False
        '
        'CmdFileSelect
        '
        Me.CmdFileSelect.BackColor = System.Drawing.SystemColors.Control
        Me.CmdFileSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdFileSelect.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.CmdFileSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdFileSelect.Location = New System.Drawing.Point(11, -1)
        Me.CmdFileSelect.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdFileSelect.Name = "CmdFileSelect"
        Me.CmdFileSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdFileSelect.Size = New System.Drawing.Size(143, 41)
        Me.CmdFileSelect.TabIndex = 3
        Me.CmdFileSelect.TabStop = False
        Me.CmdFileSelect.Text = "ファイルの選択"
        Me.CmdFileSelect.UseVisualStyleBackColor = False
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.List1.Cursor = System.Windows.Forms.Cursors.Default
        Me.List1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List1.ItemHeight = 23
        Me.List1.Location = New System.Drawing.Point(13, 67)
        Me.List1.Margin = New System.Windows.Forms.Padding(4)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.Size = New System.Drawing.Size(499, 119)
        Me.List1.TabIndex = 2
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.MGyo)
        Me.Frame2.Controls.Add(Me.Frame4)
        Me.Frame2.Controls.Add(Me.DataGrid1)
        Me.Frame2.Controls.Add(Me._TxtIX_1)
        Me.Frame2.Controls.Add(Me._TxtIX_6)
        Me.Frame2.Controls.Add(Me._TxtIX_5)
        Me.Frame2.Controls.Add(Me._TxtIX_4)
        Me.Frame2.Controls.Add(Me._TxtIX_3)
        Me.Frame2.Controls.Add(Me._TxtIX_2)
        Me.Frame2.Controls.Add(Me.Check1)
        Me.Frame2.Controls.Add(Me._Cmddel_6)
        Me.Frame2.Controls.Add(Me._Cmddel_5)
        Me.Frame2.Controls.Add(Me._Cmddel_4)
        Me.Frame2.Controls.Add(Me._Cmddel_2)
        Me.Frame2.Controls.Add(Me._Cmddel_1)
        Me.Frame2.Controls.Add(Me._Cmddel_3)
        Me.Frame2.Controls.Add(Me.NextCheck)
        Me.Frame2.Controls.Add(Me.OK)
        Me.Frame2.Controls.Add(Me.Label2_5)
        Me.Frame2.Controls.Add(Me.Label2_0)
        Me.Frame2.Controls.Add(Me.Label2_1)
        Me.Frame2.Controls.Add(Me.Label2_3)
        Me.Frame2.Controls.Add(Me.Label2_2)
        Me.Frame2.Controls.Add(Me.Label2_4)
        Me.Frame2.Controls.Add(Me.Image1)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label5_0)
        Me.Frame2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(0, 194)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(524, 373)
        Me.Frame2.TabIndex = 0
        '
        'MGyo
        '
        Me.MGyo.AcceptsReturn = True
        Me.MGyo.BackColor = System.Drawing.SystemColors.Window
        Me.MGyo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.MGyo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MGyo.Location = New System.Drawing.Point(391, 172)
        Me.MGyo.Margin = New System.Windows.Forms.Padding(4)
        Me.MGyo.MaxLength = 0
        Me.MGyo.Name = "MGyo"
        Me.MGyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MGyo.Size = New System.Drawing.Size(33, 22)
        Me.MGyo.TabIndex = 42
        Me.MGyo.TabStop = False
        Me.MGyo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.NoImp)
        Me.Frame4.Controls.Add(Me.Label1_1)
        Me.Frame4.Controls.Add(Me.Label1_0)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(21, 307)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(0)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(215, 67)
        Me.Frame4.TabIndex = 6
        Me.Frame4.TabStop = False
        '
        'NoImp
        '
        Me.NoImp.AcceptsReturn = True
        Me.NoImp.BackColor = System.Drawing.SystemColors.Window
        Me.NoImp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.NoImp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NoImp.Location = New System.Drawing.Point(11, 34)
        Me.NoImp.Margin = New System.Windows.Forms.Padding(4)
        Me.NoImp.MaxLength = 0
        Me.NoImp.Name = "NoImp"
        Me.NoImp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NoImp.Size = New System.Drawing.Size(185, 22)
        Me.NoImp.TabIndex = 7
        Me.NoImp.TabStop = False
        '
        'Label1_1
        '
        Me.Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1_1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_1.Location = New System.Drawing.Point(7, 10)
        Me.Label1_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1_1.Size = New System.Drawing.Size(129, 20)
        Me.Label1_1.TabIndex = 9
        Me.Label1_1.Text = "ｲﾝﾎﾟｰﾄしない行"
        '
        'Label1_0
        '
        Me.Label1_0.BackColor = System.Drawing.Color.Transparent
        Me.Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1_0.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_0.Location = New System.Drawing.Point(130, 10)
        Me.Label1_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1_0.Name = "Label1_0"
        Me.Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1_0.Size = New System.Drawing.Size(91, 20)
        Me.Label1_0.TabIndex = 8
        Me.Label1_0.Text = "例　2-5,7"
        '
        'DataGrid1
        '
        Me.DataGrid1.AllowDrop = True
        Me.DataGrid1.AllowUserToAddRows = False
        Me.DataGrid1.AllowUserToDeleteRows = False
        Me.DataGrid1.BackgroundColor = System.Drawing.SystemColors.Menu
        Me.DataGrid1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGrid1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DataGrid1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid1.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGrid1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGrid1.GridColor = System.Drawing.Color.DarkGray
        Me.DataGrid1.Location = New System.Drawing.Point(16, 0)
        Me.DataGrid1.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGrid1.MultiSelect = False
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGrid1.RowHeadersWidth = 30
        Me.DataGrid1.RowTemplate.Height = 21
        Me.DataGrid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGrid1.Size = New System.Drawing.Size(497, 160)
        Me.DataGrid1.TabIndex = 41
        '
        '_TxtIX_1
        '
        Me._TxtIX_1.AcceptsReturn = True
        Me._TxtIX_1.AllowDrop = True
        Me._TxtIX_1.BackColor = System.Drawing.SystemColors.Window
        Me._TxtIX_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtIX_1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtIX_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtIX_1.Location = New System.Drawing.Point(13, 230)
        Me._TxtIX_1.Margin = New System.Windows.Forms.Padding(4)
        Me._TxtIX_1.MaxLength = 0
        Me._TxtIX_1.Name = "_TxtIX_1"
        Me._TxtIX_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtIX_1.Size = New System.Drawing.Size(52, 30)
        Me._TxtIX_1.TabIndex = 35
        Me._TxtIX_1.TabStop = False
        Me._TxtIX_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_TxtIX_6
        '
        Me._TxtIX_6.AllowDrop = True
        Me._TxtIX_6.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtIX_6.Location = New System.Drawing.Point(419, 230)
        Me._TxtIX_6.Margin = New System.Windows.Forms.Padding(4)
        Me._TxtIX_6.Multiline = True
        Me._TxtIX_6.Name = "_TxtIX_6"
        Me._TxtIX_6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._TxtIX_6.Size = New System.Drawing.Size(95, 53)
        Me._TxtIX_6.TabIndex = 40
        Me._TxtIX_6.TabStop = False
        Me._TxtIX_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_TxtIX_5
        '
        Me._TxtIX_5.AllowDrop = True
        Me._TxtIX_5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtIX_5.Location = New System.Drawing.Point(331, 230)
        Me._TxtIX_5.Margin = New System.Windows.Forms.Padding(4)
        Me._TxtIX_5.Multiline = True
        Me._TxtIX_5.Name = "_TxtIX_5"
        Me._TxtIX_5.Size = New System.Drawing.Size(87, 53)
        Me._TxtIX_5.TabIndex = 39
        Me._TxtIX_5.TabStop = False
        Me._TxtIX_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_TxtIX_4
        '
        Me._TxtIX_4.AllowDrop = True
        Me._TxtIX_4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtIX_4.Location = New System.Drawing.Point(243, 230)
        Me._TxtIX_4.Margin = New System.Windows.Forms.Padding(4)
        Me._TxtIX_4.Name = "_TxtIX_4"
        Me._TxtIX_4.Size = New System.Drawing.Size(87, 30)
        Me._TxtIX_4.TabIndex = 38
        Me._TxtIX_4.TabStop = False
        Me._TxtIX_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_TxtIX_3
        '
        Me._TxtIX_3.AllowDrop = True
        Me._TxtIX_3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtIX_3.Location = New System.Drawing.Point(155, 230)
        Me._TxtIX_3.Margin = New System.Windows.Forms.Padding(4)
        Me._TxtIX_3.Multiline = True
        Me._TxtIX_3.Name = "_TxtIX_3"
        Me._TxtIX_3.Size = New System.Drawing.Size(87, 53)
        Me._TxtIX_3.TabIndex = 37
        Me._TxtIX_3.TabStop = False
        Me._TxtIX_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_TxtIX_2
        '
        Me._TxtIX_2.AllowDrop = True
        Me._TxtIX_2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtIX_2.Location = New System.Drawing.Point(67, 230)
        Me._TxtIX_2.Margin = New System.Windows.Forms.Padding(4)
        Me._TxtIX_2.Multiline = True
        Me._TxtIX_2.Name = "_TxtIX_2"
        Me._TxtIX_2.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me._TxtIX_2.Size = New System.Drawing.Size(87, 53)
        Me._TxtIX_2.TabIndex = 36
        Me._TxtIX_2.TabStop = False
        Me._TxtIX_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Check1
        '
        Me.Check1.BackColor = System.Drawing.Color.Transparent
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.Font = New System.Drawing.Font("メイリオ", 7.0!)
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(310, 156)
        Me.Check1.Margin = New System.Windows.Forms.Padding(4)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(213, 52)
        Me.Check1.TabIndex = 32
        Me.Check1.TabStop = False
        Me.Check1.Text = "見出しを　　　　行目とする"
        Me.Check1.UseVisualStyleBackColor = False
        '
        'NextCheck
        '
        Me.NextCheck.BackColor = System.Drawing.SystemColors.Control
        Me.NextCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.NextCheck.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NextCheck.Location = New System.Drawing.Point(277, 311)
        Me.NextCheck.Margin = New System.Windows.Forms.Padding(4)
        Me.NextCheck.Name = "NextCheck"
        Me.NextCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NextCheck.Size = New System.Drawing.Size(225, 28)
        Me.NextCheck.TabIndex = 5
        Me.NextCheck.TabStop = False
        Me.NextCheck.Text = "次回からこの設定とする"
        Me.NextCheck.UseVisualStyleBackColor = False
        '
        'OK
        '
        Me.OK.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.OK.Cursor = System.Windows.Forms.Cursors.Default
        Me.OK.FlatAppearance.BorderColor = System.Drawing.Color.LightSkyBlue
        Me.OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OK.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OK.Location = New System.Drawing.Point(299, 340)
        Me.OK.Margin = New System.Windows.Forms.Padding(4)
        Me.OK.Name = "OK"
        Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OK.Size = New System.Drawing.Size(193, 31)
        Me.OK.TabIndex = 4
        Me.OK.Text = "インポート開始"
        Me.OK.UseVisualStyleBackColor = False
        '
        'Label2_5
        '
        Me.Label2_5.BackColor = System.Drawing.Color.Transparent
        Me.Label2_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2_5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2_5.Location = New System.Drawing.Point(427, 211)
        Me.Label2_5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2_5.Name = "Label2_5"
        Me.Label2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2_5.Size = New System.Drawing.Size(87, 20)
        Me.Label2_5.TabIndex = 30
        Me.Label2_5.Text = "(6)団体選手"
        '
        'Label2_0
        '
        Me.Label2_0.BackColor = System.Drawing.Color.Transparent
        Me.Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2_0.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2_0.Location = New System.Drawing.Point(335, 211)
        Me.Label2_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2_0.Name = "Label2_0"
        Me.Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2_0.Size = New System.Drawing.Size(94, 20)
        Me.Label2_0.TabIndex = 25
        Me.Label2_0.Text = "(5)その他"
        '
        'Label2_1
        '
        Me.Label2_1.BackColor = System.Drawing.Color.Transparent
        Me.Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2_1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2_1.Location = New System.Drawing.Point(244, 211)
        Me.Label2_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2_1.Name = "Label2_1"
        Me.Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2_1.Size = New System.Drawing.Size(88, 20)
        Me.Label2_1.TabIndex = 20
        Me.Label2_1.Text = "(4)シード"
        '
        'Label2_3
        '
        Me.Label2_3.BackColor = System.Drawing.Color.Transparent
        Me.Label2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2_3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2_3.Location = New System.Drawing.Point(171, 211)
        Me.Label2_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2_3.Name = "Label2_3"
        Me.Label2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2_3.Size = New System.Drawing.Size(65, 20)
        Me.Label2_3.TabIndex = 17
        Me.Label2_3.Text = "(3)所属"
        '
        'Label2_2
        '
        Me.Label2_2.BackColor = System.Drawing.Color.Transparent
        Me.Label2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2_2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2_2.Location = New System.Drawing.Point(78, 211)
        Me.Label2_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2_2.Name = "Label2_2"
        Me.Label2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2_2.Size = New System.Drawing.Size(85, 30)
        Me.Label2_2.TabIndex = 15
        Me.Label2_2.Text = "(2)選手名"
        '
        'Label2_4
        '
        Me.Label2_4.BackColor = System.Drawing.Color.Transparent
        Me.Label2_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2_4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2_4.Location = New System.Drawing.Point(11, 211)
        Me.Label2_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2_4.Name = "Label2_4"
        Me.Label2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2_4.Size = New System.Drawing.Size(65, 20)
        Me.Label2_4.TabIndex = 13
        Me.Label2_4.Text = "(1)No"
        Me.Label2_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(251, 168)
        Me.Image1.Margin = New System.Windows.Forms.Padding(4)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(43, 40)
        Me.Image1.TabIndex = 33
        Me.Image1.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(119, 172)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(23, 21)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "列"
        '
        'Label5_0
        '
        Me.Label5_0.BackColor = System.Drawing.Color.Transparent
        Me.Label5_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5_0.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label5_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_0.Location = New System.Drawing.Point(13, 171)
        Me.Label5_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5_0.Name = "Label5_0"
        Me.Label5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5_0.Size = New System.Drawing.Size(245, 24)
        Me.Label5_0.TabIndex = 11
        Me.Label5_0.Text = "インポートする　　をDrag＆Drop"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(155, -1)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(368, 64)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Label3"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 573)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(523, 22)
        Me.StatusStrip1.TabIndex = 29
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'FormR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(523, 595)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.CmdFileSelect)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Label3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormR"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "選手インポート"
        Me.TopMost = True
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _TxtIX_6 As System.Windows.Forms.TextBox
    Friend WithEvents _TxtIX_5 As System.Windows.Forms.TextBox
    Friend WithEvents _TxtIX_4 As System.Windows.Forms.TextBox
    Friend WithEvents _TxtIX_3 As System.Windows.Forms.TextBox
    Friend WithEvents _TxtIX_2 As System.Windows.Forms.TextBox
    Public WithEvents _TxtIX_1 As System.Windows.Forms.TextBox
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Public WithEvents MGyo As System.Windows.Forms.TextBox
#End Region
End Class
