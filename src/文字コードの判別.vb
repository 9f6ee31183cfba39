Option Strict Off
Option Explicit On
''' <summary>
''' Guesses the encoding of a text file's bytes. A BOM gives UTF-8, UTF-16 LE or UTF-16 BE, and
''' offset is set to the BOM length, which equals the returned encoding's preamble length. Without
''' a BOM, bytes that decode as valid UTF-8 give UTF-8 with offset 0, and anything else Shift_JIS.
''' </summary>
Public Class 文字コードの判別
    Public Shared Function GetCode(ByVal bytes() As Byte, ByRef offset As Integer) As System.Text.Encoding
        Dim enc As System.Text.Encoding
        Dim bom() As Byte

        offset = 0
        For Each enc In {System.Text.Encoding.UTF8, System.Text.Encoding.Unicode, System.Text.Encoding.BigEndianUnicode}
            bom = enc.GetPreamble()
            If bytes.Length >= bom.Length AndAlso bytes.Take(bom.Length).SequenceEqual(bom) Then
                offset = bom.Length
                Return enc
            End If
        Next
        Try
            ' A strict decoder throws on any byte sequence that is not UTF-8.
            Call New System.Text.UTF8Encoding(False, True).GetCharCount(bytes)
            Return System.Text.Encoding.UTF8
        Catch
            Return System.Text.Encoding.GetEncoding(932)
        End Try
    End Function
End Class
