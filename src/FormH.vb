' Builds Excel match sheets from a template workbook, using tournament data held in shared arrays
' outside this form. On load, LstNo is filled with the distinct first lines of visible "TO" Txt3
' entries for ix. The user then picks either every entry (option 1) or only the selected match
' numbers (option 2). CmdOpen_Click runs the steps in a fixed order: Excel_Check opens Excel and
' the template, RangeCHK validates the search range, Junban_index builds Ix3, and Excel解析 scans
' the template into dt and ct. Excel_out or Excel_out2 then calls Pair_INF for each round to fill
' PNo and XNo, writes cells through CellSet, saves a new workbook and calls ExcelClose.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop
Partial Friend Class FormH
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Created in Excel_Check and quit in ExcelClose, which also runs when the form closes, so a
	''' failure part-way through does not leave the instance to the caller.
	''' </summary>
	Private xlApp As Excel.Application
	''' <summary>
	''' Template workbook opened from TxtPath. Its first sheet becomes xlS1, which is copied once
	''' for every output sheet.
	''' </summary>
	Private xlB1 As Excel.Workbook
	''' <summary>
	''' New workbook that Excel_out or Excel_out2 fills and saves under FPath &amp; FName.
	''' </summary>
	Private xlB2 As Excel.Workbook
	Private xlS1 As Excel.Worksheet
	Private xlS2 As Excel.Worksheet
	Private NowPath As String
	Private NewPath As String
	''' <summary>
	''' dt(item, n) records row, col, cell text and slot id for the nth template cell found for
	''' komok(item). The first dimension is fixed at 10 so that ReDim Preserve can grow the second
	''' one.
	''' </summary>
	Dim dt(0, 0) As cdt
	''' <summary>
	''' ct(item, slot) is a comma list of dt column indexes that belong to one match slot on a page.
	''' UBound(ct, 2) is the number of match slots per sheet.
	''' </summary>
	Dim ct(0, 0) As String
	''' <summary>
	''' Filled by Pair_INF per position. "*" means nothing to write, a value starting with "-"
	''' writes the number and round only, and "a,b" gives the two VNo values written as side 1 and
	''' side 2.
	''' </summary>
	Dim PNo() As String
	''' <summary>
	''' Match number text per position, taken from the first line of the matching Txt3 entry's text.
	''' </summary>
	Dim XNo() As String
	Dim SFlg As Boolean
	''' <summary>
	''' Ix3(No, Ft, Wx) holds a Txt3 index, built by Junban_index. A value of 0 means no entry, and
	''' Pair_INF checks for 0 before reading Txt3.
	''' </summary>
	Dim Ix3(0, 0, 0) As Short
	''' <summary>
	''' Index 0 is unused. Indexes 1 to 8 are the labels Excel解析 searches for, and they are also the
	''' row argument k passed to CellSet.
	''' </summary>
	Dim komok As Object
    Dim Btn_cap As String
	''' <summary>
	''' Set to 1 by Excel解析 when any found label carries an "_" suffix. It switches how slots are
	''' numbered.
	''' </summary>
	Dim tp As Short
	''' <summary>
	''' Filled ByRef by Excel_Check and combined into NewPath when the output is saved.
	''' </summary>
	Dim FPath, FName As String
    Private OptAll() As System.Windows.Forms.RadioButton
    Private Label5() As System.Windows.Forms.Label
	''' <summary>
	''' Prepares the form. It closes at once when データ有無 reports no data, then restores saved
	''' settings and lists the selectable match numbers.
	''' </summary>
	Private Sub FormH_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim fn As Boolean
        Dim swk As Object
        Dim i As Short
        On Error Resume Next

        コントロール配列セット()  '２００６－０９－１５追加

        If Not データ有無() Then
            MsgBox("先にトーナメント表を作成して、一旦保存してください。")
            Me.Close()
            Exit Sub
        End If

        FormOpen処理(Me, F1_FILE_Btn)


        ' The order here fixes the CellSet row numbers: 1 is the match number, 2 the round, 3 to 5
        ' side one, and 6 to 8 side two.
        komok = New String() {"", "試合番号", "回戦", "No1", "チーム名1", "所属1", "No2", "チーム名2", "所属2"}
		TxtRange.Text = Sv.Range
		' Shows the labels as the template must contain them. "_x" is the slot number, for
		' templates that hold several matches on one page.
		Label5(0).Text = komok(1) & "_x　" & komok(2) & "_x　"
		Label5(1).Text = komok(3) & "_x　" & komok(4) & "_x　" & komok(5) & "_x　"
		Label5(2).Text = komok(6) & "_x　" & komok(7) & "_x　" & komok(8) & "_x　"
		Label1.Text = "　X：数字　 1ﾍﾟｰｼﾞ内に複数の対戦票がある場合は この数字を増やして下さい" & vbLf & "尚、元となる対戦票は1ページ分を作成して下さい"
		TxtPath.Text = ファイル名取得(TAISEN.dir_Renamed, TAISEN.FILE)
        Label3.Text = ""
        Label3.Font = New System.Drawing.Font(Label3.Font.FontFamily, 8)
		Label3.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
		CmbFight.Items.Clear()
		CmbFight.Enabled = False
		OptAll(2).Enabled = False
        Label7.Visible = False
        LstNo.Enabled = False
		LstNo.Items.Clear()
		' Collects the distinct first lines of visible "TO" entries for ix. Duplicates are found
		' by a linear search with trimmed comparison, so " 12" and "12" count as one item.
		For i = 1 To admin.Tcnt(3)
            If Txt3(i).Wx = ix And Txt3(i).kind = "TO" And Txt3(i).Visible = "0" And Txt3(i).Text <> "" Then
                OptAll(2).Enabled = True
                Label7.Visible = True
                swk = Split(Txt3(i).Text, vbLf)
                fn = False
                If Trim(swk(0)) <> "" Then
                    For ic As Short = 0 To LstNo.Items.Count - 1   'カウントから数字にVer2018/7/20
                        If Trim(LstNo.Items(ic).ToString()) = Trim(swk(0)) Then
                            fn = True
                            Exit For
                        End If
                    Next
                    If Not fn Then
                        LstNo.Items.Add((swk(0)))
                    End If
                End If
            End If
        Next
        ' Option 2 is usable only when at least one number was found. In that case the saved
        ' choice is restored and CmbFight gets a blank item followed by "1回戦" up to wk(ix).Fight.
        ' Otherwise option 1 is forced.
        If OptAll(2).Enabled = True Then
            OptAll(Sv.OptAll).Checked = True
            CmbFight.Items.Add("")
            For i = 1 To wk(ix).Fight
                CmbFight.Items.Add(CStr(i) & "回戦")
            Next
        Else
            OptAll(1).Checked = True
        End If
        CmbFight.Enabled = OptAll(2).Enabled
        LstNo.Enabled = OptAll(2).Enabled
        CmdSelect.Enabled = OptAll(2).Enabled
        Me.Visible = True
    End Sub
    ''' <summary>
    ''' Gathers the individually designed controls into indexable arrays. Index 0 of OptAll is left
    ''' empty, so option numbers 1 and 2 match Sv.OptAll.
    ''' </summary>
    Private Sub コントロール配列セット()
        On Error Resume Next

        ReDim OptAll(2)

        OptAll(1) = _OptAll_1
        OptAll(2) = _OptAll_2

        ReDim Label5(2)

        Label5(0) = _Label5_0
        Label5(1) = _Label5_1
        Label5(2) = _Label5_2

    End Sub
    Private Sub CmbNo_Click(ByRef Index As Short)
        OptAll(2).Checked = True
    End Sub
    ''' <summary>
    ''' Rebuilds LstNo using only entries of the chosen round, deduplicated as in FormH_Load.
    ''' </summary>
    Private Sub CmbFight_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbFight.SelectedIndexChanged
        Dim i, cnt As Short
        Dim fn As Boolean
        Dim ft As Short

        On Error Resume Next

        ' "3回戦" becomes 3 once the suffix is removed. The blank item gives 0, which the filter
        ' below treats as every round.
        ft = IIf(CmbFight.Text = "", 0, CShort(Replace(CmbFight.Text, "回戦", "")))
        LstNo.Items.Clear()
        For cnt = 1 To admin.Tcnt(3)
            If Txt3(cnt).Wx = ix And Txt3(cnt).kind = "TO" And Txt3(cnt).Visible = "0" And (ft = 0 Or (ft <> 0 And ft = Txt3(cnt).Ft)) Then
                OptAll(2).Enabled = True
                Label7.Visible = True
                fn = False
                For i = 0 To LstNo.Items.Count - 1
                    If Trim(LstNo.Items.Item(i).ToString()) = Trim(Split(Txt3(cnt).Text, vbLf)(0)) Then
                        fn = True
                        Exit For
                    End If
                Next
                If Not fn Then
                    LstNo.Items.Add((Split(Txt3(cnt).Text, vbLf)(0)))
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Acts as a toggle. With the caption "全て選択" it selects every item and changes the caption to
    ''' "全てﾘｾｯﾄ"; with any other caption it clears the selection and restores "全て選択".
    ''' </summary>
    Private Sub CmdSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSelect.Click
        Dim i As Short
        Dim sel As Boolean
        On Error Resume Next
        sel = IIf(CmdSelect.Text = "全て選択", True, False)
        For i = 0 To LstNo.Items.Count - 1
            LstNo.SetSelected(i, sel)
        Next i
        CmdSelect.Text = IIf(CmdSelect.Text = "全て選択", "全てﾘｾｯﾄ", "全て選択")
    End Sub
    ''' <summary>
    ''' Checks the preconditions, starts Excel, opens the template and sets FPath and FName. Every
    ''' early exit returns False, so the caller then calls ExcelClose.
    ''' </summary>
    Private Function Excel_Check(ByRef FPath As String, ByRef FName As String) As Boolean
        Dim k As Boolean
        ' Because errors resume, each Excel step below is followed by its own Err.Number check.
        On Error Resume Next
        k = False
        If Sv.Fdir(1) = "" Then
            MsgBox("表示中のトーナメント表を、一度保存してください。" & vbLf & "保存名が対戦票のタイトルとなります。" & vbLf)
            Exit Function
        End If
        If TxtPath.Text = "" Then
            MsgBox("対戦票の雛形ファイルを指定してください")
            Exit Function
        Else
            ' The extension test is case-sensitive, so a name ending ".XLSX" is rejected.
            If Strings.Right(TxtPath.Text, 5) = ".xlsm" Or Strings.Right(TxtPath.Text, 5) = ".xlsx" Or Strings.Right(TxtPath.Text, 4) = ".xls" Then
            Else
                MsgBox("対戦票の雛形ファイルはExcel形式としてください")
                Exit Function
            End If
            If Not System.IO.File.Exists(TxtPath.Text) Then
                MsgBox("対戦票の雛形ファイルが存在しません")
                Exit Function
            End If
        End If
        Label3.Text = "Excel Loading...."
        Application.DoEvents()
        xlApp = CreateObject("Excel.Application")
        If Err.Number <> 0 Then
            MsgBox(Err.Description & " ExcelがLoadできません。処理を中止します")
            Exit Function
        End If
        xlB1 = xlApp.Workbooks.Open(TxtPath.Text)
        If Err.Number <> 0 Then
            MsgBox("対戦票の雛形ファイルをが読み込めません。処理を中止します")
            Exit Function
        End If
        FPath = DirectoryGet(Sv.Fdir(1))
        ' Error 75 from DirectoryGet is tolerated and cleared. Any other error aborts with the
        ' save prompt.
        Select Case Err.Number
            Case 75
                Err.Clear()
            Case 0
            Case Else
                MsgBox("表示中のものを、一度保存してください。" & vbLf & "保存名が対戦票のタイトルとなります。" & vbLf)
                Err.Clear()
                Exit Function
        End Select
        Label3.Text = "対戦票の雛形ファイル 解析中...."
        Application.DoEvents()
        xlS1 = xlB1.Worksheets(1)
        If Err.Number <> 0 Then
            MsgBox("対戦票の雛形ファイル を読み込み中にエラーが発生しました")
            Exit Function
        End If
        k = True
        Dim SNo As String = ""
        ' In option 2 only the first selected item, in list order, goes into the file name.
        If OptAll(2).Checked = True Then
            For i As Short = 0 To LstNo.Items.Count - 1
                If LstNo.GetSelected(i) Then
                    SNo = LstNo.Items(i).ToString
                    Exit For
                End If
            Next
        End If
        ' For example, if FileNameGet returns "大会" and item "12" is the first one selected, FName
        ' becomes "大会12_対戦票.xlsx". With option 1 it becomes "大会_対戦票.xlsx".
        FName = FileNameGet(Sv.Fdir(1)) & SNo & "_対戦票.xlsx"
        Return k
	End Function
    ''' <summary>
    ''' Option 1 output. Writes matches for every visible entry of wk, grouped so that each group
    ''' and round begins on its own sheet.
    ''' </summary>
    Private Sub Excel_out()
        Dim i, j, p, m, h As Short
        Dim swk, pwk As Object
        Dim si As String
        Dim wks As Excel.Worksheet

        '2006.09.16修正

        On Error Resume Next

        Label3.Text = "Excel出力中。" & vbLf & "終了までしばらくお待ち下さい。"
        Application.DoEvents()

        xlB2 = xlApp.Workbooks.Add
        '2006.09.16修正
        Dim cn1 As Short
        Dim wk2() As String
        ReDim wk2(admin.wkcnt)
        Dim MaxFt As Short = 0
        Dim MaxZno As Short = 0
        ' Groups entries with kind "0" and a numeric ZNO by that ZNO. For example, entries 3 and 5
        ' with ZNO 2 give wk2(2) = "3,5". MaxFt becomes the largest Fight among visible entries.
        For i = 1 To admin.wkcnt
            If wk(i).Visible = "0" Then
                If wk(i).Fight > MaxFt Then
                    MaxFt = wk(i).Fight
                End If
                If wk(i).kind = "0" Then
                    If IsNumeric(wk(i).ZNO) Then
                        If wk(i).ZNO > MaxZno Then
                            MaxZno = wk(i).ZNO
                            ReDim Preserve wk2(MaxZno)
                        End If
                        wk2(wk(i).ZNO) = wk2(wk(i).ZNO) & IIf(wk2(wk(i).ZNO) = "", "", ",") & CStr(i)
                    End If
                End If
            End If
        Next
        ' Each visible entry whose kind is not "0" gets a group of its own, numbered after the
        ' highest ZNO.
        For i = 1 To admin.wkcnt
            If wk(i).Visible = "0" And wk(i).kind <> "0" Then
                MaxZno += 1
                ReDim Preserve wk2(MaxZno)
                wk2(MaxZno) = wk2(MaxZno) & IIf(wk2(MaxZno) = "", "", ",") & CStr(i)
            End If
        Next

        Dim ftwk As Short
        Dim KMAX As Short
        Dim zno, kind As Short
        Dim mcnt As Short

        cn1 = 0
        For j = 1 To MaxZno
            If wk2(j) <> "" Then
                swk = Split(wk2(j), ",")
                For ftwk = 1 To MaxFt
                    ' Starting KMAX at the slot capacity makes the first match written in each
                    ' round overflow, which forces a fresh sheet for every group and round.
                    KMAX = UBound(ct, 2)
                    For p = LBound(swk) To UBound(swk)
                        i = CShort(swk(p))
                        If wk(i).Visible = "0" And wk(i).Fight >= ftwk Then
                            Pair_INF(ftwk, i)
                            For cnt As Short = 1 To wk(i).cnt
                                si = Strings.Left(PNo(cnt), 1)
                                ' Positions marked "*" produce no slot.
                                If si = "*" Then
                                Else
                                    KMAX = KMAX + 1
                                    ' A new sheet starts when ZNO or kind changes or the slots are
                                    ' used up. mcnt restarts only when the group changes, so
                                    ' sheets of one group are named "_1", "_2" and so on.
                                    If zno <> wk(i).ZNO Or kind <> wk(i).kind Or KMAX > UBound(ct, 2) Then
                                        If zno <> wk(i).ZNO Or kind <> wk(i).kind Then
                                            mcnt = 0
                                        End If
                                        KMAX = 1
                                        zno = wk(i).ZNO
                                        kind = wk(i).kind
                                        mcnt += 1
                                        cn1 += 1
                                        ' Copy with one argument inserts before sheet cn1. The new
                                        ' sheets therefore stack ahead of the default sheets of
                                        ' the new workbook, which are removed later.
                                        xlS1.Copy(xlB2.Worksheets(cn1))
                                        xlS2 = xlB2.Worksheets(cn1)
                                        Dim cn2, cn3 As Short
                                        wakucnt(i, cn2, cn3, wk(i).kind)
                                        xlS2.Name = "枠" & cn2 & "～" & CStr(cn3) & "_" & mcnt
                                        ' Blanks every slot cell so template label text never
                                        ' remains in the output.
                                        For h = 1 To UBound(ct, 1)
                                            For m = 1 To UBound(ct, 2)
                                                CellSet(h, m, xlS2, "")
                                            Next m
                                        Next h
                                    End If
                                    CellSet(2, KMAX, xlS2, CStr(ftwk) & "回戦")
                                    CellSet(1, KMAX, xlS2, XNo(cnt))
                                    ' A PNo starting with "-" gets only the number and round.
                                    ' Otherwise the two indexes select the team data, and an index
                                    ' of 0 leaves that side empty.
                                    If Strings.Left(PNo(cnt), 1) <> "-" Then
                                        pwk = Split(PNo(cnt), ",", -1, CompareMethod.Text)
                                        Dim g1, g2 As Short
                                        g1 = CShort(pwk(0))
                                        g2 = CShort(pwk(1))
                                        If g1 > 0 Then
                                            CellSet(3, KMAX, xlS2, Txt1(tx(1, g1, i)).Text)
                                            CellSet(4, KMAX, xlS2, Txt1(tx(2, g1, i)).Text)
                                            CellSet(5, KMAX, xlS2, Syozoku_Cut(Txt1(tx(3, g1, i)).Text))
                                        End If
                                        If g2 > 0 Then
                                            CellSet(6, KMAX, xlS2, Txt1(tx(1, g2, i)).Text)
                                            CellSet(7, KMAX, xlS2, Txt1(tx(2, g2, i)).Text)
                                            CellSet(8, KMAX, xlS2, Syozoku_Cut(Txt1(tx(3, g2, i)).Text))
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    Next
                Next
            End If
        Next

        cn1 = 0

        ' Deletes every sheet whose name does not start with "枠", which removes the default
        ' sheets. cn1 is stepped back after each delete because the following sheets move down one
        ' place.
        For i = 1 To xlB2.Worksheets.Count
            cn1 = cn1 + 1
            wks = xlB2.Worksheets(cn1)
            wks.Application.DisplayAlerts = False
            If Strings.Left(wks.Name, 1) <> "枠" Then
                wks.Delete()
                cn1 = cn1 - 1
            End If
        Next i
        NewPath = FPath & FName
        Application.DoEvents()

        Label3.Text = FPath & " に " & FName & "を出力しました"
        ' 51 is the Open XML workbook format, matching the ".xlsx" name.
        xlB2.SaveAs((NewPath), 51)
        ' Error 91 is not shown. Any other error left after saving replaces the status text.
        ' ExcelClose clears Err, so it runs after.
        Select Case Err.Number()
            Case 0
            Case 91
            Case Else
                Label3.Text = Err.Description & " " & Err.Number
                Application.DoEvents()
        End Select
        Call ExcelClose()
        Err.Clear()
    End Sub
    Private Sub FormResize(ByRef FPath As String, ByRef FName As String)
        On Error Resume Next
        Label3.Text = ""
        Label3.Text = FPath & " に " & FName & "を出力しました"
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Option 2 output for ix alone. Only matches whose number is selected in LstNo and whose two
    ''' sides are both above 0 are written, and slots continue across rounds on the same sheets.
    ''' </summary>
    Private Sub Excel_out2()
        Dim i As Short
        Dim m, e As Short
        Dim swk As Object
        Dim wks As Excel.Worksheet
        On Error Resume Next

        Label3.Text = "Excel出力中。" & vbLf & "終了までしばらくお待ち下さい。"
        Application.DoEvents()
        xlB2 = xlApp.Workbooks.Add

        Dim cn1 As Short
        cn1 = 0
        Dim cn2 As Short
        ' Starting past the capacity makes the first accepted match create the first sheet.
        cn2 = UBound(ct, 2) + 1
        Dim cn4 As Short
        cn4 = 0
        Dim Ft As Short
        For Ft = 1 To wk(ix).MaxFt
            Pair_INF(Ft, ix)
            For i = 1 To wk(ix).cnt
                If Strings.Left(PNo(i), 1) <> "*" And Strings.Left(PNo(i), 1) <> "-" Then
                    swk = Split(PNo(i), ",", -1, CompareMethod.Text)
                    If IsNumeric(swk(0)) And IsNumeric(swk(1)) Then
                        If swk(0) > 0 And swk(1) > 0 Then
                            Dim g1, g2 As Short
                            g1 = swk(0)
                            g2 = swk(1)
                            ' Matches XNo against the list items exactly, with no trimming.
                            If Range_OK(XNo(i)) Then
                                If cn2 > UBound(ct, 2) Then
                                    cn4 += 1
                                    cn2 = 1
                                    cn1 = cn1 + 1
                                    xlS1.Copy(xlB2.Worksheets(cn1))
                                    xlS2 = xlB2.Worksheets(cn1)
                                    ' Sheets are named "枠<ix>_<n>", with n counting the sheets
                                    ' created.
                                    xlS2.Name = "枠" & CStr(ix) & "_" & cn4
                                    For m = 1 To UBound(ct, 1)
                                        For e = 1 To UBound(ct, 2)
                                            CellSet(m, e, xlS2, "")
                                        Next e
                                    Next m
                                End If
                                CellSet(2, cn2, xlS2, CStr(Ft) & "回戦")
                                CellSet(1, cn2, xlS2, XNo(i))
                                If g1 > 0 Then
                                    'Wakuコマンドボタンをクリック前にデータセットを保障　2006.09.15追加
                                    CellSet(3, cn2, xlS2, Txt1(tx(1, g1, ix)).Text)
                                    CellSet(4, cn2, xlS2, Txt1(tx(2, g1, ix)).Text)
                                    CellSet(5, cn2, xlS2, Syozoku_Cut(Txt1(tx(3, g1, ix)).Text))
                                End If
                                If g2 > 0 Then
                                    CellSet(6, cn2, xlS2, Txt1(tx(1, g2, ix)).Text)
                                    CellSet(7, cn2, xlS2, Txt1(tx(2, g2, ix)).Text)
                                    CellSet(8, cn2, xlS2, Syozoku_Cut(Txt1(tx(3, g2, ix)).Text))
                                End If
                                cn2 = cn2 + 1
                            End If
                        End If
                    End If
                End If
            Next i
        Next

        cn1 = 0
        For i = 1 To xlB2.Worksheets.Count
            cn1 = cn1 + 1
            wks = xlB2.Worksheets(cn1)
            wks.Application.DisplayAlerts = False
            If Strings.Left(wks.Name, 1) <> "枠" Then
                wks.Delete()
                cn1 = cn1 - 1
            End If
        Next i

        NewPath = FPath & FName
        Application.DoEvents()

        Label3.Text = FPath & " に " & FName & "を出力しました"
        xlB2.SaveAs((NewPath), 52)
        Select Case Err.Number
            Case 0
            Case 91
            Case Else
                Label3.Text = Err.Description & " " & Err.Number
                Application.DoEvents()
        End Select
        Call ExcelClose()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Returns the selection state of the first list item equal to sStr, or False when no item
    ''' matches.
    ''' </summary>
    Private Function Range_OK(ByRef sStr As String) As Boolean
        Dim flg As Boolean = False
        On Error Resume Next
        For i As Short = 0 To Me.LstNo.Items.Count - 1
            If sStr = Me.LstNo.Items(i).ToString Then
                flg = Me.LstNo.GetSelected(i)
                Exit For
            End If
        Next
        Return flg
    End Function
    ''' <summary>
    ''' Quits Excel and drops the held references. Clearing Err at the end lets callers start their
    ''' next error check fresh.
    ''' </summary>
    Private Sub ExcelClose()
        On Error Resume Next
        If Not xlApp Is Nothing Then xlApp.Quit()
        xlS1 = Nothing
        xlB1 = Nothing
        xlB2 = Nothing
        xlApp = Nothing
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Writes sStr into every template cell listed in ct(k, cnt). For example, ct(4, 2) = "3,7"
    ''' writes the cells stored in dt(4, 3) and dt(4, 7). An empty ct entry writes nothing.
    ''' </summary>
    Private Sub CellSet(ByRef k As Short, ByRef cnt As Short, ByRef wksheet As Excel.Worksheet, ByRef sStr As String)
        Dim swk() As String
        Dim cnt2, id As Short
        Dim xlR As cdt
        On Error Resume Next
        swk = Split(ct(k, cnt), ",")
        For cnt2 = LBound(swk) To UBound(swk)
            If swk(cnt2) <> "" Then
                id = CShort(swk(cnt2))
                xlR = dt(k, id)
                wksheet.Cells(xlR.row, xlR.col) = sStr
            End If
        Next
    End Sub
    ''' <summary>
    ''' Finds every cell in TxtRange whose value contains each komok label, records the cells in dt,
    ''' and then builds ct, which maps each slot to those cells.
    ''' </summary>
    Private Function Excel解析(ByRef wksheet As Excel.Worksheet, ByRef tp As Short) As Boolean
        Dim id, cnt, icnt, idmax As Short
        Dim sStr As String
        Dim xlRng As Excel.Range
        Dim xlR As Excel.Range
        Dim swk() As String
        On Error Resume Next
        ReDim dt(10, 0)
        tp = 0
        For cnt = 1 To UBound(komok)
            icnt = 0
            xlRng = wksheet.Range(TxtRange.Text)
            ' xlPart means partial matching, so a cell such as "チーム名1_2" is found for "チーム名1".
            xlR = xlRng.Find(komok(cnt), , Excel.XlFindLookIn.xlValues, Excel.XlLookAt.xlPart, Excel.XlSearchOrder.xlByRows, Excel.XlSearchDirection.xlNext)
            If Not xlR Is Nothing Then
                sStr = xlR.Address()
                Do
                    icnt = icnt + 1
                    ' Only the last dimension can be grown with Preserve, which is why the first
                    ' dimension stays fixed at 10.
                    If icnt > UBound(dt, 2) Then ReDim Preserve dt(10, icnt)
                    dt(cnt, icnt).row = xlR.Row
                    dt(cnt, icnt).col = xlR.Column
                    dt(cnt, icnt).Name = xlR.Value()
                    ' A numeric suffix after "_" becomes the slot id. For example, "No1_3" gives
                    ' id 3.
                    swk = Split(xlR.Value, "_")
                    If UBound(swk) > 0 Then
                        tp = 1
                        If IsNumeric(swk(1)) Then
                            dt(cnt, icnt).id = CShort(swk(1))
                        End If
                    End If
                    xlR = xlRng.FindNext(xlR)
                Loop Until xlR Is Nothing Or xlR.Address = sStr
            End If
            xlRng = Nothing
        Next
        ReDim ct(UBound(dt, 1), UBound(dt, 2))
        idmax = 0
        ' When suffixes are present, cells sharing an id are gathered into ct(item, id). When they
        ' are not, each occurrence is its own slot in the order found, row by row.
        If tp Or idmax = 1 Then
            For cnt = 1 To UBound(komok)
                For icnt = 1 To UBound(dt, 2)
                    id = dt(cnt, icnt).id
                    ct(cnt, id) = ct(cnt, id) & IIf(ct(cnt, id) = "", "", ",") & icnt
                    If idmax < id Then idmax = id
                Next
            Next
        Else
            For cnt = 1 To UBound(komok)
                For icnt = 1 To UBound(dt, 2)
                    dt(cnt, icnt).id = icnt
                    ct(cnt, icnt) = icnt
                    If idmax < icnt Then idmax = icnt
                Next
            Next
        End If
        ' Trims ct to the highest id seen. For example, labels numbered _1 to _3 give 3 slots per
        ' sheet.
        ReDim Preserve ct(UBound(dt, 1), idmax)
        Return True
	End Function
	''' <summary>
	''' Increments k and stores a row and column at dt(ix, k), growing dt when k passes its bound.
	''' </summary>
	Private Sub dt_set(ByRef k As Short, ByRef ix As Short, ByRef r As Short, ByRef c As Short)
		On Error Resume Next
        k = k + 1
        If k > UBound(dt, 2) Then ReDim Preserve dt(10, k)
		dt(ix, k).row = r
		dt(ix, k).col = c
	End Sub
    ''' <summary>
    ''' Runs the whole export. Validation and setup must finish before Junban_index and Excel解析,
    ''' because the writers depend on Ix3, dt and ct.
    ''' </summary>
    Private Sub CmdOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOpen.Click
        Dim r() As btn
        On Error Resume Next
        If Not Excel_Check(FPath, FName) Then
            Call ExcelClose()
            Call Form_EnableSet(False, r, Me, "CmbFight")
            参照.Focus()
            Exit Sub
        End If
        If Not RangeCHK() Then
            Call ExcelClose()
            Exit Sub
        End If
        Call Form_EnableSet(True, r, Me, "参照,CmbFight,CmdOpen")
        ' Remembers the template location so FormH_Load and the browse dialog start from it next
        ' time.
        TAISEN.dir_Renamed = DirectoryGet(TxtPath.Text)
        TAISEN.FILE = FileNameGet2(TxtPath.Text).ToString
        Label3.Text = ""
        Label3.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
        ' Ix3 must exist before Pair_INF reads it inside the writers.
        Junban_index()
        If Not Excel解析(xlB1.Worksheets(1), tp) Then
            Exit Sub
        End If
        ' Stores the chosen option and range in Sv. FormH_Load restores them from there.
        Sv.OptAll = IIf(OptAll(1).Checked = True, 1, 2)
        Sv.Range = TxtRange.Text
        If OptAll(1).Checked = True Then
            Excel_out()
        Else
            Excel_out2()
        End If
        Call Form_EnableSet(True, r, Me, "")
    End Sub
    ''' <summary>
    ''' Normalises TxtRange by removing spaces and turning a full-width colon into ":". It then
    ''' requires exactly two parts, each made of letters followed by digits.
    ''' </summary>
    Private Function RangeCHK() As Boolean
        Dim i As Short
        Dim ValRange As String
        Dim swk() As String
        Dim Ret As Boolean
        On Error Resume Next
        TxtRange.Text = Replace(TxtRange.Text, " ", "")
        TxtRange.Text = Replace(TxtRange.Text, "：", ":")
        swk = Split(TxtRange.Text, ":")
        If UBound(swk) <> 1 Then
            MsgBox("範囲はA1:Z100 のように指定してください")
            Exit Function
        Else
            Dim cnt, cnt2 As Short
            For cnt = LBound(swk) To UBound(swk)
                cnt2 = 0
                ' Scans back over trailing digits. For "AB12", "2" and "12" are numeric but "B12"
                ' is not, so cnt2 is 3 and the letter part is "AB".
                For cnt3 As Short = Len(swk(cnt)) To 1 Step -1
                    ValRange = Mid(swk(cnt), cnt3)
                    If IsNumeric(ValRange) Then
                        cnt2 = cnt3
                    Else
                        Exit For
                    End If
                Next cnt3
                ' cnt2 of 0 means there are no digits, and 1 means the part is all digits. Both
                ' are rejected.
                If cnt2 = 0 Or cnt2 = 1 Then
                    MsgBox("範囲はA1:Z100 のように指定してください")
                    Exit Function
                End If
                ValRange = Strings.Left(swk(cnt), cnt2 - 1)
                If Not IsAlphabet(ValRange) Then
                    MsgBox("範囲はA1:Z100 のように指定してください")
                    Exit Function
                End If
            Next
        End If
        '以下を追加-----------------------
        If OptAll(2).Checked = True Then
            Ret = False
            For i = 0 To LstNo.Items.Count - 1
                If LstNo.GetSelected(i) = True Then
                    Ret = True
                    Exit For
                End If
            Next
            If Not Ret Then
                MsgBox("試合番号を選択して下さい")
                Exit Function
            End If
        End If
        '---------------------------------
        Return True
    End Function
    ''' <summary>
    ''' Fills PNo and XNo for round Ft of ix. Every position starts as "*" and keeps that mark
    ''' unless a pairing is found below.
    ''' </summary>
    Private Sub Pair_INF(ByRef Ft As Short, ByRef ix As Short)
        Dim i As Integer
        Dim cnt2 As Short
        Dim jd, kmax As Short
        Dim swk() As String
        Dim s1 As String
        Dim ft1, sno As Short
        Dim ftx As Integer
        Dim p1 As Boolean
        Dim gt() As sdt
        Dim kNokn As Short
        Dim sp() As String
        On Error Resume Next
        ReDim PNo(wk(ix).cnt)
        ReDim XNo(wk(ix).cnt)
        For i = 1 To wk(ix).cnt
            PNo(i) = "*"
        Next
        ' In the last round of a Tnmtype "3" entry, pairings come from Lin2. The first number in
        ' LNo is first marked "-n" and is replaced by the list of its numbers that pass the Lx and
        ' VNo checks, when there are two or more of them.
        If wk(ix).Tnmtype = "3" And Ft = wk(ix).Fight Then
            For i = 1 To admin.lcnt(2)
                If Lin2(i).Wx = ix And Lin2(i).Visible = "0" Then
                    If Lin2(i).Ft = Ft Then
                        swk = Split(Lin2(i).LNo, ",", -1, CompareMethod.Text)
                        s1 = ""
                        jd = 0
                        PNo(swk(0)) = "-" & swk(0)
                        For cnt2 = LBound(swk) To UBound(swk)
                            If IsNumeric(swk(cnt2)) Then
                                ftx = Lx(CInt(swk(cnt2)), Ft, 1, ix)
                                If ftx <> 0 Then
                                    If CDbl(swk(cnt2)) = Lin1(ftx).VNo Then
                                        s1 = s1 & IIf(s1 <> "", ",", "") & swk(cnt2)
                                        jd = jd + 1
                                    End If
                                End If
                            End If
                        Next
                        If Ix3(CInt(swk(0)), Ft, ix) <> 0 Then
                            sp = Split(Txt3(Ix3(CInt(swk(0)), Ft, ix)).Text, vbLf)
                            XNo(swk(0)) = sp(0)
                        End If
                        If jd > 1 Then
                            PNo(swk(0)) = s1
                            If kmax < jd Then kmax = jd
                        End If
                    End If
                End If
            Next
        End If
        ' The general path runs only when the Lin2 step set nothing. For each position sno with an
        ' Lx entry in round Ft + 1, it gathers the distinct Lin1 LNo values reached through round
        ' Ft.
        If kmax = 0 Then
            For sno = 1 To wk(ix).cnt
                cnt2 = 0
                cnt2 = Lx(sno, Ft + 1, 3, ix)
                If cnt2 <> 0 Then
                    swk = Split(Lin1(cnt2).LNo, ",", -1, CompareMethod.Text)
                    kNokn = 0    '項目数初期化
                    Erase gt  '項目が無くなるので初期化
                    For i = LBound(swk) To UBound(swk)
                        If swk(i) <> "" Then
                            '空白は次の処理に行く
                            ftx = Lx(CInt(swk(i)), Ft, 1, ix)
                            p1 = False
                            For ft1 = 1 To kNokn
                                If gt(ft1).LNo = Lin1(ftx).LNo Then
                                    p1 = True
                                End If
                            Next
                            If Not p1 Then
                                kNokn = kNokn + 1
                                ReDim Preserve gt(kNokn)
                                gt(kNokn).LNo = Lin1(ftx).LNo
                                gt(kNokn).VNo = Lin1(ftx).VNo
                            End If
                        End If
                    Next
                    '2006.09.15 現在の試合番号を次ラウンドでの対戦票の番号にセットする修正
                    If Ix3(sno, Ft, ix) <> 0 Then
                        sp = Split(Txt3(Ix3(sno, Ft, ix)).Text, vbLf)
                        XNo(swk(0)) = sp(0)
                    End If
                    ' Two or more distinct entries produce a list such as "4,9", stored under the
                    ' first number of LNo. The writers read this list as g1 and g2.
                    If kNokn >= 2 Then
                        PNo(swk(0)) = ""
                        For sns As Short = 1 To kNokn
                            PNo(swk(0)) = PNo(swk(0)) & IIf(PNo(swk(0)) = "", "", ",") & gt(sns).VNo
                        Next
                    End If
                End If
            Next sno
        End If
        Exit Sub
        ErrEnd:
        If Err.Number <> 0 Then
        End If
    End Sub
    ''' <summary>
    ''' Sizes Ix3 from the largest cnt and MaxFt among the wk entries, then maps every "TO" Txt3
    ''' entry whose Visible is not "2". A later entry with the same key overwrites an earlier one.
    ''' </summary>
    Private Sub Junban_index()
        Dim tn, kn As Short
        Dim i As Integer
        On Error Resume Next
        For i = 1 To admin.wkcnt
            If kn < wk(i).cnt Then kn = wk(i).cnt
            If tn < wk(i).MaxFt Then tn = wk(i).MaxFt
        Next
        ReDim Ix3(kn, tn, admin.wkcnt)
        For i = 1 To admin.Tcnt(3)
            If Txt3(i).Visible <> "2" And Txt3(i).kind = "TO" Then
                Ix3(Txt3(i).No, Txt3(i).Ft, Txt3(i).Wx) = i
            End If
        Next
    End Sub
	''' <summary>
	''' Quits any Excel instance still held before running the shared close handling.
	''' </summary>
	Private Sub FormH_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        Call ExcelClose()
        Call FormClose処理(Me, False)
    End Sub
    ''' <summary>
    ''' Selecting any number switches the form to option 2.
    ''' </summary>
    Private Sub LstNo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LstNo.SelectedIndexChanged
        Dim i As Short
        Dim Flg As Boolean
        On Error Resume Next
        For i = 0 To LstNo.Items.Count - 1
            If LstNo.GetSelected(i) Then
                Flg = True
                Exit For
            End If
        Next
        If Flg Then OptAll(2).Checked = True
    End Sub
    ''' <summary>
    ''' Saves the option. Option 1 clears the selection and resets the toggle caption, and the list
    ''' and toggle button are enabled only under option 2.
    ''' </summary>
    Private Sub OptAll_Click(ByVal Index As Integer)
        Dim i As Short
        On Error Resume Next
        Sv.OptAll = Index
        If OptAll(1).Checked Then
            For i = 0 To LstNo.Items.Count - 1
                LstNo.SetSelected(i, False)
            Next i
            CmdSelect.Text = "全て選択"
        End If
        LstNo.Enabled = IIf(OptAll(2).Checked, True, False)
        CmdSelect.Enabled = LstNo.Enabled
    End Sub
    ''' <summary>
    ''' Lets the user pick a template. The chosen folder and name are saved to TAISEN for later
    ''' sessions.
    ''' </summary>
    Private Sub 参照_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 参照.Click
        On Error Resume Next

        CommonDialog1Open.InitialDirectory = TAISEN.dir_Renamed
        CommonDialog1Open.Filter = "Excel|*.xls;*.xlsm;*.xlsx"
        If CommonDialog1Open.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TAISEN.dir_Renamed = DirectoryGet(CommonDialog1Open.FileName)
            TAISEN.FILE = CStr(FileNameGet(CommonDialog1Open.FileName))
            TxtPath.Text = CommonDialog1Open.FileName
        End If
        Err.Clear()
    End Sub
    Private Sub FormH_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        On Error Resume Next
        Call FormClose処理(Me, False)
    End Sub
End Class
