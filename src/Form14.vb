' Lets the user set how advancing team names are shown: on load it copies wk(ix).Kekka and the
' admin settings into the controls, and 更新 writes Form1's Kekka to a range of wk entries, stores
' the admin options, rebuilds the names, refreshes Form1's preview and saves.
Option Explicit On
Friend Class Form14
    Private Sub Form14_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' wStr pads Kekka to five digits, so 1000 becomes "01000"; its second digit 1 checks the
        ' box, as does a Kekka of -1.
        Dim wStr As String
        Call FormOpen処理(Me, F1_FILE_Btn)

        Me.Text = "勝ち上りチーム設定"

        '勝ち上りの有無を読み込む
        wStr = Format(wk(ix).Kekka, "00000")
        勝ち上りチーム名表示.Checked = CBool(IIf(wk(ix).Kekka = -1 Or Mid(wStr, 2, 1) = "1", True, False))

        チーム名にカッコをつける.Checked = admin.KTKakko

        ' Values other than 0, 1 and 9 leave every option unchecked.
        Select Case admin.KTView
            Case 0
                全回戦表示.Checked = True
            Case 1
                シードのみ表示.Checked = True
            Case 9
                最終回戦のみ表示.Checked = True
        End Select

    End Sub

    Private Sub Form14_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Call FormClose処理(Me, False)
    End Sub

    Private Sub 更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 更新.Click
        On Error Resume Next
        Dim i As Short
        Dim xx As Short
        Dim yy As Short
        Dim kekka As Short

        ' An xx of 2 after this call ends the handler before anything changes.
        Call wakuMsg(xx, yy, i, "", False)
        If xx = 2 Then
            Exit Sub
        End If

        Form1.勝ち上りチーム表示.Checked = 勝ち上りチーム名表示.Checked

        kekka = Form1.Kekka_get()
        ' Covers yy through i inclusive.
        For kk As Short = yy To i
            wk(kk).Kekka = kekka
        Next kk

        admin.KTKakko = チーム名にカッコをつける.Checked
        If シードのみ表示.Checked = True Then
            admin.KTView = 1
        ElseIf 全回戦表示.Checked = True Then
            admin.KTView = 0
        ElseIf 最終回戦のみ表示.Checked = True Then
            admin.KTView = 9
        End If

        For kk As Short = yy To i
            Call 勝ち上りチーム名作成(kk, 0)
        Next kk

        Call Form1.Screen_Preview(0) '現状を更新

        Call TmpSave("勝ち上りチーム設定", True)
        Me.Close()

    End Sub

    Private Sub Form14_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        On Error Resume Next
        Call FormClose処理(Me, False)
    End Sub

End Class
