Imports TnmtPro.exe
Imports Xunit

''' <summary>
''' Jobs of the main window (JOBS.md M1-M11).
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Each test drives the main window as a user would, by clicking its menu items and buttons
    ''' with PerformClick, and then checks the shared module-level document state and the bitmap
    ''' painted on the paper. Tests begin from a fresh document through 新規 or 組合せ作成, because that
    ''' state is global and carries over from one test to the next. Message-box answers are queued
    ''' with 応答 before the click that raises the prompt, and the texts shown are read back from
    ''' 見た画面. Forms opened by a click come from the My.Forms instances and are closed by the test.
    ''' </summary>
    <Fact>
    Public Sub M1_起動すると1ページ目に空の枠が1つあり用紙に描かれる()
        Dim f As Form1 = 新規()
        Assert.Equal(CShort(1), admin.wkcnt)
        Assert.Equal(CShort(1), wk(1).Page)
        Assert.Equal(CShort(0), wk(1).cnt)
        Assert.Equal(CShort(1), NowPage)
        ' the frame's left edge is drawn, its middle is blank
        Assert.True(描画あり(wk(1).Left_X - 30, wk(1).Top + 300, 60, 300))
        Assert.False(描画あり(wk(1).Left_X + 300, wk(1).Top + 300, 300, 300))
    End Sub

    ''' <summary>
    ''' The main form is fetched through 本体() on every access rather than cached, so each use gets
    ''' whatever 本体 returns at that moment.
    ''' </summary>
    Private Shared ReadOnly Property 画面() As Form1
        Get
            Return 本体()
        End Get
    End Property

    <Fact>
    Public Sub M2_新規作成で空の1枠に戻る()
        組合せ作成(4)
        Assert.Equal(CShort(4), wk(1).cnt)
        ' unsaved changes: Cancel keeps the document, No goes on
        応答("Cancel")
        画面.新規.PerformClick()
        ' The first message shown is the unsaved-changes question, and answering Cancel must leave
        ' the 4-entry frame untouched.
        Assert.Contains("保存しますか", 見た画面(0))
        Assert.Equal(CShort(4), wk(1).cnt)
        応答("No")
        画面.新規.PerformClick()
        Assert.Equal(CShort(1), admin.wkcnt)
        Assert.Equal(CShort(0), wk(1).cnt)
        Assert.Equal(CShort(0), admin.Tcnt(1))
        ' After answering No, the stored file path is cleared as well as the frames, so the new
        ' document has no save target.
        Assert.Equal("", Sv.Fdir(1))
    End Sub

    <Fact>
    Public Sub M3_M4_保存して開くと同じ内容()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "M3試験.tor")
        組合せ作成(4)
        Txt1(tx(2, 1, 1)).Text = "山田"
        ' Setting the path directly lets 上書き保存 write to this file without going through a save
        ' dialog.
        Sv.Fdir(1) = path
        画面.上書き保存.PerformClick()
        画面.新規.PerformClick()
        画面.ファイル読込(path)
        Assert.Equal(path, Sv.Fdir(1))
        Assert.Equal(CShort(4), wk(1).cnt)
        Assert.Equal("山田", Txt1(tx(2, 1, 1)).Text)
        Assert.Contains("M3試験", 画面.Text)
        ' a file that is no tournament file: a message, and the open document stays
        Dim bad As String = IO.Path.Combine(IO.Path.GetTempPath(), "M4試験.tor")
        ' Two comma-separated lines stand in for a file in the wrong format, and loading it must
        ' be refused.
        IO.File.WriteAllText(bad, "a,b" & vbCrLf & "c,d" & vbCrLf)
        応答()
        画面.ファイル読込(bad)
        Assert.Contains("読み込めません", 見た画面(0))
        Assert.Equal(path, Sv.Fdir(1))
        Assert.Equal("山田", Txt1(tx(2, 1, 1)).Text)
        Assert.Contains("M3試験", 画面.Text)
        ' a save that is not written (its folder is gone): a message, and the edit stays unsaved
        Dim 消える As String = IO.Path.Combine(IO.Path.GetTempPath(), "M3消える")
        IO.Directory.CreateDirectory(消える)
        IO.File.Copy(path, 消える & "/M3移動.tor", True)
        画面.ファイル読込(消える & "/M3移動.tor")
        ' The folder is deleted after the copy is opened, so the overwrite-save that follows
        ' points into a folder that no longer exists.
        IO.Directory.Delete(消える, True)
        画面.試合番号を表示.PerformClick()
        応答()
        画面.上書き保存.PerformClick()
        Assert.Contains("保存できませんでした", 見た画面(0))
        Assert.True(編集済み)
    End Sub

    <Fact>
    Public Sub M4_6_0以前の形式は枠ごとに優勝者名の手動フラグを決める()
        ' a 両やぐら frame of 2 pairs whose second champion text was deleted, then its finals frame
        新規().Cmd基本.PerformClick()
        Dim f2 As Form2 = Global.TnmtPro.exe.My.MyProject.Forms.Form2
        f2.TxtEntry.Text = 8
        イベント(f2, "TxtEntry_Leave")
        f2._Optype_3.Checked = True
        ' Optype_MouseUp is non-public, so it is invoked through reflection with a left-click
        ' argument; this makes the form react as it would to a real click on the option it just
        ' checked.
        f2.GetType().GetMethod("Optype_MouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f2, {f2._Optype_3, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
        f2.CmbPair.Text = "2"
        f2.CmdOK.PerformClick()
        Txt2(2).Visible = "2"
        ' read_Version 600 marks the document as the old format before 過去修正 runs its conversion.
        Paper.read_Version = 600
        過去修正()
        Assert.Equal(1, Txt2(1).Wx)
        Assert.Equal("1", Txt2(1).hand)
    End Sub

    <Fact>
    Public Sub M5_元に戻すとやり直し()
        組合せ作成(4)
        Assert.True(画面.CmdUndo.Enabled)
        画面.CmdUndo.PerformClick()
        Assert.Equal(CShort(0), wk(1).cnt)
        Assert.True(画面.CmdRedo.Enabled)
        画面.CmdRedo.PerformClick()
        Assert.Equal(CShort(4), wk(1).cnt)
        Assert.False(画面.CmdRedo.Enabled)
        ' the snapshot's zoom and display switches come back with their menu checks
        画面.Rate(Array.IndexOf(Rates, CShort(50))).PerformClick()
        画面.棄権者の字消.PerformClick()
        Dim 字消 As Boolean = 画面.棄権者の字消.Checked
        画面.CmdUndo.PerformClick()
        ' The undo brings back the snapshot taken before the zoom and display changes, so 棄権者の字消
        ' flips back and the zoom returns to 100.
        Assert.Equal(Not 字消, 画面.棄権者の字消.Checked)
        Assert.True(画面.Rate(Array.IndexOf(Rates, CShort(100))).Checked)
        Assert.False(画面.Rate(Array.IndexOf(Rates, CShort(50))).Checked)
        ' a new step after two undos leaves nothing to redo
        画面.CmdUndo.PerformClick()
        画面.棄権者の字消.PerformClick()
        Assert.False(画面.CmdRedo.Enabled)
    End Sub

    <Fact>
    Public Sub M6_全ページを印刷するとページ数分出る()
        Dim f5 As Form5 = Global.TnmtPro.exe.My.MyProject.Forms.Form5
        Dim n As Integer = 0
        ' The handler counts PrintPage events; it is attached only around Cmd印刷 and removed
        ' straight after, so no other printing is counted.
        Dim h As Printing.PrintPageEventHandler = Sub(s, e) n += 1
        組合せ作成(4)
        画面.CmdNewPage.PerformClick()
        画面.印刷.PerformClick()
        f5.Opt全頁.Checked = True
        AddHandler pd.PrintPage, h
        f5.Cmd印刷.PerformClick()
        RemoveHandler pd.PrintPage, h
        ' Two pages are expected: the page holding the 4-entry frame, plus the page added by
        ' CmdNewPage.
        Assert.Equal(2, n)
    End Sub

    <Fact>
    Public Sub M7_表示倍率で用紙の大きさが変わる()
        新規()
        Dim i As Integer = Array.IndexOf(Rates, CShort(200))
        画面.Rate(i).PerformClick()
        Assert.Equal(CShort(200), admin.SRate)
        Assert.True(画面.Rate(i).Checked)
        ' At 200 the paper is drawn at twice its size, so the expected width is Paper.Width × 2
        ' converted from twips to pixels, rounded by CInt.
        Assert.Equal(CInt(Paper.Width * 2 / TwipsPerPixelX), 画面.用紙.Width)
        画面.Rate(Array.IndexOf(Rates, CShort(100))).PerformClick()
    End Sub

    <Fact>
    Public Sub M8_ページの追加_移動_削除()
        組合せ作成(4)
        画面.CmdNewPage.PerformClick()
        ' undo of a page added: page 1 of 1 is shown again
        画面.CmdUndo.PerformClick()
        Assert.Equal(CShort(1), NowPage)
        Assert.Equal(0, 画面.CmbPage.SelectedIndex)
        Assert.False(画面.CmdPageDelete.Enabled)
        画面.CmdRedo.PerformClick()
        画面.CmdNext.PerformClick()
        Assert.Equal(CShort(2), admin.Allpage)
        Assert.Equal(CShort(2), NowPage)
        ' Once the add is redone and the next page is shown, the current frame belongs to page 2.
        Assert.Equal(CShort(2), wk(ix).Page)
        本体().単語ドロップ("語", wk(ix).Left_X + 500, wk(ix).Top + 500)
        画面.CmdPrev.PerformClick()
        Assert.Equal(CShort(1), NowPage)
        画面.CmdPageDelete.PerformClick()
        Assert.Equal(CShort(1), admin.Allpage)
        Assert.Equal(CShort(1), admin.wkcnt)
        Assert.Equal(CShort(0), wk(1).cnt)
        Assert.Equal(CShort(1), wk(1).Page)
        ' the items of the later page move down with their frame
        Assert.Equal(CShort(1), Txt7(admin.Tcnt(7)).Page)
    End Sub

    <Fact>
    Public Sub M9_検索した文字に印が付きクリアで消える()
        Dim f11 As Form11 = Global.TnmtPro.exe.My.MyProject.Forms.Form11
        組合せ作成(4)
        Txt1(tx(2, 2, 1)).Text = "山田"
        画面.検索.PerformClick()
        f11.Text1.Text = "山田"
        f11.検索開始.PerformClick()
        Assert.True(赤あり())
        f11.クリア.PerformClick()
        Assert.False(赤あり())
        f11.Close()
    End Sub

    Private Function 赤あり() As Boolean
        Dim bmp As Bitmap = 画面.用紙.Image
        ' Only every other column is sampled, which halves the GetPixel calls; every row is still
        ' checked. A pixel counts as red when R is above 200 and both G and B are below 80.
        For x As Integer = 0 To bmp.Width - 1 Step 2
            For y As Integer = 0 To bmp.Height - 1
                Dim c As Color = bmp.GetPixel(x, y)
                If c.R > 200 And c.G < 80 And c.B < 80 Then Return True
            Next y
        Next x
        Return False
    End Function

    <Fact>
    Public Sub M10_勝ち上りチーム表示の切替が枠の表示フラグになる()
        ResultTests.結果入力()
        Assert.True(画面.勝ち上りチーム表示.Checked)
        画面.勝ち上りチーム表示.PerformClick()
        Assert.Equal(CShort(10111), wk(1).kekka)
        ' results entered while it is off build no advancing names; turned on, it builds them
        ResultTests.得点(1, "3", "1")
        ResultTests.結果.CmdOK.PerformClick()
        ResultTests.結果.Close()
        ' Results entered while the display is off produce no advancing name.
        Assert.Equal("", ResultTests.勝ち上り())
        画面.勝ち上りチーム表示.PerformClick()
        Assert.Equal(CShort(-1), wk(1).kekka)
        Assert.Equal("選手1", ResultTests.勝ち上り())
    End Sub

    <Fact>
    Public Sub M11_バージョン情報と解除キーの画面()
        Dim fm As FormM = Global.TnmtPro.exe.My.MyProject.Forms.FormM
        Dim fn As FormN = Global.TnmtPro.exe.My.MyProject.Forms.FormN
        本体().バージョン情報.PerformClick()
        Assert.Contains("6.1.0", fm.lblVersion.Text)
        fm.Close()
        画面.解除キーの入力.PerformClick()
        Assert.NotEqual("", fn.ProductID.Text)
        ' No unlock key has been entered, so Key_ok stays False.
        Assert.False(Key_ok)
        fn.Close()
    End Sub
End Class
