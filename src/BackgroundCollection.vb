''' <summary>
''' A BackgroundCollection is a collection of background objects of a page
''' </summary>
''' <remarks></remarks>
Public Class BackgroundCollection
    Inherits System.Collections.ObjectModel.Collection(Of MyBackground)
    Implements IDisposable
    Implements ICloneable

#Region "Method:  Clone - Creates a copy of the BackgroundCollection object"

    ''' <summary>
    ''' Copies through the base Add, so each copy keeps the Index of its source.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone

        Dim CloneObject As New BackgroundCollection
        Dim CopyBackground As MyBackground
        For ii As Integer = 0 To Me.Count - 1
            CopyBackground = CType(Me.Items(ii), MyBackground)
            CloneObject.Add(CType(CopyBackground.Clone, MyBackground))
        Next

        Return CloneObject

    End Function
#End Region

#Region "IDisposable Support"
    ' To detect redundant calls
    Private disposedValue As Boolean

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Disposes every background it holds, then empties itself. Later calls do nothing.
        If Not Me.disposedValue Then
            If disposing Then
                For Each PageBackground As MyBackground In Me
                    If PageBackground IsNot Nothing Then
                        PageBackground.Dispose()
                    End If
                Next
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
