' Lays out one part of a multi-part question in a solution document: a number label, question text
' with an optional picture, an optional answer with its own optional picture, and a marks label
' drawn with a short line. The constructor measures everything up front. It narrows the text width
' to leave room for marks, builds the rich text labels, scales the pictures and sums their heights
' into Height. SetLocation then places the pieces in order down a PageColumn: marks and number
' first, then the question, a spacing gap, then the answer. Each step hands back the column it
' ended in, because text or pictures may move into a new one. Right-to-left layouts take a
' separate branch with their own marks placement.
Imports System.Drawing

Public Class SolutionMultiPartElement
    Inherits SolutionElement

    ''' <summary>
    ''' Built in the constructor for every part, and its first line height also sets the numbering
    ''' offset.
    ''' </summary>
    Public Property RichQuestionTextLabel As RichTextLabel
    ''' <summary>
    ''' Stays Nothing when the answer is hidden, and SetLocation only touches it when m_hideAnswer
    ''' is False.
    ''' </summary>
    Public Property RichAnswerTextLabel As RichTextLabel
    ''' <summary>
    ''' Drawn with the marks label. Its colour and visibility come from SetupMarks, and its
    ''' coordinates are set only during placement.
    ''' </summary>
    Public Property MarksLine As New MyLine
    Public Property KeepPartTogether As Boolean
    Private m_elementColumnWidth As Decimal
    Private m_textWidth As Decimal
    Private m_answerLine As New MyLine
    Private m_numberWidth As Decimal
    Private m_subColumnWidth As Decimal
    ''' <summary>
    ''' Number label height minus the question's first line height, which SetLocation uses to line
    ''' the number up with the first text line.
    ''' </summary>
    Private m_numberingTopOffset As Decimal
    ''' <summary>
    ''' Vertical gap added after the question block, in scaled drawing units.
    ''' </summary>
    Private m_multiPartSpacing As Integer
    ''' <summary>
    ''' Gap placed above each picture, and also below a question picture, during placement.
    ''' </summary>
    Private m_imagePadding As Integer = ScalingUtilities.ScaleDrawingValue(12)
    Private m_imageAlignment As Integer = 2
    Private m_questionPicture As New Picture
    ''' <summary>
    ''' Question text height plus, when a picture is used, the picture height and one padding.
    ''' </summary>
    Private m_questionHeight As Decimal
    Private m_answerPicture As New Picture
    ''' <summary>
    ''' Answer text height plus any picture height, and 0 when the answer is hidden.
    ''' </summary>
    Private m_answerHeight As Decimal
    Private m_showPartMarks As Boolean
    Private m_marksVisible As Boolean
    Private m_marksLineWidth As Decimal
    ''' <summary>
    ''' Width reserved for marks when narrowing the text line, while the drawn line uses
    ''' m_marksLineWidth instead.
    ''' </summary>
    Private m_marksMaxWidth As Decimal
    Private m_marksAlignment As Integer
    Private m_marksIndent As Decimal
    Private m_marksValue As Decimal
    Private m_hideAnswer As Boolean

    ''' <summary>
    ''' Every size, label and picture is built here so that Height is known before SetLocation runs.
    ''' textLineWidth is passed by value, so narrowing it for marks only changes the widths used for
    ''' this part's text.
    ''' </summary>
    Friend Sub New(properties As SolutionProperties, number As String,
                   textQuestionRtf As String, textQuestionString As String, textAnswerRtf As String,
                   textAnswerString As String, extraAnswerLines As Integer, marksValue As Decimal,
                   keepPartTogether As Boolean, columnWidth As Decimal, columnHeight As Decimal,
                   elementNumberingWidth As Decimal, textLineWidth As Decimal, hideAnswer As Boolean,
                   isEval As Boolean, questionImage As Image, answerImage As Image)
        MyBase.New(properties)

        Me.IsEvaluationItem = isEval
        Me.KeepPartTogether = keepPartTogether
        'Set the element number
        If Not number = String.Empty Then
            ElementNumberLabel = New MyLabel(number,
                properties.SolutionLayout.ElementNumberingFont,
                properties.SolutionLayout.ElementNumberingColor)
        End If
        m_hideAnswer = hideAnswer
        m_showPartMarks = properties.MyQuestionItems.MPShowPartMarks
        m_marksVisible = properties.SolutionLayout.MarksVisible
        m_marksValue = marksValue
        m_marksLineWidth = properties.SolutionLayout.MarksLineWidth
        m_marksMaxWidth = properties.SolutionLayout.MarksMaxWidth
        ' Stored as an Integer and compared with Alignment values in the constructor and the marks
        ' placement methods.
        m_marksAlignment = CInt(properties.SolutionLayout.MarksAlignment)
        ' The indent is scaled here, while the max width and line width are used as given.
        m_marksIndent = ScalingUtilities.ScaleDrawingValue(properties.SolutionLayout.MarksIndent)
        m_numberWidth = elementNumberingWidth
        m_elementColumnWidth = columnWidth
        m_multiPartSpacing = ScalingUtilities.ScaleDrawingValue(10)


        ' Marks take horizontal room only when the layout shows marks and the question items ask
        ' for per-part marks. In right-to-left text the width shrinks by a scaled 2 plus max width
        ' plus indent unless marks are right-aligned. In left-to-right text it shrinks by that
        ' amount only when they are right-aligned, and otherwise by a scaled 2 alone. For example,
        ' if the scaled 2 is 2, with max width 30 and scaled indent 6, a width of 400 becomes 362.
        If m_marksVisible AndAlso m_showPartMarks Then
            If MyGlobalVariables.IsRightToLeft Then
                If Not m_marksAlignment = Alignment.Right Then _
                    textLineWidth -= (ScalingUtilities.ScaleDrawingValue(2) + m_marksMaxWidth + m_marksIndent)
            Else
                If m_marksAlignment = Alignment.Right Then _
                textLineWidth -= (ScalingUtilities.ScaleDrawingValue(2) + m_marksMaxWidth + m_marksIndent) Else _
                    textLineWidth -= ScalingUtilities.ScaleDrawingValue(2)
            End If
        End If
        m_textWidth = textLineWidth

        m_answerLine.Color = properties.SolutionLayout.AnswerLineColor

        ' The question is laid out before the answer and marks, and LineSpacing comes from the
        ' base element.
        SetupQuestion(properties, questionImage, textQuestionRtf, textQuestionString, textLineWidth, LineSpacing, columnHeight)
        ' Skipping this leaves RichAnswerTextLabel as Nothing and m_answerHeight as 0.
        If Not m_hideAnswer Then SetupAnswer(properties, answerImage, textAnswerRtf, textAnswerString, textLineWidth, extraAnswerLines, LineSpacing, columnHeight)
        SetupMarks(marksValue, properties.SolutionLayout.MarksFont, properties.SolutionLayout.MarksColor)

        ' A number label taller than all the content sets Height outright. Otherwise the content
        ' height plus one m_multiPartSpacing is added to whatever Height already holds. For
        ' example, a question of 40 and an answer of 30 with a 12-high label add 70 plus the
        ' spacing, while a 90-high label would set Height to 90.
        If Not m_hideAnswer Then
            If ElementNumberLabel.Height > (m_questionHeight + m_answerHeight) Then
                Height = ElementNumberLabel.Height
            Else
                Height += m_questionHeight + m_answerHeight + m_multiPartSpacing
            End If
        Else
            If ElementNumberLabel.Height > m_questionHeight Then
                Height = ElementNumberLabel.Height
            Else
                Height += m_questionHeight + m_multiPartSpacing
            End If
        End If
        'Calculate the numbering offset
        Dim firstLineHeight = Me.RichQuestionTextLabel.AcquireFirstLineHeightSansSpacing
        ' Positive when the number label is taller than the first text line, negative when it is
        ' shorter. For example, a 14-high label and a 10-high line give 4.
        m_numberingTopOffset = ElementNumberLabel.Height - firstLineHeight

    End Sub


    ''' <summary>
    ''' Picture layout is chosen only when AddQuestionPicture reports a positive display height. A
    ''' missing or failing image returns Nothing, which is 0 for Decimal, so the text-only layout is
    ''' used.
    ''' </summary>
    Private Sub SetupQuestion(properties As SolutionProperties, questionImage As Image, textQuestionRtf As String,
                              textQuestionString As String, textLineWidth As Decimal, lineSpacing As Decimal, columnHeight As Decimal)
        If AddQuestionPicture(questionImage) > 0 Then
            QuestionLayoutWithPicture(properties, textQuestionRtf, textQuestionString, textLineWidth, lineSpacing, columnHeight)
        Else
            QuestionLayoutWithoutPicture(properties, textQuestionRtf, textQuestionString, textLineWidth, lineSpacing)
        End If
    End Sub

    ''' <summary>
    ''' Question text gets zero answer-line spacing, no extra lines and False flags. The height is
    ''' just the label's height.
    ''' </summary>
    Private Sub QuestionLayoutWithoutPicture(properties As SolutionProperties, textQuestionRtf As String, textQuestionString As String,
                                             textLineWidth As Decimal, lineSpacing As Decimal)
        RichQuestionTextLabel = New RichTextLabel(textQuestionRtf, textQuestionString, textLineWidth, False, False,
                lineSpacing, 0, 0, properties.SolutionLayout.KeyTextColor, False, properties.SolutionLayout.AnswerLineColor,
                True, properties.HiddenTextColor, Me.IsEvaluationItem, properties.HiddenTextLeader, properties.SolutionLayout.AllowTrailingLineReturns)
        m_questionHeight = RichQuestionTextLabel.Height
    End Sub

    Private Sub QuestionLayoutWithPicture(properties As SolutionProperties, textquestionRtf As String, textquestionString As String,
                                          textLineWidth As Decimal, lineSpacing As Decimal, columnHeight As Decimal)

        ' Width is checked before height, each with its own Adjust call, so a picture reduced for
        ' width is then checked again against the column height.
        If Not m_questionPicture.Image Is Nothing Then
            If m_questionPicture.DisplayWidth > textLineWidth Then m_questionPicture.AdjustDisplayDimensionsForWidth(textLineWidth)
            If m_questionPicture.DisplayHeight > columnHeight Then
                m_questionPicture.AdjustDisplayDimensionsForHeight(columnHeight)
            End If
        End If

        RichQuestionTextLabel = New RichTextLabel(textquestionRtf, textquestionString, textLineWidth, False,
                                                  False, lineSpacing, 0, 0, properties.SolutionLayout.KeyTextColor,
                                                  False, properties.SolutionLayout.AnswerLineColor, True,
                            properties.HiddenTextColor, Me.IsEvaluationItem, properties.HiddenTextLeader, properties.SolutionLayout.AllowTrailingLineReturns)

        ' Only one padding is counted here, although placement adds padding on both sides of the
        ' picture.
        m_questionHeight = RichQuestionTextLabel.Height + m_questionPicture.DisplayHeight + m_imagePadding
    End Sub

    ''' <summary>
    ''' Clones and sizes the image, then returns its display height. Returns Nothing, which is 0,
    ''' when there is no image or the image code throws an ArgumentException or
    ''' NullReferenceException.
    ''' </summary>
    Private Function AddQuestionPicture(questionImage As Image) As Decimal
        If questionImage Is Nothing Then Return Nothing

        Try
            m_questionPicture.Image = ImageUtilities.GetClonedImage(questionImage)
            m_questionPicture.SetImageDisplayDimensions()
            m_questionPicture.Alignment = "Bottom Center"
            Return m_questionPicture.DisplayHeight
        Catch ex As ArgumentException
            Return Nothing
        Catch ex2 As NullReferenceException
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Makes the same picture-or-text choice as SetupQuestion, for the answer. It is only called
    ''' when the answer is shown.
    ''' </summary>
    Private Sub SetupAnswer(properties As SolutionProperties, answerImage As Image, textAnswerRtf As String,
                            textAnswerString As String, textLineWidth As Decimal, extraAnswerLines As Integer,
                            lineSpacing As Decimal, columnHeight As Decimal)

        If AddAnswerPicture(answerImage) > 0 Then
            'Answer has picture
            AnswerLayoutWithPicture(properties, textAnswerRtf, textAnswerString, textLineWidth, extraAnswerLines,
                                    lineSpacing, columnHeight)
        Else
            AnswerLayoutWithoutPicture(properties, textAnswerRtf, textAnswerString, textLineWidth, extraAnswerLines,
                                       lineSpacing)
        End If
    End Sub

    ''' <summary>
    ''' The answer passes True where the question passes False, plus the per-part answer line
    ''' spacing and extra answer lines, so these settings feed into the label's height.
    ''' </summary>
    Private Sub AnswerLayoutWithoutPicture(properties As SolutionProperties, textAnswerRtf As String,
                                           textAnswerString As String, textLineWidth As Decimal, extraAnswerLines As Integer, lineSpacing As Decimal)
        RichAnswerTextLabel = New RichTextLabel(textAnswerRtf, textAnswerString, textLineWidth, True, False, lineSpacing,
                            properties.MyQuestionItems.MPAnswerLineSpacing, extraAnswerLines,
                properties.SolutionLayout.KeyTextColor, properties.SolutionLayout.AnswerLinesVisible, properties.SolutionLayout.AnswerLineColor,
                True, properties.HiddenTextColor, Me.IsEvaluationItem, properties.HiddenTextLeader, properties.SolutionLayout.AllowTrailingLineReturns)
        m_answerHeight = RichAnswerTextLabel.Height
    End Sub

    Private Sub AnswerLayoutWithPicture(properties As SolutionProperties, textAnswerRtf As String,
                                        textAnswerString As String, textLineWidth As Decimal, extraAnswerLines As Integer,
                                        lineSpacing As Decimal, columnHeight As Decimal)
        ' Copied into a local so it can be turned off for blank answer text without touching the
        ' layout settings.
        Dim answerLinesVisible As Boolean = properties.SolutionLayout.AnswerLinesVisible

        If m_answerPicture.Image IsNot Nothing Then
            If m_answerPicture.DisplayWidth > textLineWidth Then m_answerPicture.AdjustDisplayDimensionsForWidth(textLineWidth)
            If m_answerPicture.DisplayHeight > columnHeight Then
                m_answerPicture.AdjustDisplayDimensionsForHeight(columnHeight)
            End If
        End If

        'No answer lines when there is no answer text
        If textAnswerString.Trim = String.Empty Then answerLinesVisible = False

        RichAnswerTextLabel = New RichTextLabel(textAnswerRtf, textAnswerString, textLineWidth, True, False, lineSpacing,
                            properties.MyQuestionItems.MPAnswerLineSpacing, extraAnswerLines,
                properties.SolutionLayout.KeyTextColor, answerLinesVisible, properties.SolutionLayout.AnswerLineColor,
                True, properties.HiddenTextColor, Me.IsEvaluationItem, properties.HiddenTextLeader, properties.SolutionLayout.AllowTrailingLineReturns)
        ' Unlike the question, no padding is counted in the answer height.
        m_answerHeight = RichAnswerTextLabel.Height + m_answerPicture.DisplayHeight
    End Sub


    ''' <summary>
    ''' Works like AddQuestionPicture, but also flags the picture as part of the answer key.
    ''' </summary>
    Private Function AddAnswerPicture(answerImage As Image) As Decimal
        If answerImage Is Nothing Then Return Nothing

        Try
            m_answerPicture.Image = ImageUtilities.GetClonedImage(answerImage)
            m_answerPicture.SetImageDisplayDimensions()
            m_answerPicture.Alignment = "Bottom Center"
            m_answerPicture.IsAnswerKey = True
            Return m_answerPicture.DisplayHeight
        Catch ex As ArgumentException
            Return Nothing
        Catch ex2 As NullReferenceException
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Creates the marks label under the key "marks", which both marks placement methods look up
    ''' later, so this must run before SetLocation. The constructor calls it.
    ''' </summary>
    Public Sub SetupMarks(marksValue As Decimal, font As Font, color As Color)
        Dim marksLabelValue = String.Empty
        ' The label shows one decimal only when the value has a fraction. For example, 2.46 rounds
        ' to 2.5, and 2.5 > 2, so the label reads "2.5". A value of 3 shows "3". A value outside
        ' the Int32 range throws in Convert.ToInt32.
        Dim rounded = Decimal.Round(marksValue, 1)
        Dim roundedDown = Convert.ToInt32(Decimal.Floor(rounded))
        If rounded > roundedDown Then
            marksLabelValue = CStr(rounded)
        Else
            marksLabelValue = CStr(roundedDown)
        End If
        Dim marks As New MyLabel(marksLabelValue, font, color)
        ' Added to Labels even when it will be hidden, so the placement methods can find it by
        ' key.
        Labels.Add(marks, "marks")
        MarksLine.Color = color
        ' Hidden marks hide both the label and the line. The per-part setting is only checked
        ' during placement.
        MarksLine.Visible = m_marksVisible
        If m_marksVisible = False OrElse marksLabelValue = String.Empty Then
            Labels("marks").Visible = False
            MarksLine.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Places the number, marks, question and answer in order from the column's current position.
    ''' It returns the column where the part ended, which may differ from the one passed in, because
    ''' child SetLocation calls and GetNewColumn can move to a new column.
    ''' </summary>
    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn,
                                 previousColumnDelegate As DelegatePreviousDocumentColumn, keepTogether As Boolean) As PageColumn
        Dim x As Decimal = column.CurrentXPosition

        'Is there an offset?
        If m_numberingTopOffset < 0 Then column.CurrentYPosition -= m_numberingTopOffset

        ' With an offset of -4, Y first moves down 4 so the number label sits 4 lower; the later
        ' += offset then brings Y back, so the question starts at the original Y. With an offset
        ' of 5, the label sits at Y and the question starts 5 lower. Either way, the bottoms of
        ' the number and the first text line line up. The RTL branch places marks first so
        ' SetMarksLocationRtl can set where the text starts.
        If MyGlobalVariables.IsRightToLeft Then
            'Set up the marks location and line
            column = SetMarksLocationRtl(column)
            'Set up the question number
            ElementNumberLabel.Left = column.SubColumnPaddedRight - column.RightNumberIndent - m_numberWidth + ElementNumberLabel.Width
            ElementNumberLabel.Top = column.CurrentYPosition
            column.Particles.Add(ElementNumberLabel)
            'Nudge for the offset
            column.CurrentYPosition += m_numberingTopOffset

            If Not m_questionPicture.Image Is Nothing Then
                column = SetLocationWithQuestionPicture(column, newColumnDelegate)
            Else
                column = SetLocationWithoutQuestionPicture(column, newColumnDelegate)
            End If
            ' Added even when the answer is hidden, so the part ends with this gap below the
            ' question.
            column.CurrentYPosition += m_multiPartSpacing 'We want to add spacing between the lines

            'Set up the answer
            If Not m_hideAnswer Then
                If m_answerPicture.Image IsNot Nothing Then
                    column = SetLocationWithAnswerPicture(column, newColumnDelegate)
                Else
                    column = SetLocationWithoutAnswerPicture(column, newColumnDelegate)
                End If
            End If
        Else
            ' Every left-to-right part starts at the indented left edge, whatever X the previous
            ' element left.
            column.CurrentXPosition = column.PaddedLeft + column.Indent
            ' SetMarksLocation moves CurrentXPosition, so the start is saved here and restored
            ' before the number is placed.
            Dim keepX As Decimal = column.CurrentXPosition

            'Set the location of the marks
            column = SetMarksLocation(column)
            column.CurrentXPosition = keepX

            'Add the element number
            ElementNumberLabel.Left = column.CurrentXPosition + m_numberWidth / 2 -
                ElementNumberLabel.Width / 2
            ' The Left just set centres the number in the numbering column. For example, X 50,
            ' number width 20 and label width 8 give a Left of 56.
            ElementNumberLabel.Top = column.CurrentYPosition

            column.Particles.Add(ElementNumberLabel)

            'Nudge for the offset
            column.CurrentYPosition += m_numberingTopOffset

            'Set the indent and move the x position
            column.CurrentXPosition = column.PaddedLeft + column.Indent
            ' Text sits past the numbering column plus the element's own sub-indent. The picture
            ' centring methods subtract this SubIndent from the element width.
            column.SubIndent = m_numberWidth + Me.SubIndent
            column.CurrentXPosition += column.SubIndent

            'Set up the question text
            If Not m_questionPicture.Image Is Nothing Then
                column = SetLocationWithQuestionPicture(column, newColumnDelegate)
            Else
                column = SetLocationWithoutQuestionPicture(column, newColumnDelegate)
            End If

            column.CurrentYPosition += m_multiPartSpacing 'We want to add spacing between the lines


            'Set up the answer
            If Not m_hideAnswer Then
                'Set up the answer text
                If m_answerPicture.Image IsNot Nothing Then
                    column = SetLocationWithAnswerPicture(column, newColumnDelegate)
                Else
                    column = SetLocationWithoutAnswerPicture(column, newColumnDelegate)
                End If
            End If
        End If
        ' May be a different column from the one passed in.
        Return column
    End Function

    Private Function SetLocationWithoutQuestionPicture(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn) As PageColumn
        column = RichQuestionTextLabel.SetLocation(column, newColumnDelegate, False)
        Return column
    End Function


    ''' <summary>
    ''' Text goes first. If the picture plus one padding will not fit in the space remaining, the
    ''' picture starts a fresh column while the text stays behind.
    ''' </summary>
    Private Function SetLocationWithQuestionPicture(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn) As PageColumn
        'Set whole question
        column = RichQuestionTextLabel.SetLocation(column, newColumnDelegate, False)
        If m_questionPicture.DisplayHeight + m_imagePadding > column.SpaceRemaining Then
            column = GetNewColumn(column, newColumnDelegate, False)
        End If

        'Add amount padding on the question picture
        column.CurrentYPosition += m_imagePadding

        'Set the picture location
        'Set the image
        m_questionPicture.Left = column.CurrentXPosition + (m_elementColumnWidth - column.SubIndent) / 2 -
                                 m_questionPicture.DisplayWidth / 2
        ' The Left just set centres the picture in the width left after the sub-indent. For
        ' example, X 80, element width 400, SubIndent 30 and picture width 200 give 80 + 185 - 100
        ' = 165.
        m_questionPicture.Top = column.CurrentYPosition

        'Nudge for the amount of the height of the picture
        column.CurrentYPosition += m_questionPicture.DisplayHeight
        ' The particle is added after its position is set, and Y has already moved past the
        ' picture.
        column.Particles.Add(m_questionPicture)

        'Add amount padding at the end of the picture
        column.CurrentYPosition += m_imagePadding
        Return column
    End Function
    Private Function SetLocationWithoutAnswerPicture(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn) As PageColumn
        column = RichAnswerTextLabel.SetLocation(column, newColumnDelegate, False)
        Return column
    End Function

    ''' <summary>
    ''' Same steps as the question picture, but with no padding after the picture.
    ''' </summary>
    Private Function SetLocationWithAnswerPicture(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn) As PageColumn
        'Set whole answer
        column = RichAnswerTextLabel.SetLocation(column, newColumnDelegate, False)
        ' The picture height and the padding added below are compared with the space remaining.
        If m_answerPicture.DisplayHeight + m_imagePadding > column.SpaceRemaining Then
            column = GetNewColumn(column, newColumnDelegate, False)
        End If

        'Add amount padding on the answer picture
        column.CurrentYPosition += m_imagePadding

        'Set the picture location
        'Set the image
        m_answerPicture.Left = column.CurrentXPosition + (m_elementColumnWidth - column.SubIndent) / 2 -
                               m_answerPicture.DisplayWidth / 2
        ' Left uses the same centring formula as the question picture.
        m_answerPicture.Top = column.CurrentYPosition

        'Nudge for the amount of the height of the picture
        column.CurrentYPosition += m_answerPicture.DisplayHeight
        column.Particles.Add(m_answerPicture)

        Return column
    End Function
    ''' <summary>
    ''' Left-to-right marks placement: puts the label and its line relative to the number label's
    ''' bottom. When marks are left-aligned, it also records how much width left-side marks take on
    ''' the column.
    ''' </summary>
    Private Function SetMarksLocation(column As PageColumn) As PageColumn
        If m_marksVisible AndAlso m_showPartMarks Then
            If m_marksAlignment = Alignment.Left Then
                ' Left-aligned marks start at the numbering column's left edge.
                Dim start = column.NumberingLeft
                MarksLine.X1 = start
                ' The line runs a scaled 1 past the line width, and the label is centred over the
                ' line and then nudged a scaled 1 to the left.
                MarksLine.X2 = start + m_marksLineWidth + ScalingUtilities.ScaleDrawingValue(1)


                Labels("marks").Left = start + (m_marksLineWidth - Labels("marks").Width) / 2 -
                                       ScalingUtilities.ScaleDrawingValue(1)

                column.CurrentXPosition = start + m_marksMaxWidth + m_marksIndent + ScalingUtilities.ScaleDrawingValue(2)
                ' Records the left marks area on the column: the left marks indent, line width,
                ' marks indent and a scaled 2.
                column.MarksLeftWidth = column.MarksLeftIndent + m_marksLineWidth + m_marksIndent +
                                        ScalingUtilities.ScaleDrawingValue(2)
            Else
                ' Right-aligned marks end at the padded right edge less the right marks indent.
                ' For example, with a right edge of 500, an indent of 10, a line width of 30 and a
                ' label width of 10, the line ends at 490 and the label Left is 490 - 20 minus a
                ' scaled 2.
                MarksLine.X1 = column.PaddedRight - column.MarksRightIndent - m_marksLineWidth -
                               ScalingUtilities.ScaleDrawingValue(1)
                MarksLine.X2 = column.PaddedRight - column.MarksRightIndent

                Labels("marks").Left = column.PaddedRight - column.MarksRightIndent - (m_marksLineWidth +
                                       Labels("marks").Width) / 2 - ScalingUtilities.ScaleDrawingValue(2)

                column.CurrentXPosition = column.PaddedLeft + column.Indent
            End If
            ' The label top sits at the number label's bottom less a scaled 3, and the line at
            ' that bottom less a scaled 4. Both use the current Y before the numbering offset is
            ' applied.
            Labels("marks").Top = column.CurrentYPosition + ElementNumberLabel.Height - ScalingUtilities.ScaleDrawingValue(3)
            column.Particles.Add(Labels("marks"))

            MarksLine.Y1 = column.CurrentYPosition + ElementNumberLabel.Height - ScalingUtilities.ScaleDrawingValue(4)
            MarksLine.Y2 = column.CurrentYPosition + ElementNumberLabel.Height - ScalingUtilities.ScaleDrawingValue(4)
            column.Particles.Add(MarksLine)
        Else
            ' With no marks shown, X returns to the padded left edge.
            column.CurrentXPosition = column.PaddedLeft
        End If
        Return column
    End Function

    ''' <summary>
    ''' Right-to-left counterpart, called from SetLocation before the number label. It also sets
    ''' where the question text starts horizontally.
    ''' </summary>
    Friend Function SetMarksLocationRtl(column As PageColumn) As PageColumn
        If m_marksVisible AndAlso m_showPartMarks Then
            If m_marksAlignment = Alignment.Left Then
                ' Left-aligned marks start at the padded left edge plus the left marks indent.
                Dim start = column.PaddedLeft + column.MarksLeftIndent

                MarksLine.X1 = start
                MarksLine.X2 = start + m_marksLineWidth + ScalingUtilities.ScaleDrawingValue(1)
                ' Here the label's half width is added, not subtracted, along with a scaled 3.
                Labels("marks").Left = start + m_marksLineWidth / 2 + Labels("marks").Width / 2 +
                                       ScalingUtilities.ScaleDrawingValue(3)

                column.MarksLeftWidth = column.MarksLeftIndent + m_marksLineWidth + m_marksIndent +
                                        ScalingUtilities.ScaleDrawingValue(2)
                ' Text starts after the whole left marks area, which matches the constructor
                ' narrowing the text when right-to-left marks are not right-aligned.
                column.CurrentXPosition = column.PaddedLeft + column.MarksLeftWidth
            Else
                ' The line's position matches the left-to-right right-aligned case, and only the
                ' label formula differs.
                MarksLine.X1 = column.PaddedRight - column.MarksRightIndent - m_marksLineWidth -
                               ScalingUtilities.ScaleDrawingValue(1)
                MarksLine.X2 = column.PaddedRight - column.MarksRightIndent

                Labels("marks").Left = column.PaddedRight - column.MarksRightIndent - m_marksLineWidth / 2 +
                                       Labels("marks").Width / 2 + ScalingUtilities.ScaleDrawingValue(2)

                column.CurrentXPosition = column.PaddedLeft
            End If
            ' Vertical placement is the same as in SetMarksLocation.
            Labels("marks").Top = column.CurrentYPosition + ElementNumberLabel.Height - ScalingUtilities.ScaleDrawingValue(3)
            column.Particles.Add(Labels("marks"))

            MarksLine.Y1 = column.CurrentYPosition + ElementNumberLabel.Height - ScalingUtilities.ScaleDrawingValue(4)
            MarksLine.Y2 = column.CurrentYPosition + ElementNumberLabel.Height - ScalingUtilities.ScaleDrawingValue(4)
            column.Particles.Add(MarksLine)
        Else
            column.CurrentXPosition = column.PaddedLeft
        End If
        Return column
    End Function
End Class
