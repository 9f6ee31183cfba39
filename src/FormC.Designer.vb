<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FormC
#Region "Windows フォーム デザイナ"

    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CmdBack As System.Windows.Forms.Button
    Public WithEvents CmdCancel As System.Windows.Forms.Button
    Public WithEvents CmdNext As System.Windows.Forms.Button
    Public WithEvents _Text1_1 As System.Windows.Forms.RichTextBox
    Public WithEvents _Text1_2 As System.Windows.Forms.RichTextBox
    Public WithEvents _Text1_3 As System.Windows.Forms.RichTextBox
    Public WithEvents _Text1_4 As System.Windows.Forms.RichTextBox
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormC))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdBack = New System.Windows.Forms.Button()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.CmdNext = New System.Windows.Forms.Button()
        Me._Text1_1 = New System.Windows.Forms.RichTextBox()
        Me._Text1_2 = New System.Windows.Forms.RichTextBox()
        Me._Text1_3 = New System.Windows.Forms.RichTextBox()
        Me._Text1_4 = New System.Windows.Forms.RichTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me.テキスト編集 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピー = New System.Windows.Forms.ToolStripMenuItem()
        Me.貼付 = New System.Windows.Forms.ToolStripMenuItem()
        Me.テキスト編集.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdBack
        '
        Me.CmdBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CmdBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdBack.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.CmdBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdBack.Location = New System.Drawing.Point(176, 192)
        Me.CmdBack.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdBack.Name = "CmdBack"
        Me.CmdBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdBack.Size = New System.Drawing.Size(89, 30)
        Me.CmdBack.TabIndex = 5
        Me.CmdBack.TabStop = False
        Me.CmdBack.Text = "←前"
        Me.ToolTip1.SetToolTip(Me.CmdBack, "更新して前へ")
        Me.CmdBack.UseVisualStyleBackColor = False
        '
        'CmdCancel
        '
        Me.CmdCancel.BackColor = System.Drawing.Color.Silver
        Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancel.Image = CType(resources.GetObject("CmdCancel.Image"), System.Drawing.Image)
        Me.CmdCancel.Location = New System.Drawing.Point(33, 192)
        Me.CmdCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCancel.Size = New System.Drawing.Size(57, 30)
        Me.CmdCancel.TabIndex = 6
        Me.CmdCancel.TabStop = False
        Me.CmdCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdCancel, "クリア")
        Me.CmdCancel.UseVisualStyleBackColor = False
        '
        'CmdNext
        '
        Me.CmdNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CmdNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdNext.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNext.Location = New System.Drawing.Point(265, 192)
        Me.CmdNext.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdNext.Name = "CmdNext"
        Me.CmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdNext.Size = New System.Drawing.Size(89, 30)
        Me.CmdNext.TabIndex = 4
        Me.CmdNext.Text = "→次 "
        Me.ToolTip1.SetToolTip(Me.CmdNext, "更新して次へ")
        Me.CmdNext.UseVisualStyleBackColor = False
        '
        '_Text1_1
        '
        Me._Text1_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Text1_1.Location = New System.Drawing.Point(64, 20)
        Me._Text1_1.Margin = New System.Windows.Forms.Padding(4)
        Me._Text1_1.Name = "_Text1_1"
        Me._Text1_1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me._Text1_1.Size = New System.Drawing.Size(171, 30)
        Me._Text1_1.TabIndex = 0
        Me._Text1_1.TabStop = False
        Me._Text1_1.Text = ""
        '
        '_Text1_2
        '
        Me._Text1_2.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Text1_2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._Text1_2.Location = New System.Drawing.Point(64, 50)
        Me._Text1_2.Margin = New System.Windows.Forms.Padding(4)
        Me._Text1_2.Name = "_Text1_2"
        Me._Text1_2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me._Text1_2.Size = New System.Drawing.Size(309, 30)
        Me._Text1_2.TabIndex = 1
        Me._Text1_2.Text = ""
        '
        '_Text1_3
        '
        Me._Text1_3.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Text1_3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._Text1_3.Location = New System.Drawing.Point(64, 80)
        Me._Text1_3.Margin = New System.Windows.Forms.Padding(4)
        Me._Text1_3.Name = "_Text1_3"
        Me._Text1_3.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me._Text1_3.Size = New System.Drawing.Size(309, 30)
        Me._Text1_3.TabIndex = 2
        Me._Text1_3.Text = ""
        '
        '_Text1_4
        '
        Me._Text1_4.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Text1_4.HideSelection = False
        Me._Text1_4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._Text1_4.Location = New System.Drawing.Point(64, 110)
        Me._Text1_4.Margin = New System.Windows.Forms.Padding(4)
        Me._Text1_4.Name = "_Text1_4"
        Me._Text1_4.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me._Text1_4.Size = New System.Drawing.Size(309, 30)
        Me._Text1_4.TabIndex = 3
        Me._Text1_4.Text = ""
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 8.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(64, 145)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(311, 43)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Label2"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.Color.Transparent
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(21, 24)
        Me._Label1_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(33, 21)
        Me._Label1_1.TabIndex = 3
        Me._Label1_1.Text = "No"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.Color.Transparent
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(11, 90)
        Me._Label1_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(55, 21)
        Me._Label1_3.TabIndex = 2
        Me._Label1_3.Text = "所属名"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.Color.Transparent
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Location = New System.Drawing.Point(11, 60)
        Me._Label1_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(55, 21)
        Me._Label1_2.TabIndex = 1
        Me._Label1_2.Text = "選手名"
        '
        '_Label1_4
        '
        Me._Label1_4.BackColor = System.Drawing.Color.Transparent
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_4.Location = New System.Drawing.Point(11, 120)
        Me._Label1_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(55, 21)
        Me._Label1_4.TabIndex = 4
        Me._Label1_4.Text = "その他"
        '
        'テキスト編集
        '
        Me.テキスト編集.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.テキスト編集.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピー, Me.貼付})
        Me.テキスト編集.Name = "テキスト編集"
        Me.テキスト編集.Size = New System.Drawing.Size(211, 80)
        '
        'コピー
        '
        Me.コピー.Name = "コピー"
        Me.コピー.Size = New System.Drawing.Size(210, 24)
        Me.コピー.Text = "コピー(&C)"
        '
        '貼付
        '
        Me.貼付.Name = "貼付"
        Me.貼付.Size = New System.Drawing.Size(210, 24)
        Me.貼付.Text = "貼付(&P)"
        '
        'FormC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(388, 248)
        Me.Controls.Add(Me._Text1_1)
        Me.Controls.Add(Me.CmdBack)
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me.CmdNext)
        Me.Controls.Add(Me._Text1_2)
        Me.Controls.Add(Me._Text1_3)
        Me.Controls.Add(Me._Text1_4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(406, 295)
        Me.Name = "FormC"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "選手・所属名 編集"
        Me.テキスト編集.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents テキスト編集 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents コピー As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 貼付 As System.Windows.Forms.ToolStripMenuItem
#End Region

End Class
