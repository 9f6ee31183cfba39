<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form5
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
        Me.プレビュー = New System.Windows.Forms.PrintPreviewControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Num部数 = New System.Windows.Forms.NumericUpDown()
        Me.Opt全頁 = New System.Windows.Forms.RadioButton()
        Me.Opt現頁 = New System.Windows.Forms.RadioButton()
        Me.Cmd印刷 = New System.Windows.Forms.Button()
        Me.Cmd閉じる = New System.Windows.Forms.Button()
        CType(Me.Num部数, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'プレビュー
        '
        Me.プレビュー.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.プレビュー.AutoZoom = True
        Me.プレビュー.Location = New System.Drawing.Point(12, 12)
        Me.プレビュー.Name = "プレビュー"
        Me.プレビュー.Size = New System.Drawing.Size(560, 480)
        Me.プレビュー.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(12, 508)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "部数"
        '
        'Num部数
        '
        Me.Num部数.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Num部数.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Num部数.Location = New System.Drawing.Point(54, 505)
        Me.Num部数.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.Num部数.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Num部数.Name = "Num部数"
        Me.Num部数.Size = New System.Drawing.Size(56, 25)
        Me.Num部数.TabIndex = 2
        Me.Num部数.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Opt全頁
        '
        Me.Opt全頁.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Opt全頁.AutoSize = True
        Me.Opt全頁.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Opt全頁.Location = New System.Drawing.Point(130, 506)
        Me.Opt全頁.Name = "Opt全頁"
        Me.Opt全頁.Size = New System.Drawing.Size(84, 22)
        Me.Opt全頁.TabIndex = 3
        Me.Opt全頁.TabStop = True
        Me.Opt全頁.Text = "全ページ"
        Me.Opt全頁.UseVisualStyleBackColor = True
        '
        'Opt現頁
        '
        Me.Opt現頁.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Opt現頁.AutoSize = True
        Me.Opt現頁.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Opt現頁.Location = New System.Drawing.Point(220, 506)
        Me.Opt現頁.Name = "Opt現頁"
        Me.Opt現頁.Size = New System.Drawing.Size(108, 22)
        Me.Opt現頁.TabIndex = 4
        Me.Opt現頁.Text = "現在のページ"
        Me.Opt現頁.UseVisualStyleBackColor = True
        '
        'Cmd印刷
        '
        Me.Cmd印刷.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd印刷.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Cmd印刷.Location = New System.Drawing.Point(420, 502)
        Me.Cmd印刷.Name = "Cmd印刷"
        Me.Cmd印刷.Size = New System.Drawing.Size(72, 30)
        Me.Cmd印刷.TabIndex = 5
        Me.Cmd印刷.Text = "印 刷"
        Me.Cmd印刷.UseVisualStyleBackColor = True
        '
        'Cmd閉じる
        '
        Me.Cmd閉じる.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd閉じる.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Cmd閉じる.Location = New System.Drawing.Point(500, 502)
        Me.Cmd閉じる.Name = "Cmd閉じる"
        Me.Cmd閉じる.Size = New System.Drawing.Size(72, 30)
        Me.Cmd閉じる.TabIndex = 6
        Me.Cmd閉じる.Text = "閉じる"
        Me.Cmd閉じる.UseVisualStyleBackColor = True
        '
        'Form5
        '
        Me.CancelButton = Me.Cmd閉じる
        Me.ClientSize = New System.Drawing.Size(584, 544)
        Me.Controls.Add(Me.Cmd閉じる)
        Me.Controls.Add(Me.Cmd印刷)
        Me.Controls.Add(Me.Opt現頁)
        Me.Controls.Add(Me.Opt全頁)
        Me.Controls.Add(Me.Num部数)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.プレビュー)
        Me.MinimizeBox = False
        Me.Name = "Form5"
        Me.Text = "印刷プレビュー"
        CType(Me.Num部数, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents プレビュー As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Num部数 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Opt全頁 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt現頁 As System.Windows.Forms.RadioButton
    Friend WithEvents Cmd印刷 As System.Windows.Forms.Button
    Friend WithEvents Cmd閉じる As System.Windows.Forms.Button
End Class
