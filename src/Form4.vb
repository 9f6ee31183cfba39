' Edits the detail rows of one match between two entries in a grid, then writes them back as one
' delimited text record. On load, the two entry numbers, Ft and r come from the selected row of
' Form8.GridView1 when F8CALL = 8, or otherwise from the active Txt9 entry. Stored rows are parsed
' from the matching Txt9 text; if there are none, the registered names fill the two name columns.
' Win marks and scores are edited in the grid, and rows can be copied, cut, inserted and deleted
' through the row-header menu. OK rebuilds the text into a found or newly appended Txt9 entry, may
' push win counts back to Form8, saves and closes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class Form4
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Set from F8row or from Txt9(act.id).Pc, and used with Ft and ix to find this match's Txt9
	''' entry and the Form8 row to update.
	''' </summary>
	Private r As Short
	Dim Ft As Short
	Dim NN1 As String
	Dim No1 As String
	Dim No2 As String
	Dim NN2 As String
	Dim row1 As Short
	Dim wcnt As Short
	''' <summary>
	''' Set True when a win mark is clicked.
	''' </summary>
	Dim Flg As Boolean
	''' <summary>
	''' 0 when nothing is pending, 1 after a copy and 2 after a cut; any nonzero value shows the
	''' insert items on the row-header menu.
	''' </summary>
	Dim CopyMove As Short
	
	Private Sub Form4_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		On Error Resume Next
		' ix = 0 leaves the grid unbuilt and the fields unset.
		If ix = 0 Then Exit Sub
		
		Dim i As Short
        Dim Txt4() As String ' Access TD
		Dim Txt3() As String ' 入力欄
		Dim p As Short
		Dim A As Short
		Dim B As Object
		Dim key As Short
		Dim r1 As Short
		Dim r2 As Short
		Dim rb As String
		Dim al() As String
		
		
		' Both branches fill the same four fields. The other branch reads them from fields 0, 1, 4
		' and 5 of the first stored record, which is where CmdOK_Click writes NN1, No1, NN2 and
		' No2.
		If F8CALL = 8 Then
			r = F8row
			NN1 = Form8.GridView1.Rows(r).Cells(1).Value
			NN2 = Form8.GridView1.Rows(r).Cells(11).Value
			Ft = Form8.NowFight
			No1 = Form8.GridView1.Rows(r).Cells(5).Value
			No2 = Form8.GridView1.Rows(r).Cells(12).Value
			Label1.Text = "No" & NN1 & "  ─ No" & NN2 & " "
		Else
			r = Txt9(act.id).Pc
			Ft = Txt9(act.id).Ft
			詳細文字分割(Txt9(act.id).Text, Txt3)
			NN1 = Txt3(0)
			No1 = Txt3(1)
			NN2 = Txt3(4)
			No2 = Txt3(5)
			Label1.Text = "No" & NN1 & "  ─ No" & NN2 & " "
		End If
		
		名前欄を表示.Checked = VB.IIf(Sv.SyosaiName = "0", False, True)
		付加文字欄を表示.Checked = VB.IIf(Sv.dantai = "0", False, True)
		試合結果も自動更新する.Checked = VB.IIf(Sv.KekkaAutoUpd = "0", True, False)
		
		タスクバー表示切替()
		GridView1.Refresh()
		With GridView1
			.ColumnCount = 8
			' Starts with one row, which the handlers treat as the trailing empty row; each 行の追加
			' call adds a row before data is written at index key, so the last row always stays
			' blank.
			.RowCount = 1
			
			.EnableHeadersVisualStyles = False
			.DefaultCellStyle.Font = New Font("メイリオ", 9)
			.RowHeadersVisible = True
			.ColumnHeadersVisible = True
			.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
			.ColumnHeadersHeight = 20
			.ColumnHeadersDefaultCellStyle.Font = New Font("メイリオ", 9)
			.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
			.RowTemplate.Height = 20
			
			.Columns(0).HeaderText = "付加"
			.Columns(1).HeaderText = "NO" & NN1
			.Columns(2).HeaderText = "勝"
			.Columns(3).HeaderText = "得点"
			.Columns(4).HeaderText = "-"
			.Columns(5).HeaderText = "得点"
			.Columns(6).HeaderText = "勝"
			.Columns(7).HeaderText = "NO" & NN2
			
			.Columns(0).Width = 60
			.Columns(1).Width = F4_N_Width  ' 名前
			.Columns(2).Width = 23
			.Columns(3).Width = 33
			.Columns(4).Width = 17
			.Columns(5).Width = 33
			.Columns(6).Width = 23
			.Columns(7).Width = F4_N_Width  ' 名前
			
			For i = 0 To 7
				.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
			Next 
			For i = 0 To 7
				.Columns(i).AutoSizeMode = VB.IIf(i = 1 Or i = 7, Nothing, System.Windows.Forms.AutoSizeMode.GrowAndShrink)
			Next 
			
			For i = 0 To 7
				.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
				' Only column 4, the fixed "-" separator, is read-only; CellEnter tabs past it.
				.Columns(i).ReadOnly = VB.IIf(i = 4, True, False)
			Next 
			
			' 選手名を取り出す
			Dim tno(wk(ix).cnt) As Short ' 選手番号によりTKのポインタを求める
			' tno maps an entry number to its Txt1 index, so a name can be found later by No1 or
			' No2; numbers with no registered Txt1 entry stay 0.
			For A = 1 To admin.Tcnt(1)
				If Txt1(A).Wx = ix And Txt1(A).regp <> 0 Then
					tno(Txt1(A).No) = A
				End If
			Next 
			
			' key is the last filled row index, so -1 after the loop means no stored rows exist.
			key = -1
			For A = 1 To admin.Tcnt(9)
				' 詳細取出し
				If Txt9(A).Wx = ix AndAlso Txt9(A).Ft = Ft AndAlso Txt9(A).Pc = r _
                    AndAlso Txt9(A).Visible = "0" AndAlso Txt9(A).Text <> "" Then
					' Each record ends in "#%", so the split leaves one empty trailing element,
					' which the loop bound skips.
					Txt4 = Split(Txt9(A).Text, "#%", -1, CompareMethod.Text)
					For B = LBound(Txt4) To (UBound(Txt4) - 1)
						key = key + 1
						行の追加()
                        Txt3 = Split(Txt4(B), "#$", -1, CompareMethod.Text)
                        ' Field 10 exists only when the records were saved with Sv.dantai = "1";
                        ' the other fields map back to the columns they were written from, with
                        ' left score in field 3 and right score in field 7.
                        If UBound(Txt3) >= 10 Then
                            .Rows(key).Cells(0).Value = Txt3.GetValue(10)
                        End If
                        .Rows(key).Cells(1).Value = Txt3(8)
                        .Rows(key).Cells(2).Value = Txt3(2)
						.Rows(key).Cells(3).Value = Txt3(3)
						.Rows(key).Cells(4).Value = "-"
						.Rows(key).Cells(5).Value = Txt3(7)
						.Rows(key).Cells(6).Value = Txt3(6)
						.Rows(key).Cells(7).Value = Txt3(9)
					Next 
				End If
			Next 
			' With no stored rows, each name is split on line feeds into one row per line, left
			' name in column 1 and right name in column 7.
			If key = -1 Then
				If tno(No1) Then ' 選手名を表示
					rb = reg(Txt1(tno(No1)).regp).Name
					If rb <> "" Then
						al = Split(rb, vbLf)
						For A = LBound(al) To UBound(al)
							key = key + 1
							
							行の追加()
							.Rows(key).Cells(1).Value = al(A)
						Next 
					End If
				End If
				
				' The right name reuses the rows the left name already added and adds a row only
				' when it has more lines. Example: 2 left lines give rows 0 and 1 (key = 1); with
				' 3 right lines, r2 = 2 > key adds one row and key becomes 2.
				r2 = -1
				If tno(No2) Then
					rb = reg(Txt1(tno(No2)).regp).Name
					If rb <> "" Then
						al = Split(rb, vbLf)
						For A = LBound(al) To UBound(al)
							r2 = r2 + 1
							If r2 > key Then
								行の追加()
								key = r2
							End If
							.Rows(r2).Cells(7).Value = al(A)
						Next 
					End If
				End If
			End If
			Erase tno
		End With
		
		' Runs after loading, so ReNumber overwrites column 0 of every data row, including the
		' values loaded from field 10.
		ResizeEtc()
		GridView1.Focus()
	End Sub
	
    ''' <summary>
    ''' Width goes to 520 when the extra column is shown, to 480 when only the name columns are
    ''' shown, and to 420 otherwise; column visibility follows the same two settings.
    ''' </summary>
    Public Sub ResizeEtc()
        On Error Resume Next

        With Me
            If Sv.dantai = "1" Then
                .Width = 520
            ElseIf Sv.SyosaiName = "1" Then
                .Width = 480
            Else
                .Width = 420
            End If
        End With

        With GridView1
            .Columns(0).Visible = VB.IIf(Sv.dantai = "1", True, False)
            .Columns(1).Visible = VB.IIf(Sv.SyosaiName = "1", True, False)
            .Columns(7).Visible = VB.IIf(Sv.SyosaiName = "1", True, False)
        End With
        ReNumber()
    End Sub

    Private Sub タスクバー表示切替()
        On Error Resume Next
        TextBox2.Text = "「勝」欄をクリックすると＊マークがつきます。ダブルクリックすると＊マークが消えます"
    End Sub

    ''' <summary>
    ''' Returns in cols the "#$" fields of the first non-empty "#%" record. For empty input cols
    ''' holds a single empty element, so only index 0 exists.
    ''' </summary>
    Private Sub 詳細文字分割(ByRef sStr As String, ByRef cols() As String)
        On Error Resume Next

        ReDim cols(0)
        If sStr <> "" Then
            Dim txt() As String = Split(sStr, "#%", -1, CompareMethod.Text)
            If txt Is Nothing Then Exit Sub
            ' Stops one short of the end because the trailing "#%" leaves an empty last element.
            For i As Short = LBound(txt) To UBound(txt) - 1
                If txt(i) <> "" Then
                    cols = VB.Split(txt(i), "#$", -1, CompareMethod.Text)
                    Exit For ' 始めの一つだけ
                End If
            Next
        End If
    End Sub

    Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        Dim cnt As Short = 0

        On Error Resume Next

        Dim A, B, C As Short
        Dim Datas As String
        Dim NN, KN As String

        Dim fp As Short
        fp = admin.Fontx(0)
        B = 0
        ' Takes the first entry that matches ix, Ft and r, skipping any whose Visible is "2". Its
        ' Fontp also goes into admin.Fontx(0); without a match fp keeps the value read from
        ' admin.Fontx(0).
        For A = 1 To admin.Tcnt(9) ' 最後はヘッダーの最後
            If Txt9(A).Visible = "2" Then Continue For
            If ix = Txt9(A).Wx And Ft = Txt9(A).Ft And r = Txt9(A).Pc Then
                fp = Txt9(A).Fontp
                admin.Fontx(0) = fp
                ' ここは変えられない
                B = A
                Exit For
            End If
        Next A

        ' With no match, a new entry is appended by raising the count and growing Txt9 while
        ' keeping the existing elements.
        If B = 0 Then
            admin.Tcnt(9) = admin.Tcnt(9) + 1
            B = admin.Tcnt(9)
            ReDim Preserve Txt9(B)
        End If
        Txt9(B).Fontp = fp
        Txt9(B).Ft = Ft ' TDにはFt
        Txt9(B).id = B
        Txt9(B).kind = "TD"
        Txt9(B).kinto = "3"
        Txt9(B).Page = NowPage
        Txt9(B).Pc = r
        Txt9(B).VH = "H" ' 使わない
        Txt9(B).Visible = "0"
        Txt9(B).Wx = ix

        ' The comma wrapping makes the InStr test match whole list items only. Example: LNo "12,3"
        ' becomes ",12,3,", which does not contain ",1," for No1 "1", but does contain ",3," for
        ' No1 "3".
        If Ft = wk(ix).Fight And wk(ix).Tnmtype = "3" Then
            ' 枠のある所ではソースNOを見つけること 
            For C = 1 To admin.lcnt(2)
                If Lin2(C).Wx = ix And Lin2(C).Visible = "0" Then
                    ' 関連線の終点
                    If InStr("," & Lin2(C).LNo & ",", "," & CStr(No1) & ",") > 0 Then
                        Txt9(B).SNo = Lin2(C).SNo
                        Exit For
                    End If
                End If
            Next
        End If

        Datas = ""
        With GridView1
            For A = 0 To .RowCount - 1
                ' Rows with columns 1, 2, 3, 5, 6 and 7 all empty are dropped; column 0 is not
                ' checked because ReNumber fills it.
                If .Rows(A).Cells(1).Value = "" And .Rows(A).Cells(2).Value = "" _
                    And .Rows(A).Cells(3).Value = "" And .Rows(A).Cells(5).Value = "" And .Rows(A).Cells(6).Value = "" _
                    And .Rows(A).Cells(7).Value = "" Then
                Else
                    cnt = cnt + 1
                    ' Record layout: NN1, No1, left mark, left score, NN2, No2, right mark, right
                    ' score, left name, right name, then the column 0 value (empty unless
                    ' Sv.dantai = "1"), followed by "#$#%". Form4_Load reads back the same
                    ' positions.
                    Datas = Datas & NN1 & "#$"
                    Datas = Datas & No1 & "#$"
                    Datas = Datas & .Rows(A).Cells(2).Value & "#$"
                    Datas = Datas & .Rows(A).Cells(3).Value & "#$"
                    Datas = Datas & NN2 & "#$"
                    Datas = Datas & No2 & "#$"
                    Datas = Datas & .Rows(A).Cells(6).Value & "#$"
                    Datas = Datas & .Rows(A).Cells(5).Value & "#$"
                    Datas = Datas & .Rows(A).Cells(1).Value & "#$"
                    Datas = Datas & .Rows(A).Cells(7).Value & "#$"
                    If Sv.dantai = "1" Then
                        Datas = Datas & .Rows(A).Cells(0).Value
                    End If
                    Datas = Datas & "#$#%"
                End If
            Next
        End With
        Txt9(B).Text = Datas
        Txt9(B).No = No1

        Call 詳細座標(Txt9(B), 1)
        ' KekkaAutoUpd "0" means automatic update is on, matching the inverted checkbox setting in
        ' Form4_Load.
        If Sv.KekkaAutoUpd = "0" Then 試合結果更新()
        Form1.Screen_Preview(0)
        Call TmpSave("結果詳細の更新", True)

        If Unt(0).Visible = True Then
            Call ActiveCtl(Txt9(B).Left_X, Txt9(B).Top, Txt9(B).Width, Txt9(B).Height, Unt(0))
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Counts win marks in non-blank rows and changes Form8 only when it opened this form and at
    ''' least one mark exists.
    ''' </summary>
    Private Sub 試合結果更新()
        ' 試合結果
        On Error Resume Next

        Dim A As Short
        Dim Y As Object
        Dim b1, b2 As Short

        With GridView1
            b1 = 0
            b2 = 0
            For A = 0 To .RowCount - 1
                If .Rows(A).Cells(1).Value = "" AndAlso .Rows(A).Cells(2).Value = "" _
                    AndAlso .Rows(A).Cells(3).Value = "" AndAlso .Rows(A).Cells(5).Value = "" AndAlso .Rows(A).Cells(6).Value = "" _
                    AndAlso .Rows(A).Cells(7).Value = "" Then
                    Continue For
                End If
                If .Rows(A).Cells(2).Value = "*" Then
                    b1 = b1 + 1
                End If
                If .Rows(A).Cells(6).Value = "*" Then
                    b2 = b2 + 1
                End If
            Next
        End With

        If b1 <> 0 Or b2 <> 0 Then ' どちらか一方でも判定し結果更新
            If F8CALL = 8 Then
                ' 二重登録の防止
                Form8.Status = 0

                ' A tie leaves Form8's marks as they are, but the counts are still written.
                ' Example: b1 = 3, b2 = 2 marks cell 3 and clears cell 9, then writes 3 and 2 into
                ' cells 4 and 8.
                If b1 > b2 Then  ' 2011/04/27
                    Form8.GridView1.Rows(r).Cells(3).Value = "*"
                    Form8.GridView1.Rows(r).Cells(9).Value = ""
                End If
                If b1 < b2 Then
                    Form8.GridView1.Rows(r).Cells(3).Value = ""
                    Form8.GridView1.Rows(r).Cells(9).Value = "*"
                End If
                Form8.GridView1.Rows(r).Cells(4).Value = b1
                Form8.GridView1.Rows(r).Cells(8).Value = b2
                Form8.updtF = True
                Form8.Status = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Updates only the first Txt5 entry that matches ix, Ft and No; the parameter Ft shadows the
    ''' field of the same name here.
    ''' </summary>
    Private Sub 得点更新(ByRef Ft As Short, ByRef No As String, ByRef p As Short, ByRef vic As String)
        On Error Resume Next

        Dim U As Short

        For U = 1 To admin.Tcnt(5)
            If ix = Txt5(U).Wx AndAlso Ft = Txt5(U).Ft AndAlso No = Txt5(U).No Then
                Txt5(U).Text = p
                Txt5(U).RL = vic
                Exit For
            End If
        Next
    End Sub

    Private Sub 行の追加()
        On Error Resume Next

        Dim A As Short
        With GridView1
            ' Column ReadOnly flags are reapplied after each growth so that column 4 stays
            ' read-only.
            .RowCount = .RowCount + 1
            For A = 0 To 7
                .Columns(A).ReadOnly = VB.IIf(A = 4, True, False)
            Next
        End With
    End Sub

    Private Sub GridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridView1.CellClick
        On Error Resume Next
        Dim i As Short
        Dim j As Short
        i = e.RowIndex
        j = e.ColumnIndex

        ' Ignores headers (negative index), the trailing blank row and a grid that has no data
        ' rows.
        If GridView1.RowCount <= 1 Or i < 0 Or i >= (GridView1.RowCount - 1) Then  ' 2014/01/23　データのない部分はクリックできない
            Exit Sub
        End If

        Dim b As Short
        With GridView1
            Select Case j
                Case 1, 3, 5, 7
                ' A mark on one side clears the other side, so a row never has both marks set.
                Case 2, 6
                    b = VB.IIf(j = 2, 6, 2)
                    .Rows(i).Cells(j).Value = "*"
                    .Rows(i).Cells(b).Value = ""
                    Flg = True
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Double-clicking also raises CellClick first, which sets the mark and clears the opposite
    ''' one; clearing the cell here leaves both sides unmarked. Dropping CurrentCell ends the
    ''' selection.
    ''' </summary>
    Private Sub GridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridView1.CellDoubleClick
        On Error Resume Next
        Dim i As Short
        Dim j As Short
        i = e.RowIndex
        j = e.ColumnIndex
        If GridView1.RowCount <= 1 Or i < 0 Or i >= (GridView1.RowCount - 1) Then  ' 2014/01/23　データのない部分はクリックできない
            Exit Sub
        End If

        With GridView1
            If j = 2 Or j = 6 Then
                .Rows(i).Cells(j).Value = ""
                .CurrentCell = Nothing
            End If
        End With
    End Sub

    Private Sub GridView1_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GridView1.CellMouseDown
        On Error Resume Next
        Dim i As Short
        Dim j As Short
        i = e.RowIndex
        j = e.ColumnIndex
        If GridView1.RowCount <= 1 Or i < 0 Or i >= (GridView1.RowCount - 1) Then  ' 2014/01/23　データのない部分はクリックできない
            Exit Sub
        End If

        With GridView1
            ' Only a right-click on a row header opens the row menu at the cursor.
            If j <> -1 Then Exit Sub
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                Dim p As Point
                p = Cursor.Position
                行の挿入.Visible = VB.IIf(CopyMove = 0, False, True)
                区切り2.Visible = VB.IIf(CopyMove = 0, False, True)
                行の削除.Enabled = True
                行のコピー.Enabled = True
                行の切取.Enabled = True
                行編集.Show(p)
            End If
        End With
    End Sub

    Private Sub OptAuto_Click(ByRef Index As Short)
        On Error Resume Next

        ' Stores the index as text, in the same "0"/"1" form that Sv.KekkaAutoUpd uses elsewhere.
        Sv.KekkaAutoUpd = CStr(Index)
    End Sub

    Private Sub この行の下に挿入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles この行の下に挿入.Click
        On Error Resume Next

        Dim j, A As Short
        Dim v As Object
        Dim gv As NewDataGrid
        gv = GridView1
        ' 挿入したい行と同じ行
        j = CShort(GridView1.CurrentCell.RowIndex + 1)
        gv.Rows.Insert(j, 1)


        ' 行追加だけの場合
        If j <= row1 Then row1 = row1 + 1

        For A = 0 To 7
            gv.Rows(j).Cells(A).Value = gv.Rows(row1).Cells(A).Value
        Next
        If CopyMove = 2 Then ' 切り取り
            gv.Rows.RemoveAt(row1)
        End If
        ' Clearing the mode hides the insert items until the next copy or cut.
        CopyMove = 0
        ReNumber()
    End Sub

    Public Sub この行の上に挿入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles この行の上に挿入.Click
        On Error Resume Next

        Dim j, A As Short
        Dim v As Object
        Dim gv As NewDataGrid
        gv = GridView1
        ' 挿入したい行と同じ行
        j = CShort(GridView1.CurrentCell.RowIndex)
        gv.Rows.Insert(j, 1)

        ' 行追加だけの場合
        If j <= row1 Then row1 = row1 + 1

        For A = 0 To 7
            gv.Rows(j).Cells(A).Value = gv.Rows(row1).Cells(A).Value
        Next A
        If CopyMove = 2 Then ' 切り取り

            gv.Rows.RemoveAt(row1)
        End If
        CopyMove = 0
        ReNumber()
    End Sub

    Public Sub 行のコピー_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 行のコピー.Click
        On Error Resume Next
        ' Only remembers the row index; cells are read when an insert runs, so edits made in
        ' between are carried over.
        row1 = CShort(GridView1.CurrentCell.RowIndex)
        CopyMove = 1
    End Sub


    Public Sub 行の切取_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 行の切取.Click
        On Error Resume Next

        row1 = CShort(GridView1.CurrentCell.RowIndex)
        CopyMove = 2
    End Sub

    Public Sub 行の削除_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 行の削除.Click
        On Error Resume Next

        Dim j As Short
        Dim gv As NewDataGrid
        gv = GridView1
        With GridView1
            ' Removes the row that has the current cell and renumbers the remaining rows.
            j = CShort(.CurrentCell.RowIndex)
            gv.Rows.RemoveAt(j)
        End With
        ReNumber()
    End Sub

    ''' <summary>
    ''' Stops before the trailing blank row. When Sv.dantai = "1", rows 0–9 get Sv.Siaijyun(1)–(10)
    ''' and later rows get their index; otherwise every row gets its index, so row 10 gets 10 either
    ''' way.
    ''' </summary>
    Public Sub ReNumber()
        On Error Resume Next

        Dim i As Object
        With GridView1
            For i = 0 To .RowCount - 2
                .Rows(i).Cells(0).Value = VB.IIf((Sv.dantai = "1" And i <= 9), Sv.Siaijyun(i + 1), i)
            Next
        End With
    End Sub

    Public Sub 試合結果も自動更新する_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 試合結果も自動更新する.Click
        On Error Resume Next

        試合結果も自動更新する.Checked = Not 試合結果も自動更新する.Checked
        Sv.KekkaAutoUpd = VB.IIf(試合結果も自動更新する.Checked, "0", "1")
    End Sub

    Public Sub 付加文字設定_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 付加文字設定.Click
        On Error Resume Next
        Call ShowForm(FormG, 0, Me)
    End Sub

    Public Sub 名前欄を表示_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 名前欄を表示.Click
        On Error Resume Next
        名前欄を表示.Checked = Not 名前欄を表示.Checked
        ' ResizeEtc reapplies the form width and column visibility for the new setting.
        Sv.SyosaiName = VB.IIf(名前欄を表示.Checked, "1", "0")
        タスクバー表示切替()
        ResizeEtc()
    End Sub

    Private Sub 付加文字欄を表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 付加文字欄を表示.Click
        On Error Resume Next
        付加文字欄を表示.Checked = Not 付加文字欄を表示.Checked
        ' Writes the same Sv.dantai setting that ResizeEtc and ReNumber read.
        Sv.dantai = VB.IIf(付加文字欄を表示.Checked, "1", "0")
        タスクバー表示切替()
        ResizeEtc()
    End Sub
    Private Sub GridView1_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridView1.CellEnter
        On Error Resume Next
        Dim i As Short
        Dim j As Short
        i = e.RowIndex
        j = e.ColumnIndex

        If GridView1.RowCount <= 1 Or i < 0 Or i >= (GridView1.RowCount - 1) Then  ' 2014/01/23　データのない部分はクリックできない
            Exit Sub
        End If

        ' Sends Tab so focus passes over read-only cells, which here is only column 4.
        If GridView1.Columns(j).ReadOnly = True Then  ' 入力付加以外はスキップ
            SendKeys.Send("{Tab}")
        End If
    End Sub

    ''' <summary>
    ''' Called after editing ends. A score edit sets the marks from the two scores only when both
    ''' are numeric. Example: 3 against 1 marks column 2; equal scores clear both marks.
    ''' </summary>
    Private Sub CellMouseClick(ByVal row As Short, ByVal col As Short)
        On Error Resume Next

        Dim p As Short
        Dim gv As NewDataGrid
        gv = GridView1

        Select Case col
            Case 2, 6 ' *がクリックなら、スコア計算
                p = VB.IIf(col = 2, 6, 2)
                gv.Rows(row).Cells(col).Value = "*"
                gv.Rows(row).Cells(p).Value = ""

            Case 3, 5   ' 得点の場合
                If IsNumeric(gv.Rows(row).Cells(3).Value) And IsNumeric(gv.Rows(row).Cells(5).Value) Then
                    If CShort(gv.Rows(row).Cells(3).Value) = CShort(gv.Rows(row).Cells(5).Value) Then
                        gv.Rows(row).Cells(2).Value = ""
                        gv.Rows(row).Cells(6).Value = ""
                    Else
                        If CShort(gv.Rows(row).Cells(3).Value) > CShort(gv.Rows(row).Cells(5).Value) Then
                            gv.Rows(row).Cells(2).Value = "*"
                            gv.Rows(row).Cells(6).Value = ""
                        Else
                            gv.Rows(row).Cells(2).Value = ""
                            gv.Rows(row).Cells(6).Value = "*"
                        End If
                    End If
                End If
        End Select
        gv = Nothing
    End Sub

    Private Sub GridView1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridView1.CellEndEdit

        Dim i As Integer
        Dim j As Integer
        j = e.ColumnIndex
        i = e.RowIndex
        If GridView1.RowCount <= 1 Or i < 0 Or i >= (GridView1.RowCount - 1) Then  ' 2014/01/23　データのない部分はクリックできない
            Exit Sub
        End If

        ' Only the mark and score columns trigger recalculation.
        If j <> 2 And j <> 6 And j <> 3 And j <> 5 Then Exit Sub
        Call CellMouseClick(CType(i, Short), CType(j, Short))
    End Sub

    Private Sub GridView1_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GridView1.RowsAdded
        On Error Resume Next
        Dim i As Integer
        Dim k As Short

        ' Puts "-" in the row above the first added row, provided that row is in the data range,
        ' then renumbers.
        i = e.RowIndex
        k = i - 1
        If k >= 0 And k <= GridView1.RowCount - 2 Then
            GridView1.Rows(k).Cells(4).Value = "-"
            ReNumber()
        End If

    End Sub

    ' Mono raises no RowsAdded for the new row that typing adds, only UserAddedRow.
    Private Sub GridView1_UserAddedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs) Handles GridView1.UserAddedRow
        ' Forwards the new row's index with a count of 1, so the row above it gets its "-" and the
        ' grid is renumbered.
        GridView1_RowsAdded(sender, New DataGridViewRowsAddedEventArgs(e.Row.Index, 1))
    End Sub

    Private Sub Form4_Closed(ByVal sender As Object, ByVal e  As System.EventArgs) Handles MyBase.Closed
        On Error Resume Next

        With GridView1
            ' Limits the left name column to between 30 and 150 before storing it in F4_N_Width,
            ' which Form4_Load uses for both name columns next time.
            If .Columns(1).Width < 30 Then .Columns(1).Width = 30
            If .Columns(1).Width > 150 Then .Columns(1).Width = 150
            F4_N_Width = .Columns(1).Width
        End With
    End Sub

End Class
