' Builds and toggles the labels kept in Txt4 for rows of rt flagged with 勝 = "*". The build
' routine scans rt twice with the same filters. The first pass counts the rows and sizes Txt4
' once. The second pass fills each entry from the team text in Txt1, measures it with the label
' font and passes it to テキスト位置変更 for placement. The display routine later re-applies the
' admin.KTView rule to every entry, redraws the preview and saves, relying on shared state in
' admin, wk, Lin1 and Txt1.
Option Strict Off
Option Explicit On

Imports TnmtPro.exe.Module1

Module 勝ち上りチーム処理
    ''' <summary>
    ''' Set to 1 after the first build, so BFont(14) is seeded from BFont(2) only once per run.
    ''' </summary>
    Public First_SW As Short = 0
    ''' <summary>
    ''' With ix = 0, Txt4 is rebuilt from empty. With ix set, entries for that Wx (and Ft when
    ''' nonzero) are removed first and new ones are appended after the kept ones, so n starts at the
    ''' last kept index.
    ''' </summary>
    Public Sub 勝ち上りチーム名作成(Optional ByVal ix As Short = 0, Optional ByVal Ft As Short = 0)
        On Error Resume Next
        Dim j, Ltx, Wx, Page As Short
        Dim Hosy, Hosx As Double
        Dim n As Integer
        Dim Kyaku, Sno, CNT, No As Short
        Dim Str1 As String
        Dim f1 As System.Drawing.Font
        Dim sf As New System.Drawing.StringFormat

        n = 0
        Sno = 0

        If ix <> 0 Then
            Call RemoveTxtFt(ix, Ft, Txt4, admin.Tcnt(4))
            If Txt4 Is Nothing Then
            Else
                n = UBound(Txt4)
                Sno = UBound(Txt4)
            End If
        Else
            Txt4 = Nothing
            ReDim Txt4(0)
        End If

        ' Counting pass: Sno ends at the kept count plus every row passing the tests the fill pass
        ' uses. kekka qualifies when it is -1 or when the second of its five digits is 1; for
        ' example, 1000 formats as "01000".
        For j = 1 To admin.rcnt
            If rt(j).勝 = "*" Then
                If ix = 0 Or (ix <> 0 And rt(j).Wx = ix) Then
                    If Ft = 0 Or (Ft <> 0 And rt(j).Ft = Ft) Then
                        Wx = rt(j).Wx
                        Page = rt(j).Ft
                        No = rt(j).No
                        CNT = Lx(No, 1, 3, Wx)
                        If Page < wk(Wx).Fight Then
                            If wk(Wx).kekka = -1 Or Mid(Format(wk(Wx).kekka, "00000"), 2, 1) = "1" Then
                                If admin.KTView = 0 _
                                   Or (admin.KTView = 1 And Lin1(CNT).Ft - Lin1(CNT).SFt >= 1) _
                                   Or (admin.KTView = 9 And ((wk(Wx).Tnmtype <> "3" And Page = wk(Wx).Fight) Or (wk(Wx).Tnmtype = "3" And Page = wk(Wx).Fight - 1))) Then
                                    Sno += 1
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next j

        ' New slots start with Visible "2". A slot whose team has no Txt1 text (Ltx = 0) keeps
        ' that value.
        ReDim Preserve Txt4(Sno)
        admin.Tcnt(4) = Sno
        For j = n + 1 To Sno
            Txt4(j).Visible = "2"
        Next j

        ' With no new rows there is nothing to measure, and f1 has not been created yet, so only
        ' sf is disposed.
        If Sno = n Then
            sf.Dispose()
            Exit Sub
        End If

        If First_SW = 0 Then BFont(14) = BFont(2) : First_SW = 1

        ' Hosy and Hosx are the size of one full-width character, used as the per-character step
        ' for vertical labels.
        Call Bs_To_Obj(BFont(admin.Fontx(14)), f1, 1)
        Hosy = Size_Height(gobj, "Ａ", f1, sf)
        Hosx = Size_Width(gobj, "Ａ", f1, sf)

        For j = 1 To admin.rcnt
            If rt(j).勝 = "*" Then
                If ix = 0 Or (ix <> 0 And rt(j).Wx = ix) Then
                    If Ft = 0 Or (Ft <> 0 And rt(j).Ft = Ft) Then
                        Wx = rt(j).Wx
                        Page = rt(j).Ft
                        No = rt(j).No
                        Kyaku = Lx(No, Page, 1, Wx)
                        CNT = Lx(No, 1, 3, Wx)
                        If wk(Wx).kekka = -1 Or Mid(Format(wk(Wx).kekka, "00000"), 2, 1) = "1" Then
                            If Page < wk(Wx).Fight Then
                                If admin.KTView = 0 Or (admin.KTView = 1 And Lin1(CNT).Ft - Lin1(CNT).SFt >= 1) Or (admin.KTView = 9 And ((wk(Wx).Tnmtype <> "3" And Page = wk(Wx).Fight) Or (wk(Wx).Tnmtype = "3" And Page = wk(Wx).Fight - 1))) Then
                                    n += 1
                                    If UBound(Txt4) < n Then
                                        ReDim Preserve Txt4(n)
                                    End If
                                    Txt4(n).id = n
                                    Txt4(n).Fontp = admin.Fontx(14)
                                    Txt4(n).kind = "TK"
                                    Txt4(n).Page = wk(Wx).Page
                                    Txt4(n).kinto = "3"
                                    Txt4(n).Pc = Lin1(Kyaku).Pc
                                    ' Ltx indexes the team's text in Txt1; orientation, alignment
                                    ' and text are copied from that entry.
                                    Ltx = tx(2, No, Wx)
                                    If Ltx <> 0 Then
                                        Txt4(n).VH = Txt1(Ltx).VH
                                        Txt4(n).RL = Txt1(Ltx).RL
                                        Txt4(n).Text = Txt1(Ltx).Text
                                        ' SNo = 1 marks a label whose line has Ft - SFt of at
                                        ' least 1; the KTView = 1 display rule shows only these.
                                        Txt4(n).SNo = IIf(Lin1(CNT).Ft - Lin1(CNT).SFt >= 1, 1, 0)
                                        ' Half- and full-width brackets are both stripped before
                                        ' optional ASCII brackets are added. So "（Ａ）" becomes
                                        ' "(Ａ)" with KTKakko set and "Ａ" without, and text is
                                        ' never wrapped twice.
                                        Str1 = Replace(Txt4(n).Text, "(", "")
                                        Str1 = Replace(Str1, ")", "")
                                        Str1 = Replace(Str1, "（", "")
                                        Str1 = Replace(Str1, "）", "")
                                        If admin.KTKakko Then
                                            Txt4(n).Text = "(" & Str1 & ")"
                                        Else
                                            Txt4(n).Text = Str1
                                        End If
                                        Txt4(n).Visible = "0"
                                    End If

                                    Txt4(n).Wx = Wx
                                    Txt4(n).Ft = Page
                                    Txt4(n).No = No

                                    ' A horizontal label is as wide as its measured text and one
                                    ' character high. A vertical label is one character wide and
                                    ' stacked, so four characters give a height of 4 * Hosy.
                                    If Txt4(n).VH = "H" Then
                                        Txt4(n).Width = Size_Width(gobj, Txt4(n).Text, f1, sf)
                                        Txt4(n).Height = Hosy
                                    Else
                                        Txt4(n).Width = Hosx
                                        Txt4(n).Height = Hosy * Len(Txt4(n).Text)
                                    End If
                                    ' Pc ends up holding the rt row index j, replacing the Lin1
                                    ' value assigned above.
                                    Txt4(n).Pc = j
                                    Call テキスト位置変更(Txt4(n), Wx)

                                End If
                            End If
                        End If
                    End If
                End If
            End If

        Next j

        f1.Dispose()
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' Every label is first set to Visible "1", and only those passing the kekka test and the
    ''' KTView rule are set back to "0". With 0 all are shown, with 1 those with SNo = 1, and with 9
    ''' those on the last round (Fight, or Fight - 1 for Tnmtype "3").
    ''' </summary>
    Public Sub 勝ち上りチーム名表示切替(ByRef msg As String)
        On Error Resume Next
        Dim i, kno As Short

        For i = 1 To admin.Tcnt(4)
            kno = Txt4(i).Wx
            Txt4(i).Visible = "1"
            ' The second digit (勝ち上りチーム) is tested, as Form14 and ViewChangeTxt do.
            If wk(kno).kekka = -1 Or Mid(Format(wk(kno).kekka, "00000"), 2, 1) = "1" Then
                Select Case admin.KTView
                    Case 0
                        Txt4(i).Visible = "0"
                    Case 1
                        If Txt4(i).SNo = 1 Then Txt4(i).Visible = "0"
                    Case 9
                        If (wk(kno).Tnmtype <> "3" And Txt4(i).Ft = wk(kno).Fight) Or (wk(kno).Tnmtype = "3" And Txt4(i).Ft = wk(kno).Fight - 1) Then Txt4(i).Visible = "0"
                End Select

            End If

        Next i
        ' The preview is redrawn only after all flags are set, then the state is saved with msg
        ' passed by reference.
        Form1.Screen_Preview(0)
        TmpSave(msg, True)
    End Sub

End Module
