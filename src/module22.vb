' Builds and maintains the final-round frame (kind 1) for a group of preliminary frames (kind 0)
' that share a ZNO in the global wk array. It also moves that group's names, results and text
' items between the preliminary frames and the final. The builders (決勝枠自動作成, 決勝自動挿入, 決勝戦描画) find
' or create the final, size and place it through 決勝枠情報セット and FinalSet, redraw it, and then hand
' off to 決勝データセット or Finalへの対応変換. Result and text records are remapped with mapping strings of the
' form "frame,no,fight:frame,no,fight", which RepWFtNoTxt applies. Shared state lives in wk, rt,
' Txt1, Lin1, reg and the admin counters, and the index rebuilds (Lin_Txt_Index, Txt_index,
' Lin_index, 試合結果インデックス) are called after each batch of changes. Most routines run under On Error
' Resume Next, so a failing step is skipped rather than stopping the routine.
Option Strict Off
Option Explicit On

Module Module22
	
	'Matrix用 Struct
	Private Structure nxdt
		''' <summary>
		''' Fields form two parallel groups with suffixes 1 and 2, each holding x, Ft, no and k
		''' values.
		''' </summary>
		Dim x1 As Short
		Public Ft1 As Short
		Public no1 As Short
		Public k1 As Short
		Public x2 As Short
		Public Ft2 As Short
		Public no2 As Short
		Public k2 As Short
	End Structure
	
	'***************************************
	'FinalMatch／決勝戦自動挿入
	'***************************************
	
	Public Sub 決勝枠自動作成(ByVal sp As Short, ByVal ee As Short)
		
		' Creates, rebuilds or removes the final for sp's group. With no final and fewer than two
		' units nothing happens. With a final and fewer than two units the final is removed and
		' its page is re-packed. Otherwise the existing final is emptied and reused, or a new one
		' is added, and the frame is then laid out, drawn and filled from the preliminary results.
		Dim i, jmp As Short
		Dim wwwW As Single
		Dim p As Short
		Dim etmp() As etdt
		Dim j, sqx As Short
		Dim ss As wkdt
		ss = New wkdt
		Dim hhH As Single
		
		On Error Resume Next
		'現在の枠数を取得
		sqx = 枠番号取得(sp, 1)
		If sqx <> 0 Then
			p = wk(sqx).cnt
		End If
		
		'単位数の取得
		j = 決勝数(sp)
		
		' A single unit needs no final, so there is nothing to create.
		If sqx = 0 And j < 2 Then Exit Sub
		
		' The bitmap only provides a Graphics surface for 決勝タイトル描画; both objects are disposed on
		' each exit path after this point.
		Dim bpc As New Bitmap(Form1.用紙.Width, Form1.用紙.Height)
		
		Dim ob As Graphics
		ob = Graphics.FromImage(bpc)
		
		'枠追加
		i = IIf(wk(sp).AllPg > 1, wk(sp).Page + wk(sp).AllPg, wk(sp).Page)
		If i > admin.Allpage Then
			admin.Allpage = i
		End If
		
		If sqx <> 0 Then
			' wwwW keeps the old final's height plus a 150 gap, and is used at the page adjustment
			' below when the final ends up on another page; when no final existed it stays 0.
			wwwW = wk(sqx).Height + 150
			' Results are moved back from the final into the preliminary frames before the final
			' is emptied, so they are not lost with it.
			Finalからの対応変換(sqx)
			
			If j >= 2 Then '単位数が２以上  再配置
				'全部に所属があった場合 
				RemoveAll_Waku(CStr(sqx), 0, 0, "")
				Call Lin_Txt_Index()
			Else   '1(単位数が1以下)
				' With one unit left, the final frame itself is removed and the target page is
				' re-packed with kind "2".
				RemoveWaku(CStr(sqx), 0, "")
				Call Lin_Txt_Index()
				Call ページ内の枠高さ調整(i, 0, "2")
				ob.Dispose()
				bpc.Dispose()
				Exit Sub
			End If
		End If
		
		Dim ix As Short
		
		'sqx = 0は追加
		If sqx = 0 Then
			枠追加(i, ix)
			' The unit count from 決勝数 becomes the final's slot count, and it drives FinalSet's
			' sizing.
			wk(ix).cnt = j
			wk(ix).Page = i
			' AutoF 0 sets both size and position for a new frame, while AutoF 1 below resets only
			' the size of the reused frame.
			Call 決勝枠情報セット(ix, sp, 0)
		Else '削除　空枠　再利用
			ix = sqx
			wk(ix).cnt = j
			Call 決勝枠情報セット(ix, sp, 1)
		End If
		
		
		'挿入
		
		If i = (wk(sp).Page + wk(sp).AllPg) Then
			Dim m As Boolean
			m = True
			' This counts frames on page i that have entries, excluding the final itself when it
			' is already there. For example, the final plus one other frame gives 2 - 1 = 1, so
			' every other frame from page i onward moves down one page and the final gets page i
			' to itself.
			If 枠カウント(i, m) - IIf(wk(ix).Page = i And wk(ix).Visible = "0" And wk(ix).cnt <> 0, 1, 0) > 0 Then '予選問題がある場合
				For p = 1 To admin.wkcnt
					If p <> ix Then
						If wk(p).Page >= i Then
							RepPgWaku(p, wk(p).Page + 1)
						End If
					End If
				Next 
				admin.Allpage = admin.Allpage + 1
			End If
		End If
		
		' On sp's own page the frames are shrunk to leave room for the final's height plus 150;
		' otherwise the page is re-packed.
		If wk(ix).Page = wk(sp).Page Then
			wwwW = wk(ix).Height + 150
			Call ページ内の枠高さ調整(wk(sp).Page, wwwW, "1")
			
		ElseIf wk(ix).Page <> wk(sp).Page Then 
			
			Call ページ内の枠高さ調整(wk(sp).Page, wwwW, "2")
		End If
		
		' The frame's block and entry data are rebuilt from its own record before names and lines
		' are placed.
		Erase etmp
		ReDim etmp(0)
		Call blkGet(wk(ix), etmp, 2)
		Call wblk2blk(ix)
		Call wEt2Et(etmp, ix, ix, ix)
		Call 名前領域初期化(wk(ix).cnt)
		
		名前座標新規(ix, ix, ix, 1)
		
		Call Lin_Txt_Index()
		
		罫線自動描画(ix, ix, True)
		
		決勝タイトル描画(ix, ob)
		
		
		' Results of the preliminary rounds are carried into the new final; the index is rebuilt
		' once more after this move.
		Call Finalへの対応変換(ix)
		ob.Dispose()
		bpc.Dispose()
		
		Call Lin_Txt_Index()
		
	End Sub
	
	'参加数から回戦数を簡易取得
	Public Function 簡易回戦数取得(ByVal cnt As Short) As Short
		' Returns the smallest k with 2^k >= cnt, checking up to k = 12. For example, cnt 5 tests
		' 2, 4 and 8 and returns 3. A cnt below 2 or above 4096 returns 0.
		Dim i As Short
		Dim n As Short
		Dim k As Short
		
		On Error Resume Next
		簡易回戦数取得 = 0
		If cnt < 2 Then Exit Function
		n = 2
		k = 1
		For i = 1 To 12
			If n >= cnt Then
				簡易回戦数取得 = k
				Exit For
			End If
			n = n * 2
			k = k + 1
		Next 
	End Function
	
	''' <summary>
	''' Redraws the existing final bix and then refills it through 決勝データセット, with vtmp describing
	''' the frame as it was before the redraw.
	''' </summary>
	Sub 決勝戦描画(ByRef bix As Short, ByRef vtmp As wkdt)
		On Error Resume Next
		Dim i As Short
		Dim p As Short
		Dim etmp() As etdt
		Dim wi1 As Short
		Dim bmp1 As New Bitmap(Form1.用紙.Width, Form1.用紙.Height)
		
		Dim ob As Graphics
		ob = Graphics.FromImage(bmp1)
		
		Erase etmp
		ReDim etmp(0)
		Call blkGet(wk(bix), etmp, 2)
		Call wblk2blk(bix)
		Call wEt2Et(etmp, bix, bix, bix)
		Call 名前領域初期化(wk(bix).cnt)
		
		名前座標新規(bix, bix, bix, wk(bix).kind)
		
		Txt_index()
		
		' The frame's "L" items are erased and the line index is rebuilt, so the redraw does not
		' stack on top of the old lines.
		Erase_dt("L", CStr(bix))
		
		Lin_index()
		
		罫線自動描画(bix, bix, True)
		
		Lin_index()
		
		決勝タイトル描画(bix, ob)
		
		決勝データセット(bix, vtmp)
		ob.Dispose()
		bmp1.Dispose()
		
		Call Txt_index()
		
		Call Lin_index()
		
	End Sub
	
	''' <summary>
	''' Places the group's final on page pg at the position in act, either creating a frame or
	''' moving the existing one, and then rebuilds and refills it.
	''' </summary>
	Public Sub 決勝自動挿入(ByRef pg As Short, ByRef sp As Short, ByRef ee As Short)
		'ee 0  全チェック後  2個選択後

		Dim sbase(0) As wkdt
		Dim i As Short
		Dim vxt As Short
		Dim p As Short
		Dim ss As wkdt
		Dim bb As wkdt
		
		Dim wi1 As Short

		On Error Resume Next
		Dim bpc As New Bitmap(Form1.用紙.Width, Form1.用紙.Height)
		
		Dim ob As Graphics
		ob = Graphics.FromImage(bpc)
		
		ReDim sbase(0)
		' ss and bb start as empty records, so when no final existed, 決勝データセット receives Page 0 and
		' skips result conversion.
		ss = sbase(0)
		vxt = 枠番号取得(sp, 1) '全部に所属があればvxtを使う　なければ瞬時作成し利用する
		'追加先
		p = 決勝数(sp)
		' At least two slots are always created.
		If p < 2 Then p = 2
		i = pg
		
		'枠追加
		If vxt = 0 Then 'もとの枠がない場合　新規作成
			枠追加(i, wi1)
			wk(wi1).Page = i
			wk(wi1).cnt = p
			Call 決勝枠情報セット(wi1, sp, 0)
			wk(wi1).Top = act.y
			wk(wi1).Left_X = act.x
		Else
			wi1 = vxt
			RepPgWaku(wi1, i)
			wk(wi1).Top = act.y
			wk(wi1).Left_X = act.x
			' The existing frame's record is snapshotted after the move, so 決勝データセット can compare
			' its old fight count and rounds with the rebuilt ones.
			bb = wk(wi1)
			
		End If
		
		'決勝戦枠完成
		
		wEt = Nothing
		wblk = Nothing
		Call GyosuAutoSet(wk(wi1), wi1, wi1, wi1, 0)
		
		Call 名前領域初期化(wk(wi1).cnt)
		
		名前座標新規(wi1, wi1, wi1, 1)
		
		' All listed item categories of this frame are cleared before the lines and title are
		' drawn again.
		Erase_dt("L,BV,TV,TP,TD", CStr(wi1))
		Call Txt_index()
		Call Lin_index()
		
		罫線自動描画(wi1, wi1, True)
		
		決勝タイトル描画(wi1, ob)
		
		決勝データセット(wi1, bb)
		ob.Dispose()
		bpc.Dispose()
		
		Call Txt_index()
		Call Lin_index()
		
	End Sub
	
	''' <summary>
	''' Fills the final bix with the advancing entries of its preliminary frames and copies their
	''' results into it. vtmp is the frame's previous state, and Page 0 means that no earlier final
	''' existed.
	''' </summary>
	Public Sub 決勝データセット(ByRef bix As Short, ByRef vtmp As wkdt)
		On Error Resume Next
		Dim etmp() As etdt
		Dim i, p, x, j, k, m As Short
		Dim q1, q2, WFtRt As Short
		Dim nxx As String
		Dim nxy As String
		Dim YNo() As String
		Dim Rcnt As Short
		Dim s1() As String
		Dim YNoR() As String
		Dim aa As Short
		Dim bb As Short
		Dim c1 As Short
		Dim c2 As Short
		Dim Rno As Short
		Dim p1, p2 As Short
		Dim vFt As Short
		Dim Ftn As Short
		'vtmpのftを取得
		
		If vtmp.Page <> 0 Then vFt = vtmp.Fight
		
		' WFtRt is the change in fight count. For example, a final that went from 2 fights to 3
		' gives 1, and this value drives the renumbering in RepFtrt, RepFtTxt and No更新.
		WFtRt = wk(bix).Fight - vFt
		'回戦位置取得
		回戦位置取得(wk(bix), p1, p2)
		
		If vtmp.Page <> 0 Then
			Call 回戦位置取得(vtmp, c1, c2)
		End If
		
		' Only when the old frame had a round range are the existing results and text items
		' shifted by the fight difference.
		If c2 > 0 Then 'Finalの場合 結果の変換
			RepFtrt(rt, admin.rcnt, bix, WFtRt)
			RepFtTxt(Txt3, admin.Tcnt(3), bix, WFtRt)
			RepFtTxt(Txt4, admin.Tcnt(4), bix, WFtRt)
			RepFtTxt(Txt7, admin.Tcnt(7), bix, WFtRt)
			
		End If
		
		' The final's own results are cleared for each round in its range before new ones are
		' copied in.
		For k = 1 To CShort(p2 - p1 + 1)
			RemoveResultFt(bix, k)
		Next 
		
		Call 試合結果インデックス()
		
		' YNo(1..Rcnt) receives "frame,no" pairs of the advancing entries, in frame order, and
		' pair i fills final slot i.
		No対応表(bix, p1, YNo, Rcnt)
		
		For i = 1 To Rcnt
			
			s1 = Split(YNo(i), ",")
			q1 = s1(0)
			q2 = s1(1)

			m = i '新たな挿入ｎｏ
			nxx = Syozoku_Cut(Txt1(tx(3, q2, q1)).Text) '姓
			nxy = Syozoku_Set(Txt1(tx(3, q2, q1)).Text) '所属付　姓
			' Column 1 is copied only when the check column is filled. Column 3 gets the surname
			' with affiliation only when the frame shows affiliations, and is blank otherwise.
			Txt1(tx(1, m, bix)).Text = IIf(Txt1(tx(2, q2, q1)).Text <> "", Txt1(tx(1, q2, q1)).Text, "") '前取得
			Txt1(tx(2, m, bix)).Text = Txt1(tx(2, q2, q1)).Text  'チェック状態
			Txt1(tx(3, m, bix)).Text = IIf(wk(bix).SyozokuVis = "1", nxy, "") '所属付
			Txt1(tx(4, m, bix)).Text = Txt1(tx(4, q2, q1)).Text  '所属
			'前追加
			If Txt1(tx(1, m, bix)).regp = 0 Then
				' A slot without a reg entry gets a new one appended, so the name can be copied
				' into it.
				admin.regcnt = admin.regcnt + 1
				ReDim Preserve reg(admin.regcnt)
				Txt1(tx(1, m, bix)).regp = admin.regcnt
			End If
			reg(Txt1(tx(1, m, bix)).regp).Name = reg(Txt1(tx(1, q2, q1)).regp).Name
			
			' The name box line is shown only when name boxes are enabled and the slot's check
			' text is non-empty.
			Lin3(tx(5, m, bix)).Visible = IIf(wk(bix).NameBoxPrv = 1, IIf(Txt1(tx(2, m, bix)).Text = "", "0", "1"), "0")
			
		Next 
		'新結果追加
		'vtmp()異動後
		Rno = admin.rcnt
		Ftn = 0
		'新しい対応表の再取得
		For j = c1 To c2
			Ftn = Ftn + 1
			For k = 1 To Rcnt
				
				s1 = Split(YNo(k), ",")
				aa = s1(0)
				bb = s1(1)
				
				If s1(0) <> "" And s1(1) <> "" Then
					m = rtx(bb, j, aa)
					If m <> 0 Then
						Rno = Rno + 1
						ReDim Preserve rt(Rno)
						rt(Rno) = rt(m)
						rt(Rno).Wx = bix
						rt(Rno).Ft = Ftn
						rt(Rno).No = k
					End If
				End If
			Next k
		Next j
		
		admin.rcnt = Rno
		
		' Slot numbers are remapped only when an old round range existed.
		If c1 > 0 Then
			Call No更新(bix, p1, c1, p2, WFtRt) 'No取替　
		End If
		' Text items of type 5 for this frame are removed, and each result of the frame then
		' redraws its winner marker and score.
		RemoveTxt(Txt5, admin.Tcnt(5), CStr(bix), 0)
		For i = 1 To admin.rcnt
			If rt(i).Wx = bix Then
				If rt(i).勝 = "*" Then
					勝者座標更新(bix, rt(i).Ft, rt(i).No, 0)
				End If
				得点セット(bix, rt(i).Ft, rt(i).No, rt(i).得点, rt(i).勝)
			End If
		Next 
		
		ブロック優勝者自動セット(bix, wk(bix).Fight)
		ベストBox更新(wk(bix).BShapeP, wk(bix).BestBoxPrv, bix)
		字消セット(bix)
		詳細座標更新(bix)
		' tmpwk and tmpMSz are loaded with the frame's current record before each 座標更新 call in
		' this module.
		tmpwk = wk(bix)
		tmpMSz = MSz(bix)
		
		座標更新(bix)
		
		Erase YNo
		
		
	End Sub
	
	'決勝戦　自動追加						済		******
	Private Sub 決勝枠情報セット(ByVal bix As Short, ByVal sp As Short, ByVal AutoF As Short)
		' AutoF 0 sizes the frame, centres it horizontally, and aligns it to the bottom margin
		' when it shares sp's page, or to the top margin otherwise. AutoF 1 only resets the size,
		' and any other value changes nothing.
		Dim wwwW As Single
		Dim hhh As Single
		On Error Resume Next
		'sp親枠番号			bix=決勝戦新設の枠番号
		
		Select Case AutoF
			
			Case 0 '新規追加
				
				Call FinalSet(bix, sp, wwwW, hhh)
				wk(bix).Width = wwwW
				wk(bix).Height = hhh
				wk(bix).Left_X = LeftSet("2", wwwW)
				wk(bix).Top = TopSet(IIf(wk(bix).Page = wk(sp).Page, "1", "0"), hhh)
			Case 1 '座標情報のみリセット
				Call FinalSet(bix, sp, wwwW, hhh)
				wk(bix).Width = wwwW
				wk(bix).Height = hhh
		End Select
	End Sub
	
	''' <summary>
	''' Chooses the layout from the slot count: up to 4 slots gives type "1" centred, 5 to 15 gives
	''' type "2", and 16 or more gives type "3" with two blocks. It then derives the fight count,
	''' marks the frame as a one-page visible final in sp's group, and returns its width and height.
	''' </summary>
	Private Sub FinalSet(ByVal bix As Short, ByVal sp As Short, ByRef ww As Single, ByRef hh As Single)
		
		On Error Resume Next
		If wk(bix).cnt <= 4 Then
			wk(bix).Tnmtype = "1"
			wk(bix).Paircnt = 1
			wk(bix).Blockcnt = 1
			wk(bix).center = "1"
			wk(bix).MojVH = "2" 'H
		Else
			If wk(bix).cnt < 16 Then
				wk(bix).Tnmtype = "2"
				wk(bix).Paircnt = 1
				wk(bix).Blockcnt = 1
				wk(bix).center = "0" '中央配置にはしない
				wk(bix).MojVH = "2" ''横表示
			Else 'cnt>=16
				wk(bix).Tnmtype = "3"
				wk(bix).Paircnt = 1
				wk(bix).Blockcnt = 2
				wk(bix).center = "0"
				wk(bix).MojVH = "2"
			End If
		End If 
		
		wk(bix).Fight = MaxFtGet(wk(bix).cnt, wk(bix).Paircnt, 1)
		' Type "3" uses as many line columns as fights; the other types use one more.
		wk(bix).lcnt = IIf(wk(bix).Tnmtype = "3", wk(bix).Fight, wk(bix).Fight + 1) 'lcnt = Fight + 1
		wk(bix).AllPg = 1
		wk(bix).kind = 1 '決勝戦
		wk(bix).MaxFt = wk(bix).Fight
		wk(bix).Visible = "0"
		wk(bix).best = 0
		wk(bix).ZNO = wk(sp).ZNO
		
		ww = 決勝幅取得(wk(bix).cnt, bix)
		hh = 決勝高さ取得(wk(bix).cnt, bix)
		
	End Sub
	
	''' <summary>
	''' Position "1" is the left margin, "2" centres the width, and "3" is right-aligned; any other
	''' value returns 0. For example, margin left 300, width 10000 and ww 4800 give 300 + 2600 =
	''' 2900.
	''' </summary>
	Private Function LeftSet(ByRef Fpos As String, ByRef ww As Single) As Single
		On Error Resume Next
		
		Select Case Fpos
			Case "1"
				LeftSet = 余白枠.LEFT
			Case "2"
				LeftSet = 余白枠.LEFT + (余白枠.Width - ww) / 2
			Case "3"
				LeftSet = 余白枠.LEFT + 余白枠.Width - ww
		End Select
	End Function
	
	Private Function TopSet(ByRef Fp As String, ByRef hh As Single) As Single
		On Error Resume Next
		' Fp "1" puts the frame's bottom on the bottom margin; any other value uses the top
		' margin.
		TopSet = IIf(CDbl(Fp) = 1, 余白枠.Top + 余白枠.Height - hh, 余白枠.Top)
		
	End Function
	
	'****************************************80
	'▼自動配置関連情報取得
	'****************************************
	Public Function 枠カウント(ByRef pg As Short, ByRef 有効 As Boolean) As Short
		' Counts frames on page pg that are Visible "0", or of any visibility when pg is 0. When
		' 有効 is True, only frames with entries are counted, and the result is 0 when none match.
		Dim i As Short
		
		On Error Resume Next
		For i = 1 To admin.wkcnt
			If (wk(i).Visible = "0" Or pg = 0) And wk(i).Page = pg Then
				
				If IIf(有効, wk(i).cnt <> 0, True) Then
					枠カウント = 枠カウント + 1
				End If
			End If
		Next 
	End Function
	
	''' <summary>
	''' Returns True as soon as page pg holds any frame, title text or picture that is not Visible
	''' "2".
	''' </summary>
	Public Function ページ内カウント(ByRef pg As Short) As Boolean
		Dim i As Short
		
		On Error Resume Next
		
		For i = 1 To admin.wkcnt
			If wk(i).Visible <> "2" And wk(i).Page = pg Then
				ページ内カウント = True
				Exit Function
			End If
		Next 
		For i = 1 To admin.Tcnt(6)
			If Txt6(i).Page = pg And Txt6(i).Visible <> "2" Then
				ページ内カウント = True
				Exit Function
			End If
		Next 
		For i = 1 To admin.Pdcnt
			If picdt(i).Page = pg And picdt(i).Visible <> "2" Then
				ページ内カウント = True
				Exit For
			End If
		Next 
	End Function
	
	'ページ内の枠高さ最大調整 kind その枠以下を移動　１：no移動　２上詰め
	Private Sub ページ内の枠高さ調整(ByVal pg As Short, ByRef hh As Single, ByVal kind As String)
		' Kind "1" shrinks the first visible preliminary frame that starts within 10 of the top
		' margin and would overflow the bottom margin after hh is added. Kind "2" stretches a
		' page's single full-width frame to the whole margin.
		Dim i As Short
		Dim cnt As Short
		
		On Error Resume Next
		Dim 枠数 As Boolean
		枠数 = 0
		cnt = 枠カウント(pg, 枠数)
		For i = 1 To admin.wkcnt
			If wk(i).Page = pg And wk(i).Visible = "0" And wk(i).kind = 0 Then
				tmpwk = wk(i)
				tmpMSz = MSz(i)
				Select Case kind
					Case "1"
						If (wk(i).Top + wk(i).Height + hh) > (余白枠.Top + 余白枠.Height) And wk(i).Top >= 余白枠.Top - 10 And wk(i).Top <= 余白枠.Top + 10 Then
							' For example, margin top 500 with height 10000 puts the bottom at
							' 10500; a frame at top 505 with height 9000 and hh 2150 reaches
							' 11655, so it shrinks by 1155 to height 7845.
							wk(i).Height = wk(i).Height - ((wk(i).Top + wk(i).Height + hh) - (余白枠.Top + 余白枠.Height))
							座標更新(CShort(i))
							Exit Sub
						End If
						
					Case "2"
						If cnt = 1 And wk(i).Width = 余白枠.Width Then
							If wk(i).Top <> 余白枠.Top Or wk(i).Left_X <> 余白枠.LEFT Or wk(i).Width <> 余白枠.Width Or wk(i).Height <> 余白枠.Height Then
								wk(i).Top = 余白枠.Top
								wk(i).Left_X = 余白枠.LEFT
								wk(i).Width = 余白枠.Width
								wk(i).Height = 余白枠.Height
								座標更新(CShort(i))
							End If
							Exit Sub
						End If
				End Select
			End If
		Next 
		
	End Sub
	
	'
	'*新規枠追加       　　　　                      済*
	'
	Public Function 決勝幅取得(ByRef cnt As Short, ByRef ix As Short) As Single
		' Width is chosen by slot count and type, plus 1000 when affiliations are shown, and
		' capped at the margin width. For example, 8 slots with affiliations give 4800, which a
		' 4000-wide margin caps to 4000.
		On Error Resume Next
		Dim h As Single
		
		h = IIf(wk(ix).SyozokuVis = "1", 1000, 0)
		Select Case cnt
			Case Is <= 2
				If wk(ix).Tnmtype = "1" Then
					決勝幅取得 = IIf((余白枠.Width < 4500 + h), 余白枠.Width, 4500 + h)
				Else
					決勝幅取得 = IIf((余白枠.Width < 2800 + h), 余白枠.Width, 2800 + h)
				End If
			Case Is <= 4
				If wk(ix).Tnmtype = "1" And wk(ix).MojVH = "2" Then
					決勝幅取得 = IIf((余白枠.Width < 6800 + h), 余白枠.Width, 6800 + h)
				Else
					決勝幅取得 = IIf((余白枠.Width < 2800 + h), 余白枠.Width, 2800 + h)
				End If
			Case Is <= 8
				決勝幅取得 = IIf(余白枠.Width < 3800 + h, 余白枠.Width, 3800 + h)
			Case Is <= 16
				決勝幅取得 = IIf(余白枠.Width < 5800 + h, 余白枠.Width, 5800 + h)
			Case Is > 16
				決勝幅取得 = IIf(余白枠.Width < 6500 + h, 余白枠.Width, 6500 + h)
		End Select
	End Function
	
	Public Function 決勝高さ取得(ByRef cnt As Short, ByRef ix As Short) As Single
		' Height is chosen by slot count and type, and capped at the margin height; 5 to 16 slots
		' all fall into the 16 band.
		On Error Resume Next
		Select Case cnt
			Case Is <= 2 '2
				If wk(ix).Tnmtype = "1" And wk(ix).MojVH = "2" Then
					決勝高さ取得 = IIf(余白枠.Height < 300 * 3, 余白枠.Height, 300 * 3)
				Else
					決勝高さ取得 = IIf(余白枠.Height < 2200, 余白枠.Height, 2200)
				End If
			Case Is <= 4 '4
				If wk(ix).Tnmtype = "1" And wk(ix).MojVH = "2" Then
					決勝高さ取得 = IIf(余白枠.Height < 300 * 4, 余白枠.Height, 300 * 4)
				Else
					決勝高さ取得 = IIf(余白枠.Height < 300 * 8, 余白枠.Height, 300 * 8)
				End If
			Case Is <= 16 '16
				Select Case wk(ix).Tnmtype
					Case "1"
						決勝高さ取得 = IIf(余白枠.Height < 3500, 余白枠.Height, 3500)
					Case Else  ' 縦
						決勝高さ取得 = IIf(余白枠.Height < 4000, 余白枠.Height, 4000)
				End Select
			Case Is > 16
				Select Case wk(ix).Tnmtype
					Case "1"
						決勝高さ取得 = IIf(余白枠.Height < 4600, 余白枠.Height, 4600)
					Case "2", "4"
						決勝高さ取得 = IIf(余白枠.Height < 5500, 余白枠.Height, 5500)
						
					Case Else   '3
						決勝高さ取得 = IIf(余白枠.Height < 4000, 余白枠.Height, 4000)
				End Select
		End Select
	End Function
	
	''' <summary>
	''' Each visible preliminary frame in ix's group adds 1, and a type "3" frame adds its Paircnt
	''' instead. For example, two normal frames plus a type "3" frame with Paircnt 2 give 4.
	''' </summary>
	Public Function 決勝数(ByVal ix As Short) As Short
		'決勝用途枠の総参加単位数（ブロック順が含まれる場所）
		Dim i As Short
		Dim ZNO As Short
		
		On Error Resume Next
		'総参加単位数 ブロック順指定があった場合 すべての順を返す
		ZNO = wk(ix).ZNO '1総参加単位数
		For i = 1 To admin.wkcnt
			If wk(i).Visible <> "2" AndAlso wk(i).kind = 0 Then
				If ZNO = wk(i).ZNO Then
					Select Case wk(i).Tnmtype
						Case "3"
							決勝数 = 決勝数 + wk(i).Paircnt
						Case Else
							決勝数 = 決勝数 + 1
					End Select
				End If
			End If
		Next 
	End Function
	
	'決勝用途枠の存在確認
	Public Function 決勝有(ByVal ix As Short) As Boolean
		' True when any visible final frame shares ix's ZNO.
		Dim i As Short
		Dim ZNO As Short
		
		On Error Resume Next
		
		ZNO = wk(ix).ZNO
		
		For i = 1 To admin.wkcnt
			If wk(i).Visible <> "2" AndAlso wk(i).kind = 1 Then
				If ZNO = wk(i).ZNO Then
					決勝有 = True
					Exit For
				End If
			End If
		Next 
		
	End Function
	
	'*決勝戦　自動追加　NO　更新対応　済 ******
	
	Private Sub No更新(ByRef bix As Short, ByRef Fx As Short, ByRef Fx2 As Short, ByRef MaxFt As Short, ByRef FtSa As Short)
	
		Dim i, cf As Short
		Dim no As String
		
		Dim rel() As Short 'ブロック内 相対参照
		On Error Resume Next
		'結果テーブル番号変更
		If FtSa = 0 Then Exit Sub '結果変動なし
		
		' cf is the number of rounds in the final's range; for example, rounds 3 to 5 give 3.
		cf = (MaxFt - Fx) + 1
		
		If FtSa < 0 Then
			For i = 1 To admin.rcnt
				If rt(i).Wx = bix And rt(i).Ft > cf Then
					Select Case cf
						Case Is >= 0
							' With fewer fights, slot numbers in later rounds shrink by 2^|FtSa|.
							' For example, No 5 with FtSa -1 gives Int(4 / 2) + 1 = 3.
							rt(i).No = Int((rt(i).No - 1) / (2 ^ Math.Abs(FtSa))) + 1 '「－」分
						Case Else
							rt(i).No = Int((rt(i).No - 1) / (2 ^ (Math.Abs(FtSa) + 1 + Math.Abs(cf)))) + 1  '「－」分　
					End Select
				End If
			Next 
		Else '増加
			試合結果インデックス()
			試合結果相対表(bix, cf, Fx, Fx2, rel)
			' rel is filled only when Fx2 is non-zero, and the remapping here is skipped under the
			' same condition.
			If Fx2 <> 0 Then
				For i = 1 To admin.rcnt
					If rt(i).Wx = bix And rt(i).Ft >= cf + 1 Then
						rt(i).No = rel(rt(i).No)
					End If
				Next 
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' rel(i) becomes the position, in the round Fx list, of the "frame,no" pair that is at
	''' position i in the round Fx2 list; pairs with no match stay 0.
	''' </summary>
	Private Sub 試合結果相対表(ByRef bix As Short, ByRef Ft As Short, ByRef Fx As Short, ByRef Fx2 As Short, ByRef rel() As Short)
		
		Dim FtNNo, i, j, rNO As Short
		Dim YNo2() As String
		Dim Ft2NNo As Short
		Dim YNo() As String
		
		On Error Resume Next
		
		'同一枠なので変換なし
		If Fx2 = 0 Then Exit Sub
		
		Call No対応表(bix, Fx, YNo, FtNNo)
		Call No対応表(bix, Fx2, YNo2, Ft2NNo)
		
		
		ReDim rel(Ft2NNo)
		For i = 1 To Ft2NNo
			For j = 1 To FtNNo
				If YNo2(i) = YNo(j) Then
					rel(i) = j
					Exit For
				End If
			Next 
		Next 
		
	End Sub
	
	''' <summary>
	''' Lists the "frame,VNo" pairs of the entries that reach round Fx across the preliminary frames
	''' of bix's group. A frame with fewer fights is read one round earlier, and there only winner
	''' lines count. sbk, indexed by line number, stops a shared line from being listed twice, and
	''' YNo starts at 1 with BNo as the count.
	''' </summary>
	Private Sub No対応表(ByRef bix As Short, ByRef Fx As Short, ByRef YNo() As String, ByRef BNo As Short)
		Dim pNo As Short
		Dim pp, i, j As Short
		Dim Zno As Short
		Dim Ft5 As Short
		Dim sbk() As Boolean
		
		On Error Resume Next
		pNo = 1
		BNo = 0 '現在対応数
		Zno = wk(bix).ZNO
		ReDim sbk(admin.lcnt(1))
		For i = 1 To admin.wkcnt
			
			If wk(i).kind = 0 And wk(i).ZNO = Zno Then
				Ft5 = Fx
				If Fx > wk(i).Fight Then Ft5 = Fx - 1
				For j = 1 To wk(i).cnt
					pp = Lx(j, Ft5, 1, i)
					If pp <> 0 Then
						If sbk(pp) = False Then
							sbk(pp) = True
							If Lin1(pp).VNo <> 0 Then
								If (Fx <> Ft5 And Lin1(pp).VicterL = "1") Or Fx = Ft5 Then
									BNo = BNo + 1
									ReDim Preserve YNo(BNo)
									YNo(BNo) = i & "," & Lin1(pp).VNo
								End If
							End If
						End If
					End If
					
				Next j
				
				pNo = pNo + wk(i).cnt
			End If
		Next i
		
		'Flush sbk
		Erase sbk
		
	End Sub
	
	'*Final　枠>> kindへ*******************************************
	Public Function PreviewNo(ByVal No As Short, ByVal xx As Short) As Short
		' Returns the first Txt1 index of kind "NO" for slot No of frame xx when xx is a final, or
		' 0 otherwise.
		Dim i As Short
		
		On Error Resume Next
		For i = 1 To admin.Tcnt(1)
			If Txt1(i).Wx = xx And Txt1(i).No = No And Txt1(i).kind = "NO" And wk(xx).kind = 1 Then
				PreviewNo = i
				Exit For
			End If
		Next 
	End Function
	
	'*********決勝戦　　移動・コピー　新対応***********************************
	
	Public Sub Finalからの対応変換(ByVal oix As Short)
		' Moves the final oix's results and text items back to the preliminary frames of its
		' group. Final round m becomes group round m + Fx - 1; for example, Fx 3 maps final round
		' 1 to round 3.
		Dim Fx, Fx2 As Short
		On Error Resume Next
		'回戦位置取得
		Dim ii, i, j, m, k, n, xx, YNo2 As Short
		Dim n2 As Short
		
		'試合結果インデックスの作成
		試合結果インデックス()
		特殊回戦位置取得(wk(oix), Fx, Fx2)
		If Fx = 0 Then Exit Sub
		
		Dim YNo() As String
		Dim g1, g2, Wx As Short
		Dim se1, se2 As Short
		Dim sn1, sn2 As String
		
		ii = Fx - 1
		Dim YYNo As Short
		Dim YFt As Short
		Dim wo As Short
		Dim g3, s2, s3 As Short
		'対応処理（完全な再対応）
		n2 = 0
		
		Wx = wk(oix).ZNO
		Call 枠範囲取得(wk(oix).ZNO, 0, s2, s3)
		
		Dim Tmpd(), Tmpd2 As String
		ReDim Tmpd(wk(oix).cnt)
		' Tmpd(k) holds "frame,no,slot" for final slot k, built from the preliminary frames
		' s2..s3.
		Call 特殊ケースNO対応表(Fx, Fx2, s2, s3, Tmpd)
		
		Dim vtmp() As String
		Dim s4 As Short
		Dim nn As Boolean
		For m = 1 To wk(oix).Fight
			n = m + ii
			
			s4 = 0
			For k = 1 To wk(oix).cnt
				se2 = Lx(k, m, 3, oix)
				If se2 <> 0 Then
					YYNo = GetFirstNo(Lin1(se2).LNo)
					If YYNo <> 0 Then
						If s4 <> YYNo Then
							Tmpd2 = Tmpd(k)
							If Tmpd2 <> "" Then
								vtmp = Split(Tmpd2, ",")
								g3 = vtmp(0)
								g2 = vtmp(1)
								
								n2 = n2 + 1
								ReDim Preserve YNo(n2)
								' The destination (preliminary frame, no, round) comes before the
								' colon and the source (final, no, round) after it, which is the
								' order RepWFtNoTxt expects. s4 skips consecutive slots that share
								' the same line number.
								YNo(n2) = g3 & "," & g2 & "," & n & ":" & oix & "," & YYNo & "," & m
								s4 = YYNo
							End If
						End If
					End If
				End If
			Next k
		Next m
		
		'文字対応位置の設定
		nn = False
		
		For m = 1 To wk(oix).Fight
			For k = 1 To wk(oix).cnt
				g2 = rtx(k, m, oix)
				If g2 <> 0 Then
					sn1 = Txt1(tx(1, k, oix)).Text
					For g3 = s2 To s3
						For g1 = 1 To wk(g3).cnt
							sn2 = Txt1(tx(1, g1, g3)).Text
							' Results are matched by the text in name column 1, and the first
							' preliminary slot with an equal name wins.
							If sn2 = sn1 Then
								YNo2 = m + ii
								rt(g2).Wx = g3
								rt(g2).No = g1
								rt(g2).Ft = YNo2
								nn = True
								GoTo Bc_EX
							End If
						Next 
					Next 
				End If
Bc_EX: 
			Next 
		Next 
		
		If nn Then
			試合結果インデックス()
		End If
		
		'----------------------------------------
		
		If n2 > 0 Then
			Call Lin_index()
			Call RepWFtNoTxt(admin.Tcnt(3), Txt3, n2, YNo)
			Call RepWFtNoTxt(admin.Tcnt(4), Txt4, n2, YNo)
			Call RepWFtNoTxt(admin.Tcnt(7), Txt7, n2, YNo)
			For i = 1 To admin.wkcnt
				If wk(i).ZNO = Wx And wk(i).kind = 0 Then
					For j = 1 To wk(i).Fight
						Form8.得点罫線更新(i, j, True)
					Next 
					tmpwk = wk(i)
					tmpMSz = MSz(i)
					座標更新(i)
				End If
			Next 
		End If
		
	End Sub
	
	''' <summary>
	''' Returns the first line number of slot NN1 in round Ft1 + 1, falling back to round Ft1. It
	''' returns 1 when the next round lies beyond Lx or neither line exists.
	''' </summary>
	Private Function GetNo(ByVal xx As Short, ByVal NN1 As Short, ByVal Ft1 As Short) As Short
		Dim se1, se2 As Short
		On Error Resume Next
		
		GetNo = 1
		If UBound(Lx, 2) >= Ft1 + 1 Then
			se2 = Lx(NN1, Ft1 + 1, 3, xx)
		Else
			GetNo = 1
			Exit Function
		End If
		If se2 = 0 Then
			se2 = Lx(NN1, Ft1, 3, xx)
			If se2 = 0 Then
				GetNo = 1
				Exit Function
			End If
		End If
		If se2 <> 0 Then
			GetNo = GetFirstNo(Lin1(se2).LNo) '１つしかないはず
		End If
	End Function
	
	Private Sub 枠範囲取得(ByVal Zno As Short, ByVal kind As Short, ByRef sx As Short, ByRef ex As Short)
		Dim i, x As Short
		
		' sx and ex are the lowest and highest matching indices, or 0 when none match; the indices
		' between them are not checked.
		sx = 0
		ex = 0
		For i = 1 To admin.wkcnt
			If Zno = wk(i).ZNO And wk(i).kind = kind And wk(i).Visible <> "2" Then
				If sx = 0 Then sx = i
				ex = i
			End If
		Next 
	End Sub
	
	'ixの属するブロック（同一ZNO・同一kind）の先頭枠sp・最終枠epと枠数　ZNO 0は ix のみ
	Public Function wakucnt(ByVal ix As Short, ByRef sp As Short, ByRef ep As Short, ByVal kind As Short) As Short
		' For example, a group spanning frames 4 to 6 returns 3; ZNO 0, or no match, gives sp = ep
		' = ix and a count of 1.
		On Error Resume Next
		Call 枠範囲取得(wk(ix).ZNO, kind, sp, ep)
		If wk(ix).ZNO = 0 Or sp = 0 Then sp = ix : ep = ix
		wakucnt = ep - sp + 1
	End Function
	
	'ブロック全体か指定枠(ix)のみかを問い、st～edに範囲を返す　ret 2 はキャンセル　1枠のみなら問わない
	Public Sub wakuMsg(ByRef ret As Short, ByRef st As Short, ByRef ed As Short, ByVal msg As String, ByVal flg As Boolean)
		' Delegates to wakuMsg3 with the action text 変更する.
		Call wakuMsg3(ret, st, ed, "変更する")
	End Sub
	
	Public Sub wakuMsg3(ByRef ret As Short, ByRef st As Short, ByRef ed As Short, ByVal action As String)
		On Error Resume Next
		' This uses the shared ix. With only one frame, the method returns without asking, ret is
		' left unchanged, and the range is that single frame.
		If wakucnt(ix, st, ed, wk(ix).kind) = 1 Then Exit Sub
		ret = MsgBox("ブロック内の全枠で" & action & "場合は、(Y)を" & vbLf & "指定枠のみで" & action & "場合は、(N)をクリックして下さい", MsgBoxStyle.YesNoCancel)
		' Yes keeps the whole block range, No narrows the range to ix, and Cancel returns 2 with
		' the block range left in place.
		If ret = MsgBoxResult.No Then st = ix : ed = ix
	End Sub
	
	''' <summary>
	''' Lists "frame,no,slot" for each distinct line number at round Fx in frames sx..ex and copies
	''' the list into vv(1..). When Fx exceeds MaxFt, round MaxFt is read from then on and the list
	''' is thinned by a step of 2 or more.
	''' </summary>
	Private Sub 特殊ケースNO対応表(ByVal Fx As Short, ByVal MaxFt As Short, ByVal sx As Short, ByVal ex As Short, ByRef vv() As String)
		
		'回戦総対応数を請求（基本版)
		Dim Ft1 As Short 'Fx
		Dim k2 As Short 'ブロック
		
		Dim nn1, nn2 As Short
		Dim ky1, ky2, ss, Ft3, s1, d1 As Short
		Dim dt(0) As String
		Dim sx1, tx1 As String
		Dim Cn1, Gn1, Gn2, bc1 As Short
		Ft1 = Fx
		
		nn1 = 0
		For k2 = sx To ex
			tx1 = 0
			For ss = 1 To wk(k2).cnt
				If Ft1 > MaxFt Then
					ky1 = Lx(ss, MaxFt, 3, k2)
					Ft1 = MaxFt
				Else
					ky1 = Lx(ss, Ft1, 3, k2)
				End If
				If ky1 <> 0 Then
					ky2 = GetFirstNo(Lin1(ky1).LNo)
					' Only consecutive duplicates within one frame are skipped.
					sx1 = k2 & "," & ky2 'k2が小さな数 そうしないと置換できないことがある
					If ky2 <> 0 Then
						If tx1 <> sx1 Then
							nn1 = nn1 + 1
							ReDim Preserve dt(nn1)
							dt(nn1) = k2 & "," & ky2 & "," & ss '枠と2->１への送り
							tx1 = sx1
						End If
					End If
				End If
			Next ss
		Next k2
		
		Cn1 = nn1
		If Ft1 < Fx Then
			Gn1 = 2 '上つめ
			Gn2 = Ft1 + 1
			bc1 = Fx
		ElseIf Ft1 = Fx Then
			Gn1 = 1 'ノーマル
			Gn2 = Ft1
			bc1 = Ft1
		End If
		
		For d1 = Gn2 To bc1
			k2 = 0
			If d1 = bc1 Then
				' For example, with Fx one past MaxFt, 8 entries give vv(1..4) = dt(1), dt(3),
				' dt(5) and dt(7); in the normal case vv receives all the entries in order.
				For ss = 1 To Cn1 Step Gn1
					k2 = k2 + 1
					If k2 > UBound(vv) Then ReDim Preserve vv(k2)
					vv(k2) = dt(ss)
				Next 
			End If
			Cn1 = CShort(Cn1 / 2)
			Gn1 = Gn1 * 2
		Next 
	End Sub
	
	'今度は対応して移動
	Public Sub Finalへの対応変換(ByVal bix As Short)
		' Moves the preliminary results of bix's group into the final bix. Names are copied first,
		' slot order is mapped next, then the results are matched by name and the texts are
		' rewritten.
		Dim Fx As Short
		Dim Fx2 As Short
		
		On Error Resume Next
		
		Dim p, i, m, k As Short
		Dim n As Short
		Dim xx As Short
		Dim YNo2 As Short
		Dim WFt As String
		
		Dim YNo(0) As String
		Dim Rcnt As Short
		Dim Ft3 As Short
		Dim s1 As Short
		Dim s2 As Short
		Dim tmp3 As String
		Dim sn1, sn2 As String
		
		Dim pv1, pv2 As Short
		Dim d4 As Short
		Dim dt3() As String
		Dim d2 As String
		Dim tmpd() As String
		
		Dim ywxd As String
		Dim flg As Boolean
		
		If rt Is Nothing Then Exit Sub
		
		'回戦位置取得
		回戦位置取得(wk(bix), Fx, Fx2)
		If Fx = 0 Then Exit Sub
		Ft3 = Fx - 1
		Rcnt = 0
		
		'以下共通処理
		'対応処理（完全な再対応） bixが移動先
		
		Call 枠範囲取得(wk(bix).ZNO, 0, pv1, pv2)
		
		m = 1
		d4 = 0
		
		'再定義（名前）
		For p = pv1 To pv2 '全ての回戦(bix)を対象
			For k = 1 To wk(p).cnt
				xx = rtx(k, m + Ft3, p)
				If xx <> 0 Then 'チェック
					d4 = d4 + 1
					' Slots that have a result in round Fx are copied, in frame order, into final
					' slots 1, 2 and so on, until the final's slot count is reached.
					If d4 > wk(bix).cnt Then GoTo 名前変換終了 'と1ブロック数
					
					RepName(d4, bix, k, p)
				End If
			Next k
		Next p
名前変換終了: 
		
		ReDim dt3(wk(bix).cnt)
		
		Call 特殊ケースNO対応表(Fx, Fx2, pv1, pv2, dt3)
		
		
		For m = 1 To wk(bix).Fight
			
			n = m + Ft3
			ywxd = ""
			
			For k = 1 To wk(bix).cnt
				' The last round of a type "3" final has no further column, so its own column is
				' read.
				If wk(bix).Tnmtype = "3" And m = wk(bix).Fight Then
					YNo2 = Lx(k, m, 3, bix)
				Else
				YNo2 = Lx(k, m + 1, 3, bix)
				End If
				If YNo2 <> 0 Then
					xx = GetFirstNo(Lin1(YNo2).LNo)
					d2 = bix & "," & xx & "," & m
					If d2 <> ywxd Then
						tmp3 = dt3(k)
						If tmp3 <> "" Then
							tmpd = Split(tmp3, ",")
							s1 = tmpd(0)
							s2 = tmpd(1)
							Rcnt = Rcnt + 1
							ReDim Preserve YNo(Rcnt)
							' The destination (final, no, round) comes before the colon and the
							' source (preliminary frame, no, group round) after it.
							YNo(Rcnt) = bix & "," & xx & "," & m & ":" & s1 & "," & s2 & "," & n
						End If
					End If
					ywxd = d2
				End If
			Next k
		Next m
		
		
		Call RemoveResult(CStr(bix))
		
		flg = False
		
		For m = 1 To wk(bix).Fight
			For k = 1 To wk(bix).cnt
				For p = pv1 To pv2
					For i = 1 To wk(p).cnt
						n = m + Ft3
						YNo2 = rtx(i, n, p)
						If YNo2 <> 0 Then
							sn1 = Txt1(tx(1, i, p)).Text '移動先
							sn2 = Txt1(tx(1, k, bix)).Text
							' A preliminary result goes to the final slot whose name column 1 text
							' is equal, and the first match ends the search for that slot.
							If sn1 = sn2 Then
								rt(YNo2).Wx = bix
								rt(YNo2).No = k
								rt(YNo2).Ft = m
								flg = True
								GoTo 変換枠取得01
							End If
						End If
					Next 
				Next 
変換枠取得01: 
			Next 
		Next 
		If flg Then 'Finalの場合　順序反転等あり
			試合結果インデックス()
		End If
				
		'対応処理（完全な再対応）
		
		If Rcnt > 0 Then
			For m = 1 To wk(bix).Fight
				Call Form8.得点罫線更新(bix, m, True)
				Call 勝ち上りチーム処理.勝ち上りチーム名作成(bix, m)
			Next 
			Call RepWFtNoTxt(admin.Tcnt(3), Txt3, Rcnt, YNo)
			Call RepWFtNoTxt(admin.Tcnt(4), Txt4, Rcnt, YNo)
			Call RepWFtNoTxt(admin.Tcnt(7), Txt7, Rcnt, YNo)
			
			tmpwk = wk(bix)
			tmpMSz = MSz(bix)
			Call 座標更新(bix)
		End If
		
	End Sub
	
	
	'Final用Txtの移動
	Public Sub RepName(ByRef n1 As Short, ByRef w1 As Short, ByRef n2 As Short, ByRef w2 As Short)
        ' Copies slot n2 of frame w2 into slot n1 of frame w1, using the same name, check,
        ' affiliation, reg and name-box rules as the per-entry loop of 決勝データセット.
        Dim nxx As String
        Dim nxy As String

        On Error Resume Next
        With Txt1(tx(3, n2, w2))
            nxx = Syozoku_Cut(.Text) '姓
            nxy = Syozoku_Set(.Text) '所属付　姓

            Txt1(tx(1, n1, w1)).Text = IIf(Txt1(tx(1, n2, w2)).Text <> "", Txt1(tx(1, n2, w2)).Text, "") '前取得

            Txt1(tx(2, n1, w1)).Text = Txt1(tx(2, n2, w2)).Text  'チェック状態

            Txt1(tx(3, n1, w1)).Text = IIf(wk(w1).SyozokuVis = "1", nxy, "") '所属付
        End With
        Txt1(tx(4, n1, w1)).Text = Txt1(tx(4, n2, w2)).Text  '所属

        If Txt1(tx(1, n1, w1)).regp = 0 Then
            admin.regcnt = admin.regcnt + 1
            ReDim Preserve reg(admin.regcnt)
            Txt1(tx(1, n1, w1)).regp = admin.regcnt
        End If
        reg(Txt1(tx(1, n1, w1)).regp).Name = reg(Txt1(tx(1, n2, w2)).regp).Name
        Lin3(tx(5, n1, w1)).Visible = IIf(wk(w1).NameBoxPrv = 1, IIf(Txt1(tx(2, n1, w1)).Text = "", "0", "1"), "0")

		
	End Sub
	
	'この処理はFinal用
	Public Sub RepWFtNoTxt(ByRef tcnt As Short, ByRef txt() As txdt, ByRef cnt As Short, ByRef WFNO() As String)
		
		Dim g1, g2 As Short
		Dim pv1() As String
		Dim yv1() As String
		Dim ywv() As String
		Dim xx1, xx2, ss2 As Short
		Dim dd1, dd2, dd3 As Short
		On Error Resume Next
		If cnt = 0 Or tcnt = 0 Then Exit Sub
		
		For g1 = 1 To cnt
			pv1 = Split(WFNO(g1), ":")
			' With a limit of 3, the third field keeps any further commas. Entries are applied in
			' order, so a text rewritten by one entry can match a later entry's source triple.
			ywv = Split(pv1(0), ",", 3, CompareMethod.Text)
			yv1 = Split(pv1(1), ",", 3, CompareMethod.Text)
			xx1 = (ywv(0))
			ss2 = (ywv(1))
			dd1 = (ywv(2))
			xx2 = (yv1(0))
			dd2 = (yv1(1))
			dd3 = (yv1(2))
			'対応処理（完全な再対応）
			For g2 = 1 To tcnt
				If txt(g2).Wx = xx2 And txt(g2).No = dd2 And txt(g2).Ft = dd3 Then
					txt(g2).Wx = xx1
					txt(g2).Ft = dd1
					txt(g2).No = ss2
					
					txt(g2).Page = wk(xx1).Page
					' SNo gets the slot number only in the last round of a type "3" frame, and 0
					' otherwise.
					txt(g2).SNo = IIf(wk(xx1).Tnmtype = "3" And wk(xx1).Fight = txt(g2).Ft, ss2, 0)
					
					txt(g2).hand = ""
				End If
			Next 
		Next 
	End Sub
	
	''' <summary>
	''' For line columns 1 and 2, the source line of each mapping takes the destination frame, no
	''' and fight. It also takes winner and position data from any line already at the destination,
	''' and Lin_index is rebuilt at the end.
	''' </summary>
	Public Sub RepWFNoLin(ByRef Lin() As lndt, ByRef cnt As Short, ByRef WFNO() As String)
		
		Dim xx1, xx2 As Short
		Dim g1, g2 As Short
		Dim pv1() As String
		Dim yv1() As String
		Dim ywv() As String
		Dim w, w2, f, se1, se2 As Short
		On Error Resume Next
		For g1 = 1 To cnt
			pv1 = Split(WFNO(g1), ":")
			ywv = Split(pv1(0), ",", 3, CompareMethod.Text)
			yv1 = Split(pv1(1), ",", 3, CompareMethod.Text)
			
			For g2 = 1 To 2
				se2 = Lx(yv1(1), yv1(2), g2, yv1(0))
				se1 = Lx(ywv(1), ywv(2), g2, ywv(0))
				If se2 <> 0 Then
					Lin(se2).Wx = ywv(0)
					Lin(se2).No = ywv(1)
					Lin(se2).Ft = ywv(2)
					If se1 <> 0 Then
						Lin(se2).VicterL = Lin(se1).VicterL
						Lin(se2).LineP = Lin(se1).LineP
						If Lin(se1).VNo <> 0 Then
							Lin(se2).VNo = Lin(se2).No
						End If
					End If
				End If
			Next 
		Next 
		Call Lin_index()
	End Sub
	'自動化
	'決勝タイトル作成
	Private Sub 決勝タイトル描画(ByRef bix As Short, ByVal obj As Graphics)
		Dim i, k As Short
		Dim Fontp1 As Font
		Dim sf As New StringFormat
		
		On Error Resume Next
		
		k = 0
		'既存タイトル取得
		For i = 1 To admin.Tcnt(6)
			' A title whose SNo matches the group and whose frame is a final is reused; otherwise
			' a new Txt6 entry is appended.
			If Txt6(i).Visible <> "2" And Txt6(i).SNo = wk(bix).ZNO Then  '１ページに複数でることもある for i
				If wk(Txt6(i).Wx).kind = 1 Then
					k = i
					Exit For
				End If
			End If
		Next 
		
		If k = 0 Then
			admin.Tcnt(6) = admin.Tcnt(6) + 1
			k = admin.Tcnt(6)
			ReDim Preserve Txt6(k)
			Txt6(k).id = k
		End If
		
		
		'初期設定
		Txt6(k).Visible = "0"
		Txt6(k).kind = "CT"
		Txt6(k).VH = "H"
		Txt6(k).Wx = bix
		Txt6(k).Page = wk(bix).Page
		' For example, 2 slots give 決勝戦 and 8 slots give ベスト8.
		Txt6(k).Text = IIf(wk(bix).cnt = 2, "決勝戦", "ベスト" & wk(bix).cnt)
		Txt6(k).Fontp = admin.Fontx(2)
		Txt6(k).SNo = wk(bix).ZNO
		
		Call Bs_To_Obj(BFont(admin.Fontx(2)), Fontp1, 1)
		Txt6(k).Width = Size_Width(gobj, Txt6(k).Text, Fontp1, sf)
		Txt6(k).Height = Size_Height(gobj, Txt6(k).Text, Fontp1, sf)
		Txt6(k).Left_X = wk(bix).Left_X
		' The title is measured in font admin.Fontx(2) and placed at the frame's left edge,
		' directly above its top.
		Txt6(k).Top = wk(bix).Top - Txt6(k).Height
		Txt6(k).pos = "1"
		sf.Dispose()
		Fontp1.Dispose()
		
	End Sub
	
	'****************************************
	'試合結果の並べ替え（枠・回戦・No順）
	'****************************************
	Public Sub 試合結果ソート()
		Dim s1, s2 As String
		Dim rtmp As rtdt
		Dim i, j As Short
		
		On Error Resume Next
		For i = 1 To admin.rcnt - 1
			For j = i + 1 To admin.rcnt
				' The key joins Wx, Ft, PNo and No zero-padded to 4, 2, 4 and 5 digits; for
				' example, Wx 3, Ft 1, PNo 0 and No 12 give 000301000000012. The string order
				' matches the numeric order only while each value fits its width.
				s1 = Format(rt(i).Wx, "0000") & Format(rt(i).Ft, "00") & Format(rt(i).PNo, "0000") & Format(rt(i).No, "00000")
				s2 = Format(rt(j).Wx, "0000") & Format(rt(j).Ft, "00") & Format(rt(j).PNo, "0000") & Format(rt(j).No, "00000")
				If s1 > s2 Then
					rtmp = rt(i)
					rt(i) = rt(j)
					rt(j) = rtmp
				End If
			Next 
		Next 
	End Sub
	
	'****************************************
	'決勝戦の所属を表示メニュー　Enabled
	'****************************************
	Public Sub 決勝EnabledSet(ByVal ZNO As Short)
		Dim i As Short
		
		On Error Resume Next
		
		' The menu is enabled if any visible frame is in the group, and its check follows the
		' first visible final's affiliation setting.
		Form1.決勝戦の所属を表示.Enabled = False
		
		For i = 1 To admin.wkcnt
			If wk(i).Visible = "0" And wk(i).ZNO = ZNO Then
				Form1.決勝戦の所属を表示.Enabled = True
				If wk(i).kind = 1 Then
					Form1.決勝戦の所属を表示.Checked = IIf(wk(i).SyozokuVis = "1", True, False)
					Exit For
				End If
			End If
		Next 
	End Sub
	
	
	'最終進出枠番号の一覧
	Public Function FKSQL(ByVal ZNO As Short) As String
		Dim i As Short
		
		On Error Resume Next
		' For example, finals at 7 and 9 give "7,9"; frames with ZNO 0 or no entries are never
		' listed.
		FKSQL = ""
		For i = 1 To admin.wkcnt
			If wk(i).ZNO <> 0 And wk(i).cnt <> 0 Then
				If wk(i).ZNO = ZNO Then
					If wk(i).kind <> 0 Then
						If FKSQL <> "" Then
							FKSQL = FKSQL & ","
						End If
						FKSQL = FKSQL & i
					End If
				End If
			End If
		Next i
	End Function

	'+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
	'同一最終進出の取得					bix
	Public Function 枠番号取得(ByVal ix As Short, ByVal kind As Short) As Short
		Dim i As Short
		Dim myZNO As Short
		
		On Error Resume Next
		' Kind 99 matches any kind above 1. Only frames with Visible "0" or "1" and at least one
		' entry count, and 0 means none was found.
		myZNO = wk(ix).ZNO
		For i = 1 To admin.wkcnt
			If ((kind <> 99 And wk(i).kind = kind) Or (kind = 99 And wk(i).kind > 1)) And (wk(i).Visible = "0" Or wk(i).Visible = "1") And wk(i).ZNO = myZNO And wk(i).cnt > 0 Then
				枠番号取得 = i
				Exit For
			End If
		Next 
	End Function
	''' <summary>
	''' Sums the slot counts of the group's frames of the given kind, with 99 meaning any kind above
	''' 1; frames that are Visible 2 are excluded.
	''' </summary>
	Public Function Allcnt(ByVal ix As Short, ByVal kind As Short) As Short
		Dim i As Short
		Dim ZNO As String
		
		On Error Resume Next
		Allcnt = 0
		ZNO = wk(ix).ZNO
		For i = 1 To admin.wkcnt
			If ((kind <> 99 And wk(i).kind = kind) Or (kind = 99 And wk(i).kind > 1)) And wk(i).Visible <> 2 And wk(i).ZNO = ZNO Then
				Allcnt = Allcnt + wk(i).cnt
			End If
		Next 
	End Function
	'全項目の、ページ数を返す
	Public Function Allpgcnt(ByVal ix As Short) As Short
		' For example, preliminary frames on pages 2 to 4 give 3; with no such frame the result
		' stays 0.
		Dim i, KSPg, ZNO, MAXPg As Short
		
		On Error Resume Next
		Allpgcnt = 0
		ZNO = wk(ix).ZNO
		KSPg = 9999
		MAXPg = 0
		For i = 1 To admin.wkcnt
			If wk(i).kind = 0 And wk(i).Visible <> "2" And wk(i).ZNO = ZNO And wk(i).cnt <> 0 Then
				If wk(i).Page > MAXPg Then MAXPg = wk(i).Page
				If wk(i).Page < KSPg Then KSPg = wk(i).Page
			End If
		Next 
		If KSPg <> 9999 Then Allpgcnt = (MAXPg - KSPg) + 1
	End Function
	
	''' <summary>
	''' Returns the highest page among frames that are not Visible "2", or 0 when there are none.
	''' </summary>
	Public Function Maxpg() As Short
		Dim i As Short
		
		On Error Resume Next
		Maxpg = 0
		
		For i = 1 To admin.wkcnt
			If wk(i).Visible <> "2" Then
				
				If wk(i).Page > Maxpg Then Maxpg = wk(i).Page
			End If
		Next 
	End Function
End Module
