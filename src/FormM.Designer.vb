<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FormM
#Region "Windows フォーム デザイナによって生成されたコード "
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
	Public WithEvents picIcon As System.Windows.Forms.PictureBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents lblVersion As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormM))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.picIcon = New System.Windows.Forms.PictureBox
		Me.cmdOK = New System.Windows.Forms.Button
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lblVersion = New System.Windows.Forms.Label
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		picIcon.BackColor = System.Drawing.SystemColors.Control
		picIcon.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		picIcon.Cursor = System.Windows.Forms.Cursors.Default
		picIcon.ForeColor = System.Drawing.SystemColors.ControlText
		picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
		picIcon.Location = New System.Drawing.Point(12, 80)
		picIcon.Name = "picIcon"
		picIcon.RightToLeft = System.Windows.Forms.RightToLeft.No
		picIcon.Size = New System.Drawing.Size(36, 36)
		picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		picIcon.TabIndex = 1
		picIcon.TabStop = False
		cmdOK.BackColor = System.Drawing.SystemColors.ButtonFace
		cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
		cmdOK.Font = New System.Drawing.Font("メイリオ", 9.0!)
		cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		cmdOK.Location = New System.Drawing.Point(192, 96)
		cmdOK.Name = "cmdOK"
		cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		cmdOK.Size = New System.Drawing.Size(92, 31)
		cmdOK.TabIndex = 0
		cmdOK.Text = "OK"
		cmdOK.UseVisualStyleBackColor = False
		lblTitle.BackColor = System.Drawing.Color.Transparent
		lblTitle.Cursor = System.Windows.Forms.Cursors.Default
		lblTitle.Font = New System.Drawing.Font("メイリオ", 7.0!)
		lblTitle.ForeColor = System.Drawing.Color.Black
		lblTitle.Location = New System.Drawing.Point(9, 16)
		lblTitle.Name = "lblTitle"
		lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblTitle.Size = New System.Drawing.Size(293, 32)
		lblTitle.TabIndex = 2
		lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		lblVersion.BackColor = System.Drawing.Color.Transparent
		lblVersion.Cursor = System.Windows.Forms.Cursors.Default
		lblVersion.Font = New System.Drawing.Font("メイリオ", 7.0!)
		lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
		lblVersion.Location = New System.Drawing.Point(64, 48)
		lblVersion.Name = "lblVersion"
		lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		lblVersion.Size = New System.Drawing.Size(241, 32)
		lblVersion.TabIndex = 3
		lblVersion.Text = " "
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdOK
		Me.ClientSize = New System.Drawing.Size(307, 148)
		Me.Controls.Add(picIcon)
		Me.Controls.Add(cmdOK)
		Me.Controls.Add(lblTitle)
		Me.Controls.Add(lblVersion)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(156, 129)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FormM"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "ﾊﾞｰｼﾞｮﾝ情報"
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
