''' <summary>
''' Builds the outline of a rectangle as four MyLine objects that all share one color and width, and
''' draws them together. The constructor works out each line's end points from left, top, width and
''' height. Draw passes the zoom and offsets on to every line, but only when the border was created
''' visible. Dispose releases the four lines.
''' </summary>
Public Class Border
    Implements IDisposable

#Region "  Instance Variables  "
    Dim m_borderTop As New MyLine
    Dim m_borderRight As New MyLine
    Dim m_borderBottom As New MyLine
    Dim m_borderLeft As New MyLine
    ''' <summary>
    ''' Fixed at construction; it decides whether Draw produces any output.
    ''' </summary>
    Dim m_borderVisible As Boolean
#End Region

#Region "  Constructors  "
    ''' <summary>
    ''' The corners come from the rectangle. For left=10, top=20, width=100, height=50, the top line
    ''' runs (10,20)-(110,20), the left (10,20)-(10,70), the right (110,20)-(110,70) and the bottom
    ''' (10,70)-(110,70).
    ''' </summary>
    Public Sub New(left As Decimal, top As Decimal, width As Decimal, height As Decimal, color As Color, lineWidth As Decimal, visible As Boolean)
        m_borderVisible = visible

        '2 Set the top border 
        m_borderTop.X1 = left
        m_borderTop.X2 = left + width
        m_borderTop.Y1 = top
        m_borderTop.Y2 = top
        m_borderTop.Color = color
        m_borderTop.Width = lineWidth

        '5 Set the left border
        m_borderLeft.X1 = left
        m_borderLeft.X2 = left
        m_borderLeft.Y1 = top
        m_borderLeft.Y2 = top + height
        m_borderLeft.Color = color
        m_borderLeft.Width = lineWidth

        '3 Set the right border
        m_borderRight.X1 = left + width
        m_borderRight.X2 = left + width
        m_borderRight.Y1 = top
        m_borderRight.Y2 = top + height
        m_borderRight.Color = color
        m_borderRight.Width = lineWidth

        '4 Set the bottom border
        m_borderBottom.X1 = left
        m_borderBottom.X2 = left + width
        m_borderBottom.Y1 = top + height
        m_borderBottom.Y2 = top + height
        m_borderBottom.Color = color
        m_borderBottom.Width = lineWidth
    End Sub
#End Region

#Region "  Public Methods  "
    ''' <summary>
    ''' Every line gets the same zoom and offsets, so scaling and shifting stay the same on all four
    ''' sides. An invisible border draws nothing.
    ''' </summary>
    Public Sub Draw(objGraphics As Drawing.Graphics, zoom As Decimal, leftOffset As Integer, topOffset As Integer)
        If m_borderVisible = True Then
            m_borderTop.Draw(objGraphics, zoom, leftOffset, topOffset)
            m_borderLeft.Draw(objGraphics, zoom, leftOffset, topOffset)
            m_borderRight.Draw(objGraphics, zoom, leftOffset, topOffset)
            m_borderBottom.Draw(objGraphics, zoom, leftOffset, topOffset)
        End If
    End Sub
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Each line is checked for Nothing before it is disposed. The flag makes repeated calls
        ' skip the lines.
        If Not Me.disposedValue Then
            If disposing Then
                If m_borderBottom IsNot Nothing Then
                    m_borderBottom.Dispose()
                End If
                If m_borderLeft IsNot Nothing Then
                    m_borderLeft.Dispose()
                End If
                If m_borderRight IsNot Nothing Then
                    m_borderRight.Dispose()
                End If
                If m_borderTop IsNot Nothing Then
                    m_borderTop.Dispose()
                End If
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
