<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormL
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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

    Public WithEvents ChkExclusive As System.Windows.Forms.CheckBox
    Public WithEvents ChkNoLf As System.Windows.Forms.CheckBox
    Public WithEvents _SoroeOpt_4 As System.Windows.Forms.RadioButton
    Public WithEvents _SoroeOpt_2 As System.Windows.Forms.RadioButton
    Public WithEvents _SoroeOpt_3 As System.Windows.Forms.RadioButton
    Public WithEvents _SoroeOpt_0 As System.Windows.Forms.RadioButton
    Public WithEvents _SoroeOpt_5 As System.Windows.Forms.RadioButton
    Public WithEvents _SoroeOpt_1 As System.Windows.Forms.RadioButton
    Public WithEvents Frame3 As System.Windows.Forms.Panel
    Public WithEvents Text1 As System.Windows.Forms.RichTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.Panel
    Public WithEvents CmdFileOpen As System.Windows.Forms.Button
    Public WithEvents CmdCancel As System.Windows.Forms.Button
    Public WithEvents _Option_3 As System.Windows.Forms.RadioButton
    Public WithEvents _Option_2 As System.Windows.Forms.RadioButton
    Public WithEvents _Option_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Option_0 As System.Windows.Forms.RadioButton
    Public WithEvents Frame2 As System.Windows.Forms.Panel
    Public WithEvents _List1_3 As System.Windows.Forms.ListBox
    Public WithEvents _List1_2 As System.Windows.Forms.ListBox
    Public WithEvents _List1_1 As System.Windows.Forms.ListBox
    Public WithEvents CmdRelease As System.Windows.Forms.Button
    Public WithEvents CmdDrag As System.Windows.Forms.Button
    Public WithEvents CmdOpen As System.Windows.Forms.Button
    Public WithEvents CmdFont As System.Windows.Forms.Button
    Public WithEvents CmdDel As System.Windows.Forms.Button
    Public WithEvents CmdSelect As System.Windows.Forms.Button
    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Public WithEvents RTextBoxL As System.Windows.Forms.RichTextBox
    Public WithEvents 削除 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents List2編集 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 昇順ソート As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 降順ソート As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents 貼付 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormL))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._Option_3 = New System.Windows.Forms.RadioButton()
        Me._Option_2 = New System.Windows.Forms.RadioButton()
        Me._Option_1 = New System.Windows.Forms.RadioButton()
        Me._Option_0 = New System.Windows.Forms.RadioButton()
        Me._List1_1 = New System.Windows.Forms.ListBox()
        Me.CmdOpen = New System.Windows.Forms.Button()
        Me.CmdFont = New System.Windows.Forms.Button()
        Me.CmdDel = New System.Windows.Forms.Button()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me._List1_2 = New System.Windows.Forms.ListBox()
        Me._List1_3 = New System.Windows.Forms.ListBox()
        Me.ChkExclusive = New System.Windows.Forms.CheckBox()
        Me.ChkNoLf = New System.Windows.Forms.CheckBox()
        Me.Frame3 = New System.Windows.Forms.Panel()
        Me._SoroeOpt_4 = New System.Windows.Forms.RadioButton()
        Me._SoroeOpt_2 = New System.Windows.Forms.RadioButton()
        Me._SoroeOpt_3 = New System.Windows.Forms.RadioButton()
        Me._SoroeOpt_0 = New System.Windows.Forms.RadioButton()
        Me._SoroeOpt_5 = New System.Windows.Forms.RadioButton()
        Me._SoroeOpt_1 = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.RichTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.Panel()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmdFileOpen = New System.Windows.Forms.Button()
        Me.CmdRelease = New System.Windows.Forms.Button()
        Me.CmdDrag = New System.Windows.Forms.Button()
        Me.CmdSelect = New System.Windows.Forms.Button()
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.RTextBoxL = New System.Windows.Forms.RichTextBox()
        Me._CmdAdd_1 = New System.Windows.Forms.Button()
        Me._CmdAdd_2 = New System.Windows.Forms.Button()
        Me._CmdAdd_3 = New System.Windows.Forms.Button()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.List2編集 = New System.Windows.Forms.ToolStripMenuItem()
        Me.削除 = New System.Windows.Forms.ToolStripMenuItem()
        Me.List編集 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.昇順ソート = New System.Windows.Forms.ToolStripMenuItem()
        Me.降順ソート = New System.Windows.Forms.ToolStripMenuItem()
        Me.貼付 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.List編集.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_Option_3
        '
        Me._Option_3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me._Option_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_3.Location = New System.Drawing.Point(298, 7)
        Me._Option_3.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me._Option_3.Name = "_Option_3"
        Me._Option_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_3.Size = New System.Drawing.Size(80, 32)
        Me._Option_3.TabIndex = 13
        Me._Option_3.Text = "右端へ"
        Me.ToolTip1.SetToolTip(Me._Option_3, "右端のエリアへ送る")
        Me._Option_3.UseVisualStyleBackColor = False
        '
        '_Option_2
        '
        Me._Option_2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me._Option_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_2.Location = New System.Drawing.Point(229, 7)
        Me._Option_2.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me._Option_2.Name = "_Option_2"
        Me._Option_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_2.Size = New System.Drawing.Size(77, 32)
        Me._Option_2.TabIndex = 3
        Me._Option_2.Text = "中央へ"
        Me.ToolTip1.SetToolTip(Me._Option_2, "中央のエリアへ送る")
        Me._Option_2.UseVisualStyleBackColor = False
        '
        '_Option_1
        '
        Me._Option_1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me._Option_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_1.Location = New System.Drawing.Point(157, 6)
        Me._Option_1.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me._Option_1.Name = "_Option_1"
        Me._Option_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_1.Size = New System.Drawing.Size(77, 32)
        Me._Option_1.TabIndex = 2
        Me._Option_1.Text = "左端へ"
        Me.ToolTip1.SetToolTip(Me._Option_1, "左端のエリアへ送る")
        Me._Option_1.UseVisualStyleBackColor = False
        '
        '_Option_0
        '
        Me._Option_0.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me._Option_0.Checked = True
        Me._Option_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_0.Location = New System.Drawing.Point(100, 6)
        Me._Option_0.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me._Option_0.Name = "_Option_0"
        Me._Option_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_0.Size = New System.Drawing.Size(76, 32)
        Me._Option_0.TabIndex = 1
        Me._Option_0.TabStop = True
        Me._Option_0.Text = "規定"
        Me.ToolTip1.SetToolTip(Me._Option_0, "ファイルに保存された状態のまま")
        Me._Option_0.UseVisualStyleBackColor = False
        '
        '_List1_1
        '
        Me._List1_1.AllowDrop = True
        Me._List1_1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._List1_1.BackColor = System.Drawing.SystemColors.Window
        Me._List1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._List1_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._List1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._List1_1.ItemHeight = 23
        Me._List1_1.Location = New System.Drawing.Point(0, 197)
        Me._List1_1.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me._List1_1.Name = "_List1_1"
        Me._List1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._List1_1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me._List1_1.Size = New System.Drawing.Size(125, 119)
        Me._List1_1.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me._List1_1, "ドラッグすれば、他の列へ移動することができます")
        '
        'CmdOpen
        '
        Me.CmdOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOpen.Image = CType(resources.GetObject("CmdOpen.Image"), System.Drawing.Image)
        Me.CmdOpen.Location = New System.Drawing.Point(0, -1)
        Me.CmdOpen.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CmdOpen.MaximumSize = New System.Drawing.Size(43, 43)
        Me.CmdOpen.Name = "CmdOpen"
        Me.CmdOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOpen.Size = New System.Drawing.Size(43, 43)
        Me.CmdOpen.TabIndex = 18
        Me.CmdOpen.TabStop = False
        Me.CmdOpen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdOpen, "単語を開く")
        '
        'CmdFont
        '
        Me.CmdFont.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdFont.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdFont.Image = CType(resources.GetObject("CmdFont.Image"), System.Drawing.Image)
        Me.CmdFont.Location = New System.Drawing.Point(90, -1)
        Me.CmdFont.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CmdFont.MaximumSize = New System.Drawing.Size(43, 43)
        Me.CmdFont.Name = "CmdFont"
        Me.CmdFont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdFont.Size = New System.Drawing.Size(43, 43)
        Me.CmdFont.TabIndex = 17
        Me.CmdFont.TabStop = False
        Me.CmdFont.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdFont, "Dragで落とし込む単語のフォント")
        '
        'CmdDel
        '
        Me.CmdDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDel.Image = My.Resources.Resources.delete
        Me.CmdDel.Location = New System.Drawing.Point(135, -1)
        Me.CmdDel.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CmdDel.MaximumSize = New System.Drawing.Size(43, 43)
        Me.CmdDel.Name = "CmdDel"
        Me.CmdDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDel.Size = New System.Drawing.Size(43, 43)
        Me.CmdDel.TabIndex = 16
        Me.CmdDel.TabStop = False
        Me.CmdDel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdDel, "「選択中の単語」を削除")
        '
        'CmdSave
        '
        Me.CmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSave.Image = CType(resources.GetObject("CmdSave.Image"), System.Drawing.Image)
        Me.CmdSave.Location = New System.Drawing.Point(45, -1)
        Me.CmdSave.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdSave.MaximumSize = New System.Drawing.Size(43, 43)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSave.Size = New System.Drawing.Size(43, 43)
        Me.CmdSave.TabIndex = 37
        Me.CmdSave.TabStop = False
        Me.CmdSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdSave, "保存")
        '
        '_List1_2
        '
        Me._List1_2.AllowDrop = True
        Me._List1_2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._List1_2.BackColor = System.Drawing.SystemColors.Window
        Me._List1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._List1_2.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._List1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._List1_2.ItemHeight = 23
        Me._List1_2.Location = New System.Drawing.Point(128, 197)
        Me._List1_2.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me._List1_2.Name = "_List1_2"
        Me._List1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._List1_2.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me._List1_2.Size = New System.Drawing.Size(125, 119)
        Me._List1_2.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me._List1_2, "ドラッグすれば、他の列へ移動することができます")
        '
        '_List1_3
        '
        Me._List1_3.AllowDrop = True
        Me._List1_3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._List1_3.BackColor = System.Drawing.SystemColors.Window
        Me._List1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._List1_3.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._List1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._List1_3.ItemHeight = 23
        Me._List1_3.Location = New System.Drawing.Point(256, 197)
        Me._List1_3.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me._List1_3.Name = "_List1_3"
        Me._List1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._List1_3.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me._List1_3.Size = New System.Drawing.Size(125, 119)
        Me._List1_3.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me._List1_3, "ドラッグすれば、他の列へ移動することができます")
        '
        'ChkExclusive
        '
        Me.ChkExclusive.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ChkExclusive.BackColor = System.Drawing.SystemColors.Control
        Me.ChkExclusive.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkExclusive.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.ChkExclusive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkExclusive.Location = New System.Drawing.Point(7, 328)
        Me.ChkExclusive.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.ChkExclusive.Name = "ChkExclusive"
        Me.ChkExclusive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkExclusive.Size = New System.Drawing.Size(99, 38)
        Me.ChkExclusive.TabIndex = 33
        Me.ChkExclusive.Text = "排他選択"
        Me.ChkExclusive.UseVisualStyleBackColor = False
        '
        'ChkNoLf
        '
        Me.ChkNoLf.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ChkNoLf.BackColor = System.Drawing.Color.Transparent
        Me.ChkNoLf.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkNoLf.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.ChkNoLf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkNoLf.Location = New System.Drawing.Point(63, 445)
        Me.ChkNoLf.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.ChkNoLf.Name = "ChkNoLf"
        Me.ChkNoLf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkNoLf.Size = New System.Drawing.Size(206, 32)
        Me.ChkNoLf.TabIndex = 32
        Me.ChkNoLf.Text = "改行せず1列でドロップ"
        Me.ChkNoLf.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Frame3.Controls.Add(Me._SoroeOpt_4)
        Me.Frame3.Controls.Add(Me._SoroeOpt_2)
        Me.Frame3.Controls.Add(Me._SoroeOpt_3)
        Me.Frame3.Controls.Add(Me._SoroeOpt_0)
        Me.Frame3.Controls.Add(Me._SoroeOpt_5)
        Me.Frame3.Controls.Add(Me._SoroeOpt_1)
        Me.Frame3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(9, 378)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(356, 61)
        Me.Frame3.TabIndex = 25
        '
        '_SoroeOpt_4
        '
        Me._SoroeOpt_4.BackColor = System.Drawing.SystemColors.Control
        Me._SoroeOpt_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._SoroeOpt_4.Enabled = False
        Me._SoroeOpt_4.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._SoroeOpt_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._SoroeOpt_4.Location = New System.Drawing.Point(240, 27)
        Me._SoroeOpt_4.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me._SoroeOpt_4.Name = "_SoroeOpt_4"
        Me._SoroeOpt_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SoroeOpt_4.Size = New System.Drawing.Size(86, 32)
        Me._SoroeOpt_4.TabIndex = 31
        Me._SoroeOpt_4.TabStop = True
        Me._SoroeOpt_4.Text = "外側"
        Me._SoroeOpt_4.UseVisualStyleBackColor = False
        '
        '_SoroeOpt_2
        '
        Me._SoroeOpt_2.BackColor = System.Drawing.SystemColors.Control
        Me._SoroeOpt_2.Checked = True
        Me._SoroeOpt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._SoroeOpt_2.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._SoroeOpt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._SoroeOpt_2.Location = New System.Drawing.Point(120, 27)
        Me._SoroeOpt_2.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me._SoroeOpt_2.Name = "_SoroeOpt_2"
        Me._SoroeOpt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SoroeOpt_2.Size = New System.Drawing.Size(109, 32)
        Me._SoroeOpt_2.TabIndex = 30
        Me._SoroeOpt_2.TabStop = True
        Me._SoroeOpt_2.Text = "内側揃え"
        Me._SoroeOpt_2.UseVisualStyleBackColor = False
        '
        '_SoroeOpt_3
        '
        Me._SoroeOpt_3.BackColor = System.Drawing.SystemColors.Control
        Me._SoroeOpt_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._SoroeOpt_3.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._SoroeOpt_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._SoroeOpt_3.Location = New System.Drawing.Point(12, 27)
        Me._SoroeOpt_3.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me._SoroeOpt_3.Name = "_SoroeOpt_3"
        Me._SoroeOpt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SoroeOpt_3.Size = New System.Drawing.Size(86, 32)
        Me._SoroeOpt_3.TabIndex = 29
        Me._SoroeOpt_3.TabStop = True
        Me._SoroeOpt_3.Text = "均等"
        Me._SoroeOpt_3.UseVisualStyleBackColor = False
        '
        '_SoroeOpt_0
        '
        Me._SoroeOpt_0.BackColor = System.Drawing.SystemColors.Control
        Me._SoroeOpt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._SoroeOpt_0.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._SoroeOpt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._SoroeOpt_0.Location = New System.Drawing.Point(12, 2)
        Me._SoroeOpt_0.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me._SoroeOpt_0.Name = "_SoroeOpt_0"
        Me._SoroeOpt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SoroeOpt_0.Size = New System.Drawing.Size(98, 32)
        Me._SoroeOpt_0.TabIndex = 28
        Me._SoroeOpt_0.TabStop = True
        Me._SoroeOpt_0.Text = "左配置"
        Me._SoroeOpt_0.UseVisualStyleBackColor = False
        '
        '_SoroeOpt_5
        '
        Me._SoroeOpt_5.BackColor = System.Drawing.SystemColors.Control
        Me._SoroeOpt_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._SoroeOpt_5.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._SoroeOpt_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._SoroeOpt_5.Location = New System.Drawing.Point(240, 2)
        Me._SoroeOpt_5.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me._SoroeOpt_5.Name = "_SoroeOpt_5"
        Me._SoroeOpt_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SoroeOpt_5.Size = New System.Drawing.Size(86, 32)
        Me._SoroeOpt_5.TabIndex = 27
        Me._SoroeOpt_5.TabStop = True
        Me._SoroeOpt_5.Text = "右配置"
        Me._SoroeOpt_5.UseVisualStyleBackColor = False
        '
        '_SoroeOpt_1
        '
        Me._SoroeOpt_1.BackColor = System.Drawing.SystemColors.Control
        Me._SoroeOpt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._SoroeOpt_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._SoroeOpt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._SoroeOpt_1.Location = New System.Drawing.Point(120, 2)
        Me._SoroeOpt_1.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me._SoroeOpt_1.Name = "_SoroeOpt_1"
        Me._SoroeOpt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._SoroeOpt_1.Size = New System.Drawing.Size(108, 32)
        Me._SoroeOpt_1.TabIndex = 26
        Me._SoroeOpt_1.TabStop = True
        Me._SoroeOpt_1.Text = "中央配置"
        Me._SoroeOpt_1.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(9, 52)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(376, 91)
        Me.Frame1.TabIndex = 23
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(9, 32)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.MaximumSize = New System.Drawing.Size(325, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(200, 23)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "「単語xへ」のボタンを押下"
        '
        'Text1
        '
        Me.Text1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Text1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Text1.Location = New System.Drawing.Point(75, 54)
        Me.Text1.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Text1.MaximumSize = New System.Drawing.Size(240, 31)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(240, 31)
        Me.Text1.TabIndex = 6
        Me.Text1.TabStop = False
        Me.Text1.Text = ""
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(21, 7)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.MaximumSize = New System.Drawing.Size(325, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(325, 23)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "新規の単語は、下のテキストエリアに入力し"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Frame2.Controls.Add(Me.CmdCancel)
        Me.Frame2.Controls.Add(Me._Option_3)
        Me.Frame2.Controls.Add(Me._Option_2)
        Me.Frame2.Controls.Add(Me._Option_1)
        Me.Frame2.Controls.Add(Me._Option_0)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.CmdFileOpen)
        Me.Frame2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame2.Enabled = False
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(9, 52)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(376, 91)
        Me.Frame2.TabIndex = 22
        Me.Frame2.Visible = False
        '
        'CmdCancel
        '
        Me.CmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCancel.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancel.Location = New System.Drawing.Point(217, 39)
        Me.CmdCancel.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCancel.Size = New System.Drawing.Size(98, 46)
        Me.CmdCancel.TabIndex = 5
        Me.CmdCancel.TabStop = False
        Me.CmdCancel.Text = "キャンセル"
        Me.CmdCancel.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(1, 11)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(104, 31)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "落とし込み先"
        '
        'CmdFileOpen
        '
        Me.CmdFileOpen.BackColor = System.Drawing.SystemColors.Control
        Me.CmdFileOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdFileOpen.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.CmdFileOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdFileOpen.Location = New System.Drawing.Point(53, 41)
        Me.CmdFileOpen.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CmdFileOpen.Name = "CmdFileOpen"
        Me.CmdFileOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdFileOpen.Size = New System.Drawing.Size(134, 44)
        Me.CmdFileOpen.TabIndex = 4
        Me.CmdFileOpen.Text = "ファイルを開く"
        Me.CmdFileOpen.UseVisualStyleBackColor = False
        '
        'CmdRelease
        '
        Me.CmdRelease.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CmdRelease.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRelease.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.CmdRelease.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRelease.Location = New System.Drawing.Point(254, 328)
        Me.CmdRelease.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CmdRelease.MaximumSize = New System.Drawing.Size(101, 40)
        Me.CmdRelease.Name = "CmdRelease"
        Me.CmdRelease.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRelease.Size = New System.Drawing.Size(101, 40)
        Me.CmdRelease.TabIndex = 15
        Me.CmdRelease.TabStop = False
        Me.CmdRelease.Text = "全解除"
        '
        'CmdDrag
        '
        Me.CmdDrag.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CmdDrag.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDrag.Enabled = False
        Me.CmdDrag.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.CmdDrag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDrag.Location = New System.Drawing.Point(111, 473)
        Me.CmdDrag.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CmdDrag.Name = "CmdDrag"
        Me.CmdDrag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDrag.Size = New System.Drawing.Size(142, 48)
        Me.CmdDrag.TabIndex = 14
        Me.CmdDrag.Text = "Drag"
        '
        'CmdSelect
        '
        Me.CmdSelect.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CmdSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSelect.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.CmdSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSelect.Location = New System.Drawing.Point(109, 328)
        Me.CmdSelect.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CmdSelect.MaximumSize = New System.Drawing.Size(101, 40)
        Me.CmdSelect.Name = "CmdSelect"
        Me.CmdSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSelect.Size = New System.Drawing.Size(101, 40)
        Me.CmdSelect.TabIndex = 0
        Me.CmdSelect.TabStop = False
        Me.CmdSelect.Text = "全選択"
        '
        'RTextBoxL
        '
        Me.RTextBoxL.Location = New System.Drawing.Point(264, 15)
        Me.RTextBoxL.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.RTextBoxL.Name = "RTextBoxL"
        Me.RTextBoxL.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RTextBoxL.Size = New System.Drawing.Size(101, 29)
        Me.RTextBoxL.TabIndex = 20
        Me.RTextBoxL.Tag = "9"
        Me.RTextBoxL.Text = ""
        Me.RTextBoxL.Visible = False
        '
        '_CmdAdd_1
        '
        Me._CmdAdd_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdAdd_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._CmdAdd_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdAdd_1.Location = New System.Drawing.Point(7, 153)
        Me._CmdAdd_1.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me._CmdAdd_1.Name = "_CmdAdd_1"
        Me._CmdAdd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdAdd_1.Size = New System.Drawing.Size(108, 40)
        Me._CmdAdd_1.TabIndex = 38
        Me._CmdAdd_1.TabStop = False
        Me._CmdAdd_1.Text = "単語１へ↓"
        '
        '_CmdAdd_2
        '
        Me._CmdAdd_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdAdd_2.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._CmdAdd_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdAdd_2.Location = New System.Drawing.Point(129, 153)
        Me._CmdAdd_2.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me._CmdAdd_2.Name = "_CmdAdd_2"
        Me._CmdAdd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdAdd_2.Size = New System.Drawing.Size(108, 40)
        Me._CmdAdd_2.TabIndex = 40
        Me._CmdAdd_2.TabStop = False
        Me._CmdAdd_2.Text = "単語２へ↓"
        '
        '_CmdAdd_3
        '
        Me._CmdAdd_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdAdd_3.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._CmdAdd_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdAdd_3.Location = New System.Drawing.Point(264, 153)
        Me._CmdAdd_3.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me._CmdAdd_3.Name = "_CmdAdd_3"
        Me._CmdAdd_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdAdd_3.Size = New System.Drawing.Size(108, 40)
        Me._CmdAdd_3.TabIndex = 39
        Me._CmdAdd_3.TabStop = False
        Me._CmdAdd_3.Text = "単語3へ↓"
        '
        'MainMenu1
        '
        Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.List2編集})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(363, 24)
        Me.MainMenu1.TabIndex = 34
        '
        'List2編集
        '
        Me.List2編集.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.削除})
        Me.List2編集.Name = "List2編集"
        Me.List2編集.Size = New System.Drawing.Size(83, 20)
        Me.List2編集.Text = "List2編集"
        Me.List2編集.Visible = False
        '
        '削除
        '
        Me.削除.Name = "削除"
        Me.削除.Size = New System.Drawing.Size(143, 26)
        Me.削除.Text = "削除(&D)"
        '
        'List編集
        '
        Me.List編集.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.List編集.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.昇順ソート, Me.降順ソート, Me.貼付})
        Me.List編集.Name = "List編集"
        Me.List編集.Size = New System.Drawing.Size(140, 76)
        Me.List編集.Text = "List編集"
        '
        '昇順ソート
        '
        Me.昇順ソート.Name = "昇順ソート"
        Me.昇順ソート.Size = New System.Drawing.Size(139, 24)
        Me.昇順ソート.Text = "昇順ソート"
        '
        '降順ソート
        '
        Me.降順ソート.Name = "降順ソート"
        Me.降順ソート.Size = New System.Drawing.Size(139, 24)
        Me.降順ソート.Text = "降順ソート"
        '
        '貼付
        '
        Me.貼付.Name = "貼付"
        Me.貼付.Size = New System.Drawing.Size(139, 24)
        Me.貼付.Text = "貼付(&P)"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 527)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 21, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(392, 26)
        Me.StatusStrip1.TabIndex = 35
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(152, 20)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'FormL
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(392, 553)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me._CmdAdd_2)
        Me.Controls.Add(Me._CmdAdd_3)
        Me.Controls.Add(Me._CmdAdd_1)
        Me.Controls.Add(Me.CmdSave)
        Me.Controls.Add(Me.CmdDrag)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ChkExclusive)
        Me.Controls.Add(Me.ChkNoLf)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me._List1_3)
        Me.Controls.Add(Me._List1_2)
        Me.Controls.Add(Me._List1_1)
        Me.Controls.Add(Me.CmdRelease)
        Me.Controls.Add(Me.CmdOpen)
        Me.Controls.Add(Me.CmdFont)
        Me.Controls.Add(Me.CmdDel)
        Me.Controls.Add(Me.CmdSelect)
        Me.Controls.Add(Me.RTextBoxL)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Location = New System.Drawing.Point(11, 37)
        Me.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1000, 700)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(410, 600)
        Me.Name = "FormL"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "単語挿入"
        Me.Frame3.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.List編集.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents List編集 As ContextMenuStrip
    Public WithEvents CmdSave As Button
    Public WithEvents _CmdAdd_1 As Button
    Public WithEvents _CmdAdd_3 As Button
    Public WithEvents _CmdAdd_2 As Button
    Public WithEvents Label2 As Label
    Public WithEvents Label3 As Label
End Class
