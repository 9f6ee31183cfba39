''' <summary>
''' Adds a frame of kind tp to the wk table, sizes and lays it out, fills its entry slots from
''' rounds of other frames that share its ZNO, and places a title text above it. 決定戦追加 removes any
''' older frame of the same kind and ZNO, creates the new one and hands it to 決定戦描画, which runs the
''' layout, line and name steps in a fixed order before 決定戦出場者セット collects entrants. Collection
''' tries rounds from the highest Fight downwards: 敗者取得 appends entries to the shared XNo table and
''' 決定戦名前セット copies them into the frame's Txt1 slots. The rtx index built by Txt_idx must be current
''' before 敗者取得 reads it. 決定戦更新 reruns collection for every frame of kind above 1 in a ZNO.
''' </summary>
Module Module23
    ''' <summary>
    ''' Shared work table of collected entries: column 0 holds "1" for an entry copied from a source
    ''' frame or "2" for a text label, and column 1 holds "frame,VNo" or the label.
    ''' </summary>
    Private XNo(,) As String = New String(0, 0) {}

    '###159
    Public Sub 決定戦追加(ByRef sp As Short, ByRef tp As Short)

        ' Errors are resumed throughout; a zero sp gives no frame to take ZNO from, so nothing is
        ' added.
        On Error Resume Next
        If sp = 0 Then Exit Sub
        Dim i As Short, wix As Short
        Dim ZNO As Short = wk(sp).ZNO
        ' The count is taken before the loop because RemoveWaku can lower admin.wkcnt; the check
        ' at the loop top stops once i passes the shrunken count.
        Dim wcnt As Short = admin.wkcnt

        '同じデータがあったら削除
        For i = 1 To wcnt
            If i > admin.wkcnt Then Exit For
            If wk(i).kind = tp And wk(i).ZNO = ZNO Then
                RemoveWaku(i, 0, "")
            End If
        Next

        枠追加(NowPage, wix)

        ' The new frame takes ZNO from frame sp and is a one-page, one-pair, one-block frame at
        ' the act position; Tnmtype "2" makes 決定戦描画 set lcnt to Fight + 1 and selects the non-"1"
        ' sizes.
        wk(wix).ZNO = ZNO
        wk(wix).kind = tp
        wk(wix).Page = NowPage
        wk(wix).best = 0
        wk(wix).AllPg = 1
        wk(wix).Tnmtype = "2"
        wk(wix).Paircnt = 1
        wk(wix).Blockcnt = 1
        wk(wix).kind = tp
        wk(wix).Top = act.y
        wk(wix).Left_X = act.x
        ix = wix
        決定戦描画(wix, tp)
        ' Indexes are rebuilt after drawing because 決定戦描画 added and erased text and line entries.
        Txt_index()
        Lin_index()
    End Sub

    ''' <summary>
    ''' Example: tp 5 gives cnt 4 and Fight 2 from Ft_ecnt_get, so with Tnmtype "2" lcnt becomes 3.
    ''' </summary>
    Sub 決定戦描画(ByRef bix As Short, ByVal tp As Short)
        Dim wkx As New wkdt
        On Error Resume Next
        Dim Ecnt As Short, Ft As Short
        Call Ft_ecnt_get(tp, Ecnt, Ft)
        Dim bmp As System.Drawing.Bitmap
        ' The bitmap only supplies the Graphics handed to 決定戦タイトル追加; both are disposed before
        ' leaving.
        bmp = New System.Drawing.Bitmap(Form1.用紙.Width, Form1.用紙.Height)
        Dim obj As Graphics = Graphics.FromImage(bmp)
        wk(bix).cnt = Ecnt
        wk(bix).Fight = Ft
        wk(bix).lcnt = IIf(wk(bix).Tnmtype = "3", wk(bix).Fight, wk(bix).Fight + 1)
        wk(bix).Width = 決定戦幅取得(bix)
        wk(bix).Height = 決定戦高さ取得(bix)
        wk(bix).MaxFt = MaxFtGet(wk(bix).cnt, wk(bix).Paircnt, wk(bix).AllPg)
        wk(bix).Visible = "0"
        ' wEt and wblk are shared work arrays emptied before GyosuAutoSet runs for this frame.
        ReDim wEt(0)
        ReDim wblk(0, 0, 0)
        Call GyosuAutoSet(wk(bix), bix, bix, bix, 1)
        Call 名前領域初期化(wk(bix).cnt)
        ' Name data is erased before 名前座標新規 rebuilds it, and lines are erased and indexes rebuilt
        ' before 罫線自動描画, so the entrant step writes into fresh slots.
        Erase_dt("N", bix)
        Call 名前座標新規(bix, bix, bix, wk(bix).kind)
        Erase_dt("L,BV,TV,TP,TD", bix)
        Call Txt_index()
        Call Lin_index()
        Call 罫線自動描画(bix, bix, False)
        Call 決定戦出場者セット(bix)
        Call 決定戦タイトル追加(bix, obj)
        obj.Dispose()
        bmp.Dispose()
        ' Any error left from the resumed steps is cleared so it doesn't reach the caller.
        If Err.Number <> 0 Then
            Err.Clear()
        End If
    End Sub

    '###193
    Function 決定戦幅取得(ByRef ix As Short) As Single
        ' Tnmtype "1" uses the caps 1300, 2400 and 4000 that 決定戦高さ取得 uses for other types, so the
        ' two swap axes; w adds 1000 only on the non-"1" path. Example: Tnmtype "2", kind 5,
        ' 余白枠.Width 3000, SyozokuVis "1" gives 2500 + 1000 = 3500.
        Dim w As Single, width As Single
        On Error Resume Next
        w = IIf(wk(ix).SyozokuVis = "1", 1000, 0)

        If wk(ix).Tnmtype = "1" Then
            Select Case wk(ix).kind
                Case 3, 7
                    Return IIf(余白枠.Width < 1300, 余白枠.Width, 1300)
                Case 5
                    Return IIf(余白枠.Width < 2400, 余白枠.Width, 2400)
                ' Kinds 4 and 6, and any unlisted kind, reach no Return, so the function yields 0.
                Case 4, 6
                Case 12
                    Return IIf(余白枠.Width < 4000, 余白枠.Width, 4000)
            End Select
        Else
            Select Case wk(ix).kind
                Case 3, 7, 12
                    Return IIf(余白枠.Width < 2100, 余白枠.Width, 2100) + w
                Case 4
                Case 5
                    Return IIf(余白枠.Width < 2500, 余白枠.Width, 2500) + w
                Case 6
                Case Else
            End Select
        End If


    End Function

    ''' <summary>
    ''' Mirror of 決定戦幅取得. Example: Tnmtype "2", kind 12, 余白枠.Height 3500 gives 3500, being under the
    ''' 4000 cap.
    ''' </summary>
    Function 決定戦高さ取得(ByRef ix As Short) As Single
        On Error Resume Next
        Dim w As Single, height As Single
        w = IIf(wk(ix).SyozokuVis = "1", 1000, 0)

        If wk(ix).Tnmtype = "1" Then
            Select Case wk(ix).kind
                Case 3, 7, 12
                    Return IIf(余白枠.Height < 2100, 余白枠.Height, 2100) + w
                Case 4
                Case 5
                    Return IIf(余白枠.Height < 2500, 余白枠.Height, 2500) + w
                ' Kinds 4 and 6 and unlisted kinds return 0.
                Case 6
                Case Else
            End Select
        Else
            Select Case wk(ix).kind
                Case 3, 7
                    Return IIf(余白枠.Height < 1300, 余白枠.Height, 1300)
                Case 4
                Case 5
                    Return IIf(余白枠.Height < 2400, 余白枠.Height, 2400)
                Case 6
                Case 12
                    Return IIf(余白枠.Height < 4000, 余白枠.Height, 4000)
            End Select
        End If
    End Function

    ''' <summary>
    ''' Takes the highest round that yields at least allcnt distinct lines; if none qualifies, Cnt
    ''' stays 0 and coordinates are left as they were.
    ''' </summary>
    Sub 決定戦出場者セット(ByRef bix As Short)
        ''bix = 2 3 5 7枠index　順位=3,桝目の数　=2  
        '1ブロック 3位or5位の時　残りｎブロック数が必要なブロック数をオーバー
        'もしくは　スペックタイトルの枠数をオーバーした場合　　順位=1,ブロック数　=1
        'とする

        ' 3,5,7位の決定戦での出場者セット
        On Error Resume Next
        Dim bid As Short, Ft As Short, ix As Short, tpe As Short, ix1 As Short, c As Short, cc As Short
        Dim bs As Short, bse As Short, baseid As String = ""
        If bix = 0 Then Exit Sub
        Dim allcnt As Short, wcnt As Short, sw As Boolean
        Dim zno As Short, cc1 As Short, Ecnt As Short, base As Single
        Dim c1 As Short, saigono As Short, Cnt As Short, cnt1 As Short
        zno = wk(bix).ZNO

        ' baseid "0" draws from kind 0 or kind 1 frames of the same ZNO, "5" from the kind 5
        ' frame; allcnt is the needed count, 4, 8 or 16.
        Call 決定戦情報セット(wk(bix).kind, baseid, allcnt)
        ''allcnt= 決定戦基本人数 決定戦人数セット
        Call Txt_idx(admin.Tcnt(3), Txt3, "TO")
        If baseid = "0" Then
            c1 = 1
            base = 0
            cnt1 = 0
            ' base sums Paircnt * Blockcnt for Tnmtype "3" kind 0 frames and 2 for other kind 0
            ' frames; cnt1 becomes their largest Fight.
            For ix = 1 To admin.wkcnt
                If wk(ix).Visible <> "2" And wk(ix).ZNO = zno Then
                    If wk(ix).kind = 0 Then
                        If wk(ix).Tnmtype = "3" Then
                            base = base + (wk(ix).Paircnt * wk(ix).Blockcnt)
                        Else
                            base = base + 2
                        End If
                        If cnt1 < wk(ix).Fight Then cnt1 = wk(ix).Fight
                    End If
                End If
            Next
            ' Example: tp 3 needs 4; three kind 0 frames of Tnmtype "2" give base 6, so the first
            ' kind 1 frame is scanned, while two such frames give 4 and the kind 0 frames are
            ' scanned together.
            If base > allcnt Then
                Cnt = 0
                For ix = 1 To admin.wkcnt
                    If wk(ix).Visible <> "2" And wk(ix).ZNO = zno Then
                        If wk(ix).kind = 1 Then
                            bid = ix
                            Exit For
                        End If
                    End If
                Next

                'ふってかなり人数の多いのから順番にセット
                For Ft = wk(bid).Fight To 1 Step -1
                    cc = 0
                    cc1 = 0
                    ' XNo is emptied for each round tried, so only the qualifying round's entries
                    ' reach 決定戦名前セット.
                    ReDim XNo(allcnt, 1)
                    Call 敗者取得(bix, bid, Ft, cc, cc1)

                    If cc >= allcnt Then
                        Cnt = Ft
                        Call 決定戦名前セット(cc1, bix)
                        Exit For
                    End If
                Next

            Else
                'ブロック数みて判断
                Cnt = 0
                c1 = 1
                ' Each round sums entries across all kind 0 frames, so cc and cc1 keep counting
                ' from frame to frame.
                For Ft = cnt1 To 1 Step -1
                    c1 = 1
                    cc = 0
                    cc1 = 0
                    ReDim XNo(allcnt, 1)
                    For ix = 1 To admin.wkcnt
                        If wk(ix).Visible <> "2" And wk(ix).ZNO = zno Then
                            If wk(ix).kind = 0 Then
                                Call 敗者取得(bix, ix, Ft, cc, cc1)
                            End If
                        End If
                    Next
                    If cc >= allcnt Then
                        Cnt = Ft
                        Call 決定戦名前セット(cc1, bix)
                        Exit For
                    End If
                Next
            End If
        Else
            ''ブロック中の
            Cnt = 0
            For ix = 1 To admin.wkcnt
                ' Only the first matching frame is scanned; the outer Exit For leaves after it
                ' whether or not a round qualified.
                If wk(ix).Visible <> "2" And wk(ix).ZNO = zno And wk(ix).kind = baseid Then
                    For Ft = wk(ix).Fight To 1 Step -1
                        cc = 0
                        cc1 = 0
                        ReDim XNo(allcnt, 1)
                        Call 敗者取得(bix, ix, Ft, cc, cc1)
                        If cc >= allcnt Then
                            Cnt = Ft
                            Call 決定戦名前セット(cc1, bix)
                            Exit For
                        End If
                    Next
                    Exit For
                End If
            Next
        End If

        If Cnt = 0 Then Exit Sub
        ' The frame and its MSz are copied to tmpwk and tmpMSz before 座標更新 runs.
        tmpwk = wk(bix)
        tmpMSz = MSz(bix)
        Call 座標更新(bix)

    End Sub

    ''' <summary>
    ''' Each distinct nonzero line Lx(i, Ft, 1, ix) raises cc, and qualifying entries are appended
    ''' to XNo at cc1; cs stops a line shared by several entries from being counted twice.
    ''' </summary>
    Private Sub 敗者取得(ByRef bix As Object, ByRef ix As Short, ByRef Ft As Short, ByRef cc As Short, ByRef cc1 As Short)
        On Error Resume Next
        Dim i As Short, c As Short, k As Short, sw As Boolean
        Dim VNo As Integer, Lno As Integer, p As Integer, L1No As Integer, bf As Integer
        Dim cs() As Boolean, tx() As String, LNo1 As String, tno As Short, x As Short
        Dim s As Short, w As Boolean, c11 As Short, txt As String, csw As Boolean
        Dim Ecnt As Short = wk(ix).cnt
        ReDim cs(admin.lcnt(1))
        Dim pix As Short

        For i = 1 To Ecnt
            VNo = Lx(i, Ft, 1, ix)
            If VNo = 0 Then Continue For ''敗者なし　表示なし(Noの消去) 外枠ブロックの時のｺｰﾄﾞ(Warpライン)
            If cs(VNo) = True Then Continue For
            cs(VNo) = True
            cc = cc + 1
            '*****現在-1→水平線、垂直線  Lx(i, Ft, 2, ix) への名前埋める
            w = False
            LNo1 = ""
            ' On the last round of a Tnmtype "3" frame the following line list comes from the Lin2
            ' entry of this frame matched to i; otherwise from the line at round Ft + 1.
            If wk(ix).Tnmtype = "3" And Ft = wk(ix).Fight Then
                '敗者が次の試合に勝った時　
                For k = 1 To admin.lcnt(2)
                    If Lin2(k).Wx <> ix Then Continue For
                    If InStr1(Lin2(k).LNo, i) = True Then
                        LNo1 = Lin2(k).LNo
                        Exit For
                    End If
                Next
            Else
                L1No = Lx(i, Ft + 1, 1, ix)
                If L1No <> 0 Then
                    LNo1 = Lin1(L1No).LNo  ''次の試合のLines_No
                End If
            End If
            ' LNo1 is a comma list of entry numbers; w becomes True when any of their lines at
            ' this round has VicterL "1".
            If LNo1 <> "" Then
                tx = Split(LNo1, ",")
                For p = LBound(tx) To UBound(tx)
                    If tx(p) <> "" Then
                        If wk(ix).Tnmtype = "3" And Ft = wk(ix).Fight Then
                            Lno = Lx(CInt(tx(p)), Ft, 1, ix)
                        Else
                            Lno = Lx(CInt(tx(p)), Ft, 2, ix)
                        End If
                        If Lno <> 0 Then
                            If Lin1(Lno).VicterL = "1" Then
                                w = True
                                Exit For
                            End If
                        End If
                    End If
                Next
            End If
            ' With a marked line found, entry i is added as type "1" only when its own line has
            ' VicterL "0", storing the frame and Lin1(VNo).VNo.
            If w = True Then
                If wk(ix).Tnmtype = "3" And Ft = wk(ix).Fight Then
                    bf = Lx(i, Ft, 1, ix)
                Else
                    bf = Lx(i, Ft, 2, ix)
                End If
                If bf <> 0 Then
                    If Lin1(bf).VicterL = "0" Then
                        cc1 = cc1 + 1
                        XNo(cc1, 0) = "1"  ''決定戦参加者
                        XNo(cc1, 1) = ix & "," & Lin1(VNo).VNo
                    End If
                End If
            Else
                ' With no marked line, a type "2" label is added when entry i's line and the
                ' following line share their first number and rtx holds a Txt3 entry for it at
                ' this round.
                If GetFirstNo(Lin1(VNo).LNo) = GetFirstNo(If(wk(ix).Tnmtype = "3" And Ft = wk(ix).Fight, LNo1, Lin1(L1No).LNo)) Then
                    tno = rtx(Ft, GetFirstNo(Lin1(VNo).LNo), ix)
                    If tno <> 0 Then
                        cc1 = cc1 + 1
                        XNo(cc1, 0) = "2"
                        XNo(cc1, 1) = 試合番号先頭(Txt3(tno)) & "の敗者"
                    End If
                End If
            End If
        Next
        cs = Nothing
    End Sub

    ''' <summary>
    ''' Example: "A B" with RL "L" on a frame not of Tnmtype "1" gives "B"; text with a line feed
    ''' gives its first line.
    ''' </summary>
    Private Function 試合番号先頭(ByRef txt As txdt) As String
        On Error Resume Next
        Dim strary() As String
        If InStr(txt.Text, vbLf) > 0 Then
            strary = Split(txt.Text, vbLf)
            試合番号先頭 = strary(0)
        Else
            strary = Split(txt.Text)
            If wk(txt.Wx).Tnmtype = "1" Then
                試合番号先頭 = strary(LBound(strary))
            Else
                If txt.RL = "L" Then
                    試合番号先頭 = strary(UBound(strary))
                Else
                    試合番号先頭 = strary(LBound(strary))
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Reuses the Txt6 entry whose SNo and Wx match this frame, or appends one, so repeated calls
    ''' keep a single title per frame.
    ''' </summary>
    Private Sub 決定戦タイトル追加(ByRef ix As Short, ByRef obj As Graphics)
        On Error Resume Next
        If wk(ix).cnt = 0 Then Exit Sub
        Dim i As Short, cnt As Short, fnt As Font
        Dim sf As New StringFormat()
        cnt = 0
        For i = 1 To admin.Tcnt(6)
            If Txt6(i).SNo = wk(ix).kind And Txt6(i).Wx = ix Then
                cnt = i
                Exit For
            End If
        Next
        If cnt = 0 Then
            admin.Tcnt(6) = admin.Tcnt(6) + 1
            cnt = admin.Tcnt(6)
            ReDim Preserve Txt6(cnt)
            Txt6(cnt).id = cnt
        End If
        Txt6(cnt).Visible = "0"
        Txt6(cnt).kind = "CT"
        Txt6(cnt).VH = "H"
        Txt6(cnt).Wx = ix
        Txt6(cnt).Page = wk(ix).Page
        Txt6(cnt).Text = Form1.決定戦(決定戦配列(wk(ix).kind)).Text  '決定戦
        Txt6(cnt).Fontp = admin.Fontx(2)

        Txt6(cnt).SNo = wk(ix).kind
        ModuleB.Bs_To_Obj(BFont(admin.Fontx(2)), fnt, 1)
        Txt6(cnt).Width = Size_Width(gobj, Txt6(cnt).Text, fnt, sf)
        Txt6(cnt).Height = Size_Height(gobj, Txt6(cnt).Text, fnt, sf)
        Txt6(cnt).Left_X = wk(ix).Left_X
        ' The title sits directly above the frame: its top is the frame top minus the measured
        ' height.
        Txt6(cnt).Top = wk(ix).Top - Txt6(cnt).Height
        sf.Dispose()
        fnt.Dispose()

    End Sub

    ''' <summary>
    ''' Linear search of keteisens; returns the position of the first match, or 0 when Index is
    ''' absent.
    ''' </summary>
    Function 決定戦配列(ByVal Index As Short) As Short
        On Error Resume Next
        決定戦配列 = 0
        Dim xi As Short
        For xi = LBound(keteisens) To UBound(keteisens)
            If Index = keteisens(xi) Then
                決定戦配列 = xi
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Kind 0 and 1 frames are sources, so only frames of kind above 1 in ix's ZNO are refilled.
    ''' </summary>
    Sub 決定戦更新(ByRef ix As Short)
        On Error Resume Next
        Dim i As Short, zno As Short
        zno = wk(ix).ZNO
        For i = 1 To admin.wkcnt
            If wk(i).kind > 1 And wk(i).Visible <> "2" And wk(i).ZNO = zno Then
                Call 決定戦出場者セット(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Type "1" entries copy the source slot's four Txt1 texts, clearing slot 1 when slot 2 is
    ''' empty and filling slot 3 only when SyozokuVis is "1"; type "2" entries put the slot number
    ''' and label in slots 1 and 2.
    ''' </summary>
    Private Sub 決定戦名前セット(ByRef cc1 As Short, ByRef bix As Short)
        On Error Resume Next
        Dim i As Short, bid As Short, c As Short
        Dim parts() As String, repid As Short, eanto As Short, repNo1 As String, repNo2 As String
        For i = 1 To cc1
            If XNo(i, 0) = "1" Then
                parts = Split(XNo(i, 1), ",")
                bid = parts(0)
                eanto = parts(1)
                repNo1 = Syozoku_Cut(Txt1(tx(3, eanto, bid)).Text)
                repNo2 = Syozoku_Set(Txt1(tx(3, eanto, bid)).Text)

                Txt1(tx(1, i, bix)).Text = IIf(Txt1(tx(2, eanto, bid)).Text <> "", Txt1(tx(1, eanto, bid)).Text, "")
                Txt1(tx(2, i, bix)).Text = Txt1(tx(2, eanto, bid)).Text
                Txt1(tx(3, i, bix)).Text = IIf(wk(bix).SyozokuVis = "1", repNo2, "")
                Txt1(tx(4, i, bix)).Text = Txt1(tx(4, eanto, bid)).Text
                ' A slot with no reg entry gets one appended before the name is copied from the
                ' source's reg entry.
                If Txt1(tx(1, i, bix)).regp = 0 Then
                    admin.regcnt = admin.regcnt + 1
                    ReDim Preserve reg(admin.regcnt)
                    Txt1(tx(1, i, bix)).regp = admin.regcnt
                End If
                reg(Txt1(tx(1, i, bix)).regp).Name = reg(Txt1(tx(1, eanto, bid)).regp).Name
                ' The Lin3 box shows only when NameBoxPrv is 1 and slot 2 has text.
                Lin3(tx(5, i, bix)).Visible = IIf(wk(bix).NameBoxPrv = 1, IIf(Txt1(tx(2, i, bix)).Text = "", "0", "1"), "0")
            Else
                Txt1(tx(1, i, bix)).Text = i
                Txt1(tx(2, i, bix)).Text = XNo(i, 1)

                Lin3(tx(5, i, bix)).Visible = IIf(wk(bix).NameBoxPrv = 1, IIf(Txt1(tx(2, i, bix)).Text = "", "0", "1"), "0")

            End If
        Next
    End Sub

    ''' <summary>
    ''' Unlisted kinds leave the caller's ecnt and Ft unchanged.
    ''' </summary>
    Private Sub Ft_ecnt_get(ByVal tp As Short, ByRef ecnt As Short, ByRef Ft As Short)
        On Error Resume Next
        Select Case tp
            Case 3
                ecnt = 2
                Ft = 1
            Case 5
                ecnt = 4
                Ft = 2
            Case 7
                ecnt = 2
                Ft = 1
            Case 12
                ecnt = 8
                Ft = 1
        End Select
    End Sub

    ''' <summary>
    ''' Kinds 4 and 6 and unlisted kinds leave baseid and best unchanged.
    ''' </summary>
    Private Sub 決定戦情報セット(ByRef tp As Short, ByRef baseid As String, ByRef best As Short)
        On Error Resume Next
        ''baseid 元のタイトル　
        '1ブロックのデータの時
        'best 出場者の数(5 or 7位の時 必要人数をセットするためのもの)
        'ミニトーナメントの時の0と出場者の数が違う時は、出場者の数=bestで扱う
        Select Case tp
            Case 3
                baseid = "0"
                best = 4
            Case 5
                baseid = "0"
                best = 8
            Case 7
                baseid = "5"
                best = 4
            Case 12
                baseid = "0"
                best = 16
            Case 4
            Case 6
        End Select
    End Sub
    ''' <summary>
    ''' ReDim zeroes rtx, so a cell without an entry reads 0, which 敗者取得 tests; mint and maxF are
    ''' the largest cnt and Fight over all frames. An empty kind takes every entry, and a later
    ''' entry overwrites an earlier one at the same cell.
    ''' </summary>
    Sub Txt_idx(ByRef cnt As Short, ByRef txt() As txdt, ByRef kind As String)
        On Error Resume Next

        Dim i As Short, mint As Short, maxF As Short, k As Short

        For i = 1 To admin.wkcnt
            If mint < wk(i).cnt Then mint = wk(i).cnt
            If maxF < wk(i).Fight Then maxF = wk(i).Fight
        Next

        ReDim rtx(maxF + 2, mint, admin.wkcnt)
        For i = 1 To cnt
            If kind = "" Or (kind <> "" And kind = txt(i).kind) Then
                rtx(txt(i).Ft, txt(i).No, txt(i).Wx) = i
            End If
        Next
    End Sub
End Module
