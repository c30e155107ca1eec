''' <summary>
''' Holds the word bank's collection of DocWordBankElement items and releases that collection
''' through the IDisposable pattern.
''' </summary>
Public Class SolutionWordBank
    Implements IDisposable

    Public Sub New()

    End Sub

    Public Property WordElements As New MyCollections.TCollection(Of DocWordBankElement)

    Private disposedValue As Boolean 'To detect redundant calls


    ''' <summary>
    ''' disposedValue makes repeated calls do nothing. The collection is disposed only when
    ''' disposing is True, which is what Dispose() passes.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If _wordElements IsNot Nothing Then
                    _wordElements.Dispose()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub


    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
    End Sub


End Class


Public Class SolutionWordBankElement

    Public Sub New()

    End Sub


End Class
