' A DataGridView in which Enter moves to the next cell like Tab and Shift+Enter moves back, both
' while a cell is being edited and while the grid itself has focus.
Option Strict On
Option Explicit On


Imports System.Security.Permissions

Public Class NewDataGrid
    Inherits DataGridView

    <UIPermission(SecurityAction.Demand, Window:=UIPermissionWindow.AllWindows)>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean

        ' Enter with Ctrl or Alt goes on to normal handling. When ProcessTabKey does not move the
        ' focus, a Tab keystroke is sent instead.
        If (keyData And Keys.KeyCode) = Keys.Return AndAlso (keyData And (Keys.Control Or Keys.Alt)) = Keys.None Then
            Dim handled As Boolean = ProcessTabKey(Keys.Tab Or (keyData And Keys.Shift))
            If Not handled Then
                SendKeys.Send("{TAB}")
            End If
            Return True
        End If

        Return MyBase.ProcessDialogKey(keyData)

    End Function

    <SecurityPermission(SecurityAction.Demand, Flags:=SecurityPermissionFlag.UnmanagedCode)>
    Protected Overrides Function ProcessDataGridViewKey(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean

        ' Unlike the dialog-key path, this path also turns Enter with Ctrl or Alt into a Tab.
        If (e.KeyCode = Keys.Return) Then
            Dim handled As Boolean = ProcessTabKey(Keys.Tab Or (e.KeyData And Keys.Shift))
            If Not handled Then
                SendKeys.Send("{TAB}")
            End If
            Return True
        End If
        Return MyBase.ProcessDataGridViewKey(e)

    End Function
    Public Sub New()

    End Sub

End Class
