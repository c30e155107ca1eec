Imports System.Xml.Serialization
Imports System.Drawing.Drawing2D
Imports System.Collections.ObjectModel

<Serializable()> _
Public Class ParticleCollection
    Inherits Collection(Of Particle)
    Implements IDisposable

    ''' <summary>
    ''' Two passes. Every item is drawn first, and only then, and only for printer output, do
    ''' evaluation items get their obscured text. That text is therefore drawn over everything else
    ''' in the column.
    ''' </summary>
    Friend Sub Draw(ByVal objGraphics As Graphics, ByVal zoom As Decimal, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal myStringFormat As StringFormat, ByVal key As Boolean, ByVal drawToPrinter As Boolean)

        For Each item As Particle In Me
            item.Draw(objGraphics, zoom, leftOffset, topOffset, myStringFormat, key, drawToPrinter)
        Next

        If drawToPrinter Then
            For Each item As Particle In Me
                If item.IsEvaluationItem Then
                    item.DrawObscuredText(objGraphics, CSng(zoom), leftOffset, topOffset)
                End If
            Next
        End If
    End Sub


#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Private disposedValue As Boolean ' To detect redundant calls

    ''' <summary>
    ''' Disposes each item and then empties the list, so a disposed item cannot be drawn again
    ''' through this collection.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                For Each item As Particle In Me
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
