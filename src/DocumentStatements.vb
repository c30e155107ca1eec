''' <summary>
''' Lays out true/false statements with a header row above the sub-columns. Unlike the checklist,
''' its Height gets no answer-line padding and no marks-numbering minimum.
''' </summary>
Public Class DocumentStatements
    Inherits DocumentItem

    Private m_elementsHeight As Decimal
    Private m_subColumnWidth As Decimal
    ''' <summary>
    ''' Read from the layout at construction. SetLocation and LayoutByColumn use it to decide
    ''' whether the header row is laid out.
    ''' </summary>
    Private m_labelsInBubbles As Boolean
    ''' <summary>
    ''' Holds one header per sub-column, all built with the same arguments.
    ''' </summary>
    Private m_headerElements As DocumentElementsCollection = New DocumentElementsCollection

    ''' <summary>
    ''' objDataItem must be an ItemStatements, or the implicit conversion below throws
    ''' InvalidCastException.
    ''' </summary>
    Friend Sub New(ByVal objDataItem As TestItem, ByVal properties As DocumentProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal, ByVal numberingSpacing As Decimal)
        MyType = "Statements"
        IsQuestion = True
        Me.NumberingSpacing = numberingSpacing
        ' The setting is one less than the column count: 0 gives one column.
        NumberOfElementsColumns = properties.MyQuestionItems.STColumns + 1
        ElementsLayout = properties.MyQuestionItems.STElementsLayout
        m_labelsInBubbles = properties.DocumentLayout.LabelsInBubbles

        'cast the question item; assumes that the data item passed in is the correct type;
        Dim objQuestionItem As ItemStatements = objDataItem
        'set up the fields needed for surrounding the question element
        Me.SetupNewQuestion(objQuestionItem, properties, columnWidth, columnHeight)

        'get the width of the elements area
        m_subColumnWidth = Me.InnerColumnWidth / Me.NumberOfElementsColumns

        'get the width of the element numbers
        Dim decElementNumberingWidth As Decimal = StringUtilities.GetNonBufferedStringWidth("26.", properties.DocumentLayout.ElementNumberingFont)

        'get the width of the bubbles
        Dim decBubbleSize As Decimal = StringUtilities.GetEllipseDiameter(properties.DocumentLayout.BubbleSize,
           properties.DocumentLayout.BubbleLabelFont, properties.DocumentLayout.LabelsInBubbles)

        'create headers appropriate for as many columns as are needed
        Dim objStatementsHeader As DocStatementHeaderElement = Nothing
        Dim decStatementsHeaderColumnWidth As Decimal
        ' The headers are identical, so the last one built supplies the header width and height
        ' for all.
        For intCtr = 0 To Me.NumberOfElementsColumns - 1
            objStatementsHeader = New DocStatementHeaderElement(properties, decElementNumberingWidth, decBubbleSize, m_subColumnWidth)

            'add the new element to the collection
            m_headerElements.Add(objStatementsHeader)
        Next

        'get the height of the headers
        If Not objStatementsHeader Is Nothing Then
            ' Every statement gets this header column width and the numbering width measured for
            ' "26.". All statements therefore use the same widths whatever their own text or
            ' number.
            decStatementsHeaderColumnWidth = objStatementsHeader.HeaderColumnWidth
            ' Header height is added once, not once per sub-column.
            Me.Height += objStatementsHeader.Height + Me.VerticalElementSpacing
        End If

        'create collection to hold index, number, and whether blank of elements
        Dim objElementIndexes As New List(Of ItemIndexProperties)
        Dim objElementIndex As ItemIndexProperties = Nothing
        Dim intElementNumber As Integer
        ' No statement is skipped, so before any reordering each Number is its index plus one.
        For intCtr As Integer = 0 To (objQuestionItem.StatementItems.Count - 1)
            intElementNumber += 1
            objElementIndex = New ItemIndexProperties(intCtr, intElementNumber)
            objElementIndexes.Add(objElementIndex)
        Next

        Dim objReorderedElementIndexes As List(Of ItemIndexProperties) = Nothing
        ' For column layout the indexes are reordered for the column count, and each entry keeps
        ' its own Index and Number.
        If properties.MyQuestionItems.STElementsLayout = Enumerations.ElementsLayoutEnumeration.Column Then
            objReorderedElementIndexes = Utilities.GetReorderedItemIndexesForColumns(objElementIndexes, Me.NumberOfElementsColumns)
        Else
            objReorderedElementIndexes = objElementIndexes
        End If

        'for each statement in the current question...
        Dim strElementNumbering As String = String.Empty
        Dim intOrigElementIndex As Integer
        Dim intReorderedElementNumber As Integer
        Dim objElement As DocStatementElement

        For index = 0 To objReorderedElementIndexes.Count - 1
            ' Index selects the statement. Number, not the position here, gives the lettering.
            intOrigElementIndex = objReorderedElementIndexes(index).Index
            intReorderedElementNumber = objReorderedElementIndexes(index).Number
            'get the letter or number
            strElementNumbering = StringUtilities.GetElementLetteringFromNumber(intReorderedElementNumber,
               properties.DocumentLayout.ElementNumberingStyle, properties.DocumentLayout.ElementNumberingFormat)

            objElement = New DocStatementElement(properties, strElementNumbering,
               objQuestionItem.StatementItems(intOrigElementIndex).TextRtf,
               objQuestionItem.StatementItems(intOrigElementIndex).TextString, m_subColumnWidth,
               objQuestionItem.StatementItems(intOrigElementIndex).IsFalse, decElementNumberingWidth, decBubbleSize, decStatementsHeaderColumnWidth, Me.IsEvaluationItem)

            'add the new element to the collection
            Me.Elements.Add(objElement)
        Next

        'get the height of the elements
        m_elementsHeight = Me.GetElementsHeightForLayoutByRow(Me.VerticalElementSpacing, Me.NumberOfElementsColumns)

        'add the height of the elements to the height of the question
        Me.Height += m_elementsHeight
    End Sub

    ''' <summary>
    ''' No AnswerLinePadding is added after the elements, unlike the checklist and list-with-prompts
    ''' items.
    ''' </summary>
    Friend Overrides Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn,
                                          ByVal previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)

        'set the locations for the elements
        If Not m_labelsInBubbles Then
            ' With labels outside the bubbles the header row is laid out with the elements. With
            ' labels inside, Nothing is passed and no header is laid out.
            column = Me.LayoutByRow(column, newColumnDelegate, m_subColumnWidth, m_headerElements)
        Else
            column = Me.LayoutByRow(column, newColumnDelegate, m_subColumnWidth, Nothing)
        End If

        'return the column
        Return column
    End Function

    ''' <summary>
    ''' Lays out only the first header, and only when labels are outside the bubbles, before the
    ''' base column layout places the statements.
    ''' </summary>
    Friend Overrides Function LayoutByColumn(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn,
                                             ByVal elementsColumnWidth As Decimal, ByVal numberOfColumns As Integer, ByVal elementsHeight As Decimal) As PageColumn
        'if the labels are not inside the bubbles,...
        If Not m_labelsInBubbles Then
            'if the header elements exist,...
            If Not m_headerElements Is Nothing Then
                'write the headers to the page
                column = m_headerElements(0).SetLocation(column)
            End If
        End If

        'set the locations of the each column element
        column = MyBase.LayoutByColumn(column, newColumnDelegate, elementsColumnWidth, numberOfColumns, elementsHeight)

        'return the augmented column
        Return column
    End Function
End Class
