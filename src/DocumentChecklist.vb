''' <summary>
''' Lays out a checklist question. Every checklist item becomes an element, blank ones included,
''' placed row by row in NumberOfElementsColumns sub-columns.
''' </summary>
Public Class DocumentChecklist
    Inherits DocumentItem

    Private m_elementsHeight As Decimal
    Private m_subColumnWidth As Decimal

    ''' <summary>
    ''' objDataItem must be an ItemChecklist, or the implicit conversion below throws
    ''' InvalidCastException.
    ''' </summary>
    Friend Sub New(ByVal objDataItem As TestItem, ByVal properties As DocumentProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal, ByVal numberingSpacing As Decimal)
        MyType = "Checklist"
        IsQuestion = True
        Me.NumberingSpacing = numberingSpacing
        ' The setting is one less than the column count: 0 gives one column, 1 gives two.
        NumberOfElementsColumns = properties.MyQuestionItems.CLColumns + 1
        ElementsLayout = properties.MyQuestionItems.CLElementsLayout

        'cast the question item; assumes that the data item passed in is the correct type;
        Dim objQuestionItem As ItemChecklist = objDataItem
        'set up the fields needed for surrounding the question element
        Me.SetupNewQuestion(objQuestionItem, properties, columnWidth, columnHeight)

        'get the width of the largest element number
        Dim decWidthOfLetters As Decimal
        ' The numbering width is measured once, for element number 26, and every element gets that
        ' same width rather than the width of its own letter.
        decWidthOfLetters = Me.GetElementNumberingWidth(26, properties.DocumentLayout.ElementNumberingStyle,
           properties.DocumentLayout.ElementNumberingFormat, properties.DocumentLayout.ElementNumberingFont)

        'get the width of the elements area
        m_subColumnWidth = Me.InnerColumnWidth / Me.NumberOfElementsColumns

        'get the width of the statements area
        Dim decBoxTextMaxWidth As Decimal = m_subColumnWidth

        'create collection to hold index, number, and whether blank of elements
        Dim objElementIndexes As New List(Of ItemIndexProperties)
        Dim objElementIndex As ItemIndexProperties = Nothing
        Dim intElementNumber As Integer

        ' No element is skipped, so before any reordering each Number is its index plus one.
        For intCtr As Integer = 0 To (objQuestionItem.ChecklistItems.Count - 1)
            intElementNumber += 1
            objElementIndex = New ItemIndexProperties(intCtr, intElementNumber)
            objElementIndexes.Add(objElementIndex)
        Next

        'get the reordered element indexes if the layout is by column
        Dim objReorderedElementIndexes As List(Of ItemIndexProperties) = Nothing
        ' For column layout the indexes are reordered for the column count, and each entry keeps
        ' its own Index and Number.
        If properties.MyQuestionItems.CLElementsLayout = Enumerations.ElementsLayoutEnumeration.Column Then
            objReorderedElementIndexes = Utilities.GetReorderedItemIndexesForColumns(objElementIndexes, Me.NumberOfElementsColumns)
        Else
            objReorderedElementIndexes = objElementIndexes
        End If

        'for each element in the current question...
        Dim strElementNumbering As String = String.Empty
        Dim intOrigElementIndex As Integer
        Dim intReorderedElementNumber As Integer
        Dim objElement As DocElement

        For index = 0 To objReorderedElementIndexes.Count - 1
            ' Index selects the checklist item. Number, not the position here, gives the
            ' lettering.
            intOrigElementIndex = objReorderedElementIndexes(index).Index
            intReorderedElementNumber = objReorderedElementIndexes(index).Number
            'get the letter or number
            strElementNumbering = StringUtilities.GetElementLetteringFromNumber(intReorderedElementNumber,
               properties.DocumentLayout.ElementNumberingStyle, properties.DocumentLayout.ElementNumberingFormat)

            'create checklist element
            objElement = New DocChecklistElement(properties, objQuestionItem.ChecklistItems(intOrigElementIndex).TextRtf,
               objQuestionItem.ChecklistItems(intOrigElementIndex).TextString, decBoxTextMaxWidth,
               decWidthOfLetters, strElementNumbering, objQuestionItem.ChecklistItems(intOrigElementIndex).IsChecked, Me.IsEvaluationItem)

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
