Imports System.IO
Imports ClosedXML.Excel
Imports TnmtPro.exe
Imports Xunit

''' <summary>
''' Excel outputs and the league import (JOBS.md X1-X3), through the Excel and DAO stand-ins. The
''' templates and the league workbook are made here with ClosedXML; the written workbook is read
''' back the same way.
''' </summary>
Public Class ExcelTests

    <Fact>
    Public Sub X1_対戦票出力で全試合が雛形の写しに書かれる()
        Dim f As Form1 = 組合せ作成(8)
        Dim d As String = 保存した大会()
        Dim fh As FormH = Global.TnmtPro.exe.My.MyProject.Forms.FormH
        f.対戦票出力.PerformClick()
        Try
            fh.TxtPath.Text = 票雛形(d)
            fh.TxtRange.Text = "A1:C7"
            fh._OptAll_1.Checked = True
            fh.CmdOpen.PerformClick()
        Finally
            fh.Close()
        End Try
        ' two cards a sheet: round 1 fills two sheets, rounds 2 and 3 one each
        Using wb As New XLWorkbook(d & "大会_対戦票.xlsx")
            Assert.Equal({"枠1～1_1", "枠1～1_2", "枠1～1_3", "枠1～1_4"}, wb.Worksheets.Select(Function(s) s.Name).ToArray())
            Dim ws As IXLWorksheet = wb.Worksheet(2)
            Assert.Equal("1回戦", ws.Cell("B1").GetString())
            Assert.Equal("チーム5", ws.Cell("B2").GetString())
            Assert.Equal("所属6", ws.Cell("C3").GetString())
            Assert.Equal("チーム7", ws.Cell("B6").GetString())
            Assert.Equal("2回戦", wb.Worksheet(3).Cell("B5").GetString())
            Assert.Equal(30.0, ws.Column(2).Width)
        End Using
    End Sub

    <Fact>
    Public Sub X1_対戦決定のみでは選んだ試合番号だけが書かれる()
        Dim f As Form1 = 組合せ作成(8)
        f.試合番号設定.PerformClick()
        Global.TnmtPro.exe.My.MyProject.Forms.FormX.CmdOK.PerformClick()
        Dim d As String = 保存した大会()
        Dim fh As FormH = Global.TnmtPro.exe.My.MyProject.Forms.FormH
        f.対戦票出力.PerformClick()
        Try
            fh.TxtPath.Text = 票雛形(d)
            fh.TxtRange.Text = "A1:C7"
            fh.CmbFight.SelectedIndex = 1
            fh.LstNo.SetSelected(1, True)
            fh.LstNo.SetSelected(3, True)
            fh.CmdOpen.PerformClick()
        Finally
            fh.Close()
        End Try
        ' matches 2 and 4 of round 1 go on one sheet; the file name carries the first number
        Using wb As New XLWorkbook(d & "大会2_対戦票.xlsx")
            Assert.Equal({"枠1_1"}, wb.Worksheets.Select(Function(s) s.Name).ToArray())
            Dim ws As IXLWorksheet = wb.Worksheet(1)
            Assert.Equal("2", ws.Cell("A1").GetString())
            Assert.Equal("チーム3", ws.Cell("B2").GetString())
            Assert.Equal("4", ws.Cell("A5").GetString())
            Assert.Equal("チーム8", ws.Cell("B7").GetString())
        End Using
    End Sub

    <Fact>
    Public Sub X2_対戦一覧出力で1試合1行と破線が書かれる()
        Dim f As Form1 = 組合せ作成(4)
        Dim d As String = 保存した大会()
        Dim fm As Form12 = Global.TnmtPro.exe.My.MyProject.Forms.Form12
        f.対戦一覧出力.PerformClick()
        Try
            fm.TxtPath.Text = 一覧雛形(d, True)
            fm.TxtRange.Text = "B3:L3"
            fm.CmdOK.PerformClick()
            Assert.EndsWith("大会_対戦一覧.xlsxを出力しました", fm.Label3.Text)
        Finally
            fm.Close()
        End Try
        Using wb As New XLWorkbook(d & "大会_対戦一覧.xlsx")
            Assert.Equal({"枠1"}, wb.Worksheets.Select(Function(s) s.Name).ToArray())
            Dim ws As IXLWorksheet = wb.Worksheet(1)
            Assert.Equal("対戦一覧", ws.Cell("A1").GetString())
            Assert.Equal("チーム3", ws.Cell("F4").GetString())
            Assert.Equal("所属4", ws.Cell("J4").GetString())
            ' the final lists the undecided numbers of each side
            Assert.Equal("2回戦", ws.Cell("C5").GetString())
            Assert.Equal("3 4", ws.Cell("H5").GetString())
            Assert.Equal(XLBorderStyleValues.Dashed, ws.Cell("B6").Style.Border.TopBorder)
            Assert.Equal("", ws.Cell("B6").GetString())
        End Using
        ' a time and a venue written under match number 1 keep their own 1s
        f.試合番号設定.PerformClick()
        Global.TnmtPro.exe.My.MyProject.Forms.FormX.CmdOK.PerformClick()
        Txt3(Array.FindIndex(Txt3, Function(t) t.kind = "TO" And t.Visible = "0" And t.Text = "1")).Text = "1" & vbLf & "10:15" & vbLf & "第1会場"
        fm = Global.TnmtPro.exe.My.MyProject.Forms.Form12
        f.対戦一覧出力.PerformClick()
        Try
            fm.TxtPath.Text = d & "一覧.xlsm"
            fm.TxtRange.Text = "B3:L3"
            fm.CmdOK.PerformClick()
        Finally
            fm.Close()
        End Try
        Using wb As New XLWorkbook(d & "大会_対戦一覧.xlsx")
            Assert.Equal("10:15", wb.Worksheet(1).Cell("K3").GetString())
            Assert.Equal("第1会場", wb.Worksheet(1).Cell("L3").GetString())
        End Using
    End Sub

    <Fact>
    Public Sub X2_範囲が1行でない雛形や置換文字の欠けた雛形は知らせる()
        Dim f As Form1 = 組合せ作成(4)
        Dim d As String = 保存した大会()
        Dim fm As Form12 = Global.TnmtPro.exe.My.MyProject.Forms.Form12
        応答()
        f.対戦一覧出力.PerformClick()
        Try
            fm.TxtPath.Text = 一覧雛形(d, False)
            fm.TxtRange.Text = "B3:L4"
            fm.CmdOK.PerformClick()
            Assert.Equal({"範囲はB3:I3 のように指定してください"}, 見た画面)
            Assert.False(File.Exists(d & "大会_対戦一覧.xlsx"))
            ' without 会場_1 the venue goes to column 0, which Excel refuses
            fm.TxtRange.Text = "B3:L3"
            fm.CmdOK.PerformClick()
            Assert.EndsWith(" 1004", fm.Label3.Text)
        Finally
            fm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub X3_リーグ戦読込でSheet3の名簿から組合せができる()
        Dim f As Form1 = 新規()
        Dim fz As FormZ = Global.TnmtPro.exe.My.MyProject.Forms.FormZ
        応答(リーグ表(True))
        Try
            f.リーグ戦.PerformClick()
            fz.ChkSort.Checked = False
            fz.CmdLeague.PerformClick()
        Finally
            If Not fz.IsDisposed Then fz.Close()
        End Try
        ' 160 teams: two frames of 80 in list order, and the finals frame
        Assert.Equal(CShort(3), admin.wkcnt)
        Assert.Equal({CShort(80), CShort(80)}, {wk(1).cnt, wk(2).cnt})
        Assert.Equal("1", wk(3).kind)
        Assert.Equal(CShort(2), wk(3).cnt)
        Assert.Equal("1", Txt1(tx(1, 1, 1)).Text)
        Assert.Equal("チーム1", Txt1(tx(2, 1, 1)).Text)
        Assert.Equal("", Txt1(tx(3, 3, 1)).Text)
        Assert.Equal("チーム81", Txt1(tx(2, 1, 2)).Text)
        ' the first frame's lines are made and drawn on page 1
        Dim 線 = Enumerable.Range(1, admin.lcnt(1)).Select(Function(i) Lin1(i)).Where(Function(l) l.Wx = 1 And l.Visible = "0").ToArray()
        Assert.NotEmpty(線)
        Assert.True(描画あり(線(0).Left_X, 線(0).Top - 30, 線(0).Width, 線(0).Height + 60))
    End Sub

    <Fact>
    Public Sub X3_Sheet3のないブックは知らせて何も作らない()
        Dim f As Form1 = 新規()
        Dim fz As FormZ = Global.TnmtPro.exe.My.MyProject.Forms.FormZ
        応答(リーグ表(False))
        Try
            f.リーグ戦.PerformClick()
            fz.CmdLeague.PerformClick()
        Finally
            If Not fz.IsDisposed Then fz.Close()
        End Try
        Assert.Equal({"OpenFileDialog", "Sheet3にリーグ戦の勝者を抽出するか、" & vbLf & "又は名簿を記入して下さい"}, 見た画面)
        Assert.Equal(CShort(0), wk(1).cnt)
    End Sub

    ''' <summary>
    ''' Names and affiliations in the bracket's name boxes, then the tournament saved in a fresh
    ''' folder; returns the folder.
    ''' </summary>
    Private Function 保存した大会() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "ExcelTests") & "/"
        If Directory.Exists(d) Then Directory.Delete(d, True)
        Directory.CreateDirectory(d)
        For n As Short = 1 To wk(ix).cnt
            Txt1(tx(2, n, ix)).Text = "チーム" & n : Txt1(tx(2, n, ix)).Visible = "0"
            Txt1(tx(3, n, ix)).Text = Syozoku_Set("所属" & n) : Txt1(tx(3, n, ix)).Visible = "0"
        Next
        本体().ファイル保存(d & "大会.tor")
        Return d
    End Function

    ''' <summary>
    ''' A match card template with two cards (suffixes _1 and _2) in A1:C7 and a wide column B.
    ''' </summary>
    Private Function 票雛形(ByVal d As String) As String
        Using wb As New XLWorkbook()
            Dim ws As IXLWorksheet = wb.AddWorksheet("票")
            For n As Integer = 1 To 2
                Dim r As Integer = n * 4 - 3
                ws.Cell(r, 1).Value = "試合番号_" & n : ws.Cell(r, 2).Value = "回戦_" & n
                ws.Cell(r + 1, 1).Value = "No1_" & n : ws.Cell(r + 1, 2).Value = "チーム名1_" & n : ws.Cell(r + 1, 3).Value = "所属1_" & n
                ws.Cell(r + 2, 1).Value = "No2_" & n : ws.Cell(r + 2, 2).Value = "チーム名2_" & n : ws.Cell(r + 2, 3).Value = "所属2_" & n
            Next
            ws.Column(2).Width = 30
            wb.SaveAs(d & "対戦票.xlsx")
        End Using
        Return d & "対戦票.xlsx"
    End Function

    ''' <summary>
    ''' A match list template: a title in A1 and the placeholders in B3:L3 (会場_1 left out when 全部
    ''' is False).
    ''' </summary>
    Private Function 一覧雛形(ByVal d As String, ByVal 全部 As Boolean) As String
        Dim k() As String = {"NO_1", "回戦_1", "試合番号_1", "NO1_1", "チーム名1_1", "所属1_1", "NO2_1", "チーム名2_1", "所属2_1", "時刻_1", "会場_1"}
        Using wb As New XLWorkbook()
            Dim ws As IXLWorksheet = wb.AddWorksheet("一覧")
            ws.Cell("A1").Value = "対戦一覧"
            For i As Integer = 0 To If(全部, 10, 9)
                ws.Cell(3, i + 2).Value = k(i)
            Next
            wb.SaveAs(d & "一覧.xlsm")
        End Using
        Return d & "一覧.xlsm"
    End Function

    ''' <summary>
    ''' A league workbook: Sheet1 and Sheet2, and when 名簿 is True a Sheet3 with the header row NO,
    ''' チーム名, 所属 and 160 teams (team 3 without an affiliation).
    ''' </summary>
    Private Function リーグ表(ByVal 名簿 As Boolean) As String
        Dim p As String = Path.Combine(Path.GetTempPath(), "ExcelTests_リーグ戦.xlsx")
        Using wb As New XLWorkbook()
            wb.AddWorksheet("Sheet1").Cell("A1").Value = "リーグ戦"
            wb.AddWorksheet("Sheet2")
            If 名簿 Then
                Dim ws As IXLWorksheet = wb.AddWorksheet("Sheet3")
                ws.Cell("A1").Value = "NO" : ws.Cell("B1").Value = "チーム名" : ws.Cell("C1").Value = "所属"
                For i As Integer = 1 To 160
                    ws.Cell(i + 1, 1).Value = i
                    ws.Cell(i + 1, 2).Value = "チーム" & i
                    If i <> 3 Then ws.Cell(i + 1, 3).Value = "所属" & (i Mod 2)
                Next
            End If
            wb.SaveAs(p)
        End Using
        Return p
    End Function
End Class
