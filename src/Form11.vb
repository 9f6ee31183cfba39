' Form11 is a search form: a non-empty text box value is stored in the shared CHECK value, and
' Form1.Screen_Preview(0) is called. Clear empties CHECK and makes the same call. Enter moves
' focus like Tab, and focus arriving on the search button starts a search.
Option Strict Off
Option Explicit On
Friend Class Form11
    Inherits System.Windows.Forms.Form
	
	Private Sub 検索開始_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 検索開始.Click
        On Error Resume Next
		
        ' With an empty box, CHECK keeps its previous value and Form1 is not called.
        If Text1.Text = "" Then Exit Sub
        CHECK = Text1.Text
        Form1.Screen_Preview(0)
	End Sub
	
	Private Sub クリア_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles クリア.Click
        On Error Resume Next
		
        CHECK = ""
        Form1.Screen_Preview(0)
	End Sub
	
	Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
		
        If (keyData And System.Windows.Forms.Keys.KeyCode) = System.Windows.Forms.Keys.Enter Then
            If (keyData And (System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt)) = System.Windows.Forms.Keys.None Then
                'システムの自動処理は抑制します
				ProcessTabKey(Not((keyData And System.Windows.Forms.Keys.Shift) = System.Windows.Forms.Keys.Shift))
                Return True
            End If
        End If
		
        Return MyBase.ProcessDialogKey(keyData)
	End Function
	
	''' <summary>
	''' Because Enter moves focus onto this button, tabbing onto it runs the search without a click.
	''' </summary>
	Private Sub 検索開始_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 検索開始.Enter
        On Error Resume Next
		        検索開始_Click(sender, e)
	End Sub
End Class
