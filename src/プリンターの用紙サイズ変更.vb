' Changes the size and margins of a form already registered on the printer chosen in
' pd.PrinterSettings. GetForm is called twice: first with no buffer to learn the byte count, then
' to fill a buffer. The FORM_INFO_1 at the start of that buffer gets a new name pointer and sizes
' from the prtdt, is copied back, and is passed to SetForm. A name for which GetForm reports no
' size is left untouched.
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices

Module プリンターの用紙サイズ変更
    Public Const STANDARD_RIGHTS_REQUIRED As Integer = &HF0000
    Public Const PRINTER_ACCESS_ADMINISTER As Long = &H4
    Public Const PRINTER_ACCESS_USE As Long = &H8
    ''' <summary>
    ''' Equals STANDARD_RIGHTS_REQUIRED Or PRINTER_ACCESS_ADMINISTER Or PRINTER_ACCESS_USE:
    ''' &amp;HF0000 Or &amp;H4 Or &amp;H8 = &amp;HF000C.
    ''' </summary>
    Public Const PRINTER_ALL_ACCESS As Long = &HF000C
    Public Const CCHDEVICENAME As Integer = 32
    Public Const CCHFORMNAME As Integer = 32
    Public Const FORM_USER As Long = &H0
    Public Const ERROR_SUCCESS As Long = 0&
    Public Const ERROR_INVALID_FORM_NAME As Long = 1902&
    Public Const DM_PAPERSIZE As Long = &H2&
    Public Structure RECTL
        Dim left As Integer
        Dim top As Integer
        Dim right As Integer
        Dim bottom As Integer
    End Structure
    Public Structure SIZEL
        Dim cx As Integer
        Dim cy As Integer
    End Structure
    ''' <summary>
    ''' Len of this structure is 4+4+8+16 = 32 bytes, which is what MoveMemory copies in each
    ''' direction.
    ''' </summary>
    Public Structure FORM_INFO_1
        Dim Flags As Integer
        Dim pName As Integer
        Dim Size As SIZEL
        Dim ImageableArea As RECTL
    End Structure
    Public Structure PRINTER_DEFAULTS
        Dim pDatatype As Integer
        Dim pDevMode As Integer
        Dim DesiredAccess As Integer
    End Structure

    <DllImport("winspool.drv", EntryPoint:="ClosePrinter", SetLastError:=True)>
    Private Function ClosePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function

    Declare Auto Function OpenPrinter Lib "winspool.drv" Alias "OpenPrinterA" _
    (<MarshalAs(UnmanagedType.LPStr)> ByVal pPrinterName As String, ByRef phPrinter As Integer,
    ByRef pDefault As PRINTER_DEFAULTS) As Integer

    Declare Auto Function GetForm Lib "winspool.drv" Alias "GetFormA" (ByVal hPrinter As System.IntPtr,
<MarshalAs(UnmanagedType.LPStr)> ByVal pFormName As String, ByVal Level As Integer, ByRef pForm As Byte, ByVal cbBuf As Integer, ByRef pcbNeeded As Integer) As Integer

    ''' <summary>
    ''' These two overloads differ only in direction, so the same buffer can be read into fi and
    ''' written back from it.
    ''' </summary>
    Declare Sub MoveMemory Lib "kernel32.dll" Alias "RtlMoveMemory" _
    (ByRef Destination As FORM_INFO_1, ByRef Source As Byte,
    ByVal Length As Integer)
    Declare Sub MoveMemory Lib "kernel32.dll" Alias "RtlMoveMemory" _
    (ByRef Destination As Byte, ByRef Source As FORM_INFO_1,
    ByVal Length As Integer)


    Declare Function SetForm Lib "winspool.drv" Alias "SetFormA" _
    (ByVal hPrinter As System.IntPtr, ByVal pFormName As String,
    ByVal Level As Integer, ByRef pForm As Byte) As Integer

    Declare Function AddForm Lib "winspool.drv" Alias "AddFormA" _
    (ByVal hPrinter As System.IntPtr, ByVal Level As Integer,
    ByRef pForm As Byte) As Boolean


    Sub PaperSizeUpdate(ByVal pdf As prtdt)
        'pdf: 用紙名(自由に決めて良い),幅,高さを設定。それ以外は常に固定
        Dim prd As PRINTER_DEFAULTS
        Dim fi As FORM_INFO_1
        Dim lret As Integer
        Dim hPrinter As IntPtr
        Dim Buf() As Byte
        Dim sizeNum As Integer, bufMax As Integer, PrintBufLen As Integer
        Dim hPrinterMemory, PrintBufPtr, CopyLen As IntPtr
        On Error Resume Next
        '変更したプリンターのプリンター名を取得
        Dim NAME = pd.PrinterSettings.PrinterName
        '取得したプリンター名を使用し、プリンターのオープン
        '戻り値(hPrinter)は次の操作のために使用できます
        prd.DesiredAccess = PRINTER_ALL_ACCESS
        ' A zero return means no handle was opened, so the sub leaves before the cleanup at
        ' NextStep.
        If OpenPrinter(NAME, hPrinter, prd) = 0 Then
            Exit Sub
        End If

        Dim pText As String = pdf.SizeName '新しく追加したい用紙名を指定
        hPrinterMemory = IntPtr.Zero
        PrintBufLen = 0 'GetForm関数の引数cbBufに必要
        CopyLen = IntPtr.Zero

        '用紙名が登録されているかの確認です。
        '各引数を参照して下さい。
        sizeNum = 1
        ' The size probe must come first, because its reported count sets the buffer length for
        ' the second call.
        GetForm(hPrinter, pText, sizeNum, IntPtr.Zero, IntPtr.Zero, PrintBufLen)

        If PrintBufLen <= 0 Then
            GoTo NextStep
        End If
        'メモリを確保します(new演算子の様なモノ)
        hPrinterMemory = AllocHGlobal(PrintBufLen)

        '構造体の要素数取得を行い引数(ReDim Buf(UBound))
        'で必要なのですが長さを取得する方法が分からない為。
        bufMax = CInt(PrintBufLen.ToString()) - 1
        ReDim Buf(bufMax)
        '指定した用紙名が登録されているか確認します。
        GetForm(hPrinter, pText, sizeNum, Buf(0), PrintBufLen, PrintBufLen)
        If PrintBufLen <= 0 Then
            GoTo NextStep
        End If

        MoveMemory(fi, Buf(0), Len(fi))
        ' The unmanaged ANSI copy of the name must live until SetForm returns, and it is freed
        ' only afterwards.
        PrintBufPtr = StringToHGlobalAnsi(pText)
        Dim Lng = PrintBufPtr.ToInt32() 'Pointer
        fi.pName = Lng

        ' Values are divided by 1440, multiplied by 25400 and truncated: 11906 gives 210008.
        fi.Size.cx = Math.Floor(pdf.Width / 1440 * 25400)
        fi.Size.cy = Math.Floor(pdf.Height / 1440 * 25400)
        fi.ImageableArea.left = Math.Floor(pdf.yohaku(0) / 1440 * 25400)
        fi.ImageableArea.top = Math.Floor(pdf.yohaku(2) / 1440 * 25400)
        ' right and bottom are coordinates, not margins. With cx 210008 and left 10000, right is
        ' 200008, so the right margin mirrors left and the bottom mirrors top.
        fi.ImageableArea.right = fi.Size.cx - fi.ImageableArea.left
        fi.ImageableArea.bottom = fi.Size.cy - fi.ImageableArea.top

        MoveMemory(Buf(0), fi, Len(fi))
        lret = SetForm(hPrinter, pText, sizeNum, Buf(0))
        FreeHGlobal(PrintBufPtr)

NextStep:
        ' Both the success path and the skip path end here. FreeHGlobal does nothing for
        ' IntPtr.Zero, so this runs whether or not memory was allocated.
        FreeHGlobal(hPrinterMemory)
        lret = ClosePrinter(hPrinter)

    End Sub

End Module
