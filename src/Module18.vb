' Duplicates each record of one array whose Wx equals aix, appending the copies at the end and
' growing the array one slot per copy. Text and line copies are also moved by an offset and
' stamped with NowPage. Entry and result records are copied without moving them. Pictures get a
' new Form1 control as well as a picdt record. Each copy takes the value ix in Wx, and the count
' is passed ByRef and raised, so the caller's array and count stay in step.
Option Strict Off
Option Explicit On
Module Module18
    Sub CopyTxt(ByRef a() As Module1.txdt, ByRef aix As Short, ByRef cnt As Short, ByRef xx As Single, ByRef yy As Single)
        Dim i, j As Short
        Dim txd As New Module1.txdt

        On Error Resume Next

        ' The original count is saved as the loop bound, so only records present on entry are
        ' scanned and copies made here are never copied again. For example, with cnt = 3 and
        ' records 1 and 3 matching, cnt ends at 5, a(4) copies a(1) and a(5) copies a(3).
        i = cnt
        For j = 1 To i
            If a(j).Wx = aix Then
                cnt = cnt + 1
                ReDim Preserve a(cnt)
                a(cnt) = a(j)
                ' The copy's id is set to its own index rather than keeping its source's id.
                a(cnt).id = cnt
                a(cnt).Wx = ix
                ' The copy is moved xx horizontally and yy vertically from its source, so Left_X
                ' 10 with xx 5 gives 15.
                a(cnt).Left_X = a(j).Left_X + xx
                a(cnt).Top = a(j).Top + yy
                a(cnt).page = NowPage
                If a(j).kind = "TD" Then
                End If
            End If
        Next
    End Sub
    Sub CopyLin(ByRef a() As Module1.lndt, ByRef aix As Short, ByRef cnt As Short, ByRef xx As Single, ByRef yy As Single)
        Dim i, j As Short
        Dim txd As New Module1.lndt

        On Error Resume Next

        i = cnt
        For j = 1 To i
            If a(j).Wx = aix Then
                cnt = cnt + 1
                ReDim Preserve a(cnt)
                a(cnt) = a(j)
                a(cnt).id = cnt
                a(cnt).Wx = ix
                a(cnt).Left_X = a(j).Left_X + xx
                a(cnt).Top = a(j).Top + yy
                a(cnt).page = NowPage
            End If
        Next
    End Sub
    Sub CopyEntry(ByRef a() As Module1.etdt, ByRef aix As Short, ByRef cnt As Short)

        On Error Resume Next

        ' The bound cnt is read once when the loop starts, so raising cnt inside the loop does not
        ' add the new copies to the scan.
        For j As Short = 1 To cnt
            If a(j).Wx = aix Then
                cnt = cnt + 1
                ReDim Preserve a(cnt)
                a(cnt) = a(j)
                a(cnt).id = cnt
                a(cnt).Wx = ix
            End If
        Next
    End Sub
    Sub CopyResult(ByRef a() As Module1.rtdt, ByRef aix As Short, ByRef cnt As Short)

        On Error Resume Next

        For j As Short = 1 To cnt
            If a(j).Wx = aix Then
                cnt = cnt + 1
                ReDim Preserve a(cnt)
                a(cnt) = a(j)
                a(cnt).Wx = ix
            End If
        Next
    End Sub
    Sub CopyPic(ByRef aix As Short)
        Dim i, k As Short
        Dim pid As Integer

        On Error Resume Next

        ' pid starts at the current picture count and is written back to admin.Pccnt only after
        ' the loop, so the loop covers just the pictures that existed on entry.
        pid = admin.Pccnt
        For i = 1 To admin.Pccnt
            If picdt(i).Wx = aix Then
                pid = pid + 1

                With My.Forms.Form1
                    ' The control at pid is loaded before its Image is set and before picdt grows,
                    ' so the new picture gets a control and a record with the same index.
                    Call .Pic_Load(pid)

                    .Pic(pid).Image = .Pic(i).Image
                    ReDim Preserve picdt(pid)
                    picdt(pid) = picdt(i)
                    picdt(pid).id = pid
                    picdt(pid).Wx = ix
                    picdt(pid).page = NowPage
                End With
            End If
        Next
        admin.Pccnt = pid
    End Sub
End Module
