''' <summary>
''' Holds the ordered lines of laid-out rich text and their combined Height, which is stored rather
''' than derived from the lines. Clone deep-copies each line through its own Clone and copies the
''' height; Dispose releases every line and empties the collection.
''' </summary>
<Serializable()> Public Class RichTextLineCollection
    Inherits ObjectModel.Collection(Of MyRichTextLine)
    Implements IDisposable
    Implements ICloneable

    Private _height As Decimal

    Public Property Height As Decimal
        Get
            Return _height
        End Get
        Set(ByVal Value As Decimal)
            _height = Value
        End Set
    End Property


    Private disposedValue As Boolean
    ' To detect redundant calls

    '        IDisposable
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Only the first call does any work; Nothing entries are skipped, and clearing afterwards
        ' keeps the disposed lines from being reused.
        If Not disposedValue Then
            If disposing Then
                For Each myItem As MyRichTextLine In Me
                    If myItem IsNot Nothing Then
                        myItem.Dispose()
                    End If
                Next myItem
                Me.Clear()
            End If
        End If
        disposedValue = True
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim myClone As New RichTextLineCollection
        For Each i As MyRichTextLine In Me
            myClone.Add(CType(i.Clone, MyRichTextLine))
        Next
        myClone.Height = Height
        Return myClone
    End Function
End Class
