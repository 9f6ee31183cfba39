' A dialog that edits one frame entry, wk(ix), by changing its type, its best-of count and its
' text direction. On load it closes at once when there is nothing to edit. Otherwise it groups the
' designer controls into arrays, wires their handlers and sets the buttons from twk. The option
' handlers write each choice into twk. OK copies those choices into wk(ix), redraws the frame,
' refreshes Form1's preview, saves and closes.
Option Strict Off
Option Explicit On


Partial Friend Class FormA
	Inherits System.Windows.Forms.Form
	Public OptVH() As System.Windows.Forms.RadioButton
	Public OptBest() As System.Windows.Forms.RadioButton
	Public OpType() As System.Windows.Forms.RadioButton
	Public Picture2() As System.Windows.Forms.PictureBox

	''' <summary>
	''' Holds wk(ix) as read at load. OptBest_CheckedChanged and Optype_CheckedChanged store cnt and
	''' Tnmtype here, and CmdOK_Click moves them into wk(ix).
	''' </summary>
	Private twk As wkdt
	''' <summary>
	''' sp and ep are filled by wakucnt. Only sp is read later, as the index passed to Allcnt and
	''' 決勝数.
	''' </summary>
	Private sp As Short
	Private ep As Short
	Private Sub FormA_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' Or evaluates both sides, so wk(0).kind is read even when ix is 0.
        If ix = 0 Or wk(ix).kind = 0 Then
            Close()
            Exit Sub
        End If

        'コントロールの配列セット

        コントロールの配列セット()
		配列のイベントセット()

        Dim j As Short
        Dim cnt As Short
        Dim pos As Short
        Dim i As Short

        FormOpen処理(Me, F1_FILE_Btn)

        twk = wk(ix)
		Call wakucnt(ix, sp, ep, 0)
		If twk.kind = 1 Then
			Frame1.Visible = True
			Frame2.Visible = True
			Text = "第" & ix & "　決勝枠の設定(" & twk.ZNO & ")"
		Else
			Frame1.Visible = True
			Frame2.Visible = False
			Text = "第" & ix & "　決定枠の設定(" & twk.ZNO & ")"
		End If

		' The handlers are already attached at this point, so checking the buttons here runs them.
		' That also sets Frame3's visibility. OpType is indexed directly by Tnmtype.
		OpType(twk.Tnmtype).Checked = True
		OpType(3).Enabled = IIf(twk.kind = 1 And twk.cnt >= 4, True, False)

		If twk.kind = 1 Then
			cnt = Allcnt(sp, wk(sp).kind)
			pos = 決勝数(sp)
			' j doubles each pass (2, 4, …, 64) to match OptBest(0) to OptBest(5). For example,
			' with cnt=20 and pos=4, only Best4, Best8 and Best16 are enabled.
			j = 2
			For i = 0 To 5
				If j <= cnt And j >= pos Then
					OptBest(i).Enabled = True
				Else
					OptBest(i).Enabled = False
				End If
				If twk.cnt = j Then
                    OptBest(i).Checked = True
                End If
                j = j * 2
            Next i
        End If

    End Sub
    Private Sub コントロールの配列セット()
        On Error Resume Next

        ' Index 0 of OptVH and OpType stays unset, so button numbers match the "1"–"4" values of
        ' Tnmtype.
        ReDim OptVH(2), OptBest(5), OpType(4), Picture2(3)

        OptVH(1) = _OptVH_1
        OptVH(2) = _OptVH_2

        OptBest(0) = _OptBest_2
        OptBest(1) = _OptBest_4
        OptBest(2) = _OptBest_8
        OptBest(3) = _OptBest_16
        OptBest(4) = _OptBest_32
        OptBest(5) = _OptBest_64

        Picture2(0) = _Picture2_0
        Picture2(1) = _Picture2_1
        Picture2(2) = _Picture2_2
        Picture2(3) = _Picture2_3

        OpType(1) = _Optype_1
        OpType(2) = _Optype_2
        OpType(3) = _Optype_3
        OpType(4) = _Optype_4
    End Sub
    Private Sub 配列のイベントセット()
        Dim i As Short
        For i = 1 To 4
            AddHandler OpType(i).CheckedChanged, AddressOf Optype_CheckedChanged
        Next i
        For i = 0 To 5
            AddHandler OptBest(i).CheckedChanged, AddressOf OptBest_CheckedChanged
        Next i
    End Sub
    Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        On Error Resume Next

		'2016-0528-1124-51
		Me.Cursor = Cursors.WaitCursor

		' tmpwk and tmpMSz keep the entry as it was before the edit. tmpwk is passed to 決勝戦描画.
		tmpwk = wk(ix)
		tmpMSz = MSz(ix)

		With wk(ix)
			.Tnmtype = twk.Tnmtype
			.Paircnt = 1
			' Type 3 uses two blocks, and lcnt below equals Fight instead of Fight+1.
			.Blockcnt = IIf(twk.Tnmtype = "3", 2, 1)
			Select Case wk(ix).kind
				Case 0
					'UP
				Case 1
					.cnt = twk.cnt
					.Fight = MaxFtGet(wk(ix).cnt, wk(ix).Paircnt, 1)
                    .MaxFt = wk(ix).Fight
                    .lcnt = IIf(wk(ix).Tnmtype = "3", .Fight, wk(ix).Fight + 1)
                    .Width = 決勝幅取得(wk(ix).cnt, ix)
                    .Height = 決勝高さ取得(wk(ix).cnt, ix)
                    '決勝の縦書き
                    .MojVH = IIf(twk.Tnmtype = "1" And OptVH(1).Checked = True, "1", "2")
                    決勝戦描画(ix, tmpwk)
                ' Any kind other than 0 and 1 only sets MojVH and redraws with 決定戦描画. Kind 0 keeps
                ' just the common fields set above.
                Case Else
                    '決定枠の縦書き
                    .MojVH = IIf(twk.Tnmtype = "1" And OptVH(1).Checked = True, "1", "2")
					決定戦描画(ix, wk(ix).kind)
			End Select
		End With

		Call GUnActive()

        Call Form1.Screen_Preview(0)

        Me.Cursor = Cursors.Default

        TmpSave("枠タイプ変更", True)

        Call Me.Close()

		' Form1 is shown only after this dialog has closed, which also runs FormClosed.
		Form1.Show()

    End Sub

    ''' <summary>
    ''' Both FormClosed and Closed call FormClose処理, so a single close runs it twice.
    ''' </summary>
    Private Sub FormA_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next

        Form1.CommandButton_Enabled_Set()
        FormClose処理(Me, False)

    End Sub

    Private Sub OptBest_CheckedChanged(ByVal Sender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next

        Dim i As Short
        If Sender.Checked Then
            ' The number is taken from the caption, so "ベスト16" becomes 16. Captions must keep that
            ' form.
            i = Replace(CType(Sender, System.Windows.Forms.RadioButton).Text, "ベスト", "")
            twk.cnt = i
            OpType(3).Enabled = IIf(twk.kind = 1 And i >= 4, True, False)
        End If
    End Sub
    Private Sub Optype_CheckedChanged(ByVal Sender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next

        Dim i As Short
        ' The button index comes from the control name, so "_Optype_3" gives 3.
        i = Replace(CType(Sender, System.Windows.Forms.RadioButton).Name, "_Optype_", "")
        twk.Tnmtype = i

        ' The text direction choice is shown only for type 1, and it is preset from wk(ix).MojVH.
        If twk.Tnmtype = "1" Then
            Frame3.Visible = True
            OptVH(1).Visible = True
            OptVH(2).Visible = True
            If wk(ix).MojVH = "1" Then
                OptVH(1).Checked = True
            Else
                OptVH(2).Checked = True
            End If
            Label1.Visible = True
        Else
            Frame3.Visible = False
            OptVH(1).Visible = False
            OptVH(2).Visible = False
            Label1.Visible = False
        End If

    End Sub

    Private Sub FormA_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        On Error Resume Next

        FormClose処理(Me, False)

    End Sub

End Class
