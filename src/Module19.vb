''' <summary>
''' Keeps the shared wk records in step with the text arrays (Txt1 to TxtA), the line arrays (Lin1
''' to Lin5), picdt, et and rt, which point at a record through their Wx number and sit on a Page.
''' Callers pass MSQL, a comma-separated list of Wx numbers, or a page number. The Remove routines
''' rebuild a global array without the matching items, leave slot 0 unused and write the new count
''' back into the admin counter passed by reference. RemoveWaku then compacts wk itself and pushes
''' an old-to-new Wx map through 枠番号置換 so the surviving items follow their records. Other routines
''' hide items by setting Visible to "2", set visibility or move Page and Ft values, and every
''' routine except WakuInPage runs under On Error Resume Next.
''' </summary>
Module Module19

    ''' <summary>
    ''' Removes, by Wx number, the item arrays named by the comma-separated codes in kind. A
    ''' one-letter code selects a group of arrays, and a two-letter code selects a single array. pg
    ''' is passed as 0, so MSQL is the only filter.
    ''' </summary>
    Public Sub Erase_dt(ByVal kind As String, ByVal MSQL As String)
        On Error Resume Next

        ' For example, "T,CW" gives {"T","CW"}: the first code clears matching items from Txt2,
        ' Txt3, Txt5, Txt9 and TxtA, and the second clears them from Txt7.
        Dim a() As String = Split(kind, ",", -1, CompareMethod.Text)
        Dim i As Short
        For i = LBound(a) To UBound(a)
            ' The length of the code picks which Select applies, so a one-letter code is never
            ' tested against the two-letter cases.
            If Len(a(i)) = 1 Then
                Select Case a(i)
                    Case "N"
                        RemoveTxt(Txt1, admin.Tcnt(1), MSQL, 0)
                    Case "T"
                        RemoveTxt(Txt2, admin.Tcnt(2), MSQL, 0)
                        RemoveTxt(Txt3, admin.Tcnt(3), MSQL, 0)
                        RemoveTxt(Txt5, admin.Tcnt(5), MSQL, 0)
                        RemoveTxt(Txt9, admin.Tcnt(9), MSQL, 0)
                        ' TxtA is paired with counter slot 10, not with a slot of its own letter,
                        ' and the same pairing is used throughout the module.
                        RemoveTxt(TxtA, admin.Tcnt(10), MSQL, 0)
                    Case "C"
                        RemoveTxt(Txt6, admin.Tcnt(6), MSQL, 0)
                        RemoveTxt(Txt7, admin.Tcnt(7), MSQL, 0)
                    Case "L"
                        RemoveLin(Lin1, admin.lcnt(1), MSQL, 0)
                        RemoveLin(Lin4, admin.lcnt(4), MSQL, 0)
                        RemoveLin(Lin5, admin.lcnt(5), MSQL, 0)
                    Case "B"
                        RemoveLin(Lin2, admin.lcnt(2), MSQL, 0)
                    Case "O"
                        RemoveLin(Lin3, admin.lcnt(3), MSQL, 0)
                    ' Unknown codes are ignored.
                    Case Else
                End Select
            Else
                ' Two-letter codes map several codes onto one array, for example NI, NN, NS and NO
                ' all clear Txt1.
                Select Case a(i)
                    Case "NI", "NN", "NS", "NO"
                        RemoveTxt(Txt1, admin.Tcnt(1), MSQL, 0)
                    Case "TV", "T"
                        RemoveTxt(Txt2, admin.Tcnt(2), MSQL, 0)
                    Case "TO", "TY"
                        RemoveTxt(Txt3, admin.Tcnt(3), MSQL, 0)
                    Case "TP"
                        RemoveTxt(Txt5, admin.Tcnt(5), MSQL, 0)
                    Case "TM", "BT"
                        RemoveTxt(TxtA, admin.Tcnt(10), MSQL, 0)
                    Case "CT"
                        RemoveTxt(Txt6, admin.Tcnt(6), MSQL, 0)
                    Case "CW"
                        RemoveTxt(Txt7, admin.Tcnt(7), MSQL, 0)
                    Case "TD"
                        RemoveTxt(Txt9, admin.Tcnt(9), MSQL, 0)
                    Case "L1", "L2", "L3"
                        RemoveLin(Lin1, admin.lcnt(1), MSQL, 0)
                    Case "BV"
                        RemoveLin(Lin2, admin.lcnt(2), MSQL, 0)
                    Case "ON"
                        RemoveLin(Lin3, admin.lcnt(3), MSQL, 0)
                    Case "LJ"
                        RemoveLin(Lin4, admin.lcnt(4), MSQL, 0)
                    Case "L5"
                        RemoveLin(Lin5, admin.lcnt(5), MSQL, 0)
                    Case Else
                End Select
            End If
        Next

    End Sub

    ''' <summary>
    ''' Removes every text, line and picture item that belongs to the listed Wx numbers, or that
    ''' lies on page pg when MSQL is empty. It then drops et rows and, when rdel is 0, rt rows.
    ''' </summary>
    Public Sub RemoveAll_Waku(ByVal MSQL As String, ByVal pg As Short, ByVal rdel As Short,
                             Optional ByVal MSQL1 As String = "")
        On Error Resume Next
        ' With no list and no page there is nothing to select. Without this exit, the item arrays
        ' would be emptied, because RemoveTxt keeps nothing when both filters are empty.
        If MSQL = "" And pg = 0 Then Exit Sub

        ' Inside each Remove routine a non-empty MSQL takes precedence over pg. In that case pages
        ' are not shifted and pg is ignored for that array.
        RemoveTxt(Txt1, admin.Tcnt(1), MSQL, pg)
        RemoveTxt(Txt2, admin.Tcnt(2), MSQL, pg)
        RemoveTxt(Txt3, admin.Tcnt(3), MSQL, pg)
        RemoveTxt(Txt4, admin.Tcnt(4), MSQL, pg)
        RemoveTxt(Txt5, admin.Tcnt(5), MSQL, pg)
        RemoveTxt(Txt6, admin.Tcnt(6), MSQL, pg)
        RemoveTxt(Txt7, admin.Tcnt(7), MSQL, pg)
        RemoveTxt(Txt9, admin.Tcnt(9), MSQL, pg)
        RemoveTxt(TxtA, admin.Tcnt(10), MSQL, pg)
        RemoveLin(Lin1, admin.lcnt(1), MSQL, pg)
        RemoveLin(Lin2, admin.lcnt(2), MSQL, pg)
        RemoveLin(Lin3, admin.lcnt(3), MSQL, pg)
        RemoveLin(Lin4, admin.lcnt(4), MSQL, pg)
        RemoveLin(Lin5, admin.lcnt(5), MSQL, pg)
        If admin.Pdcnt > 0 Then RemovePic(picdt, admin.Pdcnt, MSQL, pg)

        ' MSQL1 is a fallback list that is used only for et and rt, which have no page filter. The
        ' item arrays above were already filtered by page when MSQL was empty.
        If MSQL = "" Then MSQL = MSQL1
        RemoveEntry(MSQL)
        ' Callers that pass a nonzero rdel keep the rt rows of the removed records.
        If rdel = 0 Then RemoveResult(MSQL)

    End Sub

    ''' <summary>
    ''' Removes, for the listed Wx numbers, the items in Lin1, Lin2 and Lin4, in Txt2, Txt3, Txt4,
    ''' Txt5, Txt7 and Txt9, and the matching rt rows. Txt1, Txt6, TxtA, Lin3, Lin5, pictures and et
    ''' are left untouched.
    ''' </summary>
    Public Sub RemoveKeisenTxt(ByVal MSQL As String)
        On Error Resume Next

        ' This guard matters because the calls below pass pg 0. With an empty MSQL, each RemoveTxt
        ' or RemoveLin call would empty its whole array.
        If MSQL = "" Then Exit Sub
        RemoveLin(Lin1, admin.lcnt(1), MSQL, 0)
        RemoveLin(Lin2, admin.lcnt(2), MSQL, 0)
        RemoveLin(Lin4, admin.lcnt(4), MSQL, 0)

        RemoveTxt(Txt2, admin.Tcnt(2), MSQL, 0)
        RemoveTxt(Txt3, admin.Tcnt(3), MSQL, 0)
        RemoveTxt(Txt4, admin.Tcnt(4), MSQL, 0)
        RemoveTxt(Txt5, admin.Tcnt(5), MSQL, 0)
        RemoveTxt(Txt7, admin.Tcnt(7), MSQL, 0)
        RemoveTxt(Txt9, admin.Tcnt(9), MSQL, 0)

        RemoveResult(MSQL)
    End Sub

    ''' <summary>
    ''' Resets wk(ix) to starting values: cnt 0, Paircnt 1, Fight and MaxFt 0, SNo 1 and Important
    ''' "0". Tnmtype is copied from Sv. Page, Wx and Visible keep their values.
    ''' </summary>
    Public Sub WakuClear(ByRef ix As Short)
        On Error Resume Next

        wk(ix).cnt = 0
        wk(ix).Tnmtype = Sv.Tnmtype
        wk(ix).Paircnt = 1
        wk(ix).Fight = 0
        wk(ix).MaxFt = 0
        wk(ix).SNo = 1
        wk(ix).Important = "0"

    End Sub

    ''' <summary>
    ''' Zeroes the cnt field of each wk record whose slot index appears in the comma-separated list.
    ''' Non-numeric elements are skipped, and an index outside wk raises an error that On Error
    ''' Resume Next passes over.
    ''' </summary>
    Public Sub 枠エントリークリア(ByRef MSQL As String)
        On Error Resume Next
        Dim i As Short
        Dim a() As String = Split(MSQL, ",")
        For i = LBound(a) To UBound(a)
            If IsNumeric(a(i)) Then
                wk(CInt(a(i))).cnt = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns True as soon as one Txt6 item that is not hidden (Visible "2") has a Wx between sp
    ''' and ep inclusive. For example, sp 3, ep 5 and an item with Wx 4 give True. With no such
    ''' item, or with Tcnt(6) at 0, the result is False.
    ''' </summary>
    Public Function TxtExist(ByRef sp As Short, ByRef ep As Short) As Boolean
        On Error Resume Next

        TxtExist = False
        Dim i As Short
        For i = 1 To admin.Tcnt(6)
            If Txt6(i).Visible = "2" Then Continue For
            If Txt6(i).Wx >= sp And Txt6(i).Wx <= ep Then
                TxtExist = True
                Exit Function
            End If
        Next
    End Function


    ''' <summary>
    ''' Deletes whole wk records. It first strips their items, then compacts wk, MSz, Sinko and NMI
    ''' together and renumbers Wx in every item array. With no list but a page, it only closes the
    ''' page gap in the wk records.
    ''' </summary>
    Public Sub RemoveWaku(ByVal MSQL As String, ByVal pg As Short,
                          Optional ByVal MSQL1 As String = "")
        On Error Resume Next
        Dim i, j As Short
        Dim chk As Boolean

        If MSQL = "" And pg = 0 Then Exit Sub
        ' The items are removed while they still carry their old Wx numbers. Once the records are
        ' compacted below, those numbers change, and the removal could no longer match them.
        RemoveAll_Waku(MSQL, pg, 0, MSQL1)

        ' This is the same fallback that RemoveAll_Waku applied to et and rt, so a call with only
        ' MSQL1 compacts the records listed there.
        If MSQL = "" Then MSQL = MSQL1

        ' The page-only branch keeps the wk records themselves, including those on page pg. It
        ' only moves records on later pages down one page, which matches the shift RemoveTxt made
        ' to their items.
        If MSQL = "" Then
            If pg <> 0 Then
                For i = 1 To admin.wkcnt
                    If wk(i).Page > pg Then
                        wk(i).Page -= 1
                    End If
                Next
            End If
        Else
            ' wk, MSz, Sinko and NMI are parallel arrays indexed by record slot. The old arrays
            ' are kept here so that each kept slot i can be copied to the new slot cnt in all four
            ' at once.
            Dim WK1() As wkdt = wk
            Dim MSz1() As mjdt = MSz
            Dim S1() As skdt = Sinko
            Dim M1() As nmdt = NMI

            ' The four globals are emptied and then refilled one kept record at a time. 配列再定義(cnt)
            ' is called before each new slot is written.
            wk = Nothing
            MSz = Nothing
            Sinko = Nothing
            NMI = Nothing

            ' WakuPo is indexed by old Wx and holds the new Wx, and 0 means the record was
            ' removed. For example, with wkcnt 4 and MSQL "2", records 1, 3 and 4 become 1, 2 and
            ' 3, so WakuPo becomes {0,1,0,2,3}.
            Dim WakuPo(admin.wkcnt) As Short

            Dim cnt As Short = 0
            Dim a() As String = Split(MSQL, ",", -1, CompareMethod.Text)

            Dim ix As Short
            For i = 1 To admin.wkcnt

                chk = False
                For j = LBound(a) To UBound(a)
                    If IsNumeric(a(j)) Then
                        ix = CShort(a(j))
                        ' The match is made against the record's Wx field, not against its slot
                        ' index i.
                        If WK1(i).Wx = ix Then
                            chk = True
                            Exit For
                        End If
                    End If
                Next
                If chk = False Then
                    '保持する枠
                    cnt += 1
                    配列再定義(cnt)
                    WakuPo(WK1(i).Wx) = cnt 'Wk1()の何番目が新しいwkの番号なのかを
                    wk(cnt) = WK1(i)
                    ' After compaction, the Wx of each kept record equals its slot, and this is
                    ' what the map sent to 枠番号置換 relies on.
                    wk(cnt).Wx = cnt
                    If pg <> 0 Then
                        If wk(cnt).Page > pg Then wk(cnt).Page -= 1
                    End If
                    ' The same old index i is used for all three arrays, so the parallel arrays
                    ' stay aligned with wk.
                    MSz(cnt) = MSz1(i)
                    Sinko(cnt) = S1(i)
                    NMI(cnt) = M1(i)
                End If

            Next
            admin.wkcnt = cnt
            ' When every record was removed there is nothing left to renumber, and the two calls
            ' that follow are skipped too.
            If admin.wkcnt <> 0 Then
                枠番号置換(WakuPo)
                ' These two calls receive the original list of removed numbers, after the items
                ' have already been renumbered.
                remove_blk(MSQL, maxgyo)
                remove_LeftS(MSQL)
            End If
            WK1 = Nothing
            MSz1 = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Applies the old-to-new Wx map rwk to each array that holds a Wx: the nine text arrays, the
    ''' five line arrays, pictures when present, et and rt. A 0 entry in rwk leaves an item's Wx
    ''' unchanged.
    ''' </summary>
    Public Sub 枠番号置換(ByRef rwk() As Short)
        On Error Resume Next

        RepWakuTxt(Txt1, admin.Tcnt(1), rwk)
        RepWakuTxt(Txt2, admin.Tcnt(2), rwk)
        RepWakuTxt(Txt3, admin.Tcnt(3), rwk)
        RepWakuTxt(Txt4, admin.Tcnt(4), rwk)
        RepWakuTxt(Txt5, admin.Tcnt(5), rwk)
        RepWakuTxt(Txt6, admin.Tcnt(6), rwk)
        RepWakuTxt(Txt7, admin.Tcnt(7), rwk)
        RepWakuTxt(Txt9, admin.Tcnt(9), rwk)
        RepWakuTxt(TxtA, admin.Tcnt(10), rwk)

        RepWakuLin(Lin1, admin.lcnt(1), rwk)
        RepWakuLin(Lin2, admin.lcnt(2), rwk)
        RepWakuLin(Lin3, admin.lcnt(3), rwk)
        RepWakuLin(Lin4, admin.lcnt(4), rwk)
        RepWakuLin(Lin5, admin.lcnt(5), rwk)

        If admin.Pdcnt > 0 Then RepWakuPic(picdt, admin.Pdcnt, rwk)
        RepWakuEt(et, admin.ecnt, rwk)

        RepWakuRt(rt, admin.rcnt, rwk)

    End Sub

    ''' <summary>
    ''' Rewrites txt(i).Wx through rwk. Items whose old number maps to 0 keep their Wx.
    ''' </summary>
    Public Sub RepWakuTxt(ByRef txt() As txdt, ByRef cnt As Short, ByRef rwk() As Short)
        On Error Resume Next
        Dim i, j As Short

        For i = 1 To cnt
            j = txt(i).Wx
            If rwk(j) <> 0 Then
                txt(i).Wx = rwk(j)
            End If
        Next

    End Sub

    Public Sub RepWakuLin(ByRef Lin() As lndt, ByRef cnt As Short, ByRef rwk() As Short)
        On Error Resume Next
        Dim i, j As Short

        For i = 1 To cnt
            j = Lin(i).Wx
            ' Line items can carry a Wx beyond the map, and those are skipped explicitly instead
            ' of faulting on the index.
            If UBound(rwk) < j Then Continue For
            If rwk(j) <> 0 Then
                Lin(i).Wx = rwk(j)
            End If
        Next

    End Sub

    Public Sub RepWakuPic(ByRef Pic() As pcdt, ByRef cnt As Short, ByRef rwk() As Short)
        On Error Resume Next
        Dim i, j As Short

        For i = 1 To cnt
            j = Pic(i).Wx
            If rwk(j) <> 0 Then
                Pic(i).Wx = rwk(j)
            End If
        Next

    End Sub

    Public Sub RepWakuEt(ByRef et() As etdt, ByRef cnt As Short, ByRef rwk() As Short)
        On Error Resume Next

        ' et may never have been allocated, and in that case there is nothing to remap.
        If et Is Nothing Then Exit Sub
        Dim i, j As Short

        For i = 1 To cnt
            j = et(i).Wx
            If rwk(j) <> 0 Then
                et(i).Wx = rwk(j)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Here j walks the rows and i holds the Wx, the reverse of the sibling routines, but the
    ''' result is the same remap.
    ''' </summary>
    Public Sub RepWakuRt(ByRef rt() As rtdt, ByRef cnt As Short, ByRef rwk() As Short)
        On Error Resume Next
        Dim i, j As Short

        For j = 1 To cnt
            i = rt(j).Wx
            If rwk(i) <> 0 Then
                rt(j).Wx = rwk(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds a comma-separated list of the wk slot indices whose Page equals pg, in the same
    ''' format the Remove routines take as MSQL. For example, slots 2 and 5 on page 3 give "2,5",
    ''' and no match gives "".
    ''' </summary>
    Public Function WakuInPage(ByVal pg As Short) As String
        Dim i As Short
        WakuInPage = ""

        For i = 1 To admin.wkcnt
            If wk(i).Page = pg Then WakuInPage &= i & ","
        Next
        If WakuInPage = "" Then
            Exit Function
        Else
            ' Drops the trailing comma left by the loop.
            WakuInPage = Left(WakuInPage, Len(WakuInPage) - 1)
        End If
    End Function

    ''' <summary>
    ''' Removes every text item on page pg and numbers the survivors 1 to cnt in id. When pg is
    ''' positive, later pages move down one, for example Pages {1,2,3} with pg 2 become {1,2}.
    ''' </summary>
    Public Sub RemoveTxtpg(ByRef txt() As txdt, ByRef cnt As Short, ByRef pg As Short)
        On Error Resume Next
        ' An empty array is given a slot 0 so that ObjCopy has an array to copy.
        If cnt = 0 Then
            ReDim txt(0)
        End If

        Dim i As Short

        ' The source is taken from the copy, and txt is rebuilt from Nothing by ReDim Preserve,
        ' which starts it at slot 0 again.
        Dim txtw() As txdt = CommonUtil.ObjCopy(txt)
        txt = Nothing
        Dim cntw As Integer = 0
        For i = 1 To cnt
            If txtw(i).Page <> pg Then
                cntw += 1
                ReDim Preserve txt(cntw)
                txt(cntw) = txtw(i)
                txt(cntw).id = cntw
                If pg > 0 Then
                    If txt(cntw).Page > pg Then txt(cntw).Page -= 1
                End If
            End If
        Next
        cnt = cntw
        txtw = Nothing

    End Sub

    ''' <summary>
    ''' Filters txt in place. A non-empty MSQL removes items whose Wx is listed and leaves pages
    ''' alone. Otherwise a nonzero pg removes items on that page and shifts later pages down one.
    ''' With both empty, no item is kept and cnt becomes 0.
    ''' </summary>
    Public Sub RemoveTxt(ByRef txt() As txdt, ByRef cnt As Short, ByRef MSQL As String, ByRef pg As Short)
        On Error Resume Next
        ' An empty array is left exactly as it is.
        If cnt = 0 Then Exit Sub

        Dim i, j As Short
        ' txtw keeps the old array while txt is set to Nothing. The ReDim Preserve calls then grow
        ' txt from slot 0, so slot 0 of the result is a default value.
        Dim txtw() As txdt = txt
        txt = Nothing
        Dim cntw As Integer = 0
        If MSQL <> "" Then
            Dim a() As String = Split(MSQL, ",", -1, CompareMethod.Text)
            Dim chk As Boolean
            For i = 1 To cnt
                chk = False
                For j = LBound(a) To UBound(a)
                    If IsNumeric(a(j)) Then
                        ' Only numeric list elements are compared. For example, "3,x,7" matches Wx
                        ' 3 and Wx 7.
                        If txtw(i).Wx = CType(a(j), Short) Then
                            chk = True
                            Exit For
                        End If
                    End If
                Next
                If chk = False Then

                    cntw += 1
                    ReDim Preserve txt(cntw)
                    txt(cntw) = txtw(i)
                    ' id is renumbered to the new position, so ids stay 1 to cnt with no gaps.
                    txt(cntw).id = cntw

                End If
            Next
        Else
            If pg <> 0 Then
                For i = 1 To cnt
                    If txtw(i).Page <> pg Then
                        cntw += 1
                        ReDim Preserve txt(cntw)
                        txt(cntw) = txtw(i)
                        txt(cntw).id = cntw
                        If txt(cntw).Page > pg Then txt(cntw).Page -= 1
                    End If
                Next
            End If
        End If

        ' cnt is passed by reference from admin.Tcnt, so this updates the shared counter.
        cnt = cntw
        txtw = Nothing

    End Sub

    ''' <summary>
    ''' Follows the same filtering rules as RemoveTxt, applied to a line array and its admin.lcnt
    ''' counter.
    ''' </summary>
    Public Sub RemoveLin(ByRef Lin() As lndt, ByRef cnt As Short, ByRef MSQL As String, ByRef pg As Short)
        On Error Resume Next

        If cnt = 0 Then Exit Sub

        Dim i, j As Short
        Dim linsw() As lndt = Lin
        Lin = Nothing
        Dim cntw As Integer = 0
        If MSQL <> "" Then
            Dim a() As String = Split(MSQL, ",", -1, CompareMethod.Text)
            Dim chk As Boolean

            For i = 1 To cnt
                chk = False
                For j = LBound(a) To UBound(a)
                    If IsNumeric(a(j)) Then
                        If linsw(i).Wx = CType(a(j), Short) Then
                            chk = True
                            Exit For
                        End If
                    End If
                Next
                If chk = False Then
                    '保持する枠
                    cntw += 1
                    ReDim Preserve Lin(cntw)
                    Lin(cntw) = linsw(i)
                    Lin(cntw).id = cntw

                End If
            Next
        Else
            If pg <> 0 Then
                For i = 1 To cnt
                    If linsw(i).Page <> pg Then
                        cntw += 1
                        ReDim Preserve Lin(cntw)
                        Lin(cntw) = linsw(i)
                        Lin(cntw).id = cntw
                        If Lin(cntw).Page > pg Then Lin(cntw).Page -= 1
                    End If
                Next
            End If
        End If
        cnt = cntw
        linsw = Nothing

    End Sub

    ''' <summary>
    ''' Follows the same filtering rules as RemoveTxt, applied to picdt and admin.Pdcnt. Callers
    ''' skip it when the count is 0.
    ''' </summary>
    Public Sub RemovePic(ByRef Pic() As pcdt, ByRef cnt As Short, ByRef MSQL As String, ByRef pg As Short)
        On Error Resume Next
        If cnt = 0 Then Exit Sub
        Dim i, j As Short
        Dim picSW() As pcdt = Pic
        Pic = Nothing
        Dim cntw As Integer = 0
        If MSQL <> "" Then
            Dim a() As String = Split(MSQL, ",", -1, CompareMethod.Text)
            Dim chk As Boolean

            For i = 1 To cnt
                chk = False
                For j = LBound(a) To UBound(a)
                    If IsNumeric(a(j)) Then
                        If picSW(i).Wx = CType(a(j), Short) Then
                            chk = True
                            Exit For
                        End If
                    End If
                Next
                If chk = False Then
                    cntw += 1
                    ReDim Preserve Pic(cntw)
                    Pic(cntw) = picSW(i)
                    Pic(cntw).id = cntw

                End If
            Next
        Else
            If pg <> 0 Then
                For i = 1 To cnt
                    If picSW(i).Page <> pg Then
                        cntw += 1
                        ReDim Preserve Pic(cntw)
                        Pic(cntw) = picSW(i)
                        Pic(cntw).id = cntw
                        If Pic(cntw).Page > pg Then Pic(cntw).Page -= 1
                    End If
                Next
            End If
        End If

        cnt = cntw
        picSW = Nothing
    End Sub

    ''' <summary>
    ''' Removes et rows whose Wx is listed and renumbers id. There is no page mode, and a list with
    ''' no numeric element keeps every row.
    ''' </summary>
    Public Sub RemoveEntry(ByRef MSQL As String)
        On Error Resume Next
        ' When et was never allocated, there are no rows and admin.ecnt is left as it is.
        If et Is Nothing Then Exit Sub

        Dim i, j As Short
        Dim chk As Boolean

        If admin.ecnt = 0 Then ReDim et(0)
        Dim ets() As etdt = et
        et = Nothing
        Dim cnt As Integer = 0

        Dim x() As String = Split(MSQL, ",", -1, CompareMethod.Text)
        For i = 1 To admin.ecnt
            chk = False
            For j = LBound(x) To UBound(x)
                If IsNumeric(x(j)) Then
                    If ets(i).Wx = CType(x(j), Short) Then
                        chk = True
                        Exit For
                    End If
                End If
            Next

            If chk = False Then
                cnt += 1
                ReDim Preserve et(cnt)
                et(cnt) = ets(i)
                et(cnt).id = cnt
            End If
        Next
        admin.ecnt = cnt
        ets = Nothing
        ReDim ets(0)
    End Sub

    ''' <summary>
    ''' Removes rt rows whose Wx is listed and updates admin.rcnt. Unlike the other Remove routines,
    ''' it leaves id as it was. An empty list keeps every row.
    ''' </summary>
    Public Sub RemoveResult(ByRef sStr As String)
        On Error Resume Next

        Dim i, j As Short
        Dim chk As Boolean
        Dim cnt As Integer

        ' With no rows, rt is given a slot 0 so the copy and rebuild below work on an array.
        If admin.rcnt = 0 Then ReDim rt(0)
        Dim rts() As rtdt = rt
        rt = Nothing
        cnt = 0
        Dim x() As String = Split(sStr, ",", -1, CompareMethod.Text)
        For i = 1 To admin.rcnt
            chk = False
            For j = LBound(x) To UBound(x)
                If IsNumeric(x(j)) Then
                    If rts(i).Wx = CType(x(j), Short) Then
                        chk = True
                        Exit For
                    End If
                End If
            Next

            If chk = False Then
                cnt += 1
                ReDim Preserve rt(cnt)
                rt(cnt) = rts(i)
            End If
        Next
        admin.rcnt = cnt
        rts = Nothing
    End Sub


    ''' <summary>
    ''' Drops only the rt rows that have both Wx equal to ix and Ft equal to Ft. Other rows of the
    ''' same record are kept.
    ''' </summary>
    Public Sub RemoveResultFt(ByRef ix As Short, ByRef Ft As Short)
        On Error Resume Next

        Dim i, j As Short

        If admin.rcnt = 0 Then ReDim rt(0)
        Dim rts() As rtdt = rt
        rt = Nothing
        j = 0
        For i = 1 To admin.rcnt
            If rts(i).Wx = ix And rts(i).Ft = Ft Then Continue For
            j += 1
            ReDim Preserve rt(j)
            rt(j) = rts(i)
        Next
        admin.rcnt = j

    End Sub

    ''' <summary>
    ''' Removes text items of record ix. An Ft of 0 removes all of that record's items, and a
    ''' nonzero Ft removes only those with that Ft.
    ''' </summary>
    Public Sub RemoveTxtFt(ByRef ix As Short, ByRef Ft As Short, ByRef txt() As txdt, ByRef cnt As Short)
        On Error Resume Next
        If cnt = 0 Then
            ReDim txt(0)
        End If

        Dim i As Short
        Dim txtw() As txdt = CommonUtil.ObjCopy(txt)
        txt = Nothing
        Dim j As Short = 0
        For i = 1 To cnt
            ' And binds tighter than Or, so this reads (Ft=0 and Wx=ix) or (Ft<>0 and Wx=ix and
            ' item Ft=Ft). For example, ix 4 with Ft 2 skips only items of record 4 whose Ft is 2.
            If Ft = 0 And txtw(i).Wx = ix Or Ft <> 0 And txtw(i).Wx = ix And txtw(i).Ft = Ft Then Continue For
            j += 1
            ReDim Preserve txt(j)
            txt(j) = txtw(i)
            txt(j).id = j
        Next

        cnt = j

    End Sub

    ''' <summary>
    ''' Sets Visible to vis on the wk records whose Wx is listed and on their text, line and picture
    ''' items. Txt4 is not included.
    ''' </summary>
    Public Sub SwitchViewWaku(ByRef MSQL As String, ByRef vis As String)
        On Error Resume Next
        If MSQL = "" Then Exit Sub
        Dim x() As String = Split(MSQL, ",", -1, CompareMethod.Text)
        Dim i, j As Short
        For i = 1 To admin.wkcnt

            For j = LBound(x) To UBound(x)
                If IsNumeric(x(j)) Then
                    If wk(i).Wx = CType(x(j), Short) Then
                        wk(i).Visible = vis
                    End If
                End If
            Next
        Next

        SwitchViewTxt(Txt1, admin.Tcnt(1), MSQL, vis)
        SwitchViewTxt(Txt2, admin.Tcnt(2), MSQL, vis)
        SwitchViewTxt(Txt3, admin.Tcnt(3), MSQL, vis)
        SwitchViewTxt(Txt5, admin.Tcnt(5), MSQL, vis)
        SwitchViewTxt(Txt6, admin.Tcnt(6), MSQL, vis)
        SwitchViewTxt(Txt7, admin.Tcnt(7), MSQL, vis)
        SwitchViewTxt(Txt9, admin.Tcnt(9), MSQL, vis)
        SwitchViewTxt(TxtA, admin.Tcnt(10), MSQL, vis)

        SwitchViewLin(Lin1, admin.lcnt(1), MSQL, vis)
        SwitchViewLin(Lin2, admin.lcnt(2), MSQL, vis)
        SwitchViewLin(Lin3, admin.lcnt(3), MSQL, vis)
        SwitchViewLin(Lin4, admin.lcnt(4), MSQL, vis)
        SwitchViewLin(Lin5, admin.lcnt(5), MSQL, vis)

        If admin.Pdcnt > 0 Then
            SwitchViewPic(picdt, admin.Pdcnt, MSQL, vis)
        End If

        ' The error is cleared so that the caller sees Err.Number as 0 even if a step inside
        ' failed.
        If Err.Number <> 0 Then Err.Clear()

    End Sub

    ''' <summary>
    ''' Sets Visible on each item whose Wx is in the list. An empty list has no numeric element, so
    ''' nothing changes.
    ''' </summary>
    Public Sub SwitchViewTxt(ByRef txt() As txdt, ByRef cnt As Short, ByRef MSQL As String, ByRef vis As String)
        On Error Resume Next
        Dim i, j As Short
        Dim a() As String = Split(MSQL, ",", -1, CompareMethod.Text)

        For i = 1 To cnt
            For j = LBound(a) To UBound(a)
                If IsNumeric(a(j)) Then
                    If txt(i).Wx = CType(a(j), Short) Then
                        txt(i).Visible = vis
                    End If
                End If
            Next
        Next

    End Sub

    Public Sub SwitchViewLin(ByRef Lin() As lndt, ByRef cnt As Short, ByRef MSQL As String, ByRef vis As String)
        On Error Resume Next
        Dim i, j As Short
        Dim a() As String = Split(MSQL, ",", -1, CompareMethod.Text)

        For i = 1 To cnt
            For j = LBound(a) To UBound(a)
                If IsNumeric(a(j)) Then
                    If Lin(i).Wx = CType(a(j), Short) Then
                        Lin(i).Visible = vis
                    End If
                End If
            Next
        Next

    End Sub

    Public Sub SwitchViewPic(ByRef Pic() As pcdt, ByRef cnt As Short, ByRef MSQL As String, ByRef vis As String)
        On Error Resume Next
        Dim i, j As Short
        Dim a() As String = Split(MSQL, ",", -1, CompareMethod.Text)

        For i = 1 To cnt
            For j = LBound(a) To UBound(a)
                If IsNumeric(a(j)) Then
                    If Pic(i).Wx = CType(a(j), Short) Then
                        Pic(i).Visible = vis
                    End If
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Moves record xx and its text, line and picture items to page pg. Txt4, et and rt are not
    ''' touched.
    ''' </summary>
    Public Sub RepPgWaku(ByVal xx As Short, ByVal pg As Short)
        On Error Resume Next
        RepPgTxt(Txt1, admin.Tcnt(1), xx, pg)
        RepPgTxt(Txt2, admin.Tcnt(2), xx, pg)
        RepPgTxt(Txt3, admin.Tcnt(3), xx, pg)
        RepPgTxt(Txt5, admin.Tcnt(5), xx, pg)
        RepPgTxt(Txt6, admin.Tcnt(6), xx, pg)
        RepPgTxt(Txt7, admin.Tcnt(7), xx, pg)
        RepPgTxt(Txt9, admin.Tcnt(9), xx, pg)
        RepPgTxt(TxtA, admin.Tcnt(10), xx, pg)

        RepPgLin(Lin1, admin.lcnt(1), xx, pg)
        RepPgLin(Lin2, admin.lcnt(2), xx, pg)
        RepPgLin(Lin3, admin.lcnt(3), xx, pg)
        RepPgLin(Lin4, admin.lcnt(4), xx, pg)
        RepPgLin(Lin5, admin.lcnt(5), xx, pg)

        wk(xx).Page = pg


        If admin.Pdcnt > 0 Then RepPgPic(picdt, admin.Pdcnt, xx, pg)
    End Sub

    Public Sub RepPgTxt(ByRef txt() As txdt, ByRef cnt As Short,
                       ByRef xx As Short, ByRef pg As Short)
        On Error Resume Next
        Dim i As Short
        For i = 1 To cnt
            If txt(i).Wx = xx Then
                txt(i).Page = pg
            End If

        Next
    End Sub

    Public Sub RepPgLin(ByRef Lin() As lndt, ByRef cnt As Short,
                       ByRef xx As Short, ByRef pg As Short)
        On Error Resume Next
        Dim i As Short
        For i = 1 To cnt
            If Lin(i).Wx = xx Then
                Lin(i).Page = pg
            End If
        Next
    End Sub

    Public Sub RepPgPic(ByRef Pic() As pcdt, ByRef cnt As Short,
                       ByRef xx As Short, ByRef pg As Short)
        On Error Resume Next
        Dim i As Short
        For i = 1 To cnt
            If Pic(i).Wx = xx Then
                Pic(i).Page = pg
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shifts the Ft of each item of record ix by FtSa. An item that ends below 1 or above
    ''' wk(ix).Fight + 1 is hidden. For example, with Fight 3, Ft 4 plus 1 gives 5, which is above
    ''' 4, so the item is hidden. Items already hidden are not shown again when they come back into
    ''' range.
    ''' </summary>
    Public Sub RepFtTxt(ByRef txt() As txdt, ByRef cnt As Short, ByRef ix As Short, ByRef FtSa As Short)
        On Error Resume Next
        Dim i As Short
        For i = 1 To cnt
            If txt(i).Wx = ix Then
                txt(i).Ft += FtSa
                If txt(i).Ft < 1 Or txt(i).Ft > wk(ix).Fight + 1 Then
                    txt(i).Visible = "2"
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shifts Ft for the rt rows of record ix by FtSa, with no range check.
    ''' </summary>
    Public Sub RepFtrt(ByRef rt() As rtdt, ByRef cnt As Short, ByRef ix As Short, ByRef FtSa As Short)
        On Error Resume Next
        Dim i As Short
        For i = 1 To cnt
            If rt(i).Wx = ix Then
                rt(i).Ft += FtSa
            End If
        Next
    End Sub

    ''' <summary>
    ''' Applies a page map rpg, indexed by old page and holding the new page with 0 meaning
    ''' unchanged, to the items and then to the wk records. Txt4 is not included.
    ''' </summary>
    Public Sub RepPg(ByRef rpg() As Short)
        On Error Resume Next

        RepTxtPg(Txt1, admin.Tcnt(1), rpg)
        RepTxtPg(Txt2, admin.Tcnt(2), rpg)
        RepTxtPg(Txt3, admin.Tcnt(3), rpg)
        RepTxtPg(Txt5, admin.Tcnt(5), rpg)
        RepTxtPg(Txt6, admin.Tcnt(6), rpg)
        RepTxtPg(Txt7, admin.Tcnt(7), rpg)
        RepTxtPg(Txt9, admin.Tcnt(9), rpg)
        RepTxtPg(TxtA, admin.Tcnt(10), rpg)

        RepLinPg(Lin1, admin.lcnt(1), rpg)
        RepLinPg(Lin2, admin.lcnt(2), rpg)
        RepLinPg(Lin3, admin.lcnt(3), rpg)
        RepLinPg(Lin4, admin.lcnt(4), rpg)
        RepLinPg(Lin5, admin.lcnt(5), rpg)

        If admin.Pdcnt > 0 Then
            RepPicPg(picdt, admin.Pdcnt, rpg)
        End If
        RepWkPg(wk, admin.wkcnt, rpg)
    End Sub

    ''' <summary>
    ''' The parameter shadows the global wk, but RepPg passes the global itself.
    ''' </summary>
    Public Sub RepWkPg(ByRef wk() As wkdt, ByRef cnt As Short, ByRef rpg() As Short)
        On Error Resume Next
        Dim i, j As Short

        For i = 1 To cnt
            j = wk(i).Page
            If rpg(j) <> 0 Then
                wk(i).Page = rpg(j)
            End If
        Next
    End Sub

    Public Sub RepTxtPg(ByRef txt() As txdt, ByRef cnt As Short, ByRef rpg() As Short)
        On Error Resume Next
        Dim i, j As Short

        For i = 1 To cnt
            j = txt(i).Page
            If rpg(j) <> 0 Then
                txt(i).Page = rpg(j)
            End If
        Next
    End Sub

    Public Sub RepLinPg(ByRef Lin() As lndt, ByRef cnt As Short, ByRef rpg() As Short)
        On Error Resume Next
        Dim i, j As Short

        For i = 1 To cnt
            j = Lin(i).Page
            ' A Page above admin.Allpage is looked up as Allpage. For example, with Allpage 5, a
            ' line on page 7 takes rpg(5).
            If j > admin.Allpage Then j = admin.Allpage
            If rpg(j) <> 0 Then
                Lin(i).Page = rpg(j)
            End If
        Next
    End Sub

    Public Sub RepPicPg(ByRef Pic() As pcdt, ByRef cnt As Short, ByRef rpg() As Short)
        On Error Resume Next
        Dim i, j As Short

        For i = 1 To cnt
            j = Pic(i).Page
            If rpg(j) <> 0 Then
                Pic(i).Page = rpg(j)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Hides items of records whose Wx is between sp and ep inclusive: Txt3 of kind "TY", TxtA of
    ''' kind "BT" and Lin5 of kind "BL". Each group has its own switch. Items are hidden, not
    ''' removed.
    ''' </summary>
    Public Sub yotei_del(ByVal sp As Short, ByVal ep As Short,
                         Optional ByVal sw1 As Boolean = True,
                         Optional ByVal sw2 As Boolean = True,
                         Optional ByVal sw3 As Boolean = True)
        On Error Resume Next
        Dim i As Short
        If sw1 = True Then
            For i = 1 To admin.Tcnt(3)
                If Txt3(i).Wx >= sp And Txt3(i).Wx <= ep Then
                    If Txt3(i).kind = "TY" Then
                        Txt3(i).Visible = "2"
                    End If
                End If
            Next
        End If

        If sw2 = True Then
            For i = 1 To admin.Tcnt(10)
                If TxtA(i).Wx >= sp And TxtA(i).Wx <= ep Then
                    If TxtA(i).kind = "BT" Then
                        TxtA(i).Visible = "2"
                    End If
                End If
            Next
        End If


        If sw3 = True Then
            For i = 1 To admin.lcnt(5)
                If Lin5(i).Wx >= sp And Lin5(i).Wx <= ep Then
                    If Lin5(i).kind = "BL" Then
                        Lin5(i).Visible = "2"
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Hides Txt3 items of kind "TO" whose Wx is between sp and ep inclusive.
    ''' </summary>
    Public Sub bango_del(ByVal sp As Short, ByVal ep As Short)
        On Error Resume Next
        Dim i As Short
        For i = 1 To admin.Tcnt(3)
            If Txt3(i).kind = "TO" Then
                If Txt3(i).Wx >= sp And Txt3(i).Wx <= ep Then
                    Txt3(i).Visible = "2"
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Hides, by Wx, the items in the arrays named by the codes in kind, using the same
    ''' code-to-array mapping as Erase_dt. Here one-letter and two-letter codes share a single
    ''' Select.
    ''' </summary>
    Public Sub Hidden_dt(ByRef kind As String, ByRef MSQL As String)
        On Error Resume Next

        Dim a() As String = Split(kind, ",", -1, CompareMethod.Text)
        Dim i As Short
        For i = LBound(a) To UBound(a)
            Select Case a(i)
                Case "N", "NI", "NN", "NS", "NO"
                    HiddenTxt(Txt1, admin.Tcnt(1), MSQL)
                Case "T"
                    HiddenTxt(Txt2, admin.Tcnt(2), MSQL)
                    HiddenTxt(Txt3, admin.Tcnt(3), MSQL)
                    HiddenTxt(Txt5, admin.Tcnt(5), MSQL)
                    HiddenTxt(Txt9, admin.Tcnt(9), MSQL)
                    HiddenTxt(TxtA, admin.Tcnt(10), MSQL)
                Case "TV"
                    HiddenTxt(Txt2, admin.Tcnt(2), MSQL)
                Case "TO", "TY"
                    HiddenTxt(Txt3, admin.Tcnt(3), MSQL)
                Case "TP"
                    HiddenTxt(Txt5, admin.Tcnt(5), MSQL)
                Case "C"
                    HiddenTxt(Txt6, admin.Tcnt(6), MSQL)
                    HiddenTxt(Txt7, admin.Tcnt(7), MSQL)
                Case "CT"
                    HiddenTxt(Txt6, admin.Tcnt(6), MSQL)
                Case "CW"
                    HiddenTxt(Txt7, admin.Tcnt(7), MSQL)
                Case "TD"
                    HiddenTxt(Txt9, admin.Tcnt(9), MSQL)
                Case "TM", "BT"
                    HiddenTxt(TxtA, admin.Tcnt(10), MSQL)
                Case "L"
                    HiddenLin(Lin1, admin.lcnt(1), MSQL)
                    HiddenLin(Lin4, admin.lcnt(4), MSQL)
                    HiddenLin(Lin5, admin.lcnt(5), MSQL)
                Case "B"
                    HiddenLin(Lin2, admin.lcnt(2), MSQL)
                Case "O"
                    HiddenLin(Lin3, admin.lcnt(3), MSQL)
                Case "L1", "L2", "L3"
                    HiddenLin(Lin1, admin.lcnt(1), MSQL)
                Case "BV"
                    HiddenLin(Lin2, admin.lcnt(2), MSQL)
                Case "ON"
                    HiddenLin(Lin3, admin.lcnt(3), MSQL)
                Case "LJ"
                    HiddenLin(Lin4, admin.lcnt(4), MSQL)
                Case "L5"
                    HiddenLin(Lin5, admin.lcnt(5), MSQL)
                Case Else
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Sets Visible to "2" on items whose Wx is listed. An empty array or an empty list returns at
    ''' once. Exit For stops the list scan after the first match.
    ''' </summary>
    Public Sub HiddenTxt(ByRef txt() As txdt, ByRef cnt As Short, ByRef MSQL As String)
        On Error Resume Next
        Dim i, j As Short
        If cnt = 0 Then Exit Sub
        If MSQL = "" Then Exit Sub
        Dim a() As String = Split(MSQL, ",", -1, CompareMethod.Text)


        For i = 1 To cnt
            For j = LBound(a) To UBound(a)
                If IsNumeric(a(j)) Then
                    If txt(i).Wx = CType(a(j), Short) Then
                        txt(i).Visible = "2"
                        Exit For
                    End If
                End If
            Next
        Next

    End Sub


    ''' <summary>
    ''' Works like HiddenTxt, applied to a line array.
    ''' </summary>
    Public Sub HiddenLin(ByRef Lin() As lndt, ByRef cnt As Short, ByRef MSQL As String)
        On Error Resume Next
        Dim i, j As Short
        If cnt = 0 Then Exit Sub
        If MSQL = "" Then Exit Sub
        Dim a() As String = Split(MSQL, ",", -1, CompareMethod.Text)
        For i = 1 To cnt
            For j = LBound(a) To UBound(a)
                If IsNumeric(a(j)) Then
                    If Lin(i).Wx = CType(a(j), Short) Then
                        Lin(i).Visible = "2"
                        Exit For
                    End If
                End If
            Next
        Next
    End Sub


End Module
