''' <summary>
''' Base for one answer-sheet entry. A derived type sets NumberingSpacing, calls SetupNewQuestion,
''' fills Elements, computes Height and overrides SetLocation to place everything in page columns.
''' </summary>
Public MustInherit Class AnswerSheetItem
    Implements IDisposable

    ''' <summary>
    ''' Scaled once when the object is created. AnswerSheetChecklist adds it into every element's
    ''' width.
    ''' </summary>
    Public ElementSpacing As Integer = ScalingUtilities.ScaleDrawingValue(10) 'spacing within columns between turf/labels
    Private m_columnWidth As Decimal
    Private m_marksLineWidth As Decimal
    Private m_marksMaxWidth As Decimal
    Private m_marksVisible As Boolean
    Private m_marksAlignment As Integer
    Private m_marksIndent As Decimal
    Private m_marksPadding As Decimal

    Public Property VerticalElementSpacing As Decimal
    Public Property HorizontalElementSpacing As Decimal
    Public Property BubbleSpacing As Decimal
    Public Property NumberLabel As MyLabel
    Public Property MarksLabel As MyLabel
    Public Property RichAnswerLabel As RichTextLabel
    Public ReadOnly Property Lines As New LineCollection
    Public ReadOnly Property Ellipses As New EllipseCollection
    Public ReadOnly Property Labels As New LabelCollection
    Public Property TextLabel As MyLabel
    Public Property RichTextLabel As RichTextLabel
    Public Property Width As Decimal
    Public Property InnerWidth As Decimal
    ''' <summary>
    ''' Created with the item and disposed in Dispose, along with Lines, Ellipses and Labels.
    ''' </summary>
    Public ReadOnly Property Elements As New AnswerSheetElementsCollection
    Public Property Index As Integer
    Public Property [Key] As String = String.Empty
    Public Property MyType As String = String.Empty
    Public Property Height As Decimal
    Public Property NumberingSpacing As Decimal
    Public Property NumberingHeight As Decimal 'height required by the Number Label
    Public Property MarksHeight As Decimal
    Public Property MarksNumberingHeight As Decimal 'the higher of either the MarksHeight or the NumberingHeight
    Public Property QuestionIndent As Decimal 'how far indented is this item?

    Public Property KeepTogether As Boolean = True 'keep all components together (i.e. don't allow overflow to a new page)
    Public Property KeepTogetherOverride As Boolean 'used in instanced code to override KeepTogether and always disallow overflow
    Public Property IsSample As Boolean 'is this from a sample test or from an actual test?
    Public Property NoHorizontalElementSpacing As Boolean 'if true, elements in this item will not have horizontal spacing between them
    Public Property MarksLine As New MyLine
    Public Property IsRightToLeft As Boolean 'question is a right to left language
    Public Property LineSpacing As Integer 'spacing between lines in rich text items
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property IsEvaluationItem As Boolean 'if true, we do not apply Answer Line Padding
    Public Property AnswerLinePadding As Decimal
    Public Property UseLocalSettings As Boolean 'if true, we use setting values stored in the cartouche, rather than analyzing other related cartouches to calculate answer sheet values
    Public Property UseItemSpacing As Boolean 'if true, distance between two vertical answer sheet items (i.e. answer line padding) matches test item spacing between those items in each of the test page templates (yes, if they affect height, yes if they don't affect height)
    Public Property ImagePadding As Integer

    ''' <summary>
    ''' NumberingSpacing must already be set, because InnerWidth is derived from it here. For
    ''' example, columnWidth 300, NumberingSpacing 30, QuestionIndent 20 and visible marks with
    ''' padding 10 give InnerWidth 240.
    ''' </summary>
    Friend Sub SetupNewQuestion(ByVal item As TestItem, ByVal properties As AnswerSheetProperties, ByVal columnWidth As Decimal)

        'setup layout properties--------------------------------------------------------------------------------------------
        VerticalElementSpacing = ScalingUtilities.ScaleDrawingValue(properties.AnswerSheetLayout.VerticalElementSpacing)
        HorizontalElementSpacing = ScalingUtilities.ScaleDrawingValue(properties.AnswerSheetLayout.HorizontalElementSpacing)
        QuestionIndent = ScalingUtilities.ScaleDrawingValue(properties.AnswerSheetLayout.Indent)
        BubbleSpacing = ScalingUtilities.ScaleDrawingValue(properties.AnswerSheetLayout.BubbleSpacing)
        LineSpacing = properties.AnswerSheetLayout.LineSpacing
        KeepTogether = item.KeepTogether
        ImagePadding = properties.AnswerSheetLayout.PictureBottomPadding
        ' Must be set before SetupMarks below, which hides the marks for sample items.
        IsSample = item.IsSample

        'setup marks properties---------------------------------------------------------------------------------------------
        m_columnWidth = columnWidth
        ' Every marks field must be set before SetupMarks runs, since it reads m_marksVisible.
        m_marksLineWidth = properties.AnswerSheetLayout.MarksLineWidth
        m_marksMaxWidth = properties.AnswerSheetLayout.MarksMaxWidth
        m_marksVisible = properties.AnswerSheetLayout.MarksVisible
        m_marksAlignment = properties.AnswerSheetLayout.MarksAlignment
        m_marksIndent = ScalingUtilities.ScaleDrawingValue(properties.AnswerSheetLayout.MarksIndent)
        m_marksPadding = properties.AnswerSheetLayout.MarksPadding
        'marks visible or not visible, we always add the marks label and line, just to ensure
        'that we can get the exact location of the right end of the line or label IF we need it
        'later.  This is important because .net line and label objects can't be rotated. 
        SetupMarks(item.MarksValue, properties.AnswerSheetLayout.MarksFont, properties.AnswerSheetLayout.MarksColor)

        'setup number properties--------------------------------------------------------------------------------------------
        Dim numberText As String = item.QuestionNumber.ToString & "."
        NumberLabel = New MyLabel(numberText, properties.AnswerSheetLayout.QuestionNumberingFont, properties.AnswerSheetLayout.QuestionNumberingColor)
        ' MarksNumberingHeight, worked out below, is the larger of this and the MarksHeight set by
        ' SetupMarks, so SetupMarks has to run first.
        NumberingHeight = NumberLabel.Height

        'if this item is a sample item, we do not show the number
        If IsSample Then NumberLabel.Visible = False

        'determine innerwidth
        InnerWidth = columnWidth - NumberingSpacing - QuestionIndent 'innerwidth = columnwidth less the size of the numbering area to the left of the column

        'determine marks numbering height (height of marks label or numbering label, whichever is higher)
        If MarksHeight > NumberingHeight Then MarksNumberingHeight = MarksHeight Else MarksNumberingHeight = NumberingHeight

        'adjust innerwidth to marks padding if necessary
        If m_marksVisible Then InnerWidth -= m_marksPadding

    End Sub

    Public Sub SetupMarks(ByVal marksValue As Decimal, ByVal font As Font, ByVal color As Color)

        'first, setup marks text (i.e. remove trailing decimal zero)
        Dim marksText As String = String.Empty
        ' Whole values drop the decimal, so 2 shows as "2" and 2.5 shows as "2.5". The value is
        ' rounded to one place first, so 2.46 shows as "2.5".
        Dim marksRounded As Decimal = Decimal.Round(marksValue, 1)
        Dim marksRoundedFloor As Integer = Decimal.Floor(marksRounded)
        If marksRounded > marksRoundedFloor Then
            marksText = marksRounded
        Else
            marksText = marksRoundedFloor
        End If

        MarksLabel = New MyLabel(marksText, font, color)
        MarksLine.Color = color
        MarksLine.Visible = m_marksVisible

        'if marks not visible or if zero marks, ensure invisible and 0 height - but still leaves the label (even if not visible) in the Item so that
        'we always have the correct count of marks labels.  This is necessary during alignment, when we align all marks labels in a table (even if they
        'are not physically visible)
        If m_marksVisible = False OrElse marksText = String.Empty OrElse IsSample = True Then
            MarksLabel.Visible = False
            MarksLine.Visible = False
            MarksHeight = 0
        Else
            ' This equals the bottom of the marks label as SetMarksLocation places it, measured
            ' from the row top. For example, label height 15, line width 1 and a scaled offset of
            ' 3 give 28.
            MarksHeight = MarksLabel.Height + MarksLabel.Height + MarksLine.Width - ScalingUtilities.ScaleDrawingValue(3) 'will be used when item is first created - marks label height, copy of marks label height, plus length of line (invisible at this point)
        End If

    End Sub

    ''' <summary>
    ''' Stores the padding on the item as well as returning it. SetLocation and GetFirstLineHeight
    ''' read the stored value, so this must be called before either. When lines are hidden, the
    ''' current value (0 unless set elsewhere) is kept.
    ''' </summary>
    Public Function GetAnswerLinePadding(ByVal answerLinesVisible As Boolean) As Decimal
        If answerLinesVisible Then AnswerLinePadding = ScalingUtilities.ScaleDrawingValue(3)
        Return AnswerLinePadding
    End Function

    ''' <summary>
    ''' Returns the tallest of three values: the rich label's first line plus padding, the first
    ''' element's first line, and MarksNumberingHeight.
    ''' </summary>
    Friend Overridable Function GetFirstLineHeight() As Decimal
        GetFirstLineHeight = 0
        If RichAnswerLabel IsNot Nothing Then
            GetFirstLineHeight = RichAnswerLabel.AcquireFirstLineHeight
            GetFirstLineHeight += AnswerLinePadding
        End If
        'check to see if the first element's height is greater than the item's (luckily, element height never includes answer line padding, so we don't need to subtract like we do with rich answer label)
        If Elements.Count > 0 Then
            If Elements.Item(0).GetFirstLineHeight > GetFirstLineHeight Then GetFirstLineHeight = Elements.Item(0).GetFirstLineHeight
        End If
        'if the marks numbering height is greater than any of the others, return it instead (this block of code must come at the end so that this value ends up being returned - otherwise, one of the previous blocks could overwrite it after this block has been run)
        If MarksNumberingHeight > GetFirstLineHeight Then GetFirstLineHeight = MarksNumberingHeight
    End Function

    ''' <summary>
    ''' The base places nothing and hands back the same column. Derived types override it.
    ''' </summary>
    Friend Overridable Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn
        Return column
    End Function

    ''' <summary>
    ''' Used when elements follow. Only items with KeepTogether False may move to a new column here;
    ''' kept-together items leave the column choice to the caller.
    ''' </summary>
    Friend Function SetMarksNumberingLocation(ByVal column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn, firstElementHeight As Decimal) As PageColumn

        'if not keep together, get new column if either there's not enough room for the question number or if there's not enough room for the first line of the first item
        If KeepTogether = False Then
            If NumberLabel.Height > column.SpaceRemaining OrElse firstElementHeight > column.SpaceRemaining Then column = GetNewColumn(column, newColumnDelegate)
        End If
        ' RTL starts at the padded right edge and moves left. LTR takes its start X from
        ' SetMarksLocation.
        If MyGlobalVariables.IsRightToLeft Then
            column.CurrentXPosition = column.PaddedRight
            column = SetMarksLocationRtl(column)
            NumberLabel.Left = column.CurrentXPosition
            NumberLabel.Top = column.CurrentYPosition
            column.Particles.Add(NumberLabel)
            column.CurrentXPosition -= NumberingSpacing + QuestionIndent
            ' Recorded so that GetNewColumn can apply the same offset in a following column.
            column.Indent = column.PaddedRight - column.CurrentXPosition
        Else
            column = SetMarksLocation(column)
            ' Centres the number within NumberingSpacing. A spacing of 30 and a label width of 14
            ' put the label 8 in from the current X.
            NumberLabel.Left = column.CurrentXPosition + ((NumberingSpacing - NumberLabel.Width) / 2)
            NumberLabel.Top = column.CurrentYPosition
            column.Particles.Add(NumberLabel)
            column.CurrentXPosition += NumberingSpacing + QuestionIndent
            column.Indent = column.CurrentXPosition - column.PaddedLeft
        End If
        Return column

    End Function

    ''' <summary>
    ''' Same placement without the column-space check, for callers that have already chosen the
    ''' column.
    ''' </summary>
    Friend Function SetMarksNumberingLocation(ByVal column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn

        If MyGlobalVariables.IsRightToLeft Then
            column.CurrentXPosition = column.PaddedRight
            column = SetMarksLocationRtl(column)
            NumberLabel.Left = column.CurrentXPosition
            NumberLabel.Top = column.CurrentYPosition
            column.Particles.Add(NumberLabel)
            column.CurrentXPosition -= NumberingSpacing + QuestionIndent
            column.Indent = column.PaddedRight - column.CurrentXPosition
        Else
            column = SetMarksLocation(column)
            NumberLabel.Left = column.CurrentXPosition + ((NumberingSpacing - NumberLabel.Width) / 2)
            NumberLabel.Top = column.CurrentYPosition
            column.Particles.Add(NumberLabel)
            column.CurrentXPosition += NumberingSpacing + QuestionIndent
            column.Indent = column.CurrentXPosition - column.PaddedLeft
        End If
        Return column

    End Function

    ''' <summary>
    ''' Only an m_marksAlignment of 0 puts the marks on the left. Any other value takes the
    ''' right-aligned branch.
    ''' </summary>
    Friend Function SetMarksLocation(ByVal column As PageColumn) As PageColumn

        'if marks not visible, then simply set the current x position here, rather than in the marks numbering location, because in some cases (i.e. indent, referencing existing element heights, etc.) an item
        'will call this method directly and will need the x position set where it's supposed to be...we do not do this in RTL because the marks line is not part of
        'the marks numbering particle, so there's no problem with it always comping over, even if marks not visible
        If m_marksVisible Then
            'align marks label and line to left of column
            If m_marksAlignment = 0 Then
                Dim leftX As Decimal = column.PaddedLeft
                MarksLine.X1 = leftX
                ' The line extends one unit past the set line width, and the label is shifted one
                ' unit left of the line's centre.
                MarksLine.X2 = leftX + m_marksLineWidth + ScalingUtilities.ScaleDrawingValue(1)
                MarksLabel.Left = leftX + ((m_marksLineWidth - MarksLabel.Width) / 2) - ScalingUtilities.ScaleDrawingValue(1)
                ' Content starts after m_marksMaxWidth plus m_marksIndent, whatever this label's
                ' own width, so items begin at the same X.
                column.CurrentXPosition = column.PaddedLeft + m_marksMaxWidth + m_marksIndent
                'align marks label/line to right of column (ensure that if right edge of label/line/area is same as right edge of column, that we adjust by 2 pixels to the left, in order to make sure that that corner pixel of the label is not chopped off (this would have been easily handled in WYSIWYG output by exporting TestPage as TIFF, thus avoiding rounding issues, but this was done as a temporary/quick fix for an important issue)
            Else
                ' The line ends two units past PaddedRight.
                MarksLine.X1 = column.PaddedRight - m_marksLineWidth + ScalingUtilities.ScaleDrawingValue(2)
                MarksLine.X2 = column.PaddedRight + ScalingUtilities.ScaleDrawingValue(2)
                MarksLabel.Left = column.PaddedRight - ((m_marksLineWidth + MarksLabel.Width) / 2)
                ' Right-aligned marks do not push content. The room is taken off InnerWidth
                ' through m_marksPadding in SetupNewQuestion.
                column.CurrentXPosition = column.PaddedLeft
            End If
            'set vertical parameters
            MarksLabel.Top = column.CurrentYPosition + MarksLabel.Height + MarksLine.Width - ScalingUtilities.ScaleDrawingValue(3)
            column.Particles.Add(MarksLabel)
            ' The line sits one unit above the label's top, so the label lies directly under it.
            ' Equal Y values keep the line horizontal.
            MarksLine.Y1 = column.CurrentYPosition + MarksLabel.Height + MarksLine.Width - ScalingUtilities.ScaleDrawingValue(4)
            MarksLine.Y2 = column.CurrentYPosition + MarksLabel.Height + MarksLine.Width - ScalingUtilities.ScaleDrawingValue(4)
            column.Particles.Add(MarksLine)
        Else
            ' This overwrites any incoming X even when marks are hidden, so direct callers always
            ' start at PaddedLeft.
            column.CurrentXPosition = column.PaddedLeft
        End If

        Return column

    End Function

    ''' <summary>
    ''' With marks hidden, X is left as the caller set it.
    ''' </summary>
    Friend Function SetMarksLocationRtl(ByVal column As PageColumn) As PageColumn

        'if marks not visible, then don't set anythign
        If m_marksVisible Then
            'align marks label and line to left of column
            If m_marksAlignment = 0 Then
                MarksLine.X1 = column.PaddedLeft
                MarksLine.X2 = column.PaddedLeft + m_marksLineWidth + ScalingUtilities.ScaleDrawingValue(1)
                MarksLabel.Left = column.PaddedLeft + (m_marksLineWidth / 2) + (MarksLabel.Width / 2) + ScalingUtilities.ScaleDrawingValue(3)
                ' Left-aligned marks in RTL do not move X. Only the column's left indent is
                ' recorded.
                column.MarksLeftIndent = m_marksLineWidth + m_marksIndent
                'align marks label/line to right of column
            Else
                MarksLine.X1 = column.PaddedRight - m_marksLineWidth - ScalingUtilities.ScaleDrawingValue(1)
                MarksLine.X2 = column.PaddedRight
                MarksLabel.Left = column.PaddedRight - (m_marksLineWidth / 2) + (MarksLabel.Width / 2) + ScalingUtilities.ScaleDrawingValue(3)
                ' Right-aligned marks in RTL move X left before the number label is placed.
                column.CurrentXPosition -= (m_marksLineWidth + m_marksIndent)
                column.MarksRightIndent = m_marksLineWidth + m_marksIndent
            End If
            'set vertical parameters
            MarksLabel.Top = column.CurrentYPosition + MarksLabel.Height - ScalingUtilities.ScaleDrawingValue(3)
            column.Particles.Add(MarksLabel)
            MarksLine.Y1 = column.CurrentYPosition + MarksLabel.Height - ScalingUtilities.ScaleDrawingValue(4)
            MarksLine.Y2 = column.CurrentYPosition + MarksLabel.Height - ScalingUtilities.ScaleDrawingValue(4)
            column.Particles.Add(MarksLine)
        End If

        Return column

    End Function

    ''' <summary>
    ''' The indent of the old column is carried to the new one, and the new column's X is moved
    ''' inward by it. The number label is not placed again.
    ''' </summary>
    Friend Shared Function GetNewColumn(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn
        Dim tempIndent As Decimal = column.Indent
        column = newColumnDelegate.Invoke
        column.Indent = tempIndent
        If MyGlobalVariables.IsRightToLeft Then
            column.CurrentXPosition -= tempIndent
        Else
            column.CurrentXPosition += tempIndent
        End If
        Return column
    End Function

    ''' <summary>
    ''' Returns 0 when itemsCount is 0, because a Function with no Return gives the type's default.
    ''' </summary>
    Friend Function GetElementNumberingWidth(ByVal itemsCount As Integer, ByVal numberingStyle As Enumerations.NumberingStyleEnumeration, ByVal numberingFormat As Enumerations.NumberingFormatEnumeration, numberingFont As Font) As Decimal
        'increase element answer letter width so that there's at least some space between the last letter and the first item.  This is primarily
        'a requirement if element numbering is set to none and letter are copies of each other, in which case only a space is added to the letter.
        If itemsCount > 0 Then
            ' The lettering for index 26 is always measured, so every element gets the same
            ' numbering width whatever the count.
            Dim sampleItem As String = StringUtilities.GetElementLetteringFromNumber(26, numberingStyle, numberingFormat) 'get the last one (i.e. for, say, 28 of something, AA is)
            Return StringUtilities.GetNonBufferedStringWidth(sampleItem, numberingFont) + 6
        End If
    End Function

    ''' <summary>
    ''' Each later row adds its first element's height plus the vertical spacing. Elements sharing a
    ''' row add nothing. With no elements, the result is minus verticalElementSpacing.
    ''' </summary>
    Friend Function GetElementsHeight(verticalElementSpacing As Decimal, horizontalElementSpacing As Decimal, innerColumnWidth As Decimal, elementWidth As Decimal) As Decimal

        'we only set the base remaining width to as high as the columnwidth - the lower of innercolumnwidth/columnwidth can happen when the width is increased
        'outside of this loop to reduce the element stacking and increase the whitespace at the bottom
        Dim spaceRemaining As Decimal = innerColumnWidth
        ' Nothing assigned to a Decimal is 0.
        GetElementsHeight = Nothing
        For i = 0 To Elements.Count - 1
            If i = 0 Then
                GetElementsHeight = Elements(i).Height + verticalElementSpacing
            ElseIf spaceRemaining < elementWidth Then
                GetElementsHeight += Elements(i).Height + verticalElementSpacing
                spaceRemaining = innerColumnWidth
            End If
            'subtract spaceRemaining, whether first element, new element, or 2nd, 3rd, etc. element on a line
            spaceRemaining = spaceRemaining - (elementWidth + horizontalElementSpacing)
        Next
        'get rid of bottom element spacing
        GetElementsHeight -= verticalElementSpacing
    End Function

    Friend Function SetElementsLocation(ByVal column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn, elementWidth As Decimal) As PageColumn

        'run first to adjust for indent/marks/numbering, before getting leftcol and other variables
        'these must be run here again so that leftcol below is accurate
        Dim firstElementHeight As Decimal = Elements.AcquireFirstElementHeight
        ' The column must be chosen before firstColumnX is captured, because every new row returns
        ' to that X.
        column = SetMarksNumberingLocation(column, newColumnDelegate, firstElementHeight)
        'used for new columns and rows
        Dim firstColumnX As Decimal = column.CurrentXPosition
        Dim spaceRemaining As Decimal = InnerWidth

        If Elements.Count = 0 Then
            ' With no elements, the precomputed Height is used.
            column.CurrentYPosition += Height
        Else
            'right to left
            If MyGlobalVariables.IsRightToLeft Then

                ' Mirrors the left-to-right loop, but the X position decreases.
                For i = 0 To Elements.Count - 1

                    'added code here to fix issue of elements being stacked up taller than associated question - code points out that, while we have enough room on a page for this complex question, this complex element dovetails
                    'so shortly on the page that we can't keep it together with its item - we need to set this column to the left of the current column...the problem is, we account for the new column at the end of SetLocation.
                    'To handle this, we'll add a new column at the beginning of the answer sheet item - this means we need to get a new column NOW for this element - when it's done, the keeptogether line
                    'already reports the correct column that we will fix (move down) at the end of the answersheetitem's setlocation method.

                    'if the space remaining in the current column is not enough to cover the element's height, then get a new column (only if element not supposed to be kept together, otherwise just go back and help end of code in item to get new column) and set x positions previously set for new column
                    If Elements(i).Height > column.SpaceRemaining And KeepTogether = False Then
                        ' Items with KeepTogether True never change column here, even when an
                        ' element overflows.
                        column = GetNewColumn(column, newColumnDelegate)
                        firstColumnX = column.CurrentXPosition
                        spaceRemaining = InnerWidth
                    End If

                    'set element location
                    Elements(i).SetLocation(column, newColumnDelegate)

                    'set new space remaining with horizontal element spacing
                    If NoHorizontalElementSpacing = False Then
                        ' The column's HorizontalElementSpacing is used here, not this item's own
                        ' property.
                        spaceRemaining = spaceRemaining - (elementWidth + column.HorizontalElementSpacing)
                    Else
                        spaceRemaining = spaceRemaining - elementWidth
                    End If

                    'if last element, then set column x at height of element plus padding atop next question
                    If i = Elements.Count - 1 Then
                        ' The spacing added after the last row is removed after the loop, so Y
                        ' ends at the bottom of the last row.
                        column.CurrentYPosition += Elements(i).Height
                        column.CurrentYPosition += column.VerticalElementSpacing
                        column.CurrentXPosition = firstColumnX
                        'else set next element position
                    Else
                        'if width remaining is less than element width, then set new row
                        If spaceRemaining < elementWidth Then
                            ' The row height is taken from the element that ends the row.
                            column.CurrentYPosition += Elements(i).Height
                            column.CurrentYPosition += column.VerticalElementSpacing
                            column.CurrentXPosition = firstColumnX
                            spaceRemaining = InnerWidth
                            'else set next element on same line
                        Else
                            If NoHorizontalElementSpacing = False Then
                                ' RTL moves left along the row.
                                column.CurrentXPosition -= elementWidth + column.HorizontalElementSpacing
                            Else
                                column.CurrentXPosition -= elementWidth
                            End If
                        End If
                    End If

                Next

            Else 'left to right

                For i = 0 To Elements.Count - 1

                    'added code here to fix issue of elements being stacked up taller than associated question - code points out that, while we have enough room on a page for this complex question, this complex element dovetails
                    'so shortly on the page that we can't keep it together with its item - we need to set this column to the left of the current column...the problem is, we account for the new column at the end of SetLocation.
                    'To handle this, we'll add a new column at the beginning of the answer sheet item - this means we need to get a new column NOW for this element - when it's done, the keeptogether line
                    'already reports the correct column that we will fix (move down) at the end of the answersheetitem's setlocation method.

                    'if the space remaining in the current column is not enough to cover the element's height, then get a new column (only if element not supposed to be kept together, otherwise just go back and help end of code in item to get new column) and set x positions previously set for new column
                    If Elements(i).Height > column.SpaceRemaining And KeepTogether = False Then
                        column = GetNewColumn(column, newColumnDelegate)
                        firstColumnX = column.CurrentXPosition
                        spaceRemaining = InnerWidth
                    End If

                    'set element location
                    Elements(i).SetLocation(column, newColumnDelegate)
                    'set new space remaining with horizontal element spacing
                    If NoHorizontalElementSpacing = False Then
                        spaceRemaining = spaceRemaining - (elementWidth + column.HorizontalElementSpacing)
                    Else
                        spaceRemaining = spaceRemaining - elementWidth
                    End If

                    'if last element, then set column x at height of element plus padding atop next question
                    If i = Elements.Count - 1 Then
                        column.CurrentYPosition += Elements(i).Height
                        column.CurrentYPosition += column.VerticalElementSpacing
                        column.CurrentXPosition = firstColumnX
                        'else set next element position
                    Else
                        'if width remaining is less than element width, then set new row
                        If spaceRemaining < elementWidth Then
                            column.CurrentYPosition += Elements(i).Height
                            column.CurrentYPosition += column.VerticalElementSpacing
                            column.CurrentXPosition = firstColumnX
                            spaceRemaining = InnerWidth
                            'else set next element on same line
                        Else
                            If NoHorizontalElementSpacing = False Then
                                ' LTR moves right along the row.
                                column.CurrentXPosition += elementWidth + column.HorizontalElementSpacing
                            Else
                                column.CurrentXPosition += elementWidth
                            End If
                        End If
                    End If

                Next

            End If

            'get rid of bottom element spacing
            column.CurrentYPosition -= column.VerticalElementSpacing
        End If

        Return column

    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean 'to detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Only the first call disposes anything. Later calls do nothing.
        If Not Me.disposedValue Then
            If disposing Then
                ' These are the backing fields of the auto-implemented properties.
                If _labels IsNot Nothing Then _labels.Dispose()
                If _numberLabel IsNot Nothing Then _numberLabel.Dispose()
                If _marksLabel IsNot Nothing Then _marksLabel.Dispose()
                If _richAnswerLabel IsNot Nothing Then _richAnswerLabel.Dispose()
                If _lines IsNot Nothing Then _lines.Dispose()
                If _ellipses IsNot Nothing Then _ellipses.Dispose()
                If _textLabel IsNot Nothing Then _textLabel.Dispose()
                If _richTextLabel IsNot Nothing Then _richTextLabel.Dispose()
                If _elements IsNot Nothing Then _elements.Dispose()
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

Public Class AnswerSheetItemCollection
    Inherits ObjectModel.Collection(Of AnswerSheetItem)
    Implements IDisposable
    'Used for a Cartouche/Item's Answer Sheet Items collection

    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Null entries are skipped. Clear runs afterwards so that the collection no longer
                ' holds disposed items.
                For Each item As AnswerSheetItem In Me
                    If item IsNot Nothing Then item.Dispose()
                Next
                Clear()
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

End Class
