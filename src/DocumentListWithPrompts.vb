''' <summary>
''' Lays out a list-with-prompts question. Each list item is paired with the prompt at the same
''' index, pairs whose texts are both empty are dropped, and the rest are placed row by row in
''' NumberOfElementsColumns sub-columns.
''' </summary>
Public Class DocumentListWithPrompts
    Inherits DocumentItem

    Private m_elementsHeight As Decimal
    Private m_subColumnWidth As Decimal

    ''' <summary>
    ''' objDataItem must be an ItemListWithPrompts, or the implicit conversion below throws
    ''' InvalidCastException. Height ends no lower than MarksNumberingHeight.
    ''' </summary>
    Friend Sub New(ByVal objDataItem As TestItem, ByVal properties As DocumentProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal, ByVal numberingSpacing As Decimal)
        MyType = "List with Prompts"
        IsQuestion = True
        Me.NumberingSpacing = numberingSpacing
        ' The setting is one less than the column count: 0 gives one column, 2 gives three.
        NumberOfElementsColumns = properties.MyQuestionItems.LPColumns + 1
        ElementsLayout = properties.MyQuestionItems.LPElementsLayout

        'cast the question item; assumes that the data item passed in is the correct type;
        Dim objQuestionItem As ItemListWithPrompts = objDataItem
        'set up the fields needed for surrounding the question element
        Me.SetupNewQuestion(objQuestionItem, properties, columnWidth, columnHeight)

        'get the width of the elements area
        If Me.NumberOfElementsColumns > 1 Then
            ' Sub-columns share the inner width equally, e.g. 480 wide with 3 columns gives
            ' 160 each.
            m_subColumnWidth = Me.InnerColumnWidth / Me.NumberOfElementsColumns
        Else
            m_subColumnWidth = Me.InnerColumnWidth
        End If

        'get the number of elements in the current question
        Dim intNumberOfElements As Integer
        ' Only indexes present in both lists are used, so with 5 list items and 3 prompts only
        ' the first 3 pairs appear.
        If objQuestionItem.ListItems.Count < objQuestionItem.PromptItems.Count Then
            intNumberOfElements = objQuestionItem.ListItems.Count
        Else
            intNumberOfElements = objQuestionItem.PromptItems.Count
        End If

        'create collection to hold index, number, and whether blank of elements
        Dim objElementIndexes As New List(Of ItemIndexProperties)
        Dim objElementIndex As ItemIndexProperties = Nothing
        Dim intElementNumber As Integer

        For intCtr As Integer = 0 To (intNumberOfElements - 1)
            ' A pair is skipped only when both texts are empty. Numbers count kept pairs only,
            ' so keeping indexes 0 and 2 numbers them 1 and 2 with no gap.
            If objQuestionItem.ListItems(intCtr).TextString <> String.Empty OrElse objQuestionItem.PromptItems(intCtr).TextString <> String.Empty Then
                intElementNumber += 1
                objElementIndex = New ItemIndexProperties(intCtr, intElementNumber)
                objElementIndexes.Add(objElementIndex)
            End If
        Next

        Dim objReorderedElementIndexes As List(Of ItemIndexProperties) = Nothing
        ' For column layout the indexes are reordered for the column count, and each entry
        ' keeps its own Index and Number.
        If properties.MyQuestionItems.LPElementsLayout = Enumerations.ElementsLayoutEnumeration.Column Then
            objReorderedElementIndexes = Utilities.GetReorderedItemIndexesForColumns(objElementIndexes, Me.NumberOfElementsColumns)
        Else
            objReorderedElementIndexes = objElementIndexes
        End If

        'for each non-blank element in the current question...
        Dim strElementNumbering As String = String.Empty
        Dim intOrigElementIndex As Integer
        Dim intReorderedElementNumber As Integer
        Dim objElement As DocElement

        For index = 0 To objReorderedElementIndexes.Count - 1
            ' Index points into both PromptItems and ListItems. Number, not the position here,
            ' gives the lettering.
            intOrigElementIndex = objReorderedElementIndexes(index).Index
            intReorderedElementNumber = objReorderedElementIndexes(index).Number
            'get the letter or number
            strElementNumbering = StringUtilities.GetElementLetteringFromNumber(intReorderedElementNumber,
               properties.DocumentLayout.ElementNumberingStyle, properties.DocumentLayout.ElementNumberingFormat)

            'create list with prompt from current element
            objElement = New DocListPromptElement(properties, strElementNumbering, _
               objQuestionItem.PromptItems(intOrigElementIndex).TextRtf, _
               objQuestionItem.PromptItems(intOrigElementIndex).TextString, _
               objQuestionItem.ListItems(intOrigElementIndex).TextRtf, _
               objQuestionItem.ListItems(intOrigElementIndex).TextString, _
               m_subColumnWidth, Me.IsEvaluationItem)

            'add the new element to the collection
            Me.Elements.Add(objElement)
        Next

        'get the height of the elements
        m_elementsHeight = Me.GetElementsHeightForLayoutByRow(Me.VerticalElementSpacing, Me.NumberOfElementsColumns)

        'add the height of the elements to the height of the question
        Me.Height += m_elementsHeight

        'get the padding after the last answer line
        Dim decFinalPadding As Decimal = Me.GetAnswerLinePadding(properties.DocumentLayout.AnswerLinesVisible)

        'if answer line padding is less than the vertical space to the bottom of the marks numbering...
        If Me.MarksNumberingHeight > Me.Height + decFinalPadding Then
            'reset the height to include the marks numbering
            Me.Height = Me.MarksNumberingHeight
        Else
            'add the final padding to the height
            Me.Height += decFinalPadding
        End If

    End Sub

    ''' <summary>
    ''' The base placement runs first and may hand back a different column. Elements go into
    ''' whichever column it returns, then AnswerLinePadding moves the next item below the last
    ''' answer line.
    ''' </summary>
    Friend Overrides Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn,
                                          ByVal previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)

        'set the locations for the elements
        column = Me.LayoutByRow(column, newColumnDelegate, m_subColumnWidth, Nothing)

        'set the vertical address of the answer lines
        column.CurrentYPosition += Me.AnswerLinePadding

        'return the column
        Return column
    End Function

End Class
