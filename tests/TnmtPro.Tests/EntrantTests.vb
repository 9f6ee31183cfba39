Imports System.IO
Imports System.Reflection
Imports ClosedXML.Excel
Imports TnmtPro.exe
Imports Xunit

''' <summary>
''' Entrants (JOBS.md P1-P5): the player list Form7 and its helpers Form3, FormO, Form10, FormR,
''' FormC. The program's MsgBox, InputBox and file dialogs are answered by 応答.
''' </summary>
Public Class EntrantTests

    Private Shared ReadOnly Property F7 As Form7
        Get
            Return Global.TnmtPro.exe.My.MyProject.Forms.Form7
        End Get
    End Property

    ''' <summary>
    ''' Form7 opened by Cmd選手 on a list of the given names (and clubs), numbered 1..n.
    ''' </summary>
    Private Shared Function 一覧(ByVal 名前() As String, Optional ByVal 所属() As String = Nothing) As Form7
        If F7.Visible Then F7.Close()
        ReDim GrdTxt(0, 0)
        本体().Cmd選手.PerformClick()
        For i As Integer = 0 To 名前.Length - 1
            F7.NameGrid.Rows.Insert(i + 1, 1)
            F7.NameGrid.Rows(i + 1).Cells(2).Value = 名前(i)
            If 所属 IsNot Nothing Then F7.NameGrid.Rows(i + 1).Cells(3).Value = 所属(i)
        Next
        F7.ID_Renum() : F7.No_Renum() : F7.StatusBar_Set(0)
        F7.GridSave("試験")
        Return F7
    End Function

    ''' <summary>
    ''' Column c of the data rows, joined with ",".
    ''' </summary>
    Private Shared Function 列(ByVal c As Integer) As String
        Return String.Join(",", Enumerable.Range(1, F7.NameGrid.RowCount - 2).Select(Function(r) Nz(F7.NameGrid.Rows(r).Cells(c).Value, "")))
    End Function

    ''' <summary>
    ''' A mouse click on the list: r = -1 is a column header, c = -1 a row header.
    ''' </summary>
    Private Shared Sub クリック(ByVal r As Integer, ByVal c As Integer, ByVal b As MouseButtons)
        グリッドクリック(F7.NameGrid, r, c, b)
    End Sub

    ''' <summary>
    ''' Row 元 selected and moved through the row menu: a click on its header, 行の移動 from the
    ''' header's right click, a right click on row 先's header, then 挿入.
    ''' </summary>
    Private Shared Sub 行を移す(ByVal 元 As Integer, ByVal 先 As Integer, ByVal 挿入 As ToolStripMenuItem)
        クリック(元, -1, MouseButtons.Left)
        クリック(元, -1, MouseButtons.Right)
        F7.行の移動.PerformClick()
        クリック(先, -1, MouseButtons.Right)
        挿入.PerformClick()
    End Sub

    <Fact>
    Public Sub P1_入力して元に戻すとやり直し_全削除()
        新規()
        Dim f As Form7 = 一覧({"山田", "佐藤"})
        ' a typed edit is one undo step
        クリック(1, 2, MouseButtons.Left)
        f.NameGrid.Rows(1).Cells(2).Value = "山田太郎"
        f.CmdUndo.PerformClick()
        Assert.Equal("山田,佐藤", 列(2))
        f.CmdRedo.PerformClick()
        Assert.Equal("山田太郎,佐藤", 列(2))
        応答("Yes")
        f.CmdDel.PerformClick()
        Assert.Equal(2, f.NameGrid.RowCount)
        f.CmdUndo.PerformClick()
        Assert.Equal("山田太郎,佐藤", 列(2))
        ' after an undo, and in the reopened list, the first key typed goes into the first row shown
        For Each k As String In {"9", "8"}
            If k = "8" Then f.Close() : 本体().Cmd選手.PerformClick()
            F7.NameGrid.BeginEdit(True)
            F7.NameGrid.EditingControl.Text = k
            F7.NameGrid.EndEdit()
            Assert.Equal(k & ",2", 列(1))
        Next
        ' a click on the new row begins its edit, also once a button has had the focus
        F7.CmdSortSd.Focus()
        クリック(3, 2, MouseButtons.Left)
        F7.NameGrid.EditingControl.Text = "新人"
        F7.NameGrid.EndEdit()
        Assert.Equal("山田太郎,佐藤,新人", 列(2))
        ' the main window's undo keeps the list as it was closed, every column of it
        F7.NameGrid.Rows(2).Cells(6).Value = "甲"
        F7.Close()
        本体().試合番号を表示.PerformClick()
        本体().CmdUndo.PerformClick()
        本体().Cmd選手.PerformClick()
        Assert.Equal("8,2,", 列(1))
        Assert.Equal(",甲,", 列(6))
        F7.Close()
    End Sub

    <Fact>
    Public Sub P1_最後の行の入力も一手_戻した後の入力でやり直しは消える()
        新規()
        Dim f As Form7 = 一覧({"山田", "佐藤"})
        For Each r As Integer In {2, 1}
            クリック(r, 2, MouseButtons.Left)
            f.NameGrid.Rows(r).Cells(2).Value = "鈴木"
        Next
        f.CmdUndo.PerformClick()
        f.CmdUndo.PerformClick()
        Assert.Equal("山田,佐藤", 列(2))
        クリック(1, 2, MouseButtons.Left)
        f.NameGrid.Rows(1).Cells(2).Value = "田中"
        Assert.False(f.CmdRedo.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub P1_CSVに見出しと改行入りの値を引用符で書く()
        新規()
        Dim f As Form7 = 一覧({"山田", "佐藤"}, {"A高", ""})
        f.NameGrid.Rows(2).Cells(6).Value = "甲" & vbLf & "乙"
        Dim csv As String = Path.Combine(Path.GetTempPath(), "P1一覧.csv")
        File.Delete(csv)
        応答(csv)
        f.DataSave.PerformClick()
        Assert.Equal("No,選手名,所属,シード,その他,登録選手" & vbLf & "1,山田,A高,,," & vbLf & "2,佐藤,,,,""甲" & vbLf & "乙""" & vbLf,
                     File.ReadAllText(csv).Replace(vbCrLf, vbLf))
        f.Close()
    End Sub

    <Fact>
    Public Sub P1_見出しの右クリックで並べ替え_文字削除_置換え_No振直し_列削除()
        新規()
        Dim f As Form7 = 一覧({"い", "う", "あ"}, {"A高", "B 高", "C高"})
        ' headers clicked left become the keys; a right click opens the menu for them
        クリック(-1, 2, MouseButtons.Left)
        クリック(-1, 2, MouseButtons.Right)
        応答("OK")
        f.降順ソート.PerformClick()
        Assert.Equal("う,い,あ", 列(2))
        Assert.False(f.NameGrid.Rows(0).Visible)
        クリック(-1, 1, MouseButtons.Left)
        クリック(-1, 1, MouseButtons.Right)
        応答("OK")
        f.昇順ソート.PerformClick()
        Assert.Equal("い,う,あ", 列(2))
        クリック(-1, 3, MouseButtons.Left)
        クリック(-1, 3, MouseButtons.Right)
        応答("高", "△,")
        f.特定文字削除.PerformClick()
        f.文字の置換え.PerformClick()
        Assert.Equal("A,B,C", 列(3))
        応答(",X")
        f.文字の置換え.PerformClick()
        Assert.Equal("X,X,X", 列(3))
        応答("Yes")
        f.列削除.PerformClick()
        Assert.Equal(",,", 列(3))
        Assert.Equal("1,2,3", 列(1))
        f.NameGrid.Rows.Insert(1, 1)
        クリック(-1, 1, MouseButtons.Right)
        f.No振直し.PerformClick()
        Assert.Equal("1,2,3,4", 列(1))
        f.見出し.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub P1_行の挿入_削除_移動()
        新規()
        Dim f As Form7 = 一覧({"a", "b", "c", "d"})
        ' select row 1, move it below row 3
        行を移す(1, 3, f.この行の下に挿入)
        Assert.Equal("b,c,a,d", 列(2))
        ' a blank row above row 2, then delete rows 3 and 4 (a click on 4, shift held for 3; Mono's
        ' right click then leaves row 4 alone selected)
        クリック(2, 2, MouseButtons.Left)
        クリック(2, -1, MouseButtons.Right)
        f.行の上に空白行挿入.PerformClick()
        Assert.Equal("b,,c,a,d", 列(2))
        グリッドクリック(f.NameGrid, 4, -1, MouseButtons.Left, 離す:=False)
        f.NameGrid.Rows(3).Selected = True
        グリッドクリック(f.NameGrid, 4, -1, MouseButtons.Left, 押す:=False)
        クリック(4, -1, MouseButtons.Right)
        f.行の削除.PerformClick()
        Assert.Equal("b,,d", 列(2))
        f.CmdUndo.PerformClick()
        Assert.Equal("b,,c,a,d", 列(2))
        ' row 5 above row 1
        行を移す(5, 1, f.この行の上に挿入)
        Assert.Equal("d,b,,c,a", 列(2))
        f.行編集.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub P1_並1はシード順の位置に_並2は所属を離しエラーログを出す()
        組合せ作成(4)
        Dim f As Form7 = 一覧({"a", "b", "c", "d"}, {"A", "A", "B", "B"})
        f.NameGrid.Rows(3).Cells(4).Value = 1
        f.NameGrid.Rows(4).Cells(4).Value = 2
        ' after a header sort with the current cell on the new row, d,c,b,a; 4 slots take numbers
        ' 1,4,3,2: seeds 1 and 2 at the ends, a (4) and b (3) between
        f.NameGrid.CurrentCell = f.NameGrid.Rows(5).Cells(2)
        クリック(-1, 2, MouseButtons.Left)
        クリック(-1, 2, MouseButtons.Right)
        応答("OK")
        f.降順ソート.PerformClick()
        応答("Yes")
        f.CmdSort.PerformClick()
        Assert.Equal("c,a,b,d", 列(2))
        Assert.False(f.NameGrid.Rows(0).Visible)
        ' five of one club cannot be kept apart: Form10 shows the log
        f.Close()
        一覧({"a", "b", "c", "d", "e", "f"}, {"C", "A", "A", "A", "A", "A"})
        応答("Yes")
        F7.CmdSortSd.PerformClick()
        Assert.Contains("重複", emsg)
        Assert.Equal(2, 見た画面.Count)
        Assert.Contains(emsg.Split(vbCr)(0), 見た画面(1))
        F7.Close()
    End Sub

    <Fact>
    Public Sub P2_所属を番号範囲で入れ_シードを付ける()
        新規()
        Dim f As Form7 = 一覧({"a", "b", "c", "d", "e"})
        Dim f3 As Form3 = Global.TnmtPro.exe.My.MyProject.Forms.Form3
        f.CmdSyozoku.PerformClick()
        ' clicks on No cells fill the first empty start and end boxes
        クリック(2, 1, MouseButtons.Left)
        クリック(4, 1, MouseButtons.Left)
        Assert.Equal("2", f3.SrtID(0).Text)
        Assert.Equal("4", f3.EndID(0).Text)
        f3.zokusei(0).Text = "東高"
        f3.SrtID(1).Text = "5"
        f3.zokusei(1).Text = "西高"
        f3.CmdOK.PerformClick()
        Assert.Equal(",東高,東高,東高,西高", 列(3))
        f3.Close()
        Dim fo As FormO = Global.TnmtPro.exe.My.MyProject.Forms.FormO
        f.NameGrid.Rows(5).Cells(4).Value = 3
        f.CmdSheed.PerformClick()
        Assert.False(f.Enabled)
        ' a click on the 選手名 header sorts the left list, a second one the other way round
        グリッドクリック(fo.GridView1, -1, 2, MouseButtons.Left)
        グリッドクリック(fo.GridView1, -1, 2, MouseButtons.Left)
        Assert.Equal("e,d,c,b,a", String.Join(",", Enumerable.Range(1, 5).Select(Function(r) fo.GridView1.Rows(r).Cells(2).Value)))
        ' a double-click gives the next seed: c is 1, then a is 2
        For Each r As Integer In {3, 4}
            イベント(fo, "GridView1_CellMouseDoubleClick", New DataGridViewCellMouseEventArgs(2, r, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)))
        Next
        ' e's seed from the list moves over with the seed button, after those already there
        fo.CmdSheedSet.PerformClick()
        fo.CmdSheedUpdt.PerformClick()
        Assert.Equal("2,,1,,3", 列(4))
        Assert.True(f.Enabled)
        f.Close()
    End Sub

    Private Shared Function 取込(ByVal 名簿 As String) As FormR
        Global.TnmtPro.exe.My.MyProject.Forms.FormR.Close()
        応答(名簿)
        F7.CmdImport.PerformClick()
        Return Global.TnmtPro.exe.My.MyProject.Forms.FormR
    End Function

    <Fact>
    Public Sub P3_CSVを見出し行と除外行で取り込む()
        新規()
        一覧({})
        ' a Windows file: Shift_JIS, CR LF; a quoted value holds a line break; record 3 is skipped
        Dim csv As String = Path.Combine(Path.GetTempPath(), "P3名簿.csv")
        File.WriteAllBytes(csv, Text.Encoding.GetEncoding(932).GetBytes("No,名前,所属,シード" & vbCrLf & "11,山田,A高," & vbCrLf & "12,佐藤,B高,1" & vbCrLf & "13,鈴木,""C" & vbCrLf & "高"",2" & vbCrLf))
        Dim fr As FormR = 取込(csv)
        Assert.Equal("名前", fr._TxtIX_2.Text)
        Assert.Equal("シード", fr._TxtIX_4.Text)
        fr.NoImp.Text = "3"
        fr.OK.PerformClick()
        Assert.Equal("11,13", 列(1))
        Assert.Equal("山田,鈴木", 列(2))
        Assert.Equal("A高,C" & vbLf & "高", 列(3))
        Assert.Equal(",2", 列(4))
        fr.Close()
        ' no heading row: unticking is no out-of-range row, and the import then takes record 1 as
        ' a player
        応答("Yes")
        F7.CmdDel.PerformClick()
        fr = 取込(csv)
        応答()
        fr.Check1.Checked = False
        Assert.Empty(見た画面)
        GetType(FormR).GetMethod("TxtIX_DragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(fr, {fr._TxtIX_2, New DragEventArgs(New DataObject("2列目"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
        fr.OK.PerformClick()
        Assert.Equal("名前,山田,佐藤,鈴木", 列(2))
        fr.Close()
        ' settings kept for next time: a slot's two saved columns stay when the heading row is
        ' chosen again, and the settings survive an import whose file choice is cancelled
        Sv.NextFlg = True : Ip(5).kmkstr = "所属" & vbCrLf & "シード"
        fr = 取込(csv)
        fr.Check1.Checked = False
        fr.Check1.Checked = True
        Assert.Equal("所属" & vbCrLf & "シード", fr._TxtIX_5.Text)
        fr.Close()
        取込("")
        Assert.Equal("所属" & vbCrLf & "シード", Ip(5).kmkstr)
        Sv.NextFlg = False
        For i As Integer = 1 To 6 : Ip(i).kmkstr = "" : Next
        F7.Close()
    End Sub

    <Fact>
    Public Sub P3_Excelのシートを見出し2行目と列の割当てで取り込む()
        新規()
        一覧({})
        Dim xl As String = Path.Combine(Path.GetTempPath(), "P3名簿.xlsx")
        Using wb As New XLWorkbook()
            wb.Worksheets.Add("表紙")
            Dim ws As IXLWorksheet = wb.Worksheets.Add("名簿")
            ws.Cell("A1").Value = "大会名簿"
            ws.Cell("A2").Value = "選手名" : ws.Cell("B2").Value = "団体" : ws.Cell("C2").Value = "番号"
            ws.Cell("A3").Value = "伊藤" : ws.Cell("B3").Value = "E高" : ws.Cell("C3").Value = 21
            ws.Cell("A4").Value = "渡辺" : ws.Cell("C4").Value = 22
            wb.SaveAs(xl)
        End Using
        Dim fr As FormR = 取込(xl)
        Assert.Equal({"表紙", "名簿"}, fr.List1.Items.Cast(Of String)().ToArray())
        fr.List1.SelectedIndex = 1
        fr.MGyo.Text = "2"
        Assert.Equal("団体", fr._TxtIX_3.Text)
        ' the column 番号 dragged onto slot (1) No
        GetType(FormR).GetMethod("TxtIX_DragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(fr, {fr._TxtIX_1, New DragEventArgs(New DataObject("番号"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
        fr.NoImp.Text = "1"
        fr.OK.PerformClick()
        Assert.Equal("21,22", 列(1))
        Assert.Equal("伊藤,渡辺", 列(2))
        Assert.Equal("E高,", 列(3))
        fr.Close()
        F7.Close()
    End Sub

    Private Shared Function 名前(ByVal b As Short, Optional ByVal w As Short = 1) As String
        Return Nz(Txt1(tx(2, b, w)).Text, "")
    End Function

    Private Shared Function 名前描画(ByVal b As Short) As Boolean
        With Txt1(tx(2, b, 1))
            Return 描画あり(.Left_X, .Top, .Width, .Height)
        End With
    End Function

    <Fact>
    Public Sub P4_シード設定_全ドロップ_一覧に全て戻す()
        組合せ作成(4)
        Dim f As Form7 = 一覧({"a", "b", "c", "d"}, {"A", "B", "C", ""})
        f.NameGrid.Rows(3).Cells(4).Value = 1
        f.NameGrid.Rows(4).Cells(4).Value = 2
        f.NameGrid.Rows(1).Cells(5).Value = "他"
        f.NameGrid.Rows(1).Cells(6).Value = "甲" & vbLf & "乙"
        f.CmdSheedDown.PerformClick()
        Assert.Equal("c,,,d", String.Join(",", {名前(1), 名前(2), 名前(3), 名前(4)}))
        Assert.Equal("a,b", 列(2))
        Assert.True(名前描画(1))
        Assert.False(名前描画(2))
        ' eight list steps fill the undo list, which then drops its oldest steps
        For i As Integer = 1 To 8
            f.GridSave("試験")
        Next
        f.CmdDownAll.PerformClick()
        Assert.Equal("c,a,b,d", String.Join(",", {名前(1), 名前(2), 名前(3), 名前(4)}))
        Assert.Equal("(A)", Txt1(tx(3, 2, 1)).Text)
        Assert.Equal("他", Txt1(tx(4, 2, 1)).Text)
        Assert.Equal("甲" & vbLf & "乙", reg(Txt1(tx(1, 2, 1)).regp).Name)
        Assert.True(名前描画(2))
        ' the list's undo takes the bracket back too, also one list step later
        f.GridSave("試験")
        f.CmdUndo.PerformClick()
        f.CmdUndo.PerformClick()
        Assert.Equal("", 名前(2))
        Assert.Equal("a,b", 列(2))
        F7.CmdAllUp.PerformClick()
        Assert.Equal("a,b,c,d", 列(2))
        Assert.Equal(",,1,2", 列(4))
        Assert.Equal("1", Txt1(tx(1, 1, 1)).Text)
        Assert.False(名前描画(1))
        ' the main window's undo after a drop made from the open list brings the list back with it
        F7.CmdDownAll.PerformClick()
        F7.Close()
        本体().CmdUndo.PerformClick()
        本体().Cmd選手.PerformClick()
        Assert.Equal("a,b,c,d", 列(2))
        F7.Close()
    End Sub

    ''' <summary>
    ''' A bracket of 8 on 2 pages through Form2: frames 1 and 2 (4 each) and the finals frame 3
    ''' make one group.
    ''' </summary>
    Private Shared Sub 二枠()
        Dim f2 As Form2 = Global.TnmtPro.exe.My.MyProject.Forms.Form2
        新規().Cmd基本.PerformClick()
        f2.TxtEntry.Text = 8
        イベント(f2, "TxtEntry_Leave")
        f2.CmbPage.SelectedIndex = 1
        f2.CmdOK.PerformClick()
    End Sub

    <Fact>
    Public Sub P4_複数枠のグループで指定枠のみに落とす()
        二枠()
        ' the list goes to frame 1 only, then the whole group gives it back
        Dim f As Form7 = 一覧({"a", "b", "c", "d", "e"})
        応答("No")
        f.CmdDownAll.PerformClick()
        Assert.Equal("a,b,c,d", String.Join(",", {名前(1), 名前(2), 名前(3), 名前(4)}))
        Assert.Equal("", 名前(1, 2))
        Assert.Equal("e", 列(2))
        応答("Yes")
        f.CmdAllUp.PerformClick()
        Assert.Equal("e,a,b,c,d", 列(2))
        f.Close()
    End Sub

    Private Shared Function C文字(ByVal fc As FormC) As String
        Return String.Join("|", {fc._Text1_1.Text, fc._Text1_2.Text, fc._Text1_3.Text, fc._Text1_4.Text})
    End Function

    <Fact>
    Public Sub P5_選手編集で次と前へ_枠とページをまたぎ_取消で戻す()
        二枠()
        For w As Short = 1 To 2
            For b As Short = 1 To 4
                Txt1(tx(2, b, w)).Text = "名" & w & b
            Next
        Next
        ' what a double-click on the name box of slot 4, frame 1 sets
        ix = 1
        ActL = Lin3(tx(5, 4, 1)) : act.id = ActL.id : act.kind = ActL.kind
        NowStatus = "BON"
        イベント(本体(), "用紙_DoubleClick")
        Dim fc As FormC = Global.TnmtPro.exe.My.MyProject.Forms.FormC
        Assert.Equal("4|名14||", C文字(fc))
        ' Enter in the empty その他 box leaves it empty
        イベント(fc, "Text1_KeyDown", New KeyEventArgs(Keys.Return))
        fc._Text1_4.Text = vbLf
        Assert.Equal("4|名14||", C文字(fc))
        fc._Text1_2.Text = "変更"
        fc.CmdCancel.PerformClick()
        Assert.Equal("4|名14||", C文字(fc))
        fc._Text1_3.Text = "東高"
        fc.CmdNext.PerformClick()
        Assert.Equal("(東高)", Txt1(tx(3, 4, 1)).Text)
        ' next is frame 2 on page 2
        fc = Global.TnmtPro.exe.My.MyProject.Forms.FormC
        Assert.Equal("5|名21||", C文字(fc))
        Assert.Equal(CShort(2), NowPage)
        fc.CmdBack.PerformClick()
        fc = Global.TnmtPro.exe.My.MyProject.Forms.FormC
        Assert.Equal("4|名14|東高|", C文字(fc))
        Assert.Equal(CShort(1), ix)
        fc.Close()
    End Sub

    ''' <summary>
    ''' The clubs of the list in groups of n rows, each group's letters sorted.
    ''' </summary>
    Private Shared Function 組ごと(ByVal n As Integer) As String
        Dim s As String = 列(3).Replace(",", "")
        Return String.Join(",", Enumerable.Range(0, s.Length \ n).Select(Function(q) String.Concat(s.Substring(q * n, n).OrderBy(Function(ch) ch))))
    End Function

    <Fact>
    Public Sub SortSd_同じ所属は組と山に分かれる()
        組合せ作成(4)
        Dim f As Form7 = 一覧(Enumerable.Range(1, 16).Select(Function(i) "p" & i).ToArray(), "AAAABBBBCCCCDDDD".Select(Function(ch) CStr(ch)).ToArray())
        SortSd(f.NameGrid, f.NameGrid1, 1, emsg)
        ' every quarter of 16 holds each club once
        Assert.Equal("ABCD,ABCD,ABCD,ABCD", 組ごと(4))
        Assert.Equal("", emsg)
        f.Close()
        一覧(Enumerable.Range(1, 8).Select(Function(i) "p" & i).ToArray(), "AAAABBBB".Select(Function(ch) CStr(ch)).ToArray())
        SortSd(F7.NameGrid, F7.NameGrid1, 1, emsg)
        ' every first-round pair of 8 holds A and B
        Assert.Equal("AB,AB,AB,AB", 組ごと(2))
        Assert.Equal("", emsg)
        F7.Close()
    End Sub

    <Fact>
    Public Sub Order_Make_シード番号の位置()
        Dim ord() As Short = Nothing
        本体()
        ' seed k goes to slot ord(k): 1 and 2 at the ends, 3 and 4 at the other quarters
        Order_Make(8, ord, "0")
        Assert.Equal(New Short() {1, 8, 5, 4, 3, 6, 7, 2}, ord.Skip(1).Take(8).ToArray())
        ' 6 of 8 slots: 7 and 8 dropped, so seeds 1 and 2 still take the ends
        Order_Make(6, ord, "0")
        Assert.Equal(New Short() {1, 6, 4, 3, 2, 5}, ord.Skip(1).Take(6).ToArray())
        Order_Make(1, ord, "0")
        Assert.Equal(CShort(1), ord(1))
    End Sub

    <Fact>
    Public Sub FormR_除外行の指定を番号に展開_見出し行はAccessにない()
        Dim m As MethodInfo = GetType(FormR).GetMethod("Non_impRows", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim fr As New FormR()
        For Each c As String() In {({"2-5,7", "2,3,4,5,7"}), ({",3,", "3"}), ({"", ""}), ({"4-4", "4"})}
            Dim args() As Object = {c(0), Nothing}
            m.Invoke(fr, args)
            Assert.Equal(c(1), String.Join(",", CType(args(1), Short()).Skip(1)))
        Next
        ' skipping record 4; heading row 1 drops record 1 of a text file or sheet, never of an
        ' Access table
        GetType(FormR).GetField("ngyo", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(fr, New Short() {0, 4})
        Dim j As MethodInfo = GetType(FormR).GetMethod("ImpJudge", BindingFlags.NonPublic Or BindingFlags.Instance)
        fr.Check1.Checked = True
        fr.MGyo.Text = "1"
        Assert.Equal({False, True, False, True}, {j.Invoke(fr, {CShort(1), "txt"}), j.Invoke(fr, {CShort(2), "txt"}), j.Invoke(fr, {CShort(4), "mdb"}), j.Invoke(fr, {CShort(1), "mdb"})})
        fr.Dispose()
    End Sub
End Class
