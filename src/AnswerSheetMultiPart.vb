''' <summary>
''' Builds the answer-sheet block for a multi-part question, one numbered
''' AnswerSheetMultiPartElement per part that has answer text or an answer image. The constructor
''' gives every part the full inner width and totals the block height, raised to cover the marks
''' numbering. SetLocation places the marks numbering first, then walks the parts in order, moving
''' to a new column as the KeepTogether rule requires and spacing the parts apart.
''' </summary>
Public Class AnswerSheetMultiPart
    Inherits AnswerSheetItem

    Private m_elementNumberingWidth As Decimal
    Private m_elementWidth As Decimal
    Private m_numberingTopOffset As Decimal
    Private  m_indent As Decimal

#Region " Constructors "

    Friend Sub New(objDataItem As TestItem, properties As AnswerSheetProperties, columnWidth As Decimal, numberingSpacing As Decimal)
        MyType = "Multi-Part"
        Me.NumberingSpacing = numberingSpacing
        m_indent = ScalingUtilities.ScaleDrawingValue(properties.AnswerSheetLayout.SubIndent)

        'Use clone because we don't want to change the original data item, that will mess up other printing items and subsequent answer sheets.
        Dim asItem As ItemMultiPart = DirectCast(objDataItem.Clone, ItemMultiPart)
        SetupNewQuestion(asItem, properties, columnWidth)

        m_elementNumberingWidth = GetElementNumberingWidth(26, properties.AnswerSheetLayout.ElementNumberingStyle, properties.AnswerSheetLayout.ElementNumberingFormat, properties.AnswerSheetLayout.ElementNumberingFont)
        ' Unlike the list layouts, every part gets the full inner width, so parts stack one per
        ' row.
        m_elementWidth = InnerWidth
        Dim eleCount As Int32
        Dim answer As AnswerSheetMultiPartElement
        Dim eleNum As String = String.Empty
        For i = 0 To asItem.MultiPartItems.Count - 1
            ' A part is kept when it has answer text or an answer image; only kept parts advance
            ' eleCount, so letters stay consecutive.
            If asItem.MultiPartItems.Item(i).TextAnswerString <> String.Empty OrElse asItem.MultiPartItems.Item(i).AnswerImage IsNot Nothing Then
                eleCount += 1
                eleNum = StringUtilities.GetElementLetteringFromNumber(eleCount, properties.AnswerSheetLayout.ElementNumberingStyle, properties.AnswerSheetLayout.ElementNumberingFormat)
                answer = New AnswerSheetMultiPartElement(properties, eleNum, asItem.MultiPartItems.Item(i).TextAnswerRtf, asItem.MultiPartItems.Item(i).TextAnswerString, asItem.MultiPartItems.Item(i).ExtraLines, m_elementWidth, m_elementNumberingWidth, properties.AnswerSheetLayout.ElementNumberingFont, properties.AnswerSheetLayout.ElementNumberingColor, asItem.MultiPartItems.Item(i).AnswerImage)
                Elements.Add(answer)
            End If
        Next
        Height = GetElementsHeight(VerticalElementSpacing, HorizontalElementSpacing, InnerWidth, m_elementWidth)

        Dim baseHeight As Decimal = GetAnswerLinePadding(properties.AnswerSheetLayout.AnswerLinesVisible)

        ' Same rule as the other blocks: the larger of MarksNumberingHeight and parts plus
        ' padding, e.g. parts 120, padding 10 and marks 90 give 130.
        If MarksNumberingHeight > Height + baseHeight Then
            Height = MarksNumberingHeight
        Else
            Height = Height + baseHeight
        End If

    End Sub

#End Region

#Region " Methods "
    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn

        ' Marks and numbering are positioned first, before any part can move to a new column.
        column = SetMarksNumberingLocation(column, newColumnDelegate)

        Dim initialX As Decimal = column.CurrentXPosition
        Dim availableWidth As Decimal = InnerWidth

        ' With no kept parts nothing is placed, and the column simply advances by the Height
        ' computed in the constructor.
        If Elements.Count = 0 Then
            column.CurrentYPosition += Height
        Else
            If MyGlobalVariables.IsRightToLeft Then
                For i = 0 To Elements.Count - 1
                    ' With KeepTogether, a new column starts when the whole part doesn't fit.
                    ' Otherwise only the part's first line must fit, and the part's own
                    ' SetLocation, given the delegate, handles any later break. The right-to-left
                    ' loop runs the same steps as the loop below.
                    If KeepTogether Then
                        If Elements(i).Height > column.SpaceRemaining Then
                            column = GetNewColumn(column, newColumnDelegate)
                            initialX = column.CurrentXPosition
                            availableWidth = InnerWidth
                        End If
                    Else
                        If column.SpaceRemaining < Elements(i).GetFirstLineHeight Then
                            column = GetNewColumn(column, newColumnDelegate)
                            initialX = column.CurrentXPosition
                            availableWidth = InnerWidth
                        End If
                    End If
                    column = Elements(i).SetLocation(column, newColumnDelegate)
                    ' Each part is followed by answer-line padding and the column's vertical
                    ' spacing, and the spacing after the last part is taken back. Three parts with
                    ' padding 5 and spacing 10 therefore add 3×5 + 2×10 = 35 beyond the parts
                    ' themselves.
                    column.CurrentYPosition += AnswerLinePadding
                    column.CurrentYPosition += column.VerticalElementSpacing
                Next
            Else
                For i = 0 To Elements.Count - 1
                    If KeepTogether Then
                        If Elements(i).Height > column.SpaceRemaining Then
                            column = GetNewColumn(column, newColumnDelegate)
                            initialX = column.CurrentXPosition
                            availableWidth = InnerWidth
                        End If
                    Else
                        If column.SpaceRemaining < Elements(i).GetFirstLineHeight Then
                            column = GetNewColumn(column, newColumnDelegate)
                            initialX = column.CurrentXPosition
                            availableWidth = InnerWidth
                        End If
                    End If
                    column = Elements(i).SetLocation(column, newColumnDelegate)
                    column.CurrentYPosition += AnswerLinePadding
                    column.CurrentYPosition += column.VerticalElementSpacing
                Next
            End If
            ' Remove the extra spacing added with the last element.
            column.CurrentYPosition -= column.VerticalElementSpacing
        End If

        Return column

    End Function
#End Region

End Class
