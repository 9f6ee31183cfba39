' Lays out and draws page content onto a drawing surface passed as Object: plain and rounded
' boxes, bracket strokes, and text laid out left to right or top to bottom. It also compacts the
' module-level record arrays and scans a page for the styles in use. Text goes from a *Prv
' routine, which picks records by Page (or by Wx equal to ix when pg is -1), through SwitchFont
' and sometimes 文字分割, into 横一行出力 or 縦一列出力. Those two work out the start point and spacing from
' kinto and pass the run to the per-character drawers. All measuring uses gobj, which 用紙と余白設定
' rebuilds over a bitmap sized to the paper. SwitchFont caches on the module value Fontp, so each
' drawing loop first sets Fontp to -1.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Text.RegularExpressions

Module Module16
    ''' <summary>
    ''' Keeps the bitmap that gobj draws on referenced while gobj is in use; 用紙と余白設定 disposes the
    ''' previous one only after the new bitmap is in place.
    ''' </summary>
    Private gobjBmp As Bitmap
    ''' <summary>
    ''' One measured column of a detail text; SyosaiSz fills only w, keeping in each slot the widest
    ''' value seen for that column across all records.
    ''' </summary>
    Public Structure szget
        Dim w As Single
        Dim sp As Single
    End Structure

    ''' <summary>
    ''' Fills wno(1..wcnt) with the distinct Wx values of the Txt1 entries on page pg, in first-seen
    ''' order; wno(0) is left unused. With pg = -1 it instead returns only the Wx of the first Txt1
    ''' entry whose Wx equals ix, or nothing if none does. Example: page 2 holding entries with Wx
    ''' 3, 3, 5 gives wcnt = 2 and wno(1..2) = 3, 5.
    ''' </summary>
    Sub WakuGet(ByRef pg As Short, ByRef wcnt As Short, ByRef wno() As Short)
        On Error Resume Next
        ' Outputs are cleared first, so a page with no matching Txt1 entries returns wcnt = 0 and
        ' wno = Nothing.
        wcnt = 0
        wno = Nothing
        Dim i, x, cnt As Short
        Dim f As Boolean

        If pg = -1 Then
            cnt = admin.Tcnt(1)
            For i = 1 To cnt
                If ix = Txt1(i).Wx Then
                    wcnt = wcnt + 1
                    ReDim Preserve wno(wcnt)
                    wno(wcnt) = Txt1(i).Wx
                    ' Leaves at the first match, which also skips the error report at the end.
                    Exit Sub
                End If
            Next
        Else
            cnt = admin.Tcnt(1)
            For i = 1 To cnt
                If pg = Txt1(i).Page Then
                    f = True
                    ' Linear duplicate check over what has been collected so far; for the first
                    ' entry wcnt is 0, so the loop does not run and f stays True.
                    For x = 1 To wcnt
                        If wno(x) = Txt1(i).Wx Then f = False : Exit For
                    Next x
                    If f = True Then
                        wcnt = wcnt + 1
                        ReDim Preserve wno(wcnt)
                        wno(wcnt) = Txt1(i).Wx
                    End If
                End If
            Next
        End If
        ' Under On Error Resume Next, any error raised above is reported only here, after the loop
        ' has carried on.
        If Err.Number <> 0 Then MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' Draws every box in Lin whose Visible is "0" and that belongs to page pg (or, when pg is -1,
    ''' whose Wx equals ix). The rounded or square outline comes from the BoxType of the Bshape
    ''' entry that its LineP points at.
    ''' </summary>
    Sub ShapePrv(ByRef Lin() As lndt, ByRef lcnt As Short, ByRef pg As Integer, ByRef eg As Object)
        On Error Resume Next
        If lcnt = 0 Then Exit Sub
        Dim i As Short

        For i = 1 To lcnt
            If Lin(i).Visible = "0" Then
                If (pg <> -1 And pg = Lin(i).Page) Or (pg = -1 And ix = Lin(i).Wx) Then
                    ' Clamps an out-of-range style index to the last defined style; Lin is ByRef,
                    ' so the clamped value stays in the record.
                    If admin.BScnt < Lin(i).LineP Then Lin(i).LineP = admin.BScnt

                    ' BoxType 2 gets rounded corners; every other value, including 0, falls to the
                    ' square routine.
                    Select Case Bshape(Lin(i).LineP).BoxType
                        Case 2
                            '丸みのある長方形を書く
                            丸みのある長方形(Lin(i).Left_X, Lin(i).Top, Lin(i).Width, Lin(i).Height, eg, Bshape(Lin(i).LineP))

                        Case Else
                            '丸みのない長方形を書く
                            普通の長方形(Lin(i).Left_X, Lin(i).Top, Lin(i).Width, Lin(i).Height, eg, Bshape(Lin(i).LineP))
                    End Select

                End If
            End If
        Next i
    End Sub
    Sub 普通の長方形(ByRef l As Single, ByRef t As Single, ByRef w As Single, ByRef h As Single, ByRef eg As Object, ByRef box As spdt)
        On Error Resume Next
        Dim bcol As Integer = box.BorderColor
        ' When yb1 is "P", BorderWidth is used unscaled; any other value multiplies it by
        ' TwipsPerPixelX. Example: width 2 with TwipsPerPixelX 15 gives a 30-unit pen.
        Dim bw As Single = box.BorderWidth * IIf(box.yb1 = "P", 1, TwipsPerPixelX)
        Dim pen As Pen
        Dim brush As SolidBrush

        If box.FillStyle = 0 Then
            brush = New SolidBrush(ColorTranslator.FromWin32(box.FillColor))
            eg.FillRectangle(brush, l, t, w, h)
            brush.Dispose()
        Else
        End If

        pen = New Pen(ColorTranslator.FromWin32(bcol), bw)
        ' The fill above is drawn before the outline, so the border lies on top of it. LineKind 0
        ' draws a solid outline and any other value a dotted one.
        If box.LineKind = 0 Then
            pen.DashStyle = DashStyle.Solid
        Else
            pen.DashStyle = DashStyle.Dot
        End If
        eg.DrawRectangle(pen, l, t, w, h)
        pen.Dispose()
    End Sub
    Sub 丸みのある長方形(ByRef l As Single, ByRef t As Single, ByRef w As Single, ByRef h As Single, ByRef eg As Object, ByRef box As spdt)
        On Error Resume Next
        ' Builds the box from parts: arc is 0.4 × the shorter side. The fill is a rectangle whose
        ' square corners are painted over in the paper colour and replaced by filled circles. The
        ' border is four quarter arcs joined by four straight edges. Example: w = 1000, h = 500
        ' gives arc = 200 and alc = 100, so each edge stops 100 units short of each corner. Either
        ' side being zero exits.
        If (w = 0 Or h = 0) Then Exit Sub
        Dim arc As Single
        Dim bc, fc, pc As Integer
        Dim bw As Single
        Dim pen As Pen
        Dim brush As SolidBrush
        Dim brush2 As SolidBrush
        Dim brush3 As SolidBrush
        ' pc is the paper's background colour as a Win32 value; it erases the square corners of
        ' the fill.
        pc = ColorTranslator.ToWin32(Form1.用紙.BackColor)
        fc = IIf(box.FillStyle = 0, box.FillColor, ColorTranslator.ToWin32(Form1.用紙.BackColor))
        bc = box.BorderColor
        '-----------------------------
        arc = IIf(h < w, h, w) * 0.4 : bw = box.BorderWidth * IIf(box.yb1 = "P", 1, TwipsPerPixelX)
        Dim lmg As Single : Dim alc As Single
        lmg = bw / 2 : alc = arc / 2
        If box.FillStyle = 0 Then
            brush = New SolidBrush(ColorTranslator.FromWin32(fc))

            ' Order matters: full fill, then the alc×alc corner squares in paper colour, then the
            ' arc×arc circles in fill colour. Painting the squares after the circles would leave
            ' square notches instead of rounded corners.
            eg.FillRectangle(brush, l, t, w, h)

            brush.Dispose()

            ' 背景色 背景色 背景色 背景色
            brush2 = New SolidBrush(ColorTranslator.FromWin32(pc))
            '-----------------------------
            eg.FillRectangle(brush2, l, t, alc, alc)
            eg.FillRectangle(brush2, l, t + h - alc, alc, alc)
            eg.FillRectangle(brush2, l + w - alc, t + h - alc, alc, alc)
            eg.FillRectangle(brush2, l + w - alc, t, alc, alc)
            brush2.Dispose()
            '-----------------------------------------------------------

            brush3 = New SolidBrush(ColorTranslator.FromWin32(fc))
            eg.FillEllipse(brush3, l, t, arc, arc)
            eg.FillEllipse(brush3, l, t + h - arc, arc, arc)
            eg.FillEllipse(brush3, l + w - arc, t + h - arc, arc, arc)
            eg.FillEllipse(brush3, l + w - arc, t, arc, arc)
            brush3.Dispose()
        End If
        '-----------------------------
        pen = New Pen(ColorTranslator.FromWin32(bc), bw)
        ' Each arc sits in an arc×arc square at a corner. Start angles 180, 90, 0 and 270 pick the
        ' top-left, bottom-left, bottom-right and top-right quarters, each sweeping 90 degrees.
        ' This pen keeps the default solid style, so the corners stay solid even when the edges
        ' are dotted.
        eg.DrawArc(pen, l, t, arc, arc, 180, 90)
        eg.DrawArc(pen, l, t + h - arc, arc, arc, 90, 90)
        eg.DrawArc(pen, l + w - arc, t + h - arc, arc, arc, 0, 90)
        eg.DrawArc(pen, l + w - arc, t, arc, arc, 270, 90)
        pen.Dispose()
        '-----------------------------
        Dim pen2 As Pen
        pen2 = New Pen(ColorTranslator.FromWin32(bc), bw)
        If box.LineKind = 0 Then
            pen2.DashStyle = DashStyle.Solid
        Else
            pen2.DashStyle = DashStyle.Dot
        End If
        ' Edges run between the arc end points, alc in from each corner, so they meet the arcs.
        eg.DrawLine(pen2, l + alc, t, l + w - alc, t)
        eg.DrawLine(pen2, l + alc, t + h, l + w - alc, t + h)
        eg.DrawLine(pen2, l, t + alc, l, t + h - alc)
        eg.DrawLine(pen2, l + w, t + alc, l + w, t + h - alc)
        pen2.Dispose()
    End Sub
    Sub 括弧(ByRef kind As Short, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, ByRef eg As Object, ByRef cl As Integer)
        On Error Resume Next
        ' Draws one bracket shape from arcs and a line with a 1-pixel pen scaled by
        ' TwipsPerPixelX. Kind 1 is a cap opening downward whose top lies at y + h; kind 2 is a
        ' cap opening upward whose bottom lies at y + h/2 + h. Kind 3 is a left bracket with its
        ' stroke at x + arc × 1.1, and kind 4 a right bracket along x + w. Any other kind draws
        ' nothing, and a zero w or h exits.
        If (w = 0 Or h = 0) Then Exit Sub
        Dim arc As Single = IIf(h < w, h, w) * 0.4 : Dim alc As Single = arc / 2
        Dim yp As Single : Dim xp As Single : Dim x2 As Single
        Dim bw As Single = 1 * TwipsPerPixelX
        Dim pen As Pen
        pen = New Pen(ColorTranslator.FromWin32(cl), bw)
        pen.DashStyle = DashStyle.Solid

        Select Case kind
            Case 1
                '前　前　前　前　前　前　前　前　前　前　前　前　前　前　前　前
                yp = y + h
                eg.DrawArc(pen, x, yp, arc, arc, 180, 90)
                eg.DrawArc(pen, x + w - arc, yp, arc, arc, 270, 90)
                eg.DrawLine(pen, x + alc, yp, x + w - alc, yp)

            Case 2
                '後　後　後　後　後　後　後　後　後　後　後　後　後　後　後　後
                yp = y + h / 2
                eg.DrawArc(pen, x, yp + h - arc, arc, arc, 90, 90)
                eg.DrawArc(pen, x + w - arc, yp + h - arc, arc, arc, 0, 90)
                eg.DrawLine(pen, x + alc, yp + h, x + w - alc, yp + h)

            ' Kinds 3 and 4 start alc/4 below y. Example: h = 1000 with w ≥ 1000 gives arc 400,
            ' alc 200 and a 50-unit drop.
            Case 3
                '中央　中央　中央　中央　中央　中央　中央　中央　中央　中央　中央
                yp = y + alc / 4
                x2 = x + arc * 1.1
                eg.DrawArc(pen, x2, yp, arc, arc, 180, 90)
                eg.DrawArc(pen, x2, yp + h - arc, arc, arc, 90, 90)
                eg.DrawLine(pen, x2, yp + alc, x2, yp + h - alc)

            Case 4
                '逆　逆　逆　逆　逆　逆　逆　逆　逆　逆　逆　逆　逆　逆　逆　逆
                yp = y + alc / 4
                eg.DrawArc(pen, x + w - arc, yp, arc, arc, 270, 90)
                eg.DrawArc(pen, x + w - arc, yp + h - arc, arc, arc, 0, 90)
                eg.DrawLine(pen, x + w, yp + alc, x + w, yp + h - alc)
        End Select

        pen.Dispose()
    End Sub

    ''' <summary>
    ''' Compacts each listed text array, the six line arrays and the pictures in turn, keeping what
    ''' TextCompress, LineCompress and Pic_Compress keep and renumbering from 1. Each count in admin
    ''' is passed ByRef and ends as the number kept.
    ''' </summary>
    Sub All_Compress()
        On Error Resume Next

        TextCompress(Txt1, admin.Tcnt(1))
        TextCompress(Txt2, admin.Tcnt(2))
        TextCompress(Txt3, admin.Tcnt(3))
        TextCompress(Txt4, admin.Tcnt(4))
        TextCompress(Txt5, admin.Tcnt(5))
        TextCompress(Txt6, admin.Tcnt(6))
        TextCompress(Txt7, admin.Tcnt(7))
        TextCompress(Txt9, admin.Tcnt(9))
        TextCompress(TxtA, admin.Tcnt(10))

        LineCompress(Lin1, admin.lcnt(1))
        LineCompress(Lin2, admin.lcnt(2))
        LineCompress(Lin3, admin.lcnt(3))
        LineCompress(Lin4, admin.lcnt(4))
        LineCompress(Lin5, admin.lcnt(5))
        LineCompress(Lin6, admin.lcnt(6))

        Pic_Compress()
    End Sub
    ''' <summary>
    ''' Rebuilds txtw for surviving texts: for each text i with a nonzero txtwp that survives
    ''' (Visible not "2", Page not 0), old entry i is appended and txtwp repointed to its new slot.
    ''' Dropped texts get txtwp = 0. Example: txtwp 1, 0, 3, 4 with text 3 on page 0 gives txtwp 1,
    ''' 0, 0, 2 and txtwcnt = 2. It reads by position i, so it has to run before the texts
    ''' themselves move.
    ''' </summary>
    Sub txtwCompress(ByRef txt() As txdt, ByRef cnt As Short)
        On Error Resume Next
        If txtw Is Nothing Then Exit Sub
        ' Leaves txtw untouched when it is empty or has fewer slots than there are texts, since
        ' Otp(i) is read for every i up to cnt.
        If UBound(txtw) < cnt Then Exit Sub
        Dim Otp(admin.txtwcnt) As tpdt
        ' The old array comes from CommonUtil.ObjCopy, and txtw is cleared so that ReDim Preserve
        ' below grows it from nothing.
        Otp = CommonUtil.ObjCopy(Of tpdt())(txtw) : txtw = Nothing

        Dim i As Short : Dim pcnt As Short = 0

        For i = 1 To cnt

            If txt(i).txtwp <> 0 Then
                If txt(i).Visible <> "2" And txt(i).Page <> 0 Then
                    pcnt += 1
                    ReDim Preserve txtw(pcnt)
                    txtw(pcnt) = Otp(i)
                    txt(i).txtwp = pcnt
                Else
                    txt(i).txtwp = 0
                End If

            End If
        Next i
        admin.txtwcnt = pcnt
    End Sub
    ''' <summary>
    ''' Keeps only entries whose Visible is "0" or "1" and whose Page is not 0, in order, and sets
    ''' each kept entry's id to its new position. Example: five entries with Visible 0, 2, 1, 0, 0,
    ''' where the fifth has Page 0, keep the first, third and fourth as ids 1 to 3, and cnt becomes
    ''' 3.
    ''' </summary>
    Sub TextCompress(ByRef txt() As txdt, ByRef cnt As Short)
        On Error Resume Next

        ' An empty array is left as is. If nothing passes the filter, txt stays Nothing after the
        ' rebuild while cnt becomes 0.
        If cnt = 0 Then Exit Sub
        Dim i As Short : Dim rcnt As Short
        ' txtw is compacted only for arrays whose first entry's kind is "TO" or "TY". It happens
        ' before the texts move, because txtwCompress indexes it by the texts' current positions.
        If txt(1).kind = "TO" Or txt(1).kind = "TY" Then If admin.txtwcnt > 0 Then txtwCompress(txt, cnt)

        Dim Otxt() As txdt = CommonUtil.ObjCopy(Of txdt())(txt) : txt = Nothing
        rcnt = 0
        For i = 1 To cnt
            If (Otxt(i).Visible = "0" Or Otxt(i).Visible = "1") And Otxt(i).Page <> 0 Then
                rcnt += 1
                ' ReDim Preserve on a Nothing array creates slots 0..rcnt, so slot 0 comes back as
                ' a default entry and data starts at 1.
                ReDim Preserve txt(rcnt)
                txt(rcnt) = Otxt(i)
                txt(rcnt).id = rcnt
            End If
        Next i
        cnt = rcnt
    End Sub
    ''' <summary>
    ''' Uses the same filter and renumbering as TextCompress, for line and box records, with no txtw
    ''' step and no error trap.
    ''' </summary>
    Sub LineCompress(ByRef Lin() As lndt, ByRef cnt As Short)
        If cnt = 0 Then Exit Sub
        Dim i As Short : Dim rcnt As Short

        Dim OLin() As lndt = CommonUtil.ObjCopy(Of lndt())(Lin) : Lin = Nothing
        rcnt = 0
        For i = 1 To cnt
            If (OLin(i).Visible = "0" Or OLin(i).Visible = "1") And OLin(i).Page <> 0 Then
                rcnt += 1
                ReDim Preserve Lin(rcnt)
                Lin(rcnt) = OLin(i)
                Lin(rcnt).id = rcnt
            End If
        Next i
        cnt = rcnt
    End Sub
    ''' <summary>
    ''' Pictures are filtered on Visible alone, with no Page test, and renumbered from 1;
    ''' admin.Pdcnt is set to the kept count.
    ''' </summary>
    Sub Pic_Compress()
        On Error Resume Next
        ' With no pictures, picdt is reset to a single default slot rather than keeping old
        ' entries.
        If admin.Pdcnt = 0 Then
            ReDim picdt(0)
            Exit Sub
        End If
        Dim i As Short

        '  現バージョンでは、写真は、常に全ページに印刷されるので、ページ指定は行わない。
        Dim OPic() As pcdt = CommonUtil.ObjCopy(Of pcdt())(picdt) : picdt = Nothing

        Dim rcnt As Integer = 0
        For i = 1 To admin.Pdcnt
            If OPic(i).Visible = "0" Or OPic(i).Visible = "1" Then
                rcnt += 1
                ReDim Preserve picdt(rcnt)
                picdt(rcnt) = OPic(i)
                picdt(rcnt).id = rcnt
            End If
        Next
        admin.Pdcnt = rcnt
        OPic = Nothing
    End Sub

    ''' <summary>
    ''' Draws the Txt1 entries for each value in wno, in four passes over tkind 1 to 4. For each ix
    ''' and each of its wk(ix).cnt rows, tx(tkind, row, ix) gives a Txt1 index, where 0 means none.
    ''' Each entry with Visible "0" and non-empty text is split by 文字分割 and drawn piece by piece.
    ''' </summary>
    Sub TxtNamePrv(ByRef eg As Object, ByRef wcnt As Short, ByRef wno() As Short, ByRef FNo As Short, ByRef objtype As String)
        ' This local ix hides the module-level ix, so the wk and NMI lookups and 文字分割 here use the
        ' value taken from wno.
        Dim ix As Short : Dim tkind As Short
        Dim i As Short : Dim kcnt As Short : Dim lcnt As Short : Dim x As Short
        Dim maxL(2) As Single : Dim txtp As Integer : Dim desl() As txdt : Dim rt As Single
        Dim nmx(2) As Single
        On Error Resume Next
        If admin.Tcnt(1) = 0 Then Exit Sub
        rt = admin.SRate / 100
        ' Forces SwitchFont to build a fresh font for the first text instead of reusing a cached
        ' one.
        Fontp = -1
        Dim fnt As Font
        tkind = 1
        Do
            For i = 1 To wcnt
                ix = wno(i)
                ' Passes 2 to 4 load the three column widths for this ix from NMI into maxL. Pass
                ' 1 loads nothing, and every pass-1 iteration runs before any load, so maxL is
                ' still all zero there and its pieces take their size from the text box.
                Select Case tkind
                    Case 1

                    Case 2
                        Call MoveMaxL(NMI(ix).NameMaxL, maxL)
                    Case 3
                        Call MoveMaxL(NMI(ix).SyozokuMaxL, maxL)
                    Case 4
                        Call MoveMaxL(NMI(ix).OtherMaxL, maxL)
                End Select

                kcnt = wk(ix).cnt
                For lcnt = 1 To kcnt

                    txtp = tx(tkind, lcnt, ix)

                    If txtp <> 0 Then
                        If Txt1(txtp).Visible = "0" And Txt1(txtp).Text <> "" Then
                            Call SwitchFont(fnt, Txt1(txtp), rt)
                            Dim b1 As SolidBrush = New SolidBrush(ColorTranslator.FromWin32(BFont(Txt1(txtp).Fontp).ForeColor))
                            Dim sfmt As New StringFormat
                            ' yb is given 行数取得 of the text just below; 横1文字づつ出力 draws a tall
                            ' bracket only when yb is above 1.
                            With eg
                                ' 文字揃えによるスペース調整が必要
                                Txt1(txtp).yb = 行数取得(Txt1(txtp).Text)
                                desl = Nothing

                                Call 文字分割(Txt1(txtp), desl, ix, eg, maxL, fnt)

                                ' When the text yields no pieces, desl stays Nothing and the jump
                                ' skips drawing for this entry.
                                If desl Is Nothing Then GoTo 003
                                For x = LBound(desl) To UBound(desl)
                                    ' Each piece carries its own position and size from 文字分割. VH
                                    ' "V" pieces go down a column and others across a row.
                                    If desl(x).VH = "V" Then
                                        Call 縦一列出力(eg, desl(x), desl(x).Text, desl(x).Left_X, desl(x).Top, FNo, objtype, b1, fnt)
                                    Else
                                        Call 横一行出力(eg, desl(x), desl(x).Text, desl(x).Left_X, desl(x).Top, FNo, objtype, b1, fnt)
                                    End If
                                Next x
003:
                            End With
                            b1.Dispose()
                            sfmt.Dispose()
                        End If
                    End If

                Next lcnt

            Next i
            tkind = tkind + 1
        Loop Until tkind > 4

    End Sub
    ''' <summary>
    ''' Sideways nudge for top-to-bottom text, scaled by r = fnt.Size / (9 × TwipsPerPixelX), which
    ''' is 1 for a 9-point font built by SwitchFont. For kind "TV" it is S3 × r × 0.2 (bold italic,
    ''' or italic), × 1 (bold) or × -1.1 (regular). Other kinds use 5.67 in place of S3, or -28.35 ×
    ''' r when regular. Example: a regular 18-point non-"TV" font gives r = 2 and -56.7.
    ''' </summary>
    Private Function V_Left調整(ByRef Txt As txdt, ByRef fnt As Font) As Single
        On Error Resume Next
        V_Left調整 = 0
        Dim r As Single = fnt.Size / (9 * TwipsPerPixelX)
        If Txt.kind = "TV" Then
            If BFont(Txt.Fontp).FontBold And BFont(Txt.Fontp).FontItalic Then
                V_Left調整 = S3 * r * 0.2
            Else
                If BFont(Txt.Fontp).FontBold Then
                    V_Left調整 = S3 * r * 1
                Else
                    If BFont(Txt.Fontp).FontItalic Then
                        V_Left調整 = S3 * r * 0.2
                    Else
                        V_Left調整 = S3 * r * -1.1
                    End If
                End If
            End If
        Else
            If BFont(Txt.Fontp).FontBold And BFont(Txt.Fontp).FontItalic Then
                V_Left調整 = 5.67F * r * 0.2
            Else
                If BFont(Txt.Fontp).FontBold Then
                    V_Left調整 = 5.67F * r * 1
                Else
                    If BFont(Txt.Fontp).FontItalic Then
                        V_Left調整 = 5.67F * r * 0.2
                    Else
                        V_Left調整 = -28.35F * r
                    End If
                End If
            End If

        End If
    End Function
    ''' <summary>
    ''' Uses the same r as V_Left調整, but only a regular (neither bold nor italic) non-"TV" font gets
    ''' an offset, -28.35 × r; every other case returns 0.
    ''' </summary>
    Private Function H_Left調整(ByRef Txt As txdt, ByRef fnt As Font) As Single
        On Error Resume Next
        H_Left調整 = 0
        Dim r As Single = fnt.Size / (9 * TwipsPerPixelX)
        If Txt.kind = "TV" Then
            Exit Function
        End If
        If BFont(Txt.Fontp).FontBold And BFont(Txt.Fontp).FontItalic Then
            Exit Function
        End If

        If BFont(Txt.Fontp).FontBold Then
            Exit Function
        End If

        If BFont(Txt.Fontp).FontItalic Then
            Exit Function
        End If


        H_Left調整 = -28.35F * r

    End Function


    ''' <summary>
    ''' Downward nudge that 横一行出力 adds to a row's start y. Only kind "TV" gets one: S3 × r × 0.9
    ''' (bold italic, or italic), × 1.3 (bold) or × 0.6 (regular), with r based on TwipsPerPixelY.
    ''' </summary>
    Private Function H_Top調整(ByRef Txt As txdt, ByRef fnt As Font) As Single
        On Error Resume Next
        H_Top調整 = 0
        Dim r As Single = fnt.Size / (9 * TwipsPerPixelY)
        If Txt.kind = "TV" Then
            If BFont(Txt.Fontp).FontBold And BFont(Txt.Fontp).FontItalic Then
                H_Top調整 = S3 * r * 0.9
            Else
                If BFont(Txt.Fontp).FontBold Then
                    H_Top調整 = S3 * r * 1.3
                Else
                    If BFont(Txt.Fontp).FontItalic Then
                        H_Top調整 = S3 * r * 0.9
                    Else
                        H_Top調整 = S3 * r * 0.6
                    End If
                End If
            End If
        Else
            H_Top調整 = 0
        End If
    End Function
    ''' <summary>
    ''' Copies slots 0 to 2 only; a shorter source raises errors that On Error Resume Next skips,
    ''' leaving those slots of t unchanged.
    ''' </summary>
    Private Sub MoveMaxL(ByRef f() As Single, ByRef t() As Single)
        On Error Resume Next
        Dim i As Short
        For i = 0 To 2
            t(i) = f(i)
        Next i
    End Sub

    ''' <summary>
    ''' Breaks one text into positioned pieces in NTxt(1..cnt). An outer bracket pair becomes
    ''' separate centred "(" and ")" pieces. Each vbLf line becomes a column for "V" texts, or a row
    ''' otherwise. For kinds starting with "N", a line may be cut at wk(ix).KMoj into up to three
    ''' parts sized from maxL, with a KMoj piece re-inserted between parts. Columns advance x by NW
    ''' × (1 + iv); rows advance y by VH.
    ''' </summary>
    Sub 文字分割(ByRef txt As txdt, ByRef NTxt() As txdt, ByRef ix As Short, ByRef eg As Object, ByRef maxL() As Single, ByRef fnt As System.Drawing.Font)

        On Error Resume Next
        Dim t As Short : Dim p As Short : Dim cnt As Short : Dim c As Short : Dim n As Short
        Dim moj As String : Dim m2 As String : Dim sstr As String
        Dim w() As String : Dim sw() As String
        Dim x As Single : Dim y As Single : Dim zx As Single
        Dim dt As String
        ' iv is the extra spacing ratio of the style at admin.Fontx(3). Example: ww = 20 makes
        ' each separator piece and column step 1.2 full-width characters.
        Dim iv As Single = BFont(admin.Fontx(3)).ww / 100
        Dim NH As Single
        Dim NW As Single : Dim VH As Single
        Dim KWT As Single = 0

        ' 姓と名との間隔を調整する
        Select Case Left(txt.kind, 1)
            ' Only kinds starting with "N" use wk(ix).ΔSyozoku as KWT, a gap subtracted twice,
            ' with the brackets, when a part has no maxL width.
            Case "N"
                KWT = wk(ix).ΔSyozoku
        End Select

        Dim SZ As New System.Drawing.StringFormat
        ' NW and VH are the measured width and height of one full-width character in this font;
        ' sWidth and sHeigth below do the same for a half-width "(".
        NW = Size_Width(gobj, "織", fnt, SZ)   ' 全角Ｗ
        VH = Size_Height(gobj, "織", fnt, SZ)   ' 全角Ｈ

        dt = ""
        moj = ""
        m2 = txt.Text
        ' A leading ASCII or full-width opening bracket is recorded in dt and stripped, and
        ' Replace removes every occurrence of that character from the text. A closing bracket is
        ' handled the same way into moj.
        If Left(m2, 1) = "(" Or Left(m2, 1) = "（" Then
            dt = "("
            m2 = Replace(m2, Left(m2, 1), "")
        End If
        If Right(m2, 1) = ")" Or Right(m2, 1) = "）" Then
            moj = ")"
            m2 = Replace(m2, Right(m2, 1), "")
        End If
        Dim ts_str As String
        If txt.VH = "V" Then
            ' When wk(ix).VLR is "1", the lines of a "V" text are reversed, so the last line is
            ' laid out as the first column.
            If wk(ix).VLR = "1" Then
                ts_str = ""
                ' 2次元化の場合、縦の並びを入れ替え
                sw = Split(m2, vbLf)
                For p = UBound(sw) To LBound(sw) Step -1
                    If ts_str <> "" Then ts_str = ts_str & vbLf

                    ts_str = ts_str & sw(p)
                Next p
                m2 = ts_str
            End If
        End If
        sw = Split(m2, vbLf)
        n = UBound(sw) + 1

        Dim sWidth As Single
        Dim sHeigth As Single
        sWidth = Size_Width(gobj, "(", fnt, SZ)    ' 半角Ｗ
        sHeigth = Size_Height(gobj, "(", fnt, SZ)

        cnt = 0 : NTxt = Nothing
        y = txt.Top : x = txt.Left_X

        If txt.VH = "V" Then
            Select Case txt.kind
                Case "NN"
                    If n <> 1 Then
                        ' A multi-line "NN" text in "V" starts its first column at Left_X -
                        ' Width/2 + MSz(ix).w/2 instead of at Left_X.
                        x = txt.Left_X - txt.Width / 2 + MSz(ix).w / 2
                    End If
            End Select
        End If
        ' And binds tighter than Or. The opening bracket gets its own piece when the text had one
        ' and either the kind does not start with "N", or it does and wk(ix).SyozokuKakko is 0.
        If Left(txt.kind, 1) = "N" And dt <> "" And wk(ix).SyozokuKakko = 0 _
           Or Left(txt.kind, 1) <> "N" And dt <> "" Then
            cnt = cnt + 1
            ReDim Preserve NTxt(cnt)
            NTxt(cnt) = txt : NTxt(cnt).Text = "(" : NTxt(cnt).kinto = "1"

            ' In "V", the bracket piece spans the box width at the top, one half-width character
            ' tall, and pushes the first column down by that height plus ΔSyozoku. Otherwise it is
            ' one half-width wide at the left and pushes the first row right.
            If txt.VH = "V" Then
                NTxt(cnt).Left_X = txt.Left_X
                NTxt(cnt).Width = txt.Width
                NTxt(cnt).Top = txt.Top

                NTxt(cnt).Height = sHeigth
                y = y + sHeigth + wk(ix).ΔSyozoku
            Else
                NTxt(cnt).Left_X = txt.Left_X
                NTxt(cnt).Width = sWidth
                x = x + sWidth + wk(ix).ΔSyozoku
            End If


        End If

        For t = LBound(sw) To UBound(sw)
            zx = x
            NH = y
            c = 0
            If Left(txt.kind, 1) = "N" Then
                ' "N" lines are cut at KMoj only when wk(ix).center is not "1", KMoj is set and
                ' maxL(0) is nonzero; otherwise the whole line is one part. c = 1 records that a
                ' cut happened.
                If wk(ix).center = "1" Or wk(ix).KMoj = "" Or maxL(0) = 0 Then
                    ReDim w(0)
                    w(0) = sw(t)
                Else
                    c = 1
                    w = Split(sw(t), wk(ix).KMoj, , vbTextCompare)
                End If
            Else
                ReDim w(0)
                w(0) = sw(t)
            End If
            ' w = 全体
            For p = LBound(w) To UBound(w)
                sstr = w(p)

                ' Only the first three parts are placed, matching maxL slots 0 to 2. Empty parts
                ' are skipped, which also skips the separator that would follow them.
                If p <= 2 And sstr <> "" Then
                    cnt = cnt + 1
                    ReDim Preserve NTxt(cnt)
                    NTxt(cnt) = txt : NTxt(cnt).Text = sstr

                    If txt.VH = "V" Then
                        NTxt(cnt).Top = NH
                        ' A nonzero maxL(p) fixes the part's length. Otherwise the part takes the
                        ' box length, less two bracket sizes and two KWT gaps when the text was
                        ' bracketed. Example: a 1000-wide row with sWidth 60 and KWT 20 gets 1000
                        ' - (60 + 20) × 2 = 840.
                        If maxL(p) <> 0 Then
                            NTxt(cnt).Height = maxL(p)
                        Else
                            If dt <> "" Then
                                NTxt(cnt).Height = txt.Height - (sHeigth + KWT) * 2
                            Else
                                NTxt(cnt).Height = txt.Height
                            End If

                        End If
                        NTxt(cnt).Left_X = x
                        NH = NH + NTxt(cnt).Height
                    Else
                        NTxt(cnt).Left_X = zx
                        If maxL(p) <> 0 Then
                            NTxt(cnt).Width = maxL(p)
                        Else
                            If dt <> "" Then
                                NTxt(cnt).Width = txt.Width - (sWidth + KWT) * 2

                            Else
                                NTxt(cnt).Width = txt.Width
                            End If
                        End If
                        NTxt(cnt).Height = VH
                        NTxt(cnt).Top = NH
                        zx = zx + NTxt(cnt).Width
                    End If

                    ' ""は点を設定するため，文字とは別の行に1点ずつ設定する。
                    ' 連続複数点の場合，khmojに点が入っているので再分割して，点を取り出す。
                    If c = 1 And p <> UBound(w) Then
                        ' Between consecutive parts, but not after the last, a KMoj piece one
                        ' full-width character times (1 + iv) long is inserted.
                        cnt = cnt + 1
                        ReDim Preserve NTxt(cnt)
                        NTxt(cnt) = txt : NTxt(cnt).Text = wk(ix).KMoj

                        If txt.VH = "V" Then
                            NTxt(cnt).Top = NH
                            NTxt(cnt).Height = Size_Height(gobj, "織", fnt, SZ) * (1 + iv)
                            NTxt(cnt).Width = NW
                            NTxt(cnt).Left_X = x
                            NH = NH + NTxt(cnt).Height
                        Else
                            NTxt(cnt).Left_X = zx
                            NTxt(cnt).Width = Size_Width(gobj, "織", fnt, SZ) * (1 + iv)
                            NTxt(cnt).Height = VH
                            NTxt(cnt).Top = NH
                            zx = zx + NTxt(cnt).Width
                        End If
                    End If

                End If
            Next p

            ' After each line, the next column moves right by NW × (1 + iv) for "V", or the next
            ' row moves down by VH.
            If txt.VH = "V" Then
                x = x + NW * (1 + iv)
            Else
                y = y + VH
            End If
        Next t

        '-----
        If Left(txt.kind, 1) = "N" And moj <> "" And wk(ix).SyozokuKakko = 0 _
            Or Left(txt.kind, 1) <> "N" And moj <> "" Then
            ' Uses the same And/Or grouping as the opening test. In "V", the ")" piece starts
            ' ΔSyozoku below where the last line's parts ended. Otherwise it is placed at the
            ' box's right edge, pulled in by sWidth only for kinds starting with "N".
            cnt = cnt + 1
            ReDim Preserve NTxt(cnt)
            NTxt(cnt) = txt : NTxt(cnt).Text = ")" : NTxt(cnt).kinto = "1"

            If txt.VH = "V" Then
                NTxt(cnt).Left_X = txt.Left_X
                NTxt(cnt).Width = txt.Width
                NTxt(cnt).Top = NH + wk(ix).ΔSyozoku
                NTxt(cnt).Height = sHeigth
            Else
                NTxt(cnt).Left_X = txt.Left_X + txt.Width - IIf(Left(txt.kind, 1) = "N", sWidth, 0)
                NTxt(cnt).Width = sWidth
            End If
        End If
        SZ.Dispose()
    End Sub


    ''' <summary>
    ''' Draws every text with Visible "0" on page pg (or with Wx equal to ix when pg is -1) through
    ''' 複数行文字出力, which handles line breaks. Each text gets its own brush in its style's colour.
    ''' </summary>
    Sub TxtMultiPrv(ByRef txt() As txdt, ByRef cnt As Short, ByRef pg As Short, ByRef eg As Object, ByRef FNo As Short, ByRef objtype As String)
        On Error Resume Next
        If cnt = 0 Then Exit Sub
        Dim i As Short
        Dim fnt As System.Drawing.Font
        Fontp = -1
        For i = 1 To cnt
            If (pg <> -1 And pg = txt(i).Page) Or (pg = -1 And ix = txt(i).Wx) Then
                If txt(i).Visible = "0" Then

                    Dim b1 As SolidBrush = New SolidBrush(ColorTranslator.FromWin32(BFont(txt(i).Fontp).ForeColor))
                    Call SwitchFont(fnt, txt(i), admin.SRate / 100)
                    Call 複数行文字出力(txt(i), eg, admin.SRate / 100, FNo, objtype, b1, fnt)
                    b1.Dispose()
                End If
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Works like TxtMultiPrv, except when admin.KTKakko is True and the text contains a line
    ''' break. Such a text is split by 文字分割 with all-zero widths, so every line keeps the box size.
    ''' An outer bracket pair becomes single pieces, which 横1文字づつ出力 draws in rows as strokes as tall
    ''' as the box.
    ''' </summary>
    Sub TxtMultiPrv2(ByRef txt() As txdt, ByRef cnt As Short, ByRef pg As Short, ByRef eg As Object, ByRef FNo As Short, ByRef objtype As String)
        Dim i As Short
        Dim fnt As System.Drawing.Font

        Dim y As Short
        Dim x As Short : Dim maxL() As Single
        ReDim maxL(10)
        On Error Resume Next
        If cnt = 0 Then Exit Sub
        Fontp = -1
        For i = 1 To cnt
            If (pg <> -1 And pg = txt(i).Page) Or (pg = -1 And ix = txt(i).Wx) Then
                If txt(i).Visible = "0" Then

                    Dim b1 As SolidBrush = New SolidBrush(ColorTranslator.FromWin32(BFont(txt(i).Fontp).ForeColor))
                    ' Only slots 0 to 3 are cleared; 文字分割 reads slots 0 to 2.
                    For y = 0 To 3
                        maxL(y) = 0
                    Next y
                    Dim desl() As txdt
                    If admin.KTKakko = True And InStr(txt(i).Text, vbLf) > 0 Then
                        Call SwitchFont(fnt, txt(i), admin.SRate / 100)
                        txt(i).yb = 行数取得(txt(i).Text)
                        desl = Nothing
                        Call 文字分割(txt(i), desl, txt(i).Wx, eg, maxL, fnt)

                        For x = LBound(desl) To UBound(desl)
                            If desl(x).VH = "V" Then
                                Call 縦一列出力(eg, desl(x), desl(x).Text, desl(x).Left_X, desl(x).Top, FNo, objtype, b1, fnt)
                            Else
                                Call 横一行出力(eg, desl(x), desl(x).Text, desl(x).Left_X, desl(x).Top, FNo, objtype, b1, fnt)
                            End If
                        Next x
                    Else
                        Call 複数行文字出力(txt(i), eg, admin.SRate / 100, FNo, objtype, b1, fnt)
                    End If
                    b1.Dispose()
                End If
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Txt9 with each result detail ("TD") written as lines "付加 名前 得点-得点 名前", one per bout,
    ''' in place of its stored "#%" / "#$" records, drawn from the left of its box.
    ''' </summary>
    Function 詳細表示文() As txdt()
        On Error Resume Next
        Dim i, c As Short
        Dim w(), f() As String
        ' t starts as Txt9.Clone(), so every other field carries over and only Text and kinto are
        ' replaced below.
        Dim t() As txdt = Txt9.Clone()
        For i = 1 To admin.Tcnt(9)
            w = Split(Txt9(i).Text, "#%")
            t(i).Text = ""
            t(i).kinto = "0"
            ' Each record ends with "#%", so the piece after the last separator is not a record
            ' and the loop stops one short of UBound. Example: "a#%b#%" splits into three pieces
            ' and yields two lines.
            For c = 0 To UBound(w) - 1
                f = Split(w(c), "#$")
                ' Fields 10, 8, 3, 7 and 9 of a record are joined as "f10 f8 f3-f7 f9", and Trim
                ' drops the outer space left by an empty field 10 or 9. Every line after the first
                ' is preceded by vbLf.
                t(i).Text = t(i).Text & IIf(c > 0, vbLf, "") & Trim(f(10) & " " & f(8) & " " & f(3) & "-" & f(7) & " " & f(9))
            Next c
        Next i
        Return t
    End Function

    ''' <summary>
    ''' Sizes a detail text's box from its "#%" records. For each "#$" field of interest, it keeps
    ''' the widest measured value in a Szp slot: 1 and 2 for field 8, 3 for field 3, 4 for field 7,
    ''' 5 and 6 for field 9, 10 for field 10. It then sets Height and Width from those maxima, in
    ''' the column order 詳細表示文 writes.
    ''' </summary>
    Sub SyosaiSz(ByRef Txt As txdt, ByRef Szp() As szget, ByRef ix As Short, ByRef fnt As Font)

        On Error Resume Next
        Dim i As Short
        Dim moj() As String
        Dim w() As String
        Dim kw() As String
        Dim LCnt As Short
        Dim c As Short
        Dim Higth As Single
        Dim Shw As Single
        Dim ShL As Single
        Dim ts As String
        Dim gp As Short
        Dim Ww As Single

        gp = Txt.Fontp
        Dim SZ As New System.Drawing.StringFormat
        Higth = Size_Height(gobj, "織", fnt, SZ)   '文字の高さを求める
        Shw = Size_Width(gobj, "織", fnt, SZ)   ' 全角Ｗ
        ShL = Size_Width(gobj, "-", fnt, SZ)   ' 半角Ｗ
        ' Ww is the style's Δww used as an absolute gap added after each non-empty name or prefix
        ' column, not divided by 100 as in the drawing routines.
        Ww = BFont(gp).Δww

        ts = Txt.Text
        w = Split(ts, "#%", , vbTextCompare)
        ' Because of the trailing "#%", UBound(w) equals the number of records.
        LCnt = UBound(w)

        ' ReDim clears every slot, so maxima from an earlier call never carry over.
        ReDim Szp(10)
        For c = LBound(w) To UBound(w) - 1
            moj = Split(w(c), "#$", , vbTextCompare)
            ' Fields missing from a short record are skipped instead of indexed.
            If UBound(moj) < 3 Then
            Else
                If moj(3) <> "" Then
                    If Size_Width(gobj, moj(3), fnt, SZ) > Szp(3).w Then Szp(3).w = Size_Width(gobj, moj(3), fnt, SZ)
                End If
            End If
            If UBound(moj) < 7 Then
            Else
                If moj(7) <> "" Then
                    If Size_Width(gobj, moj(7), fnt, SZ) > Szp(4).w Then Szp(4).w = Size_Width(gobj, moj(7), fnt, SZ)
                End If
            End If
            If UBound(moj) < 8 Then
            Else
                If moj(8) <> "" Then
                    ' When center is "0", the field is split at KMoj into a first part and a
                    ' remainder, and later pieces are glued back into kw(1) so that only the first
                    ' separator counts. Example: "A_B_C" with KMoj "_" gives kw(0) = "A" and kw(1)
                    ' = "B_C".
                    If wk(ix).center = "0" Then
                        kw = Split(moj(8), wk(ix).KMoj, , vbTextCompare)
                        If UBound(kw) > 1 Then
                            For i = 2 To UBound(kw)
                                kw(1) = kw(1) & wk(ix).KMoj & kw(i)
                            Next
                        End If

                        If Size_Width(gobj, kw(0), fnt, SZ) > Szp(1).w Then Szp(1).w = Size_Width(gobj, kw(0), fnt, SZ)
                        If UBound(kw) > 0 Then
                            If Size_Width(gobj, kw(1), fnt, SZ) > Szp(2).w Then Szp(2).w = Size_Width(gobj, kw(1), fnt, SZ)
                        End If
                    Else
                        If Size_Width(gobj, moj(8), fnt, SZ) > Szp(1).w Then Szp(1).w = Size_Width(gobj, moj(8), fnt, SZ)
                    End If
                End If
            End If
            If UBound(moj) < 9 Then
            Else
                If wk(ix).center = "0" Then
                    kw = Split(moj(9), wk(ix).KMoj, , vbTextCompare)
                    If UBound(kw) > 1 Then
                        For i = 2 To UBound(kw)
                            kw(1) = kw(1) & wk(ix).KMoj & kw(i)
                        Next
                    End If
                    If Size_Width(gobj, kw(0), fnt, SZ) > Szp(5).w Then Szp(5).w = Size_Width(gobj, kw(0), fnt, SZ)
                    If UBound(kw) > 0 Then
                        If Size_Width(gobj, kw(1), fnt, SZ) > Szp(6).w Then Szp(6).w = Size_Width(gobj, kw(1), fnt, SZ)
                    End If
                Else
                    If Size_Width(gobj, moj(9), fnt, SZ) > Szp(5).w Then Szp(5).w = Size_Width(gobj, moj(9), fnt, SZ)
                End If

            End If
            If UBound(moj) < 10 Then
            Else
                If moj(10) <> "" Then
                    If Size_Width(gobj, moj(10), fnt, SZ) > Szp(10).w Then Szp(10).w = Size_Width(gobj, moj(10), fnt, SZ)
                End If
            End If
        Next c
        SZ.Dispose()

        ' Lines are stacked with admin.Gyokan × 56.7 between them, matching the "TD" spacing in
        ' 複数行文字出力. Example: character height 200, three records and Gyokan 1 give 600 + 113.4 =
        ' 713.4.
        Txt.Height = Higth * LCnt + admin.Gyokan * 56.7F * (LCnt - 1)
        Txt.Width = IIf(Szp(10).w > 0, Szp(10).w + Ww, 0)
        ' A split name adds both parts plus a full-width gap and Ww; an unsplit one adds its width
        ' plus Ww. Nothing is added when both slots are zero.
        If Szp(1).w + Szp(2).w > 0 Then
            If Szp(2).w > 0 Then
                Txt.Width += Szp(1).w + Szp(2).w + Shw + Ww
            Else
                Txt.Width += Szp(1).w + Ww
            End If
        End If

        ' The two score columns always take room, with an empty one counted as one full-width
        ' character, plus the width of "-" between them.
        Txt.Width += IIf(Szp(3).w = 0, Shw, Szp(3).w) + ShL + IIf(Szp(4).w = 0, Shw, Szp(4).w)
        If Szp(5).w + Szp(6).w > 0 Then
            If Szp(6).w > 0 Then
                Txt.Width += Szp(5).w + Szp(6).w + Shw + Ww
            Else
                Txt.Width += Szp(5).w + Ww
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds fnt from BFont(txt.Fontp) unless fnt already exists and the last font built was for
    ''' the same index, held in the module-level Fontp. Runs of texts in one style therefore reuse
    ''' one Font, and callers set Fontp to -1 to force a rebuild.
    ''' </summary>
    Public Sub SwitchFont(ByRef fnt As Font, ByRef txt As txdt, ByVal r As Single)
        On Error Resume Next
        If (Not fnt Is Nothing) AndAlso (txt.Fontp = Fontp) Then Exit Sub
        Dim fpx As Short
        fpx = txt.Fontp
        ' An empty font name at this index triggers BFontSetDefault(0) before the table is read.
        If BFont(fpx).FontName = "" Then BFontSetDefault(0)     ' 初期化
        ' An index past admin.BFcnt falls back to style 1, and the fallback is written back into
        ' the text.
        If fpx > admin.BFcnt Then fpx = 1 : txt.Fontp = fpx
        Dim fst As FontStyle
        fst = New FontStyle

        fst = FontStyle.Regular

        If BFont(fpx).FontBold Then
            fst = fst Or FontStyle.Bold
        End If
        If BFont(fpx).FontItalic Then
            fst = fst Or FontStyle.Italic
        End If
        If BFont(fpx).FontUnderline Then
            fst = fst Or FontStyle.Underline
        End If
        If BFont(fpx).FontStrikeThru Then
            fst = fst Or FontStyle.Strikeout
        End If
        Dim oldFnt As Font = fnt
        ' The em size is the point size times TwipsPerPixelX, with 0 read as 9. Example: 10 points
        ' with TwipsPerPixelX 15 gives 150; the nudge functions compare this with 9 ×
        ' TwipsPerPixelX.
        fnt = New Font(BFont(fpx).FontName, If(BFont(fpx).FontSize = 0, 9, BFont(fpx).FontSize) * TwipsPerPixelX, fst)
        ' The previous Font is disposed only after the new one exists, and not when both refer to
        ' the same object.
        If oldFnt IsNot Nothing AndAlso oldFnt IsNot fnt Then oldFnt.Dispose()
        ' Stores the possibly corrected index for the cache test at the top.
        Fontp = txt.Fontp
        If Err.Number <> 0 Then
        End If
    End Sub

    ''' <summary>
    ''' Sizes the paper control from Paper at admin.SRate percent, converted to pixels, and rebuilds
    ''' gobj over a matching bitmap. The paper colour is wk(ix).BackColor when ix is from 1 to
    ''' admin.wkcnt, else white, and 丸みのある長方形 reads it back to erase corners. 余白枠 is filled from
    ''' Paper.yohaku, where slots 0 to 3 are the left, right, top and bottom margins, each times
    ''' 56.7.
    ''' </summary>
    Public Sub 用紙と余白設定()
        On Error Resume Next
        ' A rate of 0 is treated as 100 so that the paper never gets zero size.
        If admin.SRate = 0 Then admin.SRate = 100
        Dim rt As Single = admin.SRate / 100
        ' Example: Paper.Width 12000 at SRate 50 with TwipsPerPixelX 15 gives a 400-pixel-wide
        ' paper.
        Form1.用紙.Height = Paper.Height * rt / TwipsPerPixelY
        Form1.用紙.Width = Paper.Width * rt / TwipsPerPixelX
        Form1.用紙.Top = 0
        Form1.用紙.Left = 0
        Form1.用紙.Visible = True

        Dim bmp As Bitmap = New Bitmap(Form1.用紙.Width, Form1.用紙.Height)
        gobj = Graphics.FromImage(bmp)
        If gobjBmp IsNot Nothing Then gobjBmp.Dispose()
        gobjBmp = bmp
        gobj.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
        gobj.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        '選択されているシートの背景色と同じ色を設定する
        If ix > 0 And ix <= admin.wkcnt Then Form1.用紙.BackColor = ColorTranslator.FromWin32(wk(ix).BackColor) Else Form1.用紙.BackColor = ColorTranslator.FromWin32(&HFFFFFF)

        余白枠.LEFT = Paper.yohaku(0) * 56.7F
        余白枠.Top = Paper.yohaku(2) * 56.7F
        余白枠.Width = Paper.Width - (Paper.yohaku(0) + Paper.yohaku(1)) * 56.7F
        余白枠.Height = Paper.Height - (Paper.yohaku(2) + Paper.yohaku(3)) * 56.7F
    End Sub

    ''' <summary>
    ''' Splits the text at vbLf and draws each line with 横一行出力, one below another. A "V" text
    ''' instead draws each line as a column with 縦一列出力, one beside another. The start point moves
    ''' after every line.
    ''' </summary>
    Sub 複数行文字出力(ByRef txt As txdt, ByRef eg As Object, ByRef rt As Single, ByRef FNo As Short, ByRef objtype As String, ByVal b1 As System.Drawing.Brush, ByRef fnt As System.Drawing.Font)
        On Error Resume Next
        If txt.Text = "" Then Exit Sub
        Dim w As String : Dim moj As String : Dim i As Short
        Dim ZX As Single
        Dim ZY As Single

        Dim Th As Object
        Dim ΔL As Single : Dim ΔH As Single
        Dim pd As Short : Dim sw() As String : Dim ww() As String
        Dim ts_str As String
        Dim nt As txdt = txt
        SwitchFont(fnt, txt, admin.SRate / 100)

        ' Both step ratios come from Δww. Example: Δww 20 moves each row down 1.2 character
        ' heights and each column right 1.2 character widths.
        Dim ΔW As Single = BFont(txt.Fontp).Δww / 100
        Dim ΔH2 As Single = BFont(txt.Fontp).Δww / 100
        Dim sz As New System.Drawing.StringFormat
        Dim HeightZ As Single = Size_Height(gobj, "織", fnt, sz)   ' 文字高さ
        Dim WidthZ As Single = Size_Width(gobj, "織", fnt, sz)   ' 全角Ｗ
        sw = Split(txt.Text, vbLf)

        ZX = txt.Left_X : ZY = txt.Top : pd = txt.Wx

        If txt.VH = "V" Then
            ' For a "V" text whose wk entry has VLR "1", the lines are copied into sw in reverse,
            ' reusing pd as the fill index, so the last line lands in the leftmost column.
            If wk(pd).VLR = "1" Then
                ww = sw : ReDim sw(UBound(ww)) : pd = -1
                For i = UBound(ww) To LBound(ww) Step -1 : pd = pd + 1
                    ReDim Preserve sw(pd) : sw(pd) = ww(i)
                Next
            End If
        End If

        For i = LBound(sw) To UBound(sw)
            w = sw(i)

            If txt.VH = "H" Then
                ' "NI" texts keep their own height; every other row is given the line pitch as its
                ' height.
                If nt.kind = "NI" Then
                Else
                    nt.Height = HeightZ * (1 + ΔH2)

                End If

                Call 横一行出力(eg, nt, w, ZX, ZY, FNo, objtype, b1, fnt)
                ' A detail's lines are admin.Gyokan mm apart, as SyosaiSz sizes its box.
                ZY = ZY + IIf(txt.kind = "TD", HeightZ + admin.Gyokan * 56.7F, HeightZ * (1 + ΔH2))
            Else
                ' Each column is one full-width character wide, which 縦1文字づつ出力 uses to centre each
                ' character.
                nt.Width = WidthZ
                Call 縦一列出力(eg, nt, w, ZX, ZY, FNo, objtype, b1, fnt)
                ZX = ZX + WidthZ * (1 + ΔW)
            End If
        Next i

        sz.Dispose()
    End Sub
    ''' <summary>
    ''' Works out where a single row starts, and the gap sp between characters, from txt.kinto and
    ''' the box width, then hands the row to 横1文字づつ出力. StWd sums the widths of the text elements
    ''' measured one at a time. f is the whole row's width stretched by ww percent, and sp spreads
    ''' the difference.
    ''' </summary>
    Private Sub 横一行出力(ByRef eg As Object, ByRef txt As txdt, ByRef sStr As String, ByRef Sx As Single, ByRef Sy As Single, ByRef FNo As Short, ByRef objtype As String, ByVal b1 As System.Drawing.SolidBrush, ByRef fnt As System.Drawing.Font)
        On Error Resume Next
        If sStr = "" Then Exit Sub
        Dim cnt As Short : Dim mojcnt As Short
        ' Width is truncated to Integer, so a box narrower than one unit draws nothing.
        Dim width As Integer = txt.Width
        If width = 0 Then Exit Sub
        Dim f As Integer : Dim sp As Integer

        Dim Sx2 As Single : Dim Sy2 As Single
        Dim w As String : Dim m As String
        Dim i As Short : Dim StWd As Integer
        Dim sz As New System.Drawing.StringFormat


        w = sStr : Dim info As Globalization.StringInfo = New Globalization.StringInfo(w)

        ' Counts text elements, so a surrogate pair, or a base character with combining marks,
        ' counts as one character.
        mojcnt = info.LengthInTextElements

        Dim ΔW As Single = BFont(txt.Fontp).ww / 100

        StWd = 0
        For i = 1 To mojcnt
            m = info.SubstringByTextElements(i - 1, 1)
            ' StWd is an Integer, so each element's width is rounded as it is added.
            StWd = StWd + Size_Width(gobj, m, fnt, sz)
        Next i
        sp = 0 : f = Size_Width(gobj, w, fnt, sz) * (1 + ΔW)        ' 文字単位にして処理する
        ' Example: 4 elements summing to 600 with f = 700 give sp = 100 / 3, stored as 33.
        If mojcnt > 1 Then sp = (f - StWd) / (mojcnt - 1)                ' 文字間隔

        Sx2 = Sx : Sy2 = Sy + H_Top調整(txt, fnt)

        ' "0" starts at Sx with the ww spacing, and "1" centres the stretched row. "2" uses 80% of
        ' an even spread and right-aligns the run when RL is "L". "4" right-aligns when RL is "R",
        ' and "5" right-aligns always. Anything else spreads the characters across the full width,
        ' or centres a single one. Example for the last case: width 1000 and StWd 600 over 4
        ' elements give sp = 133.
        Select Case txt.kinto
            Case "0"
            Case "1"
                Sx2 = Sx + (width - f) / 2
            Case "2"
                If mojcnt > 1 Then sp = (width - StWd) / (mojcnt - 1) * 0.8
                If txt.RL = "L" Then Sx2 = Sx + (width - StWd - (sp * (mojcnt - 1)))
            Case "4"
                If txt.RL = "R" Then Sx2 = Sx + (width - f)
            Case "5"
                If mojcnt >= 2 Then
                    Sx2 = Sx + (width - f)
                Else
                    Sx2 = Sx + (width - StWd)
                End If
            Case Else
                If mojcnt >= 2 Then
                    sp = (width - StWd) / (mojcnt - 1)
                Else
                    Sx2 = Sx + (width - StWd) / 2
                    sp = 0
                End If
        End Select
        sz.Dispose()
        Call 横1文字づつ出力(eg, Sx2, Sy2, w, sp, txt, FNo, objtype, b1, fnt)

    End Sub
    ''' <summary>
    ''' Draws a row element by element from (Sx, Sy), advancing by each element's measured width
    ''' plus sp. A piece that is just "(" or ")" in a text with yb above 1 is instead drawn as one
    ''' stroke as tall as txt.Height, through 括弧 kinds 3 and 4.
    ''' </summary>
    Private Sub 横1文字づつ出力(ByRef eg As Object, ByRef Sx As Single, ByRef Sy As Single, ByRef moj As String, ByRef sp As Integer, ByRef txt As txdt, ByRef FNo As Short, ByRef objtype As String, ByVal b1 As System.Drawing.SolidBrush, ByRef fnt As System.Drawing.Font)
        On Error Resume Next
        If moj = "" Then Exit Sub
        Dim x As Single : Dim y As Single
        x = Sx : y = Sy
        Dim str As String : Dim x2 As Single
        Dim i As Short : Dim j As Short : Dim cl As Integer
        Dim info As Globalization.StringInfo
        cl = BFont(txt.Fontp).ForeColor

        Dim sz As New System.Drawing.StringFormat
        If txt.yb > 1 And txt.Text = "(" Then
            ' The "(" stroke's reference x is three eighths of the way into the piece, and the ")"
            ' stroke's is one eighth of the width left of its start. 括弧 then moves kind 3 right by
            ' arc × 1.1 and draws kind 4 along the right side.
            x2 = txt.Left_X + txt.Width / 2 * 3 / 4
            Call 括弧(3, x2, y, txt.Width, txt.Height, eg, cl)

        ElseIf txt.yb > 1 And txt.Text = ")" Then
            x2 = txt.Left_X - txt.Width / 2 * 1 / 4
            Call 括弧(4, x2, y, txt.Width, txt.Height, eg, cl)
        Else
            info = New Globalization.StringInfo(moj)
            j = info.LengthInTextElements()
            For i = 1 To j
                str = info.SubstringByTextElements(i - 1, 1)
                x2 = Size_Width(gobj, str, fnt, sz)
                eg.DrawString(str, fnt, b1, x, y)
                x = x + x2 + sp
            Next

        End If
        sz.Dispose()
        ' Clears any error left by drawing so that later Err.Number checks in the callers don't
        ' see it.
        If Err.Number <> 0 Then Err.Clear()
    End Sub

    ''' <summary>
    ''' Works out where a column starts, and the gap sp between characters, measuring along
    ''' txt.Height. It then hands the column to 縦1文字づつ出力 with both the raw x and x moved by
    ''' V_Left調整.
    ''' </summary>
    Private Sub 縦一列出力(ByRef eg As Object, ByRef txt As txdt, ByRef sStr As String, ByRef Sx As Single, ByRef Sy As Single, ByRef FNo As Short, ByRef objtype As String, ByVal b1 As System.Drawing.SolidBrush, ByRef fnt As System.Drawing.Font)
        Dim slen As Short : Dim h As Single : Dim hank As Single : Dim sp As Single : Dim StrH As Single

        Dim x_p As Single
        Dim wstr As String

        Dim width As Single : Dim xp As Single : Dim y1 As Single

        Dim sz As New System.Drawing.StringFormat
        On Error Resume Next
        If sStr = "" Then Exit Sub
        width = txt.Height
        If width = 0 Then Exit Sub
        wstr = sStr

        ' Len counts UTF-16 code units, while 縦1文字づつ出力 steps by text elements.
        slen = Len(wstr)

        h = Size_Height(gobj, "織", fnt, sz)   ' 文字高さ
        hank = BFont(txt.Fontp).Δww / 100
        sp = h * hank               '文字間隔
        ' An "NI" text is drawn as one string, so its length counts as one character height.
        If txt.kind = "NI" Then
            StrH = h
        Else
            ' Example: h = 200, Δww 10 and 3 characters give sp = 20 and StrH = 600 + 40 = 640.
            StrH = (h * slen) + (sp * (slen - 1))           ' 文字をスペースいっぱいに記載した場合の全体長さ
        End If
        x_p = Sx
        xp = Sx + V_Left調整(txt, fnt)
        y1 = Sy
        ' "0" starts at the top, "1" centres and "5" ends at the bottom. Anything else spreads the
        ' characters over the full length, clamping negative gaps to 0, or centres a single
        ' character. Example: length 1000 with 3 characters of height 200 gives sp = 200.
        Select Case txt.kinto
            Case "0"
                y1 = Sy
            Case "1"
                y1 = Sy + (width - StrH) / 2
            Case "5"
                y1 = Sy + (width - StrH)
            Case Else
                If slen >= 2 Then
                    StrH = (h * slen)
                    sp = (width - StrH) / (slen - 1)
                    If sp < 0 Then sp = 0
                Else
                    y1 = Sy + (width - h) / 2       ' 高さが設定されていない場合
                    sp = 0
                End If
        End Select
        sz.Dispose()
        ' The raw Sx lands in the callee's Sx and the nudged xp in its x_p. Ordinary characters
        ' therefore use the nudged x, and bracket strokes use the raw one.
        Call 縦1文字づつ出力(eg, x_p, xp, y1, wstr, sp, txt.Width, txt, FNo, objtype, b1, fnt)
    End Sub
    ''' <summary>
    ''' True for ASCII letters and digits and for the half-width katakana U+FF66 to U+FF9F; 縦1文字づつ出力
    ''' widens these before drawing them.
    ''' </summary>
    Public Function IsHankaku(ByVal c As [Char]) As Boolean
        Return ("A"c <= c AndAlso c <= "Z"c) OrElse ("a"c <= c AndAlso c <= "z"c) OrElse ("0"c <= c AndAlso c <= "9"c) OrElse _
                System.Text.RegularExpressions.Regex.IsMatch(c, "^[\uFF66-\uFF9F]+$")
    End Function
    ''' <summary>
    ''' Draws a column top to bottom, one text element per step, centring each horizontally in
    ''' txt.Width. y advances by one full-width character height plus sp. Brackets become cap
    ''' strokes from 括弧, and dashes become a vertical bar.
    ''' </summary>
    Private Sub 縦1文字づつ出力(ByRef eg As Object, ByRef Sx As Single, ByRef x_p As Single, ByRef Sy As Single, ByRef moj As String, ByRef sp As Single, ByRef w As Single, ByRef txt As txdt, ByRef FNo As Short, ByRef objtype As String, ByVal b1 As System.Drawing.SolidBrush, ByRef fnt As System.Drawing.Font)
        Dim y As Single : Dim h As Single : Dim x As Single
        Dim i As Short : Dim str As String : Dim str2 As String : Dim info As Globalization.StringInfo
        Dim len As Short : Dim cl As Integer : Dim A As Integer

        Dim sz As New System.Drawing.StringFormat
        On Error Resume Next
        If moj = "" Then Exit Sub
        x = x_p : y = Sy : str = moj : cl = BFont(txt.Fontp).ForeColor
        h = Size_Height(gobj, "A", fnt, sz)   ' 文字高さ
        ' A is passed to StrConv as its locale ID.
        A = 1041

        info = New Globalization.StringInfo(moj)
        len = info.LengthInTextElements()

        Dim SZ2 As Single
        ' An "NI" text is drawn as one horizontal string centred in the column, without
        ' per-character stepping.
        If txt.kind = "NI" Then


            str2 = str : SZ2 = Size_Width(gobj, str2, fnt, sz) : x = x_p + (txt.Width - SZ2) / 2

            eg.DrawString(str2, fnt, b1, x, y)
        Else
            For i = 1 To len

                str2 = info.SubstringByTextElements(i - 1, 1)

                If IsHankaku(str2) Then
                    str2 = StrConv(str2, vbWide, A)
                End If

                SZ2 = Size_Width(gobj, str2, fnt, sz)

                ' Brackets use 括弧 kinds 1 and 2 at half the height of "A", drawn from the raw x
                ' (plus S3/2 for "TV") rather than the nudged one.
                If str2 = "(" Or str2 = "（" Then
                    x = Sx + IIf(txt.kind = "TV", S3 / 2, 0)
                    Call 括弧(1, x, y, txt.Width, h / 2, eg, cl)

                ElseIf str2 = ")" Or str2 = "）" Then
                    x = Sx + IIf(txt.kind = "TV", S3 / 2, 0)
                    Call 括弧(2, x, y, txt.Width, h / 2, eg, cl)
                ElseIf str2 = "-" Or str2 = "ー" Or str2 = "‐" Then

                    ' Any of the three dash characters listed is replaced by a full-width vertical
                    ' bar, centred like other characters.
                    SZ2 = Size_Width(gobj, "｜", fnt, sz) : x = x_p + (txt.Width - SZ2) / 2
                    eg.DrawString("｜", fnt, b1, x, y)

                Else
                    x = x_p + (txt.Width - SZ2) / 2

                    eg.DrawString(str2, fnt, b1, x, y)
                End If
                ' The step uses the height of "織", not the height of "A" measured above.
                y = y + Size_Height(gobj, "織", fnt, sz) + sp
            Next i
        End If

        sz.Dispose()
    End Sub


    ''' <summary>
    ''' Draws each text with Visible "0" on page pg (or with Wx equal to ix when pg is -1) as one
    ''' unsplit run: down a column for "V" texts and across a row otherwise.
    ''' </summary>
    Sub TxtSglePrv(ByRef txt() As txdt, ByRef cnt As Short, ByRef pg As Short, ByRef eg As Object, ByRef FNo As Short, ByRef objtype As String)
        On Error Resume Next
        If cnt = 0 Then Exit Sub
        Dim i As Short
        Dim fnt As System.Drawing.Font

        Fontp = -1
        For i = 1 To cnt
            If (pg <> -1 And pg = txt(i).Page) Or (pg = -1 And ix = txt(i).Wx) Then
                If txt(i).Visible = "0" Then

                    Call SwitchFont(fnt, txt(i), admin.SRate / 100)


                    Dim b1 As SolidBrush = New SolidBrush(ColorTranslator.FromWin32(BFont(txt(i).Fontp).ForeColor))

                    If txt(i).VH = "V" Then
                        Call 縦一列出力(eg, txt(i), txt(i).Text, txt(i).Left_X, txt(i).Top, FNo, objtype, b1, fnt)
                    Else
                        Call 横一行出力(eg, txt(i), txt(i).Text, txt(i).Left_X, txt(i).Top, FNo, objtype, b1, fnt)
                    End If


                    b1.Dispose()

                End If
            End If
        Next i
        If Err.Number <> 0 Then
        End If
    End Sub

    ''' <summary>
    ''' Marks in CHK each style index used by a text with Visible "0" on page pg, and in chk1 those
    ''' whose text starts or ends with a bracket. Both arrays are resized to admin.BFcnt and cleared
    ''' first.
    ''' </summary>
    Private Sub FontStyleChk(ByRef CHK() As Boolean, ByRef chk1() As Boolean, ByRef pg As Short)

        On Error Resume Next
        ReDim CHK(admin.BFcnt)
        ReDim chk1(admin.BFcnt)

        Call Txtchk(Txt1, admin.Tcnt(1), CHK, chk1, pg)
        Call Txtchk(Txt2, admin.Tcnt(2), CHK, chk1, pg)
        Call Txtchk(Txt3, admin.Tcnt(3), CHK, chk1, pg)
        Call Txtchk(Txt5, admin.Tcnt(5), CHK, chk1, pg)
        Call Txtchk(Txt6, admin.Tcnt(6), CHK, chk1, pg)
        Call Txtchk(Txt7, admin.Tcnt(7), CHK, chk1, pg)
        Call Txtchk(Txt8, admin.Tcnt(8), CHK, chk1, pg)
        Call Txtchk(Txt9, admin.Tcnt(9), CHK, chk1, pg)
        Call Txtchk(TxtA, admin.Tcnt(10), CHK, chk1, pg)
        Call Txtchk(Txt4, admin.Tcnt(4), CHK, chk1, pg)

    End Sub
    Sub Txtchk(ByRef txt() As txdt, ByRef cnt As Short, ByRef CHK() As Boolean, ByRef chk1() As Boolean, ByRef pg As Short)


        On Error Resume Next
        Dim i As Short : Dim FontID As Short

        ' Slot 0 is included in the scan. Style index 0 is never marked, and an index past the
        ' arrays raises an error that is skipped.
        For i = 0 To cnt
            If txt(i).Visible = "0" And txt(i).Page = pg And txt(i).Fontp <> 0 Then

                FontID = txt(i).Fontp
                CHK(FontID) = True

                If Left(txt(i).Text, 1) = "(" Or Left(txt(i).Text, 1) = "（" Or _
                    Right(txt(i).Text, 1) = ")" Or Right(txt(i).Text, 1) = "）" Then
                    chk1(FontID) = True
                End If
            End If
        Next i
    End Sub



    ''' <summary>
    ''' Marks in CHK each line style index used by a record with Visible "0" on page pg in Lin1,
    ''' Lin4 and Lin5, after resizing CHK to admin.BLcnt.
    ''' </summary>
    Sub LineStyleChk(ByRef CHK() As Boolean, ByRef pg As Short)

        On Error Resume Next
        ReDim CHK(admin.BLcnt)

        Call LinChk(Lin1, admin.lcnt(1), CHK, pg)
        Call LinChk(Lin4, admin.lcnt(4), CHK, pg)
        Call LinChk(Lin5, admin.lcnt(5), CHK, pg)

    End Sub
    ''' <summary>
    ''' Index 0 is never marked; an index beyond CHK raises an error that is skipped.
    ''' </summary>
    Sub LinChk(ByRef Lin() As lndt, ByRef cnt As Short, ByRef CHK() As Boolean, ByRef pg As Short)


        On Error Resume Next
        Dim i As Short : Dim LineP As Short

        For i = 1 To cnt
            If Lin(i).Visible = "0" And Lin(i).Page = pg And Lin(i).LineP <> 0 Then

                LineP = Lin(i).LineP
                CHK(LineP) = True

            End If
        Next i

    End Sub
    ''' <summary>
    ''' Resizes CHK to admin.BScnt and marks box styles in use on page pg from Lin2 and Lin3, with
    ''' the filter applied in ShapeChk.
    ''' </summary>
    Sub ShapeStyleChk(ByRef CHK() As Boolean, ByRef pg As Short)

        On Error Resume Next
        ReDim CHK(admin.BScnt)

        Call ShapeChk(Lin2, admin.lcnt(2), CHK, pg)
        Call ShapeChk(Lin3, admin.lcnt(3), CHK, pg)

    End Sub
    ''' <summary>
    ''' Scans like LinChk, except that only styles whose BoxType is "2" are marked.
    ''' </summary>
    Sub ShapeChk(ByRef Lin() As lndt, ByRef cnt As Short, ByRef CHK() As Boolean, ByRef pg As Short)


        On Error Resume Next
        Dim i As Short : Dim LineP As Short

        For i = 1 To cnt
            If Lin(i).Visible = "0" And Lin(i).Page = pg And Lin(i).LineP <> 0 Then

                LineP = Lin(i).LineP
                If Bshape(LineP).BoxType = "2" Then CHK(LineP) = True     ' 現時点では丸みのある四角のみとする。

            End If
        Next i

    End Sub
    ''' <summary>
    ''' Returns one absolutely positioned div line for moj at (x, y). The class is "tx" plus the
    ''' style index, and left and top are x and y in whole pixels, with y first raised by S5/2. The
    ''' text is inserted as given. An empty moj returns "".
    ''' </summary>
    Private Function HTMLTxt(ByRef x As Single, ByRef y As Single, ByRef moj As String, ByRef txt As txdt) As String
        On Error Resume Next

        HTMLTxt = ""
        If moj = "" Then Exit Function
        Dim ts, xp, yp As Single
        Dim sz As Short

        ' Points become pixels at 4/3 per point, stored in a Short. Example: FontSize 12 gives 16.
        sz = BFont(txt.Fontp).FontSize * (4 / 3)
        xp = Int(x / TwipsPerPixelX)
        yp = Int((y - S5 / 2) / TwipsPerPixelY)

        Dim mk As String = ""
        ' A "○" is enlarged by 30% and shifted up and left by 15% of its new size so that it stays
        ' centred. Example: 16 becomes 21 (20.8 stored in the Short) and moves by 3.15 pixels each
        ' way.
        If moj = "○" Then
            sz = sz * 1.3
            mk = "font-size:" & sz & "px; "
            xp = xp - sz * 0.3 / 2
            yp = yp - sz * 0.3 / 2
        End If
        HTMLTxt = "    <div class=""tx" & txt.Fontp & """ style=""" & mk & "top:" & yp & "px; left:" & xp & "px;"">" & moj & "</div>"

    End Function

    ''' <summary>
    ''' Runs Search over each listed text array in the order shown, all against the same surface and
    ''' search string.
    ''' </summary>
    Sub 文字検索(ByRef eg As Object, ByRef SearchTxt As String)
        On Error Resume Next
        Call Search(eg, admin.Tcnt(1), Txt1, SearchTxt)
        Call Search(eg, admin.Tcnt(2), Txt2, SearchTxt)
        Call Search(eg, admin.Tcnt(3), Txt3, SearchTxt)
        Call Search(eg, admin.Tcnt(5), Txt5, SearchTxt)
        Call Search(eg, admin.Tcnt(6), Txt6, SearchTxt)
        Call Search(eg, admin.Tcnt(7), Txt7, SearchTxt)
        Call Search(eg, admin.Tcnt(9), Txt9, SearchTxt)
        Call Search(eg, admin.Tcnt(10), TxtA, SearchTxt)
        Call Search(eg, admin.Tcnt(4), Txt4, SearchTxt)
    End Sub

    ' 現在ページの表示中テキストで SearchTxt を含むものを赤枠で囲む
    Sub Search(ByRef eg As Object, ByRef cnt As Short, ByRef txt() As txdt, ByRef SearchTxt As String)
        On Error Resume Next
        Dim i As Short
        ' The pen is 2 pixels wide, scaled by TwipsPerPixelX like the other pens here.
        Dim pen As Pen = New Pen(Color.Red, 2 * TwipsPerPixelX)

        For i = 1 To cnt
            ' The box is drawn with the text's own Left_X, Top, Width and Height. An empty
            ' SearchTxt makes InStr return a position for any non-empty text, so every visible
            ' text on the page gets boxed.
            If txt(i).Visible = "0" And txt(i).Page = NowPage And InStr(txt(i).Text, SearchTxt) > 0 Then
                eg.DrawRectangle(pen, txt(i).Left_X, txt(i).Top, txt(i).Width, txt(i).Height)
            End If
        Next i
        pen.Dispose()
    End Sub

    ''' <summary>
    ''' Sets Enabled to flg on each control directly on F whose type name contains "button" after
    ''' its first character, ignoring case; System.Windows.Forms.Button matches, for example.
    ''' Controls inside containers are not visited.
    ''' </summary>
    Sub Button_Enable_Change(ByRef F As Form, ByVal flg As Boolean)
        On Error Resume Next
        Dim c As Control, C_TypeName As String
        'フォーム上の全てのコントロールを順番に調べる
        For Each c In F.Controls
            C_TypeName = c.GetType.ToString
            If C_TypeName.IndexOf("button", System.StringComparison.OrdinalIgnoreCase) > 0 Then
                c.Enabled = flg
            End If
        Next
    End Sub
    ''' <summary>
    ''' Draws sStr in black, turned 45 degrees about the point (30, 10). The translate and rotate
    ''' stay on eg after it returns, so later drawing on it is transformed too.
    ''' </summary>
    Private Sub 文字回転(ByVal sStr As String, ByVal eg As System.Drawing.Graphics, ByVal fnt As System.Drawing.Font, ByVal rt As Short)
        On Error Resume Next

        eg.TranslateTransform(30, 10)
        eg.RotateTransform(45)
        eg.DrawString(sStr, fnt, Brushes.Black, 0, 0)
    End Sub


End Module
