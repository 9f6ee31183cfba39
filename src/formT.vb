' Edits the line style (width, solid or dotted, colour) of the active line or of every line in the
' current group, and for the "L5" and "BL" kinds also the line's start and end coordinates. Load
' copies the current style into tmp1, the control handlers change only tmp1 and redraw the sample,
' and OK stores tmp1 through LineRegist and points each affected line's LineP at the returned
' index. Coordinates are shown divided by 56.7 and multiplied back by 56.7 when saved.
Option Strict Off
Option Explicit On
Friend Class FormT
    Inherits System.Windows.Forms.Form
    Dim tmp1 As lsdt
    Dim tmp2 As lsdt
    Dim skip As Boolean
    Dim kind As String
    Dim TextX() As System.Windows.Forms.TextBox
    Dim TextY() As System.Windows.Forms.TextBox

    Private Sub FormT_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        コントロールの配列セット()
        Call FormOpen処理(Me, F1_FILE_Btn)
        ' Mid from position 2 drops the first character of NowStatus, so "xL5" gives "L5"; kind
        ' later chooses both the line array and the layout.
        kind = Mid(NowStatus, 2)
        ' With no group the style is read from the active line; otherwise it comes from the first
        ' group member, looked up in Lin5 for "L5" or "BL" and in Lin1 otherwise.
        If gpcnt = 0 Then
            tmp1 = BLine(ActL.LineP)
        Else
            Select Case grup(1).kind
                Case "L5", "BL" : tmp1 = BLine(Lin5(grup(1).id).LineP)
                Case Else : tmp1 = BLine(Lin1(grup(1).id).LineP)
            End Select
        End If
        '線幅のコンボボックスにデータを設定
        Dim i As Short
        Me.LWidth.Items.Clear()
        For i = 1 To 5
            Me.LWidth.Items.Add(CStr(i))
        Next i
        '現在選択されている線の情報を画面に表示
        LWidth.Text = CStr(tmp1.BorderWidth)
        '線種
        CmbLineKind.SelectedIndex = IIf(tmp1.LineKind = 0, 0, 1)
        線見本表示()
        Select Case kind
            Case "L5", "BL"
                ' The right end is Left_X plus Width, so Left_X 567 and Width 1134 show as 10.0
                ' and 30.0.
                TextX(1).Text = Format(Lin5(act.id).Left_X / 56.7!, "##0.0")
                TextX(2).Text = Format((Lin5(act.id).Left_X + Lin5(act.id).Width) / 56.7!, "##0.0")
                TextY(1).Text = Format(Lin5(act.id).Top / 56.7!, "##0.0")
                TextY(2).Text = Format((Lin5(act.id).Top + Lin5(act.id).Height) / 56.7!, "##0.0")
                Frame2.Visible = True
                ' Only "L5" and "BL" show Frame2 on a 290-high form; "G5" fills the boxes but
                ' hides them like every other kind.
                Me.Height = 290
                CmdOK.Top = Frame2.Top + Frame2.Height + 2
            Case "G5"
                TextX(1).Text = Format(Lin5(grup(1).id).Left_X / 56.7!, "##0.0")
                TextX(2).Text = Format((Lin5(grup(1).id).Left_X + Lin5(grup(1).id).Width) / 56.7!, "##0.0")
                TextY(1).Text = Format(Lin5(grup(1).id).Top / 56.7!, "##0.0")
                TextY(2).Text = Format((Lin5(grup(1).id).Top + Lin5(grup(1).id).Height) / 56.7!, "##0.0")
                Frame2.Visible = False
                Me.Height = 184
                CmdOK.Top = Frame1.Top + Frame1.Height + 2
            Case Else
                Frame2.Visible = False
                Me.Height = 184
                CmdOK.Top = Frame1.Top + Frame1.Height + 1
        End Select
    End Sub
    Private Sub コントロールの配列セット()
        On Error Resume Next
        ' ReDim(2) gives indexes 0 to 2; index 0 stays empty so the arrays match the control
        ' suffixes 1 and 2.
        ReDim TextX(2)
        ReDim TextY(2)
        Me.TextX(1) = _TextX_1
        Me.TextX(2) = _TextX_2
        Me.TextY(1) = _TextY_1
        Me.TextY(2) = _TextY_2
    End Sub
    Private Sub CmbLineKind_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbLineKind.SelectedIndexChanged
        On Error Resume Next
        If Me.CmbLineKind.SelectedIndex = -1 Then Exit Sub
        ' The item "実線" maps to 0 and any other item to 1, and the sample is redrawn only when
        ' that value differs from tmp1.
        If tmp1.LineKind <> IIf(Me.CmbLineKind.SelectedItem = "実線", 0, 1) Then
            tmp1.LineKind = IIf(Me.CmbLineKind.SelectedItem = "実線", 0, 1)
            線見本表示()
        End If
    End Sub
    Private Sub CmdColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdColor.Click
        ' Any error jumps to L0, leaving tmp1 and the sample unchanged.
        On Error GoTo L0
        Form1.CommonDialog1Color.Color = System.Drawing.ColorTranslator.FromOle(tmp1.ForeColor)
        Form1.CommonDialog1Color.ShowDialog()
        tmp1.ForeColor = System.Drawing.ColorTranslator.ToOle(Form1.CommonDialog1Color.Color)
        線見本表示()
L0:
    End Sub
    Private Sub LWidth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LWidth.SelectedIndexChanged
        On Error Resume Next
        ' Non-numeric selections are ignored, and the width is written only when it differs.
        If Not IsNumeric(Me.LWidth.SelectedItem) Then Exit Sub
        If tmp1.BorderWidth <> CShort(Me.LWidth.SelectedItem) Then tmp1.BorderWidth = CShort(Me.LWidth.SelectedItem)
    End Sub

    Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        On Error Resume Next
        Select Case kind
            ' "G5" stores its style in Lin5 but, unlike "L5" and "BL", gets no coordinate update
            ' below.
            Case "L5", "G5", "BL" : Call LineChange(Lin5, act)
            Case Else : Call LineChange(Lin1, act)
        End Select
        Select Case kind
            Case "L5", "BL"
                ' Width and Height are absolute differences while the start comes from the first
                ' box, so X1 20 and X2 10 give Left_X 1134 and Width 567.
                Lin5(act.id).Left_X = CDbl(TextX(1).Text) * 56.7!
                Lin5(act.id).Width = Math.Abs(CSng(TextX(2).Text) - CSng(TextX(1).Text)) * 56.7!
                Lin5(act.id).Top = CDbl(TextY(1).Text) * 56.7!
                Lin5(act.id).Height = Math.Abs(CSng(TextY(2).Text) - CSng(TextY(1).Text)) * 56.7!
        End Select
        ' After the change the selection is cleared, the preview redrawn and the state saved under
        ' the label "線種プロパティ変更".
        Call UnActive()
        Call Form1.Screen_Preview(0)
        Call TmpSave("線種プロパティ変更", True)
        Form1.Show()
        Me.Close()
    End Sub
    Private Sub LineChange(ByRef Lin() As lndt, ByRef act As dtF)
        Dim i As Short, id As Short, cc As Short
        ' One registered style index is shared by the active line or by every group member, found
        ' through grup(i).id.
        cc = LineRegist(tmp1)
        If gpcnt = 0 Then
            Lin(act.id).LineP = cc
        Else
            For i = 1 To gpcnt
                id = grup(i).id
                Lin(id).LineP = cc
            Next i
        End If
    End Sub

    Private Sub 線見本表示()
        Dim Bmp1 As Bitmap
        Dim cv1 As Graphics
        Dim pn1 As Pen
        ' A fresh bitmap is built on every call and the previous image disposed, so repeated
        ' redraws do not keep old bitmaps.
        Bmp1 = New Bitmap(LPic1.Width, LPic1.Height)
        cv1 = Graphics.FromImage(Bmp1)
        pn1 = New Pen(System.Drawing.ColorTranslator.FromWin32(tmp1.ForeColor), CSng(tmp1.BorderWidth))
        If tmp1.LineKind = 0 Then pn1.DashStyle = Drawing2D.DashStyle.Solid Else pn1.DashStyle = Drawing2D.DashStyle.Dot
        cv1.DrawLine(pn1, 20, 17, 60, 17)
        If LPic1.Image IsNot Nothing Then LPic1.Image.Dispose()
        LPic1.Image = Bmp1
        pn1.Dispose()
        cv1.Dispose()
    End Sub

    Private Sub FormT_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call FormClose処理(Me, False)
    End Sub
    ''' <summary>
    ''' Both close events call FormClose処理 with False.
    ''' </summary>
    Private Sub FormT_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        On Error Resume Next
        Call FormClose処理(Me, False)
    End Sub
End Class
