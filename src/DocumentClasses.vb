' Defines the data and layout classes for a page document: a table cell, a word bank with its
' elements, footer settings, and legacy answer-sheet font settings. The cell and the word bank
' each have a SetLocation method that takes a PageColumn, appends drawable particles at the
' column's current X and Y, and returns the same column. The cell puts the column's position back
' afterwards, while the word bank leaves Y at its own bottom edge. The footer settings are shown
' in a property grid and saved through XmlUtilities, with the font kept as an editable string
' beside the Font object. The disposable classes release the fonts, images or collections they
' hold.
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization
Imports Telerik.WinControls.UI
Imports ZallaLor.RalleFen.MyCollections
Imports ZallaLor.RalleFen.Enumerations
''' <summary>
''' Used to store information about a table cell in a DocTable object.
''' </summary>
<Serializable>
Public Class DocTableCell
    Implements ICloneable, IDisposable
    ''' <summary>
    ''' Zero-based position of the cell within its table. Nothing in this class reads it; layout
    ''' uses the Left and Top offsets instead.
    ''' </summary>
    Private _columnIndex As Integer
    Public Property ColumnIndex As Integer
        Get
            Return Me._columnIndex
        End Get
        Set(ByVal Value As Integer)
            Me._columnIndex = Value
        End Set
    End Property
    Private _rowIndex As Integer
    Public Property RowIndex As Integer
        Get
            Return Me._rowIndex
        End Get
        Set(ByVal Value As Integer)
            Me._rowIndex = Value
        End Set
    End Property
    ''' <summary>
    ''' Width of the cell's background rectangle and length of its top border line. In right-to-left
    ''' layout it is also the X offset of the answer number.
    ''' </summary>
    Private _width As Integer
    Public Property Width As Integer
        Get
            Return Me._width
        End Get
        Set(ByVal Value As Integer)
            Me._width = Value
        End Set
    End Property
    ''' <summary>
    ''' Height of the cell's background rectangle and length of its left border line.
    ''' </summary>
    Private _height As Integer
    Public Property Height As Integer
        Get
            Return Me._height
        End Get
        Set(ByVal Value As Integer)
            Me._height = Value
        End Set
    End Property
    Private _textHeight As Integer
    Public Property TextHeight As Integer
        Get
            Return Me._textHeight
        End Get
        Set(ByVal Value As Integer)
            Me._textHeight = Value
        End Set
    End Property
    ''' <summary>
    ''' Horizontal offset of the background rectangle from the column's current X. The border lines
    ''' and the text ignore it.
    ''' </summary>
    Private _left As Integer
    Public Property Left As Integer
        Get
            Return Me._left
        End Get
        Set(ByVal Value As Integer)
            Me._left = Value
        End Set
    End Property
    ''' <summary>
    ''' Vertical offset of the background rectangle from the column's current Y. The border lines
    ''' and the text ignore it.
    ''' </summary>
    Private _top As Integer
    Public Property Top As Integer
        Get
            Return Me._top
        End Get
        Set(ByVal Value As Integer)
            Me._top = Value
        End Set
    End Property
    ''' <summary>
    ''' Inset applied to the text lines. It is added to both the starting Y and the X offset of
    ''' every rich-text line.
    ''' </summary>
    Private _padding As Integer
    Public Property Padding As Integer
        Get
            Return Me._padding
        End Get
        Set(ByVal Value As Integer)
            Me._padding = Value
        End Set
    End Property
    Private _text As String = String.Empty
    Public Property Text As String
        Get
            Return Me._text
        End Get
        Set(ByVal Value As String)
            Me._text = Value
        End Set
    End Property
    Private _rtf As String = String.Empty
    Public Property Rtf As String
        Get
            Return Me._rtf
        End Get
        Set(ByVal Value As String)
            Me._rtf = Value
        End Set
    End Property
    Private _backgroundColor As Color = Color.White
    Public Property BackgroundColor As Color
        Get
            Return Me._backgroundColor
        End Get
        Set(ByVal Value As Color)
            Me._backgroundColor = Value
        End Set
    End Property
    Private _answerNumber As Integer
    Public Property AnswerNumber As Integer
        Get
            Return Me._answerNumber
        End Get
        Set(ByVal Value As Integer)
            Me._answerNumber = Value
        End Set
    End Property
    ''' <summary>
    ''' Extra left offset for the text so it clears the answer number. It is applied only when
    ''' IsRightToLeft is False.
    ''' </summary>
    Private _answerIndent As Decimal
    Public Property AnswerIndent As Decimal
        Get
            Return Me._answerIndent
        End Get
        Set(ByVal Value As Decimal)
            Me._answerIndent = Value
        End Set
    End Property
    Private _isAnswer As Boolean
    ''' <summary>
    ''' Determines whether this element is an answer element.
    ''' </summary>
    Public Property IsAnswer As Boolean
        Get
            Return Me._isAnswer
        End Get
        Set(ByVal Value As Boolean)
            Me._isAnswer = Value
        End Set
    End Property
    Private _tableLineColor As Color = Color.DimGray
    Public Property TableLineColor As Color
        Get
            Return Me._tableLineColor
        End Get
        Set(ByVal Value As Color)
            Me._tableLineColor = Value
        End Set
    End Property
    ''' <summary>
    ''' Preformatted answer-number text drawn by SetLocation when IsAnswer and AllowNumbering are
    ''' both True.
    ''' </summary>
    Private _answerNumberStyled As String = String.Empty
    Public Property AnswerNumberStyled As String
        Get
            Return Me._answerNumberStyled
        End Get
        Set(ByVal Value As String)
            Me._answerNumberStyled = Value
        End Set
    End Property
    Private _answerNumberFont As Font
    Public Property AnswerNumberFont As Font
        Get
            Return Me._answerNumberFont
        End Get
        Set(ByVal Value As Font)
            Me._answerNumberFont = Value
        End Set
    End Property
    Private _allowNumbering As Boolean
    Public Property AllowNumbering As Boolean
        Get
            Return Me._allowNumbering
        End Get
        Set(ByVal Value As Boolean)
            Me._allowNumbering = Value
        End Set
    End Property
    Private _answerNumberColor As Color
    Public Property AnswerNumberColor As Color
        Get
            Return Me._answerNumberColor
        End Get
        Set(ByVal Value As Color)
            Me._answerNumberColor = Value
        End Set
    End Property
    ''' <summary>
    ''' The lines of laid-out rich text that SetLocation positions and adds to the column. Clone
    ''' gives the copy its own collection.
    ''' </summary>
    Private _richTextLines As New RichTextLineCollection
    Public ReadOnly Property RichTextLines As RichTextLineCollection
        Get
            Return Me._richTextLines
        End Get
    End Property
    ''' <summary>
    ''' Replaces the collection reference outright. The cell then uses the caller's collection and
    ''' disposes it when the cell is disposed.
    ''' </summary>
    Public Sub LoadRichTextLines(ByVal rtfLines As RichTextLineCollection)
        Me._richTextLines = rtfLines
    End Sub
    ''' <summary>
    ''' Adds the cell's background, its top and left border lines, an optional answer number and its
    ''' text lines to the column's particles. The column's X and Y are saved first and restored at
    ''' the end, so the caller's position is unchanged. The caller must therefore advance the column
    ''' past the row itself.
    ''' </summary>
    Friend Function SetLocation(ByVal column As PageColumn) As PageColumn
        ' The variable names are swapped: savedXpos holds the Y position and savedYPos holds the X
        ' position. The restore at the end assigns them back to the matching coordinates, so the
        ' swap has no effect.
        Dim savedXpos As Decimal = column.CurrentYPosition
        Dim savedYPos As Decimal = column.CurrentXPosition
        Dim left As Integer = Me.Left
        Dim top As Integer = Me.Top
        Dim width As Integer = Me.Width
        Dim height As Integer = Me.Height
        Dim padding As Integer = Me.Padding
        Dim answerIndent As Decimal = Me.AnswerIndent

        Dim cellBackground As New MyBackground(BackgroundColor)
        cellBackground.SetLocation(column.CurrentXPosition + left, column.CurrentYPosition + top, width, height)
        column.Particles.Add(cellBackground)

        ' The top border runs from the column's current X for Width units at the current Y. Unlike
        ' the background, it ignores Left and Top.
        Dim rowline As New MyLine
        rowline.Color = TableLineColor
        rowline.X1 = column.CurrentXPosition
        rowline.X2 = column.CurrentXPosition + width
        rowline.Y1 = column.CurrentYPosition
        rowline.Y2 = column.CurrentYPosition
        column.Particles.Add(rowline)

        ' The left border runs down from the current point for Height units. Adjacent cells' top
        ' and left lines together form the grid.
        Dim colLine As New MyLine
        colLine.Color = TableLineColor
        colLine.X1 = column.CurrentXPosition
        colLine.X2 = column.CurrentXPosition
        colLine.Y1 = column.CurrentYPosition
        colLine.Y2 = column.CurrentYPosition + height
        column.Particles.Add(colLine)

        ' An answer number is drawn only when the cell is an answer and numbering is allowed. It
        ' is inset by a scaled 4 units from the top.
        If IsAnswer Then
            If AllowNumbering Then
                Dim answerNumberLabel As New MyLabel(AnswerNumberStyled, AnswerNumberFont, AnswerNumberColor)
                ' In right-to-left layout the number's left edge is placed at the cell's right
                ' edge, X + Width. Otherwise it sits 4 scaled units in from the left.
                If IsRightToLeft Then
                    answerNumberLabel.Left = column.CurrentXPosition + Width
                Else
                    answerNumberLabel.Left = column.CurrentXPosition + ScaleDrawingValue(4)
                End If
                answerNumberLabel.Top = column.CurrentYPosition + ScaleDrawingValue(4)
                column.Particles.Add(answerNumberLabel)
            End If
        End If

        ' Text starts Padding units below the top of the cell. For example, with Y = 100 and
        ' Padding = 5, the first line is placed at Y = 105.
        column.CurrentYPosition += padding


        ' Lines are stacked downward. Each is shifted right by the column X plus Padding, plus
        ' AnswerIndent in left-to-right layout. Each line is then placed at the running Y and
        ' added as a particle.
        For Each element As MyRichTextLine In Me.RichTextLines
            If IsRightToLeft Then
                element.IncrementX(column.CurrentXPosition + padding)
            Else
                element.IncrementX(column.CurrentXPosition + padding + answerIndent)
            End If

            element.PositionY(column.CurrentYPosition)
            column.Particles.Add(element)
            ' CInt rounds the running Y to a whole value after each line, using the banker's
            ' rounding that applies to Decimal conversion. For example, with Y = 105 and a line
            ' Height of 14.5, the next line starts at 120 (119.5 rounds to the even 120).
            column.CurrentYPosition = CInt(column.CurrentYPosition + element.Height)
        Next
        ' Restores the coordinates saved on entry, which undoes both the padding step and the
        ' per-line Y advances.
        column.CurrentYPosition = savedXpos
        column.CurrentXPosition = savedYPos
        Return column
    End Function
    ''' <summary>
    ''' MemberwiseClone copies the value fields and shares reference fields such as
    ''' AnswerNumberFont. Only the rich-text line collection is cloned, so disposing the copy does
    ''' not dispose the original's lines.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim clonedSelf As DocTableCell = CType(Me.MemberwiseClone, DocTableCell)
        clonedSelf._richTextLines = CType(Me._richTextLines.Clone, RichTextLineCollection)
        Return clonedSelf
    End Function
    ''' <summary>
    ''' Disposes the line collection only on the first explicit call. The flag is set even when
    ''' disposing is False, so any later call does nothing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If Me._richTextLines IsNot Nothing Then Me._richTextLines.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub
#Region " IDisposable Support "
    Private disposedValue As Boolean

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(Disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class


''' <summary>
''' Used to store a collection of objects to be used as the word bank at the bottom of a page.
''' </summary>
Public Class DocWordBank
    Implements IDisposable
    Private m_numberOfSubColumns As Integer
    ''' <summary>
    ''' Vertical gap between word-bank rows, scaled to the current drawing scale. It is used both in
    ''' the Height calculation and when placing rows.
    ''' </summary>
    Private m_rowSpacing As Integer = ScaleDrawingValue(6)
    ''' <summary>
    ''' Elements in the same order as the source words. Rows are filled left to right (right to left
    ''' in RTL) with m_numberOfSubColumns elements each.
    ''' </summary>
    Private _wordElements As New TCollection(Of DocWordBankElement)
    Public Property WordElements As TCollection(Of DocWordBankElement)
        Get
            Return Me._wordElements
        End Get
        Set(ByVal Value As TCollection(Of DocWordBankElement))
            Me._wordElements = Value
        End Set
    End Property
    ''' <summary>
    ''' Set once by Create as rows times (first element's label height + row spacing), minus one
    ''' spacing. SetLocation moves Y by the same amount when every row is as tall as the first.
    ''' </summary>
    Private _height As Integer
    ''' <summary>
    ''' Returns the height of the DocWordBank in test drawing pixels.
    ''' </summary>
    Public Property Height As Integer
        Get
            Return Me._height
        End Get
        Set(ByVal Value As Integer)
            Me._height = Value
        End Set
    End Property
    Sub New(ByVal words As WordItemCollection, ByVal myFont As Font, ByVal myColor As Color, ByVal width As Decimal, ByVal subColumnSelection As Integer)
        Me.Create(words, myFont, myColor, width, subColumnSelection)
    End Sub
    ' Create the word bank elements.
    Private Sub Create(ByVal words As WordItemCollection, ByVal myFont As Font, ByVal mycolor As Color, ByVal documentColumnWidth As Decimal, ByVal subColumnSelection As Integer)
        Dim element As DocWordBankElement = Nothing
        ' Get the width of the broadest word, then set the element width to that value.
        Dim maxElementWidth, currentWidth As Decimal
        Dim maxHeight, rowCount As Integer
        For Each item As WordItem In words
            currentWidth = GetTextWidth(item.WordRtf, item.WordText)
            If currentWidth > maxElementWidth Then
                maxElementWidth = currentWidth
            End If
        Next
        maxElementWidth *= 1.15
        If maxElementWidth > documentColumnWidth Then maxElementWidth = documentColumnWidth
        Dim elementWidth As Decimal
        ' If subColumnSelection = 0 then determine sub-columns automatically.
        ' Otherwise, use the number of columns specified by subColumnSelection.
        If subColumnSelection = 0 Then
            Me.m_numberOfSubColumns = GetNumberOfSubColumns(documentColumnWidth, maxElementWidth)
            ' Set the element width to the document column width divided by the number of sub-columns.
            elementWidth = documentColumnWidth / Me.m_numberOfSubColumns
            maxElementWidth = elementWidth        ' this seems wierd, but if too many columns are created due to units of measurement, etc.
            ' Then there's extra space to the left instead of extend width.
        Else
            Me.m_numberOfSubColumns = subColumnSelection
            ' Set the element width to the document column width divided by the number of sub-columns.
            elementWidth = documentColumnWidth / Me.m_numberOfSubColumns
            maxElementWidth = elementWidth * 0.9
        End If
        ' Every element is built with the same maximum width, so the column layout is uniform
        ' regardless of word length.
        For i As Integer = 0 To words.Count - 1
            element = New DocWordBankElement(words(i), myFont, mycolor, maxElementWidth)
            Me.WordElements.Add(element)
        Next
        ' Get the number of rows.
        rowCount = Me.WordElements.Count \ Me.m_numberOfSubColumns
        If (rowCount * m_numberOfSubColumns) < Me.WordElements.Count Then rowCount += 1
        ' Only the first element's label height is used for every row. With no words, Height stays
        ' 0. For example, a height of 20, spacing of 6 and 3 rows give (20 + 6) × 3 − 6 = 72.
        If Me.WordElements.Count > 0 Then
            maxHeight = (Me.WordElements(0).RichTextLabel.Height + Me.m_rowSpacing) * rowCount
            maxHeight -= Me.m_rowSpacing
        End If
        Me.Height = maxHeight
    End Sub

    ''' <summary>
    ''' Places the elements in a grid starting at the column's current position. In each row Y is
    ''' reset to the row's top before each element, and X steps by columnWidth divided by the
    ''' sub-column count. When a row fills, Y moves down by that row's tallest label plus the row
    ''' spacing and X goes back to the row start. The two delegate parameters are not used here.
    ''' </summary>
    Friend Function SetLocation(ByVal column As PageColumn, ByVal columnWidth As Decimal, ByVal newColumnDelegate As DelegateNewDocumentColumn, ByVal previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        Dim elementWidth As Decimal = columnWidth / m_numberOfSubColumns
        Dim counter As Integer
        Dim maxHeight, rowHeight As Decimal
        Dim savedXpos As Decimal = column.CurrentXPosition
        Dim savedYPos As Decimal = column.CurrentYPosition
        ' Right-to-left layout starts at the right edge, savedXpos + columnWidth, and steps left
        ' by elementWidth per element.
        If IsRightToLeft Then
            column.CurrentXPosition += columnWidth
            For Each element As DocWordBankElement In WordElements
                If element.RichTextLabel.Height > rowHeight Then rowHeight = element.RichTextLabel.Height
                column = element.SetLocation(column)
                column.CurrentYPosition = savedYPos
                column.CurrentXPosition -= elementWidth
                counter += 1
                If counter = m_numberOfSubColumns Then
                    counter = 0
                    column.CurrentYPosition += rowHeight + m_rowSpacing
                    savedYPos = column.CurrentYPosition
                    If rowHeight > maxHeight Then maxHeight = rowHeight
                    rowHeight = 0
                    column.CurrentXPosition = savedXpos + columnWidth
                Else
                    If rowHeight > maxHeight Then maxHeight = rowHeight
                End If
            Next
        Else
            ' Left-to-right layout starts at savedXpos and steps right. This branch is otherwise
            ' the same as the right-to-left one.
            For Each element As DocWordBankElement In WordElements
                If element.RichTextLabel.Height > rowHeight Then rowHeight = element.RichTextLabel.Height
                column = element.SetLocation(column)
                column.CurrentYPosition = savedYPos
                column.CurrentXPosition += elementWidth
                counter += 1
                If counter = m_numberOfSubColumns Then
                    counter = 0
                    column.CurrentYPosition += rowHeight + m_rowSpacing
                    savedYPos = column.CurrentYPosition
                    If rowHeight > maxHeight Then maxHeight = rowHeight
                    rowHeight = 0
                    column.CurrentXPosition = savedXpos
                Else
                    If rowHeight > maxHeight Then maxHeight = rowHeight
                End If
            Next
        End If
        ' The column's X is restored to where the word bank started. Y is left at the bottom
        ' of the last row, matching Height.
        column.CurrentYPosition = savedYPos
        ' A partial last row (counter > 0) has not yet advanced Y, so the tallest row height seen
        ' in the whole bank is added. A full last row has already added the trailing spacing,
        ' which is removed. For example, with 7 labels of height 20, spacing 6 and 3 sub-columns,
        ' the end is start + 72 = Height. An empty bank leaves Y unchanged.
        If counter > 0 Then
            column.CurrentYPosition += maxHeight
        ElseIf WordElements.Count > 0 Then
            column.CurrentYPosition -= m_rowSpacing
        End If
        column.CurrentXPosition = savedXpos
        Return column
    End Function
    ''' <summary>
    ''' Divides the column width by the element width plus a gap of 25 scaled units. The
    ''' Decimal-to-Integer conversion rounds to the nearest value instead of truncating. For
    ''' example, 500 / (92 + 25) = 4.27 gives 4, but 4.6 would give 5. The result is never below 1.
    ''' </summary>
    Private Function GetNumberOfSubColumns(ByVal documentColumnWidth As Decimal, ByVal maxElementWidth As Decimal) As Integer
        ' Determine the number of sub-columns by dividing the document Column width by a cell width equal to the maxElementWidth plus a set quantity (25 points).
        Dim result As Integer
        Dim adjustment As Decimal = 25 * CurrentDrawingScaleFactor
        result = documentColumnWidth / (maxElementWidth + adjustment)
        If result < 1 Then result = 1
        Return result
    End Function

#Region " IDisposable Support "
    Private disposedValue As Boolean    ' To detect redundant calls

    ''' <summary>
    ''' Disposes the element collection on the first explicit call only. This Dispose does not call
    ''' GC.SuppressFinalize, unlike the other classes here.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If Me._wordElements IsNot Nothing Then Me._wordElements.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
    End Sub
#End Region
End Class

''' <summary>
''' Used to store an individual element of a word bank.
''' </summary>
Public Class DocWordBankElement
    Implements ICloneable
    ''' <summary>
    ''' Not assigned by the constructor. It is only deep-copied by Clone when something else has set
    ''' it.
    ''' </summary>
    Private _wordLabel As MyLabel
    Public Property WordLabel As MyLabel
        Get
            Return Me._wordLabel
        End Get
        Set(ByVal Value As MyLabel)
            Me._wordLabel = Value
        End Set
    End Property
    ''' <summary>
    ''' The label that holds the formatted word text, wrapped to the width given to the constructor.
    ''' Its Height drives the word bank's row heights.
    ''' </summary>
    Private _richTextLabel As RichTextLabel
    Public Property RichTextLabel As RichTextLabel
        Get
            Return Me._richTextLabel
        End Get
        Set(ByVal Value As RichTextLabel)
            Me._richTextLabel = Value
        End Set
    End Property
    ''' <summary>
    ''' Stores data for one WordText element.
    ''' </summary>
    ''' <param name="word">The source data.</param>
    ''' <param name="myfont">The font to use for the label text.</param>
    ''' <param name="mycolor">The color to use to draw the label text.</param>
    ''' <param name="width">The max width of the element.</param>
    Sub New(ByVal word As WordItem, ByVal myfont As Font, ByVal mycolor As Color, ByVal width As Decimal)
        ' The FontInfo sets every Apply flag, so the user's font face, size, style and color
        ' replace those in the word's RTF character by character. Per-character formatting such as
        ' strikethrough survives because the font is applied to each character rather than to the
        ' whole text.
        Dim font As New FontInfo With {.Font = myfont, .Color = mycolor, .ApplyColor = True, .ApplyFace = True, .ApplyStyle = True, .ApplySize = True}
        Dim mytext As String = String.Empty
        ' The WordText elements consist of RTF and WordText data.
        ' The RTF uses the default font and color, but we want to make sure that it's formatted approproately (strikethrough, etc.)
        ' So for the RTF data, we handle it by applying the font specified by the user.
        mytext = RichTextUtilities.ApplyFontChangePerCharacter(font, word.WordRtf, word.WordText)
        Dim strOriginalText As String = word.WordText
        Me.RichTextLabel = New RichTextLabel(mytext, strOriginalText, width, False, False, 0, 0, 0, mycolor, False, Color.Black, False, Color.Black, False, String.Empty, False)
    End Sub
    ''' <summary>
    ''' Delegates positioning to the label. It returns the same column so the word bank can chain
    ''' calls; the caller restores Y afterwards.
    ''' </summary>
    Friend Function SetLocation(ByVal column As PageColumn) As PageColumn
        Me.RichTextLabel.SetLocationForDocWordBank(column)
        Return column
    End Function
    ''' <summary>
    ''' RichTextLabel is shared by reference between the copy and the original after
    ''' MemberwiseClone. Only WordLabel, when present, gets its own copy.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim clonedSelf As DocWordBankElement = CType(Me.MemberwiseClone(), DocWordBankElement)
        If Me.WordLabel IsNot Nothing Then clonedSelf.WordLabel = CType(Me.WordLabel.Clone, MyLabel)
        Return clonedSelf
    End Function
End Class

''' <summary>
''' Determines how the page footer line is draw.
''' </summary>
Public Class FooterProperties
    Implements IDisposable, ICloneable
    ''' <summary>
    ''' The three tag flags are hidden from the property grid and marked XmlIgnore. They are not set
    ''' anywhere in this class.
    ''' </summary>
    Private _hasFileTag As Boolean
    <Browsable(False)> _
    <XmlIgnore()> _
    Public Property HasFileTag() As Boolean
        Get
            Return Me._hasFileTag
        End Get
        Set(ByVal Value As Boolean)
            Me._hasFileTag = Value
        End Set
    End Property
    Private _hasVersionTag As Boolean
    <Browsable(False)> _
    <XmlIgnore()> _
    Public Property HasVersionTag() As Boolean
        Get
            Return Me._hasVersionTag
        End Get
        Set(ByVal Value As Boolean)
            Me._hasVersionTag = Value
        End Set
    End Property
    Private _hasSerialNumberTag As Boolean
    <Browsable(False)> _
    <XmlIgnore()> _
    Public Property HasSerialNumberTag() As Boolean
        Get
            Return Me._hasSerialNumberTag
        End Get
        Set(ByVal Value As Boolean)
            Me._hasSerialNumberTag = Value
        End Set
    End Property
    Private _visible As Boolean = True
    ''' <summary>
    ''' Determines whether the footer is visible.
    ''' </summary>
    <Browsable(True)>
    <Category("00General")>
    <DisplayName("Visible")>
    <Description("Determines whether the footer is visible.")>
    Public Property Visible() As Boolean
        Get
            Return Me._visible
        End Get
        Set(ByVal Value As Boolean)
            Me._visible = Value
        End Set
    End Property
    ''' <summary>
    ''' Page on which footer page numbering starts. The grid limits it to 1 or 2.
    ''' </summary>
    Private _startPage As Integer = 1
    ''' <summary>
    ''' Determines the start page for listing page numbers..
    ''' </summary>
    <Browsable(True)>
    <Category("00General")>
    <DisplayName("Start Page")>
    <Description("Sets the start page for the footer. Range 1 to 2.")>
    <RadRange(1, 2)>
    Public Property StartPage As Integer
        Get
            Return Me._startPage
        End Get
        Set(ByVal Value As Integer)
            Me._startPage = Value
        End Set
    End Property
    ''' <summary>
    ''' Number given to the first counted page, so combined documents can continue numbering. The
    ''' grid range is 1 to 2000.
    ''' </summary>
    Private _countFromPage As Integer = 1
    ''' <summary>
    ''' Determines the page number to start counting pages from.  
    ''' Useful when combining documents into a package and the individual documents have independent page numbers.
    ''' </summary>
    <Browsable(True)>
    <Category("00General")>
    <DisplayName("Count from Page")>
    <Description("Sets the page number to start the page count from. Useful when combining documents into a single package.")>
    <RadRange(1, 2000)>
    Public Property CountFromPage As Integer
        Get
            Return Me._countFromPage
        End Get
        Set(ByVal Value As Integer)
            Me._countFromPage = Value
        End Set
    End Property
    ''' <summary>
    ''' Gap between the footer and the page items, in hundredths of an inch. The grid range is 0 to
    ''' 100.
    ''' </summary>
    Private _padding As Integer = 5
    ''' <summary>
    ''' The padding between the footer and the page's test items.
    ''' </summary>
    ''' <remarks>Measured in hundredths of an inch.</remarks>
    <Browsable(True)>
    <Category("00General")>
    <DisplayName("Padding")>
    <Description("Sets the padding between the footer and the test items in hundredths of an inch. Range 0 to 100.")>
    <RadRange(0, 100)>
    Public Property Padding() As Integer
        Get
            Return Me._padding
        End Get
        Set(ByVal Value As Integer)
            Me._padding = Value
        End Set
    End Property
    Private _pictureVisible As Boolean
    ''' <summary>
    ''' Determines whether the page footer picture is visible.
    ''' </summary>
    <Browsable(True)>
    <Category("01Picture")>
    <DisplayName("Visible")>
    <Description("Determines whether the picture is displayed.")>
    Public Property PictureVisible() As Boolean
        Get
            Return Me._pictureVisible
        End Get
        Set(ByVal Value As Boolean)
            Me._pictureVisible = Value
        End Set
    End Property

    Private _alignment As AlignmentEnumerationB = AlignmentEnumerationB.Center
    ''' <summary>
    ''' The picture alignment.
    ''' </summary>
    <Browsable(True)>
    <Category("01Picture")>
    <DisplayName("Alignment")>
    <Description("Specifies the alignment of the picture.")>
    Public Property PictureAlign() As AlignmentEnumerationB
        Get
            Return Me._alignment
        End Get
        Set(ByVal Value As AlignmentEnumerationB)
            Me._alignment = Value
        End Set
    End Property
    ''' <summary>
    ''' The image actually drawn. ReadProperties and Dispose treat this object as owned by this
    ''' instance.
    ''' </summary>
    Private _myImage As Image
    ''' <summary>
    ''' The actual image used to draw the page's block image.
    ''' </summary>
    <Browsable(False)>
    Public Property MyImage As Image
        Get
            Return Me._myImage
        End Get
        Set(ByVal Value As Image)
            Me._myImage = Value
        End Set
    End Property

    ''' <summary>
    ''' Excluded from XML. ReadProperties rebuilds it from MyImage after loading.
    ''' </summary>
    Private _myOriginalImage As Image
    ''' <summary>
    ''' The original size/shape of the image used to draw the page's block image.
    ''' </summary>
    <Browsable(False)>
    <XmlIgnore()> _
    Public Property MyOriginalImage As Image
        Get
            Return Me._myOriginalImage
        End Get
        Set(ByVal Value As Image)
            Me._myOriginalImage = Value
        End Set
    End Property
    Private _myPicture As String = String.Empty ' This is actually the name of the picture/identifier selected by the user.
    ''' <summary>
    ''' The name/file path of the image used as the image.
    ''' </summary>
    <Browsable(True)>
    <Category("01Picture")>
    <DisplayName("Image")>
    <Description("To select or modify a picture, click the ellipsis button to display the Picture Editor.")>
    Public Property MyPicture As String
        Get
            Return Me._myPicture
        End Get
        Set(ByVal Value As String)
            Me._myPicture = Value
        End Set
    End Property

    ''' <summary>
    ''' Drawn picture height in hundredths of an inch, for example 48 = 0.48 inch. The width follows
    ''' the image's aspect ratio. The grid range is 10 to 800.
    ''' </summary>
    Private _frameHeight As Integer = 48
    ''' <summary>
    ''' Determines drawn height of the image, in 100ths on an inch.  Default = 48; width determined by orginal width to height ratio.
    ''' </summary>
    ''' <remarks>The value is 100ths of an inch. (25 = 1/4 inch, 40 = 1cm).</remarks>
    <Browsable(True)>
    <Category("01Picture")>
    <DisplayName("Size Adjustment")>
    <Description("Adjusts the height of the picture in 100ths of an inch (25 = 1/4 inch, 40 = 1 cm). The picture width is automatically adjusted to maintain the image's aspect ratio. This setting is only an adjustment and does not change the actual size of the image. Valid range is 10 to 800.")>
    <RadRange(10, 800)>
    Public Property FrameHeight As Integer
        Get
            Return Me._frameHeight
        End Get
        Set(ByVal Value As Integer)
            Me._frameHeight = Value
        End Set
    End Property
    Private Const m_autoContentTags As String = "Use auto content tags in the field text to add automatic content: <p> = auto page numbering; <tp> = total page count; <f> = file name; <v> = version; <d> or <D> = auto date (<d> = 06/06/2018  <D> = June 6, 2018); <sn> = serial number"
    ''' <summary>
    ''' The default top-left text. Field3 defaults to "page &lt;p&gt;", a page-number tag; the other
    ''' fields start empty.
    ''' </summary>
    Private _field1 As String = "Schoolhouse Test"
    <Browsable(True)>
    <Category("02Fields")>
    <DisplayName("Top-Left")>
    <Description("Sets the text for the top-left field. Use auto content tags in the field text to add automatic content: <p> = auto page numbering; <tp> = total page count; <f> = file name; <v> = version; <d> or <D> = auto date (<d> = 06/06/2018  <D> = June 6, 2018); <sn> = serial number")>
    Public Property Field1 As String
        Get
            Return Me._field1
        End Get
        Set(ByVal Value As String)
            Me._field1 = Value
        End Set
    End Property
    Private _field2 As String = String.Empty
    <Browsable(True)>
    <Category("02Fields")>
    <DisplayName("Top-Center")>
    <Description("Sets the text for the top-center field. Use auto content tags in the field text to add automatic content: <p> = auto page numbering; <tp> = total page count; <f> = file name; <v> = version; <d> or <D> = auto date (<d> = 06/06/2018  <D> = June 6, 2018); <sn> = serial number")>
    Public Property Field2 As String
        Get
            Return Me._field2
        End Get
        Set(ByVal Value As String)
            Me._field2 = Value
        End Set
    End Property
    Private _field3 As String = "page <p>"
    <Browsable(True)>
    <Category("02Fields")>
    <DisplayName("Top-Right")>
    <Description("Sets the text for the top-right field. Use auto content tags in the field text to add automatic content: <p> = auto page numbering; <tp> = total page count; <f> = file name; <v> = version; <d> or <D> = auto date (<d> = 06/06/2018  <D> = June 6, 2018); <sn> = serial number")>
    Public Property Field3 As String
        Get
            Return Me._field3
        End Get
        Set(ByVal Value As String)
            Me._field3 = Value
        End Set
    End Property
    Private _field4 As String = String.Empty
    <Browsable(True)>
    <Category("02Fields")>
    <DisplayName("Bottom-Left")>
    <Description("Sets the text for the bottom-left field. Use auto content tags in the field text to add automatic content: <p> = auto page numbering; <tp> = total page count; <f> = file name; <v> = version; <d> or <D> = auto date (<d> = 06/06/2018  <D> = June 6, 2018); <sn> = serial number")>
    Public Property Field4 As String
        Get
            Return Me._field4
        End Get
        Set(ByVal Value As String)
            Me._field4 = Value
        End Set
    End Property
    Private _field5 As String = String.Empty
    <Browsable(True)>
    <Category("02Fields")>
    <DisplayName("Bottom-Center")>
    <Description("Sets the text for the bottom-center field. Use auto content tags in the field text to add automatic content: <p> = auto page numbering; <tp> = total page count; <f> = file name; <v> = version; <d> or <D> = auto date (<d> = 06/06/2018  <D> = June 6, 2018); <sn> = serial number")>
    Public Property Field5 As String
        Get
            Return Me._field5
        End Get
        Set(ByVal Value As String)
            Me._field5 = Value
        End Set
    End Property
    Private _field6 As String = String.Empty
    <Browsable(True)>
    <Category("02Fields")>
    <DisplayName("Bottom-Right")>
    <Description("Sets the text for the bottom-right field. Use auto content tags in the field text to add automatic content: <p> = auto page numbering; <tp> = total page count; <f> = file name; <v> = version; <d> or <D> = auto date (<d> = 06/06/2018  <D> = June 6, 2018); <sn> = serial number")>
    Public Property Field6 As String
        Get
            Return Me._field6
        End Get
        Set(ByVal Value As String)
            Me._field6 = Value
        End Set
    End Property
    ''' <summary>
    ''' Editable string form of FieldFont, in the format "Name, Size, Style". The two are kept in
    ''' sync by both setters. FieldFont is XmlIgnore and this is not, so serializers that honor that
    ''' attribute store the font as this string.
    ''' </summary>
    Private _editFieldFont As String = String.Empty
    ''' <summary>
    ''' The font used to draw the page number field.
    ''' </summary>
    ''' <remarks>This linked to _fieldFont through its Set accessor.</remarks>
    <Browsable(True)>
    <Category("02Fields")>
    <DisplayName("Field Font")>
    <Description("The font used to display the fields. Press the ellipsis button to display the font selection dialog. Maximum font size is 100 points.")>
    Public Property EditFieldFont As String
        Get
            Return Me._editFieldFont
        End Get
        Set(ByVal Value As String)
            ' Setting the same string exits early. A string that does not parse to a font reverts
            ' to the text of the current FieldFont, or to an empty string if there is none, so the
            ' grid never keeps an invalid value.
            If Me._editFieldFont = Value Then Exit Property
            Dim newFont As Font = GetFontFromPropertyString(Value)
            If newFont IsNot Nothing Then
                Me._editFieldFont = Value
                Me._fieldFont = newFont
            Else
                ' reset
                If Me._fieldFont IsNot Nothing Then
                    Me._editFieldFont = Me._fieldFont.Name & ", " & Me._fieldFont.Size & ", " & Me._fieldFont.Style.ToString
                Else
                    Me._editFieldFont = String.Empty
                End If
            End If
        End Set
    End Property
    Private _fieldFont As Font
    <Browsable(False)> _
    <XmlIgnore()> _
    Public Property FieldFont() As Font
        Get
            Return Me._fieldFont
        End Get
        Set(ByVal Value As Font)
            ' Writing the Font rebuilds the edit string. For example, Arial at 12 regular becomes
            ' "Arial, 12, Regular"; Nothing gives an empty string.
            Me._fieldFont = Value
            If Me._fieldFont IsNot Nothing Then
                Me._editFieldFont = Me._fieldFont.Name & ", " & Me._fieldFont.Size & ", " & Me._fieldFont.Style.ToString
            Else
                Me._editFieldFont = String.Empty
            End If
        End Set
    End Property
    Private _fieldColor As Color = Color.Black
    ''' <summary>
    ''' The color used to draw the fields.
    ''' </summary>
    <Browsable(True)>
    <Category("02Fields")>
    <DisplayName("Field Color")>
    <Description("The color used to display the fields. Press the ellipsis button to display the color selection dialog.")>
    Public Property FieldColor() As Color
        Get
            Return Me._fieldColor
        End Get
        Set(ByVal Value As Color)
            Me._fieldColor = Value
        End Set
    End Property
    Private _lineVisible As Boolean = True
    <Browsable(True)>
    <Category("03Line")>
    <DisplayName("Visible")>
    <Description("Determines whether a line is visible above the header.")>
    Public Property LineVisible() As Boolean
        Get
            Return Me._lineVisible
        End Get
        Set(ByVal Value As Boolean)
            Me._lineVisible = Value
        End Set
    End Property
    Private _lineColor As Color = Color.Black
    <Browsable(True)>
    <Category("03Line")>
    <DisplayName("Color")>
    <Description("Specifies the color used to display the line. Press the ellipsis button to display the color selection dialog.")>
    Public Property LineColor() As Color
        Get
            Return Me._lineColor
        End Get
        Set(ByVal Value As Color)
            Me._lineColor = Value
        End Set
    End Property
    ''' <summary>
    ''' Thickness of the footer line in hundredths of an inch. The grid range is 1 to 10.
    ''' </summary>
    Private _lineWidth As Integer = 1
    ''' <summary>
    ''' The width of the header/footer underline.
    ''' </summary>
    ''' <remarks>Measured in hundredths of an inch.</remarks>
    <Browsable(True)>
    <Category("03Line")>
    <DisplayName("Width")>
    <Description("Sets the width of the line in 100ths of an inch. Valid range is 1 to 10.")>
    <RadRange(1, 10)>
    Public Property LineWidth() As Integer
        Get
            Return Me._lineWidth
        End Get
        Set(ByVal Value As Integer)
            Me._lineWidth = Value
        End Set
    End Property
    ''' <summary>
    ''' Gap between the line and the footer content below it, in hundredths of an inch. The grid
    ''' range is 1 to 50.
    ''' </summary>
    Private _linePadding As Integer = 2
    ''' <summary>
    ''' The padding between the line and the start of the rest of the footer (below the line).
    ''' </summary>
    ''' <remarks>Measured in hundredths of an inch.</remarks>
    <Browsable(True)>
    <Category("03Line")>
    <DisplayName("Padding")>
    <Description("Sets padding between the line and the rest of the footer in 100ths of an inch (25 = 1/4 inch, 40 = 1 cm). Valid range is 1 to 50.")>
    <RadRange(1, 50)>
    Public Property LinePadding() As Integer
        Get
            Return Me._linePadding
        End Get
        Set(ByVal Value As Integer)
            Me._linePadding = Value
        End Set
    End Property
    ''' <summary>
    ''' Sets the default field font through FieldFont, so the edit string is filled too. MyImage is
    ''' always Nothing at this point, so the default resource picture is always loaded into both
    ''' image properties.
    ''' </summary>
    Public Sub New()
        Me.FieldFont = GetInitialDefaultFont(12)
        If Me.MyImage Is Nothing Then
            Me.MyImage = GetClonedImage(My.Resources.Graphic2)
            Me.MyOriginalImage = GetClonedImage(My.Resources.Graphic2)
            Me.MyPicture = "Default Picture"
        End If
    End Sub
    ''' <summary>
    ''' Writes one element whose local name is the prefix argument, in the given namespace, with
    ''' this object's properties inside it. A null writer is returned unchanged and nothing is
    ''' written.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlWriter, ByVal prefix As String) As XmlWriter
        If writer IsNot Nothing Then
            writer.WriteStartElement(prefix, "http://www.zallalor.com")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer.WriteEndElement()
        End If
        Return writer
    End Function
    ''' <summary>
    ''' Loads properties from a clone of the iterator, so the caller's iterator position is not
    ''' moved. If loading replaced MyImage, the old image is disposed. MyOriginalImage is then
    ''' disposed and rebuilt from the new MyImage. The method always returns True.
    ''' </summary>
    Friend Function ReadProperties(ByVal iterator As XPath.XPathNodeIterator, ByVal prefix As String) As Boolean
        Dim oldImage As Image = Me.MyImage
        XmlUtilities.ReadProperties(iterator.Clone, Me, prefix)
        If oldImage IsNot Nothing AndAlso oldImage IsNot Me.MyImage Then oldImage.Dispose()
        If Me.MyOriginalImage IsNot Nothing Then Me.MyOriginalImage.Dispose()
        Me.MyOriginalImage = GetClonedImage(Me.MyImage)
        Return True
    End Function
#Region " IDisposable Support "
    Private disposedValue As Boolean    ' To detect redundant calls

    ' IDisposable
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Both images are disposed on the first explicit call. This is why Clone must give the
        ' copy its own images: otherwise disposing either object would dispose the other's
        ' pictures.
        If Not Me.disposedValue Then
            If disposing Then
                If Me._myImage IsNot Nothing Then Me._myImage.Dispose()
                If Me._myOriginalImage IsNot Nothing Then Me._myOriginalImage.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
    Public Function Clone() As Object Implements System.ICloneable.Clone
        ' MemberwiseClone copies references, so only MyImage and MyOriginalImage get their own
        ' copies. FieldFont and the strings are shared with the original.
        Dim clonedSelf As FooterProperties = CType(Me.MemberwiseClone, FooterProperties)
        If Me.MyImage IsNot Nothing Then clonedSelf.MyImage = GetClonedImage(Me.MyImage)
        If Me.MyOriginalImage IsNot Nothing Then clonedSelf.MyOriginalImage = GetClonedImage(Me.MyOriginalImage)
        Return clonedSelf
    End Function
End Class

''' <summary>
''' Holds the text and section-title fonts and colors. Each font setter disposes the previously held
''' font when a different object is assigned, so any Font passed in becomes owned by this instance.
''' </summary>
Public Class LegacyAnswerSheetPropertiesV3
    Implements IDisposable
    Private _textFont As Font
    Public Property TextFont As Font
        Get
            Return Me._textFont
        End Get
        Set(ByVal Value As Font)
            ' The IsNot check prevents disposing a font when the same object is assigned again. A
            ' font still used elsewhere will be disposed on the next replacement or on Dispose.
            If Me._textFont IsNot Nothing AndAlso Me._textFont IsNot Value Then Me._textFont.Dispose()
            Me._textFont = Value
        End Set
    End Property
    Private _sectionTitleFont As Font
    ''' <summary>
    ''' The font used to draw the "TRUE FALSE" or "MULTIPLE-CHOICE", etc. heading at the top of a section.
    ''' </summary>
    Public Property SectionTitleFont As Font
        Get
            Return Me._sectionTitleFont
        End Get
        Set(ByVal Value As Font)
            If Me._sectionTitleFont IsNot Nothing AndAlso Me._sectionTitleFont IsNot Value Then Me._sectionTitleFont.Dispose()
            Me._sectionTitleFont = Value
        End Set
    End Property
    Private _textColor As Color
    Public Property TextColor As Color
        Get
            Return Me._textColor
        End Get
        Set(ByVal Value As Color)
            Me._textColor = Value
        End Set
    End Property
    Private _sectionTitleColor As Color
    Public Property SectionTitleColor As Color
        Get
            Return Me._sectionTitleColor
        End Get
        Set(ByVal Value As Color)
            Me._sectionTitleColor = Value
        End Set
    End Property
    Public Sub New()
        ' The default fonts are cloned so that this object's disposal of its own fonts never
        ' disposes the shared application defaults.
        Me.TextFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Clone, Font)
        Me.SectionTitleFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.SectionTitles.Font.Clone, Font)
    End Sub
#Region " IDisposable Support "
    Private disposedValue As Boolean    ' To detect redundant calls

    ' IDisposable
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Both fonts are disposed only on the first explicit call. The flag then blocks any
        ' repeat.
        If Not Me.disposedValue Then
            If disposing Then
                If Me._textFont IsNot Nothing Then Me._textFont.Dispose()
                If Me._sectionTitleFont IsNot Nothing Then Me._sectionTitleFont.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
