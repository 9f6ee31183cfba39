' Lays out the name columns and related texts and lines of one bracket frame, chosen by the index
' ix into wk and MSz. 名前最大幅取得 and 分割文字幅取得 measure the widest number, name, affiliation and other
' texts into MSz(ix). 枠内基本サイズ設定 turns those sizes into the row or column pitch and the LeftS step
' coordinates for the frame's Tnmtype. The NameSet routines then create Txt1 and Lin3 entries from
' these values, while 名前座標更新 and テキスト位置変更 move existing ones, the latter anchoring texts to Lin1
' lines found through Lx. The module arrays NI, NM, NS, NT, their font arrays, rg, LL3 and KD
' carry saved entry values between 旧名前保存 or 名前領域再定義 and the NameSet routines, and 名前座標新規 must
' restore them and grow Txt1 before any NameSet call appends to it.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Imports System.Drawing.Drawing2D

Imports System.Math

Module Module9

	''' <summary>
	''' NI, NM, NS and NT hold the saved number, name, affiliation and other text of each entry,
	''' indexed by global entry number (wk(ix).SNo + row - 1); the NameSet routines show the index
	''' itself when the saved number is empty.
	''' </summary>
	Public NM() As String
	Public NS() As String
	Public NT() As String
	Public NI() As String
	''' <summary>
	''' PI, PM, PS and PT hold each entry's font index for the same four texts; 0 makes the NameSet
	''' routines use the admin.Fontx slot default for that kind instead.
	''' </summary>
	Public PM() As Short
	Public PS() As Short
	Public PT() As Short
	Public PI() As Short
	''' <summary>
	''' rg holds each entry's regp value; 旧名前保存 overwrites it only with a non-zero regp, so an
	''' earlier value survives a text whose regp is 0.
	''' </summary>
	Public rg() As Short
	''' <summary>
	''' LL3 and KD hold each entry's Lin3 line pattern and kind; 0 and an empty kind make the
	''' NameSet routines use NameBox.p and "ON".
	''' </summary>
	Private LL3() As Short
	Private KD() As String
	Private L3() As Short
	Private wLeftS() As Single
	''' <summary>
	''' JLine is indexed by Lin4.No and grown on demand by 字消セット, which copies each existing Lin4
	''' line's border width and colour into it before calling RemoveLin.
	''' </summary>
	Private JLine() As jdt
	' Index constants: font slots (admin.Fontx) of the NI/NN/NS/NO/TP/TG texts, and the admin.lcnt /
	' admin.Tcnt slots of Lin2, Lin3, Lin4 and TxtA.
	Public Const VIC名前1 As Short = 1
	Public Const VIC名前2 As Short = 2
	Public Const VIC名前3 As Short = 3
	Public Const VIC名前4 As Short = 4
	Public Const VIC得点 As Short = 5
	Public Const VID項目名 As Short = 8
	Public Const VVictryBox As Short = 2
	Public Const VLin_name As Short = 3
	Public Const VJikesiLine As Short = 4
	Public Const TxtBunkakaiji As Short = 10
	
	'-------------------------------------------------
	'　　Function行数取得(ByVal sStr As String) As Integer　　　　
	'-------------------------------------------------
	Function 行数取得(ByRef sStr As String) As Short
		On Error Resume Next
		Dim st() As String
		Dim n, wn As Short
		
		行数取得 = 0
		' Counts the parts left after splitting on line feeds, so a trailing line feed counts as
		' one more line: "a" & vbLf & "b" gives 2, and "a" & vbLf also gives 2.
		st = Split(sStr, vbLf)
		wn = UBound(st) + 1
		' The result starts at 0, so this returns wn whenever wn is positive and 0 otherwise.
		If 行数取得 < wn Then 行数取得 = wn
	End Function
	
	'-----------------------------------
	'　 名前の最大幅を求める関数
	'-----------------------------------
	Private Sub 名前最大幅取得(ByVal ix As Short)
		' With On Error Resume Next a failing measurement or lookup skips only that statement, so
		' MSz(ix) can be left with partial sums instead of the routine stopping.
		On Error Resume Next
		
		Dim i, j, n, c As Short
		Dim Syozoku As String
		Dim sf As System.Drawing.StringFormat
		Dim fnt As System.Drawing.Font
		
		Call 配列再定義(ix)
		With MSz(ix)
			.Allwid = 0
			.Allhei = 0
			
			' The measuring font starts at slot admin.Fontx(2) and is replaced by the Fontp of the
			' first shown ("0") NN text of this frame, so .w and .h follow the name font actually
			' in use.
			c = admin.Fontx(2)
			For n = 1 To admin.Tcnt(1)
				If Txt1(n).Wx = ix And Txt1(n).Visible = "0" And Txt1(n).kind = "NN" Then
					c = Txt1(n).Fontp
					Exit For
				End If
			Next 
			sf = New StringFormat()
			Call Bs_To_Obj(BFont(c), fnt, 1)
			' .w and .h are the size of one full-width character in that font; UnderNameSet uses
			' .w as the width of each vertical name column and 枠内基本サイズ設定 passes both to No_FontSz.
			.w = Size_Width(gobj, "織", fnt, sf)
			.h = Size_Height(gobj, "織", fnt, sf)
			
			' Sample text for the number slot when the frame has no number text: with Tnmtype "1"
			' and MojVH "1" one full-width character if XNoPrv is set and empty otherwise; in
			' every other case as many leading digits as the entry count has, e.g. 37 entries give
			' "12".
			If wk(ix).Tnmtype = "1" And wk(ix).MojVH = "1" Then
				Syozoku = IIf(wk(ix).XNoPrv, "織", "")
			Else
				n = Allcnt(ix, wk(ix).kind)
				Syozoku = Left("123456789", Len(CStr(n)))
			End If
			' Each call fills slot kk (1 number, 2 name, 3 affiliation, 4 other) of MSz(ix).Mwid
			' and Mhei and the matching NMI(ix) maxima; NS and NO get an empty sample, so a frame
			' without such texts measures nothing for them.
			Call 分割文字幅取得(gobj, "NI", 1, Syozoku, ix)
			Call 分割文字幅取得(gobj, "NN", 2, "ＡＢＣＤ", ix)
			Call 分割文字幅取得(gobj, "NS", 3, "", ix)
			Call 分割文字幅取得(gobj, "NO", 4, "", ix)
			
			Dim wNo() As Short
			' wNo is the stacking order of the slots; No_haiti "1" moves the number slot after the
			' other three. Slot 5 is only the last element that closes the pairs below, so its own
			' size is never added.
			If wk(ix).No_haiti = "1" Then
				wNo = New Short() {2, 3, 4, 1, 5}
			Else
				wNo = New Short() {1, 2, 3, 4, 5}
			End If
			
			' Each slot adds its size plus ΔName when the next slot in the order is non-zero, so
			' gaps appear only before occupied slots. Example with order 1..5, Mwid 10, 40, 30, 0,
			' ΔName 2, ΔSyozoku 3 and SyozokuKakko not 1: 10+2, then 40+2, then 30 plus 3*2 for
			' slot 3, then 0 — 90 in all when Mwid(5) is 0.
			For j = LBound(wNo) To UBound(wNo) - 1
				n = wNo(j)
				.Allhei = .Allhei + .Mhei(n) + IIf(.Mhei(wNo(j + 1)) = 0, 0, wk(ix).ΔName)
				.Allwid = .Allwid + .Mwid(n) + IIf(.Mwid(wNo(j + 1)) = 0, 0, wk(ix).ΔName)
				If n = 3 Then
					' Slot 3 gets ΔSyozoku on both sides unless it is empty or SyozokuKakko is 1.
					.Allhei = .Allhei + IIf(.Mhei(n) = 0 Or wk(ix).SyozokuKakko = 1, 0, wk(ix).ΔSyozoku * 2)
					.Allwid = .Allwid + IIf(.Mwid(n) = 0 Or wk(ix).SyozokuKakko = 1, 0, wk(ix).ΔSyozoku * 2)
				End If
			Next 
			sf.Dispose()
		End With 
		
		' An error is cleared here before leaving; without one the routine exits with Err
		' untouched.
		If Err.Number <> 0 Then
		Else
			Exit Sub
		End If
		Err.Clear()
	End Sub
	
	'
	Private Sub 分割文字幅取得(ByRef gobj As System.Drawing.Graphics, ByVal kind As String, ByVal kk As Short, ByVal SyoRyaku As String, ByVal ix As Short)
		On Error Resume Next
		Dim WW(2), Www As Single
		Dim i, n, wn, mojisuu As Short
		Dim f2 As Boolean
		Dim str, sNo, ek(), lines() As String
		Dim tw, uh, whi, wrt As Single
		Dim w, h As Object
		Dim mess, syo_mess As String
		Dim fnt As System.Drawing.Font
		Dim sf As System.Drawing.StringFormat
		
		mess = "" : syo_mess = ""
		sf = New StringFormat()
		n = 0
		' WW(0..2) start from the maxima saved by earlier calls, so apart from the number-slot
		' reset below this routine can only keep or enlarge them.
		Do
			With NMI(ix)
				Select Case kk
					Case 1
						WW(n) = .NoMaxL(n)
					Case 2
						WW(n) = .NameMaxL(n)
					Case 3
						WW(n) = .SyozokuMaxL(n)
					Case 4
						WW(n) = .OtherMaxL(n)
				End Select
			End With 
			n = n + 1
		Loop Until n > 2
		
		' The slot font is used for the fallback sample; wrt is the font's ww setting as a
		' fraction and widens each measurement, e.g. ww 20 makes a horizontal width ×1.2.
		n = admin.Fontx(kk)
		Call Bs_To_Obj(BFont(n), fnt, 1)
		wrt = BFont(n).ww / 100
		Fontp = -1
		w = Size_Width(gobj, "織", fnt, sf)
		h = Size_Height(gobj, "織", fnt, sf)
		f2 = False : sNo = ""
		' Only shown texts (Visible "0") of this frame with non-empty text are measured; f2
		' records whether any was found and chooses the sample fallback below.
		For n = 1 To admin.Tcnt(1)
			If Txt1(n).Wx = ix AndAlso Txt1(n).Visible = "0" Then
				If Txt1(n).kind = kind AndAlso Txt1(n).Text <> "" Then
					f2 = True
					Call SwitchFont(fnt, Txt1(n), 1) '
					uh = Size_Height(gobj, "(", fnt, sf)
					tw = Size_Width(gobj, "(", fnt, sf)
					str = Txt1(n).Text
					' A leading "(" or "（" and a trailing ")" or "）" are taken out of the measured
					' text and remembered, and their size is added back through whi; Replace with
					' vbBinaryCompare drops every occurrence of that character in the string, not
					' only the end one.
					If Left(str, 1) = "(" Or Left(str, 1) = "（" Then
						syo_mess = "("
						str = Replace(str, Left(str, 1), "", , , vbBinaryCompare)
					End If
					If Right(str, 1) = ")" Or Right(str, 1) = "）" Then
						mess = ")"
						str = Replace(str, Right(str, 1), "", , , vbBinaryCompare)
					End If
					' whi is reset per text, so the value added to the totals is that of the last
					' text measured: vertical texts other than NI add one "(" height per bracket,
					' horizontal ones add the "(" width plus ΔSyozoku per bracket.
					whi = 0
					If Txt1(n).VH = "V" Then
						' Vertical text is made full-width so that each character fills one cell
						' in the length formula below.
						str = StrConv(str, vbWide)
						If Txt1(n).kind <> "NI" Then
							If syo_mess <> "" Then whi = whi + uh
							If mess <> "" Then whi = whi + uh
						End If
					Else
						If syo_mess <> "" Then whi = whi + tw + wk(ix).ΔSyozoku
						If mess <> "" Then whi = whi + tw + wk(ix).ΔSyozoku
					End If
					
					lines = Split(str, vbLf)
					For wn = LBound(lines) To UBound(lines)
						sNo = lines(wn)
						If sNo <> "" Then
							' With center "0" a line is split at KMoj into segments measured
							' separately; otherwise the whole line is one segment. Segments after
							' the third are ignored because WW has three positions.
							If wk(ix).center = "0" Then
								ek = Split(sNo, wk(ix).KMoj, , CompareMethod.Text)
							Else
								ReDim ek(0)
								ek(0) = sNo
							End If
							For i = LBound(ek) To UBound(ek)
								If i > 2 Then Exit For
								mojisuu = Len(ek(i))
								' Number texts in Tnmtype "1" use the real string width only with
								' MojVH "2" and one full-width character otherwise; in other types
								' the measured width is widened by wrt.
								If kind = "NI" Then
									If wk(ix).Tnmtype = "1" Then
										If wk(ix).MojVH = "2" Then
											Www = Size_Width(gobj, ek(i), fnt, sf)
										Else
											Www = Size_Width(gobj, "織", fnt, sf)
										End If
									Else
										Www = Size_Width(gobj, ek(i), fnt, sf) * (1 + wrt)
									End If
								Else
									If Txt1(n).VH = "V" Then
										' Vertical length is one character height per character
										' plus wrt spacing between characters, e.g. 4 characters,
										' uh 10 and wrt 0.2 give 40 + 10*0.2*3 = 46.
										Www = (uh * mojisuu) + (uh * wrt * (mojisuu - 1))
									Else
										Www = Size_Width(gobj, ek(i), fnt, sf) * (1 + wrt)
									End If
								End If
								If Www > WW(i) Then WW(i) = Www
							Next 
						End If
					Next 
				End If
			End If
		Next 
		
		' No text found: a number slot with XNoPrv off is set to 0 width; otherwise SyoRyaku is
		' measured into segment 0, and an empty SyoRyaku gives the number slot 0.
		If f2 = False Then
			uh = Size_Height(gobj, "A", fnt, sf)
			If kind = "NI" And wk(ix).XNoPrv = False Then
				WW(0) = 0
			Else
				If kind = "NI" Then
					If wk(ix).Tnmtype = "1" Then
						If wk(ix).MojVH = "2" Then
							Www = Size_Width(gobj, SyoRyaku, fnt, sf)
						Else
							Www = w
						End If
					Else
						Www = Size_Width(gobj, SyoRyaku, fnt, sf)
					End If
					If Www > WW(0) Then WW(0) = IIf(SyoRyaku = "", 0, Www)
				Else
					' And binds tighter than Or, so stacked-character measuring applies to Tnmtype
					' "1" when kind is not "1", or when kind is "1" with more than four entries.
					If wk(ix).Tnmtype = "1" And wk(ix).kind <> "1" Or (wk(ix).Tnmtype = "1" And wk(ix).kind = "1" And wk(ix).cnt > 4) Then
						mojisuu = Len(SyoRyaku)
						Www = (uh * mojisuu) + (uh * wrt * (mojisuu - 1))
					Else
						Www = Size_Width(gobj, SyoRyaku, fnt, sf) * (1 + wrt)
					End If
					If Www > WW(0) Then WW(0) = Www
				End If
			End If
		End If
		' Height and width receive the same sum: the three segment maxima, one character size
		' between occupied segments when center is "0" and segment 1 is non-zero, then whi.
		' Example: WW 30, 20, 0 and character size 10 give 30+10+20 = 60 before whi.
		With MSz(ix)
			.Mhei(kk) = 0 : .Mwid(kk) = 0
			For n = 0 To 2
				.Mhei(kk) = .Mhei(kk) + WW(n)
				.Mwid(kk) = .Mwid(kk) + WW(n)
				If n <= 1 And wk(ix).center = "0" And WW(1) <> 0 Then
					.Mhei(kk) = .Mhei(kk) + (IIf(WW(n + 1) = 0, 0, Size_Height(gobj, "織", fnt, sf)))
					.Mwid(kk) = .Mwid(kk) + (IIf(WW(n + 1) = 0, 0, Size_Width(gobj, "織", fnt, sf)))
				End If
			Next 
			.Mhei(kk) = .Mhei(kk) + whi
			.Mwid(kk) = .Mwid(kk) + whi
		End With 
		
		' Saving WW back makes the next call for this frame and kk start from these maxima.
		n = 0
		Do
			With NMI(ix)
				Select Case kk
					Case 1
						.NoMaxL(n) = WW(n)
					Case 2
						.NameMaxL(n) = WW(n)
					Case 3
						.SyozokuMaxL(n) = WW(n)
					Case 4
						.OtherMaxL(n) = WW(n)
				End Select
			End With 
			n = n + 1
		Loop Until n > 2
		sf.Dispose()
	End Sub
	
	'------------------------------------------------------ 
	'　　枠内の基本サイズを設定する。
	'------------------------------------------------------ 
	Public Sub 枠内基本サイズ設定(ByVal ix As Short)
		' Errors skip only the failing statement, so later steps still run with whatever values
		' the earlier steps left.
		On Error Resume Next
		
		Dim fnt As System.Drawing.Font
		Dim n, id, fid, m As Short
		Dim H, w, n1, th As Single
		Dim bsd As bsdt
		
		' A frame with no entries leaves MSz(ix) and LeftS untouched.
		If wk(ix).cnt = 0 Then Exit Sub
		
		Dim sf As StringFormat = New StringFormat()
		
		Dim KAI As Short
		' KAI is log2 of Paircnt rounded into a Short: 1 pair gives 0, 4 pairs give 2.
		KAI = Log(wk(ix).Paircnt) / Log(2)
		
		' fid is the number of steps filled in LeftS past the name area: the larger of Fight and
		' MaxFt plus KAI, e.g. Fight 3, MaxFt 4 and 2 pairs give 5.
		fid = IIf(wk(ix).Fight < wk(ix).MaxFt, wk(ix).MaxFt, wk(ix).Fight) + KAI
		' Block_gyosu_get refreshes gyosu and sorts the frame's entries, and 名前最大幅取得 fills
		' MSz(ix).Allwid, Allhei and the slot sizes that every case below subtracts.
		Call Block_gyosu_get(ix)
		
		'名前の最大幅を求める
		Call 名前最大幅取得(ix)
		
		th = 0 : w = 0
		' Txt2 texts of this frame not marked "2" are turned horizontal for Tnmtype "1" and
		' vertical otherwise, swapping width and height when the orientation changes; w and th end
		' as the largest width and height among them.
		For n = 1 To admin.Tcnt(2)
			If Txt2(n).Wx = ix And Txt2(n).Visible <> "2" Then
				If wk(ix).Tnmtype = "1" Then
					If Txt2(n).VH <> "H" Then
						Txt2(n).VH = "H"
						n1 = Txt2(n).Width
						Txt2(n).Width = Txt2(n).Height
						Txt2(n).Height = n1
					End If
				Else
					If Txt2(n).VH <> "V" Then
						Txt2(n).VH = "V"
						n1 = Txt2(n).Width
						Txt2(n).Width = Txt2(n).Height
						Txt2(n).Height = n1
					End If
				End If
				If Txt2(n).VH = "H" Then
					If w < Txt2(n).Width Then w = Txt2(n).Width
					If th < Txt2(n).Height Then th = Txt2(n).Height
				Else
					If th < Txt2(n).Height Then th = Txt2(n).Height
					If w < Txt2(n).Width Then w = Txt2(n).Width
				End If
			End If
		Next 
		' Without such texts one character of font slot 9 stands in for their size.
		If th = 0 Then
			bsd = BFont(admin.Fontx(9))
			Call Bs_To_Obj(bsd, fnt, 1)
			w = Size_Width(gobj, "織", fnt, sf)
			th = Size_Height(gobj, "織", fnt, sf)
		End If
		
		Call Redim_LeftS(admin.wkcnt)
		' LeftS(pair, step, side, ix): step 0 is the outer edge of the name area, step 1 lies past
		' the names plus S2, and each further step adds one pitch; side 1 runs from the left edge
		' rightwards, side 2 from the right edge leftwards, and Tnmtype "1" runs upward from the
		' bottom.
		Select Case wk(ix).Tnmtype
			Case "1" '-----　縦　勝ち残り -------'
				' With yagura 0 the pitch comes from the free space; otherwise the existing pitch
				' is scaled by the ratio of wk(ix)'s size to tmpwk's, e.g. height 1500 against
				' 1000 turns Δh 100 into 150.
				If MSz(ix).yagura = 0 Then
					If wk(ix).MojVH = "2" Then MSz(ix).Allhei = HeightGet(ix)
					' Free height is the frame height minus the name area, the Txt2 height and the
					' margins, split over lcnt steps; with MojVH "2" the name area height comes
					' from HeightGet first.
					MSz(ix).Δh = (wk(ix).Height - MSz(ix).Allhei - th - (S1 + S3 * 2 + S2)) / wk(ix).lcnt
				Else
					MSz(ix).Δh = MSz(ix).Δh * (wk(ix).Height / tmpwk.Height)
				End If
				MSz(ix).Δw = wk(ix).Width / wk(ix).cnt
				wk(ix).Centery = wk(ix).Top + wk(ix).Height / 2
				
				' An NI font size of 0 or less, or 100 or more, is replaced by No_FontSz, and the
				' font is registered again so admin.Fontx(VIC名前1) points at the registered entry.
				bsd = BFont(admin.Fontx(VIC名前1))
				If bsd.FontSize <= 0 Or bsd.FontSize >= 100 Then bsd.FontSize = No_FontSz(MSz(ix).w, MSz(ix).h, ix)
				id = FontRegist(bsd)
				admin.Fontx(VIC名前1) = id
				
				' The name area sits at the bottom of the frame, so step 0 is its top edge and
				' each later step is Δh higher.
				LeftS(1, 0, 1, ix) = wk(ix).Top + wk(ix).Height - MSz(ix).Allhei - S1
				LeftS(1, 1, 1, ix) = LeftS(1, 0, 1, ix) - S2
				For n = 1 To fid
					LeftS(1, n + 1, 1, ix) = LeftS(1, n, 1, ix) - MSz(ix).Δh
				Next 
			Case "2" ' ----　横勝ち残り --------'
				
				MSz(ix).Δh = (wk(ix).Height - S4 * 2) / wk(ix).cnt
				If MSz(ix).yagura = 0 Then
					' Free width is the frame width minus the left margin, the name area with S2,
					' the Txt2 width with S3 margins and the right margin, split over lcnt steps.
					MSz(ix).Δw = (wk(ix).Width - (S1 + MSz(ix).Allwid + S2) - (w + S3 * 2) - S1) / wk(ix).lcnt
				Else
					MSz(ix).Δw = MSz(ix).Δw * (wk(ix).Width / tmpwk.Width)
				End If
				wk(ix).Centery = wk(ix).Top + wk(ix).Height / 2
				
				LeftS(1, 0, 1, ix) = wk(ix).Left_X + S1
				LeftS(1, 1, 1, ix) = LeftS(1, 0, 1, ix) + MSz(ix).Allwid + S2
				For n = 1 To fid
					LeftS(1, n + 1, 1, ix) = LeftS(1, n, 1, ix) + MSz(ix).Δw
				Next 
			Case "3" '-------　封筒型  タテ -----------'
				If maxgyo(ix) = 0 Then Exit Sub
				MSz(ix).Δh = (wk(ix).Height - S4 * 2) / maxgyo(ix)
				wk(ix).Centery = wk(ix).Top + wk(ix).Height / 2
				' H is the width of one pair column: frame width minus the gaps between pairs,
				' divided by Paircnt, e.g. width 2000, 2 pairs and gap 100 give 950.
				H = (wk(ix).Width - (wk(ix).Paircnt - 1) * wk(ix).Pairsp) / wk(ix).Paircnt
				
				If MSz(ix).yagura = 0 Then
					' Each pair column has names on both sides, so the name area is taken twice
					' and the remainder is split over lcnt steps for every block.
					MSz(ix).Δw = (H - (S1 + MSz(ix).Allwid + S2) * 2 - (w + S3 * 2)) / (wk(ix).lcnt * wk(ix).Blockcnt)
				Else
					MSz(ix).Δw = MSz(ix).Δw * (wk(ix).Width / tmpwk.Width)
				End If
				' Both sides of each pair are filled, side 2 mirroring side 1 from the column's
				' right edge; this case stops at step fid while the other cases reach step fid +
				' 1.
				For n = 1 To wk(ix).Paircnt
					LeftS(n, 0, 1, ix) = wk(ix).Left_X + (n - 1) * (H + wk(ix).Pairsp) + S1
					LeftS(n, 0, 2, ix) = wk(ix).Left_X + (n - 1) * (H + wk(ix).Pairsp) + H - S1
					LeftS(n, 1, 1, ix) = LeftS(n, 0, 1, ix) + MSz(ix).Allwid + S2
					LeftS(n, 1, 2, ix) = LeftS(n, 0, 2, ix) - MSz(ix).Allwid - S2
					For m = 1 To fid - 1
						LeftS(n, m + 1, 1, ix) = LeftS(n, m, 1, ix) + MSz(ix).Δw
						LeftS(n, m + 1, 2, ix) = LeftS(n, m, 2, ix) - MSz(ix).Δw
					Next 
				Next 
			' Names stand only at the right edge, so only side 2 of pair 1 is filled, stepping
			' leftwards.
			Case Else '-----　封筒型  ヨコ -----------'
				MSz(ix).Δh = (wk(ix).Height - S4 * 2) / wk(ix).cnt
				If MSz(ix).yagura = 0 Then
					MSz(ix).Δw = (wk(ix).Width - (S1 + MSz(ix).Allwid + S2) - (w + S3 * 2) - S1) / wk(ix).lcnt
				Else
					MSz(ix).Δw = MSz(ix).Δw * (wk(ix).Width / tmpwk.Width)
				End If
				wk(ix).Centery = wk(ix).Top + wk(ix).Height / 2
				
				H = wk(ix).Width
				LeftS(1, 0, 2, ix) = wk(ix).Left_X + H - S1
				LeftS(1, 1, 2, ix) = LeftS(1, 0, 2, ix) - MSz(ix).Allwid - S2
				For n = 1 To fid
					LeftS(1, n + 1, 2, ix) = LeftS(1, n, 2, ix) - MSz(ix).Δw
				Next 
		End Select
		sf.Dispose()
		If Err.Number <> 0 Then
		Else
			Exit Sub
		End If
	End Sub
	
	
	''' <summary>
	''' Returns the largest whole font size from 10 down to 1, in the family and style of the NI
	''' font slot, for which "a" repeated once per digit of wk(ix).cnt is narrower than w and one
	''' "a" is shorter than h; 10 is returned when nothing fits. The outer loop finds the first size
	''' that fits the width, e.g. three "a" widths for 128 entries, and the inner loop goes down
	''' from there until the height fits.
	''' </summary>
	Private Function No_FontSz(ByRef w As Single, ByRef h As Single, ByRef ix As Short) As Short
		On Error Resume Next
		
		Dim m2, max, i As Short
		Dim sf As System.Drawing.StringFormat
		Dim wfnt, tfnt As System.Drawing.Font
		
		sf = New StringFormat()
		wfnt = New System.Drawing.Font("Arial", 9)
		Call Bs_To_Obj(BFont(admin.Fontx(VIC名前1)), wfnt, 1)
		m2 = wfnt.Size
		No_FontSz = 10
		For max = 10 To 1 Step -1
			' Each trial font is disposed before the next one is created, so only one is held at a
			' time.
			If Not tfnt Is Nothing Then tfnt.Dispose()
			tfnt = New System.Drawing.Font(wfnt.Name, max, wfnt.Style)
			If w > Size_Width(gobj, "a", tfnt, sf) * Len(CStr(wk(ix).cnt)) Then
				For i = max To 1 Step -1
					tfnt.Dispose()
					tfnt = New System.Drawing.Font(wfnt.Name, i, wfnt.Style)
					If h > Size_Height(gobj, "a", tfnt, sf) Then
						No_FontSz = i
						GoTo Found
					End If
				Next 
			End If
		Next 
' Reached both by the jump on success and by running out of sizes, so the fonts are released on
' either path.
Found:
		sf.Dispose()
		If Not tfnt Is Nothing Then tfnt.Dispose()
		wfnt.Dispose()
	End Function
	
	'------------------------------------
	'　　単の行数を求める
	'------------------------------------
	Public Sub Block_gyosu_get(ByRef ix As Short)
		On Error Resume Next '
		Dim b, c, blkcnt As Short
		Dim p, lin, nn As Short
		
		' gyosu gets one element per block of every pair plus index 0 and is rebuilt on each call.
		blkcnt = wk(ix).Paircnt * wk(ix).Blockcnt
		ReDim gyosu(blkcnt)
		c = Int(wk(ix).Just / blkcnt) * IIf(wk(ix).Sheed = 0, 1, 2)
		
		' The frame's entries are selected into NowEt, with their count in nn, and put in
		' ascending No order.
		Call EntrySelect(wk(ix).Wx, nn)
		Call EntryNoSort(NowEt, nn)
		
		' Only Tnmtype "3" keeps rows per block; every other type stores a single row count, the
		' entry count, in gyosu(1).
		If wk(ix).Tnmtype <> "3" Then
			gyosu(1) = wk(ix).cnt
			
		Else
			' gyosu is filled pair by pair and block by block, so with 2 blocks per pair, pair 2
			' block 1 lands in gyosu(3).
			lin = 0
			For p = 1 To wk(ix).Paircnt
				For b = 1 To wk(ix).Blockcnt
					lin = lin + 1
					gyosu(lin) = blk(ix, p, b).gyo
				Next 
			Next 
		End If
	End Sub
	
	'---------------- 初期データのソート --------
	Private Sub EntryNoSort(ByRef wEt() As etdt, ByRef ecnt As Short)
		On Error Resume Next
		Dim n, i As Short
		Dim buf As etdt
		
		' Exchange sort by ascending No over positions 1 to ecnt: each later element with a
		' smaller No is swapped into position n. An ecnt of 0 or 1 leaves the array as it is, and
		' index 0 is never touched.
		For n = 1 To ecnt - 1
			For i = n + 1 To ecnt
				If wEt(n).No > wEt(i).No Then
					buf = wEt(n)
					wEt(n) = wEt(i)
					wEt(i) = buf
				End If
			Next 
		Next 
	End Sub
	
	'-------------------------------------
	'　文字・罫線の座標を更新する。
	'-------------------------------------
	Public Sub 座標更新(ByVal ix As Short)
		On Error Resume Next
		' 名前座標更新 comes first among the layout steps because it calls 枠内基本サイズ設定, which rebuilds the
		' MSz and LeftS values read by 追加罫線座標更新 and by テキスト位置変更; 字消セット follows it because it
		' builds its lines from the Txt1 positions just set.
		Call Txt_index()
		Call 名前座標更新(ix)
		Call 罫線座標更新(ix)
		Call 得点座標更新(ix)
		Call 勝ち上りチーム名座標更新(ix)
		Call 字消セット(ix)
		Call 優勝座標更新(ix)
		Call コメント座標更新(ix)
		Call 単語座標整列(ix)
		Call 詳細座標更新(ix)
		Call 試合順序整列(ix)
		Call 追加罫線座標更新(ix)
		Call 分割日付更新(ix)
		Call UnActive()
	End Sub
	
	'-------------------------------------
	'　罫線の座標、サイズ、線種等を設定する。
	'-------------------------------------
	Sub 罫線座標更新(ByVal ix As Short)
		On Error Resume Next
		Call 過去分初期罫線描画(ix) '
		Call 過去分次罫線描画(ix) '
	End Sub
	
	'-------------------------------------
	'　名前の座標を更新する。
	'-------------------------------------
	Sub 名前座標更新(ByVal ix As Short)
		On Error Resume Next
		Dim Zx, Zy, Hbf As Single
		Dim n, wn, m, wn2, ww, wy As Short
		Dim pp, h, w(4) As Single
		Dim rbuf As String
		Dim lin(4) As Integer
		
		' Sizes and LeftS are recomputed first, so every position below uses the current frame
		' size and text sizes.
		Call 枠内基本サイズ設定(ix) '
		
		Select Case wk(ix).Tnmtype
			Case "1"
				' Tnmtype "1" places one column per entry from left to right; wy is the top of the
				' name area and Zx starts centred within the first column.
				wy = LeftS(1, 0, 1, ix)
				Zx = wk(ix).Left_X + (MSz(ix).Δw - MSz(ix).w) / 2
				For n = 1 To wk(ix).cnt
					
					' Hbf is the largest HabaGet over the entry's four texts and becomes the
					' shared cross size of all of them and of the box around them.
					Hbf = 0
					For m = 1 To 4
						wn = Tx(m, n, ix)
						If wn <> 0 Then
							h = HabaGet(Txt1(wn), ix)
							If Hbf < h Then Hbf = h
						End If
					Next 
					
					wn = Tx(1, n, ix) : wn2 = Tx(5, n, ix)
					If wn <> 0 Then
						' MojVH "2" lays the four texts side by side centred on Zx; otherwise they
						' are stacked within Allhei. No_haiti "1" moves the number to the right
						' end in the row layout and to the top in the stacked one.
						If wk(ix).MojVH = "2" Then
							If wk(ix).No_haiti = "0" Then
								Txt1(wn).Left_X = Zx - MSz(ix).Allwid / 2
							Else
								Txt1(wn).Left_X = Zx + MSz(ix).Allwid / 2 - MSz(ix).Mwid(1)
							End If
							Txt1(wn).Width = MSz(ix).Mwid(1)
							Txt1(wn).Height = Hbf
							Txt1(wn).Top = wy
						Else
							Txt1(wn).Height = MSz(ix).Mhei(1)
							If wk(ix).No_haiti = "1" Then
								Txt1(wn).Top = wy
							Else
								Txt1(wn).Top = wy + MSz(ix).Allhei - MSz(ix).Mhei(1)
							End If
							Txt1(wn).Width = Hbf
							Txt1(wn).Left_X = Zx
						End If
						Txt1(wn).kinto = "1"
						' The number is shown only when XNoPrv is set; the other texts keep their
						' visibility.
						Txt1(wn).Visible = IIf(wk(ix).XNoPrv, "0", "1")
					End If
					wn = Tx(2, n, ix)
					If wn <> 0 Then
						If wk(ix).MojVH = "2" Then
							If wk(ix).No_haiti = "0" Then
								Txt1(wn).Left_X = Zx - MSz(ix).Allwid / 2 + (IIf(wk(ix).XNoPrv, MSz(ix).Mwid(1) + wk(ix).ΔName, 0))
							Else
								Txt1(wn).Left_X = Zx - (MSz(ix).Allwid / 2)
							End If
							Txt1(wn).Width = MSz(ix).Mwid(2)
							Txt1(wn).Height = Hbf
							Txt1(wn).Top = wy
						Else
							Txt1(wn).Height = MSz(ix).Mhei(2)
							If wk(ix).No_haiti = "1" Then
								Txt1(wn).Top = wy + (IIf(wk(ix).XNoPrv, MSz(ix).Mhei(1) + wk(ix).ΔName, 0))
							Else
								Txt1(wn).Top = wy
							End If
							Txt1(wn).Width = Hbf
							Txt1(wn).Left_X = Zx
						End If
					End If
					
					wn = Tx(3, n, ix)
					If wn <> 0 Then
						If wk(ix).MojVH = "2" Then
							If wk(ix).No_haiti = "0" Then
								Txt1(wn).Left_X = Zx - MSz(ix).Allwid / 2 + IIf(wk(ix).XNoPrv, MSz(ix).Mwid(1) + wk(ix).ΔSyozoku, 0) + IIf(MSz(ix).Mwid(2) <> 0, MSz(ix).Mwid(2) + wk(ix).ΔSyozoku, 0)
							Else
								Txt1(wn).Left_X = Zx - (MSz(ix).Allwid / 2) + IIf(MSz(ix).Mwid(2) <> 0, MSz(ix).Mwid(2) + wk(ix).ΔSyozoku, 0)
							End If
							Txt1(wn).Width = MSz(ix).Mwid(3)
							Txt1(wn).Height = Hbf
							Txt1(wn).Top = wy
						Else
							Txt1(wn).Height = MSz(ix).Mhei(3)
							If wk(ix).No_haiti = "1" Then
								Txt1(wn).Top = wy + MSz(ix).Allhei - (IIf(MSz(ix).Mhei(4) <> 0, MSz(ix).Mhei(4) + wk(ix).ΔSyozoku, 0)) - MSz(ix).Mhei(3)
							Else
								Txt1(wn).Top = wy + MSz(ix).Mhei(2) + wk(ix).ΔSyozoku
							End If
							Txt1(wn).Width = Hbf
							Txt1(wn).Left_X = Zx
						End If
						lin(3) = wn
					End If
					wn = Tx(4, n, ix)
					If wn <> 0 Then
						If wk(ix).MojVH = "2" Then
							If wk(ix).No_haiti = "0" Then
								Txt1(wn).Left_X = Zx - MSz(ix).Allwid / 2 + (IIf(wk(ix).XNoPrv, MSz(ix).Mwid(1) + wk(ix).ΔName, 0)) + (IIf(MSz(ix).Mwid(2) <> 0, MSz(ix).Mwid(2) + wk(ix).ΔName, 0)) + (IIf(MSz(ix).Mwid(3) <> 0, MSz(ix).Mwid(3) + wk(ix).ΔName, 0))
							Else
								Txt1(wn).Left_X = Zx - (MSz(ix).Allwid / 2) + (IIf(MSz(ix).Mwid(2) <> 0, MSz(ix).Mwid(2) + wk(ix).ΔName, 0)) + (IIf(MSz(ix).Mwid(3) <> 0, MSz(ix).Mwid(3) + wk(ix).ΔName, 0))
							End If
							Txt1(wn).Width = MSz(ix).Mwid(4)
							Txt1(wn).Height = Hbf
							Txt1(wn).Top = wy
						Else
							Txt1(wn).Height = MSz(ix).Mhei(4)
							If wk(ix).No_haiti = "1" Then
								Txt1(wn).Top = wy + MSz(ix).Allhei - MSz(ix).Mhei(4)
							Else
								Txt1(wn).Top = wy + MSz(ix).Allhei - (IIf(wk(ix).XNoPrv, MSz(ix).Mhei(1) + wk(ix).ΔName, 0)) - MSz(ix).Mhei(4)
							End If
							Txt1(wn).Width = Hbf
							Txt1(wn).Left_X = Zx
						End If
						lin(4) = wn
					End If
					wn = Tx(5, n, ix)
					If wn <> 0 Then
						If wk(ix).MojVH = "2" Then
							' The Lin3 box wraps the whole group with S5 padding on each side.
							Lin3(wn).Left_X = Zx - MSz(ix).Allwid / 2 - S5
							Lin3(wn).Top = wy - S5
							Lin3(wn).Height = Hbf + S5 * 2
							Lin3(wn).Width = MSz(ix).Allwid + S5 * 2
						Else
							Lin3(wn).Width = Hbf + S5 * 2
							Lin3(wn).Height = MSz(ix).Allhei + S5 * 2
							Lin3(wn).Top = wy - S5
							Lin3(wn).Left_X = Zx - S5
						End If
					End If
					Zx = Zx + MSz(ix).Δw
				Next 
			Case Else
				' Row layouts restart Zy at the first row whenever the side (RL of the name text)
				' changes, so the left and right name lists each start at the top.
				rbuf = ""
				For n = 1 To wk(ix).cnt
					
					wn = Tx(2, n, ix)
					If rbuf <> Txt1(wn).RL Then
						Zy = wk(ix).Top + S4 + MSz(ix).Δh / 2
						rbuf = Txt1(wn).RL
					End If
					
					Hbf = 0
					For m = 1 To 4
						wn = Tx(m, n, ix)
						If wn <> 0 Then
							w(m) = HabaGet(Txt1(wn), ix)
							If Hbf < w(m) Then Hbf = w(m)
							Txt1(wn).Height = w(m)
							' Each text is centred vertically on the row line Zy using its own
							' HabaGet size.
							Txt1(wn).Top = Zy - (w(m) / 2)
						End If
					Next 
					
					' The anchor is step 0 of the entry's pair on its side; L texts extend
					' rightwards from it and R texts leftwards.
					For m = 1 To 5
						wn = Tx(m, n, ix)
						If m <= 4 Then
							ww = Txt1(wn).Pc
							Zx = LeftS(ww, 0, IIf(Txt1(wn).RL = "L", 1, 2), ix)
						Else
							ww = Lin3(wn).Pc
							Zx = LeftS(ww, 0, IIf(Lin3(wn).RL = "L", 1, 2), ix)
						End If
						
						If wn <> 0 Then
							Select Case m
								' For L with No_haiti "0" the order away from the anchor is
								' number, name, affiliation, other; with "1" the name starts at
								' the anchor and the number moves to the far end. R mirrors this,
								' e.g. the R number with No_haiti "0" ends exactly at the anchor.
								Case 1
									Txt1(wn).Width = MSz(ix).Mwid(1)
									If Txt1(wn).RL = "L" Then
										Txt1(wn).Left_X = IIf(wk(ix).No_haiti = "0", Zx, Zx + MSz(ix).Allwid - MSz(ix).Mwid(1))
									Else
										Txt1(wn).Left_X = IIf(wk(ix).No_haiti = "0", Zx - MSz(ix).Mwid(1), Zx - MSz(ix).Allwid)
									End If
								Case 2
									Txt1(wn).Width = MSz(ix).Mwid(2)
									If Txt1(wn).RL = "L" Then
										Txt1(wn).Left_X = IIf(wk(ix).No_haiti = "0", Zx + (IIf(wk(ix).XNoPrv, MSz(ix).Mwid(1) + wk(ix).ΔName, 0)), Zx)
									Else
										Txt1(wn).Left_X = IIf(wk(ix).No_haiti = "0", Zx - MSz(ix).Allwid, Zx - MSz(ix).Allwid + MSz(ix).Mwid(1) + (IIf(wk(ix).XNoPrv, wk(ix).ΔName, 0)))
									End If
								Case 3
									Txt1(wn).Width = MSz(ix).Mwid(3)
									If Txt1(wn).RL = "L" Then
										Txt1(wn).Left_X = IIf(wk(ix).No_haiti = "0", Zx + MSz(ix).Mwid(1) + (IIf(wk(ix).XNoPrv, wk(ix).ΔName, 0)) + MSz(ix).Mwid(2) + wk(ix).ΔName, Zx + MSz(ix).Mwid(2) + wk(ix).ΔName)
									Else
										Txt1(wn).Left_X = IIf(wk(ix).No_haiti = "0", Zx - MSz(ix).Allwid + (MSz(ix).Mwid(2) + wk(ix).ΔName), Zx - MSz(ix).Mwid(4) - (IIf(MSz(ix).Mwid(3) = 0, 0, wk(ix).ΔName)) - MSz(ix).Mwid(3))
									End If
								Case 4
									Txt1(wn).Width = MSz(ix).Mwid(4)
									If Txt1(wn).RL = "L" Then
										Txt1(wn).Left_X = IIf(wk(ix).No_haiti = "0", Zx + MSz(ix).Mwid(1) + (IIf(wk(ix).XNoPrv, wk(ix).ΔName, 0)) + MSz(ix).Mwid(2) + wk(ix).ΔName + MSz(ix).Mwid(3) + (IIf(MSz(ix).Mwid(3) = 0, 0, wk(ix).ΔName)), Zx + MSz(ix).Allwid - MSz(ix).Mwid(1) - MSz(ix).Mwid(4) - (IIf(MSz(ix).Mwid(4) = 0, 0, wk(ix).ΔName)))
									Else
										Txt1(wn).Left_X = IIf(wk(ix).No_haiti = "0", Zx - MSz(ix).Mwid(1) - (IIf(wk(ix).XNoPrv, wk(ix).ΔName, 0)) - MSz(ix).Mwid(4), Zx - MSz(ix).Mwid(4))
									End If
								Case 5
									ww = Lin3(wn).Pc
									Zx = LeftS(ww, 0, IIf(Lin3(wn).RL = "L", 1, 2), ix)
									Lin3(wn).Height = Hbf + S5 * 2
									Lin3(wn).Width = MSz(ix).Allwid + S5 * 2
									' The box is padded by S5: on L it starts S5 before the
									' anchor, on R it ends S5 past it.
									Lin3(wn).Left_X = Zx + IIf(Lin3(wn).RL = "L", S5 * -1, MSz(ix).Allwid * -1 - S5)
									Lin3(wn).Top = Zy - (Hbf) / 2 - S5
							End Select
						End If
					Next 
					Zy = Zy + MSz(ix).Δh
				Next 
		End Select
	End Sub
	
	'---------------------------------
	'　　詳細座標の更新
	'---------------------------------
	Public Sub 詳細座標更新(ByVal ix As Short)
		On Error Resume Next
		Dim n As Short
		
		' Only texts of this frame with Visible "0" are sized and placed.
		For n = 1 To admin.Tcnt(9)
			If Txt9(n).Visible = "0" And Txt9(n).Wx = ix Then
				Call 詳細座標(Txt9(n), 0)
			End If
		Next 
	End Sub
	
	'-------------------------------
	'　　フォーマット画面　得点の座標
	'-------------------------------
	Public Sub 得点座標更新(ByVal ix As Short)
		On Error Resume Next
		' Scores are the Txt5 texts counted by admin.Tcnt(5); 座標整列 either moves each with the
		' frame or places it by its line.
		Call 座標整列(admin.Tcnt(VIC得点), ix, Txt5)
	End Sub
	
	'--------------------------------
	'　　フォーマット画面　勝ち上りチーム番号座標
	'--------------------------------
	Public Sub 勝ち上りチーム名座標更新(ByVal ix As Short)
		On Error Resume Next
		Call 座標整列(admin.Tcnt(4), ix, Txt4)
	End Sub
	
	'-------------------------------
	'　　フォーマット画面　コメントの座標
	'---------------------------------------
	Public Sub コメント座標更新(ByVal ix As Short)
		On Error Resume Next
		Call 座標整列(admin.Tcnt(6), ix, Txt6)
	End Sub
	
	'-------------------------------
	'　　フォーマット画面　追加罫線の座標
	'-------------------------------
	Public Sub 追加罫線座標更新(ByVal ix As Short)
		On Error Resume Next
		Dim n As Short
		Dim w_2, h_2 As Single
		
		' Ratios of wk(ix)'s size to tmpwk's; "L5" lines are mapped from tmpwk's box into the
		' frame's.
		w_2 = wk(ix).Width / tmpwk.Width
		h_2 = wk(ix).Height / tmpwk.Height
		For n = 1 To admin.lcnt(5)
			If Lin5(n).Wx = ix Then
				Select Case Lin5(n).kind
					' "L5" lines keep their relative place and size, e.g. old left 100 and width
					' 1000, new left 200 and width 2000 move a line at 600 to (600-100)*2+200 =
					' 1200.
					Case "L5"
						Lin5(n).Left_X = (Lin5(n).Left_X - tmpwk.Left_X) * w_2 + wk(ix).Left_X
						Lin5(n).Top = (Lin5(n).Top - tmpwk.Top) * h_2 + wk(ix).Top
						Lin5(n).Width = Lin5(n).Width * w_2
						Lin5(n).Height = Lin5(n).Height * h_2
					' "BL" lines are rebuilt from LeftS at their Ft step: a horizontal line across
					' the frame for Tnmtype "1", a vertical line over the frame height otherwise,
					' shifted by a fixed amount in the direction that side's steps run.
					Case "BL"
						Select Case wk(ix).Tnmtype
							Case "1"
								Lin5(n).Left_X = wk(ix).Left_X + S1
								Lin5(n).Width = wk(ix).Width - S1 * 2
								Lin5(n).Top = LeftS(1, Lin5(n).Ft, 1, ix) - 34.02F
								Lin5(n).Height = 0
							Case "2"
								Lin5(n).Top = wk(ix).Top + S4
								Lin5(n).Width = 0
								Lin5(n).Height = wk(ix).Height - S4 * 2
								Lin5(n).Left_X = LeftS(1, Lin5(n).Ft, 1, ix) + 34.02F
							Case "3"
								Lin5(n).Top = wk(ix).Top + S4
								Lin5(n).Width = 0
								Lin5(n).Height = wk(ix).Height - S4 * 2
								If Lin5(n).RL = "L" Then
									Lin5(n).Left_X = LeftS(Lin5(n).Pc, Lin5(n).Ft, 1, ix) + 34.02F
								Else
									Lin5(n).Left_X = LeftS(Lin5(n).Pc, Lin5(n).Ft, 2, ix) - 34.02F
								End If
							Case Else
								Lin5(n).Top = wk(ix).Top + S4
								Lin5(n).Width = 0
								Lin5(n).Height = wk(ix).Height - S4 * 2
								Lin5(n).Left_X = LeftS(1, Lin5(n).Ft, 2, ix) - 34.02F
						End Select
				End Select
			End If
		Next 
	End Sub
	
	'-----------------------------------------
	'　　関連罫線を探して、情報をセット
	'-----------------------------------------
	Public Sub 関連罫線情報セット(ByRef txt As txdt, ByRef x As Single, ByRef y As Single)
		Dim Pc, Ft, n, Rix As Short
		Dim RL As String
		Dim NO As Integer
		
		On Error Resume Next
		Rix = txt.Wx
		' Looks for a Lin1 line near the point; for Tnmtype "3" a miss falls back to the winner
		' boxes in Lin2.
		Call 関連罫線取得(x, y, Pc, Ft, RL, NO, n, txt.Width, txt.Height)
		If NO = 0 Then
			If wk(Rix).Tnmtype = "3" Then
				' 優勝者のBoxを探す
				Call 関連優勝者Box取得(x, y, Pc, Ft, RL, NO, n)
			End If
		End If
		
		' On a hit the text is attached: Ft is stored one below the step found, and テキスト位置変更 reads
		' step Ft + 1, e.g. a hit at step 3 stores 2 and later uses Lx(No, 3, ...). The size is
		' set before placing because placement uses the text's width and height.
		If NO <> 0 Then
			txt.Pc = Pc
			txt.Ft = Ft - 1
			txt.RL = RL
			txt.No = n
			Call テキストサイズ取得(txt)
			Call テキスト位置変更(txt, Rix)
		End If
	End Sub
	
	'-------------------------------
	'　　フォーマット画面　単語の座標
	'---------------------------------------
	Public Sub 単語座標整列(ByVal ix As Short)
		On Error Resume Next
		Call 座標整列(admin.Tcnt(7), ix, Txt7)
	End Sub
	
	'-------------------------------
	'　　フォーマット画面　試合順序の座標
	'---------------------------------------
	Public Sub 試合順序整列(ByVal ix As Short)
		On Error Resume Next
		Call 座標整列(admin.Tcnt(3), ix, Txt3)
	End Sub
	
	'-------------------------------
	'　　フォーマット画面　優勝者の座標
	'---------------------------------------
	Public Sub 優勝座標更新(ByVal ix As Short)
		On Error Resume Next
		Dim n As Short
		For n = 1 To admin.Tcnt(2)
			' Texts with Visible "0" or "1" are placed; entries marked "2" are left alone.
			If Txt2(n).Wx = ix And (Txt2(n).Visible = "0" Or Txt2(n).Visible = "1") Then
				Call テキスト位置変更(Txt2(n), ix)
			End If
		Next 
	End Sub
	
	'-------------------------------
	'　　フォーマット画面　分割日付の座標
	'---------------------------------------
	Public Sub 分割日付更新(ByVal ix As Short)
		On Error Resume Next
		Call 座標整列(admin.Tcnt(TxtBunkakaiji), ix, TxtA)
	End Sub
	
	''' <summary>
	''' Shifts every text and line of frame ix in the listed arrays by the same offset, without
	''' resizing.
	''' </summary>
	Public Sub 枠座標移動(ByVal ix As Short, ByRef Δx As Single, ByRef Δy As Single)
		On Error Resume Next
		Call 枠座標_Move1(Txt1, admin.Tcnt(1), ix, Δx, Δy)
		Call 枠座標_Move1(Txt2, admin.Tcnt(2), ix, Δx, Δy)
		Call 枠座標_Move1(Txt3, admin.Tcnt(3), ix, Δx, Δy)
		Call 枠座標_Move1(Txt4, admin.Tcnt(4), ix, Δx, Δy)
		Call 枠座標_Move1(Txt5, admin.Tcnt(5), ix, Δx, Δy)
		Call 枠座標_Move1(Txt6, admin.Tcnt(6), ix, Δx, Δy)
		Call 枠座標_Move1(Txt7, admin.Tcnt(7), ix, Δx, Δy)
		Call 枠座標_Move1(Txt9, admin.Tcnt(9), ix, Δx, Δy)
		Call 枠座標_Move1(TxtA, admin.Tcnt(TxtBunkakaiji), ix, Δx, Δy)
		Call 枠座標_Move2(Lin1, admin.lcnt(1), ix, Δx, Δy)
		Call 枠座標_Move2(Lin2, admin.lcnt(2), ix, Δx, Δy)
		Call 枠座標_Move2(Lin3, admin.lcnt(3), ix, Δx, Δy)
		Call 枠座標_Move2(Lin4, admin.lcnt(4), ix, Δx, Δy)
		Call 枠座標_Move2(Lin5, admin.lcnt(5), ix, Δx, Δy)
	End Sub
	
	''' <summary>
	''' These loops run without an error trap, so a count above the array's upper bound raises to
	''' the caller.
	''' </summary>
	Private Sub 枠座標_Move1(ByRef txt() As txdt, ByRef cnt As Short, ByRef ix As Short, ByRef Δx As Single, ByRef Δy As Single)
		Dim i As Short
		For i = 1 To cnt
			If txt(i).Wx = ix Then
				txt(i).Left_X = txt(i).Left_X + Δx
				txt(i).Top = txt(i).Top + Δy
			End If
		Next 
	End Sub
	
	Private Sub 枠座標_Move2(ByRef Lin() As lndt, ByRef cnt As Short, ByVal ix As Short, ByRef Δx As Single, ByRef Δy As Single)
		Dim i As Short
		For i = 1 To cnt
			If Lin(i).Wx = ix Then
				Lin(i).Left_X = Lin(i).Left_X + Δx
				Lin(i).Top = Lin(i).Top + Δy
			End If
		Next 
	End Sub
	
	'---------------------------------
	'　テキスト文字サイズ自動調整
	'---------------------------------
	Public Sub テキストサイズ取得(ByRef txt As txdt)
		On Error Resume Next
		Dim s, ch As String
		Dim w, h, aw, ah, tw, th, wrt, wlt As Single
		Dim i, moji, wIndex As Short
		Dim fnt As System.Drawing.Font
		Dim sf As System.Drawing.StringFormat
		
		sf = New StringFormat()
		' aw and ah, the spacing added after each character, are the ww fraction of one full-width
		' character's width and height; both use ww.
		Call SwitchFont(fnt, txt, 1)
		wrt = BFont(txt.Fontp).ww / 100 : wlt = BFont(txt.Fontp).hh / 100
		h = Size_Height(gobj, "織", fnt, sf)
		w = Size_Width(gobj, "織", fnt, sf)
		aw = w * wrt
		ah = h * wrt
		
		moji = Len(txt.Text)
		' tw sums one line's length; a line feed that is not the last character closes a line, and
		' wIndex counts the lines.
		wIndex = 0 : txt.Height = 0 : txt.Width = 0
		tw = 0
		For i = 1 To moji
			ch = CStr(Asc(Mid(txt.Text, i, 1)))
			If ch = 10 Then
				If i <> moji Then
					wIndex = wIndex + 1
					If txt.VH = "H" Then
						If txt.Width < tw Then txt.Width = tw
					Else
						If txt.Height < tw Then txt.Height = tw
					End If
					tw = 0
				End If
			Else
				' Other control characters, codes 0 to 31 such as carriage return, add nothing.
				If ch >= 0 And ch <= 31 Then
				Else
					s = Mid(txt.Text, i, 1)
					' A full-width space is measured as a full-width letter so that it keeps a
					' full cell.
					If s = "　" Then s = "ア"
					If txt.VH = "H" Then
						th = Size_Width(gobj, s, fnt, sf)
						tw = tw + th + aw
					Else
						th = Size_Height(gobj, s, fnt, sf)
						tw = tw + th + ah
					End If
				End If
			End If
		Next 
		' The last line is counted here; a text ending in a line feed does not add an empty line.
		If tw <> 0 Then
			wIndex = wIndex + 1
			If txt.VH = "H" Then
				If txt.Width < tw Then txt.Width = tw
			Else
				If txt.Height < tw Then txt.Height = tw
			End If
		End If
		' The cross size is the line count times one character plus spacing, with at least one
		' line, e.g. a horizontal "AB" & vbLf & "C" gets the width of "AB" and a height of 2 × (h
		' + ah).
		If wIndex = 0 Then wIndex = 1
		If txt.VH = "H" Then
			txt.Height = (h + ah) * wIndex
		Else
			txt.Width = (w + aw) * wIndex
		End If
		sf.Dispose()
	End Sub
	
	'-------------------------------------------------------------------
	'　　詳細（略歴）の位置と寸法を設定する。
	'-------------------------------------------------------------------
	Public Sub 詳細座標(ByRef txt As txdt, ByRef CHECK As Short)
		On Error Resume Next
		Dim n, Ft As Short
		Dim bfb As bsdt
		Dim txtS(), mojiS() As String
		Dim sz() As szget
		Dim fnt As System.Drawing.Font
		Dim sf As System.Drawing.StringFormat
		
		sf = New StringFormat()
		sz = Nothing
		' An empty text collapses to zero size and is not placed.
		If txt.Text = "" Then
			txt.Height = 0 : txt.Width = 0
		Else
			
			Ft = txt.Fontp
			' The text is split at "#%" and its second part at "#$"; with no "#%" the lookup of
			' part 1 fails and On Error Resume Next goes on with the next statement.
			mojiS = Split(txt.Text, "#%", , CompareMethod.Text)
			n = UBound(mojiS)
			txtS = Split(mojiS(1), "#$", , CompareMethod.Text)
			' A font index past the end of BFont falls back to admin.Fontx(0) and is written back
			' to the text; the index in use is then stored in admin.Fontx(0).
			If UBound(BFont) < Ft Then
				Ft = admin.Fontx(0)
				txt.Fontp = Ft
			End If
			bfb = BFont(Ft)
			admin.Fontx(0) = Ft
			Call Bs_To_Obj(BFont(txt.Fontp), fnt, 1)
			' SyosaiSz sets the size from this font, and the text is then placed by kind.
			Call SyosaiSz(txt, sz, txt.Wx, fnt)
			
			Call テキスト位置変更(txt, txt.Wx)
		End If
		sf.Dispose()
		If Err.Number <> 0 Then
			Exit Sub
		End If
	End Sub
	
	''' <summary>
	''' Places one text by its kind: most kinds anchor to a Lin1 line found through Lx(No, step,
	''' column, ix), others to frame edges, LeftS steps, a Lin2 box or the margin frame. Several
	''' kinds treat Ft 0 as unattached and keep the text's offset from the frame's corner, shifted
	''' from tmpwk's corner to wk(ix)'s without scaling.
	''' </summary>
	Public Sub テキスト位置変更(ByRef txt As txdt, ByVal ix As Short)
		On Error Resume Next
		Dim f, n, e As Short
		Dim w, h, wx, y As Single
		Dim hd, wd As Double
		
		' Leaves the text where it is when No, Ft or ix is past the bounds of Lx; steps read at Ft
		' + 1 or Ft + 2 are bounds-checked only in the TD/TO/TY/CW branch.
		If UBound(Lx) < txt.No Or UBound(Lx, 2) < txt.Ft Or UBound(Lx, 4) < ix Then Exit Sub
		Select Case txt.kind
			' Scores: f is the column 1 line and n the column 2 line at the text's step.
			Case "TP" ' Vic得点・順位順
				f = Lx(txt.No, txt.Ft, 1, ix)
				n = Lx(txt.No, txt.Ft, 2, ix)
				Select Case wk(ix).Tnmtype
					Case "1"
						' Tnmtype "1": centred on line f, its bottom ΔTokuten above the line's
						' lower end.
						txt.Left_X = Lin1(f).Left_X - txt.Width / 2
						txt.Top = Lin1(f).Top + Lin1(f).Height - txt.Height - wk(ix).ΔTokuten
					Case Else
						' Tnmtype is compared here with the number 3 rather than "3"; Option
						' Strict Off converts the operands. At the last step of Tnmtype "3" the
						' score sits above line f beside its end; elsewhere beside the start of
						' line n, centred on line f's top.
						If wk(ix).Tnmtype = 3 And Lin1(f).Ft = wk(ix).MaxFt Then
							txt.Left_X = Lin1(f).Left_X + Lin1(f).Width + IIf(Lin1(f).RL = "L", -wk(ix).ΔTokuten - txt.Width - 28.35F, wk(ix).ΔTokuten + 56.7F)
							txt.Top = Lin1(f).Top - txt.Height - wk(ix).ΔTokuten
						Else
							txt.Left_X = Lin1(n).Left_X + IIf(Lin1(n).RL = "L", wk(ix).ΔTokuten, -txt.Width - wk(ix).ΔTokuten)
							txt.Top = Lin1(f).Top - txt.Height / 2
						End If
				End Select
			Case "TK" ' Vic勝上りチーム
				If txt.Ft = 0 Then
					txt.Left_X = txt.Left_X - tmpwk.Left_X + wk(ix).Left_X
					txt.Top = txt.Top - tmpwk.Top + wk(ix).Top
				Else
					' The text belongs to the line at the next step; n, the line one step further,
					' chooses the side in Tnmtype "1" and must exist for any placement there.
					If txt.Ft <> wk(ix).Fight And txt.Ft < wk(ix).Fight Then
						f = Lx(txt.No, txt.Ft + 1, 1, ix)
						n = Lx(txt.No, txt.Ft + 2, 1, ix)
						If f <> 0 Then
							txt.RL = Lin1(f).RL
							Select Case wk(ix).Tnmtype
								Case "1"
									If n <> 0 Then
										' When n's LNo begins with f's LNo the text goes left of
										' line f, otherwise right of it.
										If InStr(Lin1(n).LNo, Lin1(f).LNo) = 1 Then
											txt.Left_X = Lin1(f).Left_X - txt.Width - 28.35F
										Else
											txt.Left_X = Lin1(f).Left_X + 28.35F
										End If
										hd = Abs(Lin1(f).Height) / (Lin1(f).Ft - Lin1(f).SFt + 1)
										txt.Top = Lin1(f).Top + Lin1(f).Height + 28.35F
									End If
								Case CStr(2)
									' wd is the width of one step of line f, which spans Ft - SFt
									' + 1 steps, and the text is right-aligned within the last
									' step. Example: width 300, Ft 4 and SFt 2 give wd 100 and a
									' left edge of Left_X + 200 + (100 - text width) less the
									' fixed offset.
									wd = Abs(Lin1(f).Width) / (Lin1(f).Ft - Lin1(f).SFt + 1)
									txt.Left_X = Lin1(f).Left_X + (wd * (Lin1(f).Ft - Lin1(f).SFt)) + (wd - txt.Width) - 28.35F
									txt.Top = Lin1(f).Top - txt.Height
								Case CStr(3)
									wd = Abs(Lin1(f).Width) / (Lin1(f).Ft - Lin1(f).SFt + 1)
									If txt.RL = "L" Then
										txt.Left_X = Lin1(f).Left_X + (wd * (Lin1(f).Ft - Lin1(f).SFt)) + (wd - txt.Width) - 28.35F
									Else
										txt.Left_X = Lin1(f).Left_X + Lin1(f).Width + 28.35F
									End If
									txt.Top = Lin1(f).Top - txt.Height
								Case CStr(4)
									wd = Abs(Lin1(f).Width) / (Lin1(f).Ft - Lin1(f).SFt + 1)
									txt.Left_X = Lin1(f).Left_X + Lin1(f).Width + 28.35F
									txt.Top = Lin1(f).Top - txt.Height
							End Select
						End If
					End If
				End If
			' These texts sit at distance ΔShiai, or ΔTango for CW, from the column 3 line of the
			' next step.
			Case "TD", "TO", "TY", "CW"
				w = IIf(txt.kind = "CW", wk(ix).ΔTango, wk(ix).ΔShiai)
				If txt.Ft = 0 Then
					txt.Left_X = txt.Left_X - tmpwk.Left_X + wk(ix).Left_X
					txt.Top = txt.Top - tmpwk.Top + wk(ix).Top
				Else
					Select Case wk(ix).Tnmtype
						Case "1"
							f = Lx(txt.No, txt.Ft + 1, 3, ix)
							txt.Left_X = Lin1(f).Left_X - txt.Width / 2
							txt.Top = Lin1(f).Top + w
						Case Else
							' At the final step of Tnmtype "3" the text is centred under the shown
							' Lin2 box of the same frame and SNo instead.
							If wk(ix).Tnmtype = 3 And txt.Ft = wk(ix).Fight Then
								For f = 1 To admin.lcnt(VVictryBox)
									If (Lin2(f).Visible = "0" Or Lin2(f).Visible = "1") And txt.Wx = Lin2(f).Wx Then
										If txt.SNo = Lin2(f).SNo Then
											txt.Left_X = Lin2(f).Left_X + (Lin2(f).Width - txt.Width) / 2
											txt.Top = Lin2(f).Top + Lin2(f).Height + S2
											Exit For
										End If
									End If
								Next 
							Else
								' Without a line at the next step the text keeps its old position.
								If txt.Ft + 1 <= UBound(Lx, 2) Then
									f = Lx(txt.No, txt.Ft + 1, 3, ix)
									If f <> 0 Then
										txt.Left_X = Lin1(f).Left_X + (IIf(Lin1(f).RL = "L", -1 * w - txt.Width, w))
										txt.Top = Lin1(f).Top - txt.Height / 2
									Else
										Exit Sub
									End If
								Else
									Exit Sub
								End If
							End If
					End Select
				End If
			Case "CT" ' コートNoの位置変更
				' pos "1", "2" and "3" put the text just above the frame's left end, centre and
				' right end; other values keep its offset from the frame.
				Select Case txt.pos
					Case "1"
						txt.Left_X = wk(ix).Left_X
						txt.Top = wk(ix).Top - txt.Height
					Case "2"
						txt.Left_X = wk(ix).Left_X + (wk(ix).Width - txt.Width) / 2
						txt.Top = wk(ix).Top - txt.Height
					Case "3"
						txt.Left_X = wk(ix).Left_X + wk(ix).Width - txt.Width
						txt.Top = wk(ix).Top - txt.Height
					Case Else
						txt.Left_X = txt.Left_X - tmpwk.Left_X + wk(ix).Left_X
						txt.Top = txt.Top - tmpwk.Top + wk(ix).Top
				End Select
			Case "TV" ' 対戦者
				' Falls back to the previous step when no column 1 line exists at Ft; the
				' orientation is forced per Tnmtype, and Move_VictoryBox then fits the matching
				' Lin2 box around the text.
				e = Lx(txt.SNo, txt.Ft, 1, ix)
				If e = 0 Then
					e = Lx(txt.SNo, txt.Ft - 1, 1, ix)
				End If
				If e <> 0 Then
					Select Case wk(ix).Tnmtype
						Case "1"
							txt.VH = "H"
							txt.Left_X = Lin1(e).Left_X - txt.Width / 2
							txt.Top = Lin1(e).Top + Lin1(e).Height - txt.Height - S3
						Case "3"
							txt.VH = "V"
							txt.Left_X = Lin1(e).Left_X + Lin1(e).Width + IIf(Lin1(e).RL = "L", S3, -txt.Width - S3)
							txt.Top = Lin1(e).Top - txt.Height / 2
						Case Else
							txt.VH = "V"
							txt.Left_X = Lin1(e).Left_X + Lin1(e).Width + IIf(Lin1(e).RL = "L", S3, -txt.Width - S3)
							txt.Top = Lin1(e).Top - txt.Height / 2
					End Select
					Call Move_VictoryBox(txt)
				End If
			Case "BT" ' ブロック名
				Select Case wk(ix).Tnmtype
					Case "1"
						' Tnmtype "1": vertically centred between step Ft and the step after SNo,
						' or the frame top when SNo is Fight + 1.
						If txt.SNo = wk(ix).Fight + 1 Then
							h = wk(ix).Top
						Else
							h = LeftS(1, txt.SNo + 1, 1, ix)
						End If
						txt.Left_X = wk(ix).Left_X
						txt.Top = (LeftS(1, txt.Ft, 1, ix) + h - txt.Height) / 2
					Case Else
						' Other types: wx spans No steps of Δw, and the text is centred over that
						' span measured from the side's step Ft, or between both sides for "C".
						wx = MSz(ix).Δw * txt.No
						txt.Top = wk(ix).Top
						Select Case txt.RL
							Case "L"
								txt.Left_X = LeftS(txt.Pc, txt.Ft, 1, ix) + (wx - txt.Width) / 2
							Case "R"
								txt.Left_X = LeftS(txt.Pc, txt.Ft, 2, ix) - (wx + txt.Width) / 2
							Case "C"
								txt.Left_X = (LeftS(txt.Pc, txt.Ft, 1, ix) + LeftS(txt.Pc, txt.Ft, 2, ix) - txt.Width) / 2
						End Select
				End Select
			Case "TG" ' 項目名
				' With the third margin setting at 15 or less the text is centred in that margin
				' below 余白枠; otherwise it sits a fixed distance above the bottom of the paper
				' control.
				If Paper.yohaku(3) <= 15 Then
					y = 余白枠.Top + 余白枠.Height + (Paper.yohaku(3) - txt.Height) / 2
				Else
					y = Form1.用紙.Top + Form1.用紙.ClientRectangle.Height - 453.6F
				End If
				txt.Left_X = 余白枠.LEFT + (余白枠.Width - txt.Width) / 2
				txt.Top = y
		End Select
	End Sub
	
	''' <summary>
	''' Fits the first not-hidden Lin2 box of the same frame and SNo around the text with S3
	''' padding, e.g. a text 100 wide gives a box 100 + 2*S3 wide starting S3 to its left.
	''' </summary>
	Public Sub Move_VictoryBox(ByRef txt As txdt)
		On Error Resume Next
		Dim n As Short
		For n = 1 To admin.lcnt(VVictryBox)
			If Lin2(n).Wx = txt.Wx And Lin2(n).Visible <> "2" Then
				If Lin2(n).SNo = txt.SNo Then
					Lin2(n).Left_X = txt.Left_X - S3
					Lin2(n).Top = txt.Top - S3
					Lin2(n).Width = txt.Width + S3 * 2
					Lin2(n).Height = txt.Height + S3 * 2
					Exit For
				End If
			End If
		Next 
	End Sub
	
	''' <summary>
	''' The inverse of Move_VictoryBox: the first Txt2 text with Visible "0" of the same frame and
	''' SNo is fitted S3 inside the box, so applying both in turn gives back the first rectangle.
	''' </summary>
	Public Sub Move_VictoryTxt(ByRef Lin As lndt)
		On Error Resume Next
		Dim i As Short
		For i = 1 To admin.Tcnt(2)
			If Txt2(i).Wx = Lin.Wx And Txt2(i).Visible = "0" Then
				If Txt2(i).SNo = Lin.SNo Then
					Txt2(i).Left_X = Lin.Left_X + S3
					Txt2(i).Top = Lin.Top + S3
					Txt2(i).Width = Lin.Width - S3 * 2
					Txt2(i).Height = Lin.Height - S3 * 2
					Exit For
				End If
			End If
		Next 
	End Sub
	
	'------------ 字消罫線を作成する
	Public Sub 字消セット(ByRef ix As Short)
		On Error Resume Next
		Dim n, m, LID As Integer
		Dim i, j, Kaisuu_W As Short
		Dim c, LL As Short
		Dim buf() As Short
		Dim Lnb As lsdt
		Dim sf As System.Drawing.StringFormat
		Dim fnt As System.Drawing.Font
		
		' Before the frame's Lin4 lines go to RemoveLin, the border width and colour of each are
		' kept in JLine under its No.
		If admin.lcnt(VJikesiLine) <> 0 Then
			For LID = 1 To admin.lcnt(VJikesiLine)
				If Lin4(LID).Wx = ix Then
					c = Lin4(LID).No
					If JLine Is Nothing Then ReDim JLine(0)
					If c > UBound(JLine) Then
						ReDim Preserve JLine(c)
					End If
					JLine(c).BorderWidth = BLine(Lin4(LID).LineP).BorderWidth
					JLine(c).ForeColor = BLine(Lin4(LID).LineP).ForeColor
				End If
			Next 
		End If
		Call RemoveLin(Lin4, admin.lcnt(VJikesiLine), CStr(ix), 0)
		
		'-----------　字消しの行数を計算する
		i = 0
		' Entries whose Txt5 text of this frame is "ｷ" are collected by No into buf(1..i).
		For n = 1 To admin.Tcnt(5)
			If Txt5(n).Wx = ix Then
				If Txt5(n).Text = "ｷ" Then
					i = i + 1
					ReDim Preserve buf(i)
					buf(i) = Txt5(n).No
				End If
			End If
		Next 
		' With none the routine ends after RemoveLin, building no new lines for this frame.
		If i = 0 Then Exit Sub
		' m starts from the Lin4 count left after RemoveLin, and new lines are appended from
		' there.
		m = admin.lcnt(VJikesiLine)
		sf = New StringFormat()
		' All new lines share one registered style: the JikesiLine pattern with colour 0.
		Lnb = BLine(JikesiLine.p)
		Lnb.ForeColor = 0 'vbBlack
		LL = LineRegist(Lnb)
		For Kaisuu_W = 1 To i
			' Lines are built for the name, affiliation and other texts (slots 2 to 4) of each
			' collected entry when the text is non-empty; the number slot gets none.
			For j = 2 To 4
				'
				Call Bs_To_Obj(BFont(admin.Fontx(j)), fnt, 1)
				'
				n = Tx(j, buf(Kaisuu_W), ix)
				If n <> 0 Then
					If Txt1(n).Text <> "" Then
						m = m + 1
						ReDim Preserve Lin4(m)
						Lin4(m).id = m
						With Lin4(m)
							.kind = "LJ"
							' Visibility follows the 棄権者の字消 menu check.
							.Visible = IIf(Form1.棄権者の字消.Checked, "0", "1")
							.Page = wk(ix).Page
							.Wx = ix
							.RL = Txt1(n).RL
							.No = buf(Kaisuu_W)
							.LineP = LL
							Select Case wk(ix).Tnmtype
								' Tnmtype "1" texts are vertical, so the line runs down the text's
								' centre, shortened by a fixed amount.
								Case "1"
									.Left_X = Txt1(n).Left_X + Txt1(n).Width / 2
									.Top = Txt1(n).Top
									.Height = Txt1(n).Height - 56.7F
									.Width = 0
								Case Else
									.Top = Txt1(n).Top + Txt1(n).Height / 2
									.Height = 0
									' Otherwise a horizontal line crosses the middle, as wide as
									' the measured text and aligned as the text is, e.g. centred
									' ("1") in a box 100 wide with text 60 wide it starts 20 in.
									Select Case Txt1(n).kinto
										Case "0" '  厳密な幅を返す 
											.Left_X = Txt1(n).Left_X
											.Width = Size_Width(gobj, Txt1(n).Text, fnt, sf)
										Case "1" '　センタリング
											.Width = Size_Width(gobj, Txt1(n).Text, fnt, sf)
											.Left_X = Txt1(n).Left_X + (Txt1(n).Width - .Width) / 2
										Case "2" '　左寄せ
											If .RL = "L" Then
												.Width = Size_Width(gobj, Txt1(n).Text, fnt, sf)
												.Left_X = Txt1(n).Left_X + (Txt1(n).Width - .Width)
											Else
												.Left_X = Txt1(n).Left_X
												.Width = Size_Width(gobj, Txt1(n).Text, fnt, sf)
											End If
										Case "4" '　右寄せ
											If .RL = "R" Then
												.Width = Size_Width(gobj, Txt1(n).Text, fnt, sf)
												.Left_X = Txt1(n).Left_X + (Txt1(n).Width - .Width)
											Else
												.Left_X = Txt1(n).Left_X
												.Width = Size_Width(gobj, Txt1(n).Text, fnt, sf)
											End If
										Case "5" '　右密着
											.Width = Size_Width(gobj, Txt1(n).Text, fnt, sf)
											.Left_X = Txt1(n).Left_X + (Txt1(n).Width - .Width)
										Case Else
											.Width = Txt1(n).Width
											.Left_X = Txt1(n).Left_X
									End Select
							End Select
						End With 
					End If
				End If
			Next 
		Next 
		' The new count is stored once all lines are added.
		admin.lcnt(VJikesiLine) = m
		sf.Dispose()
	End Sub
	
	'-------------------------------------------------------------------
	'　テキストの有無と座標整列
	'-------------------------------------------------------------------
	Public Function テキスト有無(ByRef txt() As txdt, ByRef cnt As Short, ByRef ix As Short) As Boolean
		On Error Resume Next
		Dim n As Short
		
		テキスト有無 = False
		' True as soon as one entry of frame ix is not marked "2"; a count of 0 gives False.
		For n = 1 To cnt
			If txt(n).Wx = ix And txt(n).Visible <> "2" Then
				テキスト有無 = True
				Exit For
			End If
		Next 
	End Function
	
	'------罫線有無チェック関数
	Public Function ライン有無(ByRef Lin() As lndt, ByRef cnt As Short, ByRef ix As Short) As Boolean
		On Error Resume Next
		Dim n As Short
		
		ライン有無 = False
		' Same test for a line array: True on the first line of frame ix not marked "2".
		For n = 1 To cnt
			If Lin(n).Wx = ix And Lin(n).Visible <> "2" Then
				ライン有無 = True
				Exit For
			End If
		Next 
	End Function
	
	'-------------------------------------------------
	'　名前座標を再定義処理
	'-------------------------------------------------
	Public Sub 名前領域初期化(ByRef cnt As Short)
		On Error Resume Next
		' Each array is recreated with indices 0 to cnt and emptied, since ReDim without Preserve
		' drops the contents.
		ReDim NI(cnt)
		ReDim NM(cnt)
		ReDim NS(cnt)
		ReDim NT(cnt)
		ReDim PI(cnt)
		ReDim PM(cnt)
		ReDim PS(cnt)
		ReDim PT(cnt)
		ReDim LL3(cnt)
		ReDim KD(cnt)
		ReDim rg(cnt)
	End Sub
	
	''' <summary>
	''' Copies the name texts, fonts and box settings of frames sp to ep into the module arrays,
	''' after sizing them by Allcnt for frame sp, so that the NameSet routines can rebuild Txt1 and
	''' Lin3 from them.
	''' </summary>
	Public Sub 旧名前保存(ByVal sp As Short, ByVal ep As Short)
		On Error Resume Next
		Dim n, wn, m, wx As Short
		Dim wk_cnt As Short
		Dim kk As String
		
		wk_cnt = Allcnt(sp, wk(sp).kind)
		Call 名前領域初期化(wk_cnt)
		
		m = 0
		For n = 1 To admin.Tcnt(1)
			If Txt1(n).Visible <> "2" Then
				If Txt1(n).Wx >= sp And Txt1(n).Wx <= ep Then
					wx = Txt1(n).Wx
					' wn is the global entry index: the frame's SNo plus the row No minus one,
					' e.g. SNo 17 and row 3 give 19.
					wn = wk(wx).SNo + Txt1(n).No - 1
					kk = Txt1(n).kind
					Select Case kk
						Case "NI"
							m = m + 1
							' An empty number is filled with a running count from wk(sp).SNo in
							' Txt1 order and written back into the Txt1 text as well.
							If Txt1(n).Text = "" Then Txt1(n).Text = CStr(wk(sp).SNo + m - 1)
							NI(wn) = Txt1(n).Text
							PI(wn) = Txt1(n).Fontp
							' rg keeps its earlier value when regp is 0.
							If Txt1(n).regp <> 0 Then rg(wn) = Txt1(n).regp
						Case "NN"
							NM(wn) = Txt1(n).Text
							PM(wn) = Txt1(n).Fontp
						Case "NS"
							NS(wn) = Txt1(n).Text
							PS(wn) = Txt1(n).Fontp
						Case "NO"
							NT(wn) = Txt1(n).Text
							PT(wn) = Txt1(n).Fontp
					End Select
				End If
			End If
		Next 
		
		' Box pattern and kind are saved under the same global index.
		For n = 1 To admin.lcnt(VLin_name)
			If Lin3(n).Visible <> "2" Then
				If Lin3(n).Wx >= sp And Lin3(n).Wx <= ep Then
					wx = Lin3(n).Wx
					wn = wk(wx).SNo + Lin3(n).No - 1
					LL3(wn) = Lin3(n).LineP
					KD(wn) = Lin3(n).kind
				End If
			End If
		Next 
	End Sub
	
	'-------------------------------------------------
	'　名前座標を再定義処理
	'-------------------------------------------------
	Public Sub 名前領域再定義(ByVal ix As Short)
		On Error Resume Next
		Dim wNI() As String
		Dim wNM() As String
		Dim wNS() As String
		Dim wNT() As String
		Dim wPI() As Short
		Dim wPM() As Short
		Dim wPS() As Short
		Dim wPT() As Short
		Dim wLL3() As Short
		Dim wKD() As String
		Dim wrg() As Short
		Dim First_Max, wk_cnt, n As Short
		
		First_Max = 0 : wk_cnt = 0
		' Arrays not yet created get one element, so UBound and the copies below work.
		If NI Is Nothing Then ReDim NI(0)
		If NM Is Nothing Then ReDim NM(0)
		If NS Is Nothing Then ReDim NS(0)
		If NT Is Nothing Then ReDim NT(0)
		If PI Is Nothing Then ReDim PI(0)
		If PM Is Nothing Then ReDim PM(0)
		If PS Is Nothing Then ReDim PS(0)
		If PT Is Nothing Then ReDim PT(0)
		If LL3 Is Nothing Then ReDim LL3(0)
		If KD Is Nothing Then ReDim KD(0)
		If rg Is Nothing Then ReDim rg(0)
		
		' First_Max is the old size and wk_cnt the new one from Allcnt for frame ix.
		First_Max = UBound(NI)
		wk_cnt = Allcnt(ix, wk(ix).kind)
		
		' The saved arrays keep the old contents, since 名前領域初期化 gives the module arrays new
		' storage.
		wNI = CommonUtil.ObjCopy(NI)
		wNM = CommonUtil.ObjCopy(NM)
		wNS = CommonUtil.ObjCopy(NS)
		wNT = CommonUtil.ObjCopy(NT)
		
		wPI = CommonUtil.ObjCopy(PI)
		wPM = CommonUtil.ObjCopy(PM)
		wPS = CommonUtil.ObjCopy(PS)
		wPT = CommonUtil.ObjCopy(PT)
		wLL3 = CommonUtil.ObjCopy(LL3)
		wKD = CommonUtil.ObjCopy(KD)
		wrg = CommonUtil.ObjCopy(rg)
		
		Call 名前領域初期化(wk_cnt)
		
		' Entries 1 to the smaller of the old and new sizes are restored; index 0 is not, and
		' entries past the old size stay empty or 0, e.g. old 16 and new 8 keep 1..8.
		For n = 1 To First_Max
			If n <= wk_cnt Then
				NI(n) = wNI(n)
				NM(n) = wNM(n)
				NS(n) = wNS(n)
				NT(n) = wNT(n)
				
				PI(n) = wPI(n)
				PM(n) = wPM(n)
				PS(n) = wPS(n)
				PT(n) = wPT(n)
			End If
		Next 
		
		' For these three arrays the new upper bound limits the restore, which gives the same
		' range.
		For n = 1 To UBound(wLL3)
			If n <= UBound(LL3) Then
				LL3(n) = wLL3(n)
			End If
		Next 
		For n = 1 To UBound(wKD)
			If n <= UBound(KD) Then
				KD(n) = wKD(n)
			End If
		Next 
		
		For n = 1 To UBound(wrg)
			If n <= UBound(rg) Then
				rg(n) = wrg(n)
			End If
		Next 
	End Sub
	
	'-------------------------------------------------
	'　座標を再定義処理
	'-------------------------------------------------
	Public Sub ReDim_Txt1(ByRef sp As Short, ByRef ee As Short)
		On Error Resume Next
		Dim n, wn As Short
		Dim gt As Short
		
		' Adds four Txt1 slots per entry of frames sp to ee, one per text kind, keeping the
		' existing ones; e.g. upper bound 40 with frames of 8 and 4 entries becomes 88.
		If Txt1 Is Nothing Then ReDim Txt1(0)
		gt = UBound(Txt1)
		wn = 0
		For n = sp To ee
			wn = wn + wk(n).cnt * 4
		Next 
		ReDim Preserve Txt1(gt + wn)
		
		' New slots are marked "2" until the NameSet routines fill them.
		For n = gt + 1 To gt + wn
			Txt1(n).Visible = "2"
		Next 
	End Sub
	
	''' <summary>
	''' Creates fresh Txt1 and Lin3 entries for frames sp to ee: the saved arrays are resized for
	''' frame sp, old name data is erased for frames matching kind (99 means all), Txt1 is grown,
	''' and each frame's entries are appended by the routine for its Tnmtype. ep only bounds the
	''' gyosu sizing.
	''' </summary>
	Public Sub 名前座標新規(ByVal sp As Short, ByVal ep As Short, ByVal ee As Short, Optional ByVal kind As Short = 99)
		On Error Resume Next
		
		Dim Sy As Single
		Dim n, wn, m, wn2, wix, c, Nl As Short
		
		Call 名前領域再定義(sp)
		' gyosu gets the largest pair × block count among frames sp to ep.
		gyosumax = 0
		For wix = sp To ep
			If gyosumax < wk(wix).Paircnt * wk(wix).Blockcnt Then gyosumax = wk(wix).Paircnt * wk(wix).Blockcnt
		Next 
		ReDim gyosu(gyosumax)
		
		For wix = sp To ee
			
			If kind = 99 Or (kind <> 99 And wk(wix).kind = kind) Then
				Call Erase_dt("N,O", CStr(wix))
			End If
		Next 
		' Growing Txt1 must come before the NameSet calls, which write at admin.Tcnt(1) + 1
		' without resizing Txt1.
		Call ReDim_Txt1(sp, ee)
		
		For wix = sp To ee
			
			' Empty numbers default to the global entry index.
			For n = 1 To wk(wix).cnt
				Nl = wk(wix).SNo + n - 1
				If NI(Nl) = "" Then NI(Nl) = CStr(Nl)
			Next 
			' Sizes and LeftS must be current before the NameSet calls read MSz and LeftS.
			Call 枠内基本サイズ設定(wix)
			Select Case wk(wix).Tnmtype
				Case "1"
					If wk(wix).MojVH = "2" Then
						wn = 1 : wn2 = 1 + wk(wix).cnt - 1
						Call UnderNameSet2(wn, wn2, wk(wix).Left_X + MSz(wix).Δw / 2, LeftS(1, 0, 1, wix), wix, wn)
					Else
						wn = 1 : wn2 = 1 + wk(wix).cnt - 1
						Call UnderNameSet(wn, wn2, wk(wix).Left_X + (MSz(wix).Δw - MSz(wix).w) / 2, LeftS(1, 0, 1, wix), wix, wn)
					End If
				Case "2"
					Sy = wk(wix).Top + S4 + MSz(wix).Δh / 2
					' A start above the top is clamped to 0.
					If Sy < 0 Then Sy = 0
					wn = 1 : wn2 = 1 + wk(wix).cnt - 1
					Call LeftNameSet(wn, wn2, LeftS(1, 0, 1, wix), Sy, wix, wn)
				Case "3"
					Sy = wk(wix).Top + S4 + MSz(wix).Δh / 2
					If Sy < 0 Then Sy = 0
					m = 1 : c = 1
					' Each pair has a left block followed by a right block; m counts rows across
					' all of them, e.g. pair 1 blocks of 3 and 4 rows get rows 1–3 and 4–7, and
					' pair 2 starts at row 8. Both blocks start at the same top line Sy.
					For wn = 1 To wk(wix).Paircnt
						wn2 = m + blk(wix, wn, 1).gyo - 1
						Call LeftNameSet(m, wn2, LeftS(wn, 0, 1, wix), Sy, wix, wn)
						m = m + blk(wix, wn, 1).gyo : c = c + 1
						wn2 = m + blk(wix, wn, 2).gyo - 1
						Call RightNameSet(m, wn2, LeftS(wn, 0, 2, wix), Sy, wix, wn)
						m = m + blk(wix, wn, 2).gyo : c = c + 1
					Next 
				Case "4"
					Sy = wk(wix).Top + S4 + MSz(wix).Δh / 2
					If Sy < 0 Then Sy = 0
					wn = 1 : wn2 = 1 + wk(wix).cnt - 1
					Call RightNameSet(wn, wn2, LeftS(1, 0, 2, wix), Sy, wix, wn)
			End Select
		Next 
	End Sub
	
	'-------------------------------------------------------------------
	'　Txt1～Txt4の内容と座標を設定する。
	'-------------------------------------------------------------------
	Sub LeftNameSet(ByRef SNo As Short, ByRef ENo As Short, ByRef Sx As Single, ByRef Sy As Single, ByRef ix As Short, ByRef Pc As Short)
		On Error Resume Next
		Dim wx23, Zy2 As Single
		Dim w, m As Short
		Dim wn As Integer
		Dim hh As Single
		
		' For rows SNo to ENo, appends an NI, NN, NS and NO text and one Lin3 box per row to Txt1
		' and Lin3, reading saved values at global index w = wk(ix).SNo + row - 1 (SNo 17, rows
		' 1–4 read 17–20). Rows are Δh apart from Sy, and the texts extend rightwards from Sx.
		wx23 = Sx
		Zy2 = Sy
		w = wk(ix).SNo + SNo - 2
		
		For m = SNo To ENo
			w = w + 1
			' hh collects the tallest of the row's four texts for the box height.
			hh = 0
			
			admin.Tcnt(1) = admin.Tcnt(1) + 1
			wn = admin.Tcnt(1)
			With Txt1(wn)
				.id = wn
				.kind = "NI"
				.Visible = IIf(wk(ix).XNoPrv, "0", "1")
				.Page = wk(ix).Page
				.Wx = ix
				.Left_X = IIf(wk(ix).No_haiti = "0", Sx, Sx + MSz(ix).Allwid - MSz(ix).Mwid(1))
				.Top = Zy2 - (MSz(ix).h / 2)
				' A blank saved number shows the global index instead.
				.Text = IIf(NI(w) = "", w, NI(w))
				.RL = "L"
				.No = m
				.Height = MSz(ix).h
				.Width = MSz(ix).Mwid(1)
				.VH = "H"
				.kinto = "1"
				.Pc = Pc
				' Font 0 means the default slot for this kind.
				.Fontp = IIf(PI(w) = 0, admin.Fontx(VIC名前1), PI(w))
				.regp = rg(w)
				If hh < HabaGet(Txt1(wn), ix) Then hh = HabaGet(Txt1(wn), ix)
			End With 
			
			admin.Tcnt(1) = admin.Tcnt(1) + 1
			wn = admin.Tcnt(1)
			With Txt1(wn)
				.id = wn
				.kind = "NN"
				.Visible = "0"
				.Page = wk(ix).Page
				.Wx = ix
				' With No_haiti "0" the name follows the number, plus ΔName when the number is
				' shown; with "1" it starts at Sx and the number sits at the far end.
				.Left_X = IIf(wk(ix).No_haiti = "0", Sx + MSz(ix).Mwid(1) + (IIf(wk(ix).XNoPrv, wk(ix).ΔName, 0)), Sx)
				.Text = NM(w)
				.Top = Zy2 - (HabaGet(Txt1(wn), ix) / 2)
				.RL = "L"
				.No = m
				.Height = MSz(ix).h
				.Width = MSz(ix).Mwid(2)
				.VH = "H"
				.kinto = wk(ix).kinto
				.Pc = Pc
				.Fontp = IIf(PM(w) = 0, admin.Fontx(VIC名前2), PM(w))
				If hh < HabaGet(Txt1(wn), ix) Then hh = HabaGet(Txt1(wn), ix)
			End With 
			
			admin.Tcnt(1) = admin.Tcnt(1) + 1
			wn = admin.Tcnt(1)
			With Txt1(wn)
				.id = wn
				.kind = "NS"
				.Page = wk(ix).Page
				.Wx = ix
				.Left_X = IIf(wk(ix).No_haiti = "0", Sx + MSz(ix).Mwid(1) + (IIf(wk(ix).XNoPrv, wk(ix).ΔName, 0)) + MSz(ix).Mwid(2) + wk(ix).ΔName, Sx + MSz(ix).Mwid(2) + wk(ix).ΔName)
				.Visible = "0"
				.Text = Syozoku_Set(NS(w))
				.Top = Zy2 - (HabaGet(Txt1(wn), ix) / 2)
				.RL = "L"
				.No = m
				.Height = MSz(ix).h
				.Width = MSz(ix).Mwid(3)
				.VH = "H"
				.kinto = wk(ix).kinto
				.Pc = Pc
				' Identifiers ignore case, so Vic名前3 here is the constant VIC名前3.
				.Fontp = IIf(PS(w) = 0, admin.Fontx(Vic名前3), PS(w))
				If hh < HabaGet(Txt1(wn), ix) Then hh = HabaGet(Txt1(wn), ix)
			End With 
			
			admin.Tcnt(1) = admin.Tcnt(1) + 1
			wn = admin.Tcnt(1)
			With Txt1(wn)
				.id = wn
				.kind = "NO"
				.Visible = "0"
				.Page = wk(ix).Page
				.Wx = ix
				.Left_X = IIf(wk(ix).No_haiti = "0", Sx + MSz(ix).Mwid(1) + (IIf(wk(ix).XNoPrv, wk(ix).ΔName, 0)) + MSz(ix).Mwid(2) + wk(ix).ΔName + MSz(ix).Mwid(3) + (IIf(MSz(ix).Mwid(3) = 0, 0, wk(ix).ΔName)), Sx + MSz(ix).Allwid - MSz(ix).Mwid(1) - MSz(ix).Mwid(4) - (IIf(MSz(ix).Mwid(4) = 0, 0, wk(ix).ΔName)))
				.Text = NT(w)
				.Top = Zy2 - (HabaGet(Txt1(wn), ix) / 2)
				.RL = "L"
				.No = m
				.Height = MSz(ix).h
				.Width = MSz(ix).Mwid(4)
				.VH = "H"
				.kinto = wk(ix).kinto
				.Pc = Pc
				.Fontp = IIf(PT(w) = 0, admin.Fontx(Vic名前4), PT(w))
				If hh < HabaGet(Txt1(wn), ix) Then hh = HabaGet(Txt1(wn), ix)
			End With 
			admin.lcnt(VLin_name) = admin.lcnt(VLin_name) + 1
			wn = admin.lcnt(VLin_name)
			ReDim Preserve Lin3(wn)
			With Lin3(wn)
				.id = wn
				' An empty saved kind becomes "ON"; an "ON" box gets Visible "1" when the name is
				' non-empty and "0" when it is empty, and other kinds always get "0".
				.kind = IIf(KD(w) = "", "ON", KD(w))
				.Visible = IIf(.kind = "ON", IIf(NM(w) = "", "0", "1"), "0")
				.Page = wk(ix).Page
				.Wx = ix
				.RL = "L"
				.Ft = 0
				.No = m
				.Left_X = Sx - S5
				' The box is padded by S5 around the tallest text, centred on the row line.
				.Top = Zy2 - (hh / 2) - S5
				.Height = hh + S5 * 2
				.Width = MSz(ix).Allwid + S5 * 2
				.Pc = Pc
				.LineP = IIf(LL3(w) = 0, NameBox.p, LL3(w))
			End With 
			Zy2 = Zy2 + MSz(ix).Δh
		Next 
	End Sub
	
	
	''' <summary>
	''' Mirror of LeftNameSet: Sx is the right edge of the name area, the texts extend leftwards and
	''' are appended in the order NI, NO, NS, NN, and the box spans from Sx - Allwid - S5 to Sx +
	''' S5.
	''' </summary>
	Sub RightNameSet(ByRef SNo As Short, ByRef ENo As Short, ByRef Sx As Single, ByRef Sy As Single, ByRef ix As Short, ByRef Pc As Short)
		On Error Resume Next
		
		Dim Zy2 As Single
		Dim w, m As Short
		Dim wn As Integer
		Dim hh As Single
		
		Zy2 = Sy
		w = wk(ix).SNo + SNo - 2
		For m = SNo To ENo
			hh = 0
			w = w + 1
			
			admin.Tcnt(1) = admin.Tcnt(1) + 1
			wn = admin.Tcnt(1)
			With Txt1(wn)
				.id = wn
				.kind = "NI"
				.Visible = IIf(wk(ix).XNoPrv, "0", "1")
				.Page = wk(ix).Page
				.Wx = ix
				' With No_haiti "0" the number ends at Sx; with "1" it starts at the far left.
				.Left_X = IIf(wk(ix).No_haiti = "0", Sx - MSz(ix).Mwid(1), Sx - MSz(ix).Allwid)
				.Text = IIf(NI(w) = "", w, NI(w))
				.Top = Zy2 - (HabaGet(Txt1(wn), ix) / 2)
				.RL = "R"
				.No = m
				.Height = MSz(ix).h
				.Width = MSz(ix).Mwid(1)
				.VH = "H"
				.kinto = "1"
				.Pc = Pc
				.Fontp = IIf(PI(w) = 0, admin.Fontx(VIC名前1), PI(w))
				.regp = rg(w)
				If hh < HabaGet(Txt1(wn), ix) Then hh = HabaGet(Txt1(wn), ix)
			End With 
			
			admin.Tcnt(1) = admin.Tcnt(1) + 1
			wn = admin.Tcnt(1)
			With Txt1(wn)
				.id = wn
				.kind = "NO"
				.Page = wk(ix).Page
				.Wx = ix
				.Text = NT(w)
				.Left_X = IIf(wk(ix).No_haiti = "0", Sx - MSz(ix).Mwid(1) - (IIf(wk(ix).XNoPrv, wk(ix).ΔName, 0)) - MSz(ix).Mwid(4), Sx - MSz(ix).Mwid(4))
				.Top = Zy2 - (HabaGet(Txt1(wn), ix) / 2)
				.Visible = "0"
				.RL = "R"
				.No = m
				.Height = MSz(ix).h
				.Width = MSz(ix).Mwid(4)
				.VH = "H"
				.kinto = wk(ix).kinto
				.Pc = Pc
				.Fontp = IIf(PT(w) = 0, admin.Fontx(Vic名前4), PT(w))
				If hh < HabaGet(Txt1(wn), ix) Then hh = HabaGet(Txt1(wn), ix)
			End With 
			
			admin.Tcnt(1) = admin.Tcnt(1) + 1
			wn = admin.Tcnt(1)
			With Txt1(wn)
				.id = wn
				.kind = "NS"
				.Page = wk(ix).Page
				.Wx = ix
				.Text = Syozoku_Set(NS(w))
				If wk(ix).No_haiti = "0" Then
					.Left_X = Sx - MSz(ix).Allwid + (MSz(ix).Mwid(2) + wk(ix).ΔName)
				Else
					' With No_haiti "1" the affiliation sits left of the other text, with ΔName
					' between them only when the affiliation slot is non-empty.
					.Left_X = Sx - MSz(ix).Mwid(4) - (IIf(MSz(ix).Mwid(3) = 0, 0, wk(ix).ΔName)) - MSz(ix).Mwid(3)
				End If
				.Top = Zy2 - (HabaGet(Txt1(wn), ix) / 2)
				.Visible = "0"
				.RL = "R"
				.No = m
				.Height = MSz(ix).h
				.Width = MSz(ix).Mwid(3)
				.VH = "H"
				.kinto = wk(ix).kinto
				.Pc = Pc
				.Fontp = IIf(PS(w) = 0, admin.Fontx(Vic名前3), PS(w))
				If hh < HabaGet(Txt1(wn), ix) Then hh = HabaGet(Txt1(wn), ix)
			End With 
			
			admin.Tcnt(1) = admin.Tcnt(1) + 1
			wn = admin.Tcnt(1)
			With Txt1(wn)
				.id = wn
				.kind = "NN"
				.Visible = "0"
				.Page = wk(ix).Page
				.Wx = ix
				.Text = NM(w)
				.Left_X = IIf(wk(ix).No_haiti = "0", Sx - MSz(ix).Allwid, Sx - MSz(ix).Allwid + MSz(ix).Mwid(1) + (IIf(wk(ix).XNoPrv, wk(ix).ΔName, 0)))
				.Top = Zy2 - (HabaGet(Txt1(wn), ix) / 2)
				.RL = "R"
				.No = m
				.Height = MSz(ix).h
				.Width = MSz(ix).Mwid(2)
				.VH = "H"
				.kinto = wk(ix).kinto
				.Pc = Pc
				.Fontp = IIf(PM(w) = 0, admin.Fontx(VIC名前2), PM(w))
				If hh < HabaGet(Txt1(wn), ix) Then hh = HabaGet(Txt1(wn), ix)
			End With 
			
			admin.lcnt(VLin_name) = admin.lcnt(VLin_name) + 1
			wn = admin.lcnt(VLin_name)
			ReDim Preserve Lin3(wn)
			With Lin3(wn)
				.id = wn
				.kind = IIf(KD(w) = "", "ON", KD(w))
				.Visible = IIf(.kind = "ON", IIf(NM(w) = "", "0", "1"), "0")
				.Page = wk(ix).Page
				.Wx = ix
				.RL = "R"
				.Ft = 0
				.No = m
				.Left_X = Sx - MSz(ix).Allwid - S5
				.Width = MSz(ix).Allwid + S5 * 2
				.Pc = Pc
				.LineP = IIf(LL3(w) = 0, NameBox.p, LL3(w))
				.Top = Zy2 - (hh / 2) - S5
				.Height = hh + S5 * 2
			End With 
			Zy2 = Zy2 + MSz(ix).Δh
		Next 
	End Sub
	
	
	''' <summary>
	''' For columns SNo to ENo, appends four vertical texts stacked within Allhei from Sy and one
	''' Lin3 box per column; each column is one character (MSz(ix).w) wide, and columns are Δw apart
	''' from Sx.
	''' </summary>
	Sub UnderNameSet(ByRef SNo As Short, ByRef ENo As Short, ByRef Sx As Single, ByRef Sy As Single, ByRef ix As Short, ByRef Pc As Short)
		On Error Resume Next
		
		Dim w, n As Short
		Dim wn As Integer
		Dim Zx, Zy2 As Single
		Dim hh As Single
		
		Zx = Sx
		Zy2 = Sy
		wn = admin.Tcnt(1)
		hh = MSz(ix).w
		w = wk(ix).SNo + SNo - 2
		For n = SNo To ENo
			w = w + 1
			admin.Tcnt(1) = admin.Tcnt(1) + 1
			wn = admin.Tcnt(1)
			With Txt1(wn)
				.id = wn
				.kind = "NI"
				.Visible = IIf(wk(ix).XNoPrv, "0", "1")
				.Page = wk(ix).Page
				.Wx = ix
				' No_haiti "1" puts the number at the top; otherwise it sits at the bottom of the
				' stack.
				If wk(ix).No_haiti = "1" Then
					.Top = Sy
				Else
					.Top = Sy + MSz(ix).Allhei - MSz(ix).Mhei(1)
				End If
				.Height = MSz(ix).Mhei(1)
				.Left_X = Zx
				.Width = hh
				.RL = "L"
				.Text = IIf(NI(w) = "", w, NI(w))
				.No = n
				.VH = "V"
				.kinto = "3"
				.Pc = Pc
				.Fontp = IIf(PI(w) = 0, admin.Fontx(VIC名前1), PI(w))
				.regp = rg(w)
			End With 
			
			admin.Tcnt(1) = admin.Tcnt(1) + 1
			wn = admin.Tcnt(1)
			With Txt1(wn)
				.id = wn
				.kind = "NN"
				.Visible = "0"
				.Page = wk(ix).Page
				.Wx = ix
				.Left_X = Zx
				If wk(ix).No_haiti = "1" Then
					.Top = Sy + (IIf(wk(ix).XNoPrv, MSz(ix).Mhei(1) + wk(ix).ΔName, 0))
				Else
					.Top = Sy
				End If
				.Text = NM(w)
				.RL = "L"
				.No = n
				.Height = MSz(ix).Mhei(2)
				.Width = hh
				.VH = "V"
				.kinto = wk(ix).kinto
				.Pc = Pc
				.Fontp = IIf(PM(w) = 0, admin.Fontx(VIC名前2), PM(w))
			End With 
			
			admin.Tcnt(1) = admin.Tcnt(1) + 1
			wn = admin.Tcnt(1)
			With Txt1(wn)
				.id = wn
				.kind = "NS"
				.Page = wk(ix).Page
				.Wx = ix
				.Left_X = Zx
				If wk(ix).No_haiti = "1" Then
					.Top = Sy + MSz(ix).Allhei - (IIf(MSz(ix).Mhei(4) <> 0, MSz(ix).Mhei(4) + wk(ix).ΔName, 0)) - MSz(ix).Mhei(3)
				Else
					.Top = Sy + MSz(ix).Mhei(2) + wk(ix).ΔName
				End If
				.Visible = "0"
				.Text = Syozoku_Set(NS(w))
				.RL = "L"
				.No = n
				.Height = MSz(ix).Mhei(3)
				.Width = hh
				.VH = "V"
				.kinto = wk(ix).kinto
				.Pc = Pc
				.Fontp = IIf(PS(w) = 0, admin.Fontx(Vic名前3), PS(w))
			End With 
			
			admin.Tcnt(1) = admin.Tcnt(1) + 1
			wn = admin.Tcnt(1)
			With Txt1(wn)
				.id = wn
				.kind = "NO"
				.Page = wk(ix).Page
				.Wx = ix
				.Left_X = Zx
				If wk(ix).No_haiti = "1" Then
					.Top = Sy + MSz(ix).Allhei - MSz(ix).Mhei(4)
				Else
					.Top = Sy + MSz(ix).Allhei - (IIf(wk(ix).XNoPrv, MSz(ix).Mhei(1) + wk(ix).ΔName, 0)) - MSz(ix).Mhei(4)
				End If
				.Visible = "0"
				.Text = NT(w)
				.RL = "L"
				.No = n
				.Height = MSz(ix).Mhei(4)
				.Width = hh
				.VH = "V"
				.kinto = wk(ix).kinto
				.Pc = Pc
				.Fontp = IIf(PT(w) = 0, admin.Fontx(Vic名前4), PT(w))
			End With 
			
			admin.lcnt(VLin_name) = admin.lcnt(VLin_name) + 1
			wn = admin.lcnt(VLin_name)
			ReDim Preserve Lin3(wn)
			With Lin3(wn)
				.id = wn
				.kind = IIf(KD(w) = "", "ON", KD(w))
				.Visible = IIf(.kind = "ON", IIf(NM(w) = "", "0", "1"), "0")
				.Page = wk(ix).Page
				.Wx = ix
				.RL = "L"
				.Ft = 0
				.No = n
				.Top = Sy - S5
				.Height = MSz(ix).Allhei + S5 * 2
				.Pc = Pc
				.LineP = IIf(LL3(w) = 0, NameBox.p, LL3(w))
				.Left_X = Zx - S5
				.Width = hh + S5 * 2
				' Zx advances only after the box uses it, so each box and its texts share the
				' column's left edge.
				Zx = Zx + MSz(ix).Δw
			End With 
		Next 
	End Sub
	
	
	''' <summary>
	''' Same column walk, but each entry's texts lie side by side in one row centred on Zx, all
	''' Allhei tall, with the box spanning Allwid plus S5 on each side.
	''' </summary>
	Sub UnderNameSet2(ByRef SNo As Short, ByRef ENo As Short, ByRef Sx As Single, ByRef Sy As Single, ByRef ix As Short, ByRef Pc As Short)
		On Error Resume Next
		Dim wn, wx3 As Short
		Dim w As Integer
		Dim Zx, Zy As Single
		
		Zx = Sx
		Zy = Sy
		w = admin.Tcnt(1)
		wx3 = wk(ix).SNo + SNo - 2
		For wn = SNo To ENo
			wx3 = wx3 + 1
			
			admin.Tcnt(1) = admin.Tcnt(1) + 1
			w = admin.Tcnt(1)
			With Txt1(w)
				.id = w
				.kind = "NI"
				.Visible = IIf(wk(ix).XNoPrv, "0", "1")
				.Page = wk(ix).Page
				.Wx = ix
				.Text = IIf(NI(wx3) = "", wx3, NI(wx3))
				
				' No_haiti "0" puts the number at the left end and "1" at the right end; the rest
				' follow as name, affiliation, other, with ΔName gaps only after non-empty slots.
				If wk(ix).No_haiti = "0" Then
					.Left_X = Zx - MSz(ix).Allwid / 2
				Else
					.Left_X = Zx + MSz(ix).Allwid / 2 - MSz(ix).Mwid(1)
				End If
				.Top = Zy
				.Height = MSz(ix).Allhei
				.Width = MSz(ix).Mwid(1)
				.VH = "H"
				.RL = "L"
				.No = wn
				.kinto = "3"
				.Pc = Pc
				.Fontp = IIf(PI(wx3) = 0, admin.Fontx(VIC名前1), PI(wx3))
				.regp = rg(wx3)
			End With 
			
			admin.Tcnt(1) = admin.Tcnt(1) + 1
			w = admin.Tcnt(1)
			With Txt1(w)
				.id = w
				.kind = "NN"
				.Visible = "0"
				.Page = wk(ix).Page
				.Wx = ix
				.Text = NM(wx3)
				If wk(ix).No_haiti = "0" Then
					.Left_X = Zx - MSz(ix).Allwid / 2 + (IIf(wk(ix).XNoPrv, MSz(ix).Mwid(1) + wk(ix).ΔName, 0))
				Else
					.Left_X = Zx - MSz(ix).Allwid / 2
				End If
				.Top = Zy
				.Height = MSz(ix).Allhei
				.Width = MSz(ix).Mwid(2)
				.VH = "H"
				.RL = "L"
				.No = wn
				.kinto = wk(ix).kinto
				.Pc = Pc
				.Fontp = IIf(PM(wx3) = 0, admin.Fontx(VIC名前2), PM(wx3))
			End With 
			
			admin.Tcnt(1) = admin.Tcnt(1) + 1
			w = admin.Tcnt(1)
			With Txt1(w)
				.id = w
				.kind = "NS"
				.Page = wk(ix).Page
				.Wx = ix
				.Text = Syozoku_Set(NS(wx3))
				If wk(ix).No_haiti = "0" Then
					.Left_X = Zx - MSz(ix).Allwid / 2 + (IIf(wk(ix).XNoPrv, MSz(ix).Mwid(1) + wk(ix).ΔName, 0)) + (IIf(MSz(ix).Mwid(2) <> 0, MSz(ix).Mwid(2) + wk(ix).ΔName, 0))
				Else
					.Left_X = Zx - MSz(ix).Allwid / 2 + (IIf(MSz(ix).Mwid(2) <> 0, MSz(ix).Mwid(2) + wk(ix).ΔName, 0))
				End If
				.Top = Zy
				.Height = MSz(ix).Allhei
				.Width = MSz(ix).Mwid(3)
				.VH = "H"
				.Visible = "0"
				.RL = "L"
				.No = wn
				.kinto = wk(ix).kinto
				.Pc = Pc
				.Fontp = IIf(PS(wx3) = 0, admin.Fontx(Vic名前3), PS(wx3))
			End With 
			
			admin.Tcnt(1) = admin.Tcnt(1) + 1
			w = admin.Tcnt(1)
			With Txt1(w)
				.id = w
				.kind = "NO"
				.Page = wk(ix).Page
				.Wx = ix
				.Visible = "0"
				.Text = NT(wx3)
				.RL = "L"
				.No = wn
				If wk(ix).No_haiti = "0" Then
					.Left_X = Zx - MSz(ix).Allwid / 2 + (IIf(wk(ix).XNoPrv, MSz(ix).Mwid(1) + wk(ix).ΔName, 0)) + (IIf(MSz(ix).Mwid(2) <> 0, MSz(ix).Mwid(2) + wk(ix).ΔName, 0)) + (IIf(MSz(ix).Mwid(3) <> 0, MSz(ix).Mwid(3) + wk(ix).ΔName, 0))
				Else
					.Left_X = Zx - MSz(ix).Allwid / 2 + (IIf(MSz(ix).Mwid(2) <> 0, MSz(ix).Mwid(2) + wk(ix).ΔName, 0)) + (IIf(MSz(ix).Mwid(3) <> 0, MSz(ix).Mwid(3) + wk(ix).ΔName, 0))
				End If
				.Top = Zy
				.Height = MSz(ix).Allhei
				.Width = MSz(ix).Mwid(4)
				.VH = "H"
				.kinto = wk(ix).kinto
				.Pc = Pc
				.Fontp = IIf(PT(wx3) = 0, admin.Fontx(Vic名前4), PT(wx3))
			End With 
			
			admin.lcnt(VLin_name) = admin.lcnt(VLin_name) + 1
			w = admin.lcnt(VLin_name)
			ReDim Preserve Lin3(w)
			With Lin3(w)
				.id = w
				.kind = IIf(KD(wx3) = "", "ON", KD(wx3))
				.Visible = IIf(.kind = "ON", IIf(NM(wx3) = "", "0", "1"), "0")
				.Page = wk(ix).Page
				.Wx = ix
				.RL = "L"
				.Ft = 0
				.No = wn
				.Pc = Pc
				.LineP = IIf(LL3(wx3) = 0, NameBox.p, LL3(wx3))
				.Left_X = Zx - MSz(ix).Allwid / 2 - S5
				.Top = Zy - S5
				.Height = MSz(ix).Allhei + S5 * 2
				.Width = MSz(ix).Allwid + S5 * 2
			End With 
			Zx = Zx + MSz(ix).Δw
		Next 
	End Sub
	
	'--------------------------------
	'---関連罫線を取得する ------------'
	'--------------------------------
	Public Sub 関連罫線取得(ByRef x As Single, ByRef y As Single, ByRef Pc As Short, ByRef Ft As Short, ByRef RL As String, ByRef Lid As Integer, ByRef n As Short, ByRef Δw As Single, ByRef Δh As Single)
		On Error Resume Next
		Dim f, c, b, blc, g, h, k, wn, p3, rw As Short
		Dim kak() As String
		Dim p, mae, ato As Integer
		Dim Δw1, Δw2 As Single
		
		Pc = 0 : Ft = 0 : RL = "" : Lid = 0 : n = 0
		Select Case wk(ix).Tnmtype
			Case "1"
				' Tnmtype "1" steps run upward, so the point must lie between step f and 200 below
				' step f - 1.
				For f = 2 To wk(ix).Fight + 1
					If y >= LeftS(1, f, 1, ix) And y <= LeftS(1, f - 1, 1, ix) + 200 Then
						' The scan starts at the first row of the block.
						k = 1
						wn = k
						p3 = k + blk(ix, 1, 1).gyo - 1
						' Rows of pair 1 block 1 are scanned; any two listed numbers whose step f
						' - 1 lines have x between their left edges give the hit, e.g. lines at
						' 300 and 500 catch x 400.
						For rw = wn To p3
							p = Lx(rw, f, 3, ix)
							If p <> 0 Then
								kak = Split(Lin1(p).LNo, ",")
								For g = LBound(kak) To UBound(kak) - 1
									For h = g + 1 To UBound(kak)
										If kak(g) <> "" And kak(h) <> "" Then
											mae = Lx(CInt(kak(g)), f - 1, 1, ix)
											ato = Lx(CInt(kak(h)), f - 1, 1, ix)
											If mae <> 0 And ato <> 0 Then
												If ((Lin1(mae).Left_X < Lin1(ato).Left_X) And (x >= Lin1(mae).Left_X And x <= Lin1(ato).Left_X)) Or (Lin1(mae).Left_X >= Lin1(ato).Left_X And (x >= Lin1(ato).Left_X And x <= Lin1(mae).Left_X)) Then
													Lid = p
													Pc = 1
													Ft = f
													RL = "L"
													n = GetFirstNo(Lin1(Lid).LNo)
													Exit Sub
												End If
											End If
										End If
									Next 
								Next 
							End If
						Next 
					End If
				Next 
			Case Else
				Δw1 = x - Δw
				Δw2 = x + Δw
				' Other types walk every pair and block, with k tracking the first row of each
				' block; RL is "L" when LeftS grows from step 1 to step 2.
				k = 1
				For c = 1 To wk(ix).Paircnt
					For b = 1 To wk(ix).Blockcnt
						RL = IIf((LeftS(c, 1, b, ix) < LeftS(c, 2, b, ix)), "L", "R")
						' Tnmtype "4" has only side 2 steps.
						blc = IIf(wk(ix).Tnmtype = "4", 2, b)
						For f = 2 To wk(ix).Fight + 1
							' x must lie between steps f - 1 and f, allowing 200 beyond step f - 1
							' in whichever direction the steps grow.
							If (LeftS(c, f - 1, blc, ix) < LeftS(c, f, blc, ix) And x >= LeftS(c, f - 1, blc, ix) - 200 And (x <= LeftS(c, f, blc, ix))) Or (LeftS(c, f - 1, blc, ix) > LeftS(c, f, blc, ix) And (x <= LeftS(c, f - 1, blc, ix) + 200 And x >= LeftS(c, f, blc, ix))) Then
								wn = k
								p3 = k + blk(ix, c, b).gyo - 1
								For rw = wn To p3
									p = Lx(rw, f, 3, ix)
									If p <> 0 Then
										kak = Split(Lin1(p).LNo, ",")
										For g = LBound(kak) To UBound(kak) - 1
											For h = g + 1 To UBound(kak)
												If kak(g) <> "" And kak(h) <> "" Then
													mae = Lx(CInt(kak(g)), f - 1, 1, ix)
													ato = Lx(CInt(kak(h)), f - 1, 1, ix)
													If mae <> 0 And ato <> 0 Then
														' Here the two lines must bracket y by their Top,
														' e.g. tops 500 and 600 catch y 550.
														If (Lin1(mae).Top < Lin1(ato).Top And (y >= Lin1(mae).Top And y <= Lin1(ato).Top)) Or (Lin1(mae).Top >= Lin1(ato).Top And (y >= Lin1(ato).Top And y <= Lin1(mae).Top)) Then
															Lid = p
															Pc = Lin1(Lid).Pc
															RL = Lin1(Lid).RL
															Ft = f
															n = GetFirstNo(Lin1(Lid).LNo)
															Exit Sub
														End If
													End If
												End If
											Next 
										Next 
									End If
								Next 
							End If
						Next 
						k = k + blk(ix, c, b).gyo
					Next 
				Next 
		End Select
	End Sub
	
	'--------------------------------
	'　フォーマット画面 & 大会個票の印刷レイアウト制御
	'--------------------------------
	Public Sub 座標整列(ByRef Tcnt As Short, ByRef ix As Short, ByRef txt() As txdt)
		On Error Resume Next
		Dim n As Short
		Dim w_2, h_2 As Single
		
		' For each text of frame ix: hand "1" texts are moved proportionally from tmpwk's box into
		' the frame, unattached ones (Ft or No 0) try to attach at their top centre, and attached
		' ones are placed by kind.
		For n = 1 To Tcnt
			If txt(n).Wx = ix Then
				If txt(n).hand = "1" Then
					w_2 = wk(ix).Width / tmpwk.Width
					h_2 = wk(ix).Height / tmpwk.Height
					' Example: old left 100 and width 1000, new left 200 and width 2000 move a
					' text at 600 to 1200.
					txt(n).Left_X = (txt(n).Left_X - tmpwk.Left_X) * w_2 + wk(ix).Left_X
					txt(n).Top = (txt(n).Top - tmpwk.Top) * h_2 + wk(ix).Top
				Else
					If txt(n).Ft = 0 Or txt(n).No = 0 Then
						Call 関連罫線情報セット(txt(n), txt(n).Left_X + txt(n).Width / 2, txt(n).Top)
					Else
						Call テキスト位置変更(txt(n), ix)
					End If
				End If
			End If
		Next 
	End Sub
	
	'-------------------------------------
	'　関連優勝者Boxを探し、各情報をセット
	'-------------------------------------
	Public Sub 関連優勝者Box取得(ByRef x As Single, ByRef y As Single, ByRef Pc As Short, ByRef Ft As Short, ByRef RL As String, ByRef Lid As Integer, ByRef No As Short)
		Dim hanni As Short
		Dim x1, x2, y1, y2 As Single
		On Error Resume Next
		
		' Boxes on NowPage are hit-tested whatever their frame; the area runs 200 past each side
		' and from 200 above the box bottom to 400 below it, and the first hit wins. Ft is Fight +
		' 1, so the caller stores Fight as the text's step, which the final-step branch of
		' テキスト位置変更 expects.
		Pc = 0 : Ft = 0 : RL = "" : Lid = 0
		For hanni = 1 To admin.lcnt(VVictryBox)
			If Lin2(hanni).Page = NowPage Then
				x1 = Lin2(hanni).Left_X - (200)
				x2 = Lin2(hanni).Left_X + Lin2(hanni).Width + (200)
				y1 = Lin2(hanni).Top + Lin2(hanni).Height - (200)
				y2 = Lin2(hanni).Top + Lin2(hanni).Height + (200 * 2)
				If x1 <= x And x <= x2 And y1 <= y And y <= y2 Then
					Lid = hanni
					Pc = 1
					Ft = 1 + wk(ix).Fight
					RL = "L"
					No = GetFirstNo(Lin2(hanni).LNo) '.NO
					Exit For
				End If
			End If
		Next 
	End Sub
	
	'--------------------------------
	'　オートテキスト枠
	'--------------------------------
	Public Sub 手動入力クリア(ByRef Tcnt As Short, ByRef ix As Short, ByRef txt() As txdt)
		On Error Resume Next
		Dim n As Short
		
		' Clearing hand makes the next 座標整列 attach and place these texts by kind instead of moving
		' them proportionally.
		For n = 1 To Tcnt
			If txt(n).Wx = ix Then
				txt(n).hand = ""
			End If
		Next 
	End Sub
	
	'--------------------------------
	'　テキストのフォントIDを返す
	'--------------------------------
	Public Function FontXID_Get(ByVal txt As txdt) As Short
		On Error Resume Next
		' Maps a text kind to its admin.Fontx slot; TD and any kind not listed give 0.
		Select Case txt.kind
			Case "TD"
				FontXID_Get = 0
			Case "NI"
				FontXID_Get = Vic名前1
			Case "NN"
				FontXID_Get = VIC名前2
			Case "NS"
				FontXID_Get = Vic名前3
			Case "NO"
				FontXID_Get = Vic名前4
			Case "TP"
				FontXID_Get = VIC得点
			Case "TO"
				FontXID_Get = 6
			Case "CW"
				FontXID_Get = 7
			Case "TG"
				FontXID_Get = VID項目名
			Case "TV"
				FontXID_Get = 9
			Case "CT"
				FontXID_Get = 10
			Case "TM"
				FontXID_Get = VID項目名
			Case "BT"
				FontXID_Get = VID項目名
			Case "TY"
				FontXID_Get = 6
			Case "TK"
				FontXID_Get = 14
		End Select
	End Function
	
	'----------------------------------------------------
	'--- 関数名　Size_Width  -- 横幅取得----------------'
	'----------------------------------------------------
	
	Public Function Size_Width(ByVal gobj As System.Drawing.Graphics, ByVal sStr As String, ByRef fnt As System.Drawing.Font, ByVal sf As System.Drawing.StringFormat) As Single
		On Error Resume Next
		Dim size As System.Drawing.SizeF
		
		' No font gives 0. The first measurement only supplies the layout width for the second,
		' which uses GenericTypographic, without extra padding, for regular fonts and the caller's
		' format for bold or italic ones; a full-width space is measured as "A".
		If fnt Is Nothing Then
			Exit Function
		End If
		size = gobj.MeasureString(sStr, fnt)
		If sStr = "　" Then
			Size_Width = gobj.MeasureString("A", fnt, CInt(size.Width), StringFormat.GenericTypographic).Width
		Else
			If fnt.Italic = True Or fnt.Bold = True Then
				Size_Width = gobj.MeasureString(sStr, fnt, CInt(size.Width), sf).Width
			Else
				Size_Width = gobj.MeasureString(sStr, fnt, CInt(size.Width), StringFormat.GenericTypographic).Width
			End If
		End If
	End Function
	
	Public Function Size_Height(ByVal gobj As System.Drawing.Graphics, ByVal sStr As String, ByVal fnt As System.Drawing.Font, ByVal sf As System.Drawing.StringFormat) As Single
		On Error Resume Next
		Dim size As System.Drawing.SizeF
		
		' Empty text or no font gives 0; otherwise only the first character is measured, so a
		' longer string returns one character's height, and a space of either width is measured as
		' "A".
		If sStr = "" Or fnt Is Nothing Then
			Size_Height = 0
		Else
			size = gobj.MeasureString(sStr, fnt)
			If sStr = "　" Or sStr = " " Then
				Size_Height = gobj.MeasureString("A", fnt, CInt(size.Height), StringFormat.GenericTypographic).Height
			Else
				Dim wstr As String = Left(sStr, 1)
				If fnt.Italic = True Or fnt.Bold = True Then
					Size_Height = gobj.MeasureString(wstr, fnt, CInt(size.Height), sf).Height
				Else
					Size_Height = gobj.MeasureString(wstr, fnt, CInt(size.Height), StringFormat.GenericTypographic).Height
				End If
			End If
		End If
	End Function
	
	''' <summary>
	''' Border width and colour kept per entry by 字消セット before the old lines are removed.
	''' </summary>
	Private Structure jdt
		Dim ForeColor As Integer
		Dim BorderWidth As Short
	End Structure
End Module
