''' <summary>
''' Builds a true/false question with one choice element for each choice that has text, labelled
''' with consecutive bubble letters. The constructor measures the wider of the two choice texts so
''' all elements share one choice length. It then reserves height for the elements in either row or
''' column layout. SetLocation places the question text through the base class and lays the elements
''' out with the same sub-column width.
''' </summary>
Public Class SolutionTrueFalse
    Inherits SolutionItem

    Private m_columnLayout As Integer
    Private m_subColumnWidth As Decimal
    ''' <summary>
    ''' Computed once in the constructor and passed to LayoutByColumn, so placement uses the
    ''' reserved height.
    ''' </summary>
    Private m_elementsHeight As Decimal


    Friend Sub New(ByVal objDataItem As TestItem, ByVal properties As SolutionProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal, numberingSpacing As Decimal)
        MyBase.New()
        MyType = "True False"

        IsQuestion = True
        ' TFColumns counts from zero here, so a setting of 1 gives 2 element columns.
        NumberOfElementsColumns = CInt(properties.MyQuestionItems.TFColumns) + 1

        Me.NumberingSpacing = numberingSpacing

        Dim datItem As ItemTrueFalse
        m_columnLayout = CInt(properties.MyQuestionItems.TFColumns)
        datItem = CType(objDataItem, ItemTrueFalse)

        SetupNewQuestion(datItem, properties, columnWidth, columnHeight)

        ' Each choice element gets half the inner column width.
        m_subColumnWidth = InnerColumnWidth / 2

        ' Choices 0 and 1 are read by index, so at least two choices must exist. An empty Rtf is
        ' filled from the plain text on the data item itself, and the checks below then see the
        ' filled value.
        If datItem.Choices(0).TextRtf = String.Empty Then
            datItem.Choices(0).TextRtf = RichTextUtilities.TextToRtf(datItem.Choices(0).TextString)
        End If

        If datItem.Choices(1).TextRtf = String.Empty Then
            datItem.Choices(1).TextRtf = RichTextUtilities.TextToRtf(datItem.Choices(1).TextString)
        End If

        Dim trueLength As Integer
        Dim falseLength As Integer

        ' Widths are measured only when there are exactly two choices. Otherwise both stay 0 and
        ' the choice length is just the scaled 10.
        If datItem.Choices.Count = 2 Then
            trueLength = RichTextUtilities.GetTextWidth(datItem.Choices(0).TextRtf, datItem.Choices(0).TextString)
            falseLength = RichTextUtilities.GetTextWidth(datItem.Choices(1).TextRtf, datItem.Choices(1).TextString)
        End If

        Dim choiceLength As Integer
        If trueLength > falseLength Then
            choiceLength = trueLength
        Else
            choiceLength = falseLength
        End If

        ' For example, widths 30 and 36 give 36 plus the scaled 10, and every element gets this
        ' same length.
        choiceLength += ScalingUtilities.ScaleDrawingValue(10)

        Dim bubbleNumber As Integer

        '		Uses the numbering format object to create the bubble label
        Dim bubbleLetter As String = String.Empty

        For controlVar As Integer = 0 To datItem.Choices.Count - 1
            'if there's not text for the choice then don't create an element for it
            If datItem.Choices(controlVar).TextRtf <> String.Empty Then
                ' Counted only for choices with text, so a skipped choice leaves no gap in the
                ' letters.
                bubbleNumber += 1

                ' When labels sit inside bubbles the numbering format is None; otherwise the
                ' configured bubble format applies.
                If properties.SolutionLayout.LabelsInBubbles Then
                    bubbleLetter = StringUtilities.GetElementLetteringFromNumber(bubbleNumber, properties.SolutionLayout.BubbleLabelStyle, Enumerations.NumberingFormatEnumeration.None)
                Else
                    bubbleLetter = StringUtilities.GetElementLetteringFromNumber(bubbleNumber, properties.SolutionLayout.BubbleLabelStyle, properties.SolutionLayout.BubbleNumberingFormat)
                End If

                Dim newElement As SolutionElement

                '		Pass subColumnWidth, rather than columnWidth, to SolutionTrueFalseChoiceElement constructor
                newElement = New SolutionTrueFalseChoiceElement(properties,
                                                                bubbleLetter,
                                                                datItem.Choices(controlVar).TextRtf,
                                                                datItem.Choices(controlVar).TextString,
                                                                m_subColumnWidth,
                                                                datItem.Choices(controlVar).SelectedKey,
                                                                choiceLength,
                                                                InnerColumnWidth,
                                                                IsEvaluationItem)
                Elements.Add(newElement)
            End If
        Next

        ' The reserved height is chosen from the MCElementsLayout setting, while SetLocation picks
        ' its layout from ElementsLayout.
        If properties.MyQuestionItems.MCElementsLayout = Enumerations.ElementsLayoutEnumeration.Row Then
            m_elementsHeight = GetElementsHeightForLayoutByRow(VerticalElementSpacing, NumberOfElementsColumns)
        Else
            m_elementsHeight = GetElementsHeightForLayoutByColumn(VerticalElementSpacing, NumberOfElementsColumns)
        End If

        'Adjust Height to accomodate all choices layed out in their columns
        Height = Height + m_elementsHeight

    End Sub

    Friend Overrides Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn, ByVal previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn

        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)

        ' Row layout gets no precomputed height, while column layout uses the height reserved in
        ' the constructor.
        If ElementsLayout = Enumerations.ElementsLayoutEnumeration.Row Then
            column = LayoutByRow(column, newColumnDelegate, m_subColumnWidth, Nothing)
        Else
            column = LayoutByColumn(column, newColumnDelegate, m_subColumnWidth, NumberOfElementsColumns, m_elementsHeight)
        End If

        column = SetNotesLocation(column, newColumnDelegate)

        Return column

    End Function


End Class
