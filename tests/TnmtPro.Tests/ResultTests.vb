Imports System.Reflection
Imports TnmtPro.exe
Imports Xunit

''' <summary>
''' Results (JOBS.md R1-R4): Form8 with Form4, FormG and FormQ, on a bracket of 4 entrants whose
''' round 1 matches are 1-2 (row 1) and 3-4 (row 2).
''' </summary>
Public Class ResultTests

    Friend Shared ReadOnly Property 結果() As Form8
        Get
            Return Global.TnmtPro.exe.My.MyProject.Forms.Form8
        End Get
    End Property

    Private Shared ReadOnly Property 詳細() As Form4
        Get
            Return Global.TnmtPro.exe.My.MyProject.Forms.Form4
        End Get
    End Property

    ''' <summary>
    ''' A bracket of 4 named 選手1..選手4, named as Form7's シード設定 does (font, then coordinates),
    ''' with Form8 opened on frame 1 by Cmd結果.
    ''' </summary>
    Friend Shared Function 結果入力(Optional ByVal 決定戦 As Boolean = False, Optional ByVal 保存先 As String = "") As Form1
        Dim i As Short
        ' what a failed test left open is closed first
        結果.updtF = False
        結果.Close()
        詳細.Close()
        Dim f As Form1 = 組合せ作成(4)
        For i = 1 To 4
            Txt1(tx(2, i, 1)).Text = "選手" & i
        Next i
        最適フォント設定(1, 1)
        座標更新(1)
        If 決定戦 Then
            f.決定戦(0).PerformClick()
            ' the new frame is selected; a click on frame 1's edge selects it again
            Dim 点 As New MouseEventArgs(MouseButtons.Left, 1, CInt(wk(1).Left_X * admin.SRate / 100 / TwipsPerPixelX), CInt((wk(1).Top + 3000) * admin.SRate / 100 / TwipsPerPixelY), 0)
            イベント(f, "用紙_MouseDown", 点)
            イベント(f, "用紙_MouseUp", 点)
        End If
        If 保存先 <> "" Then f.ファイル保存(保存先)
        f.Cmd結果.PerformClick()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Types the scores of a row of the two-player grid (cells 4 and 8) as the user does.
    ''' </summary>
    Friend Shared Sub 得点(ByVal 行 As Short, ByVal 左 As String, ByVal 右 As String)
        結果.GridView1.Rows(行).Cells(4).Value = 左
        結果.GridView1.Rows(行).Cells(8).Value = 右
    End Sub

    Private Shared Function 勝(ByVal 行 As Short, ByVal 列 As Short) As String
        Return CStr(結果.GridView1.Rows(行).Cells(列).Value)
    End Function

    Private Shared Function 結果一覧() As String
        Dim i As Short
        Dim s As String = ""
        For i = 1 To admin.rcnt
            If rt(i).勝 & rt(i).得点 <> "" Then s = s & rt(i).Ft & ":" & rt(i).No & rt(i).勝 & rt(i).得点 & " "
        Next i
        Return s
    End Function

    ''' <summary>
    ''' The sheet's pixels inside text t and as far again below it.
    ''' </summary>
    Private Shared Function 絵(ByVal t As txdt) As String
        Dim r As Single = admin.SRate / 100 / TwipsPerPixelX
        Dim b As Bitmap = 本体().用紙.Image
        Return String.Join(",", From x In Enumerable.Range(CInt(t.Left_X * r), CInt(t.Width * r)) From y In Enumerable.Range(CInt(t.Top * r), CInt(t.Height * r * 2)) Select b.GetPixel(x, y).ToArgb())
    End Function

    ''' <summary>
    ''' The advancing names shown on the sheet, in order.
    ''' </summary>
    Friend Shared Function 勝ち上り() As String
        Return String.Join(",", Txt4.Skip(1).Where(Function(t) t.Visible = "0").Select(Function(t) t.Text))
    End Function

    Private Shared Function 空のフォルダ(ByVal 名前 As String) As String
        Dim d As String = IO.Path.Combine(IO.Path.GetTempPath(), 名前)
        If IO.Directory.Exists(d) Then IO.Directory.Delete(d, True)
        IO.Directory.CreateDirectory(d)
        Return d
    End Function

    <Fact>
    Public Sub R1_回戦ごとの結果で勝者が進み_優勝者と決定戦が決まる()
        Dim f As Form1 = 結果入力(True)
        If Not f.棄権者の字消.Checked Then f.棄権者の字消.PerformClick()
        得点(1, "3", "1")
        ' the withdrawal typed into the cell, whose edit a move to another cell ends
        With 結果.GridView1
            .CurrentCell = .Rows(2).Cells(4)
            .BeginEdit(True)
            .EditingControl.Text = "ｷ"
            .CurrentCell = .Rows(1).Cells(4)
            Application.DoEvents()
            Assert.Null(.CurrentCell)
        End With
        結果.CmdOK.PerformClick()
        Assert.Equal("1:1*3 1:21 1:3ｷ 1:4* ", 結果一覧())
        Assert.Equal("1", Lin1(Lx(1, 2, 1, 1)).VicterL)
        Assert.Equal(1, Lin4.Count(Function(l) l.kind = "LJ" And l.No = 3 And l.Visible = "0"))
        ' the losers 2 and 3 meet in the 3位決定戦 frame
        Assert.Equal("選手2", Txt1(tx(2, 1, 2)).Text)
        Assert.Equal("選手3", Txt1(tx(2, 2, 2)).Text)

        結果.ListFight.SelectedIndex = 1
        Assert.Equal("選手1", 勝(1, 2))
        Assert.Equal("選手4", 勝(1, 10))
        結果.マーク一覧.PerformClick()
        Dim q As FormQ = Global.TnmtPro.exe.My.MyProject.Forms.FormQ
        q.List1.Items.Add("◎")
        q.List1.SelectedIndex = q.List1.Items.Count - 1
        結果.GridView1.CurrentCell = 結果.GridView1.Rows(1).Cells(8)
        イベント(q, "List1_DoubleClick")
        q.Close()
        結果.GridView1.Rows(1).Cells(4).Value = "2"
        結果.GridView1.Rows(1).Cells(3).Value = "*"
        結果.CmdOK.PerformClick()
        Assert.Equal("選手1", Txt2.Last(Function(t) t.kind = "TV").Text)
        Assert.Contains(Txt5, Function(t) t.Ft = 2 And t.No = 4 And t.Text = "◎")
        結果.Close()
    End Sub

    <Fact>
    Public Sub R2_詳細で対戦の内訳を入れ_付加文字と勝数が入る()
        Dim i As Short
        結果入力()
        Sv.dantai = "1" : Sv.KekkaAutoUpd = "0"
        イベント(結果, "GridView1_CellMouseUp", New DataGridViewCellMouseEventArgs(15, 1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        ' the new-row placeholder has all eight cells, or painting the grid fails
        Assert.Equal(8, 詳細.GridView1.Rows(0).Cells.Count)
        詳細.付加文字設定.PerformClick()
        Dim g As FormG = Global.TnmtPro.exe.My.MyProject.Forms.FormG
        g.Txt試合順.Text = "一戦" & vbCrLf & "二戦" & vbCrLf & "三戦"
        g.CmdOK.PerformClick()
        ' each bout's score typed into the new row, which gets its label and "-" as it is added
        For i = 0 To 2
            With 詳細.GridView1
                .CurrentCell = .Rows(i).Cells(3)
                .BeginEdit(True)
                .EditingControl.Text = "1"
                .EndEdit()
                Assert.Equal("-", .Rows(i).Cells(4).Value)
                .Rows(i).Cells(1).Value = "甲" & i
                .Rows(i).Cells(IIf(i = 1, 6, 2)).Value = "*"
                .Rows(i).Cells(7).Value = "乙" & i
            End With
        Next i
        Assert.Equal("三戦", 詳細.GridView1.Rows(2).Cells(0).Value)
        詳細.CmdOK.PerformClick()

        Dim d As txdt = Txt9(admin.Tcnt(9))
        Assert.Equal("TD", d.kind)
        Assert.Equal(CShort(1), d.Pc)
        Assert.StartsWith("1#$1#$*#$1#$2#$2#$#$#$甲0#$乙0#$一戦#$#%", d.Text)
        Assert.True(d.Width > 0 And d.Height > 0)
        ' 得点詳細の行間 4.0 mm: the three bouts are drawn as rows that far apart, the last at the box's foot
        本体().得点詳細の行間.PerformClick()
        Dim f13 As Form13 = Global.TnmtPro.exe.My.MyProject.Forms.Form13
        f13.CmbGyokan.SelectedItem = "4.0"
        f13.Cmd更新.PerformClick()
        d = Txt9(admin.Tcnt(9))
        Dim 行 As Single = (d.Height - 2 * 4 * 56.7) / 3
        Assert.False(描画あり(d.Left_X, d.Top + 行 + 30, d.Width, 4 * 56.7 - 60))
        Assert.True(描画あり(d.Left_X, d.Top + d.Height - 行, d.Width, 行))
        Assert.Equal("*", 勝(1, 3))
        Assert.Equal("2", 勝(1, 4))
        Assert.Equal("1", 勝(1, 8))
        Assert.True(結果.updtF)
        結果.updtF = False
        結果.Close()
    End Sub

    <Fact>
    Public Sub R3_共有すると更新OKで結果ファイルを書き_他の試合結果を読み込む()
        Dim d As String = 空のフォルダ("R3共有")
        結果入力(, d & "/大会.tor")
        結果.結果を共有する.PerformClick()
        Assert.True(結果.cmdUpdt.Visible)
        得点(1, "3", "1")
        結果.CmdOK.PerformClick()
        Assert.Equal(" 2 |枠番号,回戦,No,勝,得点,ペアNO|1,1,1,*,3,1|1,1,2,,1,1|", IO.File.ReadAllText(d & "/大会.dat1").Replace(vbCrLf, "|"))
        Assert.False(IO.File.Exists(d & "/大会.loc"))

        ' another PC has entered match 2 as well
        IO.File.WriteAllText(d & "/大会.dat1", Join({"4", "枠番号,回戦,No,勝,得点,ペアNO", "1,1,1,*,3,1", "1,1,2,,1,1", "1,1,3,,0,3", "1,1,4,*,2,3", ""}, vbCrLf))
        応答() : 結果.cmdUpdt.PerformClick()
        Assert.Empty(見た画面)
        Assert.Equal("1:1*3 1:21 1:30 1:4*2 ", 結果一覧())
        Assert.Equal("*", 勝(2, 9))
        Assert.Equal("選手1,選手4", 勝ち上り())
        結果.結果を共有する.PerformClick()
        結果.Close()
    End Sub

    <Fact>
    Public Sub R4_エクスポートを読み戻すと同じ結果_一覧出力()
        Dim d As String = 空のフォルダ("R4結果")
        結果入力()
        得点(1, "3", "1")
        得点(2, "ｷ", "")
        結果.CmdOK.PerformClick()
        イベント(結果, "GridView1_CellMouseUp", New DataGridViewCellMouseEventArgs(15, 1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        詳細.GridView1.RowCount = 2
        詳細.GridView1.Rows(0).Cells(3).Value = "5"
        詳細.CmdOK.PerformClick()
        Dim 内訳 As String = Txt9(admin.Tcnt(9)).Text
        Dim 詳細の絵 As String = 絵(Txt9(admin.Tcnt(9)))
        Dim 入力 As String = 結果一覧()

        応答(d & "/結果") : 結果.全データエクスポート.PerformClick()
        Assert.Equal({"SaveFileDialog", "全データエクスポート終了"}, 見た画面)
        Assert.True(IO.File.Exists(d & "/結果.ssv"))
        得点(1, "", "")
        得点(2, "", "")
        結果.CmdOK.PerformClick()
        Txt9(admin.Tcnt(9)).Text = ""
        Assert.Equal("", 結果一覧())
        応答(d & "/結果.csv") : 結果.全データインポート.PerformClick()
        Assert.Equal({"OpenFileDialog"}, 見た画面)
        Assert.Equal(入力, 結果一覧())
        Assert.Equal("選手1,選手4", 勝ち上り())
        Assert.Equal(CShort(1), admin.Tcnt(9))
        Assert.Equal(内訳, Txt9(1).Text)
        ' drawn as Form4 made it, one row per bout
        Assert.Equal(詳細の絵, 絵(Txt9(1)))
        Assert.Equal("*", 勝(1, 3))

        応答(d & "/一覧.csv") : 結果.一覧出力.PerformClick()
        Assert.Equal({"SaveFileDialog", "一覧出力完了"}, 見た画面)
        Assert.StartsWith("1回戦" & vbCrLf & "No, 名前, 所属, 勝, 得点, VS,No, 名前, 所属, 勝, 得点" & vbCrLf & "1,選手1,,*,3,,2,選手2,,,1," & vbCrLf, IO.File.ReadAllText(d & "/一覧.csv"))
        結果.Close()
    End Sub

    <Fact>
    Public Sub R1_二人の勝者_同点と二人棄権は無し_片方棄権は相手()
        結果入力()
        得点(1, "2", "2")
        Assert.Equal("", 勝(1, 3) & 勝(1, 9))
        得点(1, "キ", "1")
        Assert.Equal("ｷ", 勝(1, 4))
        Assert.Equal("*", 勝(1, 9))
        得点(1, "ｷ", "ｷ")
        Assert.Equal("", 勝(1, 3) & 勝(1, 9))
        得点(1, "4", "ｷ")
        Assert.Equal("*", 勝(1, 3))
        結果.Close()
    End Sub

    <Fact>
    Public Sub R1_三人の勝者_最高点_同点首位は左_全員同点と未入力は無し_二人棄権は残り()
        結果入力()
        ' a three-player match in row 1 (blocks at columns 1, 8, 15, score cells 4, 11, 18)
        結果.MinP = 3
        結果.GridView1.ColumnCount = 22
        GetType(Form8).GetField("Maxcol", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(結果, New Short() {0, 3})
        Dim 三人 = Function(a As String, b As String, c As String) As String
                      結果.GridView1.Rows(1).Cells(4).Value = a
                      結果.GridView1.Rows(1).Cells(11).Value = b
                      結果.GridView1.Rows(1).Cells(18).Value = c
                      Return 勝(1, 3) & "," & 勝(1, 10) & "," & 勝(1, 17)
                  End Function
        Assert.Equal(",*,", 三人("2", "5", "3"))
        Assert.Equal("*,,", 三人("5", "5", "1"))
        Assert.Equal(",,", 三人("4", "4", "4"))
        Assert.Equal(",,", 三人("3", "", "2"))
        Assert.Equal(",,*", 三人("ｷ", "ｷ", ""))
        結果.Close()
    End Sub
End Class
