' jikoku_Format turns typed time text into "HH:MM" in sstr and reports whether the time is valid.
' ObjCopy makes an independent copy of an object by serializing it to memory and reading it back.
Option Strict Off
Option Explicit On
Imports stdole
Imports System
Imports System.IO
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Module 汎用

    ''' <summary>
    ''' sstr is set to the untouched input first, so a caller that gets False still holds what was
    ''' typed.
    ''' </summary>
    Public Function jikoku_Format(ByVal Moj As String, ByRef sstr As String) As Boolean
        On Error Resume Next
        Dim reR As New System.Text.RegularExpressions.Regex("^[:0-9]+$")
        Dim strJiku() As String
        Dim reT As System.Text.RegularExpressions.Match
        jikoku_Format = False
        sstr = Moj
        ' A full-width colon is treated the same as ":".
        Moj = Moj.Replace("：", ":")

        reT = reR.Match(Moj)
        If reT.Success Then
            If InStr(Moj, ":") > 0 Then
                strJiku = Split(Moj, ":")
                ' Exactly one colon is required, so "1:2:3" is refused, and "1:" is refused
                ' because IsNumeric("") is False.
                If UBound(strJiku) = 1 Then
                    If IsNumeric(strJiku(0)) And IsNumeric(strJiku(1)) Then
                        ' Each part is zero-padded, so "9:5" becomes "09:05".
                        sstr = CInt(strJiku(0)).ToString("00") & ":" & CInt(strJiku(1)).ToString("00")
                    Else
                        Exit Function
                    End If
                Else
                    Exit Function
                End If
            Else
                If IsNumeric(Moj) Then
                    ' Without a colon, only two digits are accepted, one for the hour and one for
                    ' the minute: "95" becomes "09:05", while "0930" is refused.
                    If Moj.Length = 2 Then
                        sstr = CInt(Moj.Substring(0, 1)).ToString("00") & ":" & CInt(Moj.Substring(1, 1)).ToString("00")
                    Else
                        Exit Function
                    End If
                Else
                    Exit Function
                End If
            End If
        Else
            Exit Function
        End If

        Dim ssH As String = sstr.Substring(0, 2)
        Dim ssM As String = sstr.Substring(3, 2)
        ' Hours run 0 to 23 and minutes 0 to 59, so "24:00" and "12:60" are refused.
        If CInt(ssH) < 0 Or CInt(ssH) > 23 Or CInt(ssM) < 0 Or CInt(ssM) > 59 Then
            Exit Function
        End If
        jikoku_Format = True

    End Function
End Module

Public Class CommonUtil
    ''' <summary>
    ''' The type must be serializable for BinaryFormatter, and Nothing in gives Nothing out.
    ''' </summary>
    Public Shared Function ObjCopy(Of T)(ByVal target As T) As T

        On Error Resume Next

        If target Is Nothing Then Return Nothing

        Using stream As IO.MemoryStream = New IO.MemoryStream()
            Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            bf.Serialize(stream, target)
            ' The stream is rewound so that Deserialize reads from the first byte written.
            stream.Position = 0
            Dim obj As T = bf.Deserialize(stream)
            Return obj
        End Using

    End Function
End Class
