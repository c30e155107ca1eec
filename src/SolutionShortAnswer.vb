''' <summary>
''' Builds and places a short-answer question in a solution layout. The constructor measures the
''' question and, unless answers are hidden, an answer label and an optional answer picture.
''' SetLocation later places those same parts on page columns. The answer label is kept in
''' RichLabels under the key "answer". The picture, its text-aligned flag and the hide flag are set
''' while measuring and read again while placing, so SetLocation depends on the constructor having
''' run.
''' </summary>
Public Class SolutionShortAnswer
	Inherits SolutionItem
	''' <summary>
	''' When True, the answer label and picture are neither measured nor placed; only the question
	''' and notes remain.
	''' </summary>
	Private m_hideAnswer As Boolean
	''' <summary>
	''' Never Nothing itself; its Image is Nothing when there is no answer picture or loading it
	''' failed, and SetLocation uses that to choose a placement path.
	''' </summary>
	Private m_answerPicture As New Picture
	''' <summary>
	''' True only for "Left of Text" and "Right of Text", where the picture and the answer text sit
	''' side by side.
	''' </summary>
	Private m_isAnswerPictureTextAligned As Boolean
	Private m_answerTextWidth As Decimal

	Friend Sub New(ByVal objDataItem As TestItem, ByVal properties As SolutionProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal, ByVal itemNumberingSpacing As Decimal)
		MyType = "Short Answer"
		IsQuestion = True
		NumberingSpacing = itemNumberingSpacing
		MaxWidth = columnWidth

		m_hideAnswer = properties.HideShortAnswer
		' Implicit conversion from TestItem; an object that is not an ItemShortAnswer throws
		' InvalidCastException here.
		Dim item As ItemShortAnswer = objDataItem

		SetupNewQuestion(item, properties, columnWidth, columnHeight)

		' The answer is measured against the inner width and height left by SetupNewQuestion, not
		' against the raw column size.
		If Not m_hideAnswer Then
			SetupAnswer(item, properties, InnerColumnWidth, InnerColumnHeight)
		End If

		' The final height is the larger of the marks/numbering block and the content plus answer
		' line padding; for example, content 80 plus padding 6 against numbering 50 gives 86.
		Dim heightWithLinePadding = Me.Height + GetAnswerLinePadding(properties.SolutionLayout.AnswerLinesVisible)
		If MarksNumberingHeight > heightWithLinePadding Then
			Me.Height = MarksNumberingHeight
		Else
			Me.Height = heightWithLinePadding
		End If
	End Sub

	Private Sub SetupAnswer(ByVal item As ItemShortAnswer, ByVal properties As SolutionProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal)
		' A returned height of zero, from no image or a failed load, sends the answer through the
		' text-only layout.
		Dim pictureHeight = AddAnswerPicture(item.AnswerPictureImage, item.AnswerPictureAlignment)
		If pictureHeight > 0 Then
			AnswerLayoutWithPicture(item, properties, columnWidth, columnHeight)
		Else
			AnswerLayoutWithoutPicture(item, properties, columnWidth)
		End If
	End Sub

	Private Sub AnswerLayoutWithoutPicture(ByVal item As ItemShortAnswer, ByVal properties As SolutionProperties, ByVal columnWidth As Decimal)
		Dim answer As New RichTextLabel(item.TextRtf2, item.TextString2, columnWidth, True, False, LineSpacing, properties.MyQuestionItems.SAAnswerLineSpacing, item.ExtraLines, properties.SolutionLayout.KeyTextColor, properties.SolutionLayout.AnswerLinesVisible, properties.SolutionLayout.AnswerLineColor, True, properties.HiddenTextColor, IsEvaluationItem, properties.HiddenTextLeader, properties.SolutionLayout.AllowTrailingLineReturns)

		RichLabels.Add(answer, "answer")
		Me.Height += RichLabels("answer").Height
	End Sub

	Private Sub AnswerLayoutWithPicture(ByVal item As ItemShortAnswer, ByVal properties As SolutionProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal)
		If Not m_answerPicture.Image Is Nothing Then
			' The picture is shrunk first, so the text width below is derived from its scaled
			' size.
			If m_answerPicture.DisplayWidth > columnWidth Then
				m_answerPicture.AdjustDisplayDimensionsForWidth(InnerColumnWidth)
			End If
			If m_answerPicture.DisplayHeight > columnHeight Then
				m_answerPicture.AdjustDisplayDimensionsForHeight(InnerColumnHeight)
			End If
		End If

		' Beside the picture, the label gets the width that is left; for example, 400 wide with a
		' 150 picture and padding 10 leaves 240.
		If m_isAnswerPictureTextAligned Then
			m_answerTextWidth = columnWidth - m_answerPicture.DisplayWidth - ImagePadding
		Else
			m_answerTextWidth = columnWidth
		End If

		Dim answer As New RichTextLabel(item.TextRtf2, item.TextString2, m_answerTextWidth, True, False, LineSpacing, properties.MyQuestionItems.SAAnswerLineSpacing, item.ExtraLines, properties.SolutionLayout.KeyTextColor, properties.SolutionLayout.AnswerLinesVisible, properties.SolutionLayout.AnswerLineColor, True, properties.HiddenTextColor, IsEvaluationItem, properties.HiddenTextLeader, properties.SolutionLayout.AllowTrailingLineReturns)
		RichLabels.Add(answer, "answer")

		' Stacked picture and text add their heights, while side-by-side ones count only the
		' taller of the two.
		If Not m_isAnswerPictureTextAligned Then
			Me.Height += RichLabels("answer").Height
			Me.Height += m_answerPicture.DisplayHeight
		End If
		If m_isAnswerPictureTextAligned Then
			If RichLabels("answer").Height > m_answerPicture.DisplayHeight Then
				Me.Height += RichLabels("answer").Height
			Else
				Me.Height += m_answerPicture.DisplayHeight
			End If
		End If
	End Sub

	Private Function AddAnswerPicture(ByVal itemAnswerImage As System.Drawing.Image, ByVal alignment As String) As Decimal
		If Not itemAnswerImage Is Nothing Then
			Try
				m_answerPicture.Image = ImageUtilities.GetClonedImage(itemAnswerImage)

				m_answerPicture.SetImageDisplayDimensions()
				m_answerPicture.Alignment = alignment
				m_answerPicture.IsAnswerKey = True

				If alignment = "Left of Text" Or alignment = "Right of Text" Then
					m_isAnswerPictureTextAligned = True
				End If

				Return m_answerPicture.DisplayHeight
			Catch e As ArgumentException
			Catch n As NullReferenceException
			End Try
			' Reached only after an ArgumentException or NullReferenceException was swallowed;
			' clearing Image makes SetLocation treat the item as having no picture, and any other
			' exception propagates.
			m_answerPicture.Image = Nothing
		End If
		Return 0
	End Function

	Friend Overrides Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn, ByVal previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
		' The base class places the question first, and the answer continues in the column it
		' returns, which may be a new one.
		column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)

		If Not m_hideAnswer Then
			If Not m_answerPicture.Image Is Nothing Then
				column = SetLocationWithAnswerPicture(column, newColumnDelegate)
			Else
				column = SetLocationWithoutAnswerPicture(column, newColumnDelegate)
			End If
		End If

		' Notes follow the answer, and the answer line padding is added last so the next item
		' starts below it.
		column = SetNotesLocation(column, newColumnDelegate)

		column.CurrentYPosition += AnswerLinePadding

		Return column
	End Function

	Private Function SetLocationWithoutAnswerPicture(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn) As PageColumn
		column = RichLabels("answer").SetLocation(column, newColumnDelegate, KeepTogether)
		Return column
	End Function

	Private Function SetLocationWithAnswerPicture(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn) As PageColumn
		' Side-by-side alignments go through the shared PlaceTextWithPicture helper with the full
		' inner width.
		If m_isAnswerPictureTextAligned Then Return PlaceTextWithPicture(column, newColumnDelegate, RichLabels("answer"), m_answerPicture, InnerColumnWidth) 'beside the text nothing was placed
		If Not m_isAnswerPictureTextAligned Then
			' Top alignments place the picture, then ImagePadding, then the text; unless
			' KeepTogether is set, the picture moves to a new column when it does not fit.
			If m_answerPicture.Alignment = "Top Left" Or m_answerPicture.Alignment = "Top Center" Or m_answerPicture.Alignment = "Top Right" Then
				If Not KeepTogether Then
					If m_answerPicture.DisplayHeight > column.SpaceRemaining Then
						column = GetNewColumn(column, newColumnDelegate, False)
					End If
				End If

				AlignPicture(column, m_answerPicture, InnerColumnWidth)
				m_answerPicture.Top = column.CurrentYPosition
				column.CurrentYPosition += m_answerPicture.DisplayHeight
				column.Particles.Add(m_answerPicture)

				column.CurrentYPosition += ImagePadding
				column = RichLabels("answer").SetLocation(column, newColumnDelegate, KeepTogether)
			ElseIf m_answerPicture.Alignment = "Bottom Left" Or m_answerPicture.Alignment = "Bottom Center" Or m_answerPicture.Alignment = "Bottom Right" Then
				' Bottom alignments place the text first, then need room for the padding and
				' picture together before starting a new column.
				column = RichLabels("answer").SetLocation(column, newColumnDelegate, KeepTogether)
				If Not KeepTogether Then
					If m_answerPicture.DisplayHeight + ImagePadding > column.SpaceRemaining Then
						column = GetNewColumn(column, newColumnDelegate, False)
					End If
				End If

				column.CurrentYPosition += ImagePadding
				AlignPicture(column, m_answerPicture, InnerColumnWidth)
				m_answerPicture.Top = column.CurrentYPosition
				column.CurrentYPosition += m_answerPicture.DisplayHeight
				column.Particles.Add(m_answerPicture)
			End If
		End If

		' With any other alignment that is not beside the text, neither the picture nor the answer
		' text is placed.
		Return column
	End Function
End Class
