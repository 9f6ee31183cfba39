' Edits the player list shown in NameGrid and moves entries between that list and the boxes on the
' main form. The grid keeps row 0 hidden, data rows 1 to RowCount - 2, and a last placeholder row;
' column 0 holds the row index and columns 1 to 6 hold the six fields DataSave writes (No, player
' name, affiliation, seed, other, registered player). Every editing action ends with GridSave,
' which stores a snapshot in an eight-slot undo list that CmdUndo and CmdRedo replay. Actions that
' also change the main form's boxes record the same title with TmpSave, so the main form's undo
' follows. Header clicks build the KeyCol list that the sort, replace and column-delete commands
' act on, and row-header clicks capture SelRows for delete and move; opening restores the list
' from GrdTxt and closing writes it back.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.FileIO
Imports System.IO


Partial Friend Class Form7
    Inherits System.Windows.Forms.Form

    Private Structure dadt
        Dim Syoz As String
    End Structure
    Private Structure dcdt
        Dim id As Short
        Dim sd0 As Short
        Dim sz1 As Short
        Dim sd As Short
        Dim Syoz As String
        Dim No As String
    End Structure

    Private Structure dsdt
        Dim Syoz As String
        Dim cnt As Short
        Dim all As Short
        Dim Sheed As Short
    End Structure
    ''' <summary>
    ''' dddt is the cell type of Tbl; CountPerBlock and CountAPerBlockx count a cell with id 0 as
    ''' empty and never move a cell whose sd is True.
    ''' </summary>
    Private Structure dddt
        Dim id As Short
        Dim sd As Boolean
    End Structure

    ''' <summary>
    ''' i and j are form-level counters shared by CmdUndo, CmdRedo, GridSave, NoCheck, ID_Renum,
    ''' CmdSort and others, so a loop on one of them must not call a method that also loops on it.
    ''' </summary>
    Dim j As Short
    Dim i As Short
    Dim TotalRec As Short

    Public NoFlg As Boolean
    Public tmpMsg As String
    Private dtMouseClick As Boolean = False

    ''' <summary>
    ''' UndoNo is the current position, 1 to 8, in the undo list, and Undoix maps each position to a
    ''' storage slot 1 to 8, with 0 marking an unused position. UndoGrid(slot, column, row),
    ''' UndoRows and UndoMoveRow are indexed by slot, UndoTitle by position. Undoixc is the slot
    ''' most recently handed out.
    ''' </summary>
    Public UndoNo As Short
    Dim Undoixc As Short
    Dim Undoix(8) As Short
    Dim UndoGrid(8, 8, 0) As String
    Dim UndoRows(8) As Short
    Dim UndoTitle(8) As String
    Dim UndoMoveRow(8) As Short
    Dim UndoCopyRow(8) As Short

    ''' <summary>
    ''' MoveRow is nonzero while a row move is pending, set from ClickRow by 行の移動. ClickRow is the
    ''' row whose header was last right-clicked; Grid_CellMouseClick sets it back to 0 on any other
    ''' press.
    ''' </summary>
    Dim MoveRow As Short
    Dim ClickRow As Short
    Dim NextCell As Short

    Dim dcnt As Short
    Dim cnt As Short

    Dim wcol As Short
    Dim wrow As Short
    ''' <summary>
    ''' Maxrow is the largest row count UndoGrid has been grown to. GridSave enlarges it only when
    ''' the list gets longer, so a shorter snapshot leaves old rows beyond its UndoRows, which
    ''' restores never read.
    ''' </summary>
    Dim Maxrow As Short


    Dim S_out() As dadt
    Dim S_out_su As Short
    Dim Out() As dcdt
    Dim wout As dcdt
    Dim Tbl(0, 0) As dddt
    Dim wTbl() As dddt
    Dim sdRow() As wsd
    Private Structure wsd
        Dim row As Short
        Dim val_Renamed As Short
    End Structure
    ''' <summary>
    ''' SelRows holds the selected rows in index order, captured on a row-header left click; Selsw
    ''' tells whether that capture holds at least one row.
    ''' </summary>
    Dim SelRows() As DataGridViewRow
    Dim Selsw As Boolean
    ''' <summary>
    ''' 強制解除中 is True only while the move handlers remove SelRows from the grid, so SelectionChanged
    ''' leaves the capture alone during the move.
    ''' </summary>
    Dim 強制解除中 As Boolean = False
    ''' <summary>
    ''' Resets drag state and the KeyCol sort keys, rebuilds the grid from GrdTxt and starts a fresh
    ''' undo history.
    ''' </summary>
    Private Sub Form7_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error Resume Next

        FormOpen処理(Me, F1_All_Btn)
        Form1.座標.Text = ""

        CmdSheedDown.Image = New Bitmap(CmdSheedDown.Image, 21, 21)
        CmdDownAll.Image = New Bitmap(CmdDownAll.Image, 21, 21)
        CmdAllUp.Image = New Bitmap(CmdAllUp.Image, 21, 21)

        dtMouseClick = False

        NowStatus = ""

        keyc = 0
        KeyCol = Nothing
        ' Tmp_GridRecover runs before GridSave so that the first snapshot is the restored list;
        ' UndoNo set to 0 first makes that snapshot position 1, which CmdUndo never goes below.
        Tmp_GridRecover()
        UndoNo = 0
        GridSave("初期表示")

        ' RowCount above 3 means at least two data rows besides the hidden row 0 and the
        ' placeholder, so tip 2 (about Alt drag) replaces the first-input tip 1.
        If NameGrid.RowCount > 3 Then
            StatusBar_Set(2)
        Else
            StatusBar_Set(1)
        End If

        Application.DoEvents()

        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' The window's position and size are recorded here and again on close.
        F7_LEFT = Me.Left
        F7_WIDTH = Me.Width
        F7_TOP = Me.Top
        F7_HEIGHT = Me.Height

    End Sub


    ''' <summary>
    ''' Copies every grid row, including the hidden row 0 and the placeholder, into GrdTxt. This
    ''' keeps the list across closing and reopening the form, and in each undo snapshot (TmpSave).
    ''' </summary>
    Friend Sub Tmp_GridSave()
        On Error Resume Next
        Dim r, c As Short
        GrdTxt = Nothing
        With NameGrid
            ' GrdTxt is sized to the grid, so its first bound is RowCount - 1; Tmp_GridRecover
            ' relies on that to leave out the last (placeholder) row. Grid.rows and Grid.cols
            ' record the same sizes.
            ReDim GrdTxt(.RowCount - 1, .ColumnCount - 1)
            Grid.rows = .RowCount : Grid.cols = .ColumnCount
            For r = 0 To .RowCount - 1
                For c = 0 To .ColumnCount - 1
                    GrdTxt(r, c).Txt = .Rows(r).Cells(c).Value
                Next
            Next
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from GrdTxt. With UBound(GrdTxt, 1) = n above 1, rows 0 to n - 1 are
    ''' copied and the grid ends with n + 1 rows, the last one blank: a saved grid of 4 rows (hidden
    ''' row, two players, placeholder) gives n = 3, copies rows 0 to 2 and leaves row 3 empty. With
    ''' n of 1 or less the grid stays as two empty rows.
    ''' </summary>
    Private Sub Tmp_GridRecover()

        On Error Resume Next

        Dim r, c As Short

        With NameGrid
            .Rows.Clear()

            .RowCount = 2

            If UBound(GrdTxt, 1) > 1 Then
                .RowCount = 1
                For r = 0 To UBound(GrdTxt, 1) - 1
                    .RowCount = .RowCount + 1
                    For c = 0 To UBound(GrdTxt, 2)
                        .Rows(r).Cells(c).Value = GrdTxt(r, c).Txt
                    Next
                Next
                ID_Renum()
            End If
            If .RowCount > 1 Then
                .Rows(0).Visible = False
                ' Mono leaves the current cell on the hidden row 0, where the first key typed goes.
                .CurrentCell = .Rows(1).Cells(1)
            End If

        End With
    End Sub

    ''' <summary>
    ''' Needs at least one data row (RowCount above 2) and a Yes. After clearing, 空白行追加 adds the
    ''' fresh blank row, row 0 is hidden again, NoFlg is reset and the empty list becomes the undo
    ''' step "全削除".
    ''' </summary>
    Private Sub CmdDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDel.Click
        On Error Resume Next
        If NameGrid.RowCount <= 2 Then Exit Sub
        If MsgBox("選手一覧のデータを全て削除しますが、よろしいですか？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Me.Enabled = False

        NameGrid.Rows.Clear()

        空白行追加()

        NameGrid.Rows(0).Visible = False
        NameGrid.CurrentCell = NameGrid.Rows(1).Cells(1)    ' Mono leaves it on the hidden row 0
        ID_Renum()
        NoFlg = False

        StatusBar_Set(0)

        GridSave("全削除")
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Needs at least two data rows. SortSd reorders NameGrid, also given NameGrid1, and reports
    ''' problems through emsg; a nonempty emsg opens Form10, the same form the エラーログ command opens.
    ''' The result becomes the undo step "並び替え２".
    ''' </summary>
    Private Sub CmdSortSd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSortSd.Click
        On Error Resume Next
        If NameGrid.RowCount <= 3 Then Exit Sub
        If MsgBox("標準罫線の時、所属ができるだけ均等に" & vbLf & "なるように並び替えます", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The wait text stays in Label1 until StatusBar_Set replaces it after sorting; DoEvents
        ' lets it and the wait cursor paint before the long sort starts.
        Label1.Text = "しばらくお待ち下さい"

        Me.Enabled = False
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Application.DoEvents()

        emsg = ""
        SortSd(NameGrid, NameGrid1, 1, emsg)

        If emsg <> "" Then
            ShowForm(Form10, 1, Me)    '単独では開かれない
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Enabled = True

        StatusBar_Set(0)

        GridSave("並び替え２")
        Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Counts, per Ft value, the Lin1 entries of kind L1 or L3 with nonempty LNo, Visible "0" and
    ''' Wx equal to ix, then picks an Ft value f and its count cc for rr entries. An exact count
    ''' wins: with cntb(3) = 8 and cntb(4) = 4, rr = 4 gives f = 4, cc = 4. Otherwise the first c
    ''' from 3 whose previous count exceeds rr and whose own count reaches it is taken: cntb(2) =
    ''' 16, cntb(3) = 8 and rr = 5 give f = 3, cc = 8. With neither, f stays 3 and cc 1.
    ''' </summary>
    Private Sub GroupFt(ByRef rr As Short, ByRef f As Short, ByRef cc As Short)

        On Error Resume Next

        Dim r, c, size As Short
        Dim Ft As Short
        Dim cntb(Wk(ix).MaxFt + 5) As Short

        For r = 1 To admin.lcnt(1)

            If (Lin1(r).Visible = "0" And Lin1(r).Wx = ix) Then
                If Lin1(r).kind = "L1" Or Lin1(r).kind = "L3" Then

                    If Lin1(r).LNo <> "" Then
                        Ft = Lin1(r).Ft

                        If size < Ft Then
                            size = Ft
                        End If
                        cntb(Ft) = cntb(Ft) + 1
                    End If
                End If
            End If
        Next

        f = 3

        cc = 1
        For c = 3 To size
            If cntb(c) = rr Then
                cc = rr : f = c
                Exit Sub
            End If
        Next
        For c = 3 To size
            If cntb(c - 1) > rr And cntb(c) >= rr Then
                cc = cntb(c)
                f = c
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Moves cells between rows, one column at a time, until each row r of Tbl has EC(r) filled
    ''' cells (id not 0) across columns 1 to sc, or 600 passes have run. EC(r) comes from the r-th
    ''' Lin1 entry of kind L1 or L3 with nonempty LNo, Visible "0", Wx equal to ix and Ft equal to
    ''' f. f is sc for 1 or 2 and 3 for 3 or 4; any other sc keeps the f passed in.
    ''' </summary>
    Private Sub CountPerBlock(ByRef gOrder() As Short, ByRef sc As Short, ByRef rr As Short, ByRef f As Short)

        On Error Resume Next

        Dim AD As Short
        Dim x As Short

        Dim r As Short
        Dim c As Short
        Dim c1 As Short
        Dim c2 As Short
        Dim i As Short
        Dim NE As Short
        Dim to1 As Short
        Dim to2 As Short
        Dim w As dddt
        Dim Dy() As Short
        Dim sp As Short
        Dim p As Short
        Dim ss() As String
        Dim EC() As Short = Nothing
        Select Case sc
            Case 1, 2
                f = sc
            Case 3, 4
                f = 3
        End Select

        p = 0
        For i = 1 To admin.lcnt(1)

            If (Lin1(i).Visible = "0" And Lin1(i).Wx = ix) Then

                If Lin1(i).Ft = f Then

                    If Lin1(i).kind = "L1" Or Lin1(i).kind = "L3" Then   '枠作成当初は、L1でした。

                        If Lin1(i).LNo <> "" Then
                            p = p + 1


                            ReDim Preserve EC(p)

                            ss = Split(Lin1(i).LNo, ",")

                            ' EC(p) is the UBound of the split, which is the number of commas: an
                            ' LNo of "3,7,12" gives 2.
                            EC(p) = UBound(ss)

                        End If
                    End If
                End If
            End If
        Next

        ' rr grows to the largest of itself, the matching entry count p and sc, so every entry and
        ' every column has a row to count.
        rr = IIf(p > rr, p, rr)
        rr = IIf(sc > rr, sc, rr)
        '最初の人数ブロックの大きさを求める
        NE = 0
        ReDim Dy(rr)
        ' Dy collects, in column order, each column 1 to sc that has at least one empty cell among
        ' rows 1 to rr, and NE counts them; the passes below work on one of these columns at a
        ' time.
        For i = 1 To sc
            For r = 1 To rr
                If Tbl(r, i).id = 0 Then
                    AD = 0
                    For x = 1 To NE
                        If Dy(x) = i Then AD = 1
                    Next
                    If AD = 0 Then NE = NE + 1 : Dy(NE) = i


                    Exit For
                End If
            Next
        Next


        ' Rows beyond the matching Lin1 entries get a target of 0.
        If rr > p Then
            ReDim Preserve EC(rr)
        End If

        sp = 1
        c = IIf(Dy(sp) <> 0, Dy(sp), 1)

        ' Each pass recounts filled cells per row (the arrays are declared inside the loop, so
        ' they start at zero), stops once every row meets its target, and otherwise swaps at most
        ' one pair in column c. Example with sc = 2, targets (1, 1), row 1 = (5, 7) and row 2 =
        ' (0, 0): counts are (2, 0) and c = 1; row 2 is short with an empty cell and row 1 is over
        ' with a filled one, so their column 1 cells swap to (0, 7) and (5, 0), and the next pass
        ' finds both rows at 1 and stops.
        For i = 1 To 600

            to1 = 0
            to2 = 0
            Dim tt1(rr) As Short
            Dim tt2(rr) As Short
            Dim T3(rr) As Short
            Dim T4(rr) As Short
            For r = 1 To rr
                For x = 1 To sc
                    tt1(r) = tt1(r) + IIf(Tbl(r, x).id = 0, 0, 1)
                Next
                T3(r) = tt1(r) - EC(r)
                ' Only cells whose sd is False take part. T4 gathers rows below target whose cell
                ' in column c is empty (to1 of them), tt2 rows above target whose cell is filled
                ' (to2 of them).
                If Tbl(r, c).sd = False Then
                    Select Case T3(r)
                        Case Is < 0
                            If Tbl(r, c).id = 0 Then
                                to1 = to1 + 1
                                T4(to1) = r
                            End If

                        Case 0
                        Case Is > 0
                            If Tbl(r, c).id <> 0 Then
                                to2 = to2 + 1
                                tt2(to2) = r
                            End If

                    End Select
                End If
            Next


            Dim f1 As Boolean = True
            For r = 1 To rr
                If tt1(r) <> EC(r) Then
                    f1 = False
                    Exit For
                End If
            Next
            If f1 = True Then Exit For


            f1 = True
            ' A swap happens only when both lists are non-empty, and it exchanges column c between
            ' rows T4(1) and tt2(1).
            For r = 1 To to2
                c1 = T4(r)
                For x = 1 To to1
                    c2 = tt2(x)

                    w = Tbl(c1, c) : Tbl(c1, c) = Tbl(c2, c) : Tbl(c2, c) = w
                    f1 = False
                    Exit For
                Next
                If f1 = False Then Exit For
            Next

            ' With no swap possible in column c, the next column in Dy is taken, wrapping to the
            ' first; when Dy is empty the work falls back to column 1.
            If f1 = True Then
                sp = sp + 1
                If sp > NE Then sp = 1
                c = IIf(Dy(sp) <> 0, Dy(sp), 1)

            End If
        Next

    End Sub

    ''' <summary>
    ''' Same balancing as CountPerBlock with up to 700 passes over Bn rows, Bn being the largest of
    ''' UBound(Tbl, 1), the matching entry count LN and sc. For sc outside 1 to 4 it chooses f
    ''' itself from Order, the largest comma count seen per Ft.
    ''' </summary>
    Private Sub CountAPerBlockx(ByRef gOrder() As Short, ByRef sc As Short)
        On Error Resume Next

        Dim Dy() As Short
        Dim x As Short
        Dim sp As Short
        Dim c2 As Short
        Dim c1 As Short
        Dim AD As Short
        Dim r As Short
        Dim c As Short
        Dim i As Short
        Dim NE As Short
        Dim to1 As Short
        Dim to2 As Short
        Dim w As dddt
        Dim ss() As String
        Dim EC() As Short = Nothing
        Dim Order() As Short
        Dim Ft As Short
        Dim size As Short

        Dim Bn As Short
        Dim f As Short
        Dim p As Short
        Dim sto As Short
        Dim LN As Short
        Select Case sc
            Case 1, 2
                f = sc
            Case 3, 4
                f = 3
            Case Else

                AD = 0

                ReDim Order(Wk(ix).MaxFt + 5)
                For i = 1 To admin.lcnt(1)

                    If (Lin1(i).Visible = "0" And Lin1(i).Wx = ix) Then
                        If Lin1(i).kind = "L1" Or Lin1(i).kind = "L3" Then   '枠作成当初は、L1でした。

                            If Lin1(i).LNo <> "" Then
                                Ft = Lin1(i).Ft

                                If size < Ft Then
                                    size = Ft
                                End If

                                ss = Split(Lin1(i).LNo, ",")
                                AD = UBound(ss)
                                If AD > Order(Ft) Then
                                    Order(Ft) = AD
                                End If

                            End If
                        End If
                    End If
                Next
                ' f is the first c from 3 with Order(c - 1) + 1 <= sc <= Order(c) + 1, and stays 3
                ' if none fits. Example: Order(2) = 1, Order(3) = 3 and Order(4) = 7 with sc = 6:
                ' c = 3 fails because 4 < 6, and c = 4 fits because 4 <= 6 <= 8, so f = 4.
                f = 3
                sto = sc
                For c = 3 To size
                    If (Order(c - 1) + 1 <= sto And Order(c) + 1 >= sto) Then
                        f = c : Exit For
                    End If
                Next

        End Select
        LN = 0
        For i = 1 To admin.lcnt(1)

            If (Lin1(i).Visible = "0" And Lin1(i).Wx = ix) Then

                If Lin1(i).Ft = f Then

                    If Lin1(i).kind = "L1" Or Lin1(i).kind = "L3" Then   '枠作成当初は、L1でした。

                        If Lin1(i).LNo <> "" Then
                            LN = LN + 1


                            ReDim Preserve EC(LN)

                            ss = Split(Lin1(i).LNo, ",")

                            EC(LN) = UBound(ss)

                        End If
                    End If
                End If
            End If
        Next

        Bn = UBound(Tbl, 1)

        Bn = IIf(LN > Bn, LN, Bn)
        Bn = IIf(sc > Bn, sc, Bn)

        '最初の人数ブロックの大きさを求める
        NE = 0
        ReDim Dy(Bn)
        For i = 1 To sc
            For r = 1 To Bn
                If Tbl(r, i).id = 0 Then
                    AD = 0
                    For x = 1 To NE
                        If Dy(x) = i Then AD = 1
                    Next
                    If AD = 0 Then NE = NE + 1 : Dy(NE) = i

                    Exit For
                End If
            Next
        Next

        If Bn > LN Then
            ReDim Preserve EC(Bn)
        End If


        p = 1
        c = IIf(Dy(p) <> 0, Dy(p), 1)

        For i = 1 To 700

            to1 = 0
            to2 = 0
            Dim tt1(Bn) As Short
            Dim tt2(Bn) As Short
            Dim T3(Bn) As Short
            Dim T4(Bn) As Short
            For r = 1 To Bn
                For x = 1 To sc
                    tt1(r) = tt1(r) + IIf(Tbl(r, x).id = 0, 0, 1)
                Next
                T3(r) = tt1(r) - EC(r)
                If Tbl(r, c).sd = False Then
                    Select Case T3(r)
                        Case Is < 0
                            If Tbl(r, c).id = 0 Then
                                to1 = to1 + 1
                                T4(to1) = r
                            End If

                        Case 0
                        Case Is > 0
                            If Tbl(r, c).id <> 0 Then
                                to2 = to2 + 1
                                tt2(to2) = r
                            End If

                    End Select
                End If
            Next


            Dim f1 As Boolean = True
            For r = 1 To Bn
                If tt1(r) <> EC(r) Then
                    f1 = False
                    Exit For
                End If
            Next
            If f1 = True Then Exit For


            f1 = True
            For r = 1 To to2
                c1 = T4(r)
                For x = 1 To to1
                    c2 = tt2(x)

                    w = Tbl(c1, c) : Tbl(c1, c) = Tbl(c2, c) : Tbl(c2, c) = w
                    f1 = False
                    Exit For
                Next
                If f1 = False Then Exit For
            Next

            If f1 = True Then
                p = p + 1
                If p > NE Then p = 1
                c = IIf(Dy(p) <> 0, Dy(p), 1)


            End If
        Next

    End Sub
    ''' <summary>
    ''' True for the four listed titles, which are undo steps recorded together with a main-form
    ''' snapshot; CmdSheedDown, CmdDownAll and CmdAllUp record three of them here. CmdUndo and
    ''' CmdRedo then step the main form as well.
    ''' </summary>
    Private Function Form1_Hantei(ByVal msg) As Boolean
        On Error Resume Next
        Form1_Hantei = False
        Select Case msg
            Case "全ドロップ", "一覧に全て戻す", "シード投下", "名前ドロップ"
                Form1_Hantei = True

        End Select

    End Function

    ''' <summary>
    ''' Steps back one position, never below 1, and rebuilds the grid from that position's slot. The
    ''' title is read before stepping, so it names the step being undone: with "初期表示" and "全ドロップ" at
    ''' positions 1 and 2, undo restores position 1 and, because "全ドロップ" is listed in Form1_Hantei,
    ''' also calls Form1.Undo_Proc.
    ''' </summary>
    Private Sub CmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUndo.Click
        On Error Resume Next
        Dim w As Object
        Dim Fix As Short
        Dim c As Short
        w = UndoTitle(UndoNo)

        UndoNo = UndoNo - 1
        If UndoNo < 1 Then UndoNo = 1
        Fix = Undoix(UndoNo)

        ' Snapshots hold columns 0 to 8 at most, so only those are restored.
        c = IIf(NameGrid.ColumnCount - 1 < 8, NameGrid.ColumnCount - 1, 8)

        With NameGrid
            .Rows.Clear()
            ' UndoRows data rows plus the hidden row 0 and the last row; snapshot rows start at 1,
            ' so row 0 stays empty.
            .RowCount = UndoRows(Fix) + 2
            For i = 1 To .RowCount - 2
                For j = 0 To c
                    .Rows(i).Cells(j).Value = UndoGrid(Fix, j, i)
                Next
            Next

            .Rows(0).Visible = False
            .CurrentCell = .Rows(1).Cells(1)    ' Mono leaves it on the hidden row 0
        End With

        MoveRow = UndoMoveRow(Fix)

        StatusBar_Set(0)

        If Form1_Hantei(w) = True Then
            Form1.Undo_Proc(False)

            LoadForm更新("N")
        End If

        ' Undo stays enabled only while an earlier position exists; redo is offered when the next
        ' position maps to a slot (Undoix not 0).
        If UndoNo > 1 Then
            ToolTip1.SetToolTip(CmdUndo, UndoTitle(UndoNo) & "をやり直す")
            CmdUndo.Enabled = True
        Else
            CmdUndo.Enabled = False
        End If

        If UndoNo = 8 Then
            CmdRedo.Enabled = False
        Else
            If Undoix(UndoNo + 1) = 0 Then
                CmdRedo.Enabled = False
            Else
                CmdRedo.Enabled = True
                ToolTip1.SetToolTip(CmdRedo, UndoTitle(UndoNo + 1) & "に戻す")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirror of CmdUndo: moves one position forward only when that position is within 8 and
    ''' mapped, restores its slot, and uses the title of the redone step to decide whether
    ''' Form1.Redo_Proc must also run.
    ''' </summary>
    Private Sub CmdRedo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdRedo.Click
        On Error Resume Next


        Dim w As Object
        Dim c As Short
        Dim Fix As Short
        If UndoNo >= 8 Then
            CmdRedo.Enabled = False
            Exit Sub
        Else
            If Undoix(UndoNo + 1) = 0 Then
                CmdRedo.Enabled = False
                Exit Sub
            End If
        End If

        w = UndoTitle(UndoNo + 1)
        c = IIf(NameGrid.ColumnCount - 1 < 8, NameGrid.ColumnCount - 1, 8)

        UndoNo = UndoNo + 1
        Fix = Undoix(UndoNo)
        With NameGrid
            .Rows.Clear()
            .RowCount = UndoRows(Fix) + 2
            For i = 1 To .RowCount - 2
                For j = 0 To c
                    .Rows(i).Cells(j).Value = UndoGrid(Fix, j, i)
                Next
            Next

            .Rows(0).Visible = False
            .CurrentCell = .Rows(1).Cells(1)    ' Mono leaves it on the hidden row 0
        End With


        MoveRow = UndoMoveRow(Fix)

        StatusBar_Set(0)

        If Form1_Hantei(w) = True Then
            Form1.Redo_Proc(False)


            LoadForm更新("N")
        End If

        If UndoNo > 1 Then
            ToolTip1.SetToolTip(CmdUndo, UndoTitle(UndoNo) & "に戻す")
            CmdUndo.Enabled = True
        Else
            CmdUndo.Enabled = False
        End If

        If UndoNo >= 8 Then
            CmdRedo.Enabled = False
        Else
            If Undoix(UndoNo + 1) = 0 Then
                CmdRedo.Enabled = False
            Else
                CmdRedo.Enabled = True
                ToolTip1.SetToolTip(CmdRedo, UndoTitle(UndoNo + 1) & "のやり直し")
            End If
        End If
    End Sub

    Private Sub Form7_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        On Error Resume Next

        ' An ix of 0 becomes 1 each time the form is activated.
        If ix = 0 Then ix = 1
    End Sub

    ''' <summary>
    ''' Needs at least three data rows and a positive wk(ix).cnt. Order_Make fills KK for the
    ''' data-row count, and each row sorts by KK of its seed in column 4; rows without a numeric
    ''' seed take numbers after the largest seed, in grid order. Example: seeds 2, blank and 1 give
    ''' keys KK(2), KK(3) and KK(1).
    ''' </summary>
    Private Sub CmdSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSort.Click
        On Error Resume Next

        Dim c, KeyC, r As Short
        Dim Ncol As Integer
        Dim KK() As Short
        Dim Ky As Short


        If NameGrid.RowCount <= 4 Or wk(ix).cnt <= 0 Then Exit Sub

        If MsgBox("一覧の並び順ができるだけ" & vbLf & "離れた位置にくるように並び替えます", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        Me.Enabled = False

        With NameGrid

            c = .RowCount - 2
            Order_Make(c, KK, wk(ix).Important)

            Ncol = .ColumnCount
            ' A temporary last column holds the sort key and is removed after sorting. Ncol is its
            ' index. Mono gives no cell of a new column to the row being added at the current cell,
            ' and its Sort then fails: the current cell is left first.
            .CurrentCell = Nothing
            .ColumnCount = .ColumnCount + 1
            KeyC = 0
            For r = 1 To c
                If IsNumeric(.Rows(r).Cells(4).Value) = False Then
                Else
                    If KeyC < CShort(.Rows(r).Cells(4).Value) Then
                        KeyC = CShort(.Rows(r).Cells(4).Value)
                    End If
                End If
            Next r

            ' j starts at the largest seed, so unseeded rows get KK indexes above every seed.
            j = KeyC
            For r = 1 To c
                If IsNumeric(.Rows(r).Cells(4).Value) = False Then
                    j = j + 1
                    Ky = j
                Else
                    Ky = CShort(.Rows(r).Cells(4).Value)
                End If
                .Rows(r).Cells(Ncol).Value = KK(Ky)
            Next

            .Rows(0).Cells(Ncol).Value = CShort(0)    ' row 0 first: Mono sorts an empty key last
            .Sort(.Columns(Ncol), System.ComponentModel.ListSortDirection.Ascending)
            .ColumnCount = .ColumnCount - 1
        End With

        Me.Enabled = True
        ' Sorting moves rows, so column 0 is renumbered before the snapshot.
        ID_Renum()

        GridSave("並び替え１")

        StatusBar_Set(0)

    End Sub

    ''' <summary>
    ''' FormO opens whatever NoCheck returns, whereas CmdSyozoku opens Form3 only when NoCheck
    ''' returns True.
    ''' </summary>
    Sub CmdSheed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSheed.Click

        On Error Resume Next

        NoCheck()
        ShowForm(FormO, 0, Me)
    End Sub

    Sub CmdSyozoku_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSyozoku.Click

        On Error Resume Next

        If NoCheck() = False Then Exit Sub
        ShowForm(Form3, 0, Me)
    End Sub

    ''' <summary>
    ''' Returns True unless a data row has a non-numeric No and the user declines renumbering. Only
    ''' the first such row prompts; Yes renumbers column 0 and then every No as 1 to n in grid
    ''' order.
    ''' </summary>
    Private Function NoCheck() As Boolean

        On Error Resume Next


        NoCheck = True
        With NameGrid
            For i = 1 To .RowCount - 2
                If IsNumeric(.Rows(i).Cells(1).Value) = False Then
                    If MsgBox("Noに数字が振られていません" & vbLf & "自動で振り直してもよろしいですか？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ID_Renum()
                        No_Renum()
                    Else
                        NoCheck = False
                    End If
                    Exit For
                End If
            Next i
        End With

    End Function

    ''' <summary>
    ''' With no columns it sets up two rows and seven columns, the index column plus the six fields;
    ''' otherwise it adds one row. Either way the last row's column 0 receives its index.
    ''' </summary>
    Public Sub 空白行追加()
        On Error Resume Next

        With NameGrid
            If .ColumnCount = 0 Then
                .RowCount = 2
                .ColumnCount = 7

            Else
                .RowCount = .RowCount + 1

            End If

            .Rows(.RowCount - 1).Cells(0).Value = .RowCount - 1

        End With
    End Sub

    ''' <summary>
    ''' MsgNo 0 picks a tip: tip 1 with at most one data row, otherwise a random tip 2 to 4 (Next(3)
    ''' gives 0 to 2, plus 2). Other values show that tip directly, and values outside 1 to 7 show
    ''' none. Label1 always starts with the data-row count, and CmdSyozoku and CmdSheed are enabled
    ''' only when a data row exists.
    ''' </summary>
    Public Sub StatusBar_Set(ByRef MsgNo As Short)
        On Error Resume Next
        Dim msg As String
        Dim i As Short
        Dim c, s As Short

        If MsgNo = 0 Then
            If NameGrid.RowCount <= 3 Then
                c = 1
            Else
                c = 5 : s = 2
                Dim rnd As New Random()
                Dim value As Integer = rnd.Next(c - s)
                i = value + s

                c = i
            End If
        Else
            c = MsgNo
        End If

        Select Case c
            Case 1
                msg = "データはグリッドに直接入れるか 「名簿を開く」からインポート"
            Case 2
                msg = "１件づつのデータの落とし込みは、「ALTｷｰ」を押しながらドラッグ＆ドロップ"
            Case 3
                msg = "Noの振り直しは見出し「No」を選択後、右ボタンクリック"
            Case 4
                msg = "文字の置換えは、置き換えたい列の「見出し」を選択後、右ボタンクリック"
            Case 5
                msg = "列の並び替えは、ソートしたい順に「見出し」を左クリックし、最後に右ボタンクリック"
            Case 6
                msg = "複数行選択は、Shiftキーを押しながら選択" & vbCrLf & "選択後は、右ボタンで、操作を選択。"
            Case 7
                msg = "行選択後は、右ボタンで、操作を選択。" & vbCrLf & "  （左ボタンをクリックしない）"
            Case Else
                msg = ""
        End Select

        With NameGrid
            Label1.Text = "入力数=" & CStr(.RowCount - 2) & vbLf & vbLf & msg
            CmdSyozoku.Enabled = IIf(.RowCount > 2, True, False)
            CmdSheed.Enabled = IIf(.RowCount > 2, True, False)

            エラーログ.Enabled = IIf(emsg <> "", True, False)
        End With

    End Sub

    ''' <summary>
    ''' Removes col from KeyCol and keeps the remaining keys in their order: KeyCol (2, 5, 3)
    ''' without 5 becomes (2, 3) with keyc 2. TmpCol takes the old list before KeyCol is emptied and
    ''' rebuilt; element 0 is never read.
    ''' </summary>
    Private Sub 見出し圧縮(ByRef col As Object)

        On Error Resume Next
        Dim r, c As Short
        Dim TmpCol() As Short

        c = keyc
        TmpCol = CommonUtil.ObjCopy(Of Short())(KeyCol)

        keyc = 0
        KeyCol = Nothing
        For r = 1 To c
            If TmpCol(r) <> col Then
                keyc = keyc + 1
                ReDim Preserve KeyCol(keyc)
                KeyCol(keyc) = TmpCol(r)
            End If
        Next r

    End Sub
    ''' <summary>
    ''' Returns every header from column 1 to nColor and empties KeyCol, so the next sort or column
    ''' command starts with no keys.
    ''' </summary>
    Private Sub ソートキーリセット()

        On Error Resume Next

        Dim c As Short

        With NameGrid
            For c = 1 To .ColumnCount - 1
                .Columns(c).HeaderCell.Style.BackColor = nColor
            Next c
        End With
        keyc = 0
        KeyCol = Nothing

    End Sub
    Public Sub エラーログ_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles エラーログ.Click
        On Error Resume Next
        If emsg <> "" Then
            ShowForm(Form10, 1, Me)
        End If

    End Sub
    ''' <summary>
    ''' Drops the captured rows and any pending move; called after each row edit and by
    ''' SelectionChanged.
    ''' </summary>
    Private Sub SelRelease()
        On Error Resume Next
        Selsw = False
        SelRows = Nothing
        MoveRow = 0
    End Sub
    ''' <summary>
    ''' Inserts an empty row at ClickRow, so the clicked row and all below it move down one, then
    ''' renumbers column 0. The menu shows this item only when no rows are captured.
    ''' </summary>
    Public Sub 行の上に空白行挿入_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 行の上に空白行挿入.Click
        On Error Resume Next
        Dim r As Short
        With NameGrid
            r = ClickRow
            .Rows.Insert(r)
        End With
        ID_Renum()
        SelRelease()
        StatusBar_Set(0)
        GridSave("空白行挿入")
    End Sub
    ''' <summary>
    ''' Numbers column 1 as 1 to n in the current order; the header menu enables it only for column
    ''' 1.
    ''' </summary>
    Public Sub No振直し_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles No振直し.Click
        On Error Resume Next

        No_Renum()

        GridSave("No振直し")
        StatusBar_Set(0)
    End Sub
    ''' <summary>
    ''' Removes every occurrence of the typed text from each KeyCol column in all data rows: typing
    ''' "-" turns "A-1" into "A1". An empty input, which is also what Cancel returns, does nothing.
    ''' </summary>
    Public Sub 特定文字削除_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 特定文字削除.Click
        On Error Resume Next

        Dim c, r, k As Short
        Dim rs As String
        Dim kn As String
        kn = 列名取得()

        rs = InputBox(kn & "の不要な文字を一括で削除します" & vbLf & "削除したい文字を入力して下さい", "指定文字の削除")

        If rs = "" Then Exit Sub
        With NameGrid
            For r = 1 To .RowCount - 2
                For c = 1 To keyc
                    k = KeyCol(c)
                    .Rows(r).Cells(k).Value = Replace(.Rows(r).Cells(k).Value, rs, "")
                Next c
            Next r
        End With

        GridSave("不要文字削除")

    End Sub
    ''' <summary>
    ''' Joins the header texts of the KeyCol columns with "・" and wraps them in full-width brackets;
    ''' with no keys it returns an empty string, and the prompts then name no column.
    ''' </summary>
    Private Function 列名取得() As String
        On Error Resume Next

        Dim c As Short
        Dim kn As String

        kn = ""
        For c = 1 To keyc
            If kn <> "" Then kn = kn & "・"
            kn = kn & NameGrid.Columns(KeyCol(c)).HeaderText
        Next c
        If kn <> "" Then
            列名取得 = "（" & kn & "）"
        Else
            列名取得 = ""
        End If

    End Function
    ''' <summary>
    ''' The input must split into exactly two parts on an ASCII comma or, failing that, on a
    ''' full-width comma. "A,B" replaces A with B in each key column; "△," removes full-width and
    ''' ASCII spaces; ",B" overwrites every key cell with B. "A,B,C" is refused, since neither split
    ''' gives two parts.
    ''' </summary>
    Public Sub 文字の置換え_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 文字の置換え.Click
        On Error Resume Next

        Dim c, r, k As Short
        Dim rs As String
        Dim rep() As String
        Dim kn As String
        kn = 列名取得()
        rs = InputBox(kn & "の指定文字を全て置き換えます" & _
                        vbLf & vbLf & "rep1,rep2 の形式で入力して下さい" & vbLf & _
                        vbLf & _
                        "rep1は置換えたい文字" & vbLf & _
                        "rep2は置換え後の文字" & vbLf & _
                        vbLf & "△, と入力した場合は、空白文字を削除します")
        If rs = "" Then Exit Sub
        rep = Split(rs, ",", -1, CompareMethod.Text)
        If UBound(rep) <> 1 Then
            rep = Split(rs, "，", -1, CompareMethod.Text)
            If UBound(rep) <> 1 Then
                MsgBox("入力形式が違うようです")
                Exit Sub
            End If
        End If
        With NameGrid
            For r = 1 To .RowCount - 2
                For c = 1 To keyc
                    k = KeyCol(c)
                    Select Case rep(0)
                        Case "△"
                            .Rows(r).Cells(k).Value = Replace(.Rows(r).Cells(k).Value, "　", "")
                            .Rows(r).Cells(k).Value = Replace(.Rows(r).Cells(k).Value, " ", "")
                        Case ""
                            .Rows(r).Cells(k).Value = rep(1)
                        Case Else
                            .Rows(r).Cells(k).Value = Replace(.Rows(r).Cells(k).Value, rep(0), rep(1))

                    End Select
                Next c
            Next r
        End With

        ' RefreshEdit makes a cell still in edit mode show its replaced value.
        NameGrid.RefreshEdit()
        GridSave("文字の置換え")


    End Sub
    ''' <summary>
    ''' Both sort commands first confirm with the joined key-column names; Cancel leaves the grid
    ''' and KeyCol as they are.
    ''' </summary>
    Public Sub 降順ソート_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 降順ソート.Click
        On Error Resume Next

        Dim cn As String
        cn = 列名取得()

        If MsgBox(cn & "の列が降順になるようにソートします", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub

        Grid_Sort(2)
        GridSave("降順ソート")

    End Sub
    Public Sub 昇順ソート_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 昇順ソート.Click
        On Error Resume Next

        Dim cn As String

        cn = 列名取得()

        If MsgBox(cn & "の列が昇順になるようにソートします", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub

        Me.Enabled = False

        Grid_Sort(1)

        Me.Enabled = True
        GridSave("昇順ソート")

    End Sub
    ''' <summary>
    ''' Without key columns nothing happens. After sorting, the keys and header colours are reset
    ''' and column 0 renumbered, so each sort needs its headers picked again.
    ''' </summary>
    Private Sub Grid_Sort(ByRef SortF As Short)
        On Error Resume Next

        If keyc = 0 Then Exit Sub
        With NameGrid

            ' SortF 1 and 2 map to SortOrder.Ascending and SortOrder.Descending. The key columns
            ' are the headers in KeyCol, in click order. Mono's Sort drops the current cell without
            ' ending the row being added, which then gets no cell of a column added later (並1, 並2):
            ' the current cell is left first.
            .CurrentCell = Nothing
            .Sort(New CustomComparer(CType(SortF, System.Windows.Forms.SortOrder)))

        End With
        ソートキーリセット()

        ID_Renum()

    End Sub
    ''' <summary>
    ''' Returns one more than the largest numeric No among the data rows, or 1 when there is none:
    ''' Nos 3, "x" and 7 give 8.
    ''' </summary>
    Private Function MaxNoGet() As Integer
        On Error Resume Next

        Dim AD As Integer
        AD = 0
        With NameGrid
            For i = 1 To .RowCount - 2
                If IsNumeric(.Rows(i).Cells(1).Value) = True Then
                    If .Rows(i).Cells(1).Value > AD Then
                        AD = .Rows(i).Cells(1).Value
                    End If
                End If
            Next
        End With
        AD = AD + 1
        MaxNoGet = AD
    End Function

    Public Sub 行の削除_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 行の削除.Click
        On Error Resume Next
        With NameGrid
            Dim d As DataGridViewRow
            ' Mono's right click on a row header selects that row alone, so SelRows is deleted.
            For Each d In SelRows
                ' RemoveAt reads each row's current Index, which already reflects earlier
                ' removals, so every captured row is deleted.
                .Rows.RemoveAt(d.Index)
            Next
        End With


        SelRelease()

        ID_Renum()

        GridSave("行の削除")
    End Sub
    ''' <summary>
    ''' Arms the move: the next right click on a row header, with rows still captured, offers the
    ''' two insert items instead of delete and move.
    ''' </summary>
    Public Sub 行の移動_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 行の移動.Click
        On Error Resume Next

        MoveRow = ClickRow

    End Sub

    Public Sub この行の下に挿入_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles この行の下に挿入.Click
        On Error Resume Next

        Dim r As Short

        With NameGrid
            ' Rows removed above ClickRow shift the target up by the number moved. For example,
            ' moving rows 2 and 3 below row 6 inserts at 6 + 1 - 2 = 5. The flag set next stops
            ' SelectionChanged from discarding SelRows while the rows are removed.
            ' Mono's right click on the target row header selects that row, so SelRows is moved.
            r = ClickRow + 1 - IIf(SelRows(0).Index < ClickRow, SelRows.Length, 0)
            強制解除中 = True
            Dim d As DataGridViewRow
            For Each d In SelRows
                .Rows.Remove(d)
            Next

            強制解除中 = False
            ' InsertRange puts the rows back in index order, since SelRows was sorted when
            ' captured.
            .Rows.InsertRange(r, SelRows)
        End With

        ID_Renum()
        SelRelease()
        StatusBar_Set(0)

        GridSave("行の下に移動")


    End Sub

    ''' <summary>
    ''' Moving above needs no + 1: rows 2 and 3 moved above row 6 go in at 6 - 2 = 4, just before
    ''' the old row 6. A target above the captured rows keeps ClickRow unchanged.
    ''' </summary>
    Public Sub この行の上に挿入_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles この行の上に挿入.Click
        On Error Resume Next
        Dim r As Short

        With NameGrid
            r = ClickRow - IIf(SelRows(0).Index < ClickRow, SelRows.Length, 0)
            強制解除中 = True
            Dim d As DataGridViewRow
            For Each d In SelRows
                .Rows.Remove(d)
            Next
            強制解除中 = False
            .Rows.InsertRange(r, SelRows)
        End With


        ID_Renum()
        SelRelease()
        StatusBar_Set(0)

        GridSave("行の上に移動")

    End Sub

    ''' <summary>
    ''' An empty selection lets the captured rows go, but not while a move is pending: Mono's right
    ''' click on the target row's header empties the selection on its way (a click on a No cell
    ''' gives the move up). During a forced move the rows must survive removal, so the flag skips
    ''' this.
    ''' </summary>
    Private Sub NameGrid_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NameGrid.SelectionChanged
        On Error Resume Next
        If Not 強制解除中 AndAlso MoveRow = 0 AndAlso NameGrid.SelectedRows.Count = 0 Then
            SelRelease()
        End If
    End Sub
    ''' <summary>
    ''' Writes each row's own index into column 0, row 0 and the last row included.
    ''' </summary>
    Public Sub ID_Renum()
        On Error Resume Next

        With NameGrid
            For i = 0 To .RowCount - 1
                .Rows(i).Cells(0).Value = i
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Numbers column 1 from 1 in current order, data rows only.
    ''' </summary>
    Public Sub No_Renum()
        On Error Resume Next

        With NameGrid
            For i = 1 To .RowCount - 2
                .Rows(i).Cells(1).Value = i
            Next i
        End With

    End Sub
    ''' <summary>
    ''' The chosen path is stored in Sv.Fdir(4), which is also the dialog's starting directory, and
    ''' the file gets a header line plus one six-field line for each row with content in columns 1
    ''' to 6 (tested through Nz), row 0 and the last row included. An error after the dialog closes
    ''' the writer and shows a failure message.
    ''' </summary>
    Public Sub DataSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DataSave.Click
        On Error Resume Next

        CommonDialog1Save.InitialDirectory = Sv.Fdir(4)
        CommonDialog1Save.OverwritePrompt = True
        CommonDialog1Save.Filter = "csv|*.csv"
        CommonDialog1Save.FileName = ""
        CommonDialog1Save.ShowDialog()
        If CommonDialog1Save.FileName = "" Then Exit Sub
        On Error GoTo Cancel_close
        Sv.Fdir(4) = CommonDialog1Save.FileName
        Dim csvWriter3 As New StreamWriter(Sv.Fdir(4))
        Dim r As Short
        Dim c As Short
        Dim s As String
        Dim te As Boolean
        csvWriter3.WriteLine("No,選手名,所属,シード,その他,登録選手")
        With NameGrid
            For r = 0 To .RowCount - 1
                te = False
                For c = 1 To 6
                    If Nz(.Rows(r).Cells(c).Value, "") <> "" Then te = True : Exit For
                Next
                If te = True Then
                    s = ""
                    For j = 1 To 6
                        If Nz(.Rows(r).Cells(j).Value, "") <> "" Then
                            ' Values that contain a line feed, a comma or a quote are quoted.
                            If InStr(.Rows(r).Cells(j).Value, vbLf) > 0 OrElse InStr(.Rows(r).Cells(j).Value, ",") > 0 OrElse InStr(.Rows(r).Cells(j).Value, """") > 0 Then
                                ' Inner quotes are doubled: He said "hi" is written as "He said
                                ' ""hi""".
                                s = s & """" & Replace(.Rows(r).Cells(j).Value, """", """""") & """"
                            Else
                                s = s & .Rows(r).Cells(j).Value
                            End If

                        End If
                        ' Empty fields still get their comma, so every line has six fields and
                        ' five commas.
                        If j <> 6 Then
                            s = s & ","
                        End If
                    Next j
                    csvWriter3.WriteLine(s)
                End If
            Next
        End With

        csvWriter3.Close()
        Exit Sub
Cancel_close:
        On Error GoTo -1
        On Error Resume Next
        If csvWriter3 IsNot Nothing Then csvWriter3.Close()
        MsgBox("ファイルを保存できませんでした")

    End Sub

    Private Sub CmdImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdImport.Click
        On Error Resume Next
        ShowForm(FormR, 0, Me)

        ' The "名簿を開く" snapshot holds whatever the grid contains once ShowForm returns.
        GridSave("名簿を開く")

    End Sub


    ''' <summary>
    ''' Places seeded rows into boxes. aplace, filled by Order_Make for the r1 positions of the
    ''' visible wk entries f1 to f2, turns a seed into a position v, and v becomes box L of the
    ''' entry whose range SNo to SNo + cnt - 1 holds it: SNo 9, cnt 8 and v 12 give L = 4. A row
    ''' moves only into a box whose Txt1(tx(2, L, r)) text is empty.
    ''' </summary>
    Private Sub CmdSheedDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSheedDown.Click
        On Error Resume Next

        Dim r, a1, a2, L, Lno, f1, f2, v, sw As Short
        Dim r1 As Short
        Dim f As Boolean

        If NameGrid.RowCount <= 2 Or wk(ix).cnt <= 0 Then Exit Sub

        ' wakuMsg3 returns sw, where 2 cancels, and the first and last wk entries in f1 and f2.
        wakuMsg3(sw, f1, f2, "シードを設定する")

        If sw = 2 Then Exit Sub

        Dim aplace() As Short = Nothing
        Me.Enabled = False
        r1 = 0
        For r = f1 To f2
            If wk(r).Visible = "0" Then
                r1 = r1 + wk(r).cnt
            End If
        Next
        Order_Make(r1, aplace, wk(ix).Important)

        a2 = 0
        f = False
        For a1 = 1 To NameGrid.RowCount - 2
            a2 = a2 + 1
            If IsNumeric(NameGrid.Rows(a2).Cells(4).Value) Then

                Lno = NameGrid.Rows(a2).Cells(4).Value
                v = aplace(Lno)


                For r = f1 To f2
                    If v >= wk(r).SNo And v <= wk(r).SNo + wk(r).cnt - 1 Then
                        L = v - wk(r).SNo + 1
                        If Txt1(tx(2, L, r)).Text = "" Then
                            ListToBox(a2, L, r, NoFlg)

                            ' ListToBox removes the row from the grid, so a2 steps back to read
                            ' the row that moved up into its place; the outer count, fixed at the
                            ' start, still visits each original row once.
                            a2 = a2 - 1
                            f = True
                        End If
                    End If
                Next
            End If
        Next

        ' Fonts, layout and preview are redone only when at least one row moved.
        If f Then
            'ヒョート設定
            最適フォント設定(f1, f2)

            For r = f1 To f2
                If wk(r).Visible = "0" Then
                    tmpwk = wk(r) : tmpMSz = MSz(r)

                    L = MSz(r).yagura : MSz(r).yagura = "0"

                    座標更新(r)

                    MSz(r).yagura = L

                End If
            Next r

            Form1.Screen_Preview(0)
            StatusBar_Set(0)

            ' Both undo stores get the same title, so Form1_Hantei lets undo and redo here also
            ' step the main form.
            GridSave("シード投下")
            TmpSave("シード投下", False)
        End If
        Me.Enabled = True


    End Sub

    ''' <summary>
    ''' Fills empty name boxes in position order with the top data rows; wakuMsg3 returns the first
    ''' wk entry in f2 and the last in f1 here. From wk(f2).SNo onward, row 1 goes into the first
    ''' position r1 whose box is empty and the search resumes after it: with empty boxes at
    ''' positions 1 and 3, the first row goes to 1 and the next to 3.
    ''' </summary>
    Private Sub CmdDownAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDownAll.Click

        On Error Resume Next
        Dim a1, a2, L, c, r1, r, a3 As Short
        Dim f1, f2, sw As Short
        Dim f As Boolean

        If NameGrid.RowCount <= 1 Or wk(ix).cnt <= 0 Then Exit Sub

        wakuMsg3(sw, f2, f1, "設定する")

        If sw = 2 Then Exit Sub
        Label1.Text = "しばらくお待ち下さい"

        Application.DoEvents()

        Me.Enabled = False
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        c = 0
        For r = 1 To admin.wkcnt
            If wk(r).Visible = "0" Then
                c = c + wk(r).cnt
            End If
        Next

        f = False

        a1 = wk(f2).SNo
        With NameGrid
            For a2 = 1 To .RowCount - 2
                ' Stops once the list is empty; a2 is reduced after each drop, so the loop keeps
                ' going while drops succeed.
                If .RowCount - 2 <= 0 Then Exit For
                For r1 = a1 To c
                    r = 0
                    For a3 = f2 To f1
                        If r1 >= wk(a3).SNo And r1 <= wk(a3).SNo + wk(a3).cnt - 1 Then
                            r = a3
                            Exit For
                        End If
                    Next
                    If r <> 0 Then
                        L = r1 - wk(r).SNo + 1
                        If Txt1(tx(2, L, r)).Text = "" Then
                            ListToBox(1, L, r, NoFlg)
                            a2 = a2 - 1
                            a1 = r1 + 1
                            f = True
                            Exit For
                        End If
                    End If
                Next r1
            Next a2

        End With

        If f = True Then
            最適フォント設定(f2, f1)

            For r = f2 To f1
                If wk(r).Visible = "0" Then
                    tmpwk = wk(r) : tmpMSz = MSz(r) : L = MSz(r).yagura : MSz(r).yagura = "0"


                    座標更新(r)
                    MSz(r).yagura = L
                End If
            Next r

            Form1.Screen_Preview(0)
            StatusBar_Set(0)
            GridSave("全ドロップ")
            TmpSave("全ドロップ", False)

        End If

        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default


        Form1.Show()
        Exit Sub
ErrProc:

        If Err.Number = 0 Then Exit Sub Else Err.Clear()


    End Sub

    ''' <summary>
    ''' Moves every filled name box of wk entries r1 to r2 back into new list rows at RowCount - 2,
    ''' box by box, clearing each box through BoxToList and redrawing each entry that gave one up. c
    ''' is preset to 7 and then carries the dialog choice, 2 meaning cancel. Afterwards NoFlg
    ''' records whether any row carries a No.
    ''' </summary>
    Private Sub CmdAllUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAllUp.Click
        On Error Resume Next

        Dim L, c, r1, r2, x, w As Short
        Dim f As Boolean

        If wk(ix).cnt <= 0 Then Exit Sub

        c = 7
        wakuMsg3(c, r1, r2, "データを戻す")
        If c = 2 Then Exit Sub
        Application.DoEvents()
        Me.Enabled = False
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Label1.Text = "しばらくお待ち下さい"
        Dim ff As Boolean
        f = False

        With NameGrid
            For x = r1 To r2
                ff = False
                For L = 1 To wk(x).cnt
                    If Txt1(tx(2, L, x)).Text <> "" Then
                        .RowCount = .RowCount + 1 : w = .RowCount - 2
                        BoxToList(L, w, x)
                        ff = True
                        f = True
                    End If
                Next
                If ff = True Then tmpwk = wk(x) : tmpMSz = MSz(x) : 座標更新(x)
            Next x
        End With

        ID_Renum()
        If f = True Then
            Form1.Screen_Preview(0)


            GridSave("一覧に全て戻す")

            TmpSave("一覧に全て戻す", False)
            StatusBar_Set(0)
        End If
        NoFlg = No有無()

        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' True when any data row has content in column 1, as tested through Nz.
    ''' </summary>
    Function No有無() As Boolean
        On Error Resume Next
        Dim c As Short

        No有無 = False
        For c = 1 To NameGrid.RowCount - 2
            If Nz(NameGrid.Rows(c).Cells(1).Value, "") <> "" Then
                No有無 = True
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Copies data row LNo into box BNo of entry ix and then removes the row, which callers rely
    ''' on. Column 1 goes to the tx(1, ...) text always when NoFlg is True, otherwise only when
    ''' nonempty, so an unnumbered row keeps the box's own number. A numeric seed becomes that
    ''' text's Ft, and column 6 goes to a reg entry, appended only when the box has none yet (regp
    ''' 0).
    ''' </summary>
    Public Sub ListToBox(ByRef LNo As Short, ByRef BNo As Short, ByRef ix As Short, ByRef NoFlg As Boolean)

        On Error Resume Next

        With NameGrid
            If NoFlg Then
                Txt1(tx(1, BNo, ix)).Text = .Rows(LNo).Cells(1).Value
            Else
                If Nz(.Rows(LNo).Cells(1).Value, "") = "" Then

                Else
                    Txt1(tx(1, BNo, ix)).Text = .Rows(LNo).Cells(1).Value

                End If
            End If

            Txt1(tx(1, BNo, ix)).Visible = IIf(Wk(ix).XNoPrv, "0", "1")

            If IsNumeric(.Rows(LNo).Cells(4).Value) Then
                Txt1(tx(1, BNo, ix)).Ft = .Rows(LNo).Cells(4).Value
            End If

            If .Rows(LNo).Cells(6).Value <> "" Then
                If Txt1(tx(1, BNo, ix)).regp = 0 Then
                    admin.regcnt = admin.regcnt + 1
                    ReDim Preserve reg(admin.regcnt)
                    Txt1(tx(1, BNo, ix)).regp = admin.regcnt
                End If
                reg(Txt1(tx(1, BNo, ix)).regp).Name = .Rows(LNo).Cells(6).Value
            End If

        End With

        Txt1(tx(2, BNo, ix)).Text = NameGrid.Rows(LNo).Cells(2).Value
        Txt1(tx(2, BNo, ix)).Visible = "0"

        ' Column 3 goes through Syozoku_Set; an empty one clears the box.
        If NameGrid.Rows(LNo).Cells(3).Value <> "" Then
            Txt1(tx(3, BNo, ix)).Text = Syozoku_Set(NameGrid.Rows(LNo).Cells(3).Value)
            Txt1(tx(3, BNo, ix)).Visible = "0"
        Else
            Txt1(tx(3, BNo, ix)).Text = ""
        End If
        Txt1(tx(4, BNo, ix)).Text = NameGrid.Rows(LNo).Cells(5).Value
        Txt1(tx(4, BNo, ix)).Visible = "0"

        ' Lin3's visibility depends on wk(ix).NameBoxPrv being 1 and on whether the name box is
        ' empty.
        Lin3(tx(5, BNo, ix)).Visible = IIf(wk(ix).NameBoxPrv = 1, _
            IIf(Txt1(tx(2, BNo, ix)).Text = "", "0", "1"), _
            "0")

        NameGrid.Rows.RemoveAt(LNo)


    End Sub

    ''' <summary>
    ''' Copies the seed and column 5 of row LNo into every et entry whose Wx is ix and whose No is
    ''' BNo; the row stays in the grid.
    ''' </summary>
    Public Sub ListToEntry(ByRef BNo As Short, ByRef LNo As Short)

        On Error Resume Next

        Dim i As Short

        For i = 1 To admin.ecnt
            If et(i).Wx = ix And et(i).No = BNo Then
                et(i).シード = NameGrid.Rows(LNo).Cells(4).Value
                et(i).Other = NameGrid.Rows(LNo).Cells(5).Value
            End If
        Next i


    End Sub

    ''' <summary>
    ''' Reverse of ListToBox into row LNo, which the caller must already have added. A seed is
    ''' written only when Ft is nonzero, and the reg name is moved out and blanked while regp keeps
    ''' pointing at that entry. The box is then reset: its number text becomes SNo + BNo - 1 (SNo 9
    ''' and BNo 4 give 12), the other texts empty and Ft 0.
    ''' </summary>
    Public Sub BoxToList(ByRef BNo As Short, ByRef LNo As Short, ByRef ix As Short)

        On Error Resume Next

        With NameGrid


            .Rows(LNo).Cells(1).Value = Txt1(tx(1, BNo, ix)).Text
            .Rows(LNo).Cells(2).Value = Txt1(tx(2, BNo, ix)).Text
            .Rows(LNo).Cells(3).Value = Syozoku_Cut(Txt1(tx(3, BNo, ix)).Text)
            If Txt1(tx(1, BNo, ix)).Ft Then


                .Rows(LNo).Cells(4).Value = Txt1(tx(1, BNo, ix)).Ft
            End If
            .Rows(LNo).Cells(5).Value = Txt1(tx(4, BNo, ix)).Text
            If Txt1(tx(1, BNo, ix)).regp Then
                .Rows(LNo).Cells(6).Value = reg(Txt1(tx(1, BNo, ix)).regp).Name
                reg(Txt1(tx(1, BNo, ix)).regp).Name = ""
            End If
        End With

        Txt1(tx(1, BNo, ix)).Text = Wk(ix).SNo + BNo - 1
        Txt1(tx(2, BNo, ix)).Text = ""
        Txt1(tx(3, BNo, ix)).Text = ""
        Txt1(tx(4, BNo, ix)).Text = ""

        Lin3(tx(5, BNo, ix)).Visible = IIf(wk(ix).NameBoxPrv = 1, _
            IIf(Txt1(tx(2, BNo, ix)).Text = "", "0", "1"), _
            "0")

        Txt1(tx(1, BNo, ix)).Ft = 0

    End Sub

    ''' <summary>
    ''' Clears the list by cutting RowCount to 1 and adding a blank row; unlike CmdDel it neither
    ''' hides row 0 nor moves the current cell.
    ''' </summary>
    Private Sub 削除_Click()
        On Error Resume Next
        If MsgBox("選手一覧のデータを全て削除しますが、よろしいですか？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        Me.Enabled = False

        NameGrid.RowCount = 1

        空白行追加()

        ID_Renum()
        StatusBar_Set(0)
        Me.Enabled = True

        GridSave("全削除")


    End Sub

    Public Sub 列削除_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 列削除.Click
        On Error Resume Next
        Dim A1, r As Short
        Dim KD As String

        KD = 列名取得()

        ' The prompt names the KeyCol columns; header colours and KeyCol stay set after clearing.
        If MsgBox(KD & "の列データを全て削除しますが、よろしいですか？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Me.Enabled = False

        With NameGrid
            ' Clears each selected column (KeyCol) from row 1 through the placeholder row.
            For A1 = 1 To keyc
                For r = 1 To .RowCount - 1
                    .Rows(r).Cells(KeyCol(A1)).Value = ""
                Next
            Next

        End With
        Me.Enabled = True
        GridSave("削除")


    End Sub

    ''' <summary>
    ''' Records the grid as a new undo position: later positions are dropped, and once all eight are
    ''' used the oldest is shifted out. The slot must be one no kept position maps: after eight
    ''' saves, slots 1 to 8 sit at positions 1 to 8; a ninth shifts positions 1 to 7 to slots 2 to
    ''' 8, the counter wraps to 1, which is free, so slot 1 is reused. Only data rows are stored,
    ''' empty cells as Nothing.
    ''' </summary>
    Public Sub GridSave(ByRef msg As String)
        On Error Resume Next

        Dim Fix As Short

        Undoixc = Undoixc + 1
        If Undoixc > 8 Then Undoixc = 1
        UndoNo = UndoNo + 1

        If UndoNo > 8 Then
            UndoNo = 8
            For i = 1 To UndoNo - 1
                Undoix(i) = Undoix(i + 1)
                UndoTitle(i) = UndoTitle(i + 1)

            Next
        End If


        ' Later positions are discarded, and the slot chosen is one that no earlier position maps.
        Array.Clear(Undoix, UndoNo + 1, 8 - UndoNo)
        ' Example: with slots 1 to 5 at positions 1 to 5, two undos leave UndoNo 3; a save makes
        ' it 4, clears positions 5 to 8, moves the counter from 5 to 6 and, since 6 is not among
        ' positions 1 to 3, puts slot 6 at position 4.
        Do While Array.IndexOf(Undoix, Undoixc, 1, UndoNo - 1) >= 0
            Undoixc = Undoixc Mod 8 + 1
        Loop

        Undoix(UndoNo) = Undoixc
        Fix = Undoix(UndoNo)


        UndoTitle(UndoNo) = msg
        ToolTip1.SetToolTip(CmdUndo, msg & "のやり直し")

        ' tmpMsg takes a title only while empty, so it keeps the first one recorded.
        If tmpMsg = "" Then tmpMsg = msg


        With NameGrid
            ' Only the last dimension grows, since ReDim Preserve can change no other; that is why
            ' rows come last in UndoGrid.
            If .RowCount - 2 > Maxrow Then
                ReDim Preserve UndoGrid(8, 8, .RowCount - 2)
                Maxrow = .RowCount - 2
            End If


            For i = 1 To .RowCount - 2

                For j = 0 To .ColumnCount - 1
                    If Nz(.Rows(i).Cells(j).Value, "") = "" Then
                        UndoGrid(Fix, j, i) = Nothing
                    Else
                        UndoGrid(Fix, j, i) = .Rows(i).Cells(j).Value
                    End If
                Next
            Next
            UndoRows(Fix) = .RowCount - 2

        End With

        UndoMoveRow(Fix) = MoveRow

        CmdUndo.Enabled = False

        If UndoNo >= 1 Then

            CmdUndo.Enabled = True
            ToolTip1.SetToolTip(CmdUndo, UndoTitle(UndoNo) & "をやり直す")
        End If
        ' Redo is disabled here, and the checks below find the next position just cleared, so
        ' after a save only undo is available.
        CmdRedo.Enabled = False

        If UndoNo >= 8 Then Exit Sub
        If Undoix(UndoNo + 1) = 0 Then Exit Sub
        CmdRedo.Enabled = True
        ToolTip1.SetToolTip(CmdRedo, UndoTitle(UndoNo + 1) & "に戻す")

    End Sub

    Private Sub NameGrid_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles NameGrid.GiveFeedback
        On Error Resume Next
        'DropImageを表示させるための設定

        e.UseDefaultCursors = False
        ' NowStatus "ND" is set when an Alt drag starts in CellMouseDown; UseDefaultCursors False
        ' lets Cursor.Current take effect.
        If NowStatus = "ND" Then
            'ドラッグしているときのマウスカーソルの設定
            Cursor.Current = DragIcon
        Else
            Cursor.Current = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Only clicks in columns 1 to 6 of rows 1 through RowCount - 2 arm dtMouseClick.
    ''' CellValueChanged then records a typed edit as a single "文字修正" step, and values written by
    ''' code record nothing.
    ''' </summary>
    Private Sub NameGrid_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles NameGrid.CellMouseDown
        On Error Resume Next
        Dim data As String
        Dim c, r As Short

        c = e.ColumnIndex : r = e.RowIndex

        dtMouseClick = False
        If c >= 1 AndAlso c <= 6 AndAlso r >= 1 AndAlso r <= NameGrid.RowCount - 2 Then
            dtMouseClick = True
        End If

        ' Alt with the left button on a data cell starts a drag carrying the row index as a
        ' string, after letting the main form's 用紙 accept drops; DoDragDrop returns only when the
        ' drag ends. Other presses go to Grid_CellMouseClick.
        If e.Button = System.Windows.Forms.MouseButtons.Left And (System.Windows.Forms.Control.ModifierKeys And System.Windows.Forms.Keys.Alt) = System.Windows.Forms.Keys.Alt Then
            'ALTキー・左ボタン

            With NameGrid
                If (r > 0) And (r < .RowCount - 1) And (c >= 0) And (c <= .ColumnCount - 1) Then
                    'ドロップを許可する
                    Form1.用紙.AllowDrop = True

                    data = CStr(r)
                    NowStatus = "ND"

                    .DoDragDrop(data, DragDropEffects.Copy)
                End If
            End With

        Else
            Grid_CellMouseClick(e)

        End If

    End Sub
    ''' <summary>
    ''' Handles presses that are not Alt drags. A right press on a data row header sets ClickRow and
    ''' shows 行編集 with items by state: delete and move when rows are captured and no move is
    ''' pending, blank-row insert when nothing is captured, insert above or below when a move is
    ''' pending. Any press in column 1 gives up a pending move.
    ''' </summary>
    Private Sub Grid_CellMouseClick(ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        On Error Resume Next
        Dim TitleSelect, RowSelect As Boolean
        Dim c, r As Short
        Dim p As System.Drawing.Point
        TitleSelect = False : RowSelect = False

        With NameGrid
            r = e.RowIndex : c = e.ColumnIndex
            If r = -1 Then TitleSelect = True
            If r > .RowCount - 1 Then RowSelect = True
            p = System.Windows.Forms.Cursor.Position

            If RowSelect = False And TitleSelect = False Then
                If Nz(.Rows(r).Cells(0).Value, "") = "" Then .Rows(r).Cells(0).Value = r

            End If


            ClickRow = 0

            Select Case c
                Case -1

                    If r >= 1 AndAlso r < .RowCount - 1 Then
                        Select Case e.Button
                            Case System.Windows.Forms.MouseButtons.Right
                                ClickRow = r
                                Dim f As Object
                                f = IIf(Selsw = True AndAlso MoveRow = 0, True, False)
                                行の削除.Visible = f
                                bar1.Visible = f
                                行の移動.Visible = f
                                bar2.Visible = f
                                f = IIf(Selsw = False, True, False)
                                行の上に空白行挿入.Visible = f
                                f = IIf(Selsw = True AndAlso MoveRow <> 0, True, False)
                                この行の下に挿入.Visible = f
                                この行の上に挿入.Visible = f
                                bar3.Visible = f
                                Application.DoEvents()
                                行編集.Show(p)

                        End Select
                    End If
                Case 1
                    MoveRow = 0
                    If TitleSelect = False Then
                        If e.Button = System.Windows.Forms.MouseButtons.Left Then
                            ' When LD(3) is 1, left clicks on No cells fill Form3's fields in the
                            ' order SrtID(0), EndID(0), SrtID(1) and so on, each click filling the
                            ' first empty one, so two clicks give one start and end.
                            If LD(3) = 1 Then
                                For i = 0 To 2
                                    If IsDBNull(Form3.SrtID(i).Text) = True Or Form3.SrtID(i).Text = "" Then
                                        Form3.SrtID(i).Text = .Rows(r).Cells(c).Value
                                        Exit For
                                    ElseIf IsDBNull(Form3.EndID(i).Text) = True Or Form3.EndID(i).Text = "" Then
                                        Form3.EndID(i).Text = .Rows(r).Cells(c).Value
                                        Exit For
                                    End If
                                Next
                            ElseIf LD(25) = 1 Then
                                If IsNumeric(.Rows(r).Cells(4).Value) Then
                                    MsgBox("既にこのセルにはシードが入力されています")
                                End If
                            End If
                        End If
                    End If

                Case Else

            End Select
        End With


    End Sub

    ''' <summary>
    ''' A left click on a column header toggles its selection colour and appends the column to
    ''' KeyCol or removes it: clicking column 3 and then column 2 gives (3, 2). A right click on a
    ''' header opens 見出し, its key commands enabled only for a selected column. The top-left corner
    ''' clears the selection, and a left click on a data row header captures SelectedRows into
    ''' SelRows.
    ''' </summary>
    Private Sub NameGrid_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles NameGrid.CellMouseUp
        On Error Resume Next
        Dim r, c As Integer

        r = e.RowIndex : c = e.ColumnIndex

        ' Mono's grid starts no edit on a click on the new row once the focus has left the grid.
        If r = NameGrid.RowCount - 1 And c >= 0 And Not NameGrid.IsCurrentCellInEditMode Then NameGrid.BeginEdit(False)

        If r = -1 AndAlso c = -1 Then
            NameGrid.ClearSelection()
            Exit Sub
        End If

        Dim p As System.Drawing.Point

        p = System.Windows.Forms.Cursor.Position

        With NameGrid
            If r = -1 Then
                Select Case e.Button
                    Case System.Windows.Forms.MouseButtons.Left
                        .EnableHeadersVisualStyles = False
                        If .Columns(c).HeaderCell.Style.BackColor = sColor Then
                            .Columns(c).HeaderCell.Style.BackColor = nColor
                            見出し圧縮(c)

                        Else
                            .Columns(c).HeaderCell.Style.BackColor = sColor
                            keyc = keyc + 1
                            ReDim Preserve KeyCol(keyc)
                            KeyCol(keyc) = c
                        End If

                    Case System.Windows.Forms.MouseButtons.Right

                        ' The header menu appears only when at least one data row exists.
                        If .RowCount > 2 And c <> -1 Then
                            昇順ソート.Enabled = IIf(.Columns(c).HeaderCell.Style.BackColor = sColor, True, False)
                            降順ソート.Enabled = IIf(.Columns(c).HeaderCell.Style.BackColor = sColor, True, False)
                            特定文字削除.Enabled = IIf(.Columns(c).HeaderCell.Style.BackColor = sColor, True, False)
                            文字の置換え.Enabled = IIf(.Columns(c).HeaderCell.Style.BackColor = sColor, True, False)

                            No振直し.Enabled = IIf(c = 1, True, False)
                            列削除.Enabled = IIf(.Columns(c).HeaderCell.Style.BackColor = sColor, True, False)
                            見出し.Show(p)
                        End If

                    Case Else

                End Select
                Exit Sub

            ElseIf c = -1 Then

                If r >= 1 AndAlso r < .RowCount - 1 Then
                    Select Case e.Button
                        Case System.Windows.Forms.MouseButtons.Left

                            Selsw = False
                            SelRows = Nothing
                            ' Sorting by index lets removal and InsertRange keep the rows' order.
                            SelRows = .SelectedRows.OfType(Of DataGridViewRow).OrderBy(Function(d) d.Index).ToArray

                            If SelRows IsNot Nothing AndAlso SelRows.Length >= 1 Then
                                Selsw = True
                            End If

                            ' Tip 6 shows for one captured row and is replaced by tip 7 when
                            ' several are captured.
                            StatusBar_Set(6)
                            If SelRows IsNot Nothing AndAlso SelRows.Length >= 1 Then
                                If SelRows.Length > 1 Then
                                    StatusBar_Set(7)
                                End If
                            End If

                    End Select
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Mono's grid raises CellMouseDown and CellMouseUp for no click on a header (Windows raises
    ''' them with row or column -1), so its MouseDown and MouseUp hand header clicks on to them.
    ''' </summary>
    Private Sub NameGrid_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles NameGrid.MouseDown
        On Error Resume Next
        Dim h As DataGridViewCellMouseEventArgs = 見出しクリック(e)
        If Not h Is Nothing Then NameGrid_CellMouseDown(sender, h)
    End Sub

    Private Sub NameGrid_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles NameGrid.MouseUp
        On Error Resume Next
        Dim h As DataGridViewCellMouseEventArgs = 見出しクリック(e)
        If Not h Is Nothing Then NameGrid_CellMouseUp(sender, h)
    End Sub

    ''' <summary>
    ''' Returns Nothing unless the point hits a column, row or top-left header; HitTest gives -1 for
    ''' the index that does not apply, as the cell events do on Windows.
    ''' </summary>
    Private Function 見出しクリック(ByVal e As MouseEventArgs) As DataGridViewCellMouseEventArgs
        Dim ht As DataGridView.HitTestInfo = NameGrid.HitTest(e.X, e.Y)
        Select Case ht.Type
            Case DataGridViewHitTestType.ColumnHeader, DataGridViewHitTestType.RowHeader, DataGridViewHitTestType.TopLeftHeader
                見出しクリック = New DataGridViewCellMouseEventArgs(ht.ColumnIndex, ht.RowIndex, e.X, e.Y, e)
        End Select
    End Function

    ''' <summary>
    ''' Accepts only string data, which is what CellMouseDown offers.
    ''' </summary>
    Private Sub NameGrid_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles NameGrid.DragEnter
        On Error Resume Next

        '文字列っぽいものがドラッグされてきたときは
        If e.Data.GetDataPresent(GetType(String)) Then
            'ドロップを受け入れる
            e.Effect = DragDropEffects.Copy
        Else
            'それ以外はドロップを受け入れない
            e.Effect = DragDropEffects.None
        End If

    End Sub
    Private Sub NameGrid_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles NameGrid.DragOver
        On Error Resume Next

        '文字列っぽいものがドラッグされてきたときは
        If e.Data.GetDataPresent(GetType(String)) Then
            'ドロップを受け入れる
            e.Effect = DragDropEffects.Copy
        Else
            'それ以外はドロップを受け入れない
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub NameGrid_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles NameGrid.CellValueChanged
        On Error Resume Next
        If dtMouseClick Then
            GridSave("文字修正")

            ' Clearing the flag after the first change limits one click to at most one "文字修正"
            ' step.
            dtMouseClick = False
        End If
    End Sub

    Private Sub Form7_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next

        ' Saves the list for Tmp_GridRecover on the next open, and into the current undo snapshot
        ' so that the main window's undo and redo keep it.
        Tmp_GridSave()
        OutStream = New FileStream(TmpUndo(tmpix(tmpNo)), FileMode.Create)
        FileSave(0, True)
        OutStream.Close()
        UnActive()
        ' Widths of columns 1 to 6 are read from row 0's cells into F7CellWid.
        For i = 1 To 6
            F7CellWid(i) = NameGrid.Rows(0).Cells(i).Size.Width
        Next
        F7_LEFT = Me.Left
        F7_WIDTH = Me.Width
        F7_TOP = Me.Top
        F7_HEIGHT = Me.Height
        ' With Sv.Navi 1 and a name in box 1 of entry ix, the main form shows the Alt drag hint.
        If Sv.Navi = 1 And wk(ix).cnt > 0 Then
            If Txt1(tx(2, 1, ix)).Text <> "" Then
                Form1.座標.Text = "名前欄の内容を入れ替える時は「ALTｷｰ」を押しながらﾄﾞﾗｯｸﾞ&ﾄﾞﾛｯﾌﾟ"
            End If
        End If
        FormClose処理(Me, False)
        Form1.Show()
    End Sub

End Class
