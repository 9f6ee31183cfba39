' Dialog for setting a match-progress schedule over a range of brackets. PLaceTimeSet turns the
' date, round range, start and end time, interval, place count and place-name pattern into
' sections headed "--- date F1～F2回戦" in two rich text boxes, one listing places and one listing
' times. SiaiSet parses both boxes into ssdt sections, pairs them by header, sorts them and writes
' them back. On OK the settings are copied into Sinko for every bracket in the chosen range, and
' 試合進行予定更新 rebuilds the schedule: 通常進行予定 shares each section's matches over places and time rows,
' ブロック内予定セット and Add_txt3 append Txt3 labels, 優勝者ブロック描画 places the final block, and 日付分割罫線 adds
' divider lines and date labels where the date changes. The class fields pp, tt and CHK hold the
' current section's places, times and slot occupancy, so 通常進行予定 must set them before its helpers
' run.
Option Strict Off
Option Explicit On
Partial Friend Class FormU
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One run of consecutive schedule sections sharing a date: first round Ft1, last round Ft2,
    ''' and Fcnt, the number of rounds summed over those sections.
    ''' </summary>
    Private Structure bndt
        Dim ymd As String
        Dim Ft1 As Short
        Dim Ft2 As Short
        Dim Fcnt As Short
    End Structure

    Private Structure isdt '2010.11.26
        Dim l As Integer
        Dim m As Integer
        Dim vis As Short
        Dim t As Short
        Dim p As Short
        Dim no As Short
    End Structure

    ''' <summary>
    ''' A match number taken from a line's LNo list, the bracket index it came from, and whether it
    ''' still needs handling in the round being processed.
    ''' </summary>
    Private Structure nodt
        Dim no As Short
        Dim xx As Short
        Dim ok As Boolean
    End Structure
    ''' <summary>
    ''' One schedule section: date, round range, newline-joined places and times, a pairing flag
    ''' used by SiaiSet, SEnd marking the last section of a type 3 bracket, and pcnt, the number of
    ''' non-empty place lines.
    ''' </summary>
    Structure ssdt '2006/01/24
        Dim Siaiymd As String
        Dim SiaiF1 As Short
        Dim SiaiF2 As Short
        Dim SiaiPlace As String
        Dim SiaiTime As String
        Dim CHECK As Boolean
        Dim SEnd As Boolean
        Dim pcnt As Short
    End Structure
    ''' <summary>
    ''' Bunkt is filled from index 1 by 日付分割罫線; pp and tt hold the place and time lines of the
    ''' section being laid out and are set by 通常進行予定 and 優勝者ブロック描画 before Add_txt3 indexes them.
    ''' </summary>
    Private Bunkt() As bndt, pp() As String, tt() As String
    ''' <summary>
    ''' Occupancy grid indexed (time row, place column); an entry of "1" means that slot already
    ''' holds a label. 通常進行予定 resizes it for each section, which clears it.
    ''' </summary>
    Private CHK(0, 0) As String
    '追加2005/12/31
    Private MFt As Short '回戦数
    Private ClipTxt As String
    ''' <summary>
    ''' Marker that starts each section header in the place and time text; splitting on it is how
    ''' sections are parsed, replaced and removed.
    ''' </summary>
    Const kugiri As String = "--- "
    Private TimeIdx() As Short
    ''' <summary>
    ''' Name of the rich text box last right-clicked, read by コピー_Click to find the box to copy
    ''' from.
    ''' </summary>
    Private ClickControl As String

    Private Sub FormU_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' Nothing is loaded when no bracket is selected in ix.
        If ix = 0 Then Exit Sub '20150821

        FormOpen処理(Me, F1_FILE_Btn)

        ' Each field falls back to a default when the stored value is empty or zero, e.g. no
        ' stored interval shows 30.
        TxtStart.Text = IIf(Sinko(ix).SiaiStart = "", "08:00", Sinko(ix).SiaiStart)
        TxtEnd.Text = IIf(Sinko(ix).SiaiEnd = "", "23:59", Sinko(ix).SiaiEnd)
        TxtInterval.Text = IIf(Sinko(ix).SiaiInterval = 0, "30", Sinko(ix).SiaiInterval)
        TxtFuka.Text = IIf(Sinko(ix).SiaiFuka = "", "第*会場", Sinko(ix).SiaiFuka)
        TxtPCnt.Text = IIf(Sinko(ix).SiaiPCnt = 0, "", Sinko(ix).SiaiPCnt)
        Txtymd.Text = IIf(Sinko(ix).Siaiymd = "", CStr(Format(Now, "yyyy/MM/dd")), Sinko(ix).Siaiymd)
        MFt = 最大回戦取得(ix) '追加2005/12/31
        ' The stored first round is kept only when it lies in 1..MFt; otherwise 1 is shown.
        TxtFight1.Text = IIf(Sinko(ix).SiaiF1 >= 1 And Sinko(ix).SiaiF1 <= MFt, Sinko(ix).SiaiF1, 1) '追加2005/12/31
        ' With no stored end round, type 3 brackets default to the last round MFt and all others
        ' to MFt - 1.
        TxtFight2.Text = IIf(Sinko(ix).SiaiF2 = 0, IIf(wk(ix).Tnmtype = "3", MFt, MFt - 1), Sinko(ix).SiaiF2)

        RTxtPlace.Text = Sinko(ix).SiaiPlace
        ' With no place text yet, every view option starts checked.
        ChkView1.CheckState = IIf(RTxtPlace.Text = "", 1, Sinko(ix).view1)
        ChkView2.CheckState = IIf(RTxtPlace.Text = "", 1, Sinko(ix).view2)
        ChkView3.CheckState = IIf(RTxtPlace.Text = "", 1, Sinko(ix).view3)
        ChkView4.CheckState = IIf(RTxtPlace.Text = "", 1, Sinko(ix).view4)
        RTxtTime.Text = Sinko(ix).SiaiTime
        ' OK starts enabled only when both place and time text exist; RTxtPlace_TextChanged
        ' enables it again on any edit.
        CmdOK.Enabled = IIf(Not RTxtPlace.Text = "" And Not RTxtTime.Text = "", True, False)
    End Sub

    Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        On Error Resume Next
        Dim sp, ep As Short, ip As Short, pp As Short, ymd As String, div As Boolean
        Dim div1() As dvdt = Nothing
        Dim Siai() As ssdt = Nothing
        ' Empty place or time text is first generated from the parameter boxes; if that validation
        ' fails the handler stops.
        If RTxtPlace.Text = "" Or RTxtTime.Text = "" Then
            If PLaceTimeSet() = False Then
                MsgBox("試合場所と試合開始時刻がセットされていません。" & vbLf & "「場所数」、「開始」「最終」「試合間隔」をセット後、" & vbLf & "「場所・時間追加」ボタンを押してください")
                Exit Sub
            End If
        End If
        ' SiaiSet also rewrites both boxes in sorted, normalized form, so the Sinko copies below
        ' receive that form.
        If SiaiSet(Siai, ix) = False Then
            MsgBox("試合場所と時間が対応していません")
            Exit Sub
        End If
        ' wakuMsg3 supplies the bracket range sp..ep to apply to; an ip of 2 stops the handler.
        wakuMsg3(ip, sp, ep, "試合進行予定を設定する")
        If ip = 2 Then Exit Sub
        Form1.試合進行予定を表示.Checked = True
        For pp = sp To ep
            wk(pp).SiaiYotei = True
        Next
        RTxtTime.Text = CTL_Cut(RTxtTime.Text)
        RTxtPlace.Text = CTL_Cut(RTxtPlace.Text)
        div = IIf(sp = 1, True, False)

        ' Every bracket in the range receives the same date, rounds, times, places and view
        ' options, so the rebuild can read them back per bracket from Sinko.
        For pp = sp To ep
            wk(pp).SiaiYotei = True
            Sinko(pp).Siaiymd = Txtymd.Text
            Sinko(pp).SiaiF1 = CShort(TxtFight1.Text)
            Sinko(pp).SiaiF2 = CShort(TxtFight2.Text)
            Sinko(pp).SiaiStart = TxtStart.Text
            Sinko(pp).SiaiEnd = TxtEnd.Text
            Sinko(pp).SiaiInterval = CShort(TxtInterval.Text)
            Sinko(pp).SiaiTime = RTxtTime.Text
            Sinko(pp).SiaiPlace = RTxtPlace.Text
            Sinko(pp).SiaiFuka = TxtFuka.Text
            ' An empty place count leaves the stored count unchanged.
            If Not TxtPCnt.Text = "" Then Sinko(pp).SiaiPCnt = TxtPCnt.Text
            Sinko(pp).view1 = ChkView1.CheckState
            Sinko(pp).view2 = ChkView2.CheckState
            Sinko(pp).view3 = ChkView3.CheckState
            Sinko(pp).view4 = ChkView4.CheckState
        Next pp
        試合進行予定更新(sp, ep)
        Form1.Screen_Preview(0)
        Call TmpSave("試合進行予定設定", True)
    End Sub
    Private Sub 試合進行予定更新(ByRef sp As Short, ByRef ep As Short)
        On Error Resume Next
        Dim Siai() As ssdt = Nothing
        Dim div1() As dvdt = Nothing
        Dim BtFont As System.Drawing.Font
        Call Bs_To_Obj(BFont(admin.Fontx(12)), BtFont, 1)
        ' Earlier schedule items in the range are cleared before new ones are added; div1 is
        ' filled by 試合数カウント, and 通常進行予定 reads its c counts and comma-separated ids.
        Call yotei_del(sp, ep, True, True, True)
        Call 試合数カウント(sp, ep, div1)
        ' Sections are read from each bracket's stored Sinko text only when place or time display
        ' is on; each SiaiSet call refills Siai starting at index 0.
        For ix As Short = sp To ep
            If Sinko(ix).view1 = 1 Or Sinko(ix).view2 = 1 Then
                SiaiSet(Siai, ix, False)
            End If
        Next ix
        If Siai Is Nothing Then Exit Sub
        ' pcnt counts the non-empty place lines of a section, e.g. two venue lines give 2; the
        ' layout divides matches by this number.
        For k1 As Short = LBound(Siai) To UBound(Siai)
            Dim pp = Split(Siai(k1).SiaiPlace, vbLf)
            For k2 As Short = LBound(pp) To UBound(pp)
                If Not pp(k2) = "" Then Siai(k1).pcnt = Siai(k1).pcnt + 1
            Next
            Call 通常進行予定(Siai(k1), BtFont, sp, ep, div1)
        Next k1
        ' Whether date dividers are drawn follows the first bracket's view3 flag only.
        If Sinko(sp).view3 = 1 Then
            Dim Font As System.Drawing.Font
            Call Bs_To_Obj(BFont(admin.Fontx(13)), Font, 1)
            Call 日付分割罫線(Siai, Font, sp, ep)
        End If
        Call TextCompress(Txt3, admin.Tcnt(3))
    End Sub
    Public Sub 日付分割罫線(ByRef Siai() As ssdt, ByRef fnt As System.Drawing.Font, ByRef sp As Short, ByRef ep As Short)
        On Error Resume Next
        Dim sf As New System.Drawing.StringFormat
        Dim hosei As Single, nbw As Single, ymd As String = "", t1 As Short = 0
        Dim Left As Single, Ue As Single, Height As Single, w As Single
        ' Bunkt is rebuilt from scratch on each call.
        Erase Bunkt
        ' Consecutive sections with the same date merge into one group, relying on SiaiSet's sort.
        ' Example: (D, 1～2), (D, 3～4), (E, 5～6) give group 1 with Ft1 1, Ft2 4, Fcnt 4 and group 2
        ' with Ft1 5, Ft2 6, Fcnt 2.
        For k1 As Short = LBound(Siai) To UBound(Siai)
            If ymd <> Siai(k1).Siaiymd Then
                t1 = t1 + 1
                ReDim Preserve Bunkt(t1)
                Bunkt(t1).ymd = Siai(k1).Siaiymd
                Bunkt(t1).Ft1 = Siai(k1).SiaiF1
                Bunkt(t1).Ft2 = Siai(k1).SiaiF2
                Bunkt(t1).Fcnt = Siai(k1).SiaiF2 - Siai(k1).SiaiF1 + 1
                ymd = Siai(k1).Siaiymd
            Else
                Bunkt(t1).Ft2 = Siai(k1).SiaiF2
                Bunkt(t1).Fcnt = Bunkt(t1).Fcnt + Siai(k1).SiaiF2 - Siai(k1).SiaiF1 + 1
            End If
        Next k1
        ' With a single date or none there is no boundary, so nothing is drawn.
        If t1 <= 1 Then Exit Sub
        For ix As Short = sp To ep
            Select Case wk(ix).Tnmtype
                ' Type 1: a horizontal divider across the bracket width above the first round of
                ' each later date, starting from group 2 because the first date needs none, and
                ' date labels with vertical text at the left.
                Case "1"
                    For t2 As Short = 2 To t1
                        Left = wk(ix).Left_X + S1
                        Ue = LeftS(1, Bunkt(t2).Ft1, 1, ix) - 34.02F
                        Height = 0
                        w = wk(ix).Width - S1 * 2
                        Call 分割罫線描画(t2, Left, Ue, Height, w, ix, 1, "L")
                    Next
                    For t2 As Short = 1 To t1
                        w = 0
                        Left = wk(ix).Left_X
                        Call 分割日付描画(t2, 1, Left, 0, 0, w, ix, "V", "L", fnt)
                    Next
                ' Type 2: vertical dividers spanning the bracket height less the S4 margins, just
                ' past the side-1 position of each later date's first round; date labels run
                ' horizontally along the top.
                Case "2"
                    For t2 As Short = 2 To t1
                        Ue = wk(ix).Top + S4
                        Left = 0
                        Height = wk(ix).Height - S4 * 2
                        w = LeftS(1, Bunkt(t2).Ft1, 1, ix) + 34.02F
                        ' The x position travels in w and the zero in Left, so the stored line has
                        ' width 0 and height Height, making it vertical.
                        Call 分割罫線描画(t2, w, Ue, Height, Left, ix, 1, "L")
                    Next
                    For t2 As Short = 1 To t1
                        Ue = wk(ix).Top
                        Left = 0
                        Height = Size_Width(gobj, "織", fnt, sf)
                        Call 分割日付描画(t2, 1, 0, Ue, Height, Left, ix, "H", "L", fnt)
                    Next
                ' Type 3: dividers on both side 1 (left) and side 2 (right) of every pair k2.
                Case "3"
                    For t2 As Short = 2 To t1
                        Ue = wk(ix).Top + S4
                        Left = 0
                        Height = wk(ix).Height - S4 * 2
                        For k2 As Short = 1 To wk(ix).Paircnt
                            Dim Left2 As Single = LeftS(k2, Bunkt(t2).Ft1, 1, ix) + 34.02F
                            Call 分割罫線描画(t2, Left2, Ue, Height, Left, ix, k2, "L")
                            Left2 = LeftS(k2, Bunkt(t2).Ft1, 2, ix) - 34.02F
                            Call 分割罫線描画(t2, Left2, Ue, Height, Left, ix, k2, "R")
                        Next
                    Next
                    For t2 As Short = 1 To t1
                        Ue = wk(ix).Top
                        Left = 0
                        Height = Size_Width(gobj, "織", fnt, sf)
                        For k2 As Short = 1 To wk(ix).Paircnt
                            ' VB evaluates And before Or, so a label is skipped when the bracket's
                            ' final round is at or below either group bound, or when this is the
                            ' last pair and the group's date equals the last group's date.
                            If wk(ix).Fight <= Bunkt(t2).Ft2 Or wk(ix).Fight <= Bunkt(t2).Ft1 Or wk(ix).Paircnt = k2 And Bunkt(t2).ymd = Bunkt(t1).ymd Then
                            Else
                                Call 分割日付描画(t2, k2, 0, Ue, Height, Left, ix, "H", "L", fnt)
                                Call 分割日付描画(t2, k2, 0, Ue, Height, Left, ix, "H", "R", fnt)
                            End If
                        Next
                    Next
                    ' The last date group is labeled once more per pair, centred between both
                    ' sides; Ue, Height and Left keep their values from the loop above.
                    For pc As Short = 1 To wk(ix).Paircnt
                        Call 分割日付描画(t1, pc, 0, Ue, Height, Left, ix, "H", "C", fnt)
                    Next
                ' Any other type mirrors type 2 on side 2 (the right).
                Case Else
                    For t2 As Short = 2 To t1
                        Ue = wk(ix).Top + S4
                        Left = 0
                        Height = wk(ix).Height - S4 * 2
                        w = LeftS(1, Bunkt(t2).Ft1, 2, ix) - 34.02F
                        Call 分割罫線描画(t2, w, Ue, Height, Left, ix, 1, "R")
                    Next
                    For t2 As Short = 1 To t1
                        Ue = wk(ix).Top
                        Left = 0
                        Height = Size_Width(gobj, "織", fnt, sf)
                        Call 分割日付描画(t2, 1, 0, Ue, Height, Left, ix, "H", "R", fnt)
                    Next
            End Select
        Next ix
        sf.Dispose()
    End Sub
    Private Sub 分割日付描画(ByRef j As Short, ByRef k As Short, ByRef l As Single, ByRef t As Single, ByRef h As Single, ByRef w As Single, ByRef ix As Short, ByRef hv As String, ByRef RL As String, ByRef fnt As System.Drawing.Font)
        On Error Resume Next
        Dim Dymd = {"", "月", "火", "水", "木", "金", "土", "日"}
        Dim Left As Single, bw As Single, nbw As Single
        Dim ymd As String, t2 As Short, sf As New System.Drawing.StringFormat
        Dim d1 As Date
        ' Each label is appended to TxtA at the next index counted in admin.Tcnt(10).
        admin.Tcnt(10) = admin.Tcnt(10) + 1
        t2 = admin.Tcnt(10)
        ReDim Preserve TxtA(t2)
        Dim day() As String = Split(Bunkt(j).ymd, "/")
        ' A two-digit year is widened by adding 2000 so CDate gets a full year; a four-digit year
        ' passes unchanged.
        Select Case Len(day(0))
            Case 4
            Case 2
                day(0) = CStr(2000 + CDbl(day(0)))
        End Select
        ymd = day(0) & "/" & day(1) & "/" & day(2)
        d1 = CDate(ymd)
        ' The weekday abbreviation comes from the current culture's ddd format; with a four-digit
        ' year and padded month and day, Mid(ymd, 6, 5) leaves MM/dd, followed by the weekday in
        ' parentheses.
        Dim day2$ = d1.ToString("ddd")
        ymd = Mid(ymd, 6, 5) & "(" & day2 & ")"
        TxtA(t2).id = t2
        TxtA(t2).Visible = "0"
        TxtA(t2).kind = "BT"
        TxtA(t2).Ft = Bunkt(j).Ft1
        TxtA(t2).SNo = Bunkt(j).Ft2
        TxtA(t2).Fontp = admin.Fontx(13)
        ' bw is the span of the group's rounds, Δw times Fcnt, and nbw is the label's drawn width;
        ' centering uses their difference.
        bw = MSz(ix).Δw * Bunkt(j).Fcnt
        nbw = Size_Width(gobj, ymd, fnt, sf)
        Dim zw = MSz(ix).w
        Dim LenH As Single = Size_Height(gobj, "織", fnt, sf) * Len(ymd)
        Select Case wk(ix).Tnmtype
            Case "1"
                Dim h2 As Single
                ' Type 1 centres the label vertically between the group's upper edge and the
                ' position of its first round; the upper edge is the bracket top when the group
                ' reaches the final round, otherwise the position of the round after Ft2.
                If Bunkt(j).Ft2 = wk(ix).Fight Then
                    h2 = wk(ix).Top
                Else
                    h2 = LeftS(1, Bunkt(j).Ft2 + 1, 1, ix)
                End If
                Dim h3 As Single = LeftS(1, Bunkt(j).Ft1, 1, ix) - h2
                t = h2 + (h3 - LenH) / 2
                h = LenH
            Case Else
                ' L and R centre the label in the band of width bw that starts at the group's
                ' first round on that side; C centres it between the two sides' positions.
                Select Case RL
                    Case "L"
                        l = LeftS(k, Bunkt(j).Ft1, 1, ix) + (bw - nbw) / 2
                    Case "R"
                        l = LeftS(k, Bunkt(j).Ft1, 2, ix) - (bw + nbw) / 2
                    Case "C"
                        l = (LeftS(k, Bunkt(j).Ft1, 1, ix) + LeftS(k, Bunkt(j).Ft1, 2, ix) - nbw) / 2
                End Select
        End Select

        TxtA(t2).Left_X = l
        TxtA(t2).Top = t
        TxtA(t2).VH = hv
        TxtA(t2).Wx = ix
        TxtA(t2).Page = wk(ix).Page
        TxtA(t2).Text = ymd
        TxtA(t2).pos = 0
        TxtA(t2).RL = RL
        TxtA(t2).Pc = k
        ' No carries the group's round count, not a match number.
        TxtA(t2).No = Bunkt(j).Fcnt

        Call テキストサイズ取得(TxtA(t2))
        sf.Dispose()
    End Sub
    Private Sub 分割罫線描画(ByRef j As Short, ByRef l As Single, ByRef t As Single, ByRef h As Single, ByRef w As Single, ByRef ix As Short, ByRef k As Short, ByRef RL As String)
        On Error Resume Next
        Dim Thnno As Short
        ' The line style starts from BLine(AddLine.p), is recoloured and given kind 2, and is
        ' registered with LineRegist; the returned index links the divider to that style through
        ' LineP.
        Dim Bl As lsdt = BLine(AddLine.p)
        With Bl
            .ForeColor = 0
            .LineKind = 2
        End With
        Thnno = LineRegist(Bl) '2010.11.27
        ' Dividers are appended to Lin5 at the index counted in admin.lcnt(5); Ft records the
        ' first round of the date group.
        admin.lcnt(5) = admin.lcnt(5) + 1
        Dim t2 As Short = admin.lcnt(5)
        ReDim Preserve Lin5(t2)
        Lin5(t2).id = t2
        With Lin5(t2)
            .kind = "BL"
            .Visible = "0"
            .Page = wk(ix).Page
            .LineP = Thnno '2005/09/14
            .Wx = wk(ix).Wx
            .Pc = k
            .RL = RL
            .Left_X = l
            .Top = t
            .Height = h
            .Width = w
            .Ft = Bunkt(j).Ft1
        End With
    End Sub
    Public Function SiaiSet(ByRef Siai() As ssdt, ByVal xx As Short, Optional ByVal rtxt As Boolean = True) As Boolean
        On Error Resume Next
        SiaiSet = False
        Dim Siai2() As ssdt = Nothing
        Dim k1 As Short, k2 As Short

        ' rtxt True reads the dialog's boxes; False reads the texts stored in Sinko(xx). Time
        ' sections are parsed into Siai2, where RTxtSet puts their lines in SiaiPlace.
        If rtxt = True Then
            RTxtSet(RTxtPlace.Text, Siai)
            RTxtSet(RTxtTime.Text, Siai2)
        Else
            RTxtSet(Sinko(xx).SiaiPlace, Siai)
            RTxtSet(Sinko(xx).SiaiTime, Siai2)
        End If
        ' With no place sections the function returns False.
        If Siai Is Nothing Then Exit Function
        ' Each place section takes the times of the first unused time section with the same date
        ' and round range; CHECK stops a time section from being paired twice.
        For k1 = LBound(Siai) To UBound(Siai)
            For k2 = LBound(Siai2) To UBound(Siai2)
                If Siai2(k2).CHECK = False Then
                    If Siai(k1).Siaiymd = Siai2(k2).Siaiymd And _
                        Siai(k1).SiaiF1 = Siai2(k2).SiaiF1 And _
                        Siai(k1).SiaiF2 = Siai2(k2).SiaiF2 Then
                        Siai(k1).SiaiTime = Siai2(k2).SiaiPlace
                        Siai2(k2).CHECK = True
                    End If
                End If
            Next k2
        Next k1
        SiaiSet = True
        ' Any section left without a place or time list makes the result False before anything is
        ' sorted or rewritten.
        For k1 = LBound(Siai) To UBound(Siai)
            If Siai(k1).SiaiPlace = "" Or Siai(k1).SiaiTime = "" Then
                SiaiSet = False
                Exit Function
            End If
        Next k1

        Dim Tmp As ssdt
        ' Sections are ordered by a string key of padded date plus three-digit rounds, e.g. rounds
        ' 2～10 give "002010", so round 10 sorts after round 9 instead of before 2; a pair is
        ' swapped whenever the earlier key is greater.
        If UBound(Siai) > 0 Then
            For j As Short = LBound(Siai) To UBound(Siai) - 1
                For k As Int16 = j + 1 To UBound(Siai)
                    Dim d, M As String, F1 As String
                    d = YMD_Padding(Siai(j).Siaiymd)
                    M = YMD_Padding(Siai(k).Siaiymd)
                    F1 = Format(Siai(j).SiaiF1, "000") & Format(Siai(j).SiaiF2, "000")
                    F1 = d & F1
                    Dim F2 = Format(Siai(k).SiaiF1, "000") & Format(Siai(k).SiaiF2, "000")
                    F2 = M & F2
                    If F1 > F2 Then
                        Tmp = Siai(j)
                        Siai(j) = Siai(k)
                        Siai(k) = Tmp
                    End If
                Next
            Next
        End If
        ' An end round of 0 becomes the next section's start round minus one, e.g. a next start of
        ' 4 gives 3; if that is 0, the section ends at its own start round. The last section is
        ' not filled this way.
        For t1 As Short = LBound(Siai) To UBound(Siai) - 1
            If Siai(t1).SiaiF2 = 0 Then
                Siai(t1).SiaiF2 = Siai(t1 + 1).SiaiF1 - 1
                If Siai(t1).SiaiF2 = 0 Then Siai(t1).SiaiF2 = Siai(t1).SiaiF1
            End If

        Next
        ' Only type 3 brackets mark the last section SEnd, which makes 通常進行予定 stop one round early
        ' and 優勝者ブロック描画 place the final block.
        If wk(xx).Tnmtype = "3" Then Siai(UBound(Siai)).SEnd = True
        Dim plc, bi, tm As String
        plc = "" : tm = ""
        ' The boxes are rewritten in sorted order with rebuilt headers, even when reading from
        ' Sinko; sections whose range is empty or ends at 0 are left out of the text but stay in
        ' Siai.
        For k1 = LBound(Siai) To UBound(Siai)
            If Siai(k1).SiaiF1 <= Siai(k1).SiaiF2 And Siai(k1).SiaiF2 > 0 Then
                bi = Siai(k1).Siaiymd & " " & Siai(k1).SiaiF1 & "～" & Siai(k1).SiaiF2 & "回戦"
                plc = plc & kugiri & bi & vbLf & Siai(k1).SiaiPlace & vbLf
                tm = tm & kugiri & bi & vbLf & Siai(k1).SiaiTime & vbLf
            End If
        Next k1
        RTxtPlace.Text = plc
        RTxtTime.Text = tm
    End Function
    Private Sub RTxtSet(ByRef RTxt As String, ByRef Siai() As ssdt)
        On Error Resume Next
        Dim p1 As Short, t1 As Short
        t1 = -1
        ' Each non-empty piece after a marker becomes one ssdt, numbered from index 0. Its first
        ' line must read "date F1～F2回戦" and is split at the space, the ～ and 回戦; later non-empty
        ' lines are joined with vbLf. Example: "--- D 1～3回戦", "A", "", "B" gives F1 1, F2 3 and
        ' place "A" vbLf "B".
        Dim Sp() As String = Split(RTxt, kugiri)
        Dim k1 As Short, k2 As Short
        For k1 = LBound(Sp) To UBound(Sp)
            If Not Sp(k1) = "" Then
                t1 = t1 + 1
                ReDim Preserve Siai(t1)
                Dim Sp2() As String = Split(Sp(k1), vbLf)
                Dim Sp3() As String = Split(Sp2(0), " ")
                Siai(t1).Siaiymd = Sp3(0)
                Dim Fight() As String = Split(Sp3(1), "～")
                Siai(t1).SiaiF1 = Fight(0)
                Dim Fight2() As String = Split(Fight(1), "回戦")
                Siai(t1).SiaiF2 = Fight2(0)
                Dim p As String = ""
                For k2 = 1 To UBound(Sp2)
                    If Not Sp2(k2) = "" Then
                        If Not p = "" Then p = p & vbLf
                        p = p & Sp2(k2)
                    End If
                Next
                Siai(t1).SiaiPlace = p
            End If
        Next k1
    End Sub

    ''' <summary>
    ''' Returns True when any label among Txt3(1..id) with Visible "0" has first and second text
    ''' lines numerically equal to StrP and StrT.
    ''' </summary>
    Private Function 時刻カウントアップ(ByRef StrP As Short, ByRef StrT As Short, ByRef id As Short) As Boolean
        On Error Resume Next
        時刻カウントアップ = False
        Dim k As Short
        Dim sp() As String
        For k = 1 To id
            If Txt3(k).Visible = "0" Then
                sp = Split(Txt3(k).Text, vbLf)
                If CShort(sp(0)) = StrP And _
                                CShort(sp(1)) = StrT Then
                    時刻カウントアップ = True
                    Exit For
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Builds the section header in the same "date F1～F2回戦" form that RTxtSet parses and 今回データ削除
    ''' matches.
    ''' </summary>
    Private Function TitleSet() As String
        On Error Resume Next
        TitleSet = Txtymd.Text & " " & TxtFight1.Text & "～" & TxtFight2.Text & "回戦"
    End Function

    Private Sub CmdTimeSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdTimeSet.Click
        On Error Resume Next
        Call PLaceTimeSet()
    End Sub
    ''' <summary>
    ''' Pads month and day to two digits when the text has exactly three slash parts, e.g. "Y/3/7"
    ''' becomes "Y/03/07"; anything else is returned unchanged. SiaiSet sorts on this so that string
    ''' comparison orders dates.
    ''' </summary>
    Public Function YMD_Padding(ByVal YMD As String) As String
        On Error Resume Next
        Dim SP() As String = Split(YMD, "/", , CompareMethod.Text)
        If UBound(SP) = 2 Then
            YMD_Padding = SP(0) & "/" & IIf(Len(SP(1)) = 1, "0", "") & _
                                    SP(1) & "/" & IIf(Len(SP(2)) = 1, "0", "") & _
                                    SP(2)
        Else
            YMD_Padding = YMD
        End If
    End Function
    Private Function PLaceTimeSet() As Boolean
        '◆20130424 関数化'
        On Error Resume Next
        Dim myd As String, SP As String, Siai() As ssdt = Nothing, ss As String
        PLaceTimeSet = False
        If Txtymd.Text = "" Then
            MsgBox("日付を入力して下さい")
            Txtymd.Focus()
            Exit Function
        End If
        ' A start round, when given, must be numeric and within 1..wk(ix).Fight.
        If TxtFight1.Text <> "" Then
            If IsNumeric(TxtFight1.Text) = False Then
                MsgBox("回戦は数字を入力して下さい")
                TxtFight1.Focus()
                Exit Function
            End If
            If CShort(TxtFight1.Text) >= 1 And CShort(TxtFight1.Text) <= wk(ix).Fight Then
            Else
                MsgBox("回戦は1以上" & wk(ix).Fight & "より小さい数字を入力して下さい")
                TxtFight1.Focus()
                Exit Function
            End If
        End If
        If TxtFight2.Text <> "" Then
            If IsNumeric(TxtFight2.Text) = False Then
                MsgBox("回戦は数字を入力して下さい")
                TxtFight2.Focus()
                Exit Function
            End If
            If CShort(TxtFight2.Text) >= 1 And CShort(TxtFight2.Text) <= wk(ix).Fight Then
            Else
                MsgBox("回戦は1以上" & wk(ix).Fight & "より小さい数字を入力して下さい")
                TxtFight2.Focus()
                Exit Function
            End If
        Else
            TxtFight2.Text = wk(ix).Fight
        End If
        ' An end round equal to the start round is allowed; only a smaller one is rejected.
        If CShort(TxtFight1.Text) > CShort(TxtFight2.Text) Then
            MsgBox("終了回戦は開始回戦より大きな数字を入力して下さい")
            TxtFight2.Focus()
            Exit Function
        End If
        If TxtPCnt.Text = "" Then
            MsgBox("場所数(コート数)を入力して下さい")
            TxtPCnt.Focus()
            Exit Function
        End If
        If IsNumeric(TxtPCnt.Text) = False Then
            MsgBox("数字を入力して下さい")
            TxtPCnt.Focus()
            Exit Function
        End If
        If TxtStart.Text = "" Then
            MsgBox("試合開始時間を入力して下さい")
            TxtStart.Focus()
            Exit Function
        Else
            ' jikoku_Format returns the normalized time in SP, which replaces the typed text.
            If jikoku_Format(TxtStart.Text, SP) = False Then
                MsgBox("試合開始時間は　hh:mm のフォーマットで入力して下さい")
                TxtStart.Focus()
                Exit Function
            Else
                TxtStart.Text = SP
            End If
        End If
        If TxtEnd.Text = "" Then
            TxtEnd.Text = "23:59"
        Else
            If jikoku_Format(TxtEnd.Text, SP) = False Then
                MsgBox("試合終了時間は　hh:mm のフォーマットで入力して下さい")
                TxtEnd.Focus()
                Exit Function
            Else
                TxtEnd.Text = SP
            End If
        End If

        If TxtInterval.Text = "" Then
            MsgBox("試合間隔を入力して下さい")
            TxtInterval.Focus()
            Exit Function
        Else
            If IsNumeric(TxtInterval.Text) = False Or CShort(TxtInterval.Text) < 1 Then
                MsgBox("試合間隔は1以上の数字を入力して下さい")
                TxtInterval.Focus()
                Exit Function
            End If
        End If
        Label5_0.Visible = True
        Label5_1.Visible = True
        ' Any existing section with this same header is removed first, so pressing the button
        ' again replaces that section instead of adding a duplicate.
        ss = 今回データ削除(RTxtPlace.Text) '※今回の日付データは削除
        myd = ss

        myd = myd & kugiri & TitleSet() & vbLf
        Dim j As Short
        ' One place line is written per count: a name without * repeats as typed; otherwise *
        ' becomes the number, e.g. 第*会場 with count 3 gives 第1会場, 第2会場, 第3会場.
        For j = 1 To CInt(TxtPCnt.Text) '場所数(コート数)の分だけ繰り返し
            If InStr(TxtFuka.Text, "*") = 0 Then
                '「第１会場」をセット
                myd = myd & TxtFuka.Text & vbLf
            Else
                '「第*会場」を「第１会場」にする
                myd = myd & Replace(TxtFuka.Text, "*", j) & vbLf
            End If
        Next j

        RTxtPlace.Text = CTL_Cut(myd)

        ss = 今回データ削除(RTxtTime.Text) '※今回の日付データは削除
        myd = ss
        myd = myd & kugiri & TitleSet() & vbLf
        myd &= 時刻セット()
        RTxtTime.Text = CTL_Cut(myd)
        ' SiaiSet sorts and rewrites both boxes; its result is not checked here, and CmdOK calls
        ' it again.
        Call SiaiSet(Siai, ix)
        PLaceTimeSet = True
    End Function
    ''' <summary>
    ''' Keeps every section whose header up to 回戦 differs from the current date and round range,
    ''' each prefixed with the marker again; a trailing vbLf is added only when something is kept.
    ''' The match is exact text, so "1～3" and "01～3" count as different.
    ''' </summary>
    Private Function 今回データ削除(ByRef RTxt As String) As String
        Dim ChkStr As String
        ChkStr = Txtymd.Text & " " & TxtFight1.Text & "～" & TxtFight2.Text
        Dim d As String = ""
        Dim Spk() As String = Split(RTxt, kugiri)
        For k1 As Short = LBound(Spk) To UBound(Spk)
            If Not Spk(k1) = "" Then
                Dim SpK2() As String = Split(Spk(k1), vbLf)
                Dim Spk3() As String = Split(SpK2(0), "回戦")
                If Not Spk3(0) = ChkStr Then
                    d = d & kugiri & Spk(k1)
                End If
            End If
        Next k1

        Return d & IIf(d <> "", vbLf, "")
    End Function
    ''' <summary>
    ''' Lists times from start to end in steps of the interval, one per line, e.g. start 08:00, end
    ''' 09:10, interval 30 gives 08:00, 08:30, 09:00. The start is always included. HH:mm strings
    ''' compare in time order, and the tt &gt; s test stops when a step wraps past midnight, e.g.
    ''' 23:50 plus 30 gives 00:20.
    ''' </summary>
    Private Function 時刻セット() As String
        On Error Resume Next
        Dim dw(2) As String
        Dim c As Short = CShort(TxtInterval.Text)

        Dim k As Boolean, t As String, s As String
        Dim SDate, EDate As DateTime
        SDate = DateAdd(DateInterval.Minute, CDbl("0"), TimeValue(TxtStart.Text))
        EDate = DateAdd(DateInterval.Minute, CDbl("0"), TimeValue(TxtEnd.Text))
        s = CStr(Format(SDate, "HH:mm"))
        t = CStr(Format(EDate, "HH:mm"))

        Dim jj As String
        jj = ""
        Do Until k = True
            jj = jj & s & vbLf
            Dim tt As String = s
            SDate = DateAdd(DateInterval.Minute, CDbl(c), SDate)
            s = CStr(Format(SDate, "HH:mm"))
            If s > t Or tt > s Then Exit Do
        Loop
        Return jj
    End Function
    Private Sub 通常進行予定(ByRef Siai As ssdt, ByRef fnt As System.Drawing.Font, ByRef sp As Short, ByRef ep As Short, ByRef div1() As dvdt)
        On Error Resume Next
        Dim ix As Short, id As Short
        ' Sets the shared pp and tt arrays and resizes CHK to times by places, clearing all
        ' occupancy for this section; id starts at the current label count and Add_txt3 advances
        ' it.
        pp = Split(Siai.SiaiPlace, vbLf)
        tt = Split(Siai.SiaiTime, vbLf)
        id = admin.Tcnt(3)

        '2010.11.26start >
        Dim i As Short, d As Short, cnt As Short, dd As String
        ReDim CHK(UBound(tt), UBound(pp))
        Dim PickArray() As Short, b() As isdt
        Dim pr As String
        Dim e As Short = 0
        ' e is the highest div1 index with a nonzero count; when there is none, nothing is laid
        ' out.
        For i = UBound(div1) To LBound(div1) Step -1
            If Not div1(i).c = 0 Then
                e = i : Exit For
            End If
        Next

        If e = 0 Then Exit Sub
        Dim fr As Short = 0
        Dim Mn As Short = 1
        ' fr looks for the highest index whose count equals the place count, so each place gets
        ' exactly one entry.
        For i = UBound(div1) To 1 Step -1
            If Not div1(i).c = 0 Then
                If div1(i).c = Siai.pcnt Then '均等に割れる
                    fr = i
                    Exit For
                End If
            End If
        Next
        ' Failing that, when the highest entry has more items than places and divides evenly, each
        ' place takes Mn items, e.g. 8 items over 4 places gives Mn 2.
        If fr = 0 Then
            If Siai.pcnt < div1(e).c Then
                '場所数よりも対象数が多い場合、一区画にまとめて収まる数かを調べる 2013.08.08
                cnt = div1(e).c Mod Siai.pcnt

                If cnt = 0 Then
                    Mn = div1(e).c / Siai.pcnt
                    fr = e
                End If
            End If
        End If
        Dim ixx As Short  '2010.11.23
        Dim idd As Short
        b = Nothing
        ' In this even case the ids are cut into groups of Mn, and group n goes to place n
        ' starting at time row 0 and covering the whole range F1..F2; groups beyond the last place
        ' are skipped.
        If fr Then
            Dim d1() As String = Split(div1(fr).ids, ",")
            Dim k1 As Integer
            idd = -1
            For k1 = LBound(d1) To UBound(d1) Step Mn
                If Not d1(k1) = "" Then
                    pr = ""
                    For i = 1 To Mn
                        pr = pr & d1(k1 + i - 1) & ","
                    Next
                    idd = idd + 1
                    If Not idd > UBound(pp) Then
                        ixx = 0
                        Call ブロック内予定セット(pr, Siai, ixx, idd, Siai.SiaiF1, Siai.SiaiF2, id, fnt)
                    End If
                End If
            Next
            Call 優勝者ブロック描画(Siai, sp, ep, ixx, idd, 0, id, fnt)
            Exit Sub
        End If
        Dim Spk() As String
        ' Otherwise each round f is laid out on its own, reading div1 at index f + 1; with SEnd,
        ' the last round is left to 優勝者ブロック描画.
        For f As Short = Siai.SiaiF1 To Siai.SiaiF2 - IIf(Siai.SEnd = True, 1, 0)
            ' Wy, the number of places used, is the smaller of the place count and the item count.
            Dim Wy As Short = IIf(Siai.pcnt > div1(f + 1).c, div1(f + 1).c, Siai.pcnt)
            ReDim PickArray(Wy)
            Dim n1 As Short = 1 'n1回繰り返し
            cnt = 0
            If f + 1 <= UBound(div1) Then
                ' Items are split n1 per place, with the remainder cnt added one each: odd rounds
                ' give the extras to the first places and even rounds to the last, e.g. 7 items
                ' over 3 places give 3,2,2 for odd f and 2,2,3 for even f. With fewer items than
                ' places, each place gets 1.
                If div1(f + 1).c >= Siai.pcnt Then
                    n1 = Int(div1(f + 1).c / Siai.pcnt)
                    cnt = div1(f + 1).c Mod Siai.pcnt
                End If
                If f Mod 2 = 1 Then
                    For k1 As Short = 1 To Wy
                        PickArray(k1) = n1 + IIf(cnt > 0, 1, 0)
                        cnt = cnt - 1
                    Next
                Else
                    For k1 As Short = Wy To 1 Step -1
                        PickArray(k1) = n1 + IIf(cnt > 0, 1, 0)
                        cnt = cnt - 1
                    Next
                End If
            End If
            idd = -1
            Spk = Split(div1(f + 1).ids, ",")
            Dim i1 As Integer = LBound(Spk)

            ' Place i takes the next PickArray(i) ids and starts at its first free time row.
            For i = 1 To Wy
                If i <= div1(f + 1).c And Not Spk(i1) = "" Then
                    pr = ""
                    For k1 As Short = 1 To PickArray(i)
                        pr = pr & Spk(i1 + k1 - 1) & ","
                    Next
                    idd = idd + 1
                    ixx = First_t(idd)
                    Call ブロック内予定セット(pr, Siai, ixx, idd, f, f, id, fnt)
                    i1 = i1 + PickArray(i)
                End If
            Next
        Next
        Call 優勝者ブロック描画(Siai, sp, ep, ixx, idd, 0, id, fnt)
    End Sub
    Private Sub ブロック内予定セット(ByRef sStr As String, ByRef Siai As ssdt, ByRef t As Short, ByRef p As Short, ByRef F1 As Short, ByRef F2 As Short, ByRef id As Short, ByRef fnt As System.Drawing.Font)
        On Error Resume Next

        Dim no() As nodt = Nothing
        Dim i As Integer, d As Integer, ix As Short, cnt As Short = 0
        Dim Spk() As String
        Spk = Split(sStr, ",")
        Dim dno As String, ary() As String
        ' Each id names a Lin1 line whose LNo lists match numbers; every number becomes one entry
        ' carrying that line's bracket index.
        For k1 As Short = LBound(Spk) To UBound(Spk)
            If Not Spk(k1) = "" Then
                ary = Split(Lin1(Spk(k1)).LNo, ",")
                For k2 As Short = LBound(ary) To UBound(ary)
                    If Not ary(k2) = "" Then
                        cnt = cnt + 1
                        ReDim Preserve no(cnt)
                        no(cnt).no = ary(k2)
                        no(cnt).xx = Lin1(Spk(k1)).Wx
                    End If
                Next
            End If
        Next
        ' All numbers are re-armed for each round; after a next-round line is handled, the last
        ' number in its LNo is disarmed so the same pairing is not processed twice in this round.
        For f As Short = F1 To F2
            For k As Short = 1 To cnt
                no(k).ok = True
            Next
            For k As Short = 1 To cnt
                If no(k).ok = True Then
                    ' Lx finds the line for this number in the next round; 0 means there is none,
                    ' and no label is made.
                    i = Lx(no(k).no, f + 1, 3, no(k).xx)
                    If i Then '2011.01.30
                        Dim Lin1no() As String = Split(Lin1(i).LNo, ",")
                        Dim no1 As Short = GetFirstNo(Lin1(i).LNo)  '2010.11.23

                        ix = no(k).xx

                        ' A label is added only if none exists yet for this match, round and
                        ' bracket; it goes at time row t and place p, which are ByRef so the
                        ' caller sees the next slot.
                        If Txt3_Exist(no1, f, ix) = False Then
                            Add_txt3(f, id, ix, p, t, no1, Lin1(i), fnt) '2010.11.23
                            CHK(t, p) = "1"
                            t = t + 1
                            ' When the time rows run out, a single-place section wraps to the next
                            ' place at row 0 and stops after the last place; a section with
                            ' several places stops the block.
                            If t > UBound(tt) Then
                                If Siai.pcnt = 1 Then
                                    p = p + 1
                                    t = 0
                                    If p > UBound(pp) Then
                                        Exit Sub
                                    End If
                                Else
                                    Exit Sub
                                End If
                            End If
                        End If
                        For d1 As Short = UBound(Lin1no) To UBound(Lin1no)
                            If Not Lin1no(d1) = "" Then
                                For d2 As Integer = 1 To cnt
                                    If no(d2).no = Lin1no(d1) Then no(d2).ok = False : Exit For
                                Next
                            End If
                        Next
                    End If
                End If
            Next

        Next
    End Sub

    ''' <summary>
    ''' When Lx finds a next-round line for No, every number in its LNo is checked, otherwise No
    ''' alone; a label matches when its Visible is "0" or "1" and its kind, round and bracket agree.
    ''' </summary>
    Private Function Txt3_Exist(ByVal No As Short, ByVal Ft As Short, ByVal xx As Short, Optional ByVal kind As String = "TY") As Boolean
        On Error Resume Next
        Dim k As Short, k2 As Short, SP() As String
        Txt3_Exist = False
        Dim l As Integer = Lx(No, Ft + 1, 3, xx)
        If l Then
            SP = Split(Lin1(l).LNo, ",")
        Else
            ReDim SP(0)
            SP(0) = No
        End If
        For k = 1 To admin.Tcnt(3)
            If (Txt3(k).Visible = "0" Or Txt3(k).Visible = "1") Then
                If Txt3(k).kind = kind Then
                    If Txt3(k).Ft = Ft Then
                        If Txt3(k).Wx = xx Then
                            For k2 = LBound(SP) To UBound(SP)
                                If SP(k2) <> "" Then
                                    If Txt3(k).No = CShort(SP(k2)) Then
                                        Txt3_Exist = True
                                        Exit Function
                                    End If
                                End If
                            Next k2
                        End If
                    End If
                End If
            End If
        Next k
    End Function
    Private Sub 優勝者ブロック描画(ByRef Siai As ssdt, ByRef sp As Short, ByRef ep As Short, ByRef t As Short, ByRef p As Short, ByRef no As Short, ByRef id As Short, ByRef fnt As System.Drawing.Font)
        On Error Resume Next

        ' pp and tt are reset from this section because this can run after other sections have set
        ' them.
        pp = Split(Siai.SiaiPlace, vbLf)
        tt = Split(Siai.SiaiTime, vbLf)
        Dim ix As Short, cnt As Short
        Dim i As Short, w1 As Short, j As Short, jno As Short
        Dim pcnt As Short
        Dim b() As Short = Nothing
        ' Runs only for a type 3 first bracket on a section flagged SEnd, collecting every Lin2
        ' line of brackets in sp..ep whose Visible is "0", skipping lines with Visible "2".
        If wk(sp).Tnmtype = "3" And Siai.SEnd = True Then
            Dim view As Boolean
            For i = sp To ep
                If wk(i).Visible = "0" Then
                    For j = 1 To admin.lcnt(2)
                        If Lin2(j).Wx = i And Not Lin2(j).Visible = "2" Then
                            cnt = cnt + 1
                            ReDim Preserve b(cnt)
                            b(cnt) = j
                        End If
                    Next
                End If
            Next
            If cnt = 0 Then Exit Sub
            ' view is True when the section starts at the final round; then each place begins at
            ' its first time row instead of its first free row, and the previous-round lookup is
            ' skipped.
            If Siai.SiaiF1 = wk(sp).Fight Then
                view = True
            End If
            ' -Int(-x) rounds up: 5 lines over 2 places gives 3 per place.
            pcnt = -Int(-cnt / Siai.pcnt)
            If pcnt < 1 Then pcnt = 1
            '追加2015/01/27 /18
            p = -1
            w1 = pcnt
            For i = 1 To cnt
                ' After every pcnt lines, the next place starts.
                If w1 = pcnt Then
                    w1 = 0
                    p = p + 1
                    If view = True Then
                        t = LBound(tt)
                    Else
                        t = First_t(p)
                    End If
                End If
                jno = b(i)
                ix = Lin2(jno).Wx
                If view = False Then
                    ' Otherwise the line goes one row after the latest row used by labels of its
                    ' previous round in the same pair, when any exists.
                    Dim tMnIx As Short = Maxtget(jno, p, t, id)
                    t = IIf(tMnIx = -1, t, tMnIx + 1)
                End If
                ' VicCHK skips rows already taken and claims the row it lands on.
                VicCHK(t, p)
                ' A no of 0, as the callers pass, makes Add_txt3 take the first number of the
                ' line's LNo.
                Add_txt3(wk(ix).Fight, id, ix, p, t, no, Lin2(jno), fnt)
                w1 = w1 + 1
            Next
        End If
    End Sub
    '場所pで最初の空き時間（CHK(t, p) が "1" でない t）を返す　空きなしは -1
    Private Function First_t(ByVal p As Short) As Short
        On Error Resume Next
        Dim t As Short

        First_t = -1
        For t = 0 To UBound(CHK, 1)
            If CHK(t, p) <> "1" Then
                First_t = t
                Exit Function
            End If
        Next t
    End Function
    '場所pの使用済み時間を飛ばして t を進め（最終時間まで）、その時間を使用済みにする
    Private Sub VicCHK(ByRef t As Short, ByRef p As Short)
        On Error Resume Next

        Do While t >= 0 AndAlso t < UBound(CHK, 1) AndAlso CHK(t, p) = "1"
            t = t + 1
        Loop
        CHK(t, p) = "1"
    End Sub
    ''' <summary>
    ''' Returns the largest time row stored in txtw for TY labels among Txt3(1..id) in the line's
    ''' bracket, one round earlier and with the same Pc; -1 when none match or when the line's
    ''' Visible is "2".
    ''' </summary>
    Private Function Maxtget(ByRef l As Short, ByRef p As Short, ByRef t As Short, ByRef id As Short) As Short
        On Error Resume Next

        Maxtget = -1
        If Lin2(l).Visible = "2" Then Exit Function
        Dim xx As Short = Lin2(l).Wx
        Dim f As Short = Lin2(l).Ft - 1
        Dim i As Short = Lin2(l).Pc
        For j As Short = 1 To id
            If Not Txt3(j).Visible = "2" And Txt3(j).Wx = xx Then
                If Txt3(j).kind = "TY" And _
                    Txt3(j).Ft = f And _
                    Txt3(j).Pc = i Then
                    If Maxtget < txtw(Txt3(j).txtwp).t Then Maxtget = txtw(Txt3(j).txtwp).t
                End If
            End If
        Next j
    End Function

    Private Sub Add_txt3(ByRef Ft As Short, ByRef id As Short, ByRef xx As Short, ByRef p As Short, ByRef t As Short, ByRef no As Short, ByRef Lin As lndt, ByRef fnt As System.Drawing.Font)
        On Error Resume Next
        Dim PyMax As Short = UBound(CHK, 1)
        Dim PxMax As Short = UBound(CHK, 2)
        ' Slots outside the CHK grid, and t = -1 from First_t meaning no free row, add nothing.
        If t > PyMax Or p > PxMax Or t = -1 Then Exit Sub
        ' id is ByRef, so the caller's running count advances with each label, and admin.Tcnt(3)
        ' is set to match below.
        id = id + 1
        ReDim Preserve Txt3(id)
        ' The local wk shadows the module array, which is why bracket data below is read through
        ' Module1.wk.
        Dim wk As String, c As Short
        Dim sf As New System.Drawing.StringFormat
        ' xx is ByRef and is overwritten with the line's bracket index.
        xx = Lin.Wx
        Txt3(id).id = id
        Txt3(id).Fontp = admin.Fontx(12)
        Txt3(id).kind = "TY"
        ' Visible is "0" when the bracket's schedule display is on, otherwise "1".
        Txt3(id).Visible = IIf(Module1.wk(xx).SiaiYotei = True, "0", "1")
        Txt3(id).Page = Module1.wk(xx).Page
        Txt3(id).kinto = "1"
        wk = "" : c = 0
        ' Text is the place (view1) and/or the time (view2), joined by a line break when view4 is
        ' on and by a space otherwise; c counts lines for the height.
        If Sinko(xx).view1 = 1 Then wk = wk & pp(p) : c = c + 1
        If Sinko(xx).view2 = 1 Then
            If Not wk = "" Then
                If Sinko(xx).view4 = 1 Then
                    wk = wk & vbLf : c = c + 1
                Else
                    wk = wk & " "
                End If
            End If
            wk = wk & tt(t)
        End If
        Txt3(id).Text = wk
        Txt3(id).Wx = xx
        If no = 0 Then
            Txt3(id).No = GetFirstNo(Lin.LNo)
        Else
            Txt3(id).No = no
        End If
        Txt3(id).Width = Size_Width(gobj, Txt3(id).Text, fnt, sf)
        Txt3(id).Height = Size_Height(gobj, "織田", fnt, sf) * c
        Txt3(id).Pc = Lin.Pc
        Txt3(id).RL = Lin.RL
        Txt3(id).VH = "H"
        Txt3(id).Ft = Ft '回戦数
        Txt3(id).SNo = Lin.SNo '回戦
        admin.Tcnt(3) = id
        ' The slot's time row and place are stored in txtw and linked through txtwp, which Maxtget
        ' reads back.
        admin.txtwcnt = admin.txtwcnt + 1
        ReDim Preserve txtw(admin.txtwcnt)
        txtw(admin.txtwcnt).t = t
        txtw(admin.txtwcnt).p = p
        Txt3(id).txtwp = admin.txtwcnt

        Call テキスト位置変更(Txt3(id), xx)
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' Any edit of the place text enables OK, while Load requires both boxes to be filled.
    ''' </summary>
    Private Sub RTxtPlace_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RTxtPlace.TextChanged
        On Error Resume Next
        CmdOK.Enabled = True
    End Sub
    ''' <summary>
    ''' A right-click on either box records its control name for コピー_Click.
    ''' </summary>
    Private Sub RTxtPlace_MouseDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
            RTxtPlace.MouseDown, RTxtTime.MouseDown
        On Error Resume Next
        Dim p As Point = System.Windows.Forms.Cursor.Position
        If e.Button = Windows.Forms.MouseButtons.Right Then

            ClickControl = eventSender.name

            Dim cu As Control = Controls(ClickControl)
            If cu IsNot Nothing Then

            End If
        Else

        End If
    End Sub
    ''' <summary>
    ''' Copies the selection of the box recorded in ClickControl; Mid is 1-based, hence
    ''' SelectionStart + 1.
    ''' </summary>
    Sub コピー_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next
        Dim c As Control = Controls(ClickControl)
        If c IsNot Nothing Then
            ClipTxt = Mid(CType(c, RichTextBox).Text, CType(c, RichTextBox).SelectionStart + 1, CType(c, RichTextBox).SelectionLength)
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(ClipTxt)
        End If
    End Sub
    ''' <summary>
    ''' Acts on the place box only: the selection is copied, then removed using the 0-based
    ''' SelectionStart.
    ''' </summary>
    Private Sub 切り取り_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        ClipTxt = Mid(RTxtPlace.Text, RTxtPlace.SelectionStart + 1, RTxtPlace.SelectionLength)
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(ClipTxt)
        RTxtPlace.Text = RTxtPlace.Text.Remove(RTxtPlace.SelectionStart, RTxtPlace.SelectionLength)
    End Sub
    ''' <summary>
    ''' Appends the clipboard text to the end of the place box instead of inserting it at the
    ''' cursor.
    ''' </summary>
    Sub 貼り付け_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next
        RTxtPlace.Text = RTxtPlace.Text & My.Computer.Clipboard.GetText
    End Sub

    ''' <summary>
    ''' Clears both boxes after confirmation; the stored Sinko values change only when OK is
    ''' pressed.
    ''' </summary>
    Private Sub CmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDelete.Click
        On Error Resume Next
        If RTxtPlace.Text = "" And RTxtTime.Text = "" Then Exit Sub

        If MsgBox("試合場所と試合時間を削除します。よろしいですか？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            RTxtPlace.Text = ""
            RTxtTime.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' On close, Form1's status line shows the hint for dragging and swapping schedule labels, and
    ''' FormClose処理 runs.
    ''' </summary>
    Private Sub FormU_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        On Error Resume Next
        Form1.座標.Text = "試合進行予定を移動させるには、ドラッグ。予定を入れ替えたいときはALTキーを押しながら相手先へドロップ"
        FormClose処理(Me, False)
    End Sub

End Class
