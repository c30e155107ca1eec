''' <summary>
''' Describes a filled rectangle kept in page units that paints itself scaled by zoom and shifted by
''' scroll offsets; its color defaults to dark gray.
''' </summary>
Public Class MyBackground
    Inherits Particle
    Implements ICloneable

#Region "Properties"
    Public Property Index() As Integer
    Public Property Left() As Decimal
    Public Property Top() As Decimal
    Public Property Width() As Decimal
    Public Property Height() As Decimal
    Public Property Color() As Color = Drawing.Color.DarkGray
#End Region

#Region "Constructors"
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Only the color is set; the bounds stay zero until SetLocation is called.
    ''' </summary>
    Public Sub New(ByVal myColor As Color)
        MyBase.New()
        Me.Color = myColor
    End Sub

    Public Sub SetLocation(ByVal left As Decimal, ByVal top As Decimal, ByVal width As Decimal, ByVal height As Decimal)
        Me.Left = left
        Me.Top = top
        Me.Width = width
        Me.Height = height
    End Sub
#End Region

#Region "Sub:  Draw - Implementation of draw"
    ''' <summary>
    ''' Position and size are multiplied by zoom and the offsets are subtracted from the position
    ''' only; e.g. Left 50, Width 100, zoom 2, leftOffset 30 gives x 70 and width 200.
    ''' </summary>
    Friend Overrides Sub Draw(ByVal myGraphics As Graphics, ByVal zoom As Decimal, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal myStringFormat As StringFormat, ByVal key As Boolean, ByVal drawToPrinter As Boolean)

        'Account for any scroller horizontal offset values
        Dim myX As Decimal = CType((Me.Left * zoom) - leftOffset, Decimal)
        Dim myY As Decimal = CType((Me.Top * zoom) - topOffset, Decimal)

        Dim myWidth As Decimal = CType(Me.Width * zoom, Decimal)
        Dim myHeight As Decimal = CType(Me.Height * zoom, Decimal)

        Dim pageBrush As SolidBrush = Nothing
        ' The brush is made for each call and released in Finally, even when FillRectangle throws.
        Try
            pageBrush = New SolidBrush(Me.Color)
            myGraphics.FillRectangle(pageBrush, CType(myX, Single), CType(myY, Single), CType(myWidth, Single), CType(myHeight, Single))

        Finally
            If Not pageBrush Is Nothing Then pageBrush.Dispose()
        End Try

    End Sub

#End Region

#Region "IDisposable Support"
    ' To detect redundant calls
    Private disposedValue As Boolean
    ''' <summary>
    ''' The base Dispose runs in Finally, so it is reached even if the local steps throw.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If Not Me.disposedValue Then
                If disposing Then
                End If
            End If
            Me.disposedValue = True
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
#End Region

#Region "Method:  Clone - Creates a copy of the MyBackground object"
    ''' <summary>
    ''' MemberwiseClone copies the numeric fields and the Color structure by value, so changing the
    ''' copy's bounds or color leaves the original as it was.
    ''' </summary>
    Function Clone() As Object Implements System.ICloneable.Clone
        Dim CloneObject As MyBackground = CType(MyBase.MemberwiseClone(), MyBackground)
        Return CloneObject
    End Function

#End Region

End Class
