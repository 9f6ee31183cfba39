' Adjusts and queries the round structure of tournament blocks held in the shared wk, Lin1, Lin2,
' Lx, rt and admin data. 回戦数変更 changes a block's round count, moves Lin1 lines between kinds L1
' and L3, updates their visibility, then recomputes coordinates with 座標更新 and rebuilds indexes
' with Lin_index, in that order. 試合数カウント and 特殊試合数カウント count distinct Lin1 entries per round into
' a dvdt array. 特殊回戦位置取得 scans that array for the first round whose count fits a participant
' count, and 回戦位置取得 searches rounds from the top down. Most routines run under On Error Resume
' Next, so a failing step is skipped silently.
Option Strict Off
Option Explicit On

Module Module13

    Public Sub 回戦数変更(ByRef Ft As Short, ByRef ix As Short)
        On Error Resume Next

#If 1 Then
        ' Snapshot of the block before its Fight changes; the growing branch below still needs the
        ' old round number through tmpwk.Fight.
        tmpwk = wk(ix)
        tmpMSz = MSz(ix)

        Dim Flg2 As Integer
        Dim i, j3 As Integer
        Dim k As Integer
        Dim a As Short
        Dim j As Short
        Dim Pt11() As Integer = Nothing
        Dim Pt12() As Integer = Nothing
        a = 0
        Dim x1, x2 As Single

        If wk(ix).Fight > Ft Then

#If 1 Then
            ' Shrinking: at the new last round, L3 lines go back to L1 and a records that one did.
            ' Lines below Ft, or L1 lines at Ft, are shown ("0") and the rest hidden ("1"); lines
            ' marked "2" are never touched.
            For i = 1 To admin.lcnt(1)
                If Lin1(i).Wx = ix And Lin1(i).Visible <> "2" Then
                    If Lin1(i).Ft = Ft And Lin1(i).kind = "L3" Then
                        Lin1(i).kind = "L1"
                        a = 1
                    End If

                    '追加 L1の近接ラインも削除
                    If Lin1(i).Ft < Ft Or Lin1(i).Ft = Ft And Lin1(i).kind = "L1" Then
                        Lin1(i).Visible = "0"
                    Else
                        Lin1(i).Visible = "1"
                    End If
                End If
            Next i

            ' If a line was turned back from L3, every connecting Lin2 line of the block is hidden
            ' as well.
            If a = 1 Then
                For i = 1 To admin.lcnt(2)
                    If Lin2(i).Wx = ix Then
                        Lin2(i).Visible = "1"
                    End If
                Next i
            End If
#End If

        Else
            If wk(ix).Fight < Ft Then
                For i = 1 To admin.lcnt(1)
                    If Lin1(i).Wx = ix And Lin1(i).Visible <> "2" Then
                        ' Growing: the L3 line at the old last round becomes L1, and Lin2 lines
                        ' with the same SNo take its LNo so they stay tied to it.
                        If Lin1(i).kind = "L3" And Lin1(i).Ft = tmpwk.Fight Then
                            Lin1(i).kind = "L1"
                            For j3 = 1 To admin.lcnt(2)
                                If Lin2(j3).Wx = ix And Lin2(j3).SNo = Lin1(i).SNo Then
                                    Lin2(j3).LNo = Lin1(i).LNo
                                End If
                            Next j3
                        End If
                        If Lin1(i).Visible = "1" Then
                            If Lin1(i).Ft < Ft Or (Lin1(i).Ft = Ft And Lin1(i).kind = "L1") Then
                                Lin1(i).Visible = "0"
                            End If
                        End If
                    End If
                Next i
            End If
        End If
        wk(ix).Fight = Ft
        ' Type "3" blocks use Ft line columns and the others Ft + 1, e.g. Ft = 3 gives lcnt 3 or
        ' 4.
        wk(ix).lcnt = IIf(wk(ix).Tnmtype = "3", Ft, Ft + 1)

        '移動した試合のライン座標の更新
        座標更新(ix)

        If wk(ix).Tnmtype = "3" Then
            j = 0
            a = 0
            Flg2 = 0
            ' Flg2 first holds the highest round among the block's lines; it is reused below as a
            ' match counter.
            For i = 1 To admin.lcnt(1)
                If Lin1(i).Wx = ix And Lin1(i).Visible <> "2" Then
                    If Flg2 < Lin1(i).Ft Then Flg2 = Lin1(i).Ft
                End If
            Next i

            ' Splits the lines of that top round into left-side (RL = "L") indexes in Pt11 and the
            ' others in Pt12, both 1-based.
            For i = 1 To admin.lcnt(1)
                If Lin1(i).Wx = ix And Lin1(i).Visible <> "2" And Lin1(i).Ft = Flg2 Then
                    If Lin1(i).RL = "L" Then
                        a = a + 1
                        ReDim Preserve Pt11(a)
                        Pt11(a) = i
                    Else
                        j = j + 1
                        ReDim Preserve Pt12(j)
                        Pt12(j) = i
                    End If
                End If
            Next i

            For i = 1 To admin.lcnt(2)
                Flg2 = 0
                If Lin2(i).Wx = ix And Lin2(i).Visible <> "2" Then
                    ' A Lin2 line matches on the left when some left line's right end equals its
                    ' Left_X exactly, and on the right when its right end lies within 1 of a
                    ' right-side line's right end.
                    For j3 = 1 To a
                        x1 = Lin1(Pt11(j3)).Left_X + Lin1(Pt11(j3)).Width
                        If x1 = Lin2(i).Left_X Then
                            Flg2 = Flg2 + 1
                            Exit For
                        End If
                    Next j3
                    x1 = Lin2(i).Left_X + Lin2(i).Width
                    For k = 1 To j
                        x2 = Lin1(Pt12(k)).Left_X + Lin1(Pt12(k)).Width
                        If x1 >= x2 - 1 And x1 <= x2 + 1 Then
                            Flg2 = Flg2 + 1
                            Exit For
                        End If
                    Next k
                    ' Exit For leaves j3 and k on the matched entries, so both ends of the first
                    ' Lin2 line matching on both sides become L3 and the search stops.
                    If Flg2 = 2 Then
                        Lin1(Pt11(j3)).kind = "L3"
                        Lin1(Pt12(k)).kind = "L3"
                        Exit For
                    End If
                End If
            Next i

        End If

        ' Runs after the kinds and coordinates above are final.
        Call Lin_index()
#End If

        If Err.Number <> 0 Then Err.Clear()

    End Sub

    '--------------------------------------------
    '機能：ブロック連結ラインに対しての処理
    '引数：
    '戻値：
    '備考：
    '--------------------------------------------
    Public Sub ブロック連結変更(ByRef ix As Short, ByRef kind As String)
        On Error Resume Next

        ' Only type "3" blocks have block-joining lines to change.
        If wk(ix).Tnmtype <> "3" Then Exit Sub

        Dim i As Integer
        Dim fg As Short
        Dim LNo() As String
        Dim wk1 As String
        Dim wk2 As String
        Dim wkLx As Integer

        For i = 1 To admin.lcnt(2)
            If Lin2(i).Wx = ix And Lin2(i).Visible <> "2" Then
                fg = Lin2(i).Ft
                ' LNo holds comma-terminated line numbers, so the last split element is empty; for
                ' "5,6,7," wk1 is "5" and wk2 is "7", the first and last real entries.
                LNo = Split(Lin2(i).LNo, ",")
                wk1 = LNo(LBound(LNo))
                wk2 = LNo(UBound(LNo) - 1)

                ' Lx maps a line number, round and block to a Lin1 index, where 0 means no line;
                ' the matching Lin1 lines at both ends receive the given kind.
                wkLx = Lx(CInt(wk1), fg, 1, ix)
                If wkLx <> 0 Then Lin1(wkLx).kind = kind
                wkLx = Lx(CInt(wk2), fg, 1, ix)
                If wkLx <> 0 Then Lin1(wkLx).kind = kind
            End If
        Next i

    End Sub
    '--------------------------------------------
    '機能：指定選手の連番最大試合を取得
    '引数：
    '戻値：
    '備考：コンディション「A:欠失選手登録済、B:位置未調整」
    '--------------------------------------------
    Public Function 最大回戦取得(ByRef ix As Short) As Short
        On Error Resume Next
        Dim pch As Short '開始位置
        Dim pcv As Short
        Dim j As Short
        Dim wkpcl As Short
        '同一総当り中の最大試合を探す
        Call wakucnt(ix, pch, pcv, wk(ix).kind)
        wkpcl = 0
        For j = 1 To admin.lcnt(1)
            If Lin1(j).Visible = "0" And Lin1(j).Wx >= pch And Lin1(j).Wx <= pcv Then
                If Lin1(j).Ft > wkpcl Then wkpcl = Lin1(j).Ft
            End If
        Next j

        最大回戦取得 = wkpcl
    End Function
    '--------------------------------------------
    '機能：指定総当り回数でグリッドする時の試合数のカウントをする。
    '引数：
    '戻値：
    '備考：
    '--------------------------------------------
    Public Sub 特殊試合数カウント(sp As Short, ep As Short, ByRef div1() As dvdt)
        On Error Resume Next

        Dim i As Short
        Dim j As Short
        Dim fg As Short
        試合数カウント(sp, ep, div1)
        fg = wk(sp).Fight
        ' Starting from the first block's last round, each later round gets half the previous
        ' count while it stays at least 2, e.g. 8 gives 4 then 2. The Double quotient is rounded
        ' back into a Short.
        If div1(fg).c > 2 Then
            j = div1(fg).c
            For i = fg + 1 To UBound(div1)
                j = j / 2
                If j < 2 Then Exit Sub
                div1(i).c = j

            Next i
        End If

    End Sub

    Public Sub 試合数カウント(sp As Short, ep As Short, ByRef div1() As dvdt)
        On Error Resume Next

        Dim Ft As Short
        Dim wFt As Short
        Dim j As Short
        Dim i As Short
        Dim k As Short
        Dim lix As Short
        Dim ff As String

        ' ReDim without Preserve clears the array, leaving every count 0 and every ids Nothing.
        ReDim div1(wk(sp).Fight + 10)
        k = UBound(Lx)
        For j = sp To ep
            ' Number of line columns per block: Fight for type "3", otherwise Fight + 1.
            Ft = wk(j).Fight + IIf(wk(j).Tnmtype = "3", 0, 1)
            For wFt = 1 To Ft
                For i = 1 To k
                    lix = Lx(i, wFt, 1, j)
                    If lix = 0 Then
                    Else
                        ' VB evaluates a For bound only once, so reusing Ft as the SFt round index
                        ' here does not change the wFt loop.
                        Ft = Lin1(lix).SFt
                        ff = Nz(div1(Ft).ids, "")
                        ' A Lin1 index reached from several slots or blocks is counted once per
                        ' round, and its id is appended with a trailing comma.
                        If ID重複チェック(ff, lix) = False Then
                            div1(Ft).c += 1
                            div1(Ft).ids &= lix & ","
                        End If
                    End If
                Next i
            Next wFt
        Next j
    End Sub
    '--------------------------------------------
    '機能：
    '引数：カンマ区切りの登録選手の文字列と選手refNo
    '戻値：同一D有：True 無：False
    '備考：同一選手を登録している場合は総試合数に加算しない
    '--------------------------------------------
    Private Function ID重複チェック(ByRef ids As String, ByRef id As Short) As Boolean
        On Error Resume Next
        Dim wid() As String
        Dim j As Short

        ' Returns True only when id equals one of the comma-separated entries. Empty entries left
        ' by the trailing comma are skipped, e.g. "4,9," with id 9 gives True.
        If ids = "" Then Return False
        wid = Split(ids, ",")
        For j = LBound(wid) To UBound(wid)
            If wid(j) <> "" Then
                If id = CShort(wid(j)) Then Return True
            End If
        Next j
        Return False

    End Function
    '--------------------------------------------
    '機能：特殊ブロックの座標探しの開始試合と終了回戦数取得
    '引数：
    '戻値：
    '備考：
    '--------------------------------------------
    Public Sub 特殊回戦位置取得(twk As wkdt, ByRef Fx As Short, ByRef MaxFt As Short)
        Dim j As Short, tx As Short, fg As Short

        Fx = 0
        MaxFt = 0
        If twk.cnt = 0 Then Exit Sub

        tx = 0
        fg = 0
        Dim div1() As dvdt
        ' tx becomes the first and fg the last block sharing twk's ZNO, while MaxFt takes the
        ' largest Fight among them.
        For j = 1 To admin.wkcnt
            If wk(j).ZNO = twk.ZNO Then
                If tx = 0 Then tx = j
                fg = j
                If MaxFt < wk(j).Fight Then MaxFt = wk(j).Fight
            End If
        Next j

        If tx = 0 Or fg = 0 Then Exit Sub

        特殊試合数カウント(tx, fg, div1)

        ' Fx becomes the first round with a nonzero count not above twk.cnt, e.g. counts 8, 4 with
        ' cnt 5 give Fx = 2. It stays 0 if no round fits.
        For j = 1 To UBound(div1)

            If div1(j).c <> 0 Then
                If twk.cnt >= div1(j).c Then
                    Fx = j
                    Exit For
                End If
            End If

        Next j
    End Sub
    '--------------------------------------------
    '機能：参加数から使用回戦数まで遡る
    '引数：
    '戻値：
    '備考：
    '--------------------------------------------
    Public Sub 回戦位置取得(ByRef twk As wkdt, ByRef Fx As Short, ByRef MaxFt As Short)
        On Error Resume Next
        Dim i As Short
        Dim j As Short
        Dim j2 As Short
        Dim cnt As Short
        Dim Flg2 As Short
        Dim SltLin() As Short
        Dim TrgBlock As Short '対象となる要素
        Dim TLx() As Boolean '処理済のLX
        Dim LnCnt As Short 'ラインの結合数
        Dim wWx As Short

        Fx = 0
        MaxFt = 0
        If twk.cnt = 0 Then Exit Sub

        LnCnt = 0
        TrgBlock = 1
        With twk
            Dim Nx = .ZNO
            ' Only normal blocks (kind 0) in the same ZNO group are gathered into SltLin and used
            ' for MaxFt.
            For i = 1 To admin.wkcnt
                If wk(i).ZNO = Nx Then
                    If wk(i).kind = 0 Then '通常
                        LnCnt += 1
                        ReDim Preserve SltLin(LnCnt)
                        SltLin(LnCnt) = i
                        If MaxFt < wk(i).Fight Then MaxFt = wk(i).Fight
                    End If
                End If
            Next i
            ' Starts one round above MaxFt and walks down, stopping at the first round that
            ' accounts for twk.cnt participants.
            For i = MaxFt + 1 To 1 Step -1

                cnt = 0
                Flg2 = 0
                For j = 1 To admin.wkcnt
                    If wk(j).ZNO <> Nx Then GoTo CH_NEXTW
                    If wk(j).kind = 0 Then '同一総当り中の同一ZNOで同一種類のblock
                        ' TLx is cleared for each block, so duplicate Lin1 indexes are ignored
                        ' only within one block.
                        ReDim TLx(admin.lcnt(1))
                        For j2 = 1 To wk(j).cnt
                            wWx = Lx(j2, i, 1, j)
                            If wWx > admin.lcnt(1) Then GoTo CH_NEXT
                            If wWx <> 0 Then
                                If TLx(wWx) = False Then
                                    cnt += 1
                                    If Lin1(wWx).VicterL = "1" Then Flg2 = Flg2 + 1
                                    TLx(wWx) = True
                                End If
                            End If
CH_NEXT:
                        Next j2
                    End If
CH_NEXTW:
                Next j
                ' When too few lines are found, the rt entries that belong to the group's blocks
                ' and sit at this round are counted instead; each rt entry counts at most once.
                If cnt < .cnt Then
                    cnt = 0
                    For j = 1 To admin.rcnt
                        For j2 = 1 To LnCnt
                            If rt(j).Wx = SltLin(j2) Then
                                If i = rt(j).Ft Then
                                    cnt = cnt + 1
                                End If
                                Exit For
                            End If
                        Next j2
                    Next j
                    If cnt < .cnt Then
                    Else
                        Fx = i
                        Exit For
                    End If
                ElseIf cnt = .cnt Then
                    Fx = i

                    Exit For
                Else
                    ' With more lines than participants, Fx is moved up one round per halving,
                    ' e.g. cnt 16 with .cnt 5 goes 16, 8, 4, giving Fx = i + 2; at most 8 halvings
                    ' are tried.
                    Fx = i '逆戻し回戦を求める

                    Dim w_cnt As Short
                    w_cnt = cnt
                    For j = 1 To 8
                        If w_cnt <= .cnt Then Exit For
                        Fx = Fx + 1
                        w_cnt = w_cnt / 2

                    Next j
                    Exit For
                End If

            Next i

        End With
        TLx = Nothing
    End Sub

    ''' <summary>
    ''' Per-round tally: c is the number of distinct Lin1 indexes, and ids lists them
    ''' comma-terminated for duplicate checks.
    ''' </summary>
    Public Structure dvdt
        Dim c As Short
        Dim ids As String
    End Structure
End Module
