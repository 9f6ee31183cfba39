' Builds lookup tables from the shared record arrays (Txt1, Lin3, Lin1, rt, et) into
' multi-dimensional arrays keyed by number, fight and Wx, so callers can find a record's index
' without scanning. Each index routine first sizes its table from the largest cnt and Fight across
' the wk entries, then fills the cells; cells with no record stay 0. Errors are suppressed, so a
' record whose keys fall outside the table is skipped. kindGet and KindIdx convert between
' two-letter kind codes and small numbers.
Option Strict Off
Option Explicit On

Module Module15
    Public Sub Txt_index()
        On Error Resume Next
        Dim Max As Short
        Dim i As Integer
        Dim wkL As Short

        ' Max becomes the largest wk(i).cnt, which bounds the no dimension.
        For i = 1 To admin.wkcnt
            If Max < wk(i).cnt Then Max = wk(i).cnt
        Next
        tx = Nothing
        ' Slots 1 to 4 hold Txt1 indexes for kinds NI, NN, NS and NO, and slot 5 holds Lin3
        ' indexes. For example, Txt1(7) with kind "NN", no 3 and Wx 2 sets tx(2,3,2)=7.
        ReDim tx(5, Max, admin.wkcnt)
        For i = 1 To admin.Tcnt(1)
            If Txt1(i).Visible <> "2" Then
                wkL = Txt1(i).Wx
                Select Case Txt1(i).kind
                    Case "NI" : tx(1, Txt1(i).no, wkL) = i
                    Case "NN" : tx(2, Txt1(i).no, wkL) = i
                    Case "NS" : tx(3, Txt1(i).no, wkL) = i
                    Case "NO" : tx(4, Txt1(i).no, wkL) = i
                End Select
            End If
        Next
        For i = 1 To admin.lcnt(3)
            If Lin3(i).Visible <> "2" Then
                wkL = Lin3(i).Wx
                tx(5, Lin3(i).no, wkL) = i
            End If
        Next
        ' Under Resume Next an out-of-range no or Wx only skips that one assignment; the error is
        ' cleared so callers never see it.
        If Err.Number <> 0 Then
            Err.Clear()
            Exit Sub
        End If
    End Sub

    Public Sub 試合結果インデックス()
        On Error Resume Next
        Dim i As Short, j As Short, w As Short

        w = 0 : j = 0 : Erase rtx
        For i = 1 To admin.wkcnt
            If wk(i).Fight > w Then
                w = wk(i).Fight
            End If
            If wk(i).cnt > j Then
                j = wk(i).cnt
            End If
        Next
        ' The Ft dimension is padded by 10 beyond the largest Fight. A later rt entry with the
        ' same keys overwrites an earlier one.
        ReDim rtx(j, w + 10, admin.wkcnt)

        For i = 1 To admin.rcnt
            ' Clamping writes back into rt(i) itself, so the change persists after indexing.
            If rt(i).Wx > admin.wkcnt Then rt(i).Wx = admin.wkcnt
            rtx(rt(i).no, rt(i).Ft, rt(i).Wx) = i
        Next
    End Sub


    ''' <summary>
    ''' Sizes Lx exactly as Lin_index does but leaves every cell 0.
    ''' </summary>
    Public Sub Redim_Lin_index()
        On Error Resume Next
        Dim i As Short
        MaxFt = 0
        MaxNo = 0
        For i = 1 To admin.wkcnt
            If wk(i).Fight > MaxFt Then
                MaxFt = wk(i).Fight
            End If
            If wk(i).cnt > MaxNo Then
                MaxNo = wk(i).cnt
            End If

        Next
        Erase Lx
        ReDim Lx(MaxNo, MaxFt + 2, 3, admin.wkcnt)
    End Sub

    Public Sub Lin_index()

        On Error Resume Next
        Dim i As Short, j As Short, u As Short, v As Short, w As Short
        Dim wkL As Short
        Dim strW() As String
        MaxFt = 0
        MaxNo = 0
        For i = 1 To admin.wkcnt
            If wk(i).Fight > MaxFt Then
                MaxFt = wk(i).Fight
            End If
            If wk(i).cnt > MaxNo Then
                MaxNo = wk(i).cnt
            End If
        Next
        Erase Lx
        ' The third dimension holds slot 1 for non-L2 lines at Ft, slot 2 for L2 lines at Ft, and
        ' slot 3 for non-L2 lines at SFt. Unlike NowLx, cells store Lin1(i).id rather than i.
        ReDim Lx(MaxNo, MaxFt + 2, 3, admin.wkcnt)
        For i = 1 To admin.lcnt(1)
            If Lin1(i).Visible = "0" Then
                ' LNo is a comma list, and each numeric piece becomes the first index. For
                ' example, LNo "2,5" with kind "L1", Ft 3, SFt 4, Wx 1 and id 9 sets Lx(2,3,1,1),
                ' Lx(5,3,1,1), Lx(2,4,3,1) and Lx(5,4,3,1) to 9.
                strW = Split(Lin1(i).LNo, ",", -1, CompareMethod.Text)
                For j = LBound(strW) To UBound(strW)
                    If IsNumeric(strW(j)) Then
                        u = CShort(strW(j))
                        v = Lin1(i).Ft
                        wkL = Lin1(i).Wx
                        If v <= MaxFt + 1 Then
                            w = CShort(IIf(Lin1(i).kind = "L2", 2, 1))
                            Lx(u, v, w, wkL) = Lin1(i).id
                        End If
                        ' SFt gets no bound check like Ft; an out-of-range value is skipped by
                        ' Resume Next.
                        If Lin1(i).kind <> "L2" Then
                            v = Lin1(i).SFt
                            Lx(u, v, 3, wkL) = Lin1(i).id
                        End If
                    End If
                Next
            End If
        Next

        If Err.Number <> 0 Then
            Err.Clear()
            Exit Sub
        End If
    End Sub


    Public Sub Now_Lin_index(ix As Short)
        On Error Resume Next
        Dim i As Short, u As Short, v As Short, w As Short, x As Short
        ' The bound is the larger of Fight and MaxFt plus one: Fight 4 and MaxFt 6 give 7.
        x = CShort(IIf(wk(ix).Fight > wk(ix).MaxFt, wk(ix).Fight, wk(ix).MaxFt) + 1)
        ReDim NowLx(wk(ix).cnt, x, 3)
        Dim strW() As String
        For i = 1 To admin.lcnt(1)
            If Lin1(i).Visible = "0" And Lin1(i).Wx = ix Then
                strW = Split(Lin1(i).LNo, ",", -1, CompareMethod.Text)
                For u = LBound(strW) To UBound(strW)
                    If IsNumeric(strW(u)) Then
                        w = CShort(strW(u))
                        v = Lin1(i).Ft
                        ' x is reused to hold SFt once the array is sized.
                        x = Lin1(i).SFt
                        Select Case Lin1(i).kind
                            ' Only L1 and L3 fill slots 1 and 3; other non-L2 kinds are ignored
                            ' here, though Lin_index stores them.
                            Case "L1", "L3"
                                NowLx(w, v, 1) = i
                                NowLx(w, x, 3) = i
                            Case "L2"
                                NowLx(w, v, 2) = i
                        End Select
                    End If
                Next
            End If
        Next
        If Err.Number <> 0 Then
            Err.Clear()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Copies et entries whose Wx equals ix into NowEt from index 1 and returns their count through
    ''' ecnt. When et is Nothing, NowEt stays erased and ecnt is 0.
    ''' </summary>
    Public Sub EntrySelect(ByRef ix As Short, ByRef ecnt As Short)

        Dim i As Short

        On Error Resume Next
        ecnt = 0
        Erase NowEt
        If et Is Nothing Then Exit Sub

        For i = 1 To admin.ecnt
            If et(i).Wx = ix Then
                ecnt = ecnt + 1
                ReDim Preserve NowEt(ecnt)
                NowEt(ecnt) = et(i)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Unknown numbers return "".
    ''' </summary>
    Public Function kindGet(ByRef kid As Short) As String
        Dim kdStr As String
        On Error Resume Next
        kdStr = ""
        Select Case kid
            Case 1 : kdStr = "NI"
            Case 2 : kdStr = "NN"
            Case 3 : kdStr = "NS"
            Case 4 : kdStr = "NO"
            Case 5 : kdStr = "TP"
            Case 6 : kdStr = "TO"
            Case 7 : kdStr = "CW"
            Case 8 : kdStr = "TG"
            Case 9 : kdStr = "TV"
            Case 10 : kdStr = "CT"
            Case 0 : kdStr = "TD"
            Case 11 : kdStr = "TM"
            Case 12 : kdStr = "TY"
            Case 13 : kdStr = "BT"
            Case 14 : kdStr = "TK"
        End Select
        Return kdStr
    End Function

    Public Function KindIdx(ByRef kind As String) As Short
        On Error Resume Next

        Select Case kind
            Case "NI" : KindIdx = 1
            Case "NN" : KindIdx = 2
            Case "NS" : KindIdx = 3
            Case "NO" : KindIdx = 4
            Case "TP" : KindIdx = 5
            Case "TO" : KindIdx = 6
            Case "CW" : KindIdx = 7
            Case "TG" : KindIdx = 8
            ' BV shares 9 with TV, so kindGet(KindIdx("BV")) gives "TV". An unmatched kind returns
            ' 0, the same as "TD".
            Case "TV", "BV" : KindIdx = 9
            Case "CT" : KindIdx = 10
            Case "TD" : KindIdx = 0
            Case "TM" : KindIdx = 11
            Case "TY" : KindIdx = 12
            Case "BT" : KindIdx = 13
            Case "TK" : KindIdx = 14
        End Select
    End Function

End Module
