' Enters match results for one frame (ix), one round at a time, in GridView1 and writes them into
' rt and the Lin1 and text arrays. No_get finds which numbers meet in each match, Midashi_Prv lays
' out seven columns per player and Result_Prv fills one row per match. Score edits set the 勝 mark
' through GridView1_CellValueChanged; Status stays 0 while the grid is built, so only user edits
' count. CmdOK_Click stores the grid with GridTort and redraws lines through 得点罫線更新; with sharing
' on, it also rewrites the score and detail files beside Sv.Fdir(1) under a lock file. The same
' two file formats, a score CSV and a .ssv detail file, serve export and import, and 一覧出力 writes a
' readable per-round list.
Imports System.Drawing.Printing
Friend Class Form8
    Inherits System.Windows.Forms.Form
    Dim NextCell As Short
    ''' <summary>
    ''' PNo(n) is a comma-separated list of the numbers meeting in one match, keyed by the first of
    ''' them; No_get fills it and GridTort reads it back through the key stored in grid cell 6.
    ''' </summary>
    Dim PNo() As String
    ''' <summary>
    ''' Last editable score column of a row, set by Midashi_Prv; the Enter, cell-enter and end-edit
    ''' handlers stop at it on the last match row.
    ''' </summary>
    Dim EndCol As Short
    ''' <summary>
    ''' Number of players placed in each grid row, from index 1 upward, filled by Result_Prv and
    ''' used by the winner logic to bound its loops.
    ''' </summary>
    Dim Maxcol() As Short
    ''' <summary>
    ''' Players per row of the current layout: the largest match found by No_get, or 2 when none was
    ''' found; the value 2 selects the mirrored two-player layout.
    ''' </summary>
    Public MinP As Short
    ''' <summary>
    ''' Scores and win marks indexed by number for the round on screen, filled by tokuten_get.
    ''' </summary>
    Dim 得点() As String
    Dim 勝() As String
    Dim ap As Short
    ''' <summary>
    ''' Header line of the detail file, written by 詳細書込 and compared exactly by 詳細読込.
    ''' </summary>
    Const S_MIDASHI As String = "枠番号,回戦,No,FONT,ペアNO,詳細,ページ,表示,SNo"
    ''' <summary>
    ''' Header line of the score file, written by 得点書込 and compared exactly by 得点読込.
    ''' </summary>
    Const T_MIDASHI As String = "枠番号,回戦,No,勝,得点,ペアNO"
    ''' <summary>
    ''' True after a double-click cleared a mark and before the round is stored; switching rounds
    ''' and closing the form offer to save when it is set.
    ''' </summary>
    Public updtF As Boolean
    ''' <summary>
    ''' Round shown in the grid, 1-based, one more than the selected index of ListFight.
    ''' </summary>
    Public NowFight As Short
    ''' <summary>
    ''' 0 while the grid is being rebuilt and while GridView1_CellValueChanged writes cells itself,
    ''' 1 otherwise; the cell handlers do nothing at 0.
    ''' </summary>
    Public Status As Short
    ''' <summary>
    ''' Set by GridView1_MouseDown for a press on a 勝 cell and consumed by GridView1_CellEnter, so a
    ''' mouse entry can be told from keyboard movement.
    ''' </summary>
    Dim MousClick As Boolean
    ''' <summary>
    ''' Prepares the form for frame ix: resolves the sharing setting, derives the shared file paths,
    ''' fills the round list and selects round 1; the grid itself is built by the selection handler,
    ''' not here.
    ''' </summary>
    Private Sub Form8_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim NowF As Short
        On Error Resume Next
        ' With ix = 0 the form does nothing further.
        If ix = 0 Then Exit Sub
        Status = 0
        結果を共有する.Checked = Hosoku.kyouyu
        ファイル名セット()
        ' When sharing is on but Sv.Fdir(1) is empty, the user confirms sharing; answering No
        ' turns it off for later openings as well through Hosoku.kyouyu.
        If 結果を共有する.Checked Then
            If Sv.Fdir(1) = "" Then
                If MsgBox("試合結果を共有で更新しますか？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    If rPath = "" Then
                        MsgBox("他のPCと共有で更新するためには" & vbLf & "一旦、トーナメント表を共有フォルダーに保存してください")
                        Me.Close()
                        Exit Sub
                    End If
                Else
                    結果を共有する.Checked = False
                    Hosoku.kyouyu = False
                End If
            End If
        End If
        FormOpen処理(Me, F1_FILE_Btn)

        ' The sync button is visible only while sharing is on; 結果を共有する_Click keeps it in step
        ' afterwards.
        cmdUpdt.Visible = 結果を共有する.Checked
        NowFight = 1
        tPg = wk(ix).Page
        Form1.CmdUndo.Enabled = False
        Me.Text = "(第" & NowFight & "回戦) 試合結果入力"

        ' ap = -1 drops the last round from the list for bracket type "3" unless MaxFt, Fight and
        ' lcnt all agree. The same ap is passed to 勝者座標更新.
        ap = 0
        Select Case wk(ix).Tnmtype
            Case "3"
                If wk(ix).MaxFt = wk(ix).Fight Then
                    If wk(ix).Fight <> wk(ix).lcnt Then ap = -1
                Else
                    ap = -1
                End If
        End Select
        ' The list holds rounds 1 to Fight + ap, so a type "3" frame with Fight = 4 and ap = -1
        ' lists three rounds.
        ListFight.Items.Clear()
        For NowF = 1 To wk(ix).Fight + ap
            ListFight.Items.Add("第" & NowF & "回戦")
        Next NowF
        ' Setting the text to an item selects round NowFight; the grid is laid out by
        ' Listfight_SelectedIndexChanged when that selection takes effect.
        ListFight.Text = "第" & NowFight & "回戦"
    End Sub
    ''' <summary>
    ''' Derives the score (.dat1), detail (.dat2) and lock (.loc) paths from Sv.Fdir(1) by swapping
    ''' a .tor or .tmt extension. Example: "D:\t\cup.tor" gives "D:\t\cup.dat1", "D:\t\cup.dat2" and
    ''' "D:\t\cup.loc".
    ''' </summary>
    Private Sub ファイル名セット()
        On Error Resume Next
        rPath = ""
        sPath = ""
        rLock = ""
        If Len(Sv.Fdir(1)) >= 4 Then
            If Strings.Right(Sv.Fdir(1), 4) = ".tor" Then
                rPath = Replace(Sv.Fdir(1), ".tor", ".dat1")
                sPath = Replace(Sv.Fdir(1), ".tor", ".dat2")
                rLock = Replace(Sv.Fdir(1), ".tor", ".loc")
            ElseIf Strings.Right(Sv.Fdir(1), 4) = ".tmt" Then
                rPath = Replace(Sv.Fdir(1), ".tmt", ".dat1")
                sPath = Replace(Sv.Fdir(1), ".tmt", ".dat2")
                rLock = Replace(Sv.Fdir(1), ".tmt", ".loc")
            Else
                ' Any other extension, or a path shorter than four characters, falls back to
                ' TmtPro.* files in the application folder, so rPath, sPath and rLock are not left
                ' empty after this runs.
                rPath = My.Application.Info.DirectoryPath & "\TmtPro.dat1"
                sPath = My.Application.Info.DirectoryPath & "\TmtPro.dat2"
                rLock = My.Application.Info.DirectoryPath & "\TmtPro.loc"
            End If
        Else
            rPath = My.Application.Info.DirectoryPath & "\TmtPro.dat1"
            sPath = My.Application.Info.DirectoryPath & "\TmtPro.dat2"
            rLock = My.Application.Info.DirectoryPath & "\TmtPro.loc"
        End If
    End Sub
    ''' <summary>
    ''' Resets and lays out GridView1 for round Ft of frame ix: recomputes PNo and MinP through
    ''' No_get, then builds hidden column 0 and row 0 plus seven columns per player (No, 選手, 勝, 得点
    ''' and three hidden export columns). Result_Prv must run afterwards to add the match rows;
    ''' updtF is cleared because the rebuilt grid holds no unsaved edits.
    ''' </summary>
    Private Sub Midashi_Prv(ByRef ix As Short, ByRef Ft As Short)
        Dim PcolorS, PcolorT As Object
        Dim PC As Single
        Dim i, c, j As Integer
        Dim Ftw, MaxP As Short
        PcolorS = 16761024 ''RGB(255, 200, 0)
        PcolorT = 12648384 ''RGB(128, 128, 128)

        On Error Resume Next
        Status = 0
        ' Maxcol is regrown row by row in Result_Prv with ReDim Preserve, so it starts empty here.
        Maxcol = Nothing
        MaxP = 0
        ' PNo is indexed by number, 1 to cnt of the frame; No_get clears and fills it.
        ReDim PNo(wk(ix).cnt)
        updtF = False
        No_get(ix, Ft, PNo, MaxP)
        ' A line listing three numbers gives MaxP = 3, MinP = 3 and a grid of 3 * 7 + 1 = 22
        ' columns; with no match found the two-player layout is used.
        MinP = IIf(MaxP > 0, MaxP, 2)

        Dim LinkColumn As New System.Windows.Forms.DataGridViewLinkColumn()
        LinkColumn.Name = "Link"
        LinkColumn.UseColumnTextForLinkValue = True
        LinkColumn.Text = "詳細"
        LinkColumn.LinkBehavior = LinkBehavior.HoverUnderline
        LinkColumn.TrackVisitedState = True

        With GridView1
            .Refresh()
            ' Lowering RowCount and ColumnCount drops surplus rows and columns from the end,
            ' including the link column an earlier call appended, so repeated calls start again
            ' from two rows and MinP * 7 + 1 columns.
            .RowCount = 2
            .ColumnCount = MinP * 7 + 1
            .EnableHeadersVisualStyles = False
            .DefaultCellStyle.Font = New Font("メイリオ", 9)
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            .ColumnHeadersHeight = 22
            .ColumnHeadersDefaultCellStyle.Font = New Font("メイリオ", 9)
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Column 0 and row 0 are hidden placeholders, so data cells start at row 1 and column
            ' 1, and the handlers exit on index 0.
            .Columns(0).Visible = False
            .Rows(0).Visible = False
            ' Mono draws no text of the 9-point font in rows lower than 20 pixels.
            .RowTemplate.Height = 20

            ' Two players get a mirrored layout: player one in columns 1-4 (No, 選手, 勝, 得点) and
            ' player two in columns 8-11 (得点, 勝, 選手, No), so with columns 5-7 hidden the two score
            ' columns 4 and 8 appear side by side.
            If MinP = 2 Then
                c = 0
                .Columns(c + 1).HeaderText = "No"
                .Columns(c + 1).Width = 35
                .Columns(c + 2).HeaderText = "選手"
                .Columns(c + 2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(c + 3).HeaderText = "勝"
                .Columns(c + 3).Width = 30
                .Columns(c + 4).HeaderText = "得点"
                .Columns(c + 4).Width = 40
                'ｴｸｽﾎﾟｰﾄ用
                For j = 5 To 7
                    .Columns(c + j).Visible = False
                Next j
                For j = 0 To 3
                    .Columns(c + j).ReadOnly = True
                Next j
                ' Only the score column of the block stays editable; EndCol is overwritten below
                ' and ends at 8 for two players.
                .Columns(c + 4).ReadOnly = False
                EndCol = c + 4
                For j = 1 To 4
                    .Columns(c + j).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns(c + j).HeaderCell.Style.BackColor = System.Drawing.ColorTranslator.FromOle(PcolorS)
                    .Columns(c + j).SortMode = DataGridViewColumnSortMode.NotSortable
                Next j

                ' c = 7 is the offset of player two's block.
                c = 7
                .Columns(c + 1).HeaderText = "得点"
                .Columns(c + 1).Width = 40
                .Columns(c + 2).HeaderText = "勝"
                .Columns(c + 2).Width = 30
                .Columns(c + 3).HeaderText = "選手"
                .Columns(c + 3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(c + 4).HeaderText = "No"
                .Columns(c + 4).Width = 35

                'ｴｸｽﾎﾟｰﾄ用
                For j = 5 To 7
                    .Columns(c + j).Visible = False
                Next j
                '詳細
                Dim c3 As Short = c + 8
                ' The link column is appended after the fifteen numbered columns and becomes
                ' column 15, the one GridView1_CellMouseUp opens Form4 for.
                .Columns.Add(LinkColumn)
                .Columns(c3).Width = 40
                .Columns(c3).ReadOnly = False
                .Columns(c3).HeaderText = "詳細"

                For j = 1 To 8
                    .Columns(c + j).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    If j < 8 Then .Columns(c + j).HeaderCell.Style.BackColor = System.Drawing.ColorTranslator.FromOle(PcolorT)

                    .Columns(c + j).SortMode = DataGridViewColumnSortMode.NotSortable
                Next j
                .Rows(0).Cells(c + 8).Style.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(192, 192, 255)) 'lavenderColor
                .Columns(c + 1).ReadOnly = False

                ' Column 8, player two's score, is the last editable column of a row.
                EndCol = c + 1
                For j = 2 To 8
                    .Columns(c + j).ReadOnly = True
                Next j
            Else
                PC = 16761024 ''skybuleColor

                ' Three or more players repeat one block of seven per player at offset (i - 1) *
                ' 7, so player i's 勝 and 得点 columns are (i - 1) * 7 + 3 and + 4; EndCol ends at
                ' the last player's score column, 18 for MinP = 3.
                For i = 1 To MinP
                    c = (i - 1) * 7
                    .Columns(c + 1).HeaderText = "No"
                    .Columns(c + 1).Width = 35
                    .Columns(c + 1).ReadOnly = True

                    .Columns(c + 2).HeaderText = "選手"
                    .Columns(c + 2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .Columns(c + 2).ReadOnly = True
                    .Columns(c + 3).HeaderText = "勝"
                    .Columns(c + 3).Width = 30
                    .Columns(c + 3).ReadOnly = True

                    .Columns(c + 4).HeaderText = "得点"
                    .Columns(c + 4).Width = 40
                    .Columns(c + 4).ReadOnly = False
                    EndCol = c + 4
                    'ｴｸｽﾎﾟｰﾄ用
                    For j = 5 To 7
                        .Columns(c + j).Visible = False
                    Next j

                    For j = 1 To 7
                        .Columns(c + j).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Columns(c + j).HeaderCell.Style.BackColor = System.Drawing.ColorTranslator.FromOle(PC)
                    Next j

                    ' Header colors alternate between neighbouring player blocks.
                    PC = IIf(PC = 16761024, 12648384, 16761024)
                Next i
            End If
        End With
        LinkColumn.Dispose()
    End Sub
    ''' <summary>
    ''' Adds one visible row per match of round Ft in frame ix to the grid laid out by Midashi_Prv,
    ''' taking the matches from PNo and the scores and marks from rt. Each row keeps the PNo key in
    ''' cell 6, which GridTort later uses to find the row's numbers; Status becomes 1 at the end, so
    ''' the edit handlers respond only to changes made after the fill.
    ''' </summary>
    Private Sub Result_Prv(ByRef ix As Short, ByRef Ft As Short)

        Dim i, c, y, z, gl, N, P, v As Short
        Dim F() As String

        Dim tempColor As Integer
        Dim Pset() As String, Vset() As String
        On Error Resume Next

        Me.Text = "第" & ix & "枠　(第" & Ft & "回戦) 試合結果入力"
        GridView1.Visible = False
        tempColor = 15790320
        '順番もPNo順に
        ReDim 得点(wk(ix).cnt)
        ReDim 勝(wk(ix).cnt)
        ' 得点 and 勝 are indexed by number and hold this frame and round only.
        tokuten_get(ix, Ft, 得点, 勝)

        c = 0
        Status = 0
        y = 0
        With GridView1
            ' Only keys holding a match string make rows; PNo(5) = "5,6" yields one row for
            ' numbers 5 and 6.
            For z = 1 To wk(ix).cnt
                If PNo(z) <> "" Then
                    F = Split(PNo(z), ",", , CompareMethod.Text)
                    gl = 0
                    ' The grid starts at two rows and each match adds one and fills row y, so
                    ' after the loop RowCount is y + 2 and row y + 1 is the spare row hidden at
                    ' the end; that is why RowCount - 2 is the last match row in the key and edit
                    ' handlers.
                    .RowCount = .RowCount + 1
                    y = y + 1
                    ' Maxcol(y) counts the players placed in row y; the winner logic loops over
                    ' that many blocks.
                    ReDim Preserve Maxcol(y)
                    c = c + 1
                    .Rows(y).Visible = True
                    ' In the two-player layout the first number fills cells 1 to 7 in the same
                    ' order as the multi-player branch; cell 6 receives the PNo key z that
                    ' GridTort reads back.
                    If MinP = 2 Then
                        P = F(0) '1番目
                        N = gl + 1
                        .Rows(y).Cells(N).Value = Txt1(tx(1, P, ix)).Text
                        N = gl + 2
                        .Rows(y).Cells(N).Value = Txt1(tx(2, P, ix)).Text
                        N = gl + 3
                        .Rows(y).Cells(N).Value = 勝(P)
                        N = gl + 4
                        .Rows(y).Cells(N).Value = 得点(P)
                        N = gl + 5
                        .Rows(y).Cells(N).Value = Txt1(tx(2, P, ix)).No
                        N = gl + 6
                        .Rows(y).Cells(N).Value = z
                        N = gl + 7
                        .Rows(y).Cells(N).Value = Txt1(tx(3, P, ix)).Text
                        Maxcol(y) = Maxcol(y) + 1
                        ' Mono shows the link column's text only in rows that existed when it was
                        ' set, so each row's link cell holds it as well.
                        .Rows(y).Cells(15).Value = "詳細"
                        ' The second number fills cells 8 to 14 in mirrored order, so its score
                        ' lands in 8 and its mark in 9, matching the second-player case of
                        ' PointSet.
                        If UBound(F) >= 1 Then
                            gl = gl + 7
                            P = F(1)
                            N = gl + 1
                            .Rows(y).Cells(N).Value = 得点(P)
                            N = gl + 2
                            .Rows(y).Cells(N).Value = 勝(P)
                            N = gl + 3
                            .Rows(y).Cells(N).Value = Txt1(tx(2, P, ix)).Text
                            N = gl + 4
                            .Rows(y).Cells(N).Value = Txt1(tx(1, P, ix)).Text
                            N = gl + 5
                            .Rows(y).Cells(N).Value = Txt1(tx(2, P, ix)).No
                            N = gl + 6
                            .Rows(y).Cells(N).Value = z
                            N = gl + 7
                            .Rows(y).Cells(N).Value = Txt1(tx(3, P, ix)).Text
                            Maxcol(y) = Maxcol(y) + 1
                        End If
                    Else
                        ' Each number takes the next block of seven cells, with gl advancing by 7
                        ' per player.
                        For P = LBound(F) To UBound(F)
                            v = F(P)
                            N = gl + 1
                            .Rows(y).Cells(N).Value = Txt1(tx(1, v, ix)).Text
                            N = gl + 2
                            .Rows(y).Cells(N).Value = Txt1(tx(2, v, ix)).Text
                            N = gl + 3
                            .Rows(y).Cells(N).Value = 勝(v)
                            N = gl + 4
                            .Rows(y).Cells(N).Value = 得点(v)
                            N = gl + 5
                            .Rows(y).Cells(N).Value = Txt1(tx(2, v, ix)).No
                            N = gl + 6
                            .Rows(y).Cells(N).Value = z
                            N = gl + 7
                            .Rows(y).Cells(N).Value = Txt1(tx(3, v, ix)).Text
                            Maxcol(y) = Maxcol(y) + 1
                            gl = gl + 7
                        Next P
                    End If
                End If
            Next z
            .Visible = True
            ToolStripStatusLabel1.Text = "第" & Ft & "回戦・・ (" & c & ")試合"
            ' Hiding the spare row leaves rows 1 to y as the visible match rows.
            .Rows(y + 1).Visible = False
        End With
        ' From here on GridView1_CellValueChanged and GridView1_CellEnter act on changes.
        Status = 1
        Exit Sub
        If Err.Number <> 0 Then Err.Clear()
    End Sub
    ''' <summary>
    ''' Pulls in results other PCs wrote to the shared files. The grid is first stored in rt with
    ''' GridTort so this round's edits are kept, then both files are read with Flg = 0, letting
    ''' their rows replace matching entries, and the grid and preview are rebuilt when either file
    ''' was read.
    ''' </summary>
    Private Sub cmdUpdt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdt.Click
        Dim i, t As Short
        '同期
        On Error Resume Next
        Me.Enabled = False
        GridView1.Visible = False
        If 結果を共有する.Checked Then
            If Dir(rPath) <> "" Then
                Call GridTort()
                t = 0
                If 得点読込(rPath, t) Then i = i + 1
                If 詳細読込(sPath, t) Then i = i + 1
                If i > 0 Then
                    Midashi_Prv(ix, NowFight)
                    Result_Prv(ix, NowFight)
                    Form1.Screen_Preview(0)
                    TmpSave("他の結果更新", True)
                    Form1.Show()
                End If
            End If
        End If
        GridView1.Visible = True
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Fills PNo with the matches of round Ft in frame ix: each entry is a comma-separated list of
    ''' the numbers meeting, stored under the first number listed, and MaxP receives the largest
    ''' player count. A number is kept when Lin1(P).VNo equals it, P being the index Lx returns for
    ''' it. Example: a line whose LNo is "5,6", with both checks passing, gives PNo(5) = "5,6" and
    ''' MaxP = 2.
    ''' </summary>
    Public Sub No_get(ByVal ix As Short, ByVal Ft As Short, ByRef PNo() As String, ByRef MaxP As Short)

        Dim i, j As Short
        Dim P As Short
        Dim WkStr As String
        Dim l() As String
        On Error Resume Next
        ' Entries left from an earlier round are cleared, since only keys with a match are set
        ' below.
        For j = 1 To wk(ix).cnt
            PNo(j) = ""
        Next j
        MaxP = 0
        ' For type "3" frames, the final round reads the frame's Lin2 entries whose Visible is not
        ' "2", trying Lx(…, 1, …) and then Lx(…, 3, …) for each number.
        If wk(ix).Tnmtype = "3" And Ft = wk(ix).Fight Then
            For j = 1 To admin.lcnt(2)
                If Lin2(j).Wx = ix Then
                    If Lin2(j).Visible <> "2" Then
                        l = Split(Lin2(j).LNo, ",", , CompareMethod.Text)
                        WkStr = ""
                        P = 0
                        For i = LBound(l) To UBound(l)
                            If IsNumeric(l(i)) Then
                                ' Numbers above the upper bound of Lx are skipped before indexing
                                ' it.
                                If UBound(Lx) >= CShort(l(i)) Then
                                    P = Lx(l(i), Ft, 1, ix)
                                    If P = 0 Then
                                        P = Lx(l(i), Ft, 3, ix)
                                    End If
                                    If P <> 0 Then
                                        If l(i) = Lin1(P).VNo Then WkStr = WkStr & IIf(WkStr <> "", ",", "") & l(i) : P = P + 1
                                    End If
                                End If
                            End If
                        Next i
                        If WkStr <> "" Then
                            ' The first Lin2 entry for a key is kept; later ones with the same
                            ' first number are ignored.
                            If PNo(l(0)) = "" Then
                                PNo(l(0)) = WkStr
                                MaxP = Math.Max(MaxP, UBound(Split(WkStr, ",")) + 1)
                            End If
                        End If
                    End If
                End If
            Next j
        End If
        ' When the type "3" pass did not run or found nothing, matches come from L1 and L3 lines
        ' of the frame with Visible "0" whose Ft or SFt is the next round, Ft + 1.
        If MaxP = 0 Then
            For j = 1 To admin.lcnt(1)
                If Lin1(j).Wx = ix And Lin1(j).Visible = "0" And (Lin1(j).kind = "L1" Or Lin1(j).kind = "L3") Then
                    If Lin1(j).Ft = Ft + 1 Or Lin1(j).SFt = Ft + 1 Then
                        l = Split(Lin1(j).LNo, ",", , CompareMethod.Text)
                        WkStr = ""
                        P = 0
                        For i = LBound(l) To UBound(l)
                            If l(i) <> "" Then
                                P = Lx(l(i), Ft, 1, ix)
                                If P <> 0 Then
                                    If l(i) = Lin1(P).VNo Then WkStr = WkStr & IIf(WkStr <> "", ",", "") & l(i) : P = P + 1
                                End If
                            End If
                        Next i
                        If WkStr <> "" Then
                            ' Unlike the Lin2 pass, a later line with the same first number
                            ' overwrites the key.
                            PNo(l(0)) = WkStr
                            MaxP = Math.Max(MaxP, UBound(Split(WkStr, ",")) + 1)
                        End If
                    End If
                End If
            Next j
        End If
    End Sub
    ''' <summary>
    ''' Copies the score and win mark of each rt entry for frame ix and round Ft into 得点 and 勝 at
    ''' the entry's No; entries whose No exceeds the arrays' upper bound are skipped, and a later
    ''' entry for the same No overwrites an earlier one.
    ''' </summary>
    Private Sub tokuten_get(ByRef ix As Short, ByRef Ft As Short, ByRef 得点() As String, ByRef 勝() As String)
        Dim No As Short
        Dim z As Short
        On Error Resume Next
        No = 0
        For z = 1 To admin.rcnt
            If rt(z).Wx = ix And rt(z).Ft = Ft Then
                No = rt(z).No
                If No <= UBound(得点) Then
                    得点(No) = rt(z).得点
                    勝(No) = rt(z).勝
                End If
            End If
        Next z
    End Sub
    ''' <summary>
    ''' Offers to store pending double-click changes through CmdOK_Click before the form is
    ''' released, then shows Form1 again.
    ''' </summary>
    Private Sub Form8_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        If updtF Then
            If MsgBox("データを更新しますか？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                CmdOK_Click(CmdOK, New System.EventArgs())
            End If
            updtF = False
        End If
        FormClose処理(Me, False)
        Form1.Show()
    End Sub
    ''' <summary>
    ''' Keeps the current widths of columns 2 (選手) and 4 (得点) in F8CellWid, converted from pixels
    ''' with TwipsPerPixelX.
    ''' </summary>
    Private Sub Grid幅Save()
        On Error Resume Next
        With GridView1
            F8CellWid(1) = .Columns(2).Width * TwipsPerPixelX
            F8CellWid(2) = .Columns(4).Width * TwipsPerPixelX
        End With
    End Sub
    ''' <summary>
    ''' Works out the win mark of row R after a score change in a multi-player row, in the same
    ''' steps as the multi-player branch of GridView1_CellValueChanged; for two players it makes no
    ''' change.
    ''' </summary>
    Private Sub 勝ち自動更新(ByVal e As DataGridViewCellMouseEventArgs)
        Dim i, j, k, z As Short
        Dim F As Boolean
        Dim s As String
        Dim R, C, Pc As Short
        On Error Resume Next
        R = e.RowIndex
        C = e.ColumnIndex
        If R = 0 Then Exit Sub
        With GridView1
            If MinP = 2 Then
                If C <> 4 And C <> 8 Then Exit Sub
            Else
                ' k is the position 1-7 within a player's block: column 11 gives 11 - Int(10 / 7)
                ' * 7 = 4, a score column.
                k = C - Int((C - 1) / 7) * 7
                If k <> 4 Then Exit Sub
                ' Marks are cleared in each 勝 column (3, 10, 17, …) of the row before being set
                ' again.
                For z = 3 To Maxcol(R) * 7 Step 7
                    .Rows(R).Cells(z).Value = ""
                Next z
                i = 0
                For z = 4 To Maxcol(R) * 7 Step 7
                    If .Rows(R).Cells(z).Value = "ｷ" Then
                        i = i + 1
                    End If
                Next z
                ' When all but one player have ｷ as score, the player whose score cell is empty
                ' gets the mark and the method ends.
                If i = Maxcol(R) - 1 Then
                    For z = 4 To Maxcol(R) * 7 Step 7
                        If .Rows(R).Cells(z).Value = "" Then
                            .Rows(R).Cells(z - 1).Value = "*"
                            Exit Sub
                        End If
                    Next z
                End If
                ' If each numeric score from column 11 onward equals player one's score, as in a
                ' tie, no mark is set.
                F = True
                s = .Rows(R).Cells(4).Value
                For z = 11 To Maxcol(R) * 7 Step 7
                    If IsNumeric(.Rows(R).Cells(z).Value) Then
                        If .Rows(R).Cells(z).Value <> s Then
                            F = False
                            Exit For
                        End If
                    End If
                Next z
                If F Then Exit Sub
                F = True
                ' The highest score is picked only when every player's score is a number or ｷ.
                For z = 4 To Maxcol(R) * 7 Step 7
                    If IsNumeric(.Rows(R).Cells(z).Value) Or .Rows(R).Cells(z).Value = "ｷ" Then

                    Else
                        F = False
                        Exit For
                    End If
                Next z
                ' The first strictly highest score wins: scores 3, 5, 5 mark the player whose
                ' score is in column 11, by setting column 10. Pc starts at 0, so scores of 0 or
                ' below set no mark.
                If F Then
                    Pc = 0
                    i = 0
                    For z = 4 To Maxcol(R) * 7 Step 7
                        If IsNumeric(.Rows(R).Cells(z).Value) Then
                            If CShort(.Rows(R).Cells(z).Value) > Pc Then
                                Pc = .Rows(R).Cells(z).Value
                                i = z
                            End If
                        End If
                    Next z
                    If i > 1 Then
                        .Rows(R).Cells(i - 1).Value = "*"
                    End If
                End If

            End If
        End With
    End Sub
    ''' <summary>
    ''' Puts the selection back on round NowFight when no item is selected or the typed text matches
    ''' no round, keeping NowFight and the list in agreement.
    ''' </summary>
    Private Sub ListFight_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListFight.TextChanged
        Dim i As Short
        Dim F As Boolean
        On Error Resume Next
        F = False
        If ListFight.SelectedIndex <> -1 Then
            For i = 0 To ListFight.Items.Count - 1
                If ListFight.Items(i) = ListFight.Text Then
                    F = True : Exit For
                End If
            Next i
        End If
        If (Not F) And ListFight.Items.Count <> 0 Then
            ListFight.SelectedIndex = NowFight - 1
        End If
    End Sub
    ''' <summary>
    ''' Switches the grid to the selected round. Pending changes are stored first through
    ''' CmdOK_Click while NowFight still names the old round; answering No leaves NowFight and the
    ''' grid on the old round.
    ''' </summary>
    Private Sub Listfight_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListFight.SelectedIndexChanged
        On Error Resume Next
        If updtF = True Then
            If MsgBox("ﾃﾞｰﾀが変更されていますが、更新しますか？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            Else
                CmdOK_Click(CmdOK, New System.EventArgs())
            End If
        End If
        NowFight = ListFight.SelectedIndex + 1
        Call Midashi_Prv(ix, NowFight)
        Call Result_Prv(ix, NowFight)
    End Sub
    ''' <summary>
    ''' Turns the grid into rt entries for round NowFight of frame ix: after RemoveResultFt for that
    ''' frame and round, it appends one entry per numeric player of each row, with No from PNo, the
    ''' row's PNo key, a 勝 of "*" or "" and the score, then sets admin.rcnt and calls 試合結果インデックス.
    ''' PNo must still hold the matches the grid was built from.
    ''' </summary>
    Private Sub GridTort()
        Dim i, k, gi, gl, g, z, Ft As Short
        Dim F() As String
        Dim vic, Pt As String
        vic = ""
        Pt = ""
        On Error Resume Next
        Ft = NowFight
        RemoveResultFt(ix, Ft)

        With GridView1
            z = admin.rcnt

            For i = 1 To .RowCount - 1
                g = 0
                ' Cell 6 holds the PNo key written by Result_Prv, which maps the row back to its
                ' numbers.
                gi = .Rows(i).Cells(g + 6).Value
                F = Split(PNo(gi), ",", , CompareMethod.Text)

                ' Players are read in the order of the PNo string, block by block, which is the
                ' order Result_Prv filled them in.
                For k = LBound(F) To UBound(F)
                    If IsNumeric(F(k)) Then
                        gl = F(k)
                        Call PointSet(i, g, k, Pt, vic)
                        z = z + 1
                        ReDim Preserve rt(z)
                        rt(z).Wx = ix
                        rt(z).Ft = NowFight
                        rt(z).No = gl
                        rt(z).PNo = gi
                        If vic = "*" Then
                            rt(z).勝 = vic
                        Else
                            rt(z).勝 = ""
                        End If
                        rt(z).得点 = Pt
                    End If
                    ' g moves to the next player's block of seven columns whether or not the entry
                    ' was numeric.
                    g = g + 7
                Next k
            Next i
        End With
        admin.rcnt = z
        試合結果インデックス()
    End Sub
    ''' <summary>
    ''' Stores the current round and redraws it: GridTort writes the grid to rt, 得点罫線更新 and
    ''' 勝ち上りチーム名作成 redraw lines and names for frame ix and round z, and 決定戦更新 follows for the frame.
    ''' With sharing on, the score and detail files are then rewritten under the lock file before
    ''' the preview is refreshed and a temporary save is made.
    ''' </summary>
    Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        Dim i, k, z, P As Short
        Dim Fd As Boolean
        Dim wka As wkdt
        On Error Resume Next
        Me.Enabled = False
        Fontp = -1
        If rLock = "" Then ファイル名セット()
        z = NowFight
        Call Grid幅Save()

        Call GridTort()
        Call 得点罫線更新(ix, z)
        Call 勝ち上りチーム名作成(ix, z)
        P = 枠番号取得(ix, 1)
        ' For frames with kind 0, 決勝データセット runs when 枠番号取得(ix, 1) returns a nonzero value.
        If wk(ix).kind = 0 And P <> 0 Then
            Call 決勝データセット(P, wka)
        End If
        Call 決定戦更新(ix)

        updtF = False
        If 結果を共有する.Checked Then
            Fd = False
            ' An existing lock file is waited on by polling Dir up to 10000 times, with no pause
            ' between checks, before giving up.
            If Dir(rLock) = "" Then
                Fd = True
            Else
                k = 0
                Do While k < 10000
                    If Dir(rLock) = "" Then
                        Fd = True
                        Exit Do
                    End If
                    k = k + 1
                Loop
            End If
            If Fd Then
                i = 21
                ' Creates the lock file, writes both shared files and deletes the lock, so another
                ' instance running this code waits in the loop above meanwhile.
                FileOpen(i, rLock, OpenMode.Output)
                PrintLine(i, "lock")
                FileClose(i)

                Call 得点書込(rPath)
                Call 詳細書込(sPath)
                If Dir(rLock) <> "" Then Kill(rLock)
            Else
                ' On timeout the shared files are not written; rt and the lines of this PC were
                ' already updated above.
                MsgBox("ただ今、共有の結果ファイルを使用中です" & vbLf & "このPCのデータは更新されていませんので、しばらくたってから再度更新して下さい")
            End If
        End If
        Call Form1.Screen_Preview(0)

        TmpSave("試合結果更新", True)
        Me.Enabled = True
        Form1.Show()
    End Sub
    ''' <summary>
    ''' For round Ft of frame ix, each visible L1 line sets Visible to "2" on the frame's Txt2 and
    ''' Lin2 entries with the same SNo, then calls VictoryBox for the line with the text of the last
    ''' Txt2 entry changed, if any entry was changed.
    ''' </summary>
    Public Sub 途中優勝者(ByVal ix As Short, ByVal Ft As Short)
        Dim i, j As Short
        Dim F As Boolean
        Dim str As String
        On Error Resume Next
        For i = 1 To admin.lcnt(1)
            If Lin1(i).Ft = Ft Then
                If Lin1(i).Visible <> "2" Then
                    If Lin1(i).Wx = ix Then
                        If Lin1(i).kind = "L1" Then
                            F = False : str = ""
                            For j = 1 To admin.Tcnt(2)
                                If Txt2(j).Wx = ix And Txt2(j).SNo = Lin1(i).SNo And Txt2(j).Visible <> "2" Then
                                    Txt2(j).Visible = "2"
                                    str = Txt2(j).Text
                                    F = True
                                End If
                            Next j
                            For j = 1 To admin.lcnt(2)
                                If Lin2(j).Wx = ix And Lin2(j).Visible <> "2" And Lin2(j).SNo = Lin1(i).SNo Then
                                    Lin2(j).Visible = "2"
                                    F = True
                                End If
                            Next j
                            If F Then Call VictoryBox(Lin1(i), Lin1(i).LNo, ix, str, 0)

                        End If
                    End If
                End If
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Rebuilds the lines and score texts of round Ft in frame ix from rt: RemoveTxtFt runs for the
    ''' round's Txt5 texts, ライン初期クリア resets the round's lines, then each rt entry of the round gets
    ''' 得点セット and, when marked "*", 勝者座標更新 with the form's ap. With VBFlg False it stops there;
    ''' otherwise the last round triggers ブロック優勝者自動セット, and the best box, 字消セット and detail positions
    ''' follow.
    ''' </summary>
    Public Sub 得点罫線更新(ByVal ix As Short, ByVal Ft As Short, Optional ByVal VBFlg As Boolean = True)
        Dim i, No As Short
        On Error Resume Next
        RemoveTxtFt(ix, Ft, Txt5, admin.Tcnt(5))
        Call ライン初期クリア(ix, Ft)
        For i = 1 To admin.rcnt
            If rt(i).Ft = Ft And rt(i).Wx = ix Then
                No = rt(i).No
                If rt(i).勝 = "*" Then
                    Call 勝者座標更新(ix, Ft, No, ap)

                End If
                Call 得点セット(ix, Ft, No, rt(i).得点, rt(i).勝)
            End If
        Next i
        If Not VBFlg Then Exit Sub
        If Ft = wk(ix).Fight Then
            Call ブロック優勝者自動セット(ix, Ft)
        End If
        Call ベストBox更新(wk(ix).BShapeP, wk(ix).BestBoxPrv, ix)
        Call 字消セット(ix)
        ' ライン初期クリア set VicterL to "0" on round Ft lines reached by round Ft - 1 winners; 勝者罫線復活
        ' marks them again from round Ft - 1.
        If Ft > 1 And Ft <> wk(ix).Fight Then
            Call 勝者罫線復活(ix, Ft - 1)
        End If
        updtF = False
        Call 詳細座標更新(ix)
    End Sub
    ''' <summary>
    ''' Reads the mark (vic) and score (Pt) of one player from grid row i, block offset k and
    ''' position l in the match. Multi-player blocks and player one of two use columns k + 3 and k +
    ''' 4; player two of two is mirrored, so with k = 7 the score is column 8 and the mark column 9.
    ''' </summary>
    Private Sub PointSet(ByRef i As Short, ByRef k As Short, ByRef l As Short, ByRef Pt As String, ByRef vic As String)

        On Error Resume Next
        Pt = ""
        vic = ""
        With GridView1
            If MinP > 2 Then
                vic = .Rows(i).Cells(k + 3).Value
                Pt = .Rows(i).Cells(k + 4).Value
            Else
                If l = 0 Then
                    vic = .Rows(i).Cells(k + 3).Value
                    Pt = .Rows(i).Cells(k + 4).Value
                Else
                    Pt = .Rows(i).Cells(k + 1).Value
                    vic = .Rows(i).Cells(k + 2).Value
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Resets the lines round Ft results may have marked in frame ix: for each number in a match,
    ''' Lx(…, Ft, 2) and Lx(…, Ft + 1, 1) return to NLineP with VicterL "0", while Lx(…, Ft, 1) gets
    ''' VicterL "0" and NLineP only when its SFt is 1 or it belongs to the last round of a type "3"
    ''' frame.
    ''' </summary>
    Public Sub ライン初期クリア(ByVal ix As Short, ByVal Ft As Short)
        Dim No, N, i As Short
        Dim c As Integer
        Dim F() As String

        On Error Resume Next
        ' This refills the form's PNo field for this frame and round; CmdOK_Click passes the round
        ' on screen, and the import and sync handlers rerun Midashi_Prv after reading, which
        ' rebuilds PNo for the grid.
        ReDim PNo(wk(ix).cnt)
        No_get(ix, Ft, PNo, No)
        For N = 1 To wk(ix).cnt
            If PNo(N) <> "" Then
                F = Split(PNo(N), ",", , CompareMethod.Text)
                For i = LBound(F) To UBound(F)

                    c = Lx(CShort(F(i)), Ft, 1, ix)
                    If c <> 0 Then
                        If Lin1(c).SFt = 1 Or (wk(ix).Tnmtype = "3" And wk(ix).Fight = Ft) Then
                            Lin1(c).LineP = wk(ix).NLineP
                        End If
                        Lin1(c).VicterL = "0"
                    End If
                    c = Lx(CShort(F(i)), Ft, 2, ix)
                    If c <> 0 Then
                        Lin1(c).LineP = wk(ix).NLineP
                        Lin1(c).VicterL = "0"
                    End If

                    c = Lx(CShort(F(i)), Ft + 1, 1, ix)
                    If c <> 0 Then
                        Lin1(c).LineP = wk(ix).NLineP
                        Lin1(c).VicterL = "0"
                    End If
                Next i
            End If
        Next N
    End Sub
    ''' <summary>
    ''' For visible lines of round FF in frame ix whose VicterL is "1", marks the round FF + 1 line
    ''' that Lx returns for the line's No with VLineP and VicterL "1".
    ''' </summary>
    Public Sub 勝者罫線復活(ByRef ix As Short, ByRef FF As Short)
        Dim i, P As Short
        Dim c As Integer
        On Error Resume Next
        For c = 1 To admin.lcnt(1)
            If Lin1(c).Wx = ix And Lin1(c).Ft = FF And Lin1(c).Visible = "0" Then
                If Lin1(c).VicterL = "1" Then
                    P = Lx(Lin1(c).No, FF + 1, 1, ix)
                    If P <> 0 Then
                        Lin1(P).LineP = wk(ix).VLineP
                        Lin1(P).VicterL = "1"
                    End If
                End If
            End If
        Next c
    End Sub
    ''' <summary>
    ''' Sets LineP of each Lin1 entry of frame ix to NLineP, leaving VicterL unchanged.
    ''' </summary>
    Private Sub 枠内ライン初期クリア(ByRef ix As Short)

        Dim c As Integer
        On Error Resume Next
        For c = 1 To admin.lcnt(1)
            If Lin1(c).Wx = ix Then
                Lin1(c).LineP = wk(ix).NLineP
            End If
        Next c
    End Sub
    ''' <summary>
    ''' Writes a CSV list of results: frames with kind 0 first and then kind 1, within each round by
    ''' round from 1 to the highest round in rt, and one line per match for frames with results in
    ''' that round. The numbers of each match come from No_get, and marks and scores from
    ''' tokuten_get.
    ''' </summary>
    Private Sub 一覧出力_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 一覧出力.Click
        On Error Resume Next
        Dim i, j, k, r, s, kind, WW, cx, ex, ff, b, c As Short
        ' Ft here is the file number of the output, not a round.
        Dim Ft As Short = 10 ''FileOpen(Ft)
        Dim w, str, Pt As String
        Dim Uname, Fname As String
        Dim fn As Boolean
        Dim l(), m() As String
        Dim 得点(), 勝() As String

        CommonSaveSet(CommonDialog1Save, Sv.Fdir(8), Sv.Fdir(1))
        '対戦表フォームでの見出しをセットする
        CommonDialog1Save.OverwritePrompt = True
        CommonDialog1Open.Filter = "csv|*.csv"
        CommonDialog1Save.Filter = "csv|*.csv"

        If CommonDialog1Save.ShowDialog() = DialogResult.OK Then
            Sv.Fdir(8) = CommonDialog1Save.FileName
        Else
            Me.Enabled = True
            Exit Sub
        End If
        Me.Enabled = False
        ff = 0
        ' ff is the highest round of any rt entry; frames without results in a round are skipped
        ' through 結果有無.
        For i = 1 To admin.rcnt
            If rt(i).Ft > ff Then ff = rt(i).Ft
        Next i
        FileOpen(Ft, Sv.Fdir(8), OpenMode.Output)
        For kind = 1 To 2
            For ex = 1 To ff
                fn = True
                For WW = 1 To admin.wkcnt
                    If wk(WW).kind = IIf(kind = 1, 0, 1) And 結果有無(WW, ex) Then
                        ReDim m(wk(WW).cnt)
                        Call No_get(WW, ex, m, cx)
                        ' The round heading and column header are written once per round and kind,
                        ' sized by the player count cx of the first frame printed.
                        If fn Then
                            PrintLine(Ft, CStr(ex) & "回戦")
                            str = ""
                            For r = 1 To cx
                                ' For cx = 2 the header reads "No, 名前, 所属, 勝, 得点, VS,No, 名前, 所属,
                                ' 勝, 得点", eleven fields.
                                If str <> "" Then str = str & ", VS,"
                                str = str & "No, 名前, 所属, 勝, 得点"
                            Next r
                            PrintLine(Ft, str)
                            fn = False
                        End If
                        ReDim 得点(wk(WW).cnt)
                        ReDim 勝(wk(WW).cnt)
                        tokuten_get(WW, ex, 得点, 勝)
                        For r = LBound(m) To UBound(m)
                            str = ""
                            l = Split(m(r), ",")
                            For j = LBound(l) To UBound(l)
                                If l(j) <> "" Then
                                    b = tx(1, l(j), WW)
                                    c = tx(2, l(j), WW)
                                    k = tx(3, l(j), WW)
                                    If str <> "" Then str = str & ","
                                    ' Each player adds five fields and a trailing comma, so the
                                    ' empty field between players falls under "VS":
                                    ' "a,b,c,d,e,,f,g,h,i,j,". A tx value of 0 leaves that field
                                    ' empty.
                                    str = str & IIf(b = 0, "", Txt1(b).Text) & "," & IIf(c = 0, "", Txt1(c).Text) & "," & _
                                               IIf(k = 0, "", Syozoku_Set(Txt1(k).Text)) & "," & _
                                                     勝(l(j)) & "," & 得点(l(j)) & ","
                                End If
                            Next j
                            If str <> "" Then PrintLine(Ft, str)
                        Next r

                    End If
                Next WW
                ' vbLf plus the line end PrintLine adds itself separates rounds.
                PrintLine(Ft, vbLf)
            Next ex
        Next kind

        FileClose(Ft)
        MsgBox("一覧出力完了")
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' True when rt has at least one entry for frame ix and round Ft.
    ''' </summary>
    Private Function 結果有無(ByRef ix As Short, ByRef Ft As Short) As Boolean
        Dim i As Short
        On Error Resume Next
        For i = 1 To admin.rcnt
            If rt(i).Wx = ix And rt(i).Ft = Ft Then
                結果有無 = True
                Exit Function
            End If
        Next i
        結果有無 = False
    End Function
    ''' <summary>
    ''' Checked is flipped here in code; the sync button and Hosoku.kyouyu, which Load reads on the
    ''' next opening, follow it.
    ''' </summary>
    Public Sub 結果を共有する_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 結果を共有する.Click
        On Error Resume Next
        結果を共有する.Checked = Not 結果を共有する.Checked
        cmdUpdt.Visible = 結果を共有する.Checked
        Hosoku.kyouyu = 結果を共有する.Checked
    End Sub
    ''' <summary>
    ''' Imports a score CSV and the .ssv detail file of the same name beside it, both with Flg = 0
    ''' so file rows replace matching entries, then rebuilds the grid and preview when either read
    ''' succeeded.
    ''' </summary>
    Public Sub 全データインポート_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 全データインポート.Click
        Dim i, t As Short
        On Error Resume Next
        Dim Ipath, Dpath As String
        Dim FileOpenDialog1 As New OpenFileDialog()

        FileOpenDialog1.FileName = ""

        FileOpenDialog1.InitialDirectory = DirectoryGet(Sv.Fdir(6))
        FileOpenDialog1.Filter = "csv|*.csv"
        FileOpenDialog1.FilterIndex = 1
        FileOpenDialog1.Title = "開くファイル"

        If FileOpenDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Sv.Fdir(6) = FileOpenDialog1.FileName
            FileOpenDialog1.Dispose()
        Else
            FileOpenDialog1.Dispose()
            GridView1.Visible = True
            Me.Enabled = True
            Form1.Enabled = True
            Exit Sub
        End If
        ' Example: "C:\r\a.csv" gives the detail path "C:\r\a.ssv".
        Dpath = Replace(Sv.Fdir(6), ".csv", ".ssv")
        '得点を読み込む
        Form1.Enabled = False
        Me.Enabled = False
        GridView1.Visible = False
        t = 0
        If 得点読込(Sv.Fdir(6), t) Then i = i + 1
        If 詳細読込(Dpath, t) Then i = i + 1
        If i > 0 Then
            Midashi_Prv(ix, NowFight)
            Result_Prv(ix, NowFight)
            Form1.Screen_Preview(0)
            TmpSave("試合結果インポート", True)
            Form1.Show()
        Else
            MsgBox("インポートできませんでした")
        End If
        GridView1.Visible = True
        Me.Enabled = True
        Form1.Enabled = True

    End Sub
    ''' <summary>
    ''' Reads a score file (count line, T_MIDASHI header, then rows of frame, round, No, mark, score
    ''' and PNo) into rt in two passes: the first checks ranges and the row count and asks before
    ''' going on when they disagree, the second replaces entries with the same frame, round and No
    ''' or appends new ones. With Flg = 1, rows for matches that already hold a mark or score are
    ''' skipped. Returns False when the file is missing, the header does not match or the user
    ''' declines.
    ''' </summary>
    Private Function 得点読込(ByVal FPath As String, ByRef Flg As Short) As Boolean
        Dim t, i, Fd, P As Short
        Dim cx, fx As Short
        Dim str, Cnt As String
        Dim Pd As Boolean
        Dim F() As String
        Dim LineStr As String
        Dim rx(0) As rtdt
        Dim rp As rtdt
        Dim wx, Ftx, No, o As Short
        Dim rtIx(0, 0, 0) As Short
        Dim rtPx(0, 0) As Boolean
        Dim ADflg(0, 0, 0) As Boolean
        On Error Resume Next
        t = 20
        得点読込 = False

        If Dir(FPath) = "" Then Exit Function
        FileOpen(t, FPath, OpenMode.Input)
        str = LineInput(t)
        LineStr = LineInput(t)
        ' The first line must be numeric and the second exactly T_MIDASHI, as 得点書込 writes them.
        If IsNumeric(str) = False Or LineStr <> T_MIDASHI Then
            MsgBox("ファイルが違うようです。" & vbLf & "処理を中止します。")
            FileClose(t)
            Exit Function
        End If
        wx = 0
        fx = 0
        ' The index arrays are sized by the largest MaxFt and cnt over all frames, with three
        ' spare rounds.
        For i = 1 To admin.wkcnt
            If wk(i).MaxFt > wx Then wx = wk(i).MaxFt
            If fx < wk(i).cnt Then fx = wk(i).cnt
        Next i
        ReDim rtIx(admin.wkcnt, wx + 3, fx)
        ReDim rtPx(admin.wkcnt, wx + 3)
        ReDim ADflg(admin.wkcnt, wx + 3, fx)
        ' Existing results are indexed so that a row for the same frame, round and player replaces
        ' them. With Flg = 1, matches that already have a mark or score are kept.
        If admin.rcnt > 0 Then
            For i = 1 To admin.rcnt
                If IsNumeric(rt(i).Wx) And IsNumeric(rt(i).Ft) And IsNumeric(rt(i).No) Then
                    rtIx(rt(i).Wx, rt(i).Ft, rt(i).No) = i
                    If Flg = 1 And (rt(i).勝 <> "" Or rt(i).得点 <> "") Then ADflg(rt(i).Wx, rt(i).Ft, rt(i).PNo) = True
                End If
            Next i
        End If
        Cnt = 0
        Pd = True
        ' First pass: a row fails when its frame is outside 1..wkcnt, its round outside 1..Fight
        ' of that frame, its No outside 1..cnt or its PNo outside 0..cnt; failures only lead to
        ' the question below.
        While Not EOF(t)
            Cnt = Cnt + 1
            Fd = 0
            LineStr = LineInput(t)
            F = Split(LineStr, ",")
            If IsNumeric(F(0)) Then
                If CShort(F(0)) > admin.wkcnt Or CShort(F(0)) <= 0 Then
                    Pd = False
                Else
                    Fd = F(0)
                End If
            Else
                Pd = False
            End If
            If Fd <> 0 Then
                If IsNumeric(F(1)) Then
                    If CShort(F(1)) > wk(Fd).Fight Or CShort(F(1)) <= 0 Then Pd = False
                Else
                    Pd = False
                End If
                If IsNumeric(F(2)) Then
                    If CShort(F(2)) > wk(Fd).cnt Or CShort(F(2)) <= 0 Then Pd = False
                Else
                    Pd = False
                End If
                If IsNumeric(F(5)) Then
                    If CShort(F(5)) > wk(Fd).cnt Or CShort(F(5)) < 0 Then Pd = False
                Else
                    Pd = False
                End If

            End If

        End While
        FileClose(t)
        ' The first line must equal the number of data rows: a file starting with 12 needs exactly
        ' 12 rows after the header.
        If Not Pd Or Not (CShort(str) = CDbl(Cnt)) Then
            If MsgBox("ファイルが違うようですが、" & vbLf & "インポートしますか？  ", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Function
            End If
        End If
        FileOpen(t, FPath, OpenMode.Input)
        str = LineInput(t)
        LineStr = LineInput(t)
        ' New entries are appended after admin.rcnt, which is updated after every row.
        o = admin.rcnt
        Pd = False
        While Not EOF(t)
            LineStr = LineInput(t)
            ' rx(0) is not assigned anywhere, so rp starts each row as an empty entry.
            rp = rx(0)
            F = Split(LineStr, ",")
            ' The second pass uses rows with a numeric frame up to wkcnt and exactly six fields;
            ' rows with No 0 are dropped.
            If IsNumeric(F(0)) And F(0) <= admin.wkcnt And UBound(F) = 5 Then
                rp.Wx = F(0)
                rp.Ft = F(1)
                rp.No = IIf(IsNumeric(F(2)), CShort(F(2)), 0)
                rp.PNo = IIf(IsNumeric(F(5)), CShort(F(5)), 0)
                rp.勝 = F(3)
                rp.得点 = F(4)
                If rp.No <> 0 Then
                    If ADflg(rp.Wx, rp.Ft, rp.PNo) = False Then
                        Pd = True
                        rtPx(rp.Wx, rp.Ft) = True
                        ' A zero in rtIx means no existing entry, since rt entries start at index
                        ' 1.
                        If rtIx(rp.Wx, rp.Ft, rp.No) = 0 Then

                            o = o + 1
                            ReDim Preserve rt(o)
                            rt(o) = rp
                        Else
                            P = rtIx(rp.Wx, rp.Ft, rp.No)
                            rt(P) = rp

                        End If
                    End If
                End If
            End If

            admin.rcnt = o
        End While

        FileClose(t)
        ' Lines and names are redrawn once for each frame and round that received a row, up to
        ' that frame's MaxFt.
        If Pd Then
            For cx = 1 To admin.wkcnt
                For fx = 1 To wk(cx).MaxFt
                    If rtPx(cx, fx) Then Call 得点罫線更新(cx, fx) : Call 勝ち上りチーム名作成(cx, fx)
                Next fx
            Next cx
        End If
        rtIx = Nothing
        rtPx = Nothing
        ADflg = Nothing
        得点読込 = True
    End Function
    ''' <summary>
    ''' Reads a detail file (count line, S_MIDASHI header, then rows of frame, round, No, Fontp, Pc,
    ''' text, page, Visible and SNo) into Txt9 as kind "TD" entries, replacing the entry with the
    ''' same frame, round and No while keeping its id, or appending one whose id is its position.
    ''' With Flg = 1, rows for entries that already have text are skipped. Returns False without a
    ''' message when the file is missing or the first two lines do not match.
    ''' </summary>
    Private Function 詳細読込(ByVal FPath As String, ByRef Flg As Short) As Boolean
        Dim t, tt, kx, i, P As Short
        Dim str As String
        Dim Pd As Boolean
        Dim F() As String
        Dim LineStr As String
        Dim TxList(0) As txdt
        Dim Tp As txdt
        Dim wx, fx, OldId As Short
        Dim TxtIx(0, 0, 0) As Short
        Dim Txter(0, 0, 0) As Short
        Dim Pset(0, 0) As Boolean
        On Error Resume Next
        TxList = Nothing

        詳細読込 = False

        If Dir(FPath) = "" Then Exit Function
        tt = 20
        FileOpen(tt, FPath, OpenMode.Input)
        str = LineInput(tt)
        LineStr = LineInput(tt)
        If IsNumeric(str) = False Or LineStr <> S_MIDASHI Then
            FileClose(tt)
            Exit Function
        End If
        wx = 0
        fx = 0
        For kx = 1 To admin.wkcnt
            If wk(kx).MaxFt > wx Then wx = wk(kx).MaxFt
            If fx < wk(kx).cnt Then fx = wk(kx).cnt
        Next kx

        ' Sized as in 得点読込, with five spare rounds.
        ReDim TxtIx(admin.wkcnt, wx + 5, fx)
        ReDim Txter(admin.wkcnt, wx + 5, fx)
        ReDim Pset(admin.wkcnt, wx + 5)

        ' TxtIx marks existing entries, which rows for the same frame, round and number replace: 1
        ' for present, 2 for present with text when Flg = 1, whose rows are then skipped.
        If admin.Tcnt(9) > 0 Then
            For kx = 1 To admin.Tcnt(9)
                TxtIx(Txt9(kx).Wx, Txt9(kx).Ft, Txt9(kx).No) = 1
                Txter(Txt9(kx).Wx, Txt9(kx).Ft, Txt9(kx).No) = kx
                If Flg = 1 And Txt9(kx).Text <> "" Then
                    TxtIx(Txt9(kx).Wx, Txt9(kx).Ft, Txt9(kx).No) = 2
                End If
            Next kx
        End If

        ' Exactly the number of rows named on the first line is read; further lines are ignored.
        kx = admin.Tcnt(9)
        If CDbl(str) > 0 Then
            For i = 1 To CInt(str)
                LineStr = LineInput(tt)
                Tp = Nothing
                F = Split(LineStr, ",")

                If IsNumeric(F(0)) And F(0) <= admin.wkcnt Then
                    t = F(0)
                    Tp.kind = "TD"
                    Tp.VH = "H" : Tp.kinto = "3"    ' as Form4 makes every detail
                    Tp.Wx = t
                    Tp.Ft = F(1)
                    Tp.No = IIf(IsNumeric(F(2)), CShort(F(2)), 0)
                    Tp.Fontp = F(3)
                    Tp.Pc = F(4)
                    Tp.Text = F(5)
                    Tp.Page = F(6)
                    Tp.Visible = F(7)
                    Tp.SNo = F(8)

                    If Tp.No <> 0 Then
                        ' A TxtIx value of 2 protects an entry that has text when Flg = 1.
                        If TxtIx(Tp.Wx, Tp.Ft, Tp.No) = 2 Then
                        Else
                            Pd = True
                            Pset(Tp.Wx, Tp.Ft) = True
                            If TxtIx(Tp.Wx, Tp.Ft, Tp.No) = 0 Then
                                kx = kx + 1
                                ReDim Preserve Txt9(kx)
                                Txt9(kx) = Tp
                                Txt9(kx).id = kx
                            Else
                                ' Txter holds the position the entry had before the import;
                                ' replacing it keeps the old id.
                                P = Txter(Tp.Wx, Tp.Ft, Tp.No)
                                OldId = Txt9(P).id
                                Txt9(P) = Tp
                                Txt9(P).id = OldId
                            End If
                        End If
                    End If
                End If
            Next i
            admin.Tcnt(9) = kx
        End If
        FileClose(tt)
        ' 詳細座標更新 runs for a frame once per touched round, so a frame with details in two rounds is
        ' updated twice.
        If Pd Then
            For t = 1 To admin.wkcnt
                For tt = 1 To wk(t).MaxFt
                    If Pset(t, tt) Then Call 詳細座標更新(t)
                Next tt
            Next t
        End If
        TxtIx = Nothing
        Txter = Nothing

        Pset = Nothing
        詳細読込 = True
    End Function
    ''' <summary>
    ''' Writes each rt entry that has a mark or score as one CSV row after a count line and the
    ''' T_MIDASHI header, the format 得点読込 reads; returns False and shows the error text when writing
    ''' failed.
    ''' </summary>
    Private Function 得点書込(ByRef FPath As String) As Boolean
        Dim i, t As Short
        Dim str As String
        Dim c As Short

        On Error Resume Next
        得点書込 = False

        If Dir(FPath) <> "" Then Kill(FPath)
        c = 0
        ' The count uses the same condition as the rows below, so it matches the number of data
        ' lines 得点読込 checks against it.
        For i = 1 To admin.rcnt
            If rt(i).勝 <> "" Or rt(i).得点 <> "" Then
                c = c + 1
            End If
        Next i

        t = 20
        FileOpen(t, FPath, OpenMode.Output)
        PrintLine(t, c)
        PrintLine(t, T_MIDASHI)
        For i = 1 To admin.rcnt
            If rt(i).勝 <> "" Or rt(i).得点 <> "" Then

                str = CStr(rt(i).Wx) & "," & CStr(rt(i).Ft) & "," & CStr(rt(i).No) & "," & rt(i).勝 & "," & rt(i).得点 & "," & CStr(rt(i).PNo)
                PrintLine(t, str)
            End If
        Next i
        FileClose(t)
        If Err.Number <> 0 Then

            MsgBox("書込み中エラーが発生しました" & Err.Description)
            Err.Clear()

        Else
            得点書込 = True
        End If
    End Function

    ''' <summary>
    ''' Writes Txt9 entries that have text and whose Visible is not "2", in the format 詳細読込 reads;
    ''' returns False and shows the error text when writing failed.
    ''' </summary>
    Private Function 詳細書込(ByRef FPath As String) As Boolean
        Dim i, t As Short
        Dim str As String
        Dim c As Short

        On Error Resume Next

        If Dir(FPath) <> "" Then Kill(FPath)

        c = 0
        For i = 1 To admin.Tcnt(9)
            If Txt9(i).Text <> "" And Txt9(i).Visible <> "2" Then
                c = c + 1
            End If
        Next i
        ' With no such entries the file deleted above is not recreated, so 詳細読込 later returns
        ' False for it; this function still returns True.
        If c > 0 Then
            t = 20
            FileOpen(t, FPath, OpenMode.Output)
            PrintLine(t, c)

            PrintLine(t, S_MIDASHI)
            For i = 1 To admin.Tcnt(9)
                If Txt9(i).Text <> "" And Txt9(i).Visible <> "2" Then
                    str = CStr(Txt9(i).Wx) & "," & CStr(Txt9(i).Ft) & "," & CStr(Txt9(i).No) & "," & _
                                CStr(Txt9(i).Fontp) & "," & CStr(Txt9(i).Pc) & "," & Txt9(i).Text & "," & _
                                CStr(Txt9(i).Page) & "," & Txt9(i).Visible & "," & CStr(Txt9(i).SNo)
                    PrintLine(t, str)
                End If
            Next i
            FileClose(t)
        End If

        If Err.Number <> 0 Then
            MsgBox("書込み中エラーが発生しました" & Err.Description)
            詳細書込 = False
            Err.Clear()
        Else
            詳細書込 = True
        End If
    End Function
    ''' <summary>
    ''' Exports all results: the dialog starts in the folder of Sv.Fdir(6), or of Sv.Fdir(1) when
    ''' that folder is gone, the grid is stored in rt through GridTort, results are sorted, and
    ''' scores go to the chosen .csv and details to a .ssv of the same name.
    ''' </summary>
    Public Sub 全データエクスポート_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 全データエクスポート.Click
        On Error Resume Next
        Dim FileSaveDialog1 As New SaveFileDialog()
        Dim strFilePath, FPath, Dpath As String
        Dim CurrentDirectory, CurrentFileName As String
        Dim i As Short
        CurrentDirectory = DirectoryGet(Sv.Fdir(6))
        CurrentFileName = ""

        If IO.Directory.Exists(CurrentDirectory) Then
            CurrentFileName = FileNameGet(Sv.Fdir(6))
        Else
            CurrentDirectory = DirectoryGet(Sv.Fdir(1))
        End If

        ' Without an earlier export name the suggestion is the Sv.Fdir(1) file name plus "_kekka".
        If CurrentFileName = "" And Sv.Fdir(1) <> "" Then
            CurrentFileName = FileNameGet(Sv.Fdir(1)) & "_kekka"
        End If
        FileSaveDialog1.FileName = CurrentFileName

        FileSaveDialog1.InitialDirectory = CurrentDirectory
        FileSaveDialog1.Filter = "csv|*.csv "
        FileSaveDialog1.FilterIndex = 1
        FileSaveDialog1.Title = "名前を付けて保存"

        If FileSaveDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            strFilePath = FileSaveDialog1.FileName
            FileSaveDialog1.Dispose()
        Else
            FileSaveDialog1.Dispose()
            Exit Sub
        End If
        ' The score path is rebuilt from the chosen folder and name with a .csv extension.
        FPath = DirectoryGet(strFilePath) & RemoveExtension(FileNameGet2(strFilePath)) & ".csv"

        Call GridTort()

        Call 試合結果ソート()
        Sv.Fdir(6) = FPath
        Dpath = Replace(Sv.Fdir(6), ".csv", ".ssv")
        If 得点書込(Sv.Fdir(6)) Then i = i + 1
        If 詳細書込(Dpath) Then i = i + 1
        ' The message appears only when both writes returned True.
        If i >= 2 Then MsgBox("全データエクスポート終了")
    End Sub
    Public Sub マーク一覧_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles マーク一覧.Click
        On Error Resume Next
        ShowForm(FormQ, 0, Me)
    End Sub

    ''' <summary>
    ''' Double-clicking a 勝 cell clears that mark and flags the round as changed.
    ''' </summary>
    Private Sub GridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridView1.CellDoubleClick
        'ダブルクリックでデータ消去
        On Error Resume Next
        Dim c, w As Short
        With GridView1
            ' With two rows or fewer there is no match row.
            If .RowCount <= 2 Then Exit Sub

            w = e.RowIndex
            c = e.ColumnIndex
            If MinP = 2 Then
                If c = 3 Or c = 9 Then
                    .Rows(w).Cells(c).Value = ""
                    .CurrentCell = Nothing
                    updtF = True
                End If
            Else
                Dim i As Short
                ' Position 3 within a block is the 勝 column, e.g. column 17 gives 17 - 14 = 3.
                i = c - Int((c - 1) / 7) * 7
                If i = 3 Then
                    .Rows(w).Cells(c).Value = ""
                    .CurrentCell = Nothing
                    updtF = True
                End If

            End If
        End With
    End Sub

    'カレントセルの値変更時
    Private Sub GridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridView1.CellValueChanged
        ' Sets win marks after a score cell changes. For two players, ｷ on one side marks the
        ' other side, and otherwise the higher of two numeric scores is marked; a tie or ｷ on both
        ' sides leaves no mark. Status is set to 0 while the handler writes cells, so the changes
        ' it makes itself return at once.
        Dim c, r, k, n, Pc, Px As Short
        Dim F, Done As Boolean
        Dim s As String
        On Error Resume Next
        ' Status 0 means the grid is being built by Midashi_Prv and Result_Prv.
        If Status = 0 Then Exit Sub
        c = e.ColumnIndex
        r = e.RowIndex
        If r <= 0 Or c <= 0 Then Exit Sub

        Status = 0
        With GridView1
            If MinP = 2 Then
                Select Case c
                    Case 4, 8
                        ' A cleared cell leaves the marks as they were.
                        If .Rows(r).Cells(c).Value Is Nothing Then
                        ElseIf VBStrings.LenB(.Rows(r).Cells(c).Value) > 40 Then
                            MsgBox("文字数が多すぎます")
                        Else

                            ' Both marks are cleared first so that at most one side ends up
                            ' marked.
                            .Rows(r).Cells(3).Value = ""
                            .Rows(r).Cells(9).Value = ""

                            ' Full-width キ is stored as half-width ｷ, the form the checks below
                            ' compare against.
                            If .Rows(r).Cells(4).Value = "キ" Then
                                .Rows(r).Cells(4).Value = "ｷ"
                            End If
                            If .Rows(r).Cells(8).Value = "キ" Then
                                .Rows(r).Cells(8).Value = "ｷ"
                            End If
                            If .Rows(r).Cells(4).Value = "ｷ" And .Rows(r).Cells(8).Value = "ｷ" Then

                            ElseIf .Rows(r).Cells(4).Value = "ｷ" Or .Rows(r).Cells(8).Value = "ｷ" Then
                                If .Rows(r).Cells(4).Value = "ｷ" Then
                                    .Rows(r).Cells(9).Value = "*"
                                End If
                                If .Rows(r).Cells(8).Value = "ｷ" Then _
                                    .Rows(r).Cells(3).Value = "*"
                                .BeginInvoke(New MethodInvoker(AddressOf カレントセル解除))
                            Else
                                ' Example: 3 in column 4 and 1 in column 8 marks column 3; 2 and 2
                                ' marks neither.
                                If IsNumeric(.Rows(r).Cells(4).Value) And IsNumeric(.Rows(r).Cells(8).Value) Then
                                    If CShort(.Rows(r).Cells(4).Value) <> CShort(.Rows(r).Cells(8).Value) Then
                                        If CShort(.Rows(r).Cells(4).Value) > CShort(.Rows(r).Cells(8).Value) Then
                                            .Rows(r).Cells(3).Value = "*"
                                        Else
                                            .Rows(r).Cells(9).Value = "*"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                End Select
            Else
                ' Multi-player rows handle only score columns (position 4 in a block), in the same
                ' steps as 勝ち自動更新.
                k = c - Int((c - 1) / 7) * 7
                If k = 4 Then

                    If VBStrings.LenB(.Rows(r).Cells(c).Value) > 40 Then
                        MsgBox("文字数が多すぎます")
                    Else
                        For k = 3 To Maxcol(r) * 7 Step 7
                            .Rows(r).Cells(k).Value = ""
                        Next k
                        Done = False
                        n = 0
                        For k = 4 To Maxcol(r) * 7 Step 7
                            If .Rows(r).Cells(k).Value = "ｷ" Then n = n + 1
                        Next k
                        ' Example with three players: ｷ, ｷ and an empty score mark the player
                        ' whose score is empty.
                        If n = Maxcol(r) - 1 Then
                            For k = 4 To Maxcol(r) * 7 Step 7
                                If .Rows(r).Cells(k).Value = "" Then
                                    .Rows(r).Cells(k - 1).Value = "*"
                                    Done = True
                                    Exit For
                                End If
                            Next k
                        End If
                        ' Without an ｷ decision, equal numeric scores across the row leave no
                        ' mark; otherwise, once every score is a number or ｷ, the first highest
                        ' score above 0 is marked.
                        If Not Done Then
                            F = True
                            s = .Rows(r).Cells(4).Value
                            For k = 11 To Maxcol(r) * 7 Step 7
                                If IsNumeric(.Rows(r).Cells(k).Value) Then
                                    If CStr(.Rows(r).Cells(k).Value) <> s Then
                                        F = False : Exit For
                                    End If
                                End If
                            Next k
                            If Not F Then
                                F = True
                                For k = 4 To Maxcol(r) * 7 Step 7
                                    If IsNumeric(.Rows(r).Cells(k).Value) Or .Rows(r).Cells(k).Value = "ｷ" Then

                                    Else
                                        F = False
                                        Exit For
                                    End If
                                Next k
                                If F Then
                                    Pc = 0
                                    Px = 0
                                    For k = 4 To Maxcol(r) * 7 Step 7
                                        If IsNumeric(.Rows(r).Cells(k).Value) Then
                                            If CShort(.Rows(r).Cells(k).Value) > Pc Then
                                                Pc = .Rows(r).Cells(k).Value
                                                Px = k
                                            End If
                                        End If
                                    Next k
                                    If Px > 1 Then
                                        .Rows(r).Cells(Px - 1).Value = "*"
                                    End If
                                End If
                                ' Clearing the current cell is deferred with BeginInvoke until the
                                ' edit has ended.
                                .BeginInvoke(New MethodInvoker(AddressOf カレントセル解除))
                            End If
                        End If
                    End If
                End If
            End If
        End With
        Status = 1
    End Sub
    ' Mono's grid fails in EndEdit when CellValueChanged clears the current cell while the edit
    ' ends, so CellValueChanged clears it through this once the edit has ended.
    Private Sub カレントセル解除()
        GridView1.CurrentCell = Nothing
    End Sub
    ''' <summary>
    ''' Moves the win mark to the clicked 勝 cell when the press began in one (MousClick): for two
    ''' players the other side's mark is cleared, and for more players all marks of the row are
    ''' cleared first.
    ''' </summary>
    Private Sub CellMouseClick(ByVal row As Short, ByVal col As Short)
        Dim k As Short
        Dim m, c As Short

        On Error Resume Next
        If Not MousClick Then Exit Sub
        With GridView1
            If MinP = 2 Then
                Select Case col

                    Case 3, 9
                        k = IIf(col = 3, 9, 3)
                        .Rows(row).Cells(col).Value = "*"
                        .Rows(row).Cells(k).Value = ""

                    Case 4, 8
                End Select
            Else
                k = col - Int((col - 1) / 7) * 7
                Select Case k
                    Case 3
                        c = 3
                        For m = 1 To Maxcol(row)
                            .Rows(row).Cells(c).Value = ""
                            c = c + 7
                        Next
                        .Rows(row).Cells(col).Value = "*"
                    Case 4
                End Select
            End If
        End With
    End Sub
    ''' <summary>
    ''' Makes Enter move right as Tab does, except in column 0, where it jumps to cell (4, 1),
    ''' player one's score in the first match row, and at EndCol of the last match row, where Enter
    ''' is left to the grid.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        Dim dgv As DataGridView
        Dim c As Short
        On Error Resume Next
        If e.KeyCode = Keys.Return Then
            dgv = CType(sender, DataGridView)
            c = dgv.CurrentCell.ColumnIndex
            If dgv.CurrentCell.ColumnIndex = 0 Then
                dgv.CurrentCell = Me.GridView1(4, 1)
            Else
                If dgv.CurrentCellAddress.X = EndCol AndAlso _
                dgv.CurrentCellAddress.Y = dgv.RowCount - 2 Then
                    Exit Sub
                Else
                    SendKeys.Send("{TAB}")
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps the cursor on editable cells: on a 勝 cell reached by a mouse press it applies
    ''' CellMouseClick instead, and on other read-only cells it sends Tab to move on. Nothing
    ''' happens while Status is 0, on row 0, in column 0 or at the last editable cell.
    ''' </summary>
    Private Sub GridView1_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles GridView1.CellEnter
        Dim dgv As DataGridView
        Dim c, R As Integer
        On Error Resume Next
        dgv = CType(sender, DataGridView)
        c = e.ColumnIndex
        R = e.RowIndex
        If Status = 0 Then Exit Sub
        If (c = EndCol AndAlso R = dgv.RowCount - 2) Or R = 0 Or c = 0 Then
            Exit Sub
        Else
            ' 勝 columns are 3 and 9 for two players, and those with c Mod 7 = 3 (3, 10, 17, …)
            ' otherwise.
            If (MinP = 2 And (c = 3 Or c = 9)) Or ((Not MinP = 2) And c Mod 7 = 3) Then
                If MousClick Then
                    CellMouseClick(R, c)
                    MousClick = False
                    Exit Sub
                End If
            End If
            If dgv.Columns(c).ReadOnly = True Then
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub
    ''' <summary>
    ''' When an edit ends, sends UP (except on the last match row) and then TAB; after Enter has
    ''' moved the grid down a row, this puts the cursor one cell to the right in the edited row.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridView1.CellEndEdit
        Dim dgv As DataGridView
        Dim c, r As Integer
        dgv = CType(sender, DataGridView)
        c = e.ColumnIndex
        r = e.RowIndex
        If (c = EndCol AndAlso r = dgv.RowCount - 2) Or r = 0 Or c = 0 Then
            Exit Sub
        End If
        If e.RowIndex < dgv.RowCount - 2 Then
            SendKeys.Send("{UP}")
        End If
        SendKeys.Send("{TAB}")
    End Sub

    ''' <summary>
    ''' Records whether the press landed on a 勝 cell outside row 0, so GridView1_CellEnter can tell
    ''' a mouse entry from keyboard movement.
    ''' </summary>
    Private Sub GridView1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles GridView1.MouseDown
        Dim dgv As DataGridView
        Dim ht As DataGridView.HitTestInfo
        Dim i, c, R As Short
        On Error Resume Next
        dgv = CType(sender, DataGridView)
        ht = dgv.HitTest(e.X, e.Y)
        MousClick = False
        Select Case ht.Type
            Case DataGridViewHitTestType.Cell
                c = ht.ColumnIndex
                R = ht.RowIndex
                If Not R = 0 Then
                    If (MinP = 2 And (c = 3 Or c = 9)) Or ((Not MinP = 2) And c Mod 7 = 3) Then
                        MousClick = True
                    End If
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Opens Form4 for the clicked cell of the detail column, handing over row and column through
    ''' F8row and F8col with F8CALL = 8; for two players that is link column 15 from Midashi_Prv.
    ''' </summary>
    Private Sub GridView1_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles GridView1.CellMouseUp
        Dim c, R As Integer
        On Error Resume Next
        c = e.ColumnIndex
        R = e.RowIndex
        If (MinP = 2 And c = 15) Or ((Not MinP = 2) And c = MinP * 7 + 1) Then
            F8CALL = 8
            F8row = R
            F8col = c
            ShowForm(Form4, 0, Me)

        End If
    End Sub

    Private Sub Form8_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        On Error Resume Next
        FormClose処理(Me, False)
    End Sub


End Class
