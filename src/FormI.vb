' A dialog that edits the text and the vertical or horizontal orientation of the active text item
' ActT. On load it copies ActT into the text box and radio buttons and remembers the starting
' orientation. OK writes them back to Txt3 or Txt2, depending on ActT.kind, then refreshes the
' preview, saves a temporary copy and returns to Form1.
Option Strict Off
Option Explicit On
Friend Class FormI
	Dim Opt() As System.Windows.Forms.RadioButton
	Dim tVH As String
	
	Private Sub FormI_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Opt is indexed from 1, so element 0 stays unused.
        ReDim Opt(2)
        Opt(1) = _Opt_1
        Opt(2) = _Opt_2
        FormOpen処理(Me, "")
        RTextBox1.Text = ActT.Text
		' Six full-width spaces are the placeholder that OK stores for an empty TV text, so the
		' box shows it as empty here.
		If RTextBox1.Text = "　　　　　　" Then RTextBox1.Text = ""
        tVH = ActT.VH
        If ActT.VH = "V" Then
            Opt(1).Checked = True
        Else
            Opt(2).Checked = True
        End If
    End Sub
	
	
	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        On Error Resume Next
		tmpwk = wk(ix)
		tmpMSz = MSz(ix)
		Select Case ActT.kind
			Case "TO"
                Txt3(ActT.id).Text = RTextBox1.Text
                Txt3(ActT.id).VH = IIf(Opt(1).Checked, "V", "H")
                テキストサイズ取得(Txt3(ActT.id))
                テキスト位置変更(Txt3(ActT.id), ix)
            Case "TV"
                Txt2(ActT.id).Text = RTextBox1.Text
                Txt2(ActT.id).VH = IIf(Opt(1).Checked, "V", "H")
                If Txt2(ActT.id).Text = "" Then Txt2(ActT.id).Text = "　　　　　　"
                Dim ct As Short
                ' If the orientation changed, each Txt2 entry whose Wx equals ix takes the new VH.
                If tVH <> Txt2(act.id).VH Then   '★４．０追
                    For ct = 1 To admin.Tcnt(2)   'このタイトル.ﾀαの数
                        If ix = Txt2(ct).Wx Then
                            Txt2(ct).VH = Txt2(act.id).VH
                        End If
                    Next ct
                End If
                FontUpdt(Txt2, admin.Tcnt(2), Txt2(act.id).Fontp, "9", "W", "", ix) '★４．０－２０１０　位置変えた
        End Select
        UnActive()
        Form1.Screen_Preview(0)
        TmpSave("テキスト変更", True)
        Me.Close()
        Form1.Show()
    End Sub
	
	Private Sub FormI_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        FormClose処理(Me, False)  'メニューの使用/未使用
    End Sub
End Class
