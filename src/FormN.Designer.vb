<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FormN
#Region "Windows フォーム デザイナーで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナーで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents ProductID As System.Windows.Forms.TextBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents ReleaseKey As System.Windows.Forms.TextBox
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。 
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.ProductID = New System.Windows.Forms.TextBox
        Me.Command1 = New System.Windows.Forms.Button
        Me.ReleaseKey = New System.Windows.Forms.TextBox
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProductID
        '
        Me.ProductID.AcceptsReturn = True
        Me.ProductID.BackColor = System.Drawing.SystemColors.Window
        Me.ProductID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ProductID.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.ProductID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ProductID.Location = New System.Drawing.Point(119, 70)
        Me.ProductID.MaxLength = 0
        Me.ProductID.Name = "ProductID"
        Me.ProductID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ProductID.Size = New System.Drawing.Size(185, 25)
        Me.ProductID.TabIndex = 5
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(184, 134)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(97, 31)
        Me.Command1.TabIndex = 4
        Me.Command1.Text = "入力OK "
        Me.Command1.UseVisualStyleBackColor = False
        '
        'ReleaseKey
        '
        Me.ReleaseKey.AcceptsReturn = True
        Me.ReleaseKey.BackColor = System.Drawing.SystemColors.Window
        Me.ReleaseKey.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ReleaseKey.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.ReleaseKey.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ReleaseKey.Location = New System.Drawing.Point(119, 102)
        Me.ReleaseKey.MaxLength = 0
        Me.ReleaseKey.Name = "ReleaseKey"
        Me.ReleaseKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ReleaseKey.Size = New System.Drawing.Size(185, 25)
        Me.ReleaseKey.TabIndex = 0
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Location = New System.Drawing.Point(306, 21)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(32, 32)
        Me.Image1.TabIndex = 6
        Me.Image1.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(214, 59)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "解除キーを入力する場合は、下のプロダクトIDを使用します"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(39, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(74, 29)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "解除キー"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(11, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(102, 26)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "プロダクトID"
        '
        'FormN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(350, 183)
        Me.Controls.Add(Me.ProductID)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.ReleaseKey)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormN"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "解除ｷｰの入力"
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
