' Edits the basic settings of a range of frames, from sp to ep, through working copies (wtmp,
' wblk, wEt), and then commits them to the shared drawing data. Load fills these copies from the
' stored frames and takes a snapshot (vtmp, vblk) of the state before any edit. The change
' handlers for entry count, page count, pair count, layout type and emphasis update wtmp and then
' recompute pages, the maximum number of rounds and the row layout through PageSet, FightAutoUpdt
' and 行数セット. 新規再描画ボタンセット compares wtmp with the snapshot to decide whether the redraw choice is
' offered. CmdOK validates the copies, writes them back, redraws names and lines over the new
' range sp to ee, and refreshes Form1.
Option Strict Off
Option Explicit On

Friend Class Form2
	Inherits System.Windows.Forms.Form
	Private ADraw As String
	''' <summary>
	''' First and last frame index of the range being edited. Range checks in this form test Wx
	''' against these two values.
	''' </summary>
	Public sp As Short
	Public ep As Short
	''' <summary>
	''' Last frame after committing. CmdOK sets it to sp + AllPg - 1, so it differs from ep when the
	''' page count has changed.
	''' </summary>
	Public ee As Short
	Public sPg As Short
	Public ePg As Short
	Public eePg As Short


    ''' <summary>
    ''' Stays False until Load has finished, so Opt重視_CheckedChanged ignores the emphasis button
    ''' that Load selects.
    ''' </summary>
    Private Opt重視_Checked As Boolean
    ''' <summary>
    ''' Largest entry count allowed, as computed by Nokori_Set. EntryCheck uses it as the upper
    ''' bound.
    ''' </summary>
    Private nokori As Short
    ''' <summary>
    ''' Row layout snapshot taken at the end of Load. 行数変更有 compares wblk against it, and 再描画時行数取得
    ''' replaces it with a copy of wblk.
    ''' </summary>
    Private vblk(0, 0, 0) As bgdt
    ''' <summary>
    ''' Settings snapshot taken at the end of Load. Handlers compare wtmp with it to decide whether
    ''' to regenerate rows, which redraw options to offer and whether the final must be rebuilt.
    ''' </summary>
    Private vtmp As wkdt

    ''' <summary>
    ''' Filled by コントロール配列セット. Each index equals the numeric suffix of the control name, and the
    ''' handlers parse that suffix to recover the index.
    ''' </summary>
    Public OptAuto() As System.Windows.Forms.RadioButton
    Public OptNew() As System.Windows.Forms.RadioButton
    Public Optype() As System.Windows.Forms.RadioButton
    Public Opt重視() As System.Windows.Forms.RadioButton

    Private Sub Form2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' With no current frame there is nothing to edit, so the form closes before any setup.
        If ix = 0 Then Me.Close() : Exit Sub
        コントロール配列セット()
		Dim ll As Short
		Dim kk As Short
		Dim sIndx As Short
		Dim eIndx As Short
        FormOpen処理(Me, F1_FILE_Btn)
        ' Setting the combos' items and text below would otherwise trigger the page and pair
        ' recalculations. The handlers are attached again near the end of Load.
        RemoveHandler CmbPage.SelectedIndexChanged, AddressOf CmbPage_SelectedIndexChanged
        RemoveHandler CmbPair.SelectedIndexChanged, AddressOf CmbPair_SelectedIndexChanged
        Opt重視_Checked = False
        優勝者情報スタック(OldVic)
        ' ee starts equal to ep; CmdOK recomputes it from the page count.
        ll = wakucnt(ix, sp, ep, 0)
        ee = ep
		'複数枠の可能性がある場合
        wtmp = wk(ix) '複数枠ののWkを退避
        wtmp.cnt = Allcnt(ix, wk(ix).kind) '全枠の予定調整済みの人数
        Nokori_Set()
'先頭行列を変換
        blk2wblk(sp, ep, wEt, et)

        ADraw = Sv.Auto_draw
        '罫線が存在する場合
        If 罫線有(sp, ep) Then
            OptAuto(1).Checked = True
        Else
            OptAuto(CShort(Sv.Auto_draw)).Checked = True
        End If

        重視ボタン初期設定()
		' Pair choices are 1, 2, 4 and 8.
		CmbPair.Items.Clear()
		sIndx = 1
		For eIndx = 1 To 4
			CmbPair.Items.Add(CStr(sIndx))
			sIndx = sIndx * 2
		Next eIndx
		CmbPage.Items.Clear()
        ' Page span of the range. For example, if sp is on page 3 and ep is on page 6, kk is 4.
        kk = wk(ep).Page - wk(sp).Page + 1
		sIndx = 1
		CmbPage.Text = ""
		' Page choices are the powers of two from 1 to 128. The span kk is preselected; if it is
		' not a power of two, AllPg is used when it matches a choice, and otherwise the text stays
		' blank.
		For eIndx = 1 To 8
			CmbPage.Items.Add(CStr(sIndx))
            If sIndx = kk Then
                CmbPage.Text = CStr(kk)
            Else
                If sIndx = wtmp.AllPg And CmbPage.Text = "" Then CmbPage.Text = CStr(sIndx)
            End If
            sIndx = sIndx * 2
        Next eIndx

        ' A non-numeric emphasis value is treated as 0 so that it can index Opt重視.
        If Not IsNumeric(wtmp.Important) Then wtmp.Important = 0
        Opt重視(Int(wtmp.Important)).Checked = True

        If wtmp.cnt <> 0 Then TxtEntry.Text = wtmp.cnt
        If sp < ep Then
            Me.Text = "第" & CStr(sp) & "～" & CStr(ep) & "枠の基本設定(" & CStr(wtmp.ZNO) & ")"
        Else
            Me.Text = "第" & CStr(ix) & "枠の基本設定(" & CStr(wtmp.ZNO) & ")"
        End If
        ' Pair count applies only to layout type "3".
        CmbPair.Enabled = IIf(wtmp.Tnmtype = "3", True, False)
        CmbPair.Text = IIf(wtmp.Paircnt = 0, "", wtmp.Paircnt)

        ' Type "3" uses two blocks and the other types use one. Optype_MouseUp follows the same
        ' rule.
        wtmp.Blockcnt = IIf(wtmp.Tnmtype = "3", 2, 1)


        ' The type string is converted implicitly to the radio index, which Option Strict Off
        ' allows. Optype reacts on MouseUp, so setting Checked here runs none of the type logic.
        Optype(wtmp.Tnmtype).Checked = True

        TxtEntry.Text = IIf(wtmp.cnt = 0, "", wtmp.cnt)
        TxtFight.Text = IIf(wtmp.Fight = 0, "", wtmp.Fight)
        If wtmp.Fight <> 0 Then
            LblFightMax.Text = "最大回戦数：" & CStr(wtmp.MaxFt)
            TxtFight.Text = wtmp.Fight
        End If
        ' The row-count button is usable only while the entry box holds a number.
        CmdGyosu.Enabled = IsNumeric(TxtEntry.Text)
        Form1.座標.Text = ""
        If TxtEntry.Text = "" Then TxtEntry.Focus()
        新規再描画ボタン初期セット(sp, ep)
        ' Snapshots are taken after the initial adjustments, such as Blockcnt, so that later
        ' comparisons start from the loaded state.
        vtmp = wtmp
        vblk = wblk

        ' Handlers are attached only now, so the setup above could not fire them.
        AddHandler CmbPage.SelectedIndexChanged, AddressOf CmbPage_SelectedIndexChanged
        AddHandler CmbPair.SelectedIndexChanged, AddressOf CmbPair_SelectedIndexChanged
        配列のイベントセット()
        Opt重視_Checked = True

    End Sub
    ''' <summary>
    ''' Sizes each array so that the index matches the control's name suffix. Index 0 of OptAuto and
    ''' Optype is left empty.
    ''' </summary>
    Private Sub コントロール配列セット()
        On Error Resume Next
        ReDim OptAuto(2)
        OptAuto(1) = _OptAuto_1
        OptAuto(2) = _OptAuto_2
        ReDim OptNew(1)
        OptNew(0) = _OptNew_0
        OptNew(1) = _OptNew_1
        ReDim Optype(4)
        Optype(1) = _Optype_1
        Optype(2) = _Optype_2
        Optype(3) = _Optype_3
        Optype(4) = _Optype_4
        ReDim Opt重視(1)
        Opt重視(0) = _Opt重視_0
        Opt重視(1) = _Opt重視_1
    End Sub
    Private Sub 配列のイベントセット()
        Dim i As Short

        For i = 1 To 2
            AddHandler OptAuto(i).CheckedChanged, AddressOf OptAuto_CheckedChanged
        Next i

        For i = 0 To 1
            AddHandler OptNew(i).CheckedChanged, AddressOf OptNew_CheckedChanged
        Next i

        ' The type buttons use MouseUp instead of CheckedChanged, so changing Checked from code
        ' never runs Optype_MouseUp.
        For i = 1 To 4
            AddHandler Optype(i).MouseUp, AddressOf Optype_MouseUp
        Next i

        For i = 0 To 1
            AddHandler Opt重視(i).CheckedChanged, AddressOf Opt重視_CheckedChanged
        Next i
    End Sub
    ''' <summary>
    ''' Adds up cnt for the wk entries whose Visible is "0" and whose ZNO differs from that of the
    ''' current frame. The limit is 2048 minus that sum, floored at 0. For example, if other groups
    ''' hold 1500 entries, the limit is 548.
    ''' </summary>
    Private Function Nokori_Set() As Short
        On Error Resume Next
        Dim zn As Short
        Dim kk, kk1 As Short
        Dim zno As Short

        zno = wk(ix).ZNO
        For kk = 1 To admin.wkcnt
            With wk(kk)
                If .Visible = "0" Then
                    If zno <> .ZNO Then zn = zn + .cnt
                End If
            End With
        Next kk

        nokori = 2048 - zn
        If nokori < 0 Then nokori = 0
        Label2.Text = "(" & CStr(nokori) & ")まで"
    End Function
    ''' <summary>
    ''' Returns True as soon as a Lin1 line that is not hidden ("2") and lies in sp to ep has
    ''' VicterL "1".
    ''' </summary>
    Private Function result(ByRef sp As Short, ByRef ep As Short) As Boolean
        On Error Resume Next
        Dim ll As Short
        result = False
        For ll = 1 To admin.lcnt(1)
            If Lin1(ll).Wx >= sp And Lin1(ll).Wx <= ep Then
                If Lin1(ll).Visible <> "2" Then
                    If Lin1(ll).VicterL = "1" Then
                        result = True
                        Exit For
                    End If
                End If
            End If
        Next ll
    End Function
    ''' <summary>
    ''' Copies frames sp to ep of blk into wblk rows starting at 1. For example, sp=3 and ep=4 give
    ''' wblk(1,...)=blk(3,...) and wblk(2,...)=blk(4,...). If blk has no frames, or fewer than ep,
    ''' both wblk and wEt stay as they were.
    ''' </summary>
    Private Sub blk2wblk(ByVal sp As Short, ByVal ep As Short, ByRef wEt() As etdt, ByRef et() As etdt)
        On Error Resume Next
        Dim ww As Short
        Dim k, tt, ll, j, jj As Short

        '行数情報のコピー
        tt = UBound(blk, 1)
        If tt = 0 Then Exit Sub
        ll = UBound(blk, 2)
        j = UBound(blk, 3)
        If tt >= ep Then
            ReDim wblk(ep - sp + 1, ll, j)
            ww = 0
            For tt = sp To ep
                ww = ww + 1
                For k = 1 To ll
                    For jj = 1 To j
                        wblk(ww, k, jj) = blk(tt, k, jj)
                    Next jj
                Next k
            Next tt

            ' wEt is rebuilt from index 1 with the et entries whose Wx lies in the range. Index 0
            ' holds no entry.
            If et Is Nothing Then Exit Sub
            Erase wEt
            ReDim wEt(0)
            ww = 0
            For tt = 1 To admin.ecnt
                If et(tt).Wx >= sp And et(tt).Wx <= ep Then
                    ww = ww + 1
                    ReDim Preserve wEt(ww)
                    wEt(ww) = et(tt)
                End If
            Next tt
        End If

    End Sub
    Private Sub CmdGyosu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGyosu.Click
        On Error Resume Next
        行数セット()
        ShowForm(FormJ, 0, Me)
	End Sub
	
	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        On Error Resume Next
        ' The four checks run in this order, and the first failure leaves the dialog open.
        ' FightCheck also stores the validated round count in wtmp.Fight, which the later steps
        ' use.
        If Not EntryCheck() Then Exit Sub
        If Not FightCheck() Then Exit Sub
        If Not BlockcntCheck() Then Exit Sub
        If Not PaperCheck() Then Exit Sub
        Dim MojVH As String
        Dim ww, last As Short
        Dim Lname As String

        ' Rows are regenerated with blkGet mode 2 when new drawing is chosen or the emphasis has
        ' changed. Otherwise the rows prepared earlier are kept.
        If OptNew(0).Checked Or wtmp.Important <> vtmp.Important Then
            blkGet(wtmp, wEt, 2)
        End If
        ' Number of line rounds. Type "3" uses Fight, and the other types use Fight + 1; for
        ' example, Fight 4 gives 4 or 5.
        Select Case wtmp.Tnmtype
            Case "3"
                last = wtmp.Fight
            Case Else
                last = wtmp.Fight + 1
        End Select

        ' The form is disabled while committing, so it receives no input until the end of this
        ' method.
        Me.Enabled = False

        MojVH = IIf(Sv.Auto_draw = 1, "罫線まで自動描画", "名前欄のみ作成")

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        wtmp.lcnt = last

        wtmp.Wx = sp
        ' For example, sp=5 and AllPg=4 give ee=8. The committed range can therefore be longer or
        ' shorter than sp to ep.
        ee = wtmp.Wx + wtmp.AllPg - 1
        ' In new mode, existing line text for the group is removed before the frames are rebuilt,
        ' but only when the range has names or lines.
        If OptNew(0).Checked Then
            If 名前有(sp, ep) Or 罫線有(sp, ep) Then
                Lname = wkSQL2(wk(sp).ZNO)
                If 罫線有(sp, ep) Then RemoveKeisenTxt(Lname)
            End If
        End If
        旧名前保存(sp, ep)
        複数枠セット(wtmp, sp, ep, ee)
        wblk2blk(sp)
        wEt2Et(wEt, sp, ep, ee)
        名前座標新規(sp, ep, ee, 0)
        Txt_index()
        ' In names-only mode, lines of kind L1, L2 and L3 in sp to ee are erased.
        If OptAuto(2).Checked Then
            Lname = wkSQL(sp, ee)
            Erase_dt("L1,L2,L3", Lname)
        End If
        Lin_index()
        ' In automatic mode, the redraw option keeps existing lines through 過去分罫線自動描画, and new
        ' mode draws every line again.
        If OptAuto(1).Checked Then
            If OptNew(1).Checked Then
                過去分罫線自動描画(sp, ep, ee)
            Else
                罫線自動描画(sp, ee, True)
            End If

        End If

        If admin.lcnt(5) > 0 Then 日付分割罫線再描画(sp, ep, ee)

        ' Text orientation changes only when the type changes to or from "1", the only type that
        ' 向き変更 draws vertically.
        If wtmp.Tnmtype <> vtmp.Tnmtype And (wtmp.Tnmtype = "1" Or vtmp.Tnmtype = "1") Then
            向き変更(sp, ee, Txt4, admin.Tcnt(4), "TK")
        End If

        For ww = sp To ee
            ' Manual text entries are cleared when the range length changed, or when the
            ' orientation changed.
            If ee <> ep Or (wtmp.Tnmtype <> vtmp.Tnmtype And (wtmp.Tnmtype = "1" Or vtmp.Tnmtype = "1")) Then
                ハンド_リセット(ww)
            End If
            ' tmpwk and tmpMSz are set from the committed frame just before 座標更新 runs for that
            ' frame.
            tmpwk = wk(ww)
            tmpMSz = MSz(ww)
            座標更新(ww)
        Next ww
        If OptAuto(1).Checked Then
            ' The final is rebuilt only when a setting that shapes it differs from the snapshot.
            If 決勝再作成要() Then
                決勝枠自動作成(sp, ee)
            End If
        End If

        ページ削除()
        ' The current frame moves to the start of the range. MaxFight takes the larger of Fight
        ' and MaxFt.
        ix = sp
        NowPage = wk(ix).Page
        MaxFight = IIf(wk(ix).Fight < wk(ix).MaxFt, wk(ix).MaxFt, wk(ix).Fight)
        Form1.CmbPageListSet(admin.Allpage, NowPage)
        Form1.CmbMoveEnabledSet(NowPage)

        ページ内初期表示枠(NowPage)
        Form1.Screen_Preview(0)
        GUnActive()
        If Sv.Navi = 1 Then
            If Sv.Auto_draw = 1 Then
                Form1.座標.Text = "選手名を直接入れるには「名前欄」をダブルクリック。名簿を読み込むときは、「選手入力」から"

            Else
                Form1.座標.Text = "「名前欄」をクリックして罫線を描画。　詳細はヘルプ参照"
            End If
        End If

        Me.Enabled = True
        Form1.CommandButton_Enabled_Set()
        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' The state is saved only after the form is enabled again and Form1's buttons are
        ' refreshed.
        TmpSave("基本設定", True)
        Me.Close()

    End Sub
    ''' <summary>
    ''' Clears the manual entries for frame xx in five text arrays.
    ''' </summary>
    Private Sub ハンド_リセット(ByVal xx As Short)
        On Error Resume Next

        手動入力クリア(admin.Tcnt(7), xx, Txt7)
        手動入力クリア(admin.Tcnt(3), xx, Txt3)
        手動入力クリア(admin.Tcnt(4), xx, Txt4)
        手動入力クリア(admin.Tcnt(9), xx, Txt9)
        手動入力クリア(admin.Tcnt(5), xx, Txt5)
    End Sub
    ''' <summary>
    ''' Compares the snapshot with the working copy in this order: entry count, a type change that
    ''' involves "3", page, round count, and the product AllPg × Paircnt × Blockcnt. For example,
    ''' 2×1×1 and 1×2×1 are equal, so that last test alone does not ask for a rebuild.
    ''' </summary>
    Private Function 決勝再作成要() As Boolean
        On Error Resume Next

        決勝再作成要 = False
        If vtmp.cnt <> wtmp.cnt Then
            決勝再作成要 = True
        ElseIf vtmp.Tnmtype <> wtmp.Tnmtype And (vtmp.Tnmtype = "3" Or wtmp.Tnmtype = "3") Then
            決勝再作成要 = True
        ElseIf vtmp.Page <> wtmp.Page Then
            決勝再作成要 = True
        ElseIf vtmp.Fight <> wtmp.Fight Then
            決勝再作成要 = True
        ElseIf (vtmp.AllPg * vtmp.Paircnt * vtmp.Blockcnt) <> (wtmp.AllPg * wtmp.Paircnt * wtmp.Blockcnt) Then
            決勝再作成要 = True
        End If
    End Function
    ''' <summary>
    ''' Collects winner information in two passes: first for Txt2 entries on kind 0 frames, then for
    ''' those on kind 1 frames that 回戦位置取得 reports with a nonzero Bu. Ft is stored one lower except
    ''' for type "3". No, Text and LineP come from the Lin2 entry that matches on Wx, Ft and SNo.
    ''' VicInf starts at index 1.
    ''' </summary>
    Private Sub 優勝者情報スタック(ByRef VicInf() As vicdt)
        On Error Resume Next
        Dim k As Short
        Dim ii_k As Short
        Dim j As Short
        Dim Bu As Short
        Dim Ft As Short
        Dim mm As Short

        ii_k = 0
        Erase VicInf
        '一般の場合新しいTxt&Linより
        For k = 1 To admin.Tcnt(2)
            If Txt2(k).Visible = "0" Or Txt2(k).Visible = "1" Then
                If wk(Txt2(k).Wx).kind = 0 Then
                    ii_k = ii_k + 1
                    ReDim Preserve VicInf(ii_k)
                    With Txt2(k)
                        j = .Wx
                        VicInf(ii_k).Wx = j
                        VicInf(ii_k).kind = wk(j).kind
                        VicInf(ii_k).Ft = IIf(wk(j).Tnmtype = "3", .Ft, .Ft - 1)
                        For mm = 1 To admin.lcnt(2)

                            If Lin2(mm).Wx = j Then
                                If Lin2(mm).Visible = "0" Or Lin2(mm).Visible = "1" Then
                                    If Lin2(mm).Ft = .Ft Then
                                        If Lin2(mm).SNo = .SNo Then
                                            VicInf(ii_k).No = Lin2(mm).No
                                            VicInf(ii_k).Text = .Text
                                            VicInf(ii_k).Lp = Lin2(mm).LineP
                                            Exit For
                                        End If
                                    End If
                                End If
                            End If
                        Next mm
                    End With
                End If
            End If
        Next k
        '敗者の場合その時点で新しいTxt2,Linより読める
        For k = 1 To admin.Tcnt(2)
            If Txt2(k).Visible = "0" Or Txt2(k).Visible = "1" Then
                If wk(Txt2(k).Wx).kind = 1 Then
                    j = Txt2(k).Wx
                    回戦位置取得(wk(j), Bu, Ft)
                    If Bu Then
                        ii_k = ii_k + 1
                        ReDim Preserve VicInf(ii_k)
                        With Txt2(k)
                            'Lin2.visibleを調べる　条件Wx,Ft,sno
                            VicInf(ii_k).Wx = j
                            VicInf(ii_k).kind = wk(j).kind
                            VicInf(ii_k).Ft = IIf(wk(j).Tnmtype = "3", .Ft, .Ft - 1)
                            ' For example, type "1" with Txt2 Ft 4 and Bu 2 gives Ft 3 and B_Ft 4.
                            VicInf(ii_k).B_Ft = IIf(wk(j).Tnmtype = "3", .Ft, .Ft - 1) + (Bu - 1)
                            For mm = 1 To admin.lcnt(2)

                                If Lin2(mm).Wx = j Then
                                    If Lin2(mm).Visible = "0" Or Lin2(mm).Visible = "1" Then
                                        If Lin2(mm).Ft = .Ft Then
                                            If Lin2(mm).SNo = .SNo Then
                                                VicInf(ii_k).No = Lin2(mm).No
                                                ' Also records the name text that tx maps to this
                                                ' line's No in the same frame.
                                                VicInf(ii_k).B_No = Txt1(tx(1, Lin2(mm).No, j)).Text
                                                VicInf(ii_k).Text = .Text
                                                VicInf(ii_k).Lp = Lin2(mm).LineP
                                                Exit For
                                            End If
                                        End If
                                    End If
                                End If
                            Next mm
                        End With
                    End If
                End If
            End If
        Next k

    End Sub
    ''' <summary>
    ''' Clears schedule entries for sp to ep, compacts TxtA and Lin5, and counts the matches.
    ''' SiaiSet then adds data for each frame from sp to ee into ss. The split lines are drawn only
    ''' when something was collected and Sinko(sp).view3 is 1.
    ''' </summary>
    Private Sub 日付分割罫線再描画(ByVal sp As Short, ByVal ep As Short, ByVal ee As Short)
        On Error Resume Next
        Dim ss() As FormU.ssdt
        Dim dv() As dvdt
        Dim 大キャラ As Font
        Dim jj As Short

        Bs_To_Obj(BFont(admin.Fontx(13)), 大キャラ, 1)

        yotei_del(sp, ep, False, True, True)
        TextCompress(TxtA, admin.Tcnt(10))
        LineCompress(Lin5, admin.lcnt(5))
        試合数カウント(sp, ep, dv)


        For jj = sp To ee
            FormU.SiaiSet(ss, jj, False)
        Next

        If ss Is Nothing Then Exit Sub

        If Sinko(sp).view3 = 1 Then
            Bs_To_Obj(BFont(admin.Fontx(13)), 大キャラ, 1)
            FormU.日付分割罫線(ss, 大キャラ, sp, ep)
        End If
    End Sub
    ''' <summary>
    ''' For texts of the given kind in sp to ee, VH becomes "V" for type "1" and "H" for the other
    ''' types. For kind "TK", RL is copied from the Txt1 entry that tx(2, ...) points to, when that
    ''' entry is nonzero. The text size is then measured again.
    ''' </summary>
    Private Sub 向き変更(ByVal sp As Short, ByVal ee As Short, ByRef Txt() As txdt, ByVal cnt As Short, Optional ByVal kind As String = "")
        On Error Resume Next
        Dim mm As Short, no As Short
        For mm = 1 To cnt
            If kind = Txt(mm).kind Then
                If Txt(mm).Wx >= sp And Txt(mm).Wx <= ee Then

                    Select Case wk(Txt(mm).Wx).Tnmtype
                        Case "1"
                            Txt(mm).VH = "V"
                        Case Else
                            Txt(mm).VH = "H"
                    End Select
                    If Txt(mm).kind = "TK" Then
                        no = tx(2, Txt(mm).No, Txt(mm).Wx)
                        If no <> 0 Then
                            Txt(mm).RL = Txt1(no).RL
                        End If
                    End If
                    テキストサイズ取得(Txt(mm))
                End If
            End If
        Next mm
    End Sub
    ''' <summary>
    ''' The local ix hides the form-wide ix. For each frame without a mid-tournament winner, the
    ''' code relinks lines at the old Fight + 1 when the round count did not shrink, but only if a
    ''' final exists or the round count of lines changed. When the count did shrink, it relinks at
    ''' the new Fight. Lin_index runs after each relink so that the score-line updates see the new
    ''' lines.
    ''' </summary>
    Private Sub 過去分罫線自動描画(ByVal sp As Short, ByVal ep As Short, ByVal ee As Short)
        On Error Resume Next
        Dim ix As Short, kk As Short
        For ix = sp To ee
            過去分初期罫線描画(ix)
            過去分次罫線描画(ix)
            If Not 途中優勝者有り(ix) Then
                If vtmp.Fight <= wtmp.Fight Then
                    If 決勝有(ix) Or vtmp.lcnt <> wtmp.lcnt Then
                        ReDim_Lin1(ix, ix, vtmp.Fight + 1)
                        おまかせ連結罫線(ix, vtmp.Fight)
                        Lin_index()
                        ' When the rounds did not shrink, score lines are refreshed for every
                        ' round. When they did shrink, only the last round is refreshed.
                        For kk = 1 To wk(ix).Fight
                            Form8.得点罫線更新(ix, kk, True)
                        Next
                    End If
                Else

                    ReDim_Lin1(ix, ix, wtmp.Fight)
                    おまかせ連結罫線(ix, wtmp.Fight)
                    Lin_index()

                    Form8.得点罫線更新(ix, wk(ix).Fight, True)
                End If
            End If
        Next ix
        Lin_index()
    End Sub
    ''' <summary>
    ''' Hides the texts of frame IX in rounds after Ft, across six text arrays.
    ''' </summary>
    Private Sub AllTxtUnVis(ByVal IX As Short, ByVal Ft As Short)
        On Error Resume Next
        TxtUnVis(IX, Ft, admin.Tcnt(2), Txt2)
        TxtUnVis(IX, Ft, admin.Tcnt(3), Txt3)
        TxtUnVis(IX, Ft, admin.Tcnt(4), Txt4)
        TxtUnVis(IX, Ft, admin.Tcnt(5), Txt5)
        TxtUnVis(IX, Ft, admin.Tcnt(7), Txt7)
        TxtUnVis(IX, Ft, admin.Tcnt(9), Txt9)
    End Sub
    ''' <summary>
    ''' Arrays are reference types, so even though Txt is passed ByVal, the Visible changes reach
    ''' the caller's array.
    ''' </summary>
    Private Sub TxtUnVis(ByVal IX As Short, ByVal Ft As Short, ByVal cnt As Short, ByVal Txt() As txdt)
        On Error Resume Next
        Dim kk As Short
        For kk = 1 To cnt
            If Txt(kk).Wx = IX And Txt(kk).Ft > Ft Then
                Txt(kk).Visible = "2"
            End If
        Next kk

    End Sub
    ''' <summary>
    ''' Hides lines of frame ix in rounds after Ft, plus the L2 lines of round Ft itself.
    ''' </summary>
    Private Sub LinUnVis(ByVal ix As Short, ByVal Ft As Short, ByRef cnt As Short, ByRef Lin() As lndt)
        On Error Resume Next
        Dim kk As Short
        For kk = 1 To cnt
            If Lin(kk).Wx = ix Then
                If Lin(kk).Ft > Ft Or (Lin(kk).Ft = Ft And Lin(kk).kind = "L2") Then
                    Lin(kk).Visible = "2"
                End If
            End If
        Next kk
    End Sub
    ''' <summary>
    ''' Returns a Short, so True is stored as -1. Callers use the result in If, where any nonzero
    ''' value counts as true.
    ''' </summary>
    Private Function 罫線有(ByVal sp As Short, ByVal ep As Short) As Short
        On Error Resume Next

        Dim ll As Integer
        罫線有 = 0
        For ll = 1 To admin.lcnt(1)
            If Lin1(ll).Visible <> "2" Then
                If Lin1(ll).Wx >= sp And Lin1(ll).Wx <= ep Then
                    罫線有 = True
                    Exit For
                End If
            End If
        Next ll
    End Function
    ''' <summary>
    ''' True when a visible name entry (kind "NN") in the range has non-empty text.
    ''' </summary>
    Private Function 名前有(ByVal sp As Short, ByVal ep As Short) As Boolean
        On Error Resume Next
        Dim mm As Integer

        名前有 = False
        For mm = 1 To admin.Tcnt(1)
            If Txt1(mm).Visible <> "2" And Txt1(mm).kind = "NN" Then
                If Txt1(mm).Wx >= sp And Txt1(mm).Wx <= ep Then
                    If Txt1(mm).Text <> "" Then
                        名前有 = True
                        Exit For
                    End If
                End If
            End If
        Next
    End Function
    Private Function 行数変更有() As Boolean
        On Error Resume Next
        Dim LL, mm, xx, yy, ii, jj As Short
        Dim s As Short

        行数変更有 = False
        ii = 0
        jj = 0
        s = 0
        LL = 0
        s = UBound(vblk, 2)
        LL = UBound(vblk, 3)
        ii = UBound(wblk, 2)
        jj = UBound(wblk, 3)
        If ii <> s Or jj <> LL Then
            行数変更有 = False
        Else
            ' Compares gyo only for the first frame slice of vblk and wblk.
            For xx = 1 To ii
                For yy = 1 To jj
                    If vblk(1, xx, yy).gyo <> wblk(1, xx, yy).gyo Then
                        行数変更有 = True
                        Exit Function
                    End If
                Next yy
            Next xx
        End If
    End Function
    ''' <summary>
    ''' Tries to reuse the row counts of existing lines when the layout changes. If AllPg, Paircnt
    ''' and Blockcnt all match the snapshot, it succeeds at once. Otherwise it counts visible L1 and
    ''' L3 lines for each round and derives one row count per page, pair and block. It succeeds only
    ''' if those counts add up to the entry count.
    ''' </summary>
    Private Function 再描画時行数取得(ByRef wtmp As wkdt, ByRef vtmp As wkdt, ByRef sp As Short, ByRef ep As Short) As Boolean
        On Error Resume Next
        Dim jj, gg, xx, yy, sy, ff, fe, ss As Short
        Dim vSL As Short '前回のページ数(編集枠全体について)
        Dim Nowcnt As Short '今回の全線数数(編集枠全体について)
        Dim wCnt, pt As Short
        Dim ddA() As String


        再描画時行数取得 = False
        '再初期化すると前回描画までのand再描画分までの行数値を保持できない
        '今は無条件に代入してる
        vblk = CommonUtil.ObjCopy(wblk)
        If UBound(vblk, 1) = 0 Then Exit Function
        ' 初期化していない場合
        If UBound(blk, 1) = 0 Then Exit Function

        vSL = (vtmp.AllPg * vtmp.Paircnt * vtmp.Blockcnt) '前回のページ数(編集枠全体について)
        Nowcnt = (wtmp.AllPg * wtmp.Paircnt * wtmp.Blockcnt) '現在のページ数数(編集枠全体について)
        If vtmp.AllPg = wtmp.AllPg And vtmp.Paircnt = wtmp.Paircnt And vtmp.Blockcnt = wtmp.Blockcnt Then
            再描画時行数取得 = True
            Exit Function
        End If
        If IsNumeric(CmbPage.Text) Then
            ' The end frame follows the page combo. For example, sp=5 with 4 pages gives fe=8.
            fe = (sp + CShort(CmbPage.Text)) - 1
        Else
            fe = ep
        End If

        ReDim wblk(fe - sp + 1, 8, 2)
        Dim dList() As Short
        Dim gList() As String
        Dim dCnt As Short
        Dim ddd() As String

        ReDim dList(wtmp.Fight + 5)
        ReDim gList(wtmp.Fight + 5)
        Dim tList() As Short
        Dim Tmp() As Short
        ReDim Tmp(wtmp.cnt)
        ReDim tList(wtmp.cnt)

        dCnt = 0
        For ff = 1 To admin.lcnt(1)
            ' dList counts the visible L1 and L3 lines for each round, gList keeps their Lin1
            ' indices joined with commas, and dCnt ends as the highest round found.
            If (Lin1(ff).Visible = "0" And (Lin1(ff).Wx >= sp And Lin1(ff).Wx <= ep)) And (Lin1(ff).kind = "L1" Or Lin1(ff).kind = "L3") Then
                pt = Lin1(ff).Ft
                dList(pt) = dList(pt) + 1
                If gList(pt) <> "" Then gList(pt) = gList(pt) & ","
                gList(pt) = gList(pt) & ff
                If dCnt < pt Then dCnt = pt

            End If
        Next
        ' When the top round has more lines than the new layout needs, the counts for later rounds
        ' are extrapolated by halving.
        If dList(dCnt) > Nowcnt Then
            ss = dCnt
            wCnt = dList(ss)
            Do While wCnt >= 1 And ss <= wtmp.Fight
                ss = ss + 1
                wCnt = wCnt / 2
                dList(ss) = wCnt
            Loop
        End If
        pt = 0
        ' When the layout shrinks, neighbouring row counts are added in pairs round by round. For
        ' example, [3,2,4,1] becomes [5,5]. This stops when the next round's count fits Nowcnt.
        If vSL > Nowcnt Then

            ss = dCnt
            ddA = Split(gList(ss), ",")
            For gg = LBound(ddA) To UBound(ddA)
                ' The row count of a line is the number of commas in its LNo. For example, "3,5,7"
                ' gives 2.
                tList(gg) = UBound(Split(Lin1(ddA(gg)).LNo, ","))
            Next

            wCnt = dList(ss) / 2


            Do Until wCnt < 1
                gg = 0
                For yy = 0 To dList(ss) - 1 Step 2

                    Tmp(gg) = tList(yy) + tList(yy + 1)
                    gg = gg + 1
                Next yy
                If dList(ss + 1) <= Nowcnt Then
                    pt = ss + 1
                    Exit Do
                End If
                'わけもの減らし
                For yy = 0 To wk(sp).cnt - 1
                    tList(yy) = Tmp(yy)
                    Tmp(yy) = 0
                Next
                ss = ss + 1
                dList(ss) = wCnt

                wCnt = wCnt \ 2


            Loop
        Else

            ' When the layout grows or stays the same size, the highest round with at least Nowcnt
            ' lines is chosen, and its row counts are taken in position order.
            For ff = wtmp.Fight + 5 To 1 Step -1
                If dList(ff) <> 0 Then
                    If dList(ff) >= Nowcnt Then
                        pt = ff
                        Exit For
                    End If
                End If
            Next ff

            ddソート(gList(pt), Tmp)
        End If
        If pt = 0 Then Exit Function
        gg = 0 '積み上げたものを代入するからゼロからのスタート
        sy = 0
        ddd = Split(gList(pt), ",")
        ' Rows are filled page first, then pair, then block. For example, 2 pages, 2 pairs and 2
        ' blocks take Tmp(0) to Tmp(7).
        For ff = sp To fe
            For ss = 1 To wtmp.Paircnt
                For jj = 1 To wtmp.Blockcnt
                    wblk(ff - sp + 1, ss, jj).gyo = Tmp(gg)
                    sy = sy + Tmp(gg)
                    gg = gg + 1
                Next
            Next

        Next
        ' Success also enables OK. A mismatch asks the user to set the rows through the row-count
        ' form.
        If sy = wtmp.cnt Then
            再描画時行数取得 = True
            CmdOK.Enabled = True
            Exit Function
        Else
            MsgBox("「行数確認」ボタンを押し、行数を正しく入力してください")
            CmdGyosu.Enabled = IsNumeric(TxtEntry.Text)
            CmdOK.Enabled = False
        End If

    End Function
   ''' <summary>
   ''' Sorts the line indices in dd by the key Wx×100 + PNo×10 + SNo, keeping ddA in step with the
   ''' keys. For example, Wx 3, PNo 1 and SNo 2 give 312. gyo then receives each line's comma count
   ''' in sorted order.
   ''' </summary>
   Private Sub ddソート(ByRef dd As String, ByRef gyo() As Short)
        On Error Resume Next
        Dim ss As Short
        Dim kk As Short
        Dim zz As Short
        Dim tmp As String
        Dim ddA() As String
        Dim ddt As String
        Dim ddt0() As String

        ddA = Split(dd, ",")
        ddt = ""
        For kk = LBound(ddA) To UBound(ddA)
            If ddA(kk) <> "" Then
                If ddt <> "" Then ddt = ddt & ","
                ddt = ddt & (Lin1(ddA(kk)).Wx * 100) + (Lin1(ddA(kk)).PNo * 10) + Lin1(ddA(kk)).SNo
            End If
        Next
        If ddt <> "" Then
            ddt0 = Split(ddt, ",")
            For ss = LBound(ddt0) To UBound(ddt0) - 1
                For zz = ss + 1 To UBound(ddt0)
                    If CShort(ddt0(ss)) > CShort(ddt0(zz)) Then
                        tmp = ddt0(ss) : ddt0(ss) = ddt0(zz) : ddt0(zz) = tmp
                        tmp = ddA(ss) : ddA(ss) = ddA(zz) : ddA(zz) = tmp
                    End If
                Next zz
            Next ss
            For kk = LBound(ddA) To UBound(ddA)
                gyo(kk) = UBound(Split(Lin1(ddA(kk)).LNo, ","))
            Next
        End If

    End Sub
    Private Sub CmbPair_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbPair.SelectedIndexChanged
        On Error Resume Next
        wtmp.Paircnt = CmbPair.Text
        ' Recalculation runs only when the pair count differs from the snapshot.
        If vtmp.Paircnt <> wtmp.Paircnt Then
            PageSet()
            FightAutoUpdt(True)
            行数セット()
        End If
        CmdGyosu.Enabled = IsNumeric(TxtEntry.Text)
    End Sub
    ''' <summary>
    ''' OK is enabled first. New mode regenerates the rows with blkGet mode 2. Redraw mode with an
    ''' unchanged, nonzero entry count tries to reuse the existing rows, and disables OK on failure.
    ''' Any other case uses blkGet mode 1.
    ''' </summary>
    Private Function 行数セット() As Boolean
        On Error Resume Next
        CmdOK.Enabled = True
        If OptNew(0).Checked Then
            blkGet(wtmp, wEt, 2)
        Else
            If vtmp.cnt <> 0 And vtmp.cnt = wtmp.cnt Then     '前回の行数と今回の行数が等しい場合
                If 再描画時行数取得(wtmp, vtmp, sp, ep) Then
                    Exit Function
                Else
                    MsgBox("「行数確認」ボタンを押し、行数を正しく入力してください")
                    CmdGyosu.Enabled = IsNumeric(TxtEntry.Text)
                    CmdOK.Enabled = False
                End If
            Else
                blkGet(wtmp, wEt, 1)
            End If
        End If
    End Function
    Private Sub PageSet()

        On Error Resume Next
        If TxtEntry.Text = "" Then Exit Sub
        ' CmbPage's handler stays off while its text is changed here, so the page recalculation
        ' does not run a second time.
        RemoveHandler CmbPage.SelectedIndexChanged, AddressOf CmbPage_SelectedIndexChanged
        Dim pg, sg As Short
        Dim sdpGP As Short
        Dim ii As Short
        Dim entCnt As Short
        Dim apg As Short

        entCnt = CShort(TxtEntry.Text)
        apg = wtmp.AllPg

        ' Entries that fit on one page: Width/200 for type "1", Height/200 for types "2" and "4",
        ' and Height/200×Paircnt×2 for type "3".
        Select Case wtmp.Tnmtype
            Case "1"
                pg = wk(ix).Width / 200
            Case "2", "4"
                pg = wk(ix).Height / 200
            Case "3"
                pg = wk(ix).Height / 200 * wtmp.Paircnt * 2
        End Select

        ' Picks the first page count, in the order 1, 2, 4 and so on, at which the entries per
        ' page fit. For example, pg=30 with 100 entries rejects 100 and 50 and picks 4 pages,
        ' which give 25.
        For ii = 0 To CmbPage.Items.Count - 1
            sdpGP = entCnt / CShort(CmbPage.Items.Item(ii))
            If sdpGP <= pg Then
                CmbPage.Text = Str(CShort(CmbPage.Items.Item(ii)))
                wtmp.AllPg = CmbPage.Text
                Exit For
            End If
        Next ii
        AddHandler CmbPage.SelectedIndexChanged, AddressOf CmbPage_SelectedIndexChanged
        If Not OptNew(0).Checked Then CmbPage.Focus()
    End Sub
    ''' <summary>
    ''' Accepts counts from 2 to nokori, and at least 4 for type "3". On failure it clears the box
    ''' and returns focus to it.
    ''' </summary>
    Private Function EntryCheck() As Boolean
        On Error Resume Next
        Dim sRep As Short
        EntryCheck = False
        If Not IsNumeric(TxtEntry.Text) Then
            MsgBox("エントリー数には数字を入力して下さい。")
            TxtEntry.Text = ""
            TxtEntry.Focus()
            Exit Function
        End If
        sRep = TxtEntry.Text
        If sRep > nokori Then
            MsgBox("エントリー数が多すぎます" & vbLf & CStr(nokori) & "までです。")
            TxtEntry.Text = ""
            TxtEntry.Focus()
            Exit Function
        ElseIf sRep < 2 Then
            MsgBox("エントリー数には2以上を入力して下さい。")
            TxtEntry.Text = ""
            TxtEntry.Focus()
            Exit Function
        ElseIf sRep < 4 And wtmp.Tnmtype = "3" Then
            MsgBox("4より少ないエントリー数の場合は両やぐらは選択できません。")
            TxtEntry.Text = ""
            TxtEntry.Focus()
            Exit Function
        End If
        EntryCheck = True
    End Function
    Private Function FightCheck() As Boolean
        On Error Resume Next
        Dim ft As Short
        FightCheck = False
        If Not NumCheck(TxtFight.Text) Then
            MsgBox("回戦数には数字を入力して下さい")
            TxtFight.Text = ""
            TxtFight.Focus()
            Exit Function
        Else
            ft = CShort(TxtFight.Text)
        End If
        If ft < 1 Then
            MsgBox("回戦数には1以上の数字を入力して下さい")
            TxtFight.Text = ""
            TxtFight.Focus()
            Exit Function
        End If
        ' Without a computed maximum, one is derived first. This also rewrites TxtFight, but ft
        ' has already been read.
        If wtmp.MaxFt = 0 Then
            FightAutoUpdt(True)
        End If
        ' The round count must lie within 3 of MaxFt. For example, MaxFt 5 allows 2 to 8.
        If ft > wtmp.MaxFt + 3 Or ft < wtmp.MaxFt - 3 Then
            MsgBox("回戦数には " & CStr(wtmp.MaxFt - 3) & "以上 " & CStr(wtmp.MaxFt + 3) & "以下の数字を入力して下さい")
            TxtFight.Text = ""
            TxtFight.Focus()
            Exit Function
        Else
            wtmp.Fight = TxtFight.Text
        End If
        FightCheck = True
    End Function
    Private Function PaperCheck() As Boolean
        On Error Resume Next
        Dim W As Single

        ' Paper width is split across Paircnt×Blockcnt columns, and each column must be at least
        ' 2000. For example, width 9000 with type "3" and 4 pairs gives 1125, which fails.
        W = 余白枠.Width / (wtmp.Paircnt * wtmp.Blockcnt)
        If W < 2000 Then
            MsgBox("用紙幅がたりません" & vbLf & "用紙設定で用紙幅を広げてください")

            Exit Function
        End If
        PaperCheck = True

    End Function
    Private Function BlockcntCheck() As Boolean
        On Error Resume Next

        Dim Bcount As Short
        BlockcntCheck = False
        ' Two entries are needed per column. For example, type "3" with 4 pairs needs at least 16
        ' entries.
        Bcount = wtmp.Paircnt * wtmp.Blockcnt * 2
        If Bcount > wtmp.cnt Or Bcount < 1 Then
            MsgBox("エントリー数に対するペア数がおかしいです")
            Exit Function
        End If
        BlockcntCheck = True

    End Function

    Private Sub Form2_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        On Error Resume Next
        FormClose処理(Me, False)
        Form1.CommandButton_Enabled_Set()
    End Sub
    ''' <summary>
    ''' Uses MaxFtGet with the entry count, pair count and page count, and updates the label
    ''' whenever the entry is numeric. With AutoF set, it also overwrites TxtFight, MaxFt and Fight.
    ''' </summary>
    Private Sub FightAutoUpdt(ByVal AutoF As Boolean)
        On Error Resume Next
        If IsNumeric(TxtEntry.Text) Then
            Dim ret As String
            Dim ent As Short
            ent = CShort(TxtEntry.Text)
            ret = MaxFtGet(ent, wtmp.Paircnt, wtmp.AllPg)
            LblFightMax.Text = "最大回戦数： " & ret
            If AutoF Then
                TxtFight.Text = ret
                wtmp.MaxFt = ret
                wtmp.Fight = ret
            End If
        End If

    End Sub

    Private Sub OptAuto_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next

        If eventSender.Checked Then
            ' The index comes from the control name's suffix, as with the other option handlers.
            Dim Index As Short = CShort(Replace(eventSender.Name, "_OptAuto_", ""))

            If CShort(Sv.Auto_draw) = Index Then Exit Sub
            ' The choice is written straight into Sv.Auto_draw, so it stays in effect after this
            ' form closes.
            Sv.Auto_draw = Index

            重視ボタン初期設定()
            Select Case Index
                Case 1
                    新規再描画ボタンセット(sp, ep)
                ' Names-only mode forces new mode and disables the redraw option.
                Case Else
                    OptNew(1).Enabled = False
                    OptNew(0).Enabled = True

                    OptNew(0).Checked = True
            End Select
        End If

    End Sub

    Private Sub OptNew_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next
        If eventSender.Checked Then
            Dim Index As Short = CShort(Replace(eventSender.Name, "_OptNew_", ""))
            ' Sinki records the chosen index, 0 or 1.
            wtmp.Sinki = Index
        End If
    End Sub
    Private Sub Optype_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        Dim Index As Short = CShort(Replace(eventSender.Name, "_Optype_", ""))
        Dim htmp As String

        htmp = wtmp.Tnmtype
        wtmp.Tnmtype = Index
        ' Type "1" uses MojVH "1" and the other types use "2". Type "3" takes its pair count from
        ' the combo and uses two blocks. The other types use one pair and one block.
        Select Case Index
            Case 1
                CmbPair.Enabled = False
                wtmp.Blockcnt = 1
                wtmp.Paircnt = 1
                wtmp.MojVH = "1"
                TxtFight.Enabled = True
            Case 2
                CmbPair.Enabled = False
                wtmp.Blockcnt = 1
                wtmp.Paircnt = 1
                wtmp.MojVH = "2"
                TxtFight.Enabled = True
            Case 3
                CmbPair.Enabled = True
                wtmp.Paircnt = CmbPair.Text
                wtmp.Blockcnt = 2
                wtmp.MojVH = "2"
                TxtFight.Enabled = True
            Case 4
                CmbPair.Enabled = False
                wtmp.Blockcnt = 1
                wtmp.Paircnt = 1
                wtmp.MojVH = "2"
                TxtFight.Enabled = True
        End Select
        If htmp <> wtmp.Tnmtype Then
            ' Pages, rounds and rows are recalculated in new mode, or in redraw mode when the
            ' change crosses into or out of type "3".
            If OptNew(0).Checked Or (OptNew(1).Checked And ((htmp = "3" And wtmp.Tnmtype <> "3") Or (htmp <> "3" And wtmp.Tnmtype = "3"))) Then
                PageSet()
                FightAutoUpdt(True)
                行数セット()
            End If
            新規再描画ボタンセット(sp, ep)
        End If

    End Sub


    Private Sub Opt重視_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next
        Dim wImp As Short
        If eventSender.Checked Then
            ' Ignored during Load. After that, only a real change of emphasis refreshes the mode
            ' buttons.
            If Opt重視_Checked Then
                wImp = CShort(Replace(eventSender.Name, "_Opt重視_", ""))
                If CShort(wtmp.Important) <> wImp Then
                    wtmp.Important = wImp
                    新規再描画ボタンセット(sp, ep)
                End If
            End If
        End If
    End Sub


    Private Sub TxtEntry_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEntry.KeyDown
        On Error Resume Next
        If e.KeyCode = System.Windows.Forms.Keys.Return Then
            If IsNumeric(TxtEntry.Text) Then CmdOK.Focus()
        End If
    End Sub

    Private Sub TxtEntry_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtEntry.Leave
        On Error Resume Next
        Dim healetmp As Short
        CmdGyosu.Enabled = False
        healetmp = wtmp.cnt
        If IsNumeric(TxtEntry.Text) Then
            ' Values above 2048 are ignored and leave wtmp.cnt unchanged.
            If CShort(TxtEntry.Text) <= 2048 Then
                wtmp.cnt = CShort(TxtEntry.Text)

                ' A changed entry count recalculates pages and rounds, resizes wEt to the new
                ' count, regenerates the rows with blkGet mode 2, and forces new mode through
                ' 新規再描画ボタンセット.
                If healetmp <> wtmp.cnt Then
                    PageSet()
                    FightAutoUpdt(True)


                    ReDim wEt(CInt(wtmp.cnt))
                    blkGet(wtmp, wEt, 2)
                    新規再描画ボタンセット(sp, ep)
                End If
            End If
            CmdGyosu.Enabled = True
        End If
    End Sub
    Private Sub TxtEntry_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEntry.KeyPress
        On Error Resume Next
        CmdGyosu.Enabled = IsNumeric(TxtEntry.Text)
    End Sub

    ''' <summary>
    ''' The redraw option is offered and preselected only when the range already has lines.
    ''' </summary>
    Private Sub 新規再描画ボタン初期セット(ByRef sp As Short, ByRef ep As Short)
        On Error Resume Next

        If 罫線有(sp, ep) Then
            OptNew(0).Enabled = True
            OptNew(1).Enabled = True
            OptNew(1).Checked = True
        Else
            OptNew(0).Enabled = True
            OptNew(1).Enabled = False
            OptNew(0).Checked = True
        End If
    End Sub
    Private Sub 新規再描画ボタンセット(ByRef sp As Short, ByRef ep As Short)
        On Error Resume Next
        ' Three tiers. A change of entry count or emphasis forces new mode. A change of type,
        ' round count, pair count or page offers both modes and prefers redraw when lines exist.
        ' With no change, the redraw option is enabled only when lines exist.
        If (vtmp.cnt <> wtmp.cnt) Or (vtmp.Important <> wtmp.Important) Then
            OptNew(0).Enabled = True
            OptNew(1).Enabled = False
            OptNew(0).Checked = True

        ElseIf (vtmp.Tnmtype <> wtmp.Tnmtype) Or (vtmp.Fight <> wtmp.Fight) Or (vtmp.Paircnt <> wtmp.Paircnt) Or (vtmp.Page <> wtmp.Page) Then
            OptNew(0).Enabled = True
            OptNew(1).Enabled = True
            If 罫線有(sp, ep) Then
                OptNew(1).Checked = True
            Else
                OptNew(0).Checked = True
            End If
        Else
            If 罫線有(sp, ep) Then
                OptNew(0).Enabled = True
                OptNew(1).Enabled = True
                OptNew(1).Checked = True
            End If

        End If
    End Sub
    Private Sub CmbPage_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbPage.SelectedIndexChanged
        On Error Resume Next
        Dim ft As Short
        If Not IsNumeric(TxtEntry.Text) Then GoTo EndPoint
        ' The same page count as before does nothing beyond the final enable step.
        If wtmp.AllPg = CShort(CmbPage.Text) Then GoTo EndPoint
        ft = MaxFtGet(CShort(TxtEntry.Text), wtmp.Paircnt, CShort(CmbPage.Text))
        ' A rejected page count leaves AllPg unchanged, and skips the row-count enable at
        ' EndPoint.
        If ft <= 0 Then
            MsgBox("エントリー数に対するページ数がおかしいです")
            CmbPage.Focus()
            Exit Sub
        End If
        wtmp.AllPg = CmbPage.Text
        FightAutoUpdt(True)
        行数セット()
EndPoint:
        CmdGyosu.Enabled = IsNumeric(TxtEntry.Text)
    End Sub
    ''' <summary>
    ''' The emphasis buttons are usable only when Sv.Auto_draw is "1".
    ''' </summary>
    Private Sub 重視ボタン初期設定()
        On Error Resume Next

        Select Case Sv.Auto_draw
            Case "1"
                Opt重視(0).Enabled = True
                Opt重視(1).Enabled = True
            Case Else
                Opt重視(0).Enabled = False
                Opt重視(1).Enabled = False
        End Select

    End Sub
    ''' <summary>
    ''' Counts finals per page: type "3" adds Paircnt when it is above 1, and adds 0 otherwise,
    ''' while the other types add 1. For example, 2 pages of type "3" with 4 pairs give 8.
    ''' </summary>
    Private Function 決勝数取得(ByVal wktmp As wkdt) As Short
        On Error Resume Next
        Dim ss As Short
        Dim pp As Short

        決勝数取得 = 0
        For pp = 1 To wktmp.AllPg
            Select Case wktmp.Tnmtype
                Case "3"
                    決勝数取得 = 決勝数取得 + IIf(wktmp.Paircnt > 1, wktmp.Paircnt, 0)
                Case Else
                    決勝数取得 = 決勝数取得 + 1
            End Select
        Next pp
    End Function

    Private Sub Form2_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        On Error Resume Next
        FormClose処理(Me, False)

    End Sub
End Class
