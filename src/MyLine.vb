''' <summary>
''' A straight line between (X1, Y1) and (X2, Y2) in unzoomed drawing units. Width is the stroke
''' width, in the same units.
''' </summary>
Public Class MyLine
    Inherits Particle
    Implements ICloneable

    Public Property X1 As Decimal
    Public Property X2 As Decimal
    Public Property Y1 As Decimal
    Public Property Y2 As Decimal
    Public Property Color As Color = Drawing.Color.Black
    Public Property Visible As Boolean = True
    Public Property Width As Decimal = 1

    ''' <summary>
    ''' The same answer-key filter as MyLabel: ordinary lines on every pass, answer-key lines only
    ''' on the key and hide-on-key lines only off it.
    ''' </summary>
    Friend Overrides Sub Draw(myGraphics As Graphics, zoom As Decimal, leftOffset As Integer, topOffset As Integer, myStringFormat As StringFormat, key As Boolean, drawToPrinter As Boolean)
        If (Not IsAnswerKey AndAlso Not IsHideOnKey) OrElse (IsAnswerKey AndAlso key) OrElse (IsHideOnKey AndAlso Not key) Then
            Draw(myGraphics, zoom, leftOffset, topOffset)
        End If
    End Sub

    ''' <summary>
    ''' Scales the ends and the stroke by zoom, then shifts them by the offsets. A hidden line
    ''' draws nothing.
    ''' </summary>
    Friend Overloads Sub Draw(myGraphics As Graphics, zoom As Decimal, leftOffset As Integer, topOffset As Integer)
        If Not Visible Then Exit Sub
        Using myPen As New Pen(Color, CSng(Math.Max(Width * zoom, 0.1D)))
            myGraphics.DrawLine(myPen, CSng(X1 * zoom - leftOffset), CSng(Y1 * zoom - topOffset), CSng(X2 * zoom - leftOffset), CSng(Y2 * zoom - topOffset))
        End Using
    End Sub

    Public Function Clone() As Object Implements ICloneable.Clone
        Return MemberwiseClone()
    End Function

End Class

''' <summary>
''' Owns its lines: Dispose disposes every one of them. Clone copies each line.
''' </summary>
Public Class LineCollection
    Inherits ObjectModel.Collection(Of MyLine)
    Implements IDisposable
    Implements ICloneable

    Public Function Clone() As Object Implements ICloneable.Clone
        Dim result As New LineCollection
        For Each line As MyLine In Me
            result.Add(CType(line.Clone, MyLine))
        Next
        Return result
    End Function

    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue AndAlso disposing Then
            For Each line As MyLine In Me
                If line IsNot Nothing Then line.Dispose()
            Next
            Clear()
        End If
        disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
