''' <summary>
''' Holds a page's labels, assigns each label its position as Index when added through the
''' one-argument Add, and finds labels by Key with a linear scan. Clone builds a new collection of
''' label copies, and Dispose disposes every non-null label before emptying the list.
''' </summary>
Public Class LabelCollection
    Inherits System.Collections.ObjectModel.Collection(Of MyLabel)
    Implements IDisposable
    Implements ICloneable

#Region "IDisposable Support"
    ' To detect redundant calls
    Private disposedValue As Boolean

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The flag makes a second Dispose call a no-op, so labels are never disposed twice through
        ' this collection.
        If Not Me.disposedValue Then
            If disposing Then
                For Each PageLabel As MyLabel In Me
                    If PageLabel IsNot Nothing Then
                        PageLabel.Dispose()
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

#Region "Method:  Clone - Creates a copy of the LabelCollection object"

    Public Function Clone() As Object Implements System.ICloneable.Clone

        Dim CloneObject As New LabelCollection
        Dim CopyLabel As MyLabel
        For ii As Integer = 0 To Me.Count - 1
            CopyLabel = CType(Me.Items(ii), MyLabel)
            ' Adding through this class's own Add renumbers each copy's Index by its position in
            ' the new collection.
            CloneObject.Add(CType(CopyLabel.Clone, MyLabel))
        Next
        Return CloneObject

    End Function
#End Region

    ''' <summary>
    ''' Index is set after the base Add, so it equals the new position; e.g. a third label gets 2.
    ''' The base Add is not overridable, so adding through a Collection(Of MyLabel) reference skips
    ''' this and leaves Index unchanged.
    ''' </summary>
    Public Overloads Sub Add(ByVal item As MyLabel)
        If item Is Nothing Then
            Throw New ArgumentNullException("item")
        End If
        MyBase.Add(item)
        item.Index = Count - 1
    End Sub

    ''' <summary>
    ''' Stores the key but leaves Index as it was.
    ''' </summary>
    Public Overloads Sub Add(ByVal item As MyLabel, ByVal key As String)
        If item Is Nothing Then
            Throw New ArgumentNullException("item")
        End If
        MyBase.Add(item)
        item.Key = key
    End Sub

    ''' <summary>
    ''' Returns the first label whose Key matches, so with duplicate keys the later ones are
    ''' unreachable here; returns Nothing when none match.
    ''' </summary>
    Default Public Overloads ReadOnly Property Item(ByVal key As String) As MyLabel
        Get
            For Each Label As MyLabel In Me
                If Label.Key = key Then Return Label
            Next
            Return Nothing
        End Get
    End Property

End Class
