' Lets the user pick a new row spacing for the score details from a combo box and apply it. Load
' preselects the entry that matches admin.Gyokan. The update button stores a changed choice,
' repositions the detail text boxes, refreshes the preview and saves a temporary copy before
' closing.
Option Strict Off
Option Explicit On

Friend Class Form13
    Inherits System.Windows.Forms.Form


    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++
    '**　　得点詳細の行間変更
    '**+++++++++++++++++++++++++++++++++++++++++++++++++++++

    Private Sub Form13_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim i As Short
        Dim bf As Single

        FormOpen処理(Me, F1_FILE_Btn)
        ' Items are compared as Single, so an entry such as "1.5" matches a stored 1.5; if nothing
        ' matches, no item is selected.
        For i = 0 To CmbGyokan.Items.Count - 1 Step 1
            If CSng(CmbGyokan.Items.Item(i)) = admin.Gyokan Then
                CmbGyokan.SelectedIndex = i
                Exit For
            End If
        Next i

    End Sub

    Private Sub Cmd更新_Click(sender As Object, e As EventArgs) Handles Cmd更新.Click
        On Error Resume Next
        Dim bf As Single
        Dim i, j As Short

        j = CmbGyokan.SelectedIndex
        If j = -1 Then GoTo LOOPEXIT
        ' With no selection or an unchanged value, the repositioning, preview and save are skipped
        ' and the form just closes.
        If CSng(CmbGyokan.Items.Item(j)) = admin.Gyokan Then GoTo LOOPEXIT
        '-- 行間を変更する
        admin.Gyokan = CSng(CmbGyokan.Items.Item(j))

        For i = 1 To admin.Tcnt(9) Step 1
            If Txt9(i).Visible = "0" Then
                詳細座標(Txt9(i), 0)
            End If
        Next i

        'プレビュー再表示
        Form1.Screen_Preview(0)
        '-- 一時保存
        TmpSave(Me.Text & "変更", True)
LOOPEXIT:
        Me.Close()
    End Sub

    Private Sub Form13_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        On Error Resume Next
        Call FormClose処理(Me, False)
    End Sub

End Class
