''' <summary>
''' Owns its borders: Dispose disposes each one and clears the list, and later calls do nothing.
''' </summary>
Public Class BorderCollection
    Inherits System.Collections.ObjectModel.Collection(Of MyBorder)
    Implements IDisposable
    Implements ICloneable

#Region "Method:  Clone - Creates a copy of the BorderCollection object"

    ''' <summary>
    ''' Copies through the base Add, so each copy keeps the Index of its source border.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone

        Dim CloneObject As New BorderCollection
        Dim CopyBorder As MyBorder
        For ii As Integer = 0 To Me.Count - 1
            CopyBorder = CType(Me.Items(ii), MyBorder)
            CloneObject.Add(CType(CopyBorder.Clone, MyBorder))
        Next

        Return CloneObject

    End Function
#End Region

#Region "IDisposable Support"
    ' To detect redundant calls
    Private disposedValue As Boolean

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                For Each PageBorder As MyBorder In Me
                    If PageBorder IsNot Nothing Then
                        PageBorder.Dispose()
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
