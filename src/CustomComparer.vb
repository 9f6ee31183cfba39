' Orders DataGridView rows for a sort by walking the key columns in KeyCol, from 1 up to keyc, and
' stopping at the first key that differs. Columns 1 and 4 get a mixed numeric and text comparison,
' and other columns use a comparer built on the current culture. The result is negated for
' descending order.
Option Strict On
Option Explicit On

Imports System.Windows.Forms
Public Class CustomComparer
    Implements IComparer

    Private sOrder As Integer
    Private comparer As Collections.Comparer

    Public Sub New(ByVal order As SortOrder)

        ' Descending gives -1, and any other SortOrder, None included, gives 1. The final result
        ' is multiplied by this value.
        sOrder = CType(IIf(order = SortOrder.Descending, -1, 1), Integer)
        comparer = New Collections.Comparer(System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

        Dim res As Integer = 0
        Dim r1 As DataGridViewRow = DirectCast(x, DataGridViewRow)
        Dim r2 As DataGridViewRow = DirectCast(y, DataGridViewRow)
        ' The hidden row 0 of the lists stays first in either order.
        If r1.Visible <> r2.Visible Then Return CInt(IIf(r1.Visible, 1, -1))

        For i As Short = 1 To keyc
            Select Case KeyCol(i)
                Case 1, 4
                    Dim s1 As String = Nz(r1.Cells(KeyCol(i)).Value, "")
                    Dim s2 As String = Nz(r2.Cells(KeyCol(i)).Value, "")
                    ' An empty value on either side leaves res at 0, so this key counts as equal
                    ' and the next key decides.
                    If s1 = "" Or s2 = "" Then
                        'WILL Nothing
                    ElseIf IsNumeric(r1.Cells(KeyCol(i)).Value) And IsNumeric(r2.Cells(KeyCol(i)).Value) Then
                        res = comparer.Compare(CInt(r1.Cells(KeyCol(i)).Value), CInt(r2.Cells(KeyCol(i)).Value))
                    ElseIf IsNumeric(r1.Cells(KeyCol(i)).Value) And (Not IsNumeric(r2.Cells(KeyCol(i)).Value)) Then
                        ' A number compared with text is measured against 99999, so in ascending
                        ' order text follows numbers below 99999. For example, 12 against "abc"
                        ' gives -1.
                        res = comparer.Compare(CInt(r1.Cells(KeyCol(i)).Value), 99999)
                    ElseIf Not IsNumeric(r1.Cells(KeyCol(i)).Value) And IsNumeric(r2.Cells(KeyCol(i)).Value) Then
                        res = comparer.Compare(99999, CInt(r2.Cells(KeyCol(i)).Value))
                    Else
                        res = comparer.Compare(r1.Cells(KeyCol(i)).Value, r2.Cells(KeyCol(i)).Value)
                    End If
                Case Else
                    res = comparer.Compare(r1.Cells(KeyCol(i)).Value, r2.Cells(KeyCol(i)).Value)
            End Select
            If res <> 0 Then Exit For
        Next

        Return (res * sOrder)

    End Function

End Class
