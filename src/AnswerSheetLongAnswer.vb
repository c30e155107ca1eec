' Builds the answer-sheet block for a long-answer question whose answer text may come with an
' answer picture. The constructor clones the item and sizes the question. AddAnswerPicture then
' loads the picture, and SetupAnswer picks one of two layouts that build RichAnswerLabel and add
' the answer's height. Finally the height is raised to cover the marks numbering, or padded.
' SetLocation later places the marks, then the picture and text, using state the constructor left
' in m_answerPicture, m_isAnswerPictureTextAligned and m_answerTextWidth.
Option Strict On

Public Class AnswerSheetLongAnswer
    Inherits AnswerSheetItem

    ''' <summary>
    ''' Holds the cloned answer picture. Its Image stays Nothing when the item has none or loading
    ''' failed, and SetLocation tests that Image to choose the picture path.
    ''' </summary>
    Private m_answerPicture As Picture = New Picture
    ''' <summary>
    ''' True only for "Left of Text" and "Right of Text", where picture and text sit side by side
    ''' instead of stacked.
    ''' </summary>
    Private m_isAnswerPictureTextAligned As Boolean
    ''' <summary>
    ''' Width given to the answer label; narrower than the inner width when the picture sits beside
    ''' the text.
    ''' </summary>
    Private m_answerTextWidth As Decimal

#Region " Constructors "

    Friend Sub New(objDataItem As TestItem, properties As AnswerSheetProperties, columnWidth As Decimal, numberingSpacing As Decimal)
        MyType = "Long Answer"
        Me.NumberingSpacing = numberingSpacing
        'Use clone because we don't want to change the original data item, that will mess up other printing items and subsequent answer sheets.
        Dim asItem As ItemLongAnswer = DirectCast(objDataItem.Clone, ItemLongAnswer)
        SetupNewQuestion(asItem, properties, columnWidth)
        ' The answer is fitted to InnerWidth rather than the raw columnWidth, and its height is
        ' added onto the Height that stands after SetupNewQuestion.
        SetupAnswer(asItem, properties, InnerWidth)

        'Also, the height has to take into account the baseline offset...otherwise a one line question wouldn't reach the bottom boundary on the last line of the page.
        Dim baseHeight As Decimal = GetAnswerLinePadding(properties.AnswerSheetLayout.AnswerLinesVisible)

        ' Final height is the larger of MarksNumberingHeight and the content plus padding: content
        ' 200, padding 10 and marks 150 give 210.
        If MarksNumberingHeight > Height + baseHeight Then
            Height = MarksNumberingHeight
        Else
            Height += baseHeight
        End If

    End Sub

    Private Sub SetupAnswer(item As ItemLongAnswer, properties As AnswerSheetProperties, columnWidth As Decimal)

        ' A positive returned display height picks the picture layout; a missing or unloadable
        ' picture returns 0 and gets the text-only layout.
        If AddAnswerPicture(item.AnswerPictureImage, item.AnswerPictureAlignment) > 0 Then
            AnswerLayoutWithPicture(item, properties, columnWidth)
        Else
            AnswerLayoutWithoutPicture(item, properties, columnWidth)
        End If
    End Sub

    Private Sub AnswerLayoutWithoutPicture(item As ItemLongAnswer, properties As AnswerSheetProperties, columnWidth As Decimal)

        m_answerTextWidth = columnWidth

        RichAnswerLabel = New RichTextLabel(item.TextRtf2, item.TextString2, m_answerTextWidth, True, False, LineSpacing, 0, item.ExtraLines, properties.AnswerSheetLayout.KeyTextColor, properties.AnswerSheetLayout.AnswerLinesVisible, properties.AnswerSheetLayout.AnswerLineColor, False, properties.AnswerSheetLayout.HiddenTextColor, IsEvaluationItem, String.Empty, properties.AnswerSheetLayout.AllowTrailingLineReturns)

        Height += RichAnswerLabel.Height

    End Sub

    Private Sub AnswerLayoutWithPicture(item As ItemLongAnswer, properties As AnswerSheetProperties, columnWidth As Decimal)

        If m_answerPicture.Image IsNot Nothing Then
            ' A picture wider than the column is shrunk to the column width before any text width
            ' is derived from it.
            If m_answerPicture.DisplayWidth > columnWidth Then
                m_answerPicture.AdjustDisplayDimensionsForWidth(columnWidth)
            End If
        End If

        If m_isAnswerPictureTextAligned Then
            ' Side-by-side text gets what is left beside the picture: column 400, picture 150 and
            ' padding 10 leave 240.
            m_answerTextWidth = columnWidth - m_answerPicture.DisplayWidth - ImagePadding
        Else
            m_answerTextWidth = columnWidth
        End If


        RichAnswerLabel = New RichTextLabel(item.TextRtf2, item.TextString2, m_answerTextWidth, True, False, properties.AnswerSheetLayout.LineSpacing, 0, item.ExtraLines, properties.AnswerSheetLayout.KeyTextColor, properties.AnswerSheetLayout.AnswerLinesVisible, properties.AnswerSheetLayout.AnswerLineColor, False, properties.AnswerSheetLayout.HiddenTextColor, IsEvaluationItem, String.Empty, properties.AnswerSheetLayout.AllowTrailingLineReturns)

        ' Stacked layouts add both heights; side-by-side layouts add only the taller of label and
        ' picture, since the two share the same rows.
        If Not m_isAnswerPictureTextAligned Then
            ' Picture and Text are Top/Bottom aligned
            Height += RichAnswerLabel.Height
            Height += m_answerPicture.DisplayHeight
        End If

        If m_isAnswerPictureTextAligned Then
            If RichAnswerLabel.Height > m_answerPicture.DisplayHeight Then
                Height += RichAnswerLabel.Height
            Else
                Height += m_answerPicture.DisplayHeight
            End If
        End If

    End Sub

    Private Function AddAnswerPicture(itemAnswerImage As System.Drawing.Image, alignment As String) As Decimal
        If itemAnswerImage IsNot Nothing Then
            Try
                m_answerPicture.Image = ImageUtilities.GetClonedImage(itemAnswerImage)
                m_answerPicture.SetImageDisplayDimensions()
                m_answerPicture.Alignment = alignment
                m_answerPicture.IsAnswerKey = True
                ' Only these two strings make the layout side by side; any other alignment leaves
                ' the flag False.
                If alignment = "Left of Text" Or alignment = "Right of Text" Then
                    m_isAnswerPictureTextAligned = True
                End If
                Return m_answerPicture.DisplayHeight
            Catch ex As ArgumentException
                'Do nothing
            Catch ex As NullReferenceException
                'Do nothing
            End Try
            ' Reached only after ArgumentException or NullReferenceException; clearing Image makes
            ' SetLocation take the text-only path.
            m_answerPicture.Image = Nothing
        End If
        Return 0
    End Function

#End Region

#Region " Methods "

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn

        ' The marks numbering is placed using the answer label's first line height, so
        ' RichAnswerLabel must already exist, which both constructor layouts ensure.
        Dim firstHeight As Int32 = RichAnswerLabel.AcquireFirstLineHeight
        column = SetMarksNumberingLocation(column, newColumnDelegate, firstHeight)

        Dim initialX As Decimal = column.CurrentXPosition

        If MyGlobalVariables.IsRightToLeft Then
            ' Right-to-left layouts start InnerWidth to the left of the current X, then take the
            ' same picture or text path as left-to-right.
            column.CurrentXPosition -= InnerWidth
            If m_answerPicture.Image IsNot Nothing Then
                column = SetLocationWithAnswerPicture(column, newColumnDelegate)
            Else
                column = SetLocationWithoutAnswerPicture(column, newColumnDelegate)
            End If
        Else
            If m_answerPicture.Image IsNot Nothing Then
                column = SetLocationWithAnswerPicture(column, newColumnDelegate)
            Else
                column = SetLocationWithoutAnswerPicture(column, newColumnDelegate)
            End If
        End If

        column.CurrentYPosition += AnswerLinePadding

        column.CurrentXPosition = initialX          'Need to reset X or spacing item will waste space

        Return column

    End Function

    Private Function SetLocationWithoutAnswerPicture(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn

        column = RichAnswerLabel.SetLocation(column, newColumnDelegate, KeepTogether, InnerWidth)
        Return column

    End Function

    Private Function SetLocationWithAnswerPicture(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn

        If Not m_isAnswerPictureTextAligned Then
            Select Case m_answerPicture.Alignment
                Case "Top Left", "Top Center", "Top Right"
                    'For top aligned items, it must be placed before the text.
                    If Not KeepTogether Then
                        If m_answerPicture.DisplayHeight > column.SpaceRemaining Then
                            column = GetNewColumn(column, newColumnDelegate)
                        End If
                    End If
                    AlignPicture(column, m_answerPicture, InnerWidth)
                    m_answerPicture.Top = column.CurrentYPosition
                    column.CurrentYPosition += m_answerPicture.DisplayHeight
                    column.Particles.Add(m_answerPicture)
                    column.CurrentYPosition += ImagePadding
                    column = RichAnswerLabel.SetLocation(column, newColumnDelegate, KeepTogether, InnerWidth)
                Case "Bottom Left", "Bottom Center", "Bottom Right"
                    column = RichAnswerLabel.SetLocation(column, newColumnDelegate, KeepTogether, InnerWidth)
                    ' The text goes first; the picture then needs its height plus the padding
                    ' above it, or it moves to a new column.
                    If Not KeepTogether Then
                        If m_answerPicture.DisplayHeight + ImagePadding > column.SpaceRemaining Then
                            column = GetNewColumn(column, newColumnDelegate)
                        End If
                    End If
                    column.CurrentYPosition += ImagePadding
                    AlignPicture(column, m_answerPicture, InnerWidth)
                    m_answerPicture.Top = column.CurrentYPosition
                    column.CurrentYPosition += m_answerPicture.DisplayHeight
                    column.Particles.Add(m_answerPicture)
            End Select
        Else
            If Not KeepTogether Then
                If m_answerPicture.DisplayHeight > column.SpaceRemaining Then
                    column = GetNewColumn(column, newColumnDelegate)
                End If
            End If
            ' Column, picture bottom and text X are recorded before the text is laid out, because
            ' the text may move on to a new column.
            Dim pictureColumn As PageColumn = column
            Dim pictureBottom As Decimal = column.CurrentYPosition + m_answerPicture.DisplayHeight
            Dim textXPosition As Decimal = column.CurrentXPosition
            AlignPicture(column, m_answerPicture, InnerWidth)
            m_answerPicture.Top = column.CurrentYPosition
            column.Particles.Add(m_answerPicture)
            ' For "Left of Text" the text starts past the picture and padding; for "Right of Text"
            ' it starts at X, and AlignPicture puts the picture at the right edge.
            If m_answerPicture.Alignment = "Left of Text" Then
                column.CurrentXPosition += m_answerPicture.DisplayWidth + ImagePadding
            End If
            column = RichAnswerLabel.SetLocation(column, newColumnDelegate, KeepTogether, m_answerTextWidth)
            column.CurrentXPosition = textXPosition
            ' When the text stayed in the picture's column but ended above the picture's bottom, Y
            ' is pushed down to clear it. Y 100 and picture 120 give bottom 220, so text ending at
            ' 180 leaves Y at 220. If the text moved to another column, the old bottom doesn't
            ' apply.
            If column Is pictureColumn AndAlso column.CurrentYPosition < pictureBottom Then
                column.CurrentYPosition = pictureBottom
            End If
        End If

        Return column

    End Function

    ''' <summary>
    ''' Sets picture.Left from its alignment and returns the column unchanged. In right-to-left
    ''' layouts, centering is also measured rightward from CurrentXPosition. Left-to-right
    ''' example: X 50, width 400 and picture 100 give Left 200.
    ''' </summary>
    Private Shared Function AlignPicture(column As PageColumn, picture As Picture, innerColumnWidth As Decimal) As PageColumn
        If picture.Image Is Nothing Then Return column
        If MyGlobalVariables.IsRightToLeft Then
            Select Case picture.Alignment
                Case "Top Left", "Bottom Left", "Left of Text", "Left"
                    ' Right-to-left left alignment starts at the padded left edge plus the marks
                    ' indent, not at CurrentXPosition.
                    picture.Left = column.PaddedLeft + column.MarksLeftIndent
                Case "Top Center", "Bottom Center", "Center"
                    picture.Left = column.CurrentXPosition + (innerColumnWidth / 2) - (picture.DisplayWidth / 2)
                Case "Top Right", "Bottom Right", "Right of Text", "Right"
                    picture.Left = column.PaddedRight - column.Indent - picture.DisplayWidth
            End Select
        Else
            Select Case picture.Alignment
                Case "Top Left", "Bottom Left", "Left of Text", "Left"
                    picture.Left = column.CurrentXPosition
                Case "Top Center", "Bottom Center", "Center"
                    picture.Left = column.CurrentXPosition + (innerColumnWidth / 2) - (picture.DisplayWidth / 2)
                Case "Top Right", "Bottom Right", "Right of Text", "Right"
                    ' Right edge example: PaddedRight 550, MarksPadding 30 and picture 100 give
                    ' Left 420.
                    picture.Left = column.PaddedRight - column.MarksPadding - picture.DisplayWidth
            End Select
        End If
        Return column
    End Function

#End Region

End Class
