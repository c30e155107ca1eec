Namespace MyCollections

    ''' <summary>
    ''' A list of items: Clone copies every item that can clone itself, and Dispose disposes every
    ''' item that can be disposed; the items stay in the list.
    ''' </summary>
    <Serializable()>
    Public Class TCollection(Of T)
        Inherits ObjectModel.Collection(Of T)
        Implements ICloneable, IDisposable

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim myClone = DirectCast(Activator.CreateInstance(Me.GetType()), TCollection(Of T))
            For Each item As T In Me
                Dim cloneable = TryCast(item, ICloneable)
                If cloneable IsNot Nothing Then
                    myClone.Add(DirectCast(cloneable.Clone(), T))
                Else
                    myClone.Add(item)
                End If
            Next
            Return myClone
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            For Each item As T In Me
                Dim disposable = TryCast(item, IDisposable)
                If disposable IsNot Nothing Then
                    disposable.Dispose()
                End If
            Next
            GC.SuppressFinalize(Me)
        End Sub

    End Class

End Namespace
