' Describes a border kept in page units as a box, its line width and color, and flags for which of
' its four sides exist. Draw turns the box into left, right, top and bottom edges and hands them,
' with zoom and scroll offsets, to one of two Utilities routines, chosen by Rounded. Clone gives
' an independent copy of the fields declared here.
Imports Telerik.WinControls.UI
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D

Public Class MyBorder
    Inherits Particle
    Implements ICloneable

#Region "Properties"
    ''' <summary>
    ''' Backing field for Style, which starts as "Solid".
    ''' </summary>
    Private _style As String = "Solid"
    Public Property Index() As Integer

    ''' <summary>
    ''' The four side flags all start True and are passed straight to the drawing routines, so a new
    ''' border has every side.
    ''' </summary>
    Public Property HasTop() As Boolean = True
    Public Property HasBottom() As Boolean = True
    Public Property HasLeft() As Boolean = True
    Public Property HasRight() As Boolean = True

    Public Property Top() As Decimal
    Public Property Height() As Decimal
    Public Property Width() As Decimal
    Public Property Left() As Decimal
    ''' <summary>
    ''' Border color, dark gray unless set.
    ''' </summary>
    Public Property MyColor() As Color = Color.DarkGray
    Public Property LineWidth() As Decimal
    Public Property Padding() As Decimal

    Public Property Style() As String
        Get
            Return _style
        End Get
        Set(ByVal value As String)
            _style = value
        End Set
    End Property
    Public Property Rounded() As Boolean
#End Region

#Region "Constructors"
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Only height and color are set here; Top, Left, Width and LineWidth stay zero until assigned.
    ''' </summary>
    Public Sub New(ByVal height As Integer, ByVal myColor As Color)
        MyBase.New()
        Me.Height = height
        Me.MyColor = myColor
    End Sub
#End Region

    Public Sub SetLocation(ByVal myX1 As Integer, ByVal myX2 As Integer, ByVal myY1 As Integer, ByVal myY2 As Integer)
    End Sub

#Region "Sub:  Draw - Implementation of draw"


    ''' <summary>
    ''' Edges are worked out in unscaled page units, and zoom and offsets are applied by the
    ''' Utilities routine; e.g. Left 10, Width 80, Top 5, Height 20 gives Right 90 and bottom 25.
    ''' </summary>
    Friend Overrides Sub Draw(ByVal myGraphics As Graphics, ByVal zoom As Decimal, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal myStringFormat As StringFormat, ByVal key As Boolean, ByVal drawToPrinter As Boolean)

        '*************************************************************************************
        ' Draw function for MyBorder objects
        '************************************************************************************
        If myGraphics Is Nothing Then
            Throw New ArgumentNullException("graphics")
        End If

        Dim Top As Decimal = Me.Top
        Dim Left As Decimal = Me.Left
        Dim Right As Decimal = Me.Left + Me.Width
        Dim myWidth As Decimal = Me.Width
        Dim myHeight As Decimal = Me.Height
        Dim myBottom As Decimal = Me.Top + Me.Height
        Dim lnWidth As Decimal = Me.LineWidth
        Dim lnColor As Color = Me.MyColor

        ' Rounded selects the rounded routine, which also gets the height, while the rectangular
        ' one gets the edges only.
        If Me.Rounded = False Then
            Utilities.DrawBorderRectangular(myGraphics, Left, Right, Top, myBottom, zoom, leftOffset, topOffset,
                                            Me.HasLeft, Me.HasRight, Me.HasTop, Me.HasBottom, lnWidth, lnColor)
        Else
            Utilities.DrawBorderRounded(myGraphics, Left, Right, Top, myBottom, myHeight, zoom, leftOffset, topOffset,
                                        Me.HasLeft, Me.HasRight, Me.HasTop, Me.HasBottom, lnWidth, lnColor)
        End If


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

#Region "Method:  Clone - Creates a copy of the MyBorder object"
    ''' <summary>
    ''' All fields declared in this class are values or strings, so the shallow copy can be changed
    ''' without touching the original.
    ''' </summary>
    Function Clone() As Object Implements System.ICloneable.Clone
        Dim CloneObject As MyBorder = CType(MyBase.MemberwiseClone(), MyBorder)
        Return CloneObject
    End Function


#End Region

End Class
