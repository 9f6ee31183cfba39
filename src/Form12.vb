' Builds a match-list Excel workbook from a user-chosen template sheet, one sheet per group of
' bracket entries, and saves it next to the saved tournament file. CmdOK_Click drives the run.
' RangeCHK reads the template row range, Junban_index indexes the round texts, Excel_Check starts
' Excel and opens the template, and Excel解析 finds which column holds each placeholder in komok.
' Excel_out then calls Pair_INF once per entry and round, and writes one row per match from the
' shared PNo/ANo/BNo/CNo arrays. The Excel objects and the dt column map are shared form state,
' and ExcelClose releases them after every run.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Friend Class Form12
	Inherits System.Windows.Forms.Form
	'************************************************************************************************
	'　処　理：本クラスは、対戦記録シート用の出力を行う
	'*************************************************************************************************
	Private xlApp As Excel.Application
	Private xlB1 As Excel.Workbook
	Private xlB2 As Excel.Workbook
	Private xlS1 As Excel.Worksheet
	Private xlS2 As Excel.Worksheet
	Private NowPath As String
	Private NewPath As String
	''' <summary>
	''' Filled by Excel解析: dt(i, 1) holds the row, column and value of the first cell in the range
	''' whose text contains komok(i). Excel_out uses only .col, so the template fixes the column of
	''' each field and the output row comes from a counter.
	''' </summary>
	Private dt(,) As cdt = New cdt(0, 0) {}
	Private ct(,) As String = New String(0, 0) {}
	''' <summary>
	''' Per match slot of one entry, set by Pair_INF. "*" means no match in that slot, and a leading
	''' "-" leaves the player columns blank. Otherwise the value is "side1,side2", where each side
	''' is a number or space-joined text.
	''' </summary>
	Private PNo() As String
	Private ANo() As String
	Private BNo() As String
	Private CNo() As String
	Private SFlg As Boolean
	''' <summary>
	''' Indexed (No, Ft, Wx) to the Txt3 item of kind "TO"; Ix3_1 does the same for kind "TY". Both
	''' are rebuilt by Junban_index before each run.
	''' </summary>
	Private Ix3(,,) As Short = New Short(0, 0, 0) {}
	Private Ix3_1(,,) As Short = New Short(0, 0, 0) {}
	''' <summary>
	''' Index 0 is empty so that placeholder i lines up with dt(i, 1) and with the column numbers
	''' used in Excel_out.
	''' </summary>
	Private komok() As String
	Private Btn_cap As String
	Private tp As Short
	Private OUTPath As String
	Private FName As String
	Private ZNO As String
	Private p As Short
	Private Sub Form12_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Short
		Dim MaxFt As Short
		On Error Resume Next
		If データ有無() = False Then
			MsgBox("先にトーナメント表を作成して、一旦保存してください。")
			Me.Close()
			Exit Sub
		End If
		' The form only continues when some visible ("0") entry has at least two rounds; otherwise
		' it closes without a message.
		ZNO = CStr(wk(ix).ZNO)
		For i = 1 To admin.wkcnt
			If wk(i).Visible = "0" Then
				If wk(i).Fight > MaxFt Then
					MaxFt = wk(i).Fight
				End If
			End If
		Next 
		If MaxFt < 2 Then
			Me.Close()
			Exit Sub
		End If
		TxtRange.Text = Sv.Range2
		FormOpen処理(Me, F1_FILE_Btn)
		komok = New String() {"", "NO_1", "回戦_1", "試合番号_1", "NO1_1", "チーム名1_1", "所属1_1", "NO2_1", "チーム名2_1", "所属2_1", "時刻_1", "会場_1"}
		
		' Shows the placeholder texts the user must type into the template; each may appear in
		' only one row, because only the first hit is kept.
		Label5.Text = komok(1) & " 　" & komok(2) & " 　" & komok(3) & " 　" & vbLf & komok(4) & " 　" & komok(5) & " 　" & komok(6) & " 　" & vbLf & komok(7) & " 　" & komok(8) & " 　" & komok(9) & " 　" & komok(10) & " 　" & komok(11) & vbLf & vbLf & "※置換える文字は1行のみです。" & vbLf & vbLf
		TxtPath.Text = ファイル名取得(TAISEN2.dir_Renamed, TAISEN2.FILE)
		Label3.Text = ""
		Label3.Font = New System.Drawing.Font(Label3.Font.FontFamily, 8)
		Label3.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
		Me.Visible = True
	End Sub
	''' <summary>
	''' Each check shows its own message and returns False. The caller's PEnd path then runs
	''' ExcelClose, so an Excel instance started here is quit even when a later step fails.
	''' </summary>
	Private Function Excel_Check(ByRef OUTPath As String, ByRef FName As String) As Boolean
		On Error Resume Next
		Excel_Check = False
		If Sv.Fdir(1) = "" Then
			MsgBox("表示中のトーナメント表を、一度保存してください。" & vbLf & "保存名が対戦一覧のタイトルとなります。" & vbLf)
			Exit Function
		End If
		If TxtPath.Text = "" Then
			MsgBox("対戦一覧の雛形ファイルを指定してください")
			Exit Function
		End If
		' The extension test is an exact, case-sensitive comparison of the last characters of the
		' path.
		If VB.Right(TxtPath.Text, 5) = ".xlsm" Or VB.Right(TxtPath.Text, 5) = ".xlsx" Or VB.Right(TxtPath.Text, 4) = ".xls" Then
		Else
			MsgBox("対戦一覧の雛形ファイルはExcel形式としてください")
			Exit Function
		End If
		If System.IO.File.Exists(TxtPath.Text) = False Then
			MsgBox("対戦一覧の雛形ファイルが存在しません")
			Exit Function
		End If
		OUTPath = DirectoryGet(Sv.Fdir(1))
		Label3.Text = "Excel Loading...."
		System.Windows.Forms.Application.DoEvents()
		' Under On Error Resume Next each COM step is followed by an Err.Number test, so a failure
		' stops the run instead of cascading.
		xlApp = CreateObject("Excel.Application")
		If Err.Number <> 0 Then
			MsgBox("ExcelがLoadできません。処理を中止します")
			Exit Function
		End If
		xlB1 = xlApp.Workbooks.Open(TxtPath.Text)
		If Err.Number <> 0 Then
			MsgBox("対戦一覧の雛形ファイルを読み込めません" & vbLf & "処理を中止します")
			Exit Function
		End If
		xlS1 = xlB1.Worksheets(1)
		If Err.Number <> 0 Then
			MsgBox("対戦一覧の雛形ファイル読み込み中にエラーが発生しました")
			Exit Function
		End If
		' The output name comes from the saved tournament file, so Sv.Fdir(1) must be set, which
		' the first check enforces.
		FName = FileNameGet(Sv.Fdir(1)) & "_対戦一覧.xlsx"
		Excel_Check = True
	End Function
	Private Sub Excel_out(ByRef TopRow As Short)
		Dim i As Short
		Dim k As Short
		Dim cnt As Short
		Dim j As Short
		Dim ix As Short
		Dim p1 As Short
		Dim p2 As Short
		Dim str1() As String
		Dim str3() As String
		Dim sStr() As String
		Dim pStr() As String
		Dim ST As Object
		Dim W As Object
		Dim ZZN_MAX, ZN_MAX As Short
		Dim R As Short
		Dim ZZN, Ft, aa As Short
		Dim wkMIN, wkMax As Short
		Dim No, st_no, YosenYN, CFt As Short
		Dim TMNo() As String

		Dim ZnoV, kindV As Short
		Dim ZUMEV As Object
		Dim wk_ZNO As Short
		Dim TOPcol As Short
		Dim wk_BN2 As Short
		Dim DELsheet As Microsoft.Office.Interop.Excel.Worksheet
		On Error Resume Next

		Label3.Text = "Excel出力中。" & vbLf & "終了までしばらくお待ち下さい。"
		System.Windows.Forms.Application.DoEvents()

		'Excel作成

		xlB2 = xlApp.Workbooks.Add()
		' sStr groups entries into sheets: slot n lists, comma-separated, the indices of visible
		' kind "0" entries whose ZNO is n. For example, entries 1 and 3 with ZNO 1 and entry 2
		' with ZNO 2 give sStr(1)="1,3" and sStr(2)="2".
		ReDim sStr(admin.wkcnt)
		For i = 1 To admin.wkcnt
			If wk(i).Visible = "0" Then
				If wk(i).Fight > ZZN_MAX Then
					ZZN_MAX = wk(i).Fight
				End If
				If wk(i).kind = "0" Then
					If IsNumeric(wk(i).ZNO) Then
						If (wk(i).ZNO) > ZN_MAX Then
							ZN_MAX = (wk(i).ZNO)
							ReDim Preserve sStr(ZN_MAX)
						End If
						sStr(wk(i).ZNO) = sStr(wk(i).ZNO) & IIf(sStr(wk(i).ZNO) = "", "", ",") & CStr(i)
					End If
				End If
			End If
		Next 

		' Each visible entry of any other kind gets its own slot after the highest ZNO. Continuing
		' the example, a kind "1" entry 4 becomes sStr(3)="4".
		For i = 1 To admin.wkcnt
			If wk(i).Visible = "0" And (wk(i).kind <> "0") Then
				ZN_MAX = ZN_MAX + 1
				ReDim Preserve sStr(ZN_MAX)
				sStr(ZN_MAX) = sStr(ZN_MAX) & IIf(sStr(ZN_MAX) = "", "", ",") & CStr(i)
			End If
		Next 
		' Strips one trailing comma from each LNo, so "3,5," becomes "3,5". Pair_INF edits this
		' array in place, and the edits carry into later rounds of the same run.
		ReDim TMNo(admin.lcnt(1))
		For i = 1 To admin.lcnt(1)
			If VB.Right(Lin1(i).LNo, 1) = "," Then
				TMNo(i) = VB.Left(Lin1(i).LNo, Len(Lin1(i).LNo) - 1)
			Else
				TMNo(i) = Lin1(i).LNo
			End If
		Next i


		CFt = 0
		wk_BN2 = 0
		' k restarts at TopRow for every group. Rows are written round by round, and within a
		' round entry by entry, so one sheet lists all round 1 matches of its entries before round
		' 2.
		For ZZN = 1 To ZN_MAX
			If sStr(ZZN) <> "" Then
				str3 = Split(sStr(ZZN), ",")
				k = TopRow
				For Ft = 1 To ZZN_MAX
					For aa = LBound(str3) To UBound(str3)
						ix = CShort(str3(aa))
						' An entry contributes rows only for rounds up to its own Fight count.
						If wk(ix).Visible = "0" And wk(ix).Fight >= Ft Then
							Pair_INF(Ft, ix, TMNo)
							For i = 1 To wk(ix).cnt
								Select Case VB.Left(PNo(i), 1)
									Case "*"
									Case Else
										
										st_no = st_no + 1
										' A new sheet starts whenever the ZNO or kind differs from
										' the previous written row. The template is copied before
										' sheet CFt, so the new sheets stay in order ahead of the
										' workbook's default sheets, which are removed at the end.
										If ZnoV <> wk(ix).ZNO Or kindV <> wk(ix).kind Then
											st_no = 1
											ZnoV = wk(ix).ZNO
											kindV = wk(ix).kind
											If ZnoV <> wk(ix).ZNO Or kindV <> wk(ix).kind Then
												No = 0
											End If
											No = No + 1
											CFt = CFt + 1
											xlS1.Copy(xlB2.Worksheets(CFt))
											xlS2 = xlB2.Worksheets(CFt)
											' The sheet is named 枠N, or 枠N～M when wakucnt returns
											' a range. The deletion pass below relies on that 枠
											' prefix.
											wakucnt(ix, wkMIN, wkMax, wk(ix).kind)
											If wkMIN = wkMax Then
												xlS2.Name = "枠" & CStr(wkMIN)
											Else
												xlS2.Name = "枠" & CStr(wkMIN) & "～" & CStr(wkMax)
											End If
										End If

										' The running match number is never reset, so numbering
										' continues across all sheets of the workbook.
										wk_BN2 = wk_BN2 + 1
										xlS2.Cells(k, dt(1, 1).col) = wk_BN2
										xlS2.Cells(k, dt(2, 1).col) = CStr(Ft) & "回戦"
										xlS2.Cells(k, dt(3, 1).col) = ANo(i)
										If VB.Left(PNo(i), 1) <> "-" Then
											pStr = Split(PNo(i), ",", , CompareMethod.Text)
											'選手１
											str1 = Split(pStr(0), " ", , CompareMethod.Text)
											' A side containing a space is text joined from line
											' numbers and is written as is. With three or more
											' parts it is left-aligned. A plain number instead
											' selects a Txt1 entry for the NO, team and
											' affiliation columns, and 0 writes nothing.
											If UBound(str1) > 0 Then
												xlS2.Cells(k, dt(4, 1).col) = pStr(0)
												If UBound(str1) >= 2 Then
													xlS2.Cells(k, dt(4, 1).col).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
												End If
											Else
												p1 = CShort(pStr(0))
												If p1 > 0 Then
													xlS2.Cells(k, dt(4, 1).col) = Txt1(tx(1, p1, ix)).Text 'NO
													xlS2.Cells(k, dt(5, 1).col) = Txt1(tx(2, p1, ix)).Text 'チーム名
													xlS2.Cells(k, dt(6, 1).col) = Syozoku_Cut(Txt1(tx(3, p1, ix)).Text) '所属
												End If
											End If
											str1 = Split(pStr(1), " ", , CompareMethod.Text)
											'選手２
											If UBound(str1) > 0 Then
												xlS2.Cells(k, dt(7, 1).col) = pStr(1)
												If UBound(str1) >= 2 Then
													xlS2.Cells(k, dt(7, 1).col).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
												End If
											Else
												p2 = CShort(pStr(1))
												If p2 > 0 Then
													xlS2.Cells(k, dt(7, 1).col) = Txt1(tx(1, p2, ix)).Text 'NO
													xlS2.Cells(k, dt(8, 1).col) = Txt1(tx(2, p2, ix)).Text 'チーム名
													xlS2.Cells(k, dt(9, 1).col) = Syozoku_Cut(Txt1(tx(3, p2, ix)).Text) '所属
												End If
											End If
										End If

										xlS2.Cells(k, dt(10, 1).col) = BNo(i) '時間
										xlS2.Cells(k, dt(11, 1).col) = CNo(i) '会場
										k = k + 1
										Dim pp As String
										' Builds the next row's range by replacing the top row
										' number: "B3:I3" with TopRow 3 and k 4 gives "B4:I4". Its
										' dashed top edge separates consecutive matches.
										pp = Replace(TxtRange.Text, TopRow, k)
										With xlS2.Range(pp).Borders(Excel.XlBordersIndex.xlEdgeTop)
											.Weight = Excel.XlBorderWeight.xlThin
											' LineStyle プロパティを設定する
											.LineStyle = Excel.XlLineStyle.xlDash
										End With

								End Select
							Next 
						End If
					Next 
				Next 
			End If
		Next 
		' i tracks the current sheet position. After a delete it steps back so the sheet that slid
		' into that index is checked next. DisplayAlerts is off so Excel asks no confirmation.
		i = 0
		For CFt = 1 To xlB2.Worksheets.Count
			i = i + 1
			DELsheet = xlB2.Worksheets(i)
			DELsheet.Application.DisplayAlerts = False
			If VB.Left(DELsheet.Name, 1) <> "枠" Then
				DELsheet.Delete()
				i = i - 1
			End If
		Next 
		' The success text is set before saving; the error report below overwrites it if any
		' error, other than 91, was recorded.
		NewPath = OUTPath & FName
		System.Windows.Forms.Application.DoEvents()
		Label3.Text = OUTPath & " に " & FName & "を出力しました"
		' 51 is Excel's xlOpenXMLWorkbook format, matching the .xlsx name.
		xlB2.SaveAs(NewPath, 51)
		' Err is never cleared earlier in this Sub, so this reports the latest error from any
		' step; 91 is left silent. ExcelClose clears Err, so it runs after.
		Select Case Err.Number
			Case 0
			Case 91
			Case Else
				Label3.Text = Err.Description & " " & Err.Number
				System.Windows.Forms.Application.DoEvents()
		End Select
		Call ExcelClose()
		Err.Clear()
	End Sub
	Private Sub FormResize(ByRef FPath As String, ByRef FName As String)

		Dim rW, rH As Short

		On Error Resume Next

		Label3.Text = ""
		Label3.Text = OUTPath & " に " & FName & "を出力しました"

		System.Windows.Forms.Application.DoEvents()
	End Sub
	''' <summary>
	''' Quits Excel and drops the references. It is called at the end of Excel_out, on the PEnd
	''' path, and on close, and errors from repeated calls are ignored.
	''' </summary>
	Private Sub ExcelClose()
		On Error Resume Next

		xlApp.Quit()
		xlS1 = Nothing
		xlB1 = Nothing
		xlB2 = Nothing
		xlApp = Nothing
		Err.Clear()
	End Sub
	''' <summary>
	''' Writes sStr into every cell that ct(k, cnt) lists as comma-separated indices into dt(k, ·);
	''' empty entries are skipped.
	''' </summary>
	Private Sub CellSet(ByRef k As Short, ByRef cnt As Short, ByRef wksheet As Excel.Worksheet, ByRef sStr As String)
		On Error Resume Next
		Dim str2() As String
		Dim i As Short
		Dim j As Short
		Dim s As cdt
		str2 = Split(ct(k, cnt), ",")
		For i = LBound(str2) To UBound(str2)
			If str2(i) <> "" Then
				j = CShort(str2(i))
				s = dt(k, j)
				wksheet.Cells(s.row, s.col) = sStr
			End If
		Next 
	End Sub

	''' <summary>
	''' Rebuilds dt from scratch. For each placeholder, it searches the template range by partial
	''' value match and stores the first hit in dt(i, 1). It returns True whether or not anything
	''' was found.
	''' </summary>
	Private Function Excel解析(ByRef wksheet As Excel.Worksheet) As Boolean
		Dim i As Short
		Dim j As Short
		Dim objR As Excel.Range
		Dim sStr, wSstr As String

		On Error Resume Next

		ReDim dt(15, 1)
		Label3.Text = "元となるxls解析中...."
		System.Windows.Forms.Application.DoEvents()
		For i = 1 To UBound(komok)
			j = 0
			Dim rngR As Excel.Range = wksheet.Range(TxtRange.Text)
			objR = rngR.Find(komok(i), , Excel.XlFindLookIn.xlValues, Excel.XlLookAt.xlPart, Excel.XlSearchOrder.xlByRows, Excel.XlSearchDirection.xlNext)
			If Not (objR Is Nothing) Then
				wSstr = objR.Address
				Do
					j = j + 1
					' On the second pass the loop hands control to the next placeholder, so any
					' later matches of the same text are not recorded.
					If j > 1 Then Continue For
					dt(i, j).row = objR.Row
					dt(i, j).col = objR.Column
					dt(i, j).Name = objR.Value
					objR = rngR.FindNext(objR)
				Loop While Not (objR Is Nothing) And objR.Address <> wSstr
			End If
			rngR = Nothing
		Next 
		Return True
	End Function
	''' <summary>
	''' Advances k and grows dt's second dimension when needed, then stores the row and column at
	''' dt(ix, k).
	''' </summary>
	Private Sub dt_set(ByRef k As Short, ByRef ix As Short, ByRef r As Short, ByRef c As Short)
		On Error Resume Next
		k = k + 1
		If k > UBound(dt, 2) Then
			ReDim Preserve dt(10, k)
		End If
		dt(ix, k).row = r
		dt(ix, k).col = c
	End Sub
	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
		Dim TopRow As Short

		On Error Resume Next
		' The order matters: the range must parse before Excel starts, and Ix3/Ix3_1 must be built
		' before Excel_out, because Pair_INF reads them.
		If RangeCHK(TopRow) = False Then GoTo PEnd

		' The template location is remembered even if the run later fails; the range text is saved
		' only after Excel_out returns.
		TAISEN2.dir_Renamed = DirectoryGet(TxtPath.Text)
		TAISEN2.FILE = FileNameGet2(TxtPath.Text)
		Me.Enabled = False

		Label3.Text = ""
		Label3.Font = New System.Drawing.Font(Label3.Font.FontFamily, 9)
		Label3.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)

		Junban_index()
		If Excel_Check(OUTPath, FName) = False Then GoTo PEnd
		If Excel解析(xlB1.Worksheets(1)) = False Then GoTo PEnd

		Call Excel_out(TopRow)
		Sv.Range2 = TxtRange.Text
' Reached on every path, so Excel is released and the form re-enabled whatever happened.
PEnd:
		Call ExcelClose()
		Me.Enabled = True
	End Sub
	''' <summary>
	''' Takes the longest all-digit suffix of each side of "A:B" as its row. "B3:I3" gives 3 and 3,
	''' so TopRow is 3. "B3:I4" is rejected because the rows differ, and text without a colon is
	''' rejected too.
	''' </summary>
	Private Function RangeCHK(ByRef TopRow As Short) As Boolean
		Dim sRng() As String
		Dim Ts, st As String
		Dim i, j As Short
		Dim Left(1) As String

		On Error Resume Next

		RangeCHK = False
		If TxtRange.Text = "" Then Exit Function
		sRng = Split(TxtRange.Text, ":")
		If UBound(sRng) = 1 Then
			For i = 0 To 1
				Left(i) = ""
				For j = Len(sRng(i)) To 1 Step -1
					Ts = Mid(sRng(i), j)
					If IsNumeric(Ts) Then
						Left(i) = Ts
					Else
						Exit For
					End If
				Next 
				If CDbl(Left(i)) = 0 Then
					MsgBox("範囲はB3:I3 のように指定してください")
					Exit Function
				End If
			Next 
		Else
			MsgBox("範囲はB3:I3 のように指定してください")
			Exit Function
		End If
		If Left(0) <> Left(1) Or Left(0) = "" Or Left(1) = "" Then
			MsgBox("範囲はB3:I3 のように指定してください")
			Exit Function
		End If
		TopRow = CShort(Left(0))
		RangeCHK = True
	End Function
	''' <summary>
	''' Splits the text into lines: lines containing ":" are space-joined into BNo(No) as times, and
	''' the rest go into CNo(No) as venues. "10:30" and "A" give BNo "10:30" and CNo "A". An empty
	''' line adds nothing, since it joins without a separator.
	''' </summary>
	Private Sub 試合進行セット(ByRef sStr As String, ByRef No As Short)
		Dim i As Short
		Dim s2() As String
		On Error Resume Next

		If sStr = "" Then Exit Sub
		s2 = Split(sStr, vbLf)
		For i = LBound(s2) To UBound(s2)
			If InStr(s2(i), ":") > 0 Then
				BNo(No) = BNo(No) & IIf(BNo(No) = "", "", " ") & s2(i)
			Else
				CNo(No) = CNo(No) & IIf(CNo(No) = "", "", " ") & s2(i)
			End If
		Next 
	End Sub

	''' <summary>
	''' Clears the four slot arrays to one "*" per slot of entry ix, then fills the slots that have
	''' a match in round Ft. Excel_out reads them right after the call.
	''' </summary>
	Private Sub Pair_INF(ByRef Ft As Short, ByRef ix As Short, ByRef L1LNo() As String)

		Dim i, j As Integer
		Dim No, K, ZZ As Short
		Dim s2() As String
		Dim s3() As String
		Dim s1 As String
		Dim s4() As String
		Dim s5 As String
		Dim CNT As Short
		Dim FFlg As Short
		Dim l As Short
		Dim LPFT, LL, MM As Integer
		Dim LPFTi As Integer
		Dim L1LNoF() As Boolean, L1LNo2() As Boolean
		On Error Resume Next


		ReDim PNo(wk(ix).cnt)
		ReDim ANo(wk(ix).cnt)
		ReDim BNo(wk(ix).cnt)
		ReDim CNo(wk(ix).cnt)
		ReDim L1LNoF(admin.lcnt(1))
		ReDim L1LNo2(admin.lcnt(1))

		For i = 1 To wk(ix).cnt
			PNo(i) = "*"
		Next 
		' In the final round of a type "3" entry, both sides go into slot 1, taken from slot 1 and
		' slot cnt. When either is found, FFlg skips the normal pass.
		If wk(ix).Tnmtype = "3" Then
			If Ft = wk(ix).Fight Then
				ZZ = 1
				LL = 1
				PNo(ZZ) = ""
				For i = 1 To 2
					j = Lx(LL, Ft, 3, ix)
					If j <> 0 Then
						FFlg = 1
						If Lin1(j).VNo <> 0 Then
							PNo(ZZ) = PNo(ZZ) & IIf(PNo(ZZ) = "", "", ",") & Lin1(j).VNo
						Else
							PNo(ZZ) = PNo(ZZ) & IIf(PNo(ZZ) = "", "", ",") & Replace(L1LNo(j), ",", " ")
						End If
					End If
					LL = wk(ix).cnt
				Next 
				If Ix3(ZZ, Ft, ix) <> 0 Then
					s2 = Split(Txt3(Ix3(ZZ, Ft, ix)).Text, vbLf)
					ANo(ZZ) = s2(0)
					If UBound(s2) > 0 Then
						s1 = Replace(Txt3(Ix3(ZZ, Ft, ix)).Text, s2(0), "", 1, 1)
						Call 試合進行セット(s1, ZZ)
					End If
				End If

				If Ix3_1(ZZ, Ft, ix) <> 0 Then
					s1 = Txt3(Ix3_1(ZZ, Ft, ix)).Text
					Call 試合進行セット(s1, ZZ)
				End If
			End If
		End If
		If FFlg <> 0 Then Exit Sub
		For ZZ = 1 To wk(ix).cnt
			j = 0
			' Each slot looks up the next-round item. L1LNoF makes sure each such item, and L1LNo2
			' each side, is written only once, even when several slots lead to it.
			j = CInt(Lx(ZZ, Ft + 1, 3, ix))
			If j <> 0 Then
				If L1LNoF(j) = True Then GoTo NEX_LL
				L1LNoF(j) = True
				PNo(ZZ) = ""
				s2 = Split(L1LNo(j), ",", , CompareMethod.Text)
				For LL = LBound(s2) To UBound(s2)
					If s2(LL) <> "" Then
						LPFT = Lx(CInt(s2(LL)), Ft, 1, ix)
						If LPFT <> 0 Then
							If L1LNo2(LPFT) = True Then GoTo NEX_LP
							L1LNo2(LPFT) = True
							' A side with a nonzero VNo is written as that number. Otherwise its
							' line-number list is joined with spaces and lands in Excel_out's text
							' branch.
							If Lin1(LPFT).VNo <> 0 Then
								PNo(ZZ) = PNo(ZZ) & IIf(PNo(ZZ) = "", "", ",") & Lin1(LPFT).VNo
							Else
								PNo(ZZ) = PNo(ZZ) & IIf(PNo(ZZ) = "", "", ",") & Replace(L1LNo(LPFT), ",", " ")
							End If
							' Once a side has a VNo, the other numbers in its list are removed
							' from this slot's items in every later round. Because L1LNo is the
							' caller's array, those removals hold for the rest of the run.
							If Lin1(LPFT).VNo <> 0 Then
								s3 = Split(L1LNo(LPFT), ",")
								For MM = LBound(s3) To UBound(s3)
									If s3(MM) <> "" And s3(MM) <> Lin1(LPFT).VNo Then
										s5 = s3(MM)
										For K = Ft + 1 To wk(ix).MaxFt
											LPFTi = Lx(ZZ, K, 3, ix)
											If LPFTi <> 0 Then
												s4 = Split(L1LNo(LPFTi), ",")
												s1 = ""
												For l = LBound(s4) To UBound(s4)
													If s4(l) <> s5 Then
														If s1 <> "" Then s1 = s1 & ","
														s1 = s1 & s4(l)
													End If
												Next 
												L1LNo(LPFTi) = s1
											End If
										Next 
									End If
								Next 
							End If
						End If
					End If
NEX_LP:
				Next 
				' The first line of the "TO" text is the match number. The remainder, with that
				' first line removed once, is parsed for times and venues, as is the whole "TY"
				' text.
				If Ix3(ZZ, Ft, ix) <> 0 Then
					s2 = Split(Txt3(Ix3(ZZ, Ft, ix)).Text, vbLf)
					ANo(ZZ) = s2(0)
					If UBound(s2) > 0 Then
						s1 = Replace(Txt3(Ix3(ZZ, Ft, ix)).Text, s2(0), "", 1, 1)
						Call 試合進行セット(s1, ZZ)
					End If
				End If
				If Ix3_1(ZZ, Ft, ix) <> 0 Then
					s1 = Txt3(Ix3_1(ZZ, Ft, ix)).Text
					Call 試合進行セット(s1, ZZ)
				End If
			End If
NEX_LL:
		Next 
		Exit Sub
	End Sub
	''' <summary>
	''' Fills the same arrays as Pair_INF, but collects the distinct sides of each next-round item
	''' in sdt. It writes them into the slot named by the item's first line number only when there
	''' are at least two.
	''' </summary>
	Private Sub Pair_INF2(ByRef Ft As Short, ByRef ix As Short, ByRef L1LNo() As String)
		Dim i As Integer
		Dim j As Integer
		Dim k As Short
		Dim l As Short
		Dim m As Short
		Dim LPFTo As Integer
		Dim LPFTi As Integer
		Dim s2() As String
		Dim s3() As String
		Dim s As String
		Dim f As Boolean
		Dim sdt() As sdt
		Dim n As Short
		Dim s1() As String
		Dim s4 As String
		Dim ZZO As Short
		Dim LPFT As Integer
		Dim ZZ As Short

		On Error Resume Next
		ReDim PNo(wk(ix).cnt)
		ReDim ANo(wk(ix).cnt)
		ReDim BNo(wk(ix).cnt)
		ReDim CNo(wk(ix).cnt)
		For i = 1 To wk(ix).cnt
			PNo(i) = "*"
		Next 

		If wk(ix).Tnmtype = "3" Then
			If Ft = wk(ix).Fight Then
				j = Lx(1, Ft, 3, ix)
				If j <> 0 Then
					k = 1
					If Lin1(j).VNo <> 0 Then
						PNo(1) = CStr(Lin1(j).VNo)
					Else
						PNo(1) = Replace(L1LNo(j), ",", " ")
					End If
				End If
				i = wk(ix).cnt
				j = Lx(i, Ft, 3, ix)
				If j <> 0 Then
					k = 1
					If Lin1(j).VNo <> 0 Then
						PNo(1) = PNo(1) & "," & Lin1(j).VNo
					Else
						PNo(1) = PNo(1) & "," & Replace(L1LNo(j), ",", " ")
					End If
				End If

				ZZO = 1
				If Ix3(ZZO, Ft, ix) <> 0 Then
					s3 = Split(Txt3(Ix3(ZZO, Ft, ix)).Text, vbLf)
					ANo(ZZO) = s3(0)
					If UBound(s3) > 0 Then
						s = Replace(Txt3(Ix3(ZZO, Ft, ix)).Text, s3(0), "", 1, 1)
						Call 試合進行セット(s, ZZO)
					End If
				End If

				If Ix3_1(ZZO, Ft, ix) <> 0 Then
					s = Txt3(Ix3_1(ZZO, Ft, ix)).Text
					Call 試合進行セット(s, ZZO)
				End If
			End If
		End If
		' k is 1 only when the final-round branch found a side, which skips the per-slot pass.
		If k = 0 Then
			For ZZO = 1 To wk(ix).cnt
				j = 0
				j = Lx(ZZO, Ft + 1, 3, ix)
				If j <> 0 Then
					s2 = Split(L1LNo(j), ",", , CompareMethod.Text)
					m = 0
					Erase sdt
					For i = LBound(s2) To UBound(s2)
						If s2(i) <> "" Then
							LPFTo = Lx(CInt(s2(i)), Ft, 1, ix)
							f = False
							For l = 1 To m
								If sdt(l).LNo = L1LNo(LPFTo) Then
									f = True
								End If
							Next 
							If f = False Then
								m = m + 1
								ReDim Preserve sdt(m)
								sdt(m).LNo = L1LNo(LPFTo)
								sdt(m).VNo = Lin1(LPFTo).VNo
								If Lin1(LPFTo).VNo <> 0 Then
									s3 = Split(L1LNo(LPFTo), ",")
									For n = LBound(s3) To UBound(s3)
										If s3(n) <> "" And s3(n) <> Lin1(LPFTo).VNo Then
											s4 = s3(n)
											For LPFT = Ft + 1 To wk(ix).MaxFt
												LPFTi = Lx(ZZO, LPFT, 3, ix)
												If LPFTi <> 0 Then
													s1 = Split(L1LNo(LPFTi), ",")
													s = ""
													For l = LBound(s1) To UBound(s1)
														If s1(l) <> s4 Then
															If s <> "" Then s = s & ","
															s = s & s1(l)
														End If
													Next 
													L1LNo(LPFTi) = s
												End If
											Next 
										End If
									Next 
								End If
							End If
						End If
					Next 
					If m >= 2 Then
						PNo(CInt(s2(0))) = ""
						k = 0
						For i = 1 To m
							If PNo(CInt(s2(0))) <> "" Then
								PNo(CInt(s2(0))) = PNo(CInt(s2(0))) & ","
							End If
							If sdt(i).VNo <> 0 Then
								PNo(CInt(s2(0))) = PNo(CInt(s2(0))) & sdt(i).VNo
							Else
								PNo(CInt(s2(0))) = PNo(CInt(s2(0))) & Replace(sdt(i).LNo, ",", " ")
							End If
						Next 
					End If

					If Ix3(ZZO, Ft, ix) <> 0 Then
						s3 = Split(Txt3(Ix3(ZZO, Ft, ix)).Text, vbLf)
						ANo(ZZO) = s3(0)
						If UBound(s3) > 0 Then
							s = Replace(Txt3(Ix3(ZZO, Ft, ix)).Text, s3(0), "", 1, 1)
							Call 試合進行セット(s, ZZO)
						End If
					End If

					If Ix3_1(ZZO, Ft, ix) <> 0 Then
						s = Txt3(Ix3_1(ZZO, Ft, ix)).Text
						Call 試合進行セット(s, ZZO)
					End If
				End If
			Next 
		End If
		Exit Sub
	End Sub

	''' <summary>
	''' Both index arrays are sized by the largest slot count and round count over all entries. A
	''' later Txt3 item with the same (No, Ft, Wx) overwrites an earlier one, and hidden ("2") or
	''' empty items are skipped.
	''' </summary>
	Private Sub Junban_index()
		Dim i As Integer
		Dim pIt1 As Short
		Dim pIt2 As Short
		Dim MaxWk As Short
		On Error Resume Next
		For i = 1 To admin.wkcnt
			If pIt1 < wk(i).cnt Then
				pIt1 = wk(i).cnt
			End If
			If pIt2 < wk(i).MaxFt Then
				pIt2 = wk(i).MaxFt
			End If
		Next 
		ReDim Ix3(pIt1, pIt2, admin.wkcnt)
		For i = 1 To admin.Tcnt(3)
			If Txt3(i).Visible <> "2" Then
				If Txt3(i).kind = "TO" And Txt3(i).Text <> "" Then
					Ix3(Txt3(i).No, Txt3(i).Ft, Txt3(i).Wx) = i
				End If
			End If
		Next 
		ReDim Ix3_1(pIt1, pIt2, admin.wkcnt)
		For i = 1 To admin.Tcnt(3)
			If Txt3(i).Visible <> "2" Then
				If Txt3(i).kind = "TY" And Txt3(i).Text <> "" Then
					Ix3_1(Txt3(i).No, Txt3(i).Ft, Txt3(i).Wx) = i
				End If
			End If
		Next 
	End Sub
	Private Sub Form12_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		On Error Resume Next

		' Releases Excel if the window is closed while objects are still held.
		Call ExcelClose()
		FormClose処理(Me, False)
	End Sub
	''' <summary>
	''' Picking a template also remembers its folder and name, so the next dialog opens there.
	''' </summary>
	Private Sub 参照_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 参照.Click
		On Error Resume Next
		CommonDialog1Open.InitialDirectory = TAISEN2.dir_Renamed
		CommonDialog1Open.Filter = "Excel|*.xls;*.xlsm;*.xlsx"
		If CommonDialog1Open.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			TAISEN2.dir_Renamed = DirectoryGet(CommonDialog1Open.FileName)
			TAISEN2.FILE = FileNameGet2(CommonDialog1Open.FileName)
			TxtPath.Text = CommonDialog1Open.FileName
		End If
		Err.Clear()
	End Sub
	Private Sub Form12_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Closed

		On Error Resume Next

		Call FormClose処理(Me, False)

	End Sub
End Class
