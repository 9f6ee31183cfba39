''' <summary>
''' Fills Combo1 with 1 to one less than wk(ix).Fight and preselects AutoKeisen; OK stores the pick
''' in AutoKeisen, saves it with TmpSave and returns to Form1.
''' </summary>
Friend Class FormV
	Inherits System.Windows.Forms.Form
	Dim sp, MFt, ep As Short
	
	Private Sub FormV_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		On Error GoTo Err_FormV
		
		MFt = wk(ix).Fight
		Combo1.Items.Clear() 
		For ix As short = 1 To MFt - 1
			Combo1.Items.Add(CStr(ix))
		Next ix
		
		Combo1.Text = CStr(AutoKeisen)
		
		Exit Sub
Err_FormV: 
		On Error GoTo 0
	End Sub
	
	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
		
		On Error GoTo Err_CmdOK
		
		' Non-numeric text makes CShort fail, so the handler exits without saving or closing.
		AutoKeisen = CShort(Combo1.Text)
		TmpSave("自動罫線設定", True)
		Me.Close()
		Form1.Show()
		Exit Sub
Err_CmdOK: 
		On Error GoTo 0
	End Sub
End Class
