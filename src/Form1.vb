Option Strict Off
Option Explicit On
Imports System.IO

''' <summary>
''' The main window: the sheet 用紙 and the menus and buttons that start every other window.
''' Coordinates of the document are twips; 用紙 shows NowPage at admin.SRate percent.
''' </summary>
Friend Class Form1
    Inherits System.Windows.Forms.Form

    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    '**　　起動時の設定
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim i As Short
        Dim g As Graphics = Me.CreateGraphics()
        ' Twips per pixel come from the screen DPI. At 96 DPI both are 1440 / 96 = 15. 座標X, 座標Y,
        ' 範囲内 and Screen_Preview use these to convert between mouse pixels and document twips.
        TwipsPerPixelX = 1440 / g.DpiX
        TwipsPerPixelY = 1440 / g.DpiY
        g.Dispose()

        ' JustTbl(i) holds the bit value 2^i for i = 0..12, that is 1, 2, 4 up to 4096.
        For i = 0 To 12
            JustTbl(i) = 2 ^ i
        Next i

        ' FormNo(i) は Form の名前から "Form" を除いたもの (1-9, A-Z, 10-14)
        ReDim FormNo(40)
        ReDim Fm(40)
        ' i 1..9 gives "1".."9". i 10..35 gives Chr(55 + i), so 10 is "A" and 35 is "Z". i 36..40
        ' gives CStr(i - 26), which is "10".."14". For example, i = 12 gives Chr(67) = "C".
        For i = 1 To 40
            FormNo(i) = IIf(i < 10, CStr(i), IIf(i < 36, Chr(55 + i), CStr(i - 26)))
        Next i

        ' Sets up eight undo slots, TmpUndo(1..8). Path.GetTempFileName creates each one as an
        ' empty file and returns its name. The history (tmpix, tmpNo) refers to these files by
        ' slot number.
        For i = 1 To 8
            TmpUndo(i) = Path.GetTempFileName()
        Next i

        '表示倍率
        Rates = New Short() {50, 75, 100, 125, 150, 200}
        ' One zoom menu item is made per entry of Rates, so Rate(i) and Rates(i) share an index.
        ' Rate_Click and 画面更新 rely on that to map an item to its percentage.
        ReDim Rate(UBound(Rates))
        For i = 0 To UBound(Rates)
            Rate(i) = New ToolStripMenuItem(Rates(i) & "%")
            AddHandler Rate(i).Click, AddressOf Rate_Click
            表示倍率.DropDownItems.Add(Rate(i))
        Next i
        ' The eight resize handles 四角3(1..8) share one pair of handlers. 四角3_MouseDown finds which
        ' handle was pressed with Array.IndexOf.
        For i = 1 To 8
            AddHandler 四角3(i).MouseDown, AddressOf 四角3_MouseDown
            AddHandler 四角3(i).MouseUp, AddressOf 四角3_MouseUp
        Next i

        '決定戦
        ReDim 決定戦(UBound(keteisens))
        ' Each item's label is picked by position, so i = 0 gives 3位決定戦. Its Tag carries
        ' keteisens(i), which 決定戦_Click passes to 決定戦追加.
        For i = 0 To UBound(keteisens)
            決定戦(i) = New ToolStripMenuItem(CStr(Choose(i + 1, "3位決定戦", "5位決定戦", "7位決定戦", "順位決定戦")))
            決定戦(i).Tag = keteisens(i)
            AddHandler 決定戦(i).Click, AddressOf 決定戦_Click
            決定戦メニュー.DropDownItems.Add(決定戦(i))
        Next i

        '試合番号の付加文字 (0, 26, 52, 78, 116, 142, 180, 190 から始まる組)
        Dim ptn As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyzＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺ" & _
            "アイウエオカキクケコサシスセソタチツテトナニヌネノハヒフヘホマミムメモヤユヨａｂｃｄｅｆｇｈｉｊｋｌｍｎｏｐｑｒｓｔｕｖｗｘｙｚ" & _
            "あいうえおかきくけこさしすせそたちつてとなにぬねのはひふへほまみむめもやゆよ①②③④⑤⑥⑦⑧⑨⑩ⅠⅡⅢⅣⅤⅥⅦⅧⅨⅩ"
        ReDim AddPtn(Len(ptn) - 1)
        ' AddPtn gets one character of ptn per element, starting at index 0. A suffix is then
        ' taken by its position in this array.
        For i = 0 To Len(ptn) - 1
            AddPtn(i) = Mid(ptn, i + 1, 1)
        Next i

        S1 = mm3 : S2 = mm3 : S3 = mm05 : S4 = mm3 : S5 = mm3

        'フォント種別と名称 (FontChange と同じ並び)
        TitleN = Split("結果詳細,名前欄,名前,所属,その他,得点,試合番号,単語,ページ数,優勝者,コメント,現在時刻,試合進行予定表,分割日付,勝ち上がりチーム名", ",")
        ' Fkind(i) is filled from kindGet(i) for every index of TitleN, so the two arrays line up
        ' entry by entry.
        ReDim Fkind(UBound(TitleN))
        For i = 0 To UBound(Fkind)
            Fkind(i) = kindGet(i)
        Next i

        'フォント (枠内の項目ごと、名前欄 1 が番号・名前・所属・その他を兼ねる)、Box プロパティ
        For i = 1 To 15
            ' i runs 1..15 but skips 2..4, so only 名前欄 (1) carries the font setting for 番号, 名前, 所属
            ' and その他. i Mod 15 turns 15 into 0, which places 結果詳細 last in the menu. The Tag is
            ' the TitleN index that フォント_DropDownItemClicked passes on as P_idx.
            If i < 2 Or i > 4 Then フォント.DropDownItems.Add(TitleN(i Mod 15)).Tag = CShort(i Mod 15)
        Next i
        ' The Tags "BV", "ON" and "BT" are box kinds that Boxプロパティ_DropDownItemClicked hands to
        ' FormP through PrmP. A double-click on a box passes act.kind the same way.
        Boxプロパティ.DropDownItems.Add("勝者Box").Tag = "BV"
        Boxプロパティ.DropDownItems.Add("名前Box").Tag = "ON"
        Boxプロパティ.DropDownItems.Add("ベストBox").Tag = "BT"

        '制御情報の既定値
        ReDim Sv.Fdir(8)
        ReDim Sv.Siaijyun(10)
        For i = 0 To 8
            Sv.Fdir(i) = ""
        Next i
        For i = 0 To 10
            ' Siaijyun has 11 slots. Slots 1 to 5 hold the team positions 先鋒 to 大将, while slot 0
            ' and slots 6 to 10 start empty.
            Sv.Siaijyun(i) = Choose(i + 1, "", "先鋒", "次鋒", "中堅", "副将", "大将", "", "", "", "", "")
        Next i
        Sv.BFcnt = 14
        Sv.Navi = 1
        Sv.Auto_draw = "1"
        Sv.dantai = "0" : Sv.SyosaiName = "0"
        Sv.Tnmtype = "2"
        Sv.VicBoxPrv = "1" : Sv.NameBoxPrv = "1" : Sv.BestBoxPrv = "1"
        Sv.VLR = "0"
        ' kekka -1 is the "everything shown" value. 結果フラグ reads it as "11111".
        Sv.kekka = -1
        Sv.ΔShiai = mm1 : Sv.ΔTango = mm1 : Sv.ΔName1 = mm1 : Sv.ΔName3 = mm1 : Sv.ΔTokuten = mm1 : Sv.ΔSyozoku = mm1
        ReDim Ip(kmkstrL)
        ReDim Rst(markL)
        F6単位 = "mm"

        '標準の罫線・Box
        NormalLine.ForeColor = 黒色 : NormalLine.BorderWidth = 1
        ' Colors are Win32 values, because 線描画 converts them with ColorTranslator.FromWin32. That
        ' makes &HFF red, so winning lines are red and twice as thick as normal lines.
        VicterLine.ForeColor = &HFF : VicterLine.BorderWidth = 2
        JikesiLine.ForeColor = 黒色 : JikesiLine.BorderWidth = 1
        AddLine.ForeColor = 黒色 : AddLine.BorderWidth = 1
        NameBox.BoxType = 1 : NameBox.BorderWidth = 1 : NameBox.BorderColor = 灰色 : NameBox.FillStyle = 1 : NameBox.FillColor = 白色
        ' The victory box and the best box start from the name box's settings.
        VicterBox = NameBox : BestBox = NameBox

        'プリンタと用紙
        pd = New System.Drawing.Printing.PrintDocument
        ' Paper size and printer come from the default printer of the new PrintDocument. PrinterOK
        ' is False when that printer has no name or its settings are invalid.
        Call 用紙サイズ取得(pd)
        PrinterOK = PrtOK(pd.PrinterSettings.PrinterName)

        ' 新規作成 runs last, after the line and box defaults above are set, because it registers
        ' those defaults into the freshly erased style tables.
        Call 新規作成()
    End Sub

    ''' <summary>
    ''' Clears the document and starts again with one empty frame on page 1.
    ''' </summary>
    Public Sub 新規作成()
        On Error Resume Next
        ' Every document array is emptied and admin is replaced. The counter arrays Tcnt, lcnt and
        ' Fontx are then sized 0..20 so the indexes used by 頁描画 and 項目選択 exist.
        Erase wk, Txt1, Txt2, Txt3, Txt4, Txt5, Txt6, Txt7, Txt8, Txt9, TxtA, Lin1, Lin2, Lin3, Lin4, Lin5, Lin6
        Erase picdt, BFont, BLine, Bshape, Sinko, reg, et, rt, MSz, NMI, SZptn, txtw, Unt
        admin = New addt
        ReDim admin.Tcnt(20)
        ReDim admin.lcnt(20)
        ReDim admin.Fontx(20)
        ReDim admin.yb(6)
        admin.SRate = 100
        admin.Allpage = 1
        admin.Gyokan = 0.2
        Final = New fndt
        Hosoku = New hodt
        ' CHECK is cleared so 頁描画 draws no search marks. Unt is reset to the single selection
        ' frame Unt(0).
        NowPage = 1 : ix = 0 : CHECK = ""
        ReDim Unt(0)
        表示枠.Visible = False : Grp.Visible = False

        Paper = New prtdt
        ReDim Paper.yohaku(3)
        ' Paper is rebuilt with its defaults before 用紙と余白設定, so the margins are computed from the
        ' default sheet.
        Call DefaultPaperSet()
        Paper.PrinterName = pd.PrinterSettings.PrinterName

        Call 用紙と余白設定()
        Call 基本フォントセット()
        ' Styles are registered only after the Erase above has emptied BLine and Bshape. Each .p
        ' keeps the index that LineRegist or ShapeRegist returns, and later lines and boxes refer
        ' to their style through that index.
        NormalLine.p = LineRegist(NormalLine)
        VicterLine.p = LineRegist(VicterLine)
        JikesiLine.p = LineRegist(JikesiLine)
        AddLine.p = LineRegist(AddLine)
        NameBox.p = ShapeRegist(NameBox)
        VicterBox.p = ShapeRegist(VicterBox)
        BestBox.p = ShapeRegist(BestBox)

        ' The empty document gets one frame on page 1, then the indexes are rebuilt. Sv.Fdir(1) =
        ' "" marks it untitled, so 上書き保存 falls through to Save As and the title reads (新規).
        Call 表示枠追加(NowPage)
        Call Lin_Txt_Index()
        Sv.Fdir(1) = ""
        Call 履歴初期化("新規作成")
    End Sub

    ''' <summary>
    ''' Starts the undo history again with the document as it is now, and shows it.
    ''' </summary>
    Private Sub 履歴初期化(ByVal 見出し As String)
        On Error Resume Next
        Dim i As Short
        ' Resets the history to position 0 and clears every tmpix entry, so Redo finds nothing
        ' until snapshots exist. TmpSave then stores the current document as the first step. 編集済み
        ' is cleared after that, so a new or freshly read document asks no save question.
        tmpNo = 0 : tmpixc = 0
        For i = 0 To 8
            tmpix(i) = 0 : tmpCaption(i) = ""
        Next i
        Call 画面更新()
        Call TmpSave(見出し)
        編集済み = False
    End Sub

    ''' <summary>
    ''' Brings the window in line with the document after it was replaced (new, open, undo); the
    ''' buttons stay as they are when ボタン is False (undo from a window that locks them).
    ''' </summary>
    Private Sub 画面更新(Optional ByVal ボタン As Boolean = True)
        On Error Resume Next
        Dim i As Short
        ' Paper and margins are set first. Then come the zoom check marks, page list, buttons,
        ' menu checks and title. The preview is drawn last, once all of these are in place.
        Call 用紙と余白設定()
        For i = 0 To UBound(Rate)
            ' Only the item whose percentage equals admin.SRate is checked. A rate not in Rates
            ' leaves no item checked.
            Rate(i).Checked = (Rates(i) = admin.SRate)
        Next i
        Call CmbPageListSet(admin.Allpage, NowPage)
        Call CmbMoveEnabledSet(NowPage)
        If ボタン Then Call CommandButton_Enabled_Set()
        Call Form_Change_by_Waku()
        Me.Text = "トーナメント - " & IIf(Sv.Fdir(1) = "", "(新規)", FileNameGet(Sv.Fdir(1)))
        Call Screen_Preview(0)
    End Sub

    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    '**　　描画
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub Screen_Preview(ByVal mode As Short)
        On Error Resume Next
        ' A fresh bitmap the size of 用紙 is drawn each time. The transform maps twips to pixels.
        ' For example, at 96 DPI and 150% the scale is 1.5 / 15 = 0.1, so 1440 twips (one inch)
        ' becomes 144 pixels.
        Dim rt As Single = admin.SRate / 100
        Dim bmp As New Bitmap(用紙.Width, 用紙.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(用紙.BackColor)
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        g.ScaleTransform(rt / TwipsPerPixelX, rt / TwipsPerPixelY)
        Call 頁描画(g, NowPage, False)
        g.Dispose()
        ' The old image is disposed before the new bitmap replaces it, so repeated redraws do not
        ' pile up bitmaps.
        If Not 用紙.Image Is Nothing Then 用紙.Image.Dispose()
        用紙.Image = bmp
    End Sub

    ''' <summary>
    ''' Draws page pg in twips onto eg: pictures, boxes, lines and texts. On the screen (印刷 False)
    ''' the margin, the frames, the selections and the search marks are drawn as well.
    ''' </summary>
    Public Sub 頁描画(ByVal eg As Graphics, ByVal pg As Short, ByVal 印刷 As Boolean)
        On Error Resume Next
        Dim i As Short
        Dim wcnt As Short
        Dim wno() As Short

        ' Drawing order decides what covers what. Visible pictures come first, then boxes (Lin2,
        ' Lin3), then lines Lin1, Lin4, Lin5, and finally all texts on top.
        For i = 1 To admin.Pdcnt
            If picdt(i).Page = pg And picdt(i).Visible = "0" Then
                eg.DrawImage(Pic(i).Image, picdt(i).Left_X, picdt(i).Top, picdt(i).Width, picdt(i).Height)
            End If
        Next i
        Call ShapePrv(Lin2, admin.lcnt(2), pg, eg)
        Call ShapePrv(Lin3, admin.lcnt(3), pg, eg)
        Call 線描画(eg, Lin1, admin.lcnt(1), pg)
        Call 線描画(eg, Lin4, admin.lcnt(4), pg)
        Call 線描画(eg, Lin5, admin.lcnt(5), pg)

        ' Name texts are drawn frame by frame. WakuGet returns the count and numbers of the frames
        ' on pg, and TxtNamePrv draws their names.
        Call WakuGet(pg, wcnt, wno)
        Call TxtNamePrv(eg, wcnt, wno, 0, "")
        Call TxtSglePrv(Txt2, admin.Tcnt(2), pg, eg, 0, "")
        Call TxtMultiPrv(Txt3, admin.Tcnt(3), pg, eg, 0, "")
        Call TxtMultiPrv2(Txt4, admin.Tcnt(4), pg, eg, 0, "")
        Call TxtSglePrv(Txt5, admin.Tcnt(5), pg, eg, 0, "")
        Call TxtMultiPrv(Txt6, admin.Tcnt(6), pg, eg, 0, "")
        Call TxtMultiPrv(Txt7, admin.Tcnt(7), pg, eg, 0, "")
        Call TxtSglePrv(Txt8, admin.Tcnt(8), pg, eg, 0, "")
        ' Texts of group 9 are drawn from what 詳細表示文() returns rather than from Txt9 itself. The
        ' count still comes from admin.Tcnt(9).
        Call TxtMultiPrv(詳細表示文(), admin.Tcnt(9), pg, eg, 0, "")
        Call TxtMultiPrv(TxtA, admin.Tcnt(10), pg, eg, 0, "")
        ' When printing, drawing stops here, so the margin, frame outlines, selections and search
        ' marks appear only on screen.
        If 印刷 Then Exit Sub

        '余白と枠
        Dim pen As New Pen(Color.Silver, TwipsPerPixelX)
        pen.DashStyle = Drawing2D.DashStyle.Dot
        eg.DrawRectangle(pen, 余白枠.LEFT, 余白枠.Top, 余白枠.Width, 余白枠.Height)
        pen.DashStyle = Drawing2D.DashStyle.Dash
        For i = 1 To admin.wkcnt
            If wk(i).Page = pg And wk(i).Visible = "0" Then eg.DrawRectangle(pen, wk(i).Left_X, wk(i).Top, wk(i).Width, wk(i).Height)
        Next i
        pen.Dispose()

        '選択枠
        Call 選択枠描画(eg, 表示枠, Color.Blue)
        Call 選択枠描画(eg, Grp, Color.Green)
        ' Each selection frame in Unt(0..UBound) is drawn in red. Frames that are not visible are
        ' skipped in 選択枠描画.
        For i = 0 To UBound(Unt)
            Call 選択枠描画(eg, Unt(i), Color.Red)
        Next i

        If CHECK <> "" Then Call 文字検索(eg, CHECK)
    End Sub

    Private Sub 線描画(ByVal eg As Graphics, ByRef Lin() As lndt, ByVal cnt As Short, ByVal pg As Short)
        On Error Resume Next
        Dim i As Short
        For i = 1 To cnt
            ' Only lines with Visible "0" on the page are drawn, so hidden ("1") and deleted ("2")
            ' lines are left out.
            If Lin(i).Visible = "0" And Lin(i).Page = pg Then
                ' The pen takes its color and width from the style BLine(LineP). Width is in
                ' pixels at 100%, so BorderWidth 2 at 96 DPI is 30 twips. Any LineKind other than
                ' 0 draws dotted.
                Dim pen As New Pen(ColorTranslator.FromWin32(BLine(Lin(i).LineP).ForeColor), BLine(Lin(i).LineP).BorderWidth * TwipsPerPixelX)
                If BLine(Lin(i).LineP).LineKind <> 0 Then pen.DashStyle = Drawing2D.DashStyle.Dot
                ' The end point is Left_X + Width, Top + Height. Width and Height may be negative,
                ' giving lines that run left or upward.
                eg.DrawLine(pen, Lin(i).Left_X, Lin(i).Top, Lin(i).Left_X + Lin(i).Width, Lin(i).Top + Lin(i).Height)
                pen.Dispose()
            End If
        Next i
    End Sub

    Private Sub 選択枠描画(ByVal eg As Graphics, ByRef obj As WShape, ByVal cl As Color)
        On Error Resume Next
        If obj.Visible = False Then Exit Sub
        Dim pen As New Pen(cl, TwipsPerPixelX)
        pen.DashStyle = Drawing2D.DashStyle.Dash
        eg.DrawRectangle(pen, obj.LEFT, obj.Top, obj.Width, obj.Height)
        pen.Dispose()
    End Sub

    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    '**　　他の画面から呼ばれる処理
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub CmbPageListSet(ByVal allPage As Short, ByVal nowPage As Short)
        On Error Resume Next
        Dim i As Short
        CmbPage.Items.Clear()
        For i = 1 To allPage
            CmbPage.Items.Add(i & "ページ")
        Next i
        ' Pages are numbered from 1 while SelectedIndex counts from 0, so page 3 selects index 2.
        CmbPage.SelectedIndex = nowPage - 1
    End Sub

    Public Sub CmbMoveEnabledSet(ByVal nowPage As Short)
        On Error Resume Next
        CmdPrev.Enabled = (nowPage > 1)
        CmdNext.Enabled = (nowPage < admin.Allpage)
    End Sub

    Public Sub CommandButton_Enabled_Set()
        On Error Resume Next
        Dim nm As Object
        ' F1_All_Btn is a comma list of control field names. Each control found is enabled and
        ' names with no control are skipped. Undo/Redo, page delete (two or more pages only) and
        ' Prev/Next are then set by their own rules.
        For Each nm In Split(F1_All_Btn, ",")
            Dim ctl As Object = FindControlByFieldName(Me, nm)
            If Not ctl Is Nothing Then ctl.Enabled = True
        Next
        Call 履歴ボタン設定()
        CmdPageDelete.Enabled = (admin.Allpage > 1)
        Call CmbMoveEnabledSet(NowPage)
    End Sub

    Public Sub StatusBar_Set(ByVal n As Short)
        On Error Resume Next
        ' Only n = 1 writes the status text, showing the paper name and orientation. Other values
        ' leave it as it is.
        If n = 1 Then 座標.Text = "用紙: " & Paper.SizeName & IIf(Paper.Landscape, " 横", " 縦")
    End Sub

    ''' <summary>
    ''' The kekka flags of the selected frame with digit 2 (勝ち上りチーム) taken from its menu item;
    ''' all shown gives -1.
    ''' </summary>
    Public Function Kekka_get() As Short
        On Error Resume Next
        ' Example: frame kekka 10101 with the menu checked gives "10101", then "11101" after the
        ' change. "1101" is not "1111", so the result is CShort("11101") = 11101. Only when digits
        ' 2 to 5 are all "1" does it return -1.
        Dim s As String = 結果フラグ()
        Mid(s, 2, 1) = IIf(勝ち上りチーム表示.Checked, "1", "0")
        Kekka_get = IIf(Mid(s, 2) = "1111", -1, CShort(s))
    End Function

    ''' <summary>
    ''' The selected frame's kekka as its five digits (-1, all shown, as "11111").
    ''' </summary>
    Private Function 結果フラグ() As String
        結果フラグ = IIf(wk(ix).kekka = -1, "11111", Format(wk(ix).kekka, "00000"))
    End Function

    Public Sub Page_Move(ByVal a As Boolean, ByVal b As Boolean)
        On Error Resume Next
        ' Selections are cleared before 初期表示枠取得 chooses a frame on the new page, so no item of the
        ' old page stays active.
        Call UnActive()
        Call GUnActive()
        Call 初期表示枠取得(NowPage, a)
        Call CmbPageListSet(admin.Allpage, NowPage)
        Call CmbMoveEnabledSet(NowPage)
        Call Screen_Preview(0)
    End Sub

    Public Sub Pic_Load(ByVal n As Short)
        On Error Resume Next
        Dim i As Short
        ' i0 is the first slot not yet created. For example, with Pic(0..3) and n = 5, only Pic(4)
        ' and Pic(5) are made. When n is already covered, nothing changes.
        Dim i0 As Short = IIf(Pic Is Nothing, 0, UBound(Pic) + 1)
        If i0 > n Then Exit Sub
        ReDim Preserve Pic(n)
        For i = i0 To n
            Pic(i) = New PictureBox
        Next i
    End Sub

    Public Sub Unt_Load(ByVal n As Short)
        On Error Resume Next
        ' Unt only grows. ReDim Preserve keeps the existing selection frames.
        If UBound(Unt) < n Then ReDim Preserve Unt(n)
    End Sub

    Public Sub Seiretu_Check()
        On Error Resume Next
        Grp.LEFT = Seiretu.Left_X : Grp.Top = Seiretu.Top
        ' Grp becomes the rectangle between Seiretu's left, top, right and bottom edges.
        Grp.Width = Seiretu.Right_X - Seiretu.Left_X : Grp.Height = Seiretu.Under - Seiretu.Top
    End Sub

    Public Sub Form_Change_by_Waku()
        On Error Resume Next
        Dim s As String = 結果フラグ()
        試合番号を表示.Checked = wk(ix).gmFlg
        試合進行予定を表示.Checked = wk(ix).SiaiYotei
        棄権者の字消.Checked = wk(ix).jikesi
        勝ち上りチーム表示.Checked = (Mid(s, 2, 1) = "1")
        ' Menu check marks follow the selected frame wk(ix). 勝ち上りチーム表示 reads digit 2 of its kekka
        ' flags.
        Call 決勝EnabledSet(wk(ix).ZNO)
    End Sub

    Public Function PrtOK(ByVal printerName As String) As Boolean
        On Error Resume Next
        Dim ps As New System.Drawing.Printing.PrinterSettings
        ps.PrinterName = printerName
        ' An empty printer name gives False whatever IsValid reports.
        PrtOK = (printerName <> "" And ps.IsValid)
    End Function

    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    '**　　Undo / Redo
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub Undo_Proc(ByVal flag As Boolean)
        On Error Resume Next
        ' Position 1 holds the oldest kept snapshot, so undo needs tmpNo to be at least 2. Each
        ' step reads the snapshot one position back.
        If tmpNo <= 1 Then Exit Sub
        tmpNo = tmpNo - 1
        Call 一時ファイル読込(flag)
    End Sub

    Public Sub Redo_Proc(ByVal flag As Boolean)
        On Error Resume Next
        ' Redo needs a next position within the eight slots and a snapshot recorded there. A tmpix
        ' of 0 means no snapshot.
        If tmpNo >= 8 Or tmpix(tmpNo + 1) = 0 Then Exit Sub
        tmpNo = tmpNo + 1
        Call 一時ファイル読込(flag)
    End Sub

    Private Sub 一時ファイル読込(ByVal flag As Boolean)
        On Error Resume Next
        ' The selected frame and page are remembered, then clamped to the restored document's
        ' counts. For example, ix 12 after reading a snapshot with 9 frames becomes 9.
        Dim wix As Short = ix, wpg As Short = NowPage
        ' tmpix(tmpNo) maps the history position to one of the eight TmpUndo files.
        InStream = New FileStream(TmpUndo(tmpix(tmpNo)), FileMode.Open)
        Call FileRead(0, True)
        InStream.Close()
        Call All_Index_Make()
        ix = Math.Min(wix, admin.wkcnt) : NowPage = Math.Min(wpg, admin.Allpage)
        Call 表示枠設定(ix)
        ' The tooltips name the step at the current position for Undo and the one after it for
        ' Redo.
        ToolTip1.SetToolTip(CmdUndo, tmpCaption(tmpNo) & "をやり直す")
        ToolTip1.SetToolTip(CmdRedo, tmpCaption(tmpNo + 1) & "に戻す")
        Call 画面更新(flag)
    End Sub

    Private Sub 履歴ボタン設定()
        ' Mirrors the conditions of Undo_Proc and Redo_Proc, so the buttons are enabled exactly
        ' when a step is possible.
        CmdUndo.Enabled = (tmpNo > 1)
        CmdRedo.Enabled = (tmpNo < 8 AndAlso tmpix(tmpNo + 1) <> 0)
    End Sub

    Private Sub CmdUndo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdUndo.Click
        Call Undo_Proc(True)
    End Sub

    Private Sub CmdRedo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdRedo.Click
        Call Redo_Proc(True)
    End Sub

    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    '**　　ファイル
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub 新規作成_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 新規.Click
        If Not 保存確認() Then Exit Sub
        Call 新規作成()
    End Sub

    ''' <summary>
    ''' With unsaved changes (編集済み), asks whether to save them first: Yes saves as 上書き保存
    ''' does, No goes on; False when the user stays (Cancel, or the save was not made).
    ''' </summary>
    Private Function 保存確認() As Boolean
        保存確認 = True
        ' Choosing Yes saves through 上書き保存, which may open Save As. If that dialog is cancelled or
        ' the save fails, 編集済み stays True and the caller is told to stay. No simply goes on.
        If Not 編集済み Then Exit Function
        Select Case MsgBox("トーナメント表は変更されています。" & vbLf & "保存しますか？", MsgBoxStyle.YesNoCancel)
            Case MsgBoxResult.Yes
                Call 上書き保存_Click(上書き保存, EventArgs.Empty)
                保存確認 = Not 編集済み
            Case MsgBoxResult.Cancel
                保存確認 = False
        End Select
    End Function

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the window is cancelled when the user chooses Cancel or the save is not made.
        e.Cancel = Not 保存確認()
    End Sub

    Private Sub 開く_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 開く.Click, CmdOpn.Click
        On Error Resume Next
        If Not 保存確認() Then Exit Sub
        Call CommonOpenSet(CommonDialog1Open, Sv.Fdir(1), "")
        If CommonDialog1Open.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Call ファイル読込(CommonDialog1Open.FileName)
    End Sub

    ''' <summary>
    ''' Reads a tournament file: the saved format first, the older record format if that fails.
    ''' When neither reads it (no page read), says so and puts back the open document from its undo
    ''' snapshot.
    ''' </summary>
    Public Sub ファイル読込(ByVal FName As String)
        On Error Resume Next
        Dim FNo As Integer
        Dim 結果 As Short
        ' The current format is tried first on a FileStream. A result of -1 means FileRead could
        ' not read it, so the stream is closed and the file is opened again by file number in the
        ' older record format.
        InStream = New FileStream(FName, FileMode.Open)
        If FileRead(0, False) = -1 Then
            InStream.Close()
            FNo = FreeFile()
            FileOpen(FNo, FName, OpenMode.Binary)
            結果 = FileRead(FNo, False)
            FileClose(FNo)
            '古い形式は短いファイルでも読めてしまうので、ページが無ければ読めなかったとする
            If 結果 = -1 Or admin.Allpage < 1 Then
                MsgBox(FileNameGet(FName) & " はトーナメントファイルとして読み込めません")
                ' On failure the open document is read back from its current undo snapshot, with
                ' the buttons reset, so the window shows what was open before.
                Call 一時ファイル読込(True)
                Exit Sub
            End If
        End If
        InStream.Close()
        ' After a successful read, 過去修正 runs and the path, page 1 and selections are reset. If
        ' page 1 yields no first frame (0), every page is searched for one. The history then
        ' starts afresh.
        Call 過去修正()
        Sv.Fdir(1) = FName
        NowPage = 1 : ix = 0 : CHECK = ""
        ReDim Unt(0)
        Grp.Visible = False
        Call 用紙と余白設定()
        If 初期表示枠取得(NowPage, True) = 0 Then Call 全頁初期表示枠取得()
        Call 履歴初期化("ファイル読込")
    End Sub

    Private Sub 上書き保存_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 上書き保存.Click
        ' An untitled document (empty Sv.Fdir(1)) is saved through Save As.
        If Sv.Fdir(1) = "" Then
            Call 名前を付けて保存_Click(sender, e)
        Else
            Call ファイル保存(Sv.Fdir(1))
        End If
    End Sub

    Private Sub 名前を付けて保存_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 名前を付けて保存.Click
        On Error Resume Next
        Call CommonSaveSet(CommonDialog1Save, Sv.Fdir(1), "")
        If CommonDialog1Save.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Call ファイル保存(CommonDialog1Save.FileName)
    End Sub

    Public Sub ファイル保存(ByVal FName As String)
        On Error Resume Next
        ' FileMode.Create empties an existing file. Under On Error Resume Next a failed open would
        ' not stop execution, so Err is checked before FileSave writes anything.
        OutStream = New FileStream(FName, FileMode.Create)
        If Err.Number <> 0 Then
            MsgBox(Err.Description & "　保存できませんでした")
            Exit Sub
        End If
        Call FileSave(0, False)
        OutStream.Close()
        ' Only after a save are the path recorded, 編集済み cleared and the title changed.
        Sv.Fdir(1) = FName
        編集済み = False
        Me.Text = "トーナメント - " & FileNameGet(FName)
    End Sub

    Private Sub 終了_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 終了.Click
        Me.Close()
    End Sub

    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    '**　　ページ
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub CmbPage_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles CmbPage.SelectionChangeCommitted
        ' The combo's 0-based index becomes the 1-based page number.
        NowPage = CmbPage.SelectedIndex + 1
        Call Page_Move(True, True)
    End Sub

    Private Sub CmdPrev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdPrev.Click
        If NowPage <= 1 Then Exit Sub
        NowPage = NowPage - 1
        Call Page_Move(True, True)
    End Sub

    Private Sub CmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdNext.Click
        If NowPage >= admin.Allpage Then Exit Sub
        NowPage = NowPage + 1
        Call Page_Move(True, True)
    End Sub

    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    '**　　表示
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub Rate_Click(ByVal sender As Object, ByVal e As EventArgs)
        On Error Resume Next
        ' The clicked item's index in Rate picks the percentage in Rates. 画面更新 then redraws at
        ' that zoom and moves the check mark.
        admin.SRate = Rates(Array.IndexOf(Rate, sender))
        Call 画面更新()
    End Sub

    Private Sub 決定戦_Click(ByVal sender As Object, ByVal e As EventArgs)
        On Error Resume Next
        ' sender.Tag and sender.Text are late-bound (Option Strict Off). Tag is the keteisens
        ' value stored in Form1_Load.
        Call 決定戦追加(ix, sender.Tag)
        Call 画面更新()
        Call TmpSave(sender.Text & "追加")
    End Sub

    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    '**　　各画面の表示
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub Cmd基本_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd基本.Click
        ' Frames of kind 0 open Form2 and all other kinds open FormA.
        If wk(ix).kind = 0 Then
            Call ShowForm(Form2, 0, Me)
        Else
            Call ShowForm(FormA, 0, Me)
        End If
    End Sub

    Private Sub Cmd選手_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd選手.Click
        Call ShowForm(Form7, 0, Me)
    End Sub

    Private Sub Cmd結果_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd結果.Click
        Call ShowForm(Form8, 0, Me)
    End Sub

    Private Sub 印刷_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 印刷.Click
        Call ShowForm(Form5, 0, Me)
    End Sub

    Private Sub 検索_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 検索.Click
        Call ShowForm(Form11, 0, Me)
    End Sub

    Private Sub バージョン情報_Click(ByVal sender As Object, ByVal e As EventArgs) Handles バージョン情報.Click
        Call ShowForm(FormM, 0, Me)
    End Sub

    Private Sub 解除キーの入力_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 解除キーの入力.Click
        Call ShowForm(FormN, 0, Me)
    End Sub
    Private Sub Cmd罫線_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd罫線.Click
        On Error Resume Next
        Dim sp, ep As Short
        ' wakucnt returns the frame range sp..ep that belongs with ix. Lines are drawn
        ' automatically for that whole range before the redraw and snapshot.
        Call wakucnt(ix, sp, ep, wk(ix).kind)
        Call 罫線自動描画(sp, ep)
        Call Screen_Preview(0)
        Call TmpSave("罫線自動")
    End Sub

    Private Sub 用紙設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 用紙設定.Click
        Call ShowForm(Form9, 0, Me)
    End Sub

    Private Sub 罫線自動の設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 罫線自動の設定.Click
        Call ShowForm(FormV, 1, Me)
    End Sub

    Private Sub ワンクリック罫線の設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ワンクリック罫線の設定.Click
        Call ShowForm(FormY, 1, Me)
    End Sub

    Private Sub 勝ち上りチーム設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 勝ち上りチーム設定.Click
        Call ShowForm(Form14, 0, Me)
    End Sub

    Private Sub 枠のサイズ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 枠のサイズ.Click
        Call ShowForm(Form6, 0, Me)
    End Sub

    Private Sub やぐら幅_Click(ByVal sender As Object, ByVal e As EventArgs) Handles やぐら幅.Click
        Call ShowForm(FormE, 0, Me)
    End Sub

    Private Sub 位置調整_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 位置調整.Click
        Call ShowForm(FormW, 0, Me)
    End Sub

    Private Sub 得点詳細の行間_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 得点詳細の行間.Click
        Call ShowForm(Form13, 0, Me)
    End Sub

    Private Sub フォント_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles フォント.DropDownItemClicked
        P_idx = e.ClickedItem.Tag
        P_knd = "W"
        Call ShowForm(FormD, 0, Me)
    End Sub

    Private Sub 線種_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 線種.Click
        Call ShowForm(FormK, 0, Me)
    End Sub

    Private Sub Boxプロパティ_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles Boxプロパティ.DropDownItemClicked
        PrmP = e.ClickedItem.Tag
        Call ShowForm(FormP, 0, Me)
    End Sub

    Private Sub コメント挿入_Click(ByVal sender As Object, ByVal e As EventArgs) Handles コメント挿入.Click
        ActP.id = 0
        Call ShowForm(FormF, 0, Me)
    End Sub

    Private Sub 単語挿入_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 単語挿入.Click
        Call ShowForm(FormL, 0, Me)
    End Sub

    Private Sub 試合番号設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 試合番号設定.Click
        Call ShowForm(FormX, 0, Me)
    End Sub

    Private Sub 試合進行予定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 試合進行予定.Click
        Call ShowForm(FormU, 0, Me)
    End Sub

    Private Sub リーグ戦_Click(ByVal sender As Object, ByVal e As EventArgs) Handles リーグ戦.Click
        Call ShowForm(FormZ, 0, Me)
    End Sub

    Private Sub 対戦票出力_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 対戦票出力.Click
        Call ShowForm(FormH, 0, Me)
    End Sub

    Private Sub 対戦一覧出力_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 対戦一覧出力.Click
        Call ShowForm(Form12, 0, Me)
    End Sub

    Private Sub 枠追加_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 枠追加.Click
        On Error Resume Next
        Call 表示枠追加(NowPage)
        Call Lin_Txt_Index()
        Call Screen_Preview(0)
        Call TmpSave("枠追加")
    End Sub

    ''' <summary>
    ''' 枠のコピー remembers the selected frame; 枠の貼り付け copies its contents into the frame
    ''' selected then, on this page or another.
    ''' </summary>
    Private Sub 枠コピー_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 枠コピー.Click
        ' Copying stores only the frame number and page. Contents are read at paste time, so
        ' changes made to the source in between are carried over.
        Copywk = ix
        Copypg = NowPage
    End Sub

    ''' <summary>
    ''' The selected frame takes the copied frame's settings and a copy of its texts, lines,
    ''' entries, results and pictures, moved to the selected frame's place; its own contents are
    ''' deleted first. It becomes a group of its own.
    ''' </summary>
    Private Sub 枠貼付_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 枠貼付.Click
        On Error Resume Next
        ' w keeps the target frame as it was before wk(ix) is overwritten, so its number, page and
        ' position can be put back.
        Dim w As wkdt = wk(ix)
        Dim xx, yy As Single
        ' Nothing is pasted when nothing was copied, when source and target are the same, or when
        ' the copied number is past the current frame count.
        If Copywk = 0 Or Copywk = ix Or Copywk > admin.wkcnt Then Exit Sub
        Call 枠内容削除(CStr(ix))
        ' The offsets move copied items from the source's place to the target's. For example, a
        ' source at (1000, 2000) and a target at (4000, 2500) give xx = 3000 and yy = 500.
        xx = w.Left_X - wk(Copywk).Left_X : yy = w.Top - wk(Copywk).Top
        wk(ix) = wk(Copywk)
        wk(ix).Wx = ix : wk(ix).Page = w.Page : wk(ix).Left_X = w.Left_X : wk(ix).Top = w.Top
        ' A fresh ZNO, one above the largest in use, makes the pasted frame a group of its own.
        wk(ix).ZNO = MaxZNo() + 1
        MSz(ix) = MSz(Copywk)
        Sinko(ix) = Sinko(Copywk)
        Call CopyTxt(Txt1, Copywk, admin.Tcnt(1), xx, yy)
        Call CopyTxt(Txt2, Copywk, admin.Tcnt(2), xx, yy)
        Call CopyTxt(Txt3, Copywk, admin.Tcnt(3), xx, yy)
        Call CopyTxt(Txt4, Copywk, admin.Tcnt(4), xx, yy)
        Call CopyTxt(Txt5, Copywk, admin.Tcnt(5), xx, yy)
        Call CopyTxt(Txt6, Copywk, admin.Tcnt(6), xx, yy)
        Call CopyTxt(Txt7, Copywk, admin.Tcnt(7), xx, yy)
        Call CopyTxt(Txt9, Copywk, admin.Tcnt(9), xx, yy)
        Call CopyTxt(TxtA, Copywk, admin.Tcnt(10), xx, yy)
        Call CopyLin(Lin1, Copywk, admin.lcnt(1), xx, yy)
        Call CopyLin(Lin2, Copywk, admin.lcnt(2), xx, yy)
        Call CopyLin(Lin3, Copywk, admin.lcnt(3), xx, yy)
        Call CopyLin(Lin4, Copywk, admin.lcnt(4), xx, yy)
        Call CopyLin(Lin5, Copywk, admin.lcnt(5), xx, yy)
        Call CopyEntry(et, Copywk, admin.ecnt)
        Call CopyResult(rt, Copywk, admin.rcnt)
        Call CopyPic(Copywk)
        ' The indexes are rebuilt after all the arrays have grown, then the frame is selected
        ' again and a snapshot is taken.
        Call All_Index_Make()
        Call 表示枠設定(ix)
        Call Screen_Preview(0)
        Call TmpSave("枠貼付")
    End Sub

    ''' <summary>
    ''' 一括削除: the selected frame goes back to an empty frame; its texts, lines and boxes are
    ''' deleted in place (Visible "2") and its results removed.
    ''' </summary>
    Private Sub 一括削除_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 一括削除.Click
        On Error Resume Next
        ' The frame's contents are deleted, the frame settings cleared and its entries emptied.
        ' Lin_Txt_Index then rebuilds the indexes before the redraw.
        Call 枠内容削除(CStr(ix))
        Call WakuClear(ix)
        Call 枠エントリークリア(CStr(ix))
        Call Lin_Txt_Index()
        Call Screen_Preview(0)
        Call TmpSave("一括削除")
    End Sub

    Private Sub 枠内容削除(ByVal MSQL As String)
        On Error Resume Next
        ' Hidden_dt marks items of kinds N, T, C, L, B and O belonging to frame MSQL as deleted.
        ' The texts of Txt4 are handled separately by HiddenTxt.
        Call Hidden_dt("N,T,C,L,B,O", MSQL)
        Call HiddenTxt(Txt4, admin.Tcnt(4), MSQL)
        Call RemoveResult(MSQL)
    End Sub

    Private Sub CmdNewPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdNewPage.Click
        On Error Resume Next
        ' The new page is appended, made current and given one empty frame.
        admin.Allpage = admin.Allpage + 1
        NowPage = admin.Allpage
        Call 表示枠追加(NowPage)
        Call Lin_Txt_Index()
        Call 画面更新()
        Call TmpSave("ページ追加")
    End Sub

    Private Sub CmdPageDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdPageDelete.Click
        On Error Resume Next
        If admin.Allpage <= 1 Then Exit Sub
        ' The frames on the current page are removed before the page count drops. Deleting the
        ' last page moves the view to the new last page.
        Call RemoveWaku("", NowPage, WakuInPage(NowPage))
        admin.Allpage = admin.Allpage - 1
        If NowPage > admin.Allpage Then NowPage = admin.Allpage
        Call Lin_Txt_Index()
        ' ix is reset so 初期表示枠取得 chooses a frame on the page now shown.
        ix = 0
        Call 初期表示枠取得(NowPage, True)
        Call 画面更新()
        Call TmpSave("ページ削除")
    End Sub
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    '**　　表示の切替 (選択枠のグループ)
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub 決勝戦の所属を表示_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 決勝戦の所属を表示.Click
        On Error Resume Next
        Dim i, P As Short
        Dim wka As wkdt
        決勝戦の所属を表示.Checked = Not 決勝戦の所属を表示.Checked
        For i = 1 To admin.wkcnt
            ' Every kind-1 frame that shares the selected frame's ZNO group gets the same setting,
            ' "1" shown or "0" hidden.
            If wk(i).ZNO = wk(ix).ZNO And wk(i).kind = 1 Then wk(i).SyozokuVis = IIf(決勝戦の所属を表示.Checked, "1", "0")
        Next i
        ' When 枠番号取得 finds a frame (non-zero P), 決勝データセット rebuilds its finals data.
        P = 枠番号取得(ix, 1)
        If P <> 0 Then Call 決勝データセット(P, wka)
        Call Screen_Preview(0)
        Call TmpSave("決勝戦の所属表示")
    End Sub

    Private Sub 試合番号を表示_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 試合番号を表示.Click
        On Error Resume Next
        Dim i, sp, ep As Short
        試合番号を表示.Checked = Not 試合番号を表示.Checked
        ' The flag is set on every frame of the range sp..ep. Texts of kind "TO" in that range are
        ' then shown or hidden to match.
        Call wakucnt(ix, sp, ep, wk(ix).kind)
        For i = sp To ep
            wk(i).gmFlg = 試合番号を表示.Checked
        Next i
        Call 項目表示切替(Txt3, admin.Tcnt(3), "TO", sp, ep, 試合番号を表示.Checked)
        Call TmpSave("試合番号表示")
    End Sub

    Private Sub 試合進行予定を表示_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 試合進行予定を表示.Click
        On Error Resume Next
        Dim i, sp, ep As Short
        試合進行予定を表示.Checked = Not 試合進行予定を表示.Checked
        ' The flag is set on the frames sp..ep and their "TY" texts are shown or hidden to match.
        Call wakucnt(ix, sp, ep, wk(ix).kind)
        For i = sp To ep
            wk(i).SiaiYotei = 試合進行予定を表示.Checked
        Next i
        Call 項目表示切替(Txt3, admin.Tcnt(3), "TY", sp, ep, 試合進行予定を表示.Checked)
        Call TmpSave("試合進行予定表示")
    End Sub

    Private Sub 棄権者の字消_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 棄権者の字消.Click
        On Error Resume Next
        Dim i, sp, ep As Short
        棄権者の字消.Checked = Not 棄権者の字消.Checked
        Call wakucnt(ix, sp, ep, wk(ix).kind)
        For i = sp To ep
            wk(i).jikesi = 棄権者の字消.Checked
            ' The flag is set on each frame in the range and 字消セット is applied per frame.
            Call 字消セット(i)
        Next i
        Call Screen_Preview(0)
        Call TmpSave("棄権者の字消")
    End Sub

    Private Sub 勝ち上りチーム表示_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 勝ち上りチーム表示.Click
        On Error Resume Next
        Dim i, sp, ep, kekka As Short
        勝ち上りチーム表示.Checked = Not 勝ち上りチーム表示.Checked
        ' Kekka_get runs after the check mark changes, so digit 2 carries the new state. That
        ' value is then written to every frame of the range.
        kekka = Kekka_get()
        Call wakucnt(ix, sp, ep, wk(ix).kind)
        For i = sp To ep
            wk(i).kekka = kekka
            If 勝ち上りチーム表示.Checked Then Call 勝ち上りチーム名作成(i, 0)
        Next i
        Call 勝ち上りチーム名表示切替("勝ち上りチーム表示")
    End Sub

    ''' <summary>
    ''' Shows or hides the texts of one kind in frames sp..ep (deleted texts stay deleted).
    ''' </summary>
    Private Sub 項目表示切替(ByRef txt() As txdt, ByVal cnt As Short, ByVal kind As String, ByVal sp As Short, ByVal ep As Short, ByVal 表示 As Boolean)
        On Error Resume Next
        Dim i As Short
        For i = 1 To cnt
            ' Visible "0" means shown, "1" hidden and "2" deleted. Deleted texts are never brought
            ' back here.
            If txt(i).kind = kind And txt(i).Wx >= sp And txt(i).Wx <= ep And txt(i).Visible <> "2" Then txt(i).Visible = IIf(表示, "0", "1")
        Next i
        Call Screen_Preview(0)
    End Sub
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    '**　　用紙のマウス操作
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private 操作 As String          '"W" 枠移動 "T" 文字移動 "L" 罫線・Box移動 "P" 画像移動 "G" 範囲選択 "S" 入替 "H" 拡大縮小
    Private 選択文字() As txdt       '選択した文字の配列 (ActT の元)
    Private 選択罫線() As lndt       '選択した罫線・Box の配列 (ActL の元)
    ''' <summary>
    ''' Number (1..8) of the resize handle pressed in 四角3_MouseDown, used by ターゲット拡大縮小.
    ''' </summary>
    Private ハンドル As Short

    Private Function 座標X(ByVal px As Integer) As Single
        座標X = px * TwipsPerPixelX * 100 / admin.SRate
    End Function

    Private Function 座標Y(ByVal py As Integer) As Single
        座標Y = py * TwipsPerPixelY * 100 / admin.SRate
    End Function

    Private Function 範囲内(ByVal x As Single, ByVal y As Single, ByVal l As Single, ByVal t As Single, ByVal w As Single, ByVal h As Single) As Boolean
        ' d is a tolerance of three screen pixels in twips, 45 at 96 DPI and 100%. Min and Max let
        ' lines with negative width or height be hit too.
        Dim d As Single = 3 * TwipsPerPixelX * 100 / admin.SRate
        範囲内 = x >= Math.Min(l, l + w) - d And x <= Math.Max(l, l + w) + d And y >= Math.Min(t, t + h) - d And y <= Math.Max(t, t + h) + d
    End Function

    ''' <summary>
    ''' Makes the visible item of NowPage under (x, y) the active one: texts first (a name text
    ''' stands for its name box), then boxes, lines and pictures. Sets ActT / ActL / ActP, act and
    ''' NowStatus ("T", "B", "L" or "P" and the item's kind) and shows its selection frame.
    ''' </summary>
    Private Function 項目選択(ByVal x As Single, ByVal y As Single) As Boolean
        On Error Resume Next
        Dim i, k As Short
        ' The search order decides which item wins where items overlap. Each array is searched
        ' from its last index down, and the first hit ends the search.
        Dim 文字() As Object = {Txt6, Txt7, TxtA, Txt5, Txt3, Txt2, Txt9, Txt4, Txt1}
        Dim 文字数() As Short = {admin.Tcnt(6), admin.Tcnt(7), admin.Tcnt(10), admin.Tcnt(5), admin.Tcnt(3), admin.Tcnt(2), admin.Tcnt(9), admin.Tcnt(4), admin.Tcnt(1)}
        Dim 罫線() As Object = {Lin2, Lin3, Lin1, Lin5}
        Dim 罫線数() As Short = {admin.lcnt(2), admin.lcnt(3), admin.lcnt(1), admin.lcnt(5)}
        Dim txt() As txdt
        Dim Lin() As lndt

        項目選択 = True
        act = New dtF
        act.x = x : act.y = y : act.dx = x : act.dy = y : act.pg = NowPage
        For k = 0 To 8
            txt = 文字(k)
            For i = 文字数(k) To 1 Step -1
                If txt(i).Visible = "0" And txt(i).Page = NowPage And 範囲内(x, y, txt(i).Left_X, txt(i).Top, txt(i).Width, txt(i).Height) Then
                    ' k = 8 is Txt1. A name text is replaced by its name box in Lin3, found
                    ' through tx(5, No, Wx), and selected like a box.
                    If k = 8 Then
                        i = tx(5, txt(i).No, txt(i).Wx)
                        Lin = Lin3
                        GoTo 罫線選択
                    End If
                    選択文字 = txt : ActT = txt(i)
                    act.kind = txt(i).kind : act.id = i : act.Wx = txt(i).Wx : act.No = txt(i).No : act.Ft = txt(i).Ft
                    ActP = act
                    NowStatus = "T" & txt(i).kind
                    Call ActiveCtl(txt(i).Left_X, txt(i).Top, txt(i).Width, txt(i).Height, Unt(0))
                    Exit Function
                End If
            Next i
        Next k
        For k = 0 To 3
            Lin = 罫線(k)
            For i = 罫線数(k) To 1 Step -1
                ' Lines and boxes count unless deleted ("2"), so a hidden ("1") box can still be
                ' selected, unlike texts and pictures.
                If Lin(i).Visible <> "2" And Lin(i).Page = NowPage And 範囲内(x, y, Lin(i).Left_X, Lin(i).Top, Lin(i).Width, Lin(i).Height) Then GoTo 罫線選択
            Next i
        Next k
        For i = admin.Pdcnt To 1 Step -1
            If picdt(i).Visible = "0" And picdt(i).Page = NowPage And 範囲内(x, y, picdt(i).Left_X, picdt(i).Top, picdt(i).Width, picdt(i).Height) Then
                act.kind = "P " : act.id = i : act.Wx = picdt(i).Wx
                ActP = act
                NowStatus = "P "
                Call ActiveCtl(picdt(i).Left_X, picdt(i).Top, picdt(i).Width, picdt(i).Height, Unt(0))
                Call 四角描画3(Unt(0))
                Exit Function
            End If
        Next i
        項目選択 = False
        Exit Function

罫線選択:
        選択罫線 = Lin : ActL = Lin(i)
        act.kind = Lin(i).kind : act.id = i : act.Wx = Lin(i).Wx : act.No = Lin(i).No : act.Ft = Lin(i).Ft : act.SNo = Lin(i).SNo : act.RL = Lin(i).RL
        ' Lin2 and Lin3 are compared by reference, so selected items from the box arrays get "B"
        ' and all others "L". For example, a name box gives "BON".
        NowStatus = IIf(Lin Is Lin2 Or Lin Is Lin3, "B", "L") & Lin(i).kind
        Call ActiveCtl(Lin(i).Left_X, Lin(i).Top, Lin(i).Width, Lin(i).Height, Unt(0))
        ' Resize handles are shown only for Lin2 boxes and pictures, the cases 四角3_MouseUp writes
        ' back.
        If Lin Is Lin2 Then Call 四角描画3(Unt(0))
    End Function

    Private Sub 用紙_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles 用紙.MouseDown
        On Error Resume Next
        Dim x As Single = 座標X(e.X), y As Single = 座標Y(e.Y)
        ' Alt is read at the moment of the press and chooses the swap mode below.
        Dim 入替 As Boolean = (Control.ModifierKeys And Keys.Alt) = Keys.Alt
        用紙.Focus()
        操作 = ""
        ' Any button other than the left one leaves 操作 empty, so MouseMove and MouseUp do nothing.
        If e.Button <> MouseButtons.Left Then Exit Sub
        Call GUnActive()
        Call UnActive()
        ' A press on a frame's edge keeps the frame for moving. Otherwise the frame under the
        ' point becomes the selected one before items are searched.
        Dim 辺 As Boolean = WakuOnLine(x, y)
        If Not 辺 Then Call WakuActive(x, y)
        If 項目選択(x, y) Then
            If 入替 And (NowStatus = "BON" Or NowStatus = "TTY") Then 操作 = "S" : Exit Sub
            If OneKeisen > 0 And NowStatus = "BON" Then
                Call 名前に罫線追加(0, Nothing)
            ElseIf OneKeisen > 0 And NowStatus = "LL1" AndAlso 範囲内(x, y, ActL.Left_X + ActL.Width, ActL.Top + ActL.Height, 0, 0) Then
                Call 横線に罫線追加(act.id, Nothing)
            ElseIf NowStatus <> "BON" Then
                '名前Box は座標更新が枠の位置から置くので、ドラッグでは動かさない
                操作 = Strings.Left(NowStatus, 1)
            End If
        ElseIf 辺 Then
            操作 = "W"
            ' The press point is kept so MouseUp can move the frame by the drag distance.
            act.dx = x : act.dy = y
        Else
            操作 = "G"
            act.dx = x : act.dy = y
            ' The rubber band starts as a zero-size rectangle at the press point and grows in
            ' 用紙_MouseMove.
            Grp.LEFT = x : Grp.Top = y : Grp.Width = 0 : Grp.Height = 0
            Grp.Visible = True
        End If
        Call Screen_Preview(0)
    End Sub

    Private Sub 用紙_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles 用紙.MouseMove
        On Error Resume Next
        If 操作 <> "G" Or e.Button <> MouseButtons.Left Then Exit Sub
        ' Min and Abs keep the rectangle's width and height positive in whichever direction the
        ' mouse is dragged.
        Grp.LEFT = Math.Min(act.dx, 座標X(e.X)) : Grp.Width = Math.Abs(座標X(e.X) - act.dx)
        Grp.Top = Math.Min(act.dy, 座標Y(e.Y)) : Grp.Height = Math.Abs(座標Y(e.Y) - act.dy)
        Call Screen_Preview(0)
    End Sub

    Private Sub 用紙_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles 用紙.MouseUp
        On Error Resume Next
        Dim x As Single = 座標X(e.X), y As Single = 座標Y(e.Y)
        Dim Δx As Single = x - act.dx, Δy As Single = y - act.dy
        Dim i As Short = act.id
        Dim s As String = 操作
        操作 = ""
        ' An empty operation ends here. A handle drag ("H") is finished by 四角3_MouseUp instead.
        If s = "" Or s = "H" Then Exit Sub
        If s = "G" Then
            Call 範囲選択()
            Exit Sub
        End If
        If s = "S" Then
            Call 入れ替え(x, y)
            Exit Sub
        End If
        ' Drags shorter than 3 × TwipsPerPixel twips in both directions count as clicks and change
        ' nothing. The limit is in document twips, so at 200% zoom it is about six screen pixels.
        If Math.Abs(Δx) < 3 * TwipsPerPixelX And Math.Abs(Δy) < 3 * TwipsPerPixelY Then Exit Sub
        Select Case s
            Case "W"
                ' The frame moves by the drag distance and 枠座標移動 moves its contents by the same
                ' amount.
                wk(ix).Left_X += Δx : wk(ix).Top += Δy
                Call 枠座標移動(ix, Δx, Δy)
                Call 表示枠設定(ix)
            Case "T"
                選択文字(i).Left_X += Δx : 選択文字(i).Top += Δy
                ' A victory text (TV) takes its box with it, and a Lin2 box takes its victory text
                ' below, so the pair stays together.
                If 選択文字(i).kind = "TV" Then Call Move_VictoryBox(選択文字(i))
                Call ActiveCtl(選択文字(i).Left_X, 選択文字(i).Top, 選択文字(i).Width, 選択文字(i).Height, Unt(0))
            Case "B", "L"
                選択罫線(i).Left_X += Δx : 選択罫線(i).Top += Δy
                If 選択罫線 Is Lin2 Then Call Move_VictoryTxt(選択罫線(i))
                Call ActiveCtl(選択罫線(i).Left_X, 選択罫線(i).Top, 選択罫線(i).Width, 選択罫線(i).Height, Unt(0))
            Case "P"
                picdt(i).Left_X += Δx : picdt(i).Top += Δy
                Call ActiveCtl(picdt(i).Left_X, picdt(i).Top, picdt(i).Width, picdt(i).Height, Unt(0))
        End Select
        Call 四角削除3()
        Call Screen_Preview(0)
        ' A snapshot is taken only after a real move, never after a plain click.
        Call TmpSave("移動")
    End Sub

    ''' <summary>
    ''' Collects the items of NowPage inside the rubber band into grup and shows the group; with
    ''' one-click lines on, a selected pair of lines is closed (the finals pair makes the champion box).
    ''' </summary>
    Private Sub 範囲選択()
        On Error Resume Next
        Dim i, k As Short
        ' Only these text, line and picture groups can be picked by the rubber band, and only
        ' items lying wholly inside it.
        Dim 文字() As Object = {Txt7, Txt6, TxtA, Txt5, Txt3}
        Dim 文字数() As Short = {admin.Tcnt(7), admin.Tcnt(6), admin.Tcnt(10), admin.Tcnt(5), admin.Tcnt(3)}
        Dim 罫線() As Object = {Lin1, Lin5, Lin2}
        Dim 罫線数() As Short = {admin.lcnt(1), admin.lcnt(5), admin.lcnt(2)}
        Dim txt() As txdt
        Dim Lin() As lndt
        gpcnt = 0
        ReDim grup(0)
        For k = 0 To 4
            txt = 文字(k)
            For i = 1 To 文字数(k)
                If txt(i).Visible = "0" And txt(i).Page = NowPage And 枠内(txt(i).Left_X, txt(i).Top, txt(i).Width, txt(i).Height) Then
                    gpcnt += 1 : ReDim Preserve grup(gpcnt)
                    Call GrupAddT(txt(i), grup(gpcnt))
                End If
            Next i
        Next k
        For k = 0 To 2
            Lin = 罫線(k)
            For i = 1 To 罫線数(k)
                If Lin(i).Visible = "0" And Lin(i).Page = NowPage And 枠内(Lin(i).Left_X, Lin(i).Top, Lin(i).Width, Lin(i).Height) Then
                    gpcnt += 1 : ReDim Preserve grup(gpcnt)
                    Call GrupAddL(Lin(i), grup(gpcnt))
                    ' ActL ends as the last Lin1 line found inside the band, which the one-click
                    ' check below uses.
                    If k = 0 Then ActL = Lin(i)
                End If
            Next i
        Next k
        For i = 1 To admin.Pdcnt
            If picdt(i).Visible = "0" And picdt(i).Page = NowPage And 枠内(picdt(i).Left_X, picdt(i).Top, picdt(i).Width, picdt(i).Height) Then
                gpcnt += 1 : ReDim Preserve grup(gpcnt)
                Call GrupAddP(picdt(i), grup(gpcnt))
            End If
        Next i
        ' An empty band clears the group and removes the rectangle from the screen.
        If gpcnt = 0 Then
            Call GUnActive()
            Call Screen_Preview(0)
            Exit Sub
        End If
        If OneKeisen > 0 And ActL.kind = "L1" Then
            ' A horizontal line at or past the frame's Fight round closes the final with the
            ' champion box. Lines of earlier rounds get the closing line of their bracket instead.
            If ActL.Ft >= wk(ix).Fight Then
                Call 優勝者Boxと最終回戦()
                Call GUnActive()
                Call Screen_Preview(0)
            Else
                Call やぐら閉じ罫線()
            End If
            Exit Sub
        End If
        Call GActive()
        Call Screen_Preview(0)
    End Sub

    Private Function 枠内(ByVal l As Single, ByVal t As Single, ByVal w As Single, ByVal h As Single) As Boolean
        枠内 = Math.Min(l, l + w) >= Grp.LEFT And Math.Max(l, l + w) <= Grp.LEFT + Grp.Width And Math.Min(t, t + h) >= Grp.Top And Math.Max(t, t + h) <= Grp.Top + Grp.Height
    End Function

    ''' <summary>
    ''' Alt + drag: swaps the entrants of two name boxes, or the texts of two schedule labels.
    ''' </summary>
    Private Sub 入れ替え(ByVal x As Single, ByVal y As Single)
        On Error Resume Next
        ' The item selected at the press is kept, because 項目選択 below replaces act and ActL with
        ' the item at the drop point.
        Dim 元 As dtF = act, 元L As lndt = ActL
        Dim k As Short
        Dim w As txdt
        If Not 項目選択(x, y) Then Exit Sub
        ' Swapping needs two different items of the same kind. Dropping back on the same item does
        ' nothing.
        If act.kind <> 元.kind Or (act.id = 元.id And act.Wx = 元.Wx) Then Exit Sub
        If act.kind = "TY" Then
            w = Txt3(元.id)
            Txt3(元.id).Text = Txt3(act.id).Text
            Txt3(act.id).Text = w.Text
        Else
            ' For a name box, the four texts found by tx(k, No, Wx) for k = 1 to 4 swap their Text
            ' and regp. Ft is then swapped for the first text only.
            For k = 1 To 4
                w = Txt1(tx(k, 元L.No, 元L.Wx))
                Txt1(tx(k, 元L.No, 元L.Wx)).Text = Txt1(tx(k, ActL.No, ActL.Wx)).Text
                Txt1(tx(k, 元L.No, 元L.Wx)).regp = Txt1(tx(k, ActL.No, ActL.Wx)).regp
                Txt1(tx(k, ActL.No, ActL.Wx)).Text = w.Text
                Txt1(tx(k, ActL.No, ActL.Wx)).regp = w.regp
            Next k
            w = Txt1(tx(1, 元L.No, 元L.Wx))
            Txt1(tx(1, 元L.No, 元L.Wx)).Ft = Txt1(tx(1, ActL.No, ActL.Wx)).Ft
            Txt1(tx(1, ActL.No, ActL.Wx)).Ft = w.Ft
        End If
        Call UnActive()
        Call Screen_Preview(0)
        Call TmpSave("入れ替え")
    End Sub

    Private Sub 四角3_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        ハンドル = Array.IndexOf(四角3, sender)
        ' The handle's position plus the mouse offset inside it gives the point on 用紙, converted
        ' to twips.
        act.dx = 座標X(sender.Left + e.X) : act.dy = 座標Y(sender.Top + e.Y)
        操作 = "H"
    End Sub

    Private Sub 四角3_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        On Error Resume Next
        If 操作 <> "H" Then Exit Sub
        操作 = ""
        act.x = 座標X(sender.Left + e.X) : act.y = 座標Y(sender.Top + e.Y)
        ' ターゲット拡大縮小 resizes Unt(0) from the press and release points. The new rectangle is then
        ' written back to the picture or the box.
        Call ターゲット拡大縮小(Unt(0), ハンドル)
        If NowStatus = "P " Then
            picdt(act.id).Left_X = Unt(0).LEFT : picdt(act.id).Top = Unt(0).Top
            picdt(act.id).Width = Unt(0).Width : picdt(act.id).Height = Unt(0).Height
        Else
            選択罫線(act.id).Left_X = Unt(0).LEFT : 選択罫線(act.id).Top = Unt(0).Top
            選択罫線(act.id).Width = Unt(0).Width : 選択罫線(act.id).Height = Unt(0).Height
            ' A resized box moves its victory text along with it.
            Call Move_VictoryTxt(選択罫線(act.id))
        End If
        Call 四角描画3(Unt(0))
        Call Screen_Preview(0)
        Call TmpSave("拡大縮小")
    End Sub

    ''' <summary>
    ''' Double-click opens the editor of the selected item.
    ''' </summary>
    Private Sub 用紙_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles 用紙.DoubleClick
        On Error Resume Next
        操作 = ""
        ' The editor is chosen by NowStatus. Name boxes, match-number and victory texts, detail
        ' texts and victory or best boxes have their own windows. Other lines open FormT and other
        ' texts open FormF.
        Select Case NowStatus
            Case "BON"
                Call ShowForm(FormC, 0, Me)
            Case "TTO", "TTV"
                Call ShowForm(FormI, 0, Me)
            Case "TTD"
                F8CALL = 0
                Call ShowForm(Form4, 0, Me)
            Case "BBV", "BBT"
                PrmP = act.kind
                Call ShowForm(FormP, 0, Me)
            Case Else
                If Strings.Left(NowStatus, 1) = "L" Then
                    Call ShowForm(FormT, 0, Me)
                ElseIf Strings.Left(NowStatus, 1) = "T" Then
                    Call ShowForm(FormF, 0, Me)
                End If
        End Select
    End Sub

    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    '**　　用紙へのドロップ (選手一覧の行、単語)
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub 用紙_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles 用紙.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub 用紙_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles 用紙.DragDrop
        On Error Resume Next
        Dim p As Point = 用紙.PointToClient(New Point(e.X, e.Y))
        Dim x As Single = 座標X(p.X), y As Single = 座標Y(p.Y)
        Dim s As String = e.Data.GetData(DataFormats.Text)
        ' NowStatus tells which kind of drag is arriving: "ND" is a row number of Form7's list and
        ' "RT" is words. It is cleared afterwards, so a later drop with no status does nothing.
        If NowStatus = "ND" Then Call 名前ドロップ(CShort(s), x, y)
        If NowStatus = "RT" Then Call 単語ドロップ(s, x, y)
        NowStatus = ""
    End Sub

    ''' <summary>
    ''' Puts row LNo of Form7's list into the name box under (x, y).
    ''' </summary>
    Public Sub 名前ドロップ(ByVal LNo As Short, ByVal x As Single, ByVal y As Single)
        On Error Resume Next
        Dim i, BNo, tyagura As Short
        ' The drop must land inside a frame, which becomes the selected frame.
        If Not WakuActive(x, y) Then Exit Sub
        For i = 1 To admin.lcnt(3)
            ' A name box is found only if it belongs to the frame, is not deleted and contains the
            ' point. With overlapping boxes the last one found wins, and with none found nothing
            ' happens.
            If Lin3(i).Wx = ix And Lin3(i).kind = "ON" And Lin3(i).Visible <> "2" And 範囲内(x, y, Lin3(i).Left_X, Lin3(i).Top, Lin3(i).Width, Lin3(i).Height) Then BNo = Lin3(i).No
        Next i
        If BNo = 0 Then Exit Sub
        Call Form7.ListToEntry(BNo, LNo)
        Call Form7.ListToBox(LNo, BNo, ix, Form7.NoFlg)
        '全ドロップと同じく、フォントと枠内の座標を合わせる
        Call 最適フォント設定(ix, ix)
        ' 座標更新 runs with yagura set to "0". The original value is restored right after.
        tmpwk = wk(ix) : tmpMSz = MSz(ix) : tyagura = MSz(ix).yagura : MSz(ix).yagura = "0"
        Call 座標更新(ix)
        MSz(ix).yagura = tyagura
        Call Screen_Preview(0)
        Call Form7.StatusBar_Set(0)
        Call Form7.GridSave("名前ドロップ")
        ' The list and the undo history both get a snapshot, so the drop can be undone in either
        ' window.
        Call TmpSave("名前ドロップ", False)
    End Sub

    ''' <summary>
    ''' Puts the words dragged from FormL at (x, y) as word texts (Txt7 "CW") with FormL's font and
    ''' alignment: one text a word, one under the other, or all in one line (改行せず1列).
    ''' </summary>
    Public Sub 単語ドロップ(ByVal 単語 As String, ByVal x As Single, ByVal y As Single)
        On Error Resume Next
        Dim w As String
        Dim n As Short
        ' When no frame contains the point, a frame whose edge is under it is used instead.
        If Not WakuActive(x, y) Then Call WakuOnLine(x, y)
        If Sv.NoLf = "1" Then 単語 = Replace(単語.TrimEnd(Chr(10)), vbLf, "　")
        For Each w In Split(単語, vbLf)
            If w <> "" Then
                admin.Tcnt(7) = admin.Tcnt(7) + 1
                n = admin.Tcnt(7)
                ReDim Preserve Txt7(n)
                Txt7(n).id = n : Txt7(n).kind = "CW" : Txt7(n).Visible = "0" : Txt7(n).VH = "H"
                Txt7(n).Page = NowPage : Txt7(n).Wx = ix : Txt7(n).Text = w
                Txt7(n).Fontp = admin.Fontx(7)
                ' kinto is the index of the checked alignment option in FormL, or -1 when none is
                ' checked.
                Txt7(n).kinto = CStr(Array.FindIndex(FormL.SoroeOpt, Function(o) o IsNot Nothing AndAlso o.Checked))
                Txt7(n).Left_X = x : Txt7(n).Top = y
                Call テキストサイズ取得(Txt7(n))
                ' Each next word goes just below the previous one, so the words stack at x in drop
                ' order.
                y = y + Txt7(n).Height
            End If
        Next
        Call Screen_Preview(0)
        Call TmpSave("単語挿入")
    End Sub
End Class
