''' <summary>
''' Collects ids for entry ix from its rt rows and marks their Lin3 boxes. BestxxGet walks rounds
''' from the highest down and can sort what it finds. ベストBox更新 first resets every Lin3 row of ix,
''' then marks the ids BestxxGet returns as "BT".
''' </summary>
Module Module8
    Sub BestxxGet(ByRef best As Short, ByRef Bestid() As Integer, ByRef ix As Short, Optional ByVal sortSw As Boolean = False)
        On Error Resume Next
        Dim Wt() As String, Ws() As String
        Dim i As Short, k As Short, ix1 As Short, ix2 As Integer, wid As Short
        Dim c As Short, t As Short, r As Short, wfd As Boolean, w As Short, isNew As Boolean
        ' Both arrays restart with one slot, and slot 0 stays unused. Results fill from 1, so
        ' UBound gives the count and an empty result has UBound 0.
        Erase Bestid
        Dim Biddir() As Short = Nothing
        i = 0
        ReDim Bestid(i)
        ReDim Biddir(i)
        If best = 0 Then Exit Sub
        ReDim Wt(wk(ix).Fight + 5)
        '-- 試合順に枝番号をつくる
        wid = 0
        ' Builds Wt(Ft) as comma-joined rt row numbers of ix: rows 3 and 7 with Ft 2 give Wt(2) =
        ' "3,7". wid ends as the highest Ft seen.
        For k = 1 To admin.rcnt
            If rt(k).Wx = ix Then
                r = rt(k).Ft
                If Wt(r) = "" Then
                    Wt(r) = k
                Else
                    Wt(r) = Wt(r) & "," & k
                End If
                If wid < r Then
                    wid = r
                End If
            End If
        Next k
        '--　取得しているベスト人数以降の試合をみる --
        wfd = False
        ' wfd is only checked between rounds, so a round is always finished and the count can pass
        ' best.
        For r = wid To 1 Step -1
            If wfd = True Then Exit For
            If Wt(r) = "" Then GoTo NEXTITEM
            Ws = Split(Wt(r), ",")
            For t = LBound(Ws) To UBound(Ws)
                If Ws(t) = "" Then GoTo NEXTITEM2
                If rt(CShort(Ws(t))).勝 = "*" Then
                    w = tx(5, rt(Ws(t)).No, ix)

                    If w = 0 Then GoTo NEXTITEM2
                    isNew = True
                    ' A linear search over the found ids skips duplicates, so each id is kept
                    ' once, with the No of the first row that gave it.
                    For c = 1 To i
                        If w = Bestid(c) Then
                            isNew = False
                            Exit For
                        End If
                    Next c
                    If isNew Then '新規
                        i = i + 1
                        ReDim Preserve Bestid(i)
                        ReDim Preserve Biddir(i)
                        Bestid(i) = w
                        Biddir(i) = rt(Ws(t)).No
                        If i >= best Then wfd = True '指定人数
                    End If
                End If
NEXTITEM2:
            Next t
NEXTITEM:
        Next r
        If sortSw = True Then '-- データを試合順に並び変える --
            ' Exchange sort, ascending by Biddir, with Bestid swapped in step: Biddir (5,2) with
            ' ids (a,b) becomes (2,5) with (b,a).
            For k = 1 To UBound(Bestid) - 1
                For t = k + 1 To UBound(Bestid)
                    If Biddir(k) > Biddir(t) Then
                        ix1 = Biddir(k)
                        Biddir(k) = Biddir(t)
                        Biddir(t) = ix1
                        ix2 = Bestid(k)
                        Bestid(k) = Bestid(t)
                        Bestid(t) = ix2
                    End If
                Next t
            Next k
        End If
        If Err.Number <> 0 Then Err.Clear()
    End Sub

    Sub ベストBox更新(ByRef Lp As Short, ByRef vis As String, ByRef ix As Short)
        On Error Resume Next
        Dim r As Short, k As Short, t As Short
        Dim Bestid() As Integer
        Dim bid As Short
        '----　ベスト取得者をセット
        For r = 1 To admin.lcnt(3)
            If Lin3(r).Wx = ix Then
                Lin3(r).LineP = wk(ix).NShapeP
                Lin3(r).kind = "ON"
                k = tx(2, Lin3(r).No, ix)
                Lin3(r).Visible = IIf(wk(ix).NameBoxPrv = "1", IIf(Trim(Txt1(k).Text) = "", "0", "1"), "0")
            End If
        Next r
        Bestid = Nothing
        If vis = "0" Then
            BestxxGet(wk(ix).best, Bestid, ix)
        End If
        ' Bestid stays Nothing when vis is not "0", so bid is 0 and only the reset above applies.
        If Bestid Is Nothing Then
            bid = 0
        Else
            bid = UBound(Bestid)
        End If
        If bid = 0 Then Exit Sub
        For k = 1 To bid
            If Bestid(k) <> 0 Then
                ' Each id is used directly as a Lin3 index, and its box is found through that
                ' row's own No and Wx.
                t = Bestid(k)
                r = tx(2, Lin3(t).No, Lin3(t).Wx)
                Lin3(t).Visible = IIf(vis = 1, IIf(Trim(Txt1(r).Text) = "", "0", "1"), "0")
                Lin3(t).LineP = Lp
                Lin3(t).kind = "BT"
            End If
        Next k
    End Sub

End Module
