' Lets the user edit the left, top, width and height of frame wk(ix) in pixels or millimetres,
' then writes them back. On load the four text boxes are gathered into Txt余白 and filled from
' yohaku, which holds the frame's twips values converted to the unit in F6単位. Only after that are
' the boxes wired to shared Leave and TextChanged handlers. Typing and the left, centre and right
' buttons update yohaku and set CHECK, and a unit change rescales yohaku. CmdOK validates the
' marked boxes, converts back to twips, updates wk(ix) and 表示枠, refreshes Form1 and closes.
Option Strict Off
Option Explicit On

Friend Class Form6
	Inherits System.Windows.Forms.Form
	
	'コントロール配列として扱われるコントロールをまとめておく配列変数を宣言します
	Dim Txt余白() As System.Windows.Forms.TextBox
	
	'初期化済み
	Dim LD1 As Boolean
	
	'余白０は使用しない　１：左余白、２：上余白、３：右余白、４：下余白
	Dim yohaku(4) As Single
	'値に変更がある印Flag CHECK(i)=Trueの時：値変更あり
	Dim CHECK(4) As Boolean
	
	
	Private Sub Form6_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error Resume Next
		
		Call コントロール配列セット
		
		'ホイーﾙ機能追加
		FormOpen処理(Me, F1_FILE_Btn)
		
		Call Yohaku_Set()
		
		Txt余白セット()
		
		' LD1 is still False here, so the SelectedIndexChanged this may raise exits without
		' rescaling yohaku.
		Cmb単位.Text = F6単位
		
		LD1 = True
		Call 配列のイベントセット()
	End Sub
	
	Private Sub コントロール配列セット()
		On Error Resume Next
		
		'次に Txt余白配列に要素を追加します
		ReDim Txt余白(4)
		' Slots 1 to 4 match the yohaku and CHECK indexes, and slot 0 stays empty; the digit
		' ending each control name is what the shared handlers parse to find their slot.
		Txt余白(1) = _Txt余白_1
		Txt余白(2) = _Txt余白_2
		Txt余白(3) = _Txt余白_3
		Txt余白(4) = _Txt余白_4
		
	End Sub
	
	'==============================================
	'   配列の紐付け
	'==============================================
	Private Sub 配列のイベントセット()
		Dim i As Short
		For i = 1 To 4
			' Both handlers serve all four boxes and tell them apart by control name.
			AddHandler Txt余白(i).Leave, AddressOf Txt余白_Leave
			AddHandler Txt余白(i).TextChanged, AddressOf Txt余白_TextChanged
		Next 
	End Sub
	
	'==============================================
	'   枠の座標を選択単位（ピクセル・mm）へ変換
	'==============================================
	Private Sub Yohaku_Set()
		On Error Resume Next
		
		If F6単位 = "ﾋﾟｸｾﾙ" Then 
			' wk values are in twips, and dividing by TwipsPerPixelX gives pixels, e.g. 567 / 15 =
			' 37.8, which the box shows as 38.
			yohaku(1) = wk(ix).Left_X / TwipsPerPixelX
			yohaku(2) = wk(ix).Top / TwipsPerPixelY
			yohaku(3) = wk(ix).Width / TwipsPerPixelX
			yohaku(4) = wk(ix).Height / TwipsPerPixelY
		Else
            ' 56.7 twips make one millimetre, so 567 twips become 10 mm.
            yohaku(1) = wk(ix).Left_X / 56.7F
            yohaku(2) = wk(ix).Top / 56.7F
            yohaku(3) = wk(ix).Width / 56.7F
            yohaku(4) = wk(ix).Height / 56.7F
		End If
		
	End Sub
	
	'==============================================
	'   枠を左列へ移動
	'==============================================
	Private Sub CmdLeft_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLeft.Click
		On Error Resume Next
		
		Dim 左枠 As Single
		左枠 = 余白枠.LEFT
		
		' Only the left value changes; CHECK(1) marks it for validation and write-back in CmdOK,
		' and the box shows it rounded by CShort.
		If Cmb単位.Text = "ﾋﾟｸｾﾙ" Then 
			yohaku(1) = 左枠 / TwipsPerPixelX
			Txt余白(1).Text = CStr(CShort(yohaku(1)))
			CHECK(1) = True
		Else
            yohaku(1) = 左枠 / 56.7F
			Txt余白(1).Text = CStr(CShort(yohaku(1)))
            CHECK(1) = True
		End If
		
	End Sub
	
	'==============================================
	'   枠を中央へ移動
	'==============================================
	Private Sub CmdCenter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCenter.Click
		On Error Resume Next
		
		' Centres the frame in 余白枠: with LEFT 1000, Width 10000 and a frame width of 4000 twips,
		' the left edge becomes 1000 + 3000 = 4000 twips, about 70.5 mm, shown as 71.
		Dim 中央枠 As Single
		
		中央枠 = 余白枠.LEFT + (余白枠.Width - wk(ix).Width) / 2
		
		If Cmb単位.Text = "ﾋﾟｸｾﾙ" Then 
			yohaku(1) = 中央枠 / TwipsPerPixelX
			Txt余白(1).Text = CStr(CShort(yohaku(1)))
            CHECK(1) = True
		Else
            yohaku(1) = 中央枠 / 56.7F
			Txt余白(1).Text = CStr(CShort(yohaku(1)))
            CHECK(1) = True
		End If
		
	End Sub
	
	'==============================================
	'   枠を右列へ移動
	'==============================================
	Private Sub CmdRight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRight.Click
		On Error Resume Next
		
		' Aligns the frame's right edge with 余白枠's; with the same figures the left edge is 1000 +
		' 10000 - 4000 = 7000 twips.
		Dim 右枠 As Single
		
		右枠 = 余白枠.LEFT + 余白枠.Width - wk(ix).Width
		
		If (Cmb単位.Text = "ﾋﾟｸｾﾙ") Then 
			yohaku(1) = 右枠 / TwipsPerPixelX
			Txt余白(1).Text = CStr(CShort(yohaku(1)))
            CHECK(1) = True
		Else
            yohaku(1) = 右枠 / 56.7F
			Txt余白(1).Text = CStr(CShort(yohaku(1)))
            CHECK(1) = True
		End If
		
	End Sub
	
	'==============================================
	'  元に戻す
	'==============================================
	Private Sub CmdBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdBack.Click
		On Error Resume Next
		
		' The handlers are attached by now, but TextChanged ignores text that matches yohaku, so
		' refilling the boxes leaves CHECK as it is.
		Call Yohaku_Set()
		Txt余白セット()
	End Sub
	
	'==============================================
	'   単位選択
	'==============================================
	Private Sub Cmb単位_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmb単位.SelectedIndexChanged
		On Error Resume Next
		
		Dim i As Short
		
		If Not LD1 Then Exit Sub
		
		' Converts only when the chosen unit differs from F6単位, the unit yohaku is in; for mm to
		' pixels, 10 * 56.7 / 15 = 37.8.
		If Cmb単位.Text = "ﾋﾟｸｾﾙ" Then 
			If F6単位 = "mm" Then 
				For i = 1 To 4
					yohaku(i) = yohaku(i) * 56.7F / TwipsPerPixelX
				Next 
				Txt余白セット()
				' F6単位 must follow each rescale so that a later switch converts from the right
				' unit.
				F6単位 = Cmb単位.Text
			End If
		Else ' "mm"選択時
			If F6単位 = "ﾋﾟｸｾﾙ" Then 
				For i = 1 To 4
					yohaku(i) = yohaku(i) * TwipsPerPixelX / 56.7F
				Next 
				Txt余白セット()
				F6単位 = Cmb単位.Text
			End If
		End If
		
	End Sub
	
	'==============================================
	'   更新ＯＫ
	'==============================================
	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
		On Error Resume Next
		
		Dim i As Short
		Dim yohaku2 As Single
		Dim ww As Single
		Dim hh As Single
		
		'位置：値変更がある時、数字か
		For i = 1 To 4
			' Only boxes marked in CHECK are tested: each must be numeric and at most 4000 pixels
			' or 1000 mm, else that box gets focus and nothing is saved.
			If CHECK(i) Then 
				If Not IsNumeric(Txt余白(i).Text) Then 
					MsgBox("数字を入力してください")
					Txt余白(i).Focus()
					Exit Sub
				End If
				If Cmb単位.Text = "ﾋﾟｸｾﾙ" Then 
					If CShort(Txt余白(i).Text) > 4000 Then 
						MsgBox("4000ﾋﾟｸｾﾙ以下にしてください")
						Txt余白(i).Focus()
						Exit Sub
					End If
				Else
					If CShort(Txt余白(i).Text) > 1000 Then 
						MsgBox("1000mm以下にしてください")
						Txt余白(i).Focus()
						Exit Sub
					End If
				End If
				' The accepted text replaces yohaku, still in the display unit.
				yohaku(i) = CSng(Txt余白(i).Text)
			End If
		Next 
		
		'幅・高さ確認
		ww = 0
		hh = 0
		' Each value goes back to twips; only those whose twips figure differs from the number in
		' the box count, with left and width summed into ww and top and height into hh, for the
		' paper-size check.
		For i = 1 To 4
			If F6単位 = "ﾋﾟｸｾﾙ" Then 
				yohaku2 = yohaku(i) * TwipsPerPixelX
			Else
				yohaku2 = yohaku(i) * 56.7F
			End If
			If yohaku2 <> CInt(Txt余白(i).Text) Then 
				Select Case i
					Case 1, 3 '左・幅
						ww = ww + yohaku2
					Case 2, 4 '上・高さ
						hh = hh + yohaku2
				End Select
			End If
		Next 
		
		If (ww > Paper.Width) Or (hh > Paper.Height) Then 
			MsgBox("枠が用紙サイズを超えてしまいます")
		Else
			
			' The frame's record and MSz entry are copied to tmpwk and tmpMSz before anything
			' changes.
			tmpwk = wk(ix)
			tmpMSz = MSz(ix)
			
			'位置・サイズ変更
			For i = 1 To 4
				If F6単位 = "ﾋﾟｸｾﾙ" Then 
					yohaku2 = yohaku(i) * TwipsPerPixelX
				Else
					yohaku2 = yohaku(i) * 56.7F
				End If
				' The same test as above decides which fields of wk(ix) and 表示枠 are overwritten.
				If yohaku2 <> CInt(Txt余白(i).Text) Then 
					Select Case i
						Case 1 '左
							wk(ix).Left_X = yohaku2
							表示枠.LEFT = wk(ix).Left_X
						Case 2 '上
							wk(ix).Top = yohaku2
							表示枠.Top = wk(ix).Top
						Case 3 '幅
							wk(ix).Width = yohaku2
							表示枠.Width = wk(ix).Width
						Case Else '高さ
							wk(ix).Height = yohaku2
							表示枠.Height = wk(ix).Height
					End Select
				End If
			Next 
			' The sequence after the update is: 座標更新 runs, the Form1 preview is redrawn, and the
			' change is saved under this label before the form closes.
			Call 座標更新(ix)
			
			Form1.Screen_Preview(0)
			
			TmpSave("枠位置・サイズ変更", True)
			
			Me.Close()
			Form1.用紙.Focus()
		End If
		
	End Sub
	
	'==============================================
	'  枠の座標をFormへセット
	'==============================================
	Private Sub Txt余白セット()
		On Error Resume Next
		
		Dim i As Short
		
		For i = 1 To 4
			Txt余白(i).Text = CStr(CShort(yohaku(i)))
		Next 
		
	End Sub
	
	'==============================================
	'   TextBox変更時処理
	'==============================================
	Private Sub Txt余白_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		On Error Resume Next
		
		Dim i As Short
		Dim index As Short
		
		If Not LD1 Then Exit Sub
		
		' The index is the control name without its prefix, e.g. "_Txt余白_3" gives 3.
		index = CShort(Replace(eventSender.Name, "_Txt余白_", ""))
		
		i = index
		' Text equal to the rounded yohaku value counts as unchanged, so code that refills the
		' boxes leaves CHECK alone.
		If Txt余白(i).Text = CStr(CShort(yohaku(i))) Then Exit Sub
		' On non-numeric text, yohaku keeps its old value and focus returns to the box.
		If Not IsNumeric(Txt余白(i).Text) Then 
			MsgBox("数字を入力してください")
			Txt余白(i).Focus()
		Else
			yohaku(i) = CSng(Txt余白(i).Text)
            CHECK(i) = True
		End If
		
	End Sub
	
	'==============================================
	'   Focus外れた時の処理
	'==============================================
	Private Sub Txt余白_Leave(ByVal eventSender As System.Object, ByVal e As System.EventArgs)
		On Error Resume Next
		
		Dim i As Short
		Dim index As Short
		
		index = CShort(Replace(eventSender.Name, "_Txt余白_", ""))
		
		i = index
		' Repeats the TextChanged test when focus leaves the box, without the LD1 guard.
		If Txt余白(i).Text = CStr(CShort(yohaku(i))) Then Exit Sub
		If Not IsNumeric(Txt余白(i).Text) Then 
			MsgBox("数字を入力してください")
			Txt余白(i).Focus()
		Else
            yohaku(i) = CSng(Txt余白(i).Text)
            CHECK(i) = True
        End If
		
	End Sub
	
	'フォームが閉じられた時
	Private Sub Form6_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		On Error Resume Next
		
		'ホイーﾙ機能削除
		FormClose処理(Me, False)
		
		' The unit is kept in F6単位 so that the next opening converts into it in Yohaku_Set.
		F6単位 = Cmb単位.Text
		
	End Sub
End Class
