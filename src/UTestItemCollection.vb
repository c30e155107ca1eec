#Region "Imports"
Imports System.Collections.ObjectModel

#End Region


''' <summary>
''' A collection that owns its items, so disposing it disposes every item it still holds.
''' </summary>
Public Class UTestItemCollection
    Inherits Collection(Of UTestItem)
    Implements IDisposable

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                For Each utest As UTestItem In Me
                    ' Collection(Of T) accepts Nothing entries, so those are skipped.
                    If utest IsNot Nothing Then
                        utest.Dispose()
                    End If
                Next
                ' Clearing after the loop, not inside it, keeps the enumeration valid.
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
