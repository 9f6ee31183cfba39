' Shows a width value for entry ix in units of 56.7, lets the user change it, and applies it. Load
' reads MSz(ix).Δh when wk(ix).Tnmtype is "1" and MSz(ix).Δw otherwise, shows it with one decimal,
' and keeps that text in sStr so invalid input can be restored. OK checks the entry and asks
' wakuMsg3 for the range ob to E, writes the scaled value into each entry in that range, redraws
' the preview and saves. The 自動に戻す handler recomputes the size through 枠内基本サイズ設定 and refreshes the
' text and sStr.
Option Strict Off
Option Explicit On
Friend Class FormE
    Inherits System.Windows.Forms.Form

    Dim sStr As String
    Dim wZahyo As Single

    Private Sub CmdAuto_Click()

    End Sub

    Private Sub FormE_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim ΔW As Single    ' 変更された場合の入力単位数

        FormOpen処理(Me, F1_FILE_Btn)
        wZahyo = IIf(wk(ix).Tnmtype = "1", MSz(ix).Δh, MSz(ix).Δw)  '  変更前幅
        ΔW = wZahyo / 56.7!
        Text1.Text = Format(ΔW, "##0.0")
        sStr = Text1.Text
    End Sub

    Private Sub FormE_FormClosed(ByVal eventSender As Object, ByVal eventArgs As FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next

        FormClose処理(Me, False)
    End Sub

    Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click

        On Error Resume Next
        Dim i As Short
        Dim ΔW As Single    ' 単位数
        Dim sta As Short, E As Short, ob As Short

        If IsNumeric(Text1.Text) = False Then
            MsgBox("数字を入力して下さい")
            Text1.Text = sStr
            Text1.Focus()
            Return
        End If
        ' And binds tighter than Or, so the limit is Height when Tnmtype is "1" and Width
        ' otherwise. For example, an entry of 10 is compared as 567.
        If wk(ix).Tnmtype = "1" And Text1.Text * 56.7! > wk(ix).Height Or wk(ix).Tnmtype <> "1" And Text1.Text * 56.7! > wk(ix).Width Then
            MsgBox("値が大きすぎるようです")
            Text1.Text = sStr
            Text1.Focus()
            Return
        End If
        wakuMsg3(sta, ob, E, "やぐら幅を変更する")
        ' A status of 2 leaves the form open with nothing changed.
        If sta = 2 Then Exit Sub
        ' This compares formatted strings, so "20" against the loaded "20.0" still counts as a
        ' change.
        If sStr <> Text1.Text Then

            tmpwk = wk(ix)   '１枠をtmp配列に代入
            tmpMSz = MSz(ix)

            ΔW = Text1.Text * 56.7!
            For i = ob To E
                If wk(i).Tnmtype = "1" Then
                    MSz(i).Δh = ΔW
                Else
                    MSz(i).Δw = ΔW
                End If
                ' The flag is set only when the new raw value differs from the width of ix read at
                ' load.
                If wZahyo <> ΔW Then MSz(i).yagura = 1
                座標更新(i)
            Next
            Form1.Screen_Preview(0)
            TmpSave("やぐら幅変更", True)  '変更前を保存
        End If
        GActive()
        Me.Close()
    End Sub

    Public Sub 自動に戻す_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 自動に戻す.Click

        On Error Resume Next
        Dim ΔW As Single    ' 単位数

        MSz(ix).yagura = "0"
        枠内基本サイズ設定(ix)
        ΔW = IIf(wk(ix).Tnmtype = "1", MSz(ix).Δh, MSz(ix).Δw) / 56.7!
        Text1.Text = Format(ΔW, "##0.0")
        sStr = Text1.Text


    End Sub

End Class
