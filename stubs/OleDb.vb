' Stand-in for the OLE DB provider used by FormR's entry import: these source classes shadow the
' framework's System.Data.OleDb.OleDbConnection and OleDbDataAdapter, which Mono does not implement.
' Excel files (.xlsx/.xlsm) are read through ClosedXML: sheets are tables "name$", columns F1..Fn
' of text, DBNull for an empty cell, every row from row 1. Access files (.mdb/.accdb) are read
' through Debian's mdbtools: mdb-tables for the table names, mdb-export for the rows.
Option Strict Off
Option Explicit On
Imports ClosedXML.Excel

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly DataSource As String

        ' Only "Data Source=<path>" is taken from the connection string.
        Public Sub New(connectionString As String)
            For Each part As String In connectionString.Split(";"c)
                Dim kv() As String = part.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso String.Compare(kv(0).Trim(), "Data Source", True) = 0 Then
                    DataSource = kv(1).Trim()
                End If
            Next
        End Sub

        Friend ReadOnly Property IsExcel As Boolean
            Get
                Dim ext As String = Global.System.IO.Path.GetExtension(DataSource).ToLower()
                Return ext = ".xlsx" Or ext = ".xlsm" Or ext = ".xls"
            End Get
        End Property

        Public Sub Open()
        End Sub

        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ' The tables of the source, one row each with TABLE_NAME and TABLE_TYPE "TABLE".
        Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
            Dim dt As New DataTable()
            dt.Columns.Add("TABLE_NAME", GetType(String))
            dt.Columns.Add("TABLE_TYPE", GetType(String))
            If IsExcel Then
                Using wb As New XLWorkbook(DataSource)
                    For Each ws As IXLWorksheet In wb.Worksheets
                        dt.Rows.Add(ws.Name & "$", "TABLE")
                    Next
                End Using
            Else
                Dim output As String = RunMdbTool("mdb-tables", "-1 " & Quote(DataSource))
                For Each line As String In output.Split(New Char() {ChrW(10), ChrW(13)}, StringSplitOptions.RemoveEmptyEntries)
                    dt.Rows.Add(line, "TABLE")
                Next
            End If
            Return dt
        End Function

        Friend Shared Function Quote(s As String) As String
            Return """" & s.Replace("""", "\""") & """"
        End Function

        ' Runs an mdbtools command and returns what it prints; a failure becomes an exception.
        Friend Shared Function RunMdbTool(fileName As String, arguments As String) As String
            Dim psi As New Global.System.Diagnostics.ProcessStartInfo(fileName, arguments)
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            psi.RedirectStandardError = True
            psi.StandardOutputEncoding = Global.System.Text.Encoding.UTF8
            Using p As Global.System.Diagnostics.Process = Global.System.Diagnostics.Process.Start(psi)
                Dim output As String = p.StandardOutput.ReadToEnd()
                Dim errors As String = p.StandardError.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then Throw New InvalidOperationException(fileName & ": " & errors)
                Return output
            End Using
        End Function
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly query As String
        Private ReadOnly connection As OleDbConnection

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            query = selectCommandText
            connection = selectConnection
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ' Takes the table from "SELECT * FROM [name]" and fills dataTable with all its rows.
        Public Function Fill(dataTable As DataTable) As Integer
            Dim tableName As String = query.Substring(query.IndexOf("["c) + 1)
            tableName = tableName.Substring(0, tableName.LastIndexOf("]"c))
            If connection.IsExcel Then
                FillFromExcel(dataTable, tableName.TrimEnd("$"c))
            Else
                FillFromAccess(dataTable, tableName)
            End If
            Return dataTable.Rows.Count
        End Function

        Private Sub FillFromExcel(dt As DataTable, sheetName As String)
            Using wb As New XLWorkbook(connection.DataSource)
                Dim rows As List(Of Object()) = Global.Microsoft.Office.Interop.Access.Dao.Database.SheetRows(wb.Worksheet(sheetName))
                If rows.Count = 0 Then Exit Sub
                For c As Integer = 1 To rows(0).Length
                    dt.Columns.Add("F" & c, GetType(String))
                Next
                For Each values As Object() In rows
                    dt.Rows.Add(values)
                Next
            End Using
        End Sub

        ' mdb-export prints CSV with a header line of the column names.
        Private Sub FillFromAccess(dt As DataTable, tableName As String)
            Dim output As String = OleDbConnection.RunMdbTool("mdb-export", OleDbConnection.Quote(connection.DataSource) & " " & OleDbConnection.Quote(tableName))
            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(New Global.System.IO.StringReader(output))
                parser.SetDelimiters(",")
                parser.HasFieldsEnclosedInQuotes = True
                parser.TrimWhiteSpace = False
                If parser.EndOfData Then Exit Sub
                For Each name As String In parser.ReadFields()
                    dt.Columns.Add(name, GetType(String))
                Next
                Do While Not parser.EndOfData
                    Dim fields() As String = parser.ReadFields()
                    Dim values(fields.Length - 1) As Object
                    For c As Integer = 0 To fields.Length - 1
                        values(c) = If(fields(c) = "", CObj(DBNull.Value), fields(c))
                    Next
                    dt.Rows.Add(values)
                Loop
            End Using
        End Sub
    End Class

End Namespace
