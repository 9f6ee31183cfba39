' Implements a dialog for paper size, orientation and the four margins. On load it copies the
' global Paper into wPaper, selects the matching size in the list and fills the orientation
' buttons and margin boxes from it. The combo box, radio buttons and margin boxes then edit
' wPaper. OK validates the margins, assigns wPaper back to Paper, and rescales every placed item
' from the old margin frame to the new one.
Option Strict Off
Option Explicit On


Imports VB = Microsoft.VisualBasic
Friend Class Form9
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Paper settings this dialog edits; they reach the global Paper only after CmdOK's validation
	''' passes.
	''' </summary>
	Public wPaper As prtdt
    ''' <summary>
    ''' Snapshot of 余白枠 taken before the paper is recomputed, so item positions can be scaled from
    ''' the old frame to the new one.
    ''' </summary>
    Dim wWaku As WShape

    Public Opt用紙向き() As RadioButton
	Public Txt余白() As TextBox

    Private Sub Form9_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        コントロール配列セット()
        Dim index As Short

        FormOpen処理(Me, F1_FILE_Btn)
        ' Detached while the list is filled and its text set, so filling it does not trigger the
        ' size-change logic; re-attached at the end.
        RemoveHandler Cmb用紙.SelectedIndexChanged, AddressOf Me.Cmb用紙_SelectedIndexChanged
        wPaper = Paper
        Cmb用紙.Text = ""
        For index = 0 To UBound(SzDef)
            Cmb用紙.Items.Add(SzDef(index).DisplayName)
            ' The first entry that matches in any of three ways wins: by size name, by width and
            ' height in either orientation, or by size code. A later entry with a better name
            ' match is never considered.
            If Cmb用紙.Text = "" Then
                If wPaper.SizeName = SzDef(index).SizeName Then
                    Cmb用紙.Text = SzDef(index).DisplayName
                Else
                    If wPaper.Width = SzDef(index).Width And wPaper.Height = SzDef(index).Height Or
                      wPaper.Width = SzDef(index).Height And wPaper.Height = SzDef(index).Width Then
                        Cmb用紙.Text = SzDef(index).DisplayName
                    Else
                        If wPaper.Size = SzDef(index).Size Then
                            Cmb用紙.Text = SzDef(index).DisplayName
                        End If
                    End If

                End If
            End If
        Next index

        If Cmb用紙.Text = "" Then
            Cmb用紙.Text = "用紙サイズ 不明"
        End If
        ' Button 1 is portrait and button 2 is landscape.
        Opt用紙向き(IIf(wPaper.Landscape, 2, 1)).Checked = True

        For index = 1 To 4
            ' Text box n shows yohaku(n - 1).
            Txt余白(index).Text = wPaper.yohaku(index - 1)
        Next

        AddHandler Cmb用紙.SelectedIndexChanged, AddressOf Cmb用紙_SelectedIndexChanged
    End Sub
	''' <summary>
	''' Builds 1-based arrays over the designer controls, so element 0 of each is left unused.
	''' </summary>
	Private Sub コントロール配列セット()
		On Error Resume Next

		ReDim Opt用紙向き(2)
        Opt用紙向き(1) = _Opt用紙向き_1
        Opt用紙向き(2) = _Opt用紙向き_2

        ReDim Txt余白(4)
        Txt余白(1) = _Txt余白_1
        Txt余白(2) = _Txt余白_2
        Txt余白(3) = _Txt余白_3
        Txt余白(4) = _Txt余白_4

    End Sub
	Private Sub Txt余白_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Txt余白_4.Click, _Txt余白_3.Click, _Txt余白_2.Click, _Txt余白_1.Click
		On Error Resume Next
		
		' The box number is parsed from the control name, so "_Txt余白_3" maps to yohaku(2).
		Dim Index As Short = CShort(Replace(sender.Name, "_Txt余白_", ""))
        wPaper.yohaku(Index - 1) = Txt余白(Index).Text
    End Sub
	Private Sub Opt用紙向き_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Opt用紙向き_2.CheckedChanged, _Opt用紙向き_1.CheckedChanged
		On Error Resume Next
		
		' Both buttons raise this event when one is chosen, so the one being unchecked is ignored.
		If sender.Checked = False Then Exit Sub
		Dim Index As Short = CShort(Replace(sender.Name, "_Opt用紙向き_", ""))


        If IIf(wPaper.Landscape, 2, 1) = Index Then Exit Sub

        wPaper.Landscape = IIf(Index = 1, False, True)

        Dim wh As Single = wPaper.Height
        Dim ww As Single = wPaper.Width

        ' Swaps the sides so that portrait has the shorter side as Width and landscape has the
        ' longer side. Example: 210 x 297 switched to landscape gives Width 297 and Height 210.
        If Opt用紙向き(1).Checked Then
            wPaper.Width = IIf(wh > ww, ww, wh)
            wPaper.Height = IIf(wh > ww, wh, ww)
        Else
            wPaper.Width = IIf(wh < ww, ww, wh)
            wPaper.Height = IIf(wh < ww, wh, ww)
        End If
	End Sub
	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
		On Error Resume Next

		Dim index As Short
		For index = 1 To 4
			' On the first invalid box, the previous value is restored and the dialog stays open.
			' Boxes already checked have already been written to wPaper.yohaku. The fourth margin
			' must also be at least 5.
			If IsNumeric(Txt余白(index).Text) = False Then
				MsgBox("数字を入力してください")
				Txt余白(index).Text = wPaper.yohaku(index - 1)
				Txt余白(index).Focus()
				Exit Sub
			End If
			If CShort(Txt余白(index).Text) <= 0 Then
				MsgBox("0より大きい数字を入力してください")
				Txt余白(index).Text = wPaper.yohaku(index - 1)
				Txt余白(index).Focus()
				Exit Sub

			End If
			If index = 4 And CShort(Txt余白(index).Text) < 5 Then
				MsgBox("5より大きい数字を入力してください")
				Txt余白(index).Text = wPaper.yohaku(index - 1)
				Txt余白(index).Focus()
				Exit Sub
			End If
			wPaper.yohaku(index - 1) = Txt余白(index).Text
		Next
        Paper = wPaper
		PaperSzUpdt()
		Me.Close()
	End Sub
	Private Sub PaperSzUpdt()

		On Error Resume Next

		Dim sRetu As Single
		Dim sGyou As Single
		Dim sText As Single

        Dim Tnmt1 As Short

        ' With no placed items, the frame is only recomputed and redrawn. Otherwise the items are
        ' rescaled.
        If admin.Tcnt(1) = 0 And admin.lcnt(1) = 0 Then
			用紙と余白設定()
			倍率自動調整()
			表示枠初期描画(ix)
		Else
			' Captured before 用紙と余白設定 runs, so that sRetu and sGyou compare the new frame against
			' the old one.
			wWaku = 余白枠
			用紙と余白設定()

			倍率自動調整()

			sText = 1
			sRetu = 余白枠.Width / wWaku.Width
			sGyou = 余白枠.Height / wWaku.Height
			For Tnmt1 = 1 To admin.wkcnt
                tmpwk = wk(Tnmt1)
                tmpMSz = MSz(Tnmt1)

                ' Proportional remap. Example: old Left 100 and width 1000, new Left 120 and width
                ' 800, so sRetu is 0.8. An item at 600 moves to (600 - 100) * 0.8 + 120 = 520.
                ' Sizes scale only for kind 0.
                wk(Tnmt1).Left_X = (wk(Tnmt1).Left_X - wWaku.LEFT) * sRetu + 余白枠.LEFT
				wk(Tnmt1).Top = (wk(Tnmt1).Top - wWaku.Top) * sGyou + 余白枠.Top
				If wk(Tnmt1).kind = 0 Then
					wk(Tnmt1).Width = wk(Tnmt1).Width * sRetu
					wk(Tnmt1).Height = wk(Tnmt1).Height * sGyou
				End If
				座標更新(Tnmt1)
            Next

            表示枠設定(ix)

        End If
        Form1.Screen_Preview(0)
        Form1.StatusBar_Set(1)
        TmpSave("用紙変更", True)
    End Sub
	Private Sub 倍率自動調整()

		Dim dW, dH, nW, nH As Single
		Dim Tnmt1 As Short
		Dim nRate As Short
		Dim index As Short

		Dim SW As Integer = Screen.PrimaryScreen.Bounds.Width ''スクリーンの幅を取得(スクロール)
		Dim SH As Integer = Screen.PrimaryScreen.Bounds.Height ''スクリーンの高さを取得(スクロール)

		' 用紙's size is already in pixels, compared with the primary screen's bounds.
		dW = Form1.用紙.Width
		dH = Form1.用紙.Height
		' Acts only when the paper image is larger than the primary screen.
		If dW > SW Or dH > SH Then

			' nW and nH are the 100% sizes. Example: 2400 at SRate 150 gives 1600.
			nW = CDbl(dW / (admin.SRate / 100))
			nH = CDbl(dH / (admin.SRate / 100))
			Tnmt1 = 0
			For index = LBound(Rates) To UBound(Rates)
				If Rates(index) = admin.SRate Then
					Tnmt1 = index
					Exit For
				End If

			Next

			' Tnmt1 stays 0 if SRate is not in Rates or is at index 0, and then the zoom is left
			' unchanged.
			If Tnmt1 <> 0 Then
				' Walks to lower indices and keeps the first rate whose scaled size fits. It
				' checks only that menu item and recomputes. If no rate fits, nothing changes.
				For nRate = Tnmt1 - 1 To LBound(Rates) Step -1
					dW = nW * Rates(nRate) / 100
					dH = nH * Rates(nRate) / 100

					If dW <= SW And dH <= SH Then
						For index = LBound(Rates) To UBound(Rates)
							Form1.Rate(index).Checked = False
						Next
						Form1.Rate(nRate).Checked = True

						admin.SRate = Rates(nRate)
						用紙と余白設定()
						Exit For
					End If

				Next
			End If

		End If

	End Sub
	Private Sub Form9_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        FormClose処理(Me, False)
    End Sub
	

    Private Sub Cmb用紙_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmb用紙.SelectedIndexChanged
        On Error Resume Next

        Dim index As Short = Cmb用紙.SelectedIndex

        ' For entries with size code 256, FormB.Preview runs first. If FB_updt is then set, the
        ' orientation button is synced and the list is rebuilt with the handler detached. Any
        ' entry with code 256 is selected, and the last such entry wins.
        If SzDef(index).Size = 256 Then
            wPaper.SizeName = SzDef(index).SizeName
            wPaper.Size = SzDef(index).Size
            FormB.Preview()
            Dim Cnt As Short

            If FB_updt = True Then
                Opt用紙向き(IIf(wPaper.Landscape, 2, 1)).Checked = True
                RemoveHandler Cmb用紙.SelectedIndexChanged, AddressOf Me.Cmb用紙_SelectedIndexChanged
                With Cmb用紙
                    Cmb用紙.DataSource = Nothing
                    Cmb用紙.Items.Clear()
                    For Cnt = 0 To UBound(SzDef)
                        Cmb用紙.Items.Add(SzDef(Cnt).DisplayName)
                        If SzDef(Cnt).Size = 256 Then
                            Cmb用紙.Text = SzDef(Cnt).DisplayName
                        End If
                    Next Cnt
                End With
                AddHandler Cmb用紙.SelectedIndexChanged, AddressOf Me.Cmb用紙_SelectedIndexChanged
            End If
        Else

        End If

        ' Runs for every selection. It reads SzDef with the index captured before any rebuild, and
        ' takes Height and Width from PSztwip as set by PaperLng_set2.
        wPaper.Size = SzDef(index).Size
        wPaper.SizeName = SzDef(index).SizeName

        PaperLng_set2(SzDef(index).Height, SzDef(index).Width)

        wPaper.Height = PSztwip.Height
        wPaper.Width = PSztwip.Width

    End Sub

    Private Sub Form9_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        On Error Resume Next
        FormClose処理(Me, False)
    End Sub
End Class
