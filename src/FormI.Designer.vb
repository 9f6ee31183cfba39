<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormI
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード "

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _Opt_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Opt_2 As System.Windows.Forms.RadioButton
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents CmdOK As System.Windows.Forms.Button
    'メモ: 次のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me._Opt_1 = New System.Windows.Forms.RadioButton()
        Me._Opt_2 = New System.Windows.Forms.RadioButton()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.RTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._Opt_1)
        Me.Frame1.Controls.Add(Me._Opt_2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, -9)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(4)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(172, 50)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        '
        '_Opt_1
        '
        Me._Opt_1.BackColor = System.Drawing.SystemColors.Control
        Me._Opt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Opt_1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Opt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Opt_1.Location = New System.Drawing.Point(11, 14)
        Me._Opt_1.Margin = New System.Windows.Forms.Padding(4)
        Me._Opt_1.Name = "_Opt_1"
        Me._Opt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Opt_1.Size = New System.Drawing.Size(55, 34)
        Me._Opt_1.TabIndex = 4
        Me._Opt_1.TabStop = True
        Me._Opt_1.Text = "縦"
        Me._Opt_1.UseVisualStyleBackColor = False
        '
        '_Opt_2
        '
        Me._Opt_2.BackColor = System.Drawing.SystemColors.Control
        Me._Opt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Opt_2.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me._Opt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Opt_2.Location = New System.Drawing.Point(107, 14)
        Me._Opt_2.Margin = New System.Windows.Forms.Padding(4)
        Me._Opt_2.Name = "_Opt_2"
        Me._Opt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Opt_2.Size = New System.Drawing.Size(55, 34)
        Me._Opt_2.TabIndex = 3
        Me._Opt_2.TabStop = True
        Me._Opt_2.Text = "横"
        Me._Opt_2.UseVisualStyleBackColor = False
        '
        'CmdOK
        '
        Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOK.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOK.Location = New System.Drawing.Point(299, 80)
        Me.CmdOK.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOK.Size = New System.Drawing.Size(108, 30)
        Me.CmdOK.TabIndex = 1
        Me.CmdOK.Text = "O　K "
        '
        'RTextBox1
        '
        Me.RTextBox1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.RTextBox1.Location = New System.Drawing.Point(11, 42)
        Me.RTextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.RTextBox1.Name = "RTextBox1"
        Me.RTextBox1.Size = New System.Drawing.Size(392, 30)
        Me.RTextBox1.TabIndex = 3
        Me.RTextBox1.Text = ""
        '
        'FormI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(416, 122)
        Me.Controls.Add(Me.RTextBox1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.CmdOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(10, 36)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormI"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "内容編集"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RTextBox1 As System.Windows.Forms.RichTextBox
#End Region 
End Class
