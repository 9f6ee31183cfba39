' Edits the box style (line kind, box shape, border width, border color and fill) used around the
' victor, name or best entry of frame ix, chosen by PrmP as "BV", "ON" or "BT". Load copies the
' frame's registered style into the working copy Now_NBox and snapshots it in Old_NBox, oldVisible
' and oldBest. Most control handlers change one field of Now_NBox and call Box_Prv, whose Refresh
' makes the two Paint handlers redraw the preview. OK registers the style once with ShapeRegist
' and writes the returned index and visibility into every frame from SP to EP, while Cancel
' restores the snapshots.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class FormP
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Working copy that every control edits and both previews draw; on OK it is copied into the
	''' matching global template and registered.
	''' </summary>
	Dim Now_NBox As spdt
	''' <summary>
	''' Snapshot taken at the end of Load; Cancel copies it back into Now_NBox.
	''' </summary>
	Dim Old_NBox As spdt
	
	Dim Lx As Short
	Dim Lp As Short
	''' <summary>
	''' ChkPrv state at load time, restored by Cancel.
	''' </summary>
	Dim oldVisible As Short
	''' <summary>
	''' CmbBest text at load time; it is blank unless PrmP is "BT", because only that case fills the
	''' combo.
	''' </summary>
	Dim oldBest As String
	''' <summary>
	''' Control arrays filled by コントロール配置セット with 1-based indexes, so BoxType and BorderWidth values
	''' can index them directly; index 0 stays Nothing.
	''' </summary>
	Dim Line1() As System.Windows.Forms.Label
	Dim OptBox() As System.Windows.Forms.RadioButton
	Dim PicBox() As System.Windows.Forms.PictureBox
	Dim 枠線幅() As System.Windows.Forms.RadioButton
	
	Private Sub FormP_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Short
        Dim j As Short
        ' Errors are ignored for the rest of Load; an unknown PrmP leaves Now_NBox at its default
        ' and relies on the normalisation below.
        On Error Resume Next
        コントロール配置セット()
		
		' The Handles-wired handlers are detached so that setting the combo and checkbox during
		' setup neither changes Now_NBox nor redraws; イベントセット attaches them again at the end.
		RemoveHandler CmbLineKind.SelectedIndexChanged, AddressOf CmbLineKind_SelectedIndexChanged
		RemoveHandler Chk塗潰し.CheckedChanged, AddressOf Chk塗潰し_CheckedChanged
		
		
		FormOpen処理(Me, F1_FILE_Btn)
		
		Select Case PrmP
			
			Case "BV"
				
				
				Now_NBox = VicterBox
				Me.Text = "第" & CStr(ix) & "枠 優勝者囲み枠プロパティ"
				ChkPrv.CheckState = CShort(wk(ix).VicBoxPrv)
				Frame3.Visible = False
				' The frame's Bshape entry replaces the template just assigned, so the dialog
				' starts from the style that frame already uses.
				Now_NBox = Bshape(wk(ix).VShapeP)
				Label4.Visible = False
				Frame3.Visible = False
				' The form is shortened by the height of each control hidden in this mode.
				Me.Height = Me.Height - Frame3.Height - Label4.Height
				
			Case "ON"
				
				
				Now_NBox = NameBox
				Me.Text = "第" & CStr(ix) & "枠 名前囲み枠プロパティ"
				ChkPrv.CheckState = CShort(wk(ix).NameBoxPrv)
				Frame3.Visible = False
				Now_NBox = Bshape(wk(ix).NShapeP)
				Label4.Visible = True
				Frame3.Visible = False
				' Label4 takes Frame3's place, so only Frame3's height is removed.
				Label4.Top = Frame3.Top
				Me.Height = Me.Height - Frame3.Height
				
			Case "BT"
				
				
				Now_NBox = BestBox
				If wk(ix).best > 0 Then
					Me.Text = "第" & CStr(ix) & "枠 ベスト" & CStr(wk(ix).best) & "囲み枠プロパティ"
				Else
					Me.Text = "ベストX囲み枠プロパティ"
				End If
				
				ChkPrv.CheckState = CShort(wk(ix).BestBoxPrv)
                With Me.CmbBest
                    .Items.Clear()
                    .Items.Add("")
                    i = 1
                    ' i doubles on each pass, so after the blank item the combo lists 1, 2, 4, 8
                    ' and 16.
                    For j = 1 To 5
                        .Items.Add(CStr(i))
                        i = i * 2
                    Next
                    .Text = IIf(wk(ix).best = 0, "", CStr(wk(ix).best))

                End With
				Now_NBox = Bshape(wk(ix).BShapeP)
				Frame3.Visible = True
				Label4.Visible = False
				Me.Height = Me.Height - Label4.Height
				
			Case Else
				'出来ません。
				
		End Select
		
		
		CmbLineKind.Items.Clear()
		CmbLineKind.Items.Add((New MyList("実線", 0)))
		CmbLineKind.Items.Add((New MyList("点線", 2)))

        ' The combo only represents 0 (solid) and 2 (dotted); any other value becomes solid so
        ' that the index lookup below finds an item.
        If Now_NBox.LineKind <> 0 And Now_NBox.LineKind <> 2 Then
            Now_NBox.LineKind = 0
        End If

        CmbLineKind.Text = CmbLineKind.Items.Item(IIf(Now_NBox.LineKind = 0, 0, 1)).ToString()
        ' OptBox has only indexes 1 and 2, so any other BoxType is forced to 1.
        If Now_NBox.BoxType < 1 Or Now_NBox.BoxType > 2 Then
            Now_NBox.BoxType = 1
        End If
        OptBox(Now_NBox.BoxType).Checked = True
		枠線幅(Now_NBox.BorderWidth).Checked = True
		' The checkbox is inverted relative to FillStyle: FillStyle 0 checks it, any other value
		' clears it.
		Chk塗潰し.CheckState = IIf(Now_NBox.FillStyle = 0, 1, 0)
		CommandButton_Enabled(Now_NBox.BoxType)
		
		'kind,box,form としてセット
		Now_NBox.yb1 = "P"
		
		' The snapshot is taken after normalisation, so Cancel restores the corrected values
		' rather than the raw ones.
		Old_NBox = Now_NBox
		oldVisible = ChkPrv.CheckState
		oldBest = CmbBest.Text
		
		' The preview is drawn before the handlers are attached.
		Box_Prv()
		
		イベントセット()
		
	End Sub
	
	Private Sub コントロール配置セット()
		Dim i As Short
		
		On Error Resume Next
		ReDim Line1(3)
		Line1(1) = _Line1_1
		Line1(2) = _Line1_2
		Line1(3) = _Line1_3
		
		ReDim OptBox(2)
		OptBox(1) = _OptBox_1
		OptBox(2) = _OptBox_2
		
		ReDim PicBox(2)
		PicBox(1) = _PicBox_1
		PicBox(2) = _PicBox_2
		
		ReDim 枠線幅(3)
		枠線幅(1) = _枠線幅_1
		枠線幅(2) = _枠線幅_2
		枠線幅(3) = _枠線幅_3
		
	End Sub
	
	''' <summary>
	''' These handlers are attached here rather than with Handles, so only changes made after Load
	''' reach them; each call adds one more subscription.
	''' </summary>
	Private Sub イベントセット()
		Dim i As Short
		
		AddHandler CmbLineKind.SelectedIndexChanged, AddressOf CmbLineKind_SelectedIndexChanged
		AddHandler Chk塗潰し.CheckedChanged, AddressOf Chk塗潰し_CheckedChanged
		
		For i = 1 To 2
			AddHandler OptBox(i).CheckedChanged, AddressOf OptBox_CheckedChanged
		Next 
		
		For i = 1 To 3
			AddHandler 枠線幅(i).CheckedChanged, AddressOf 枠線幅_CheckedChanged
		Next 
		
	End Sub
	
	''' <summary>
	''' Overwrites the shared template itself (VicterBox, NameBox or BestBox) with solid line, width
	''' 1, gray border and white unfilled box, then adopts it; Cancel restores only Now_NBox and the
	''' snapshots.
	''' </summary>
	Private Sub CmdDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDefault.Click
		On Error Resume Next
		Select Case PrmP
			
			Case "BV"
				
				ChkPrv.CheckState = System.Windows.Forms.CheckState.Unchecked
				VicterBox.BoxType = 1
				VicterBox.LineKind = 0
				VicterBox.BorderWidth = 1
				VicterBox.BorderColor = 14737632 '&HE0E0E0 ' Gray
				VicterBox.FillStyle = 1
				VicterBox.FillColor = 16777215 '&HFFFFFF ' White
				Now_NBox = VicterBox
				
			Case "ON"
				
				ChkPrv.CheckState = System.Windows.Forms.CheckState.Unchecked
				NameBox.BoxType = 1
				NameBox.LineKind = 0
				NameBox.BorderWidth = 1
				NameBox.BorderColor = 14737632 '&HE0E0E0 ' Gray
				NameBox.FillStyle = 1
				NameBox.FillColor = 16777215 '&HFFFFFF ' White
				Now_NBox = NameBox
				
			Case "BT"
				
				
				ChkPrv.CheckState = System.Windows.Forms.CheckState.Unchecked
				BestBox.BoxType = 1
				BestBox.LineKind = 0
				BestBox.BorderWidth = 1
				BestBox.BorderColor = 14737632
				BestBox.FillStyle = 1
				BestBox.FillColor = 16777215
				Now_NBox = BestBox
				
			Case Else
				'出来ません。
				
		End Select
		
		Now_NBox.yb1 = "P"
		Box_Prv()
		CmbBest.Text = ""
		' The handlers are attached by now, so these control updates fire them, and they write the
		' same values back into Now_NBox.
		CmbLineKind.Text = IIf(Now_NBox.LineKind = 0, CmbLineKind.Items.Item(0).ToString(), CmbLineKind.Items.Item(1).ToString())
		OptBox(Now_NBox.BoxType).Checked = True
        枠線幅(Now_NBox.BorderWidth).Checked = True
        Chk塗潰し.CheckState = IIf(Now_NBox.FillStyle = 0, 1, 0)
        CommandButton_Enabled(Now_NBox.BoxType)
		
	End Sub
	
	Private Sub Chk塗潰し_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Chk塗潰し.CheckedChanged
		
        Dim tmpx As Short
        On Error Resume Next
        ' Checked gives FillStyle 0 (filled); unchecked gives 1.
        Now_NBox.FillStyle = IIf(Chk塗潰し.CheckState = 1, 0, 1)
		Box_Prv()
	End Sub
	
	Private Sub CmbLineKind_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbLineKind.SelectedIndexChanged
		On Error Resume Next
		' SelectedIndex is -1 when nothing is selected, and there is then no MyList to read.
		If CmbLineKind.SelectedIndex < 0 Then Exit Sub
        ' ItemData is 0 or 2, taken from the MyList items built in Load.
        Now_NBox.LineKind = CType(CmbLineKind.SelectedItem, MyList).ItemData
        ' The sample line's style is the kind plus one: solid 0 gives 1 and dotted 2 gives 3.
        Line1(1).BorderStyle = Now_NBox.LineKind + 1

        Box_Prv()
    End Sub
	
	Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
		On Error Resume Next
		Now_NBox = Old_NBox
		Box_Prv()
		ChkPrv.CheckState = oldVisible
		CmbBest.Text = oldBest
		CmbLineKind.Text = IIf(Now_NBox.LineKind = 0, CmbLineKind.Items.Item(0).ToString(), CmbLineKind.Items.Item(1).ToString())
		OptBox(Now_NBox.BoxType).Checked = True
		枠線幅(Now_NBox.BorderWidth).Checked = True
		Chk塗潰し.CheckState = IIf(Now_NBox.FillStyle = 0, 1, 0)
        CommandButton_Enabled(Now_NBox.BoxType)
	End Sub
	
    ''' <summary>
    ''' The BoxType argument is not used; the combo is enabled only while the width-1 radio is
    ''' checked.
    ''' </summary>
    Private Sub CommandButton_Enabled(ByRef BoxType As Object)
        On Error Resume Next
        Select Case 枠線幅(1).Checked
            Case True
                CmbLineKind.Enabled = True
            Case Else
                CmbLineKind.Enabled = False
        End Select
    End Sub
	
	Private Sub OptBox_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim i As Short
		On Error Resume Next
		' A radio change fires for the button losing its check as well, so only the newly checked
		' button is acted on.
		If eventSender.Checked Then
			' The index comes from the control name, for example "_OptBox_2" becomes 2 through
			' implicit conversion.
			i = Replace(eventSender.Name, "_OptBox_", "")
			If OptBox(i).Checked Then
                Now_NBox.BoxType = i
                Me.CommandButton_Enabled(Now_NBox.BoxType)

			End If
		End If
	End Sub
	
	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
		Dim i As Short
		Dim ip, Name2 As Short
		Dim ic, MsgBoxResult, SP, EP, ix2, j, Lx, BP As Short
		Dim wk_Visible As String
		On Error Resume Next

        ' A blank best value is allowed and later stored as 0; any other text must be numeric.
        If PrmP = "BT" AndAlso CmbBest.Text <> "" Then
            If Not IsNumeric(CmbBest.Text) Then
                MsgBox("ベストxxを選択して下さい")
                CmbBest.Focus()
                Exit Sub
            End If
        End If

        ' wakuMsg returns the button result and the frame range SP to EP by reference; result 2
        ' (Cancel) aborts.
        Call wakuMsg(MsgBoxResult, SP, EP, "", False)
		If MsgBoxResult = 2 Then Exit Sub
		
		Me.Enabled = False
		' A single registration is made, and its index ip is shared by every frame in the range.
		ip = ShapeRegist(Now_NBox)
		
		
		For i = SP To EP
			Select Case PrmP
				Case "BV"
					
					tmpwk = wk(i)
					tmpMSz = MSz(i)
					
					VicterBox = Now_NBox
					VicterBox.p = ip
					
					wk(i).VShapeP = ip
					wk(i).VicBoxPrv = ChkPrv.CheckState
					
					' This local Lx hides the class field; lcnt(2) is the number of Lin2 entries,
					' scanned from 1.
					Lx = admin.lcnt(2)
					For ix2 = 1 To Lx
						If Lin2(ix2).Wx = i Then
							Lin2(ix2).LineP = ip
							' A Visible value of "2" is kept; any other value becomes the checkbox
							' state, 0 or 1.
							If Lin2(ix2).Visible <> "2" Then
								Lin2(ix2).Visible = ChkPrv.CheckState
							End If
						End If
					Next 
					Call 座標更新(i)
					
				case "ON"
					NameBox = Now_NBox
					NameBox.p = ip
					wk(i).NameBoxPrv = ChkPrv.CheckState
					wk(i).NShapeP = ip
					Lx = admin.lcnt(3)
					For ix2 = 1 To Lx
						' Best-kind lines are skipped here; ベストBox更新 refreshes them using the
						' frame's existing best shape and visibility.
						If Lin3(ix2).Wx = i And Lin3(ix2).kind <> "BT" Then
							Lin3(ix2).LineP = ip
							If ChkPrv.CheckState = 1 Then
								j = tx(2, Lin3(ix2).No, i)
								' The line shows only when its text box has text: with the
								' checkbox on, a Txt1(j) of "  " gives "0" and "Ann" gives "1".
								Lin3(ix2).Visible = IIf(wk(i).NameBoxPrv = 1, IIf(Trim(Txt1(j).Text) = "", "0", "1"), "0")
							Else
								Lin3(ix2).Visible = "0"
							End If
						End If
					Next 
					ベストBox更新(wk(i).BShapeP, wk(i).BestBoxPrv, i)
					
				Case "BT"
					BestBox = Now_NBox
					BestBox.p = ip
                    If CmbBest.Text = "" Then
                        wk(i).best = 0
                    Else
                        ' The text was checked as numeric above, so the implicit conversion
                        ' succeeds.
                        wk(i).best = CmbBest.Text
                    End If
                    wk(i).BestBoxPrv = ChkPrv.CheckState
					wk(i).BShapeP = ip
					wk_Visible = ChkPrv.CheckState
					ベストBox更新(ip, wk_Visible, i)
					
				Case Else
			End Select
		Next 
		
		' After all frames are updated, the main form is redrawn and its buttons reset, the state
		' is saved under the given label, and this dialog closes.
		Form1.Screen_Preview(0)
		Form1.CommandButton_Enabled_Set()
		
		TmpSave("箱のﾌﾟﾛﾊﾟﾃｨ", True)
		Me.Enabled = True
		Me.Close()
		Form1.Show()
	End Sub
	
	
	
	Private Sub 枠線色_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 枠線色.Click
        On Error GoTo EventExitSub
        ' The dialog opens on the current OLE color, and its result is converted back with ToOle;
        ' any error jumps to the exit with no further change.
        Form1.CommonDialog1Color.Color = System.Drawing.ColorTranslator.FromOle(Now_NBox.BorderColor)
        Form1.CommonDialog1Color.ShowDialog()
        Now_NBox.BorderColor = System.Drawing.ColorTranslator.ToOle(Form1.CommonDialog1Color.Color)
        Box_Prv()
EventExitSub:
	End Sub
	
	
	
	Private Sub 箱の塗色_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 箱の塗色.Click
        On Error GoTo EventExitSub
        Form1.CommonDialog1Color.Color = System.Drawing.ColorTranslator.FromOle(Now_NBox.FillColor)
        Form1.CommonDialog1Color.ShowDialog()

        ' Choosing a fill color also turns filling on; checking the box fires its handler, which
        ' sets FillStyle 0 again.
        Now_NBox.FillStyle = 0
        Chk塗潰し.CheckState = 1
        Now_NBox.FillColor = System.Drawing.ColorTranslator.ToOle(Form1.CommonDialog1Color.Color)

        Box_Prv()
EventExitSub:

    End Sub
	
	Private Sub 枠線幅_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim wkX As Short
		On Error GoTo EventExitSub
		If Not eventSender.Checked Then Exit Sub
		' The width comes from the name, so "_枠線幅_3" gives 3.
		wkX = CShort(Replace(eventSender.Name, "_枠線幅_", ""))
		' The line kind can be chosen only at width 1.
		CmbLineKind.Enabled = IIf(wkX > 1, False, True)

        Now_NBox.BorderWidth = wkX

        Box_Prv()
		
EventExitSub: 
	End Sub
	
    ''' <summary>
    ''' Refresh repaints both picture boxes, so their Paint handlers draw the current Now_NBox.
    ''' </summary>
    Private Sub Box_Prv()
        On Error Resume Next
        _PicBox_1.Refresh()
        _PicBox_2.Refresh()
    End Sub

    ''' <summary>
    ''' Both previews use the same geometry and differ only in the drawing helper.
    ''' </summary>
    Private Sub PicBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _PicBox_1.Paint
        普通の長方形(14.0!, 10.0!, 49.0!, 23.0!, e.Graphics, Now_NBox)
    End Sub
    Private Sub PicBox2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _PicBox_2.Paint
        丸みのある長方形(14.0!, 10.0!, 49.0!, 23.0!, e.Graphics, Now_NBox)
    End Sub

    ''' <summary>
    ''' Hands this form to FormClose処理 with the flag False.
    ''' </summary>
    Private Sub FormP_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        On Error Resume Next
        FormClose処理(Me, False)
    End Sub
End Class
