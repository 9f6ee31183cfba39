<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FormG
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub


    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Chk付加 As System.Windows.Forms.CheckBox
    Public WithEvents CmdOK As System.Windows.Forms.Button
    Public WithEvents Txt試合順 As System.Windows.Forms.RichTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Chk付加 = New System.Windows.Forms.CheckBox()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.Txt試合順 = New System.Windows.Forms.RichTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Chk付加
        '
        Me.Chk付加.BackColor = System.Drawing.SystemColors.Control
        Me.Chk付加.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chk付加.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Chk付加.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk付加.Location = New System.Drawing.Point(32, 274)
        Me.Chk付加.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Chk付加.Name = "Chk付加"
        Me.Chk付加.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chk付加.Size = New System.Drawing.Size(172, 29)
        Me.Chk付加.TabIndex = 3
        Me.Chk付加.Text = "自動的に付加する"
        Me.Chk付加.UseVisualStyleBackColor = False
        '
        'CmdOK
        '
        Me.CmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOK.Location = New System.Drawing.Point(53, 310)
        Me.CmdOK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOK.Size = New System.Drawing.Size(129, 40)
        Me.CmdOK.TabIndex = 1
        Me.CmdOK.Text = "OK"
        Me.CmdOK.UseVisualStyleBackColor = False
        '
        'Txt試合順
        '
        Me.Txt試合順.Location = New System.Drawing.Point(32, 77)
        Me.Txt試合順.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt試合順.Name = "Txt試合順"
        Me.Txt試合順.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Txt試合順.Size = New System.Drawing.Size(160, 199)
        Me.Txt試合順.TabIndex = 0
        Me.Txt試合順.Text = ""
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(13, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(209, 86)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "結果詳細の前に自動的に文字を付加します。　　　　　　　※2文字で10個まで 。"
        '
        'FormG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(235, 361)
        Me.Controls.Add(Me.Chk付加)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.Txt試合順)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormG"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "結果詳細の試合順付加"
        Me.ResumeLayout(False)

    End Sub
End Class
