' Stand-in for the DAO database engine as used on Excel workbooks (FormZ's league import),
' reading the sheets of an .xlsx/.xlsm through ClosedXML. Each sheet is a table "name$"; its
' rows start at row 1, so with HDR=NO the header row is the first record.
Option Strict Off
Option Explicit On
Imports ClosedXML.Excel

Namespace Global.Microsoft.Office.Interop.Access.Dao

    Public Enum DriverPromptEnum
        dbDriverPrompt = 2
    End Enum

    Public Class DBEngine
        Public Function OpenDatabase(Name As String, Optional Options As Object = Nothing, Optional [ReadOnly] As Object = Nothing, Optional Connect As Object = Nothing) As Database
            Return New Database(New XLWorkbook(Name))
        End Function
    End Class

    Public Class Database
        Private book As XLWorkbook

        Friend Sub New(wb As XLWorkbook)
            book = wb
        End Sub

        Public ReadOnly Property TableDefs As List(Of TableDef)
            Get
                Dim list As New List(Of TableDef)
                For Each ws As IXLWorksheet In book.Worksheets
                    list.Add(New TableDef With {.Name = ws.Name & "$"})
                Next
                Return list
            End Get
        End Property

        ' Name is a sheet name, with or without the trailing "$". Cell texts are read as text;
        ' an empty cell gives DBNull.
        Public Function OpenRecordset(Name As String) As Recordset
            Return New Recordset(SheetRows(book.Worksheet(Name.TrimEnd("$"c))))
        End Function

        ' Every row of the sheet's used range from row 1 and column 1, cell texts as text and
        ' DBNull for an empty cell (also read by the OleDb stand-in).
        Friend Shared Function SheetRows(ws As IXLWorksheet) As List(Of Object())
            Dim rows As New List(Of Object())
            Dim used As IXLRange = ws.RangeUsed()
            If used IsNot Nothing Then
                Dim lastRow As Integer = used.RangeAddress.LastAddress.RowNumber
                Dim lastCol As Integer = used.RangeAddress.LastAddress.ColumnNumber
                For r As Integer = 1 To lastRow
                    Dim values(lastCol - 1) As Object
                    For c As Integer = 1 To lastCol
                        Dim text As String = ws.Cell(r, c).GetFormattedString()
                        values(c - 1) = If(text = "", CObj(DBNull.Value), text)
                    Next
                    rows.Add(values)
                Next
            End If
            Return rows
        End Function

        Public Sub Close()
            book = Nothing
        End Sub
    End Class

    Public Class TableDef
        Public Property Name As String
        Public Property Attributes As Integer
    End Class

    Public Class Recordset
        Private ReadOnly rows As List(Of Object())
        Private pos As Integer

        Friend Sub New(data As List(Of Object()))
            rows = data
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return pos >= rows.Count
            End Get
        End Property

        Public Sub MoveNext()
            pos += 1
        End Sub

        Public Sub Close()
            pos = rows.Count
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(rows(pos))
            End Get
        End Property
    End Class

    Public Class Fields
        Private ReadOnly values As Object()

        Friend Sub New(row As Object())
            values = row
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return New Field With {.Value = values(CInt(Index))}
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return values.Length
            End Get
        End Property
    End Class

    Public Class Field
        Public Property Value As Object
    End Class

End Namespace
