' Edits how many rows each group gets, or in mixed-block mode each group, pair and side, and then
' rebuilds the working entry list. Load copies the page and event range from Form2 and fills a
' grid from wblk. The cell handlers highlight the editable cell and tab past hidden or read-only
' ones. OK checks the counts against wtmp.cnt and, if any count changed, writes them back to wblk
' and regenerates wEt row by row.
Option Strict Off
Option Explicit On

Friend Class FormJ
    Dim sp As Short '開始ページ
    Dim ep As Short '終了ページ
    Dim ee As Short '対象種目No
    '''''''''''''''''''''''''''''' 実行処理 ''''''''''''''''''''''''''''''
    Private Sub FormJ_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        On Error Resume Next
        sp = Form2.sp
        ep = Form2.ep
        ee = Form2.ee
        Dim gcols As Object
        gcols = &HE0E0E0

        Dim dg As DataGridView = DataGrid1
        Dim wp As Short, i As Short, wc As Short, ws As Short, gcnt As Short, j As Short, gyocnt As Double, w As Short
        Dim rw As Short
        With dg
            .Rows.Clear()
            .AllowUserToAddRows = False
            ' In mixed-block mode each group gets one row per pair up to wtmp.Paircnt and per side
            ' up to wtmp.Blockcnt, with side 1 shown as L and any other as R; with 2 groups, 2
            ' pairs and 2 sides that is 8 rows.
            If Form2.Optype(3).Checked = True Then 'ブロック混合のとき
                .Size = New Size(265, 200)
                Me.Width = (.Width + 20)
                Me.Height = (.Top + .Height + CmdOK.Height + 60)
                gcnt = 0
                For i = 1 To UBound(wblk) Step 1
                    gcnt = gcnt + 1
                    For j = 1 To wtmp.Paircnt Step 1
                        For w = 1 To wtmp.Blockcnt Step 1
                            .Rows.Add(i, j, IIf(w = 1, "L", "R"), wblk(i, j, w).gyo)
                        Next w
                    Next j
                Next i
            Else   'ブロック混合以外のとき
                ' Pair and side are hidden and filled with 1 and "", which CmdOK reads back as
                ' pair 1, side 1. Rows are numbered like wblk, from 1 for the group's first frame.
                .Columns(1).Visible = False
                .Columns(2).Visible = False
                .Size = New Size(140, 150)
                Me.Width = (.Width + 20)
                Me.Height = (.Top + .Height + CmdOK.Height + 60)
                gcnt = 0
                For i = 1 To UBound(wblk) Step 1
                    gcnt = gcnt + 1
                    .Rows.Add(i, 1, "", wblk(gcnt, 1, 1).gyo)
                Next i
            End If
        End With
        If Err.Number <> 0 Then Err.Clear()
    End Sub

    '-- カレントセルの背景色を変える
    Private Sub DataGrid1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid1.CellEnter
        On Error Resume Next
        Dim cur As Short
        With CType(sender, DataGridView)
            ' Hidden or read-only cells are skipped by sending Tab, so the cursor only rests on
            ' cells the user can edit.
            If .Item(e.ColumnIndex, e.RowIndex).Visible = False Or .Item(e.ColumnIndex, e.RowIndex).ReadOnly Then
                '-- カーソル移動
                SendKeys.Send("{Tab}")
            Else
                .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.LightYellow
            End If
        End With
    End Sub

    Private Sub DataGrid1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid1.CellLeave
        On Error Resume Next
        ' Header cells have a RowIndex of -1 and no style to reset.
        If e.RowIndex < 0 Then Exit Sub
        CType(sender, DataGridView).Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.Empty
    End Sub


    Private Sub CmdOK_Click(eventSender As Object, eventArgs As EventArgs) Handles CmdOK.Click
        On Error Resume Next
        Dim i As Short, ss As Short, ee As Short
        Dim w, rw, w叉 As Short, blk As Short
        Dim gyocnt As Short
        Dim wrk1() As etdt = Nothing

        gyocnt = 0
        With DataGrid1
            For rw = 0 To .RowCount - 1 Step 1
                ' Non-numeric cells are left out of the sum rather than rejected, while any
                ' numeric count below 2 stops the method before anything is written.
                If IsNumeric(.Rows(rw).Cells(3).Value) = True Then
                    If CShort(.Rows(rw).Cells(3).Value) < 2 Then
                        MsgBox("行数は2以上の数字を入力して下さい")
                        Exit Sub
                    End If
                    gyocnt = gyocnt + CShort(.Rows(rw).Cells(3).Value)
                End If
            Next rw
            ' The counts must add up to the entry count exactly: 3, 4 and 5 pass for 12 entries,
            ' while 3, 4 and 4 give 11 and are refused.
            If gyocnt <> wtmp.cnt Then
                MsgBox("行数を全て足した合計(" & gyocnt & " )がエントリー数(" & wtmp.cnt & ")と一致しません")
                Exit Sub
            End If
            Dim chg As Boolean = False
            For rw = 0 To .RowCount - 1 Step 1
                i = .Rows(rw).Cells(0).Value
                w = 1 : If IsNumeric(.Rows(rw).Cells(1).Value) = True Then w = CShort(.Rows(rw).Cells(1).Value)
                ' An empty side cell means side 1, "L" is 1 and any other text is 2, matching how
                ' Load filled the grid.
                w叉 = 1 : If .Rows(rw).Cells(2).Value <> "" Then w叉 = IIf(.Rows(rw).Cells(2).Value = "L", 1, 2)
                If wblk(i, w, w叉).gyo <> CDbl(.Rows(rw).Cells(3).Value) Then
                    chg = True
                    Exit For
                End If
            Next rw
            ' When every count still matches wblk, nothing is rebuilt and wEt keeps its current
            ' contents.
            If chg = True Then
                ' wEt is reset to a single element, and then each row's result from Sheed_Set is
                ' passed to moveEt in grid order.
                wEt = Nothing : ReDim wEt(0)
                For rw = 0 To .RowCount - 1 Step 1
                    i = .Rows(rw).Cells(0).Value
                    w = 1 : If IsNumeric(.Rows(rw).Cells(1).Value) = True Then w = CShort(.Rows(rw).Cells(1).Value)
                    w叉 = 1 : If .Rows(rw).Cells(2).Value <> "" Then w叉 = IIf(.Rows(rw).Cells(2).Value = "L", 1, 2)
                    wblk(i, w, w叉).gyo = CShort(.Rows(rw).Cells(3).Value)
                    ' The ss and ee passed here are the locals declared in this method, not the
                    ' fields set in Load, together with the row count and wtmp.
                    Sheed_Set(wblk(i, w, w叉).gyo, wrk1, ss, ee, wtmp)
                    moveEt(wEt, wrk1)
                Next rw
            End If
        End With
        Me.Close()
        If Err.Number <> 0 Then Err.Clear()
    End Sub

End Class
