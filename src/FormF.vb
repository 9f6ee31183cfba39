''' <summary>
''' FormF is a dialog that inserts a new comment text or edits an existing text item of the kind
''' named in ActP.kind, covering its text, font, line and character spacing, orientation, alignment,
''' position and frame number. Form_Load reads ActP and ActT into the controls and keeps the
''' starting font in tFont and the starting coordinates in Wx and Wy. CmdOK_Click validates the
''' input, registers the font and writes the values into the text array for that kind. It then calls
''' CmtUpdt to set the text and alignment and to size and place the item, redraws the main preview,
''' saves and closes. The control arrays must be filled by コントロールの配列セット before any of them is
''' indexed, so Form_Load calls it first.
''' </summary>
Friend Class FormF
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Only indices 1 (horizontal, "H") and 2 (vertical) are filled, so slot 0 of this array stays
    ''' empty.
    ''' </summary>
    Dim Opt縦横() As System.Windows.Forms.RadioButton
    Dim Opt位置() As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Six alignment buttons, 0 to 5. CmtUpdt stores the index of the first checked one in the
    ''' item's kinto.
    ''' </summary>
    Dim SoroeOpt() As System.Windows.Forms.RadioButton
    Dim h, w As Single
    ''' <summary>
    ''' Font settings loaded in Form_Load, changed by CmdFont_Click, and given their spacing and
    ''' registered by CmdOK_Click.
    ''' </summary>
    Dim tFont As bsdt
    Dim Fid As Integer
    Dim wtxt As txdt
    ''' <summary>
    ''' Starting coordinates in stored units. CmdOK_Click reuses them unchanged unless the user
    ''' edited TxtX or TxtY.
    ''' </summary>
    Dim Wx, Wy As Single

    Private Sub Form_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Any failing line is skipped and loading goes on, so an odd record still opens the
        ' dialog.
        On Error Resume Next
        Dim I As Integer
        Dim Dmy, Ttl As String

        コントロールの配列セット()

        FormOpen処理(Me, F1_All_Btn)

        ' Both spacing lists get 21 entries, 0, 10, … 200.
        For I = 0 To 20
            Cmb行間.Items.Add(I * 10)
            Cmb文字間.Items.Add(I * 10)
        Next I

        ' For CT, TM, TV and BT the alignment buttons 2 and 4 are disabled. For every other kind
        ' they are re-enabled.
        Select Case ActP.kind
            Case "CT", "TM", "TV", "BT"
                SoroeOpt(2).Enabled = False
                SoroeOpt(4).Enabled = False

            Case Else
                SoroeOpt(2).Enabled = True
                SoroeOpt(4).Enabled = True
        End Select

        ' With ActP.id = 0 the Select below is skipped, so an insert always gets the "コメント" title.
        Ttl = "コメント"
        If ActP.id <> 0 Then
            Select Case ActP.kind
                Case "CT"
                    Ttl = "コメント"

                Case "CW"
                    Ttl = "単語登録"

                Case "TO"
                    Ttl = "試合番号"

                Case "TY"
                    Ttl = "試合進行予定"

                Case "TM"
                    Ttl = "現在時刻"

                Case "BT"
                    Ttl = "分割日付"

                Case "TV"
                    Ttl = "優勝者"

                Case "TK"
                    Ttl = "勝ち上がチーム名"
            End Select
        End If
        ' An id of 0 means a new insert. It starts with the font stored in admin.Fontx(10),
        ' spacing 10, horizontal text and position 0.
        If ActP.id = 0 Then
            SoroeOpt(0).Checked = True
            CmdOK.Text = "挿入ＯＫ"
            Me.Text = Ttl & "挿入"
            tFont = BFont(admin.Fontx(10))
            Rtxt_Preview((admin.Fontx(10)))
            Cmb行間.Text = 10
            Cmb文字間.Text = 10
            Opt縦横(1).Checked = True
            Opt位置(0).Checked = True

            ' A zero coordinate in ActP falls back to the left and top of the current frame
            ' wk(ix).
            Wx = IIf(ActP.x = 0, wk(ix).Left_X, ActP.x)
            Wy = IIf(ActP.y = 0, wk(ix).Top, ActP.y)
            GroupBox2.Visible = True
            GroupBox3.Visible = False
        Else
            ' A non-numeric kinto is reset to "0" so that CShort gives a usable button index.
            If Not IsNumeric(ActT.kinto) Then
                ActT.kinto = "0"
            End If
            SoroeOpt(CShort(ActT.kinto)).Checked = True
            CmdOK.Text = "更新ＯＫ"
            Me.Text = Ttl & "更新"
            Dmy = ActT.Text
            ' For TV, six full-width spaces stand for an empty text. They are shown as empty here,
            ' and the insert path of CmdOK_Click stores the same placeholder for an empty TV text.
            If ActP.kind = "TV" And Dmy = "　　　　　　" Then
                Dmy = ""
            End If
            RTextBox1.Text = Dmy
            Rtxt_Preview(((ActT.Fontp)))
            tFont = BFont(ActT.Fontp)
            wtxt = ActT
            Cmb行間.Text = tFont.hh
            Cmb文字間.Text = tFont.ww

            ' VH "H" selects button 1. Any other value selects button 2 (vertical).
            I = IIf(ActT.VH = "H", 1, 2)
            Opt縦横(I).Checked = True
            ' When editing, a nonzero ActP coordinate is replaced by the item's own Left_X and
            ' Top, not by ActP.x and ActP.y.
            Wx = IIf(ActP.x = 0, wk(ix).Left_X, ActT.Left_X)
            Wy = IIf(ActP.y = 0, wk(ix).Top, ActT.Top)
            GroupBox2.Visible = False
            GroupBox3.Visible = False
            ' A frame number of 0 is shown as an empty box, which CmdOK_Click reads as "keep the
            ' current frame".
            TxtWaku.Text = IIf(ActT.Wx = 0, "", ActT.Wx)
            Select Case ActP.kind
                ' CT, TM and BT show the position group. Its four buttons are enabled only for CT,
                ' so the other two kinds show their position read-only.
                Case "CT", "TM", "BT"
                    GroupBox2.Visible = True
                    If IsNumeric(ActT.pos) Then
                        If ActT.pos <= "3" Then
                            Opt位置(ActT.pos).Checked = True
                        End If
                    End If

                    For I = 0 To 3
                        Opt位置(I).Enabled = False
                        If ActP.kind = "CT" Then
                            Opt位置(I).Enabled = True
                        End If
                    Next

                ' All other kinds show the round list "第1回戦" … "第N回戦", where N = wk(ix).Fight. An
                ' item's Ft is preselected only when it lies in 1..N.
                Case Else
                    GroupBox3.Visible = True
                    SoroeOpt(2).Enabled = False
                    SoroeOpt(4).Enabled = False
                    ListFight.Items.Clear()
                    Dim FLoop As Integer = wk(ix).Fight
                    For I = 1 To FLoop
                        ListFight.Items.Add("第" & I & "回戦")
                    Next
                    If ActT.Ft >= 1 And ActT.Ft <= wk(ix).Fight Then
                        ListFight.Text = "第" & ActT.Ft & "回戦"
                    End If
                    ' A TV item can only be moved, re-fonted and re-aligned, so its text group,
                    ' round group and frame box are locked.
                    If ActP.kind = "TV" Then
                        GroupBox1.Enabled = False
                        GroupBox3.Enabled = False
                        TxtWaku.Enabled = False
                    End If
            End Select
        End If
        ' Coordinates are shown divided by 56.7 and rounded. For example, Wx = 1150 gives 20.28 +
        ' 0.5, so Int yields 20.
        TxtX.Text = Int(Wx / 56.7! + 0.5)
        TxtY.Text = Int(Wy / 56.7! + 0.5)
        ' The Tag keeps the shown value, so CmdOK_Click can tell whether the user edited the box.
        TxtX.Tag = TxtX.Text
        TxtY.Tag = TxtY.Text
    End Sub

    ''' <summary>
    ''' Gathers the designer's separately named buttons into index-addressable arrays, sized 0..2,
    ''' 0..5 and 0..3.
    ''' </summary>
    Private Sub コントロールの配列セット()
        On Error Resume Next
        ReDim Opt縦横(2)
        ReDim SoroeOpt(5)
        ReDim Opt位置(3)
        Opt縦横(1) = _Opt縦横_1
        Opt縦横(2) = _Opt縦横_2
        SoroeOpt(0) = _SoroeOpt_0
        SoroeOpt(1) = _SoroeOpt_1
        SoroeOpt(2) = _SoroeOpt_2
        SoroeOpt(3) = _SoroeOpt_3
        SoroeOpt(4) = _SoroeOpt_4
        SoroeOpt(5) = _SoroeOpt_5
        Opt位置(0) = _Opt位置_0
        Opt位置(1) = _Opt位置_1
        Opt位置(2) = _Opt位置_2
        Opt位置(3) = _Opt位置_3
    End Sub

    ''' <summary>
    ''' Each validation failure shows a message, focuses the bad box and leaves the form open
    ''' without changing any record.
    ''' </summary>
    Private Sub CmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOK.Click
        On Error Resume Next
        Dim id As Long
        Dim LX, LY As Single
        Dim Vh As String
        Dim Dno As Short

        If Not IsNumeric(TxtX.Text) Then
            MsgBox("数字を入れて下さい")
            TxtX.Focus()
            Exit Sub
        End If
        ' X must lie between 0 and Paper.Width / 56.7. For example, a width of 11340 allows 0 to
        ' 200.
        If TxtX.Text < 0 Or TxtX.Text > Paper.Width / 56.7! Then
            MsgBox("0 以上" & CInt(Paper.Width / 56.7! + 0.5) & "より小さい数字を入れて下さい")
            TxtX.Focus()
            Exit Sub
        End If

        If Not IsNumeric(TxtY.Text) Then
            MsgBox("数字を入れて下さい")
            TxtY.Focus()
            Exit Sub
        End If

        If TxtY.Text < 0 Or TxtY.Text > Paper.Height / 56.7! Then
            MsgBox("0 以上" & CInt(Paper.Height / 56.7! + 0.5) & "より小さい数字を入れて下さい")
            TxtY.Focus()
            Exit Sub
        End If

        ' An empty frame box is allowed and skips the check. A filled one must be numeric and no
        ' larger than admin.wkcnt.
        If Nz(TxtWaku.Text, "") = "" Then
        Else
            If Not IsNumeric(TxtWaku.Text) Then
                MsgBox("数字を入れて下さい")
                TxtWaku.Focus()
                Exit Sub
            End If
            If TxtWaku.Text < 0 Or TxtWaku.Text > admin.wkcnt Then
                MsgBox("1 以上" & admin.wkcnt & "より小さい数字を入れて下さい")
                TxtWaku.Focus()
                Exit Sub
            End If
        End If

        tmpwk = wk(ix)
        tmpMSz = MSz(ix)
        ' The chosen spacing is copied into tFont before FontRegist, so the returned Fid covers
        ' it. Fid then becomes the default font slot in admin.Fontx for that kind, and an insert
        ' uses slot 10, the same as CT.
        tFont.hh = Cmb行間.Text
        tFont.ww = Cmb文字間.Text
        Fid = FontRegist((tFont))

        If ActP.id = 0 Then
            admin.Fontx(10) = Fid
        Else
            Select Case ActT.kind
                Case "CT"
                    admin.Fontx(10) = Fid

                Case "TO"
                    admin.Fontx(6) = Fid

                Case "TY"
                    admin.Fontx(12) = Fid

                Case "TG"
                    admin.Fontx(8) = Fid

                Case "TV"
                    admin.Fontx(9) = Fid

                Case "TM"
                    admin.Fontx(11) = Fid

                Case "BT"
                    admin.Fontx(13) = Fid

                Case "TK"
                    admin.Fontx(14) = Fid

                Case "CW"
                    admin.Fontx(7) = Fid
            End Select
        End If

        Dim I As Integer
        Dim p As Integer = 0
        ' The loop starts at 1, so position 0 or no checked button leaves p = 0. Only CT with a
        ' visible position group can give a nonzero p.
        If GroupBox2.Visible Then
            If ActP.kind = "CT" Then
                For I = 1 To 3
                    If Opt位置(I).Checked Then
                        p = I
                        Exit For
                    End If
                Next
            End If
        End If
        ' This local Wx hides the field of the same name, which is why the field is read below as
        ' Me.Wx.
        Dim Wx As Short = ActP.Wx
        Dim Wp As Short = ActT.Page

        ' When a nonzero frame number is entered, the page comes from that frame. Otherwise the
        ' item keeps ActT.Page.
        If Nz(TxtWaku.Text, "") = "" Then
        Else
            Wx = TxtWaku.Text
            Wp = ActT.Page
            If Wx <> 0 Then
                Wp = wk(Wx).Page
            End If
        End If

        LX = Me.Wx
        ' An untouched box keeps the exact stored value. Recomputing would round it: 1150 shows as
        ' 20 and would come back as 20 × 56.7 = 1134.
        If TxtX.Text <> TxtX.Tag Then
            LX = TxtX.Text * 56.7!
        End If
        LY = Me.Wy
        If TxtY.Text <> TxtY.Tag Then
            LY = TxtY.Text * 56.7!
        End If
        Vh = IIf(Opt縦横(1).Checked, "H", "V")

        ' Carriage returns are removed and one trailing line feed is dropped, so the stored text
        ' uses bare LF line breaks.
        RTextBox1.Text = Replace(RTextBox1.Text, vbCr, "")
        If Microsoft.VisualBasic.Right(RTextBox1.Text, 1) = vbLf Then
            RTextBox1.Text = Mid(RTextBox1.Text, 1, Len(RTextBox1.Text) - 1)
        End If
        Dim Ttl As String
        Dim Dm1 As String
        Dim Dmy As String

        ' The mode is chosen by the button caption set in Form_Load.
        If CmdOK.Text = "挿入ＯＫ" Then
            Ttl = "コメント追加"
            ' A new record gets the next value of admin.Tcnt(6) as its id, and Txt6 grows to that
            ' index with Preserve. Inserts are always of kind CT on frame ix and that frame's
            ' page, whatever is in the frame box.
            admin.Tcnt(6) = admin.Tcnt(6) + 1
            id = admin.Tcnt(6)
            ReDim Preserve Txt6(id)
            Dmy = RTextBox1.Text
            If ActP.kind = "TV" And Dmy = "" Then
                Dmy = "　　　　　　"
            End If

            Txt6(id).id = id
            Txt6(id).Visible = "0"
            Txt6(id).kind = "CT"
            Txt6(id).Left_X = LX
            Txt6(id).Top = LY
            Txt6(id).VH = Vh
            Txt6(id).Wx = ix
            Txt6(id).Page = wk(ix).Page
            Txt6(id).Text = Dmy
            Txt6(id).Fontp = Fid
            Txt6(id).pos = p
            Txt6(id).hand = "1"
            CmtUpdt(Txt6(id), admin.Tcnt(6))

        Else
            Ttl = "コメント更新"
            ' The round number is parsed from the list text only when the round group is shown.
            ' Otherwise Dno stays 0.
            If GroupBox3.Visible = True Then
                Dm1 = Replace(ListFight.Text, "課", "")
                Dm1 = Replace(ListFight.Text, "第", "")
                Dno = Replace(Dm1, "回戦", "")
            End If

            id = ActP.id
            ' Each kind updates its own array and count slot: CT→Txt6, CW→Txt7, TO/TY→Txt3,
            ' BT/TM→TxtA with Tcnt(10), TV→Txt2, TK→Txt4. The text itself is copied later in
            ' CmtUpdt.
            Select Case ActP.kind
                Case "CT"
                    Txt6(id).Wx = Wx
                    Txt6(id).Page = Wp
                    Txt6(id).Left_X = LX
                    Txt6(id).Top = LY
                    Txt6(id).VH = Vh
                    Txt6(id).Fontp = Fid
                    Txt6(id).pos = p
                    Txt6(id).hand = "1"
                    CmtUpdt(Txt6(id), admin.Tcnt(6))

                Case "CW"
                    Txt7(id).Wx = Wx
                    Txt7(id).Page = Wp
                    Txt7(id).Left_X = LX
                    Txt7(id).Top = LY
                    Txt7(id).VH = Vh
                    Txt7(id).Fontp = Fid
                    Txt7(id).Ft = Dno
                    CmtUpdt(Txt7(id), admin.Tcnt(7))

                Case "TO", "TY"
                    Txt3(id).Wx = Wx
                    Txt3(id).Page = Wp
                    Txt3(id).Left_X = LX
                    Txt3(id).Top = LY
                    Txt3(id).VH = Vh
                    Txt3(id).Fontp = Fid
                    Txt3(id).Ft = Dno
                    CmtUpdt(Txt3(id), admin.Tcnt(3))

                Case "BT", "TM"
                    TxtA(id).Wx = Wx
                    TxtA(id).Page = Wp
                    TxtA(id).Left_X = LX
                    TxtA(id).Top = LY
                    TxtA(id).VH = Vh
                    TxtA(id).Fontp = Fid
                    CmtUpdt(TxtA(id), admin.Tcnt(10))

                Case "TV"
                    Txt2(id).Wx = Wx
                    Txt2(id).Page = Wp
                    Txt2(id).Left_X = LX
                    Txt2(id).Top = LY
                    Txt2(id).VH = Vh
                    Txt2(id).Fontp = Fid
                    CmtUpdt(Txt2(id), admin.Tcnt(2))

                    ' TV also passes the whole Txt2 array, its count and Fid to FontUpdt, besides
                    ' updating the edited entry.
                    FontUpdt(Txt2, admin.Tcnt(2), Fid, "9", "W", "", ix)

                Case "TK"
                    Txt4(id).Wx = Wx
                    Txt4(id).Page = Wp
                    Txt4(id).Left_X = LX
                    Txt4(id).Top = LY
                    Txt4(id).VH = Vh
                    Txt4(id).Fontp = Fid
                    Txt4(id).Ft = Dno
                    CmtUpdt(Txt4(id), admin.Tcnt(4))
            End Select
        End If
        ' ActP is cleared before the preview redraw and save. As a result, FormF_Closed no longer
        ' sees kind "TO" after an OK.
        ActP.id = 0
        ActP.kind = ""
        Form1.Screen_Preview(0)

        TmpSave(Ttl, True)
        Me.Close()

    End Sub

    Private Sub CmdFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFont.Click

        On Error GoTo L0

        ' The editor's font changes only when BsFontCheck returns True. Any error jumps to L0 and
        ' ends the handler.
        If BsFontCheck(tFont) Then
            Bs_To_RTxt(tFont, RTextBox1)
        End If
L0:
    End Sub

    ''' <summary>
    ''' Only the editor text is cleared. Stored records change only when OK is pressed.
    ''' </summary>
    Private Sub CmdDel_Click(sender As Object, e As EventArgs) Handles CmdDel.Click
        On Error Resume Next
        If MsgBox("コメントを削除しますか？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        RTextBox1.Text = ""
    End Sub

    Private Sub コメントを保存_Click(sender As Object, e As EventArgs) Handles コメントを保存.Click
        On Error GoTo L0
        Dim sw As System.IO.StreamWriter = Nothing
        ' Sv.Fdir(3) holds the last comment file. If that file exists, its folder becomes the
        ' starting folder.
        CommonDialogSave.InitialDirectory = Sv.Fdir(3)
        If IO.File.Exists(Sv.Fdir(3)) Then CommonDialogSave.InitialDirectory = IO.Path.GetDirectoryName(Sv.Fdir(3))

        If CommonDialogSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        ' ".txt" is added only when neither ".txt" nor ".rtf" appears anywhere in the name. The
        ' text is written plainly as UTF-8 without a BOM, even for an .rtf name.
        If InStr(CommonDialogSave.FileName, ".txt") = 0 And InStr(CommonDialogSave.FileName, ".rtf") = 0 Then
            CommonDialogSave.FileName = CommonDialogSave.FileName & ".txt"
        End If
        Sv.Fdir(3) = CommonDialogSave.FileName
        sw = New System.IO.StreamWriter(CommonDialogSave.FileName, False,
                New System.Text.UTF8Encoding(False))
        sw.Write(RTextBox1.Text)
        sw.Close()
' L0 is reached both after success and after an error. It clears the error state before closing
' the writer.
L0:
        On Error GoTo -1
        On Error Resume Next
        If sw IsNot Nothing Then sw.Close()
    End Sub

    Private Sub コメントを開く_Click(sender As Object, e As EventArgs) Handles コメントを開く.Click
        On Error Resume Next
        Dim TFile, FilePath As String
        Dim Dt5() As Byte

        ' Several files may be chosen. Each is appended to the editor after a line feed, and
        ' Sv.Fdir(3) ends up holding the last one.
        CommonOpenSet(CommonDialogOpen, Sv.Fdir(3), "")
        CommonDialogOpen.Filter = "テキスト|*.rtf;*.txt"
        CommonDialogOpen.Multiselect = True
        If CommonDialogOpen.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            For Each TFile In CommonDialogOpen.FileNames

                FilePath = IO.Path.GetFileName(TFile)
                Sv.Fdir(3) = TFile

                Dt5 = Nothing
                Dt5 = System.IO.File.ReadAllBytes(TFile)
                If Dt5 Is Nothing Then Continue For
                Dim fs As New System.IO.FileStream(TFile,
                        System.IO.FileMode.Open,
                        System.IO.FileAccess.Read)
                fs.Read(Dt5, 0, Dt5.Length)
                fs.Close()

                Dim offset As Integer = 0
                ' GetCode picks the encoding from the bytes. When it returns a nonzero offset, the
                ' encoding's preamble length is skipped before decoding.
                Dim encoding As System.Text.Encoding = 文字コードの判別.GetCode(Dt5, offset)
                If Len(RTextBox1.Text) <> 0 Then
                    RTextBox1.Text = RTextBox1.Text & vbLf
                End If

                Dim preamble_length As Integer = encoding.GetPreamble().Length
                ' BOM を除いたものを得る
                If offset = 0 Then
                    RTextBox1.Text = RTextBox1.Text & encoding.GetString(Dt5)
                Else
                    RTextBox1.Text = RTextBox1.Text & encoding.GetString(Dt5, preamble_length, Dt5.Length - preamble_length)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies the editor text and the first checked alignment index into the record, then measures
    ''' it with テキストサイズ取得 before placing it. Measuring must come first, because centre and right
    ''' placement use txt.Width.
    ''' </summary>
    Private Sub CmtUpdt(ByRef txt As txdt, ByVal cnt As Integer)
        On Error Resume Next

        txt.Text = RTextBox1.Text
        Dim I As Integer
        For I = 0 To 5
            If SoroeOpt(I).Checked Then
                txt.kinto = I
                Exit For
            End If
        Next
        Fontp = -1
        テキストサイズ取得(txt)

        ' Positions are taken relative to frame wk(ix). For example, with Left_X 1000, Width 5000
        ' and a text width of 1000: "1" gives 1000, "2" gives 1000 + 2000 = 3000 and "3" gives
        ' 5000. Other pos values keep Left_X.
        If GroupBox2.Visible = True Then
            Select Case txt.pos
                Case "1"
                    txt.Left_X = wk(ix).Left_X

                Case "2"
                    txt.Left_X = wk(ix).Left_X + (wk(ix).Width - txt.Width) / 2

                Case "3"
                    txt.Left_X = wk(ix).Left_X + wk(ix).Width - txt.Width
                Case Else

            End Select
        Else
            テキスト位置変更(txt, ix)
        End If

    End Sub

    ''' <summary>
    ''' Applies the font and colour of BFont(fno) to the whole editor text, with ForeColor read as
    ''' an HTML colour string, and keeps the font size in the Tag.
    ''' </summary>
    Public Sub Rtxt_Preview(ByVal Fontp As Integer)
        On Error Resume Next
        Dim fno As Integer = Fontp

        RTextBox1.SelectionStart = 0
        RTextBox1.SelectionLength = Len(RTextBox1.Text)
        RTextBox1.SelectionFont = New System.Drawing.Font(BFont(fno).FontName, BFont(fno).FontSize, FontStyleSet(BFont(fno)))
        RTextBox1.SelectionColor = System.Drawing.ColorTranslator.FromHtml(BFont(fno).ForeColor)
        RTextBox1.SelectionStart = 0
        RTextBox1.Tag = BFont(fno).FontSize
    End Sub

    ''' <summary>
    ''' Starts from Regular and ORs in each flag set in the font record, so several styles can
    ''' combine.
    ''' </summary>
    Private Function FontStyleSet(ByVal BFont As bsdt) As System.Drawing.FontStyle
        On Error Resume Next
        Dim TStyle As System.Drawing.FontStyle
        TStyle = System.Drawing.FontStyle.Regular
        If BFont.FontBold Then
            TStyle = TStyle Or System.Drawing.FontStyle.Bold
        End If
        If BFont.FontItalic Then
            TStyle = TStyle Or System.Drawing.FontStyle.Italic
        End If
        If BFont.FontStrikeThru Then
            TStyle = TStyle Or System.Drawing.FontStyle.Strikeout
        End If
        If BFont.FontUnderline Then
            TStyle = TStyle Or System.Drawing.FontStyle.Underline
        End If
        FontStyleSet = TStyle

    End Function

    ''' <summary>
    ''' Swaps the two label texts. Index 2 (vertical) shows "文字高の" first, and any other index shows
    ''' "文字幅の" first.
    ''' </summary>
    Private Sub Opt縦横_Click(ByVal Index As Integer)
        On Error Resume Next
        Select Case Index
            Case 2
                _Label6_0.Text = "文字高の"
                _Label6_1.Text = "文字幅の"
            Case Else
                _Label6_0.Text = "文字幅の"
                _Label6_1.Text = "文字高の"
        End Select

    End Sub

    Private Sub FormF_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        On Error Resume Next
        UnActive()
        ' FormH slot 17 is unloaded and reloaded only when kind is still "TO" and LD(17) is
        ' nonzero, which means closing without OK, since OK clears the kind.
        If ActP.kind = "TO" Then
            If LD(17) <> 0 Then
                ULoad(FormH, 17)
                ReLoad(FormH, 17)
            End If
        End If
        FormClose処理(Me, False)
    End Sub
End Class
