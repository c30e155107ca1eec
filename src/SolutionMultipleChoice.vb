' Builds the solution layout for one multiple-choice question. The constructor sets up the
' question from the data item and keeps the choices whose Active value is 0. It orders them by row
' or by column and turns each into a labelled SolutionMultipleChoiceElement sized to one sub
' column. The total element height is added to Height during construction, so the item's size is
' known before placement. SetLocation then places the question, its elements in rows of
' m_subColumnWidth sub columns, and its notes, carrying forward whichever page column each step
' returns.
Imports System.Collections.Generic

Public Class SolutionMultipleChoice
Inherits SolutionItem

    ''' <summary>
    ''' Height of the elements laid out in rows. It is computed only after the element list is
    ''' complete and is already added into Height.
    ''' </summary>
    Private m_elementsHeight As Decimal
    ''' <summary>
    ''' Set once in the constructor, which sizes every element to it, and used again by SetLocation
    ''' to lay those elements out.
    ''' </summary>
    Private m_subColumnWidth As Decimal                                                 'The overall width of each element sub column

    Private disposedValue As Boolean                                                    ' To detect redundant calls
#Region " Constructors "
    Friend Sub New(ByVal objDataItem As TestItem, ByVal properties As SolutionProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal, ByVal numberingSpacing As Decimal, ByVal maxItems As Integer, ByVal isEvenNumber As Boolean, ByVal arrayLetters() As Char, ByVal ellipseDiameter As Decimal)
        MyBase.New()
        MyType = "Multiple Choice"
        IsQuestion = True
        Me.NumberingSpacing = numberingSpacing
        ElementsLayout = properties.MyQuestionItems.MCElementsLayout

        Dim objMCDataItem As ItemMultipleChoice = DirectCast(objDataItem, ItemMultipleChoice)
        SetupNewQuestion(objMCDataItem, properties, columnWidth, columnHeight)

        ' A data item with local settings supplies its own column count; otherwise the global
        ' MCColumns value plus one is used, so a setting of 2 gives 3 columns.
        If objMCDataItem.UseLocalSettings = True Then
            NumberOfElementsColumns = objMCDataItem.NumberOfChoicesColumns
        Else
            NumberOfElementsColumns = properties.MyQuestionItems.MCColumns + 1
        End If
        ' For example, an inner width of 300 with 3 columns gives sub columns 100 wide.
        m_subColumnWidth = InnerColumnWidth / NumberOfElementsColumns

        Dim objOrderedChoices As List(Of ItemIndexProperties) = New List(Of ItemIndexProperties)
        Dim objChoicesIndex As ItemIndexProperties = Nothing
        Dim kountActiveChoices As Integer
        ' Only choices whose Active equals 0 are kept, and they are numbered 1, 2, 3 in data order
        ' with no gaps. If the second of four choices is skipped, the (Index, Number) pairs are
        ' (0,1), (2,2) and (3,3).
        For ii As Integer = 0 To objMCDataItem.Choices.Count - 1
            If objMCDataItem.Choices(ii).Active = 0 Then
                kountActiveChoices += 1
                objChoicesIndex = New ItemIndexProperties(ii, kountActiveChoices)
                objOrderedChoices.Add(objChoicesIndex)
            End If
        Next

        Dim objReorderedChoices As List(Of ItemIndexProperties) = Nothing
        ' Column layout reorders the list for the column count. Each entry keeps its Index and
        ' Number, so a choice keeps its own label wherever it is placed.
        If properties.MyQuestionItems.MCElementsLayout = Enumerations.ElementsLayoutEnumeration.Column Then
            objReorderedChoices = Utilities.GetReorderedItemIndexesForColumns(objOrderedChoices, NumberOfElementsColumns)
        Else
            objReorderedChoices = objOrderedChoices
        End If

        Dim strDisplayString As String = String.Empty
        Dim intOrderedKey As Integer
        Dim elementNumber As Integer
        Dim mcE As SolutionElement
        For jj As Integer = 0 To objReorderedChoices.Count - 1
            intOrderedKey = objReorderedChoices(jj).Index
            elementNumber = objReorderedChoices(jj).Number

            ' Labels drawn inside bubbles are built with no numbering format; labels outside
            ' bubbles use the bubble numbering format.
            If properties.SolutionLayout.LabelsInBubbles = True Then
                strDisplayString = StringUtilities.GetMCElementNumbering(elementNumber, properties.MyQuestionItems.MCAlternateNumbering, properties.SolutionLayout.BubbleLabelStyle, maxItems, isEvenNumber, arrayLetters, Enumerations.NumberingFormatEnumeration.None)
            Else
                strDisplayString = StringUtilities.GetMCElementNumbering(elementNumber, properties.MyQuestionItems.MCAlternateNumbering, properties.SolutionLayout.BubbleLabelStyle, maxItems, isEvenNumber, arrayLetters, properties.SolutionLayout.BubbleNumberingFormat)
            End If
            ' intOrderedKey points back into the full Choices list, so skipped choices are never
            ' read; elementNumber only affects the label.
            mcE = New SolutionMultipleChoiceElement(properties, strDisplayString, objMCDataItem.Choices(intOrderedKey).TextRtf, objMCDataItem.Choices(intOrderedKey).TextString, m_subColumnWidth, objMCDataItem.Choices(intOrderedKey).SelectedKey, objMCDataItem.Choices(intOrderedKey).Image, ellipseDiameter, IsEvaluationItem)
            Elements.Add(mcE)
        Next

        '***************************************************************************************
        'This must come at the end of the constructor using the elements list.
        'This gets the height which is the sum of the elements
        m_elementsHeight = GetElementsHeightForLayoutByRow(VerticalElementSpacing, NumberOfElementsColumns)
        Height += m_elementsHeight

    End Sub

#End Region

    Friend Overrides Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn, ByVal previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)

        ' Elements are placed after the base placement, and notes after the elements. Each call
        ' may move to a new column, so the column it returns is passed to the next step.
        column = LayoutByRow(column, newColumnDelegate, m_subColumnWidth, Nothing)

        column = SetNotesLocation(column, newColumnDelegate)

        Return column
    End Function

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
        ' Only the flag is tracked here; the base call runs on every call, including repeated
        ' ones.
        If Not disposedValue Then
            If disposing Then
            End If
        End If
        disposedValue = True
    End Sub
#End Region

End Class
