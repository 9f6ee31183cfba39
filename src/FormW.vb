' Lets the user adjust six spacing offsets of one block, wk(ix), and applies the changes to a
' range of blocks. On load, the stored values are divided by 56.7 and shown in six text boxes, and
' the shown text is kept in wtxt. OK checks the boxes and gets a range wf..we from wakuMsg. It
' then writes back, multiplied by 56.7, only the fields whose text differs from wtxt, and calls
' the matching layout routines. Cancel restores the loaded text.
Option Strict Off
Option Explicit On
Friend Class FormW
	Inherits System.Windows.Forms.Form
	'挿入ブロックの枠の位置を調整する
	Dim wtxt(5) As String
    Dim i As Short
	Public Text1() As TextBox
    ''' <summary>
    ''' Restores the loaded text but leaves the form open.
    ''' </summary>
    Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
        On Error Resume Next
        For i = 0 To 5
            Text1(i).Text = wtxt(i)
        Next i

    End Sub
    Private Sub FormW_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        コントロール配列セット()
        FormOpen処理(Me, F1_FILE_Btn)
        Me.Text = "第" & ix & "枠の位置（隙間）調整"

        ' The pair spacing box is editable only when Tnmtype is 3 and Paircnt exceeds 1.
        Text1(1).Enabled = IIf(wk(ix).Tnmtype = 3 And wk(ix).Paircnt > 1, True, False)
        Label1_1.Enabled = Text1(1).Enabled
        Label2_1.Enabled = Text1(1).Enabled

        Text1(1).Text = wk(ix).Pairsp / 56.7F
        Text1(0).Text = Format(wk(ix).ΔName / 56.7F, "##0.0") : Text1(2).Text = Format(wk(ix).ΔTango / 56.7F, "##0.0")
        Text1(3).Text = Format(wk(ix).ΔShiai / 56.7F, "##0.0") : Text1(4).Text = Format(wk(ix).ΔTokuten / 56.7F, "##0.0")
        Text1(5).Text = Format(wk(ix).ΔSyozoku / 56.7F, "##0.0")
        ' Snapshot taken after formatting, so an untouched box compares equal on OK.
        For i = 0 To 5
            wtxt(i) = Text1(i).Text
        Next i
    End Sub
    Private Sub コントロール配列セット()
        On Error Resume Next
        ReDim Text1(5)
        Text1(0) = _Text1_0
        Text1(1) = _Text1_1
        Text1(2) = _Text1_2
        Text1(3) = _Text1_3
        Text1(4) = _Text1_4
        Text1(5) = _Text1_5
    End Sub

    Private Sub FormW_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        'フォーム関連処理
        FormClose処理(Me, False)
    End Sub
    Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        On Error Resume Next
        ' Every box must be numeric and not negative; zero is accepted.
        For i = 0 To 5
            If Not IsNumeric(Text1(i).Text) Then
                MsgBox("数字を入力してください")
                Text1(i).Focus()
                Exit Sub
            End If
            If CSng(Text1(i).Text) < 0 Then
                MsgBox("0より大きい数を入力してください")
                Text1(i).Focus()
                Exit Sub
            End If
        Next i

        Dim flag As Boolean
        Dim stt, wd, wf, we As Short
        ' wakuMsg fills stt, wf and we; stt 2 aborts, otherwise blocks wf to we are updated.
        Call wakuMsg(stt, wf, we, "", False)
        If stt = 2 Then Exit Sub

        'ブロック指定がある場合は単語１と試合順序迄がｸﾘｱ対象
        'フラグｾｯﾄ非表示ブロックなら座標変更も実行

        For wd = wf To we
            flag = False
            ' Example: ΔName 113.4 shows as "2.0"; typing "3.0" stores 170.1.
            If wtxt(0) <> Text1(0).Text Then
                wk(wd).ΔName = CSng(Text1(0).Text) * 56.7F
                flag = True
            End If
            If wtxt(1) <> Text1(1).Text Then
                wk(wd).Pairsp = CSng(Text1(1).Text) * 56.7F
                flag = True
            End If
            If wtxt(5) <> Text1(5).Text Then
                wk(wd).ΔSyozoku = Text1(5).Text * 56.7F
                flag = True
            End If
            ' tmpwk and tmpMSz are set from block wd before any coordinate update.
            tmpwk = wk(wd)
            tmpMSz = MSz(wd)
            If flag = True Then
                座標更新(wd)
            End If

            ' Word, match and score changes each clear manual input records for that counter
            ' before the new offset is stored and realigned.
            If wtxt(2) <> Text1(2).Text Then        '単語
                Call 手動入力クリア(admin.Tcnt(7), wd, Txt7)   '入力記録をクリア（挿入ブロック指定の時）
                wk(wd).ΔTango = Text1(2).Text * 56.7F
                Call 単語座標整列(wd)
            End If

            If wtxt(3) <> Text1(3).Text Then        '試合
                Call 手動入力クリア(admin.Tcnt(3), wd, Txt3)   '入力記録をクリア（挿入ブロック指定の時）
                Call 手動入力クリア(admin.Tcnt(9), wd, Txt9)   '入力記録をクリア（挿入ブロック指定の時）

                wk(wd).ΔShiai = Text1(3).Text * 56.7F
                Call 試合順序整列(wd)
                '試合座標がずれたブロックについて詳細の座標を調整
                Call 詳細座標更新(wd)
            End If

            If wtxt(4) <> Text1(4).Text Then      '得点
                Call 手動入力クリア(admin.Tcnt(5), wd, Txt5)   '入力記録をクリア（挿入ブロック指定の時）
                wk(wd).ΔTokuten = Text1(4).Text * 56.7F

                Call 得点座標更新(wd)
            End If
        Next wd
        ' After all blocks: refresh preview, save temporarily, close and return to Form1.
        Form1.Screen_Preview(0)
        TmpSave("位置調整", True)
        Me.Close()
        Form1.Show()
    End Sub
    Private Sub _Line6_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Line6_1.Click

    End Sub
    Private Sub FormW_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        On Error Resume Next
        FormClose処理(Me, False)
    End Sub
End Class
