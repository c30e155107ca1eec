' A RichTextBox whose BeginUpdate turns redraw off with WM_SETREDRAW and whose EndUpdate turns it
' back on and invalidates. No count is kept, so the first EndUpdate always re-enables drawing.
Imports System.Runtime.InteropServices

Public Class MySpeedyRichTextBox
    Inherits RichTextBox
    Private Const WM_SETREDRAW As Integer = 11
    <DllImport("user32.dll")> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As IntPtr
    End Function
    Public Sub BeginUpdate()
        SendMessage(Me.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
    End Sub
    Public Sub EndUpdate()
        SendMessage(Me.Handle, WM_SETREDRAW, 1, IntPtr.Zero)
        Me.Invalidate()
    End Sub

End Class
