''' <summary>
''' Rebuilds a run of frames from a template and re-points the text, line and result records that
''' referred to the old frames. 複数枠セット saves each old frame's row count and rebuilds frames sp..ee
''' from wtmp, sizing each one from the wblk grid. It then packs the occupied old rows into the new
''' frames, building a table from old (frame, row) to new (frame, row). Each record array is
''' rewritten through that table. When frames are added, 枠関連再定義 is called first to shift the later
''' frames up. When frames are removed, it is called last to shift them down. 配列再定義 grows the shared
''' per-frame arrays.
''' </summary>
Module Module24
    ''' <summary>
    ''' sp..ep is the frame range before the change and sp..ee the range after it; every resulting
    ''' frame starts as a copy of wtmp.
    ''' </summary>
    Sub 複数枠セット(ByRef wtmp As wkdt, ByVal sp As Short, ByVal ep As Short, ByVal ee As Short)
        Dim Tx As Short, Ty As Short, Bno As Short, Fno As Short, yo As Short, Ym As Short
        Dim Maxno As Short, WkZno As Short, Wdsp As Short, Sign As Short, MaxTeam As Short, Team As Short, Sno As Short
        Dim cn() As String, cn2() As String, wkt As String, W As String, Ch As String, vs() As String
        Dim tno As Short, teamcnt() As Short
        Dim No() As String, LNo() As String
        Dim pMaxGyo As Short, pMaxTate As Short
        Dim wblkX As Long, PG As Short, CcrPg As Short, WkJoin() As String
        Dim fp As Short, lp As Short, mp As Short, steam As Short, eteam As Short
        Dim TP As Short, YP As Short, Lx As Short
        Dim TnmtNo(,) As String = New String(0, 0) {}
        ' Under On Error Resume Next a failing statement, such as an index beyond a ReDim'd bound,
        ' is skipped and execution continues with the next statement.
        On Error Resume Next
        If ep = 0 Then Exit Sub

        ' Growing must run before the sizing loop writes wk(sp..ee), because it moves the frames
        ' after ep up by ee - ep. Shrinking waits until the remap loops have finished with the old
        ' frame numbers sp..ep.
        If ep < ee Then '  結合後の枠数が多ければ
            '再定義する
            枠関連再定義(ep, ee, 1)
        ElseIf ep > ee Then ' 結合後の枠数が少なければ明らかに孤児が出る

        End If

        '作成チームの最大数の取得
        ReDim teamcnt(ep)
        ' The old row counts are saved here because the sizing loop below overwrites
        ' wk(sp..ee).cnt; teamcnt is indexed by the old frame number.
        For Ty = sp To ep
            teamcnt(Ty) = wk(Ty).cnt
        Next

        '波線第２～　レベルの大きさ取得
        pMaxGyo = UBound(wblk, 2)
        pMaxTate = UBound(wblk, 3)

        '集約枠の団体フィールド番号
        If wk(sp).ZNO = 0 Then
            ' A run with no group number gets one above the current maximum; otherwise the
            ' existing number is reused for all resulting frames.
            WkZno = MaxZNo() + 1
        Else
            WkZno = wk(sp).ZNO
        End If

        '第１ページを求める
        PG = wk(sp).Page

        'サイズのセット
        Wdsp = 0
        ' Wdsp counts 1, 2, ... alongside Sno and selects that frame's slice of wblk.
        For Sno = sp To ee
            Wdsp = Wdsp + 1
            wk(Sno) = wtmp
            If Sno > sp Then
                ' Frames after the first take their position and size from 余白枠 instead of wtmp.
                wk(Sno).Top = 余白枠.Top
                wk(Sno).Left_X = 余白枠.LEFT
                wk(Sno).Height = 余白枠.Height
                wk(Sno).Width = 余白枠.Width
            End If

            wk(Sno).Wx = Sno
            ' SNo is the running first row number and needs the previous frame's cnt from the
            ' prior iteration. For example, if frame sp holds 16 rows, frame sp+1 starts at 1 + 16
            ' = 17.
            wk(Sno).SNo = IIf(Sno = sp, 1, (wk(Sno - 1).SNo) + (wk(Sno - 1).cnt))

            ' Resulting frames take consecutive pages starting at the first frame's page, and
            ' admin.Allpage is raised to the highest page used.
            wk(Sno).Page = PG
            wk(Sno).cnt = 0
            wk(Sno).ZNO = WkZno

            '協議枠サイゾ―取得
            For Tx = 1 To pMaxGyo
                For Ty = 1 To pMaxTate
                    ' A frame's capacity is the sum of gyo over its whole wblk grid slice.
                    wk(Sno).cnt = wk(Sno).cnt + wblk(Wdsp, Tx, Ty).gyo
                Next Ty
            Next Tx
            If admin.Allpage < PG Then admin.Allpage = PG
            PG = PG + 1
        Next

        ' 行数最大を求める
        Maxno = Allcnt(sp, wk(sp).kind)
        For TP = sp To ep
            If Maxno < teamcnt(TP) Then Maxno = teamcnt(TP)
        Next
        ' TnmtNo(oldFrame, oldRow) holds "newFrame,newRow" as text. Unassigned entries compare
        ' equal to "", and the loops below leave those records unchanged.
        ReDim TnmtNo(ep, Maxno + 0)


        ' 移動しているチーム番号と試合番号を保存
        Team = sp
        ' Ym is the row within the current new frame Team; it spills over to the next frame once
        ' wk(Team).cnt is exceeded.
        Ym = 0
        For TP = sp To ep
            MaxTeam = teamcnt(TP)
            For YP = 1 To MaxTeam
                Fno = Module1.tx(1, YP, TP)
                ' Rows whose Module1.tx value is 0 get no mapping and use up no new row.
                If Fno <> 0 Then
                    Ym = Ym + 1
                    If Ym > wk(Team).cnt Then
                        ' Once every frame up to ee is full, mapping stops and the remaining old
                        ' rows keep empty entries.
                        If Team + 1 > ee Then GoTo TeamEnd
                        Ym = 1
                        Team = Team + 1
                    End If
                    ' For example, with new capacities of 16 and 16, the 20 occupied rows of frame
                    ' sp map to "sp,1" to "sp,16" and then "sp+1,1" to "sp+1,4".
                    TnmtNo(TP, YP) = Team & "," & Ym
                End If
            Next
        Next
TeamEnd:

        ' 自動ルールのテキスト読み込み
        For Tx = 1 To admin.Tcnt(1)
            ' Each remap loop follows the same steps. Only records on old frames sp..ep are looked
            ' up. A non-empty entry gives the new frame cn(0) and row cn(1), and the page comes
            ' from the already rebuilt wk of the new frame.
            If Txt1(Tx).Wx >= sp And Txt1(Tx).Wx <= ep Then
                W = TnmtNo(Txt1(Tx).Wx, Txt1(Tx).No)
                If W <> "" Then
                    cn = Split(W, ",")
                    If IsNumeric(cn(0)) And IsNumeric(cn(1)) Then
                        Txt1(Tx).Wx = cn(0)
                        Txt1(Tx).No = cn(1)
                        Txt1(Tx).Page = wk(CInt(cn(0))).Page

                    End If
                End If
            End If
        Next

        ' ''移動枠の枠スライド問題
        For Lx = 1 To admin.lcnt(3)
            If Lin3(Lx).Wx >= sp And Lin3(Lx).Wx <= ep Then
                W = TnmtNo(Lin3(Lx).Wx, Lin3(Lx).No)
                If W <> "" Then
                    cn = Split(W, ",")
                    If IsNumeric(cn(0)) And IsNumeric(cn(1)) Then

                        Lin3(Lx).Wx = cn(0)
                        Lin3(Lx).No = cn(1)
                        Lin3(Lx).Page = wk(CInt(cn(0))).Page
                    End If
                End If
            End If
        Next

        ' ''移動枠の枠スライド問題
        For Lx = 1 To admin.lcnt(1)
            If Lin1(Lx).Wx >= sp And Lin1(Lx).Wx <= ep And Lin1(Lx).Visible <> "2" Then

                Fno = Lin1(Lx).Wx
                ' wk(Fno) already holds the rebuilt frame. A line whose Ft exceeds the new lcnt is
                ' hidden with Visible "2", and hidden lines are skipped by the filter above.
                If wk(Fno).lcnt < Lin1(Lx).Ft Then
                    Lin1(Lx).Visible = "2"
                Else
                    ' SNo, No and VNo are each looked up against the old frame Fno. Wx comes from
                    ' the SNo mapping and Page from the No mapping, so each part is applied or
                    ' skipped on its own.
                    W = TnmtNo(Fno, Lin1(Lx).SNo)
                    If W <> "" Then
                        cn = Split(W, ",")
                        If IsNumeric(cn(0)) And IsNumeric(cn(1)) Then
                            Lin1(Lx).SNo = cn(1)
                            Lin1(Lx).Wx = cn(0)
                        End If

                    End If
                    W = TnmtNo(Fno, Lin1(Lx).No)
                    If W <> "" Then
                        cn = Split(W, ",")
                        If IsNumeric(cn(0)) And IsNumeric(cn(1)) Then
                            Lin1(Lx).No = cn(1)
                            Lin1(Lx).Page = wk(CInt(cn(0))).Page
                        End If
                    End If
                    W = TnmtNo(Fno, Lin1(Lx).VNo)
                    If W <> "" Then
                        cn = Split(W, ",")
                        If IsNumeric(cn(0)) And IsNumeric(cn(1)) Then
                            Lin1(Lx).VNo = cn(1)
                        End If
                    End If


                    ' Each numeric entry in LNo with a mapping becomes its new row only; other
                    ' entries are dropped and the result ends with a comma. For example, "3,5,"
                    ' becomes "1,3," if rows 3 and 5 map to rows 1 and 3.
                    cn = Split(Lin1(Lx).LNo, ",")
                    wkt = ""
                    For Ty = LBound(cn) To UBound(cn)
                        If IsNumeric(cn(Ty)) Then
                            W = TnmtNo(Fno, cn(Ty))
                            If W <> "" Then
                                cn2 = Split(W, ",")
                                If IsNumeric(cn2(1)) Then
                                    wkt = wkt & cn2(1) & ","
                                End If
                            End If
                        End If
                    Next
                    Lin1(Lx).LNo = wkt


                End If
            End If
        Next


        '記入文字の移動枠の枠スライド問題
        For TP = 1 To admin.Tcnt(5)
            If Txt5(TP).Wx >= sp And Txt5(TP).Wx <= ep Then
                W = TnmtNo(Txt5(TP).Wx, Txt5(TP).No)
                If W <> "" Then
                    cn = Split(W, ",")
                    If IsNumeric(cn(0)) And IsNumeric(cn(1)) Then
                        Txt5(TP).Wx = cn(0)
                        Txt5(TP).No = cn(1)
                        Txt5(TP).Page = wk(CInt(cn(0))).Page
                    End If
                End If
            End If
        Next

        ' ''記入文字の移動枠の枠スライド問題
        For TP = 1 To admin.rcnt
            If rt(TP).Wx >= sp And rt(TP).Wx <= ep Then
                W = TnmtNo(rt(TP).Wx, rt(TP).No)
                If W <> "" Then
                    cn = Split(W, ",")
                    If IsNumeric(cn(0)) And IsNumeric(cn(1)) Then
                        ' rt records get a new frame and row, but no page.
                        rt(TP).Wx = cn(0)
                        rt(TP).No = cn(1)
                    End If
                End If
            End If
        Next


        ''移動枠の枠スライド問題
        For Lx = 1 To admin.lcnt(4)
            If Lin4(Lx).Wx >= sp And Lin4(Lx).Wx <= ep Then
                W = TnmtNo(Lin4(Lx).Wx, Lin4(Lx).No)
                If W <> "" Then
                    cn = Split(W, ",")
                    If IsNumeric(cn(0)) And IsNumeric(cn(1)) Then
                        Lin4(Lx).Wx = cn(0)
                        Lin4(Lx).No = cn(1)
                        Lin4(Lx).Page = wk(CInt(cn(0))).Page
                    End If
                End If
            End If
        Next


        ''記入文字の移動枠の枠スライド問題
        For Tx = 1 To admin.Tcnt(7)
            ' Records with No or Wx of 0 are excluded from lookup here.
            If Txt7(Tx).Wx >= sp And Txt7(Tx).Wx <= ep And Txt7(Tx).No <> 0 And Txt7(Tx).Wx <> 0 Then
                W = TnmtNo(Txt7(Tx).Wx, Txt7(Tx).No)
                If W <> "" Then
                    cn = Split(W, ",")
                    If IsNumeric(cn(0)) And IsNumeric(cn(1)) Then
                        Txt7(Tx).Wx = cn(0)
                        Txt7(Tx).No = cn(1)
                        Txt7(Tx).Page = wk(CInt(cn(0))).Page
                    End If
                End If
            End If


        Next
        ''記入文字の移動枠の枠スライド問題
        For Tx = 1 To admin.Tcnt(9)
            If Txt9(Tx).Wx >= sp And Txt9(Tx).Wx <= ep And Txt9(Tx).No <> 0 And Txt9(Tx).Wx <> 0 Then
                W = TnmtNo(Txt9(Tx).Wx, Txt9(Tx).No)
                If W <> "" Then
                    cn = Split(W, ",")
                    If IsNumeric(cn(0)) And IsNumeric(cn(1)) Then
                        ' The old frame is kept because the row numbers embedded in Text must be
                        ' looked up against it after Wx is overwritten.
                        Fno = Txt9(Tx).Wx

                        Txt9(Tx).Wx = cn(0)
                        Txt9(Tx).No = cn(1)
                        Txt9(Tx).Page = wk(CInt(cn(0))).Page

                        wkt = ""

                        ' Text holds records separated by "#%", each made of fields separated by
                        ' "#$". Fields 1 and 5 are replaced by their mapped row, or left empty
                        ' when they are not numeric or have no mapping. Other fields are copied,
                        ' and empty records are dropped.
                        cn2 = Split(Txt9(Tx).Text, "#%", -1, CompareMethod.Text)

                        For Ty = LBound(cn2) To UBound(cn2)
                            W = ""
                            If cn2(Ty) <> "" Then
                                vs = Split(cn2(Ty), "#$", -1, CompareMethod.Text)
                                For Bno = LBound(vs) To UBound(vs)
                                    If Bno = 1 Or Bno = 5 Then
                                        If IsNumeric(vs(Bno)) Then
                                            Ch = TnmtNo(Fno, vs(Bno))
                                            If Ch <> "" Then
                                                cn = Split(Ch, ",")
                                                W = W & cn(1)
                                            End If
                                        End If
                                        W = W & "#$"
                                    Else
                                        W = W & vs(Bno) & "#$"
                                    End If
                                Next
                                wkt = wkt & W & "#%"
                            End If
                        Next
                        Txt9(Tx).Text = wkt
                    End If
                End If
            End If


        Next

        '枠スライド計算

        'チェックポイント
        For Tx = 1 To admin.Tcnt(2)
            If (Txt2(Tx).Wx >= sp And Txt2(Tx).Wx <= ep And Txt2(Tx).Wx <> 0) Then
                ' Txt2 and Lin2 use SNo rather than No as the row key.
                W = TnmtNo(Txt2(Tx).Wx, Txt2(Tx).SNo)
                If W <> "" Then
                    cn = Split(W, ",")
                    If IsNumeric(cn(0)) And IsNumeric(cn(1)) Then
                        Txt2(Tx).Wx = cn(0)
                        Txt2(Tx).SNo = cn(1)
                        Txt2(Tx).Page = wk(CInt(cn(0))).Page
                    End If
                End If
            End If
        Next


        ' ''移動枠の枠スライド問題
        For Lx = 1 To admin.lcnt(2)
            If Lin2(Lx).Wx >= sp And Lin2(Lx).Wx <= ep Then
                W = TnmtNo(Lin2(Lx).Wx, Lin2(Lx).SNo)
                If W <> "" Then
                    cn = Split(W, ",")
                    If IsNumeric(cn(0)) And IsNumeric(cn(1)) Then
                        Lin2(Lx).Wx = cn(0)
                        Lin2(Lx).Page = wk(CInt(cn(0))).Page
                        Lin2(Lx).SNo = cn(1)
                    End If
                End If
            End If
        Next

        ' 記入文字移動
        For Tx = 1 To admin.Tcnt(3)
            If Txt3(Tx).Wx >= sp And Txt3(Tx).Wx <= ep And Txt3(Tx).No <> 0 And Txt3(Tx).Wx <> 0 Then
                W = TnmtNo(Txt3(Tx).Wx, Txt3(Tx).No)
                If W <> "" Then
                    cn = Split(W, ",")
                    If IsNumeric(cn(0)) And IsNumeric(cn(1)) Then

                        Txt3(Tx).Wx = cn(0)
                        Txt3(Tx).No = cn(1)
                        Txt3(Tx).Page = wk(CInt(cn(0))).Page

                        ' SNo keeps the new row only when the new frame's Tnmtype is "3" and its
                        ' Fight equals the record's Ft; otherwise it becomes 0.
                        Txt3(Tx).SNo = IIf(wk(CInt(cn(0))).Tnmtype = "3" And wk(CInt(cn(0))).Fight = Txt3(Tx).Ft, cn(1), 0)

                    End If
                End If
            End If
        Next

        For Tx = 1 To admin.Tcnt(4)
            If Txt4(Tx).Wx >= sp And Txt4(Tx).Wx <= ep And Txt4(Tx).No <> 0 And Txt4(Tx).Wx <> 0 Then
                W = TnmtNo(Txt4(Tx).Wx, Txt4(Tx).No)
                If W <> "" Then
                    cn = Split(W, ",")
                    If IsNumeric(cn(0)) And IsNumeric(cn(1)) Then

                        Txt4(Tx).Wx = cn(0)
                        Txt4(Tx).No = cn(1)
                        Txt4(Tx).Page = wk(CInt(cn(0))).Page
                    End If
                End If
            End If
        Next

        ' ''移動枠の枠スライド問題
        For Lx = 1 To admin.lcnt(5)
            If Lin5(Lx).Wx >= sp And Lin5(Lx).Wx <= ep Then
                W = TnmtNo(Lin5(Lx).Wx, Lin5(Lx).No)
                If W <> "" Then
                    cn = Split(W, ",")
                    If IsNumeric(cn(0)) And IsNumeric(cn(1)) Then
                        Lin5(Lx).Wx = cn(0)
                        Lin5(Lx).No = cn(1)
                        Lin5(Lx).Page = wk(CInt(cn(0))).Page
                    End If
                End If
            End If
        Next

        ''記入文字の移動枠の枠スライド問題
        For TP = 1 To admin.Tcnt(10)
            If TxtA(TP).Wx >= sp And TxtA(TP).Wx <= ep And TxtA(TP).No <> 0 And TxtA(TP).Wx <> 0 Then
                W = TnmtNo(TxtA(TP).Wx, TxtA(TP).No)
                If W <> "" Then
                    cn = Split(W, ",")
                    If IsNumeric(cn(0)) And IsNumeric(cn(1)) Then
                        TxtA(TP).Wx = cn(0)
                        TxtA(TP).No = cn(1)
                        TxtA(TP).Page = wk(CInt(cn(0))).Page
                    End If
                End If
            End If

        Next

        '再定義
        If ep > ee Then
            枠関連再定義(ep, ee, -1)
        End If

        試合結果インデックス()

    End Sub

    ''' <summary>
    ''' Moves every frame after ep by ms = ee - ep slots, along with its wk, MSz, Sinko, NMI, LeftS
    ''' and block data. MxW records the old index to new index pairs for 枠番号置換. Flg 1 grows, 0 does
    ''' nothing, and any other value shrinks.
    ''' </summary>
    Sub 枠関連再定義(ByRef ep As Short, ByRef ee As Short, ByRef Flg As Short)
        Dim Tx As Short, Bno As Short, ms As Short, mp As Short, Ym As Short
        Dim maxW As Short, Gx As Short, MxW() As Short
        Dim Pno As Short, MaxPage As Short
        Dim MaxTable As Short

        On Error Resume Next
        Select Case Flg
            Case 0
            Case 1

                ms = ee - ep

                ' The arrays are grown first so that indices up to wkcnt + ms exist before
                ' copying.
                Call 配列再定義(admin.wkcnt + ms)
                Call Redim_LeftS(admin.wkcnt + ms)
                Call Redim_blk(admin.wkcnt + ms, maxgyo)

                ReDim MxW(admin.wkcnt + ms)
                ' Copying runs downward because each target Tx + ms lies above its source;
                ' ascending order would overwrite frames not yet moved. For example, with wkcnt
                ' 10, ep 5 and ee 7, frames 10..6 move to 12..8.
                For Tx = admin.wkcnt To ep + 1 Step -1
                    Pno = wk(Tx).Page
                    ' Only frames on pages after frame ep's page get their page number raised by
                    ' ms, through RepPgWaku on the old index.
                    If wk(Tx).Page > wk(ep).Page Then

                        RepPgWaku(Tx, Pno + ms)
                    End If

                    wk(Tx + ms) = wk(Tx)

                    wk(Tx + ms).Wx = Tx + ms


                    MSz(Tx + ms) = CommonUtil.ObjCopy(Of mjdt)(MSz(Tx))

                    Sinko(Tx + ms) = Sinko(Tx)

                    NMI(Tx + ms) = NMI(Tx)

                    Call copy_LeftS(Tx + ms, Tx)

                    Call move_blk(Tx + ms, Tx, maxgyo)

                    MxW(Tx) = Tx + ms

                    ' Every source cnt is zeroed, but slots that later receive a copy get their
                    ' count back. Only ep+1..ee stay at 0, for the caller to rebuild.
                    wk(Tx).cnt = 0
                Next
                admin.wkcnt = admin.wkcnt + ms

                ' Allpage grows by ms to match the page shift above.
                admin.Allpage = admin.Allpage + ms

                枠番号置換(MxW)
                '最終番号から逆に移行

            Case Else
                ' Here ms is negative, so each frame after ep moves down to Tx + ms.
                ms = ee - ep

                ' MxW is sized to the count before shrinking so every old index has a slot.
                MaxTable = admin.wkcnt  '結合後の枠数
                ReDim MxW(MaxTable)

                ' Ascending order is needed when moving down. For example, with wkcnt 12, ep 7 and
                ' ee 5, frames 8..12 move to 6..10.
                For Tx = ep + 1 To admin.wkcnt
                    If wk(ep).Page < wk(Tx).Page Then

                        Pno = wk(Tx).Page + ms

                        RepPgWaku(Tx, Pno)

                    End If

                    wk(Tx + ms) = wk(Tx)

                    wk(Tx + ms).Wx = Tx + ms


                    MSz(Tx + ms) = CommonUtil.ObjCopy(Of mjdt)(MSz(Tx))

                    Sinko(Tx + ms) = Sinko(Tx)

                    NMI(Tx + ms) = NMI(Tx)

                    Call copy_LeftS(Tx + ms, Tx)

                    Call move_blk(Tx + ms, Tx, maxgyo)

                    MxW(Tx) = Tx + ms

                    ' A source slot marked "2" is overwritten if a later Tx copies into it, so
                    ' only the top -ms slots keep the mark.
                    wk(Tx).Visible = "2"

                Next


                枠番号置換(MxW)
                ' The count is lowered only after 枠番号置換 has used MxW.
                admin.wkcnt = admin.wkcnt + ms
                Call 配列再定義(admin.wkcnt)
                Call Redim_LeftS(admin.wkcnt)
                Call Redim_blk(admin.wkcnt, maxgyo)
        End Select

        ' Clears any error left pending by On Error Resume Next, so Err.Number is 0 on return.
        If Err.Number Then Err.Clear()
    End Sub


    ''' <summary>
    ''' Brings wk, MSz, Sinko and NMI up to upper bound ss. Arrays that are already larger are left
    ''' as they are, so this never shrinks them.
    ''' </summary>
    Sub 配列再定義(ByVal ss As Integer)
        Dim at As Integer
        Dim bx As Integer, Sx As Integer, Gx As Integer
        On Error Resume Next
        If wk Is Nothing Then
            Gx = 0
        Else
            Gx = UBound(wk) + 1
            ' Gx is the first index to touch, capped at ss so that index ss is always reached.
            If Gx > ss Then Gx = ss
        End If

        If wk Is Nothing OrElse ss >= UBound(wk) Then
            For Sx = Gx To ss
                ' ReDim Preserve keeps the existing elements and ends with upper bound ss.
                ReDim Preserve wk(Sx)
            Next Sx
        End If

        If MSz Is Nothing Then
            Gx = 0
        Else

            Gx = UBound(MSz) + 1
            If Gx > ss Then Gx = ss
        End If

        If MSz Is Nothing OrElse ss >= UBound(MSz, 1) Then
            For Sx = Gx To ss
                ReDim Preserve MSz(Sx)
                ' Each index from Gx to ss gets fresh, cleared 0..5 size arrays here and 0..2
                ' length arrays in NMI below.
                ReDim MSz(Sx).Mmoj(5)
                ReDim MSz(Sx).Mwid(5)
                ReDim MSz(Sx).Mhei(5)
                ReDim MSz(Sx).MLen(5)
                For bx = 0 To 5
                    MSz(Sx).Mmoj(bx) = ""
                    MSz(Sx).Mwid(bx) = 0
                    MSz(Sx).Mhei(bx) = 0
                    MSz(Sx).MLen(bx) = 0
                Next
                ' Sinko and NMI are resized only inside this loop, so their length follows MSz
                ' rather than wk.
                ReDim Preserve Sinko(Sx)
                ReDim Preserve NMI(Sx)
                ReDim NMI(Sx).NoMaxL(2)
                ReDim NMI(Sx).NameMaxL(2)
                ReDim NMI(Sx).SyozokuMaxL(2)
                ReDim NMI(Sx).OtherMaxL(2)
                For bx = 0 To 2
                    NMI(Sx).NoMaxL(bx) = 0
                    NMI(Sx).NameMaxL(bx) = 0
                    NMI(Sx).SyozokuMaxL(bx) = 0
                    NMI(Sx).OtherMaxL(bx) = 0
                Next
            Next

        End If
    End Sub
End Module
