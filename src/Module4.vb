''' <summary>
''' Keeps paper dimensions, in twips, consistent with a table of printer paper sizes and with the
''' orientation chosen on Form9. 用紙サイズ取得 fills the shared SzDef table from a printer's paper sizes.
''' PaperSizeNameSet and DefaultPaperSet both search that table to name a paper, so it must be
''' filled first for a match to be found. The other two routines order a height and width pair by
''' orientation, one in place and one into PSztwip.
''' </summary>
Module Module4
    Public Sub PaperLng_set(ByRef h As Single, ByRef w As Single)
        On Error Resume Next

        Dim b As Single
        If Form9.Opt用紙向き(1).Checked Then '縦長
            ' In portrait, h is made the longer side; for example, h=11904 and w=16836 become
            ' h=16836 and w=11904.
            If h < w Then
                b = h : h = w : w = b
            End If
        Else
            If h > w Then
                b = h : h = w : w = b
            End If
        End If
    End Sub
    Public Sub PaperLng_set2(ByRef h As Single, ByRef w As Single)
        On Error Resume Next

        Dim height As Single
        Dim width As Single
        height = h : width = w
        If Form9.Opt用紙向き(1).Checked Then '縦長
            ' The arguments are only read here. In portrait the shorter side goes to
            ' PSztwip.Width, and in landscape the longer side does.
            PSztwip.Width = IIf(height > width, width, height)
            PSztwip.Height = IIf(height > width, height, width)
        Else
            PSztwip.Width = IIf(height < width, width, height)
            PSztwip.Height = IIf(height < width, height, width)
        End If
    End Sub


    Public Sub PaperSizeNameSet(ByRef Paper As prtdt)
        On Error Resume Next

        Dim i As Short
        If Paper.Size = &H100S Then
            For i = 0 To UBound(SzDef)
                If SzDef(i).Size = &H100S Then
                    Paper.SizeName = SzDef(i).SizeName
                    Exit Sub
                End If
            Next i
            Paper.SizeName = "ユーザー定義"
        Else
            For i = 0 To UBound(SzDef)
                ' Dimensions are matched in either orientation, so a landscape sheet still finds
                ' its portrait entry and takes that entry's size code.
                If (SzDef(i).Height = Paper.Height And _
                            SzDef(i).Width = Paper.Width) Or (SzDef(i).Width = Paper.Height And _
                            SzDef(i).Height = Paper.Width) Then
                    Paper.SizeName = SzDef(i).SizeName
                    Paper.Size = SzDef(i).Size
                    Exit Sub
                End If
            Next i
            For i = 0 To UBound(SzDef)
                If SzDef(i).Size = Paper.Size Then
                    Paper.SizeName = SzDef(i).SizeName
                    Exit Sub
                End If
            Next
            ' With no match by dimensions or by code, DefaultPaperSet acts on the shared Paper
            ' variable rather than on this argument.
            Call DefaultPaperSet()
        End If
    End Sub
    Public Sub DefaultPaperSet()
        On Error Resume Next

        Dim i As Short
        If Paper.Width = 0 Or Paper.Height = 0 Then
            ' A zero side means no paper is set, so A4 in twips with size code 9 is used.
            Paper.Width = 11904
            Paper.Height = 16836
            Paper.Size = 9
            Paper.SizeName = "A4"
            Paper.Landscape = False
        Else
            ' Otherwise the paper is treated as user-defined and takes the name of the table's
            ' size-256 entry, if there is one.
            Paper.Size = &H100S
            For i = 0 To UBound(SzDef)
                If SzDef(i).Size = Paper.Size Then
                    Paper.SizeName = SzDef(i).SizeName
                    Paper.Size = SzDef(i).Size
                    Paper.Landscape = IIf(Paper.Height < Paper.Width, True, False)
                    Exit For
                End If
            Next
        End If
        For i = 0 To 3
            Paper.yohaku(i) = 15
        Next i
    End Sub


    Public Sub 用紙サイズ取得(ByVal pdef As Object)
        On Error Resume Next

        Dim e As Printing.PaperSize
        Dim i As Short = -1
        Erase SzDef
        For Each e In pdef.PrinterSettings.PaperSizes
            i = i + 1
            ReDim Preserve SzDef(i)
            SzDef(i).SizeName = e.PaperName
            ' The printer's user-defined size (0 x 0) comes with RawKind 0 here; it is Size 256 to Form9.
            SzDef(i).Size = IIf(e.Width = 0 And e.Height = 0, 256, e.RawKind)
            ' PaperSize reports hundredths of an inch, and ×1440/100 gives twips; for example, 827
            ' becomes 11908.8, which Int turns into 11908.
            SzDef(i).Height = Int(e.Height * 1440.0F / 100)
            SzDef(i).Width = Int(e.Width * 1440.0F / 100)
            SzDef(i).DisplayName = SzDef(i).SizeName
            ' About 56.7 twips make a millimetre. Names that already contain "mm" get no size
            ' suffix.
            If InStr(SzDef(i).SizeName, "mm") = 0 Then
                SzDef(i).DisplayName = SzDef(i).DisplayName & "   " & Format((SzDef(i).Width / 56.7F), "###0") & " x "
                SzDef(i).DisplayName = SzDef(i).DisplayName & Format((SzDef(i).Height / 56.7F), "###0") & "mm"
            End If
        Next

    End Sub
End Module
