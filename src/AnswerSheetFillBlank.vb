' Builds the answer-sheet block for a fill-in-the-blanks item. The constructor measures the item's
' widest word to size one answer element. It picks the element width from the layout's line-length
' setting, creates one numbered word element per word, and computes the block height. SetLocation
' later places those elements in page columns using the same element width, then advances the
' column by the answer-line padding. ChangeWordNumberingStyle turns each word's 1-based position
' into its label.
Imports ZallaLor.RalleFen.Enumerations

Partial Public Class AnswerSheetFillBlank
    Inherits AnswerSheetItem

    Private m_elementNumberingWidth As Decimal
    Private m_elementSpacing As Decimal
    Private m_elementWidth As Decimal

    Friend Sub New(ByVal objDataItem As TestItem, _
                   ByVal properties As AnswerSheetProperties, _
                   ByVal columnWidth As Decimal, _
                   ByVal numberingSpacing As Decimal)

        ' Fixed gap between elements, in drawing units; it is one of the three parts of the
        ' default element width computed below.
        m_elementSpacing = ScalingUtilities.ScaleDrawingValue(4)

        'Set Base question attributes.
        MyType = "Fill-in-the-Blanks"

        Me.NumberingSpacing = numberingSpacing

        ' CType to a class type throws InvalidCastException if the cloned item is not an
        ' ItemFillBlank.
        Dim fillBlank As ItemFillBlank = CType(objDataItem.Clone(), ItemFillBlank)
        SetupNewQuestion(fillBlank, properties, columnWidth)

        ' The numbering width is measured once and then reserved inside every element, so all
        ' answer lines line up.
        m_elementNumberingWidth = GetElementNumberingWidth(26, _
                                                           properties.AnswerSheetLayout.ElementNumberingStyle, _
                                                           properties.AnswerSheetLayout.ElementNumberingFormat, _
                                                           properties.AnswerSheetLayout.ElementNumberingFont)

        Dim maxN As Integer
        Dim w As Integer

        ' Finds the widest word in unscaled text units; with no words maxN stays 0, leaving the
        ' default width as spacing plus numbering only.
        For Each word As WordItem In fillBlank.Words
            w = RichTextUtilities.GetTextWidth(word.WordRtf, word.WordText)
            If w > maxN Then maxN = w
        Next

        ' Adds half again as much room for writing, e.g. a widest word of 40 becomes 60 before
        ' scaling.
        maxN = CInt(maxN * 1.5)
        maxN = ScalingUtilities.ScaleDrawingValue(maxN)

        Dim defaultWidth As Decimal = m_elementSpacing + m_elementNumberingWidth + maxN
        ' Counts how many default-width elements fit in one row, e.g. an inner width of 300 with a
        ' default of 120 gives 2.
        Dim numberOfElements As Integer = Math.Floor(Me.InnerWidth / defaultWidth)

        'Set the element width to default.

        Select Case properties.AnswerSheetLayout.AnswerLineLength

            Case AnswerLineLengthEnumeration.Auto
                ' Elements keep the narrow default width only when at least two fit side by side;
                ' otherwise each gets the full row.
                If numberOfElements > 1 Then
                    m_elementWidth = defaultWidth
                Else
                    m_elementWidth = Me.InnerWidth
                End If

            Case AnswerLineLengthEnumeration.Fixed
                ' Fixed length always uses the full inner width, so every answer line sits on its
                ' own row.
                m_elementWidth = Me.InnerWidth

        End Select

        'Required to assign the Numbering to each answer line.
        Dim elementNumbering As String = String.Empty

        Dim element As AnswerSheetWordElement

        For i As Integer = 0 To fillBlank.Words.Count - 1

            ' i + 1 makes the first word's label start at 1, A or a.
            elementNumbering = ChangeWordNumberingStyle(i + 1, _
                                                        properties.AnswerSheetLayout.ElementNumberingStyle, _
                                                        properties.AnswerSheetLayout.ElementNumberingFormat)

            element = New AnswerSheetWordElement(properties, _
                                                 elementNumbering, _
                                                 fillBlank.Words(i).WordRtf, _
                                                 fillBlank.Words(i).WordText, _
                                                 m_elementWidth, _
                                                 m_elementNumberingWidth, _
                                                 properties.AnswerSheetLayout.ElementNumberingFont, _
                                                 properties.AnswerSheetLayout.ElementNumberingColor)

            Me.Elements.Add(element)

        Next

        'Set the Answer Sheet Column Height
        Me.Height = GetElementsHeight(Me.VerticalElementSpacing, _
                                      Me.HorizontalElementSpacing, _
                                      Me.InnerWidth, _
                                      m_elementWidth)

        'Add the padding if answer lines are visible
        Dim linePadding As Decimal = GetAnswerLinePadding(properties.AnswerSheetLayout.AnswerLinesVisible)

        ' The block is never shorter than the marks numbering height; the answer-line padding is
        ' added only when content plus padding exceeds that height.
        If MarksNumberingHeight > Me.Height + linePadding Then
            Me.Height = MarksNumberingHeight
        Else
            Me.Height = Me.Height + linePadding
        End If

    End Sub

    Friend Overrides Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn

        ' Uses the width set in the constructor, so this must run after construction; the
        ' reassigned column is what is advanced and returned.
        column = SetElementsLocation(column, newColumnDelegate, m_elementWidth)
        column.CurrentYPosition += Me.AnswerLinePadding

        Return column
    End Function

    Private Shared Function ChangeWordNumberingStyle(ByVal number As Integer, _
                                                     ByVal numberingStyle As Integer, _
                                                     ByVal numberingFormat As NumberingFormatEnumeration) As String

        Dim textNumbering As String = String.Empty

        ' numberingStyle is an Integer compared with enum values; a value matching no case leaves
        ' the label empty.
        Select Case numberingStyle
            Case ElementNumberingStyleEnumeration.UppercaseLetters
                textNumbering = StringUtilities.GetLetterForNumber(number, True)
            Case ElementNumberingStyleEnumeration.LowercaseLetters
                textNumbering = StringUtilities.GetLetterForNumber(number, False)
            Case ElementNumberingStyleEnumeration.Numbers
                ' The Integer is converted implicitly, so 3 becomes "3".
                textNumbering = number
            Case ElementNumberingStyleEnumeration.None
                textNumbering = String.Empty
        End Select

        Select Case numberingFormat
            ' The suffix is appended to the style text, e.g. 3 with Period gives "3." and
            ' lowercase 3 with Parentheses gives "c)".
            Case NumberingFormatEnumeration.Period
                textNumbering += "."
            Case NumberingFormatEnumeration.Parentheses
                textNumbering += ")"
            Case NumberingFormatEnumeration.None
        End Select

        Return textNumbering

    End Function

End Class
