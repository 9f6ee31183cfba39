' Shows msg in a WScript.Shell popup that closes itself after AckTime seconds, five by default; a
' timeout returns -1 and is treated like pressing OK.
Option Explicit On


Module MessageBoxTimer
    ' MsgBox with Time-out
    Public Sub MsgBoxTimer(ByRef msg As String, ByRef title As String, Optional ByVal AckTime As Integer = 5)
        Dim wScript
        Dim result

        wScript = CreateObject("WScript.Shell")
        'ackTime秒後に自動的にボタンが押されたと見做す設定
        result = wScript.Popup(msg, AckTime, title, MsgBoxStyle.OkOnly)
        'result:	1	 OKボタン
        '          -1	 Timeout
        If result = 1 OrElse result = -1 Then
            '自動的にOKが押されたと見做す
        End If
        wScript = Nothing

    End Sub
End Module
