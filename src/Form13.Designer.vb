<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form13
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbGyokan = New System.Windows.Forms.ComboBox()
        Me.Cmd更新 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(57, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "行間 (mm)"
        '
        'CmbGyokan
        '
        Me.CmbGyokan.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.CmbGyokan.FormattingEnabled = True
        Me.CmbGyokan.Items.AddRange(New Object() {"0.1", "0.2", "0.3", "0.4", "0.5", "0.6", "0.7", "0.8", "1.0", "1.2", "1.4", "1.6", "1.8", "2.0", "3.0", "4.0"})
        Me.CmbGyokan.Location = New System.Drawing.Point(60, 46)
        Me.CmbGyokan.Name = "CmbGyokan"
        Me.CmbGyokan.Size = New System.Drawing.Size(138, 35)
        Me.CmbGyokan.TabIndex = 1
        '
        'Cmd更新
        '
        Me.Cmd更新.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Cmd更新.Location = New System.Drawing.Point(130, 100)
        Me.Cmd更新.Name = "Cmd更新"
        Me.Cmd更新.Size = New System.Drawing.Size(68, 30)
        Me.Cmd更新.TabIndex = 2
        Me.Cmd更新.Text = "更 新"
        Me.Cmd更新.UseVisualStyleBackColor = True
        '
        'Form13
        '
        Me.ClientSize = New System.Drawing.Size(246, 159)
        Me.Controls.Add(Me.Cmd更新)
        Me.Controls.Add(Me.CmbGyokan)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form13"
        Me.Text = "得点詳細の行間"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbGyokan As System.Windows.Forms.ComboBox
    Friend WithEvents Cmd更新 As System.Windows.Forms.Button
End Class
