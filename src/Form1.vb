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
        TwipsPerPixelX = 1440 / g.DpiX
        TwipsPerPixelY = 1440 / g.DpiY
        g.Dispose()

        For i = 0 To 12
            JustTbl(i) = 2 ^ i
        Next i

        ' FormNo(i) は Form の名前から "Form" を除いたもの (1-9, A-Z, 10-14)
        ReDim FormNo(40)
        ReDim Fm(40)
        For i = 1 To 40
            FormNo(i) = IIf(i < 10, CStr(i), IIf(i < 36, Chr(55 + i), CStr(i - 26)))
        Next i

        For i = 1 To 8
            TmpUndo(i) = Path.GetTempFileName()
        Next i

        '表示倍率
        Rates = New Short() {50, 75, 100, 125, 150, 200}
        ReDim Rate(UBound(Rates))
        For i = 0 To UBound(Rates)
            Rate(i) = New ToolStripMenuItem(Rates(i) & "%")
            AddHandler Rate(i).Click, AddressOf Rate_Click
            表示倍率.DropDownItems.Add(Rate(i))
        Next i

        '決定戦
        ReDim 決定戦(UBound(keteisens))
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
        For i = 0 To Len(ptn) - 1
            AddPtn(i) = Mid(ptn, i + 1, 1)
        Next i

        S1 = mm3 : S2 = mm3 : S3 = mm05 : S4 = mm3 : S5 = mm3

        'フォント種別と名称 (FontChange と同じ並び)
        TitleN = Split("結果詳細,番号,名前,所属,その他,得点,試合番号,単語,ページ数,優勝者,コメント,現在時刻,試合進行予定表,分割日付,勝ち上がりチーム名", ",")
        ReDim Fkind(UBound(TitleN))
        For i = 0 To UBound(Fkind)
            Fkind(i) = kindGet(i)
        Next i

        'フォント (枠内の項目ごと)、Box プロパティ
        For i = 1 To 15
            フォント.DropDownItems.Add(TitleN(i Mod 15)).Tag = CShort(i Mod 15)
        Next i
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
            Sv.Siaijyun(i) = Choose(i + 1, "", "先鋒", "次鋒", "中堅", "副将", "大将", "", "", "", "", "")
        Next i
        Sv.BFcnt = 14
        Sv.Navi = 1
        Sv.Auto_draw = "1"
        Sv.Tnmtype = "2"
        Sv.VicBoxPrv = "1" : Sv.NameBoxPrv = "1" : Sv.BestBoxPrv = "1"
        Sv.VLR = "0"
        Sv.kekka = -1
        Sv.ΔShiai = mm1 : Sv.ΔTango = mm1 : Sv.ΔName1 = mm1 : Sv.ΔName3 = mm1 : Sv.ΔTokuten = mm1 : Sv.ΔSyozoku = mm1
        ReDim Ip(kmkstrL)
        ReDim Rst(markL)
        F6単位 = "mm"

        '標準の罫線・Box
        NormalLine.ForeColor = 黒色 : NormalLine.BorderWidth = 1
        VicterLine.ForeColor = &HFF : VicterLine.BorderWidth = 2
        JikesiLine.ForeColor = 黒色 : JikesiLine.BorderWidth = 1
        AddLine.ForeColor = 黒色 : AddLine.BorderWidth = 1
        NameBox.BoxType = 1 : NameBox.BorderWidth = 1 : NameBox.BorderColor = 灰色 : NameBox.FillStyle = 1 : NameBox.FillColor = 白色
        VicterBox = NameBox : BestBox = NameBox

        'プリンタと用紙
        pd = New System.Drawing.Printing.PrintDocument
        Call 用紙サイズ取得(pd)
        PrinterOK = PrtOK(pd.PrinterSettings.PrinterName)

        Call 新規作成()
    End Sub

    ''' <summary>
    ''' Clears the document and starts again with one empty frame on page 1.
    ''' </summary>
    Public Sub 新規作成()
        On Error Resume Next
        Dim i As Short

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
        NowPage = 1 : ix = 0 : CHECK = ""
        ReDim Unt(0)
        表示枠.Visible = False : Grp.Visible = False

        Paper = New prtdt
        ReDim Paper.yohaku(3)
        Call DefaultPaperSet()
        Paper.PrinterName = pd.PrinterSettings.PrinterName

        Call 用紙と余白設定()
        Call 基本フォントセット()
        NormalLine.p = LineRegist(NormalLine)
        VicterLine.p = LineRegist(VicterLine)
        JikesiLine.p = LineRegist(JikesiLine)
        AddLine.p = LineRegist(AddLine)
        NameBox.p = ShapeRegist(NameBox)
        VicterBox.p = ShapeRegist(VicterBox)
        BestBox.p = ShapeRegist(BestBox)

        Call 表示枠追加(NowPage)
        Call Lin_Txt_Index()
        Sv.Fdir(1) = ""

        'Undo の初期化
        tmpNo = 0 : tmpixc = 0
        For i = 0 To 8
            tmpix(i) = 0 : tmpCaption(i) = ""
        Next i
        Call 画面更新()
        Call TmpSave("新規作成")
        編集済み = False
    End Sub

    ''' <summary>
    ''' Brings the window in line with the document after it was replaced (new, open, undo).
    ''' </summary>
    Private Sub 画面更新()
        On Error Resume Next
        Dim i As Short
        Call 用紙と余白設定()
        For i = 0 To UBound(Rate)
            Rate(i).Checked = (Rates(i) = admin.SRate)
        Next i
        Call CmbPageListSet(admin.Allpage, NowPage)
        Call CmbMoveEnabledSet(NowPage)
        Call CommandButton_Enabled_Set()
        Call Form_Change_by_Waku()
        Me.Text = "トーナメント - " & IIf(Sv.Fdir(1) = "", "(新規)", FileNameGet(Sv.Fdir(1)))
        Call Screen_Preview(0)
    End Sub

    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    '**　　描画
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub Screen_Preview(ByVal mode As Short)
        On Error Resume Next
        Dim rt As Single = admin.SRate / 100
        Dim bmp As New Bitmap(用紙.Width, 用紙.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(用紙.BackColor)
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        g.ScaleTransform(rt / TwipsPerPixelX, rt / TwipsPerPixelY)
        Call 頁描画(g, NowPage, False)
        g.Dispose()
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

        Call WakuGet(pg, wcnt, wno)
        Call TxtNamePrv(eg, wcnt, wno, 0, "")
        Call TxtSglePrv(Txt2, admin.Tcnt(2), pg, eg, 0, "")
        Call TxtSglePrv(Txt3, admin.Tcnt(3), pg, eg, 0, "")
        Call TxtMultiPrv2(Txt4, admin.Tcnt(4), pg, eg, 0, "")
        Call TxtSglePrv(Txt5, admin.Tcnt(5), pg, eg, 0, "")
        Call TxtMultiPrv(Txt6, admin.Tcnt(6), pg, eg, 0, "")
        Call TxtMultiPrv(Txt7, admin.Tcnt(7), pg, eg, 0, "")
        Call TxtSglePrv(Txt8, admin.Tcnt(8), pg, eg, 0, "")
        Call TxtMultiPrv(Txt9, admin.Tcnt(9), pg, eg, 0, "")
        Call TxtMultiPrv(TxtA, admin.Tcnt(10), pg, eg, 0, "")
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
        For i = 0 To UBound(Unt)
            Call 選択枠描画(eg, Unt(i), Color.Red)
        Next i

        If CHECK <> "" Then Call 文字検索(eg, CHECK)
    End Sub

    Private Sub 線描画(ByVal eg As Graphics, ByRef Lin() As lndt, ByVal cnt As Short, ByVal pg As Short)
        On Error Resume Next
        Dim i As Short
        For i = 1 To cnt
            If Lin(i).Visible = "0" And Lin(i).Page = pg Then
                Dim pen As New Pen(ColorTranslator.FromWin32(BLine(Lin(i).LineP).ForeColor), BLine(Lin(i).LineP).BorderWidth * TwipsPerPixelX)
                If BLine(Lin(i).LineP).LineKind <> 0 Then pen.DashStyle = Drawing2D.DashStyle.Dot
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
        For Each nm In Split(F1_All_Btn, ",")
            Dim ctl As Object = FindControlByFieldName(Me, nm)
            If Not ctl Is Nothing Then ctl.Enabled = True
        Next
        CmdUndo.Enabled = (tmpNo > 1)
        CmdRedo.Enabled = (tmpNo < 8 AndAlso tmpix(tmpNo + 1) <> 0)
        CmdPageDelete.Enabled = (admin.Allpage > 1)
        Call CmbMoveEnabledSet(NowPage)
    End Sub

    Public Sub StatusBar_Set(ByVal n As Short)
        On Error Resume Next
        If n = 1 Then 座標.Text = "用紙: " & Paper.SizeName & IIf(Paper.Landscape, " 横", " 縦")
    End Sub

    ''' <summary>
    ''' The kekka flags of the selected frame with digit 2 (勝ち上りチーム) taken from its menu item;
    ''' all shown gives -1.
    ''' </summary>
    Public Function Kekka_get() As Short
        On Error Resume Next
        Dim s As String = IIf(wk(ix).kekka = -1, "11111", Format(wk(ix).kekka, "00000"))
        Mid(s, 2, 1) = IIf(勝ち上りチーム表示.Checked, "1", "0")
        Kekka_get = IIf(Mid(s, 2) = "1111", -1, CShort(s))
    End Function

    Public Sub Page_Move(ByVal a As Boolean, ByVal b As Boolean)
        On Error Resume Next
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
        Dim i0 As Short = IIf(Pic Is Nothing, 0, UBound(Pic) + 1)
        If i0 > n Then Exit Sub
        ReDim Preserve Pic(n)
        For i = i0 To n
            Pic(i) = New PictureBox
        Next i
    End Sub

    Public Sub Unt_Load(ByVal n As Short)
        On Error Resume Next
        If UBound(Unt) < n Then ReDim Preserve Unt(n)
    End Sub

    Public Sub Seiretu_Check()
        On Error Resume Next
        Grp.LEFT = Seiretu.Left_X : Grp.Top = Seiretu.Top
        Grp.Width = Seiretu.Right_X - Seiretu.Left_X : Grp.Height = Seiretu.Under - Seiretu.Top
    End Sub

    Public Sub Form_Change_by_Waku()
        On Error Resume Next
        Dim s As String = IIf(wk(ix).kekka = -1, "11111", Format(wk(ix).kekka, "00000"))
        試合番号を表示.Checked = wk(ix).gmFlg
        試合進行予定を表示.Checked = wk(ix).SiaiYotei
        棄権者の字消.Checked = wk(ix).jikesi
        勝ち上りチーム表示.Checked = (Mid(s, 2, 1) = "1")
        Call 決勝EnabledSet(wk(ix).ZNO)
    End Sub

    Public Function PrtOK(ByVal printerName As String) As Boolean
        On Error Resume Next
        Dim ps As New System.Drawing.Printing.PrinterSettings
        ps.PrinterName = printerName
        PrtOK = (printerName <> "" And ps.IsValid)
    End Function

    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    '**　　Undo / Redo
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub Undo_Proc(ByVal flag As Boolean)
        On Error Resume Next
        If tmpNo <= 1 Then Exit Sub
        tmpNo = tmpNo - 1
        Call 一時ファイル読込(flag)
    End Sub

    Public Sub Redo_Proc(ByVal flag As Boolean)
        On Error Resume Next
        If tmpNo >= 8 Or tmpix(tmpNo + 1) = 0 Then Exit Sub
        tmpNo = tmpNo + 1
        Call 一時ファイル読込(flag)
    End Sub

    Private Sub 一時ファイル読込(ByVal flag As Boolean)
        On Error Resume Next
        Dim wix As Short = ix, wpg As Short = NowPage
        InStream = New FileStream(TmpUndo(tmpix(tmpNo)), FileMode.Open)
        Call FileRead(0, True)
        InStream.Close()
        Call All_Index_Make()
        ix = wix : NowPage = wpg
        Call 表示枠設定(ix)
        If flag Then
            CmdUndo.Enabled = (tmpNo > 1)
            CmdRedo.Enabled = (tmpNo < 8 AndAlso tmpix(tmpNo + 1) <> 0)
        End If
        ToolTip1.SetToolTip(CmdUndo, tmpCaption(tmpNo) & "をやり直す")
        ToolTip1.SetToolTip(CmdRedo, tmpCaption(tmpNo + 1) & "に戻す")
        Call 用紙と余白設定()
        Call CmbPageListSet(admin.Allpage, NowPage)
        Call CmbMoveEnabledSet(NowPage)
        Call Screen_Preview(0)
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
        Call 新規作成()
    End Sub

    Private Sub 開く_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 開く.Click, CmdOpn.Click
        On Error Resume Next
        Call CommonOpenSet(CommonDialog1Open, Sv.Fdir(1), "")
        If CommonDialog1Open.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Call ファイル読込(CommonDialog1Open.FileName)
    End Sub

    ''' <summary>
    ''' Reads a tournament file: the saved format first, the older record format if that fails.
    ''' </summary>
    Public Sub ファイル読込(ByVal FName As String)
        On Error Resume Next
        Dim FNo As Integer
        InStream = New FileStream(FName, FileMode.Open)
        If FileRead(0, False) = -1 Then
            InStream.Close()
            FNo = FreeFile()
            FileOpen(FNo, FName, OpenMode.Binary)
            Call FileRead(FNo, False)
            FileClose(FNo)
        End If
        InStream.Close()
        Call 過去修正()
        Sv.Fdir(1) = FName
        NowPage = 1 : ix = 0 : CHECK = ""
        ReDim Unt(0)
        Grp.Visible = False
        Call 用紙と余白設定()
        If 初期表示枠取得(NowPage, True) = 0 Then Call 全頁初期表示枠取得()
        tmpNo = 0 : tmpixc = 0
        Call 画面更新()
        Call TmpSave("ファイル読込")
        編集済み = False
    End Sub

    Private Sub 上書き保存_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 上書き保存.Click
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
        OutStream = New FileStream(FName, FileMode.Create)
        Call FileSave(0, False)
        OutStream.Close()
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
        admin.SRate = Rates(Array.IndexOf(Rate, sender))
        Call 画面更新()
    End Sub

    Private Sub 決定戦_Click(ByVal sender As Object, ByVal e As EventArgs)
        On Error Resume Next
        Call 決定戦追加(ix, sender.Tag)
        Call 画面更新()
        Call TmpSave(sender.Text & "追加")
    End Sub

    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    '**　　各画面の表示
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub Cmd基本_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd基本.Click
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

    Private Sub CmdNewPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdNewPage.Click
        On Error Resume Next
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
        Call RemoveWaku(WakuInPage(NowPage), NowPage)
        admin.Allpage = admin.Allpage - 1
        If NowPage > admin.Allpage Then NowPage = admin.Allpage
        Call Lin_Txt_Index()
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
            If wk(i).ZNO = wk(ix).ZNO And wk(i).kind = 1 Then wk(i).SyozokuVis = IIf(決勝戦の所属を表示.Checked, "1", "0")
        Next i
        P = 枠番号取得(ix, 1)
        If P <> 0 Then Call 決勝データセット(P, wka)
        Call Screen_Preview(0)
        Call TmpSave("決勝戦の所属表示")
    End Sub

    Private Sub 試合番号を表示_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 試合番号を表示.Click
        On Error Resume Next
        Dim i, sp, ep As Short
        試合番号を表示.Checked = Not 試合番号を表示.Checked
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
            Call 字消セット(i)
        Next i
        Call Screen_Preview(0)
        Call TmpSave("棄権者の字消")
    End Sub

    Private Sub 勝ち上りチーム表示_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 勝ち上りチーム表示.Click
        On Error Resume Next
        Dim i, sp, ep, kekka As Short
        勝ち上りチーム表示.Checked = Not 勝ち上りチーム表示.Checked
        kekka = Kekka_get()
        Call wakucnt(ix, sp, ep, wk(ix).kind)
        For i = sp To ep
            wk(i).kekka = kekka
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
            If txt(i).kind = kind And txt(i).Wx >= sp And txt(i).Wx <= ep And txt(i).Visible <> "2" Then txt(i).Visible = IIf(表示, "0", "1")
        Next i
        Call Screen_Preview(0)
    End Sub
End Class
