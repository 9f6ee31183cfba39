' Assigns an attribute text to up to three number ranges and writes it into column 3 of each
' Form7.NameGrid row whose column 1 value falls in a range. On load, the nine text boxes are
' collected into three parallel arrays indexed 0 to 2. Only after that are the key and text
' handlers attached, because those handlers index the arrays. After OK applies every range,
' TmpSave is called.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class Form3
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' ss and ee hold the low and high ends of the range being applied; they are reset for each row
	''' of boxes, and 0 in either means no range.
	''' </summary>
	Private ss, i, j, ee As Short
	Private ZZ As String
	
	Public SrtID() As System.Windows.Forms.TextBox
	Public EndID() As System.Windows.Forms.TextBox
	Public zokusei() As System.Windows.Forms.TextBox
	
	Private Sub Form3_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error Resume Next
		
		コントロール配列セット()
		
		Call FormOpen処理(Me, F1_FILE_Btn)
		
		' The F7_TOP position is kept only if F7_TOP plus F7_HEIGHT fits within the primary screen
		' height; otherwise the form goes to the top edge.
		If F7_TOP + F7_HEIGHT <= Screen.PrimaryScreen.Bounds.Height Then
			Top = F7_TOP
		Else
			Top = 0
		End If
		' The form sits right of F7_LEFT plus F7_WIDTH when it fits, else flush against the right
		' screen edge.
		If F7_LEFT + F7_WIDTH + Width <= Screen.PrimaryScreen.Bounds.Width Then
			Left = F7_LEFT + F7_WIDTH
		Else
			Left = Screen.PrimaryScreen.Bounds.Width - Width
		End If
		
		配列のイベントセット()
		
	End Sub
	
	Private Sub コントロール配列セット()
		
		On Error Resume Next

		ReDim SrtID(2)

		SrtID(0) = _SrtID_0
		SrtID(1) = _SrtID_1
		SrtID(2) = _SrtID_2

		ReDim EndID(2)

		EndID(0) = _EndID_0
		EndID(1) = _EndID_1
		EndID(2) = _EndID_2

		ReDim zokusei(2)

		zokusei(0) = _zokusei_0
		zokusei(1) = _zokusei_1
		zokusei(2) = _zokusei_2
		
	End Sub
	
	''' <summary>
	''' Only the start and end boxes get TextChanged checks; the zokusei boxes only get Enter-key
	''' navigation.
	''' </summary>
	Private Sub 配列のイベントセット()

		Dim n As Short

		For n = 0 To 2
			AddHandler SrtID(n).KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf ID_KeyDown)
			AddHandler EndID(n).KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf ID_KeyDown)
			AddHandler zokusei(n).KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf ID_KeyDown)

			AddHandler SrtID(n).TextChanged, New System.EventHandler(AddressOf SrtID_TextChanged)
			AddHandler EndID(n).TextChanged, New System.EventHandler(AddressOf EndID_TextChanged)

		Next

	End Sub
	
	''' <summary>
	''' Clears the ranges but keeps the attribute texts.
	''' </summary>
	Private Sub CmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdReset.Click
		Dim n As Short

		For n = 0 To 2
			SrtID(n).Text = ""
			EndID(n).Text = ""
		Next
	End Sub
	
	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
		On Error Resume Next

		Me.Enabled = False

		Dim n As Short
		Dim r As Short

		For n = 0 To 2
			ss = 0
			ee = 0

			' If both ends are numeric they are ordered, so start 30 and end 10 give ss=10 and
			' ee=30. A single number with the other box blank gives a one-value range. Any other
			' input leaves ss and ee at 0.
			If IsNumeric(SrtID(n).Text) = True Then
				If IsNumeric(EndID(n).Text) = True Then
					If CShort(SrtID(n).Text) < CShort(EndID(n).Text) Then
						ss = SrtID(n).Text
						ee = EndID(n).Text
						ZZ = zokusei(n).Text
					Else
						ss = EndID(n).Text
						ee = SrtID(n).Text
						ZZ = zokusei(n).Text
					End If
				Else
					If EndID(n).Text = "" Then
						ss = SrtID(n).Text
						ee = SrtID(n).Text
						ZZ = zokusei(n).Text
					End If
				End If
			Else
				If IsNumeric(EndID(n).Text) = True Then
					If SrtID(n).Text = "" Then
						ss = EndID(n).Text
						ee = EndID(n).Text
						ZZ = zokusei(n).Text
					End If
				End If
			End If

			' A range whose lower end is 0 is skipped as well, since 0 marks an unset range.
			If Not ss = 0 And Not ee = 0 Then
				With Form7.NameGrid
					' Row 0 and the last row are never changed; with 10 rows, rows 1 to 8 are
					' checked.
					For r = 1 To .RowCount - 2
						If CDbl(.Rows(r).Cells(1).Value) >= ss And CDbl(.Rows(r).Cells(1).Value) <= ee Then .Rows(r).Cells(3).Value = zokusei(n).Text
					Next
				End With
			End If
		Next

		Call TmpSave("所属更新", True)

		Me.Enabled = True

	End Sub

	Private Sub ID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		On Error Resume Next
		Select Case e.KeyCode
			Case System.Windows.Forms.Keys.Enter  'Returnキーを押された時
				Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
				e.Handled = True
		End Select
	End Sub

	Private Sub SrtID_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		On Error Resume Next
		Dim NumData As Short
		Dim Index As Short
		' The index comes from the box name, so "_SrtID_2" becomes 2.
		Index = VB.Replace(eventSender.Name, "_SrtID_", "")

		If SrtID(Index).Text = "" Then Exit Sub

		If IsNumeric(SrtID(Index).Text) = False Then
			MsgBox("開始Noは数字を入力して下さい")
			SrtID(Index).Focus()
		Else
			NumData = SrtID(Index).Text
			' Values below 1 show a message and return focus, but the text stays in the box.
			If NumData < 1 Then
				MsgBox("開始Noは 1より大きい数を入力して下さい")
				SrtID(Index).Focus()
			Else
			End If
		End If
	End Sub

	Private Sub EndID_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		On Error Resume Next
		Dim NumData As Short
		Dim Index As Short

		Index = VB.Replace(eventSender.Name, "_EndID_", "")

		If EndID(Index).Text = "" Then Exit Sub

		If IsNumeric(EndID(Index).Text) = False Then
			MsgBox("終了Noは数字を入力して下さい")
			EndID(Index).Focus()
		Else
			NumData = EndID(Index).Text
			If NumData < 1 Then
				MsgBox("終了Noは 1より大きい数を入力して下さい")
				EndID(Index).Focus()
			Else
			End If
		End If
	End Sub
	
	Private Sub Form3_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		On Error Resume Next
		Call FormClose処理(Me, False)
	End Sub
End Class
