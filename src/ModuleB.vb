Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Module ModuleB
	
	' フォント変更関連
	Public Structure Fpdt
		Dim O_Fp As Short
		Dim N_Fp As Short
		Dim c As Short
	End Structure
	
    ''' <summary>
    ''' Applies a bsdt to all text in the box. The four style flags are OR-ed into one FontStyle,
    ''' FontSize goes to the Font constructor as points with no TwipsPerPixelX scaling, and
    ''' ForeColor is read as an OLE color value.
    ''' </summary>
    Public Sub Bs_To_RTxt(ByRef Bs As bsdt, ByRef RTxt As System.Windows.Forms.RichTextBox)
        On Error Resume Next

        With RTxt
            ' Selecting from 0 over the whole text length makes the SelectionFont and
            ' SelectionColor assignments below cover every character.
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
            Dim FontStyle As FontStyle = FontStyle.Regular
            If Bs.FontBold Then FontStyle = FontStyle Or FontStyle.Bold
            If Bs.FontItalic Then FontStyle = FontStyle Or FontStyle.Italic
            If Bs.FontUnderline Then FontStyle = FontStyle Or FontStyle.Underline
            If Bs.FontStrikeThru Then FontStyle = FontStyle Or FontStyle.Strikeout
            Dim SelectionFont As Font = .SelectionFont
            .SelectionFont = New Font(Bs.FontName, Bs.FontSize, FontStyle)
            .SelectionColor = System.Drawing.ColorTranslator.FromOle(Bs.ForeColor)
        End With
    End Sub

    ''' <summary>
    ''' Builds a Font from a bsdt for drawing and measuring. A FontSize of 0 falls back to 9, and
    ''' the size is then multiplied by TwipsPerPixelX, so FontSize 0 gives an em size of 9 *
    ''' TwipsPerPixelX and FontSize 12 gives 12 * TwipsPerPixelX.
    ''' </summary>
    Public Sub Bs_To_Obj(ByVal bse As bsdt, ByRef Pfnt As Font, ByRef r As Single)
        On Error Resume Next

        Dim FontStyle As FontStyle = FontStyle.Regular
        If bse.FontBold Then FontStyle = FontStyle Or FontStyle.Bold
        If bse.FontItalic Then FontStyle = FontStyle Or FontStyle.Italic
        If bse.FontUnderline Then FontStyle = FontStyle Or FontStyle.Underline
        If bse.FontStrikeThru Then FontStyle = FontStyle Or FontStyle.Strikeout
        Pfnt = New Font(bse.FontName, (If((bse.FontSize = 0), 9, bse.FontSize)) * TwipsPerPixelX, FontStyle)
    End Sub
	
	''' <summary>
	''' Same conversion as Bs_To_Obj, but the bsdt is looked up as BFont(txt.Fontp). If Fontp is
	''' outside BFont, the lookups raise errors that are skipped, so Pfnt keeps whatever it held
	''' before the call; the error is cleared before returning.
	''' </summary>
	Public Sub Txt_To_Obj(ByRef txt As txdt, ByRef Pfnt As Font, ByRef r As Single)
		On Error Resume Next
		
		Dim fp As Integer

        fp = txt.Fontp

        Dim FontStyle As FontStyle = FontStyle.Regular
        If BFont(fp).FontBold Then FontStyle = FontStyle Or FontStyle.Bold
        If BFont(fp).FontItalic Then FontStyle = FontStyle Or FontStyle.Italic
        If BFont(fp).FontUnderline Then FontStyle = FontStyle Or FontStyle.Underline
        If BFont(fp).FontStrikeThru Then FontStyle = FontStyle Or FontStyle.Strikeout

		Pfnt = New Font(BFont(fp).FontName, ((If((BFont(fp).FontSize = 0), 9, BFont(fp).FontSize)) * TwipsPerPixelX), FontStyle)
		
		If Err.Number <> 0 Then
			Err.Clear()
		End If
		
	End Sub
	
    ''' <summary>
    ''' Reads the RichTextBox's current selection back into a bsdt. FontSize is taken from RTxt.Tag
    ''' rather than from the selection's font, so the Tag must hold a value CSng can convert, or
    ''' FontSize keeps its old value. When the selection spans several fonts SelectionFont is
    ''' Nothing, each failing read is skipped, and the name and style fields keep their old values.
    ''' </summary>
    Public Sub RTxt_To_Bs(ByRef RTxt As System.Windows.Forms.RichTextBox, ByRef bse As bsdt)
        On Error Resume Next

        bse.ForeColor = System.Drawing.ColorTranslator.ToOle(RTxt.SelectionColor)
        bse.FontName = RTxt.SelectionFont.Name
        bse.FontSize = CSng(RTxt.Tag)
        bse.FontUnderline = RTxt.SelectionFont.Underline
        bse.FontBold = RTxt.SelectionFont.Bold
        bse.FontItalic = RTxt.SelectionFont.Italic
        bse.FontStrikeThru = RTxt.SelectionFont.Strikeout

        If Err.Number <> 0 Then
            Err.Clear()
        End If
    End Sub
	
	''' <summary>
	''' Copies the seven font fields of BFont(txt.Fontp) into bse one by one; with an invalid Fontp
	''' every copy fails and bse is left as it was.
	''' </summary>
	Public Sub Txt_To_Bs(ByRef bse As bsdt, ByRef txt As txdt)
        On Error Resume Next

        Dim fp As Integer

        fp = txt.Fontp

        bse.ForeColor = BFont(fp).ForeColor
		bse.FontName = BFont(fp).FontName
		bse.FontSize = BFont(fp).FontSize
		bse.FontUnderline = BFont(fp).FontUnderline
		bse.FontBold = BFont(fp).FontBold
		bse.FontItalic = BFont(fp).FontItalic
		bse.FontStrikeThru = BFont(fp).FontStrikeThru
		
		If Err.Number <> 0 Then
			Call Err.Clear()
		End If

    End Sub
	
    ''' <summary>
    ''' Opens a FontDialog preloaded from tFont, where a FontSize of 0 shows as 9 points. Unless the
    ''' user cancels, it writes the chosen name, size, styles and OLE color back into tFont and
    ''' returns True; on cancel tFont is untouched and the result is False.
    ''' </summary>
    Public Function BsFontCheck(ByRef tFont As bsdt) As Boolean
        On Error Resume Next

        Dim FontCheck As Boolean = False

        Dim w_fnt As FontDialog = New FontDialog
        Dim w_Font As Font
        Dim Fsty As FontStyle = FontStyle.Regular
        If tFont.FontBold Then Fsty = Fsty Or FontStyle.Bold
        If tFont.FontItalic Then Fsty = Fsty Or FontStyle.Italic
        If tFont.FontUnderline Then Fsty = Fsty Or FontStyle.Underline
        If tFont.FontStrikeThru Then Fsty = Fsty Or FontStyle.Strikeout
        w_fnt.Font = New Font(tFont.FontName, (If((tFont.FontSize = 0), 9, tFont.FontSize)), Fsty)
        w_fnt.Color = System.Drawing.ColorTranslator.FromOle(tFont.ForeColor)

        w_fnt.FontMustExist = True
        w_fnt.ShowColor = True
        w_fnt.ShowEffects = True
        w_fnt.FixedPitchOnly = False
        w_fnt.AllowVectorFonts = True


        ' Every dialog result other than Cancel is treated as acceptance.
        If w_fnt.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then

            FontCheck = True
            ' Math.Round rounds halves to the even neighbour, so a choice of 10.5 points is stored
            ' as 10 and 11.5 as 12.
            tFont.FontSize = System.Math.Round(w_fnt.Font.Size)
            tFont.FontBold = w_fnt.Font.Bold
            tFont.FontItalic = w_fnt.Font.Italic
            tFont.FontName = w_fnt.Font.Name
            tFont.FontStrikeThru = w_fnt.Font.Strikeout
            tFont.FontUnderline = w_fnt.Font.Underline
            tFont.ForeColor = System.Drawing.ColorTranslator.ToOle(w_fnt.Color)
        End If
        w_fnt.Dispose()

        ' Errors other than 32755 are cleared here; 32755 stays set in Err for the caller. In
        ' every case the return value is FontCheck.
        Select Case Err.Number
            Case 0
            Case 32755  'キャンセル
            Case Else
                Err.Clear()
        End Select

        Return FontCheck
    End Function

    ''' <summary>
    ''' Maps a category number to its text array and, where one array holds several kinds, to the
    ''' kind code, then returns the first matching Fontp from GetFirstFontP. Txt3 is split by TO and
    ''' TY, and TxtA by TM and BT; a number with no Case, such as 1 to 4, returns 0.
    ''' </summary>
    Public Function SetFp(ByRef Idx As Short) As Short
        On Error Resume Next

        SetFp = 0

        Select Case Idx
            Case 5
                SetFp = GetFirstFontP(Txt5, admin.Tcnt(5), "")
            Case 6
                SetFp = GetFirstFontP(Txt3, admin.Tcnt(3), "TO")
            Case 7
                SetFp = GetFirstFontP(Txt7, admin.Tcnt(7), "")
            Case 8
                SetFp = GetFirstFontP(Txt8, admin.Tcnt(8), "")
            Case 9
                SetFp = GetFirstFontP(Txt2, admin.Tcnt(2), "")
            Case 10
                SetFp = GetFirstFontP(Txt6, admin.Tcnt(6), "")
            Case 0
                SetFp = GetFirstFontP(Txt9, admin.Tcnt(9), "")
            Case 11
                SetFp = GetFirstFontP(TxtA, admin.Tcnt(10), "TM")
            Case 12
                SetFp = GetFirstFontP(Txt3, admin.Tcnt(3), "TY")
            Case 13
                SetFp = GetFirstFontP(TxtA, admin.Tcnt(10), "BT")
            Case 14
                SetFp = GetFirstFontP(Txt4, admin.Tcnt(4), "TK")
        End Select

    End Function

    ''' <summary>
    ''' Returns the Fontp of the first entry from 1 to cnt whose Wx equals ix (not a parameter here)
    ''' and whose Visible is "0". A non-empty kind must also equal the entry's kind, while an empty
    ''' kind matches any entry. Index 0 is never examined, and 0 is returned when nothing matches.
    ''' </summary>
    Public Function GetFirstFontP(ByRef txt() As txdt, ByRef cnt As Short, ByRef kind As String) As Object

        On Error Resume Next
        Dim i As Short

        GetFirstFontP = 0

        For i = 1 To cnt
            If txt(i).Wx = ix And txt(i).Visible = "0" Then
                If kind = "" Then
                    GetFirstFontP = txt(i).Fontp
                    Exit For
                Else
                    If txt(i).kind = kind Then
                        GetFirstFontP = txt(i).Fontp
                        Exit For
                    End If
                End If
            End If
        Next i

    End Function
	
    ''' <summary>
    ''' Refreshes admin.Fontx for one category with the index most of its texts use, found by
    ''' GetTxtFp; categories 1 to 4 all read Txt5, each with its own kind code. Category 10 reads
    ''' Txt8 with kind CT here, while SetFp reads Txt6 for 10. The result is 0 in every case, and an
    ''' Idx outside 0 to 14 changes nothing.
    ''' </summary>
    Public Function BFONT_UPD(ByRef Idx As Short) As Short
        '基本フォント管理領域更新

        On Error Resume Next

        Select Case (Idx)
            Case 0 : admin.Fontx(Idx) = GetTxtFp(Txt9, admin.Tcnt(9), "TD", Idx)     '結果詳細
            Case 1 : admin.Fontx(Idx) = GetTxtFp(Txt5, admin.Tcnt(5), "NI", Idx)     '番号
            Case 2 : admin.Fontx(Idx) = GetTxtFp(Txt5, admin.Tcnt(5), "NN", Idx)     '姓名
            Case 3 : admin.Fontx(Idx) = GetTxtFp(Txt5, admin.Tcnt(5), "NS", Idx)     '所属
            Case 4 : admin.Fontx(Idx) = GetTxtFp(Txt5, admin.Tcnt(5), "NO", Idx)     'その他
            Case 5 : admin.Fontx(Idx) = GetTxtFp(Txt5, admin.Tcnt(5), "TP", Idx)     '得点
            Case 6 : admin.Fontx(Idx) = GetTxtFp(Txt3, admin.Tcnt(3), "TO", Idx)     '試合番号
            Case 7 : admin.Fontx(Idx) = GetTxtFp(Txt7, admin.Tcnt(7), "CW", Idx)     '単語
            Case 8 : admin.Fontx(Idx) = GetTxtFp(Txt8, admin.Tcnt(8), "TG", Idx)     'ページ数
            Case 9 : admin.Fontx(Idx) = GetTxtFp(Txt2, admin.Tcnt(2), "TV", Idx)     '優勝者名
            Case 10 : admin.Fontx(Idx) = GetTxtFp(Txt8, admin.Tcnt(8), "CT", Idx)    'コメント
            Case 11 : admin.Fontx(Idx) = GetTxtFp(TxtA, admin.Tcnt(10), "TM", Idx)   '現在時刻
            Case 12 : admin.Fontx(Idx) = GetTxtFp(Txt3, admin.Tcnt(3), "TY", Idx)    '試合進行表
            Case 13 : admin.Fontx(Idx) = GetTxtFp(TxtA, admin.Tcnt(10), "BT", Idx)   '分割日付
            Case 14 : admin.Fontx(Idx) = GetTxtFp(Txt4, admin.Tcnt(4), "TK", Idx)    'チーム名
        End Select

        Return 0
    End Function
	
	''' <summary>
	''' Finds the most used Fontp among entries 1 to cnt whose kind equals kind, without looking at
	''' Wx or Visible. F collects one slot per distinct Fontp with its use count; the highest count
	''' wins, and a tie goes to the index met first. Example: Fontp values 3, 5, 5, 3 give counts 2
	''' and 2, so 3 is returned. With no entry of that kind, the current admin.Fontx(kk) is returned
	''' unchanged.
	''' </summary>
	Public Function GetTxtFp(ByRef txt() As txdt, ByRef cnt As Short, ByVal kind As String, ByVal kk As Short) As Short
		On Error Resume Next
		Dim Ccnt, End_Renamed, i, fp As Short
        Dim Flg As Boolean
		Dim T As Short
		Dim F() As Fpdt

        T = 0
		
		GetTxtFp = admin.Fontx(kk)
		
				
		For Ccnt = 1 To cnt
			If kind = txt(Ccnt).kind Then
                Flg = False
                ' Looks for a slot already holding this Fontp; on a hit, i is left pointing at it.
                For i = 1 To T
                    If F(i).O_Fp = txt(Ccnt).Fontp Then
                        Flg = True
                        Exit For
                    End If
                Next i
                ' A new Fontp gets a fresh slot at the end of F. F is used from index 1, with slot
                ' 0 left empty, and i is set to the new slot so the count below lands there; its c
                ' starts at 0.
                If Flg = False Then
                    T = T + 1                           'フォントの種類をカウントするため
                    ReDim Preserve F(T)
                    F(T).O_Fp = txt(Ccnt).Fontp
                    i = T
                End If
                F(i).c = F(i).c + 1                     'フォントの使用をカウントするため

			End If
		Next Ccnt
		
        ' Picks the slot with the largest c; the strict comparison keeps the earliest slot on a
        ' tie.
        If T > 0 Then
            i = 0
            End_Renamed = 0
            For Ccnt = 1 To T
                If i < F(Ccnt).c Then
                    i = F(Ccnt).c
                    End_Renamed = Ccnt
                End If
            Next Ccnt

            If End_Renamed <> 0 Then
                GetTxtFp = F(End_Renamed).O_Fp
            End If
        End If
        Erase F
	End Function
	
    ''' <summary>
    ''' Returns the Fontp of the first entry from 1 to cnt whose Wx equals the outer ix, with no
    ''' kind or Visible test. It returns 0 when none matches, and FontChange then falls back to the
    ''' category number.
    ''' </summary>
    Public Function FontPGet(ByRef txt() As txdt, ByRef cnt As Short) As Short
        '代表のフォントポインタを取得する

        On Error Resume Next
        Dim i As Short

        FontPGet = 0

        For i = 1 To cnt
            If txt(i).Wx = ix Then
                FontPGet = txt(i).Fontp
                Exit For
            End If
        Next i

    End Function
	
	''' <summary>
	''' Like FontPGet, but the entry's kind must also equal kindGet(Index), so one array holding
	''' several categories can be searched per category.
	''' </summary>
	Public Function FontPGet2(ByRef txt() As txdt, ByRef cnt As Short, ByRef Index As Short) As Short
		'代表のフォントポインタを取得する
		
		On Error Resume Next
		Dim i As Short
		Dim kind As String
		
		FontPGet2 = 0
		
		For i = 1 To cnt
			If txt(i).Wx = ix Then
				kind = kindGet(Index)
				If txt(i).kind = kind Then
					FontPGet2 = txt(i).Fontp
					Exit For
				End If
			End If
		Next i
		
	End Function
	
    ''' <summary>
    ''' Lets the user change the font of category Index. It finds the index currently in use, from
    ''' the active text when Flg is "P" and otherwise from the first text in that category's array.
    ''' It edits a copy of that BFont entry in BsFontCheck; on acceptance it registers the copy,
    ''' stores it in BFont and admin.Fontx(Index), passes it to FontUpProc and calls TmpSave. It
    ''' returns True only on that path. Flg is ByRef, so an empty Flg comes back as "W" or "P" after
    ''' the prompt. FontUpProc receives P_knd as its mode, and the lookups use the outer ix rather
    ''' than this parameter.
    ''' </summary>
    Public Function FontChange(ByRef Index As Short, ByRef Flg As String, ByRef ix As Short) As Boolean
        '選択枠内のフォント番号が${index}であるテキストのフォント設定を行う

        On Error Resume Next
        Dim i As Short
        Dim VicIdx As Short
        Dim Fp As Short
        Dim Temp As bsdt
        ' Label for the prompt and the TmpSave caption; Switch yields Nothing for an Index outside
        ' 0 to 14.
        Dim moji As String = Switch(Index = 1, "番号", Index = 2, "名前", Index = 3, "所属", Index = 4, "その他", Index = 5, "得点", Index = 6, "試合番号", Index = 7, "単語", Index = 8, "ページ数", Index = 9, "優勝者", Index = 10, "コメント", Index = 0, "結果詳細", Index = 11, "現在時刻", Index = 12, "試合進行予定表", Index = 13, "分割日付", Index = 14, "勝ち上がりチーム名")
        Dim IdxX As String

        '種々チェック
        Select Case Flg
            Case "P"
                Select Case Index
                    Case 1 To 4
                        i = FontPGet2(Txt1, admin.Tcnt(1), Index)
                    Case 9
                        VicIdx = VicTxtGet(ActL)
                        i = Txt2(VicIdx).Fontp
                    Case Else
                        i = ActT.Fontp
                End Select
            Case Else
                Select Case Index
                    Case 1 To 4     '番号・姓名
                        i = FontPGet2(Txt1, admin.Tcnt(1), Index)
                    Case 5          '得点
                        i = FontPGet(Txt5, admin.Tcnt(5))
                    Case 6          '試合番号
                        i = FontPGet(Txt3, admin.Tcnt(3))
                    Case 7          '単語
                        i = FontPGet(Txt7, admin.Tcnt(7))
                    Case 8          'ページ数
                        i = FontPGet(Txt8, admin.Tcnt(8))
                    Case 9          '優勝者名
                        VicIdx = VicTxtGet(ActL)
                        i = Txt2(VicIdx).Fontp
                    Case 10         'コメント
                        i = FontPGet(Txt6, admin.Tcnt(6))
                    Case 0          '結果詳細
                        i = FontPGet(Txt9, admin.Tcnt(9))
                    Case 11         '現在時刻
                        i = FontPGet(TxtA, admin.Tcnt(10))
                    Case 12         '試合進行表
                        i = FontPGet(Txt3, admin.Tcnt(3))
                    Case 13         '分割日付
                        i = FontPGet(TxtA, admin.Tcnt(10))
                    Case 14         'チーム名
                        i = FontPGet(Txt4, admin.Tcnt(4))
                End Select
                ' With no matching text, the category number itself is used as the font index.
                ' This is the slot 基本フォントセット maps category i to when it defaults that slot.
                If i = 0 Then i = Index
        End Select

        FontChange = False

        ' BsFontCheck edits Temp; BFont is written only after the user accepts the dialog and,
        ' when asked, does not cancel the prompt.
        Temp = CommonUtil.ObjCopy(BFont(i))

        If BsFontCheck(Temp) = True Then

            If Flg = "" Then
                ' The answer reuses i. Yes means every text of this category in the frame ("W"),
                ' No means only the chosen one ("P"), and Cancel leaves through E_Cancel with a
                ' False result and nothing stored.
                i = MsgBox("枠内の全" & (moji) & "変更の場合は、(Y)を" & (vbLf) & "指定" & (moji) & "のみ変更の場合は、(N)をクリックして下さい", MsgBoxStyle.YesNoCancel)
                If i = MsgBoxResult.Cancel Then GoTo E_Cancel
                Flg = IIf(i = vbYes, "W", "P")
            End If

            ' FontRegist supplies the slot for the edited font, and BFont(Fp) is then set to Temp,
            ' so that slot holds exactly what the user chose.
            Fp = FontRegist(Temp)
            BFont(Fp) = Temp
            admin.Fontx(Index) = Fp
            IdxX = CStr(Index)
            ' The category goes over as a string because FontUpProc and FontUpdt accept a
            ' comma-separated list of categories.
            Call FontUpProc(IdxX, P_knd, Fp, ix)

            FontChange = True

            Call TmpSave((moji & "変更"), True)

            Exit Function
        End If

' Reached when the prompt is cancelled or when BsFontCheck returns False; any pending error,
' including 32755, is cleared and FontChange stays False.
E_Cancel:
        Select Case Err.Number
            Case 0
            Case 32755
            Case Else
        End Select
        Err.Clear()

        Exit Function
	End Function
	
    ''' <summary>
    ''' Chooses the text array and kind code for a category list and hands them to FontUpdt. P_idx
    ''' is split on commas: with more than one part, a first part of 1 to 4 selects the Txt1 group;
    ''' otherwise the first part is taken as the number. Example: "1,3" goes to Txt1, and "12" goes
    ''' to Txt3 with kind TY. Category 8 always runs in mode "A" and 9 in mode "W", whatever P_knd
    ''' holds.
    ''' </summary>
    Public Sub FontUpProc(ByRef P_idx As String, ByRef P_knd As String, ByRef Fp As Short, ByRef ix As Short)
        On Error Resume Next

        Dim T As String
        Dim X As Short
        Dim Wk() As String = Split(P_idx, ",")

        If UBound(Wk) > 0 Then
            Select Case Wk(0)
                Case "1", "2", "3", "4"
                    T = 1
                Case Else
                    T = CShort(Wk(0))
            End Select
        Else
            T = CShort(Wk(0))
        End If

        Select Case T
            Case 1
                Call FontUpdt(Txt1, admin.Tcnt(1), Fp, P_idx, P_knd, "", ix)
            Case 5
                Call FontUpdt(Txt5, admin.Tcnt(5), Fp, P_idx, P_knd, "", ix)
            Case 6
                Call FontUpdt(Txt3, admin.Tcnt(3), Fp, P_idx, P_knd, "TO", ix)
            Case 7
                Call FontUpdt(Txt7, admin.Tcnt(7), Fp, P_idx, P_knd, "", ix)
            Case 8
                Call FontUpdt(Txt8, admin.Tcnt(8), Fp, P_idx, "A", "", ix)
            Case 9
                Call FontUpdt(Txt2, admin.Tcnt(2), Fp, P_idx, "W", "", ix)
            Case 10
                Call FontUpdt(Txt6, admin.Tcnt(6), Fp, P_idx, P_knd, "", ix)
            Case 0
                Call FontUpdt(Txt9, admin.Tcnt(9), Fp, P_idx, P_knd, "", ix)
            Case 11
                Call FontUpdt(TxtA, admin.Tcnt(10), Fp, P_idx, P_knd, "TM", ix)
            Case 12
                Call FontUpdt(Txt3, admin.Tcnt(3), Fp, P_idx, P_knd, "TY", ix)
            Case 13
                Call FontUpdt(TxtA, admin.Tcnt(10), Fp, P_idx, P_knd, "BT", ix)
            Case 14
                Call FontUpdt(Txt4, admin.Tcnt(4), Fp, P_idx, P_knd, "TK", ix)

        End Select

    End Sub
	
    ''' <summary>
    ''' Moves texts to font index NewFp, then re-measures and re-positions them. Flg picks the
    ''' scope: "P" the active or selected text, "W" the texts whose Wx equals ix, and "A" texts of
    ''' every Wx. The category number ket is derived from p_idx as in FontUpProc, with any list
    ''' counted as 1. wk(ix) and MSz(ix) are copied to tmpwk and tmpMSz, and MSz(ix).yagura is held
    ''' at "0" during the update and restored at the end.
    ''' </summary>
    Public Sub FontUpdt(ByRef txt() As txdt, ByRef cnt As Short, ByRef NewFp As Short, ByVal p_idx As String, ByRef Flg As String, ByRef kind As String, ByRef ix As Short)
        Dim i As Short
        Dim TempTxt As Short
        Dim col As Short
        Dim START As Short
        Dim End_Renamed As Short
        Dim tyagura As Short
        Dim MojIdx As Short
        Dim fp As Short
        Dim Flg2 As Boolean
        Dim wdth As Single

        On Error Resume Next
        '座標更新で桁数を1にするため
        tmpwk = wk(ix)
        tmpMSz = MSz(ix)

        tyagura = MSz(ix).yagura


        MSz(ix).yagura = "0"
        Dim ket As Short
        Dim wkIdx() As String = Split(p_idx, ",")
        If UBound(wkIdx) > 0 Then
            ket = 1
        Else
            ket = CShort(wkIdx(0))
        End If

        Select Case (Flg)

            Case "P"
                Select Case (ket)
                    Case 1  '1･2･3･4
                        For col = LBound(wkIdx) To UBound(wkIdx)
                            If wkIdx(col) <> "" Then
                                ' For each listed category, tx gives the Txt1 entry for act.No in
                                ' this ix; 0 means there is no entry, and it is skipped.
                                TempTxt = tx(CShort(wkIdx(col)), act.No, ix)
                                If TempTxt <> 0 Then
                                    Txt1(TempTxt).Fontp = NewFp
                                    Call テキストサイズ取得(txt(TempTxt))
                                End If
                            End If
                        Next col
                        Call 座標更新(ix)
                    ' Category 0 is repositioned through 詳細座標 instead of being measured with
                    ' テキストサイズ取得.
                    Case 0  '不戦勝
                        TempTxt = ActT.id
                        txt(TempTxt).Fontp = NewFp
                        Call 詳細座標(txt(TempTxt), 0)
                    Case 9  '優勝者名
                        TempTxt = VicTxtGet(ActL)
                        txt(TempTxt).Fontp = NewFp
                        Call テキストサイズ取得(txt(TempTxt))
                        Call 座標更新(ix)
                    Case Else
                        TempTxt = ActT.id
                        txt(TempTxt).Fontp = NewFp
                        Call テキストサイズ取得(txt(TempTxt))
                        Call テキスト位置変更(txt(TempTxt), ix)

                End Select

            Case "W"
                Select Case (ket)
                    Case 1  '1･2･3･4
                        For col = LBound(wkIdx) To UBound(wkIdx)
                            If wkIdx(col) <> "" Then
                                ' Every entry number from 1 to wk(ix).cnt is tried for each listed
                                ' category, so all texts of the chosen categories in this ix get
                                ' the font.
                                For TempTxt = 1 To wk(ix).cnt
                                    i = tx(CInt(wkIdx(col)), TempTxt, ix)
                                    If i <> 0 Then
                                        Txt1(i).Fontp = NewFp
                                        Call テキストサイズ取得(txt(i))
                                    End If
                                Next TempTxt
                            End If
                        Next col
                        Call 座標更新(ix)
                    Case 9
                        ' These texts end up sharing one width. Each is measured with the new font
                        ' and the widest is kept, then every text of this ix is set to it; for
                        ' example, measured widths 80 and 120 both become 120. 座標更新 runs only when
                        ' at least one text was found.
                        Flg2 = False
                        wdth = 0
                        For TempTxt = 1 To cnt
                            If txt(TempTxt).Wx = ix Then
                                txt(TempTxt).Fontp = NewFp
                                Call テキストサイズ取得(txt(TempTxt))
                                If wdth < txt(TempTxt).Width Then wdth = txt(TempTxt).Width
                                Flg2 = True
                            End If
                        Next TempTxt

                        If Flg2 = True Then
                            For TempTxt = 1 To cnt
                                If txt(TempTxt).Wx = ix Then
                                    txt(TempTxt).Width = wdth
                                End If
                            Next
                            Call 座標更新(ix)
                        End If
                    Case Else
                        Select Case (ket)
                            ' Txt3 and TxtA each hold two kinds, so these categories also filter
                            ' by kind, and the other kind's texts keep their old font.
                            Case 6, 11, 12, 13 '試合番号・現在時刻・試合進行表・分割日付
                                For TempTxt = 1 To cnt
                                    If txt(TempTxt).Wx = ix And txt(TempTxt).kind = kind Then
                                        txt(TempTxt).Fontp = NewFp
                                        Call テキストサイズ取得(txt(TempTxt))
                                        Call テキスト位置変更(txt(TempTxt), ix)
                                    End If
                                Next TempTxt
                            Case Else
                                For TempTxt = 1 To cnt
                                    If txt(TempTxt).Wx = ix Then
                                        txt(TempTxt).Fontp = NewFp
                                        ' Category 0 is placed by 詳細座標; the others are measured
                                        ' and then moved through テキスト位置変更.
                                        If ket = 0 Then
                                            Call 詳細座標(txt(TempTxt), 0)
                                        Else
                                            Call テキストサイズ取得(txt(TempTxt))
                                            Call テキスト位置変更(txt(TempTxt), ix)
                                        End If
                                    End If
                                Next TempTxt

                        End Select
                End Select

            Case "A"
                Select Case (ket)
                    Case 1
                        ' fp saves the caller's ix, because ix is ByRef and the loop below walks
                        ' it over 1 to admin.wkcnt. It is put back afterwards, so the yagura
                        ' restore and the caller see the original value.
                        fp = ix
                        For ix = 1 To admin.wkcnt
                            For col = LBound(wkIdx) To UBound(wkIdx)
                                For TempTxt = 1 To wk(ix).cnt
                                    i = tx(CShort(wkIdx(col)), TempTxt, ix)
                                    If i <> 0 Then
                                        txt(i).Fontp = NewFp
                                        Call テキストサイズ取得(txt(i))
                                        Call テキスト位置変更(txt(i), ix)
                                    End If
                                Next TempTxt
                            Next col
                            ' tmpwk and tmpMSz are refreshed for each ix before 座標更新 runs on it.
                            tmpwk = wk(ix)
                            tmpMSz = MSz(ix)
                            Call 座標更新(ix)
                        Next
                        ix = fp

                    Case 9
                        ' Every entry, whatever its Wx, gets the new font and counts toward the
                        ' widest measurement, but only entries whose Wx equals ix receive that
                        ' width. When no width was measured, nothing is resized.
                        wdth = 0
                        For TempTxt = 1 To cnt
                            txt(TempTxt).Fontp = NewFp
                            Call テキストサイズ取得(txt(TempTxt))
                            If wdth < txt(TempTxt).Width Then wdth = txt(TempTxt).Width
                        Next TempTxt

                        If wdth <> 0 Then
                            For TempTxt = 1 To cnt
                                If txt(TempTxt).Wx = ix Then
                                    txt(TempTxt).Width = wdth
                                End If
                            Next TempTxt
                            Call 座標更新(ix)
                        End If
                    Case Else
                        Select Case (ket)
                            ' Filtered by kind for the same reason as in mode W, but across all Wx
                            ' values.
                            Case 6, 11, 12, 13 '試合番号・現在時刻・試合進行表・分割日付
                                For TempTxt = 1 To cnt
                                    If txt(TempTxt).kind = kind Then
                                        txt(TempTxt).Fontp = NewFp
                                        Call テキストサイズ取得(txt(TempTxt))
                                        Call テキスト位置変更(txt(TempTxt), ix)
                                    End If
                                Next TempTxt
                            Case Else
                                For TempTxt = 1 To cnt
                                    txt(TempTxt).Fontp = NewFp
                                    If ket = 0 Then  '不戦勝の時、
                                        Call 詳細座標(txt(TempTxt), 0)
                                    Else
                                        Call テキストサイズ取得(txt(TempTxt))
                                        Call テキスト位置変更(txt(TempTxt), ix)
                                    End If
                                Next TempTxt
                        End Select
                End Select

        End Select

        ' Restores the value saved at the start; in mode A, ix has already been returned to its
        ' original value by this point.
        MSz(ix).yagura = tyagura

        If Err.Number <> 0 Then
            Err.Clear()
        End If
    End Sub
	
	''' <summary>
	''' Preloads a FontDialog from BFont(txt.Fontp) and limits the selectable sizes to 10 through 15
	''' points. The size is used as points with no TwipsPerPixelX scaling, unlike in Txt_To_Obj.
	''' </summary>
	Public Sub TxtToCommon(ByRef txt As txdt, ByRef fd As System.Windows.Forms.FontDialog)
		On Error Resume Next
		
		Dim fp As Short
		
		fp = txt.Fontp

        Dim FontStyle As FontStyle = FontStyle.Regular
        If BFont(fp).FontBold Then FontStyle = FontStyle Or FontStyle.Bold
        If BFont(fp).FontItalic Then FontStyle = FontStyle Or FontStyle.Italic
        If BFont(fp).FontUnderline Then FontStyle = FontStyle Or FontStyle.Underline
        If BFont(fp).FontStrikeThru Then FontStyle = FontStyle Or FontStyle.Strikeout

        Dim TFont As New Font(BFont(fp).FontName, CType(IIf(IsDBNull(BFont(fp).FontSize), 9, BFont(fp).FontSize), Single), FontStyle)
		fd.Font = TFont
        fd.Color = System.Drawing.ColorTranslator.FromOle(CInt(IIf(IsDBNull(BFont(fp).ForeColor), 0, BFont(fp).ForeColor)))
        fd.MaxSize = 15
        fd.MinSize = 10
        fd.FontMustExist = True
        '縦書き用のFontは無視する（0)
        fd.AllowVerticalFonts = False
        fd.ShowColor = True
        fd.ShowEffects = True
        fd.FixedPitchOnly = False
        fd.AllowVectorFonts = True

        If Err.Number <> 0 Then
            Err.Clear()
        End If
	End Sub

    ''' <summary>
    ''' Builds a bsdt from CmnDlg's FontName, FontSize, style flags and Color, which are bound at
    ''' run time because CmnDlg is an Object. It registers the bsdt with FontRegist, points txt at
    ''' the returned index, and re-measures txt.Width and Height with a Font built by Txt_To_Obj. A
    ''' property CmnDlg lacks raises an error that is skipped, leaving that field at its default.
    ''' </summary>
    Public Sub CommonToTxt(ByRef txt As txdt, ByRef CmnDlg As Object)
        '新しいフォントで生成する
        Dim tfp As Short
        Dim TempBsdt As bsdt
        Dim fnt As Font
        Dim sf As New System.Drawing.StringFormat()

        On Error Resume Next

        TempBsdt.FontName = CmnDlg.FontName
        TempBsdt.FontSize = CmnDlg.FontSize
        TempBsdt.FontBold = CmnDlg.FontBold
        TempBsdt.FontItalic = CmnDlg.FontItalic
        TempBsdt.FontStrikeThru = CmnDlg.FontStrikeThru
        TempBsdt.FontUnderline = CmnDlg.FontUnderline
        TempBsdt.ForeColor = CmnDlg.Color

        tfp = FontRegist(TempBsdt)
        txt.Fontp = tfp
        ' Txt_To_Obj reads BFont(txt.Fontp), so the measurement uses whatever BFont holds at index
        ' tfp after FontRegist.
        Txt_To_Obj(txt, fnt, 1)
        txt.Width = Size_Width(gobj, txt.Text, fnt, sf)
        txt.Height = Size_Height(gobj, txt.Text, fnt, sf)

        sf.Dispose()

        If Err.Number <> 0 Then
            Err.Clear()
        End If
    End Sub
	
	''' <summary>
	''' Returns a width factor from the style flags of BFont(txt.Fontp). Switch takes the first pair
	''' whose condition is True, and the closing True pair returns the starting value 1.
	''' </summary>
	Public Function TxtHabaRate(ByRef txt As txdt) As Single
		'太文字などの場合のテキスト幅増加率
		
		On Error Resume Next
		
        Dim r As Single = 1

        ' Bold without strikeout widens by 1.2. Bold with strikeout, or neither bold nor
        ' strikeout, widens by 1.05. Strikeout without bold keeps 1.
        r = Switch(BFont(txt.Fontp).FontBold And (BFont(txt.Fontp).FontStrikeThru = False), 1.2, _
            BFont(txt.Fontp).FontBold Or (BFont(txt.Fontp).FontStrikeThru = False), 1.05, _
            True, r)

        TxtHabaRate = r
		
	End Function
	
	''' <summary>
	''' Rebuilds BFont with upper bound Sv.BFcnt; ReDim without Preserve discards the earlier
	''' entries. Each slot from 0 to Sv.BFcnt whose FontSize is not above 0 and at most 100 is
	''' filled by BFontSetDefault and mapped to itself in admin.Fontx; for example, a size of 0 or
	''' 100.5 is reset and 100 is kept. admin.BFcnt ends as the new upper bound.
	''' </summary>
	Public Sub 基本フォントセット()
		On Error Resume Next
		
        ReDim BFont(Sv.BFcnt)
		
		Dim i As Short
		
        For i = 0 To CShort(Sv.BFcnt)
            If BFont(i).FontSize <= 0 Or BFont(i).FontSize > 100 Then
                Call BFontSetDefault(i)
                admin.Fontx(i) = i
            End If
        Next i
		
        admin.BFcnt = UBound(BFont)
		
	End Sub
	
	''' <summary>
	''' Fills slot i from the font and fore color of Form1.Base, taking the size in points; ww is
	''' set to 10 and Δww to 1, except in slot 0, whose Δww is 56.7.
	''' </summary>
	Public Sub BFontSetDefault(ByRef i As Short)
		On Error Resume Next
		
		BFont(i).ForeColor = System.Drawing.ColorTranslator.ToOle(Form1.Base.ForeColor)
		BFont(i).FontName = Form1.Base.Font.Name
		BFont(i).FontSize = Form1.Base.Font.SizeInPoints
		BFont(i).FontUnderline = Form1.Base.Font.Underline
		BFont(i).FontBold = Form1.Base.Font.Bold
		BFont(i).FontItalic = Form1.Base.Font.Italic
        BFont(i).FontStrikeThru = Form1.Base.Font.Strikeout
        BFont(i).ww = 10.0#
        BFont(i).Δww = 1.0#
		If i = 0 Then BFont(i).Δww = 56.7
	End Sub
	
    ''' <summary>
    ''' Returns the largest whole size, counting down from Bfnt.FontSize, at which l widths and r
    ''' heights of the sample character 織 fit the limits of frame wk(sp). If nothing fits down to 1,
    ''' the starting size is returned. Each trial size is scaled by TwipsPerPixelX, with family and
    ''' style taken from the Font that Bs_To_Obj builds.
    ''' </summary>
    Public Function 最適フォント取得(ByRef sp As Short, ByRef l As Short, ByRef r As Short, ByRef Bfnt As bsdt) As Short
		On Error Resume Next
        Dim temFont As bsdt = Bfnt
		Dim j, k As Short
		Dim TmpHh, TmpWhj, TmpWhk, TmpHk As Single
        Dim Fnt2 As Font
        Dim TmpFont As Font
		Dim TmpSfmt As System.Drawing.StringFormat
        Dim fsize As Object
        Dim TmpRate As Single = 1
        Call Bs_To_Obj(temFont, TmpFont, TmpRate)
        TmpSfmt = New System.Drawing.StringFormat()

		fsize = Bfnt.FontSize
		最適フォント取得 = fsize
		
        If wk(sp).Tnmtype <> "1" Then
            ' When Tnmtype is not "1", the width limit is three quarters of the frame width per
            ' block pair and the height limit is the frame height per maxgyo line; for example,
            ' Width 6000 with Blockcnt 2 and Paircnt 4 gives 6000 / 8 * 3 / 4 = 562.5.
            TmpHh = wk(sp).Width / (wk(sp).Blockcnt * wk(sp).Paircnt) * 3 / 4
            TmpWhj = wk(sp).Height / maxgyo(sp)
            For j = fsize To 1 Step -1
                Fnt2 = New Font(TmpFont.FontFamily, j * TwipsPerPixelX, TmpFont.Style)
                TmpWhk = Size_Width(gobj, "織", Fnt2, TmpSfmt) * l
                TmpHk = Size_Height(gobj, "織", Fnt2, TmpSfmt) * r
                ' Both width and height must fit. The first size that fits ends the loop, and each
                ' trial Font is disposed either way.
                If (TmpHh >= TmpWhk) And (TmpWhj >= TmpHk) Then
                    最適フォント取得 = j
                    Fnt2.Dispose()
                    Exit For
                End If
                Fnt2.Dispose()
            Next j
        Else
            ' For Tnmtype "1" the axes swap: the width limit is two thirds of the frame height,
            ' and the height limit is the frame width per maxgyo line.
            TmpHh = wk(sp).Height * 2 / 3
            TmpWhj = wk(sp).Width / maxgyo(sp)
            For j = fsize To 1 Step -1
                Fnt2 = New Font(TmpFont.FontFamily, j * TwipsPerPixelX, TmpFont.Style)
                TmpWhk = Size_Width(gobj, "織", Fnt2, TmpSfmt) * l
                TmpHk = Size_Height(gobj, "織", Fnt2, TmpSfmt) * r
                If (TmpHh >= TmpWhk) And (TmpWhj >= TmpHk) Then
                    最適フォント取得 = j
                    Fnt2.Dispose()
                    Exit For
                End If
                Fnt2.Dispose()
            Next j
        End If

        TmpSfmt.Dispose()
	End Function
	
	''' <summary>
	''' Sets one fitted font for the Txt1 texts of frames sp to ep. For each entry it adds up the
	''' longest line of its four tx texts, keeping the largest sum in tmpx and the largest line
	''' count of any one text in LB, which starts at 1. These become the character and line
	''' multipliers for 最適フォント取得. The fitted copy is registered and, when its index differs,
	''' assigned to every Txt1 entry whose Wx lies between sp and ep.
	''' </summary>
	Public Sub 最適フォント設定(ByRef sp As Short, ByRef ep As Short)
		On Error Resume Next
		Dim tmpx, txtx, i, j, r, k As Short
		Dim FTemp As bsdt
		Dim l As Short
		Dim e, LB, MM As Short
		
		tmpx = 0
		LB = 1
		
		For k = sp To ep
			For i = 1 To wk(k).cnt
				
				l = 0
				For r = 1 To 4
					
					txtx = tx(r, i, k)
					If txtx <> 0 Then
                        ' Example: for an entry with the texts "AB" + line break + "CDE" and "F",
                        ' l becomes 3 + 1 = 4, and LB becomes 2.
                        l = l + 文字数取得(Txt1(CShort(txtx)).Text, MM)
                        If LB < MM Then LB = MM
                    End If
					
				Next r
				If tmpx < l Then tmpx = l
			Next i
		Next k
		
		
		'フォント取得で行数を正しく取得するため⇒固定データにより取得
		i = GetFirstFontP(Txt1, admin.Tcnt(1), "NN")
		
		' Starts from the font of the first NN entry that GetFirstFontP finds and replaces only
		' its FontSize with the fitted size.
		FTemp = BFont(i)
		FTemp.FontSize = 最適フォント取得(sp, tmpx, LB, BFont(i))
		
		e = FontRegist(FTemp)
		' When FontRegist returns the same index, the texts already use it and are left alone.
		If i <> e Then
			For k = 1 To admin.Tcnt(1)
                If Txt1(k).Wx >= sp And Txt1(k).Wx <= ep Then
                    Txt1(k).Fontp = e
                End If
            Next k
        End If

	End Sub

    ''' <summary>
    ''' Returns the length of the longest non-empty line and sets gcnt to the number of non-empty
    ''' lines. CR is turned into LF before splitting, so a CRLF yields an empty piece that is
    ''' skipped: "AB" + CRLF + "CDE" gives 3 with gcnt 2. An empty string gives 0 with gcnt 0.
    ''' </summary>
    Private Function 文字数取得(ByVal moj As String, ByRef gcnt As Short) As Short
        On Error Resume Next

        Dim i As Short
        Dim wkm As Object
        Dim moji As String
        Dim w As Short = 0

        gcnt = 0

        If moj <> "" Then
            moji = Replace(moj, vbCr, vbLf)
            wkm = Split(moji, vbLf)
            For i = LBound(wkm) To UBound(wkm)
                If wkm(i) <> "" Then
                    If w < Len(wkm(i)) Then w = Len(wkm(i))
                    gcnt = gcnt + 1
                End If
            Next i
        End If

        Return w
    End Function

End Module
