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
    ''' <summary>
    ''' A new document with one bracket of 人数 entrants made through Cmd基本 and Form2 (lines drawn
    ''' automatically when 罫線 is True, else names only).
    ''' </summary>
    Friend Function 組合せ作成(ByVal 人数 As Short, Optional ByVal 罫線 As Boolean = True) As Form1
        Dim f2 As Form2 = Global.TnmtPro.exe.My.MyProject.Forms.Form2
        新規().Cmd基本.PerformClick()
        f2.TxtEntry.Text = 人数
        イベント(f2, "TxtEntry_Leave")
        If 罫線 Then f2._OptAuto_1.Checked = True Else f2._OptAuto_2.Checked = True
        f2.CmdOK.PerformClick()
        Application.DoEvents()
        Return 主画面
    End Function

    ''' <summary>
    ''' Runs a form's private event handler as the control's event would.
    ''' </summary>
    Friend Sub イベント(ByVal f As Object, ByVal name As String, Optional ByVal e As EventArgs = Nothing)
        f.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(f, New Object() {f, If(e, EventArgs.Empty)})
    End Sub
End Module
