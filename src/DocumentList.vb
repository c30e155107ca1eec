' Builds a list question whose elements sit side by side in equal sub-columns, then places it on a
' page column. The constructor measures the elements to pick a shared text width. It numbers the
' non-empty elements and, for Column layout, reorders them. It creates one DocListElement per
' element and sums the question, element-row and answer-line heights into Height. The sub-column
' width is stored so that SetLocation can place the base question, lay the elements out by row and
' then step past the answer-line padding.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports ZallaLor.RalleFen.Enumerations
Imports ZallaLor.RalleFen.Globals
Imports ZallaLor.RalleFen.Schoolhouse
Imports ZallaLor.RalleFen.ExtensionMethods

Public Class DocumentList
    Inherits DocumentItem

#Region "Publics"

#End Region

#Region "Privates"

    ''' <summary>
    ''' Combined height of the element rows, added once to Height in the constructor.
    ''' </summary>
    Private m_elementsHeight As Decimal
    ''' <summary>
    ''' Width of one element sub-column, set in the constructor and reused by SetLocation.
    ''' </summary>
    Private m_subColumnWidth As Decimal

#End Region

#Region "Properties"

#End Region

#Region "Methods"

#Region "Constructor"

    Friend Sub New(ByVal objDataItem As TestItem, ByVal properties As DocumentProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal, numberingSpacing As Decimal)
        MyBase.New()
        MyType = "List"
        Me.IsQuestion = True
        Me.NumberingSpacing = numberingSpacing
        ' LIColumns is offset by one, so a value of 0 gives one sub-column and 2 gives three.
        Me.NumberOfElementsColumns = properties.MyQuestionItems.LIColumns + 1
        Me.ElementsLayout = properties.MyQuestionItems.LIElementsLayout
        Dim objItem As ItemList = CType(objDataItem, ItemList)
        SetupNewQuestion(objItem, properties, columnWidth, columnHeight)

        'get the width (including the element number) that the main text can fill
        Dim elementNumberingWidth As Decimal = GetElementNumberingWidth(26, properties.DocumentLayout.ElementNumberingStyle, properties.DocumentLayout.ElementNumberingFormat, properties.DocumentLayout.ElementNumberingFont)

        'decide the width based on 1) the (longest) text width to which numbering_width is added; and 2) the multiplied subcolumn width
        'get longest list element text width + subindent
        Dim elementSubIndent As Integer = ScalingUtilities.ScaleDrawingValue(properties.DocumentLayout.SubIndent)
        ' Example: an inner width of 600 over three sub-columns gives 200 each. With a numbering
        ' width of 30 and a sub-indent of 20, the text may take up to 150.
        m_subColumnWidth = Me.InnerColumnWidth / Me.NumberOfElementsColumns
        Dim maximumWidth As Decimal = m_subColumnWidth - (elementNumberingWidth + elementSubIndent)

        Dim iTextWidth As Integer
        Dim iMaxTextWidth As Integer
        For iIndex As Integer = 0 To objItem.ListItems.Count - 1
            ' Only elements with RTF text are measured. If none has any, iMaxTextWidth stays 0.
            If objItem.ListItems(iIndex).TextRtf <> String.Empty Then
                iTextWidth = RichTextUtilities.GetTextWidth(objItem.ListItems(iIndex).TextRtf, objItem.ListItems(iIndex).TextString)
                If iTextWidth > iMaxTextWidth Then
                    iMaxTextWidth = iTextWidth
                End If
            End If
        Next
        Dim textWidth As Decimal = maximumWidth
        If Not properties.MyQuestionItems.LIExtendLines Then
            ' Text width shrinks to 110% of the longest element only when that is narrower.
            ' Example: a longest width of 100 gives 110, which is below 150, so 110 is used. A
            ' longest width of 140 gives 154, so 150 stays.
            If CInt(iMaxTextWidth * 1.1) < maximumWidth Then
                textWidth = CInt(iMaxTextWidth * 1.1)
            End If
        End If
        Dim itemIndexes As New List(Of ItemIndexProperties)
        Dim itemIndex As ItemIndexProperties = Nothing
        Dim intAnswerNumber As Integer
        For iIndex As Integer = 0 To objItem.ListItems.Count - 1
            ' Numbers run from 1 over the elements with text only, while Index keeps the original
            ' position, so blank entries leave no gap in the lettering.
            If objItem.ListItems(iIndex).TextString <> String.Empty Then
                intAnswerNumber = intAnswerNumber + 1
                itemIndex = New ItemIndexProperties(iIndex, intAnswerNumber)
                itemIndexes.Add(itemIndex)
            End If
        Next
        Dim orderedItemIndexes As List(Of ItemIndexProperties) = Nothing
        ' The rearranged order decides the sequence in which elements are added. Each entry still
        ' keeps its Number.
        If properties.MyQuestionItems.LIElementsLayout = ElementsLayoutEnumeration.Column Then
            orderedItemIndexes = Utilities.GetReorderedItemIndexesForColumns(itemIndexes, Me.NumberOfElementsColumns)
        Else
            orderedItemIndexes = itemIndexes
        End If
        Dim elementLettering As String = String.Empty
        Dim element As DocElement
        Dim intIndex As Integer
        Dim intNumber As Integer
        For iIndex As Integer = 0 To orderedItemIndexes.Count - 1
            intIndex = orderedItemIndexes(iIndex).Index
            intNumber = orderedItemIndexes(iIndex).Number
            ' The lettering comes from the element's Number, not from its place in the reordered
            ' list.
            elementLettering = StringUtilities.GetElementLetteringFromNumber(intNumber, properties.DocumentLayout.ElementNumberingStyle, properties.DocumentLayout.ElementNumberingFormat)
            element = New DocListElement(properties, elementLettering, objItem.ListItems(intIndex).TextRtf, objItem.ListItems(intIndex).TextString, m_subColumnWidth, elementNumberingWidth, textWidth, Me.IsEvaluationItem)
            Me.Elements.Add(element)
        Next
        'elements layed out by row
        m_elementsHeight = GetElementsHeightForLayoutByRow(Me.VerticalElementSpacing, Me.NumberOfElementsColumns)

        Me.Height = Me.Height + m_elementsHeight
        Dim dAnswerLinePadding As Decimal = GetAnswerLinePadding(properties.DocumentLayout.AnswerLinesVisible)
        ' The marks numbering height replaces the total only when it exceeds content plus padding.
        ' Example: with content 80 and padding 10, a marks height of 100 gives 100, and a marks
        ' height of 85 gives 90.
        If Me.MarksNumberingHeight > Me.Height + dAnswerLinePadding Then
            Me.Height = Me.MarksNumberingHeight
        Else
            Me.Height = Me.Height + dAnswerLinePadding
        End If
    End Sub

#End Region

#Region "Functions"

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        ' The order matters. The base question is placed first, the elements follow row by row
        ' within the stored sub-column width, and then the y position moves past the answer-line
        ' padding.
        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)
        column = Me.LayoutByRow(column, newColumnDelegate, m_subColumnWidth, Nothing)
        column.CurrentYPosition += Me.AnswerLinePadding
        Return column
    End Function

#End Region

#End Region

End Class
