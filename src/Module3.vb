' Derives bracket sizes and seed weights from where a count falls among the ascending JustTbl
' entries. It also maintains the shared arrays that lay entries out by page, pair and block: blk
' with its per-page maxima maxgyo, the four-dimensional LeftS, and the entry list et. In
' GyosuAutoSet, blkGet spreads entries into the module-level wblk, wblk2blk copies that layout
' into blk from a starting page, and wEt2Et regenerates et from the counts in blk, so they must
' run in that order. The add, move, remove and Redim helpers resize or shift pages of blk and
' LeftS, and most of them rebuild maxgyo afterwards. The wkSQL functions build page lists in the
' same comma-separated form that remove_LeftS and remove_blk parse. Every routine runs under On
' Error Resume Next, so a failing statement is skipped rather than ending the call.
Imports TnmtPro.exe.Module1
Imports TnmtPro.exe.ModuleA
Imports TnmtPro.exe.Module19
Imports TnmtPro.exe.Module22

Module Module3

    ''' <summary>
    ''' Module-level staging layout filled by blkGet and copied into blk by wblk2blk; add_blk,
    ''' Redim_blk and remove_blk declare a local wblk that hides this one.
    ''' </summary>
    Public wblk(,,) As bgdt = New bgdt(0, 0, 0) {}

    ''' <summary>
    ''' Sets wk.Just and wk.Sheed from where wk.cnt falls among JustTbl entries 1 to 12, which the
    ''' range test assumes are ascending. An exact match sets Just to cnt and Sheed to 0. Otherwise
    ''' Just is the entry below, twice the overshoot is set aside, and Sheed is what remains: cnt 11
    ''' between entries 8 and 16 gives Exc (11-8)*2 = 6 and Sheed 5. If no range holds cnt, both
    ''' stay 0.
    ''' </summary>
    Public Sub 基本シード数取得(ByRef wk As wkdt)
        On Error Resume Next
        wk.Just = 0
        Dim Exc As Short = 0
        wk.Sheed = 0
        Dim i As Short = 1
        Do
            If wk.cnt = JustTbl(i) Then
                wk.Just = JustTbl(i)
                Exc = wk.cnt
                wk.Sheed = 0
                Exit Do
            ElseIf wk.cnt >= JustTbl(i) And wk.cnt < JustTbl(i + 1) Then
                wk.Just = JustTbl(i)
                Exc = (wk.cnt - wk.Just) * 2
                ' Exc cannot be 0 here because equality was caught above, so in this branch Sheed
                ' always equals 2*Just - cnt.
                wk.Sheed = IIf(Exc <> 0, (wk.cnt - Exc), wk.cnt)
                Exit Do
            End If
            i += 1
        Loop Until i > 11
    End Sub

    ''' <summary>
    ''' Same search as 基本シード数取得 but on a plain count, also returning the set-aside amount in Except;
    ''' on an exact match Except is the whole count, not 0.
    ''' </summary>
    Public Sub SheedCntGet(ByVal cnt As Short, ByRef Just As Short, ByRef Except As Short, ByRef Sheed As Short)
        On Error Resume Next
        Just = 0
        Except = 0
        Sheed = 0
        Dim i As Short = 1
        Do
            If cnt = JustTbl(i) Then
                Just = JustTbl(i)
                Except = cnt
                Sheed = 0
                Exit Do
            ElseIf cnt >= JustTbl(i) And cnt < JustTbl(i + 1) Then
                Just = JustTbl(i)
                Except = (cnt - Just) * 2
                Sheed = IIf(Except <> 0, (cnt - Except), cnt)
                Exit Do
            End If
            i += 1
        Loop Until i > 11
    End Sub

    ''' <summary>
    ''' Rounds cnt up to a JustTbl entry. An exact match returns that entry, and a count between two
    ''' entries returns the upper one (11 between 8 and 16 gives 16). A count of 1 returns 1, and a
    ''' count past the searched range returns 0.
    ''' </summary>
    Public Function JustGet(ByRef cnt As Short) As Short
        Dim i As Short

        On Error Resume Next
        If cnt = 1 Then
            JustGet = 1
        Else
            JustGet = 0
            For i = 1 To 11
                If cnt = JustTbl(i) Then
                    JustGet = JustTbl(i)
                    Exit For
                ElseIf cnt >= JustTbl(i) And cnt < JustTbl(i + 1) Then
                    JustGet = JustTbl(i + 1)
                    Exit For
                End If
            Next i
        End If
    End Function

    ''' <summary>
    ''' Returns cnt when it equals one of JustTbl entries 1 to 12. Otherwise it picks the first
    ''' entry i from 2 to 11 whose window holds cnt: from JustTbl(i) minus the floored mean of it
    ''' and its lower neighbour, up to JustTbl(i) plus the floored mean of it and its upper
    ''' neighbour. With neighbours 4, 8 and 16, the window for 8 spans 8-6 = 2 to 8+12 = 20. Returns
    ''' 0 when no window holds cnt.
    ''' </summary>
    Public Function JustGet2(ByRef cnt As Short) As Short
        Dim i As Short
        Dim j As Short
        Dim j2 As Short

        On Error Resume Next
        If cnt = 1 Then
            JustGet2 = 1
        Else
            JustGet2 = 0
            For i = 1 To 12
                If cnt = JustTbl(i) Then
                    JustGet2 = JustTbl(i)
                    Exit Function
                End If
            Next i
            For i = 2 To 11
                j = Int((JustTbl(i - 1) + JustTbl(i)) / 2)
                j2 = Int((JustTbl(i) + JustTbl(i + 1)) / 2)
                If cnt >= (JustTbl(i) - j) And cnt <= (JustTbl(i) + j2) Then
                    JustGet2 = JustTbl(i)
                    Exit For
                End If
            Next i
        End If
    End Function

    ''' <summary>
    ''' Returns the 1-based position of the first interval (JustTbl(i), JustTbl(i+1)] that holds
    ''' cnt, scanning from index 0; counts of 1 or less give 0. A count equal to an entry belongs to
    ''' the interval ending at it, so if JustTbl(3) is 8, then 8 gives 3 and 9 gives 4.
    ''' </summary>
    Public Function Fight_get(ByRef cnt As Short) As Short
        Dim i As Short

        On Error Resume Next
        Fight_get = 0
        If cnt <= 1 Then Exit Function
        For i = 0 To 11
            If cnt > JustTbl(i) And cnt <= JustTbl(i + 1) Then
                Fight_get = i + 1
                Exit For
            End If
        Next i
    End Function

    ''' <summary>
    ''' Subtracts the interval positions of Paircnt and Page from that of entry, each found by
    ''' Fight_get.
    ''' </summary>
    Public Function MaxFtGet(ByRef entry As Short, ByRef Paircnt As Short, ByRef Page As Short) As Short
        On Error Resume Next
        MaxFtGet = Fight_get(entry) - Fight_get(Paircnt) - Fight_get(Page)
    End Function

    ''' <summary>
    ''' Rebuilds wEt with one slot per entry, plus an unused slot 0, and gives each entry a weight.
    ''' Order_Make supplies the order; the first Sheed entries in that order get 2 and the rest get
    ''' 1. Just and Sheed come back from SheedCntGet, every entry takes page wk.Wx, and No and id
    ''' are set to the entry's own index.
    ''' </summary>
    Public Sub Sheed_Set(ByRef ecnt As Short, ByRef wEt() As etdt, ByRef Just As Short, ByRef Sheed As Short, ByRef wk As wkdt)
        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim Exc As Short
        Dim Ordr() As Short

        On Error Resume Next
        Order_Make(ecnt, Ordr, wk.Important)
        SheedCntGet(ecnt, Just, Exc, Sheed)
        wEt = Nothing
        ReDim wEt(ecnt)
        For i = 1 To ecnt
            k = Ordr(i)
            ' If SheedCntGet gives Sheed 5 for 11 entries, order positions 1 to 5 get weight 2 and
            ' the other six get 1, totalling 16.
            wEt(k).Sheed = IIf(i > Sheed, 1, 2)
            wEt(k).Wx = wk.Wx
            wEt(k).No = k
            wEt(k).id = k
        Next i
    End Sub

    ''' <summary>
    ''' Resizes LeftS to (largest Paircnt, largest Fight + 4, 2, wkcnt), with the maxima taken over
    ''' wk(1..wkcnt), and keeps the values that fit within both the old and new bounds. The old
    ''' array is snapshotted first because ReDim without Preserve clears it.
    ''' </summary>
    Public Sub Redim_LeftS(ByRef wkcnt As Short)
        Dim Fx As Short
        Dim xx As Short
        Dim yy As Short
        Dim zz As Short
        Dim s As Short
        Dim i As Short
        Dim xUB As Short
        Dim yUB As Short
        Dim zUB As Short
        Dim wUB As Short
        Dim wLeftS(,,,) As Single = New Single(0, 0, 0, 0) {}
        On Error Resume Next
        xUB = UBound(LeftS, 1)
        yUB = UBound(LeftS, 2)
        zUB = UBound(LeftS, 3)
        wUB = UBound(LeftS, 4)
        s = 0
        Fx = 0
        For xx = 1 To wkcnt
            If s < wk(xx).Paircnt Then s = wk(xx).Paircnt
            If Fx < wk(xx).Fight Then Fx = wk(xx).Fight
        Next xx
        ReDim wLeftS(xUB, yUB, zUB, wUB)
        ' A flat copy works because wLeftS was just given the same bounds as LeftS, so the element
        ' order matches.
        Array.Copy(LeftS, wLeftS, LeftS.Length)
        ReDim LeftS(s, Fx + 4, 2, wkcnt)
        Dim sxUB As Short
        Dim syUB As Short
        Dim szUB As Short
        Dim swUB As Short
        ' Each dimension copies only up to the smaller of its old and new upper bounds, so
        ' shrinking drops the outer indices and growing leaves the new cells at 0.
        sxUB = IIf(xUB < s, xUB, s)
        syUB = IIf(yUB < Fx + 4, yUB, Fx + 4)
        szUB = IIf(zUB < 2, zUB, 2)
        swUB = IIf(wUB < wkcnt, wUB, wkcnt)
        For xx = 0 To sxUB
            For yy = 0 To syUB
                For zz = 0 To szUB
                    ' Fx is reused as the loop counter here; its maximum has already been used in
                    ' syUB.
                    For Fx = 0 To swUB
                        LeftS(xx, yy, zz, Fx) = wLeftS(xx, yy, zz, Fx)
                    Next Fx
                Next zz
            Next yy
        Next xx
    End Sub

    ''' <summary>
    ''' Overwrites the last-dimension slice tx of LeftS with slice Fx, for every index in the first
    ''' three dimensions. Nothing happens unless both indices lie between 1 and the last dimension's
    ''' upper bound, or when the first dimension's bound is 0.
    ''' </summary>
    Public Sub copy_LeftS(ByRef tx As Short, ByRef Fx As Short)
        Dim zCnt As Short
        Dim yCnt As Short
        Dim z As Short
        Dim xx As Short
        Dim yy As Short
        Dim zz As Short

        On Error Resume Next
        xx = UBound(LeftS, 1)
        If xx = 0 Then Exit Sub
        yCnt = UBound(LeftS, 2)
        zCnt = UBound(LeftS, 3)
        z = UBound(LeftS, 4)
        If (Fx >= 1 And Fx <= z And tx >= 1 And tx <= z) Then
            For zz = 0 To xx
                For yy = 0 To yCnt
                    ' z held the last dimension's bound only for the range check above and is
                    ' reused as a counter.
                    For z = 0 To zCnt
                        LeftS(zz, yy, z, tx) = LeftS(zz, yy, z, Fx)
                    Next z
                Next yy
            Next zz
        End If
    End Sub

    ''' <summary>
    ''' The resize must come first so that slice tx exists before copy_LeftS duplicates slice Fx
    ''' into it.
    ''' </summary>
    Public Sub add_LeftS(ByRef tx As Short, ByRef Fx As Short)
        On Error Resume Next
        Redim_LeftS(admin.wkcnt)
        copy_LeftS(tx, Fx)
    End Sub

    ''' <summary>
    ''' Drops the last-dimension slices of LeftS whose indices appear in the comma-separated list
    ''' sStr, and compacts the rest in order into indices 1 onward. Whatever its name, del is True
    ''' for a slice that is kept. With bound 4 and sStr "2,4", slices 1 and 3 become slices 1 and 2.
    ''' </summary>
    Public Sub remove_LeftS(ByRef sStr As String)
        Dim ix As Short
        Dim jx As Short
        Dim i As Short
        Dim wjx As Short
        Dim zCnt As Short
        Dim yCnt As Short
        Dim z As Short
        Dim xx As Short
        Dim yy As Short
        Dim zz As Short
        Dim s() As String
        Dim del() As Boolean
        Dim wLeftS(,,,) As Single = New Single(0, 0, 0, 0) {}

        On Error Resume Next
        xx = UBound(LeftS, 1)
        yy = UBound(LeftS, 2)
        zCnt = UBound(LeftS, 3)
        z = UBound(LeftS, 4)
        ReDim wLeftS(xx, yy, zCnt, z)
        Array.Copy(LeftS, wLeftS, LeftS.Length)
        s = Split(sStr, ",")
        wjx = 0
        ReDim del(z)
        For jx = 1 To z
            del(jx) = True
            For ix = LBound(s) To UBound(s)
                ' The list item is compared as a number with jx through implicit conversion.
                If s(ix) = jx Then
                    del(jx) = False
                    Exit For
                End If
            Next ix
            If del(jx) = True Then wjx += 1
        Next jx
        ReDim LeftS(xx, yy, zCnt, wjx)
        wjx = 0
        ' del(0) is never set, so slice 0 is never carried over and the new slice 0 stays 0.
        For i = 0 To z
            If del(i) = True Then
                wjx += 1
                For jx = 0 To xx
                    For ix = 0 To yy
                        For zz = 0 To zCnt
                            LeftS(jx, ix, zz, wjx) = wLeftS(jx, ix, zz, i)
                        Next zz
                    Next ix
                Next jx
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Zeroes every slot's count on page ix, then rebuilds each page's maximum from 0. Pages and
    ''' slots start at index 1, and maxgyo must already reach the page bound of blk.
    ''' </summary>
    Public Sub clear_blk(ByRef ix As Short, ByRef maxgyo() As Short)
        Dim i As Short
        Dim jx As Short
        Dim k As Short
        Dim x As Short
        Dim y As Short
        Dim z As Short

        On Error Resume Next
        x = UBound(blk, 1)
        y = UBound(blk, 2)
        k = UBound(blk, 3)
        For i = 1 To x
            If i = ix Then
                For jx = 1 To y
                    For z = 1 To k
                        blk(i, jx, z).gyo = 0
                    Next z
                Next jx
            End If
            maxgyo(i) = 0
        Next i
        For i = 1 To x
            For jx = 1 To y
                For z = 1 To k
                    If maxgyo(i) < blk(i, jx, z).gyo Then maxgyo(i) = blk(i, jx, z).gyo
                Next z
            Next jx
        Next i
    End Sub
    ''' <summary>
    ''' Resizes blk to tx pages of 8 pairs by 2 blocks and carries over the counts of old pages up
    ''' to tx. It then copies page Fx's counts into page tx and recomputes maxgyo for pages 1 to tx.
    ''' The ReDim of maxgyo clears it, so the maxima are rebuilt from 0.
    ''' </summary>
    Public Sub add_blk(ByRef tx As Short, ByRef Fx As Short, ByRef maxgyo() As Short)
        Dim ix As Short
        Dim jx As Short
        Dim x As Short
        Dim xx As Short
        Dim yy As Short
        Dim zz As Short
        Dim wblk(,,) As bgdt = New bgdt(0, 0, 0) {}

        On Error Resume Next
        xx = UBound(blk, 1)
        yy = UBound(blk, 2)
        zz = UBound(blk, 3)
        ReDim wblk(xx, yy, zz)
        ' The snapshot replaces the array just allocated; it must be taken before the ReDim below
        ' wipes blk.
        wblk = CommonUtil.ObjCopy(blk)
        ReDim blk(tx, 8, 2)
        ReDim maxgyo(tx)
        For ix = 1 To xx
            If ix <= tx Then
                For jx = 1 To yy
                    For x = 1 To zz
                        ' Only gyo is carried over here, unlike Redim_blk, which copies whole
                        ' elements.
                        blk(ix, jx, x).gyo = wblk(ix, jx, x).gyo
                    Next x
                Next jx
            End If
        Next ix
        If Fx <= tx Then
            For jx = 1 To yy
                For x = 1 To zz
                    blk(tx, jx, x).gyo = blk(Fx, jx, x).gyo
                Next x
            Next jx
        End If
        For ix = 1 To tx
            For jx = 1 To yy
                For x = 1 To zz
                    If maxgyo(ix) < blk(ix, jx, x).gyo Then maxgyo(ix) = blk(ix, jx, x).gyo
                Next x
            Next jx
        Next ix
    End Sub

    ''' <summary>
    ''' Resizes blk to tx pages of 8 by 2 and copies whole elements of the old pages up to tx.
    ''' maxgyo is reallocated to tx and left at 0; maxgyo_upd rebuilds it.
    ''' </summary>
    Public Sub Redim_blk(ByRef tx As Short, ByRef maxgyo() As Short)
        Dim ix As Short
        Dim jx As Short
        Dim x As Short
        Dim xx As Short
        Dim yy As Short
        Dim zz As Short
        Dim wblk(,,) As bgdt = New bgdt(0, 0, 0) {}

        On Error Resume Next
        xx = UBound(blk, 1)
        yy = UBound(blk, 2)
        zz = UBound(blk, 3)
        ReDim wblk(xx, yy, zz)
        wblk = CommonUtil.ObjCopy(blk)
        ReDim blk(tx, 8, 2)
        ReDim maxgyo(tx)
        For ix = 1 To xx
            If ix <= tx Then
                For jx = 1 To yy
                    For x = 1 To zz
                        blk(ix, jx, x) = wblk(ix, jx, x)
                    Next x
                Next jx
            End If
        Next ix

    End Sub

    ''' <summary>
    ''' Moves page Fx's counts to page tx and leaves Fx at 0. When tx equals Fx the page ends empty,
    ''' because the copy and the zeroing hit the same cells. Nothing happens when blk has page bound
    ''' 0.
    ''' </summary>
    Public Sub move_blk(ByRef tx As Short, ByRef Fx As Short, ByRef maxgyo() As Short)
        Dim xCnt As Short
        Dim yCnt As Short
        Dim zCnt As Short
        Dim xx As Short
        Dim yy As Short
        Dim zz As Short

        On Error Resume Next
        xx = UBound(blk, 1)
        yy = UBound(blk, 2)
        zz = UBound(blk, 3)
        If xx = 0 Then Exit Sub
        For yCnt = 1 To yy
            For zCnt = 1 To zz
                blk(tx, yCnt, zCnt).gyo = blk(Fx, yCnt, zCnt).gyo
                blk(Fx, yCnt, zCnt).gyo = 0
            Next zCnt
        Next yCnt
        ' The emptied page Fx restarts at 0; other maxima are raised from the values already in
        ' maxgyo, not rebuilt from 0.
        maxgyo(Fx) = 0
        For xCnt = 1 To xx
            For yCnt = 1 To yy
                For zCnt = 1 To zz
                    If maxgyo(xCnt) < blk(xCnt, yCnt, zCnt).gyo Then maxgyo(xCnt) = blk(xCnt, yCnt, zCnt).gyo
                Next zCnt
            Next yCnt
        Next xCnt
    End Sub

    ''' <summary>
    ''' Removes the pages of blk listed in sStr and compacts the rest into pages 1 onward,
    ''' rebuilding maxgyo as each element is copied. As in remove_LeftS, del is True for a page that
    ''' stays, and page 0 is not considered.
    ''' </summary>
    Public Sub remove_blk(ByRef sStr As String, ByRef maxgyo() As Short)
        Dim x As Short
        Dim y As Short
        Dim z As Short
        Dim wjx As Short
        Dim s() As String
        Dim del() As Boolean
        Dim wblk(,,) As bgdt = New bgdt(0, 0, 0) {}

        On Error Resume Next
        Dim yUB As Short
        Dim xUB As Short
        Dim zUB As Short
        xUB = UBound(blk, 1)
        yUB = UBound(blk, 2)
        zUB = UBound(blk, 3)
        ReDim wblk(xUB, yUB, zUB)
        wblk = CommonUtil.ObjCopy(blk)
        ' Erasing blk here leaves the snapshot in wblk as the only copy of the old pages.
        Erase blk
        Erase maxgyo
        s = Split(sStr, ",")
        wjx = 0
        ReDim del(xUB)
        For x = 1 To xUB
            del(x) = True
            For y = LBound(s) To UBound(s)
                If s(y) = x Then
                    del(x) = False
                    Exit For
                End If
            Next y
            If del(x) = True Then wjx += 1
        Next x
        ReDim blk(wjx, 8, 2)
        ReDim maxgyo(wjx)
        wjx = 0
        For x = 1 To xUB
            If del(x) = True Then
                wjx += 1
                For y = 1 To yUB
                    For z = 1 To zUB
                        blk(wjx, y, z) = wblk(x, y, z)
                        ' maxgyo was just reallocated to zeros, so the running maximum for each
                        ' new page starts from 0.
                        If maxgyo(wjx) < wblk(x, y, z).gyo Then maxgyo(wjx) = wblk(x, y, z).gyo
                    Next z
                Next y
            End If
        Next x
    End Sub

    ''' <summary>
    ''' Copies the counts staged in the module-level wblk into blk, putting wblk page 1 at blk page
    ''' xx, page 2 at xx+1, and so on. Pages that would pass blk's bound are skipped, and either
    ''' array having page bound 0 ends the call. Afterwards maxgyo is rebuilt for every page of blk.
    ''' </summary>
    Public Sub wblk2blk(ByVal xx As Short)
        Dim i As Short
        Dim y As Short
        Dim z As Short
        Dim zCnt As Short
        Dim yCnt As Short
        Dim wCnt As Short
        Dim x As Short
        Dim ix As Short
        Dim jx As Short
        Dim k As Short

        On Error Resume Next
        zCnt = UBound(wblk, 1)
        yCnt = UBound(wblk, 2)
        wCnt = UBound(wblk, 3)
        If zCnt = 0 Then Exit Sub
        x = UBound(blk, 1)
        y = UBound(blk, 2)
        z = UBound(blk, 3)
        If x = 0 Then Exit Sub
        ix = xx
        For i = 1 To zCnt
            For jx = 1 To yCnt
                For k = 1 To wCnt
                    ' Exit For leaves only the k loop, so once ix passes x the jx and i loops keep
                    ' running but copy nothing.
                    If ix > x Then Exit For
                    blk(ix, jx, k).gyo = wblk(i, jx, k).gyo
                Next k
            Next jx
            ix += 1
        Next i
        For i = 1 To x
            maxgyo(i) = 0
            For jx = 1 To y
                For k = 1 To z
                    If maxgyo(i) < blk(i, jx, k).gyo Then maxgyo(i) = blk(i, jx, k).gyo
                Next k
            Next jx
        Next i
    End Sub

    ''' <summary>
    ''' Returns the count in pair 1, block 1 of page Wx, or 0 when Wx is outside blk; the resumed
    ''' error is cleared so it does not reach callers.
    ''' </summary>
    Public Function getGyo(ByRef Wx As Short) As Short
        Dim ix As Short

        On Error Resume Next
        getGyo = 0
        getGyo = blk(Wx, 1, 1).gyo
        Err.Clear()
    End Function

    ''' <summary>
    ''' Regenerates the layout of pages sp to ep. Their page numbers go to RemoveAll_Waku, blkGet
    ''' lays wtmp's entries out in wblk and wEt, wblk2blk places that layout at page sp, and wEt2Et
    ''' rebuilds et for pages sp to ee. The order matters because each step reads what the previous
    ''' one wrote.
    ''' </summary>
    Public Sub GyosuAutoSet(ByRef wtmp As wkdt, ByVal sp As Short, ByVal ep As Short, ByVal ee As Short,
                            ByRef rdel As Short)
        Dim ix As Short
        Dim s As String

        On Error Resume Next
        s = wkSQL(sp, ep)
        RemoveAll_Waku(s, 0, rdel, "")
        ' Flag 2 makes blkGet both replace wEt and rebuild wblk.
        blkGet(wtmp, wEt, 2)
        wblk2blk(sp)
        wEt2Et(wEt, sp, ep, ee)
    End Sub

    ''' <summary>
    ''' Joins, comma-separated and in wk order, the page numbers Wx of wk entries 1 to admin.wkcnt
    ''' whose Wx lies in sp..ep and whose cnt is non-zero, for example "3,4". Returns an empty
    ''' string when none qualify.
    ''' </summary>
    Public Function wkSQL(ByRef sp As Short, ByRef ep As Short) As String
        Dim ix As Short

        On Error Resume Next
        wkSQL = ""
        For ix = 1 To admin.wkcnt
            If wk(ix).Wx >= sp And wk(ix).Wx <= ep Then
                If wk(ix).cnt <> 0 Then
                    If wkSQL <> "" Then wkSQL = wkSQL & ","
                    wkSQL = wkSQL & wk(ix).Wx
                End If
            End If
        Next ix
    End Function

    ''' <summary>
    ''' Joins the Wx of every wk entry in group ZNO whose Visible is not "2", in wk order.
    ''' </summary>
    Public Function wkSQL2(ByVal ZNO As Short) As String
        Dim ix As Short

        On Error Resume Next
        wkSQL2 = ""
        For ix = 1 To admin.wkcnt
            If wk(ix).ZNO = ZNO And wk(ix).Visible <> "2" Then
                If wkSQL2 <> "" Then wkSQL2 = wkSQL2 & ","
                wkSQL2 = wkSQL2 & wk(ix).Wx
            End If
        Next ix
    End Function

    ''' <summary>
    ''' Returns the largest ZNO among wk entries whose Visible is not "2", or 0 when none is above
    ''' 0.
    ''' </summary>
    Public Function MaxZNo() As Short
        Dim ix As Short

        On Error Resume Next
        MaxZNo = 0
        For ix = 1 To admin.wkcnt
            If wk(ix).Visible <> "2" Then If MaxZNo < wk(ix).ZNO Then MaxZNo = wk(ix).ZNO
        Next ix
    End Function

    ''' <summary>
    ''' Among visible entries in the same ZNO as wk(ix), finds the one with the largest SNo (the
    ''' first one on ties) and returns that SNo plus its cnt, so SNo 5 with cnt 3 gives 8. If no
    ''' entry has SNo above 0, the result is 0.
    ''' </summary>
    Public Function NextSNo(ByVal ix As Short) As Short
        Dim i As Short
        Dim Max As Short
        Dim wCnt As Short

        On Error Resume Next
        Max = 0
        wCnt = wk(ix).ZNO
        For i = 1 To admin.wkcnt
            If wk(i).Visible <> "2" And wk(i).ZNO = wCnt Then
                If wk(i).SNo > Max Then
                    Max = wk(i).SNo
                    NextSNo = wk(i).cnt
                End If
            End If
        Next i
        ' Until this line NextSNo holds the chosen entry's cnt; here the SNo is added to it.
        NextSNo = Max + NextSNo
    End Function

    ''' <summary>
    ''' Renumbers pages by dropping those for which ページ内カウント is false; kept pages are numbered from
    ''' 1 upward. wPg records a new number only for a page whose number changes, leaving 0 for pages
    ''' that are dropped or keep their number. With pages 1 to 3 and page 2 dropped, wPg(3) becomes
    ''' 2 and Allpage becomes 2.
    ''' </summary>
    Public Sub ページ削除()
        Dim ix As Short
        Dim wSub As Short
        Dim wPg() As Short

        On Error Resume Next
        wSub = 0
        ReDim wPg(admin.Allpage)
        For ix = 1 To admin.Allpage
            If ページ内カウント(ix) Then
                wSub += 1
                If ix <> wSub Then wPg(ix) = wSub
            End If
        Next ix
        RepPg(wPg)
        admin.Allpage = wSub
    End Sub

    ''' <summary>
    ''' Builds seed weights for wtmp's entries with Sheed_Set and, depending on wblkF, spreads the
    ''' entries across the module-level wblk. wblkF other than 1, or a wEt with no entries, replaces
    ''' wEt with the fresh weights. wblkF other than 0, or a wblk with page bound 0, rebuilds the
    ''' layout from the current wEt, filling each slot until the weights of its entries reach the
    ''' quota wCount.
    ''' </summary>
    Public Sub blkGet(ByRef wtmp As wkdt, ByRef wEt() As etdt, ByRef wblkF As Short)
        Dim i As Short
        Dim xCnt As Short
        Dim ix As Short
        Dim yCnt As Short
        Dim jx As Short
        Dim zCnt As Short
        Dim Wxl As Short
        Dim Wxl2 As Short
        Dim kx As Short
        Dim wCnt As Short
        Dim wCount As Short
        Dim xL As Single
        Dim wEtx() As etdt

        On Error Resume Next
        ' wEt holding no array yet is sized to one unused slot before UBound is read.
        If wEt Is Nothing Then
            ReDim wEt(0)
        End If
        yCnt = UBound(wEt)
        If wblk Is Nothing Then
            ReDim wblk(wtmp.AllPg, 8, 2)
        End If
        zCnt = UBound(wblk, 1)
        Sheed_Set(wtmp.cnt, wEtx, Wxl, Wxl2, wtmp)
        If wblkF <> 1 Or yCnt = 0 Then wEt = CommonUtil.ObjCopy(wEtx)
        ' Total slots across all pages: pairs per page times blocks per pair times pages.
        i = wtmp.Paircnt * wtmp.Blockcnt * wtmp.AllPg
        ' The quota is Just divided by the slot count, rounded down, and doubled when Sheed is
        ' non-zero. With Just 8, non-zero Sheed and 4 slots it is 4, so a slot takes two weight-2
        ' entries or four weight-1 entries.
        wCount = Int(Wxl / i) * IIf(Wxl2 = 0, 1, 2)
        If wblkF <> 0 Or zCnt = 0 Then
            ReDim wblk(wtmp.AllPg, 8, 2)
            xCnt = 1
            ix = 1
            jx = 1
            zCnt = 0
            wCnt = 0
            ' maxgyo is shared with the rest of the program; only page 1 is reset here.
            maxgyo(xCnt) = 0
            For kx = 1 To wtmp.cnt
                zCnt += 1
                wCnt += wEt(kx).Sheed
                wblk(xCnt, ix, jx).gyo += 1
                ' No numbers entries within their page and restarts at 1 when the layout moves to
                ' the next page, while id keeps the overall position.
                wEt(kx).Wx = xCnt
                wEt(kx).id = kx
                wEt(kx).No = zCnt
                ' Once the quota is reached the cursor moves to the next block, wrapping to the
                ' next pair after Blockcnt blocks and to the next page after Paircnt pairs.
                If wCnt >= wCount Then
                    jx += 1
                    If jx > wtmp.Blockcnt Then
                        ix += 1
                        jx = 1
                    End If
                    If ix > wtmp.Paircnt Then
                        xCnt += 1
                        ix = 1
                        zCnt = 0
                    End If
                    wCnt = 0
                End If
            Next kx
        End If
    End Sub

    Public Sub SheedOut(ByRef cnt As Short, ByRef wEt() As etdt)
        Dim i As Short

        On Error Resume Next
        For i = 1 To cnt
        Next i
    End Sub

    ''' <summary>
    ''' Rebuilds the module-level et list. Old entries outside the range being redone are kept
    ''' first, in their old order. Then, for each page from sp to ee, one entry is appended per unit
    ''' of gyo in each slot, taking weights from wEt in sequence. admin.ecnt ends as the kept count
    ''' plus the total gyo in pages sp to ee.
    ''' </summary>
    Public Sub wEt2Et(ByRef wEt() As etdt, ByVal sp As Short, ByVal ep As Short, ByVal ee As Short)
        Dim ix As Short
        Dim jx As Short
        Dim k As Short
        Dim i As Short
        Dim j As Short
        Dim x As Short
        Dim y As Short
        Dim x2 As Short
        Dim oldEt() As etdt
        Dim etCnt As Short
        Dim wEtCnt As Short
        Dim wEtUB As Short
        Dim wCnt As Short

        On Error Resume Next
        x = UBound(blk, 1)
        y = UBound(blk, 2)
        x2 = UBound(blk, 3)
        If x = 0 Then Exit Sub
        If et Is Nothing Then
            ReDim et(0)
        End If
        ' The snapshot must be taken before Erase, since et is rebuilt from it.
        oldEt = CommonUtil.ObjCopy(et)
        Erase et
        etCnt = 0
        If oldEt IsNot Nothing Then
            etCnt = UBound(oldEt)
        End If
        wEtUB = 0
        For i = 1 To etCnt
            ' Old entries outside the rebuilt range are kept: those before sp, those past ep when
            ' ee <= ep, and those past ee when ee > ep.
            If oldEt(i).Wx < sp Or (ee <= ep And oldEt(i).Wx > ep) Or (ee > ep And oldEt(i).Wx > ee) Then
                wEtUB += 1
                ReDim Preserve et(wEtUB)
                et(wEtUB) = oldEt(i)
            End If
        Next i
        wEtCnt = wEtUB
        wCnt = 0
        If wEt Is Nothing Then
            ReDim wEt(0)
        End If
        ' The slot bounds 8 and 2 match the shape that every ReDim of blk in this module uses.
        For ix = sp To ee
            k = 0
            For jx = 1 To 8
                For j = 1 To 2
                    If blk(ix, jx, j).gyo = 0 Then Continue For
                    For i = 1 To blk(ix, jx, j).gyo
                        wEtCnt += 1
                        wCnt += 1
                        k += 1
                        ' An entry is stored only while wEt still has a weight at position wCnt.
                        If UBound(wEt, 1) >= wCnt Then
                            ReDim Preserve et(wEtCnt)
                            et(wEtCnt).Wx = ix
                            ' New entries take their position in et as id and their running
                            ' position within the page as No; kept entries retain their old
                            ' values.
                            et(wEtCnt).id = wEtCnt
                            et(wEtCnt).No = k
                            et(wEtCnt).Sheed = wEt(wCnt).Sheed
                        End If
                    Next i
                Next j
            Next jx
        Next ix
        admin.ecnt = wEtCnt
    End Sub

    ''' <summary>
    ''' Appends aEt(1) onward to the end of wEt, growing it one slot at a time. Slot 0 of aEt is
    ''' ignored, and an aEt with bound 0 leaves wEt unchanged. When wEt holds no array, copying
    ''' starts at index 1.
    ''' </summary>
    Public Sub moveEt(ByRef wEt() As etdt, ByRef aEt() As etdt)
        Dim ix As Short
        Dim sk As Short
        Dim ek As Short
        Dim kx As Short

        On Error Resume Next
        ek = UBound(aEt, 1)
        If ek = 0 Then Exit Sub
        If wEt Is Nothing Then sk = 0 Else sk = UBound(wEt, 1)
        kx = sk
        For ix = 1 To ek
            kx = kx + 1
            ReDim Preserve wEt(kx)
            wEt(kx) = aEt(ix)
        Next ix
    End Sub

    ''' <summary>
    ''' Acts only when wtmp's pair or block count differs from vtmp's. blk is resized to admin.wkcnt
    ''' plus the change in page count, then the counts of page ix are set from wtmp. For a Tnmtype
    ''' other than "3" the whole entry count goes into pair 1, block 1; for "3" the counts come from
    ''' the distinct Lx values at the highest level that has enough of them.
    ''' </summary>
    Public Sub GyosuSet(ByRef wtmp As wkdt, ByRef vtmp As wkdt)
        Dim jx As Short
        Dim k As Short
        Dim x As Short
        Dim ptr As Short
        Dim kx As Short
        Dim Wxl As Short
        Dim Wxl2 As Short
        Dim y As Short
        Dim s() As String
        Dim flg As Boolean
        Dim pair As Short
        Dim AllPg As Short
        Dim TmpCnt() As Short
        Dim cx As Short
        Dim px As Short
        Dim bx As Short

        On Error Resume Next
        TmpCnt = Nothing
        ' When the layout shape is the same nothing is done; any error raised along the way is
        ' cleared at the end.
        If wtmp.Paircnt <> vtmp.Paircnt Or wtmp.Blockcnt <> vtmp.Blockcnt Then
            AllPg = wtmp.AllPg - vtmp.AllPg
            x = admin.wkcnt + AllPg
            Redim_blk(x, maxgyo)
            If wtmp.Tnmtype <> "3" Then
                blk(ix, 1, 1).gyo = wtmp.cnt
            Else
                Wxl = wtmp.Paircnt * wtmp.Blockcnt
                Wxl2 = IIf(wk(ix).Tnmtype = "3", wk(ix).Fight, wk(ix).Fight + 1)
                x = 0
                ' Levels are scanned from the highest down. At each level the distinct non-zero Lx
                ' values for entries 1 to wk(ix).cnt are gathered into TmpCnt, and the first level
                ' that yields at least Wxl of them (the slots per page) is chosen.
                For kx = Wxl2 To 1 Step -1
                    ptr = 0
                    For jx = 1 To wk(ix).cnt
                        y = Lx(jx, kx, 1, ix)
                        If y <> 0 Then
                            flg = True
                            For k = 1 To ptr
                                If y = TmpCnt(k) Then
                                    flg = False
                                    Exit For
                                End If
                            Next k
                            If flg = True Then
                                ptr += 1
                                ReDim Preserve TmpCnt(ptr)
                                TmpCnt(ptr) = y
                            End If
                        End If
                    Next jx
                    ' pair is the number of values per block. The Blockcnt factors cancel, so 16
                    ' values over 8 slots give 2, and the result is rounded when it is stored in a
                    ' Short.
                    If ptr >= Wxl Then
                        x = kx
                        pair = 1
                        If ptr > Wxl Then
                            pair = ptr * wtmp.Blockcnt / (Wxl * wtmp.Blockcnt)
                        End If
                        Exit For
                    End If
                Next kx
                If x <> 0 Then
                    y = 0
                    cx = 0
                    px = 1
                    bx = 1
                    ' Values are dealt pair at a time into a block, moving to the next block after
                    ' pair values and to the next pair after Blockcnt blocks.
                    For y = 1 To ptr
                        cx += 1
                        If cx > pair Then
                            bx += 1
                            cx = 1
                        End If
                        If bx > wtmp.Blockcnt Then
                            px += 1
                            bx = 1
                        End If
                        k = TmpCnt(y)
                        If Lin1(k).LNo <> "" Then
                            s = Split(Lin1(k).LNo, ",")
                            ' UBound of the split is one less than the item count, so an LNo of
                            ' "4,7,9" adds 2 to the slot.
                            blk(ix, px, bx).gyo = blk(ix, px, bx).gyo + UBound(s, 1)
                        End If
                    Next y
                End If
            End If
        End If
        If Err.Number <> 0 Then
            Err.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Reallocates maxgyo to blk's page bound, which zeroes it, then refills each page's maximum
    ''' gyo over all its slots; index 0 stays 0.
    ''' </summary>
    Public Sub maxgyo_upd()
        Dim x As Short
        Dim y As Short
        Dim z As Short
        Dim x2 As Short
        Dim y2 As Short
        Dim z2 As Short

        On Error Resume Next
        x2 = UBound(blk, 1)
        y2 = UBound(blk, 2)
        z2 = UBound(blk, 3)
        ReDim maxgyo(x2)
        For x = 1 To x2
            For y = 1 To y2
                For z = 1 To z2
                    If maxgyo(x) < blk(x, y, z).gyo Then maxgyo(x) = blk(x, y, z).gyo
                Next z
            Next y
        Next x
    End Sub

End Module
