''' <summary>
''' Builds the answer-key layout of a checklist question. The constructor splits the inner column
''' into equal sub-columns, creates one SolutionChecklistElement per checklist entry in placement
''' order and totals the height. SetLocation then places the question, its elements row by row, its
''' notes and the answer-line padding on a page column, reusing the width kept in m_subColumnWidth.
''' </summary>
Public Class SolutionChecklist
    Inherits SolutionItem

    Private m_elementsHeight As Decimal
    Private m_subColumnWidth As Decimal

    Friend Sub New(objDataItem As TestItem, properties As SolutionProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal)
        MyBase.New()
        Me.MyType = "Checklist"
        Me.IsQuestion = True
        Me.NumberingSpacing = numberingSpacing
        ' The sub-column count is one more than the stored CLColumns value, so a stored 2 lays the
        ' entries out in three sub-columns.
        Me.NumberOfElementsColumns = properties.MyQuestionItems.CLColumns + 1
        Me.ElementsLayout = properties.MyQuestionItems.CLElementsLayout

        ' The conversion fails at run time if objDataItem is not an ItemChecklist.
        Dim item As ItemChecklist = objDataItem
        SetupNewQuestion(item, properties, columnWidth, columnHeight)

        Dim elementNumberingWidth As Decimal = GetElementNumberingWidth(26, properties.SolutionLayout.ElementNumberingStyle, properties.SolutionLayout.ElementNumberingFormat, properties.SolutionLayout.ElementNumberingFont)
        ' InnerColumnWidth is read after SetupNewQuestion has run; an inner width of 300 with
        ' three sub-columns gives each element 100.
        m_subColumnWidth = InnerColumnWidth / Me.NumberOfElementsColumns

        Dim elementWidth As Decimal = m_subColumnWidth
        Dim tempElement As SolutionElement

        Dim elementIndexList As New List(Of ItemIndexProperties)
        Dim existingIndex As ItemIndexProperties = Nothing
        Dim elementNumber As Integer
        ' Pairs each entry's position with its one-based number, so four entries give (0,1),
        ' (1,2), (2,3), (3,4); the lettering follows this number whatever order the elements are
        ' later placed in.
        For i As Integer = 0 To item.ChecklistItems.Count - 1
            elementNumber += 1
            existingIndex = New ItemIndexProperties(i, elementNumber)
            elementIndexList.Add(existingIndex)
        Next
        Dim reOrderedIndexList As List(Of ItemIndexProperties) = Nothing
        ' Column layout reorders the pairs for placement, while row layout keeps the original
        ' order.
        If properties.MyQuestionItems.CLElementsLayout = RalleFen.Enumerations.ElementsLayoutEnumeration.Column Then
            reOrderedIndexList = Utilities.GetReorderedItemIndexesForColumns(elementIndexList, Me.NumberOfElementsColumns)
        Else
            reOrderedIndexList = elementIndexList
        End If

        Dim elementString As String = String.Empty
        Dim myElementIndex As Integer
        Dim myElementNumber As Integer
        For j As Integer = 0 To reOrderedIndexList.Count - 1
            myElementIndex = reOrderedIndexList(j).Index
            myElementNumber = reOrderedIndexList(j).Number
            elementString = StringUtilities.GetElementLetteringFromNumber(myElementNumber, properties.SolutionLayout.ElementNumberingStyle, properties.SolutionLayout.ElementNumberingFormat)
            tempElement = New SolutionChecklistElement(properties, item.ChecklistItems(myElementIndex).TextRtf, item.ChecklistItems(myElementIndex).TextString, elementWidth, _
                                             elementNumberingWidth, elementString, item.ChecklistItems(myElementIndex).IsChecked, Me.IsEvaluationItem)
            Me.Elements.Add(tempElement)
        Next

        m_elementsHeight = GetElementsHeightForLayoutByRow(Me.VerticalElementSpacing, NumberOfElementsColumns)
        Me.Height += m_elementsHeight

        Dim linePadding As Decimal = GetAnswerLinePadding(properties.SolutionLayout.AnswerLinesVisible)
        'add in height for numbering / marking
        If Me.MarksNumberingHeight > Me.Height + linePadding Then
            Me.Height = Me.MarksNumberingHeight
        Else
            Me.Height += linePadding
        End If

    End Sub


    ''' <summary>
    ''' Placement runs in a fixed order: the base question first, then the elements in rows of
    ''' m_subColumnWidth, then the notes, and last the answer-line padding below them.
    ''' </summary>
    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)
        column = LayoutByRow(column, newColumnDelegate, m_subColumnWidth, Nothing)
        column = SetNotesLocation(column, newColumnDelegate)
        column.CurrentYPosition += Me.AnswerLinePadding

        Return column
    End Function

End Class
