' Edits the list of marks held in Rst: entries 1 to Sv.markcnt are loaded into List1 when the form
' opens, and Rst is rebuilt from the list when the form closes, so additions and deletions reach
' Rst only at close. Double-clicking a mark writes it into the current cell of Form8.GridView1
' when that column accepts marks. 画面切替 switches between an entry layout and a list layout.
Option Strict Off
Option Explicit On
Partial Class FormQ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' False means the list layout; each 画面切替 click flips it before choosing a layout, so the first
    ''' click shows the entry layout.
    ''' </summary>
    Dim markreg As Boolean = False

    Private Sub FormQ_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim i As Object
        On Error Resume Next
        ' Places the form 27 pixels below Form8's top, with its centre on Form8's right edge.
        Me.Top = Form8.Top + 27
        Me.Left = Form8.Left + Form8.Width - Me.Width / 2

        ' Rst is read from index 1, so index 0 is not used, and entries with an empty mark are
        ' skipped.
        For i = 1 To Sv.markcnt
            If Rst(i).mark <> "" Then
                List1.Items.Add(Rst(i).mark)
            End If
        Next

    End Sub

    Private Sub CmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAdd.Click
        On Error Resume Next

        ' Empty input is ignored, and duplicates are not checked.
        If Text1.Text <> "" Then
            List1.Items.Add(Text1.Text)
            Text1.Text = ""
        End If

    End Sub

    Private Sub FormQ_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Dim i As Short

        On Error Resume Next
        ' Rst is dropped and regrown one slot per item. An empty list leaves Rst as Nothing and
        ' Sv.markcnt at 0, and list order becomes Rst order from index 1.
        Rst = Nothing
        Sv.markcnt = 0
        For i = 0 To List1.Items.Count - 1
            Sv.markcnt = Sv.markcnt + 1
            ReDim Preserve Rst(Sv.markcnt)
            Rst(Sv.markcnt).mark = List1.Items(i).ToString
        Next

    End Sub

    Private Sub List1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.DoubleClick

        Dim j As Short
        Dim r As Short
        Dim gg As Short
        Dim c As Short

        On Error Resume Next

        r = Form8.GridView1.CurrentCell.RowIndex
        c = Form8.GridView1.CurrentCell.ColumnIndex
        ' Columns come in groups of seven: gg is the position within a group and j the 1-based
        ' group number, e.g. column 11 gives gg 4 and j 2.
        gg = c Mod 7
        j = Math.Floor(c / 7) + 1

        ' With MinP 2, only column 4 of the first group and position 1 of later groups (columns 8,
        ' 15, ...) accept a mark; otherwise position 4 of any group does. updtF is set only when a
        ' cell is written.
        If (Form8.MinP = 2 And j = 1 And gg = 4) Or (Form8.MinP = 2 And Not j = 1 And gg = 1) Or (Not Form8.MinP = 2 And gg = 4) Then
            Form8.GridView1.Rows(r).Cells(c).Value = List1.Items(List1.SelectedIndex)
            Form8.updtF = True
        End If

    End Sub

    Private Sub List1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles List1.MouseDown
        ' MouseButtons values are bit flags, with Right being &H200000, so dividing by &H100000
        ' gives 2 for the right button and 1 for the left.
        Dim Button As Short = eventArgs.Button \ &H100000
        On Error Resume Next
        Dim Pos As Point = System.Windows.Forms.Cursor.Position

        If Button = 2 Then
            ' The context menu opens only while an item is selected, so 削除 acts on that selection.
            If List1.SelectedIndex >= 0 And List1.SelectedIndex <= List1.Items.Count - 1 Then
                削除.Enabled = True
                右ボタン.Show(Pos)
            End If
        End If

    End Sub

    Private Sub 削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除.Click

        On Error Resume Next

        ' Answering No leaves the list unchanged.
        If MsgBox("選択されたマークを削除しますが" & vbLf & "よろしいですか？", MsgBoxStyle.YesNo) = vbNo Then
            Exit Sub
        End If
        List1.Items.RemoveAt(List1.SelectedIndex)

    End Sub
    Private Sub マーク登録()
        ' 登録
        On Error Resume Next
        Label1.Visible = True
        Text1.Visible = True
        CmdAdd.Visible = True
        Label2.Visible = False
        Label3.Visible = False
        ' Controls are stacked from top 32 with 2-pixel gaps; List1's visibility is not changed
        ' here.
        Label1.Top = 32
        Text1.Top = Label1.Top + Label1.Height + 2
        CmdAdd.Top = Text1.Top + Text1.Height + 2
        List1.Top = CmdAdd.Top + CmdAdd.Height + 2
    End Sub
    Private Sub マーク一覧()
        ' 一覧
        On Error Resume Next
        Label1.Visible = False
        Text1.Visible = False
        CmdAdd.Visible = False
        List1.Visible = True
        Label2.Visible = True
        Label3.Visible = True

        ' The list moves up to 32, and both labels stack below it with 2-pixel gaps.
        List1.Top = 32
        Label2.Top = List1.Top + List1.Height + 2
        Label3.Top = Label2.Top + Label2.Height + 2

    End Sub

    Private Sub 画面切替_Click(sender As Object, e As EventArgs) Handles 画面切替.Click

        On Error Resume Next

        markreg = Not (markreg)
        If markreg Then
            マーク登録()
        Else
            マーク一覧()
        End If

    End Sub

    Private Sub 削除_Click_1(sender As Object, e As EventArgs) Handles 削除.Click

    End Sub
End Class
