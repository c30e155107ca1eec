' Keeps RichTextLabel items in order, lets them be found by index or by a string key, and disposes
' every held label when the collection itself is disposed.
Imports System.Collections.ObjectModel

Public Class RichTextLabelCollection
    Inherits Collection(Of RichTextLabel)
    Implements IDisposable


#Region "Add"

    Public Overloads Sub Add(ByVal item As RichTextLabel)

        If item Is Nothing Then
            Throw New ArgumentNullException("item")
        End If

        MyBase.Add(item)
        ' Index is the item's position right after the append, e.g. 0 for the first item added.
        item.Index = Me.Count - 1

    End Sub

    Public Overloads Sub Add(ByVal item As RichTextLabel, ByVal key As String)

        If item Is Nothing Then
            Throw New ArgumentNullException("item")
        End If

        MyBase.Add(item)
        ' This overload sets only Key; Index keeps whatever value the label already had.
        item.Key = key

    End Sub

#End Region

#Region "Item"

    Default Public Overloads ReadOnly Property Item(ByVal key As String) As RichTextLabel
        Get
            ' Linear scan that returns the first label whose Key matches, so a duplicate key hides
            ' later labels, and no match yields Nothing.
            For Each currentItem As RichTextLabel In Me
                If currentItem.Key = key Then
                    Return currentItem
                End If
            Next
            Return Nothing
        End Get
    End Property

#End Region

    ' To detect redundant calls
    Private disposedValue As Boolean

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                For Each rtl As RichTextLabel In Me
                    If rtl IsNot Nothing Then
                        rtl.Dispose()
                    End If
                Next
                ' Emptying the list after disposing keeps disposed labels from being reached
                ' through the collection.
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code. Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
