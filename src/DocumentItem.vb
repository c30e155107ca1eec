''' <summary>
''' Base of one item of the printed test. A question item sets NumberingSpacing, calls
''' SetupNewQuestion (number, marks, question text and picture), adds its Elements and adds their
''' height to Height; its SetLocation calls the base SetLocation and then LayoutByRow or
''' LayoutByColumn. Other items build their own labels and override SetLocation.
''' </summary>
Public MustInherit Class DocumentItem
    Implements IDisposable

    Private m_marksVisible As Boolean
    Private m_marksAlignment As AlignmentEnumeration
    Private m_marksIndent As Decimal
    Private m_marksMaxWidth As Decimal
    Private m_marksLineWidth As Decimal
    Private m_questionSpacing As Decimal
    Private m_questionPicture As Picture

    Public Property ItemIndex As Integer
    Public Property Key As String = String.Empty
    Public Property MyType As String = String.Empty
    Public Property QuestionNumber As String = String.Empty
    Public Property IsQuestion As Boolean
    Public Property IsSample As Boolean
    Public Property IsEvaluationItem As Boolean
    ''' <summary>Page breaks and other items that never split or hold text.</summary>
    Public Property IsNonTextItem As Boolean
    Public Property KeepTogether As Boolean = True
    Public Property UseLocalSettings As Boolean
    Public Property UseItemSpacing As Boolean
    ''' <summary>The column count a page break starts its new page with (0 keeps the current).</summary>
    Public Property Columns As Integer
    Public Property StartingPageIndex As Integer
    Public Property EndingPageIndex As Integer
    Public Property Height As Decimal
    Public Property NumberingSpacing As Decimal
    Public Property NumberingHeight As Decimal
    Public Property MarksHeight As Decimal
    ''' <summary>The taller of the number label and the marks label with its line.</summary>
    Public Property MarksNumberingHeight As Decimal
    Public Property QuestionIndent As Decimal
    Public Property SubIndent As Decimal
    Public Property InnerColumnWidth As Decimal
    Public Property InnerColumnHeight As Decimal
    Public Property VerticalElementSpacing As Decimal
    Public Property LineSpacing As Decimal
    Public Property AnswerLinePadding As Decimal
    Public Property ImagePadding As Decimal = ScalingUtilities.ScaleDrawingValue(5)
    Public Property ElementsLayout As Integer
    Public Property NumberOfElementsColumns As Integer = 1
    Public Property NumberLabel As MyLabel
    Public Property MarksLabel As MyLabel
    Public Property MarksLine As New MyLine
    Public ReadOnly Property Labels As New LabelCollection
    Public ReadOnly Property RichLabels As New RichTextLabelCollection
    Public ReadOnly Property Elements As New DocumentElementsCollection

    ''' <summary>
    ''' Sets up a question for the printed test: the question text is drawn without hidden text.
    ''' </summary>
    Friend Sub SetupNewQuestion(item As TestItem, properties As DocumentProperties, columnWidth As Decimal, columnHeight As Decimal)
        SetupQuestion(item, properties.DocumentLayout, False, properties.DocumentLayout.HiddenTextColor, String.Empty, columnWidth, columnHeight)
    End Sub

    ''' <summary>
    ''' NumberingSpacing must be set first. InnerColumnWidth is the column less the numbering area,
    ''' the indent and, with marks shown, the marks area: 400 - 30 - 10 - 40 gives 320. Height is the
    ''' question text with its picture, plus the element spacing when there is text.
    ''' </summary>
    Protected Sub SetupQuestion(item As TestItem, layout As DocumentLayoutProperties, allowHiddenText As Boolean, hiddenTextColor As Color, hiddenTextLeader As String,
                                columnWidth As Decimal, columnHeight As Decimal)
        IsSample = item.IsSample
        IsEvaluationItem = item.IsEvaluationItem
        KeepTogether = item.KeepTogether
        LineSpacing = layout.LineSpacing
        VerticalElementSpacing = ScalingUtilities.ScaleDrawingValue(layout.VerticalElementSpacing)
        QuestionIndent = ScalingUtilities.ScaleDrawingValue(layout.Indent)
        SubIndent = ScalingUtilities.ScaleDrawingValue(layout.SubIndent)
        InnerColumnHeight = columnHeight

        'marks: always built so that every question has its label, hidden when not shown
        m_marksVisible = layout.MarksVisible AndAlso Not IsSample
        m_marksAlignment = layout.MarksAlignment
        m_marksIndent = ScalingUtilities.ScaleDrawingValue(layout.MarksIndent)
        m_marksMaxWidth = layout.MarksMaxWidth
        m_marksLineWidth = layout.MarksLineWidth
        MarksLabel = New MyLabel(StringUtilities.GetFormattedMarksValue(item.MarksValue), layout.MarksFont, layout.MarksColor)
        MarksLine.Color = layout.MarksColor
        If m_marksVisible AndAlso MarksLabel.Text <> String.Empty Then
            MarksHeight = MarksLabel.Height * 2 + MarksLine.Width - ScalingUtilities.ScaleDrawingValue(3)
        Else
            MarksLabel.Visible = False
            MarksLine.Visible = False
        End If

        NumberLabel = New MyLabel(item.QuestionNumber & ".", layout.QuestionNumberingFont, layout.QuestionNumberingColor)
        NumberLabel.Visible = Not IsSample
        NumberingHeight = NumberLabel.Height
        MarksNumberingHeight = Math.Max(MarksHeight, NumberingHeight)

        InnerColumnWidth = columnWidth - NumberingSpacing - QuestionIndent
        If layout.MarksVisible Then InnerColumnWidth -= layout.MarksPadding

        'question picture: beside the text or above/below it
        m_questionPicture = NewItemPicture(item.PictureImage, item.PictureAlignment, InnerColumnWidth, 0)
        Dim textWidth As Decimal = InnerColumnWidth
        If IsBesideText(m_questionPicture) Then textWidth -= m_questionPicture.DisplayWidth + ImagePadding
        Dim question As New RichTextLabel(item.TextRtf1, item.TextString1, textWidth, False, False, LineSpacing, 0, 0, layout.KeyTextColor, False, layout.AnswerLineColor,
                                          allowHiddenText, hiddenTextColor, IsEvaluationItem, hiddenTextLeader, layout.AllowTrailingLineReturns)
        RichLabels.Add(question, "question")
        Height = TextWithPictureHeight(question, m_questionPicture)
        If Height > 0 Then m_questionSpacing = VerticalElementSpacing
        Height += m_questionSpacing
    End Sub

    ''' <summary>
    ''' Places the marks, the number and the question with its picture. X is left at the start of
    ''' the question text, where the elements begin, and Indent records that offset so a following
    ''' column keeps it.
    ''' </summary>
    Friend Overridable Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        If NumberLabel Is Nothing Then Return column
        column.CurrentXPosition = column.PaddedLeft
        If m_marksVisible Then
            If m_marksAlignment = AlignmentEnumeration.Left Then
                MarksLine.X1 = column.PaddedLeft
                MarksLabel.Left = column.PaddedLeft + (m_marksLineWidth - MarksLabel.Width) / 2
                column.CurrentXPosition = column.PaddedLeft + m_marksMaxWidth + m_marksIndent
            Else
                MarksLine.X1 = column.PaddedRight - m_marksLineWidth
                MarksLabel.Left = column.PaddedRight - (m_marksLineWidth + MarksLabel.Width) / 2
            End If
            MarksLine.X2 = MarksLine.X1 + m_marksLineWidth
            MarksLine.Y1 = column.CurrentYPosition + MarksLabel.Height + MarksLine.Width - ScalingUtilities.ScaleDrawingValue(4)
            MarksLine.Y2 = MarksLine.Y1
            MarksLabel.Top = MarksLine.Y1 + ScalingUtilities.ScaleDrawingValue(1)
            column.Particles.Add(MarksLine)
            column.Particles.Add(MarksLabel)
        End If
        'numbers are right aligned in the numbering area, so the periods line up
        NumberLabel.Left = column.CurrentXPosition + NumberingSpacing - NumberLabel.Width
        NumberLabel.Top = column.CurrentYPosition
        column.Particles.Add(NumberLabel)
        column.CurrentXPosition += NumberingSpacing + QuestionIndent
        column.Indent = column.CurrentXPosition - column.PaddedLeft
        column = PlaceTextWithPicture(column, newColumnDelegate, RichLabels("question"), m_questionPicture, InnerColumnWidth)
        column.CurrentXPosition = column.PaddedLeft + column.Indent
        column.CurrentYPosition += m_questionSpacing
        Return column
    End Function

    ''' <summary>
    ''' A picture of an item (Nothing without an image), no wider than width and, when maxHeight is
    ''' more than 0, no taller than maxHeight.
    ''' </summary>
    Protected Shared Function NewItemPicture(image As Image, alignment As String, width As Decimal, maxHeight As Decimal) As Picture
        If image Is Nothing Then Return Nothing
        Dim result As New Picture With {.Image = ImageUtilities.GetClonedImage(image), .Alignment = alignment}
        result.SetImageDisplayDimensions()
        If result.DisplayWidth > width Then result.AdjustDisplayDimensionsForWidth(width)
        If maxHeight > 0 AndAlso result.DisplayHeight > maxHeight Then result.AdjustDisplayDimensionsForHeight(maxHeight)
        Return result
    End Function

    Protected Shared Function IsBesideText(picture As Picture) As Boolean
        Return picture IsNot Nothing AndAlso (picture.Alignment = "Left of Text" OrElse picture.Alignment = "Right of Text")
    End Function

    ''' <summary>
    ''' Text with its picture: beside it the taller of the two, otherwise both with the image
    ''' padding between.
    ''' </summary>
    Protected Function TextWithPictureHeight(label As RichTextLabel, picture As Picture) As Decimal
        If picture Is Nothing Then Return label.Height
        If IsBesideText(picture) Then Return Math.Max(label.Height, picture.DisplayHeight)
        Return label.Height + ImagePadding + picture.DisplayHeight
    End Function

    ''' <summary>
    ''' Places text with its picture (Nothing for none) from the current position, within width:
    ''' beside the text ("Left of Text", "Right of Text"), below it ("Bottom ...") or above it. Text
    ''' beside a picture is not split; otherwise the text may run on into new columns unless the
    ''' item is kept together, and the picture takes a new column when it does not fit.
    ''' </summary>
    Protected Function PlaceTextWithPicture(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, label As RichTextLabel, picture As Picture, width As Decimal) As PageColumn
        Dim x As Decimal = column.CurrentXPosition
        Dim offset As Decimal = x - column.PaddedLeft
        If picture Is Nothing Then
            column = label.SetLocation(column, newColumnDelegate, KeepTogether)
        ElseIf IsBesideText(picture) Then
            Dim top As Decimal = column.CurrentYPosition
            If picture.Alignment = "Left of Text" Then
                picture.Left = x
                column.CurrentXPosition += picture.DisplayWidth + ImagePadding
            Else
                picture.Left = x + width - picture.DisplayWidth
            End If
            picture.Top = top
            column.Particles.Add(picture)
            label.SetLocation(column)
            column.CurrentYPosition = top + Math.Max(label.Height, picture.DisplayHeight)
        ElseIf picture.Alignment.StartsWith("Bottom", StringComparison.Ordinal) Then
            column = label.SetLocation(column, newColumnDelegate, KeepTogether)
            column.CurrentYPosition += ImagePadding
            column = PlacePicture(column, newColumnDelegate, picture, width)
        Else
            column = PlacePicture(column, newColumnDelegate, picture, width)
            column.CurrentYPosition += ImagePadding
            column = label.SetLocation(column, newColumnDelegate, KeepTogether)
        End If
        column.CurrentXPosition = column.PaddedLeft + offset
        Return column
    End Function

    ''' <summary>
    ''' Places a picture at the current Y, aligned within width, moving to a new column first when
    ''' a split item has no room for it.
    ''' </summary>
    Protected Function PlacePicture(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, picture As Picture, width As Decimal) As PageColumn
        If Not KeepTogether AndAlso picture.DisplayHeight > column.SpaceRemaining Then column = GetNewColumn(column, newColumnDelegate, False)
        AlignPicture(column, picture, width)
        picture.Top = column.CurrentYPosition
        column.Particles.Add(picture)
        column.CurrentYPosition += picture.DisplayHeight
        Return column
    End Function

    ''' <summary>
    ''' Sets picture.Left from its alignment within width, starting at the column's current X.
    ''' </summary>
    Friend Shared Function AlignPicture(column As PageColumn, picture As Picture, width As Decimal) As PageColumn
        If picture.Alignment.Contains("Center") Then
            picture.Left = column.CurrentXPosition + (width - picture.DisplayWidth) / 2
        ElseIf picture.Alignment.Contains("Right") Then
            picture.Left = column.CurrentXPosition + width - picture.DisplayWidth
        Else
            picture.Left = column.CurrentXPosition
        End If
        Return column
    End Function

    ''' <summary>
    ''' What must fit at the bottom of a column before an item that may split starts there: its
    ''' first text line, its first element, or the number and marks if taller.
    ''' </summary>
    Friend Overridable Function GetFirstLineHeight() As Decimal
        Dim result As Decimal
        If RichLabels.Count > 0 AndAlso RichLabels(0).AcquireFirstLineHeight > 0 Then
            result = RichLabels(0).AcquireFirstLineHeight
        ElseIf Elements.Count > 0 Then
            result = Elements(0).GetFirstLineHeight
        Else
            result = Height
        End If
        Return Math.Max(result, MarksNumberingHeight)
    End Function

    ''' <summary>
    ''' Moves to a new column. Unless it is a page break, the indent and the horizontal offset from
    ''' the padded left edge carry over, so the rest of the item keeps its place.
    ''' </summary>
    Friend Shared Function GetNewColumn(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, pageBreak As Boolean, Optional columns As Integer = 0) As PageColumn
        Dim indent As Decimal = column.Indent
        Dim subIndent As Decimal = column.SubIndent
        Dim offset As Decimal = column.CurrentXPosition - column.PaddedLeft
        column = newColumnDelegate.Invoke(pageBreak, columns)
        If Not pageBreak Then
            column.Indent = indent
            column.SubIndent = subIndent
            column.CurrentXPosition += offset
        End If
        Return column
    End Function

    ''' <summary>
    ''' The widest lettering of the style (that of element 26) plus a small gap; 0 with no elements.
    ''' </summary>
    Friend Function GetElementNumberingWidth(itemsCount As Integer, numberingStyle As NumberingStyleEnumeration, numberingFormat As NumberingFormatEnumeration, numberingFont As Font) As Decimal
        If itemsCount = 0 Then Return 0
        Return StringUtilities.GetNonBufferedStringWidth(StringUtilities.GetElementLetteringFromNumber(26, numberingStyle, numberingFormat), numberingFont) + ScalingUtilities.ScaleDrawingValue(6)
    End Function

    ''' <summary>
    ''' Stores and returns the space kept below the last answer line; 0 when lines are hidden.
    ''' </summary>
    Public Function GetAnswerLinePadding(answerLinesVisible As Boolean) As Decimal
        If answerLinesVisible Then AnswerLinePadding = ScalingUtilities.ScaleDrawingValue(3)
        Return AnswerLinePadding
    End Function

    ''' <summary>
    ''' Rows of numberOfColumns elements: each row is as tall as its tallest element, with the
    ''' spacing between rows. Heights 20, 30 | 25 in two columns give 30 + 5 + 25 = 60.
    ''' </summary>
    Friend Function GetElementsHeightForLayoutByRow(verticalElementSpacing As Decimal, numberOfColumns As Integer) As Decimal
        Dim result As Decimal
        Dim columns As Integer = Math.Max(1, numberOfColumns)
        For first As Integer = 0 To Elements.Count - 1 Step columns
            If first > 0 Then result += verticalElementSpacing
            result += RowHeight(first, columns)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Columns filled top to bottom, ceiling(count / columns) elements each: the tallest column.
    ''' </summary>
    Friend Function GetElementsHeightForLayoutByColumn(verticalElementSpacing As Decimal, numberOfColumns As Integer) As Decimal
        Dim result As Decimal
        Dim perColumn As Integer = ElementsPerColumn(numberOfColumns)
        For first As Integer = 0 To Elements.Count - 1 Step perColumn
            Dim columnHeight As Decimal
            For i As Integer = first To Math.Min(first + perColumn, Elements.Count) - 1
                If i > first Then columnHeight += verticalElementSpacing
                columnHeight += Elements(i).Height
            Next
            result = Math.Max(result, columnHeight)
            columnHeight = 0
        Next
        Return result
    End Function

    Private Function RowHeight(first As Integer, columns As Integer) As Decimal
        Dim result As Decimal
        For i As Integer = first To Math.Min(first + columns, Elements.Count) - 1
            result = Math.Max(result, Elements(i).Height)
        Next
        Return result
    End Function

    Private Function ElementsPerColumn(numberOfColumns As Integer) As Integer
        Return Math.Max(1, CInt(Math.Ceiling(Elements.Count / Math.Max(1, numberOfColumns))))
    End Function

    ''' <summary>
    ''' Points the right-to-left elements at the right edge of sub column index.
    ''' </summary>
    Private Shared Sub SetSubColumn(column As PageColumn, firstX As Decimal, index As Integer, subColumnWidth As Decimal)
        column.CurrentXPosition = firstX + index * subColumnWidth
        column.SubColumnPaddedRight = column.PaddedRight - column.MarksPadding - index * subColumnWidth
        column.RightNumberIndent = column.Indent
    End Sub

    ''' <summary>
    ''' Places the elements row by row in sub columns of subColumnWidth, after an optional header
    ''' row with one header per sub column. A row that does not fit starts a new column unless the
    ''' item is kept together.
    ''' </summary>
    Friend Function LayoutByRow(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, subColumnWidth As Decimal, headerElements As DocumentElementsCollection) As PageColumn
        Dim firstX As Decimal = column.CurrentXPosition
        Dim top As Decimal
        If headerElements IsNot Nothing AndAlso headerElements.Count > 0 Then
            top = column.CurrentYPosition
            For i As Integer = 0 To headerElements.Count - 1
                SetSubColumn(column, firstX, i, subColumnWidth)
                column.CurrentYPosition = top
                headerElements(i).SetLocation(column)
            Next
            column.CurrentYPosition = top + headerElements(0).Height + VerticalElementSpacing
        End If
        Dim columns As Integer = Math.Max(1, NumberOfElementsColumns)
        For first As Integer = 0 To Elements.Count - 1 Step columns
            If first > 0 Then column.CurrentYPosition += VerticalElementSpacing
            Dim height As Decimal = RowHeight(first, columns)
            If Not KeepTogether AndAlso height > column.SpaceRemaining Then
                column.CurrentXPosition = firstX
                column = GetNewColumn(column, newColumnDelegate, False)
                firstX = column.CurrentXPosition
            End If
            top = column.CurrentYPosition
            For i As Integer = first To Math.Min(first + columns, Elements.Count) - 1
                SetSubColumn(column, firstX, i - first, subColumnWidth)
                column.CurrentYPosition = top
                Elements(i).SetLocation(column)
            Next
            column.CurrentYPosition = top + height
        Next
        column.CurrentXPosition = firstX
        Return column
    End Function

    ''' <summary>
    ''' Places the elements down numberOfColumns sub columns, as one block of elementsHeight that
    ''' moves to a new column whole when it does not fit and the item may split.
    ''' </summary>
    Friend Overridable Function LayoutByColumn(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, elementsColumnWidth As Decimal, numberOfColumns As Integer, elementsHeight As Decimal) As PageColumn
        If Not KeepTogether AndAlso elementsHeight > column.SpaceRemaining Then column = GetNewColumn(column, newColumnDelegate, False)
        Dim firstX As Decimal = column.CurrentXPosition
        Dim top As Decimal = column.CurrentYPosition
        Dim perColumn As Integer = ElementsPerColumn(numberOfColumns)
        For i As Integer = 0 To Elements.Count - 1
            If i Mod perColumn = 0 Then
                SetSubColumn(column, firstX, i \ perColumn, elementsColumnWidth)
                column.CurrentYPosition = top
            Else
                column.CurrentYPosition += VerticalElementSpacing
            End If
            Dim elementTop As Decimal = column.CurrentYPosition
            Elements(i).SetLocation(column)
            column.CurrentYPosition = elementTop + Elements(i).Height
        Next
        column.CurrentXPosition = firstX
        column.CurrentYPosition = top + elementsHeight
        Return column
    End Function

    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue AndAlso disposing Then
            Elements.Dispose()
            RichLabels.Dispose()
            Labels.Dispose()
            If NumberLabel IsNot Nothing Then NumberLabel.Dispose()
            If MarksLabel IsNot Nothing Then MarksLabel.Dispose()
            MarksLine.Dispose()
            If m_questionPicture IsNot Nothing Then m_questionPicture.Dispose()
        End If
        disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class

''' <summary>
''' Owns its items: Dispose disposes each one and empties the list.
''' </summary>
Public Class DocumentItemCollection
    Inherits ObjectModel.Collection(Of DocumentItem)
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each item As DocumentItem In Me
            If item IsNot Nothing Then item.Dispose()
        Next
        Clear()
        GC.SuppressFinalize(Me)
    End Sub

End Class
