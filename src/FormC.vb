''' <summary>
''' Edits the four text fields of one slot in a small window and lets the user step forward and back
''' through slots, saving on every step. DataSet copies a slot's Txt1 texts into Text1(1..4), keeps
''' a copy in work for Cancel, and sizes each box by its line count. DataUpdt writes the edits back,
''' sets the Lin3 entry's visibility and calls TmpSave. KeyDown records the key in code, and
''' TextChanged reads it to turn a plain Enter into a move to the next box. The control arrays must
''' be filled before DataSet, and the handlers are attached only after the first fill.
''' </summary>
Friend Class FormC
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Line count of the text last sized; each line adds 23.3 units of box height.
    ''' </summary>
    Dim rows As Short
    Dim No As Short
    Dim Lid As Short
    ''' <summary>
    ''' Key flag passed from Text1_KeyDown to Text1_TextChanged: 13 for a plain Enter, 17 for the
    ''' Ctrl case, 0 otherwise.
    ''' </summary>
    Dim code As Short
	''' <summary>
	''' Texts of the four boxes as last loaded, indexed 1 to 4; DataRecover puts them back.
	''' </summary>
	Dim work(4) As String
	Dim sTenpu As String
	Dim idx As Short
	''' <summary>
	''' Filled in コントロールの配列セット for indices 1 to 4; index 0 stays Nothing.
	''' </summary>
	Private Text1() As RichTextBox
	Private Label1() As Label

    Private Sub FormC_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'On Error Resume Next

        'テキストコントロールの配列セット
        コントロールの配列セット()

        Dim i As Short

        FormOpen処理(Me, F1_FILE_Btn)

        Me.Width = 307
        No = ActL.No
        Lid = ActL.id
        'データセット
        Call DataSet(ActL.No)
        ' When SyozokuKakko is 0 the hint says affiliation names get brackets automatically,
        ' otherwise that they get none; both add that Ctrl+Enter breaks a line.
        Label2.Text = IIf(wk(ix).SyozokuKakko = 0, "所属名は自動的に括弧がつきます", "所属名に括弧はつきません") & vbLf & "改行は Ctrl + Enter"

        '初期値格納
        For i = 1 To 4
            ' work is also refreshed by DataSet, so Restore brings back the values of the slot
            ' currently shown.
            work(i) = Text1(i).Text
        Next

        ' Cancel stays off until an edit raises TextChanged; the handlers are not attached yet, so
        ' the text fill done by DataSet above does not enable it.
        CmdCancel.Enabled = False

        ' The hint written here is cleared again in FormC_Closed.
        If Sv.Navi = 1 Then Form1.座標.Text = "次の項目への移動は「Enter」キー押下"

        '配列のイベントセット
        Call 配列のイベントセット()

        Text1(2).Focus()
    End Sub
    ''' <summary>
    ''' Must run before DataSet or any other use of Text1 and Label1.
    ''' </summary>
    Private Sub コントロールの配列セット()
        'On Error Resume Next
        ReDim Text1(4)
        ReDim Label1(4)

        Text1(1) = _Text1_1
        Text1(2) = _Text1_2
        Text1(3) = _Text1_3
        Text1(4) = _Text1_4
        Label1(1) = _Label1_1
        Label1(2) = _Label1_2
        Label1(3) = _Label1_3
        Label1(4) = _Label1_4

    End Sub
    Private Sub 配列のイベントセット()
        Dim i As Short
        '配列のイベントセット
        For i = 1 To 4
            ' All four boxes share one handler pair; each handler finds its box index from the
            ' control name.
            AddHandler Text1(i).TextChanged, AddressOf Text1_TextChanged
            AddHandler Text1(i).KeyDown, AddressOf Text1_KeyDown
        Next
    End Sub
    ''' <summary>
    ''' Example: a field holding "A" &amp; vbLf &amp; "B" splits into 2 pieces, so rows is 2 and the
    ''' box is 46.6 high; an empty field still gets one row of 23.3. Boxes stack from 10 with a
    ''' 1-unit gap, then Label2, the buttons and the form height follow.
    ''' </summary>
    Private Sub DataSet(ByRef No As Short)
        'On Error Resume Next

        Dim ij As Short '指定枠No
        Dim str As String
        Dim buff
        Dim yoko As Single = 10.0

        For ij = 1 To 4
            str = Txt1(tx(ij, No, ix)).Text
            ' Field 3 goes through Syozoku_Cut here and Syozoku_Set in DataUpdt, so the two must
            ' stay matched.
            If ij = 3 Then str = Syozoku_Cut(str)
            str = CTL_Cut(str)

            rows = 1
            If str <> "" Then
                buff = Split(str, vbLf)
                rows = UBound(buff) + 1
            End If
            Text1(ij).Text = str
            work(ij) = Text1(ij).Text
            Text1(ij).Top = yoko
            Text1(ij).Height = 23.3 * rows
            Label1(ij).Top = yoko + 4
            yoko = yoko + Text1(ij).Height + 1
        Next
        yoko = yoko + 8.7
        Label2.Top = yoko
        yoko = yoko + Label2.Height + 2.8
        CmdCancel.Top = yoko
        CmdBack.Top = yoko
        CmdNext.Top = yoko
        Me.Height = yoko + CmdCancel.Height + 45
    End Sub
    ''' <summary>
    ''' Same layout as DataSet but measured from the boxes' current text, with slightly different
    ''' offsets; called after an Enter is handled.
    ''' </summary>
    Private Sub reSizeTxt()
        'On Error Resume Next

        Dim ij As Short '指定枠No
        Dim str As String
        Dim buff
        Dim yoko As Single = 9.3

        For ij = 1 To 4
            str = Text1(ij).Text
            rows = 1
            If str <> "" Then
                buff = Split(str, vbLf)
                rows = UBound(buff) + 1
            End If
            Text1(ij).Top = yoko
            Text1(ij).Height = 23.3 * rows
            Label1(ij).Top = yoko + 4
            yoko = yoko + Text1(ij).Height + 0.7
        Next
        yoko = yoko + 8.7
        Label2.Top = yoko
        yoko = yoko + Label2.Height + 2.7
        CmdCancel.Top = yoko
        CmdBack.Top = yoko
        CmdNext.Top = yoko
        Me.Height = yoko + CmdCancel.Height + 42.7
    End Sub
    Private Sub DataRecover()
        'On Error Resume Next

        Dim i As Short

        For i = 1 To 4
            Text1(i).Text = work(i)
        Next
        ' Assigning Text raises TextChanged, which enables Cancel, so it is disabled only after
        ' the loop.
        CmdCancel.Enabled = False
    End Sub
    Private Sub CmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNext.Click
        'On Error Resume Next

        Dim i As Short
        Dim zz As Short

        ' Cleared before saving so the TextChanged events raised when DataSet refills the boxes
        ' skip the Enter handling.
        code = 0
        Call DataUpdt()
        ' The save has already happened; with no later entry the current Lin3 entry is just
        ' highlighted again.
        If Lid + 1 > admin.lcnt(3) Then GoTo Fin

        zz = 0
        ' Entries whose Visible is "2" are skipped; DataUpdt itself only ever writes "0" or "1".
        For i = Lid + 1 To admin.lcnt(3)
            If Lin3(i).Visible <> "2" Then
                zz = i
                Exit For
            End If
        Next i
        If zz = 0 Then GoTo Fin 'label3未検出

        ' Three cases: a target on a later page advances the page and resets the slot to 1; a slot
        ' number past wk(ix).cnt moves ix on and resets to 1; otherwise the slot grows by one.
        ' Example: cnt 3 and No 3 raise ix and set No to 1.
        If Lin3(zz).Page > NowPage Then
            NowPage = NowPage + 1
            No = 1
            ActL.No = No
            ActL.id = Lin3(zz).id
            Form1.Page_Move(True, True)
        ElseIf No + 1 > wk(ix).cnt Then
            ix = ix + 1
            No = 1
            指定枠表示(ix)
        Else
            No = No + 1
        End If
        Lid = zz
        'データセット
        Call DataSet(No)

Fin:
        ' Highlights the current entry's rectangle whether or not a move happened.
        With Lin3(Lid)
            Call ActiveCtl(.Left_X, .Top, .Width, .Height, Unt(0))
        End With
	End Sub

	Private Sub CmdBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdBack.Click
        'On Error Resume Next

        Dim i As Short
        Dim zz As Short

        code = 0
        Call DataUpdt()
        If Lid - 1 < 1 Then GoTo Fin

        zz = 0
        For i = Lid - 1 To 1 Step -1
            If Lin3(i).Visible <> "2" Then
                zz = i
                Exit For
            End If
        Next i
        If zz = 0 Then GoTo Fin 'label3未検出

        ' Mirrors CmdNext, but a move to an earlier page or group takes the slot number from the
        ' target entry's No instead of 1.
        If Lin3(zz).Page < NowPage Then
            NowPage = NowPage - 1
            No = Lin3(zz).No
            ActL.No = No
            ActL.id = zz
            Form1.Page_Move(True, True)
        ElseIf No - 1 < 1 Then
            ix = ix - 1
            No = Lin3(zz).No
            指定枠表示(ix)
        Else
            No = No - 1
        End If
        Lid = zz
        'データセット
        Call DataSet(No)

Fin:
        With Lin3(Lid)
            Call ActiveCtl(.Left_X, .Top, .Width, .Height, Unt(0))
        End With
        Text1(2).Focus()
    End Sub
	
	Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
        'On Error Resume Next

        Call DataRecover()
        code = 0

    End Sub
    Private Sub DataUpdt()
        'On Error Resume Next

        Dim n As Short
        Dim i As Short

        For n = 1 To 4
            ' Same Txt1 index expression DataSet read from, so each field returns to where it came
            ' from.
            i = tx(n, No, ix)
            If n = 3 Then
                Txt1(i).Text = Syozoku_Set(Text1(n).Text)
            Else
                Txt1(i).Text = Text1(n).Text
            End If
            ' Carriage returns are dropped so stored text keeps bare vbLf breaks, which the line
            ' count in DataSet splits on.
            Txt1(i).Text = Replace(Txt1(i).Text, vbCr, "")
            '先頭改行削除
            Txt1(i).Text = CTL_Cut(Txt1(i).Text)

        Next

        ' With NameBoxPrv 1 the entry becomes "1" only if field 2 is filled, else "0"; any other
        ' NameBoxPrv gives "0".
        Lin3(Lid).Visible = IIf(wk(ix).NameBoxPrv = 1#, IIf(Text1(2).Text = "", "0", "1"), "0")

        'ﾌｧｲﾙ上書
        tmpwk = wk(ix)
        tmpMSz = MSz(ix)

        ' Snapshots of wk(ix) and MSz(ix) are taken first, then coordinates and the preview are
        ' refreshed before TmpSave stores the state.
        Module9.座標更新(ix)
        Form1.Screen_Preview(0)
        Call TmpSave("名前・所属更新", True)
    End Sub
    Private Sub Text1_TextChanged(ByVal Sender As Object, ByVal eventArgs As System.EventArgs)
        'On Error Resume Next
        Dim Index As Short = CShort(Replace(CType(Sender, RichTextBox).Name, "_Text1_", ""))

        CmdCancel.Enabled = True

        ' Index was parsed from the control name, e.g. _Text1_3 gives 3.
        If code = 13 Then '改行
            ' Mono raises TextChanged again for the text set below, so the Enter is taken once.
            code = 0
            Text1(Index).Text = Replace(Text1(Index).Text, vbCrLf, vbLf)
            ' Removing the final vbLf drops a break typed at the end, and reSizeTxt then shrinks
            ' the layout back.
            If Strings.Right(Text1(Index).Text, 1) = vbLf Then
                Text1(Index).Text = Strings.Left(Text1(Index).Text, Len(Text1(Index).Text) - 1)
            End If
            Call reSizeTxt()

            ' Enter in the last box moves focus to CmdNext.
            If Index = 4 Then
                CmdNext.Focus()
            Else
                Text1(Index + 1).Focus()
            End If
        ElseIf code = 17 Then
            Text1(Index).Text = Replace(Text1(Index).Text, vbCrLf, vbLf)
        End If

    End Sub
    ''' <summary>
    ''' Checks for an enhanced metafile, then a bitmap, then text, filling img or Txt on the way;
    ''' the text case also shows a message box with the text.
    ''' </summary>
    Private Function Clipboad_kind(ByRef img As Image, ByRef Txt As String) As Short
        Dim blnReturn As Boolean = False

        '============================================================================
        'クリップボードの種類を返す。
        '  -1=不明,1=図,2=ビットマップ,3=テキスト
        '============================================================================
        '
        Dim cID As IDataObject = Clipboard.GetDataObject()
        If Not cID Is Nothing Then
            '図の判定
            img = CType(cID.GetData(DataFormats.EnhancedMetafile), Image)
            If Not img Is Nothing Then Return 1
            'ビットマップの判定
            img = CType(cID.GetData(DataFormats.Bitmap), Image)
            If Not img Is Nothing Then Return 2
            'テキストの判定
            Txt = cID.GetData(DataFormats.Text)
            If Not Txt Is Nothing Then
                MsgBox("Text OK " & Txt)
                Return 3
            End If
        End If
        Return -1 '不明
    End Function
    Private Sub Text1_KeyDown(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        'On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData holds the modifiers above bit 16, so this gives 1 for Shift, 2 for Control and 4
        ' for Alt, summed.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Cleared on every key so only the key just before a TextChanged counts.
        code = 0
        '     Textbox の KeyPressイベント 改行の検知
        If (KeyCode = 17) And (Shift = 4) Then 'Ctl + Enter
            code = KeyCode
        End If
        If (KeyCode = 13) And (Shift = 0) Then '
            code = KeyCode
        End If
    End Sub
    ''' <summary>
    ''' Shows one message box per character with its character code.
    ''' </summary>
    Private Sub ctl_view(ByRef sStr As String)
        'On Error Resume Next
        Dim i As Short

        For i = 1 To Len(sStr)
            MsgBox(Asc(Mid(sStr, i, 1)))
        Next
    End Sub

    Private Sub FormC_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        'On Error Resume Next

        FormClose処理(Me, False)

        Form1.座標.Text = ""

    End Sub

End Class
