Imports System.Reflection
Imports TnmtPro.exe
Imports Xunit

''' <summary>
''' Building and formatting the bracket (JOBS.md B1-B9): each form opened from the main window and
''' its OK path, then the rules those jobs rest on.
''' </summary>
Public Class BracketTests

    ''' <summary>
    ''' Each read calls 本体() again instead of keeping a reference, so a test sees whatever form that
    ''' call returns at that moment.
    ''' </summary>
    Private Shared ReadOnly Property 画面() As Form1
        Get
            Return 本体()
        End Get
    End Property

    ''' <summary>
    ''' Visible (not deleted) lines or boxes of one kind in frame w.
    ''' </summary>
    Private Function 線数(ByVal Lin() As lndt, ByVal cnt As Short, ByVal kind As String, ByVal w As Short) As Integer
        Dim i, n As Integer
        ' Entries are read from 1 to cnt, so slot 0 and anything past cnt are never counted; e.g.
        ' cnt 8 on a longer array counts only entries 1 to 8.
        For i = 1 To cnt
            ' Anything but Visible "2" counts, so an entry with Visible "1" is included here,
            ' while 文字 below takes only "0".
            If Lin(i).kind = kind And Lin(i).Wx = w And Lin(i).Visible <> "2" Then n += 1
        Next i
        Return n
    End Function

    Private Function 文字(ByVal txt() As txdt, ByVal cnt As Short, ByVal kind As String, ByVal w As Short) As List(Of String)
        ' Texts are collected in array order, and an empty list comes back when nothing of that
        ' kind is visible in frame w.
        Dim r As New List(Of String)
        For i As Integer = 1 To cnt
            If txt(i).kind = kind And txt(i).Wx = w And txt(i).Visible = "0" Then r.Add(txt(i).Text)
        Next i
        Return r
    End Function

    ''' <summary>
    ''' A handler of a form run with the control that raises it as the sender.
    ''' </summary>
    Private Sub 操作(ByVal f As Object, ByVal name As String, ByVal sender As Object, ByVal e As EventArgs)
        ' The handler is looked up by name on the runtime type, private ones included, and called
        ' with exactly two arguments; a name that matches no method leaves GetMethod returning
        ' Nothing, and the Invoke then fails.
        f.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(f, New Object() {sender, e})
    End Sub

    <Fact>
    Public Sub B1_8人で罫線まで自動なら名前欄8_試合7_優勝者Box()
        組合せ作成(8)
        ' Eight entrants fill three rounds exactly, since 2 × 2 × 2 = 8.
        Assert.Equal(CShort(8), wk(1).cnt)
        Assert.Equal(CShort(3), wk(1).Fight)
        ' 8 name boxes, then 14 lines each of L2 and L3, twice the 7 matches the test name gives,
        ' and one BV box.
        Assert.Equal(8, 線数(Lin3, admin.lcnt(3), "ON", 1))
        Assert.Equal(14, 線数(Lin1, admin.lcnt(1), "L2", 1))
        Assert.Equal(14, 線数(Lin1, admin.lcnt(1), "L3", 1))
        Assert.Equal(1, 線数(Lin2, admin.lcnt(2), "BV", 1))
        Assert.Equal("基本設定", tmpCaption(tmpNo))
        ' The strip runs from 30 above to 30 below Top, so a line drawn along Top lies in its
        ' middle.
        Assert.True(描画あり(Lin1(1).Left_X, Lin1(1).Top - 30, Lin1(1).Width, 60))
    End Sub

    <Fact>
    Public Sub B1_100人は2ページの予選枠と決勝枠_行数確認で行数を変えて再描画()
        Dim f2 As Form2
        組合せ作成(100)
        ' 100 entrants are checked as two frames of 50, with wk(3) sharing the group number of
        ' wk(1).
        Assert.Equal(CShort(3), admin.wkcnt)
        Assert.Equal(CShort(50), wk(2).cnt)
        Assert.Equal(CShort(1), wk(3).kind)
        Assert.Equal(wk(1).ZNO, wk(3).ZNO)
        ' ix and NowPage are set before Cmd基本, and the changed rows are later read back as wk(1)
        ' and wk(2).
        ix = 1 : NowPage = 1
        画面.Cmd基本.PerformClick()
        f2 = Global.TnmtPro.exe.My.MyProject.Forms.Form2
        Assert.True(f2._OptNew_1.Checked)
        f2.CmdGyosu.PerformClick()
        Dim fj As FormJ = Global.TnmtPro.exe.My.MyProject.Forms.FormJ
        ' 48 + 52 keeps the total at 100; FormJ's OK is clicked before Form2's, and only after
        ' both do the counts reach wk(1) and wk(2).
        fj.DataGrid1.Rows(0).Cells(3).Value = 48
        fj.DataGrid1.Rows(1).Cells(3).Value = 52
        fj.CmdOK.PerformClick()
        f2.CmdOK.PerformClick()
        Assert.Equal(CShort(48), wk(1).cnt)
        Assert.Equal(CShort(52), wk(2).cnt)
    End Sub

    <Fact>
    Public Sub B1_エントリー数の上限は他のグループを除いた残り_回戦数は最大の3回上まで()
        Dim f2 As Form2
        組合せ作成(8)
        画面.CmdNewPage.PerformClick()
        画面.Cmd基本.PerformClick()
        f2 = Global.TnmtPro.exe.My.MyProject.Forms.Form2
        Assert.Equal("(2040)まで", f2.Label2.Text)
        ' Setting Text raises no Leave event, so the handler is run by hand to recompute the
        ' rounds.
        f2.TxtEntry.Text = 9
        イベント(f2, "TxtEntry_Leave")
        ' 9 entrants exceed the 8 that three rounds hold, so 4 rounds are proposed.
        Assert.Equal("4", f2.TxtFight.Text)
        ' 7 is the proposed 4 plus 3, the upper end the test name allows.
        f2.TxtFight.Text = 7
        f2.CmdOK.PerformClick()
        Assert.Equal(CShort(7), wk(2).Fight)
        Assert.Equal(CShort(9), wk(2).cnt)
    End Sub

    <Fact>
    Public Sub B1_2ページ目の両やぐらをペア数2から1にして再描画すると行数は6と6()
        Dim f2 As Form2
        組合せ作成(8)
        画面.CmdNewPage.PerformClick()
        ' The same Form2 variable is reassigned on each pass, so the checks after the loop read
        ' the form opened on the second pass with pair count 1.
        For Each ペア As String In {"2", "1"}
            画面.Cmd基本.PerformClick()
            f2 = Global.TnmtPro.exe.My.MyProject.Forms.Form2
            If ペア = "2" Then
                f2.TxtEntry.Text = 12
                イベント(f2, "TxtEntry_Leave")
                ' Setting Checked raises no mouse event, so Optype_MouseUp is called through 操作
                ' with a left-button click.
                f2._Optype_3.Checked = True
                操作(f2, "Optype_MouseUp", f2._Optype_3, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
            End If
            f2.CmbPair.Text = ペア
            f2.CmdOK.PerformClick()
        Next
        Assert.True(f2._OptNew_1.Checked)
        Assert.Equal(CShort(12), wk(2).cnt)
        ' 12 entrants land as two blocks of 6 rows.
        Assert.Equal(CShort(6), blk(2, 1, 1).gyo)
        Assert.Equal(CShort(6), blk(2, 1, 2).gyo)
        Assert.Equal(20, 線数(Lin1, admin.lcnt(1), "L2", 2))
    End Sub

    <Fact>
    Public Sub B1_断られたページ数はペア数を戻しても言い直さない()
        新規().Cmd基本.PerformClick()
        Dim f2 As Form2 = Global.TnmtPro.exe.My.MyProject.Forms.Form2
        f2.TxtEntry.Text = 8
        イベント(f2, "TxtEntry_Leave")
        f2._Optype_3.Checked = True
        操作(f2, "Optype_MouseUp", f2._Optype_3, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        f2.CmbPair.Text = "2"
        応答()
        f2.CmbPage.Text = "8"
        f2.CmbPair.Text = "1"
        Assert.Equal({"エントリー数に対するページ数がおかしいです"}, 見た画面)
        Assert.Equal(CShort(1), wtmp.AllPg)
        ' The form is still open after the refused value, so it is closed here.
        f2.Close()
    End Sub

    <Fact>
    Public Sub B2_決勝枠の型_決定戦追加_枠追加()
        組合せ作成(100)
        ' The settings button is pointed at the finals frame, which makes FormA, not Form2, the
        ' form that opens.
        ix = 3 : NowPage = wk(3).Page
        画面.Cmd基本.PerformClick()
        Dim fa As FormA = Global.TnmtPro.exe.My.MyProject.Forms.FormA
        Assert.True(fa.Visible)
        fa._OptBest_4.Checked = True
        fa.CmdOK.PerformClick()
        Assert.Equal(CShort(4), wk(3).cnt)
        Assert.Equal(4, 線数(Lin3, admin.lcnt(3), "ON", 3))

        ' act gives the spot for the new frame, 5000 below the top margin.
        act.x = 余白枠.LEFT : act.y = 余白枠.Top + 5000
        画面.決定戦(0).PerformClick()
        Assert.Equal(CShort(4), admin.wkcnt)
        Assert.Equal(CShort(3), wk(4).kind)
        ' The added playoff frame keeps the group number of frame 1.
        Assert.Equal(wk(1).ZNO, wk(4).ZNO)
        Assert.Contains("3位決定戦", 文字(Txt6, admin.Tcnt(6), "CT", 4))

        画面.枠追加.PerformClick()
        Assert.Equal(CShort(5), admin.wkcnt)
        ' After 枠追加 the current frame is the new, empty one.
        Assert.Equal(CShort(5), ix)
        Assert.Equal(CShort(0), wk(5).cnt)
    End Sub

    <Fact>
    Public Sub B3_名前欄だけの組合せに罫線自動で罫線が付く_設定画面が幅を決める()
        組合せ作成(8, False)
        ' Built without lines, frame 1 starts with no L2 line until Cmd罫線 adds all 14.
        Assert.Equal(0, 線数(Lin1, admin.lcnt(1), "L2", 1))
        画面.Cmd罫線.PerformClick()
        Assert.Equal(14, 線数(Lin1, admin.lcnt(1), "L2", 1))
        Assert.Equal("罫線自動", tmpCaption(tmpNo))

        Dim fv As FormV = Global.TnmtPro.exe.My.MyProject.Forms.FormV
        ShowForm(fv, 0, 画面)
        Assert.Equal(2, fv.Combo1.Items.Count)
        fv.Combo1.Text = "2"
        fv.CmdOK.PerformClick()
        Assert.Equal(CShort(2), AutoKeisen)
        Dim fy As FormY = Global.TnmtPro.exe.My.MyProject.Forms.FormY
        ShowForm(fy, 0, 画面)
        fy.Combo1.Text = "1"
        fy.CmdOK.PerformClick()
        Assert.Equal(CShort(1), OneKeisen)
        ' These globals outlive the test, and the tests share one process run one at a time, so
        ' they are put back to 0.
        AutoKeisen = 0 : OneKeisen = 0
    End Sub

    <Fact>
    Public Sub B4_枠の位置とサイズ_やぐら幅と自動に戻す()
        組合せ作成(8)
        ' The box's offset from the frame edge is kept, so moving the frame can be shown to carry
        ' the boxes with it.
        Dim x As Single = Lin3(1).Left_X - wk(1).Left_X
        画面.枠のサイズ.PerformClick()
        Dim f6 As Form6 = Global.TnmtPro.exe.My.MyProject.Forms.Form6
        f6._Txt余白_1.Text = "30"
        f6.CmdOK.PerformClick()
        ' Units here are 56.7 per millimetre: a 30 margin gives 1701, and 10 below gives 567.
        Assert.Equal(1701.0, wk(1).Left_X, 0)
        Assert.Equal(x, Lin3(1).Left_X - wk(1).Left_X, 0)

        ' The automatic width is saved, so 自動に戻す can be shown to restore it.
        Dim auto As Single = MSz(1).Δw
        画面.やぐら幅.PerformClick()
        Dim fe As FormE = Global.TnmtPro.exe.My.MyProject.Forms.FormE
        応答()
        fe.Text1.Text = "999"
        ' 999 is refused with a message and the form stays open, so 10 can be entered and
        ' accepted.
        fe.CmdOK.PerformClick()
        Assert.Equal({"値が大きすぎるようです"}, 見た画面)
        fe.Text1.Text = "10"
        fe.CmdOK.PerformClick()
        Assert.Equal(567.0, MSz(1).Δw, 0)
        画面.やぐら幅.PerformClick()
        fe = Global.TnmtPro.exe.My.MyProject.Forms.FormE
        fe.自動に戻す.PerformClick()
        fe.CmdOK.PerformClick()
        Assert.Equal(auto, MSz(1).Δw, 0)
    End Sub

    <Fact>
    Public Sub B5_用紙を横にすると枠が広がり_画面に収まる倍率になる()
        組合せ作成(8)
        Dim w As Single = wk(1).Width
        画面.用紙設定.PerformClick()
        Dim f9 As Form9 = Global.TnmtPro.exe.My.MyProject.Forms.Form9
        f9._Opt用紙向き_2.Checked = True
        f9.CmdOK.PerformClick()
        Assert.True(Paper.Landscape)
        Assert.True(Paper.Width > Paper.Height)
        Assert.True(wk(1).Width > w)
        ' A4 portrait at 100% is 1122 pixels high, more than the 1024 of the test screen.
        画面.用紙設定.PerformClick()
        f9 = Global.TnmtPro.exe.My.MyProject.Forms.Form9
        f9._Opt用紙向き_1.Checked = True
        f9.CmdOK.PerformClick()
        ' 1122 pixels at 75% is about 842, within the 1024-pixel test screen.
        Assert.Equal(CShort(75), admin.SRate)
        Assert.True(画面.用紙.Height <= Screen.PrimaryScreen.Bounds.Height)
    End Sub

    <Fact>
    Public Sub B5_ユーザ定義の用紙は寸法を入力する()
        組合せ作成(8)
        画面.用紙設定.PerformClick()
        Dim f9 As Form9 = Global.TnmtPro.exe.My.MyProject.Forms.Form9
        ' The index of the entry with Size 256 is found in SzDef.
        Dim i As Integer = Array.FindIndex(SzDef, Function(d) d.Size = 256)
        Dim 初期値 As String = ""
        応答(Sub(fb)
               初期値 = fb._TxtLng_1.Text
               fb._TxtLng_1.Text = "300" : fb._TxtLng_2.Text = "400"
               fb.CmdOK.PerformClick()
           End Sub)
        f9.Cmb用紙.SelectedIndex = i
        f9.CmdOK.PerformClick()
        Assert.Equal("297", 初期値)
        Assert.Equal(CShort(256), Paper.Size)
        ' 400 mm × 56.7 = 22680 and 300 mm × 56.7 = 17010.
        Assert.Equal(22680.0, Paper.Width, 0)
        Assert.Equal(17010.0, Paper.Height, 0)
        ' printed on paper of 300 x 400 mm (1/100 inch) turned to landscape
        Dim f5 As Form5 = Global.TnmtPro.exe.My.MyProject.Forms.Form5
        Dim 頁 As Printing.PageSettings = Nothing
        ' The handler is attached only around Cmd印刷, so the page settings of that one print are
        ' caught and later printing is left alone.
        Dim h As Printing.PrintPageEventHandler = Sub(s, e) 頁 = e.PageSettings
        画面.印刷.PerformClick()
        f5.Opt現頁.Checked = True
        AddHandler pd.PrintPage, h
        f5.Cmd印刷.PerformClick()
        RemoveHandler pd.PrintPage, h
        ' In hundredths of an inch, 300 mm is 11.81 inches, giving 1181, and 400 mm gives 1575.
        Assert.Equal({1181, 1575}, {頁.PaperSize.Width, 頁.PaperSize.Height})
        Assert.True(頁.Landscape)
    End Sub

    <Fact>
    Public Sub B6_フォント_線種_Box_選択線のプロパティ()
        組合せ作成(8)
        ' The name group 1 takes 番号, 名前, 所属 and その他 (2 to 4), which have no item of their own.
        Assert.Empty(画面.フォント.DropDownItems.Cast(Of ToolStripItem).Where(Function(x) CShort(x.Tag) >= 2 And CShort(x.Tag) <= 4))
        Dim it As ToolStripItem = 画面.フォント.DropDownItems.Cast(Of ToolStripItem).First(Function(x) CShort(x.Tag) = 1)
        it.PerformClick()
        Dim fd As FormD = Global.TnmtPro.exe.My.MyProject.Forms.FormD
        Assert.Equal("第1枠の名前欄フォント・文字間隔", fd.Text)
        Assert.Equal(SystemColors.Window, fd.項目隙間.BackColor)
        fd._Check2_2.Checked = True
        fd.文字間隔.Text = "50"
        fd.CmdOK.PerformClick()
        Assert.Equal(CShort(50), BFont(Txt1(tx(2, 1, 1)).Fontp).ww)

        画面.線種.PerformClick()
        Dim fk As FormK = Global.TnmtPro.exe.My.MyProject.Forms.FormK
        fk._LWidth_1.SelectedIndex = 2
        fk.CmdOK.PerformClick()
        ' List index 2 gives width 3 here, and index 4 gives 5 below.
        Assert.Equal(CShort(3), BLine(Lin1(1).LineP).BorderWidth)

        it = 画面.Boxプロパティ.DropDownItems.Cast(Of ToolStripItem).First(Function(x) CStr(x.Tag) = "ON")
        it.PerformClick()
        Dim fp As FormP = Global.TnmtPro.exe.My.MyProject.Forms.FormP
        fp.CmbLineKind.SelectedIndex = 1
        fp.CmdOK.PerformClick()
        Assert.NotEqual(CShort(0), Bshape(Lin3(1).LineP).LineKind)

        ' The selection state of the first Lin1 line is set by hand, so FormT changes only that
        ' line: Lin1(2) keeps the 3 FormK gave it.
        NowStatus = "L" & Lin1(1).kind : ActL = Lin1(1) : act = New dtF : act.id = 1 : gpcnt = 0
        Dim ft As FormT = Global.TnmtPro.exe.My.MyProject.Forms.FormT
        ShowForm(ft, 0, 画面)
        ft.LWidth.SelectedIndex = 4
        ft.CmdOK.PerformClick()
        Assert.Equal(CShort(5), BLine(Lin1(1).LineP).BorderWidth)
        Assert.Equal(CShort(3), BLine(Lin1(2).LineP).BorderWidth)
    End Sub

    <Fact>
    Public Sub B7_試合番号は会場ごとの付加文字_試合進行予定と日付の分割線()
        組合せ作成(8)
        画面.試合番号設定.PerformClick()
        Dim fx As FormX = Global.TnmtPro.exe.My.MyProject.Forms.FormX
        fx.Combo1.Text = "2"
        fx.Combo2.Text = "A"
        ' Two venues, starting at letter A, split the 7 match numbers into 4 with A and 3 with B.
        fx.CmdOK.PerformClick()
        Dim no As List(Of String) = 文字(Txt3, admin.Tcnt(3), "TO", 1)
        Assert.Equal(7, no.Count)
        Assert.Equal(4, no.Where(Function(s) s.StartsWith("A")).Count)
        Assert.Equal(3, no.Where(Function(s) s.StartsWith("B")).Count)
        Assert.True(画面.試合番号を表示.Checked)

        画面.試合進行予定.PerformClick()
        Dim fu As FormU = Global.TnmtPro.exe.My.MyProject.Forms.FormU
        fu.Txtymd.Text = "2024/05/03" : fu.TxtFight1.Text = "1" : fu.TxtFight2.Text = "2"
        fu.TxtPCnt.Text = "2" : fu.TxtStart.Text = "9:00" : fu.TxtEnd.Text = "12:00" : fu.TxtInterval.Text = "30"
        fu.CmdTimeSet.PerformClick()
        ' CmdTimeSet pads the start time to two-digit hours.
        Assert.Equal("09:00", fu.TxtStart.Text)
        fu.Txtymd.Text = "2024/05/04" : fu.TxtFight1.Text = "3" : fu.TxtFight2.Text = "3" : fu.TxtPCnt.Text = "1"
        fu.CmdTimeSet.PerformClick()
        fu.CmdOK.PerformClick()
        fu.Close()
        Dim yotei As List(Of String) = 文字(Txt3, admin.Tcnt(3), "TY", 1)
        Assert.Equal(7, yotei.Count)
        Assert.Contains("第2会場" & vbLf & "09:30", yotei)
        ' TxtA goes with Tcnt(10), as Txt3 goes with Tcnt(3) and Txt6 with Tcnt(6); the two days
        ' give two BT texts.
        Assert.Equal(2, 文字(TxtA, admin.Tcnt(10), "BT", 1).Count)
        Assert.Equal(1, 線数(Lin5, admin.lcnt(5), "BL", 1))
    End Sub

    <Fact>
    Public Sub B7_試合時刻の書式()
        Dim s As String = ""
        Assert.True(jikoku_Format("9:5", s))
        Assert.Equal("09:05", s)
        ' "95" is read as one hour digit and one minute digit, while a three-digit "930" is
        ' refused.
        Assert.True(jikoku_Format("95", s))
        Assert.Equal("09:05", s)
        ' A full-width colon is accepted and comes back as an ASCII one.
        Assert.True(jikoku_Format("23：59", s))
        Assert.Equal("23:59", s)
        Assert.False(jikoku_Format("24:00", s))
        Assert.False(jikoku_Format("12:60", s))
        Assert.False(jikoku_Format("1:2:3", s))
        Assert.False(jikoku_Format("930", s))
        Assert.False(jikoku_Format("9時", s))
    End Sub

    <Fact>
    Public Sub B8_コメントの挿入と更新_単語の並べ替えと貼付_試合番号の編集()
        組合せ作成(8)
        ActP.x = 0 : ActP.y = 0
        画面.コメント挿入.PerformClick()
        Dim ff As FormF = Global.TnmtPro.exe.My.MyProject.Forms.FormF
        ff.RTextBox1.Text = "第1回大会"
        ff.TxtY.Text = "40"
        ' k is taken before the insert, so it names the slot the new comment fills.
        Dim k As Short = admin.Tcnt(6) + 1
        応答()
        ff.TxtX.Text = "300"
        ff.CmdOK.PerformClick()
        Assert.Equal({"0 以上210より小さい数字を入れて下さい"}, 見た画面)
        ff.TxtX.Text = "20"
        ff.CmdOK.PerformClick()
        Assert.Equal(k, admin.Tcnt(6))
        Assert.Equal("第1回大会", Txt6(k).Text)
        ' 40 mm × 56.7 = 2268.
        Assert.Equal(2268.0, Txt6(k).Top, 0)
        Assert.True(描画あり(Txt6(k).Left_X, Txt6(k).Top, Txt6(k).Width, Txt6(k).Height))

        ' With act pointing at the existing CT text, the reopened FormF edits comment k instead of
        ' adding one.
        ActT = Txt6(k) : act = New dtF : act.id = k : act.kind = "CT" : act.x = 1 : act.y = 1 : ActP = act
        ShowForm(Global.TnmtPro.exe.My.MyProject.Forms.FormF, 0, 画面)
        ff = Global.TnmtPro.exe.My.MyProject.Forms.FormF
        ff.RTextBox1.Text = "変更後"
        ff.CmdOK.PerformClick()
        Assert.Equal("変更後", Txt6(k).Text)

        FormL_Flg = True
        画面.単語挿入.PerformClick()
        Dim fl As FormL = Global.TnmtPro.exe.My.MyProject.Forms.FormL
        For Each w As String In {"b", "c", "a"}
            fl.Text1.Text = w
            fl._CmdAdd_1.PerformClick()
        Next
        Clipboard.SetText("d")
        操作(fl, "List1_MouseDown", fl._List1_1, New MouseEventArgs(MouseButtons.Right, 1, 2, 2, 0))
        fl.List編集.Close()
        fl.昇順ソート.PerformClick()
        fl.貼付.PerformClick()
        Assert.Equal({"a", "b", "c", "d"}, fl._List1_1.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
        ' Items 1 and 2 are b and c, so a and d remain after the confirmed delete.
        fl._List1_1.SetSelected(1, True) : fl._List1_1.SetSelected(2, True)
        応答("Yes") : fl.CmdDel.PerformClick()
        Assert.Equal({"a", "d"}, fl._List1_1.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
        ' the file panel closed by cancelling its dialog gives the alignment choices back
        fl.CmdOpen.PerformClick()
        応答()
        fl.CmdFileOpen.PerformClick()
        Assert.True(fl.Frame3.Enabled)
        ' a save that cannot be written (its .txt name is a folder) says so
        Dim 保存先 As String = IO.Path.Combine(IO.Path.GetTempPath(), "B8単語")
        IO.Directory.CreateDirectory(保存先 & ".txt")
        応答(保存先 & ".dat")
        fl.CmdSave.PerformClick()
        Assert.EndsWith("保存できませんでした", 見た画面.Last())
        ' a saved word file opens again with its Japanese words
        fl.Text1.Text = "東京"
        fl._CmdAdd_2.PerformClick()
        応答(保存先 & "2.dat")
        fl.CmdSave.PerformClick()
        ' The list is cleared first, so 東京 can only come back from the file.
        fl._List1_2.Items.Clear()
        fl.CmdOpen.PerformClick()
        応答(保存先 & "2.txt")
        fl.CmdFileOpen.PerformClick()
        Assert.Contains("東京", fl._List1_2.Items.Cast(Of Object).Select(Function(o) o.ToString()))
        fl.Close()

        画面.試合番号設定.PerformClick()
        ' FormX's OK with its current settings lays the match numbers out again before one is
        ' picked for editing.
        Global.TnmtPro.exe.My.MyProject.Forms.FormX.CmdOK.PerformClick()
        ' The first visible TO text is picked, and FormI is opened on it through ActT and act.
        k = Array.FindIndex(Txt3, Function(t) t.kind = "TO" And t.Visible = "0")
        ActT = Txt3(k) : act = New dtF : act.id = k : act.kind = "TO" : ActP = act
        Dim fi As FormI = Global.TnmtPro.exe.My.MyProject.Forms.FormI
        ShowForm(fi, 0, 画面)
        fi.RTextBox1.Text = "準決勝"
        fi.CmdOK.PerformClick()
        Assert.Equal("準決勝", Txt3(k).Text)
    End Sub

    <Fact>
    Public Sub B9_枠を別ページへ貼付け_一括削除で空の枠に戻る()
        組合せ作成(8)
        Txt1(tx(2, 1, 1)).Text = "山田"
        画面.枠コピー.PerformClick()
        画面.CmdNewPage.PerformClick()
        画面.枠貼付.PerformClick()
        Assert.Equal(CShort(8), wk(2).cnt)
        ' The pasted frame gets a group number of its own, not frame 1's.
        Assert.NotEqual(wk(1).ZNO, wk(2).ZNO)
        Assert.Equal("山田", Txt1(tx(2, 1, 2)).Text)
        Assert.Equal(CShort(2), Txt1(tx(2, 1, 2)).Page)
        Assert.Equal(14, 線数(Lin1, admin.lcnt(1), "L2", 2))
        Assert.True(描画あり(Lin3(tx(5, 1, 2)).Left_X, Lin3(tx(5, 1, 2)).Top, Lin3(tx(5, 1, 2)).Width, Lin3(tx(5, 1, 2)).Height))

        画面.一括削除.PerformClick()
        ' 一括削除 empties only frame 2: frame 1 still has its 14 L2 lines.
        Assert.Equal(CShort(0), wk(2).cnt)
        Assert.Equal(0, 線数(Lin1, admin.lcnt(1), "L2", 2))
        Assert.Equal(0, 線数(Lin3, admin.lcnt(3), "ON", 2))
        Assert.Equal(14, 線数(Lin1, admin.lcnt(1), "L2", 1))
        Assert.Equal("一括削除", tmpCaption(tmpNo))
    End Sub
End Class
