''' <summary>
''' Shows the wait cursor while it lives: Using New Hourglass ... End Using. Dispose puts back the
''' cursor that was showing.
''' </summary>
Public Class Hourglass
    Implements IDisposable

    Private ReadOnly m_previousCursor As Cursor
    Private disposedValue As Boolean

    Public Sub New()
        m_previousCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not disposedValue Then
            Cursor.Current = m_previousCursor
            disposedValue = True
        End If
    End Sub

End Class
