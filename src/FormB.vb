''' <summary>
''' Lets the user set a custom paper height and width in millimetres, starting from Form9's paper
''' settings. Preview takes Form9.wPaper, fills the size list from SzDef, shows the stored sizes as
''' millimetres and opens the form. Picking a list entry refills both boxes to match the current
''' orientation. OK checks both boxes, converts them back to stored units, updates the SzDef entry
''' whose Size is 256 and Form9.wPaper, then sets FB_updt True.
''' </summary>
Friend Class FormB
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Holds the millimetre text shown when Preview ran. Index 1 is height and index 2 is width;
	''' Cancel and failed checks restore from here.
	''' </summary>
	Private WLength(2) As String
	''' <summary>
	''' Upper limits in millimetres for the boxes, indexed like WLength.
	''' </summary>
	Private limt(2) As Short
	
	Private tWid As Single
	Private tHei As Single
	Private tOri As Boolean
	Private tSiz As Short
	
	''' <summary>
	''' The working paper setting, which is written back to Form9.wPaper only when OK succeeds.
	''' </summary>
	Private wPaper1 As prtdt
	
	Public Label As System.Windows.Forms.Label()
	Public Label4 As System.Windows.Forms.Label()
	Public Label6 As System.Windows.Forms.Label()
	Public TxtLng As System.Windows.Forms.TextBox() 
	
	Private Sub FormB_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error Resume Next
		
		コントロール配列セット()
		
	End Sub
	
	Public Sub Preview()
		On Error Resume Next
		
		FB_updt = False
		wPaper1 = Form9.wPaper
		' The control arrays are needed below, before ShowForm runs FormB_Load.
		コントロール配列セット()
		
		
		' Detached while the list is filled so the handler cannot overwrite the boxes.
		RemoveHandler Cmb用紙.SelectedIndexChanged, AddressOf Cmb用紙_SelectedIndexChanged

		Dim i As Short
		For i = 0 To UBound(SzDef)
			Cmb用紙.Items.Add(SzDef(i).DisplayName)
		Next 
		
		AddHandler Cmb用紙.SelectedIndexChanged, AddressOf Cmb用紙_SelectedIndexChanged
		
		limt(1) = 2000
		limt(2) = 2000
		
		Label(1).Text = "<" & limt(1) & "mm"
		Label(1).Visible = True
		Label(2).Text = "<" & limt(2) & "mm"
		Label(2).Visible = True
		
		' Stored sizes are 56.7 units per millimetre, so a height of 16838 shows as 297.
		TxtLng(1).Text = CShort(wPaper1.Height / 56.7!)
		TxtLng(2).Text = CShort(wPaper1.Width / 56.7!)
		WLength(1) = TxtLng(1).Text
		WLength(2) = TxtLng(2).Text
		
		ShowForm((Me), 1, Form1)
		
	End Sub
	
	Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
		On Error Resume Next
		
		TxtLng(1).Text = WLength(1)
		TxtLng(2).Text = WLength(2)
		
	End Sub
	
	Private Sub Cmb用紙_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmb用紙.SelectedIndexChanged
		On Error Resume Next
		
		Dim i As Short
		i = Cmb用紙.SelectedIndex
		If i > Cmb用紙.Items.Count - 1 Or i < 0 Then Exit Sub
		
		' Swaps the sides when the entry's shape disagrees with Landscape. For a landscape page
		' and an entry 297 tall by 210 wide, box 1 gets 210.
		If (wPaper1.Landscape And (SzDef(i).Height > SzDef(i).Width)) Or (Not wPaper1.Landscape And (SzDef(i).Height < SzDef(i).Width)) Then
			TxtLng(1).Text = Format(SzDef(i).Width / 56.7!, "#####0#")
			TxtLng(2).Text = Format(SzDef(i).Height / 56.7!, "#####0#")
		Else
			TxtLng(1).Text = Format(SzDef(i).Height / 56.7!, "#####0#")
			TxtLng(2).Text = Format(SzDef(i).Width / 56.7!, "#####0#")
		End If
		
	End Sub
	
	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
		On Error Resume Next
		
		Dim i As Short
		
		For i = 1 To 2
			If Not IsNumeric(TxtLng(i).Text) Then
				MsgBox("数字を入力してください")
				TxtLng(i).Text = WLength(i)
				TxtLng(i).Focus()
				Exit Sub
			End If
			
			' Each box must be between 0 and its limit, inclusive.
			If CShort(TxtLng(i).Text) < 0 Or CShort(TxtLng(i).Text) > limt(i) Then
				MsgBox("0mm以上" & limt(i) & "mm以下を入力してください")
				TxtLng(i).Text = WLength(i)
				TxtLng(i).Focus()
				Exit Sub
			End If
		Next 
		
		wPaper1.Height = CInt(TxtLng(1).Text) * 56.7!
		wPaper1.Width = CInt(TxtLng(2).Text) * 56.7!
		' Equal sides count as landscape.
		wPaper1.Landscape = IIf(wPaper1.Height > wPaper1.Width, False, True)
		
		
		For i = 0 To UBound(SzDef)
			' Only the entry with Size 256 takes the custom size. Its display name gains the
			' dimensions, such as "297 x 210mm", unless it already contains "mm".
			If SzDef(i).Size = 256 Then
				wPaper1.SizeName = SzDef(i).SizeName
				wPaper1.Size = SzDef(i).Size
				SzDef(i).Width = wPaper1.Width
				SzDef(i).Height = wPaper1.Height
				SzDef(i).DisplayName = SzDef(i).SizeName
				If InStr(SzDef(i).SizeName, "mm") = 0 Then
					SzDef(i).DisplayName &= " " & Format(SzDef(i).Height / 56.7!, "###0") & " x " & Format(SzDef(i).Width / 56.7!, "###0") & "mm"
				End If
				PaperSizeUpdate(wPaper1)
				Exit For
			End If
		Next 
		
		Form9.wPaper = wPaper1
		
		FB_updt = True
		Me.Close()
		
	End Sub
	
	''' <summary>
	''' Fills the control arrays from the designer controls, leaving index 0 of Label and TxtLng
	''' empty so indices 1 and 2 line up with height and width.
	''' </summary>
	Private Sub コントロール配列セット()
		On Error Resume Next
		
		ReDim Label(2)
		Label(1) = _Label_1
		Label(2) = _Label_2
		
		ReDim Label4(1)
		Label4(0) = _Label4_0
		Label4(1) = _Label4_1
		
		ReDim Label6(1)
		Label6(0) = _Label6_0
		Label6(1) = _Label6_1
		
		ReDim TxtLng(2)
		TxtLng(1) = _TxtLng_1
		TxtLng(2) = _TxtLng_2
	End Sub

End Class
