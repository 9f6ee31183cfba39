''' <summary>
''' Returns a string's Shift_JIS byte count, counting double-byte characters twice.
''' </summary>
Public Class VBStrings
    Public Shared Function LenB(ByVal stTarget As String) As Integer
        Return System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)
    End Function
End Class
