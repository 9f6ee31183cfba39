' A dialog for setting the match numbers of a range of frames. The user picks how many places the
' numbers split into and an optional one-character prefix. Load finds the frame range sp..ep and
' counts the visible lines at each SFt level into div, which fills the list of choices. OK stores
' the choices in wk for every frame in the range, hides the old "TO" texts and calls 試合番号設定. That
' method recounts div and appends new "TO" entries to Txt3 before the preview is redrawn and
' saved.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Graphics
Imports Microsoft.VisualBasic.Compatibility
Friend Class FormX
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Indexed by SFt level. Holds how many visible L1/L3 lines of frames sp..ep sit at that level,
	''' as filled by 分割数セット.
	''' </summary>
	Private div() As Short
	''' <summary>
	''' If no line matches, MaxFt stays -1 and MinFt stays 32767.
	''' </summary>
	Private MinFt, MaxFt, sp, ep, gmdiv As Short
	
	Private Sub FormX_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Any failing step is skipped and loading continues.
		On Error Resume Next
		Dim i, wk1 As Short
		
		Call FormOpen処理(Me, F1_All_Btn)
		
		'sp:枠開始、ep:枠終了　を求める
		wk1 = wakucnt(ix, sp, ep, wk(ix).kind)
		
		' If sp equals ep, only one frame number is shown; sp=2 and ep=4 give "第2～4枠の試合番号".
		Me.Text = "第" & sp & IIf(sp < ep, "～" & ep, "") & "枠の試合番号"
		Label9.Text = sp & IIf(sp < ep, "～" & ep, "") & "枠の試合番号"
		Label9.Visible = IIf(sp < ep, True, False)
		
		' This must run before the lists are built, because they read div(MaxFt).
		Call 分割数セット(sp, ep, div, MaxFt, MinFt)
		
		gmdiv = wk(sp).gmdive
		
		'選択リスト作成 (Tnmtype 3 だけは、1 2 4 8 ・・と選択可能)
		Combo1.Items.Clear()
		' Powers of two below div(MaxFt) are offered first; div(MaxFt)=6 adds 1, 2 and 4, then the
		' div counts.
		If wk(ix).Tnmtype = "3" Then
			wk1 = 1
			For i = 0 To 3
				If div(MaxFt) <= wk1 Then Exit For
				Combo1.Items.Add(CStr(wk1))
				wk1 = wk1 * 2
			Next 
			' Counts are listed from MaxFt down to MinFt+1, so the MinFt level itself is never
			' offered.
			For i = MaxFt To MinFt + 1 Step -1
				Combo1.Items.Add(CStr(div(i)))
			Next i
		Else
			For i = MaxFt To MinFt + 1 Step -1
				Combo1.Items.Add(CStr(div(i)))
			Next i
		End If
		
		' The list falls back to "1" unless the stored count matches one of its items.
		Combo1.Text = "1"
		For i = 0 To Combo1.Items.Count - 1
			If CShort(Combo1.Items.Item(i).ToString) = gmdiv Then
				Combo1.Text = gmdiv
				Exit For
			End If
		Next 
		
		Combo2.Items.Clear()
		Combo2.Items.Add(AddPtn(0))
		Combo2.Items.Add(AddPtn(26))
		Combo2.Items.Add(AddPtn(52))
		Combo2.Items.Add(AddPtn(78))
		Combo2.Items.Add(AddPtn(116))
		Combo2.Items.Add(AddPtn(142))
		Combo2.Items.Add(AddPtn(180))
		Combo2.Items.Add(AddPtn(190))
		' A value of -1 means no prefix, so Combo2 is left empty.
		If wk(ix).gmaddptn <> -1 Then
			Combo2.Text = AddPtn(wk(ix).gmaddptn)
		End If
	End Sub
	
	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
		On Error Resume Next
		Dim i, j, k As Short
		Dim f As Boolean
		
		f = False
		' Combo1 accepts typing, so its text is accepted only if it exactly matches an item.
		For i = 0 To Combo1.Items.Count - 1
			If Combo1.Items.Item(i).ToString = Combo1.Text Then
				f = True
				Exit For
			End If
		Next 
		If f = False Then
			MsgBox("場所数はリストから選択してください")
			Combo1.Focus()
			Exit Sub
		End If
		If Len(Combo2.Text) > 1 Then
			MsgBox("付加文字は1文字以内にして下さい")
			Combo2.Focus()
			Exit Sub
		End If
		
		gmdiv = CShort(Combo1.Text)
		For j = sp To ep
			wk(j).gmdive = gmdiv
			wk(j).gmFlg = True
		Next 
		' -1 means no prefix. If a prefix matches, its AddPtn index is stored in every frame of
		' the range and copied to k. The search stops count entries before the end, because 試合番号設定
		' advances that index once per filled row.
		wk(sp).gmaddptn = -1
		k = 0 'カウントOK、sp='０の場合は要注意
		If Combo2.Text <> "" Then
			wk(sp).gmaddptn = 0
			For i = LBound(AddPtn) To UBound(AddPtn) - CShort(Combo1.Text)
				If AddPtn(i) = Combo2.Text Then
					For j = sp To ep
						wk(j).gmaddptn = i
						k = i
					Next 
					Exit For
				End If
			Next 
		End If
		'前回の試合番号を非表示にする
		For i = 1 To admin.Tcnt(3)
			' Old numbers of these frames stay in Txt3 but get Visible "2". The new ones are
			' appended after Tcnt(3).
			With Txt3(i)
				If .kind = "TO" Then
					If .Wx >= sp And .Wx <= ep Then
						.Visible = "2"
					End If
				End If
			End With 
		Next 
		
		Form1.試合番号を表示.Enabled = True
		
		Form1.試合番号を表示.Checked = wk(sp).gmFlg
		'試合番号文字設定
		Call 試合番号設定(sp, ep, k)
		' Redraw and save happen only after the numbers are rebuilt.
		Form1.Screen_Preview(0)
		Call TmpSave("試合番号", True)
		Me.Close()
		Form1.Show()
	End Sub
	
	Private Sub 分割数セット(ByVal sp As Short, ByVal ep As Short, ByRef div() As Short, ByRef MaxFt As Short, ByRef MinFt As Short)
		On Error Resume Next
		Dim l1 As Short
		Dim ft As Short
		
		' ReDim without Preserve clears old counts, so repeated calls don't add up. Lines at SFt
		' 1, 1 and 2 give div(1)=2, div(2)=1, MinFt=1 and MaxFt=2.
		ReDim div(wk(ix).Fight + 10)
		MaxFt = -1
		MinFt = 32767
		For l1 = 1 To admin.lcnt(1)
			If Lin1(l1).Wx >= sp And Lin1(l1).Wx <= ep Then
				If (Lin1(l1).Visible = "0") AndAlso (Lin1(l1).kind = "L1" Or Lin1(l1).kind = "L3") Then
					ft = Lin1(l1).SFt
					If MaxFt < ft Then
						MaxFt = ft
					End If
					If MinFt > ft Then
						MinFt = ft
					End If
					div(ft) = div(ft) + 1
				End If
			End If
		Next 
	End Sub
	
	Private Sub 試合番号設定(ByVal sp As Short, ByVal ep As Short, ByRef cc As Short)
		Dim c, ft, wx, LinNo, i, j, pc, ax, ay, ArrCnt, i1 As Short
		Dim No, SelfNo As Integer
		Dim w As Single
		Dim Fontd As System.Drawing.Font
		Dim sf As New System.Drawing.StringFormat
		Dim arrLS() As String 'π配列
		Dim arrCLS() As String 'π配列
		Dim arrN() As String
		Dim NoMap() As Boolean '重複していたらTrue
		On Error Resume Next
		
		Call 分割数セット(sp, ep, div, MaxFt, MinFt)
		
		arrLS = Nothing
		j = 0
		' If the chosen count is below the top level's count, the top level is kept and each row
		' takes ft lines; 8 lines and count 2 give ft=4. Otherwise the loop looks for a level
		' whose count equals the choice, with ft=1. If none matches, j ends at 0 and nothing is
		' made.
		If wk(sp).gmdive < div(MaxFt) Then
			j = MaxFt
			ft = CShort(div(MaxFt) / wk(sp).gmdive)
		Else
			ft = 1
			For j = MaxFt To 1 Step -1
				If div(j) = wk(sp).gmdive Then
					Exit For
				End If
			Next 
		End If
		If j = 0 Then Exit Sub
		ArrCnt = 0
		' c starts at ft so the first unique line opens row 1. NoMap stops a line number from
		' being counted twice.
		c = ft
		ReDim NoMap(admin.lcnt(1))
		For wx = sp To ep '配列に「場所&行」の情報を設定　「$」で区切って複数の場所のデータを作成
			For i = 1 To wk(wx).cnt '各場所内の罫線密度
				No = Lx(i, j, 1, wx)
				If No <> 0 Then
					If Not NoMap(No) Then
						NoMap(No) = True
						If c = ft Then
							ArrCnt = ArrCnt + 1
							ReDim Preserve arrLS(ArrCnt)
							c = 0
						End If
						c = c + 1
						' Each row is a list of "frame&LNo" items joined by "$". With ft=2, lines
						' a and b of frame 1 give "1&a$1&b".
						arrLS(ArrCnt) = IIf(arrLS(ArrCnt) = "", "", arrLS(ArrCnt) & "$") & wx & "&" & Lin1(No).LNo
					End If
				End If
			Next 
		Next 
		Call Bs_To_Obj(BFont(admin.Fontx(6)), Fontd, 1)
		w = Size_Height(gobj, "Ａ", Fontd, sf)
		' New entries continue after the current Txt3 count.
		j = admin.Tcnt(3)
		ReDim NoMap(admin.lcnt(1))
		For pc = 1 To ArrCnt '行の数ループ 「A,B,C・・」
			arrCLS = Split(arrLS(pc), "$")
			' ay restarts in each row, so with prefix index k the first row reads AddPtn(k)&1,
			' AddPtn(k)&2, and the next row uses AddPtn(k+1).
			ay = 0
			For ft = 1 To MaxFt 'ft:同一行複数段の最終枠
				For ax = LBound(arrCLS) To UBound(arrCLS)
					arrN = Split(arrCLS(ax), "&") '0 場所：1行 or　行リスト
					wx = arrN(0)
					arrN = Split(arrN(1), ",") ',で行リスト分解
					For c = LBound(arrN) To UBound(arrN)
						If arrN(c) <> "" Then
							LinNo = CShort(arrN(c))
							No = Lx(LinNo, ft + 1, 3, wx) '下向き連結先罫線
							SelfNo = Lx(LinNo, ft, 1, wx) '自位置罫線
							If No <> 0 Then
								If Not NoMap(No) Then
									NoMap(No) = True
									j = j + 1
									ay = ay + 1
									ReDim Preserve Txt3(j)
									Txt3(j).id = j
									Txt3(j).Fontp = admin.Fontx(6)
									Txt3(j).kind = "TO"
									Txt3(j).Visible = IIf(wk(wx).gmFlg = True, 0, 1)
									Txt3(j).Page = wk(wx).Page
									Txt3(j).kinto = "2" '出力時１加算 "3"
									If Combo2.Text = "" Then
										Txt3(j).Text = ay
									Else
										Txt3(j).Text = AddPtn(cc) & ay
									End If
									Txt3(j).Wx = wx
									Txt3(j).No = LinNo
									Txt3(j).Width = Size_Width(gobj, Txt3(j).Text, Fontd, sf)
									
									Txt3(j).Height = w
									Txt3(j).Pc = pc
									Txt3(j).RL = Lin1(SelfNo).RL
									Txt3(j).VH = "H"
									Txt3(j).Ft = ft
									Txt3(j).SNo = GetFirstNo(Lin1(No).LNo)
									Call テキスト位置変更(Txt3(j), wx)
									' i1 keeps the last row that got a number, so the extra
									' Tnmtype "3" numbers get Pc i1+1.
									i1 = pc
								End If
							End If
						End If
					Next 
				Next 
			Next 
			If ay > 0 Then
				cc = cc + 1
			End If
		Next 
		If wk(sp).Tnmtype = "3" Then '()内の場所指定のない試合番号の設定
			' Numbering continues from the last row only for count "1" with no prefix; otherwise
			' it restarts at 1.
			If Combo1.Text = "1" And Combo2.Text = "" Then
			Else
				ay = 0
			End If
			For wx = sp To ep
			If wk(wx).Visible = "0" Then
				For ax = 1 To admin.lcnt(2)
					If (Lin2(ax).Wx = wx) And (Lin2(ax).Visible <> "2") Then
						No = Lx(Lin2(ax).SNo, MaxFt, 1, wx)
						If No <> 0 Then
							If Lin1(No).kind = "L3" Or Lin1(No).kind = "L1" Then
								ay = ay + 1
								j = j + 1
								ReDim Preserve Txt3(j)
								Txt3(j).id = j
								Txt3(j).Fontp = admin.Fontx(6)
								Txt3(j).kind = "TO"
								Txt3(j).Visible = IIf(wk(wx).gmFlg = True, 0, 1)
								Txt3(j).Page = wk(wx).Page
								Txt3(j).kinto = "2" '出力時１加算 "3"
								If Combo2.Text = "" Then
									Txt3(j).Text = ay
								Else
									Txt3(j).Text = AddPtn(cc) & ay
								End If
								Txt3(j).Wx = wx
								Txt3(j).No = Lin2(ax).SNo
								Txt3(j).Width = Size_Width(gobj, Txt3(j).Text, Fontd, sf)
								
								Txt3(j).Height = w
								Txt3(j).Pc = i1 + 1
								Txt3(j).RL = Lin1(No).RL
								Txt3(j).VH = "H"
								Txt3(j).Ft = wk(wx).Fight
								Txt3(j).SNo = Lin2(ax).SNo
								Call テキスト位置変更(Txt3(j), wx)
							End If
						End If
					End If
				Next 
			End If
			Next 
		End If
		' Tcnt(3) is updated so the appended entries are counted.
		admin.Tcnt(3) = j
		arrLS = Nothing
		NoMap = Nothing
		sf.Dispose()
	End Sub
	
	Private Sub FormX_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		Call FormClose処理(Me, False)
	End Sub
End Class
