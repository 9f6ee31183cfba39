''' <summary>
''' Manages the drawing frames held in the global wk array, indexed from 1 to admin.wkcnt. It adds
''' new frames, removes empty ones, hit-tests mouse points against frame interiors and edges, and
''' switches which frame is current. The current frame's index lives in the shared variable ix. Each
''' selection path saves ix in tix and then calls 枠内情報変更. That call moves the 表示枠 rectangle onto the
''' chosen frame, refreshes the preview, font slots and form, and calls LoadForm更新("W") only when
''' the selection changed. Only frames whose Visible flag is "0" are treated as selectable, and
''' NowPage limits which page is searched.
''' </summary>
Module Module14
    Public Sub 表示枠追加(ByRef pg As Short)
        On Error Resume Next

        ' The global ix is passed by reference, so after this call ix holds the index of the newly
        ' added frame.
        Call 枠追加(pg, ix)

        ' The load form is refreshed only when the new frame is not frame 1.
        If ix > 1 Then Call LoadForm更新("W")

    End Sub
    ''' <summary>
    ''' Appends one frame for page pg, returns its index in ix, and seeds its settings from Sv when
    ''' it is frame 1 or from an earlier frame otherwise.
    ''' </summary>
    Public Sub 枠追加(ByRef pg As Short, ByRef ix As Short)
        On Error Resume Next
        Dim pair As Short, Nx As Short
        Dim fnd As Boolean = False

        ' Empty frames on the current page are removed first, so the new index is taken from the
        ' count left after that removal.
        Call 空白枠削除()

        admin.wkcnt = admin.wkcnt + 1
        ix = admin.wkcnt
        Call 配列再定義(ix)

        wk(ix).Wx = ix
        wk(ix).Visible = "0"
        wk(ix).Page = pg
        wk(ix).cnt = 0

        ' Stops at the first frame on page pg, and fnd is True only if that frame is the new one.
        ' Example: frames 1 and 2 are on page 1 and new frame 3 is for page 1, so the loop stops
        ' at 1 and fnd is False. If new frame 3 is for an empty page 2, the loop stops at 3 and
        ' fnd is True.
        For Nx = 1 To admin.wkcnt
            If pg = wk(Nx).Page Then
                If ix = wk(Nx).Wx Then
                    fnd = True
                End If
                Exit For
            End If
        Next

        ' A frame that is alone on its page takes the margin rectangle; any other frame copies the
        ' rectangle currently shown.
        If fnd = True Then
            Call 表示枠初期描画(ix)
        Else
            wk(ix).Top = 表示枠.Top
            wk(ix).Left_X = 表示枠.LEFT
            wk(ix).Height = 表示枠.Height
            wk(ix).Width = 表示枠.Width

        End If

        ' The very first frame takes defaults from Sv; Blockcnt is 2 only for tournament type "3".
        If ix = 1 Then

            wk(ix).Paircnt = 1

            Select Case Sv.Tnmtype
                Case Is = "3"
                    wk(ix).Blockcnt = 2
                Case Else
                    wk(ix).Blockcnt = 1
            End Select

            wk(ix).Tnmtype = Sv.Tnmtype

            wk(ix).Pairsp = 340.2 '6/3
            wk(ix).SNo = 1
            wk(ix).gmdive = 1   '2005/12/1
            wk(ix).gmaddptn = -1
            wk(ix).VicBoxPrv = Sv.VicBoxPrv
            wk(ix).NameBoxPrv = Sv.NameBoxPrv
            wk(ix).BestBoxPrv = Sv.BestBoxPrv
            wk(ix).center = Sv.center
            ' KMoj is a middle dot only when Sv.center is "0".
            wk(ix).KMoj = IIf(Sv.center = "0", "・", "")
            wk(ix).best = 0
            wk(ix).kinto = Sv.kinto
            wk(ix).kekka = Sv.kekka
            wk(ix).kiken = Sv.kiken
            ' jikesi is True exactly when Sv.jikesi equals 0.
            wk(ix).jikesi = IIf(Sv.jikesi = 0, True, False)
            wk(ix).gmFlg = False
            wk(ix).ΔShiai = Sv.ΔShiai
            wk(ix).ΔTango = Sv.ΔTango
            wk(ix).ΔName = IIf(wk(ix).Tnmtype = "1", Sv.ΔName1, Sv.ΔName3)
            wk(ix).ΔTokuten = Sv.ΔTokuten
            wk(ix).ΔSyozoku = Sv.ΔSyozoku
            wk(ix).BackColor = 白色
            wk(ix).XNoPrv = Sv.XNoPrv
            wk(ix).CommentPrv = True
            wk(ix).TangoPrv = True

            wk(ix).VLineP = VicterLine.p
            wk(ix).NLineP = NormalLine.p
            wk(ix).VShapeP = VicterBox.p
            wk(ix).BShapeP = BestBox.p
            wk(ix).NShapeP = NameBox.p
            wk(ix).AllPg = 1
            wk(ix).SyosaiKati = "0"
            wk(ix).SiaiYotei = True
            wk(ix).Important = "0"
            wk(ix).VLR = Sv.VLR
            ' MojVH is "1" for tournament type "1" and "2" for every other type.
            wk(ix).MojVH = IIf(wk(ix).Tnmtype = "1", "1", "2")

            Sinko(ix).view1 = 1
            Sinko(ix).view2 = 1
            Sinko(ix).view3 = 1
            Sinko(ix).FirstLine = 1

        Else

            ' Nx falls back to 1. The loop looks backwards for the nearest earlier frame with
            ' Visible "0" and kind "0". Example: for ix=5, if frame 4 has a different kind and
            ' frame 3 qualifies, Nx becomes 3.
            Nx = 1
            For pair = ix - 1 To 1 Step -1
                If wk(pair).Visible = "0" And wk(pair).kind = "0" Then
                    Nx = pair
                    Exit For
                End If
            Next

            wk(ix).Paircnt = wk(Nx).Paircnt
            wk(ix).Blockcnt = wk(Nx).Blockcnt
            wk(ix).Tnmtype = wk(Nx).Tnmtype
            wk(ix).Pairsp = wk(Nx).Pairsp
            wk(ix).gmdive = 1   '2005/12/1
            wk(ix).SNo = 1
            wk(ix).VicBoxPrv = wk(Nx).VicBoxPrv
            wk(ix).NameBoxPrv = wk(Nx).NameBoxPrv
            wk(ix).BestBoxPrv = wk(Nx).BestBoxPrv
            wk(ix).center = wk(Nx).center
            wk(ix).KMoj = wk(Nx).KMoj
            ' best and kekka are set to fixed values here rather than copied from frame Nx.
            wk(ix).best = 3
            wk(ix).kinto = wk(Nx).kinto
            wk(ix).kekka = 111
            wk(ix).kiken = wk(Nx).kiken
            wk(ix).jikesi = wk(Nx).jikesi
            wk(ix).gmFlg = wk(Nx).gmFlg
            wk(ix).ΔShiai = wk(Nx).ΔShiai
            wk(ix).ΔTango = wk(Nx).ΔTango
            wk(ix).ΔTokuten = wk(Nx).ΔTokuten
            ' ΔName is still taken from Sv according to the type, not copied from frame Nx.
            wk(ix).ΔName = IIf(wk(ix).Tnmtype = "1", Sv.ΔName1, Sv.ΔName3)
            wk(ix).ΔSyozoku = wk(Nx).ΔSyozoku
            wk(ix).BackColor = wk(Nx).BackColor
            wk(ix).XNoPrv = wk(Nx).XNoPrv
            wk(ix).CommentPrv = True
            wk(ix).TangoPrv = True
            wk(ix).VLineP = wk(Nx).VLineP
            wk(ix).NLineP = wk(Nx).NLineP
            wk(ix).VShapeP = wk(Nx).VShapeP
            wk(ix).NShapeP = wk(Nx).NShapeP
            wk(ix).BShapeP = wk(Nx).BShapeP
            wk(ix).AllPg = 1
            wk(ix).SyosaiKati = wk(Nx).SyosaiKati
            wk(ix).SiaiYotei = wk(Nx).SiaiYotei
            ' A blank Important value on the source frame is stored as "0".
            wk(ix).Important = IIf(wk(Nx).Important = "", "0", wk(Nx).Important)
            wk(ix).VLR = wk(Nx).VLR

            ' Progress settings are taken from the same source frame as the layout.
            Sinko(ix) = Sinko(Nx)

        End If

        ' Block rows are added for the new frame before the LeftS data is resized to the new frame
        ' count.
        Call add_blk(ix, 0, maxgyo)
        Call Redim_LeftS(admin.wkcnt)


    End Sub
    ''' <summary>
    ''' Collects the indices of frames on the current page that have cnt 0 and no text, as a comma
    ''' list such as "2,5". It then removes them all in one RemoveWaku call.
    ''' </summary>
    Public Sub 空白枠削除()
        On Error Resume Next
        Dim str As String = ""
        Dim i As Short

        For i = 1 To admin.wkcnt
            If wk(i).cnt = 0 And wk(i).Page = NowPage Then
                If TxtExist(i, i) = False Then
                    If str <> "" Then
                        str = str & ","
                    End If
                    str = str & i
                End If
            End If
        Next

        ' RemoveWaku is called only when at least one empty frame was found.
        If str <> "" Then
            Call RemoveWaku(str, 0, "")
        End If

    End Sub
    ''' <summary>
    ''' Resets one frame record to its blank defaults. The parameter named wk hides the global
    ''' array, so only the record passed in is changed.
    ''' </summary>
    Public Sub 枠初期クリア(ByRef wk As wkdt)
        On Error Resume Next

        wk.cnt = 0
        wk.Fight = 0
        wk.MaxFt = 0
        wk.Paircnt = 1
        wk.Blockcnt = 1
        wk.Tnmtype = "2"
        wk.Pairsp = 340.2 '6/3
        wk.No_haiti = "0"

    End Sub
    ''' <summary>
    ''' Shows the 表示枠 rectangle and moves it onto frame ix.
    ''' </summary>
    Public Sub 指定枠表示(ByRef ix As Short)
        On Error Resume Next

        表示枠.Visible = True
        Call 表示枠設定(ix)

    End Sub
    Public Sub 表示枠設定(ByRef ix As Short)
        On Error Resume Next

        ' An index below 1 or above the frame count is replaced by the first selectable frame on
        ' the current page. Because ix is ByRef, the replacement is written back to the caller.
        If ix < 1 Or ix > admin.wkcnt Then
            ix = 初期表示枠取得(NowPage, False)
        End If
        表示枠.LEFT = wk(ix).Left_X
        表示枠.Top = wk(ix).Top
        表示枠.Width = wk(ix).Width
        表示枠.Height = wk(ix).Height

    End Sub
    ''' <summary>
    ''' Places frame ix in the margin rectangle, marks it selectable and copies the numbering
    ''' placement from Sv, then shows it.
    ''' </summary>
    Public Sub 表示枠初期描画(ByRef ix As Short)
        On Error Resume Next

        wk(ix).Left_X = 余白枠.LEFT
        wk(ix).Top = 余白枠.Top
        wk(ix).Width = 余白枠.Width
        wk(ix).Height = 余白枠.Height
        wk(ix).Visible = "0"
        wk(ix).No_haiti = Sv.No_haiti

        表示枠.Visible = True

        Call 表示枠設定(ix)

    End Sub
    ''' <summary>
    ''' Returns True when the point (x, y) lies inside a selectable frame on the current page. On a
    ''' hit it makes that frame current and records the point in act.
    ''' </summary>
    Public Function WakuActive(ByRef x As Single, ByRef y As Single) As Boolean
        On Error Resume Next
        Dim top As Single, bottom As Single, leftEdge As Single, rightEdge As Single, i As Short

        WakuActive = False

        tix = ix '選択されていた枠
        ' Scanning from the highest index down means that, where frames overlap, the most recently
        ' added one is chosen.
        For i = admin.wkcnt To 1 Step -1
            If wk(i).Page = NowPage Then
                If wk(i).Visible = "0" Then
                    leftEdge = wk(i).Left_X
                    rightEdge = wk(i).Left_X + wk(i).Width
                    top = wk(i).Top
                    bottom = wk(i).Top + wk(i).Height
                    ' Bounds are inclusive. Example: a frame with Left_X 100 and Width 200 accepts
                    ' x from 100 through 300.
                    If x >= leftEdge And x <= rightEdge Then
                        If y >= top And y <= bottom Then
                            WakuActive = True
                            ' Passing the current ix as the old frame makes 枠内情報変更 do nothing when
                            ' the hit frame is already selected.
                            Call 枠内情報変更(ix, i)    '現在選択した枠

                            If tix <> ix Then Call LoadForm更新("W")

                            act.x = x
                            act.y = y
                            Exit For
                        End If
                    End If
                End If
            End If
        Next

        If Err.Number Then
            Err.Clear()
        End If

    End Function
    ''' <summary>
    ''' Returns True when (x, y) lies near any of the four edges of a selectable frame on the
    ''' current page. It selects frames the same way WakuActive does.
    ''' </summary>
    Public Function WakuOnLine(ByRef x As Single, ByRef y As Single) As Boolean
        Dim top As Single, bottom As Single, leftEdge As Single, rightEdge As Single, i As Short, n As Short
        Dim Sx(4) As Single, Sy(4) As Single, Ex(4) As Single, Ey(4) As Single
        On Error Resume Next
        WakuOnLine = False

        tix = ix '選択されていた枠
        For i = admin.wkcnt To 1 Step -1
            If wk(i).Page = NowPage Then
                If wk(i).Visible = "0" Then
                    ' The edges are built as segments: 1 is the top, 2 the right, 3 the bottom and
                    ' 4 the left.
                    Sx(1) = wk(i).Left_X
                    Ex(1) = wk(i).Left_X + wk(i).Width
                    Sy(1) = wk(i).Top
                    Ey(1) = Sy(1)
                    Sx(2) = wk(i).Left_X + wk(i).Width
                    Ex(2) = Sx(2)
                    Sy(2) = wk(i).Top
                    Ey(2) = wk(i).Top + wk(i).Height
                    Sx(3) = wk(i).Left_X
                    Ex(3) = wk(i).Left_X + wk(i).Width
                    Sy(3) = wk(i).Top + wk(i).Height
                    Ey(3) = Sy(3)
                    Sx(4) = wk(i).Left_X
                    Ex(4) = Sx(4)
                    Sy(4) = wk(i).Top
                    Ey(4) = wk(i).Top + wk(i).Height
                    For n = 1 To 4
                        ' Each segment is normalised to min/max and widened by 56.7 on every side.
                        ' Example: a top edge from (100,50) to (300,50) accepts x from 43.3 to
                        ' 356.7 and y from -6.7 to 106.7.
                        leftEdge = IIf(Sx(n) < Ex(n), Sx(n), Ex(n))
                        rightEdge = IIf(Sx(n) < Ex(n), Ex(n), Sx(n))
                        top = IIf(Sy(n) < Ey(n), Sy(n), Ey(n))
                        bottom = IIf(Sy(n) < Ey(n), Ey(n), Sy(n))
                        If x >= leftEdge - 56.7F And x <= rightEdge + 56.7F Then
                            If y >= top - 56.7F And y <= bottom + 56.7F Then
                                WakuOnLine = True
                                Call 枠内情報変更(ix, i)    '現在選択した枠

                                If tix <> ix Then Call LoadForm更新("W")

                                act.x = x
                                act.y = y
                                Exit For
                            End If
                        End If
                    Next
                    ' The inner Exit For leaves only the edge loop, so this check also stops the
                    ' frame loop after a hit.
                    If WakuOnLine Then Exit For
                End If
            End If
        Next

        If Err.Number Then
            Err.Clear()
        End If


    End Function
    ''' <summary>
    ''' Makes Nwaku the current frame when it differs from Owaku or when Forced is set. It returns
    ''' True only when the switch was carried out.
    ''' </summary>
    Public Function 枠内情報変更(ByVal Owaku As Object, ByVal Nwaku As Short, Optional ByVal Forced As Boolean = False) As Boolean
        On Error Resume Next
        枠内情報変更 = False
        If Owaku <> Nwaku Or Forced = True Then
            枠内情報変更 = True
            ix = Nwaku
            Call 指定枠表示(ix)
            Call Form1.Screen_Preview(0)

            ' MaxFight takes the larger of Fight and MaxFt. Example: Fight 3 and MaxFt 5 give 5.
            MaxFight = IIf(wk(ix).Fight < wk(ix).MaxFt, wk(ix).MaxFt, wk(ix).Fight)


            ' BFontSet reads ix, so it must run after ix has been updated above.
            BFontSet()

            Call Form1.Form_Change_by_Waku()


        End If
    End Function
    ''' <summary>
    ''' Fills the admin.Fontx slots from the font of the first matching text of each kind in frame
    ''' ix.
    ''' </summary>
    Private Sub BFontSet()

        Dim n As Short, fp As Short, fnd As Boolean = False
        On Error Resume Next

        For n = 1 To admin.Tcnt(1)
            If Txt1(n).Wx = ix Then
                fnd = True
                Exit For
            End If
        Next

        ' If no Txt1 entry belongs to the frame, every font slot keeps its previous value.
        If fnd = False Then Exit Sub

        ' tx(k, 1, ix) is used as an index into Txt1. A zero index skips the slot.
        If tx(1, 1, ix) Then admin.Fontx(1) = Txt1(tx(1, 1, ix)).Fontp
        If tx(2, 1, ix) Then admin.Fontx(2) = Txt1(tx(2, 1, ix)).Fontp
        If tx(3, 1, ix) Then admin.Fontx(3) = Txt1(tx(3, 1, ix)).Fontp
        If tx(4, 1, ix) Then admin.Fontx(4) = Txt1(tx(4, 1, ix)).Fontp

        ' A zero result leaves the slot unchanged. The filter codes choose subsets, so Txt3 and
        ' TxtA each feed two different slots.
        fp = GetFirstFontP(Txt5, admin.Tcnt(5), "")
        If fp Then admin.Fontx(5) = fp

        fp = GetFirstFontP(Txt3, admin.Tcnt(3), "TO")
        If fp Then admin.Fontx(6) = fp

        fp = GetFirstFontP(Txt3, admin.Tcnt(3), "TY")
        If fp Then admin.Fontx(12) = fp

        fp = GetFirstFontP(Txt4, admin.Tcnt(4), "TK")
        If fp Then admin.Fontx(14) = fp

        fp = GetFirstFontP(Txt7, admin.Tcnt(7), "")
        If fp Then admin.Fontx(7) = fp

        fp = GetFirstFontP(Txt8, admin.Tcnt(8), "")
        If fp Then admin.Fontx(8) = fp

        fp = GetFirstFontP(Txt2, admin.Tcnt(2), "")
        If fp Then admin.Fontx(9) = fp

        fp = GetFirstFontP(Txt6, admin.Tcnt(6), "")
        If fp Then admin.Fontx(10) = fp

        fp = GetFirstFontP(Txt9, admin.Tcnt(9), "")
        If fp Then admin.Fontx(0) = fp


        fp = GetFirstFontP(TxtA, admin.Tcnt(10), "BT")
        If fp Then admin.Fontx(13) = fp

        fp = GetFirstFontP(TxtA, admin.Tcnt(10), "TM")
        If fp Then admin.Fontx(11) = fp

        If Err.Number Then
            Err.Clear()
        End If

    End Sub
    ''' <summary>
    ''' Selects the first selectable frame on page pg and returns its index, or 0 when the page has
    ''' none.
    ''' </summary>
    Public Function 初期表示枠取得(ByVal pg As Short, Optional ByVal Forced As Boolean = False) As Short

        Dim i As Short

        On Error Resume Next
        初期表示枠取得 = 0

        tix = ix '選択されていた枠
        For i = 1 To admin.wkcnt
            If wk(i).Page = pg Then
                If wk(i).Visible = "0" Then
                    Call 枠内情報変更(ix, i, Forced)    '現在選択した枠

                    ' Forced reloads the form even when the frame found is already current.
                    If tix <> ix Or Forced Then Call LoadForm更新("W")

                    表示枠.Visible = True
                    初期表示枠取得 = ix
                    Exit For
                End If
            End If
        Next

    End Function
    ''' <summary>
    ''' Moves the 表示枠 rectangle onto the first selectable frame on page pg and sets ix directly.
    ''' Unlike 枠内情報変更, it does not refresh the preview, fonts or form.
    ''' </summary>
    Public Sub ページ内初期表示枠(ByVal pg As Short)

        Dim i As Short

        On Error Resume Next

        tix = ix '選択されていた枠
        For i = 1 To admin.wkcnt
            If wk(i).Page = pg Then
                If wk(i).Visible = "0" Then
                    表示枠.LEFT = wk(i).Left_X
                    表示枠.Top = wk(i).Top
                    表示枠.Width = wk(i).Width
                    表示枠.Height = wk(i).Height
                    ix = i '選択されていた枠

                    If tix <> ix Then Call LoadForm更新("W")

                    表示枠.Visible = True
                    Exit For
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Selects the first selectable frame on any page and returns True if one was found.
    ''' </summary>
    Public Function 全頁初期表示枠取得() As Boolean
        Dim i As Short

        On Error Resume Next
        全頁初期表示枠取得 = False

        tix = ix '選択されていた枠
        For i = 1 To admin.wkcnt
            If wk(i).Visible = "0" Then
                Call 枠内情報変更(ix, i)    '現在選択した枠

                If tix <> ix Then Call LoadForm更新("W")

                表示枠.Visible = True
                全頁初期表示枠取得 = True
                Exit For
            End If
        Next

        If Err.Number Then
            Err.Clear()
        End If

    End Function

End Module
