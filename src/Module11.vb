Module Module11
	''' <summary>
	''' Prefills an open dialog from two candidate paths. The first path wins when its folder
	''' exists, and its file name is filled in only if that file exists. Otherwise the second path's
	''' folder is used and ".tmt" is stripped from its name, so "C:\d\a.tmt" gives folder "C:\d" and
	''' name "a". Both fields are cleared first so earlier values never carry over.
	''' </summary>
	Public Sub CommonOpenSet(ByRef CmnDialog As OpenFileDialog, ByRef Fpath1 As String, ByRef Fpath2 As String)
		On Error Resume Next
		Dim wkDir As String
		CmnDialog.FileName = ""
		CmnDialog.InitialDirectory = ""
		If Fpath1 <> "" Then
			wkDir = DirectoryGet(Fpath1)
			If IO.Directory.Exists(wkDir) Then
				CmnDialog.InitialDirectory = wkDir
				If IO.File.Exists(Fpath1) Then CmnDialog.FileName = FileNameGet(Fpath1)
				' Leaving here keeps the second path from overriding a usable first folder.
				Exit Sub
			End If
		End If
		If Fpath2 <> "" Then
			wkDir = DirectoryGet(Fpath2)
			If IO.Directory.Exists(wkDir) Then
				CmnDialog.InitialDirectory = wkDir
				If IO.File.Exists(Fpath2) Then CmnDialog.FileName = Replace(FileNameGet(Fpath2), ".tmt", "")
			End If
		End If
	End Sub

	''' <summary>
	''' Unlike the open variant, folders are set without checking that they exist. The second path
	''' is used only when the first is empty or yields no file name, and its extension is removed.
	''' </summary>
	Public Sub CommonSaveSet(ByRef CmnDialog As SaveFileDialog, ByRef Fpath1 As String, ByRef Fpath2 As String)
		On Error Resume Next
		CmnDialog.FileName = ""
		If Fpath1 <> "" Then
			CmnDialog.InitialDirectory = DirectoryGet(Fpath1)
			CmnDialog.FileName = FileNameGet(Fpath1)
			If CmnDialog.FileName = "" Then
				If Fpath2 <> "" Then
					CmnDialog.InitialDirectory = DirectoryGet(Fpath2)
					CmnDialog.FileName = RemoveExtension(FileNameGet(Fpath2))
				End If
			End If
		Else
			If Fpath2 <> "" Then
				CmnDialog.InitialDirectory = DirectoryGet(Fpath2)
				CmnDialog.FileName = RemoveExtension(FileNameGet(Fpath2))
			End If
		End If
	End Sub
	''' <summary>
	''' Reports whether No appears in a comma-separated list. Non-numeric items are skipped and
	''' items are compared as numbers, so "1, 3,5" with No=3 gives True because " 3" parses as 3.
	''' Empty input gives False.
	''' </summary>
	Public Function InStr1(ByRef StNo As String, ByRef No As Short) As Boolean
		On Error Resume Next
		Dim W0() As String
		Dim i, wMin, wMax As Short
		InStr1 = False

		If StNo = "" Then Exit Function
		W0 = Split(StNo, ",", , CompareMethod.Text)
		wMin = LBound(W0)
		wMax = UBound(W0)
		For i = wMin To wMax
			If IsNumeric(W0(i)) Then
				If No = CDbl(W0(i)) Then
					InStr1 = True
					Exit For
				End If
			End If
		Next
	End Function

	Public Function データ有無() As Boolean
		On Error Resume Next
		Dim i As Short
		'ﾃﾞｰﾀの有無の確認
		データ有無 = False
		' Scans the first admin.wkcnt entries of wk starting at 1; a zero count leaves the result
		' False.
		For i = 1 To admin.wkcnt
			If wk(i).cnt <> 0 Then
				データ有無 = True
				Exit For
			End If
		Next
	End Function
	''' <summary>
	''' True only when every comma item of Str2 is also an item of Str1, compared as exact strings.
	''' "a,b,c" with "c,a" gives True, while "a,d" gives False. Either string empty gives False.
	''' </summary>
	Public Function InStr2(ByRef Str1 As String, ByRef Str2 As String) As Boolean
		On Error Resume Next
		Dim ss() As String
		Dim w() As String
		Dim i, j As Short
		Dim kaku As Boolean
		InStr2 = False
		If Str1 = "" Or Str2 = "" Then Exit Function
		ss = Split(Str1, ",", , CompareMethod.Text)
		w = Split(Str2, ",", , CompareMethod.Text)
		For j = LBound(w) To UBound(w)
			kaku = False
			For i = LBound(ss) To UBound(ss)
				If w(j) = ss(i) Then
					kaku = True
					Exit For
				End If
			Next
			' One missing item ends the search with the False set above.
			If kaku = False Then Exit Function
		Next
		InStr2 = True
	End Function
	''' <summary>
	''' The line count from the LF split is multiplied by MSz(ix).h when VH is "H", else by its
	''' width, so "a" &amp; vbLf &amp; "b" with "H" gives 2*h. Empty text gives 0.
	''' </summary>
	Public Function HabaGet(ByRef txt As txdt, ByRef ix As Short) As Single
		On Error Resume Next
		Dim s() As String
		Dim siz As Short
		HabaGet = 0
		If txt.Text <> "" Then
			s = Split(txt.Text, vbLf)
			siz = UBound(s) + 1
			If txt.VH = "H" Then
				HabaGet = MSz(ix).h * siz
			Else
				HabaGet = MSz(ix).w * siz
			End If
		End If
	End Function

	Public Function HeightGet(ByRef ix As Short) As Single
		On Error Resume Next
		Dim I, J, Tc As Short
		Dim S() As String
		Dim Mj As String
		Dim Hg As Single
		' Starts from one line height and raises it to the tallest Txt1 entry among the first
		' admin.Tcnt(1) whose Visible is "0" and Wx equals ix.
		HeightGet = MSz(ix).h
		Tc = admin.Tcnt(1)
		For J = 1 To Tc
			If Txt1(J).Visible = "0" And Txt1(J).Wx = ix Then
				If Txt1(J).Text <> "" Then
					' CR becomes LF, so CRLF yields an empty piece; the empty-line check below
					' keeps it from adding height.
					Mj = Replace(Txt1(J).Text, vbCr, vbLf)
					S = Split(Mj, vbLf)
					Hg = 0
					For I = LBound(S) To UBound(S)
						If S(I) <> "" Then
							Hg += MSz(ix).h
						End If
					Next
					If Hg > HeightGet Then
						HeightGet = Hg
					End If
				End If
			End If
		Next
	End Function

	''' <summary>
	''' Returns the first non-empty comma item, so ",7,2" gives 7. There is no error handler, so a
	''' non-numeric first item raises to the caller.
	''' </summary>
	Public Function GetFirstNo(ByRef sStr As String) As Short
		Dim ss() As String, s As Short

		GetFirstNo = 0
		If sStr = "" Then Exit Function
		ss = Split(sStr, ",", , CompareMethod.Text)
		For s = LBound(ss) To UBound(ss)
			If ss(s) <> "" Then
				GetFirstNo = CShort(ss(s))
				Exit For
			End If
		Next
	End Function

	Public Function Syozoku_Set(ByRef moj As String) As String
		On Error Resume Next
		Dim w_moj As String
		'所属の(、)を揃える
		If moj <> "" Then
			' A zero setting wraps the text in ASCII parentheses, replacing an ASCII or full-width
			' bracket already at either end, so "（abc）" and "abc" both give "(abc)".
			If wk(ix).SyozokuKakko = 0 Then
				w_moj = moj
				If Left(w_moj, 1) = "(" Or Left(w_moj, 1) = "（" Then
					w_moj = "(" + Mid(w_moj, 2)
				Else
					w_moj = "(" + w_moj
				End If
				If Right(w_moj, 1) = ")" Or Right(w_moj, 1) = "）" Then
					w_moj = Left(w_moj, Len(w_moj) - 1) + ")"
				Else
					w_moj = w_moj + ")"
				End If
				Syozoku_Set = w_moj
			Else
				Syozoku_Set = moj
			End If
		Else
			Syozoku_Set = ""
		End If
	End Function

	Public Function Syozoku_Cut(ByRef moj As String) As String
		On Error Resume Next
		Dim w_moj As String
		Syozoku_Cut = ""
		If moj = "" Then Exit Function
		w_moj = moj
		' The tests read the original text while the working copy is trimmed, so "(abc)" gives
		' "abc".
		If Left(moj, 1) = "(" Or Left(moj, 1) = "（" Then
			w_moj = Mid(w_moj, 2)
		End If
		If Right(moj, 1) = ")" Or Right(moj, 1) = "）" Then
			w_moj = Mid(w_moj, 1, Len(w_moj) - 1)
		End If
		Syozoku_Cut = w_moj
	End Function

	Public Function CTL_Cut(ByRef sStr As String) As String
		On Error Resume Next
		Dim s As String
		CTL_Cut = sStr
		If sStr = "" Then Exit Function
		' Only a final character with code 0 to 31 is dropped. Then "a"&vbCrLf&vbCrLf&"b"&vbCr
		' folds to "a"&vbLf&"b".
		s = Asc(Right(sStr, 1))
		If s >= 0 And s <= 31 Then
			CTL_Cut = Left(sStr, Len(sStr) - 1)
		End If
		CTL_Cut = Replace(CTL_Cut, vbCrLf, vbLf)
		CTL_Cut = Replace(CTL_Cut, vbCr, vbLf)
		CTL_Cut = Replace(CTL_Cut, vbLf + vbLf, vbLf)
	End Function

	Public Function LineFeedUni(sStr As String) As String
		On Error Resume Next
		LineFeedUni = sStr
		If sStr = "" Then Exit Function
		' sStr is ByRef, so the caller's variable is rewritten too.
		sStr = Replace(sStr, vbCrLf, vbLf)
		sStr = Replace(sStr, vbCr, vbLf)
		LineFeedUni = sStr
	End Function

	Public Function NumCheck(ByRef sStr As String) As Boolean
		On Error Resume Next
		Dim t As Short
		NumCheck = False
		' "12" passes, while "12.5", " 12" and "012" differ from the string form of their integer
		' part and fail.
		t = Int(CDbl(sStr))
		If sStr = CStr(t) Then
			NumCheck = True
		End If
	End Function

	Public Function IsAlphabet(ByRef Value As String) As Boolean
		Dim idx As Integer
		Dim strLen As Integer
		strLen = Len(Value)
		' Each character must match [a-zA-Z]; an empty string passes because the loop never runs.
		For idx = 1 To strLen
			If Not Mid(Value, idx, 1) Like "[a-zA-Z]" Then Exit Function
		Next
		IsAlphabet = True
	End Function
	' ByVal: a ByRef cell value is written back after the call, and Mono raises CellValueChanged then.
	Public Function Nz(ByVal Value As Object, Optional ByVal ValueIfNull As Object = Nothing) As String
		On Error Resume Next
		Dim wValueIfNull As Object
		Nz = ""
		' A missing fallback becomes an empty string.
		If ValueIfNull Is Nothing Then
			wValueIfNull = Space(0)
		Else
			wValueIfNull = ValueIfNull
		End If
		' DBNull and Nothing both map to the fallback; any other value uses ToString.
		If IsDBNull(Value) Or Value Is Nothing Then
			Nz = CStr(wValueIfNull)
		Else
			Nz = Value.ToString()
		End If
	End Function
End Module
