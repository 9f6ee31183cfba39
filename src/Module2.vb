' Provides string helpers for joining a folder with a file name and for splitting a path into its
' folder, base name, file name and extension. The splitting helpers scan backward for the last
' "\", "/" or ".". Each function starts from a default result and replaces it only when its marker
' is found, so input lacking the marker gives "" or comes back whole. HanToZen widens a leading
' run of half-width digits. Errors inside each function are skipped by On Error Resume Next.
Option Strict Off
Option Explicit On
Module Module2
    Function ファイル名取得(ByRef パス名 As String, ByRef ファイル名 As String) As String

        On Error Resume Next

        ' This avoids a doubled separator when the folder already ends with "\" or "/".
        If Right(パス名, 1) = "\" Or Right(パス名, 1) = "/" Then
            ファイル名取得 = パス名 & ファイル名
        Else
            ファイル名取得 = パス名 & "\" & ファイル名
        End If
    End Function
    Public Function DirectoryGet(ByRef FPath As String) As String
        Dim i As Short
        Dim li As Short
        Dim tmp As String

        On Error Resume Next

        tmp = ""

        li = 0
        For i = Len(FPath) To 1 Step -1
            If Mid(FPath, i, 1) = "\" Or Mid(FPath, i, 1) = "/" Then
                li = i
                Exit For
            End If
        Next
        If li <> 0 Then
            ' The trailing separator is kept, so "C:\a\b.txt" gives "C:\a\" and "/a/b.txt" gives "/a/".
            ' A path without "\" or "/" gives "".
            tmp = Mid(FPath, 1, li)
        End If
        DirectoryGet = tmp
    End Function
    Public Function FileNameGet(ByRef PathS As String)
        Dim i, k As Short
        Dim hi1, hi2 As Short

        On Error Resume Next

        FileNameGet = ""
        k = Len(PathS) + 1
        hi1 = 0 : hi2 = 0
        ' Scanning from the end leaves the last separator's position in hi1 and the last dot's in
        ' hi2, and the loop stops once both are found.
        For i = Len(PathS) To 1 Step -1
            If hi1 = 0 Then
                If Mid(PathS, i, 1) = "\" Or Mid(PathS, i, 1) = "/" Then
                    hi1 = i
                End If
            End If
            If hi2 = 0 Then
                If Mid(PathS, i, 1) = "." Then
                    hi2 = i
                End If
            End If
            If hi1 <> 0 And hi2 <> 0 Then Exit For
        Next
        ' The name is the text between those two marks, so "C:\a\b.txt" gives "b". A dot only
        ' before the last separator, as in "C:\a.b\c", gives hi2 5 < hi1 7 and thus "", as does a
        ' path lacking either mark.
        If hi1 <> 0 And hi2 <> 0 And hi1 < hi2 Then
            FileNameGet = Mid(PathS, hi1 + 1, hi2 - hi1 - 1)
        End If

    End Function
    Public Function FileNameGet2(ByRef PathS As String)
        Dim i As Short
        Dim li1 As Short

        On Error Resume Next

        FileNameGet2 = ""
        li1 = 0
        For i = Len(PathS) To 1 Step -1
            If li1 = 0 Then
                If Mid(PathS, i, 1) = "\" Or Mid(PathS, i, 1) = "/" Then
                    li1 = i
                    Exit For
                End If
            End If
        Next
        ' Everything after the last separator is returned with its extension, so "C:\a\b.txt"
        ' gives "b.txt", while a bare name without "\" or "/" gives "".
        If li1 <> 0 Then
            FileNameGet2 = Mid(PathS, li1 + 1, Len(PathS) - li1)
        End If
    End Function
    Public Function RemoveExtension(ByVal PathS As String) As String
        Dim roop As Short

        On Error Resume Next

        RemoveExtension = PathS
        If PathS = "" Then Exit Function
        ' The last dot anywhere in the string is used, so "a.b.c" gives "a.b", and a string with
        ' no dot comes back whole.
        For roop = Len(PathS) To 1 Step -1
            If Mid(PathS, roop, 1) = "." Then
                RemoveExtension = Left(PathS, roop - 1)
                Exit For
            End If
        Next
    End Function
    Public Function ExtensionGet(ByVal FN As String) As String
        Dim roop As Short

        On Error Resume Next

        ExtensionGet = ""
        If FN = "" Then Exit Function
        ' The text after the last dot is returned without the dot, so "x.tar.gz" gives "gz". A
        ' string with no dot, or ending in a dot, gives "".
        For roop = Len(FN) To 1 Step -1
            If Mid(FN, roop, 1) = "." Then
                ExtensionGet = Right(FN, Len(FN) - roop)
                Exit For
            End If
        Next
    End Function
    Function HanToZen(ByVal sStr As String) As String

        On Error Resume Next

        Dim i As Short
        Dim tmp As String
        Dim n As Boolean
        ' n becomes True at the first non-numeric character and stays True, so only the leading
        ' run of digits is widened: "12a3" gives "１２a3". A string not starting with a numeric
        ' character is returned unchanged.
        n = False
        HanToZen = ""
        If sStr = "" Then Exit Function

        tmp = Mid(sStr, 1, 1)
        If IsNumeric(tmp) Then
            HanToZen = HanToZen & StrConv(tmp, vbWide) '初めの1文字だけ全角にする
            For i = 2 To Len(sStr)
                tmp = Mid(sStr, i, 1)
                '半角数字かつ変換対象夾雑物がない場合に全角へ
                If IsNumeric(tmp) And n = False Then
                    tmp = StrConv(tmp, vbWide) '数字は全角
                Else
                    n = True
                End If
                HanToZen = HanToZen & tmp
            Next i
        Else
            HanToZen = sStr
        End If
    End Function
End Module
