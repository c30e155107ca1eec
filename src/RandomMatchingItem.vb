''' <summary>
''' String parts start as String.Empty, so they are never Nothing on a new item; the three images
''' start as Nothing.
''' </summary>
Public Class RandomMatchingItem
    Public Property RightMatchItem As String = String.Empty
    Public Property RichRightMatchItem As String = String.Empty
    Public Property LeftMatchItem As String = String.Empty
    Public Property RichLeftMatchItem As String = String.Empty
    Public Property Match As String = String.Empty
    Public Property Image As Drawing.Image
    Public Property OriginalImage As Drawing.Image
    Public Property Thumbnail As Drawing.Image
End Class

''' <summary>
''' Owns its images: Dispose disposes each non-Nothing entry and empties the list, and a second call
''' does nothing.
''' </summary>
Public Class MatchingImageCollection
    Inherits ObjectModel.Collection(Of MyImage)
    Implements IDisposable

    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                For Each Item As MyImage In Me
                    If Item IsNot Nothing Then Item.Dispose()
                Next
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub


#Region " IDisposable Support "
    ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
