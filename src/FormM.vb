Option Strict Off
Option Explicit On
Friend Class FormM
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Closing the dialog is the only thing the OK button does.
	''' </summary>
	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' All captions are filled from the assembly info on load, so they follow the project's
	''' assembly settings.
	''' </summary>
	Private Sub FormM_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.Text = My.Application.Info.Title & "のバージョン情報"
		lblTitle.Text = "アプリケーション    " & My.Application.Info.Title
		lblVersion.Text = "バージョン 　   " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision

	End Sub
End Class
