' Builds the printed layout for a multiple-choice question. The constructor sets up the shared
' question parts and picks the column count, from the item's own setting or from the document
' setting. It then numbers only the active choices, optionally reorders them so they read down
' columns, and creates one DocMultipleChoiceElement for each. The elements' row-based height is
' added to Height. SetLocation relies on the sub-column width and Elements from the constructor:
' it places the question through the base class and then lays the elements out row by row.
Option Strict On
Option Explicit On
Option Compare Binary

Imports ZallaLor.RalleFen.Enumerations

Public Class DocumentMultipleChoice
    Inherits DocumentItem

    Private m_elementsHeight As Decimal
    Private m_subColumnWidth As Decimal

    Friend Sub New(objDataItem As TestItem, properties As DocumentProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal, maxItems As Integer,
                   isEvenNumber As Boolean, arrayLetters() As Char, ellipseDiameter As Decimal)

        MyType = "Multiple Choice"
        IsQuestion = True

        Me.NumberingSpacing = numberingSpacing

        ElementsLayout = CInt(properties.MyQuestionItems.MCElementsLayout)

        Dim item As ItemMultipleChoice = CType(objDataItem, ItemMultipleChoice)

        SetupNewQuestion(item, properties, columnWidth, columnHeight)

        ' A per-item setting is used as the column count directly, while the document setting is
        ' offset by one (0 gives one column).
        If item.UseLocalSettings Then
            NumberOfElementsColumns = item.NumberOfChoicesColumns
        Else
            NumberOfElementsColumns = CInt(properties.MyQuestionItems.MCColumns + 1)
        End If

        ' This uses the column count chosen just above, so it must follow that branch.
        m_subColumnWidth = CDec(CDec(InnerColumnWidth / NumberOfElementsColumns))

        Dim indexesList As New List(Of ItemIndexProperties)
        Dim choiceIndex As ItemIndexProperties = Nothing
        Dim number As Integer
        Dim reorderedIndexesList As List(Of ItemIndexProperties)
        Dim indexOfChoice As Integer
        Dim reorderedNumber As Integer

        'create a list of indexes and index numbers
        For i = 0 To item.Choices.Count() - 1
            ' Only choices whose Active value is 0 are numbered and shown. For example, with
            ' choices 0, 1 and 2 where choice 1 is not 0, the pairs are (0,1) and (2,2), so the
            ' numbering has no gap.
            If item.Choices(i).Active = 0 Then
                number += 1
                choiceIndex = New ItemIndexProperties(i, number)
                indexesList.Add(choiceIndex)
            End If
        Next

        reorderedIndexesList = Nothing
        If properties.MyQuestionItems.MCElementsLayout = ElementsLayoutEnumeration.Column Then
            'reorder the index and index number pairs list
            reorderedIndexesList = Utilities.GetReorderedItemIndexesForColumns(indexesList, NumberOfElementsColumns)
        Else
            reorderedIndexesList = indexesList
        End If

        Dim elementNumbering = String.Empty
        For j = 0 To reorderedIndexesList.Count() - 1
            indexOfChoice = reorderedIndexesList(j).Index
            reorderedNumber = reorderedIndexesList(j).Number
            ' Labels drawn inside bubbles get no numbering format. Labels outside bubbles use the
            ' bubble numbering format.
            If properties.DocumentLayout.LabelsInBubbles Then
                elementNumbering = StringUtilities.GetMCElementNumbering(reorderedNumber, properties.MyQuestionItems.MCAlternateNumbering, properties.DocumentLayout.BubbleLabelStyle, maxItems, isEvenNumber, arrayLetters, NumberingFormatEnumeration.None)
            Else
                elementNumbering = StringUtilities.GetMCElementNumbering(reorderedNumber, properties.MyQuestionItems.MCAlternateNumbering, properties.DocumentLayout.BubbleLabelStyle, maxItems, isEvenNumber, arrayLetters, properties.DocumentLayout.BubbleNumberingFormat)
            End If

            ' The label comes from the pair's Number, while text, key and image are read at the
            ' choice's original index.
            Dim mcElement As New DocMultipleChoiceElement(properties, elementNumbering, item.Choices(indexOfChoice).TextRtf, item.Choices(indexOfChoice).TextString, m_subColumnWidth, item.Choices(indexOfChoice).SelectedKey, item.Choices(indexOfChoice).Image, ellipseDiameter, IsEvaluationItem)
            Elements.Add(mcElement)
        Next

        ' The total element height uses row layout here, whichever layout setting is chosen above.
        m_elementsHeight = GetElementsHeightForLayoutByRow(VerticalElementSpacing, NumberOfElementsColumns)
        Height += m_elementsHeight

    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn

        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)
        column = LayoutByRow(column, newColumnDelegate, m_subColumnWidth, Nothing)

        Return column

    End Function

#Region " IDisposable Support "
    ''' <summary>
    ''' Records that the dispose logic has run once.
    ''' </summary>
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The base class is disposed on every call, before the flag is checked.
        MyBase.Dispose(disposing)

        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub
#End Region
End Class
