Imports System.Reflection
Imports TnmtPro.exe
Imports Xunit

''' <summary>
''' The sheet under the mouse (JOBS.md S1, S2 and the mouse parts of B3, B8, P4, P6): the tests
''' send mouse and drop events to 用紙 at document points (twips).
''' </summary>
Public Class SheetMouseTests

    ''' <summary>
    ''' Sends a left-button event to the main window's 用紙 handler at a document point in twips,
    ''' scaled by admin.SRate percent and divided by TwipsPerPixel into sheet pixels; at SRate 50 a
    ''' point 3000 twips in lands where 1500 would at SRate 100.
    ''' </summary>
    Private Shared Sub マウス(ByVal 名前 As String, ByVal x As Single, ByVal y As Single)
        Dim r As Single = admin.SRate / 100
        イベント(本体(), "用紙_" & 名前, New MouseEventArgs(MouseButtons.Left, 1, CInt(x * r / TwipsPerPixelX), CInt(y * r / TwipsPerPixelY), 0))
    End Sub

    ''' <summary>
    ''' One move carries the whole offset, so the handler must act on the distance between press and
    ''' release, not on small steps.
    ''' </summary>
    Private Shared Sub ドラッグ(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        マウス("MouseDown", x1, y1)
        マウス("MouseMove", x2, y2)
        マウス("MouseUp", x2, y2)
    End Sub

    ''' <summary>
    ''' A drop reports screen coordinates, unlike the mouse events, so the sheet pixel goes through
    ''' PointToScreen; the data is plain text, offered and accepted as Copy.
    ''' </summary>
    Private Shared Sub ドロップ(ByVal data As String, ByVal x As Single, ByVal y As Single)
        Dim r As Single = admin.SRate / 100
        Dim p As Point = 本体().用紙.PointToScreen(New Point(CInt(x * r / TwipsPerPixelX), CInt(y * r / TwipsPerPixelY)))
        イベント(本体(), "用紙_DragDrop", New DragEventArgs(New DataObject(DataFormats.Text, data), 0, p.X, p.Y, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>
    ''' Callers read the box again after an action, as P4 does, to compare with where it stands now.
    ''' </summary>
    Private Shared Function 名前Box(ByVal no As Short) As lndt
        Return Lin3(tx(5, no, 1))
    End Function

    <Fact>
    Public Sub S1_枠をクリックで選び_ドラッグで動かす()
        新規()
        Dim l As Single = wk(1).Left_X, t As Single = wk(1).Top
        ドラッグ(l, t + 1000, l + 567, t + 1283)
        Assert.Equal(CShort(1), ix)
        Assert.InRange(wk(1).Left_X - l, 567 - 20, 567 + 20)
        Assert.InRange(wk(1).Top - t, 283 - 20, 283 + 20)
    End Sub

    <Fact>
    Public Sub S2_名前欄を選びダブルクリックで選手編集_範囲選択でグループ()
        組合せ作成(4)
        Dim b As lndt = 名前Box(2)
        ' a name box is selected, but a drag does not move it off its slot
        ドラッグ(b.Left_X + b.Width / 2, b.Top + b.Height / 2, b.Left_X + b.Width / 2 + 567, b.Top + b.Height / 2)
        Assert.Equal("BON", NowStatus)
        Assert.Equal(CShort(2), ActL.No)
        Assert.Equal(b.Left_X, 名前Box(2).Left_X)
        Assert.True(Unt(0).Visible)
        イベント(本体(), "用紙_DoubleClick")
        Assert.True(Global.TnmtPro.exe.My.MyProject.Forms.FormC.Visible)
        Global.TnmtPro.exe.My.MyProject.Forms.FormC.Close()
        ドラッグ(wk(1).Left_X + 100, wk(1).Top + 100, wk(1).Left_X + wk(1).Width - 100, wk(1).Top + wk(1).Height - 100)
        Assert.True(gpcnt >= 3)
        Assert.True(Grp.Visible)
    End Sub

    <Fact>
    Public Sub S2_文字をドラッグで動かす()
        組合せ作成(4)
        Dim i As Short = 1
        Txt2(i).Text = "優勝"
        Dim l As Single = Txt2(i).Left_X, t As Single = Txt2(i).Top
        ドラッグ(l + Txt2(i).Width / 2, t + Txt2(i).Height / 2, l + Txt2(i).Width / 2 + 567, t + Txt2(i).Height / 2)
        Assert.Equal("TTV", NowStatus)
        Assert.InRange(Txt2(i).Left_X - l, 567 - 20, 567 + 20)
    End Sub

    <Fact>
    Public Sub B3_ワンクリック罫線で名前欄から罫線()
        組合せ作成(4, False)
        ' n counts the lines before the press, so exactly one new line, numbered 1, is expected.
        Dim n As Short = admin.lcnt(1)
        OneKeisen = 1
        Dim b As lndt = 名前Box(1)
        マウス("MouseDown", b.Left_X + b.Width / 2, b.Top + b.Height / 2)
        ' Reset before the asserts so that a failing one cannot leave one-click lines on for later
        ' tests.
        OneKeisen = 0
        Assert.Equal(n + 1, admin.lcnt(1))
        Assert.Equal(CShort(1), Lin1(admin.lcnt(1)).No)
    End Sub

    <Fact>
    Public Sub P4_一覧の行を名前欄にドロップ()
        Dim f7 As Form7 = Global.TnmtPro.exe.My.MyProject.Forms.Form7
        組合せ作成(4)
        本体().Cmd選手.PerformClick()
        f7.NameGrid.Rows.Insert(1, 1)
        f7.NameGrid.Rows(1).Cells(2).Value = "山田"
        f7.NameGrid.Rows(1).Cells(3).Value = "関東"
        Dim b As lndt = 名前Box(3)
        ' Status ND makes the dropped text "1" read as a row number of Form7's list.
        NowStatus = "ND"
        ドロップ("1", b.Left_X + b.Width / 2, b.Top + b.Height / 2)
        Assert.Equal("山田", Txt1(tx(2, 3, 1)).Text)
        ' the frame is refitted: the affiliation, measured, stands after the name inside its box
        Dim n As txdt = Txt1(tx(2, 3, 1)), s As txdt = Txt1(tx(3, 3, 1))
        b = 名前Box(3)
        Assert.True(s.Width > 0)
        ' The affiliation starts at or after the name's right edge and ends inside the box.
        Assert.InRange(s.Left_X, n.Left_X + n.Width, b.Left_X + b.Width - s.Width)
        f7.Close()
    End Sub

    <Fact>
    Public Sub B8_単語をドロップ()
        Dim fl As FormL = Global.TnmtPro.exe.My.MyProject.Forms.FormL
        組合せ作成(4)
        本体().単語挿入.PerformClick()
        Dim n As Short = admin.Tcnt(7)
        NowStatus = "RT"
        ドロップ("東京" & vbLf & "大阪" & vbLf, wk(1).Left_X + 3000, wk(1).Top + 3000)
        Assert.Equal(n + 2, admin.Tcnt(7))
        Assert.Equal("大阪", Txt7(admin.Tcnt(7)).Text)
        Assert.Equal("CW", Txt7(admin.Tcnt(7)).kind)
        Assert.True(Txt7(admin.Tcnt(7)).Top > Txt7(n + 1).Top)
        fl.Close()
    End Sub

    <Fact>
    Public Sub P6_Altドラッグで選手を入れ替え()
        組合せ作成(4)
        Txt1(tx(2, 1, 1)).Text = "山田"
        Txt1(tx(2, 4, 1)).Text = "佐藤"
        Dim a As lndt = 名前Box(1), b As lndt = 名前Box(4)
        マウス("MouseDown", a.Left_X + a.Width / 2, a.Top + a.Height / 2)
        ' Setting the private 操作 to "S" between press and release turns the release over box 4
        ' into a swap of slots 1 and 4.
        GetType(Form1).GetField("操作", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(本体(), "S")
        マウス("MouseUp", b.Left_X + b.Width / 2, b.Top + b.Height / 2)
        Assert.Equal("佐藤", Txt1(tx(2, 1, 1)).Text)
        Assert.Equal("山田", Txt1(tx(2, 4, 1)).Text)
    End Sub
End Class
