' A RichTextBox that can stop redrawing during bulk edits and then put the view back as it was.
' SuspendPainting saves the selection, the scroll position and the event mask, then turns redraw
' off with WM_SETREDRAW. ResumePainting restores all three, turns redraw back on and invalidates.
' The _Painting flag turns a repeated call to either method into a no-op, so calls must come in
' pairs and cannot nest.
Imports System.Runtime.InteropServices

Public Class MyFastRichTextBox
    Inherits RichTextBox

    Private Const WM_USER As Integer = &H400
    Private Const WM_SETREDRAW As Integer = 11
    Private Const EM_GETEVENTMASK As Integer = WM_USER + 59
    Private Const EM_SETEVENTMASK As Integer = WM_USER + 69
    Private Const EM_GETSCROLLPOS As Integer = (WM_USER + 221)
    Private Const EM_SETSCROLLPOS As Integer = (WM_USER + 222)

    ''' <summary>
    ''' EM_GETSCROLLPOS fills this through the ByRef Point overload, and EM_SETSCROLLPOS later sends
    ''' it back unchanged.
    ''' </summary>
    Private _ScrollPoint As Point

    Private _Painting As Boolean = True
    Private _EventMask As IntPtr
    Private _SuspendIndex As Integer = 0
    Private _SuspendLength As Integer = 0

    <DllImport("user32.dll")> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Point) As IntPtr
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As IntPtr
    End Function

    Public Sub SuspendPainting()
        If _Painting = True Then
            _SuspendIndex = Me.SelectionStart
            _SuspendLength = Me.SelectionLength
            SendMessage(Me.Handle, EM_GETSCROLLPOS, 0, _ScrollPoint)
            SendMessage(Me.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
            _EventMask = SendMessage(Me.Handle, EM_GETEVENTMASK, 0, IntPtr.Zero)
            _Painting = False
        End If
    End Sub

    Public Sub ResumePainting()
        If _Painting = False Then
            ' Changing the selection may move the view, so the saved scroll position is applied
            ' after it.
            Me.Select(_SuspendIndex, _SuspendLength)
            SendMessage(Me.Handle, EM_SETSCROLLPOS, 0, _ScrollPoint)
            SendMessage(Me.Handle, EM_SETEVENTMASK, 0, _EventMask)
            SendMessage(Me.Handle, WM_SETREDRAW, 1, IntPtr.Zero)
            _Painting = True
            Me.Invalidate()
        End If
    End Sub

    Private Sub InitializeComponent()
        SuspendLayout()
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        ResumeLayout(False)

    End Sub

End Class
