Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class FormD
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _CmdFont_0 As System.Windows.Forms.Button
    Public WithEvents 項目隙間 As System.Windows.Forms.TextBox
    Public WithEvents 文字間隔 As System.Windows.Forms.ComboBox
    Public WithEvents _Label6_0 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents CmdOK As System.Windows.Forms.Button
    Public WithEvents _CmdFont_1 As System.Windows.Forms.Button
    Public WithEvents CmdAll As System.Windows.Forms.Button
    Public WithEvents CmdReset As System.Windows.Forms.Button
    Public WithEvents _Check2_1 As System.Windows.Forms.CheckBox
    Public WithEvents _Check2_2 As System.Windows.Forms.CheckBox
    Public WithEvents _Check2_3 As System.Windows.Forms.CheckBox
    Public WithEvents _Check2_4 As System.Windows.Forms.CheckBox
    Public WithEvents _Label6_1 As System.Windows.Forms.Label
    Public WithEvents Frame0 As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me._CmdFont_0 = New System.Windows.Forms.Button()
        Me.項目隙間 = New System.Windows.Forms.TextBox()
        Me.文字間隔 = New System.Windows.Forms.ComboBox()
        Me._Label6_0 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.Frame0 = New System.Windows.Forms.GroupBox()
        Me._CmdFont_1 = New System.Windows.Forms.Button()
        Me.CmdAll = New System.Windows.Forms.Button()
        Me.CmdReset = New System.Windows.Forms.Button()
        Me._Check2_1 = New System.Windows.Forms.CheckBox()
        Me._Check2_2 = New System.Windows.Forms.CheckBox()
        Me._Check2_3 = New System.Windows.Forms.CheckBox()
        Me._Check2_4 = New System.Windows.Forms.CheckBox()
        Me._Label6_1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.Frame0.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._CmdFont_0)
        Me.Frame1.Controls.Add(Me.項目隙間)
        Me.Frame1.Controls.Add(Me.文字間隔)
        Me.Frame1.Controls.Add(Me._Label6_0)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(11, 180)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(4)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(332, 140)
        Me.Frame1.TabIndex = 9
        Me.Frame1.TabStop = False
        '
        '_CmdFont_0
        '
        Me._CmdFont_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdFont_0.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._CmdFont_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdFont_0.Location = New System.Drawing.Point(192, 89)
        Me._CmdFont_0.Margin = New System.Windows.Forms.Padding(4)
        Me._CmdFont_0.Name = "_CmdFont_0"
        Me._CmdFont_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdFont_0.Size = New System.Drawing.Size(129, 34)
        Me._CmdFont_0.TabIndex = 9
        Me._CmdFont_0.Text = "フォント変更"
        '
        '項目隙間
        '
        Me.項目隙間.AcceptsReturn = True
        Me.項目隙間.BackColor = System.Drawing.SystemColors.Window
        Me.項目隙間.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.項目隙間.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.項目隙間.ForeColor = System.Drawing.SystemColors.WindowText
        Me.項目隙間.Location = New System.Drawing.Point(171, 18)
        Me.項目隙間.Margin = New System.Windows.Forms.Padding(4)
        Me.項目隙間.Name = "項目隙間"
        Me.項目隙間.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.項目隙間.Size = New System.Drawing.Size(52, 30)
        Me.項目隙間.TabIndex = 7
        '
        '文字間隔
        '
        Me.文字間隔.BackColor = System.Drawing.SystemColors.Window
        Me.文字間隔.Cursor = System.Windows.Forms.Cursors.Default
        Me.文字間隔.ForeColor = System.Drawing.SystemColors.WindowText
        Me.文字間隔.Location = New System.Drawing.Point(171, 50)
        Me.文字間隔.Margin = New System.Windows.Forms.Padding(4)
        Me.文字間隔.Name = "文字間隔"
        Me.文字間隔.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.文字間隔.Size = New System.Drawing.Size(64, 31)
        Me.文字間隔.TabIndex = 8
        '
        '_Label6_0
        '
        Me._Label6_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label6_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label6_0.Location = New System.Drawing.Point(11, 80)
        Me._Label6_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label6_0.Name = "_Label6_0"
        Me._Label6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_0.Size = New System.Drawing.Size(173, 47)
        Me._Label6_0.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(32, 50)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(140, 26)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "文字間隔：文字幅の"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(32, 20)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(131, 24)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "項目間の隙間："
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(235, 20)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(55, 25)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "mm"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(245, 50)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(23, 21)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "%"
        '
        'CmdOK
        '
        Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOK.Location = New System.Drawing.Point(224, 328)
        Me.CmdOK.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOK.Size = New System.Drawing.Size(119, 41)
        Me.CmdOK.TabIndex = 10
        Me.CmdOK.Text = "O　K"
        '
        'Frame0
        '
        Me.Frame0.BackColor = System.Drawing.SystemColors.Control
        Me.Frame0.Controls.Add(Me._CmdFont_1)
        Me.Frame0.Controls.Add(Me.CmdAll)
        Me.Frame0.Controls.Add(Me.CmdReset)
        Me.Frame0.Controls.Add(Me._Check2_1)
        Me.Frame0.Controls.Add(Me._Check2_2)
        Me.Frame0.Controls.Add(Me._Check2_3)
        Me.Frame0.Controls.Add(Me._Check2_4)
        Me.Frame0.Controls.Add(Me._Label6_1)
        Me.Frame0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame0.Location = New System.Drawing.Point(11, 30)
        Me.Frame0.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame0.Name = "Frame0"
        Me.Frame0.Padding = New System.Windows.Forms.Padding(4)
        Me.Frame0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame0.Size = New System.Drawing.Size(332, 141)
        Me.Frame0.TabIndex = 0
        Me.Frame0.TabStop = False
        '
        '_CmdFont_1
        '
        Me._CmdFont_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdFont_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._CmdFont_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdFont_1.Location = New System.Drawing.Point(192, 80)
        Me._CmdFont_1.Margin = New System.Windows.Forms.Padding(4)
        Me._CmdFont_1.Name = "_CmdFont_1"
        Me._CmdFont_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdFont_1.Size = New System.Drawing.Size(119, 34)
        Me._CmdFont_1.TabIndex = 6
        Me._CmdFont_1.Text = "フォント変更"
        '
        'CmdAll
        '
        Me.CmdAll.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAll.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.CmdAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAll.Location = New System.Drawing.Point(160, 50)
        Me.CmdAll.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdAll.Name = "CmdAll"
        Me.CmdAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAll.Size = New System.Drawing.Size(76, 30)
        Me.CmdAll.TabIndex = 5
        Me.CmdAll.TabStop = False
        Me.CmdAll.Text = "全選択"
        Me.CmdAll.UseVisualStyleBackColor = False
        Me.CmdAll.Visible = False
        '
        'CmdReset
        '
        Me.CmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.CmdReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdReset.Font = New System.Drawing.Font("メイリオ", 7.0!)
        Me.CmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdReset.Location = New System.Drawing.Point(75, 50)
        Me.CmdReset.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdReset.Name = "CmdReset"
        Me.CmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdReset.Size = New System.Drawing.Size(76, 30)
        Me.CmdReset.TabIndex = 4
        Me.CmdReset.TabStop = False
        Me.CmdReset.Text = "全リセット"
        Me.CmdReset.UseVisualStyleBackColor = False
        Me.CmdReset.Visible = False
        '
        '_Check2_1
        '
        Me._Check2_1.BackColor = System.Drawing.Color.Transparent
        Me._Check2_1.Checked = True
        Me._Check2_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check2_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Check2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check2_1.Location = New System.Drawing.Point(11, 20)
        Me._Check2_1.Margin = New System.Windows.Forms.Padding(4)
        Me._Check2_1.Name = "_Check2_1"
        Me._Check2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check2_1.Size = New System.Drawing.Size(56, 32)
        Me._Check2_1.TabIndex = 0
        Me._Check2_1.Tag = "NI"
        Me._Check2_1.Text = "No"
        Me._Check2_1.UseVisualStyleBackColor = False
        '
        '_Check2_2
        '
        Me._Check2_2.BackColor = System.Drawing.Color.Transparent
        Me._Check2_2.Checked = True
        Me._Check2_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check2_2.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Check2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check2_2.Location = New System.Drawing.Point(77, 20)
        Me._Check2_2.Margin = New System.Windows.Forms.Padding(4)
        Me._Check2_2.Name = "_Check2_2"
        Me._Check2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check2_2.Size = New System.Drawing.Size(84, 32)
        Me._Check2_2.TabIndex = 1
        Me._Check2_2.Tag = "NN"
        Me._Check2_2.Text = "選手名"
        Me._Check2_2.UseVisualStyleBackColor = False
        '
        '_Check2_3
        '
        Me._Check2_3.BackColor = System.Drawing.Color.Transparent
        Me._Check2_3.Checked = True
        Me._Check2_3.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check2_3.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Check2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check2_3.Location = New System.Drawing.Point(171, 20)
        Me._Check2_3.Margin = New System.Windows.Forms.Padding(4)
        Me._Check2_3.Name = "_Check2_3"
        Me._Check2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check2_3.Size = New System.Drawing.Size(75, 32)
        Me._Check2_3.TabIndex = 2
        Me._Check2_3.Tag = "NS"
        Me._Check2_3.Text = "所属"
        Me._Check2_3.UseVisualStyleBackColor = False
        '
        '_Check2_4
        '
        Me._Check2_4.BackColor = System.Drawing.Color.Transparent
        Me._Check2_4.Checked = True
        Me._Check2_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check2_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check2_4.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Check2_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check2_4.Location = New System.Drawing.Point(249, 20)
        Me._Check2_4.Margin = New System.Windows.Forms.Padding(4)
        Me._Check2_4.Name = "_Check2_4"
        Me._Check2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check2_4.Size = New System.Drawing.Size(90, 32)
        Me._Check2_4.TabIndex = 3
        Me._Check2_4.Tag = "NO"
        Me._Check2_4.Text = "その他"
        Me._Check2_4.UseVisualStyleBackColor = False
        '
        '_Label6_1
        '
        Me._Label6_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label6_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label6_1.Location = New System.Drawing.Point(11, 56)
        Me._Label6_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label6_1.Name = "_Label6_1"
        Me._Label6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_1.Size = New System.Drawing.Size(173, 81)
        Me._Label6_1.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(22, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(321, 26)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "変更したい項目にチェックを入れて下さい"
        '
        'FormD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(356, 392)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.Frame0)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormD"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "フォント・文字間隔 "
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame0.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
