Imports System.Drawing
Imports ZallaLor.RalleFen.ScalingUtilities

''' <summary>
''' Builds a Checkbox with Text collection of lines
''' </summary>
Public Class SolutionChecklistElement
    Inherits SolutionElement

    ''' <summary>
    ''' The answer line
    ''' </summary>
    Private m_answerLine As New MyLine
    ''' <summary>
    ''' The numbering width
    ''' </summary>
    Private m_numberingWidth As Decimal
    ''' <summary>
    ''' The check image
    ''' </summary>
    Private m_checkImage As New Picture
    ''' <summary>
    ''' The answer lines visible
    ''' </summary>
    Private m_answerLinesVisible As Boolean
    ''' <summary>
    ''' The numbering top offset
    ''' </summary>
    Private m_numberingTopOffset As Decimal
    ''' <summary>
    ''' The m_image width
    ''' </summary>
    Private m_imageWidth As Decimal = CDec(ScaleDrawingValue(30))
    ''' <summary>
    ''' The m_element column width
    ''' </summary>
    Private m_elementColumnWidth As Decimal

    ''' <summary>
    ''' Initializes a new instance of the <see cref="SolutionChecklistElement" /> class.
    ''' </summary>
    ''' <param name="properties">The properties.</param>
    ''' <param name="rtf">The RTF.</param>
    ''' <param name="textString">The text string.</param>
    ''' <param name="innerColumnWidth">Width of the inner column.</param>
    ''' <param name="numberingWidth">Width of the numbering.</param>
    ''' <param name="number">The number.</param>
    ''' <param name="isChecked">if set to <c>true</c> [is checked].</param>
    ''' <param name="isEval">if set to <c>true</c> [is eval].</param>
    Friend Sub New(ByVal properties As SolutionProperties, ByVal rtf As String, ByVal textString As String, ByVal innerColumnWidth As Decimal, ByVal numberingWidth As Decimal, _
                   ByVal number As String, ByVal isChecked As Boolean, ByVal isEval As Boolean)

        MyBase.New(properties)

        Me.IsEvaluationItem = isEval

        Me.m_elementColumnWidth = innerColumnWidth
        Me.m_answerLinesVisible = properties.SolutionLayout.AnswerLinesVisible

        Me.ElementNumberLabel = New MyLabel(number, properties.SolutionLayout.ElementNumberingFont, properties.SolutionLayout.ElementNumberingColor)

        Me.m_numberingWidth = numberingWidth

        Me.m_answerLine.Color = properties.SolutionLayout.AnswerLineColor

        If isChecked = True Then
            ' A checked item shows the red tick at 16 scaled units square; an unchecked one has no
            ' image and zero height, with DisplayWidth left at its default.
            Me.m_checkImage.Image = ScaledImages.GetScaledImage("TickRed", 16)
            Me.m_checkImage.DisplayHeight = CDec(ScaleDrawingValue(16))
            Me.m_checkImage.DisplayWidth = CDec(ScaleDrawingValue(16))
        Else
            Me.m_checkImage.Image = Nothing
            Me.m_checkImage.DisplayHeight = 0
        End If

        Me.m_checkImage.IsAnswerKey = True

        ' The text gets what is left of the column after numbering, sub-indent, check slot and
        ' spacing: 400 - 30 - 10 - 30 - 5 = 325.
        Dim rtfWidth As Decimal = innerColumnWidth - Me.m_numberingWidth - Me.SubIndent - Me.m_imageWidth - Me.ElementSpacing
        Dim rta As New RichTextLabel(rtf, textString, rtfWidth, False, False, Me.LineSpacing, 0, 0, properties.SolutionLayout.KeyTextColor, False,
                                     properties.SolutionLayout.AnswerLineColor, True, properties.HiddenTextColor, Me.IsEvaluationItem, properties.HiddenTextLeader, properties.SolutionLayout.AllowTrailingLineReturns)

        Me.RichLabels.Add(rta, "item")

        'Section Height (item, number)
        If Me.ElementNumberLabel.Height > rta.Height Then
            Me.Height = Me.ElementNumberLabel.Height
        Else
            Me.Height += rta.Height
        End If

        Dim firstLineHeight As Integer = rta.AcquireFirstLineHeightSansSpacing()
        ' Difference between the number height and the first text line height; negative when the
        ' first line is taller, e.g. 20 - 24 = -4.
        Me.m_numberingTopOffset = Me.ElementNumberLabel.Height - firstLineHeight
    End Sub

    ''' <summary>
    ''' Sets the location.
    ''' </summary>
    ''' <param name="column">The column.</param>
    ''' <returns>PageColumn.</returns>
    Friend Overrides Function SetLocation(ByVal column As PageColumn) As PageColumn

        Dim left As Decimal = column.CurrentXPosition

        ' A negative offset first moves the whole element down by its size, so the number placed
        ' next sits that much lower.
        If Me.m_numberingTopOffset < 0 Then
            column.CurrentYPosition -= Me.m_numberingTopOffset
        End If

        If MyGlobalVariables.IsRightToLeft Then

            'Numbering
            Me.ElementNumberLabel.Left = column.SubColumnPaddedRight - column.RightNumberIndent - Me.m_numberingWidth + Me.ElementNumberLabel.Width
            Me.ElementNumberLabel.Top = column.CurrentYPosition
            column.Particles.Add(Me.ElementNumberLabel)

            'Reset for right to left
            column.CurrentYPosition += Me.m_numberingTopOffset

            'Checkbox
            Me.m_answerLine.X1 = column.SubColumnPaddedRight - column.RightNumberIndent - Me.m_numberingWidth - Me.SubIndent - Me.m_imageWidth - ScaleDrawingValue(2)
            Me.m_answerLine.X2 = Me.m_answerLine.X1 + Me.m_imageWidth
            ' The answer line is drawn 16 scaled units down, the display height of the tick, so
            ' the tick rests on it.
            Me.m_answerLine.Y1 = column.CurrentYPosition + ScaleDrawingValue(16)
            Me.m_answerLine.Y2 = column.CurrentYPosition + ScaleDrawingValue(16)

            If Me.m_answerLinesVisible = True Then
                column.Particles.Add(Me.m_answerLine)
            End If

            ' Centres the tick on the answer line: X1 100, slot width 30 and tick width 16 give
            ' Left 107.
            Me.m_checkImage.Left = Me.m_answerLine.X1 + ((Me.m_answerLine.X2 - Me.m_answerLine.X1) / 2) - Me.m_checkImage.DisplayWidth / 2
            Me.m_checkImage.Top = column.CurrentYPosition
            column.Particles.Add(Me.m_checkImage)

            ' Right to left, only ElementSpacing is added before the text; left to right also adds
            ' the slot width.
            column.CurrentXPosition += Me.ElementSpacing

            Me.RichLabels.Item("item").SetLocation(column)

            ' X is restored for the next element; Y is not reset here.
            column.CurrentXPosition = left

        Else

            'Numbering - Center number above check box (image width center)
            Me.ElementNumberLabel.Left = column.CurrentXPosition + (Me.m_numberingWidth / 2) - (Me.ElementNumberLabel.Width / 2)
            Me.ElementNumberLabel.Top = column.CurrentYPosition
            column.Particles.Add(Me.ElementNumberLabel)

            ' Same bottom alignment step as in the right-to-left branch.
            column.CurrentYPosition += Me.m_numberingTopOffset
            column.CurrentXPosition += Me.m_numberingWidth + Me.SubIndent

            'Checkbox
            Me.m_answerLine.X1 = column.CurrentXPosition
            Me.m_answerLine.X2 = column.CurrentXPosition + Me.m_imageWidth
            Me.m_answerLine.Y1 = column.CurrentYPosition + ScaleDrawingValue(16)
            Me.m_answerLine.Y2 = column.CurrentYPosition + ScaleDrawingValue(16)

            If Me.m_answerLinesVisible = True Then
                column.Particles.Add(Me.m_answerLine)
            End If

            Me.m_checkImage.Left = Me.m_answerLine.X1 + ((Me.m_answerLine.X2 - Me.m_answerLine.X1) / 2) - Me.m_checkImage.DisplayWidth / 2
            Me.m_checkImage.Top = column.CurrentYPosition
            column.Particles.Add(Me.m_checkImage)

            column.CurrentXPosition += Me.m_imageWidth + Me.ElementSpacing

            Me.RichLabels.Item("item").SetLocation(column)

            column.CurrentXPosition = left

        End If

        Return column
    End Function

End Class
