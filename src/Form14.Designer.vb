<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form14
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.最終回戦のみ表示 = New System.Windows.Forms.RadioButton()
        Me.全回戦表示 = New System.Windows.Forms.RadioButton()
        Me.シードのみ表示 = New System.Windows.Forms.RadioButton()
        Me.チーム名にカッコをつける = New System.Windows.Forms.CheckBox()
        Me.更新 = New System.Windows.Forms.Button()
        Me.勝ち上りチーム名表示 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.最終回戦のみ表示)
        Me.GroupBox1.Controls.Add(Me.全回戦表示)
        Me.GroupBox1.Controls.Add(Me.シードのみ表示)
        Me.GroupBox1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 73)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 115)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        '最終回戦のみ表示
        '
        Me.最終回戦のみ表示.BackColor = System.Drawing.SystemColors.Control
        Me.最終回戦のみ表示.Cursor = System.Windows.Forms.Cursors.Default
        Me.最終回戦のみ表示.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.最終回戦のみ表示.ForeColor = System.Drawing.SystemColors.ControlText
        Me.最終回戦のみ表示.Location = New System.Drawing.Point(29, 78)
        Me.最終回戦のみ表示.Margin = New System.Windows.Forms.Padding(4)
        Me.最終回戦のみ表示.Name = "最終回戦のみ表示"
        Me.最終回戦のみ表示.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.最終回戦のみ表示.Size = New System.Drawing.Size(164, 27)
        Me.最終回戦のみ表示.TabIndex = 2
        Me.最終回戦のみ表示.TabStop = True
        Me.最終回戦のみ表示.Text = "最終回戦のみ表示"
        Me.最終回戦のみ表示.UseVisualStyleBackColor = True
        '
        '全回戦表示
        '
        Me.全回戦表示.BackColor = System.Drawing.SystemColors.Control
        Me.全回戦表示.Cursor = System.Windows.Forms.Cursors.Default
        Me.全回戦表示.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.全回戦表示.ForeColor = System.Drawing.SystemColors.ControlText
        Me.全回戦表示.Location = New System.Drawing.Point(29, 48)
        Me.全回戦表示.Margin = New System.Windows.Forms.Padding(4)
        Me.全回戦表示.Name = "全回戦表示"
        Me.全回戦表示.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.全回戦表示.Size = New System.Drawing.Size(164, 27)
        Me.全回戦表示.TabIndex = 1
        Me.全回戦表示.TabStop = True
        Me.全回戦表示.Text = "全回戦表示"
        Me.全回戦表示.UseVisualStyleBackColor = True
        '
        'シードのみ表示
        '
        Me.シードのみ表示.BackColor = System.Drawing.SystemColors.Control
        Me.シードのみ表示.Cursor = System.Windows.Forms.Cursors.Default
        Me.シードのみ表示.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.シードのみ表示.ForeColor = System.Drawing.SystemColors.ControlText
        Me.シードのみ表示.Location = New System.Drawing.Point(29, 18)
        Me.シードのみ表示.Margin = New System.Windows.Forms.Padding(4)
        Me.シードのみ表示.Name = "シードのみ表示"
        Me.シードのみ表示.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.シードのみ表示.Size = New System.Drawing.Size(164, 27)
        Me.シードのみ表示.TabIndex = 1
        Me.シードのみ表示.TabStop = True
        Me.シードのみ表示.Text = "シードのみ表示"
        Me.シードのみ表示.UseVisualStyleBackColor = True
        '
        'チーム名にカッコをつける
        '
        Me.チーム名にカッコをつける.AutoSize = True
        Me.チーム名にカッコをつける.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.チーム名にカッコをつける.Location = New System.Drawing.Point(27, 40)
        Me.チーム名にカッコをつける.Name = "チーム名にカッコをつける"
        Me.チーム名にカッコをつける.Size = New System.Drawing.Size(197, 27)
        Me.チーム名にカッコをつける.TabIndex = 1
        Me.チーム名にカッコをつける.Text = "チーム名に括弧をつける"
        Me.チーム名にカッコをつける.UseVisualStyleBackColor = True
        '
        '更新
        '
        Me.更新.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.更新.Location = New System.Drawing.Point(150, 194)
        Me.更新.Name = "更新"
        Me.更新.Size = New System.Drawing.Size(104, 47)
        Me.更新.TabIndex = 2
        Me.更新.Text = "更　新"
        Me.更新.UseVisualStyleBackColor = True
        '
        '勝ち上りチーム名表示
        '
        Me.勝ち上りチーム名表示.AutoSize = True
        Me.勝ち上りチーム名表示.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.勝ち上りチーム名表示.Location = New System.Drawing.Point(27, 7)
        Me.勝ち上りチーム名表示.Name = "勝ち上りチーム名表示"
        Me.勝ち上りチーム名表示.Size = New System.Drawing.Size(227, 27)
        Me.勝ち上りチーム名表示.TabIndex = 3
        Me.勝ち上りチーム名表示.Text = "勝ち上りチーム名を表示する"
        Me.勝ち上りチーム名表示.UseVisualStyleBackColor = True
        '
        'Form14
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(275, 253)
        Me.Controls.Add(Me.勝ち上りチーム名表示)
        Me.Controls.Add(Me.更新)
        Me.Controls.Add(Me.チーム名にカッコをつける)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form14"
        Me.Text = "Form14"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 最終回戦のみ表示 As System.Windows.Forms.RadioButton
    Friend WithEvents 全回戦表示 As System.Windows.Forms.RadioButton
    Friend WithEvents シードのみ表示 As System.Windows.Forms.RadioButton
    Friend WithEvents チーム名にカッコをつける As System.Windows.Forms.CheckBox
    Friend WithEvents 更新 As System.Windows.Forms.Button
    Friend WithEvents 勝ち上りチーム名表示 As System.Windows.Forms.CheckBox
End Class
