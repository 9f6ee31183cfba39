' Stand-in for Microsoft Excel's COM object model, reading and writing .xlsx through ClosedXML.
' Only the members that Form12 and FormH call are here. CreateObject("Excel.Application") finds
' Application through its ProgId.
Option Strict Off
Option Explicit On
Imports ClosedXML.Excel

Namespace Global.Microsoft.Office.Interop.Excel

    Public Enum XlHAlign
        xlHAlignLeft = -4131
    End Enum

    Public Enum XlBordersIndex
        xlEdgeTop = 8
    End Enum

    Public Enum XlBorderWeight
        xlThin = 2
    End Enum

    Public Enum XlLineStyle
        xlDash = -4115
    End Enum

    Public Enum XlFindLookIn
        xlValues = -4163
    End Enum

    Public Enum XlLookAt
        xlWhole = 1
        xlPart = 2
    End Enum

    Public Enum XlSearchOrder
        xlByRows = 1
    End Enum

    Public Enum XlSearchDirection
        xlNext = 1
    End Enum

    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property Workbooks As Workbooks

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        ' Nothing is saved on Quit; the workbooks are dropped with the references to them.
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly app As Application

        Friend Sub New(owner As Application)
            app = owner
        End Sub

        Public Function Open(Filename As String) As Workbook
            Return New Workbook(app, New XLWorkbook(Filename))
        End Function

        ' A new workbook has one blank sheet, as in Excel.
        Public Function Add() As Workbook
            Dim wb As New XLWorkbook()
            wb.AddWorksheet("Sheet1")
            Return New Workbook(app, wb)
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly App As Application
        Friend ReadOnly Book As XLWorkbook

        Friend Sub New(owner As Application, wb As XLWorkbook)
            App = owner
            Book = wb
        End Sub

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return New Sheets(Me)
            End Get
        End Property

        ' 51 (.xlsx) and 52 (.xlsm) both write the workbook as it is; the kind follows the file
        ' name's extension. A bare file name lands in the current directory.
        Public Sub SaveAs(Filename As Object, Optional FileFormat As Object = Nothing)
            Book.SaveAs(System.IO.Path.GetFullPath(CStr(Filename)))
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly wb As Workbook

        Friend Sub New(owner As Workbook)
            wb = owner
        End Sub

        ' ReadOnly as in Excel, so a ByRef argument is not written back here.
        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                Return New Worksheet(wb, wb.Book.Worksheet(CInt(Index)))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return wb.Book.Worksheets.Count
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly wb As Workbook
        Friend ReadOnly Sheet As IXLWorksheet

        Friend Sub New(owner As Workbook, ws As IXLWorksheet)
            wb = owner
            Sheet = ws
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return wb.App
            End Get
        End Property

        ' Excel refuses a name another sheet already has.
        Public Property Name As String
            Get
                Return Sheet.Name
            End Get
            Set(value As String)
                For Each ws As IXLWorksheet In wb.Book.Worksheets
                    If ws IsNot Sheet AndAlso String.Compare(ws.Name, value, True) = 0 Then
                        Throw New ArgumentException("The sheet name '" & value & "' is already in use.")
                    End If
                Next
                Sheet.Name = value
            End Set
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Sheet, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber)
            End Get
        End Property

        Public ReadOnly Property Range(Cell1 As Object) As Range
            Get
                Dim a As IXLRangeAddress = Sheet.Range(CStr(Cell1)).RangeAddress
                Return New Range(Sheet, a.FirstAddress.RowNumber, a.FirstAddress.ColumnNumber, a.LastAddress.RowNumber, a.LastAddress.ColumnNumber)
            End Get
        End Property

        ' Copies the sheet with its layout into Before's workbook, in front of Before. The copy
        ' keeps this sheet's name, with " (2)", " (3)" ... when that name is taken there.
        Public Sub Copy(Before As Object)
            Dim target As Worksheet = Before
            Dim book As XLWorkbook = target.wb.Book
            Dim newName As String = Sheet.Name
            Dim n As Integer = 2
            Do While book.Worksheets.Contains(newName)
                newName = Sheet.Name & " (" & n & ")"
                n += 1
            Loop
            Sheet.CopyTo(book, newName, target.Sheet.Position)
        End Sub

        ' Excel refuses to delete the last sheet of a workbook.
        Public Sub Delete()
            If wb.Book.Worksheets.Count = 1 Then
                Throw New InvalidOperationException("A workbook must contain at least one visible worksheet.")
            End If
            Sheet.Delete()
        End Sub
    End Class

    Public Class Range
        Private ReadOnly ws As IXLWorksheet
        Private ReadOnly r1, c1, r2, c2 As Integer
        Private findWhat As String
        Private findWhole As Boolean

        Friend Sub New(sheet As IXLWorksheet, firstRow As Integer, firstCol As Integer, lastRow As Integer, lastCol As Integer)
            ws = sheet
            r1 = firstRow
            c1 = firstCol
            r2 = lastRow
            c2 = lastCol
        End Sub

        ' Get gives the one-cell range at (RowIndex, ColumnIndex) counted from the top-left cell;
        ' Set writes the value into that cell. A text stays text ("3 5 9" is not made a date).
        ' A cell left of column A or above row 1 is refused with Excel's error 1004.
        Default Public Property Item(RowIndex As Object, ColumnIndex As Object) As Object
            Get
                Dim r As Integer = r1 + CInt(RowIndex) - 1
                Dim c As Integer = c1 + CInt(ColumnIndex) - 1
                Return New Range(ws, r, c, r, c)
            End Get
            Set(value As Object)
                If r1 + CInt(RowIndex) < 2 Or c1 + CInt(ColumnIndex) < 2 Then Throw New System.Runtime.InteropServices.COMException("アプリケーション定義またはオブジェクト定義のエラーです。", &H800A03EC)
                Dim cell As IXLCell = ws.Cell(r1 + CInt(RowIndex) - 1, c1 + CInt(ColumnIndex) - 1)
                If TypeOf value Is String Then
                    cell.SetValue(CStr(value))
                Else
                    cell.Value = value
                End If
            End Set
        End Property

        Public ReadOnly Property Value As Object
            Get
                Return ws.Cell(r1, c1).Value
            End Get
        End Property

        Public WriteOnly Property HorizontalAlignment As Object
            Set(value As Object)
                If value = XlHAlign.xlHAlignLeft Then
                    ws.Range(r1, c1, r2, c2).Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Left
                End If
            End Set
        End Property

        Public ReadOnly Property Row As Integer
            Get
                Return r1
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return c1
            End Get
        End Property

        ' Absolute A1 address, e.g. "$B$3" or "$B$3:$I$3".
        Public ReadOnly Property Address As String
            Get
                Dim s As String = "$" & XLHelper.GetColumnLetterFromNumber(c1) & "$" & r1
                If r1 <> r2 Or c1 <> c2 Then
                    s = s & ":$" & XLHelper.GetColumnLetterFromNumber(c2) & "$" & r2
                End If
                Return s
            End Get
        End Property

        Public ReadOnly Property Borders(Index As XlBordersIndex) As Border
            Get
                Return New Border(ws.Range(r1, c1, r1, c2))
            End Get
        End Property

        ' Searches the cell texts by rows, starting after After (or after the top-left cell),
        ' wrapping round, so the start cell comes last. Not case-sensitive, as Excel by default.
        Public Function Find(What As Object, Optional After As Object = Nothing, Optional LookIn As Object = Nothing,
                             Optional LookAt As Object = Nothing, Optional SearchOrder As Object = Nothing,
                             Optional SearchDirection As XlSearchDirection = XlSearchDirection.xlNext) As Range
            findWhat = CStr(What)
            findWhole = (LookAt IsNot Nothing AndAlso LookAt = XlLookAt.xlWhole)
            Return FindNext(After)
        End Function

        Public Function FindNext(Optional After As Object = Nothing) As Range
            Dim startRow As Integer = r1
            Dim startCol As Integer = c1
            If After IsNot Nothing Then
                startRow = After.Row
                startCol = After.Column
            End If
            Dim first As IXLCell = Nothing
            For Each cell As IXLCell In ws.Range(r1, c1, r2, c2).CellsUsed().OrderBy(Function(x) x.Address.RowNumber).ThenBy(Function(x) x.Address.ColumnNumber)
                Dim text As String = cell.GetString()
                Dim hit As Boolean
                If findWhole Then
                    hit = String.Compare(text, findWhat, True) = 0
                Else
                    hit = text.IndexOf(findWhat, StringComparison.OrdinalIgnoreCase) >= 0
                End If
                If hit Then
                    Dim r As Integer = cell.Address.RowNumber
                    Dim c As Integer = cell.Address.ColumnNumber
                    If r > startRow Or (r = startRow And c > startCol) Then
                        Return New Range(ws, r, c, r, c)
                    End If
                    If first Is Nothing Then first = cell
                End If
            Next
            If first Is Nothing Then Return Nothing
            Return New Range(ws, first.Address.RowNumber, first.Address.ColumnNumber, first.Address.RowNumber, first.Address.ColumnNumber)
        End Function
    End Class

    ' The top edge of a range: a thin line, dashed once LineStyle is xlDash.
    Public Class Border
        Private ReadOnly edge As IXLRange
        Private style As Object

        Friend Sub New(topRow As IXLRange)
            edge = topRow
        End Sub

        Public WriteOnly Property Weight As Object
            Set(value As Object)
                Apply()
            End Set
        End Property

        Public WriteOnly Property LineStyle As Object
            Set(value As Object)
                style = value
                Apply()
            End Set
        End Property

        Private Sub Apply()
            If style IsNot Nothing AndAlso style = XlLineStyle.xlDash Then
                edge.Style.Border.TopBorder = XLBorderStyleValues.Dashed
            Else
                edge.Style.Border.TopBorder = XLBorderStyleValues.Thin
            End If
        End Sub
    End Class

End Namespace
