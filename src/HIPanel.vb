''' <summary>
''' Draws a border in BorderColor and LineType around the whole panel, and sets ResizeRedraw so
''' every resize repaints it. OnPaint lets the base paint first and then draws the border rectangle.
''' WndProc runs after each WM_PAINT the base handles. It takes the window DC, which also covers the
''' non-client area, and calls OnPaint again through it with Bounds, so the border is drawn twice.
''' It then releases the DC.
''' </summary>
Public Class HIPanel
    Inherits System.Windows.Forms.Panel

    Private Const WM_PAINT As Integer = &HF
    Public BorderColor As Color
    Public LineType As ButtonBorderStyle
    Private Declare Function GetWindowDC Lib "user32" (ByVal hWnd As IntPtr) As IntPtr
    Private Declare Function ReleaseDC Lib "user32" (ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
    Public Sub New()
        Me.ResizeRedraw = True
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

        MyBase.OnPaint(e)
        Dim rc As New Rectangle(0, 0, Me.Width, Me.Height)
        ControlPaint.DrawBorder(e.Graphics, rc, BorderColor, LineType)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        MyBase.WndProc(m)

        If m.Msg = WM_PAINT Then
            Dim dc As IntPtr = IntPtr.Zero
            Dim g As Graphics = Nothing
            Try
                dc = GetWindowDC(Me.Handle)
                g = Graphics.FromHdc(dc)
                ' Bounds gives the full panel size, and OnPaint draws the border at the panel's own size.
                OnPaint(New System.Windows.Forms.PaintEventArgs(g, Me.Bounds))
            Catch ex As Exception
            End Try
            g.Dispose()
            ReleaseDC(Me.Handle, dc)
        End If

    End Sub
End Class
