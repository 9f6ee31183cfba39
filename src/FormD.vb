' Dialog for editing the font and character spacing, and for some items a gap value, of one item
' kind across one or more frames. On load it lays itself out by P_idx, finds the current font
' index through admin.Fontx, FpGet or the Txt1 entry for frame ix, and copies that BFont entry
' into the working copy wFont. The font buttons, spacing combo, gap box and item check boxes edit
' or reload wFont and raise Flg. OK checks the input, registers wFont with FontRegist, applies the
' returned index to each affected frame through FontUpProc, then refreshes the preview and closes.
' Closing with Flg still set offers to apply the edits first.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class FormD
	Inherits System.Windows.Forms.Form
	'=========================================================
	'      ﾌｫｰﾑID        :  FormD		(RefF)
	'      Name         : ﾌｫﾝﾄ・文字間隔 (旧)FontForm
	'      functon      : '##0.0
	'=========================================================

    Private wFont As BsDT           ' エディットフォントの一時格納ｴﾘｱ
    ''' <summary>
    ''' Set only when P_knd is not "W"; stays 0 otherwise.
    ''' </summary>
    Private Aid As Short            ' 開いた人物のForm1.Txt1の添字
    ''' <summary>
    ''' Raised by edits that differ from the loaded values and cleared after load and after OK, so
    ''' the close prompt appears only for edits not yet applied.
    ''' </summary>
    Private Flg As Boolean          ' True=更新ありFlg
    ''' <summary>
    ''' Slot 0 stays empty so indexes 1 to 4 match the item numbers written to admin.Fontx in
    ''' CmdOK_Click.
    ''' </summary>
    Private Check2() As System.Windows.Forms.CheckBox ' ｺﾝﾄﾛｰﾙ配列
    Private CmdFont() As System.Windows.Forms.Button '   〃
    Private Label6() As System.Windows.Forms.Label '   〃

    Private Sub FormD_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' A failing statement, such as an out-of-range font index, is skipped and loading goes on
        ' with the rest.
        On Error Resume Next
        ' ===イベントの組み込み 1998/10/05 追加 ====================

        コントロールの配列セット()

        Call FormOpen処理(Me, F1_FILE_Btn) 'F1A1追加 

        Flg = False ' Flg初期化
        ' P_idx 1 shows Frame0 with the item check boxes and hides the first font button and its
        ' label. Frame1 and OK are stacked under it.
        If P_idx = 1 Then     '- 人名の場合 ----------------------------------
            Frame0.Height = 121
            Frame1.Height = 70

            Label6(0).Visible = False
            CmdFont(0).Visible = False

            Frame1.Top = CInt(Frame0.Top + Frame0.Height + 3.5)
            CmdOK.Top = CInt(Frame1.Top + Frame1.Height + 3.5)

            Me.Height = 318
            Call 隙間切替(True)

        Else

            ' Frame0 collapses so Frame1 moves to the top. The gap controls stay active only for
            ' P_idx 0.
            Frame0.Height = 0
            Frame1.Height = 108

            Label6(0).Visible = True
            CmdFont(0).Visible = True

            Frame1.Top = 8
            CmdOK.Top = Frame1.Top + Frame1.Height + 4
            Me.Height = 210

            If P_idx = 0 Then
                Call 隙間切替(True)
            Else
                Call 隙間切替(False)
            End If


        End If


        '--- コンボボックスリストセット -----
        文字間隔.Items.Clear()

        Dim wCnt As Short
        ' Gives 21 choices: 0, 10, 20 and so on up to 200.
        For wCnt = 0 To 20
            文字間隔.Items.Add(CStr(wCnt * 10))
        Next


        Aid = 0 ' Aidをクリア
        '--------------------------------------------------

        Dim wFp As Short
        If P_knd = "W" Then     '- フレームワークの場合 -----------------------
            Me.Text = "第" & CStr(ix) & "枠の" & TitleN(P_idx) & "フォント・文字間隔"

            '----　文字間隔機能の条件付き使用不可　1.1←→5 (*人名の場合(1、5以外)は不可　*項目隙関間隔のみの場合は不要)
            文字間隔.Enabled = True
            Label2.Enabled = True

            Select Case P_idx
            Case 1
                ' For P_idx 1 the index depends on which item boxes are checked; with none
                ' checked, FpGet returns 0.
                wFp = FpGet(P_idx)
            Case Else       ' その他の場合
                wFp = admin.Fontx(P_idx)                    ' Fontｲﾝﾃﾞｯｸｽ取得
            End Select

            wFont = BFont(wFp) ' フォント設定取得

            Select Case P_idx
            ' 文字間隔取得 takes wFp ByRef and replaces it with FpGet's result, so the labels below show
            ' the font at that index.
            Case 1                                  ' 人名の場合は、項目間のみ設定する。
                文字間隔.Text = CStr(文字間隔取得(wFp))
                項目隙間.Text = Format(wk(ix).ΔName / 56.7F, "##0.0")
            ' Spacing is locked here; the gap is shown as Δww / 56.7, so a stored 113.4 appears as
            ' "2.0".
            Case 0
                'UPGRADE_WARNING: Control プロパティ 文字間隔.Enabled には新しい動作があります。 をクリックしてください。
                文字間隔.Enabled = False
                項目隙間.Text = Format(BFont(wFp).Δww / 56.7F, "##0.0")
                Label2.Enabled = False

            Case 14
                文字間隔.Text = CStr(文字間隔取得(wFp))

                文字間隔.Enabled = True
                項目隙間.Text = Format(BFont(wFp).Δww / 56.7F, "##0.0")
                Label2.Enabled = True
            Case Else
                文字間隔.Text = CStr(wFont.ww)
            End Select
        Else
            ' Looks up the Txt1 entry for the active item in frame ix; its Fontp gives the font
            ' index.
            Aid = tx(2, act.No, ix)                     ' Form1のTxtへの添字取得

            Me.Text = "第" & CStr(ix) & "枠の" & TitleGet(act.kind) & "フォント・文字間隔"

            wFp = Txt1(Aid).Fontp                       ' Fontｲﾝﾃﾞｯｸｽ取得
            文字間隔.Text = CStr(BFont(wFp).ww)
            wFont = BFont(wFp)                          ' フォント設定取得
            項目隙間.Text = Format(wk(ix).ΔName / 56.7F, "##0.0")

        End If

        Label6(0).Text = BFont(wFp).FontName & vbLf & "ｻｲｽﾞ:" & BFont(wFp).FontSize
        Label6(1).Text = BFont(wFp).FontName & vbLf & "ｻｲｽﾞ:" & BFont(wFp).FontSize

        ' Cleared again because setting the combo and gap texts above can fire their change
        ' handlers. The check box and font button handlers are attached only after this, so
        ' loading never triggers them.
        Flg = False
        配列のイベントセット()                          '1998/10/07 追加
    End Sub
    Private Sub コントロールの配列セット()
        '1998/10/07 追加
        '===== 処理概要 ==================================================
        ' コントロール配列設定
        '=================================================================
        On Error Resume Next

        ' The arrays are one slot longer than needed; Check2(0), CmdFont(2) and Label6(2) stay
        ' Nothing.
        ReDim Check2(4)
        ReDim CmdFont(2)
        ReDim Label6(2)

        Check2(1) = _Check2_1
        Check2(2) = _Check2_2
        Check2(3) = _Check2_3
        Check2(4) = _Check2_4

        CmdFont(0) = _CmdFont_0
        CmdFont(1) = _CmdFont_1

        Label6(0) = _Label6_0
        Label6(1) = _Label6_1
        '------------
    End Sub


    '-----------------------------------------------
    ' ｲﾍﾞﾝﾄ処理
    Private Sub 配列のイベントセット()
        '--------------------------------------------------
        ' eventﾌﾟﾛｼｰｼﾞｬの追加
        ' 1998/10/07
        ' Check2（項目選択）
        Dim ctlIndex As Short
        For ctlIndex = 1 To 4
            AddHandler Check2(ctlIndex).CheckStateChanged, AddressOf Check2_CheckStateChanged
        Next
        ' CmdFont
        For ctlIndex = 0 To 1
            AddHandler CmdFont(ctlIndex).Click, AddressOf CmdFont_Click
        Next
    End Sub

    Private Sub 文字間隔_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 文字間隔.SelectedIndexChanged
        ' Only a selection from the list raises Flg. Typed text is not compared here, though OK
        ' still reads it.
        If CStr(wFont.ww) <> 文字間隔.Text Then Flg = True
    End Sub

    '-----------------------------------------------
    Private Sub CmdFont_Click(ByVal Sender As System.Object, ByVal eventArgs As System.EventArgs)
        ' 1998/10/07 ctl_Index指定
        On Error Resume Next
        Dim ctlIndex As Short
        ' The index comes from the control name: "_CmdFont_1" gives 1, so the matching Label6
        ' entry is updated.
        ctlIndex = CShort(Replace(CType(Sender, System.Windows.Forms.Button).Name, "_CmdFont_", ""))

        ' wFont is passed to BsFontCheck; only a True result marks the form changed and shows
        ' wFont's name and size.
        If BsFontCheck(wFont) Then
            Flg = True
            Label6(ctlIndex).Text = wFont.FontName & vbLf & "ｻｲｽﾞ:" & wFont.FontSize
        End If
    End Sub
    '-----------------------------------------------
    Private Sub CmdAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAll.Click
        Dim wCnt As Short
        For wCnt = 1 To 4
            Check2(wCnt).Checked = True
        Next
    End Sub
    '-----------------------------------------------
    Private Sub CmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdReset.Click
        Dim wCnt As Short
        For wCnt = 1 To 4
            Check2(wCnt).Checked = False
        Next
    End Sub
    '-----------------------------------------------
    Private Sub 隙間切替(ByRef sw As Boolean)
        On Error Resume Next
        Label3.Enabled = sw
        項目隙間.Enabled = sw
        ' Mono's FromOle reads the system colours &H80000005 / &H8000000F as plain BGR, near black.
        項目隙間.BackColor = IIf(sw, SystemColors.Window, SystemColors.Control)
        Label5.Enabled = sw
    End Sub

    ''' <summary>
    ''' Fp is ByRef and is overwritten with FpGet(P_idx), so the caller's variable changes too.
    ''' </summary>
    Private Function 文字間隔取得(ByRef Fp As Short) As Single
        On Error Resume Next
        Fp = FpGet(P_idx)
        文字間隔取得 = BFont(Fp).ww

    End Function
    ''' <summary>
    ''' Any change reloads from the lowest-numbered checked item, because FpGet also stops at the
    ''' first checked box. With every box cleared, nothing is reloaded.
    ''' </summary>
    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next
        ' ===イベントの組み込み 1998/10/05 追加 ====================
        ' Indexはイベントの引数から取得できないため、フォーム内のCheck2(指定インデックス).Valueをすべて見る
        Dim wFp, ctlIndex As Short
        For ctlIndex = 1 To 4
            If Check2(ctlIndex).Checked Then
                wFp = FpGet(P_idx)
                wFont = BFont(wFp)
                文字間隔.Text = CStr(wFont.ww)
                Label6(0).Text = wFont.FontName & vbLf & "ｻｲｽﾞ:" & CStr(wFont.FontSize)
                Label6(1).Text = Label6(0).Text
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The parameter shadows the shared P_idx. If no box is checked for P_idx 1, the function
    ''' returns 0.
    ''' </summary>
    Private Function FpGet(ByRef P_idx As Short) As Short
        On Error Resume Next
        '-----------------------------------------------------
        ' Fp SET
        '------------------------------------------------------
        If P_idx = 1 Then                   '-- Fp  ｲﾝﾃﾞｯｸｽ取得 ----――― 人名の場合
            Dim ctlIndex As Short
            For ctlIndex = 1 To 4
                If Check2(ctlIndex).Checked Then

                    ' With no Tcnt(1) entries the item's own admin.Fontx slot is used. Otherwise
                    ' GetFirstFontP searches Txt1 using the box's Tag.
                    If admin.Tcnt(1) = 0 Then
                        FpGet = admin.Fontx(ctlIndex)
                    Else
                        FpGet = GetFirstFontP(Txt1, admin.Tcnt(1), Check2(ctlIndex).Tag)
                    End If

                    Exit For
                End If
            Next
        Else
            FpGet = admin.Fontx(P_idx)                      ' Fontｲﾝﾃﾞｯｸｽ取得 ――- その他
            ' A nonzero Tcnt for the item replaces the admin.Fontx value with SetFp's result.
            If admin.Tcnt(P_idx) <> 0 Then
                FpGet = SetFp(P_idx)
            End If
        End If
    End Function
    Private Function TitleGet(ByRef kind As String) As String
        On Error Resume Next
        '=== 処理概要 ====================================
        ' TmplateID→Fkind  	: ﾃﾝﾌﾟﾚｰﾄID
        ' Fkind   →TitleN	: 人物Kind
        '=================================================
        Dim wKindNo As Short
        ' An unmatched kind leaves the title part empty.
        TitleGet = ""

        For wKindNo = LBound(Fkind) To UBound(Fkind)
            If kind = Fkind(wKindNo) Then
                TitleGet = TitleN(wKindNo)
                Exit For
            End If
        Next
    End Function

    Private Sub FormD_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'UPGRADE_WARNING: Form イベント FormD.QueryUnload には新しい動作があります。 をクリックしてください。
        On Error Resume Next
        If Flg Then
            ' CmdOK_Click clears Flg before calling Me.Close, so this prompt is not shown a second
            ' time.
            If MsgBox("更新をﾄｰﾅﾒﾝﾄ表に反映しますか？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Call CmdOK_Click(CmdOK, New System.EventArgs())
        End If
        Call FormClose処理(Me, False)
    End Sub
    ''' <summary>
    ''' Checks run in order: spacing numeric if enabled, at least one item box for P_idx 1, then gap
    ''' numeric for P_idx 0 or 1. Any failure returns before anything changes.
    ''' </summary>
    Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click

        On Error Resume Next
        Dim wCnt As Short
        If 文字間隔.Enabled Then
            If Not IsNumeric(文字間隔.Text) Then
                MsgBox("数字を入力してください")
                文字間隔.Focus()
                Exit Sub
            End If
        End If
        '変更する項目があるかどうか、チェックする 1998/07/23
        If P_idx = 1 Then
            Dim myFlg As Boolean = False
            For wCnt = 1 To 4
                If Check2(wCnt).Checked Then
                    myFlg = True
                    Exit For
                End If
            Next wCnt
            If myFlg = False Then
                MsgBox("変更する項目をチェックしてください")
                Exit Sub
            End If
        End If

        If P_idx = 1 Or P_idx = 0 Then
            '項目間枠,項目隙間枠を数値に変換
            If Not IsNumeric(項目隙間.Text) Then
                MsgBox("数字を入力してください")
                項目隙間.Focus()
                Exit Sub
            End If
        End If

        Dim wRet, wStx, wEdx As Short

        ' stp 2003/10/28  P状態のとき、wStx,wEdxを設定していなかったため、
        ' 初期値は 0 になっていた。フォントの設定はP_idxの一箇所なのに
        ' 全ての枠に設定されてしまっていた。

        If P_knd <> "P" Then
            ' wakuMsg fills the frame range. wRet 2 means cancel, and nothing is saved.
            wakuMsg(wRet, wStx, wEdx, "", False)
            If wRet = 2 Then Exit Sub     ' キャンセル  wStxは常にix
        Else
            ' For "P" only the current frame is updated.
            wStx = ix
            wEdx = ix
        End If

        If 文字間隔.Enabled = True Then              ' 更新された場合のみ ----------新規文字間隔
            If IsNumeric(文字間隔.Text) Then          ' 数値の時だけ実行 1999/01/12 追加
                ' Text "30" gives 30. CShort rounds a fraction such as "25.5" to an integer.
                wFont.ww = CShort(文字間隔.Text)      ' フォント 文字間隔設定 ﾌｫｰﾑの基本要素
            End If
        End If
        If 項目隙間.Enabled = True Then
            If IsNumeric(項目隙間.Text) Then          ' 数値の時だけ実行 1999/01/12 追加
                ' Only P_idx 0 keeps the gap in the font, e.g. "2.0" becomes 113.4. P_idx 1 stores
                ' it per frame in wk(ix).ΔName below.
                If P_idx = 0 Then
                    wFont.Δww = CSng(項目隙間.Text) * 56.7F
                End If
            End If
        End If

        Dim wFp As Short
        ' The index returned by FontRegist is then overwritten with the edited wFont, so every
        ' frame below shares that entry.
        wFp = FontRegist(wFont)
        BFont(wFp) = wFont

        Dim ix_saved As Short
        Dim wData As String

        ' ix is shared state used as the loop variable, so wk and FontUpProc see each frame in
        ' turn. It is restored afterwards so the frame selection is unchanged.
        ix_saved = ix
        For ix = wStx To wEdx
            wData = ""
            If P_idx = 1 Then
                wk(ix).ΔName = CDbl(項目隙間.Text) * 56.7F ' 項目隙間↑ｲﾝﾌｫｰﾑを読込む
                For wCnt = 1 To 4
                    If Check2(wCnt).Checked Then
                        admin.Fontx(wCnt) = wFp
                        ' Checking items 1 and 3 gives "1,3,".
                        wData = wData & wCnt & ","
                    End If
                Next
            Else
                admin.Fontx(P_idx) = wFp
                wData = CStr(P_idx)
            End If
            If wData <> "" Then
                FontUpProc(wData, P_knd, wFp, ix)
            End If
        Next
        ix = ix_saved

        ' Cleared before Me.Close so the FormClosed handler does not ask to apply again.
        Flg = False
        Call UnActive()
        Form1.Screen_Preview(0)
        Call TmpSave("フォント・文字間変更", True)
        Me.Close()
        Form1.Show()
    End Sub

    Private Sub Text1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 項目隙間.Click, 項目隙間.TextChanged

        '項目隙間の変更を監視する。
        'UPGRADE_WARNING: IsNumeric の新しい動作をすばやく取得するためには、アイテムをクリックしてください。 をクリックしてください。
        If IsNumeric(項目隙間.Text) Then
            ' "2.0" gives 113.4, which is compared with the loaded Δww. Non-numeric text leaves
            ' Flg unchanged.
            If CSng(項目隙間.Text) * 56.7F <> wFont.Δww Then
                Flg = True
            End If
        End If
    End Sub

    Private Sub FormD_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Closed
        On Error Resume Next
        Call FormClose処理(Me, False)
    End Sub
End Class
