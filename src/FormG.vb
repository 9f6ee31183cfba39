' Lets the user edit the match order kept in Sv.Siaijyun slots 1 to 10, one entry per line, and
' mirrors a checkbox into Sv.dantai. OK accepts only two-character lines, packs them from slot 1,
' blanks the rest, then calls Form4.ResizeEtc.
Option Strict Off
Option Explicit On
Partial Friend Class FormG
	Inherits System.Windows.Forms.Form
	
	Private Sub FormG_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Dim Count As Short
		Dim Msg As String
		
		On Error Resume Next
		
		Msg = ""
		For Count = 1 To 10
			If Sv.Siaijyun(Count) <> "" Then
                Msg = Msg & Sv.Siaijyun(Count) & vbLf
			End If
		Next Count
		Txt試合順.Text = Msg
		
        ' Sv.dantai stores the CheckState as text, e.g. "1" for Checked.
        Chk付加.CheckState = CShort(Sv.dantai)
		
	End Sub
	
	Private Sub Chk付加_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Chk付加.CheckStateChanged
		
		On Error Resume Next
		
        Sv.dantai = CStr(CInt(Chk付加.CheckState))
		
	End Sub

	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
		
		On Error Resume Next
		
		Dim Kaisu As Short
		Dim Count As Short
		
		Dim TmpMsg As String
		
		' Turning CRLF into LF lets one Split break the text into lines.
		TmpMsg = Replace(Txt試合順.Text, vbCrLf, vbLf)
		TmpMsg = Replace(TmpMsg, vbLf & vbLf, vbLf)
		Dim Siaijyun() As String = Split(TmpMsg, vbLf)
		
		Count = 0
		For Kaisu = LBound(Siaijyun) To UBound(Siaijyun)
			If Siaijyun(Kaisu) <> "" Then
                ' Slots for lines before a rejected one are already overwritten when this exits.
                If Len(Siaijyun(Kaisu)) <> 2 Then
                    MsgBox(Siaijyun(Kaisu) & "は" & Len(Siaijyun(Kaisu)) & "文字になっています。2文字で入力して下さい")
                    Exit Sub
                Else
                    Count = Count + 1
                    Sv.Siaijyun(Count) = Siaijyun(Kaisu)
                End If
			End If
		Next 
		
		' With three valid lines, slots 4 to 10 become empty.
		For Kaisu = Count + 1 To 10
			Sv.Siaijyun(Kaisu) = ""
		Next Kaisu
		
		Form4.ResizeEtc()
		Me.Close()

	End Sub
End Class
