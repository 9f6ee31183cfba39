Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices
Imports TnmtPro.exe

''' <summary>
''' Starts the program once as its own start does (MyApplication.OnCreateMainForm) and shows the
''' main window, so that tests drive the same Form1 that a user sees.
''' </summary>
Friend Module 起動
    Private 主画面 As Form1

    Friend Function 本体() As Form1
        If 主画面 Is Nothing Then
            Dim app As New Global.TnmtPro.exe.My.MyApplication()
            GetType(WindowsFormsApplicationBase).GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
            主画面 = GetType(WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app, Nothing)
            主画面.Show()
            Application.DoEvents()
        End If
        Return 主画面
    End Function

    ''' <summary>
    ''' The main window on a new, empty document.
    ''' </summary>
    Friend Function 新規() As Form1
        本体().新規作成()
        Return 主画面
    End Function

    ''' <summary>
    ''' True when the sheet image holds a pixel other than the paper colour inside the rectangle (in
    ''' twips of the document).
    ''' </summary>
    Friend Function 描画あり(ByVal l As Single, ByVal t As Single, ByVal w As Single, ByVal h As Single) As Boolean
        Dim bmp As Bitmap = 主画面.用紙.Image
        Dim r As Single = admin.SRate / 100 / TwipsPerPixelX
        Dim x, y As Integer
        Dim bg As Integer = 主画面.用紙.BackColor.ToArgb()
        For x = Math.Max(0, CInt(l * r)) To Math.Min(bmp.Width - 1, CInt((l + w) * r))
            For y = Math.Max(0, CInt(t * r)) To Math.Min(bmp.Height - 1, CInt((t + h) * r))
                If bmp.GetPixel(x, y).ToArgb() <> bg Then Return True
            Next y
        Next x
        Return False
    End Function
End Module
