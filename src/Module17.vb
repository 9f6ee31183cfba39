Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' The shared state that every routine here reads and writes is the module-level data: Paper,
''' admin, the wk, Txt and Lin tables, and the font, line and shape tables. FileSave and FileRead
''' move all of it through formatter in one fixed order.
''' </summary>
Module Module17
    ''' <summary>
    ''' A single BinaryFormatter serves both directions. FileSave and the Put helpers always write
    ''' to OutStream. FileRead and the Get helpers read from InStream when they are called with file
    ''' number 0.
    ''' </summary>
    Public formatter As New BinaryFormatter
    Public OutStream As FileStream
    Public InStream As FileStream

    Private TxtMtx() As String                   'テキストの取り込み行

    ''' <summary>
    ''' Loads a whole document into the module-level arrays. A nonzero FNo reads records with
    ''' FileGet from a file opened by number, and older layouts are upgraded according to
    ''' Paper.read_Version. FNo 0 deserializes objects from InStream in exactly the order FileSave
    ''' writes them, so the two must change together. With On Error Resume Next every section still
    ''' runs after a failure. The result is 1, or -1 when a pending error other than 485 or 32755 is
    ''' left at the end.
    ''' </summary>
    Public Function FileRead(ByVal FNo As Integer, Optional ByRef tmpFlg As Boolean = False) As Short
        'ファイルを（*.kmp）を読み込む
        'FNo.....ファイル番号 0:テンポラリー読込み
        Dim read_paper As New prtdt1

        On Error Resume Next

        Dim X, Cnt As Short
        Dim FILEN As String
        Dim tmplno() As lidt
        Dim dt As Date

        ' Success is assumed from the start, and only the error check at the end of the function
        ' can turn it into -1.
        FileRead = 1
        If FNo <> 0 Then
            ' Numbered files hold the paper record in the older prtdt1 layout. MovePrtdt converts
            ' it into Paper and carries the stored Version over as read_Version.
            FileGet(FNo, read_paper, -1)
            Call MovePrtdt(read_paper, Paper)
        Else
            Paper = DirectCast(formatter.Deserialize(InStream), prtdt)

            ' A serialized Paper with read_Version 0 takes its Version instead, so the version
            ' tests in this routine and in 過去修正 always have a number to compare.
            If Paper.read_Version = 0 Then
                Paper.read_Version = Paper.Version
            End If
        End If

        If FNo <> 0 Then
            ' Numbered files below 510 store admin in the older admin_old layout. admin_ikou maps
            ' that layout into admin before any count in admin is used.
            If Paper.read_Version < 510 Then
                FileGet(FNo, admin_old, -1)
                Call admin_ikou()
            Else
                FileGet(FNo, admin, -1)
            End If
        Else
            admin = DirectCast(formatter.Deserialize(InStream), addt)
        End If
        ' When Paper carries no version, the version that admin_ikou kept from the older admin
        ' record is used instead.
        If admin.Version_old <> 0 And Paper.read_Version = 0 Then
            Paper.read_Version = admin.Version_old
        End If
        ' A Gyokan of exactly 0 or above 10 is reset to 0.2. Any other value, including a negative
        ' one, is kept.
        If admin.Gyokan = 0 Or admin.Gyokan > 10 Then
            admin.Gyokan = 0.2
        End If

        ' Every table is 1-based. ReDim to the stored count leaves index 0 to other uses, and the
        ' count in admin tells how many records of this kind follow in the data.
        ReDim wk(admin.wkcnt)
        For X = 1 To admin.wkcnt
            If FNo <> 0 Then
                FileGet(FNo, wk(X), -1)
            Else
                wk(X) = DirectCast(formatter.Deserialize(InStream), wkdt)
            End If
        Next

        ' 配列再定義 is called with the wk count only after wk is filled and before the tables that
        ' follow it.
        Call 配列再定義(admin.wkcnt)

        ReDim rt(admin.rcnt)
        For X = 1 To admin.rcnt
            If FNo <> 0 Then
                FileGet(FNo, rt(X), -1)
            Else
                rt(X) = DirectCast(formatter.Deserialize(InStream), rtdt)
            End If
        Next

        ReDim oEt(admin.ecnt)
        For X = 1 To admin.ecnt
            If FNo <> 0 Then
                FileGet(FNo, oEt(X), -1)
            Else
                oEt(X) = DirectCast(formatter.Deserialize(InStream), otdt)
            End If
        Next

        ' The ten text tables are read in this fixed order, with Txt8 placed between Txt4 and
        ' Txt5. FileSave writes the same order, so a change to one list must be matched in the
        ' other.
        FileGet1(FNo, Txt1, admin.Tcnt(1))
        FileGet1(FNo, Txt2, admin.Tcnt(2))
        FileGet1(FNo, Txt3, admin.Tcnt(3))
        FileGet1(FNo, Txt4, admin.Tcnt(4))
        FileGet1(FNo, Txt8, admin.Tcnt(8))
        FileGet1(FNo, Txt5, admin.Tcnt(5))
        FileGet1(FNo, Txt6, admin.Tcnt(6))
        FileGet1(FNo, Txt7, admin.Tcnt(7))
        FileGet1(FNo, Txt9, admin.Tcnt(9))
        FileGet1(FNo, TxtA, admin.Tcnt(10))

        FileGet2(FNo, Lin1, admin.lcnt(1))
        FileGet2(FNo, Lin2, admin.lcnt(2))
        FileGet2(FNo, Lin3, admin.lcnt(3))
        FileGet2(FNo, Lin4, admin.lcnt(4))
        FileGet2(FNo, Lin5, admin.lcnt(5))

        ' BFont_old is sized with BFont because numbered files hold fonts in the older layout.
        ' Each one is read into BFont_old and then copied into BFont at the same index by
        ' BFont_IKOU.
        ReDim BFont(admin.BFcnt), BFont_old(admin.BFcnt)
        For X = 1 To admin.BFcnt
            If FNo <> 0 Then
                FileGet(FNo, BFont_old(X), -1)
                Call BFont_IKOU(X)
            Else
                BFont(X) = DirectCast(formatter.Deserialize(InStream), bsdt)
            End If
        Next
        ReDim BLine(admin.BLcnt)
        For X = 1 To admin.BLcnt
            If FNo <> 0 Then
                FileGet(FNo, BLine(X), -1)
            Else
                BLine(X) = DirectCast(formatter.Deserialize(InStream), lsdt)
            End If
        Next
        ReDim Bshape(admin.BScnt)
        For X = 1 To admin.BScnt
            If FNo <> 0 Then
                FileGet(FNo, Bshape(X), -1)
            Else
                Bshape(X) = DirectCast(formatter.Deserialize(InStream), spdt)
            End If
        Next
        ReDim picdt(admin.Pdcnt)
        ' Pic_Load receives Pccnt before the loop, so the Pic controls exist before images are
        ' assigned. Numbered files use picdt(X).PX as the control index, while the stream path
        ' fills Pic(X) directly.
        Call Form1.Pic_Load(admin.Pccnt)
        For X = 1 To admin.Pdcnt
            If FNo <> 0 Then
                FileGet(FNo, picdt(X), -1)
                ' The image path drops the last four characters of Sv.Fdir(1) and appends "img\"
                ' and the stored name. For example, "D:\cup.kmp" gives "D:\cupimg\" followed by
                ' FName.
                FILEN = Left(Sv.Fdir(1), Len(Sv.Fdir(1)) - 4) & "img\" & picdt(X).FName
                Cnt = picdt(X).PX
                ' A PX of 0 or less leaves the record without a control, and no image is loaded
                ' for it.
                If Cnt > 0 Then
                    Form1.Pic(Cnt).Image = System.Drawing.Image.FromFile(FILEN)
                    Form1.Pic(Cnt).Tag = FILEN
                End If

            Else
                picdt(X) = DirectCast(formatter.Deserialize(InStream), pcdt)
                Form1.Pic(X).Image = DirectCast(formatter.Deserialize(InStream), Image)
            End If

            ' An error while reading or loading this picture marks the record with Visible "2" and
            ' clears Err. One missing image therefore affects neither later pictures nor the -1
            ' result.
            If Err.Number <> 0 Then
                picdt(X).Visible = "2"
                Err.Clear()
            End If
        Next

        ReDim SZptn(admin.SZcnt)
        For X = 1 To admin.SZcnt
            If FNo <> 0 Then
                FileGet(FNo, SZptn(X), -1)
            Else
                SZptn(X) = DirectCast(formatter.Deserialize(InStream), szdt)
            End If
        Next

        ' The font at index 0 follows the format patterns. Numbered files before 200 do not
        ' contain it, so BFont(0) stays as the earlier ReDim left it.
        If FNo <> 0 Then
            If Paper.read_Version >= 200 Then
                FileGet(FNo, BFont_old(0), -1)

                Call BFont_IKOU(0)
            End If
        Else
            BFont(0) = DirectCast(formatter.Deserialize(InStream), bsdt)
        End If
        ' Full saves carry the packed line-number strings, but undo snapshots do not. LNo_Kaito
        ' rebuilds each Lin1 LNo from them, and the temporary table is dropped afterwards.
        If Not tmpFlg Then
            ReDim tmplno(admin.LNocnt)
            For X = 1 To admin.LNocnt
                If FNo <> 0 Then
                    FileGet(FNo, tmplno(X), -1)
                Else
                    tmplno(X) = DirectCast(formatter.Deserialize(InStream), lidt)
                End If
            Next
            If admin.LNocnt > 0 Then
                Call LNo_Kaito(tmplno, Lin1)
                tmplno = Nothing
            End If
        End If

        ReDim reg(admin.regcnt)
        For X = 1 To admin.regcnt
            If FNo <> 0 Then
                FileGet(FNo, reg(X), -1)
            Else
                reg(X) = DirectCast(formatter.Deserialize(InStream), regdt)
            End If
        Next

        ' Final is present in numbered files from 472 on. Older files keep whatever Final already
        ' held.
        If FNo <> 0 Then
            If Paper.read_Version >= 472 Then
                FileGet(FNo, Final, -1)
            End If
        Else
            Final = DirectCast(formatter.Deserialize(InStream), fndt)
        End If

        ' Sinko holds one record per wk entry. Numbered files before 480 have none, so every entry
        ' gets the defaults from Sinko_Clear. From 480 on, a record whose Siaiymd does not parse
        ' as a date is also reset.
        Sinko = Nothing
        ReDim Sinko(admin.wkcnt)
        For X = 1 To admin.wkcnt
            If FNo <> 0 Then
                If Paper.read_Version >= 480 Then
                    FileGet(FNo, Sinko(X), -1)
                    If Date.TryParse(Sinko(X).Siaiymd, dt) = False Then
                        Call Sinko_Clear(Sinko(X))
                    End If
                Else
                    Call Sinko_Clear(Sinko(X))
                End If
            Else
                Sinko(X) = DirectCast(formatter.Deserialize(InStream), skdt)
            End If
        Next

        ' Hosoku is present in numbered files from 500 on. Older files keep whatever Hosoku
        ' already held.
        If FNo <> 0 Then
            If Paper.read_Version >= 500 Then
                FileGet(FNo, Hosoku, -1)
            End If
        Else
            Hosoku = DirectCast(formatter.Deserialize(InStream), hodt)
        End If

        ' Grid state exists only in undo snapshots, which TmpSave always writes through the
        ' stream. The outer loop stops one short of GrdTxt's first upper bound, matching FileSave.
        ' For example, rows 5 and cols 3 give GrdTxt(4, 2) and 4 × 3 = 12 cells read.
        If tmpFlg Then
            'トーナメント表のグリッド情報
            Grid = DirectCast(formatter.Deserialize(InStream), gdt)
            ReDim GrdTxt(Grid.rows - 1, Grid.cols - 1)
            For X = 0 To UBound(GrdTxt, 1) - 1
                For Cnt = 0 To UBound(GrdTxt, 2)
                    GrdTxt(X, Cnt) = DirectCast(formatter.Deserialize(InStream), gtxtdt)
                Next
            Next
        End If

        ' Error numbers 0, 485 and 32755 count as success, and any other number gives -1. Err is
        ' cleared either way so the caller starts clean.
        Select Case Err.Number
            Case 0, 485, 32755
            Case Else
                FileRead = -1
        End Select
        Err.Clear()
    End Function

    ''' <summary>
    ''' Gives one schedule record the defaults used when a file has no schedule data or an
    ''' unparseable date. The record is passed ByRef, so FileRead's Sinko(X) element itself is
    ''' changed.
    ''' </summary>
    Private Sub Sinko_Clear(ByRef Sinko As skdt)
        'ver6.0以前　初期設定
        On Error Resume Next
        Sinko.Siaiymd = ""
        Sinko.SiaiF1 = 1
        Sinko.SiaiF2 = 0
        Sinko.SiaiStart = "08:00"
        Sinko.SiaiEnd = "23:59"
        Sinko.SiaiInterval = 30
        Sinko.SiaiTime = ""
        Sinko.SiaiPlace = ""
        Sinko.SiaiFuka = "第*会場"
        Sinko.SiaiPCnt = 1
        Sinko.FirstLine = 1
        Sinko.SiaiKind = 0
        Sinko.view1 = 1                         'テキスト
        Sinko.view2 = 1                         '図形
        Sinko.view3 = 1                         '線
    End Sub

    ''' <summary>
    ''' Converts the older paper record into the current one. SizeName comes from the first SzDef
    ''' entry whose Size matches. With no match, size 256 is labelled "ユーザー定義" and any other size
    ''' keeps an empty name. Orient 2 becomes Landscape True; every other value gives False.
    ''' </summary>
    Private Sub MovePrtdt(ByRef paper1 As prtdt1, ByRef paper2 As prtdt)

        paper2.PrinterName = paper1.PrinterName
        paper2.Width = paper1.Width
        paper2.Height = paper1.Height
        paper2.Size = paper1.Size
        paper2.SizeName = ""
        Dim s_idx As Short
        Dim s_hit As Boolean = False
        For s_idx = 0 To UBound(SzDef)
            If SzDef(s_idx).Size = paper1.Size Then
                paper2.SizeName = SzDef(s_idx).SizeName
                s_hit = True
                Exit For
            End If
        Next
        If Not s_hit Then
            If paper1.Size = 256 Then
                paper2.SizeName = "ユーザー定義"
            End If
        End If
        paper2.Landscape = IIf(paper1.Orient = 2, True, False)
        paper2.read_Version = paper1.Version
        paper2.quality = paper1.quality
        paper2.yohaku = paper1.yohaku
    End Sub
    ''' <summary>
    ''' Copies one older-layout font record into BFont at the same index. The caller must already
    ''' have read BFont_old(i), and both arrays must reach index i.
    ''' </summary>
    Private Sub BFont_IKOU(ByVal i As Short)
        'フォント書式（13バイト）以前
        On Error Resume Next
        BFont(i).ForeColor = BFont_old(i).ForeColor
        BFont(i).FontName = BFont_old(i).FontName
        BFont(i).FontSize = BFont_old(i).FontSize
        BFont(i).FontUnderline = BFont_old(i).FontUnderline
        BFont(i).FontBold = BFont_old(i).FontBold
        BFont(i).FontItalic = BFont_old(i).FontItalic
        BFont(i).FontStrikeThru = BFont_old(i).FontStrikeThru
        BFont(i).hh = BFont_old(i).hh
        BFont(i).ww = BFont_old(i).ww
        BFont(i).Δww = BFont_old(i).Δww
        BFont(i).yb0 = BFont_old(i).yb0
    End Sub

    ''' <summary>
    ''' Runs before a save and writes each entry's Sheed value back into the SNo of the Txt1 record
    ''' whose index tx(1, No, Wx) returns. An index of 0 is skipped. It returns at once when et has
    ''' never been built.
    ''' </summary>
    Private Sub EntryTblSet()
        'エントリー表にシードを設定（出力時）
        On Error Resume Next
        If et Is Nothing Then Exit Sub

        Dim ec, No, Wx, tIdx As Short
        For ec = 1 To admin.ecnt
            Wx = et(ec).Wx : No = et(ec).No
            tIdx = tx(1, No, Wx)
            'シード
            If tIdx <> 0 Then
                Txt1(tIdx).SNo = et(ec).Sheed
            End If
        Next

        Select Case Err.Number
            Case 0, 9 '9は配列外へのアクセス
            Case Else
        End Select
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Packs the LNo strings of Lin into a short list of shared strings before a full save. Lines
    ''' are taken longest LNo first. Each LNo is searched as a substring of the strings stored so
    ''' far. On a hit the line keeps only a pointer (LNoP), a start (LNoS) and a length (LNoL);
    ''' otherwise it is stored as a new string. Every packed LNo is emptied, so the caller must
    ''' restore Lin afterwards.
    ''' </summary>
    Private Sub Lno_Make(ByRef sLNo() As lidt, ByRef Lin() As lndt)
        'ファイル格納用領域の名前を作る
        On Error Resume Next
        Dim i, j, kk, k, Lleng, n, m, pos As Short
        Dim xx As Boolean

        k = 0 : sLNo = Nothing
        Lleng = -1
        Dim i1() As String = Nothing
        Dim i2() As String

        ' i1 is indexed by LNo length and holds a comma list of the line indexes with that length.
        ' It grows only when a longer length appears, so every shorter length already fits. For
        ' example, lengths 3, 5, 3 give i1(3) = "1,3" and i1(5) = "2".
        For j = 1 To admin.lcnt(1)
            i = Len(Lin(j).LNo)

            If Lleng < i Then
                Lleng = i
                ReDim Preserve i1(i)
                i1(i) = j
            Else
                i1(i) = i1(i) & "," & j
            End If

        Next
        ' With no lines, Lleng stays -1, sLNo stays Nothing and admin.LNocnt is left unchanged.
        If Lleng = -1 Then Exit Sub

        k = 0

        ' Walking lengths downward stores a longer string before any shorter one that could lie
        ' inside it. For example, "1,2,3" is stored first, then "2,3" is found at position 3 and
        ' gets LNoP 1, LNoS 3, LNoL 3. Length 0 is never visited, so lines with an empty LNo get
        ' no pointer.
        For j = UBound(i1) To 1 Step -1
            If i1(j) <> "" Then
                i2 = Split(i1(j), ",")
                For kk = LBound(i2) To UBound(i2)
                    If i2(kk) <> "" Then
                        n = CShort(i2(kk))
                        If Lin(n).LNo <> "" Then
                            xx = False
                            For m = 1 To k
                                pos = InStr(1, sLNo(m).LNo, Lin(n).LNo, CompareMethod.Text)
                                If pos > 0 Then
                                    Lin(n).LNoP = m
                                    Lin(n).LNoS = pos
                                    Lin(n).LNoL = j
                                    Lin(n).LNo = ""
                                    xx = True
                                    Exit For
                                End If
                            Next
                            If Not xx Then
                                k = k + 1
                                ReDim Preserve sLNo(k)
                                sLNo(k).LNo = Lin(n).LNo
                                Lin(n).LNoP = k
                                Lin(n).LNoS = 1
                                Lin(n).LNoL = j
                                Lin(n).LNo = ""
                            End If
                        End If
                    End If
                Next
            End If
        Next
        ' The number of stored strings goes into admin. FileSave writes that many records and
        ' FileRead reads back the same number.
        admin.LNocnt = k
    End Sub

    ''' <summary>
    ''' Reverses Lno_Make after a full load. Each Lin1 line that is not Visible "2" and has a
    ''' nonzero LNoP gets its LNo back as Mid of the stored string from LNoS for LNoL characters.
    ''' For example, Mid("1,2,3", 3, 3) gives "2,3". Pointers above admin.LNocnt are skipped. It
    ''' reads and writes Lin1 directly.
    ''' </summary>
    Private Sub LNo_Kaito(ByRef sLNo() As lidt, ByRef Lin() As lndt)
        'ファイル格納用領域の戻す
        On Error Resume Next

        Dim n As Short

        For n = 1 To admin.lcnt(1)
            If Lin1(n).Visible <> "2" And Lin1(n).LNoP <> 0 Then
                If admin.LNocnt >= Lin1(n).LNoP Then
                    Lin1(n).LNo = Mid(sLNo(Lin1(n).LNoP).LNo, Lin1(n).LNoS, Lin1(n).LNoL)
                End If
            End If
        Next

        If Err.Number <> 0 Then
            Err.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Writes the document to OutStream in the order FileRead uses for FNo 0; FNo is only passed on
    ''' and does not choose the target. rcnt and ecnt are zeroed for the write and restored
    ''' afterwards, while SZcnt stays 0. A full save (tmpFlg False) packs Lin1's line numbers and
    ''' then restores Lin1 from a copy. An undo snapshot (tmpFlg True) skips the packing and appends
    ''' the grid state.
    ''' </summary>
    Public Sub FileSave(ByVal FNo As Short, Optional ByRef tmpFlg As Boolean = False)
        'ファイルを保存（*.kmp）を作成する
        On Error Resume Next

        Dim X, i As Short
        Dim XXrtc, EXrtc As Short
        Dim tmplno() As lidt
        Dim Lin_s() As lndt

        XXrtc = admin.rcnt       '一時保存（戻すため）
        EXrtc = admin.ecnt       '一時保存（戻すため）
        ' EntryTblSet must run while et and admin.ecnt are still intact, which is why it comes
        ' before ecnt is zeroed.
        Call EntryTblSet()             'エントリー表設定
        admin.rcnt = 0            '計算結果は残さない
        admin.ecnt = 0            '計算結果は残さない
        admin.SZcnt = 0            '使っていない書式は記録しない
        admin.Finalcnt = 1
        tmplno = Nothing
        Lin_s = Nothing
        If Not tmpFlg Then
            If admin.lcnt(1) > 0 Then
                ' The copy is taken before Lno_Make empties every LNo. It is put back once the
                ' packed strings have been written, so the document in memory is unchanged by the
                ' save.
                Lin_s = CommonUtil.ObjCopy(Lin1)
                Call Lno_Make(tmplno, Lin1)
            End If
        End If

        ' The version written is the running program's number from VersionSet. read_Version is set
        ' to match, so the in-memory Paper reads as a current file.
        Paper.Version = VersionSet()
        Paper.read_Version = Paper.Version
        formatter.Serialize(OutStream, Paper)
        ' admin is written after Lno_Make and after the counts are zeroed, so it carries the new
        ' LNocnt. FileRead sizes every later section from this record.
        formatter.Serialize(OutStream, admin)

        For X = 1 To admin.wkcnt
            formatter.Serialize(OutStream, wk(X))
        Next
        Call FilePut1(FNo, Txt1, admin.Tcnt(1))
        Call FilePut1(FNo, Txt2, admin.Tcnt(2))
        Call FilePut1(FNo, Txt3, admin.Tcnt(3))
        Call FilePut1(FNo, Txt4, admin.Tcnt(4))
        Call FilePut1(FNo, Txt8, admin.Tcnt(8))
        Call FilePut1(FNo, Txt5, admin.Tcnt(5))
        Call FilePut1(FNo, Txt6, admin.Tcnt(6))
        Call FilePut1(FNo, Txt7, admin.Tcnt(7))
        Call FilePut1(FNo, Txt9, admin.Tcnt(9))
        Call FilePut1(FNo, TxtA, admin.Tcnt(10))

        Call FilePut2(FNo, Lin1, admin.lcnt(1))
        Call FilePut2(FNo, Lin2, admin.lcnt(2))
        Call FilePut2(FNo, Lin3, admin.lcnt(3))
        Call FilePut2(FNo, Lin4, admin.lcnt(4))
        Call FilePut2(FNo, Lin5, admin.lcnt(5))

        For X = 1 To admin.BFcnt
            formatter.Serialize(OutStream, BFont(X))
        Next
        For X = 1 To admin.BLcnt
            formatter.Serialize(OutStream, BLine(X))
        Next
        For X = 1 To admin.BScnt
            formatter.Serialize(OutStream, Bshape(X))
        Next
        For X = 1 To admin.Pdcnt
            formatter.Serialize(OutStream, picdt(X))
            formatter.Serialize(OutStream, Form1.Pic(X).Image)
        Next
        For X = 1 To admin.SZcnt
            formatter.Serialize(OutStream, SZptn(X))
        Next
        ' BFont(0) follows the format patterns, and FileRead expects it at exactly this point.
        formatter.Serialize(OutStream, BFont(0))
        If Not tmpFlg Then
            For X = 1 To admin.LNocnt
                formatter.Serialize(OutStream, tmplno(X))
            Next
            If admin.lcnt(1) > 0 Then
                ' Lin1 is restored only after the packed strings are written. The copy still holds
                ' the original LNo values and the pointer fields from before the save.
                Lin1 = CommonUtil.ObjCopy(Lin_s)
            End If
        End If

        For X = 1 To admin.regcnt
            formatter.Serialize(OutStream, reg(X))
        Next

        formatter.Serialize(OutStream, Final)

        For X = 1 To admin.wkcnt
            formatter.Serialize(OutStream, Sinko(X))
        Next
        formatter.Serialize(OutStream, Hosoku)

        If tmpFlg Then
            formatter.Serialize(OutStream, Grid)
            ' These loop bounds match FileRead's grid loop exactly; changing one without the other
            ' shifts every object read after it.
            For X = 0 To UBound(GrdTxt, 1) - 1
                For i = 0 To UBound(GrdTxt, 2)
                    formatter.Serialize(OutStream, GrdTxt(X, i))
                Next
            Next
        End If

        ' The working counts come back, so the rt and et tables stay usable after the save.
        admin.rcnt = XXrtc        'もとに戻す
        admin.ecnt = EXrtc        'もとに戻す

        ' Whatever the error number, nothing is returned and Err is cleared, so a failed write
        ' does not reach the caller.
        Select Case Err.Number
            Case 0, 70, 485, 32755
                '70は書込み禁止
            Case Else
        End Select
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Maps the older admin layout into admin for numbered files below 510. Counts are copied
    ''' unchanged. Fontx 0 to 10 are copied, and then slots are reassigned: new 6 takes old 7, new
    ''' 12 takes old 6, new 11 and 13 both take old 8, and new 14 takes old 2. The old Version is
    ''' kept in Version_old for FileRead.
    ''' </summary>
    Private Sub admin_ikou()
        On Error Resume Next

        Dim i As Short

        admin.SRate = admin_old.SRate
        admin.wkcnt = admin_old.wkcnt
        admin.ecnt = admin_old.ecnt
        admin.rcnt = admin_old.rcnt
        For i = 0 To 10
            admin.Tcnt(i) = admin_old.Tcnt(i)
            admin.lcnt(i) = admin_old.lcnt(i)
            admin.Fontx(i) = admin_old.Fontx(i)
        Next
        admin.Fontx(12) = admin_old.Fontx(6)
        admin.Fontx(6) = admin_old.Fontx(7)
        admin.Fontx(11) = admin_old.Fontx(8)
        admin.Fontx(13) = admin_old.Fontx(8)
        admin.Fontx(14) = admin_old.Fontx(2)
        admin.Pdcnt = admin_old.Pdcnt
        admin.Pccnt = admin_old.Pccnt
        admin.BFcnt = admin_old.BFcnt
        admin.BLcnt = admin_old.BLcnt
        admin.BScnt = admin_old.BScnt
        admin.Allpage = admin_old.Allpage
        admin.PagePrv = admin_old.PagePrv
        admin.YohakuPrv = admin_old.YohakuPrv
        admin.Finalcnt = admin_old.Finalcnt
        admin.SZcnt = admin_old.SZcnt
        admin.LNocnt = admin_old.LNocnt
        admin.regcnt = admin_old.regcnt
        admin.txtwcnt = admin_old.txtwcnt
        admin.Version_old = admin_old.Version

    End Sub

    ''' <summary>
    ''' Reads cnt text records into obj, from the numbered file or from InStream. A count of 0
    ''' returns before the ReDim, so obj keeps whatever it held before.
    ''' </summary>
    Private Sub FileGet1(ByVal FNo As Integer, ByRef obj() As txdt, ByRef cnt As Short)
        'テキストファイルの取り込み
        Dim i As Short
        Dim tmptxt As New txdt

        On Error Resume Next

        If cnt = 0 Then Exit Sub
        ReDim obj(cnt)

        For i = 1 To cnt

            If FNo <> 0 Then
                FileGet(FNo, obj(i), -1)
            Else
                obj(i) = DirectCast(formatter.Deserialize(InStream), txdt)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same as FileGet1 for line records, but without its own error handler. An error here returns
    ''' to FileRead's Resume Next, which continues after this call and skips the rest of the table.
    ''' </summary>
    Private Sub FileGet2(ByRef FNo As Integer, ByRef obj() As lndt, ByRef cnt As Short)
        'Lineファイルの取り込み
        Dim i As Short
        Dim tmptxt As New lndt

        If cnt = 0 Then
            Exit Sub
        End If
        ReDim obj(cnt)

        For i = 1 To cnt

            If FNo <> 0 Then
                FileGet(FNo, obj(i), -1)
            Else
                obj(i) = DirectCast(formatter.Deserialize(InStream), lndt)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Writes cnt text records to OutStream whatever FNo holds. A count of 0 writes nothing, which
    ''' matches FileGet1 reading nothing.
    ''' </summary>
    Private Sub FilePut1(ByVal FNo As Integer, ByRef obj() As txdt, ByRef cnt As Short)
        'テキストファイルの書き込み
        Dim i As Short
        Dim tmptxt As New lndt

        On Error Resume Next

        If cnt = 0 Then Exit Sub

        For i = 1 To cnt
            formatter.Serialize(OutStream, obj(i))
        Next
    End Sub

    ''' <summary>
    ''' Writes cnt line records to OutStream. On an error, FileSave's handler resumes after this
    ''' call, and the remaining records of the table are not written.
    ''' </summary>
    Private Sub FilePut2(ByVal FNo As Integer, ByRef obj() As lndt, ByRef cnt As Short)
        'Lineファイルの書き込み
        Dim i As Short
        Dim tmptxt As New lndt

        If cnt = 0 Then Exit Sub

        For i = 1 To cnt
            formatter.Serialize(OutStream, obj(i))
        Next
    End Sub

    ''' <summary>
    ''' Writes an undo snapshot into one of eight files given by TmpUndo. tmpNo is the current
    ''' position in the history (1 to 8), and tmpix maps each position to a file slot. tmpixc is the
    ''' next slot to try, and tmpCaption holds the label shown for each position.
    ''' </summary>
    Public Sub TmpSave(ByRef Backcomment As String, Optional ByVal EnableFlg As Boolean = True)
        'Undo・Redoファイル

        On Error Resume Next

        tmpixc = tmpixc + 1
        If tmpixc > 8 Then tmpixc = 1
        tmpNo = tmpNo + 1

        ' With eight positions already held, the next save sets tmpNo back to 8 and shifts
        ' positions 2–8 down to 1–7. The oldest snapshot is dropped and position 8 is free for the
        ' new one.
        If tmpNo > 8 Then
            tmpNo = 8
            Dim i As Short
            For i = 1 To tmpNo - 1
                tmpix(i) = tmpix(i + 1)
                tmpCaption(i) = tmpCaption(i + 1)
            Next
        End If
        ' Later positions are discarded, and the slot chosen is one that no earlier position maps.
        Array.Clear(tmpix, tmpNo + 1, 8 - tmpNo)
        ' tmpixc Mod 8 + 1 steps through slots with wraparound, for example 8 to 1 or 3 to 4. At
        ' most seven positions are checked against eight slots, so a free slot is always found and
        ' the loop ends.
        Do While Array.IndexOf(tmpix, tmpixc, 1, tmpNo - 1) >= 0
            tmpixc = tmpixc Mod 8 + 1
        Loop
        tmpix(tmpNo) = tmpixc
        tmpCaption(tmpNo) = Backcomment

        Dim undoIx, No As Short

        undoIx = tmpix(tmpNo) : No = 0
        ' When that form is loaded, Tmp_GridSave runs before FileSave, which serializes Grid and
        ' GrdTxt into the snapshot.
        If IsLoad("選手一覧(チーム一覧)") Then Form7.Tmp_GridSave()

        ' FileMode.Create overwrites any earlier snapshot in this slot. FileSave with No 0 and
        ' tmpFlg True writes into this OutStream, which is closed straight afterwards.
        OutStream = New FileStream(TmpUndo(undoIx), FileMode.Create)
        Call FileSave(No, True)
        OutStream.Close()
        編集済み = True

        ' Redo applies only when a slot is mapped after the current position. With EnableFlg False
        ' the buttons' Enabled state is left alone, but the tooltips are still updated.
        If tmpNo + 1 > 8 Or tmpix(tmpNo + 1) = 0 Then
            If EnableFlg = True Then
                Form1.CmdRedo.Enabled = False
            End If
        Else
            If EnableFlg = True Then
                Form1.CmdRedo.Enabled = True
            End If
            Form1.ToolTip1.SetToolTip(Form1.CmdRedo, tmpCaption(tmpNo + 1) & "に戻す")
        End If

        ' Undo needs at least one earlier position, so with tmpNo 1 the button is disabled. The
        ' tooltip names the caption of the current position.
        If tmpNo - 1 < 1 Then
            If EnableFlg = True Then
                Form1.CmdUndo.Enabled = False
            End If
        Else
            Form1.ToolTip1.SetToolTip(Form1.CmdUndo, tmpCaption(tmpNo) & "をやり直す")
            If EnableFlg = True Then
                Form1.CmdUndo.Enabled = True
            End If
        End If
        ' The current ix and NowPage are kept alongside the snapshot in tix and tPg.
        tix = ix
        tPg = NowPage

        Err.Clear()

    End Sub

    ''' <summary>
    ''' Rebuilds only the two search indexes, Lin_index and then Txt_index, without the table
    ''' rebuilding that All_Index_Make adds.
    ''' </summary>
    Public Sub Lin_Txt_Index()
        'テキストファイル検索用インデックス作成
        On Error Resume Next

        Call Lin_index()

        Call Txt_index()

    End Sub

    ''' <summary>
    ''' Runs after a load. It rebuilds the two search indexes, the entry table, the result table and
    ''' the victory-line numbers, then the row counts, the results index and each wk entry's base
    ''' size, in that order. TokutenTblGet does nothing while admin.rcnt is nonzero.
    ''' </summary>
    Public Sub All_Index_Make()
        'ファイル読込直後の動作
        On Error Resume Next
        Dim i As Short
        Call Lin_index()

        Call Txt_index()

        Call EntryTblGet()

        Call TokutenTblGet()

        Call L2VicLine()

        Call gyoSet()

        Call 試合結果インデックス()

        For i = 1 To admin.wkcnt
            Call 枠内基本サイズ設定(i)
        Next
    End Sub

    ''' <summary>
    ''' Ensures a subdirectory named by FileNameGet2(RDir) exists in the directory given by
    ''' DirectoryGet(RDir). It is created only when it is missing and admin.Pccnt is above 0. ChDir
    ''' comes first because the bare names from Dir are passed to GetAttr and MkDir relative to the
    ''' current directory.
    ''' </summary>
    Public Sub PicDirMake(ByRef RDir As String)
        'Fileのあるディレクトリのimgディレクトリ作成
        Dim HDir, FName As String
        Dim Kind As Object
        Dim imgflg As Boolean
        On Error Resume Next

        HDir = DirectoryGet(RDir)
        FName = FileNameGet2(RDir)
        ChDir(HDir)
        Kind = Dir(HDir, vbDirectory)
        imgflg = False

        Do While Kind <> ""
            If Not (Kind = "." Or Kind = "..") Then
                If GetAttr(Kind) = vbDirectory Then
                    If Kind = FName Then
                        imgflg = True
                    End If
                End If
            End If
            Kind = Dir()
        Loop

        If Not imgflg Then
            If admin.Pccnt > 0 Then
                MkDir(FName)           'imgフォルダを作成
            End If

        End If

        ' On any error the routine ends silently with Err cleared, so a failure to create the
        ' folder is not reported.
        Select Case Err.Number
            Case 0
                Exit Sub
            Case Else
        End Select
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Brings pd in line with Prtd and does nothing when PrinterOK is False. If the names differ
    ''' and Form1.PrtOK accepts Prtd's printer, that printer becomes the system default through the
    ''' WScript.Network COM object. Otherwise Prtd adopts pd's printer name. Paper source,
    ''' orientation and size are applied only when pd's printer name then equals Prtd's.
    ''' </summary>
    Public Sub def_to_Printer(ByRef Prtd As prtdt, ByVal pd As Printing.PrintDocument)
        'プリンタの状態を現在の設定にする
        On Error Resume Next
        If PrinterOK = False Then Exit Sub

        Dim pName As String
        Dim Pp As System.Type

        pName = pd.PrinterSettings.PrinterName

        If pName <> Prtd.PrinterName Then
            'プリンタが異なるときset
            If Form1.PrtOK(Prtd.PrinterName) Then
                'プリンタをスタンバイできるとき
                Pp = System.Type.GetTypeFromProgID("WScript.Network")
                Dim obj As Object = Activator.CreateInstance(Pp)
                Pp.InvokeMember("SetDefaultPrinter", System.Reflection.BindingFlags.InvokeMethod, Nothing, obj, New Object() {Prtd.PrinterName})
            Else
                Prtd.PrinterName = pName
            End If
        End If
        If pd.PrinterSettings.PrinterName <> Prtd.PrinterName Then Exit Sub

        ' The source is compared as text, PaperSource.ToString against CStr(PaperBin). The
        ' replacement is the first source whose Kind equals PaperBin, and none is set when nothing
        ' matches.
        If pd.DefaultPageSettings.PaperSource.ToString <> CStr(Prtd.PaperBin) Then
            For Each ps As System.Drawing.Printing.PaperSource In _
                    pd.PrinterSettings.PaperSources
                If ps.Kind = Prtd.PaperBin Then _
                    pd.DefaultPageSettings.PaperSource = ps : Exit For
            Next
        End If
        If pd.DefaultPageSettings.Landscape <> Prtd.Landscape Then
            pd.DefaultPageSettings.Landscape = Prtd.Landscape
        End If

        'ペーパーサイズを設定
        If pd.DefaultPageSettings.PaperSize.RawKind <> Prtd.Size Then
            For Each pa As System.Drawing.Printing.PaperSize In _
                        pd.PrinterSettings.PaperSizes
                If pa.RawKind = Prtd.Size Then
                    pd.DefaultPageSettings.PaperSize = pa : Exit For
                End If
            Next
            ' Mono's printers list no custom size (RawKind 256), so custom paper gets its own, in
            ' 1/100 inch with the short side as width.
            If Prtd.Size = 256 And pd.DefaultPageSettings.PaperSize.RawKind <> 256 Then pd.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("Custom", Math.Min(Prtd.Width, Prtd.Height) / 14.4, Math.Max(Prtd.Width, Prtd.Height) / 14.4)
        End If
    End Sub
    ''' <summary>
    ''' Copies the six printer fields the dialog sets. PaperBin and the other fields of Prtd keep
    ''' their values.
    ''' </summary>
    Public Sub Printer_to_def(ByRef Prtd As prtdt, ByRef ppr As prtdt)
        'ダイアログによって書き込まれたプリンタを代入
        On Error Resume Next

        Prtd.PrinterName = ppr.PrinterName
        Prtd.Size = ppr.Size
        Prtd.SizeName = ppr.SizeName
        Prtd.Landscape = ppr.Landscape
        Prtd.Height = ppr.Height
        Prtd.Width = ppr.Width

    End Sub

    ''' <summary>
    ''' Returns the index of the first BFont entry that equals tFont on every compared field, or
    ''' appends tFont and returns its new index. yb0 is not compared, so fonts differing only in yb0
    ''' share an entry. The search starts at 1, so index 0 is never returned.
    ''' </summary>
    Public Function FontRegist(ByVal tFont As bsdt) As Short
        Dim X, Fcnt As Short

        On Error Resume Next

        For X = 1 To admin.BFcnt
            If tFont.FontSize = BFont(X).FontSize And _
                   tFont.FontBold = BFont(X).FontBold And _
                   tFont.FontItalic = BFont(X).FontItalic And _
                   tFont.FontName = BFont(X).FontName And _
                   tFont.FontStrikeThru = BFont(X).FontStrikeThru And _
                   tFont.FontUnderline = BFont(X).FontUnderline And _
                   tFont.ForeColor = BFont(X).ForeColor And _
                   tFont.ww = BFont(X).ww And _
                   tFont.hh = BFont(X).hh And _
                   tFont.Δww = BFont(X).Δww Then
                FontRegist = X
                Exit Function
            End If
        Next
        admin.BFcnt = admin.BFcnt + 1

        Fcnt = admin.BFcnt

        ReDim Preserve BFont(Fcnt)

        BFont(Fcnt) = tFont
        FontRegist = Fcnt

    End Function

    ''' <summary>
    ''' Returns the first BLine entry with the same width, color and kind, or appends one. Only
    ''' those three fields are set on a new entry.
    ''' </summary>
    Public Function LineRegist(ByRef tLine As lsdt) As Short
        'ペンをテーブルに登録する
        Dim X, PFcnt As Short

        For X = 1 To admin.BLcnt
            If tLine.BorderWidth = BLine(X).BorderWidth And _
                tLine.ForeColor = BLine(X).ForeColor And _
                tLine.LineKind = BLine(X).LineKind Then
                LineRegist = X
                Exit Function
            End If
        Next

        admin.BLcnt = admin.BLcnt + 1

        PFcnt = admin.BLcnt

        ReDim Preserve BLine(PFcnt)
        BLine(PFcnt).BorderWidth = tLine.BorderWidth
        BLine(PFcnt).ForeColor = tLine.ForeColor
        BLine(PFcnt).LineKind = tLine.LineKind
        LineRegist = PFcnt

    End Function

    ''' <summary>
    ''' Returns the first Bshape entry matching all six compared fields, or appends one with exactly
    ''' those six fields set.
    ''' </summary>
    Public Function ShapeRegist(ByRef tShape As spdt) As Short
        '図形をテーブルに登録する
        Dim X, PFcnt As Short

        For X = 1 To admin.BScnt
            If tShape.BorderWidth = Bshape(X).BorderWidth And _
                tShape.BorderColor = Bshape(X).BorderColor And _
                tShape.LineKind = Bshape(X).LineKind And _
                tShape.BoxType = Bshape(X).BoxType And _
                tShape.FillStyle = Bshape(X).FillStyle And _
                tShape.FillColor = Bshape(X).FillColor Then
                ShapeRegist = X
                Exit Function
            End If
        Next

        admin.BScnt = admin.BScnt + 1

        PFcnt = admin.BScnt

        ReDim Preserve Bshape(PFcnt)
        Bshape(PFcnt).BoxType = tShape.BoxType
        Bshape(PFcnt).LineKind = tShape.LineKind
        Bshape(PFcnt).FillStyle = tShape.FillStyle
        Bshape(PFcnt).FillColor = tShape.FillColor
        Bshape(PFcnt).BorderWidth = tShape.BorderWidth
        Bshape(PFcnt).BorderColor = tShape.BorderColor
        ShapeRegist = PFcnt

    End Function

    ''' <summary>
    ''' Rebuilds et with one entry per Txt1 record of kind "NI" that is not Visible "2", numbered
    ''' from 1 in table order. Each entry's other fields come from records found through tx and Lx,
    ''' and an index of 0 leaves that field unset. admin.ecnt becomes the entry count, 0 when there
    ''' are none.
    ''' </summary>
    Private Sub EntryTblGet()
        'エントリー表の作成
        On Error Resume Next
        Dim tIdx, ec, No, Wx, EFt As Short
        Dim lIdx As Integer

        et = Nothing : ec = 0

        For EFt = 1 To admin.Tcnt(1)
            If Txt1(EFt).Visible <> "2" Then
                If Txt1(EFt).kind = "NI" Then
                    ec = ec + 1
                    ReDim Preserve et(ec)
                    et(ec).id = ec
                    et(ec).No = Txt1(EFt).No
                    et(ec).Wx = Txt1(EFt).Wx
                End If
            End If
        Next
        admin.ecnt = ec
        If admin.Tcnt(1) = 0 Then Exit Sub

        For EFt = 1 To admin.ecnt
            Wx = et(EFt).Wx : No = et(EFt).No
            'シード
            tIdx = tx(1, No, Wx)
            If tIdx <> 0 Then
                et(EFt).シード = CStr(Txt1(tIdx).Ft)
            End If
            'id
            lIdx = Lx(No, 1, 3, Wx)
            If lIdx <> 0 Then
                ' Sheed counts rounds from SFt. For example, Ft 3 with SFt 1 gives 3, and Ft equal
                ' to SFt gives 1.
                et(EFt).Sheed = Lin1(lIdx).Ft - Lin1(lIdx).SFt + 1
            End If
            '氏名
            tIdx = tx(2, No, Wx)
            If tIdx <> 0 Then
                et(EFt).Name = Txt1(tIdx).Text
            End If
            '所属
            tIdx = tx(3, No, Wx)
            If tIdx <> 0 Then
                et(EFt).syozoku = Txt1(tIdx).Text
            End If
            'その他
            tIdx = tx(4, No, Wx)
            If tIdx <> 0 Then
                et(EFt).Other = Txt1(tIdx).Text
            End If
        Next

        If Err.Number <> 0 Then
            Err.Clear()
        End If
    End Sub


    ''' <summary>
    ''' Builds rt only when admin.rcnt is 0, so a rebuild needs rcnt zeroed first. It walks each wk
    ''' entry with Visible "0" over rounds 1 to Fight and slots 1 to cnt. A row is added for each
    ''' Lin1 index that Lx returns, and flg makes sure a line shared by several slots is added only
    ''' once.
    ''' </summary>
    Public Sub TokutenTblGet()
        'トーナメントデータの読込み
        On Error Resume Next
        Dim i, n, Rtc, wkRtc, Wx, k, Vx As Short
        Dim flg() As Boolean

        If admin.rcnt Then Exit Sub
        Call 得点インデックス()  '得点インデックス作成

        rt = Nothing
        ReDim flg(admin.lcnt(1))
        Rtc = 0
        For wkRtc = 1 To admin.wkcnt
            If wk(wkRtc).Visible = "0" Then
                For n = 1 To wk(wkRtc).Fight
                    For i = 1 To wk(wkRtc).cnt
                        k = Lx(i, n, 1, wkRtc)
                        Vx = Lx(i, n, 2, wkRtc)
                        If k Then
                            If Not flg(k) Then
                                flg(k) = True
                                Rtc = Rtc + 1
                                ReDim Preserve rt(Rtc)
                                rt(Rtc).Wx = Lin1(k).Wx
                                rt(Rtc).Ft = Lin1(k).Ft
                                rt(Rtc).No = Lin1(k).No

                                ' In the final round (n equal to wk.lcnt) the win mark comes from
                                ' the line's own VicterL. Earlier rounds use the line from Lx(...,
                                ' 2, ...), and no mark is set when that is 0. "1" gives "*", and
                                ' anything else gives an empty mark.
                                If n = wk(wkRtc).lcnt Then
                                    rt(Rtc).勝 = IIf(Lin1(k).VicterL = "1", "*", "")
                                Else
                                    If Vx <> 0 Then
                                        rt(Rtc).勝 = IIf(Lin1(Vx).VicterL = "1", "*", "")
                                    End If
                                End If
                                ' The score text is looked up through Pid, which 得点インデックス has just
                                ' rebuilt from Txt5.
                                Wx = Pid(Lin1(k).No, Lin1(k).Ft, Lin1(k).Wx)
                                If Wx Then
                                    rt(Rtc).得点 = Txt5(Wx).Text
                                End If
                            End If
                        End If
                    Next
                Next
            End If
        Next

        admin.rcnt = Rtc
        flg = Nothing
        If Err.Number <> 0 Then
            Err.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds Pid so the score text for a given No, round and wk can be found in one step. It is
    ''' sized by the largest cnt and Fight over all wk entries, with ten extra rounds of room. A
    ''' Txt5 record outside those bounds raises an index error that Resume Next passes over, leaving
    ''' it out of the index.
    ''' </summary>
    Public Sub 得点インデックス()
        On Error Resume Next
        Dim xx, maxFt, maxlcnt As Short
        Pid = Nothing
        maxFt = 0 : maxlcnt = 0

        For xx = 1 To admin.wkcnt
            If wk(xx).Fight > maxFt Then
                maxFt = wk(xx).Fight
            End If
            If wk(xx).cnt > maxlcnt Then
                maxlcnt = wk(xx).cnt
            End If
        Next
        ReDim Pid(maxlcnt, maxFt + 10, admin.wkcnt)

        For xx = 1 To admin.Tcnt(5)
            If Txt5(xx).Visible <> "2" Then
                Pid(Txt5(xx).No, Txt5(xx).Ft, Txt5(xx).Wx) = xx
            End If
        Next
    End Sub

    ''' <summary>
    ''' Corrects data after a file load. Most steps run only for files whose read_Version is below a
    ''' given number, so data from a current file passes through mostly unchanged. Some steps apply
    ''' to every file: the minimum font table, CT hand, Lin3 kind and LineP, and MojVH.
    ''' All_Index_Make then rebuilds the indexes from the corrected data.
    ''' </summary>
    Public Sub 過去修正()
        'ファイル読込後の過去データ補正
        On Error Resume Next
        Dim i, x, Pag, wkRtc, Tft As Short


        ' The font table is grown to at least 14 entries, since the font steps below read and
        ' rewrite indexes up to 14.
        If UBound(BFont) < 14 Then
            admin.BFcnt = 14
            ReDim Preserve BFont(admin.BFcnt)
        End If

        For i = 1 To admin.Tcnt(6)
            If Txt6(i).Visible <> "2" Then
                If Txt6(i).kind = "CT" Then
                    ' A CT record whose hand holds the character Chr(0) gets "1".
                    If Txt6(i).hand = Chr(0) Then Txt6(i).hand = "1"
                End If
            End If
        Next

        If Paper.read_Version < 600 Then
            Call FONT_IKOU()

            Call All_Compress()

            Call 回戦補正()

            '進行表移行（予定がある場合1にセットする）
            For x = 1 To admin.wkcnt
                Call 試合番号と進行予定フラグセット(x)
            Next

        End If

        '7*3V画面対応
        If Paper.read_Version <= 601 Then
            For x = 1 To admin.wkcnt
                Sinko(x).view4 = 1
            Next
        End If

        ' Every Lin3 line gets kind "ON", and a LineP above BScnt is lowered so it points at an
        ' existing shape entry.
        For x = 1 To admin.lcnt(3)
            If Lin3(x).kind <> "ON" Then
                Lin3(x).kind = "ON"
            End If

            If Lin3(x).LineP > admin.BScnt Then
                Lin3(x).LineP = admin.BScnt
            End If
        Next

        If Paper.read_Version <= 600 Then
            For i = 1 To admin.lcnt(2)
                If Lin2(i).LineP > admin.BScnt Then
                    Lin2(i).LineP = admin.BScnt
                End If
                ' VicterBox.p is raised to the largest Lin2 LineP, read after that LineP has been
                ' clamped.
                If Lin2(i).LineP > VicterBox.p Then
                    VicterBox.p = Lin2(i).LineP
                End If
            Next
        End If

        ' In files below 600, an L2 line takes the LNo of an L1 or L3 line with the same Ft, Wx
        ' and Top whenever InStr2 accepts the pair.
        If Paper.read_Version < 600 Then
            For i = 1 To admin.lcnt(1)
                If Lin1(i).kind = "L2" Then
                    For x = 1 To admin.lcnt(1)
                        If x <> i And (Lin1(x).kind = "L3" Or Lin1(x).kind = "L1") Then
                            If Lin1(x).Ft = Lin1(i).Ft And Lin1(x).Wx = Lin1(i).Wx Then
                                If InStr2(Lin1(i).LNo, Lin1(x).LNo) Then
                                    If Lin1(i).Top = Lin1(x).Top Then
                                        If Lin1(i).LNo = Lin1(x).LNo Then
                                        Else
                                            Lin1(i).LNo = Lin1(x).LNo
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
            Next

        End If

        If Paper.read_Version < 440 Then
            Dim hPag As Short
            Dim Ymin As Single

            For wkRtc = 1 To admin.wkcnt
                If wk(wkRtc).Tnmtype = "1" Then
                    If wk(wkRtc).MojVH = "2" Then
                    Else
                        Ymin = 0
                        For x = 1 To admin.Tcnt(1)
                            If Txt1(x).Wx = wkRtc And Txt1(x).kind = "NN" Then
                                Ymin = Txt1(x).Width
                                Exit For
                            End If
                        Next
                        ' Only wk entries whose first "NN" text has a nonzero Width pass that
                        ' width to their "NI" texts. Those texts also get kinto "1" and VH "V".
                        If Ymin = 0 Then
                        Else
                            For Pag = 1 To admin.Tcnt(1)
                                If Txt1(Pag).Wx = wkRtc And Txt1(Pag).kind = "NI" Then
                                    Txt1(Pag).Width = Ymin
                                    Txt1(Pag).kinto = "1"
                                    Txt1(Pag).VH = "V"
                                End If
                            Next
                        End If
                    End If
                End If
            Next

            For wkRtc = 1 To admin.wkcnt
                For Pag = 1 To admin.lcnt(3)
                    If Lin3(Pag).Wx = wkRtc And Lin3(Pag).Visible = "1" Then
                        wk(wkRtc).NameBoxPrv = "1"
                        Exit For
                    End If
                Next
                For Pag = 1 To admin.lcnt(2)
                    If Lin2(Pag).Wx = wkRtc And Lin2(Pag).Visible = "1" Then
                        wk(wkRtc).VicBoxPrv = "1"
                        Exit For
                    End If
                Next
            Next
            ' hPag counts visible wk entries with SNo 1 and kind 0, and every visible entry takes
            ' the current count as ZNO. For example, entries (SNo, kind) = (1,0), (2,0), (1,0) get
            ' ZNO 1, 1, 2.
            hPag = 0
            For wkRtc = 1 To admin.wkcnt
                If wk(wkRtc).Visible = "0" Then
                    If wk(wkRtc).SNo = 1 And wk(wkRtc).kind = 0 Then
                        hPag = hPag + 1
                        wk(wkRtc).AllPg = Allpgcnt(wkRtc)
                    End If
                    wk(wkRtc).ZNO = hPag
                End If

                If wk(wkRtc).kind = 1 Then
                    wk(wkRtc).SyozokuVis = Final.FinalSZ
                End If
                If wk(wkRtc).kind > 1 Then
                    wk(wkRtc).SyozokuVis = Final.ketteiSZ
                End If

            Next
        End If

        If Paper.read_Version <= 441 Then
            For i = 1 To admin.Tcnt(6)
                If Txt6(i).SNo <> 0 And Txt6(i).pos = " " Then
                    Txt6(i).pos = "1"
                End If
            Next
        End If

        ' Tnmtype "1" gives MojVH "1", except that kind 1 with cnt 4 or less gives "2". Every
        ' other Tnmtype gives "2". For example, a type "1", kind 1 entry with cnt 3 gets "2".
        For wkRtc = 1 To admin.wkcnt

            If wk(wkRtc).Tnmtype = "1" Then
                wk(wkRtc).MojVH = "1"
                If wk(wkRtc).kind = 1 Then
                    If wk(wkRtc).cnt > 4 Then
                    Else
                        wk(wkRtc).MojVH = "2"
                    End If
                End If
            Else
                wk(wkRtc).MojVH = "2"
            End If
        Next

        If Paper.read_Version < 600 Then
            If Paper.Version <> Paper.read_Version Then
                '決勝Result -1なら0001111に変更
                Dim kekkamax, VV As Integer
                For wkRtc = 1 To admin.wkcnt
                    If wk(wkRtc).kekka = -1 Then
                        kekkamax = 111
                    Else
                        kekkamax = wk(wkRtc).kekka
                    End If
                    For Pag = 1 To admin.Tcnt(4)
                        If Txt4(Pag).Wx = wkRtc And Txt4(Pag).Visible = "0" Then
                            kekkamax = kekkamax + 1000
                            Exit For
                        End If
                    Next
                    If kekkamax = 1111 Then
                        wk(wkRtc).kekka = -1
                    Else
                        wk(wkRtc).kekka = kekkamax
                    End If

                    For Pag = 1 To admin.Tcnt(9)
                        If Txt9(Pag).Wx = wkRtc And Txt9(Pag).Visible = "0" And Txt9(Pag).Ft = wk(wkRtc).Fight Then
                            For VV = 1 To admin.lcnt(2)
                                If Lin2(VV).Wx = wkRtc And Lin2(VV).Visible = "0" Then
                                    ' Wrapping both sides in commas matches whole numbers only. No
                                    ' 2 is found in ",1,2,3," but not in ",12,".
                                    If InStr("," & Lin2(VV).LNo & ",", "," & CStr(Txt9(Pag).No) & ",") > 0 Then
                                        Txt9(Pag).SNo = Lin2(VV).SNo
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    Next
                Next
            End If
        End If

        ' Files up to 200 drop Lin3 lines with No 0 and renumber the rest. For example, No values
        ' 5, 0, 7 leave two lines with id 1 and 2, and lcnt(3) becomes 2.
        If Paper.read_Version <= 200 Then
            Dim oldpID() As lndt
            oldpID = CommonUtil.ObjCopy(Lin3)
            Lin3 = Nothing
            Dim max As Short = 0
            For x = 1 To admin.lcnt(3)
                If oldpID(x).No Then
                    max = max + 1
                    ReDim Preserve Lin3(max)
                    Lin3(max) = oldpID(x)
                    Lin3(max).id = max
                End If
            Next
            admin.lcnt(3) = max
        End If

        ' Every Txt2 of the wk starts with hand 0. One visible record outside the expected round
        ' sets hand 1 on it, while each record in that round adds to tcnt. If none lie outside but
        ' tcnt differs from Tft (Paircnt for type "3", otherwise 1), every visible record of the
        ' wk gets hand 1.
        If Paper.read_Version <= 600 Then
            For wkRtc = 1 To admin.wkcnt
                If wk(wkRtc).kind = 0 Or wk(wkRtc).kind = 1 Then

                    Select Case wk(wkRtc).Tnmtype
                        Case "3"
                            Tft = wk(wkRtc).Paircnt
                        Case Else
                            Tft = 1
                    End Select

                    Dim tcnt As Short
                    Dim seed_over As Boolean
                    tcnt = 0 : seed_over = False
                    For i = 1 To admin.Tcnt(2)
                        If Txt2(i).Wx = wkRtc Then Txt2(i).hand = 0
                        If Txt2(i).Wx = wkRtc AndAlso Txt2(i).Visible <> "2" Then
                            If (wk(wkRtc).Tnmtype = "3" And Txt2(i).Ft = wk(wkRtc).Fight) Or _
                                (wk(wkRtc).Tnmtype <> "3" And Txt2(i).Ft = wk(wkRtc).Fight + 1) Then
                                tcnt = tcnt + 1

                            Else
                                Txt2(i).hand = 1
                                seed_over = True
                            End If
                        End If
                    Next
                    If Not seed_over Then
                        If Tft <> tcnt Then
                            For i = 1 To admin.Tcnt(2)
                                If Txt2(i).Wx = wkRtc AndAlso Txt2(i).Visible <> "2" Then
                                    Txt2(i).hand = 1
                                End If
                            Next

                        End If
                    End If

                End If
            Next
        End If

        ' Indexes are rebuilt only after every correction above, so they reflect the corrected
        ' tables.
        Call All_Index_Make()

        If Paper.read_Version < 600 Then

            For x = 1 To admin.wkcnt
                ベストBox更新(wk(x).BShapeP, wk(x).BestBoxPrv, x)
            Next

            If admin.KTView Then
                admin.KTView = 1
            End If
        End If

        If Paper.read_Version < 600 Then

            For x = 1 To admin.Tcnt(2)
                If Txt2(x).Wx = ix And Txt2(x).Visible <> "2" Then
                    テキストサイズ取得(Txt2(x))
                End If
            Next

            ' tmpwk and tmpMSz are set from each wk entry before 座標更新 runs for it.
            For x = 1 To admin.wkcnt
                '変数更新
                tmpwk = wk(x)
                tmpMSz = MSz(x)

                Call 座標更新(x)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Sets wk(xx).gmFlg when a visible ("0") Txt3 of kind "TO" exists in that wk, and SiaiYotei
    ''' likewise for kind "TY". An xx of 0 counts records from every wk, and the flags are then set
    ''' on wk(0).
    ''' </summary>
    Private Sub 試合番号と進行予定フラグセット(ByVal xx As Short)
        '試合番号と進行予定の表示フラグを設定する
        On Error Resume Next

        Dim n As Short

        wk(xx).gmFlg = False
        For n = 1 To admin.Tcnt(3)
            If Txt3(n).Visible <> "2" And Txt3(n).kind = "TO" Then
                If xx = 0 Or (xx <> 0 And Txt3(n).Wx = xx) Then
                    If Txt3(n).Visible = "0" Then
                        wk(xx).gmFlg = True
                        Exit For
                    End If
                End If
            End If
        Next

        wk(xx).SiaiYotei = False
        For n = 1 To admin.Tcnt(3)
            If Txt3(n).Visible <> "2" And Txt3(n).kind = "TY" Then
                If xx = 0 Or (xx <> 0 And Txt3(n).Wx = xx) Then
                    If Txt3(n).Visible = "0" Then
                        wk(xx).SiaiYotei = True
                        Exit For
                    End If
                End If
            End If
        Next

    End Sub
    '以下でgyoルーチンの代わりをする
    Private Sub gyoSet()
        On Error Resume Next

        Dim maxPC, i, Pairc, X As Short
        Dim RL As Short

        ' Counts rows per wk, pair and side into blk, and records the largest count per wk in
        ' maxgyo. Only Tnmtype "3" tells sides apart: RL "L" is 1 and any other value 2; every
        ' other type uses side 1. A Pc above 8 raises an index error that Resume Next passes over,
        ' so that line is not counted.
        maxPC = 0
        For X = 1 To admin.wkcnt
            If maxPC < wk(X).Paircnt Then
                maxPC = wk(X).Paircnt
            End If
        Next
        blk = Nothing
        ReDim blk(admin.wkcnt, 8, 2)
        maxgyo = Nothing
        ReDim maxgyo(admin.wkcnt)
        For i = 1 To admin.lcnt(3)
            If Lin3(i).Visible <> "2" Then
                X = Lin3(i).Wx
                Pairc = Lin3(i).Pc
                If wk(X).Tnmtype = "3" Then
                    RL = IIf(Lin3(i).RL = "L", 1, 2)
                Else
                    RL = 1
                End If
                blk(X, Pairc, RL).gyo = blk(X, Pairc, RL).gyo + 1
                If maxgyo(X) < blk(X, Pairc, RL).gyo Then
                    maxgyo(X) = blk(X, Pairc, RL).gyo
                End If

            End If
        Next
        If Err.Number <> 0 Then
            Err.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Gives each visible L2 line with VicterL "1" and no VNo the VNo of the first line in its LNo
    ''' list that Lx finds in the same round and wk with VicterL "1". The last item of the split
    ''' list is not examined.
    ''' </summary>
    Public Sub L2VicLine()
        '勝ち上がりラインに番号セット
        On Error Resume Next
        Dim X, i, lIdx, Ln As Short
        Dim Pic As Object
        For Ln = 1 To admin.lcnt(1)
            If Lin1(Ln).Visible = "0" And _
                Lin1(Ln).kind = "L2" And _
                Lin1(Ln).VicterL = "1" And _
                Lin1(Ln).VNo = 0 Then
                Pic = Split(Lin1(Ln).LNo, ",")
                For i = LBound(Pic) To UBound(Pic) - 1
                    X = Pic(i)
                    lIdx = Lx(X, Lin1(Ln).Ft, 1, Lin1(Ln).Wx)
                    'TVブロックに入っていれば番号をセット
                    If lIdx Then
                        If Lin1(lIdx).VicterL = "1" Then
                            Lin1(Ln).VNo = Lin1(lIdx).VNo
                            Exit For
                        End If
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' For example, version 6.0.2 gives 600 + 0 + 2 = 602, and 5.1.0 gives 510. FileRead's
    ''' thresholds compare against numbers of this form.
    ''' </summary>
    Public Function VersionSet() As Short

        On Error Resume Next
        VersionSet = My.Application.Info.Version.Major * 100 + My.Application.Info.Version.Minor * 10 + My.Application.Info.Version.Revision

    End Function

    ''' <summary>
    ''' Each listed kind gets its own copies of fonts 11 to 14 through SetFontP. After that, files
    ''' from 510 to below 600 move slot 14 from 11. Files below 510 reset slots 11 to 13, then run
    ''' BFONT_UPD over 0 to 14.
    ''' </summary>
    Private Sub FONT_IKOU()
        'フォント書式（化ける）以前
        On Error Resume Next           'ファイルのtxt1,txt2
        Call SetFontP(Txt2, admin.Tcnt(2), "TV")                             'テキスト
        Call SetFontP(Txt3, admin.Tcnt(3), "TO")                             'テキスト
        Call SetFontP(Txt3, admin.Tcnt(3), "TY")                             'テキスト
        Call SetFontP(Txt4, admin.Tcnt(4), "TK")                             'テキスト
        Call SetFontP(Txt5, admin.Tcnt(5), "TP")                             'テキスト
        Call SetFontP(Txt7, admin.Tcnt(7), "CW")                             'テキスト
        Call SetFontP(Txt8, admin.Tcnt(8), "TG")                             'テキスト
        Call SetFontP(Txt8, admin.Tcnt(8), "CT")                             'テキスト
        Call SetFontP(Txt9, admin.Tcnt(9), "TD")                             'テキスト
        Call SetFontP(TxtA, admin.Tcnt(10), "TM")                             'テキスト
        Call SetFontP(TxtA, admin.Tcnt(10), "BT")                             'テキスト

        If Paper.read_Version >= 510 And Paper.read_Version < 600 Then
            '前回を移行
            Call BFONT_MOVE(11, 14)
        Else
            '古いヴァージョン
            If Paper.read_Version < 510 Then

                '古い設定をリセット
                Call BFONT_MOVE(8, 11)
                Call BFONT_MOVE(6, 12)
                Call BFONT_MOVE(6, 13)
                Dim i As Short
                'すべての値を設定
                For i = 0 To 14
                    Call BFONT_UPD(i)
                Next

            End If
        End If            '5.09の前
    End Sub

    ''' <summary>
    ''' Sets admin.Fontx(P2) to SetFp(P2) unless that equals the entry at P1, in which case P2 is
    ''' left as it is. P2 above 20 is ignored.
    ''' </summary>
    Private Sub BFONT_MOVE(ByVal P1 As Short, ByVal P2 As Short)
        '古い設定をリセット
        On Error Resume Next

        If P2 > 20 Then Exit Sub
        Dim Fp As Short
        Fp = SetFp(P2)

        If Fp <> admin.Fontx(P1) Then
            admin.Fontx(P2) = Fp
        Else
        End If
    End Sub


    ''' <summary>
    ''' Gives the texts of one kind their own copies of fonts 11 to 14. Each distinct old index is
    ''' copied once per call to the end of BFont, and every matching text is pointed at the copy.
    ''' For example, with BFcnt 20, "TV" texts on 12, 13 and 12 make entries 21 and 22 and point to
    ''' 21, 22 and 21. BFcnt is updated at the end.
    ''' </summary>
    Public Sub SetFontP(ByRef txt() As txdt, ByRef cnt As Short, ByVal kind As String)
        On Error Resume Next
        Dim i, n, Fpc As Short
        Dim FpCnt As Short = 0
        Dim N_Fp As Short
        Dim FpTBL() As Fpdt
        Dim Idx As Boolean
        Fpc = admin.BFcnt

        For i = 1 To cnt
            If txt(i).Fontp >= 11 And txt(i).Fontp <= 14 And kind = txt(i).kind Then     '2フォント化で追加
                Idx = False
                For n = 1 To FpCnt
                    If FpTBL(n).O_Fp = txt(i).Fontp Then
                        Idx = True : N_Fp = FpTBL(n).N_Fp
                        Exit For
                    End If
                Next
                If Not Idx Then
                    Fpc = Fpc + 1
                    ReDim Preserve BFont(Fpc)
                    BFont(Fpc) = BFont(txt(i).Fontp)
                    N_Fp = Fpc
                    FpCnt = FpCnt + 1
                    ReDim Preserve FpTBL(FpCnt)
                    FpTBL(FpCnt).O_Fp = txt(i).Fontp
                    FpTBL(FpCnt).N_Fp = Fpc
                End If

                txt(i).Fontp = N_Fp

            End If
        Next
        admin.BFcnt = Fpc
        FpTBL = Nothing

    End Sub

    ''' <summary>
    ''' Brings the round number Ft into range for six text kinds, with TO and TY both taken from
    ''' Txt3.
    ''' </summary>
    Private Sub 回戦補正()
        On Error Resume Next

        '呼上回戦移行 
        Call 回戦取得(Txt3, admin.Tcnt(3), "TO")

        Call 回戦取得(Txt3, admin.Tcnt(3), "TY")

        Call 回戦取得(Txt4, admin.Tcnt(4), "TK")

        Call 回戦取得(Txt5, admin.Tcnt(5), "TP")

        Call 回戦取得(Txt7, admin.Tcnt(7), "CW")

        Call 回戦取得(Txt9, admin.Tcnt(9), "TD")

    End Sub

    ''' <summary>
    ''' For records of the given kind with Visible "0" or "1", an Ft of 0 becomes 1, and an Ft above
    ''' its wk's Fight is lowered to Fight. For example, Ft 7 with Fight 5 becomes 5.
    ''' </summary>
    Private Sub 回戦取得(ByRef txt() As txdt, ByRef cnt As Short, ByVal kind As String)
        On Error Resume Next
        Dim i As Integer
        For i = 1 To cnt
            With txt(i)
                If .kind = kind And (.Visible = "0" Or .Visible = "1") Then
                    If .Ft = 0 Then
                        .Ft = 1
                    Else
                        If .Ft > wk(.Wx).Fight Then
                            .Ft = wk(.Wx).Fight
                        End If
                    End If
                End If
            End With
        Next
    End Sub


End Module
