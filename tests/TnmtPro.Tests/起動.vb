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
    ''' The main window on a new, empty document, with no answers left for dialogs.
    ''' </summary>
    Friend Function 新規() As Form1
        応答()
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

    ''' <summary>
    ''' A mouse press and release on grid g, at row r and column c (-1 is a header), through the
    ''' grid's own mouse handling in Mono's order (press, click, release), so that it raises the
    ''' events Mono's grid raises for a click.
    ''' </summary>
    Friend Sub グリッドクリック(ByVal g As DataGridView, ByVal r As Integer, ByVal c As Integer, ByVal b As MouseButtons, Optional ByVal 押す As Boolean = True, Optional ByVal 離す As Boolean = True)
        Dim x As Integer = If(c < 0, g.RowHeadersWidth \ 2, g.GetColumnDisplayRectangle(c, False).X + 4)
        Dim y As Integer = If(r < 0, g.ColumnHeadersHeight \ 2, g.GetRowDisplayRectangle(r, False).Y + 4)
        For Each m As String In {If(押す, "OnMouseDown", ""), If(離す, "OnMouseClick", ""), If(離す, "OnMouseUp", "")}.Where(Function(n) n <> "")
            GetType(DataGridView).GetMethod(m, 隠).Invoke(g, {New MouseEventArgs(b, 1, x, y, 0)})
        Next
    End Sub

    Private Const 隠 As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    Friend ReadOnly 見た画面 As New List(Of String)
    Private ReadOnly 答え As New Queue(Of Object)
    Private WithEvents 番人 As New Timer With {.Interval = 100, .Enabled = True}

    ''' <summary>
    ''' Answers for the program's next modal windows, in order; 見た画面 starts empty.
    ''' </summary>
    Friend Sub 応答(ParamArray a() As Object)
        答え.Clear() : 見た画面.Clear()
        Array.ForEach(a, AddressOf 答え.Enqueue)
    End Sub

    ''' <summary>
    ''' Answers each modal window (MsgBox, InputBox, file dialog, the program's own) with the next
    ''' answer: a button's text clicks it, a Sub is run on the window, other text goes into its text
    ''' or file name box, then OK (Open, Save). With no answer that fits a message box gets Cancel,
    ''' No or OK and any other window is closed, so no test can hang. 見た画面 keeps what each showed:
    ''' the message, the file dialog's class, else its controls' texts. Clicks wait until the tick
    ''' returns, so that a window they open runs its loop outside it.
    ''' </summary>
    Private Sub 番人_Tick() Handles 番人.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal And x.Visible And Not 読込中(x)).ToArray()
            Dim t As Type = f.GetType()
            Dim bs As Button() = f.Controls.OfType(Of Button)().ToArray()
            Dim tb As Object = f.Controls.Cast(Of Object)().FirstOrDefault(Function(c) TypeOf c Is TextBox Or TypeOf c Is ComboBox AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
            Dim a As Object = If(答え.Count > 0, 答え.Dequeue(), "")
            Dim b As IButtonControl = Nothing
            見た画面.Add(If(t.Name = "MessageBoxForm", t.GetField("msgbox_text", 隠).GetValue(f), If(t.Name = "DialogForm", t.GetField("owner", 隠).GetValue(f).GetType().Name, String.Join("|", f.Controls.Cast(Of Control).Select(Function(c) c.Text)))))
            If TypeOf a Is [Delegate] Then
                f.BeginInvoke(a, f) : Continue For
            ElseIf bs.Any(Function(x) x.Text = a) Then
                b = bs.First(Function(x) x.Text = a)
            ElseIf a <> "" And tb IsNot Nothing Then
                tb.Text = a : b = f.AcceptButton
            ElseIf t.Name = "MessageBoxForm" Then
                b = bs.OrderBy(Function(x) Array.IndexOf({"OK", "No", "Cancel"}, x.Text)).Last()
            End If
            If b Is Nothing Then f.Close() Else f.BeginInvoke(New Action(AddressOf b.PerformClick))
        Next
    End Sub

    ''' <summary>
    ''' True while Mono's file dialog f still reads its folder on a worker thread, which fails
    ''' (and ends the test run) when the dialog is closed before it is done.
    ''' </summary>
    Private Function 読込中(ByVal f As Form) As Boolean
        Dim v As Control = f.Controls.Cast(Of Control)().FirstOrDefault(Function(c) c.GetType().Name = "MWFFileView")
        If v Is Nothing Then Return False
        Dim vfs As Object = v.GetType().GetField("vfs", 隠).GetValue(v)
        Dim w As Threading.Thread = vfs.GetType().GetField("worker", 隠).GetValue(vfs)
        Return w IsNot Nothing AndAlso w.IsAlive
    End Function
End Module
