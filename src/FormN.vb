''' <summary>
''' The form shows a product ID built from stored registration date and time parts, and unlocks when
''' the typed release key matches a key rebuilt from that ID. Load fills PKey from ConKey, and the
''' click handler maps PKey's character codes back into ConKey, adds separators, stores RKey and
''' sets Key_ok on a match. Load must run first, because both later handlers read PKey and ConKey.
''' </summary>
Friend Class FormN
    Inherits System.Windows.Forms.Form
    Public PKey As String
    Public ConKey As String
    Private Sub FormN_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim i, j, k, l, m As Short
        Dim DateArr(5) As String
        Dim ch_char As String

        Key_ok = False
        ConKey = "rY4TuioQp1we235$6SG70asdfg8F9hjxczvklAHbNm%D"

        DateArr(1) = CStr(Microsoft.VisualBasic.DateAndTime.Day(Resistry_Date))
        DateArr(2) = CStr(Microsoft.VisualBasic.DateAndTime.Month(Resistry_Date))
        DateArr(3) = CStr(Microsoft.VisualBasic.DateAndTime.Year(Resistry_Date))
        DateArr(4) = CStr(Resistry_Min)
        DateArr(5) = CStr(Resistry_Sec)
        PKey = ""
        For i = 1 To UBound(DateArr)
            For j = 1 To Len(DateArr(i))
                ' For example, in the year (i=3), a first digit (j=1) of 2 gives m = 2+18+1 = 21,
                ' which selects ConKey's 21st character.
                m = (Val(Mid(DateArr(i), j, 1)) + i * 6 + j)
                PKey = PKey & Mid(ConKey, m, 1)
            Next j
        Next i
        ProductID.Text = PKey

    End Sub

    Private Sub ProductID_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ProductID.TextChanged
        ' Any edit is undone at once, so the field always shows PKey.
        ProductID.Text = PKey
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        On Error Resume Next
        'プロダクトIDに対応する原キーの作成
        Dim i, j, k, l, m As Short
        Dim ch_char, s_key As String

        If IsDBNull(ReleaseKey.Text) Or ReleaseKey.Text = "" Then
            MsgBox("解除キーを入力してください")
            Exit Sub
        End If

        s_key = ""
        j = 0
        For i = 1 To Len(PKey)
            ' ch_char holds the character code as text, so code 65 gives "65" and m = (6+1)+(5+2)
            ' = 14.
            ch_char = Asc(Mid(PKey, i, 1))
            m = 0
            For j = 1 To Len(ch_char)
                m = (m + Val(Mid(ch_char, j, 1)) + j)
            Next j
            s_key = s_key + Mid(ConKey, m, 1)
        Next i

        ' The key is split into 3, 2, 2 and 5 characters joined by %, & and %.
        RKey = Mid(s_key, 1, 3) & "%" & Mid(s_key, 4, 2) & "&" & Mid(s_key, 6, 2) & "%" & Mid(s_key, 8, 5)

        If RKey = ReleaseKey.Text Then
            Key_ok = True
            Me.Close()
        Else
            MsgBox("解除キーが違います。", , "解除キーError")
        End If
    End Sub
End Class
