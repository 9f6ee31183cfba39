' Builds and repositions bracket line records in Lin1, the winner box in Lin2 and its text in Txt2
' for the sheet selected by ix. Automatic drawing runs おまかせ初期罫線 to create one first-round stub per
' row, then おまかせ連結罫線 round by round, which pairs the open stubs and calls おまかせ閉じ罫線描画 to add the
' joining segments and a next-round stub; ブロック優勝者自動セット then places the winner box through
' VictoryBox, whose text comes from VicterSet, VicPast and VicPastSearch. Manual edits (やぐら閉じ罫線,
' 関連罫線修正, 名前に罫線追加, 横線に罫線追加) either rebuild a join through 特殊閉罫線描画 or stretch one line, then
' refresh Lin_index, the preview and TmpSave. The module-level arrays t, ww and dt and the
' counters Tcnt and c are scratch state handed from a caller to the drawing routine it calls, so
' おまかせ閉じ罫線描画 must run directly after おまかせ連結罫線 has filled t and Tcnt.
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports TnmtPro.exe.Form1
Imports System.Runtime.InteropServices

Module Module5

    ''' <summary>
    ''' Filled by 特殊閉罫線描画 with the round-Ft records of the selected rows, in ascending row order and
    ''' 1-based; c holds how many entries are in use.
    ''' </summary>
    Private dt() As lndt
    Private c, cn As Short 'グループ位点および中心点より下側の位点
    ''' <summary>
    ''' Count of entries in t built by おまかせ連結罫線; おまかせ閉じ罫線描画 reads it to know how many stubs to pair
    ''' and stops when the last one has no partner.
    ''' </summary>
    Private Tcnt As Short 'テーブル配列の大きさ

    ''' <summary>
    ''' Scratch table with two uses: おまかせ初期罫線 indexes it by row and keeps each row's starting length
    ''' in ll, while おまかせ連結罫線 reuses it as a 1-based list of stub end points that おまかせ閉じ罫線描画 pairs
    ''' up.
    ''' </summary>
    Private t() As atdt 'テーブル
    Private Structure atdt
        Dim No As Short
        Dim LNo As String 'ラインの位点
        Dim ll As Short 'ラインバージョン
        Dim Top As Single ' 罫線基点Ｙ座標
        Dim Left_X As Single ' 罫線基点Ｘ座標
        Dim Height As Single ' 罫線高さ。
        Dim Width As Single ' 罫線幅。
        Dim RL As String
        Dim Ft As Short
        Dim Pg As Short
    End Structure
    ''' <summary>
    ''' Per block, maps a line's SNo to the Lin1 index of its stub that ends at the current round,
    ''' so the stubs can be walked in row order regardless of their Lin1 order.
    ''' </summary>
    Private ww() As Integer 'ラインIndex
    Private vcnt As Short 'v歴代優勝者の数
    Private vic() As vcdt
    Private Structure vcdt
        Dim LNo As String
        Dim Left_X As Single
        Dim Height As Single
        Dim Top As Single
        Dim Width As Single
    End Structure
    Private Linf As xlndt

    Private NextFt As nfdt
    Private Structure nfdt
        Dim PNo As Short
        Dim Top As Single
    End Structure

    Private Structure xlndt
        Dim VNo As Short
    End Structure

    ''' <summary>
    ''' Gets the winner-box text in one of two ways: with VNo 0 on a kind-0 sheet it takes the row
    ''' from Module22.枠番号取得 and returns the text of the first visible Txt2 entry on that row at
    ''' round wk(NextNo).Fight; otherwise a past result from VicPast wins, and failing that the text
    ''' is built from the Txt1 entries at tx(3, VNo, ix) and tx(2, VNo, ix). An empty result becomes
    ''' the six full-width-space placeholder that VictoryBox tests for.
    ''' </summary>
    Public Function VicterSet(ByRef VNo As Short, ByVal ix As Short, ByVal Ft As Short, ByRef LNo As String) As String
        On Error Resume Next
        Dim str As String = ""

        If VNo = 0 Then
            If wk(ix).kind = 0 Then
                Dim NextNo As Short = Module22.枠番号取得(ix, 1)
                ' A zero row number means no row was found, so str stays empty and falls through
                ' to the placeholder.
                If NextNo Then
                    Dim a As Short
                    Dim m As Short = admin.Tcnt(2)
                    For a = 1 To m
                        If (Txt2(a).Wx = NextNo And Txt2(a).Ft = wk(NextNo).Fight) Then
                            ' Entries with Visible "2" are skipped here as in the rest of the
                            ' module, so hidden text never becomes the winner text.
                            If Not Txt2(a).Visible = "2" Then
                                str = Txt2(a).Text
                                Return str
                            End If
                        End If
                    Next
                End If
            End If
        Else
            ' A non-empty past result is returned as is; the current Txt1 texts are only used when
            ' VicPastSearch found nothing.
            str = VicPast(VNo, ix, Ft, LNo)
            If str <> "" Then
                Return str
            End If
            Dim T3 As String
            ' Line feeds are replaced by spaces so that the text from multi-line entries fits on
            ' the single line of the box.
            Dim T2 As String = Replace(Txt1(tx(3, VNo, ix)).Text, vbLf, " ")
            T3 = Replace(Txt1(tx(2, VNo, ix)).Text, vbLf, " ")
            If T2 <> "" Then
                ' The tx(3) text is put in front only on kind-0 sheets or when SyozokuVis is "1";
                ' otherwise only the tx(2) text is used, e.g. "A" and "B" give "A B" or just "B".
                If wk(ix).kind = 0 Or (wk(ix).kind <> 0 And wk(ix).SyozokuVis = "1") Then
                    If wk(ix).Tnmtype = "3" Then
                        str = T2 & " " & T3
                    Else
                        str = T2 & " " & T3
                    End If
                Else
                    If wk(ix).Tnmtype = "3" Then
                        str = T3
                    Else
                        str = T3
                    End If

                End If
            Else
                ' With no tx(3) text the tx(2) text alone is used, whatever kind and SyozokuVis
                ' are.
                str = T3
            End If
        End If
        '大会名が入ってなければ
        If str = "" Then
            ' VictoryBox compares against exactly this six-character string to decide whether to
            ' use its sStr instead, so the two places must keep the same value.
            str = "　　　　　　"
        End If

        Return str

    End Function
    ''' <summary>
    ''' Passes straight through to VicPastSearch; the result is returned unchanged and PastLp is set
    ''' as a side effect.
    ''' </summary>
    Public Function VicPast(ByRef VNo As Short, ByRef xx As Short, ByVal Ft As Short, ByRef LNo As String) As String
        On Error Resume Next
        Dim str As String = ""

        str = VicPastSearch(xx, Ft, VNo, LNo)
        If str <> "" Then
        End If
        Return str

    End Function
    ''' <summary>
    ''' Scans OldVic from index 1 for the first record in the same ZNO group whose round and number
    ''' match this cell; it returns that record's Text and stores its Lp in PastLp, or returns ""
    ''' with PastLp 0.
    ''' </summary>
    Private Function VicPastSearch(ByRef xx As Short, ByVal Ft As Short, ByRef VNo As Short, ByRef LNo As String) As String
        On Error Resume Next
        Dim str As String = ""

        ' PastLp is reset first so that callers see 0 both when OldVic is Nothing and when nothing
        ' matches.
        PastLp = 0
        If IsNothing(OldVic) Then
            Return str
        End If

        Dim j As Short, FightP As Short, ftx As Short, vnox As Short
        If wk(xx).kind = 1 Then
            回戦位置取得(wk(xx), FightP, MaxFt)
            ' On kind-1 sheets the round is shifted by the position from 回戦位置取得, e.g. Ft 2 with
            ' FightP 3 gives ftx 4, and the number comes from the Txt1 text at tx(1, VNo, xx).
            ftx = Ft + (FightP - 1)
            ' When that text is not numeric, vnox keeps its default 0 and only records with number
            ' 0 can match.
            If IsNumeric(Txt1(tx(1, VNo, xx)).Text) Then
                vnox = CType(Txt1(tx(1, VNo, xx)).Text, Short)
            End If
        Else
            ftx = Ft
            vnox = VNo
        End If
        Dim zno As Short = wk(xx).ZNO
        For j = 1 To UBound(OldVic)
            ' Kind-0 records are compared by Ft and No, kind-1 records by B_Ft and B_No; both also
            ' need the sheet of OldVic(j).Wx to have this sheet's ZNO.
            If (OldVic(j).kind = 0 And wk(OldVic(j).Wx).ZNO = zno And OldVic(j).Ft = ftx And OldVic(j).No = vnox) Or (OldVic(j).kind = 1 And wk(OldVic(j).Wx).ZNO = zno And OldVic(j).B_Ft = ftx And OldVic(j).B_No = vnox) Then

                str = OldVic(j).Text
                PastLp = OldVic(j).Lp
                Exit For
            End If
        Next

        Return str

    End Function
    ''' <summary>
    ''' Appends one Txt2 text record of kind "TV" and one Lin2 box record of kind "BV" for sheet ix;
    ''' admin.Tcnt(2) and admin.lcnt(2) hold the last used index of each array and are raised by one
    ''' before use. The text is sized from its character count and the box is the text plus an S3
    ''' margin on every side.
    ''' </summary>
    Public Sub VictoryBox(ByRef rdt As lndt, ByRef LNo As String, ByVal ix As Short, ByVal sStr As String, Optional ByVal hand As Short = 0)
        On Error Resume Next
        ' Tnmtype "3" looks up the text at round Ft, every other type at Ft - 1.
        Dim Ft As Short = rdt.Ft
        Dim str As String
        Select Case wk(ix).Tnmtype
            Case "3"
                str = VicterSet(rdt.VNo, ix, Ft, LNo)
            Case Else
                str = VicterSet(rdt.VNo, ix, Ft - 1, LNo)
        End Select

        ' Counts characters, not bytes, so full-width and half-width characters add the same
        ' amount to the box size.
        Dim len As Short = Strings.Len(str)

        admin.Tcnt(2) += 1
        Dim j As Integer = admin.Tcnt(2)
        ReDim Preserve Txt2(j)
        With Txt2(j)
            ' ww of the font entry is used as a percentage: ww 20 gives B_ratio 0.2, so six
            ' characters with MSz(ix).w 10 make a horizontal text 10 * 6 * 1.2 = 72 wide.
            Dim B_ratio As Single = BFont(admin.Fontx(9)).ww / 100
            .id = j
            .kind = "TV"
            .Visible = "0"
            .Page = wk(ix).Page
            .Wx = ix
            .SNo = GetFirstNo(LNo)
            .Pc = rdt.Pc
            .Ft = Ft
            .RL = rdt.RL
            ' Only when VicterSet gave the placeholder is the caller's sStr used, and an empty
            ' sStr keeps the placeholder so the box still has width.
            .Text = IIf(str = "　　　　　　", IIf(sStr = "", "　　　　　　", sStr), str)
            .Fontp = admin.Fontx(9)
            .hand = hand
            Select Case wk(ix).Tnmtype
                Case "1"
                    .kinto = "3"
                    ' Tnmtype "1" lays the text out horizontally, so its width grows with length;
                    ' all other types are vertical and the height grows instead; MSz(ix).Vwid and
                    ' VHei keep the size for later use.
                    .Width = MSz(ix).w * len * (1 + B_ratio)
                    .Height = MSz(ix).h
                    .VH = "H"
                    MSz(ix).Vwid = .Width
                    MSz(ix).VHei = .Height
                Case Else
                    .kinto = "3"
                    .Height = MSz(ix).h * (1 + B_ratio) * len
                    .Width = MSz(ix).w
                    .VH = "V"
                    MSz(ix).Vwid = .Width
                    MSz(ix).VHei = .Height
            End Select
            'テキストオブジェクトの座標計算を先にしなければ罫線追加後に計算が狂う
            テキストサイズ取得(Txt2(j))

        End With

        admin.lcnt(2) += 1
        Dim k As Integer = admin.lcnt(2)
        ReDim Preserve Lin2(k)
        With Lin2(k)
            .id = k
            .kind = "BV"
            ' The box visibility follows wk(ix).VicBoxPrv rather than being forced to "0" like the
            ' text.
            .Visible = wk(ix).VicBoxPrv
            .Page = wk(ix).Page
            .Wx = ix
            .Pc = rdt.Pc
            .No = rdt.No
            .Ft = Ft
            .RL = rdt.RL
            ' When LNo is empty the record's LNo is left unchanged, and SNo is taken from whatever
            ' it holds.
            If LNo <> "" Then
                .LNo = LNo
            End If
            .SNo = GetFirstNo(.LNo)
            .PNo = rdt.PNo
            .LineP = VicterBox.p
            ' With the text 72 wide and S3 of 4 the box becomes 80 wide; the text is then placed
            ' inside it by テキスト位置変更.
            .Width = Txt2(j).Width + S3 * 2
            .Height = Txt2(j).Height + S3 * 2
            テキスト位置変更(Txt2(j), ix)
        End With
        ' Errors skipped by On Error Resume Next are cleared so that a caller testing Err.Number
        ' does not see them.
        If Err.Number Then
            Err.Clear()
        End If


    End Sub
    ''' <summary>
    ''' Joins the two selected final lines in grup: it needs exactly two non-"BV" entries and an
    ''' optional "BV" box, sets the selected "L1" lines to "L3", stretches the previous-round "L2"
    ''' connectors to the middle height, centres an existing box there or creates one, moves both
    ''' lines to that height and finally refreshes the preview and saves.
    ''' </summary>
    Public Sub 優勝者Boxと最終回戦()
        On Error Resume Next
        Dim i As Short, Lx() As Short
        Dim k As Short = 0, top As Single
        Dim VicBoxNo As Short = 0
        ' If the selection holds more than one "BV" entry, the last one is used as the box.
        For i = 1 To CType(gpcnt, Short)
            If grup(i).kind = "BV" Then
                VicBoxNo = grup(i).id
            Else
                k = k + 1
                ReDim Preserve Lx(k)
                Lx(k) = grup(i).id
            End If
        Next
        ' Any other number of lines, including one or three, leaves everything unchanged.
        If k <> 2 Then
            Exit Sub
        End If

        For i = 1 To CType(gpcnt, Short)
            If grup(i).kind = "L1" Then
                Lin1(grup(i).id).kind = "L3"
            End If
        Next


        ' After the swap Lx(1) is the line further left, so the box and the joined LNo always
        ' start from the left line.
        If Lin1(Lx(1)).Left_X > Lin1(Lx(2)).Left_X Then
            Dim x As Short = Lx(1)
            Lx(1) = Lx(2)
            Lx(2) = x
        End If
        ' Example: final lines at Top 100 and 300 give a meeting height of 200.
        top = (Lin1(Lx(1)).Top + Lin1(Lx(2)).Top) / 2
        Dim ak, tf As Short
        For i = 1 To CType(admin.lcnt(1), Short)
            ' Only visible "L2" connectors of the same sheet, one round before the final lines,
            ' are adjusted, and never on Tnmtype "1".
            If Lin1(i).Wx = Lin1(Lx(1)).Wx And Lin1(i).Visible <> "2" And Lin1(i).kind = "L2" And Lin1(i).Ft = Lin1(Lx(1)).Ft - 1 And wk(Lin1(i).Wx).Tnmtype <> "1" Then
                For tf = 1 To 2
                    If InStr2(Lin1(Lx(tf)).LNo, Lin1(i).LNo) Then
                        ' A final line that is already at the meeting height needs no change to
                        ' its connectors.
                        If Lin1(Lx(tf)).Top = top Then

                        Else
                            ' The sign of Height is kept: a connector with Top 120 and positive
                            ' Height, with the meeting height 200, becomes 80 high; a connector
                            ' with negative Height keeps pointing upward.
                            If Lin1(i).Height > 0 Then
                                Lin1(i).Height = Math.Abs(top - Lin1(i).Top)
                            Else
                                Lin1(i).Height = -1 * Math.Abs(Lin1(i).Top - top)
                            End If
                        End If
                    End If
                Next
            End If
        Next

        Dim sNo As String
        ' An existing box is centred on the meeting height, e.g. Height 30 gives Top 185, and its
        ' LNo becomes both lines' LNo joined by a comma.
        If VicBoxNo Then
            Lin2(VicBoxNo).Top = top - Lin2(VicBoxNo).Height / 2
            Lin2(VicBoxNo).LNo = Lin1(Lx(1)).LNo & "," & Lin1(Lx(2)).LNo
            Lin2(VicBoxNo).SNo = GetFirstNo(Lin2(VicBoxNo).LNo)
        Else
            sNo = Lin1(Lx(1)).LNo & "," & Lin1(Lx(2)).LNo
            VictoryBox(Lin1(Lx(1)), sNo, ix, "")
            ' VictoryBox has just raised admin.lcnt(2), so this is the index of the new box.
            VicBoxNo = admin.lcnt(2)
        End If
        Move_VictoryTxt(Lin2(VicBoxNo))


        ' The lines are moved only after the connector loop, because that loop compares their old
        ' Top with the meeting height.
        Lin1(Lx(1)).Top = top
        Lin1(Lx(2)).Top = top

        UnActive()
        Form1.Screen_Preview(0)
        sNo = "優勝者Box"
        TmpSave(sNo, True)
        If Err.Number Then
            Err.Clear()
        End If

    End Sub
    ''' <summary>
    ''' Creates one first-round "L1" stub per row of sheet ix, block by block (pair p, block b, rows
    ''' x to z). Each row's length in rounds starts at AutoKeisen; a nonzero NowLx(y, k, 3) for any
    ''' round k sets it to -1, and only when no row of the block has that mark are the NowEt Sheed
    ''' values applied to rows inside the block.
    ''' </summary>
    Public Sub おまかせ初期罫線(ByRef ix As Short)
        On Error Resume Next
        Block_gyosu_get(ix)
        Now_Lin_index(ix)
        Dim Lv, No, k As Short, i As Short
        Dim Flg As Boolean
        Dim LnNo As Short
        Dim vm, p, b As Short
        ' vm is 0 when NowEt is Nothing, so the Sheed overrides are skipped.
        vm = CType(IIf(IsNothing(NowEt), 0, UBound(NowEt)), Short)
        '↑試合中なら追加値有り
        Dim x, y, z As Short
        x = 1
        z = x + blk(ix, p, b).gyo - 1
        ReDim t(wk(ix).cnt)
        LnNo = 0
        For p = 1 To wk(ix).Paircnt
            For b = 1 To wk(ix).Blockcnt
                z = x + blk(ix, p, b).gyo - 1
                If z > LnNo Then
                    LnNo = z
                End If
                ' Re-dimensioned per block without Preserve, so earlier blocks' entries are
                ' dropped; only rows x to z of the current block are read afterwards.
                ReDim t(z)
                Flg = False
                For y = x To z
                    t(y).ll = AutoKeisen
                    For k = 1 To wk(ix).Fight
                        i = NowLx(y, k, 3)
                        If i Then
                            t(y).ll = -1
                            Flg = True
                            Exit For
                        End If
                    Next k
                Next y
                ' Flg covers the whole block: one marked row stops the Sheed overrides for every
                ' row in it.
                If Not Flg Then

                    For i = 1 To vm
                        If NowEt(i).No >= x And NowEt(i).No <= z Then
                            t(NowEt(i).No).ll = NowEt(i).Sheed
                        End If
                    Next
                End If

                For y = x To z
                    ' Rows marked -1 and rows of length 0 get no stub.
                    If Not t(y).ll = -1 And t(y).ll <> 0 Then
                        admin.lcnt(1) += 1
                        i = admin.lcnt(1)
                        ' Lin1 is grown only when too small, because ReDim_Lin1 may already have
                        ' reserved hidden spare slots.
                        If (IsNothing(Lin1) OrElse UBound(Lin1) < i) Then ReDim Preserve Lin1(i)

                        No = tx(5, y, ix)
                        ' Rows whose tx(5, y, ix) is 0 get no stub; the value is used as the Lin3
                        ' index for the stub's position.
                        If No Then
                            With Lin1(i)
                                .id = i
                                .kind = "L1"
                                .Visible = "0"
                                .Page = wk(ix).Page
                                .Wx = ix
                                ' Stubs are on the right for Tnmtype "4" and for the second block,
                                ' otherwise on the left.
                                .RL = IIf(wk(ix).Tnmtype = "4" Or b = 2, "R", "L")
                                .No = y
                                .VNo = y
                                ' LNo is the row followed by a comma, e.g. "5,", so that
                                ' concatenation later yields lists such as "5,6,".
                                .LNo = y & ","
                                .SNo = GetFirstNo(.LNo)
                                .PNo = y
                                ' The stub covers rounds SFt 1 through Ft = ll, which is the round
                                ' おまかせ連結罫線 looks for when it closes it.
                                .Ft = t(y).ll
                                .SFt = 1

                                .LineP = wk(ix).NLineP
                                .VicterL = "0"
                                .Pc = p
                                Select Case wk(ix).Tnmtype
                                    Case "1"
                                        ' Tnmtype "1" stubs are vertical from LeftS at the centre
                                        ' of the Lin3 cell, growing upward: Δh 12 and ll 2 give
                                        ' Height -24.
                                        .Left_X = Lin3(No).Left_X + Lin3(No).Width / 2
                                        .Top = LeftS(p, 1, b, ix)
                                        .Height = -1 * MSz(ix).Δh * t(y).ll
                                        .Width = 0
                                    Case Else
                                        .Left_X = LeftS(p, 1, IIf(wk(ix).Tnmtype = "4", 2, b), ix)
                                        .Top = Lin3(No).Top + Lin3(No).Height / 2
                                        .Height = 0
                                        ' Horizontal stubs on the right get a negative width so
                                        ' they grow leftward, e.g. Δw 15 and ll 1 give -15.
                                        .Width = IIf(wk(ix).Tnmtype = "4" Or b = 2, -1 * MSz(ix).Δw, MSz(ix).Δw) * t(y).ll
                                End Select
                            End With
                        End If
                    End If
                Next y
                ' x moves to the first row of the next block.
                x = x + blk(ix, p, b).gyo
            Next b
        Next p
    End Sub
    ''' <summary>
    ''' For each round Ft from SFt to wk(ix).lcnt - 1 it collects, block by block, the stubs that
    ''' end at Ft, records their far ends in t in row order, marks them "L3" and lets おまかせ閉じ罫線描画
    ''' join them in pairs; stubs that close at this round become inputs for the next round.
    ''' </summary>
    Public Sub おまかせ連結罫線(ByVal ix As Short, Optional ByVal SFt As Short = 1)
        On Error Resume Next
        Dim vLN, LN As Integer, Pno As Short, Bno As Integer
        Dim ptr As Short
        Dim Ft, Flg, top, Left_X As Short
        Dim k, g As Short, i As Short
        Dim p, b As Short
        Dim WLNo As Integer
        Dim sNo As Short
        For Ft = SFt To wk(ix).lcnt - 1
            ' The index is rebuilt each round because the previous round added new lines.
            Now_Lin_index(ix)

            k = 1
            For p = 1 To wk(ix).Paircnt
                For b = 1 To wk(ix).Blockcnt

                    g = k + blk(ix, p, b).gyo - 1

                    '上から下へスキャン
                    Tcnt = 0
                    ' t and Tcnt are reset per block because おまかせ閉じ罫線描画 reads them directly.
                    t = Nothing
                    Flg = 0
                    ReDim ww(g)
                    For i = k To g
                        vLN = NowLx(i, Ft, 1)
                        LN = NowLx(i, Ft, 2)
                        ' Since = binds tighter than And, this is vLN And (LN = 0); with LN 0 that
                        ' is vLN And -1, i.e. vLN, and otherwise vLN And 0, i.e. 0, so a stub
                        ' counts only when it exists and NowLx(i, Ft, 2) is 0.
                        If vLN And LN = 0 Then
                            ' Keyed by SNo so that the next loop walks the stubs in row order.
                            ww(Lin1(vLN).SNo) = vLN
                        End If
                    Next
                    For LN = k To g
                        If ww(LN) Then
                            vLN = ww(LN)
                            Tcnt = Tcnt + 1
                            ReDim Preserve t(Tcnt)
                            t(Tcnt).LNo = Lin1(vLN).LNo
                            t(Tcnt).No = Lin1(vLN).PNo
                            t(Tcnt).RL = Lin1(vLN).RL
                            t(Tcnt).ll = 1
                            t(Tcnt).Pg = Lin1(vLN).Page
                            Select Case wk(ix).Tnmtype
                                Case 1
                                    ' For Tnmtype "1" the pairing starts at the upper end of the
                                    ' vertical stub (Top + Height) and the new piece goes up one
                                    ' Δh.
                                    t(Tcnt).Top = Lin1(vLN).Top + Lin1(vLN).Height
                                    t(Tcnt).Left_X = Lin1(vLN).Left_X
                                    t(Tcnt).Height = -1 * MSz(ix).Δh
                                    t(Tcnt).Width = 0
                                Case Else
                                    t(Tcnt).Top = Lin1(vLN).Top
                                    ' Both sides use Left_X + Width, which is the far end of the
                                    ' stub because right-side stubs have negative width.
                                    t(Tcnt).Left_X = IIf(Lin1(vLN).RL = "L", Lin1(vLN).Left_X + Lin1(vLN).Width, Lin1(vLN).Left_X + Lin1(vLN).Width)
                                    t(Tcnt).Height = 0
                                    t(Tcnt).Width = IIf(Lin1(vLN).RL = "L", MSz(ix).Δw, -1 * MSz(ix).Δw)
                            End Select
                            ' Flg alternates 1, 0, so both members of a pair take the PNo of the
                            ' first one, e.g. stubs with PNo 3 and 4 both end up with 3.
                            Flg = Flg + 1
                            If Flg = 1 Then
                                Pno = Lin1(vLN).PNo
                            Else
                                Flg = 0
                            End If
                            ' Marked "L3" before pairing; an unpaired last stub is set back to
                            ' "L1" below.
                            Lin1(vLN).kind = "L3"  '消し罫線にした
                            Lin1(vLN).PNo = Pno
                            ' Bno keeps the id of the last stub collected, which is the unpaired
                            ' one when the count is odd.
                            Bno = Lin1(vLN).id
                        End If
                    Next

                    ' With an odd count, e.g. 3 stubs, Int(1.5) * 2 = 2 differs from 3, so the
                    ' last stub is restored to "L1" and stays open for the next round.
                    If Int(Tcnt / 2) * 2 <> Tcnt Then
                        For LN = 1 To admin.lcnt(1)
                            If Lin1(LN).Wx = ix And Lin1(LN).Visible <> "2" And Lin1(LN).id = Bno Then
                                Lin1(LN).kind = "L1"

                            End If
                        Next
                    End If
                    おまかせ閉じ罫線描画(ix, Ft, p)
                    ' k moves to the first row of the next block.
                    k = k + blk(ix, p, b).gyo
                Next
            Next
        Next


        Lin_index()
    End Sub
    ''' <summary>
    ''' Takes the stubs in t two at a time, (1,2), (3,4) and so on, and for each pair adds two "L2"
    ''' connectors that meet halfway between them and one "L1" stub of one unit for round Ft + 1
    ''' starting at that point; it stops at an unpaired last stub.
    ''' </summary>
    Public Sub おまかせ閉じ罫線描画(ByVal ix As Short, ByVal Ft As Short, ByVal Pc As Short)
        On Error Resume Next
        Dim vLN, LN, Lv As Short
        Dim ptr As Short
        Dim i As Short, y As Short
        Dim Lft2, cTop, cHeight, cWidth As Single
        Dim nw As Short
        Dim WLNo As Integer
        Dim j As Short
        For i = 1 To CType(Tcnt, Short) Step 2
            If i + 1 > Tcnt Then
                Exit Sub
            End If
            ' Half the distance between the pair: tops 100 and 160 give cTop 30, and Lft2 does the
            ' same for x in Tnmtype "1".
            cTop = CType((t(i + 1).Top - t(i).Top) / 2, Single)
            Lft2 = CType((t(i + 1).Left_X - t(i).Left_X) / 2, Single)

            For LN = 1 To 2
                ' nw is the first stub of the pair when LN is 1 and the second when LN is 2.
                nw = i - 1 + LN
                admin.lcnt(1) += 1
                WLNo = admin.lcnt(1)
                ' Lin1 is grown only when the counter passes its upper bound, so reserved spare
                ' slots are reused.
                If UBound(Lin1) < WLNo Then
                    ReDim Preserve Lin1(WLNo)
                End If
                With Lin1(WLNo)
                    .id = WLNo
                    .kind = "L2"
                    .Visible = "0"
                    .Page = wk(ix).Page
                    .Wx = ix
                    .RL = t(nw).RL
                    .PNo = t(i).No
                    ' VNo is kept only for round 1 connectors and is 0 for later rounds.
                    .VNo = IIf(Ft = 1, t(nw).No, 0)
                    .LNo = t(nw).LNo
                    .SNo = GetFirstNo(.LNo)
                    .Ft = Ft
                    .SFt = Ft
                    .LineP = wk(ix).NLineP
                    .VicterL = "0"
                    .Pc = Pc
                    Select Case wk(ix).Tnmtype
                        Case "1"
                            .Top = t(nw).Top
                            .Height = 0
                            .Left_X = t(nw).Left_X
                            ' In Tnmtype "1" the connectors are horizontal: stubs at x 50 and 90
                            ' give Lft2 20, the first runs +20 from 50 and, after the sign flip,
                            ' the second runs -20 from 90, both ending at 70.
                            .Width = Lft2
                        Case Else
                            .Left_X = t(nw).Left_X
                            .Width = 0
                            If LN = 1 Then
                                .Top = t(nw).Top
                                ' The upper connector runs down from its stub to the midpoint,
                                ' e.g. from 100 for 30.
                                .Height = cTop
                                If wk(ix).Tnmtype = "3" Then
                                    ' For Tnmtype "3", in round wk(ix).Fight - 1 with exactly two
                                    ' stubs, the connectors meet at wk(ix).Centery instead of the
                                    ' midpoint.
                                    If Ft = wk(ix).Fight - 1 And Tcnt = 2 Then
                                        .Height = wk(ix).Centery - t(nw).Top
                                    End If
                                End If
                            Else
                                ' The lower connector starts at the midpoint and runs down to its
                                ' stub, e.g. from 130 for 30 to 160.
                                .Top = t(i).Top + cTop
                                .Height = cTop
                                If wk(ix).Tnmtype = "3" Then
                                    If Ft = wk(ix).Fight - 1 And Tcnt = 2 Then
                                        .Top = wk(ix).Centery
                                        .Height = t(nw).Top - wk(ix).Centery
                                    End If
                                End If
                            End If
                    End Select
                End With

                ' Negated so that the second connector of a horizontal pair runs the opposite way.
                Lft2 = -1 * Lft2
            Next

            admin.lcnt(1) += 1
            WLNo = admin.lcnt(1)
            If UBound(Lin1) < WLNo Then
                ReDim Preserve Lin1(WLNo)
            End If
            With Lin1(WLNo)
                .id = WLNo
                .kind = "L1"
                .Visible = "0"
                .Page = wk(ix).Page
                .Wx = ix
                .RL = t(i).RL
                .PNo = t(i).No
                ' The new stub lists the rows of both members, e.g. "1,2," & "3,4," gives
                ' "1,2,3,4,".
                .LNo = t(i).LNo & t(i + 1).LNo
                .SNo = GetFirstNo(.LNo)
                .VNo = 0
                .Ft = Ft + 1
                .SFt = Ft + 1
                .LineP = wk(ix).NLineP

                .VicterL = "0"

                .Pc = Pc
                Select Case wk(ix).Tnmtype
                    Case "1"
                        ' Lft2 has been negated twice by now, so Abs gives the original
                        ' half-spacing and the stub stands at the midpoint, e.g. 50 + 20 = 70,
                        ' with the first stub's length.
                        .Left_X = t(i).Left_X + Math.Abs(Lft2)
                        .Top = t(i).Top
                        .Height = t(i).Height
                        .Width = 0

                    Case Else
                        .Left_X = t(i).Left_X
                        .Width = t(i).Width
                        .Height = 0
                        ' The stub starts at the midpoint below t(i), e.g. 100 + 30 = 130, and
                        ' takes t(i)'s width, so it has the same direction as the first stub.
                        .Top = t(i).Top + Math.Abs(cTop)
                        If wk(ix).Tnmtype = "3" Then
                            If Ft = wk(ix).Fight - 1 And Tcnt = 2 Then
                                ' The same Centery case as the connectors, so stub and connectors
                                ' meet at one point.
                                .Top = wk(ix).Centery
                            End If
                        End If

                End Select
            End With
        Next
    End Sub
    ''' <summary>
    ''' True as soon as one visible Txt2 entry of sheet ix has hand 1, the value VictoryBox stores
    ''' from its optional parameter.
    ''' </summary>
    Public Function 途中優勝者有り(ByVal ix As Short) As Boolean
        On Error Resume Next
        Dim i As Short
        Dim Fnd As Boolean = False


        For i = 1 To CType(admin.Tcnt(2), Short)
            If (Txt2(i).Wx = ix) Then
                If Not Txt2(i).Visible = "2" Then
                    If Txt2(i).hand = 1 Then
                        '←←←←←←のような体裁のものが存在した
                        Fnd = True
                        Exit For
                    End If
                End If
            End If
        Next

        Return Fnd
    End Function
    ''' <summary>
    ''' Adds a new "L1" stub for the selected line ActL starting at round BFt + 1 and covering
    ''' OneKeisen rounds, e.g. BFt 0 and OneKeisen 2 give SFt 1 and Ft 2; it then refreshes the
    ''' preview, clears NowStatus and ActL.kind, rebuilds the index and saves.
    ''' </summary>
    Public Function 名前に罫線追加(ByRef BFt As Short, ByVal obj As Graphics) As Boolean
        On Error GoTo Ill_Han
        Dim Ft As Short = BFt + 1
        admin.lcnt(1) += 1
        Dim i As Integer = admin.lcnt(1)
        ReDim Preserve Lin1(i)
        With Lin1(i)
            .id = i
            .kind = "L1"
            .Visible = "0"
            .Page = wk(ix).Page
            .Wx = ix
            .RL = ActL.RL
            .No = ActL.No
            .VNo = ActL.No
            .PNo = ActL.No
            .LNo = ActL.No & ","
            ' SNo is set straight from ActL.No, while other routines derive it with GetFirstNo.
            .SNo = ActL.No
            .Ft = Ft + OneKeisen - 1
            .SFt = Ft

            .LineP = wk(ix).NLineP
            .VicterL = "0"
            .Pc = ActL.Pc
            Select Case wk(ix).Tnmtype
                Case "1"
                    .Left_X = ActL.Left_X + ActL.Width / 2
                    ' The vertical case always starts from LeftS(1, 1, 1, ix), whatever pair ActL
                    ' belongs to.
                    .Top = LeftS(1, 1, 1, ix)
                    .Height = -1 * MSz(ix).Δh * OneKeisen
                    .Width = 0
                Case Else
                    ' The start x is taken from block 1 for left lines and block 2 for right
                    ' lines, and the width sign follows the side.
                    .Left_X = LeftS(ActL.Pc, 1, IIf(ActL.RL = "L", 1, 2), ix)
                    .Top = ActL.Top + ActL.Height / 2
                    .Height = 0
                    Dim W2 As Single = MSz(ix).Δw * OneKeisen
                    .Width = IIf(ActL.RL = "L", W2, -1 * W2)
            End Select
        End With
        Form1.Screen_Preview(0)
        NowStatus = ""
        ActL.kind = ""
        Lin_index()
        ' The guidance text is shown only when Sv.Navi is 1.
        If Sv.Navi = 1 Then
            'ガイダンス
            Form1.座標.Text = "2回戦以上を全て引き終わったら、「罫線自動」を押下"
        End If
        Dim s As String = "開始罫線追加"
        TmpSave(s, True)

Ill_Han:
        If Err.Number Then
        End If

    End Function
    ''' <summary>
    ''' Extends line id by OneKeisen rounds: Ft grows and the line gets OneKeisen more units in its
    ''' own direction, e.g. Height -24 with Δh 12 and OneKeisen 1 becomes -36; then the selection
    ''' frame is redrawn around the new bounds and the change is saved.
    ''' </summary>
    Public Sub 横線に罫線追加(ByRef id As Integer, ByVal obj As Graphics)
        On Error Resume Next
        '××××    ここの追加ドラッグ処理で罫線１列しか変わらない    ××××

        Lin1(id).Ft = Lin1(id).Ft + OneKeisen

        Dim ttt As Short = CShort(id)
        Select Case wk(ix).Tnmtype
            Case 1
                Lin1(id).Height = Lin1(id).Height - MSz(ix).Δh * OneKeisen
            Case Else
                Dim W2 As Single = MSz(ix).Δw * OneKeisen
                Lin1(id).Width += IIf(Lin1(id).RL = "L", W2, -1 * W2)
        End Select

        Form1.Screen_Preview(0)
        ActiveCtl(Lin1(ttt).Left_X, Lin1(ttt).Top, Lin1(ttt).Width, Lin1(ttt).Height, Unt(0))
        Lin_index()


        Dim s As String = "罫線追加"
        TmpSave(s, True)
    End Sub
    ''' <summary>
    ''' Widens the rectangle Seiretu so it includes the group's box (x, y, wid, Hei); it only ever
    ''' grows, so the caller must set a starting rectangle before the first call.
    ''' </summary>
    Public Sub SeiretuSet(ByRef Grp As dtF)
        On Error Resume Next
        If Grp.x < Seiretu.Left_X Then
            Seiretu.Left_X = Grp.x
        End If
        If Grp.x + Grp.wid > Seiretu.Right_X Then
            Seiretu.Right_X = Grp.x + Grp.wid
        End If
        If Grp.y < Seiretu.Top Then
            Seiretu.Top = Grp.y
        End If
        If Grp.y + Grp.Hei > Seiretu.Under Then
            Seiretu.Under = Grp.y + Grp.Hei
        End If
        Return
    End Sub
    ''' <summary>
    ''' Closes the lines selected in grup at round ActL.Ft through 特殊閉罫線描画 with mvTop 0, so the
    ''' meeting point is computed there; nothing happens without a selection or when ActL.Ft is past
    ''' MaxFight.
    ''' </summary>
    Public Sub やぐら閉じ罫線()
        On Error GoTo ill
        If gpcnt = 0 Then Exit Sub
        If ActL.Ft > MaxFight Then
            Exit Sub
        End If
        Dim mvTop As Single = 0

        特殊閉罫線描画(ActL.Ft, wk(ix), mvTop, True, gpcnt, grup)

        ' When the closed round is the last one (lcnt - 1), the block winner box is placed
        ' automatically.
        If ActL.Ft = wk(ix).lcnt - 1 Then   'ブロック代表最終回戦
            ブロック優勝者自動セット(ix, ActL.Ft)
        End If

        UnActive()
        ' The selection is cleared only after drawing, because 特殊閉罫線描画 receives grup and gpcnt by
        ' reference.
        grup = Nothing
        gpcnt = 0
        Grp.Visible = False
        Lin_index()
        Form1.Screen_Preview(0)
        Dim s As String = "閉罫線"
        TmpSave(s, True)

ill:
        If Err.Number Then
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the join of the selected lines at round Ft. It takes the round-Ft lines of the rows
    ''' named first in each selected LNo into dt and marks them "L3", hides those rows' Lx(i, Ft, 2,
    ''' ix) and Lx(i, Ft + 1, 1, ix) lines, works out a meeting point (NTop, or halfway between the
    ''' first and last dt), adds one "L2" segment between each pair of neighbouring positions and
    ''' finally one "L1" stub for round Ft + 1 at the meeting point.
    ''' </summary>
    Public Sub 特殊閉罫線描画(ByRef Ft As Short, ByRef wk As wkdt, ByRef NTop As Single, ByRef Flg As Boolean, ByRef gpcnt As Short, ByRef grup() As dtF)
        On Error Resume Next
        Dim 上バー, 下バー, L1版罫 As String
        Dim LNB() As Boolean
        ReDim LNB(wk.cnt)
        Dim j, gp As Short
        Dim Lno As Integer
        Dim Top As Single
        Dim i As Integer
        Dim ctr As Short
        Dim w As Short
        Dim vn As String
        Dim b, p, x, y, next1block As Short
        Dim Δw As Single
        Dim VertLine As Boolean
        Dim Slash() As Short
        Dim pno As Short
        Dim BsiP As String
        Dim minV(), p1, i1, c0, minTop, MaxTop As Single
        Dim st() As String
        Dim WLNo As Integer
        Dim k As Short
        For gp = 1 To gpcnt
            If grup(gp).kind = "L1" Or grup(gp).kind = "L3" Then
                ' Only the first number of each selected LNo is marked in this pass, so each
                ' selected line picks one row.
                st = Split(grup(gp).LNo, ",", -1, CompareMethod.Text)
                If IsNumeric(st(0)) Then
                    LNB(CType(st(0), Short)) = True
                End If
            End If
        Next
        c = 0
        dt = Nothing
        For i = 1 To CType(wk.cnt, Short)
            If LNB(i) Then
                Lno = Lx(i, Ft, 1, ix)
                If Lno Then
                    c += 1
                    ReDim Preserve dt(c)
                    ' dt is filled in ascending row order, which the position sort below relies
                    ' on.
                    dt(c) = Lin1(Lno)
                    If c = 1 Then
                        pno = Lin1(Lno).PNo
                    End If

                    Lin1(Lno).kind = "L3"  '消し罫線にした
                    ' Every gathered line takes the PNo of the first one.
                    Lin1(Lno).PNo = dt(1).PNo

                End If
            End If
        Next
        For i = 1 To CType(wk.cnt, Short)
            If LNB(i) Then
                Lno = Lx(i, Ft, 2, ix)
                If Lno Then
                    ' Old connectors and old next-round lines of these rows are hidden with
                    ' Visible "2" so they are replaced, not doubled.
                    Lin1(Lno).Visible = "2"
                End If
                Lno = Lx(i, Ft + 1, 1, ix)
                If Lno Then
                    Lin1(Lno).Visible = "2"
                End If
            End If
        Next

        ' With no line gathered the routine returns without adding anything.
        If c = 0 Then
            Exit Sub

        End If
        Erase LNB
        ReDim LNB(wk.cnt)
        ' This pass marks every row in the selected LNo lists, so 上バー lists all covered rows, e.g.
        ' "1,2,3,4,".
        For gp = 1 To gpcnt
            If grup(gp).kind = "L1" Or grup(gp).kind = "L3" Then
                st = Split(grup(gp).LNo, ",", -1, CompareMethod.Text)
                For Lno = LBound(st) To UBound(st)
                    If IsNumeric(st(Lno)) Then
                        LNB(CType(st(Lno), Short)) = True
                    End If
                Next
            End If
        Next
        上バー = ""
        For i = 1 To CType(wk.cnt, Short)
            If LNB(i) Then
                Lno = Lx(i, Ft, 1, ix)
                If Lno Then
                    上バー = 上バー & IIf(上バー = "", "", ",") & i
                End If
            End If

        Next

        上バー = 上バー & ","

        Select Case wk.Tnmtype
            Case 1
                ' For Tnmtype "1" Top holds an x coordinate: lines at x 40 and 120 give 80 unless
                ' NTop is given.
                Top = IIf(NTop = 0, (dt(1).Left_X + dt(c).Left_X) / 2, NTop)
                For i = 1 To CType(c, Short)
                    If dt(i).Left_X >= Top Then
                        next1block = i - 1
                        Exit For
                    End If
                Next
            Case Else
                Top = IIf(NTop = 0, (dt(1).Top + dt(c).Top) / 2, NTop)
                For i = 1 To CType(c, Short)
                    ' next1block is the number of lines before the meeting point: tops 100, 140,
                    ' 180, 220 with Top 160 find 180 at i 3, so next1block is 2.
                    If dt(i).Top >= Top Then
                        next1block = i - 1
                        Exit For
                    End If
                Next
        End Select
        ' Clamped to 1 to c; it stays 0 when no line reaches Top, which then becomes 1.
        If next1block = 0 Then
            next1block = 1
        End If
        If next1block > c Then
            next1block = c
        End If
        VertLine = IIf(Int(c / 2) * 2 = c, True, False)
        ctr = 0
        ' minV holds the c positions with Top inserted after next1block, e.g. 100, 140, 160, 180,
        ' 220, so ctr ends at c + 1.
        ReDim minV(c + 1)
        Select Case wk.Tnmtype
            Case 1
                For i = 1 To next1block
                    ctr += 1
                    minV(ctr) = dt(i).Left_X
                Next
                ctr += 1
                minV(ctr) = Top
                For i = next1block + 1 To c
                    ctr += 1
                    minV(ctr) = dt(i).Left_X
                Next
            Case Else
                For i = 1 To next1block
                    ctr += 1
                    minV(ctr) = dt(i).Top
                Next
                ctr += 1
                minV(ctr) = Top
                For i = next1block + 1 To c
                    ctr += 1
                    minV(ctr) = dt(i).Top
                Next
        End Select
        Dim vLNo() As String = New String(c) {}
        ReDim Slash(c)
        BsiP = ""
        For i = 1 To next1block
            BsiP = BsiP & dt(i).LNo
            vLNo(i) = BsiP
        Next
        BsiP = ""
        For i = c To next1block + 1 Step -1
            BsiP = BsiP & dt(i).LNo
            vLNo(i) = BsiP
        Next
        p1 = IIf(dt(1).RL = "L", dt(1).Left_X + dt(1).Width, dt(1).Left_X + dt(1).Width)
        ' Each segment i joins minV(i) and minV(i + 1), so c segments are added and together they
        ' run from the first line through the meeting point to the last.
        For i = 1 To ctr - 1
            admin.lcnt(1) += 1
            WLNo = admin.lcnt(1)
            ReDim Preserve Lin1(WLNo)
            If i <= c Then
                j = i
            Else
                j = i - 1
            End If
            With Lin1(WLNo)
                .id = WLNo
                .kind = "L2"
                .Visible = "0"
                .Page = wk.Page
                .Wx = ix

                .RL = dt(j).RL
                .No = dt(j).No
                .PNo = dt(j).PNo
                .LNo = dt(i).LNo
                .VNo = dt(j).VNo
                .SNo = GetFirstNo(.LNo)
                .Ft = Ft
                .SFt = Ft
                .Pc = dt(j).Pc
                .LineP = wk.NLineP
                .VicterL = "0"
                Select Case wk.Tnmtype
                    Case "1"
                        .Top = dt(1).Top + dt(1).Height
                        .Left_X = minV(i)
                        .Height = 0
                        .Width = minV(i + 1) - minV(i)
                        ' LineP and VicterL are copied from the row's Lx(.No, Ft, 2, ix) record,
                        ' so winner colouring survives the rebuild.
                        k = Lx(.No, Ft, 2, ix)
                        If k Then
                            .LineP = Lin1(k).LineP
                            .VicterL = Lin1(k).VicterL
                        End If
                    Case Else
                        .Left_X = dt(1).Left_X + dt(1).Width
                        .Width = 0
                        ' Segments at or below the meeting point are stored from their lower end
                        ' upward: minV 180 and 220 give Top 220 and Height -40, while 100 and 140
                        ' give Top 100 and Height 40.
                        If minV(i) >= Top Then
                            .Top = minV(i + 1)
                            .Height = -1 * Math.Abs(minV(i + 1) - minV(i))
                        Else
                            .Top = minV(i)
                            .Height = minV(i + 1) - minV(i)
                        End If
                        k = Lx(.No, Ft, 2, ix)
                        If k Then
                            .LineP = Lin1(k).LineP
                            .VicterL = Lin1(k).VicterL
                        End If
                End Select
            End With
        Next
        ' With a meeting point of 0 the stub and the index rebuild are skipped.
        If Top = 0 Then
            GoTo ill
        End If
        '② Ｌ１版罫のスカした罫線生成
        admin.lcnt(1) += 1
        WLNo = admin.lcnt(1)
        ReDim Preserve Lin1(WLNo)
        With Lin1(WLNo)
            .id = WLNo
            .kind = "L1"
            .Visible = "0"
            .Page = wk.Page
            .Wx = ix
            .RL = dt(1).RL
            .No = dt(1).No
            .PNo = dt(1).PNo
            .SFt = Ft + 1
            .LNo = 上バー
            .SNo = GetFirstNo(.LNo)
            .Ft = Ft + 1
            .LineP = wk.NLineP
            .VicterL = "0"
            .Pc = dt(1).Pc
            Select Case wk.Tnmtype
                Case "1"
                    ' In Tnmtype "1" the stub stands at x Top and rises one Δh from the upper end
                    ' of the first line.
                    .Left_X = Top
                    .Top = dt(1).Top + dt(1).Height
                    .Height = -1 * MSz(ix).Δh
                    .Width = 0
                Case Else
                    .Left_X = dt(1).Left_X + dt(1).Width
                    .Top = Top
                    .Height = 0
                    ' The stub is one Δw long, to the right for left lines and to the left
                    ' otherwise.
                    .Width = IIf(dt(1).RL = "L", MSz(ix).Δw, -1 * MSz(ix).Δw)
            End Select

        End With

        If Ft + 1 = wk.lcnt Then

            ' In the final round the result is checked at round Ft + 1 for Tnmtype "3" and at Ft
            ' for the others; a win turns the stub into a winner line with VLineP.
            x = IIf(wk.Tnmtype = "3", Ft + 1, Ft)
            If 試合結果チェック(Lin1(WLNo).No, x, ix) Then
                Lin1(WLNo).LineP = wk.VLineP
                Lin1(WLNo).VicterL = "1"
                Lin1(WLNo).VNo = Lin1(WLNo).No
            End If

            ' For Tnmtype "3", when Ft + 1 equals MaxFt, the stub is marked "L3".
            If wk.Tnmtype = "3" And Ft + 1 = wk.MaxFt Then
                Lin1(WLNo).kind = "L3"
            End If
        Else
            ' In earlier rounds the stub takes the colouring of the row's existing Lx(No, Ft + 1,
            ' 1, ix) line.
            k = Lx(Lin1(WLNo).No, Ft + 1, 1, ix)
            If k Then
                Lin1(WLNo).LineP = Lin1(k).LineP
                Lin1(WLNo).VicterL = Lin1(k).VicterL
            End If
        End If

        Lin_index()

ill:

        If Err.Number Then
            Err.Clear()
        End If

    End Sub
    ''' <summary>
    ''' Scans rt for the first record of sheet ix with number No and round Ft, and returns True only
    ''' when its 勝 field is "*"; records of other rounds are passed over.
    ''' </summary>
    Public Function 試合結果チェック(ByVal No As Short, ByVal Ft As Short, ByVal ix As Short) As Boolean
        On Error Resume Next
        Dim i As Short


        試合結果チェック = False
        For i = 1 To admin.rcnt
            If rt(i).Wx = ix And rt(i).No = No Then
                If rt(i).Ft = Ft Then
                    If rt(i).勝 = "*" Then
                        試合結果チェック = True
                    End If
                    Exit For

                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' True when a visible Txt2 entry of sheet ix has the given SNo, which is how other routines
    ''' tell whether a winner text is already shown for a row.
    ''' </summary>
    Public Function 優勝者Box表示中(ByRef SNo As Short, ByRef ix As Short) As Boolean
        On Error Resume Next
        Dim i As Short
        Dim fnd As Boolean = False


        For i = 1 To CType(admin.Tcnt(2), Short)
            If (Txt2(i).Wx = ix And Txt2(i).SNo = SNo) Then
                If Not Txt2(i).Visible = "2" Then
                    fnd = True
                    Exit For
                End If
            End If
        Next

        優勝者Box表示中 = fnd
    End Function
    ''' <summary>
    ''' Removes the sheet's existing "TV" and "BV" objects, prepares the font with Bs_To_Obj and
    ''' places a new winner box. Types "1", "2" and "4" use the first visible line at round Ft + 1;
    ''' type "3" works per pair and needs both blocks to have a line covering the whole block.
    ''' </summary>
    Public Sub ブロック優勝者自動セット(ByVal ix As Short, ByVal Ft As Short)
        On Error Resume Next
        Dim i, k, xNo, yNo As Short
        Dim p, j, Lno, bb As Short
        Dim sNo, sp() As String
        Dim Fnd As Boolean
        Dim Lx() As Integer
        Erase_dt("TV,BV", ix)

        ModuleB.Bs_To_Obj(BFont(admin.Fontx(9)), New Font("Arial", 9), 1)
        Fnd = False
        Select Case wk(ix).Tnmtype
            Case "1", "2", "4"
                For k = 1 To CType(admin.lcnt(1), Short)
                    If Lin1(k).Wx = ix And Lin1(k).Ft = Ft + 1 And Lin1(k).Visible = "0" Then
                        Dim a, b As Boolean
                        a = (Ft = wk(ix).Fight)
                        b = Not (Ft = wk(ix).Fight)
                        ' a and b are exact opposites: at round wk(ix).Fight any such line
                        ' qualifies, in other rounds only one whose first row already has a shown
                        ' winner text.
                        If a Or (b And 優勝者Box表示中(GetFirstNo(Lin1(k).LNo), ix)) Then
                            VictoryBox(Lin1(k), Lin1(k).LNo, ix, "")
                            Exit For
                        End If
                    End If
                Next
            Case "3"
                yNo = 1
                For p = 1 To CType(wk(ix).Paircnt, Short)
                    i = 0
                    sNo = ""
                    xNo = 0
                    Lx = Nothing
                    For j = 1 To wk(ix).Blockcnt
                        Lno = Module1.Lx(yNo, Ft, 1, ix)
                        If Lno Then
                            If xNo = 0 Then
                                xNo = Lno
                            End If
                            sp = Split(Lin1(Lno).LNo, ",")
                            ' Because LNo ends with a comma, "1,2,3,4," splits into five parts
                            ' with UBound 4, so this tests that the line covers exactly the
                            ' block's gyo rows and starts at its first row.
                            If UBound(sp) = blk(ix, p, j).gyo And GetFirstNo(Lin1(Lno).LNo) = yNo Then
                                i += 1
                                ReDim Preserve Lx(i)
                                Lx(i) = Lno
                                sNo = sNo & Lin1(Lno).LNo
                                bb = Module1.Lx(yNo, Ft, 1, ix)
                                If bb Then
                                    ' The box is attached to the line marked VicterL "1" when
                                    ' there is one, otherwise to the first line found in the pair.
                                    If Lin1(bb).VicterL = "1" Then
                                        xNo = Lno
                                    End If
                                End If

                            End If
                        End If
                        ' yNo moves to the first row of the next block whether or not a line was
                        ' found.
                        yNo = yNo + blk(ix, p, j).gyo
                    Next
                    ' The box is placed only when exactly two block lines qualified, and those two
                    ' lines are then marked "L3".
                    If i = 2 Then

                        VictoryBox(Lin1(xNo), sNo, ix, "")

                        For j = 1 To i
                            Lin1(Lx(j)).kind = "L3"
                        Next
                    End If
                Next
        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds the join after ActL is moved to Top: visible "L1" and "L3" lines of the previous
    ''' round whose LNo InStr2 matches in ActL.LNo are gathered into Grp, Seiretu is widened around
    ''' them, and 特殊閉罫線描画 redraws the join with Top as the meeting point; scores, team names and
    ''' details are then repositioned.
    ''' </summary>
    Public Sub 関連罫線修正(ByRef Top As Single, ByRef ActL As lndt)
        On Error Resume Next
        Dim w As Short
        Dim lCnt As Short = 0
        Dim Grp() As dtF = Nothing
        For w = 1 To CType(admin.lcnt(1), Short)
            If Lin1(w).Wx = ix Then
                If Lin1(w).Visible = "0" Then
                    If Lin1(w).kind = "L1" Or Lin1(w).kind = "L3" Then
                        If Lin1(w).Ft = ActL.Ft - 1 Then
                            If InStr2(ActL.LNo, Lin1(w).LNo) Then
                                lCnt += 1
                                ReDim Preserve Grp(lCnt)
                                GrupAddL(Lin1(w), Grp(lCnt))
                                SeiretuSet(Grp(lCnt))
                            End If
                        End If
                    End If
                End If
            End If
        Next
        If lCnt > 0 Then
            ' The round limit is MaxFight + 1 for types other than "3" and MaxFight for type "3".
            If (ActL.SFt <= MaxFight + 1 And Not wk(ix).Tnmtype = 3) Or (ActL.SFt <= MaxFight And wk(ix).Tnmtype = "3") Then
                特殊閉罫線描画(ActL.SFt - 1, wk(ix), Top, False, lCnt, Grp)

            End If

        End If

        得点座標更新(ix)
        勝ち上りチーム名座標更新(ix)
        詳細座標更新(ix)
        If Err.Number Then
            Err.Clear()
        End If


    End Sub
    ''' <summary>
    ''' Hides every line of sheet ix, then shows and repositions each row's first-round line where
    ''' tx(5, row, ix) and Lx(row, 1, 3, ix) are both nonzero, with a length of Ft - SFt + 1 units:
    ''' Ft 3 and SFt 2 with Δw 15 give 30, negative on the right.
    ''' </summary>
    Public Sub 過去分初期罫線描画(ByVal ix As Short)
        On Error Resume Next
        Dim Pp, Bb, Ft, gyoNo As Short
        Dim LR As String
        Dim twj As Single
        Dim i, No1, j As Integer
        For j = 1 To CType(admin.lcnt(1), Short)
            If ix = Lin1(j).Wx Then
                Lin1(j).Visible = "2"
            End If
        Next
        gyoNo = 1
        For Pp = 1 To wk(ix).Paircnt
            For Bb = 1 To wk(ix).Blockcnt
                LR = IIf(wk(ix).Tnmtype = "4", "R", IIf(Bb = 1, "L", "R"))

                ' Ft is used as the row counter here, from the block's first row through its last.
                For Ft = gyoNo To gyoNo + blk(ix, Pp, Bb).gyo - 1

                    No1 = tx(5, Ft, ix)

                    i = Lx(Ft, 1, 3, ix)
                    If No1 <> 0 And i <> 0 Then

                        Lin1(i).Pc = Pp
                        Lin1(i).Page = wk(ix).Page
                        Lin1(i).Visible = "0"
                        Select Case wk(ix).Tnmtype
                            Case "1"
                                Lin1(i).Top = LeftS(1, 1, 1, ix)
                                Lin1(i).Height = -1 * (Lin1(i).Ft - Lin1(i).SFt + 1) * MSz(ix).Δh
                                Lin1(i).Left_X = Lin3(No1).Left_X + Lin3(No1).Width / 2
                                Lin1(i).RL = "L"
                                Lin1(i).Width = 0
                                Lin1(i).Visible = "0"


                            Case Else
                                Lin1(i).Left_X = LeftS(Pp, 1, IIf(LR = "L", 1, 2), ix)
                                twj = (Lin1(i).Ft - Lin1(i).SFt + 1) * MSz(ix).Δw
                                Lin1(i).Width = IIf(LR = "L", twj, -1 * twj)
                                Lin1(i).Top = Lin3(No1).Top + Lin3(No1).Height / 2
                                Lin1(i).RL = LR
                                Lin1(i).Height = 0
                                Lin1(i).Visible = "0"
                        End Select
                    End If
                Next
                gyoNo = gyoNo + blk(ix, Pp, Bb).gyo
            Next
        Next
    End Sub
    ''' <summary>
    ''' Repositions the lines of later rounds k from 2 to wk(ix).lcnt. For each round it records the
    ''' round-k lines of all rows, their previous-round stubs and previous-round connectors, then
    ''' centres each round-k line between its child stubs, sets its length, colours it in the final
    ''' round and fits one connector from each child stub to it.
    ''' </summary>
    Public Sub 過去分次罫線描画(ByVal ix As Short)
        On Error Resume Next
        Dim p, b, row, GrpLv, Lno, Xp, ftx As Short
        Dim k, i, PP, bb, sSr, r As Short
        Dim j, kr, dt, Vc As Integer
        Dim LR As String '左右高速記憶
        Dim sPc, sBg As Integer, dLin(), dVic(), uLin() As Integer
        Dim maxLx, minLx As Short 'a内罫の親の最大Ｘ、最小Ｘ
        Dim maxY, minY As Single 'External子供の最大Ｙ、最小Ｙ
        Dim leng As Single
        Dim sr() As String

        For k = 2 To CType(wk(ix).lcnt, Short)

            ' The marker arrays are rebuilt per round with one slot per Lin1 record, so a Lin1
            ' index can be used directly as a slot.
            ReDim dLin(admin.lcnt(1))
            ReDim dVic(admin.lcnt(1))
            ReDim uLin(admin.lcnt(1))
            For i = 1 To CType(admin.lcnt(1), Short)
                dLin(i) = 0
                dVic(i) = 0
                uLin(i) = 0
            Next

            Xp = 0
            p = 1
            For PP = 1 To CType(wk(ix).Paircnt, Short)
                For bb = 1 To CType(wk(ix).Blockcnt, Short)
                    For i = p To p + blk(ix, PP, bb).gyo - 1


                        ' Past wk(ix).Fight the round-k line is looked up with Lx(..., 1, ...),
                        ' otherwise with Lx(..., 3, ...).
                        If k > wk(ix).Fight Then
                            j = Lx(i, k, 1, ix)
                        Else
                            j = Lx(i, k, 3, ix)
                        End If
                        '親罫線レコード場所を格納する
                        If j Then
                            If Not dLin(j) Then
                                dLin(j) = j
                            End If
                        End If
                        '次罫線レコード場所を格納する
                        j = Lx(i, k - 1, 1, ix)
                        If j Then
                            If Not uLin(j) Then
                                uLin(j) = j
                            End If
                        End If
                        j = Lx(i, k - 1, 2, ix)
                        If j Then
                            If Not dVic(j) Then


                                ' Xp is the highest connector index, so the later search only
                                ' scans slots 1 to Xp.
                                If Xp < j Then
                                    Xp = j
                                End If
                                dVic(j) = j
                            End If

                        End If

                    Next

                    p = p + blk(ix, PP, bb).gyo

                Next

            Next


            '上記で設定したレコードのみ有効にする
            p = 1
            For PP = 1 To CType(wk(ix).Paircnt, Short)
                For bb = 1 To CType(wk(ix).Blockcnt, Short)
                    ' Odd blocks are left and even blocks right, except that Tnmtype "4" is always
                    ' right.
                    GrpLv = bb Mod 2
                    LR = IIf(wk(ix).Tnmtype = "4", "R", IIf(GrpLv = 1, "L", "R"))
                    For i = p To p + blk(ix, PP, bb).gyo - 1
                        If k > wk(ix).Fight Then
                            j = Lx(i, k, 1, ix)
                        Else
                            j = Lx(i, k, 3, ix)
                        End If
                        If j Then
                            kr = dLin(j)
                            If kr Then
                                dLin(j) = 0
                                ' -1 and 999999 are sentinels; if no child stub is found they stay
                                ' and the position is left as it was.
                                maxY = -1
                                minY = 999999
                                Lin1(j).Visible = "0"
                                Lin1(j).Pc = PP
                                Lin1(j).Page = wk(ix).Page


                                Select Case wk(ix).Tnmtype
                                    Case "1"

                                        sr = Split(Lin1(j).LNo, ",")
                                        For row = LBound(sr) To UBound(sr)
                                            If Not sr(row) = "" Then
                                                kr = Lx(CShort(sr(row)), k - 1, 1, ix)
                                                If kr Then
                                                    If maxY < Lin1(kr).Left_X Then
                                                        maxY = Lin1(kr).Left_X
                                                    End If
                                                    If minY > Lin1(kr).Left_X Then
                                                        minY = Lin1(kr).Left_X
                                                    End If
                                                    Lin1(j).Top = Lin1(kr).Top + Lin1(kr).Height

                                                End If

                                            End If

                                        Next
                                        If maxY <> -1 And minY <> 999999 Then
                                            ' Centred between the children, e.g. child stubs at x
                                            ' 40 and 120 give 80.
                                            Lin1(j).Left_X = (maxY + minY) / 2
                                        End If
                                        Lin1(j).Height = -1 * (Lin1(j).Ft - Lin1(j).SFt + 1) * MSz(ix).Δh
                                        Lin1(j).RL = "L"
                                        Lin1(j).Width = 0

                                    Case Else

                                        sr = Split(Lin1(j).LNo, ",")
                                        For row = LBound(sr) To UBound(sr)
                                            If Not sr(row) = "" Then
                                                kr = Lx(CShort(sr(row)), k - 1, 1, ix)

                                                If kr Then
                                                    If maxY < Lin1(kr).Top Then
                                                        maxY = Lin1(kr).Top
                                                    End If
                                                    If minY > Lin1(kr).Top Then
                                                        minY = Lin1(kr).Top
                                                    End If
                                                    Lin1(j).Left_X = Lin1(kr).Left_X + Lin1(kr).Width
                                                End If

                                            End If
                                        Next
                                        If maxY <> -1 And minY <> 999999 Then
                                            ' Children at Top 100 and 160 place the line at 130.
                                            Lin1(j).Top = (maxY + minY) / 2
                                        End If

                                        leng = (Lin1(j).Ft - Lin1(j).SFt + 1) * MSz(ix).Δw
                                        Lin1(j).Width = IIf(LR = "L", leng, -1 * leng)
                                        Lin1(j).RL = LR
                                        Lin1(j).Height = 0


                                End Select

                                ' In the last round colouring is first reset, then set to the
                                ' winner style if 試合結果チェック finds a win for VNo at round
                                ' wk(ix).Fight; Tnmtype "3" also pins the line to Centery.
                                If k = wk(ix).lcnt Then
                                    Lin1(j).LineP = wk(ix).NLineP
                                    Lin1(j).VicterL = "0"

                                    If 試合結果チェック(Lin1(j).VNo, wk(ix).Fight, ix) Then
                                        Lin1(j).LineP = wk(ix).VLineP
                                        Lin1(j).VicterL = "1"
                                    End If
                                    If wk(ix).Tnmtype = "3" Then
                                        Lin1(j).Top = wk(ix).Centery
                                    End If

                                End If

                                sr = Split(Lin1(j).LNo, ",")
                                For row = LBound(sr) To UBound(sr)
                                    If Not sr(row) = "" Then
                                        dt = Lx(CShort(sr(row)), k - 1, 1, ix)
                                        If dt Then
                                            ' Each child stub is handled once: uLin(dt) is cleared
                                            ' after its connector has been placed.
                                            If uLin(dt) Then
                                                For sSr = 1 To 2
                                                    For r = 1 To Xp
                                                        If dVic(r) Then
                                                            Vc = dVic(r)
                                                            ' The first pass looks only for a connector with
                                                            ' exactly the child's LNo and the second accepts one
                                                            ' whose LNo InStr2 matches, so an exact match is
                                                            ' always preferred.
                                                            If (sSr = 1 And Lin1(dt).LNo = Lin1(Vc).LNo) Or (sSr = 2 And InStr2(Lin1(Vc).LNo, Lin1(dt).LNo)) Then

                                                                Lin1(Vc).Visible = "0"
                                                                Lin1(Vc).Pc = PP
                                                                Lin1(Vc).Page = wk(ix).Page
                                                                Lin1(Vc).Wx = ix
                                                                Select Case wk(ix).Tnmtype
                                                                    Case "1"
                                                                        Lin1(Vc).Left_X = Lin1(dt).Left_X
                                                                        Lin1(Vc).Top = Lin1(dt).Top + Lin1(dt).Height
                                                                        Lin1(Vc).Height = 0
                                                                        ' In Tnmtype "1" the connector is horizontal from
                                                                        ' the child's upper end to the parent's x, e.g. from
                                                                        ' 40 to 80 gives width 40.
                                                                        Lin1(Vc).Width = Lin1(j).Left_X - Lin1(dt).Left_X
                                                                        Lin1(Vc).RL = "L"
                                                                    Case Else

                                                                        Lin1(Vc).Top = Lin1(dt).Top
                                                                        Lin1(Vc).Left_X = Lin1(dt).Left_X + Lin1(dt).Width
                                                                        Lin1(Vc).Width = 0
                                                                        ' The connector runs from the child's Top to the
                                                                        ' parent's Top, e.g. 100 to 130 gives 30, and it is
                                                                        ' negative when the child is below.
                                                                        Lin1(Vc).Height = Lin1(j).Top - Lin1(dt).Top
                                                                        Lin1(Vc).RL = LR

                                                                End Select

                                                                ' The connector is used up so the next child cannot
                                                                ' take it, and GoTo leaves both search loops at
                                                                ' once.
                                                                dVic(r) = 0
                                                                GoTo NxLin
                                                            End If
                                                        End If
                                                    Next
                                                Next
NxLin:
                                                uLin(dt) = 0
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        End If


                    Next


                    p = p + blk(ix, PP, bb).gyo
                Next
            Next

        Next

        Erase uLin
        Erase dVic

    End Sub
    ''' <summary>
    ''' Resets three lines of row sStr to the normal style: its round-Ft lines from Lx(No, Ft, 1,
    ''' ix) and Lx(No, Ft, 2, ix) and the next round's Lx(No, Ft + 1, 1, ix); a non-numeric sStr
    ''' changes nothing.
    ''' </summary>
    Public Sub 指定ラインクリア(ByRef sStr As String, ByRef Ft As Short, ByRef ix As Short)
        On Error Resume Next
        '指定した行の罫線色をクリアする
        If Not IsNumeric(sStr) Then
            Exit Sub
        End If
        Dim No As Short = CType(sStr, Short)
        Dim bb As Integer
        bb = Lx(No, Ft, 1, ix)
        If bb Then
            Lin1(bb).VicterL = "0"
            Lin1(bb).LineP = wk(ix).NLineP
        End If
        bb = Lx(No, Ft, 2, ix)
        If bb Then
            Lin1(bb).VicterL = "0"
            Lin1(bb).LineP = wk(ix).NLineP
        End If
        bb = Lx(No, Ft + 1, 1, ix)
        If bb Then
            Lin1(bb).VicterL = "0"
            Lin1(bb).LineP = wk(ix).NLineP
        End If

    End Sub
    ''' <summary>
    ''' Draws sheets sp to ep in a fixed order: first-round stubs, then the round-by-round joins
    ''' that need those stubs, an index rebuild, and, unless blockVic is False, the winner box at
    ''' round wk(i).Fight.
    ''' </summary>
    Public Sub 罫線自動描画(ByVal sp As Short, ByVal ep As Short, Optional ByVal blockVic As Boolean = True)
        On Error Resume Next
        Dim i As Short
        For i = sp To ep
            おまかせ初期罫線(i)

            おまかせ連結罫線(i)
            Lin_index()
            If blockVic Then

                ブロック優勝者自動セット(i, wk(i).Fight)
            End If

        Next
    End Sub
    ''' <summary>
    ''' Reserves spare Lin1 slots before drawing sheets sp to ep, marked Visible "2" so every
    ''' routine that skips hidden lines ignores them until they are filled; a is the total row count
    ''' of those sheets and SheedCntGet fills L and S from it.
    ''' </summary>
    Public Sub ReDim_Lin1(ByVal sp As Short, ByVal ep As Short, Optional ByVal Ft As Short = 1)
        On Error Resume Next
        Dim x, a As Short
        a = 0
        For x = sp To ep
            a = a + wk(x).cnt
        Next
        If Lin1 Is Nothing Then
            ReDim Lin1(0)
        End If

        Dim c1 As Object = UBound(Lin1)
        Dim L, S, P As Short
        SheedCntGet(a, L, S, P)
        Dim sLen As Short
        ' The S term counts only when starting at round 1 and a differs from L, and it is doubled.
        sLen = IIf(Ft = 1 And Not (a = L), S, 0) * 2
        P = L
        For x = 2 To 11
            If Ft <= x Then
                ' Each round from Ft onward adds twice the current P; CShort rounds halves to
                ' even, so P 3 becomes 2 and P 5 becomes 2. Example: L 8, S 0, Ft 1 add 16, 8 and
                ' 4, so sLen is 28.
                sLen += P * 2
            End If
            P = CShort(P / 2)
            If P <= 1 Then
                Exit For
            End If

        Next
        ' Three extra slots are added on top, so L 8 grows the array by 31.
        ReDim Preserve Lin1(c1 + sLen + 3)
        For x = c1 + 1 To c1 + sLen + 3
            Lin1(x).Visible = "2"
        Next
        Exit Sub


    End Sub
End Module
