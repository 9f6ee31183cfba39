''' <summary>
''' Builds a draw order from an entrant grid: seeded entrants (cell 4) go to fixed positions, and
''' entrants of the same club (cell 3) are spread apart. SortSd drives the process. It weights each
''' draw position, with the first odd positions in ord's order counting double. It counts clubs with
''' Add_Syozoku, and Block_split cuts the positions into ordered blocks, kept per club size in
''' SBlock. With SFlg = 0 the grid is sorted straight by seed position. Otherwise NameGrid1 serves
''' as a working copy: extra seeds are handed out, each unseeded entrant is placed in a block
''' without clubmates where possible, and NameGrid is re-sorted by position. 重複入替 then swaps out
''' same-club pairs left in one block, and 重複チェック lists any that remain in emsg.
''' </summary>
Module Module25
    ''' <summary>
    ''' Seeded rows of NameGrid as (row, seed number) pairs, filled from index 1 and rebuilt on each
    ''' SortSd call.
    ''' </summary>
    Private sdRow() As wsd
    ''' <summary>
    ''' Block ranges indexed by club size and block number: SBlock(K, j) is the j-th position range
    ''' for clubs with K members, so clubs of equal size share the same blocks.
    ''' </summary>
    Private SBlock(0, 0) As dt1
    ''' <summary>
    ''' Cleared by 重複入替; SortSd and 重複チェック each have their own emsg parameter, which hides this
    ''' field inside them.
    ''' </summary>
    Public emsg As String
    Public Sub SortSd(ByRef NameGrid As DataGridView, ByRef NameGrid1 As DataGridView, ByRef SFlg As Short, ByRef emsg As String)
        'NameGrid 名前,団体,所属　入力シート
        'NameGrid1分配後シート 組み合わせ作成入力シート
        On Error Resume Next
        ' Entrants are rows 1 to RowCount - 2, so c = RowCount - 2; row 0 and the last row are
        ' left out, and fewer than two entrants returns with nothing changed.
        If NameGrid.RowCount <= 3 Then Exit Sub
        Dim i As Short
        '①人数取得、順番作成、人数ごとにいくつもらえるか考える
        Dim c As Short              '参加人数
        Dim sCnt As Short           '所属数
        Dim sameF As Boolean        '同じ所属がいる時
        Dim j, K, L, M, N, o As Short    'ループ用
        Dim cnt As Short
        Dim Q As Short              '改行の位置
        Dim MaxG As Short           '最大同一所属が何シード分離されるか？
        Dim MaxTani As Double = 9999    '点数加算式では１０００点をつけるため最大100シード以上はとらない
        Dim MxSheed As Integer = 0      '最大シード数
        Dim ord() As Short = Nothing
        Dim dt2() As dt1 = Nothing
        Dim wet() As etdt
        Dim pnt() As dsdt
        Dim sz() As Short
        Dim dt() As Short
        Dim saF() As Boolean
        Dim g1 As Short, g3 As Short, gp As Short
        Dim st As Short, ed As Short
        Dim SrtMs As String
        Dim Sit() As String
        Dim kCol As Integer
        Dim maxR As Short, maxL As Short, odd As Short
        With NameGrid
            c = .RowCount - 2
            Order_Make(c, ord, wk(ix).Important)
            SheedCntGet(c, maxR, maxL, odd)
            ReDim wet(c)
            For i = 1 To c
                K = ord(i)
                ' wet is indexed by draw position, not by row: ord lists positions, the first odd
                ' of them get weight 2 (a seed counts as two entrants), the rest 1, and
                ' Block_split sums these weights to cut blocks.
                wet(K).Sheed = IIf(i > odd, 1, 2)
            Next
        End With
        Dim SCnts As Short = 0
        For j = 1 To c
            SCnts = SCnts + wet(j).Sheed
        Next

        If SCnts = 0 Then
            'シード枠なし
        Else
            '色々用意
            '二段階処理 一段階目はシード取得
            Dim NCol As Short
            With NameGrid
                ' A temporary column holds the position or sort key for each row. Only the SFlg =
                ' 0 path removes it. Mono gives no cell of a new column to the row being added at
                ' the current cell, and its Sort then fails: the current cell is left first.
                .CurrentCell = Nothing
                .ColumnCount = .ColumnCount + 1
                NCol = .ColumnCount - 1
                ' Row 0 gets the lowest key so it stays first: Mono sorts an empty key last.
                .Rows(0).Cells(NCol).Value = "0000"
                N = 0
                sdRow = Nothing
                ' Also finds MxSheed, the highest seed number, which bounds the next loop; with no
                ' seeded rows MxSheed stays 0 and the empty sdRow is never read.
                For i = 1 To c
                    If IsNumeric(.Rows(i).Cells(4).Value) Then
                        If MxSheed < CDbl(.Rows(i).Cells(4).Value) Then MxSheed = .Rows(i).Cells(4).Value
                        N = N + 1
                        ReDim Preserve sdRow(N)
                        sdRow(N).row = i
                        sdRow(N).val1 = .Rows(i).Cells(4).Value
                    End If
                Next
                sCnt = 0
                pnt = Nothing
                Dim sitCnt As Short = 0
                ' Seeded rows go in by ascending seed number, so each club is created by its
                ' lowest seeded member and keeps that seed in Sheed; unseeded rows follow below,
                ' and a club with no seed keeps MaxTani there.
                For j = 1 To MxSheed
                    For i = 1 To UBound(sdRow)
                        If sdRow(i).val1 = j Then
                            Add_Syozoku(pnt, sCnt, NameGrid, sdRow(i).row, MaxTani) '所属を抜き出し所属にいる人数をカウント
                            sitCnt = sCnt                                       '同じシードのデータをまとめて一人一人の所属を抜き出す為
                        End If
                    Next
                Next
                For i = 1 To c
                    If Not IsNumeric(.Rows(i).Cells(4).Value) Then
                        Add_Syozoku(pnt, sCnt, NameGrid, i, MaxTani) '所属を抜き出し所属にいる人数をカウント
                    End If
                Next

                'ここで1つの所属から複数のシードが出ていたらMaxGに代入
                MaxG = 0
                ' MaxG is the size of the largest club; it sizes SBlock and sz and is the divisor
                ' count the duplicate passes hand to Block_split.
                For i = 1 To sCnt
                    If MaxG < pnt(i).all Then MaxG = pnt(i).all
                Next
                ' M sizes SBlock's second dimension; sz(K) holds how many blocks clubs of size K
                ' use.
                M = JustGet(MaxG)         '最低何シードに分ければ同所属が分離できるか？
                ReDim SBlock(MaxG, M)
                ReDim sz(MaxG)
                For i = 1 To sCnt
                    K = pnt(i).all
                    ' One-member clubs get sz(1) = 1 and no ranges; their entrants later take the
                    ' first free position.
                    If K <> 1 Then
                    Else
                        sz(K) = 1
                        GoTo NextI
                    End If
                    sz(K) = JustGet(K)      '同所属が何枚使われているか カウントして最大シード
                    ' Block_split cuts positions 1..c into ordered blocks; only the first sz(K)
                    ' are kept, and when it built fewer, the guard copies just those.
                    Block_split(c, K, wet, dt2)
                    For j = 1 To sz(K)
                        If UBound(dt2) >= j Then
                            SBlock(K, j) = dt2(j)
                        End If
                    Next
NextI:
                Next
            End With
            ' No club spreading on this path: each seeded entrant goes to position ord(seed) and
            ' the others fill the gaps.
            If SFlg = 0 Then
                With NameGrid
                    ReDim saF(c)
                    For i = 1 To c
                        If IsNumeric(.Rows(i).Cells(4).Value) Then
                            ' Seed 3 with ord(3) = 6 gives key "0006"; four digits make the text
                            ' sort follow numeric order, and saF marks the position as taken.
                            N = ord(.Rows(i).Cells(4).Value)
                            .Rows(i).Cells(NCol).Value = Format(N, "0000")
                            saF(N) = True
                        End If
                    Next                    '入れ終わった
                    '穴が開いていたら空いてるシードへ
                    K = 1
                    For i = 1 To c  '入れ終わっていない参加者で
                        If Not IsNumeric(.Rows(i).Cells(NCol).Value) Then
                            For L = K To c  'シード順
                                If Not saF(L) Then
                                    .Rows(i).Cells(NCol).Value = Format(L, "0000")
                                    K = L + 1
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                    ' After sorting, the key column is dropped and the duplicate passes at the end
                    ' are not reached.
                    .Sort(.Columns(NCol), System.ComponentModel.ListSortDirection.Ascending)
                    .ColumnCount = .ColumnCount - 1
                    Exit Sub
                End With
            End If

            '同一所属連続しないよう　所属の多い順に並べる。
            If sCnt > 1 Then
                ' Exchange sort puts larger clubs first; later lookups match by club name, so only
                ' the order changes.
                For j = 1 To sCnt - 1
                    For o = j + 1 To sCnt
                        If pnt(j).all < pnt(o).all Then
                            Dim ppt As dsdt = pnt(j)
                            pnt(j) = pnt(o)
                            pnt(o) = ppt
                        End If
                    Next
                Next
            End If

            ' NameGrid1 is the working copy; its cell 0 holds the entrant's NameGrid row number,
            ' which is the value later written into position slots.
            NameGrid1.Rows.Clear()
            MxSheed = 0

            With NameGrid1
                .RowCount = NameGrid.RowCount
                .ColumnCount = NameGrid.ColumnCount + 2   '一時作業欄 u
                Dim m1 As Short
                For i = 1 To c
                    .Rows(i).Cells(0).Value = i
                    For m1 = 1 To NCol - 1
                        .Rows(i).Cells(m1).Value = NameGrid.Rows(i).Cells(m1).Value
                    Next
                Next
                ' kCol equals NCol, which exists in NameGrid1 because it has two more columns than
                ' NameGrid.
                kCol = NCol
                .Rows(0).Cells(kCol).Value = "0000"    ' row 0 first, as above
                Dim wId As Short = 0            '各所属が何グループ作成されたか？

                For m1 = 1 To c         'ｸﾞﾙｰﾌﾟ作成開始
                    g3 = MaxTani
                    g1 = MaxTani
                    ' A club not found keeps 9999 in both key parts, so it sorts after every found
                    ' club.
                    For o = 1 To sCnt
                        If pnt(o).Syoz = NameGrid.Rows(m1).Cells(3).Value Then
                            g3 = MaxTani - pnt(o).all
                            g1 = pnt(o).Sheed
                            wId = o                 '所属の番号記録（フィルターの内何番目か）
                            Exit For
                        End If
                    Next
                    If IsNumeric(.Rows(m1).Cells(4).Value) Then
                        If MxSheed < CDbl(.Rows(m1).Cells(4).Value) Then MxSheed = .Rows(m1).Cells(4).Value
                    End If
                    SrtMs = .Rows(m1).Cells(3).Value.ToString
                    ' Key = 9999 minus club size, the club's best seed, club name padded to 12,
                    ' row number. A club of 3 with best seed 2, row 5 gives "9996" & "0002" & name
                    ' & "0005", so large clubs come first and each club's rows stay together.
                    .Rows(m1).Cells(kCol).Value = Format(g3, "0000") & Format(g1, "0000") & SrtMs.PadRight(12) & Format(.Rows(m1).Cells(0).Value, "0000")
                Next
                .Sort(.Columns(kCol), System.ComponentModel.ListSortDirection.Ascending)
            End With
            '降　改行部分の選出方法は所属数／シードグループ
            Q = Int(((odd) + (sCnt - 1)) / sCnt)
            N = MxSheed
            ' o caps the highest seed number handed out: odd when c < 8, else the smaller of odd
            ' and Int(c / 8); c = 20 and odd = 8 give 2.
            If c < 8 Then
                o = odd
            Else
                If odd < Int(c / 8) Then
                    o = odd
                Else
                    o = Int(c / 8)
                End If
            End If
            ' Extra seeds are given only while the highest existing seed number is below odd, and
            ' they are written to NameGrid1 cell 4 only.
            If MxSheed < odd Then
                With NameGrid1
                    ' Each round gives each club at most one new seed: SrtMs holds the club just
                    ' seeded in this round, and the sort keeps a club's rows together, so its
                    ' other rows are passed over until the next round.
                    For i = 1 To Q      '改行ポインタ
                        SrtMs = "$$"
                        For j = 1 To c
                            If Not IsNumeric(.Rows(j).Cells(4).Value) And
                                .Rows(j).Cells(3).Value.ToString <> SrtMs And
                                .Rows(j).Cells(3).Value.ToString <> "" Then
                                cnt = 0
                                For K = 1 To c
                                    If j <> K And
                                       .Rows(K).Cells(3).Value.ToString <> "" And
                                       IsNumeric(.Rows(K).Cells(4).Value) And
                                        .Rows(j).Cells(3).Value = .Rows(K).Cells(3).Value Then
                                        cnt = cnt + 1
                                    End If
                                Next
                                ' A club with fewer than i seeded members takes the next number.
                                ' Exit For leaves only the row loop; later rounds leave at once
                                ' because N stays above o.
                                If cnt < i Then
                                    N = N + 1
                                    If N > o Then
                                        'シードがおさまりきらなくなったので
                                        Exit For
                                    End If
                                    .Rows(j).Cells(4).Value = N
                                    SrtMs = .Rows(j).Cells(3).Value
                                End If
                            End If
                        Next
                    Next
                End With
            End If
            '同じ所属が近づかないようあらかじめ入れておく

            '③あらかじめシードに入っている人を入れておく
            ReDim Sit(c)

            ' NameGrid rows 1..c now serve as position slots: NCol of row N holds the entrant
            ' (NameGrid1 cell 0) placed at position N. The other NameGrid cells still describe
            ' entrant rows and are read through that number (gp). Sit keeps a copy of the seeded
            ' placements.
            With NameGrid1
                For i = 1 To c
                    If IsNumeric(.Rows(i).Cells(4).Value) Then
                        N = ord(.Rows(i).Cells(4).Value)
                        NameGrid.Rows(N).Cells(NCol).Value = .Rows(i).Cells(0).Value
                        Sit(N) = .Rows(i).Cells(0).Value
                    End If
                Next

                '④　空いているシードに入れていく　②で計算した間隔で入れる
                K = 0                                                   'シフト変数
                ' This takes up to three passes. In passes 1 and 2, a block that already holds a
                ' seeded member of the same club is skipped. In pass 3 the entrant is placed
                ' anyway. If any position is still empty after pass 1 or 2, every position is reset to
                ' the pre-seeded Sit snapshot and the next pass starts over.
                For j = 1 To 3
                    For i = 1 To c
                        If Not IsNumeric(.Rows(i).Cells(4).Value) Then
                            ' N is the club's size, which picks its blocks in SBlock and their
                            ' count sz(N); a name not in pnt gives 0, and sz(0) = 0 gives no
                            ' tries.
                            N = SyozokuSuGet(.Rows(i).Cells(3).Value, pnt, sCnt)
                            Select Case sz(N)
                                Case 1
                                    ' Continue For here goes on to the next entrant in the For i
                                    ' loop.
                                    For L = 1 To c
                                        If Not IsNumeric(NameGrid.Rows(L).Cells(NCol).Value) Then
                                            NameGrid.Rows(L).Cells(NCol).Value = .Rows(i).Cells(0).Value
                                            Exit For
                                        End If
                                    Next
                                    Continue For
                                Case Else
                                    ' Tries up to twice the block count. K is not reset between
                                    ' entrants, so the next entrant starts at the following block,
                                    ' which spreads a club's members; K wraps to 1 once it passes
                                    ' sz(N).
                                    For M = 1 To sz(N) * 2      '人数 ２こずつシードを入れる
                                        K = K + 1               'シフト数
                                        If K > sz(N) Then K = 1
                                        st = SBlock(N, K).srt
                                        ed = SBlock(N, K).SEnd
                                        L = 1
                                        sameF = False            '同じ所属がいる時
                                        ' Scans the block's filled positions for an entrant of the
                                        ' same club; gp <= c keeps only entrant numbers.
                                        For o = st To ed Step L
                                            If IsNumeric(NameGrid.Rows(o).Cells(NCol).Value) Then
                                                gp = NameGrid.Rows(o).Cells(NCol).Value
                                                If gp <= c Then             'シードであること
                                                    If .Rows(i).Cells(3).Value = NameGrid.Rows(gp).Cells(3).Value Then
                                                        sameF = True
                                                        Exit For
                                                    End If
                                                End If
                                            End If
                                        Next
                                        ' In pass 3 a block holding a clubmate is accepted; the
                                        ' entrant takes the block's first empty position and NextC
                                        ' moves on. If no tried block has room, the entrant stays
                                        ' unplaced in this pass.
                                        If Not sameF Or (sameF And j = 3) Then                    '同じ所属がいない
                                            For o = st To ed Step L
                                                If Not IsNumeric(NameGrid.Rows(o).Cells(NCol).Value) Then
                                                    NameGrid.Rows(o).Cells(NCol).Value = .Rows(i).Cells(0).Value
                                                    GoTo NextC
                                                End If
                                            Next
                                        End If
                                    Next
                            End Select
                        End If
NextC:
                    Next
                    ' The passes end early once all c positions are filled.
                    sameF = True
                    For i = 1 To c
                        If Not IsNumeric(NameGrid.Rows(i).Cells(NCol).Value) Then sameF = False
                    Next
                    If sameF Then
                        Exit For   ' かんり済みなら抜ける
                    End If
                    If j < 3 Then
                        For i = 1 To c
                            NameGrid.Rows(i).Cells(NCol).Value = Sit(i)
                        Next
                    End If
                Next
            End With
            ' Inverts the position table: if position 3 holds entrant 7, dt(7) = 3 and row 7 gets
            ' key "00003". Row 0's "0000" sorts first as a prefix of every five-digit key.
            ReDim dt(c)
            With NameGrid
                For i = 1 To c
                    dt(.Rows(i).Cells(NCol).Value) = i
                Next
                For i = 1 To c
                    .Rows(i).Cells(NCol).Value = Format(dt(i), "00000")
                Next
                .Sort(.Columns(NCol), System.ComponentModel.ListSortDirection.Ascending)
            End With
        End If
        ' Both passes work on the grid in draw order and rebuild the blocks from MaxG; they also
        ' run when SCnts is 0.
        Call 重複入替(c, MaxG, wet, NameGrid)

        ' The Boolean result is not used; the emsg parameter carries the list back.
        Call 重複チェック(c, MaxG, wet, emsg, NameGrid)
    End Sub

    ''' <summary>
    ''' Cuts positions 1..dcnt into up to JustGet(divcnt) consecutive blocks of about equal weight,
    ''' then reorders them into wBlock(1..c) for SortSd and the duplicate passes.
    ''' </summary>
    Private Sub Block_split(ByRef dcnt As Short, _
                            ByRef divcnt As Short, _
                           ByRef wEt() As etdt, _
                           ByRef wBlock() As dt1)      'この関数はシードではない人が主に調べる
        'dcnt 数
        '定数sd　所属数
        '割り算 当数/定数
        On Error Resume Next
        Const punt = 1
        wBlock = Nothing
        If dcnt = 0 Or divcnt = 0 Then Exit Sub
        Dim i As Short, j As Short, c As Short, L As Short, N As Short, M As Short
        Dim o As Short
        Dim A() As Short = Nothing
        Dim sh As Short, ed As Short
        Dim dt2() As dt1 = Nothing
        Dim Sit() As String
        Call SheedCntGet(dcnt, sh, ed, o)
        M = JustGet(divcnt)
        ' Target weight per block, rounded to Short: ed + o * 2 = 12 and M = 4 give N = 3.
        N = (ed + o * 2) / M                               '一山いくらか
        c = 1
        ReDim dt2(c) : dt2(c).srt = 1        '当数ブロック
        ReDim Sit(c)
        j = 0
        For i = 1 To dcnt
            j = j + wEt(i).Sheed          'シードは2人分と計算
            ' A block closes only when the running weight equals N exactly; once M blocks exist no
            ' new one opens, and the SEnd update below stretches the last block to dcnt. Weights
            ' 2, 1, 1, 2 with N = 3 close block 1 at position 2, and block 2 starts at 3.
            If j = N Then
                dt2(c).SEnd = i
                If c < M Then
                    c = c + 1
                    ReDim Preserve dt2(c)
                    ReDim Preserve Sit(c)
                    j = 0
                    dt2(c).srt = i + punt
                End If
            End If
            dt2(c).SEnd = i
        Next

        'wk(ix).Important によってシード順を先決めする　ここがシードのアルゴリズム
        Order_Make(c, A, wk(ix).Important)
        'wB順からBにシード順でぶち込む
        Dim S() As Short
        ReDim S(c)
        ' S is the inverse of A: S(L) is the block that A puts at rank L.
        For L = 1 To c
            S(A(L)) = L
        Next
        ReDim wBlock(c)
        N = 0
        'まずシードを入れていく　偶数枠に。 10人以上にしたいからこのやり方かな。
        For L = 1 To 4
            If L <= c Then
                i = S(L)
                N = N + 1
                wBlock(N) = dt2(i)
                Sit(i) = N
            End If
        Next
        For L = 1 To c Step 2
            If Sit(L) = "" Then
                N = N + 1
                wBlock(N) = dt2(L)
                Sit(L) = N
            End If
        Next
        For L = 1 To c           '空いていたら左詰めで
            If Sit(L) = "" Then
                N = N + 1
                wBlock(N) = dt2(L)
                Sit(L) = N
            End If
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the blocks and, for every pair of positions in one block with the same non-empty
    ''' club, appends "L ：M 重複" to emsg, with lines joined by vbCr; returns False if any pair was
    ''' found.
    ''' </summary>
    Private Function 重複チェック(ByRef dcnt As Short,
     ByRef maxcnt As Short,
                           ByRef wEt() As etdt,
                           ByRef emsg As String, ByRef NameGrid As DataGridView) As Boolean
        Dim ret As Boolean = True
        On Error Resume Next
        Dim i, L, M As Short
        Dim wBlock() As dt1 = Nothing
        Call Block_split(dcnt, maxcnt, wEt, wBlock)
        With NameGrid
            For i = 1 To UBound(wBlock)
                For L = wBlock(i).srt To wBlock(i).SEnd - 1
                    If .Rows(L).Cells(3).Value.ToString <> "" Then
                        For M = L + 1 To wBlock(i).SEnd
                            If .Rows(M).Cells(3).Value.ToString <> "" Then
                                If .Rows(L).Cells(3).Value.ToString = .Rows(M).Cells(3).Value.ToString Then
                                    If emsg <> "" Then emsg = emsg & vbCr
                                    emsg = emsg & L & " ：" & M & " 重複"
                                    ret = False
                                End If
                            End If
                        Next
                    End If
                Next
            Next
        End With
        Return ret
    End Function
    ''' <summary>
    ''' For a same-club pair in a block, looks for another block holding no member of that club and,
    ''' in it, a row with an empty seed cell whose club is absent from the first block, then swaps
    ''' cells 0 to 6 of those two rows.
    ''' </summary>
    Private Sub 重複入替(ByRef dcnt As Short,
     ByRef maxcnt As Short,
                           ByRef wEt() As etdt,
                           ByRef NameGrid As DataGridView)
        On Error Resume Next
        Dim i, L, M, j, O, K As Short
        Dim swp As String
        Dim flg As Boolean
        Dim wBlock() As dt1 = Nothing
        Call Block_split(dcnt, maxcnt, wEt, wBlock)
        ' Clears the module-level emsg, not the string SortSd later passes to 重複チェック.
        emsg = ""
        With NameGrid
            For i = 1 To UBound(wBlock)
                For L = wBlock(i).srt To wBlock(i).SEnd - 1
                    ' Nothing becomes "" so ToString and the comparisons below work.
                    If .Rows(L).Cells(3).Value Is Nothing Then .Rows(L).Cells(3).Value = ""
                    If .Rows(L).Cells(3).Value.ToString <> "" Then
                        For M = L + 1 To wBlock(i).SEnd
                            If .Rows(M).Cells(3).Value Is Nothing Then .Rows(M).Cells(3).Value = ""
                            If .Rows(M).Cells(3).Value.ToString <> "" Then
                                If .Rows(L).Cells(3).Value.ToString = .Rows(M).Cells(3).Value.ToString Then
                                    For j = 1 To UBound(wBlock)
                                        If j <> i Then
                                            For O = wBlock(j).srt To wBlock(j).SEnd
                                                If .Rows(O).Cells(3).Value IsNot Nothing Then
                                                    ' A block that already holds this club is skipped;
                                                    ' NextC goes on to the next block j.
                                                    If .Rows(M).Cells(3).Value = .Rows(O).Cells(3).Value Then GoTo NextC
                                                End If
                                            Next
                                            For O = wBlock(j).srt To wBlock(j).SEnd
                                                ' Only rows with an empty seed cell are moved into
                                                ' block i; a candidate whose club is already in
                                                ' block i is passed over via NextJ.
                                                If .Rows(O).Cells(4).Value.ToString = "" Then
                                                    flg = False
                                                    For K = wBlock(i).srt To wBlock(i).SEnd
                                                        If .Rows(O).Cells(3).Value.ToString = .Rows(K).Cells(3).Value.ToString Then
                                                            flg = True
                                                            GoTo NextJ
                                                        End If
                                                    Next
                                                    If Not flg Then
                                                        For K = 0 To 6
                                                            If .Rows(O).Cells(K).Value Is Nothing Then .Rows(O).Cells(K).Value = ""
                                                            swp = .Rows(O).Cells(K).Value.ToString
                                                            .Rows(O).Cells(K).Value = .Rows(M).Cells(K).Value
                                                            .Rows(M).Cells(K).Value = swp
                                                        Next
                                                        ' NextM goes to the next block i, so each call makes
                                                        ' at most one swap per block.
                                                        GoTo NextM '次ｍ
                                                    End If
                                                End If
NextJ:
                                            Next
                                        End If
NextC:
                                    Next
                                End If
                            End If
                        Next
                    End If
                Next
NextM:
            Next
        End With
    End Sub
    ''' <summary>
    ''' Adds row i's club to sz: a known club gets all + 1; a new one is appended at sc + 1 with all
    ''' = 1 and Sheed set to the row's seed, or to maxc when the row has none. sc grows through
    ''' ByRef.
    ''' </summary>
    Private Sub Add_Syozoku(ByRef sz() As dsdt,
                            ByRef sc As Short,
                            ByRef Grid As DataGridView,
                            ByRef i As Short,
                            ByRef maxc As Double)
        'maxc 最大数　それより大きいものには 1000-
        On Error Resume Next
        Dim s As Short, Cnt As Boolean
        With Grid
            Cnt = False
            For s = 1 To sc
                If sz(s).Syoz = Nz(.Rows(i).Cells(3).Value, "") Then
                    sz(s).all = sz(s).all + 1
                    Cnt = True
                    If IsNumeric(.Rows(i).Cells(4)) Then
                        If sz(s).Sheed = maxc Or
                            .Rows(i).Cells(4).Value < sz(s).Sheed Then
                            sz(s).Sheed = .Rows(i).Cells(4).Value
                        End If
                    End If
                End If
            Next
            If Not Cnt Then
                sc = sc + 1
                ReDim Preserve sz(sc)
                With sz(sc)
                    .Syoz = Nz(Grid.Rows(i).Cells(3).Value, "")
                End With
                sz(sc).all = 1
                sz(sc).Sheed = maxc
                If IsNumeric(.Rows(i).Cells(4).Value) Then sz(sc).Sheed = .Rows(i).Cells(4).Value
            End If
        End With
    End Sub
    ''' <summary>
    ''' Returns the member count (all) of the named club, or 0 when no entry matches; SortSd uses it
    ''' as the index into sz and SBlock.
    ''' </summary>
    Private Function SyozokuSuGet(ByRef syozoku As String, ByRef sz() As dsdt, ByRef sc As Short) As Short
        On Error Resume Next
        Dim s As Short
        SyozokuSuGet = 0
        For s = 1 To sc
            If syozoku = sz(s).Syoz Then
                SyozokuSuGet = sz(s).all
                Exit For
            End If
        Next
    End Function
    Public Sub Grid_Default(ByRef Grid As DataGridView)
        On Error Resume Next
        Grid.Rows.Clear()
    End Sub
    Public Structure tfk
        Dim l As Short
        Dim i As Short
        Dim j As Short
    End Structure
    '↓重複チェック、入れ替え用
    ''ブロック分割
    Public Structure dsdt
        ''' <summary>
        ''' Club name as read from cell 3.
        ''' </summary>
        Public Syoz As String
        Public cnt As Short
        ''' <summary>
        ''' Number of entrants counted for this club.
        ''' </summary>
        Public all As Short
        ''' <summary>
        ''' Club's lowest seed number, or MaxTani (9999) when it has none; this feeds the second
        ''' part of the NameGrid1 sort key.
        ''' </summary>
        Public Sheed As Short
    End Structure
    ''' <summary>
    ''' One seeded row: row is its NameGrid row number, val1 its seed number.
    ''' </summary>
    Private Structure wsd
        Public row As Short
        Public val1 As Short
    End Structure
End Module
