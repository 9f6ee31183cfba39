' Draws and hides two sets of eight resize handles (四角 and 四角3) around a shape, and resizes a
' shape from a handle drag. It also shows and clears the frames for a group selection and
' recomputes the visibility and line-pattern flags of text and line items from each linked wk
' result. Handle numbers match between drawing and resizing: 1 top, 2 bottom, 3 left, 4 right, 5
' top-right, 6 bottom-left, 7 top-left, 8 bottom-right. Every routine uses On Error Resume Next,
' so a failing statement is skipped and the rest still runs.
Option Strict Off
Option Explicit On
Module Module7
	
	Sub 四角描画(ByRef obj As WShape)
		Dim i As Short
		Dim px, py As Single
		Dim rt As Single
		
		On Error Resume Next
		
		' An SRate of zero is written back as 100, so this call and later ones use 100 percent.
		If admin.SRate = 0 Then
			admin.SRate = 100
		End If
		
		' SRate is a percentage, so 150 gives rt 1.5.
		rt = admin.SRate / 100
		
		' Converts twips to pixels and applies the zoom. For example, Left 1500 at 15 twips per
		' pixel and rt 1.5 gives sx 150.
		Dim sx As Single = obj.Left / TwipsPerPixelX * rt
		Dim w As Single = obj.Width / TwipsPerPixelX * rt
		Dim sy As Single = obj.Top / TwipsPerPixelY * rt
		Dim h As Single = obj.Height / TwipsPerPixelY * rt
		'以下 辺の中央に入れる
		px = sx - ((Form1.四角(1).Width) / 2)
		py = sy - ((Form1.四角(1).Height) / 2)
		
		' The handle index here is the same code that ターゲット拡大縮小 takes as po, so a change to the
		' layout must change both.
		For i = 1 To 8
			
			Select Case i
				Case 1, 2
					Form1.四角(i).Cursor = Cursors.SizeNS
					' Centres the top and bottom handles on the edge. With sx 150, w 90 and a
					' handle width of 6, Left is 150 + 42 = 192.
					Form1.四角(i).Left = sx + ((w - Form1.四角(i).Width) / 2)
				Case 4, 5, 8
					' Adding w to px puts the handle's centre on the right edge.
					Form1.四角(i).Left = px + (w)
				Case Else
					Form1.四角(i).Left = px
			End Select
			Select Case i
				Case 1, 5, 7
					Form1.四角(i).Top = py
				Case 3, 4
					Form1.四角(i).Cursor = Cursors.SizeWE
					' Centres the left and right handles vertically: sy + (h − height) / 2.
					Form1.四角(i).Top = sy + ((h - Form1.四角(i).Height) / 2)
				Case Else
					Form1.四角(i).Top = py + (h)
			End Select
			
			
			' Only the corner handles get their cursor here; handles 1–4 got theirs in the cases
			' above.
			Select Case i
				Case 5, 6
					Form1.四角(i).Cursor = Cursors.SizeNESW
				Case 7, 8
					Form1.四角(i).Cursor = Cursors.SizeNWSE
				Case Else
			End Select
			
			' Every handle is shown on each call; 四角削除 hides them again.
			Form1.四角(i).Visible = True
			
		Next 
		
	End Sub
	
	''' <summary>
	''' Same layout and cursors as 四角描画, but applied to the 四角3 set; keep the two routines in step.
	''' </summary>
	Sub 四角描画3(ByRef obj As WShape)
		Dim i As Short
		Dim px, py As Single
		Dim rt As Single
		
		On Error Resume Next
		
		If admin.SRate = 0 Then
			admin.SRate = 100
		End If
		
		rt = admin.SRate / 100
		
		Dim sx As Single = obj.Left / TwipsPerPixelX * rt
		Dim w As Single = obj.Width / TwipsPerPixelX * rt
		Dim sy As Single = obj.Top / TwipsPerPixelY * rt
		Dim h As Single = obj.Height / TwipsPerPixelY * rt
		'以下 辺の中央に入れる
		px = sx - ((Form1.四角3(1).Width) / 2)
		py = sy - ((Form1.四角3(1).Height) / 2)
		
		For i = 1 To 8
			
			Select Case i
				Case 1, 2
					Form1.四角3(i).Cursor = Cursors.SizeNS
					Form1.四角3(i).Left = sx + ((w - Form1.四角3(i).Width) / 2)
				Case 4, 5, 8
					Form1.四角3(i).Left = px + (w)
				Case Else
					Form1.四角3(i).Left = px
			End Select
			Select Case i
				Case 1, 5, 7
					Form1.四角3(i).Top = py
				Case 3, 4
					Form1.四角3(i).Cursor = Cursors.SizeWE
					Form1.四角3(i).Top = sy + ((h - Form1.四角3(i).Height) / 2)
				Case Else
					Form1.四角3(i).Top = py + (h)
			End Select
			
			
			Select Case i
				Case 5, 6
					Form1.四角3(i).Cursor = Cursors.SizeNESW
				Case 7, 8
					Form1.四角3(i).Cursor = Cursors.SizeNWSE
				Case Else
			End Select
			
			Form1.四角3(i).Visible = True
			
		Next 
		
	End Sub
	
	''' <summary>
	''' Hides all eight 四角3 handles; UnActive and GUnActive both call it.
	''' </summary>
	Sub 四角削除3()
		Dim i As Short
		
		On Error Resume Next
		
		For i = 1 To 8
			
			Form1.四角3(i).Visible = False
			
		Next 
		
	End Sub
	
	''' <summary>
	''' Hides all eight 四角 handles; only GUnActive calls it here.
	''' </summary>
	Sub 四角削除()
		Dim i As Short
		
		On Error Resume Next
		
		For i = 1 To 8
			
			Form1.四角(i).Visible = False
			
		Next 
	End Sub
	
	''' <summary>
	''' Places obj, widening any zero width or height by 28.35 so it never has a zero size. It then
	''' refreshes the preview through Form1.Screen_Preview(0).
	''' </summary>
	Sub ActiveCtl(ByRef l As Single, ByRef t As Single, ByRef w As Single, ByRef h As Single, ByRef obj As Object)
		
		On Error Resume Next
		obj.Left = l
		obj.Top = t
		obj.Width = w + IIf(w = 0, 28.35F, 0)
		obj.Height = h + IIf(h = 0, 28.35F, 0)
		' Tag records the horizontal direction: −1 for a negative w, otherwise 1.
		obj.Tag = IIf(w < 0, -1, 1)
		obj.Visible = True
		Form1.Screen_Preview(0)
		
	End Sub
	''' <summary>
	''' Hides every Unt element from 0 to its upper bound, then the 四角3 handles, and clears
	''' NowStatus.
	''' </summary>
	Sub UnActive()
		Dim i As Short
		On Error Resume Next
		Dim maxindx As Short
		maxindx = UBound(Unt)
		For i = 0 To maxindx
            Unt(i).Visible = False
        Next i

        四角削除3()
		NowStatus = ""
	End Sub
	''' <summary>
	''' Hides Unt elements 0 to gpcnt and both handle sets, then drops the group state.
	''' </summary>
	Sub GUnActive()
		Dim i As Short
		
		On Error Resume Next
		
		For i = 0 To gpcnt
			Unt(i).Visible = False
		Next 

        四角削除()
        四角削除3()
		' This reset must come after the loop, because the loop's bound is gpcnt.
		gpcnt = 0
		grup = Nothing
        Grp.Visible = False
        NowStatus = ""
    End Sub
    Sub GActive()
        Dim i As Short
        Dim p As Short

        On Error Resume Next

        ' Rebuilds the group frames only while the group frame Grp is visible.
        If Grp.Visible = False Then
            Exit Sub
        End If
        ' Left_X and Top start at a large value and Right_X and Under at 0, so the SeiretuSet
        ' calls can narrow them to the members' bounds.
        With Seiretu
            .Left_X = 9999999
            .Right_X = 0
            .Top = 9999999
            .Under = 0
        End With

        ' Called with gpcnt before any Unt(i) is set in the loop.
        Call Form1.Unt_Load(gpcnt)

        ' grup is read from index 1, and Unt(i) pairs with grup(i). A negative width or height
        ' means the stored point is the far edge: Left_X 500 with Width −200 gives LEFT 300 and
        ' Width 200.
        For i = 1 To gpcnt
            p = grup(i).id
            ' A kind not listed gets no frame and no SeiretuSet call.
            Select Case grup(i).kind
                Case "GW"
                    Unt(i).LEFT = IIf(wk(p).Width < 0, wk(p).Left_X + wk(p).Width, wk(p).Left_X)
                    Unt(i).Top = IIf(wk(p).Height < 0, wk(p).Top + wk(p).Height, wk(p).Top)
                    Unt(i).Width = System.Math.Abs(wk(p).Width)
                    Unt(i).Height = System.Math.Abs(wk(p).Height)
                    Unt(i).Visible = True
                    Call SeiretuSet(grup(i))
                Case "CW"
                    Unt(i).LEFT = IIf(Txt7(p).Width < 0, Txt7(p).Left_X + Txt7(p).Width, Txt7(p).Left_X)
                    Unt(i).Top = IIf(Txt7(p).Height < 0, Txt7(p).Top + Txt7(p).Height, Txt7(p).Top)
                    Unt(i).Width = System.Math.Abs(Txt7(p).Width)
                    Unt(i).Height = System.Math.Abs(Txt7(p).Height)
                    Unt(i).Visible = True
                    Call SeiretuSet(grup(i))
                Case "CT"
                    Unt(i).LEFT = IIf(Txt6(p).Width < 0, Txt6(p).Left_X + Txt6(p).Width, Txt6(p).Left_X)
                    Unt(i).Top = IIf(Txt6(p).Height < 0, Txt6(p).Top + Txt6(p).Height, Txt6(p).Top)
                    Unt(i).Width = System.Math.Abs(Txt6(p).Width)
                    Unt(i).Height = System.Math.Abs(Txt6(p).Height)
                    Unt(i).Visible = True
                    Call SeiretuSet(grup(i))
                Case "TM", "BT"
                    Unt(i).LEFT = IIf(TxtA(p).Width < 0, TxtA(p).Left_X + TxtA(p).Width, TxtA(p).Left_X)
                    Unt(i).Top = IIf(TxtA(p).Height < 0, TxtA(p).Top + TxtA(p).Height, TxtA(p).Top)
                    Unt(i).Width = System.Math.Abs(TxtA(p).Width)
                    Unt(i).Height = System.Math.Abs(TxtA(p).Height)
                    Unt(i).Visible = True
                    Call SeiretuSet(grup(i))
                Case "TP"
                    Unt(i).LEFT = IIf(Txt5(p).Width < 0, Txt5(p).Left_X + Txt5(p).Width, Txt5(p).Left_X)
                    Unt(i).Top = IIf(Txt5(p).Height < 0, Txt5(p).Top + Txt5(p).Height, Txt5(p).Top)
                    Unt(i).Width = System.Math.Abs(Txt5(p).Width)
                    Unt(i).Height = System.Math.Abs(Txt5(p).Height)
                    Unt(i).Visible = True
                    Call SeiretuSet(grup(i))
                Case "TO", "TY"
                    Unt(i).LEFT = IIf(Txt3(p).Width < 0, Txt3(p).Left_X + Txt3(p).Width, Txt3(p).Left_X)
                    Unt(i).Top = IIf(Txt3(p).Height < 0, Txt3(p).Top + Txt3(p).Height, Txt3(p).Top)
                    Unt(i).Width = System.Math.Abs(Txt3(p).Width)
                    Unt(i).Height = System.Math.Abs(Txt3(p).Height)
                    Unt(i).Visible = True
                    Call SeiretuSet(grup(i))
                ' The kind code includes a trailing space and is matched exactly.
                Case "P "
                    Unt(i).LEFT = IIf(picdt(p).Width < 0, picdt(p).Left_X + picdt(p).Width, picdt(p).Left_X)
                    Unt(i).Top = IIf(picdt(p).Height < 0, picdt(p).Top + picdt(p).Height, picdt(p).Top)
                    Unt(i).Width = System.Math.Abs(picdt(p).Width)
                    Unt(i).Height = System.Math.Abs(picdt(p).Height)
                    Unt(i).Visible = True
                    Call SeiretuSet(grup(i))
                Case "L5"
                    Unt(i).LEFT = IIf(Lin5(p).Width < 0, Lin5(p).Left_X + Lin5(p).Width, Lin5(p).Left_X)
                    Unt(i).Top = IIf(Lin5(p).Height < 0, Lin5(p).Top + Lin5(p).Height, Lin5(p).Top)
                    Unt(i).Width = System.Math.Abs(Lin5(p).Width)
                    Unt(i).Height = System.Math.Abs(Lin5(p).Height)
                    Unt(i).Visible = True
                    Call SeiretuSet(grup(i))
            End Select
        Next

        ' Runs once, after every member's bounds have been added to Seiretu.
        Call Form1.Seiretu_Check()

    End Sub

    ''' <summary>
    ''' Moves the edge or edges of the dragged handle to act.x or act.y and changes the size by the
    ''' delta, so the opposite edge stays put. For example, Top 100, Height 50, act.dy 100 and act.y
    ''' 110 give h 10, Top 110 and Height 40, with the bottom still at 150.
    ''' </summary>
    Sub ターゲット拡大縮小(ByRef Tobj As WShape, ByRef po As Short)
		Dim w, h As Double
		
		On Error Resume Next
		
		w = act.x - act.dx
		h = act.y - act.dy
		
		Select Case po
			Case 1
				Tobj.Top = act.y
				Tobj.Height = Tobj.Height - h
			Case 2
				Tobj.Height = Tobj.Height + h
			Case 3
				Tobj.Left = act.x
				Tobj.Width = Tobj.Width - w
			Case 4
				Tobj.Width = Tobj.Width + w
			Case 5
				Tobj.Top = act.y
				Tobj.Height = Tobj.Height - h
				Tobj.Width = Tobj.Width + w
			Case 6
				Tobj.Height = Tobj.Height + h
				Tobj.Left = act.x
				Tobj.Width = Tobj.Width - w
			Case 7
				Tobj.Top = act.y
				Tobj.Height = Tobj.Height - h
				Tobj.Left = act.x
				Tobj.Width = Tobj.Width - w
			' Handles 8 and any other po value: the bottom-right case.
			Case Else
				Tobj.Height = Tobj.Height + h
				Tobj.Width = Tobj.Width + w
			
		End Select
	End Sub
	''' <summary>
	''' For items whose Wx lies in sp..ep and whose flag is "0" or "1", sets the flag from wk(p). A
	''' flag of "2" is never touched.
	''' </summary>
	Sub ViewChangeTxt(ByRef txt() As txdt, ByRef cnt As Short, ByRef sp As Short, ByRef ep As Short)
		Dim i, p As Short
		Dim Str As String
		
		On Error Resume Next
		
		For i = 1 To cnt
			
			If txt(i).Wx >= sp And txt(i).Wx <= ep And (txt(i).Visible = "0" Or txt(i).Visible = "1") Then
				
				p = txt(i).Wx
				' Pads kekka to five digits, so 1010 becomes "01010". TK reads digit 2, TP digit 4
				' and TD digit 5.
				Str = Format(wk(p).kekka, "00000")
				
				' Kinds not listed keep their current flag.
				Select Case txt(i).kind
					Case "CT", "CW"
						txt(i).Visible = IIf(wk(p).CommentPrv, "0", "1")
					Case "TV"
						' Any nonzero kekka, including −1, gives "0".
						txt(i).Visible = IIf(wk(p).kekka <> 0, "0", "1")
					Case "TP"
						Select Case wk(p).kekka
							' −1 and 0 are tested before the digits: −1 gives "0" and 0 gives "1".
							Case -1, 0
								txt(i).Visible = IIf(wk(p).kekka = -1, "0", "1")
							Case Else
								txt(i).Visible = IIf(Mid(Str, 4, 1) = "1", "0", "1")
						End Select
					Case "TD"
						Select Case wk(p).kekka
							Case -1, 0
								txt(i).Visible = IIf(wk(p).kekka = -1, "0", "1")
							Case Else
								txt(i).Visible = IIf(Mid(Str, 5, 1) = "1", "0", "1")
						End Select
					Case "TK"
						Select Case wk(p).kekka
							Case -1, 0
								txt(i).Visible = IIf(wk(p).kekka = -1, "0", "1")
							Case Else
								txt(i).Visible = IIf(Mid(Str, 2, 1) = "1", "0", "1")
						End Select
				End Select
				
			End If
		Next 
	End Sub
	Sub ViewChangeLin(ByRef Lin() As lndt, ByRef cnt As Short, ByRef sp As Short, ByRef ep As Short)
		Dim i, p As Short
		
		On Error Resume Next
		
		For i = 1 To cnt
			
			' Unlike ViewChangeTxt, every flag other than "2" is recomputed, not only "0" and "1".
			If Lin(i).Wx >= sp And Lin(i).Wx <= ep And Lin(i).Visible <> "2" Then
				
				p = Lin(i).Wx
				' A kekka of −1, or a third digit of 1, gives "0". For example, 100 becomes
				' "00100", so the flag is "0".
				Lin(i).Visible = IIf(wk(p).kekka = -1 Or Mid(Format(wk(p).kekka, "00000"), 3, 1) = "1", "0", "1")
				
			End If
		Next 
	End Sub
	
	Sub LinePChange(ByRef Lin() As lndt, ByRef cnt As Short, ByRef sp As Short, ByRef ep As Short)
		Dim i, p, pp As Short
		Dim flg As Boolean
		
		On Error Resume Next
		
		For i = 1 To cnt
			
			If Lin(i).Wx >= sp And Lin(i).Wx <= ep And (Lin(i).Visible = "0" Or Lin(i).Visible = "1") Then
				
				p = Lin(i).Wx
				' Uses VLineP under the same test that ViewChangeLin uses for "0"; otherwise
				' NLineP.
				pp = IIf(wk(p).kekka = -1 Or Mid(Format(wk(p).kekka, "00000"), 3, 1) = "1", wk(p).VLineP, wk(p).NLineP)
				' When flg is true, only lines with VicterL "1" change; otherwise only lines with
				' a nonzero VNo change.
				flg = IIf(Lin(i).SFt = 1 Or (wk(p).Tnmtype = 3 And Lin(i).Ft = wk(p).Fight) Or Lin(i).kind = "L2", True, False)
				
				If flg Then
					If Lin(i).VicterL = "1" Then Lin(i).LineP = pp
				Else
					If Lin(i).VNo <> 0 Then Lin(i).LineP = pp
				End If
				
			End If
		Next 
	End Sub
	
	Sub ShapePChange(ByRef Lin() As lndt, ByRef cnt As Short, ByRef sp As Short, ByRef ep As Short)
		Dim i, p, pp As Short
		
		On Error Resume Next
		
		' The pattern is taken once from wk(ix), not from each line's own Wx, and applied to every
		' line in range whose flag is not "2".
		pp = IIf(wk(ix).kekka = -1, wk(ix).VShapeP, wk(ix).NShapeP)
		For i = 1 To cnt
			
			If Lin(i).Wx >= sp And Lin(i).Wx <= ep And Lin(i).Visible <> "2" Then
				
				p = Lin(i).Wx
				Lin(i).LineP = pp
				
			End If
		Next 
	End Sub
	Sub BestPChange(ByRef Lin() As lndt, ByRef cnt As Short, ByRef sp As Short, ByRef ep As Short)
		Dim i, p, pp As Short
		
		On Error Resume Next
		
		' BShapeP when wk(ix).kekka is −1, else NShapeP, for lines flagged "0" or "1".
		pp = IIf(wk(ix).kekka = -1, wk(ix).BShapeP, wk(ix).NShapeP)
		For i = 1 To cnt
			
			If Lin(i).Wx >= sp And Lin(i).Wx <= ep And (Lin(i).Visible = "0" Or Lin(i).Visible = "1") Then
				
				p = Lin(i).Wx
				Lin(i).LineP = pp
				
			End If
		Next 
	End Sub
	''' <summary>
	''' Returns True when page pg has something to draw. For "W", that is a wk item with Visible "0"
	''' and a non-white back colour, or a picture whose kind starts with "W". For "P ", it is a
	''' picture whose kind starts with "P". Any other kind returns False.
	''' </summary>
	Function 画像有無(ByRef pg As Short, ByRef kind As String) As Boolean
		Dim i As Short
		
		On Error Resume Next
		
		画像有無 = False
		
		Select Case kind
			Case "W"
				
                For i = 1 To admin.wkcnt
                    If wk(i).Page = pg And wk(i).Visible = "0" Then
                        ' 16777215 is &HFFFFFF, white.
                        If wk(i).BackColor <> 16777215 Then
                            画像有無 = True
                            Exit Function
                        End If
                    End If
                Next
				
                For i = 1 To admin.Pdcnt
                    If picdt(i).Page = pg And Left(picdt(i).kind, 1) = kind Then
                        画像有無 = True
                        Exit Function
                    End If
                Next
				
            ' Exit For leaves the True already set as the function's result.
            Case "P "
                For i = 1 To admin.Pdcnt
                    If picdt(i).Page = pg And Left(picdt(i).kind, 1) = Left(kind, 1) Then
                        画像有無 = True
                        Exit For
                    End If
                Next

        End Select
    End Function
    ''' <summary>
    ''' Returns the index of the first Txt2 item with the same Wx and SNo whose flag is not "2".
    ''' Returns 0 when none matches.
    ''' </summary>
    Function VicTxtGet(ByRef ActL As lndt) As Short
        Dim i As Short

        On Error Resume Next
        For i = 1 To admin.Tcnt(2)
            If Txt2(i).Wx = ActL.Wx And Txt2(i).Visible <> "2" And Txt2(i).SNo = ActL.SNo Then
                VicTxtGet = i
                Exit For
            End If
        Next
    End Function
End Module
