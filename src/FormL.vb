' Edits a word list kept in three list boxes, one per column numbered 1 to 3. On load the lists
' are filled from the shared wd array (Sv.wdcnt entries), and on close they are written back there
' in column order. Text files hold one word per line as the word, Chr(1) and its column number.
' CmdSave writes that format, and List_Preview with StringToList reads it back into the lists.
' Selected words are dragged to Form1's sheet through CmdDrag, while one item dragged between
' lists is moved, tracked by List1_Index and List1_itemIndex. The control arrays must be filled by
' コントロール配列セット before handlers are attached or Resize touches them.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Friend Class FormL
    Inherits System.Windows.Forms.Form


    Dim Shape3Sw As Boolean
    Dim CmdAllSw As Boolean

    ''' <summary>
    ''' Column forced by the Option1 radio buttons; 0 means each loaded line keeps its own stored
    ''' column. Load resets it to 0.
    ''' </summary>
    Dim Opt As Short
    ''' <summary>
    ''' List whose context menu was opened last; the sort and paste menu items act on this list.
    ''' </summary>
    Dim Selix As Short
    ''' <summary>
    ''' Target column worked out by StringToList for the line it is handling.
    ''' </summary>
    Dim opix As Short
    ''' <summary>
    ''' Font record read from admin.Fontx(7) on load and edited by CmdFont.
    ''' </summary>
    Dim wFont As Module1.bsdt

    'オプションのStropは不要 ユーザーがコントロール配列を生成
    Public CmdAdd() As System.Windows.Forms.Button
    Public List1() As System.Windows.Forms.ListBox
    Public Option1() As System.Windows.Forms.RadioButton
    Public SoroeOpt() As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Source list and item of a list-to-list drag, reset to 0 after a drop; 0 matches no list, so
    ''' a drop is then accepted on any list.
    ''' </summary>
    Dim List1_Index As Short
    Dim List1_itemIndex As Short
    ''' <summary>
    ''' Resize can fire before Load has filled the control arrays, so layout waits until this is
    ''' True.
    ''' </summary>
    Dim resizeOk As Boolean = False

    Private Sub FormL_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' Everything below indexes the arrays, and resizeOk lets Resize use them, so the arrays
        ' are filled first.
        Call コントロール配列セット()
        resizeOk = True
        'これを最初に処理しないとフォントなどのメニューバーの処理がうまくいかない
        Call Module20.FormOpen処理(Me, F1_FILE_Btn)
        Dim TmpCols As Short
        Dim ix As Short
        For ix = 1 To 3
            List1(ix).Items.Clear()
        Next
        ' Entries whose col is not numeric or lies outside 1 to 3 are dropped, e.g. a col of "5"
        ' is skipped.
        For ix = 1 To Sv.wdcnt
            If IsNumeric(wd(ix).col) Then
                '単語ファイル形式以前のもので、列番号が変なのはのぞく
                TmpCols = wd(ix).col
                If TmpCols > 0 And TmpCols < 4 Then
                    List1(TmpCols).Items.Add(wd(ix).txt)
                End If
            End If
        Next
        'フォントの登録
        wFont = BFont(admin.Fontx(7))


        ' A Tnmtype of "1" checks SoroeOpt(1); any other value, empty included, checks
        ' SoroeOpt(2).
        Select Case wk(Module1.ix).Tnmtype
            Case "1"
                Me.SoroeOpt(1).Checked = True
            Case Else
                Me.SoroeOpt(2).Checked = True
        End Select
        Me.ChkExclusive.CheckState = CShort(Sv.Exclusive)
        Me.ChkNoLf.CheckState = CShort(Sv.NoLf)
        Me.ToolStripStatusLabel1.Text = "単語を選択し「Drag」を押しながらで表にドロップ"
        Opt = 0
        'ファイルフォーム
        Text1.AllowDrop = True
        ' The array elements are not WithEvents fields, so their events are wired with AddHandler;
        ' running this twice would call every handler twice.
        Call 配列のイベントセット()
ErrL:
        ' Any error left over from Resume Next is cleared before the form is shown.
        If Err.Number <> 0 Then
            Err.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Each array index equals the number in the control's name; the handlers recover the index by
    ''' stripping the name prefix, so names and indexes must stay in step.
    ''' </summary>
    Private Sub コントロール配列セット()
        On Error Resume Next

        'コントロール配列を宣言
        ReDim CmdAdd(3)
        Me.CmdAdd(1) = _CmdAdd_1
        Me.CmdAdd(2) = _CmdAdd_2
        Me.CmdAdd(3) = _CmdAdd_3
        ReDim List1(3)
        List1(1) = _List1_1
        List1(2) = _List1_2
        List1(3) = _List1_3
        ReDim Option1(3)
        Option1(0) = _Option_0
        Option1(1) = _Option_1
        Option1(2) = _Option_2
        Option1(3) = _Option_3
        ReDim SoroeOpt(5)
        SoroeOpt(0) = _SoroeOpt_0
        SoroeOpt(1) = _SoroeOpt_1
        SoroeOpt(2) = _SoroeOpt_2
        SoroeOpt(3) = _SoroeOpt_3
        SoroeOpt(4) = _SoroeOpt_4
        SoroeOpt(5) = _SoroeOpt_5

    End Sub

    Private Sub 配列のイベントセット()
        Dim ix As Short
        For ix = 1 To 3
            AddHandler CmdAdd(ix).Click, AddressOf CmdAdd_Click
        Next
        For ix = 1 To 3
            AddHandler List1(ix).MouseDown, AddressOf List1_MouseDown
            AddHandler List1(ix).DragEnter, AddressOf List1_DragEnter
            AddHandler List1(ix).DragDrop, AddressOf List1_DragDrop
            AddHandler List1(ix).GiveFeedback, AddressOf List1_GiveFeedback
        Next
        For ix = 0 To 3
            AddHandler Option1(ix).CheckedChanged, AddressOf Option1_CheckedChanged
        Next
    End Sub

    Private Sub ChkExclusive_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkExclusive.CheckStateChanged
        On Error Resume Next
        ' The raw CheckState value is stored (0 unchecked, 1 checked) and restored in Load.
        Sv.Exclusive = Me.ChkExclusive.CheckState
    End Sub

    Private Sub ChkNoLf_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkNoLf.CheckStateChanged
        On Error Resume Next
        Sv.NoLf = Me.ChkNoLf.CheckState
    End Sub

    Private Sub Text1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Text1.DragEnter
        On Error Resume Next

        ' Any dragged string, such as a word from a list, is accepted as a Move.
        If e.Data.GetDataPresent(GetType(String)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Text1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Text1.DragDrop
        On Error Resume Next

        If e.Data.GetDataPresent(GetType(String)) Then
            Dim DropList As ListBox = CType(sender, ListBox)
            Dim str As String = CType(e.Data.GetData(GetType(String)), String)

            ' The dropped word replaces Text1's contents, ready to be added to a column with a
            ' CmdAdd button.
            Text1.Text = str
        End If
    End Sub

    ''' <summary>
    ''' Splits RTextBoxL's text at each LF into records and drops control codes 0 and 2 to 31, so
    ''' the CR of CRLF goes. Chr(1) is kept as the column separator. For example
    ''' "dog"&amp;Chr(1)&amp;"3"&amp;vbLf&amp;"cat" gives two StringToList calls. Words are only
    ''' appended; the lists are not cleared.
    ''' </summary>
    Private Sub List_Preview()
        Dim sStr As String
        Dim rec As String = ""
        Dim ix As Short
        Dim ls, Endp As Short
        On Error Resume Next

        Endp = Len(RTextBoxL.Text)
        For ix = 1 To Endp
            ls = Asc(Mid(RTextBoxL.Text, ix, 1))
            'ls = 10：改行
            If ls = 10 Then
                ' An LF in the last position does not flush here; the call after the loop flushes
                ' the record, so a trailing LF adds no empty word.
                If ix <> Endp Then
                    Call StringToList(rec)
                    rec = ""
                End If
            ElseIf ls = 0 Or (ls > 1 And ls <= 31) Then
                '制御コードは殺す
            Else
                sStr = Mid(RTextBoxL.Text, ix, 1)
                rec = rec & sStr
            End If
        Next
        Call StringToList(rec)
    End Sub

    ''' <summary>
    ''' The word is the text before the first Chr(1), and the digits after it, with other characters
    ''' skipped, give the column. "dog"&amp;Chr(1)&amp;"x2" puts dog in list 2. A line with no
    ''' Chr(1) goes whole into list 1, and empty lines are ignored.
    ''' </summary>
    Private Sub StringToList(ByRef sStr As String)
        On Error Resume Next
        Dim pt As Short
        Dim ix As Short
        Dim Cols As Short
        Dim tmpWord As String
        Dim SumWord As String
        If sStr = "" Then Exit Sub
        pt = 0
        For ix = 1 To Len(sStr)
            Cols = Asc(Mid(sStr, ix, 1))
            If Cols = 1 Then
                pt = ix
                Exit For
            End If
        Next
        tmpWord = sStr
        '追加エリア１～３
        opix = 1
        If pt = 0 Then GoTo EndSub
        tmpWord = VB.Left(sStr, pt - 1)
        '追加するエリアはあるか、数値セット
        SumWord = ""
        For ix = pt + 1 To Len(sStr)
            If IsNumeric(Mid(sStr, ix, 1)) Then
                SumWord = SumWord & Mid(sStr, ix, 1)
            End If
        Next
        If SumWord <> "" Then
            '数値格納されている
            opix = CShort(SumWord)
            If opix < 0 Or opix > 3 Then
                opix = 1
            End If
        End If
EndSub:
        ' A nonzero radio choice overrides the column read from the line.
        If Opt <> 0 Then
            opix = Opt
        End If
        List1(opix).Items.Add(tmpWord)
    End Sub

    ''' <summary>
    ''' The button's name gives the target list, e.g. "_CmdAdd_2" adds Text1's word to list 2; an
    ''' empty Text1 adds nothing.
    ''' </summary>
    Private Sub CmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        '追加ボタン　上側
        On Error Resume Next

        Dim ix As Short

        If Me.Text1.Text = "" Then Exit Sub
        ix = CShort(Replace(eventSender.Name, "_CmdAdd_", ""))

        List1(ix).Items.Add(Me.Text1.Text)

        Call DragOK()
    End Sub

    ''' <summary>
    ''' Returns to the Frame1 view that CmdOpen hid and re-enables the selection controls.
    ''' </summary>
    Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
        Me.Frame1.Enabled = True
        Me.Frame1.Visible = True
        Me.Frame2.Enabled = False
        Me.Frame2.Visible = False
        Me.CmdSelect.Enabled = True
        Me.CmdRelease.Enabled = True
        Me.Frame3.Enabled = True
    End Sub

    Private Sub CmdDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDel.Click
        '選択されている単語を削除する
        On Error Resume Next
        Dim ix, iz As Short
        Dim kz As Short

        Dim Selnum As Short = 0
        ' All selected items across the three lists are counted so the prompt can show the total;
        ' the default button is No.
        For ix = 1 To 3
            For iz = 0 To List1(ix).Items.Count - 1
                If List1(ix).GetSelected(iz) Then
                    Selnum = Selnum + 1
                End If
            Next
        Next
        If Selnum = 0 Then
            Exit Sub
        End If
        Dim msg As String = "現在選択中の" + CStr(Selnum) + "件を削除しますが、よろしいですか？"
        Dim ans As MsgBoxResult = MsgBox(msg, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
        If ans = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Removed from the last item up: Mono's ListBox does not shift its selection when an item
        ' is removed, so only the places below the removed one can still be read.
        For ix = 1 To 3
            For kz = List1(ix).Items.Count - 1 To 0 Step -1
                If List1(ix).GetSelected(kz) Then List1(ix).Items.RemoveAt(kz)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Joins every selected word, lists 1 to 3 in order, each followed by LF, e.g.
    ''' "a"&amp;vbLf&amp;"b"&amp;vbLf. NowStatus and the sheet's AllowDrop are set before DoDragDrop
    ''' because that call blocks until the drop ends.
    ''' </summary>
    Private Sub CmdDrag_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CmdDrag.MouseDown
        On Error Resume Next


        'Drugされる単語
        Dim ix, iz As Short
        Dim str As String = ""
        For ix = 1 To 3
            For iz = 0 To List1(ix).Items.Count - 1
                If List1(ix).GetSelected(iz) Then
                    str = str + List1(ix).Items(iz).ToString + vbLf
                End If
            Next
        Next

        Form1.用紙.AllowDrop = True
        Me.AllowDrop = True
        NowStatus = "RT"
        CmdDrag.DoDragDrop(str, DragDropEffects.Copy)

    End Sub

    Private Sub CmdDrag_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles CmdDrag.GiveFeedback
        '何もしないとした際の現在ステータス
        On Error Resume Next

        'WORD属性でDragし、ステータスを換える。
        e.UseDefaultCursors = False
        ' DragIcon replaces the default cursors for the whole drag.
        System.Windows.Forms.Cursor.Current = DragIcon

    End Sub

    Private Sub CmdFont_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdFont.Click
        On Error Resume Next
        CommonDialog1Open.InitialDirectory = Sv.Fdir(3)
        ' The font is stored back into admin.Fontx(7), the slot Load reads, only when BsFontCheck
        ' returns True.
        If BsFontCheck(wFont) Then
            admin.Fontx(7) = FontRegist(wFont)
            Sv.Fdir(3) = CommonDialog1Open.InitialDirectory
        End If
    End Sub

    Public Sub CmdOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOpen.Click
        On Error Resume Next

        ' File controls stay shown and selection stays disabled until CmdFileOpen or CmdCancel
        ' restores the Frame1 view.
        Me.Frame1.Enabled = False
        Me.Frame1.Visible = False
        Me.Frame2.Enabled = True
        Me.Frame2.Visible = True
        Me.CmdSelect.Enabled = False
        Me.CmdRelease.Enabled = False
        Me.Frame3.Enabled = False
        ' The hint is shown only while the shared FormL_Flg is False; DoEvents lets the frame
        ' switch repaint before the modal box.
        If FormL_Flg = False Then
            System.Windows.Forms.Application.DoEvents()
            MsgBox("登録単語を落とし込む先を選択後" + vbLf + _
                   "「ファイルを開く」を押してください")
            FormL_Flg = True
        End If
    End Sub

    Private Sub CmdFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdFileOpen.Click
        On Error Resume Next

        Dim CommonDialogOpen As New System.Windows.Forms.OpenFileDialog()

        ' Sv.Fdir(3) holds the full path of the last file used, so it gives both the name and the
        ' folder.
        CommonDialogOpen.FileName = FileNameGet2(Sv.Fdir(3))
        CommonDialogOpen.InitialDirectory = DirectoryGet(Sv.Fdir(3))

        CommonDialogOpen.Filter = "テキスト|*.txt"
        CommonDialogOpen.FilterIndex = 1
        CommonDialogOpen.Title = "開くファイル"
        CommonDialogOpen.RestoreDirectory = True
        CommonDialogOpen.CheckFileExists = True
        CommonDialogOpen.CheckPathExists = True
        ' Cancelling jumps to ErrL, which restores the Frame1 view just as CmdCancel does.
        If CommonDialogOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            CommonDialogOpen.Dispose()
            GoTo ErrL
        End If
        ' The path is remembered before reading, so it is kept even if the read fails.
        Sv.Fdir(3) = CommonDialogOpen.FileName
        ' Mono's LoadFile reads plain text in the system encoding, ASCII here, which turns Japanese
        ' words into "?"; CmdSave writes UTF-8.
        Me.RTextBoxL.Text = System.IO.File.ReadAllText(CommonDialogOpen.FileName, System.Text.Encoding.UTF8)
        CommonDialogOpen.Dispose()
        Call List_Preview()
        Me.CmdSelect.Enabled = True
        Me.CmdRelease.Enabled = True
        Me.Frame3.Enabled = True
' Success and cancel both finish here, back in the Frame1 view.
ErrL:

        Me.Frame1.Enabled = True
        Me.Frame1.Visible = True
        Me.Frame2.Enabled = False
        Me.Frame2.Visible = False
        Me.CmdSelect.Enabled = True
        Me.CmdRelease.Enabled = True
        Me.Frame3.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds one line per word as word, Chr(1), column, with LF between lines, e.g. list 1 "a" and
    ''' list 3 "b" give "a"&amp;Chr(1)&amp;"1"&amp;vbLf&amp;"b"&amp;Chr(1)&amp;"3". If list 3 is
    ''' empty, the last line keeps a trailing LF, which List_Preview ignores.
    ''' </summary>
    Private Sub CmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSave.Click
        On Error Resume Next
        Dim i, ix As Short
        Dim str As String = ""
        For ix = 1 To 3
            For i = 0 To List1(ix).Items.Count - 1
                str = str + List1(ix).Items(i).ToString + Chr(1) + CStr(ix)
                If ix = 3 And i = List1(ix).Items.Count - 1 Then
                Else
                    str = str & vbLf
                End If
            Next
        Next
        ' With all three lists empty no dialog opens and no file is written.
        If str = "" Then
            Exit Sub
        End If
        ' The text shown in RTextBoxL is exactly what is written.
        Me.RTextBoxL.Text = str

        Dim CommonDialogSaveAs As New System.Windows.Forms.SaveFileDialog()
        CommonDialogSaveAs.FileName = FileNameGet2(Sv.Fdir(3))
        CommonDialogSaveAs.InitialDirectory = DirectoryGet(Sv.Fdir(3))

        CommonDialogSaveAs.Filter = "テキスト|*.txt"
        CommonDialogSaveAs.FilterIndex = 1
        CommonDialogSaveAs.Title = "名前を付けて保存"
        CommonDialogSaveAs.RestoreDirectory = True
        CommonDialogSaveAs.OverwritePrompt = True
        CommonDialogSaveAs.CheckPathExists = True
        If CommonDialogSaveAs.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
            CommonDialogSaveAs.Dispose()
            GoTo ErrL
        End If
        Dim FName, tName As String
        FName = CommonDialogSaveAs.FileName
        CommonDialogSaveAs.Dispose()
        ' The name is rebuilt from the chosen file's folder and name, with .txt appended.
        tName = DirectoryGet(FName) + RemoveExtension(FileNameGet2(FName)) + ".txt"

        If System.IO.File.Exists(tName) Then Kill(tName)
        ' Mono's SaveFile writes plain text in the system encoding, ASCII here, which turns Japanese
        ' words into "?"; CmdFileOpen reads UTF-8.
        System.IO.File.WriteAllText(tName, Me.RTextBoxL.Text, New System.Text.UTF8Encoding(False))
        ' Under Resume Next a failed delete or write leaves Err set; Sv.Fdir(3) is updated only
        ' when both succeed.
        If Err.Number <> 0 Then
            MsgBox(Err.Description & "　保存できませんでした")
        Else
            Sv.Fdir(3) = tName
        End If

ErrL:
    End Sub

    ''' <summary>
    ''' Without Exclusive every item is selected; with it each item's selection is inverted, e.g.
    ''' selected A and unselected B become unselected A and selected B.
    ''' </summary>
    Private Sub CmdSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSelect.Click
        Dim TrueFalse As Boolean
        Dim ix As Short
        Dim ie As Short
        On Error Resume Next
        For ix = 1 To 3
            For ie = 0 To List1(ix).Items.Count - 1
                TrueFalse = True
                If Me.ChkExclusive.CheckState = CheckState.Checked Then
                    '既に選択されているなら
                    TrueFalse = Not List1(ix).GetSelected(ie)
                End If
                List1(ix).SetSelected(ie, TrueFalse)
            Next
        Next

        Call DragOK()
    End Sub

    ''' <summary>
    ''' Clears the selection in all three lists; DragOK then disables CmdDrag.
    ''' </summary>
    Private Sub CmdRelease_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRelease.Click
        Dim ix, ie As Short
        On Error Resume Next
        For ix = 1 To 3
            For ie = 0 To List1(ix).Items.Count - 1
                List1(ix).SetSelected(ie, False)
            Next
        Next

        Call DragOK()

    End Sub

    ''' <summary>
    ''' The three lists share the width (Me.Width - 28) / 3, starting at 4 with 2-pixel gaps. A
    ''' width of 628 gives widths of 200 at lefts 4, 206 and 408. Each list's height is the form
    ''' height minus 500, and the buttons are stacked beneath them.
    ''' </summary>
    Private Sub FormL_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next

        If resizeOk = False Then Exit Sub

        Me.Frame1.Left = CInt((Me.Width - Frame1.Width) / 2)
        Me.Frame2.Left = CInt((Me.Width - Frame2.Width) / 2)
        Me.Frame3.Left = CInt((Me.Width - Frame3.Width) / 2)
        Me.CmdDrag.Left = CInt((Me.Width - CmdDrag.Width) / 2)
        Me.ChkNoLf.Left = CInt((Me.Width - ChkNoLf.Width) / 2)
        Dim ix As Short
        Dim WSize, Offset As Single

        WSize = CSng((Me.Width - 28) / 3)
        Offset = 4
        For ix = 1 To 3
            Me.List1(ix).Height = Me.Height - 500
            Me.List1(ix).Left = Offset
            Me.List1(ix).Width = CInt(WSize)
            ' CmdAdd buttons are re-centred under their lists only while Frame1 is shown.
            If Me.Frame1.Visible Then
                Me.CmdAdd(ix).Left = Offset + ((WSize - Me.CmdAdd(ix).Width) / 2)
            End If
            Offset = Offset + WSize + 2
        Next
        '上段
        Me.CmdSelect.Top = Me.List1(1).Height + Me.List1(1).Top + 5
        Me.CmdRelease.Top = Me.List1(1).Height + Me.List1(1).Top + 5
        Me.ChkExclusive.Top = Me.List1(1).Height + Me.List1(1).Top + 5
        Me.Frame3.Top = Me.CmdSelect.Top + Me.CmdSelect.Height + 2
        Me.ChkNoLf.Top = Me.Frame3.Top + Me.Frame3.Height
        Me.CmdDrag.Top = Me.ChkNoLf.Top + Me.ChkNoLf.Height
    End Sub

    ''' <summary>
    ''' wd is rebuilt as entries 1 to Sv.wdcnt in list order, one ReDim Preserve per word, so the
    ''' next Load restores every list. FormClose処理 then runs and Form1 is shown again.
    ''' </summary>
    Private Sub FormL_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        On Error Resume Next

        Sv.wdcnt = 0
        Erase wd
        Dim ix, ie, ic As Short
        For ix = 1 To 3
            For ie = 0 To List1(ix).Items.Count - 1
                Sv.wdcnt = Sv.wdcnt + 1
                ic = Sv.wdcnt
                ReDim Preserve wd(ic)
                wd(ic).col = ix
                wd(ic).txt = List1(ix).Items(ie).ToString
            Next
        Next

        Form1.座標.Text = "単語を移動させるには、単語をドラッグ。"
        Call FormClose処理(Me, False)
        Form1.Show()
    End Sub

    ''' <summary>
    ''' CmdDrag is enabled only while at least one item is selected in any list; the scan stops at
    ''' the first selected item.
    ''' </summary>
    Private Sub DragOK()
        Dim ix As Short
        Dim ie As Short
        On Error Resume Next
        CmdDrag.Enabled = False
        For ix = 1 To 3
            For ie = 0 To List1(ix).Items.Count - 1
                If List1(ix).GetSelected(ie) Then
                    CmdDrag.Enabled = True
                    Exit Sub
                End If
            Next
        Next
    End Sub

    Private Sub List1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        'Drag可にするか否か
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        On Error Resume Next
        Dim x As Single = eventArgs.X
        Dim y As Single = eventArgs.Y
        Dim ix As Short = CShort(Replace(eventSender.Name, "_List1_", ""))

        '右クリックでポップアップメニュー表示
        Dim Pos As System.Drawing.Point = System.Windows.Forms.Cursor.Position
        ' Recorded so the context menu items know which list to act on.
        Selix = ix
        ' An empty list offers only paste on right click, since there is nothing to sort.
        If List1(ix).Items.Count = 0 Then
            '単語がない場合は、貼付のみ
            If Button = 2 Then
                降順ソート.Visible = False
                昇順ソート.Visible = False
                貼付.Enabled = My.Computer.Clipboard.ContainsText
                List編集.Show(Pos)
            End If
            Exit Sub
        End If
        Select Case Button
            Case 1
                '選んだ場所の文字のあるなし
                If List1(ix).IndexFromPoint(eventArgs.X, eventArgs.Y) <> ListBox.NoMatches Then
                    List1_Index = ix
                    List1_itemIndex = CShort(List1(List1_Index).IndexFromPoint(eventArgs.X, eventArgs.Y))
                    List1(ix).DoDragDrop(List1(ix).Items(List1_itemIndex), System.Windows.Forms.DragDropEffects.All)
                    Call DragOK()
                End If
            Case 2
                降順ソート.Visible = True
                昇順ソート.Visible = True
                貼付.Enabled = My.Computer.Clipboard.ContainsText
                List編集.Show(Pos)
        End Select
    End Sub

    Private Sub List1_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        '何もしないとした際の現在ステータス
        On Error Resume Next

        'WORD属性でDragし、ステータスを換える。
        e.UseDefaultCursors = False
        System.Windows.Forms.Cursor.Current = DragIcon

    End Sub

    Private Sub List1_DragEnter(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        'Dropする項目があるか否か
        On Error Resume Next

        Dim ix As Short = CShort(Replace(eventSender.Name, "_List1_", ""))
        ' Dragging onto the source list returns without setting an effect, so a word cannot be
        ' moved onto its own list.
        If ix = List1_Index Then Exit Sub
        '配置されている対象なら
        If e.Data.GetDataPresent(GetType(String)) Then
            e.Effect = DragDropEffects.Move
            System.Windows.Forms.Cursor.Current = DragIcon
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub List1_DragDrop(ByVal eventsender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        'Dropした項目ごと移動
        On Error Resume Next

        ' The word is added to the target list and then removed from its source at the recorded
        ' index; both trackers are reset to 0 afterwards.
        Dim ix As Short = CShort(Replace(eventsender.Name, "_List1_", ""))
        If ix = List1_Index Then Exit Sub
        If e.Data.GetDataPresent(GetType(String)) Then
            Dim DropList As ListBox = CType(eventsender, ListBox)
            Dim str As String = CType(e.Data.GetData(GetType(String)), String)
            DropList.Items.Add(str)
            'オリジナルの移動元を削除
            List1(List1_Index).Items.RemoveAt(List1_itemIndex)
            List1_Index = 0
            List1_itemIndex = 0
        End If
    End Sub

    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Only the button becoming checked counts; "_Option_2" sets Opt to 2, and "_Option_0"
        ' returns to stored columns.
        If eventSender.Checked Then
            Dim Index As Short = CShort(Replace(eventSender.Name, "_Option_", ""))
            Opt = Index
        End If
    End Sub

    ''' <summary>
    ''' Exchange sort using the string &lt; operator, O(n²), e.g. b, a, c becomes c, b, a. The list
    ''' is cleared and refilled, so its selection is lost.
    ''' </summary>
    Public Sub 降順ソート_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 降順ソート.Click
        On Error Resume Next

        Dim WordAry() As String
        Dim ix, ic As Short
        Dim WordCount As Short
        WordCount = List1(Selix).Items.Count
        ' The array has one slot more than needed; only 0 to WordCount - 1 are used.
        ReDim WordAry(WordCount)
        Dim tmpWord As String
        For ic = 0 To WordCount - 1
            WordAry(ic) = List1(Selix).Items(ic).ToString
        Next
        For ix = 0 To WordCount - 2
            For ic = ix + 1 To WordCount - 1
                If WordAry(ix) < WordAry(ic) Then
                    tmpWord = WordAry(ic)
                    WordAry(ic) = WordAry(ix)
                    WordAry(ix) = tmpWord
                End If
            Next
        Next
        List1(Selix).Items.Clear()
        For ic = 0 To WordCount - 1
            List1(Selix).Items.Add(WordAry(ic))
        Next
    End Sub

    ''' <summary>
    ''' Same exchange sort as the descending one but with &gt;, so b, a, c becomes a, b, c.
    ''' </summary>
    Public Sub 昇順ソート_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 昇順ソート.Click
        Dim WordAry() As String
        Dim ix, ic As Short
        Dim WordCount As Short
        On Error Resume Next
        WordCount = List1(Selix).Items.Count
        ReDim WordAry(WordCount)
        Dim tmpWord As String
        For ic = 0 To WordCount - 1
            WordAry(ic) = List1(Selix).Items(ic).ToString
        Next
        For ix = 0 To WordCount - 2
            For ic = ix + 1 To WordCount - 1
                If WordAry(ix) > WordAry(ic) Then
                    tmpWord = WordAry(ic)
                    WordAry(ic) = WordAry(ix)
                    WordAry(ix) = tmpWord
                End If
            Next
        Next
        List1(Selix).Items.Clear()
        For ic = 0 To WordCount - 1
            List1(Selix).Items.Add(WordAry(ic))
        Next
    End Sub

    Public Sub 貼付_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 貼付.Click
        On Error Resume Next
        Dim tmpWord As String
        ' The whole clipboard text becomes a single item, even if it has line breaks.
        tmpWord = My.Computer.Clipboard.GetText
        List1(Selix).Items.Add(tmpWord)
    End Sub

    Private Sub FormL_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        On Error Resume Next
        ' FormClose処理 is called here as well as from FormL_FormClosed.
        Call FormClose処理(Me, False)
    End Sub
End Class
