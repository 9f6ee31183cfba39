' Builds a draw order for cnt entrants. It first fills a bracket of sizemax slots with seed
' numbers, then drops the slots whose seed exceeds cnt. It can then rearrange groups of the
' remaining slots, and finally inverts the result so each seed maps to its compacted position.
' Order_Make gets the bracket size and seed limits from SheedCntGet and uses swap for in-place
' exchanges.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Module ModuleA


    Private Structure ccdt '組の表示区分
        Dim s As Short '開始
        Dim e As Short '終了
        Dim sheed As Short
    End Structure

    Public Structure dt1
        Dim srt As Short
        Dim SEnd As Short
    End Structure

    Private sheed_max As Short
    Private Structure szdt
        Dim id As Short '選手番号
        Dim Name As String '選手名
        Dim Sd1 As String
        Dim Sd2 As Short '成績並び番号
        Dim No As Short '表示順
        Dim Syoz As String '所属
        Dim SdF As Short '強制シード
        Dim key As String
    End Structure
    Dim SZK() As szdt
    ''' <summary>
    ''' On return order(k) holds the position of seed k among 1..cnt. For example, cnt=4 with
    ''' sizemax=4 gives slots 1,4,3,2 and an order of 1,4,3,2.
    ''' </summary>
    Public Function Order_Make(ByRef cnt As Short, ByRef order() As Short, _
        ByVal Important As String) As Boolean
        '順番の作成
        On Error Resume Next
        Order_Make = False

        ' A single entrant, or none, gets position 1 and skips seeding.
        If cnt <= 1 Then
            ReDim order(1)
            order(1) = 1
            Order_Make = True
            Exit Function
        End If
        'シードを算出
        Dim sheed_cnt, sheed_grp, sheed_lim As Integer
        Call SheedCntGet(cnt, sheed_cnt, sheed_grp, sheed_lim)
        Dim sizemax As Short
        ' The bracket is doubled unless the seed count already equals the entrant count.
        sizemax = IIf(sheed_cnt = cnt, sheed_cnt, sheed_cnt * 2)
        Erase order
        ReDim order(sizemax)

        Dim order_tmp(sizemax) As Integer
        Dim dt(sizemax) As dt1, ddt(sizemax) As dt1

        '初期値
        If sizemax <= 1 Then Exit Function
        dt(1).srt = 1 : dt(1).SEnd = sizemax
        order(dt(1).srt) = 1
        Dim Sr As Short = 3

        Dim y As Short = 1
        Dim cr As Short = 1
        Dim i, j As Short


        ' Each pass halves every slot range and fills whichever end is empty so that both ends sum
        ' to Sr. For sizemax=4, the first pass sets slot 4 to 2 (3-1), and the second sets slots 2
        ' and 3 to 4 and 3 (5-1, 5-2).
        Do While y < sizemax
            For j = 1 To cr
                ddt(j) = dt(j)
                dt(j).srt = Nothing : dt(j).SEnd = Nothing
            Next j
            cr = 0
            For j = 1 To y
                If order(ddt(j).srt) <> 0 Then
                    order(ddt(j).SEnd) = Sr - order(ddt(j).srt)
                ElseIf order(ddt(j).SEnd) <> 0 Then
                    order(ddt(j).srt) = Sr - order(ddt(j).SEnd)
                End If
                cr += 1
                dt(cr).srt = ddt(j).srt
                dt(cr).SEnd = (ddt(j).srt + ddt(j).SEnd - 1) / 2
                cr += 1
                dt(cr).srt = ((ddt(j).srt + ddt(j).SEnd - 1) / 2) + 1
                dt(cr).SEnd = ddt(j).SEnd
            Next j
            y = y * 2 : Sr = Sr + y
        Loop
        '運営人数関連 排除

        j = 0
        ' Seeds above cnt are byes, so keeping only the rest in slot order compacts order_tmp to
        ' cnt entries.
        Erase order_tmp : ReDim order_tmp(cnt)
        For i = 1 To sizemax
            If order(i) <= cnt Then
                j = j + 1 : order_tmp(j) = order(i)
            End If
        Next i
        '順番の入れ替え
        If Important = "1" Then
            Dim ccMax As Short
            Dim cc() As ccdt

            '制順の決定
            Dim hg, rdp, ck As Short

            ' Block capacity rdp comes from the seed group count. A seed within sheed_lim weighs 2
            ' and any other weighs 1, and a new block opens once the weight reaches rdp.
            hg = sheed_grp / 2
            If hg <= 2 Then
                Dim wk As Short
                wk = sizemax / hg
                rdp = wk
            Else
                rdp = 8
            End If

            ck = sizemax / rdp '制 / 組数 
            j = rdp + 1 : ccMax = 0

            For i = 1 To cnt
                If j >= rdp Then
                    ccMax = ccMax + 1
                    ReDim Preserve cc(ccMax)
                    cc(ccMax).s = i : j = 0
                End If
                cc(ccMax).e = i
                j = j + IIf(order_tmp(i) > sheed_lim, 1, 2)
            Next i
            For i = 1 To ck
                j = cc(i).s
                Select Case cc(i).e - cc(i).s + 1
                    Case Is <= 4, 6, 7, 8
                        '  順当並び
                    Case 5
                        Call swap(order_tmp(j + 2 - 1), order_tmp(j + 4 - 1))
                    ' In a block of more than eight, the first consecutive-seed pair in the first
                    ' half whose first seed exceeds sheed_lim is exchanged with the first
                    ' consecutive pair found from the midpoint on.
                    Case Is > 8
                        rdp = (cc(i).s + cc(i).e) / 2
                        j = 0
                        For y = cc(i).s To rdp
                            If order_tmp(y) + 1 = order_tmp(y + 1) Or order_tmp(y) = order_tmp(y + 1) + 1 Then
                                If order_tmp(y) > sheed_lim Then
                                    j = y : Exit For
                                End If
                            End If
                        Next y
                        If j <> 0 Then
                            For y = rdp To cc(i).e - 1
                                If order_tmp(y) + 1 = order_tmp(y + 1) Or order_tmp(y) = order_tmp(y + 1) + 1 Then
                                    Call swap(order_tmp(y), order_tmp(j))
                                    Call swap(order_tmp(y + 1), order_tmp(j + 1))
                                    Exit For
                                End If
                            Next y
                        End If
                End Select
            Next i
        End If
        ' Inverts order_tmp so order(i) is the position holding seed i.
        j = 0
        For i = 1 To cnt
            For y = 1 To cnt
                If i = order_tmp(y) Then j = j + 1 : order(j) = y : Exit For
            Next y
        Next i
        Order_Make = True

        Erase dt, ddt
        Exit Function
ON_ERR:
        '  失敗時
        If Err.Number <> 0 Then Exit Function
    End Function
    ''' <summary>
    ''' Array elements are passed ByRef, so the caller's array changes.
    ''' </summary>
    Private Sub swap(ByRef a As Short, ByRef b As Short)
        On Error Resume Next
        Dim x As Short
        x = a
        a = b : b = x
    End Sub
End Module
