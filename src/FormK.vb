' Lets the user edit two line styles for the current frame wk(ix): the normal line (NLine) and the
' winner line (VLine), each with a width, a solid or dotted kind and a colour. Load copies both
' styles out of BLine through the frame's pointers and fills the paired controls, where index 1 is
' the normal line and 2 the winner line. It then draws previews and attaches handlers; each
' handler changes only the working copy and redraws. OK registers both styles for every frame in
' the range wakuMsg returns, repoints that frame's Lin1 lines, saves and returns to Form1.
Option Strict Off
Option Explicit On
Friend Class FormK
	Inherits System.Windows.Forms.Form
	
	
	Dim VLine As lsdt
	Dim Vp As Short
	Dim NLine As lsdt
	Dim Np As Short
	
	Dim Capt As String
	Dim Fx As Short
	Dim CmbLineKind() As System.Windows.Forms.ComboBox
	Dim CmdColor() As System.Windows.Forms.Button
	Dim LWidth() As System.Windows.Forms.ComboBox
	Dim Label2() As System.Windows.Forms.Label
	
	
	Private Sub FormK_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error Resume Next
		Dim bx As Short
		Dim cx As Short
		Dim Lx As Boolean
		' The control arrays must be filled before anything indexes them. Handlers are attached
		' last, so setting the initial texts and indexes below does not write back into NLine or
		' VLine or redraw early.
		Call コントロールの配列セット()
		Call FormOpen処理(Me, F1_FILE_Btn)

		VLine = BLine(wk(ix).VLineP)
		NLine = BLine(wk(ix).NLineP)
		
		' The winner line counts as shown when kekka is -1 or when the third digit of kekka as
		' five digits is "1"; for example 120 becomes "00120", whose third digit is "1".
		Lx = IIf(wk(ix).kekka = -1 Or Mid(Format(wk(ix).kekka, "00000"), 3, 1) = "1", True, False)
		If Lx = False Then
			Label1.Text = "※現在「勝者ライン」は非表示に設定されています"
		Else
			Label1.Text = ""
		End If
		For cx = 1 To 2
			LWidth(cx).Items.Clear()
			For bx = 1 To 5
				LWidth(cx).Items.Add(CStr(CShort(bx)))
			Next 
		Next cx
		
		LWidth(1).Text = CStr(NLine.BorderWidth)
		LWidth(2).Text = CStr(VLine.BorderWidth)
		
		' Any nonzero LineKind maps to index 1, the dotted entry.
		CmbLineKind(1).SelectedIndex = IIf(NLine.LineKind = 0, 0, 1)
		CmbLineKind(2).SelectedIndex = IIf(VLine.LineKind = 0, 0, 1)
		
		Call 線見本表示()
		
		Call 配列のイベントセット()
	End Sub
	
	Private Sub コントロールの配列セット()
		On Error Resume Next
		' ReDim (2) gives slots 0 to 2; slot 0 stays empty so the indexes match the control name
		' suffixes.
		ReDim CmbLineKind(2)
		ReDim LWidth(2)
		ReDim CmdColor(2)
		ReDim Label2(2)
		
		CmbLineKind(1) = _CmbLineKind_1
		CmbLineKind(2) = _CmbLineKind_2
		
		LWidth(1) = _LWidth_1
		LWidth(2) = _LWidth_2
		
		CmdColor(1) = _CmdColor_1
		CmdColor(2) = _CmdColor_2
		
		Label2(1) = _Label2_1
		Label2(2) = _Label2_2
	End Sub
	
	Private Sub 配列のイベントセット()
		Dim ix As Short
		For ix = 1 To 2
			AddHandler CmbLineKind(ix).SelectedIndexChanged, AddressOf CmbLineKind_SelectedIndexChanged
			AddHandler LWidth(ix).SelectedIndexChanged, AddressOf LWidth_SelectedIndexChanged
			AddHandler CmdColor(ix).Click, AddressOf CmdColor_Click
		Next 
	End Sub
	
	''' <summary>
	''' Draws each style as a 40-pixel sample from x 20 to 60 at y 17. The old image is disposed
	''' before it is replaced.
	''' </summary>
	Private Sub 線見本表示()
		Dim bm As New Bitmap(LPic1.Width, LPic1.Height)
		Dim g As Graphics = Graphics.FromImage(bm)
		Dim p As New Pen(ColorTranslator.FromWin32(NLine.forecolor), NLine.BorderWidth)
		If NLine.LineKind = 0 Then
			p.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
		Else
			p.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
		End If
		g.DrawLine(p, 20, 17, 60, 17)
		If LPic1.Image IsNot Nothing Then LPic1.Image.Dispose()
		LPic1.Image = bm
		p.Dispose()
		g.Dispose()
		
		Dim bm2 As New Bitmap(LPic2.Width, LPic2.Height)
		Dim g2 As Graphics = Graphics.FromImage(bm2)
		Dim p2 As New Pen(ColorTranslator.FromWin32(VLine.forecolor), VLine.BorderWidth)
		If VLine.LineKind = 0 Then
			p2.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
		Else
			p2.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
		End If
		g2.DrawLine(p2, 20, 17, 60, 17)
		If LPic2.Image IsNot Nothing Then LPic2.Image.Dispose()
		LPic2.Image = bm2
		p2.Dispose()
		g2.Dispose()
	End Sub
	
	Private Sub CmbLineKind_SelectedIndexChanged(ByVal Sender As Object, ByVal eventArgs As System.EventArgs)
		On Error Resume Next
		Dim Xt As String
		Dim Ix As Short
		' The index comes from the control name suffix; for example "_CmbLineKind_2" leaves "2",
		' which selects the winner line. Text "実線" stores 0 (solid), and any other text stores 1.
		Ix = Replace(CType(Sender, System.Windows.Forms.ComboBox).Name, "_CmbLineKind_", "")
		Xt = CmbLineKind(Ix).Text
		Select Case Ix
			Case 1
				NLine.LineKind = IIf(Xt = "実線", 0, 1)
			Case Else
				VLine.LineKind = IIf(Xt = "実線", 0, 1)
		End Select
		Call 線見本表示()
	End Sub
	
	Private Sub OptNormalWid_Click(ByRef Index As Short)
		On Error Resume Next
		NLine.BorderWidth = Index
	End Sub
	
	Private Sub OptVicterWid_Click(ByRef Index As Short)
		On Error Resume Next
		VLine.BorderWidth = Index
	End Sub
	
	Private Sub CmdColor_Click(ByVal Sender As Object, ByVal eventArgs As System.EventArgs)
		Dim Ix As Short = Replace(CType(Sender, System.Windows.Forms.Button).Name, "_CmdColor_", "")
		
		On Error Resume Next
		Dim Dlg As New Windows.Forms.ColorDialog
		' Line colours are kept as integer colour values and converted to and from Color here.
		Dlg.Color = ColorTranslator.FromOle(IIf(Ix = 1, NLine.forecolor, VLine.forecolor))
		Dlg.AllowFullOpen = True
		Dlg.SolidColorOnly = False
		Dlg.CustomColors = {&H33, &H66, &H99, &HCC, &H3300, &H3333, &H3366, &H3399, &H33CC, &H6600, &H6633, &H6666, &H6699, &H66CC, &H9900, &H9933}

		If Dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
			If Ix = 1 Then
				NLine.ForeColor = ColorTranslator.ToOle(Dlg.Color)
			Else
				VLine.ForeColor = ColorTranslator.ToOle(Dlg.Color)
			End If
		End If
		Dlg.Dispose()


		Call 線見本表示()
	End Sub
	
	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
		On Error Resume Next
		Dim ix, bx As Short
		Dim Ans, StartW, EndW As Short
		' wakuMsg fills in the answer and the frame range; an answer of 2 cancels with nothing
		' changed.
		Call wakuMsg(Ans, StartW, EndW, "", False)
		If Ans = 2 Then Exit Sub
		For bx = StartW To EndW
			' Each line in frame bx whose VicterL is "1" gets the winner style pointer, and every
			' other line in that frame gets the normal one.
			wk(bx).VLineP = LineRegist(VLine)
			wk(bx).NLineP = LineRegist(NLine)
			
			For ix = 1 To admin.lcnt(1)
				With Lin1(ix)
					If .Wx = bx Then
						If .VicterL = "1" Then
							.LineP = wk(bx).VLineP
						Else
							.LineP = wk(bx).NLineP
						End If
					End If
				End With
			Next
		Next bx
		Form1.Screen_Preview(0)
		Call TmpSave(Me.Text & "変更", True)
		Form1.Show()
		Me.Close()
	End Sub
	
	Private Sub LWidth_SelectedIndexChanged(ByVal Sender As Object, ByVal eventArgs As System.EventArgs)
		On Error Resume Next
		Dim Ix As Short
		Ix = Replace(CType(Sender, System.Windows.Forms.ComboBox).Name, "_LWidth_", "")
		' Non-numeric width text is ignored, leaving the previous width and preview unchanged.
		If IsNumeric(LWidth(Ix).Text) = True Then
			Select Case Ix
				Case 1
					NLine.BorderWidth = CShort(LWidth(Ix).Text)
				Case Else
					VLine.BorderWidth = CShort(LWidth(Ix).Text)
			End Select
			Call 線見本表示()
		End If
	End Sub
	
	Private Sub FormK_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
		On Error Resume Next
		Call FormClose処理(Me, False)
	End Sub
End Class
