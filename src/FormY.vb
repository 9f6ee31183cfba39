''' <summary>
''' Offers choices 1 through one less than the current wk(ix).Fight, stores the pick in OneKeisen,
''' saves it with TmpSave, then closes and shows Form1.
''' </summary>
Friend Class FormY
	Inherits System.Windows.Forms.Form
	'------------------------------------------------------------------------------
	Dim sp, MFt, ep As Short

	'------------------------------------------------------------------------------
	Private Sub FormY_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error Resume Next

		MFt = wk(ix).Fight

		Combo1.Items.Clear()
		Dim i As Short
		' With Fight 4 the list is 1, 2, 3; Fight of 1 or less leaves it empty.
		For i = 1 To MFt - 1
			Combo1.Items.Add(CStr(i))
		Next i
		Combo1.Text = OneKeisen

	End Sub

	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
		On Error Resume Next
		' Text is copied as typed, so unlisted values pass through.
		OneKeisen = Combo1.Text

		Dim stmpSavePlaceName As String = "ワンクリック罫線設定"
		TmpSave(stmpSavePlaceName, True)

		Me.Close()

		Form1.Show()

	End Sub
End Class
