' Updates line records in Lin1 after a game result and appends score text records to Txt5. Both
' routines read the game's state from wk(ix) and look up Lin1 indexes with Lx by number, round and
' a kind code, treating a zero result as nothing to update.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Module Module10
    Public Sub 勝者座標更新(ByRef ix As Short, ByRef Ft As Short, ByRef No As Short, ByRef ap As Object)

        On Error Resume Next
        Dim i As Integer
        Dim j As Short
        Dim z As Boolean

        ' z is True when kekka is -1 or its third digit, zero-padded to five, is 1. For example,
        ' 123 gives "00123" and True, while 45 gives "00045" and False. When z is True, VLineP
        ' replaces NLineP.
        z = IIf(wk(ix).kekka = -1 Or Mid(Format(wk(ix).kekka, "00000"), 3, 1) = "1", True, False)   'ゲームの結果ある

        i = Lx(No, Ft, 1, ix)
        If i <> 0 Then
            Lin1(i).LineP = wk(ix).NLineP : Lin1(i).VicterL = "1"
            If z Then Lin1(i).LineP = wk(ix).VLineP
        End If

        i = Lx(No, Ft, 2, ix) '決勝戦は２チーム
        If i <> 0 Then
            Lin1(i).LineP = wk(ix).NLineP : Lin1(i).VicterL = "1"
            If z Then Lin1(i).LineP = wk(ix).VLineP

            ' This also flags hidden L2 lines of the same record and round for which InStr1 on LNo
            ' and No is nonzero.
            For j = 1 To admin.lcnt(1)
                 If Lin1(j).Wx = ix Then
                    If Lin1(j).Visible = "0" And Lin1(j).Ft = Ft And Lin1(j).kind = "L2" Then
                        If InStr1(Lin1(j).LNo, No) Then Lin1(j).VicterL = "1" : If z Then Lin1(j).LineP = wk(ix).VLineP
                    End If
                End If
            Next
        End If

        ' In the next round, kind 3 is tried when kind 1 finds nothing; the line found takes No
        ' and is reset to NLineP before the victor check.
        i = Lx(No, Ft + 1, 1, ix)
        If i = 0 Then i = Lx(No, Ft + 1, 3, ix)
        If i <> 0 Then
            Lin1(i).No = No : Lin1(i).VNo = No : Lin1(i).VicterL = "0" : Lin1(i).LineP = wk(ix).NLineP
            ' The line stays unflagged when Tnmtype is "3", ap is 0 and Ft is the round before
            ' MaxFt; in every other case it is marked as victor.
            If wk(ix).Tnmtype = "3" And ap = 0 And wk(ix).MaxFt - 1 = Ft Then
            Else
                Lin1(i).VicterL = "1" : If z Then Lin1(i).LineP = wk(ix).VLineP
            End If
        End If

        ' For kind 2 of the next round, only VNo is recorded.
        i = Lx(No, Ft + 1, 2, ix)
        If i <> 0 Then
            Lin1(i).VNo = No
        End If

        Exit Sub
    End Sub
    Public Sub 得点セット(ByRef ix As Short, ByRef Ft As Short, ByRef No As Short,
                          ByRef Point As String, ByRef vic As String)
        Dim ln1 As Integer
        Dim ln2 As Integer
        Dim R1 As Integer
        Dim ff As System.Drawing.Font

        On Error Resume Next

        ' Nothing is added when Point and vic are both empty, or when there is no kind 1 line to
        ' copy Pc from.
        If Point = "" And vic = "" Then Exit Sub
        If Lx(No, Ft, 1, ix) = 0 Then Exit Sub

        Dim gg As New Drawing.StringFormat

        ln1 = Lx(No, Ft, 1, ix)
        ln2 = Lx(No, Ft, 2, ix)

        ' Tcnt(5) counts the Txt5 entries; the array grows by one, and the new entry sits at that
        ' count.
        R1 = admin.Tcnt(5) + 1
        admin.Tcnt(5) = R1
        ReDim Preserve Txt5(R1)
        Txt5(R1).id = R1
        Txt5(R1).kind = "TP"
        ' The score is hidden ("0") when kekka is -1 or its fourth padded digit is 1; for example,
        ' 10 gives "00010" and hides it.
        Txt5(R1).Visible = IIf(wk(ix).kekka = -1 Or Mid(Format(wk(ix).kekka, "00000"), 4, 1) = "1", "0", "1")
        Txt5(R1).Page = wk(ix).Page
        Txt5(R1).Wx = ix
        Call Bs_To_Obj(BFont(admin.Fontx(5)), ff, 1)
        ' Height is measured on a fixed full-width character so it does not vary with Point, while
        ' width is measured on Point itself.
        Txt5(R1).Height = Size_Height(gobj, "Ａ", ff, gg)
        Txt5(R1).Width = Size_Width(gobj, Point, ff, gg)
        Txt5(R1).Text = Point
        Txt5(R1).No = No
        Txt5(R1).VH = "H"
        Txt5(R1).kinto = "0"
        Txt5(R1).Ft = Ft
        Txt5(R1).Pc = Lin1(ln1).Pc
        Txt5(R1).RL = vic
        Txt5(R1).Fontp = admin.Fontx(5)
        ' The record is passed here with all of its fields already set.
        Call テキスト位置変更(Txt5(R1), ix)

        gg.Dispose()

    End Sub
End Module
