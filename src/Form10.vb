' Shows the shared error message emsg in Text1 when the form loads, leaving the box unchanged when
' emsg is empty.
Option Strict Off
Option Explicit On

Partial Friend Class Form10
    Inherits System.Windows.Forms.Form


    Private Sub Form10_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        If emsg = "" Then Exit Sub
        Text1.Text = emsg
    End Sub
End Class
