Imports System.Drawing

''' <summary>
''' Solutions Table Cell Properties
''' </summary>
<System.Serializable()> _
Public Class SolutionTableCell
    Implements ICloneable
    Implements IDisposable

    ''' <summary>
    ''' The column index
    ''' </summary>
    Private _columnIndex As Integer
    ''' <summary>
    ''' Gets or sets the index of the column.
    ''' </summary>
    ''' <value>The index of the column.</value>
    Public Property ColumnIndex() As Integer
        Get
            Return Me._columnIndex
        End Get
        Set(ByVal value As Integer)
            Me._columnIndex = value
        End Set
    End Property

    ''' <summary>
    ''' The row index
    ''' </summary>
    Private _rowIndex As Integer
    ''' <summary>
    ''' Gets or sets the index of the row.
    ''' </summary>
    ''' <value>The index of the row.</value>
    Public Property RowIndex() As Integer
        Get
            Return Me._rowIndex
        End Get
        Set(ByVal value As Integer)
            Me._rowIndex = value
        End Set
    End Property

    ''' <summary>
    ''' The width
    ''' </summary>
    Private _width As Integer
    ''' <summary>
    ''' Gets or sets the width.
    ''' </summary>
    ''' <value>The width.</value>
    Public Property Width() As Integer
        Get
            Return Me._width
        End Get
        Set(ByVal value As Integer)
            Me._width = value
        End Set
    End Property

    ''' <summary>
    ''' The height
    ''' </summary>
    Private _height As Integer
    ''' <summary>
    ''' Gets or sets the height.
    ''' </summary>
    ''' <value>The height.</value>
    Public Property Height() As Integer
        Get
            Return Me._height
        End Get
        Set(ByVal value As Integer)
            Me._height = value
        End Set
    End Property

    ''' <summary>
    ''' The text height
    ''' </summary>
    Private _textHeight As Integer
    ''' <summary>
    ''' Gets or sets the height of the text.
    ''' </summary>
    ''' <value>The height of the text.</value>
    Public Property TextHeight() As Integer
        Get
            Return Me._textHeight
        End Get
        Set(ByVal value As Integer)
            Me._textHeight = value
        End Set
    End Property

    ''' <summary>
    ''' The left
    ''' </summary>
    Private _left As Integer
    ''' <summary>
    ''' Gets or sets the left.
    ''' </summary>
    ''' <value>The left.</value>
    Public Property Left() As Integer
        Get
            Return Me._left
        End Get
        Set(ByVal value As Integer)
            Me._left = value
        End Set
    End Property

    ''' <summary>
    ''' The top
    ''' </summary>
    Private _top As Integer
    ''' <summary>
    ''' Gets or sets the top.
    ''' </summary>
    ''' <value>The top.</value>
    Public Property Top() As Integer
        Get
            Return Me._top
        End Get
        Set(ByVal value As Integer)
            Me._top = value
        End Set
    End Property

    ''' <summary>
    ''' The padding
    ''' </summary>
    Private _padding As Integer
    ''' <summary>
    ''' Gets or sets the padding.
    ''' </summary>
    ''' <value>The padding.</value>
    Public Property Padding() As Integer
        Get
            Return Me._padding
        End Get
        Set(ByVal value As Integer)
            Me._padding = value
        End Set
    End Property

    ''' <summary>
    ''' The text    
    ''' </summary>
    Private _text As String = String.Empty
    ''' <summary>
    ''' Gets or sets the text.
    ''' </summary>
    ''' <value>The text.</value>
    Public Property Text() As String
        Get
            Return Me._text
        End Get
        Set(ByVal value As String)
            Me._text = value
        End Set
    End Property

    ''' <summary>
    ''' The rtf
    ''' </summary>
    Private _rtf As String = String.Empty
    ''' <summary>
    ''' Gets or sets the RTF.
    ''' </summary>
    ''' <value>The RTF.</value>
    Public Property Rtf() As String
        Get
            Return Me._rtf
        End Get
        Set(ByVal value As String)
            Me._rtf = value
        End Set
    End Property

    ''' <summary>
    ''' The background color
    ''' </summary>
    Private _backgroundColor As Color = Color.White
    ''' <summary>
    ''' Gets or sets the color of the background.
    ''' </summary>
    ''' <value>The color of the background.</value>
    Public Property BackgroundColor() As Color
        Get
            Return Me._backgroundColor
        End Get
        Set(ByVal value As Color)
            Me._backgroundColor = value
        End Set
    End Property

    ''' <summary>
    ''' The answer number
    ''' </summary>
    Private _answerNumber As Integer
    ''' <summary>
    ''' Gets or sets the answer number.
    ''' </summary>
    ''' <value>The answer number.</value>
    Public Property AnswerNumber() As Integer
        Get
            Return Me._answerNumber
        End Get
        Set(ByVal value As Integer)
            Me._answerNumber = value
        End Set
    End Property

    ''' <summary>
    ''' The answer indent
    ''' </summary>
    Private _answerIndent As Decimal
    ''' <summary>
    ''' Gets or sets the answer indent.
    ''' </summary>
    ''' <value>The answer indent.</value>
    Public Property AnswerIndent() As Decimal
        Get
            Return Me._answerIndent
        End Get
        Set(ByVal value As Decimal)
            Me._answerIndent = value
        End Set
    End Property

    ''' <summary>
    ''' The is right to left
    ''' </summary>
    Private _isRightToLeft As Boolean
    ''' <summary>
    ''' Gets or sets a value indicating whether this instance is right to left.
    ''' </summary>
    ''' <value><c>true</c> if this instance is right to left; otherwise, <c>false</c>.</value>
    Public Property IsRightToLeft() As Boolean
        Get
            Return Me._isRightToLeft
        End Get
        Set(ByVal value As Boolean)
            Me._isRightToLeft = value
        End Set
    End Property


    ''' <summary>
    ''' The is answer
    ''' </summary>
    Private _isAnswer As Boolean
    ''' <summary>
    ''' Gets or sets a value indicating whether this instance is answer.
    ''' </summary>
    ''' <value><c>true</c> if this instance is answer; otherwise, <c>false</c>.</value>
    Public Property IsAnswer() As Boolean
        Get
            Return Me._isAnswer
        End Get
        Set(ByVal value As Boolean)
            Me._isAnswer = value
        End Set
    End Property

    ''' <summary>
    ''' The table line color
    ''' </summary>
    Private _tableLineColor As Color = Color.DimGray
    ''' <summary>
    ''' Gets or sets the color of the table line.
    ''' </summary>
    ''' <value>The color of the table line.</value>
    Public Property TableLineColor() As Color
        Get
            Return Me._tableLineColor
        End Get
        Set(ByVal value As Color)
            Me._tableLineColor = value
        End Set
    End Property


    ''' <summary>
    ''' The answer number styled
    ''' </summary>
    Private _answerNumberStyled As String = String.Empty
    ''' <summary>
    ''' Gets or sets the answer number styled.
    ''' </summary>
    ''' <value>The answer number styled.</value>
    Public Property AnswerNumberStyled() As String
        Get
            Return Me._answerNumberStyled
        End Get
        Set(ByVal value As String)
            Me._answerNumberStyled = value
        End Set
    End Property

    ''' <summary>
    ''' The answer number font
    ''' </summary>
    Private _answerNumberFont As Font
    ''' <summary>
    ''' Gets or sets the answer number font.
    ''' </summary>
    ''' <value>The answer number font.</value>
    Public Property AnswerNumberFont() As Font
        Get
            Return Me._answerNumberFont
        End Get
        Set(ByVal value As Font)
            Me._answerNumberFont = value
        End Set
    End Property

    ''' <summary>
    ''' The allow numbering
    ''' </summary>
    Private _allowNumbering As Boolean
    ''' <summary>
    ''' Gets or sets a value indicating whether [allow numbering].
    ''' </summary>
    ''' <value><c>true</c> if [allow numbering]; otherwise, <c>false</c>.</value>
    Public Property AllowNumbering() As Boolean
        Get
            Return Me._allowNumbering
        End Get
        Set(ByVal value As Boolean)
            Me._allowNumbering = value
        End Set
    End Property

    ''' <summary>
    ''' The answer number color
    ''' </summary>
    Private _answerNumberColor As Color
    ''' <summary>
    ''' Gets or sets the color of the answer number.
    ''' </summary>
    ''' <value>The color of the answer number.</value>
    Public Property AnswerNumberColor() As Color
        Get
            Return Me._answerNumberColor
        End Get
        Set(ByVal value As Color)
            Me._answerNumberColor = value
        End Set
    End Property


    ''' <summary>
    ''' The rich text lines
    ''' </summary>
    Private _richTextLines As New RichTextLineCollection
    ''' <summary>
    ''' Gets the rich text lines.
    ''' </summary>
    ''' <value>The rich text lines.</value>
    Public ReadOnly Property RichTextLines() As RichTextLineCollection
        Get
            ' The live collection is returned, not a copy, so callers change this cell's lines
            ' directly.
            Return Me._richTextLines
        End Get
    End Property

    ''' <summary>
    ''' Loads the rich text lines.
    ''' </summary>
    ''' <param name="rtfLines">The RTF lines.</param>
    Public Sub LoadRichTextLines(ByVal rtfLines As RichTextLineCollection)
        ' The passed collection is kept by reference and becomes owned by this cell, which
        ' disposes it in Dispose. The previous collection is dropped without being disposed.
        Me._richTextLines = rtfLines
    End Sub

    ''' <summary>
    ''' Sets the location.
    ''' </summary>
    ''' <param name="column">The column.</param>
    ''' <returns>PageColumn.</returns>
    Friend Function SetLocation(ByVal column As PageColumn) As PageColumn
        ' The column cursor is saved here and restored at the end, so drawing a cell never moves
        ' the column; the caller positions the next cell.
        Dim startY As Decimal = column.CurrentYPosition
        Dim startX As Decimal = column.CurrentXPosition
        Dim localLeft As Integer = Me.Left
        Dim localTop As Integer = Me.Top
        Dim localWidth As Integer = Me.Width
        Dim localHeight As Integer = Me.Height
        Dim localPadding As Integer = Me.Padding
        Dim localAnswerIndent As Decimal = Me.AnswerIndent

        'Background
        Dim myBackground As New MyBackground(BackgroundColor)
        ' Only the background adds the cell's Left and Top; the border lines and the answer number
        ' below start at the column cursor itself.
        myBackground.SetLocation(column.CurrentXPosition + localLeft, column.CurrentYPosition + localTop, localWidth, localHeight)
        column.Particles.Add(myBackground)

        'Line Top 
        Dim line As New MyLine
        line.Color = TableLineColor
        line.X1 = column.CurrentXPosition
        line.X2 = column.CurrentXPosition + localWidth
        line.Y1 = column.CurrentYPosition
        line.Y2 = column.CurrentYPosition
        column.Particles.Add(line)

        'Left Line
        line = New MyLine
        line.Color = TableLineColor
        line.X1 = column.CurrentXPosition
        line.X2 = column.CurrentXPosition
        line.Y1 = column.CurrentYPosition
        line.Y2 = column.CurrentYPosition + localHeight
        column.Particles.Add(line)

        ' The answer number is drawn only when the cell is an answer and numbering is allowed.
        If Me.IsAnswer = True Then
            If Me.AllowNumbering = True Then
                Dim answerNumber As MyLabel = New MyLabel(Me.AnswerNumberStyled, Me.AnswerNumberFont, Me.AnswerNumberColor)
                ' Direction comes from the global MyGlobalVariables.IsRightToLeft; this cell's own
                ' IsRightToLeft property is not read here.
                If MyGlobalVariables.IsRightToLeft = True Then
                    ' Right to left, the label's Left is set at the cell's right edge, cursor X
                    ' plus Width; left to right it sits 4 scaled units in from the left edge.
                    answerNumber.Left = column.CurrentXPosition + Me.Width
                Else
                    answerNumber.Left = column.CurrentXPosition + ScalingUtilities.ScaleDrawingValue(4)
                End If
                answerNumber.Top = column.CurrentYPosition + ScalingUtilities.ScaleDrawingValue(4)
                column.Particles.Add(answerNumber)
            End If
        End If
        ' Text starts Padding below the cell's top edge.
        column.CurrentYPosition += localPadding

        For Each rtfLine As MyRichTextLine In RichTextLines
            If MyGlobalVariables.IsRightToLeft = True Then
                rtfLine.IncrementX(column.CurrentXPosition + localPadding)
            Else
                rtfLine.IncrementX(column.CurrentXPosition + (localPadding + localAnswerIndent))
            End If
            ' Each line is placed at the running Y, which then grows by that line's height.
            rtfLine.PositionY(column.CurrentYPosition)
            column.Particles.Add(rtfLine)
            ' CInt rounds the running Y to a whole number after every line, rounding halves to
            ' even: Y 100 plus a 12.5 line gives 112, not 113, and this repeats for every line.
            column.CurrentYPosition = CInt(column.CurrentYPosition + rtfLine.Height)
        Next

        ' Restoring X and Y undoes the padding and line heights added above.
        column.CurrentYPosition = startY
        column.CurrentXPosition = startX

        Return column
    End Function

    ''' <summary>
    ''' Overridden Clone Method - uses deep copy of Rich Text Lines
    ''' </summary>
    ''' <returns>Object.</returns>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim table As SolutionTableCell = CType(MemberwiseClone(), SolutionTableCell)
        ' The text lines are cloned so disposing one cell does not dispose the other's lines.
        ' Other reference members, such as AnswerNumberFont, stay shared between the copies.
        table._richTextLines = CType(Me._richTextLines.Clone, RichTextLineCollection)
        Return table
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' dispose managed state (managed objects).
                If Not Me._richTextLines Is Nothing Then
                    ' Only the rich text lines are released; AnswerNumberFont can be shared with
                    ' clones and is left alone.
                    Me._richTextLines.Dispose()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        ' No finalizer is declared in this class; the call only matters for a subclass that adds
        ' one.
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
