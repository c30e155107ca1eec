' Holds the geometry and layout cursor of one column on a page, together with the particles drawn
' into it and an optional vertical divider line. The constructors work out outer, padded and inner
' bounds from a position, a size and four paddings. They put the cursor at the padded top and at
' the padded left, or at the padded right for right-to-left answer sheets, and store element
' spacing scaled from layout properties. Setting CurrentYPosition keeps SpaceRemaining in step as
' content moves the cursor down. Draw paints the particles first and the line over them, and
' Dispose releases both.
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization
Imports ZallaLor.RalleFen.Enumerations

Public Class PageColumn
    Implements IDisposable

    ''' <summary>
    ''' PageColumnCollection.Add sets this to the column's zero-based position in that collection.
    ''' </summary>
    Private _index As Integer
    Private _pageIndex As Integer
    Private _numberOfColumns As Integer


    Public Property Index() As Integer
        Get
            Return _index
        End Get
        Set(ByVal Value As Integer)
            _index = Value
        End Set
    End Property
    Public Property PageIndex() As Integer
        Get
            Return _pageIndex
        End Get
        Set(ByVal Value As Integer)
            _pageIndex = Value
        End Set
    End Property
    Public Property NumberOfColumns() As Integer
        Get
            Return _numberOfColumns
        End Get
        Set(ByVal value As Integer)
            _numberOfColumns = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only, so the collection lives as long as the column and is disposed with it; callers
    ''' add particles to it rather than replacing it.
    ''' </summary>
    Private _particles As New ParticleCollection
    Public ReadOnly Property Particles() As ParticleCollection
        Get
            Return _particles
        End Get

    End Property

    ''' <summary>
    ''' Created with the column, so CreateLine and Draw use it directly. A line assigned through
    ''' VerticalLine is disposed by this column's Dispose.
    ''' </summary>
    Private _verticalLine As New MyLine

    Public Property VerticalLine() As MyLine
        Get
            Return _verticalLine
        End Get
        Set(ByVal value As MyLine)
            _verticalLine = value
        End Set
    End Property

    Private _top As Decimal
    Public Property Top() As Decimal
        Get
            Return _top
        End Get
        Set(ByVal value As Decimal)
            _top = value
        End Set
    End Property

    Private _height As Decimal
    Public Property Height() As Decimal
        Get
            Return _height
        End Get
        Set(ByVal value As Decimal)
            _height = value
        End Set
    End Property

    Private _width As Decimal
    Public Property Width() As Decimal
        Get
            Return _width
        End Get
        Set(ByVal value As Decimal)
            _width = value
        End Set
    End Property

    Private _innerWidth As Decimal
    Public Property InnerWidth() As Decimal
        Get
            Return _innerWidth
        End Get
        Set(ByVal value As Decimal)
            _innerWidth = value
        End Set
    End Property

    Private _innerHeight As Decimal
    Public Property InnerHeight() As Decimal
        Get
            Return _innerHeight
        End Get
        Set(ByVal value As Decimal)
            _innerHeight = value
        End Set
    End Property

    Private _left As Decimal
    Public Property Left() As Decimal
        Get
            Return _left
        End Get
        Set(ByVal value As Decimal)
            _left = value
        End Set
    End Property

    Private _right As Decimal
    Public Property Right() As Decimal
        Get
            Return _right
        End Get
        Set(ByVal value As Decimal)
            _right = value
        End Set
    End Property

    Private _paddedLeft As Decimal
    Public Property PaddedLeft() As Decimal
        Get
            Return _paddedLeft
        End Get
        Set(ByVal value As Decimal)
            _paddedLeft = value
        End Set
    End Property

    Private _paddedRight As Decimal
    Public Property PaddedRight() As Decimal
        Get
            Return _paddedRight
        End Get
        Set(ByVal value As Decimal)
            _paddedRight = value
        End Set
    End Property

    Private _subColumnPaddedRight As Decimal
    Public Property SubColumnPaddedRight() As Decimal
        Get
            Return _subColumnPaddedRight
        End Get
        Set(ByVal value As Decimal)
            _subColumnPaddedRight = value
        End Set
    End Property

    Private _numberRightIndentedMargin As Decimal
    Public Property RightNumberIndent() As Decimal
        Get
            Return _numberRightIndentedMargin
        End Get
        Set(ByVal Value As Decimal)
            _numberRightIndentedMargin = Value
        End Set
    End Property

    Private _paddedTop As Decimal
    Public Property PaddedTop() As Decimal
        Get
            Return _paddedTop
        End Get
        Set(ByVal value As Decimal)
            _paddedTop = value
        End Set
    End Property

    Private _currentXPosition As Decimal
    Public Property CurrentXPosition() As Decimal
        Get
            Return _currentXPosition
        End Get
        Set(ByVal value As Decimal)
            _currentXPosition = value
        End Set
    End Property

    Private _currentYPosition As Decimal
    ''' <summary>
    ''' Setting this also recomputes SpaceRemaining, so InnerHeight and PaddedTop must already hold their
    ''' final values.
    ''' </summary>
    Public Property CurrentYPosition() As Decimal
        Get
            Return _currentYPosition
        End Get
        Set(ByVal value As Decimal)
            _currentYPosition = value
            ' Example: PaddedTop 100, InnerHeight 500, CurrentYPosition 160 gives 500 - (160 - 100) =
            ' 440 left.
            _spaceRemaining = _innerHeight - (_currentYPosition - _paddedTop)
        End Set
    End Property

    Private _indent As Decimal
    Public Property Indent() As Decimal
        Get
            Return _indent
        End Get
        Set(ByVal value As Decimal)
            _indent = value
        End Set
    End Property

    Private _subIndent As Decimal
    Public Property SubIndent() As Decimal
        Get
            Return _subIndent
        End Get
        Set(ByVal value As Decimal)
            _subIndent = value
        End Set
    End Property

    ''' <summary>
    ''' Each set of CurrentYPosition overwrites this, so a value assigned here lasts only until the
    ''' cursor next moves vertically.
    ''' </summary>
    Private _spaceRemaining As Decimal
    Public Property SpaceRemaining() As Decimal
        Get
            Return _spaceRemaining
        End Get
        Set(ByVal value As Decimal)
            _spaceRemaining = value
        End Set
    End Property

    Private _verticalElementSpacing As Decimal
    Public Property VerticalElementSpacing() As Decimal
        Get
            Return _verticalElementSpacing
        End Get
        Set(ByVal value As Decimal)
            _verticalElementSpacing = value
        End Set
    End Property

    Private _horizontalElementSpacing As Decimal
    Public Property HorizontalElementSpacing() As Decimal
        Get
            Return _horizontalElementSpacing
        End Get
        Set(ByVal value As Decimal)
            _horizontalElementSpacing = value
        End Set
    End Property

    Private _marksPadding As Decimal
    Public Property MarksPadding() As Decimal
        Get
            Return _marksPadding
        End Get
        Set(ByVal Value As Decimal)
            _marksPadding = Value
        End Set
    End Property

    Private _numberingIndent As Decimal
    Public Property NumberingLeft() As Decimal
        Get
            Return _numberingIndent
        End Get
        Set(ByVal value As Decimal)
            _numberingIndent = value
        End Set
    End Property

    Private _marksRightIndent As Decimal
    Public Property MarksRightIndent() As Decimal
        Get
            Return _marksRightIndent
        End Get
        Set(ByVal Value As Decimal)
            _marksRightIndent = Value
        End Set
    End Property

    Private _marksLeftIndent As Decimal
    Public Property MarksLeftIndent() As Decimal
        Get
            Return _marksLeftIndent
        End Get
        Set(ByVal Value As Decimal)
            _marksLeftIndent = Value
        End Set
    End Property

    Private _marksLeftWidth As Decimal
    Public Property MarksLeftWidth() As Decimal
        Get
            Return _marksLeftWidth
        End Get
        Set(ByVal Value As Decimal)
            _marksLeftWidth = Value
        End Set
    End Property

    Private _subNumberingWidth As Decimal
    Public Property SubNumberingWidth() As Decimal
        Get
            Return _subNumberingWidth
        End Get
        Set(ByVal Value As Decimal)
            _subNumberingWidth = Value
        End Set
    End Property

    ''' <summary>
    ''' Leaves every measurement at zero, with an empty particle collection and a line that has not
    ''' been placed.
    ''' </summary>
    Sub New()

    End Sub

    ''' <summary>
    ''' Answer-sheet layout. Example: left 50, width 300, left padding 10 and right padding 20 give
    ''' Right 350, InnerWidth 270, PaddedLeft 60 and PaddedRight 330.
    ''' </summary>
    Sub New(ByVal left As Decimal, ByVal top As Decimal, ByVal width As Decimal, ByVal height As Decimal, ByVal leftPadding As Decimal, ByVal rightPadding As Decimal, ByVal topPadding As Decimal, ByVal bottomPadding As Decimal, ByVal lineVisible As Boolean, ByVal layoutProperties As AnswerSheetLayoutProperties, ByVal numberOfColumns As Integer)

        Me.Left = left
        Me.Width = width
        Me.Right = left + width
        Me.InnerWidth = width - leftPadding - rightPadding
        Me.PaddedLeft = Me.Left + leftPadding
        Me.PaddedRight = Me.Right - rightPadding

        Me.Top = top
        Me.PaddedTop = top + topPadding
        Me.Height = height
        ' The cursor starts at the padded top, so the first element sits below the top padding.
        Me.CurrentYPosition = top + topPadding
        ' In right-to-left layout the horizontal cursor starts at the padded right edge rather
        ' than the padded left.
        If MyGlobalVariables.IsRightToLeft Then
            Me.CurrentXPosition = Me.PaddedRight
        Else
            Me.CurrentXPosition = Me.PaddedLeft
        End If
        ' Example: height 700 with top padding 15 and bottom padding 25 gives InnerHeight 660.
        Me.InnerHeight = height - topPadding - bottomPadding

        ' CurrentYPosition's setter worked out SpaceRemaining above, before InnerHeight was set.
        ' It is set again here so the column starts with its full inner height.
        Me.SpaceRemaining = Me.InnerHeight
        ' Both spacings are stored already scaled by ScalingUtilities.ScaleDrawingValue, so code
        ' that reads them should not scale them again.
        Me.VerticalElementSpacing = ScalingUtilities.ScaleDrawingValue(layoutProperties.VerticalElementSpacing)

        Me.HorizontalElementSpacing = ScalingUtilities.ScaleDrawingValue(layoutProperties.HorizontalElementSpacing)
        Me.NumberOfColumns = numberOfColumns


        ' The line needs both this argument and the layout flag that CreateLine checks. When
        ' lineVisible is False, CreateLine is not called and the line keeps its default state.
        If lineVisible Then
            Me.CreateLine(layoutProperties.ColumnVerticalLinesVisible, layoutProperties.ColumnLineColor)
        End If
    End Sub

    ''' <summary>
    ''' Document layout. Bounds are worked out as in the answer-sheet overload, but the cursor
    ''' always starts at the padded left, horizontal spacing is fixed at zero, and the line flag
    ''' comes from ColumnLineVisible.
    ''' </summary>
    Sub New(ByVal left As Decimal, ByVal top As Decimal, ByVal width As Decimal, ByVal height As Decimal, ByVal leftPadding As Decimal, ByVal rightPadding As Decimal, ByVal topPadding As Decimal, ByVal bottomPadding As Decimal, ByVal lineVisible As Boolean, ByVal layoutProperties As DocumentLayoutProperties, ByVal numberOfColumns As Integer)
        Me.Left = left
        Me.Width = width
        Me.Right = left + width
        Me.InnerWidth = width - leftPadding - rightPadding
        Me.PaddedLeft = Me.Left + leftPadding
        Me.PaddedRight = Me.Right - rightPadding

        Me.Top = top
        Me.PaddedTop = top + topPadding
        Me.Height = height
        Me.CurrentYPosition = top + topPadding
        ' This overload has no right-to-left check.
        Me.CurrentXPosition = Me.PaddedLeft
        Me.InnerHeight = height - topPadding - bottomPadding

        Me.SpaceRemaining = Me.InnerHeight
        Me.VerticalElementSpacing = ScalingUtilities.ScaleDrawingValue(layoutProperties.VerticalElementSpacing)
        ' Documents get no horizontal spacing between elements, unlike answer sheets, which take
        ' it from their layout properties.
        Me.HorizontalElementSpacing = 0
        Me.NumberOfColumns = numberOfColumns

        If lineVisible Then
            Me.CreateLine(layoutProperties.ColumnLineVisible, layoutProperties.ColumnLineColor)
        End If
    End Sub

    ''' <summary>
    ''' Places the line on the column's outer right edge and runs it across the full outer height,
    ''' ignoring padding. Example: Left 50, Width 300, Top 20 and Height 700 give x 350 from y 20 to
    ''' y 720.
    ''' </summary>
    Private Sub CreateLine(ByVal lineVisible As Boolean, ByVal lineColor As System.Drawing.Color)
        If lineVisible Then
            Me.VerticalLine.X1 = Me.Left + Me.Width
            Me.VerticalLine.X2 = Me.Left + Me.Width
            Me.VerticalLine.Y1 = Me.Top
            Me.VerticalLine.Y2 = Me.Top + Me.Height
            Me.VerticalLine.Color = lineColor
            Me.VerticalLine.Visible = True
        Else
            ' A False layout flag hides the line explicitly, so Draw skips it.
            Me.VerticalLine.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' The particles are drawn before the line, so the divider appears on top of them. Every
    ''' drawing argument is passed on unchanged.
    ''' </summary>
    Public Sub Draw(ByVal objGraphics As Graphics, ByVal zoom As Decimal, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal objStringFormat As StringFormat, ByVal key As Boolean, ByVal drawToPrinter As Boolean)
        Me.Particles.Draw(objGraphics, zoom, leftOffset, topOffset, objStringFormat, key, drawToPrinter)

        If Me.VerticalLine.Visible Then
            Me.VerticalLine.Draw(objGraphics, zoom, leftOffset, topOffset, objStringFormat, key, drawToPrinter)
        End If
    End Sub


#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Private disposedValue As Boolean ' To detect redundant calls

    ''' <summary>
    ''' Disposes the line and the particle collection at most once. disposedValue is also set when
    ''' disposing is False, and in that case nothing is released.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If _verticalLine IsNot Nothing Then
                    _verticalLine.Dispose()
                End If
                If _particles IsNot Nothing Then
                    _particles.Dispose()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
