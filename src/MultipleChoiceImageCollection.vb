''' <summary>
''' The images of the choices in the multiple choice editor. Owns them: Dispose disposes each
''' non-Nothing entry and empties the list, and a second call does nothing.
''' </summary>
Public Class MultipleChoiceImageCollection
    Inherits ObjectModel.Collection(Of MyImage)
    Implements IDisposable

    Private disposedValue As Boolean ' To detect redundant calls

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

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
