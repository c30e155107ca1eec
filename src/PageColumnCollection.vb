Imports System.Xml.Serialization

''' <summary>
''' Columns in page order. Disposing the collection disposes every column and then empties it.
''' </summary>
Public Class PageColumnCollection
    Inherits ObjectModel.Collection(Of PageColumn)
    Implements IDisposable

    Private _nextColumnIndex As Integer

    ''' <summary>
    ''' Hands out columns in order, one per call. After the last column it returns Nothing, but the
    ''' counter still advances and is never reset here.
    ''' </summary>
    Public Function AcquireNextColumn() As PageColumn

        Dim col As PageColumn = Nothing
        If Not _nextColumnIndex > Me.Items.Count - 1 Then
            col = Items.Item(_nextColumnIndex)
        End If
        _nextColumnIndex += 1
        Return col
    End Function

    ''' <summary>
    ''' Rejects Nothing and numbers the column by its position. Index is correct only for columns
    ''' added through this method.
    ''' </summary>
    Public Overloads Sub Add(ByVal item As PageColumn)
        ' validate the element to be inserted
        If item Is Nothing Then
            Throw New ArgumentNullException("item")
        End If
        MyBase.Add(item)
        item.Index = Me.Count - 1
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Private disposedValue As Boolean ' To detect redundant calls

    ''' <summary>
    ''' Each column is disposed before the list is cleared, so no column is left undisposed once it
    ''' is dropped.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                For Each item As PageColumn In Me
                    If item IsNot Nothing Then
                        item.Dispose()
                    End If
                Next
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
