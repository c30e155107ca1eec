''' <summary>
''' Unlike RandomMatchingItem, the string properties here start as Nothing.
''' </summary>
Public Class RandomOrderItem

    Public Property TextItem As String
    Public Property RichTextItem As String
    ''' <summary>
    ''' Held as text, so a string sort puts "10" before "2".
    ''' </summary>
    Public Property OrderIndex As String
    Public Property Image As Drawing.Image
    Public Property OriginalImage As Drawing.Image
    Public Property Thumbnail As Drawing.Image

End Class

''' <summary>
''' Same disposal rule as MatchingImageCollection: disposes each non-Nothing image, clears the list,
''' and ignores later calls.
''' </summary>
Public Class OrderImageCollection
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
