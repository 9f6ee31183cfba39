''' <summary>
''' Lets the user assign seed numbers to players. On load, player rows are copied from
''' Form7.NameGrid into GridView1. The user moves rows into GridView2, the ordered seed list, either
''' one at a time by double-click or in bulk from seed numbers typed into GridView1's seed column.
''' CmdSheedUpdt then writes each seed back to NameGrid and saves. In both grids row 0 is a hidden
''' placeholder, so data starts at row 1 and RowCount - 1 is the record count. Column 0 carries the
''' NameGrid row index, which links rows back to NameGrid. Form7 stays disabled while this form is
''' open.
''' </summary>
Friend Class FormO

    ''' <summary>
    ''' Lowest numeric seed found by Sheed_Check. When the check passes, CmdSheedSet_Click uses it
    ''' as the first GridView2 row to create.
    ''' </summary>
    Private MinP As Short

    ''' <summary>
    ''' GridView2 row where a left-button press started a drag.
    ''' </summary>
    Private SrtrowP As Short

    Private pkind As Short

    ''' <summary>
    ''' Highest numeric seed found by Sheed_Check, and the last GridView2 row that CmdSheedSet_Click
    ''' creates.
    ''' </summary>
    Private MaxP As Short

    ''' <summary>
    ''' Index of the seed column, set to 4 on load. The same index is used in GridView1 and in
    ''' Form7.NameGrid.
    ''' </summary>
    Private Sdcol As Short

    ''' <summary>
    ''' Sort direction per GridView1 column: 1 sorts ascending, any other value descending. Index 0
    ''' is the ID column, which the move-back paths set to 1 to restore NameGrid order.
    ''' </summary>
    Private SortF(6) As Short

    Private Sub FormO_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error Resume Next
        ' The form is placed just right of Form7 when Form7 is open; otherwise it keeps its
        ' default position.
        If IsOpen("Form7") = True Then
            If Form7.Top + Form7.Height > System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height Then
                Me.Top = 0
            Else
                Me.Top = Form7.Top
            End If
            ' Keeps the form on screen. For example, with a 1920 screen width, Form7 at Left 1000
            ' and Width 600, and this form 400 wide: 2000 > 1920, so Left becomes 1520.
            If Form7.Left + Form7.Width + Me.Width > System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width Then
                Me.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Me.Width
            Else
                Me.Left = Form7.Left + Form7.Width
            End If
            If Form7.Left + Form7.Width + Me.Width > System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width Then
                Me.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Me.Width
            Else
                Me.Left = Form7.Left + Form7.Width
            End If
        End If
        Call Form_Resize()

        ' Both button images are rescaled to 22x22.
        Me.CmdSheedSet.Image = New System.Drawing.Bitmap(Me.CmdSheedSet.Image, 22, 22)
        Me.CmdBack.Image = New System.Drawing.Bitmap(Me.CmdBack.Image, 22, 22)

        Sdcol = 4
        Dim i As Short
        ' Columns 1 to 6 start at 2, so the first header click flips them to 1 and sorts
        ' ascending.
        For i = 1 To 6
            SortF(i) = 2
        Next

        Dim j As Short

        '表示クリア
        With GridView1
            ' GridView1 layout: 0 is the hidden ID, 1 No, 2 name, 3 affiliation, 4 seed (Sdcol), 5
            ' other, 6 hidden.
            .ColumnCount = 7
            .RowCount = 1
            .EnableHeadersVisualStyles = False
            .DefaultCellStyle.Font = New System.Drawing.Font("メイリオ", 9)
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            .ColumnHeadersHeight = 22
            .ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("メイリオ", 9)
            .ColumnHeadersDefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .RowTemplate.Height = 18

            .Columns(0).Visible = False '//IDカラム非表示
            .Columns(1).Width = 30
            .Columns(2).Width = 70
            .Columns(3).Width = 60
            .Columns(4).Width = 40
            .Columns(5).Width = 50
            .Columns(6).Visible = False '//IDカラム非表示

            .Columns(1).HeaderText = "No"
            .Columns(2).HeaderText = "選手名"
            .Columns(3).HeaderText = "所属"
            .Columns(4).HeaderText = "ｼｰﾄﾞ"
            .Columns(5).HeaderText = "その他"

            ' Row 0 is hidden, so copied players occupy rows 1 and up, matching NameGrid's row
            ' indexes.
            .Rows(0).Visible = False
            .Columns(1).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .Columns(4).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            ''２行目以降
            For i = 1 To Form7.NameGrid.RowCount - 2
                '行追加:ヘッダー分考慮
                .RowCount = .RowCount + 1
                '1:ID&ﾌｫｰﾑ7のNO且つ見た目No
                .Rows(i).Cells(0).Value = i
                ' Cells 1 to 6 are copied from NameGrid row i. The outer loop stops at
                ' NameGrid.RowCount - 2, so NameGrid's last row is never copied.
                For j = 1 To 6
                    .Rows(i).Cells(j).Value = Form7.NameGrid.Rows(i).Cells(j).Value
                Next
            Next
        End With

        '表示クリア
        With GridView2
            ' GridView2 uses a different order: 1 seed, 2 No, 3 name, 4 affiliation, 5 and 6 other
            ' data. Every move between the grids remaps cells to match.
            .ColumnCount = 7
            .RowCount = 1
            .EnableHeadersVisualStyles = False
            .DefaultCellStyle.Font = New System.Drawing.Font("メイリオ", 9)
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            .ColumnHeadersHeight = 22
            .ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("メイリオ", 9)
            .ColumnHeadersDefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .Columns(0).Visible = False '//IDカラム非表示
            .RowTemplate.Height = 18

            .Columns(0).Visible = False '//IDカラム非表示
            .Columns(1).Width = 40
            .Columns(2).Width = 30
            .Columns(3).Width = 70
            .Columns(4).Width = 60
            .Columns(5).Width = 50
            .Columns(6).Visible = False '//IDカラム非表示

            .Columns(1).HeaderText = "ｼｰﾄﾞ"
            .Columns(2).HeaderText = "No"
            .Columns(3).HeaderText = "選手名"
            .Columns(4).HeaderText = "所属"
            .Columns(5).HeaderText = "その他"

            .Rows(0).Visible = False
            .Columns(1).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .Columns(2).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        End With

        Me.StatusLabel.Text = "レコード数:" & CStr(GridView1.RowCount - 1)
        Call UpdtComdEnabled()
        ' Stays disabled until FormO_FormClosed re-enables it.
        Form7.Enabled = False

    End Sub

    Private Sub FormO_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        On Error Resume Next
        Call Form_Resize()

    End Sub

    Private Sub Form_Resize()

        Dim wdt As Integer

        ' Splits the width between the two grids, leaving a 44-pixel gap for the buttons plus 36
        ' of margins. For example, Width 800 gives (800 - 80) / 2 = 360 per grid.
        wdt = CInt((Me.Width - 44 - 36) / 2)

        Me.GridView1.Width = wdt
        Me.GridView1.Height = Me.Height - 120

        Me.GridView2.Left = Me.GridView1.Left + Me.GridView1.Width + 44

        Me.GridView2.Width = wdt
        Me.GridView2.Height = Me.Height - 120

        ' Both buttons sit in the gap between the grids, stacked 5 pixels apart.
        Me.CmdSheedSet.Left = Me.GridView1.Left + Me.GridView1.Width + 5
        Me.CmdSheedSet.Top = Me.GridView1.Top + 10

        Me.CmdBack.Left = Me.CmdSheedSet.Left
        Me.CmdBack.Top = Me.CmdSheedSet.Top + Me.CmdSheedSet.Height + 5

    End Sub

    Private Sub CmdBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdBack.Click

        On Error Resume Next

        Me.Enabled = False

        Dim i, j As Short
        ' The loop runs once per seeded row and always takes row 1 before removing it, so
        ' GridView2 drains in seed order.
        For i = 1 To GridView2.RowCount - 1
            GridView1.RowCount = GridView1.RowCount + 1
            j = GridView1.RowCount - 1
            GridView1.Rows(j).Cells(0).Value = GridView2.Rows(1).Cells(0).Value 'ID
            GridView1.Rows(j).Cells(1).Value = GridView2.Rows(1).Cells(2).Value 'No
            GridView1.Rows(j).Cells(2).Value = GridView2.Rows(1).Cells(3).Value '選手名
            GridView1.Rows(j).Cells(3).Value = GridView2.Rows(1).Cells(4).Value '所属
            ' The seed moves back into GridView1's seed column, so it reappears there.
            GridView1.Rows(j).Cells(4).Value = GridView2.Rows(1).Cells(1).Value 'ｼｰﾄﾞ
            GridView1.Rows(j).Cells(5).Value = GridView2.Rows(1).Cells(5).Value 'その他
            GridView2.Rows.RemoveAt(1)
        Next i

        i = 0
        ' Forces an ascending sort on the ID column, which puts GridView1 back into NameGrid row
        ' order.
        SortF(i) = 1        '//降順ならば1:昇順
        Call Grid_Sort(0)

        Me.StatusLabel.Text = "ﾚｺｰﾄﾞ数:" & CStr(GridView1.RowCount - 1)
        Call UpdtComdEnabled()
        Me.Enabled = True

    End Sub
    ''' <summary>
    ''' Rewrites the seed column as 1..n from row position. For example, after row 2 of three is
    ''' removed, the former row 3 becomes seed 2.
    ''' </summary>
    Private Sub Renum_ID()
        On Error Resume Next

        Dim i As Short
        For i = 1 To GridView2.RowCount - 1
            'ｼｰﾄﾞ
            GridView2.Rows(i).Cells(1).Value = i
        Next


    End Sub

    Private Sub CmdSheedSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSheedSet.Click

        On Error Resume Next

        ' Sheed_Check also sets MinP and MaxP, which are used below.
        If Not Sheed_Check() Then Exit Sub

        Me.Enabled = False

        Dim i, j, k As Short

        '行数確保
        For k = MinP To MaxP
            ' MinP is 1 or equals GridView2.RowCount, so each new row lands at index k and takes
            ' seed k. For example, with three seeded rows (RowCount 4) and seeds 4 to 6, rows 4, 5
            ' and 6 are created.
            GridView2.RowCount = GridView2.RowCount + 1
            GridView2.Rows(k).Cells(1).Value = GridView2.RowCount - 1
        Next

        '移送
        j = 0
        ' The For bound is fixed at the start. j steps back after each removal so the row that
        ' shifts up into j is examined next.
        For i = 1 To GridView1.RowCount - 1
            j = j + 1
            If IsNumeric(GridView1.Rows(j).Cells(Sdcol).Value) Then
                ' The seed value is the target row index in GridView2.
                k = CShort(GridView1.Rows(j).Cells(Sdcol).Value)
                GridView2.Rows(k).Cells(0).Value = GridView1.Rows(j).Cells(0).Value 'ID
                GridView2.Rows(k).Cells(2).Value = GridView1.Rows(j).Cells(1).Value 'No
                GridView2.Rows(k).Cells(3).Value = GridView1.Rows(j).Cells(2).Value '選手名
                GridView2.Rows(k).Cells(4).Value = GridView1.Rows(j).Cells(3).Value '所属
                ' GridView1 cell 4 goes to GridView2 cell 6 and cell 5 to cell 5.
                ' GridView2_CellMouseDoubleClick maps them back the same way.
                GridView2.Rows(k).Cells(6).Value = GridView1.Rows(j).Cells(4).Value 'その他
                GridView2.Rows(k).Cells(5).Value = GridView1.Rows(j).Cells(5).Value '団体名
                GridView1.Rows.RemoveAt(j)
                j = j - 1
            End If
        Next

        Me.StatusLabel.Text = "ﾚｺｰﾄﾞ数:" & CStr(GridView1.RowCount - 1)

        ' Seeds in column 1 are renumbered from row position after the bulk move.
        Call Renum_ID()

        Call UpdtComdEnabled()

        Me.Enabled = True

    End Sub

    Private Function Sheed_Check() As Boolean

        Dim SeedJdg() As Short

        Sheed_Check = True

        ' Both bounds are reset so an earlier check leaves no values behind.
        MaxP = 0
        MinP = 32767

        Dim i, k As Short

        '重複チェック
        With GridView1
            ' A count per possible seed value, indexed directly by the seed.
            ReDim SeedJdg(Short.MaxValue)
            For i = 1 To .RowCount - 1
                If IsNumeric(.Rows(i).Cells(Sdcol).Value) Then
                    k = CShort(.Rows(i).Cells(Sdcol).Value)
                    ' Each numeric seed cell adds 1 to its slot and widens the MinP to MaxP range.
                    SeedJdg(k) = CShort(SeedJdg(k) + 1)
                    If k > MaxP Then MaxP = k
                    If k < MinP Then MinP = k
                End If
            Next
        End With

        '先頭・末尾チェック
        If MinP <> 1 Or GridView2.RowCount > 1 Then
            ' Seeds must start at 1 when GridView2 is empty, or else continue right after those
            ' already in GridView2. With hidden row 0 plus three seeds, RowCount is 4, so a new run
            ' must start at 4. With no numeric seed at all, MinP stays 32767 and the check fails
            ' here.
            If MinP <> GridView2.RowCount Then
                Sheed_Check = False
                MsgBox("シート番号が連続していません")
                Exit Function
            End If
        End If

        '連続性チェック
        For i = MinP To MaxP
            ' Every seed from MinP to MaxP must appear exactly once. Seeds 1, 2, 2 fail because
            ' slot 2 holds 2; seeds 1, 3 fail because slot 2 holds 0.
            If SeedJdg(i) <> 1 Then
                Sheed_Check = False
                MsgBox("シート番号が連続していません")
                Exit Function
            End If
        Next

    End Function

    Private Sub UpdtComdEnabled()

        On Error Resume Next

        ' The update button is enabled only when GridView2 holds at least one seeded row.
        CmdSheedUpdt.Enabled = CBool(IIf(GridView2.RowCount - 1 >= 1, True, False))

    End Sub

    Private Sub CmdSheedUpdt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSheedUpdt.Click

        On Error Resume Next

        Dim i As Short
        Dim k As Short
        With GridView2
            ' Only rows in GridView2 are written. Players left in GridView1 keep their existing
            ' NameGrid seed value.
            For i = 1 To .RowCount - 1
                If IsNumeric(.Rows(i).Cells(0).Value) Then
                    k = CShort(.Rows(i).Cells(0).Value)
                    ' Column 0 holds the NameGrid row index, so row k of NameGrid receives this
                    ' row's seed.
                    Form7.NameGrid.Rows(k).Cells(Sdcol).Value = .Rows(i).Cells(1).Value
                End If

            Next
        End With

        '//一時保存
        Call TmpSave("シード更新", True)

        ' Closing runs FormO_FormClosed, which re-enables Form7, and then Form1 is shown.
        Me.Close()
        Form1.Show()

    End Sub

    '--------------------------------------------------------------------------------
    '// 画面上ｿｰﾄ
    '--------------------------------------------------------------------------------
    Private Sub Grid_Sort(ByVal col As Short)

        On Error Resume Next

        ' The column is stored as the only sort key, at index keyc = 1 of Module1.KeyCol, before
        ' CustomComparer is built.
        Erase Module1.KeyCol
        keyc = 1
        ReDim Module1.KeyCol(keyc)
        Module1.KeyCol(keyc) = col

        With GridView1
            ' A flag of 1 gives ascending order; anything else gives descending.
            If SortF(col) = 1 Then
                .Sort(New CustomComparer(System.Windows.Forms.SortOrder.Ascending))
            Else
                .Sort(New CustomComparer(System.Windows.Forms.SortOrder.Descending))
            End If
        End With

    End Sub


    Private Sub FormO_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        On Error Resume Next
        ' Re-enables Form7, which FormO_Load disabled.
        Form7.Enabled = True

    End Sub

    ' Mono's grid raises no CellMouseUp for a header click; ColumnHeaderMouseClick comes on both.
    Private Sub GridView1_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GridView1.ColumnHeaderMouseClick

        On Error Resume Next

        Dim RowIndex As Object = e.RowIndex
        Dim ColIndex As Object = e.ColumnIndex

        ' Only header clicks, reported with RowIndex -1, trigger a sort.
        If RowIndex = -1 Then
            ' Toggles 1 and 2. For example, a first click turns 2 into 1 and sorts ascending.
            SortF(ColIndex) = CShort(IIf(SortF(ColIndex) = 1, 2, 1)) '//数値逆転:昇順⇒降順
            Call Grid_Sort(ColIndex)
        End If
    End Sub
    Private Sub GridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GridView1.CellMouseDoubleClick
        On Error Resume Next

        Dim i, j As Short
        ' Clicks on the hidden row 0 or past the last row are ignored.
        If e.RowIndex < 1 Then Exit Sub
        If e.RowIndex > GridView1.RowCount - 1 Then Exit Sub
        With GridView2
            .RowCount = .RowCount + 1
            j = e.RowIndex
            i = GridView2.RowCount - 1
            GridView2.Rows(i).Cells(0).Value = GridView1.Rows(j).Cells(0).Value 'ID(key)
            ' The new row's seed is its position. For example, with two seeded rows, RowCount
            ' becomes 4 and the new row 3 gets seed 3.
            GridView2.Rows(i).Cells(1).Value = GridView2.RowCount - 1 'ｼｰﾄﾞに行番号を(最大でRowMaxの数字)
            GridView2.Rows(i).Cells(2).Value = GridView1.Rows(j).Cells(1).Value 'No
            GridView2.Rows(i).Cells(3).Value = GridView1.Rows(j).Cells(2).Value '選手名
            GridView2.Rows(i).Cells(4).Value = GridView1.Rows(j).Cells(3).Value '所属
            GridView2.Rows(i).Cells(6).Value = GridView1.Rows(j).Cells(4).Value 'その他
            GridView2.Rows(i).Cells(5).Value = GridView1.Rows(j).Cells(5).Value '団体名
            ' Removing the row moves the player out of GridView1, so each player sits in exactly
            ' one grid.
            GridView1.Rows.RemoveAt(j)
            Me.StatusLabel.Text = "レコード数:" & CStr(GridView1.RowCount - 1)
            Call UpdtComdEnabled()
        End With
    End Sub

    Private Sub GridView2_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GridView2.CellMouseDoubleClick

        On Error Resume Next

        ' Double-clicks on the hidden row 0 or beyond the last row are ignored.
        If Not e.RowIndex >= 1 Then Exit Sub
        If e.RowIndex > GridView2.RowCount - 1 Then Exit Sub
        Dim i, j As Short
        With GridView1
            .RowCount = .RowCount + 1
            i = GridView1.RowCount - 1
            j = e.RowIndex
            GridView1.Rows(i).Cells(0).Value = GridView2.Rows(j).Cells(0).Value 'ID
            GridView1.Rows(i).Cells(1).Value = GridView2.Rows(j).Cells(2).Value 'No
            GridView1.Rows(i).Cells(2).Value = GridView2.Rows(j).Cells(3).Value '選手名-
            GridView1.Rows(i).Cells(3).Value = GridView2.Rows(j).Cells(4).Value '所属-
            GridView1.Rows(i).Cells(5).Value = GridView2.Rows(j).Cells(5).Value 'その他
            ' GridView2 cell 6 goes back into GridView1's seed column 4, reversing the forward
            ' mapping.
            GridView1.Rows(i).Cells(4).Value = GridView2.Rows(j).Cells(6).Value '団体選手名
            GridView2.Rows.RemoveAt(j)
            ' Seeds after the removed row shift down by one to stay contiguous.
            Call Renum_ID()

            i = 0
            SortF(i) = 1        '//降順ならば1:昇順
            ' Re-sorts GridView1 ascending by ID so the returned player falls back into NameGrid
            ' order.
            Call Grid_Sort(0)

            Me.StatusLabel.Text = "レコード数:" & CStr(GridView1.RowCount - 1)
            Call UpdtComdEnabled()

        End With

    End Sub

    Private Sub RemoveGrid(ByRef FGrid As DataGridView, ByRef Row As Short)

        On Error Resume Next
        Select Case Row
            ' Row 0 is the hidden placeholder and is never removed.
            Case 0
                Exit Sub
            Case 1
                ' With only one data row, RowCount is cut back to 1, leaving just the hidden row.
                If FGrid.RowCount = 2 Then
                    FGrid.RowCount = 1
                Else
                    FGrid.Columns.RemoveAt(Row)
                End If
            Case Else
                FGrid.Columns.RemoveAt(Row)
        End Select

    End Sub


    Private Sub GridView2_DragDrop(ByRef Source As Control, ByRef x As Single, ByRef y As Single)

        Dim TmpC(6) As String

        On Error Resume Next

        ' Drops on the hidden row 0 or past the last row are ignored.
        If (GridView2.CurrentCell.RowIndex <= 0 Or GridView2.CurrentCell.RowIndex > GridView2.RowCount - 1) Then Exit Sub

        Dim i, pkind, j As Short

        i = CShort(SrtrowP)
        j = CShort(GridView2.CurrentCell.RowIndex)

        With GridView2

            ' Swaps columns 2 onward between the drag-start row and the drop row. Column 1 stays
            ' put, so the seed numbers keep their positions.
            For pkind = 2 To .Columns.Count - 1
                TmpC(pkind) = CStr(.Rows(i).Cells(pkind).Value)
                .Rows(i).Cells(pkind).Value = .Rows(j).Cells(pkind).Value
                .Rows(j).Cells(pkind).Value = TmpC(pkind)
            Next

        End With

    End Sub
    Private Sub GridView2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridView2.MouseDown

        On Error Resume Next

        ' Presses on the hidden row 0 or beyond the last row start no drag.
        If (GridView2.CurrentCell.RowIndex <= 0 Or GridView2.CurrentCell.RowIndex > GridView2.RowCount - 1) Then Exit Sub

        Select Case e.Button
            Case MouseButtons.Left
                ' The start row is recorded for the drop handler before the drag begins.
                SrtrowP = CShort(GridView2.CurrentCell.RowIndex)
                Call GridView2.DoDragDrop(GridView2.Text, DragDropEffects.Copy Or DragDropEffects.Move)
            Case Else
        End Select

    End Sub

    Private Sub Option_Click(ByRef Index As Short)
    End Sub

End Class
