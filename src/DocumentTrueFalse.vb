' Builds the printed layout for a true/false question. The constructor sets up the shared question
' parts and makes sure the first two choices carry RTF text. It measures the wider of the two,
' then creates a DocTrueFalseChoiceElement for each choice that has RTF text, each in half the
' inner width. The element height is added by row or by column, depending on the layout setting.
' SetLocation places the question through the base class and then lays the elements out by row or
' by column according to ElementsLayout.
Option Strict On
Option Explicit On
Option Compare Binary

Imports ZallaLor.RalleFen.Enumerations

Public Class DocumentTrueFalse
    Inherits DocumentItem

    Private m_columnLayout As Integer
    Private m_subColumnWidth As Decimal
    Private m_elementsHeight As Decimal

    Friend Sub New(objDataItem As TestItem, properties As DocumentProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal)

        MyType = "True False"
        IsQuestion = True

        Me.NumberingSpacing = numberingSpacing

        ' The setting is offset by one, so 0 gives a single column.
        NumberOfElementsColumns = CInt(properties.MyQuestionItems.TFColumns + 1)
        m_columnLayout = CInt(properties.MyQuestionItems.TFColumns)

        Dim item As ItemTrueFalse = CType(objDataItem, ItemTrueFalse)

        SetupNewQuestion(item, properties, columnWidth, columnHeight)

        ' Each choice gets half the inner width, whatever the column setting is.
        m_subColumnWidth = CDec(CDec(InnerColumnWidth / CDec(2)))
        'text may be embeded in different rich text boxes, make sure all are correct
        If item.Choices(0).TextRtf = String.Empty Then
            item.Choices(0).TextRtf = RichTextUtilities.TextToRtf(item.Choices(0).TextString)
        End If
        If item.Choices(1).TextRtf = String.Empty Then
            item.Choices(1).TextRtf = RichTextUtilities.TextToRtf(item.Choices(1).TextString)
        End If
        Dim firstWidth As Integer
        Dim secondWidth As Integer
        ' With any count other than exactly two, both widths stay 0 and maxWidth becomes only the
        ' scaled margin.
        If item.Choices.Count = 2 Then
            firstWidth = CInt(RichTextUtilities.GetTextWidth(item.Choices(0).TextRtf, item.Choices(0).TextString))
            secondWidth = CInt(RichTextUtilities.GetTextWidth(item.Choices(1).TextRtf, item.Choices(1).TextString))
        End If
        Dim maxWidth As Integer
        If firstWidth > secondWidth Then
            maxWidth = firstWidth
        Else
            maxWidth = secondWidth
        End If
        ' Adds a scaled margin of 10. For example, widths of 40 and 55 give 55 plus that margin.
        maxWidth = maxWidth + ScalingUtilities.ScaleDrawingValue(10)

        Dim elementNumber As Integer
        Dim truefalseElement As DocElement
        Dim elementLetter As String = String.Empty
        For i = 0 To item.Choices.Count() - 1
            'text may be embeded in different rich text boxes, make sure all are correct
            If item.Choices(i).TextRtf <> String.Empty Then
                elementNumber += 1
                ' Labels drawn inside bubbles get no format. Labels outside bubbles use the bubble
                ' numbering format.
                If properties.DocumentLayout.LabelsInBubbles Then
                    elementLetter = StringUtilities.GetElementLetteringFromNumber(elementNumber, properties.DocumentLayout.BubbleLabelStyle, NumberingFormatEnumeration.None)
                Else
                    elementLetter = StringUtilities.GetElementLetteringFromNumber(elementNumber, properties.DocumentLayout.BubbleLabelStyle, properties.DocumentLayout.BubbleNumberingFormat)
                End If
                truefalseElement = New DocTrueFalseChoiceElement(properties, elementLetter, item.Choices(i).TextRtf, item.Choices(i).TextString, m_subColumnWidth, item.Choices(i).SelectedKey, CDec(maxWidth), InnerColumnWidth, IsEvaluationItem)
                Elements.Add(truefalseElement)
            End If
        Next

        ' The height model follows the multiple-choice layout setting. Row uses the row height,
        ' and every other value uses the column height.
        If properties.MyQuestionItems.MCElementsLayout = ElementsLayoutEnumeration.Row Then
            m_elementsHeight = GetElementsHeightForLayoutByRow(VerticalElementSpacing, NumberOfElementsColumns)
        Else
            m_elementsHeight = GetElementsHeightForLayoutByColumn(VerticalElementSpacing, NumberOfElementsColumns)
        End If

        Height += m_elementsHeight

    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn

        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)

        ' An ElementsLayout value of 0 lays the elements out by row. Any other value lays them out
        ' by column, using the column count and the element height computed in the constructor.
        If ElementsLayout = 0 Then
            column = LayoutByRow(column, newColumnDelegate, m_subColumnWidth, Nothing)
        Else
            column = LayoutByColumn(column, newColumnDelegate, m_subColumnWidth, NumberOfElementsColumns, m_elementsHeight)
        End If

        Return column

    End Function

End Class
