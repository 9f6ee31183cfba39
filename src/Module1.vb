' Holds the program's shared state as module-level fields: startup paths and a drag cursor,
' comma-joined lists of control names, and many arrays of structures describing pages, blocks,
' lines, text boxes, shapes, fonts, entrants, results and printer settings. No procedures live
' here, so other code reads and writes these fields directly, and a change made by one caller is
' seen by every other. Field initializers run once, in source order, before the fields are first
' used, which is why DragIconPath must stay above DragIcon and F1_FILE_Btn above F1_All_Btn. Most
' arrays start unallocated or with one element and must be sized with ReDim before use. Many
' structures carry VBFixedString and VBFixedArray attributes that fix their record layout for
' FileGet/FilePut.
Option Explicit On
Imports System.Runtime.InteropServices
Module Module1
    ''' <summary>
    ''' Built from the folder of the running executable plus the cursor file name. It is a field
    ''' initializer, so it must run before DragIcon's initializer reads it; moving it below DragIcon
    ''' would hand the Cursor constructor an unset path.
    ''' </summary>
    Private DragIconPath As String = (My.Application.Info.DirectoryPath & "\POINT12.cur")
    ''' <summary>
    ''' The cursor is loaded while the module initializes, not when a drag starts. If the .cur file
    ''' cannot be read, the constructor's exception surfaces on the first access to any field of
    ''' this module.
    ''' </summary>
    Public DragIcon As New Cursor(DragIconPath)
    ''' <summary>
    ''' Absolute, hard-coded path. Nothing here checks that the folder or file exists.
    ''' </summary>
    Public INIPath As String = ("C:\torpv\init.ini")
    ''' <summary>
    ''' Holds twelve names in one comma-separated string. Anything that consumes it must split on
    ''' commas, so a name containing a comma would break the list.
    ''' </summary>
    Public F1_FILE_Btn As String = ("開く,リーグ戦,対戦票出力,対戦一覧出力,一括削除,Cmd基本,Cmd罫線,Cmd選手,Cmd結果,CmdOpn,CmdNewPage,CmdPageDelete")
    ''' <summary>
    ''' Extends the twelve names above with seven more, giving nineteen. It reads F1_FILE_Btn during
    ''' initialization, so that field must be declared, and therefore initialized, first.
    ''' </summary>
    Public F1_All_Btn As String = F1_FILE_Btn & ",設定,編集,書式,挿入,表示,CmdUndo,CmdRado"
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds nine strings at indices 0 through 8. tmpCaption
    ''' below has the same size.
    ''' </summary>
    Public TmpUndo(8) As String
    ''' <summary>
    ''' Each dimension is declared with a single slot (index 0), so real sizes must come from ReDim.
    ''' ReDim Preserve can change only the last dimension of a multidimensional array, which applies
    ''' equally to LeftS, GrdTxt, tx, Lx, NowLx, rtx and Pid.
    ''' </summary>
    Public blk(0, 0, 0) As bgdt
    Public wEt(0) As etdt
    ''' <summary>
    ''' An initialized array of four values at indices 0 to 3. Any index outside that range throws
    ''' at run time.
    ''' </summary>
    Public keteisens() As Short = {3, 5, 7, 12}
    ''' <summary>
    ''' Eleven Single slots (0 to 10) each; F8CellWid has the same shape.
    ''' </summary>
    Public F7CellWid(10) As Single
    Public F8CellWid(10) As Single
    ''' <summary>
    ''' Thirteen Short slots (0 to 12); LD below has fifty-one (0 to 50).
    ''' </summary>
    Public JustTbl(12) As Short
    Public LD(50) As Short
    Public LeftS(0, 0, 0, 0) As Single
    Public GrdTxt(0, 0) As gtxtdt
    ''' <summary>
    ''' FromOle reads the integer in BGR order: the low byte is red, the middle byte green, the high
    ''' byte blue. So &amp;HFF8080 gives R=&amp;H80 (128), G=&amp;H80 (128), B=&amp;HFF (255),
    ''' matching the RGB note.
    ''' </summary>
    Public sColor As Color = ColorTranslator.FromOle(&HFF8080)  'VB6.RGB(128, 128, 255)
    ''' <summary>
    ''' All three bytes are &amp;HF8, so the byte order does not matter here and the result is
    ''' RGB(248, 248, 248).
    ''' </summary>
    Public nColor As Color = ColorTranslator.FromOle(&HF8F8F8)  'VB6.RGB(248, 248, 248)
    ''' <summary>
    ''' Both fields start as Nothing and must be assigned before any member is called on them.
    ''' </summary>
    Public pd As System.Drawing.Printing.PrintDocument
    Public gobj As System.Drawing.Graphics
    Public tx(0, 0, 0) As Short
    Public Lx(0, 0, 0, 0) As Integer
    Public NowLx(0, 0, 0) As Integer
    Public rtx(0, 0, 0) As Short
    Public Pid(0, 0, 0) As Short
    ''' <summary>
    ''' Ten Short slots (0 to 9), one more than the nine-slot tmpCaption and TmpUndo.
    ''' </summary>
    Public tmpix(9) As Short
    Public tmpCaption(8) As String
    Public CHECK As String
    Public tmpNo As Short
    Public tmpixc As Short
    Public F7row As Short
    Public F8CALL As Short
    Public F8row As Short
    Public F8col As Short
    Public F4_N_Width As Single
    Public PrinterOK As Boolean
    ''' <summary>
    ''' These dynamic arrays stay Nothing until a ReDim; calling UBound or indexing before that
    ''' throws.
    ''' </summary>
    Public PNo() As String
    Public FFNO() As String
    Public Fkind() As String
    Public TitleN() As String
    Public OneKeisen As Short
    Public AutoKeisen As Short
    Public rPath As String
    Public rLock As String
    Public sPath As String

    '*****************************************************
    '  レジストリーのキー名とバージョン
    '*****************************************************
    Public Resistry_Key As String
    ''' <summary>
    ''' An unassigned Date holds its default, midnight of 1 January of year 1, until set.
    ''' </summary>
    Public Resistry_Date As Date
    Public Resistry_Sec As Short
    Public Resistry_Min As Short
    Public Resistry_Ver As Short
    Public Key_ok As Boolean
    Public RKey As String

    ''' <summary>
    ''' Four edge coordinates of a rectangle held as Singles; Seiretu is the one shared instance
    ''' declared right after.
    ''' </summary>
    <System.Serializable()> Public Structure gpdt
        Dim Left_X As Single
        Dim Right_X As Single
        Dim Top As Single
        Dim Under As Single
    End Structure
    Public Seiretu As gpdt
    Public NowStatus As String
    Public gpcnt As Short
    Public gppair As Short
    ''' <summary>
    ''' grup is a resizable list of dtF records, while ActP and act each hold a single record of the
    ''' same type.
    ''' </summary>
    Public grup() As dtF
    Public ActP As dtF
    Public act As dtF
    ''' <summary>
    ''' Unlike most structures in this module, this one has no Serializable attribute, so it cannot
    ''' go through binary serialization as it stands.
    ''' </summary>
    Public Structure vicdt
        Dim kind As String
        Dim Wx As Short
        Dim Ft As Short
        Dim No As Short
        Dim B_Ft As Short
        Dim B_No As Short
        Dim Text As String  '勝者名
        Dim Lp As Short
    End Structure
    ''' <summary>
    ''' Two arrays of the same record type, kept side by side so one set of vicdt entries can be
    ''' compared with or copied into the other.
    ''' </summary>
    Public OldVic() As vicdt
    Public NewVic() As vicdt

    Public PastLp As Short
    ''' <summary>
    ''' kind and RL are fixed-length strings for record I/O. FilePut writes exactly two and one
    ''' characters respectively, cutting longer values and padding shorter ones with spaces, and
    ''' FileGet returns the padded form.
    ''' </summary>
    <System.Serializable()> Public Structure dtF
        <VBFixedString(2)> Public kind As String    '"LN" 1:0線 2:0勝者番号 3:0敗者番号 '"PC","BF","LS","SP"
        Public Wx As Short       '1:0Wx　pc,spの時所属するブロック
        Public id As Short      '1:0No  pc,spの時所属するBlock内の連番id
        Public x As Single      '"TX":部品左上のx座標 "LN":始点伝標
        Public y As Single      '"TX":部品左上のY座標 "LN":始点伝標
        Public dx As Single     '"LN":終点座標
        Public dy As Single     '   :    "
        Public wid As Single    'エクセル変換線の太さ
        Public Hei As Single    'エクセル変換線の太さ
        Public pg As Short      '1:0 page
        Public LNo As String        '1:0 row
        Public SNo As Short         '必須
        Public Ft As Short          '必須
        Public No As Short      '1:0 col
        <VBFixedString(1)> Public RL As String         '1:0 col
        Public Pc As Short      'pcdtの連番
    End Structure
    Public NowPage As Short
    Public ix As Short
    ''' <summary>
    ''' In VB.NET a variable list that shares one As clause gives every name that type, so tPg and
    ''' tix are both Short; the same holds for Copypg and Copywk below.
    ''' </summary>
    Public tPg, tix As Short
    Public CopyMove As Short
    Public Copypg, Copywk As Short
    Public CopyPage As Short
    Public CopyTx As Short
    Public Copykind As String
    ''' <summary>
    ''' Long is 64-bit here. Without Option Strict, assigning a Single coordinate rounds it to the
    ''' nearest whole number (ties to even), so fractional positions are lost.
    ''' </summary>
    Public CopyX As Long
    Public CopyY As Long
    Public 編集済み As Boolean
    Public F6単位 As String
    Public FB_updt As Boolean
    ''' <summary>
    ''' Holds a paper's display name, size name and size code together with its width and height as
    ''' Singles.
    ''' </summary>
    <System.Serializable()> Public Structure dtp        'プリンター用紙名称収納
        Dim DisplayName As String
        Dim SizeName As String
        Dim Size As String
        Dim Width As Single
        Dim Height As Single  'Short
        Dim Content As String
    End Structure
    '***************************************************************************
    '             プリンター名と大きさを読む
    '***************************************************************************
    Public PSztwip As dtp
    Public SzDef() As dtp
    Public PrtDialog_Cancel As Boolean
    Public FormL_Flg As Boolean
    Public P_knd As String
    Public PrmP As String
    Public Prm5 As String
    Public Fontp As Short
    Public P_idx As Short
    '
    Public keyc As Short
    ''' <summary>
    ''' KeyCol and AddPtn are dynamic arrays with no size until ReDim; keyc is a separate scalar.
    ''' </summary>
    Public KeyCol() As Short
    Public AddPtn() As String
    Public TAISEN As Vsinf
    Public TAISEN2 As Vsinf
    ''' <summary>
    ''' WShape instances holding rectangle geometry and visibility; Unt is a list of them and the
    ''' rest are single instances.
    ''' </summary>
    Public 余白枠 As WShape
    Public 表示枠 As WShape
    Public Unt() As WShape
    Public Grp As WShape
    Public GrpPx As WShape
    ''' <summary>
    ''' Position, size, a visibility flag and a string tag held as plain data with no control behind
    ''' them, so changing these fields moves nothing on screen by itself.
    ''' </summary>
    <System.Serializable()> Public Structure WShape
        Dim LEFT As Single
        Dim Top As Single
        Dim Height As Single
        Dim Width As Single
        Dim Visible As Boolean
        Dim Tag As String
    End Structure
    ''' <summary>
    ''' Record for a shape placed on a page. The fixed-length kind and Visible fields keep each
    ''' record the same width when written with FilePut.
    ''' </summary>
    <System.Serializable()> Public Structure pcdt       'ページ内 図形
        '                            Picturebox,図形,バーコード,線
        '      ===　セーブ対象　===
        Dim id As Short         'セーブされる　グループIdのテーブル要素
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)>
        <VBFixedString(2)> Public kind As String    '"PC","BF","LS","SP"
        Dim Page As Short       '所属ページ
        Dim Wx As Short         '所属ブロック
        ''' <summary>
        ''' One character is kept for visibility, so any longer text is cut when the record is
        ''' written.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> <VBFixedString(1)> Public Visible As String
        Dim Left_X As Single    '部品左上のx座標
        Dim Top As Single       '部品左上のY座標
        Dim Width As Single     '幅
        Dim Height As Single    '高さ
        Dim FName As String     '図形　Fn
        Dim PX As Short         '詳細は　Thumcnt
    End Structure
    Public picdt() As pcdt
    Public BFont() As bsdt
    ''' <summary>
    ''' Font settings plus measured sizes (hh, ww, Δww). BFont is the live list of these.
    ''' </summary>
    <System.Serializable()> Public Structure bsdt
        Dim ForeColor As Integer
        Dim FontName As String
        Dim FontSize As Single
        Dim FontUnderline As Boolean
        Dim FontBold As Boolean
        Dim FontItalic As Boolean
        Dim FontStrikeThru As Boolean
        Dim hh As Single
        Dim ww As Single
        Dim Δww As Single
        Dim yb0 As Short
    End Structure
    ''' <summary>
    ''' The same fields as bsdt except FontName, which is an Object. A list of this type is kept in
    ''' BFont_old, separate from BFont.
    ''' </summary>
    Public Structure bsdt_o
        Dim ForeColor As Integer
        Dim FontName As Object
        Dim FontSize As Single
        Dim FontUnderline As Boolean
        Dim FontBold As Boolean
        Dim FontItalic As Boolean
        Dim FontStrikeThru As Boolean
        Dim hh As Single
        Dim ww As Single
        Dim Δww As Single
        Dim yb0 As Short
    End Structure
    ''' <summary>
    ''' A row, column, name and id grouped as one cell reference.
    ''' </summary>
    <System.Serializable()> Public Structure cdt
        Dim row As Short
        Dim col As Short
        Dim Name As String
        Dim id As Short
    End Structure
    ''' <summary>
    ''' Declared to hold bsdt_o records, so it cannot be assigned directly to or from BFont without
    ''' converting each element.
    ''' </summary>
    Public BFont_old() As bsdt_o
    Public NormalLine As lsdt
    Public VicterLine As lsdt
    Public JikesiLine As lsdt
    Public AddLine As lsdt
    ''' <summary>
    ''' BLine and Bshape are dynamic lists, while the named lines above and boxes below are single
    ''' shared instances of the same types.
    ''' </summary>
    Public BLine() As lsdt
    ''' <summary>
    ''' All three names take spdt from the one As clause.
    ''' </summary>
    Public NameBox, VicterBox, BestBox As spdt
    Public Bshape() As spdt
    Public Final As fndt
    Public Sinko() As skdt
    Public Hosoku As hodt
    ''' <summary>
    ''' The VBFixedArray bounds are inclusive: yb1 has nineteen Shorts (0 to 18) and yb2 twenty-one
    ''' strings (0 to 20). Declaring a hodt does not allocate them, so they need a ReDim before use
    ''' or before FilePut.
    ''' </summary>
    <System.Serializable()> Public Structure hodt
        Dim kyouyu As Boolean
        Dim yb0 As Short
        <VBFixedArray(18)> Dim yb1() As Short
        <VBFixedArray(20)> Dim yb2() As String
    End Structure
    ''' <summary>
    ''' Schedule-related strings and counts held as one record; Sinko is a list of them.
    ''' </summary>
    <System.Serializable()> Public Structure skdt
        Dim Siaiymd As String
        Dim SiaiF1 As Short
        Dim SiaiF2 As Short
        Dim SiaiStart As String
        Dim SiaiEnd As String
        Dim SiaiInterval As Short
        Dim SiaiTime As String
        Dim SiaiPlace As String
        Dim SiaiFuka As String
        Dim SiaiPCnt As Short
        Dim FirstLine As Short
        Dim SiaiKind As Short '
        Dim view1 As Short
        Dim view2 As Short
        Dim view3 As Short
        Dim view4 As Short
        ''' <summary>
        ''' VBFixedArray(0) means exactly one element at index 0, and like the other fixed arrays it
        ''' is not allocated by declaring the structure.
        ''' </summary>
        <VBFixedArray(0)> Public yb() As Short
    End Structure
    ''' <summary>
    ''' Links a block (Wx), fight (Ft) and number (No) to the win and score strings; rt is the list
    ''' of these.
    ''' </summary>
    <System.Serializable()> Public Structure rtdt
        Dim Wx As Short
        Dim Ft As Short
        Dim No As Short
        Dim 勝 As String
        Dim 得点 As String
        Dim PNo As Short
    End Structure
    Public MaxFight As Short
    ''' <summary>
    ''' Per-block settings record whose single-character fields are fixed length, so writing it with
    ''' FilePut produces records of constant width.
    ''' </summary>
    <System.Serializable()> Public Structure wkdt
        Dim Wx As Short  '
        Dim Page As Short
        <VBFixedString(1)> Public Visible As String
        <VBFixedString(1)> Public Tnmtype As String
        Dim Left_X As Single
        Dim Top As Single
        Dim Width As Single
        Dim Height As Single
        Dim SNo As Short    'ブロックNo
        Dim cnt As Short        'ブロック内　要素数
        Dim Fight As Short
        Dim MaxFt As Short
        Dim lcnt As Short
        Dim Just As Short
        Dim ZNO As Short
        Dim Sheed As Short
        Dim Pairsp As Single
        Dim Centery As Single
        Dim Blockcnt As Short
        Dim Paircnt As Short
        Dim gmdive As Short
        Dim gmaddptn As Short
        <VBFixedString(1)> Public kinto As String
        Dim kekka As Short
        Dim kiken As Boolean
        Dim jikesi As Boolean
        Dim gmFlg As Boolean
        Dim BackColor As Integer
        Dim XNoPrv As Boolean
        Dim CommentPrv As Boolean
        Dim TangoPrv As Boolean
        Dim KMoj As String
        <VBFixedString(1)> Public MojVH As String
        <VBFixedString(3)> Public yb1 As String
        ''' <summary>
        ''' Eleven Singles (0 to 10) once allocated; declaring the structure alone leaves the array
        ''' Nothing.
        ''' </summary>
        <VBFixedArray(10)> Dim yb() As Single
        <VBFixedString(1)> Public NameBoxPrv As String
        <VBFixedString(1)> Public VicBoxPrv As String
        <VBFixedString(1)> Public BestBoxPrv As String
        Dim best As Short
        Dim VLineP As Short
        Dim NLineP As Short

        Dim NShapeP As Short
        Dim VShapeP As Short
        Dim BShapeP As Short
        '切り捨て
        Dim ΔTango As Single
        Dim ΔShiai As Single
        Dim ΔTokuten As Single
        Dim ΔName As Single
        <VBFixedString(1)> Public center As String
        <VBFixedString(1)> Public No_haiti As String

        Dim kind As Short
        Dim SyozokuKakko As Short
        Dim AllPg As Short
        Dim SyosaiKati As Short
        Dim ΔSyozoku As Single
        Dim SiaiYotei As Boolean
        <VBFixedString(1)> Public Important As String
        '
        <VBFixedString(1)> Public Sinki As String
        '2003/01
        <VBFixedString(1)> Public SyozokuVis As String
        '96/07/08 VによるH or V
        <VBFixedString(1)> Public VLR As String
    End Structure
    ''' <summary>
    ''' All three names are wkdt because they share one As clause. Structures copy by value, so
    ''' assigning one to another duplicates the fields, though array fields still point at the same
    ''' array.
    ''' </summary>
    Public Allwk, tmpwk, wtmp As wkdt
    ''' <summary>
    ''' Line record shared by the six Lin arrays below; kind, Visible, VicterL and RL are
    ''' fixed-length for record I/O.
    ''' </summary>
    <System.Serializable()> Public Structure lndt
        Dim id As Integer   'No
        '線と勝者(敗者)への移動線
        'Pl:線    VW:勝者 VL:敗者 
        <VBFixedString(2)> Public kind As String
        Dim Page As Short
        Dim Wx As Short
        <VBFixedString(1)> Public Visible As String
        Dim Ft As Short
        Dim SFt As Short
        Dim No As Short
        Dim Left_X As Single    '部品左上のx座標
        Dim Top As Single       '部品左上のY座標
        Dim Width As Single     '幅
        Dim Height As Single    '高さ
        Dim LineP As Short
        Dim LNo As String         '線の場所の記名 任意(用途も)
        Dim PNo As Short            '作成オーダー №
        Dim VNo As Short            '置き換え時の№
        <VBFixedString(1)> Public VicterL As String    '
        <VBFixedString(1)> Public RL As String    '
        Dim Pc As Short
        Dim SNo As Short
        Dim LNoP As Short   '表示位置　vLnoP 値(0:左paging 1:上 2:Right 3:V_Top 4:下 5:V_Top)
        Dim LNoS As Short   '0に統一後、選手名とシード表交換　vLnoS 値
        Dim LNoL As Short   '表示位置centerの時用
        <VBFixedArray(0)> Public yb As Short
    End Structure
    ''' <summary>
    ''' Six separate arrays of the same line record; each must be sized on its own, and resizing one
    ''' does not affect the others.
    ''' </summary>
    Public Lin1() As lndt
    Public Lin2() As lndt
    Public Lin3() As lndt
    Public Lin4() As lndt
    Public Lin5() As lndt
    Public Lin6() As lndt
    Public ActL As lndt
    ''' <summary>
    ''' Line style data. yb is three Shorts (0 to 2) once allocated.
    ''' </summary>
    <System.Serializable()> Public Structure lsdt
        Dim p As Short
        Dim LineKind As Short
        Dim ForeColor As Integer
        Dim BorderWidth As Short
        <VBFixedArray(2)> Public yb() As Short
    End Structure
    ''' <summary>
    ''' Box style with border and fill values; yb2 has two Shorts (0 to 1) once allocated.
    ''' </summary>
    <System.Serializable()> Public Structure spdt
        Dim p As Short
        Dim BoxType As Short     '1:BF   2:LS
        <VBFixedString(1)> Public yb1 As String   '1:BF   2:LS
        Dim BorderColor As Integer
        Dim BorderWidth As Short
        Dim FillStyle As Short
        Dim FillColor As Integer
        Dim LineKind As Short
        <VBFixedArray(1)> Public yb2() As Short
    End Structure
    ''' <summary>
    ''' Same field order as addt except that the three count arrays have eleven slots (0 to 10)
    ''' instead of twenty-one. Version sits where addt has Version_old, and a single Short yb sits
    ''' where addt has KTView.
    ''' </summary>
    <System.Serializable()> Public Structure addt_o
        '
        Dim Version As Short
        Dim SRate As Short
        Dim wkcnt As Short
        Dim ecnt As Short
        Dim rcnt As Short
        <VBFixedArray(10)> Dim Tcnt() As Short
        <VBFixedArray(10)> Dim lcnt() As Short
        <VBFixedArray(10)> Dim Fontx() As Short
        Dim Pdcnt As Short    'ページモード　色数
        Dim Pccnt As Short    'ページ内　PC数注意値は＋１
        Dim BFcnt As Short
        Dim BLcnt As Short
        Dim BScnt As Short
        Dim Allpage As Short
        Dim PagePrv As Boolean
        Dim YohakuPrv As Boolean
        Dim Finalcnt As Short
        Dim SZcnt As Short
        Dim LNocnt As Short
        Dim regcnt As Short
        Dim yb As Short
        Dim txtwcnt As Short
    End Structure
    Public admin_old As addt_o
    ''' <summary>
    ''' The shared admin record. Its array fields must be allocated before use.
    ''' </summary>
    <System.Serializable()> Public Structure addt
        Dim Version_old As Short
        Dim SRate As Short
        Dim wkcnt As Short
        Dim ecnt As Short
        Dim rcnt As Short
        ''' <summary>
        ''' Each of Tcnt, lcnt and Fontx holds twenty-one Shorts (0 to 20), against eleven in
        ''' addt_o, so reading one layout with the other shifts every later field.
        ''' </summary>
        <VBFixedArray(20)> Dim Tcnt() As Short
        <VBFixedArray(20)> Dim lcnt() As Short
        <VBFixedArray(20)> Dim Fontx() As Short
        Dim Pdcnt As Short    'ページモード　色数
        Dim Pccnt As Short    'ページ内　PC数注意値は＋１
        Dim BFcnt As Short
        Dim BLcnt As Short
        Dim BScnt As Short
        Dim Allpage As Short
        Dim PagePrv As Boolean
        Dim YohakuPrv As Boolean
        Dim Finalcnt As Short
        Dim SZcnt As Short
        Dim LNocnt As Short
        Dim regcnt As Short
        Dim KTView As Short
        Dim txtwcnt As Short
        Dim KTKakko As Boolean
        Dim KTSheed As Boolean
        Dim Gyokan As Single

        ''' <summary>
        ''' Seven Shorts (0 to 6) once allocated.
        ''' </summary>
        <VBFixedArray(6)> Dim yb() As Short
    End Structure

    Public admin As addt

    ''' <summary>
    ''' A small record of three Shorts plus an eleven-slot yb array; txtw holds a list of them.
    ''' </summary>
    <System.Serializable()> Public Structure tpdt
        Dim t As Short
        Dim p As Short
        Dim Tcnt As Short
        <VBFixedArray(10)> Dim yb() As Short
    End Structure

    Public txtw() As tpdt

    ''' <summary>
    ''' Only a name string; reg is the list of these.
    ''' </summary>
    <System.Serializable()> Public Structure regdt
        '   frmNewに書き込む。
        Dim Name As String
    End Structure
    Public reg() As regdt

    ''' <summary>
    ''' Pairs a column number with its text; wd is the list.
    ''' </summary>
    <System.Serializable()> Public Structure wddt
        Dim col As Short
        Dim txt As String
    End Structure
    Public wd() As wddt
    ''' <summary>
    ''' Widths, a height and a row count grouped per id; yb has three Shorts (0 to 2) once
    ''' allocated.
    ''' </summary>
    <System.Serializable()> Public Structure szdt
        '社内帳票からコピー時に使う。
        'SZperをexcelでのセル数にする。
        Dim id As Short
        Dim ww1 As Single
        Dim ww2 As Single
        Dim ww3 As Single
        Dim hh As Single
        Dim row As Short
        <VBFixedArray(2)> Dim yb() As Short
    End Structure
    Public SZptn() As szdt

    ''' <summary>
    ''' Text-box record shared by Txt1 through TxtA. kind, Visible, RL, VH, kinto, pos and hand are
    ''' fixed-length, so values longer than their declared width are cut when written with FilePut.
    ''' </summary>
    <System.Serializable()> Public Structure txdt
        ' Textbox オブジェクト総数 Txtcnt
        '「8×行」を通常Block数と考える。
        'テキストボックスの総数を決定する

        '
        '  各文字列の説明
        '   通常テキスト　　　Wx=i Ft=j No=k Page=p
        '        1:0page 2:0wx 3:0Ft 5:0No ごとに+1
        '   勝者、敗者用　　　Wx=i Ft=j No=k Page=p   Text="1st"  or  "2nd"
        '       3:0wx        5:0No
        '   得点、備考用      Wx=i Ft=j No=k Page=p
        '   年月               Wx=i Ft=1 No=1 Page=p   Text="1999年12月事業報告"
        '   挨拶               Wx=i Ft=2 No=1 Page=p   Text="謹啓"
        '   ｵｰﾅｰ1              Wx=i Ft=3 No=1 Page=p
        '   ｵｰﾅｰ2              Wx=i Ft=4 No=1 Page=p
        '   旧ｵｰﾅｰ             Wx=i Ft=5 No=1 Page=p   Text="前社長"
        '   日付               Wx=i Ft=6 No=1 Page=p   Text="1999年12月31日"
        '   左下               Wx=i Ft=7 No=1 Page=p   Text="1999年12月31日"

        Public id As Short

        '"TX"
        <VBFixedString(2)> Public kind As String    '1:0"TX","LN","BC","PC"
        Public Page As Short        '1:0page
        'テキストを行列番号で表す
        Public Wx As Short           '1:0Wx ;最大8??
        <VBFixedString(1)> Public Visible As String        'Visible "V" /"H"
        <VBFixedString(1)> Public RL As String        'Visible "V" /"H"
        Public Pc As Short         '
        Public No As Short          '1:最大・最小No
        Public Left_X As Single    '部品左上のx座標
        Public Top As Single       '部品左上のY座標
        Public Width As Single     '幅
        Public Height As Single    '高さ
        Public Text As String      'Textプロパティ
        <VBFixedString(1)> Public VH As String        '"V"
        <VBFixedString(1)> Public kinto As String        '"V"
        Public Fontp As Short
        Public Ft As Short
        Public SNo As Short
        Public regp As Short    'Regdtのカレントポインタ・ドラッグ時の保存先行先
        <VBFixedString(1)> Public pos As String    'a.
        <VBFixedString(1)> Public hand As String    'a.
        Public txtwp As Short    'tpdtのカレントポインタ・ドラッグ時の保存先行先
        Public yb As Short    'tpdtのカレントポインタ・ドラッグ時の保存先行先
    End Structure
    ''' <summary>
    ''' ActT is a single working copy. Because txdt is a structure, editing ActT does not change the
    ''' array element it was copied from until it is written back.
    ''' </summary>
    Public ActT As txdt
    ''' <summary>
    ''' Ten arrays of the same record type (Txt1 to Txt9 and TxtA), each sized separately.
    ''' </summary>
    Public Txt1() As txdt
    Public Txt2() As txdt
    Public Txt3() As txdt
    Public Txt4() As txdt
    Public Txt5() As txdt
    Public Txt6() As txdt
    Public Txt7() As txdt
    Public Txt8() As txdt
    Public Txt9() As txdt
    Public TxtA() As txdt

    Public PaperCopies As Short  '基本印刷メニュー部の部数
    Public PaperPrintPg As Short  '基本印刷メニュー部のページ数
    Public PaperOutPage As String '基本印刷メニュー部の印刷指定
    Public PaperColorMode As Short  'Cmdページモードの色指定

    ''' <summary>
    ''' Holds a folder and a file name as two plain strings; TAISEN and TAISEN2 are the two
    ''' instances.
    ''' </summary>
    Public Structure Vsinf
        Dim dir_Renamed As String
        Dim FILE As String
    End Structure

    ''' <summary>
    ''' Many single-character flags carry both MarshalAs and VBFixedString, so they keep one
    ''' character whether the structure is marshalled or written with FilePut.
    ''' </summary>
    <System.Serializable()> Public Structure svdt   'seigyo.dat
        Dim markcnt As Short
        Dim kmkcnt As Short
        Dim BFcnt As Short
        Dim Fmcnt As Short
        ''' <summary>
        ''' Fdir and Siaijyun are declared as arrays but carry no VBFixedArray size, so each must be
        ''' sized before use.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> Public Fdir() As String
        Dim Nogyo As String
        Dim NextFlg As Short
        Dim ImpYes As Short
        Dim wdcnt As Short
        Dim ΔTango As Single
        Dim ΔShiai As Single
        Dim ΔTokuten As Single
        Dim ΔName1 As Single
        Dim ΔName3 As Single
        Dim ΔSyozoku As Single
        Dim kinto As Short
        Dim kiken As Short
        Dim jikesi As Short
        Dim XNoPrv As Short
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> Public VicBoxPrv As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> Public NameBoxPrv As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> Public BestBoxPrv As String
        Dim best As Short
        Dim Tnmtype As String
        Dim Navi As Short
        Dim center As Short
        Dim No_haiti As Short
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> Public Auto_draw As String
        Dim SyozokuKakko As Short
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> Public SyosaiKati As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> Public KekkaAutoUpd As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> Public SyosaiName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> Public NoLf As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> Public Exclusive As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> Public dantai As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=2), VBFixedString(2)> Public Siaijyun() As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> Public Important As String
        Dim Sinki As Short
        Dim Range As String
        Dim Range2 As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> Public VLR As String
        '96/07/08 VによるH or V
        Dim CmbNo() As String
        Dim OptAll As Short
        Dim OptAll2 As Short
        Dim ChkSort As Short
        Dim kekka As Short
    End Structure
    ''' <summary>
    ''' Constant of 40, the same value as kmkstrL and markL below.
    ''' </summary>
    Public Const NGyoL As Short = 40
    Public Sv As svdt
    Public MaxFt As Short
    Public MaxNo As Short
    ''' <summary>
    ''' Each VBFixedArray(5) array holds six elements (0 to 5) once allocated; MSz is the list and
    ''' tmpMSz a single working copy.
    ''' </summary>
    <System.Serializable()> Public Structure mjdt
        <VBFixedArray(5)> Dim Mmoj() As String
        <VBFixedArray(5)> Dim Mwid() As Single
        <VBFixedArray(5)> Dim Mhei() As Single
        <VBFixedArray(5)> Dim MLen() As Short
        Dim Allwid As Single
        Dim Allhei As Single
        Dim h As Single
        Dim w As Single
        Dim Δw As Single
        Dim Δh As Single
        Dim Vwid As Single '0復活戦の時先人断 28
        Dim VHei As Single
        Dim yagura As Short
        Dim Nhei As Single
    End Structure
    Public MSz() As mjdt
    Public tmpMSz As mjdt
    ''' <summary>
    ''' Each array holds three Singles (0 to 2) once allocated.
    ''' </summary>
    <System.Serializable()> Public Structure nmdt
        <VBFixedArray(2)> Dim NoMaxL() As Single
        <VBFixedArray(2)> Dim NameMaxL() As Single
        <VBFixedArray(2)> Dim SyozokuMaxL() As Single
        <VBFixedArray(2)> Dim OtherMaxL() As Single
    End Structure
    Public NMI() As nmdt
    ''' <summary>
    ''' Two Shorts grouped under the names LD7 and LD8.
    ''' </summary>
    <System.Serializable()> Public Structure odt
        Dim LD7 As Short
        Dim LD8 As Short
    End Structure

    ''' <summary>
    ''' Holds the same id, Wx, No, Other and seed fields as etdt but without Name and syozoku; oEt
    ''' is its list.
    ''' </summary>
    <System.Serializable()> Public Structure otdt
        Dim id As Short
        Dim Wx As Short '
        Dim No As Short
        Dim Other As String
        Dim シード As String
        Dim Sheed As Short
    End Structure
    Public oEt() As otdt
    ''' <summary>
    ''' Entrant record. Sheed is 0 for a non-seeded entry, as its comment states, while シード keeps a
    ''' separate string form.
    ''' </summary>
    <System.Serializable()> Public Structure etdt
        'id =0:氏名  1:所属　　それ以外 Wx*10+idは+2-1以降 col row
        'Colは必要な時に決まる。表示上είcolは固定
        'Rowは存在する時決まる
        Dim id As Short
        Dim Wx As Short     '所属プロック　番号
        Dim No As Short     '№
        Dim Name As String  '氏名横書用
        Dim syozoku As String
        Dim Other As String
        Dim シード As String
        Dim Sheed As Short  '0:シードでない
    End Structure

    ''' <summary>
    ''' NowEt, et and rt are independent dynamic lists; copying one array variable to another shares
    ''' the same array rather than duplicating it.
    ''' </summary>
    Public NowEt() As etdt
    Public et() As etdt
    Public rt() As rtdt

    ''' <summary>
    ''' A single-string cell holder used by the two-dimensional GrdTxt declared near the top.
    ''' </summary>
    <System.Serializable()> Public Structure gtxtdt
        Dim Txt As String
    End Structure
    ''' <summary>
    ''' Row and column counts for Grid.
    ''' </summary>
    <System.Serializable()> Public Structure gdt
        Dim rows As Short
        Dim cols As Short
    End Structure
    Public Grid As gdt
    Public PrintDocument1OK As Boolean
    ''' <summary>
    ''' Two strings with no Serializable attribute, unlike the records around it.
    ''' </summary>
    Public Structure sdt
        Dim LNo As String    '
        Dim VNo As String   '
    End Structure
    ''' <summary>
    ''' ketteiType is fixed at twenty characters, so a longer value is cut when written with
    ''' FilePut.
    ''' </summary>
    <System.Serializable()> Public Structure fndt
        Dim FinalType As Short   '1:1-2Final 2:3rd,Final
        <VBFixedString(1)> Public FinalPg As String
        <VBFixedString(1)> Public FinalPos As String
        <VBFixedString(1)> Public FinalSZ As String    '1:小 2:中   3:大
        Dim ZNO As Short        '決勝のBlock位置
        <VBFixedString(1)> Public yb2 As String    '2:下方ヘッダー1:座席表に見せる
        <VBFixedString(1)> Public yb3 As String    '2:下方ヘッダー1:座席表に見せる
        <VBFixedString(1)> Public ketteiSZ As String   '1:小 2:中   3:大
        <VBFixedString(20)> Public ketteiType As String
        <VBFixedArray(0)> Public yb() As Short
    End Structure

    '***************************************************************************
    '　　改良版　プリンター設定構造体
    '***************************************************************************
    <System.Serializable()> Public Structure prtdt
        ''' <summary>
        ''' Printer record: name, paper size, orientation, bin, quality and four margins (yohaku 0
        ''' to 3) once allocated.
        ''' </summary>
        Dim PrinterName As String
        Dim SizeName As String
        Dim Width As Single
        Dim Height As Single
        Dim Size As Short
        Dim Landscape As Boolean
        Dim PaperBin As Short
        Dim read_Version As Short '読む時だけの仮
        Dim Version As Short
        Dim quality As Short
        <VBFixedArray(3)> Dim yohaku() As Single
    End Structure

    ''' <summary>
    ''' Same role as prtdt but with an Orient Short in place of SizeName and Landscape, so the two
    ''' layouts are not interchangeable on disk.
    ''' </summary>
    <System.Serializable()> Public Structure prtdt1
        Dim PrinterName As String
        Dim Width As Single
        Dim Height As Single
        Dim Size As Short
        Dim Orient As Short
        Dim PaperBin As Short
        Dim Version As Short
        Dim quality As Short
        <VBFixedArray(3)> Dim yohaku() As Single
    End Structure

    ''' <summary>
    ''' Two separate copies of the printer record; assigning one to the other copies fields, though
    ''' yohaku still points at the same array.
    ''' </summary>
    Public UsualPrt As prtdt
    Public Paper As prtdt

    ''' <summary>
    ''' The type is inferred as Integer from the literal.
    ''' </summary>
    Public Const 灰色 = 14737632   '0xe0e0e0
    Public Const 白色 = &HFFFFFF
    Public Const 黒色 As Short = 0
    ''' <summary>
    ''' Read as an OLE color (BGR), &amp;HFF0000 puts 255 in the blue byte and 0 in red and green.
    ''' </summary>
    Public Const 青色 = &HFF0000
    '///***  3.1415927f  ***///
    Public Const π = 3.1415927F
    Public Const m_kiken = "ｷ"
    ''' <summary>
    ''' All mm constants are multiples of mm1 (56.7): 0.1 × 56.7 = 5.67, 0.5 × 56.7 = 28.35, 0.6 ×
    ''' 56.7 = 34.02 and 0.7 × 56.7 = 39.69.
    ''' </summary>
    Public Const mm01 As Single = 5.67 '0.1            * 2835mm/5000
    ''' <summary>
    ''' 17.01 equals 0.3 × 56.7.
    ''' </summary>
    Public Const mm03 As Single = 17.01 '0.1           * 2835mm/5000
    Public Const mm05 As Single = 28.35 '0.5 =283.5mm/10000
    Public Const mm06 As Single = 34.02 '0.6 =283.5mm/10000
    Public Const mm07 As Single = 39.69 '0.7 =283.5mm/10000
    ''' <summary>
    ''' 1440 twips per inch ÷ 25.4 mm per inch ≈ 56.69, rounded here to 56.7 twips per millimetre;
    ''' mm3 and mm5 are 3 × and 5 × this value.
    ''' </summary>
    Public Const mm1 As Single = 56.7  '(1PT)
    Public Const mm3 As Single = 170.1 '3mm
    Public Const mm5 As Single = 283.5 '5mm
    ''' <summary>
    ''' With C_mmPerInch, 1440 ÷ 25.4 gives the per-mm figure that mm1 rounds.
    ''' </summary>
    Public Const C_TwipPerInch As Single = 1440
    Public Const C_TwipPerMm As Single = mm1
    ''' <summary>
    ''' 10 × 56.7 = 567 twips per centimetre.
    ''' </summary>
    Public Const C_TwipPerCm As Single = (mm1 * 10)
    Public Const C_mmPerInch As Single = 25.4   'mm PER INCHES
    ''' <summary>
    ''' Both stay 0 until assigned elsewhere; dividing a Single by them before that yields infinity
    ''' rather than an error.
    ''' </summary>
    Public TwipsPerPixelX As Single
    Public TwipsPerPixelY As Single

    '********************************************************
    '  基準文字間隔ファクター　INIから読む
    '********************************************************
    Public Rates() As Short
    '******************************************************************
    '   byte数の上限
    '******************************************************************
    Public Const justMax As Short = 2048
    ''' <summary>
    ''' Equals Short.MaxValue, the largest value a Short can hold.
    ''' </summary>
    Public Const BinMax As Short = 32767
    ''' <summary>
    ''' Six full-width (ideographic) spaces, not an empty string.
    ''' </summary>
    Public Const VicSp As String = "　　　　　　"

    '***************************************************************************
    '          ***  社内用定数　***
    '***************************************************************************
    '   左右との余白        15mm
    '   Scaleが1/100inchのとき無名茶塊
    Public S1, S2, S3, S4, S5 As Single
    '***************************************************************************
    '          ***  F7ｳｨﾝﾄﾞｫ用定数***
    '***************************************************************************
    Public F7_LEFT, F7_TOP As Single
    ''' <summary>
    ''' Despite the header, these four are ordinary Single fields, not constants, and start at 0
    ''' until assigned.
    ''' </summary>
    Public F7_WIDTH, F7_HEIGHT As Single
    ''' <summary>
    ''' A single row count per element of the three-dimensional blk array.
    ''' </summary>
    <System.Serializable()> Public Structure bgdt
        Dim gyo As Short
    End Structure

    ''' <summary>
    ''' One string per record.
    ''' </summary>
    <System.Serializable()> Public Structure lidt
        Dim LNo As String
    End Structure

    ''' <summary>
    ''' gyosu and maxgyo are unallocated until ReDim, while gyosumax is a plain Short.
    ''' </summary>
    Public gyosu() As Short
    Public gyosumax As Short
    Public maxgyo() As Short
    ''' <summary>
    ''' One string per record; Ip holds the list of them.
    ''' </summary>
    <System.Serializable()> Public Structure imdt
        Dim kmkstr As String
    End Structure
    ''' <summary>
    ''' Constant of 40, referenced by the comment on Ip.
    ''' </summary>
    Public Const kmkstrL As Short = 40
    Public Ip() As imdt 'ip(kmkstrL)
    Public wk() As wkdt

    ''' <summary>
    ''' Constant of 40, referenced by the comment on Rst.
    ''' </summary>
    Public Const markL As Short = 40
    Public Rst() As rsdt    'rs(markL)
    ''' <summary>
    ''' One mark string per record, held in Rst.
    ''' </summary>
    <System.Serializable()> Public Structure rsdt
        Dim mark As String
    End Structure
End Module
