' Lets the user edit a multiple-choice question as a vertical list of choice rows, each with
' active, locked and answer toggles, a letter label, rich text, a text-edit button and a picture.
' SetValues fills the property grid and the rows from a clone of the data item, creating rows
' through AddItem only when none exist yet. AddItem appends a row and RemoveItem takes the last
' one, and both touch every row collection, so index i names the same choice in all of them. That
' row index is also stored in each control's Tag, which the handlers read back. Each handler that
' alters a row, the pictures or a property ends by calling EventItemChanged.
Imports Telerik.WinControls.UI
Imports ZallaLor.RalleFen.MyCollections
Imports ZallaLor.RalleFen.Enumerations

''' <summary>
''' Adds to UQuestionItem1 the per-choice rows, their images and a property grid bound to
''' MyProperties.
''' </summary>
Public Class UItemMultipleChoice
	Inherits UQuestionItem1

	''' <summary>
	''' Set by the two picture click handlers and cleared in ChangePictureAfterEdit. It tells that
	''' method whether the returned picture belongs to a choice row or to the base question.
	''' </summary>
	Private m_editAnswerPicture As Boolean
	''' <summary>
	''' Row index of the choice picture being edited. It is recorded before EditPicture and read
	''' back in ChangePictureAfterEdit.
	''' </summary>
	Private m_editImageIndex As Integer
	''' <summary>
	''' One TableLayoutPanel per choice row, in display order. EnableDisableButtons checks its Count
	''' against the row limits.
	''' </summary>
	Private m_arrayTableLayoutPanel As TCollection(Of TableLayoutPanel) = New TCollection(Of TableLayoutPanel)
	Private m_currentTableTop As Integer
	''' <summary>
	''' Captured when the property grid's context menu opens, so that Menu_DropDownOpening can hide
	''' its items.
	''' </summary>
	Private m_dropDownMenu As PropertyGridDefaultContextMenu
	''' <summary>
	''' User defined properties
	''' </summary>
	''' <remarks></remarks>
	Private _myProperties As MultipleChoiceProperties = New MultipleChoiceProperties
	''' <summary>
	''' Row-aligned collections: entry i here and in the private collections below belongs to choice
	''' row i. AddItem appends to all of them and RemoveItem removes from the end of all of them, so
	''' they stay the same length.
	''' </summary>
	Friend Property ArrayButtonActive As TCollection(Of MyRadToggleButton) = New TCollection(Of MyRadToggleButton)
	Friend Property ArrayButtonLocked As TCollection(Of MyRadToggleButton) = New TCollection(Of MyRadToggleButton)
	Friend Property ArrayButtonAnswer As TCollection(Of MyRadToggleButton) = New TCollection(Of MyRadToggleButton)
	Friend Property ArrayItemsTextBox As TCollection(Of MyAytRichTextBox) = New TCollection(Of MyAytRichTextBox)

	Friend Property ArrayButtonTextEdit As TCollection(Of MyRadButton) = New TCollection(Of MyRadButton)
	Friend Property ArrayPictureBox As TCollection(Of PictureBox) = New TCollection(Of PictureBox)
	Friend Property ArrayButtonPicture As TCollection(Of MyRadButton) = New TCollection(Of MyRadButton)

	Private m_arrayItemsLabel As TCollection(Of RadLabel) = New TCollection(Of RadLabel)
	Private m_arrayPanelTextBox As TCollection(Of MyRadPanel) = New TCollection(Of MyRadPanel)
	Private m_arrayPicturePanel As TCollection(Of MyRadPanel) = New TCollection(Of MyRadPanel)

	''' <summary>
	''' Lowered by 8 for each row removed in RemoveItem.
	''' </summary>
	Private m_currentTabIndex As Integer = 30

	''' <summary>
	''' One entry per row. Image holds the edited picture and OriginalImage the source the thumbnail
	''' is built from.
	''' </summary>
	Private _choiceImages As MultipleChoiceImageCollection = New MultipleChoiceImageCollection


	Public ReadOnly Property MyProperties() As MultipleChoiceProperties
		Get
			Return _myProperties
		End Get
	End Property

	Public ReadOnly Property ChoiceImages() As MultipleChoiceImageCollection
		Get
			Return _choiceImages
		End Get
	End Property

	Public Sub New()
		InitializeComponent()

		Me.ItemName = "Multiple Choice"
		Me.RadLabelItemTitle.Text = "Multiple Choice"

		' Sets an across-first tab order for the designed controls; AddItem repeats this after
		' each new row.
		Dim tabOrderMgr As TabOrderManager = New TabOrderManager(Me)
		tabOrderMgr.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)


		' Keeps the collapsible panel, its inner container and the property grid out of the tab
		' sequence.
		Me.RadCollapsiblePanel1.TabStop = False
		Me.RadCollapsiblePanel1.ControlsContainer.TabStop = False
		Me.RadPropertyGrid1.TabStop = False
		PanelItems.PanelElement.PanelBorder.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
		PanelItems.BackColor = RadPanelBase.BackColor


	End Sub

	Public Overrides Sub PreLoad()
		MyBase.PreLoad()
		' Both widths follow the base panel's client width minus a scaled margin of 32 and 34, so
		' they are recomputed on every PreLoad.
		Me.PanelItems.Width = Me.RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
		Me.RadCollapsiblePanel1.Width = Me.RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(34)

	End Sub

	Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load


	End Sub

	''' <summary>
	''' Display the values we got from the test (our datasource) in our user control (our gui)
	''' </summary>
	''' <param name="objDataItem"></param>
	''' <remarks></remarks>
	Friend Overrides Sub SetValues(ByVal objDataItem As TestItem)
		MyBase.SetValues(objDataItem)

		' The rest of the method reads only the clone, never the passed objDataItem itself.
		Dim itemMultipleChoice As ItemMultipleChoice = DirectCast(objDataItem.Clone(), ItemMultipleChoice)


		MyProperties.IsActive = itemMultipleChoice.UseLocalSettings
		' The stored column count is 1-based and the enumeration 0-based, so a count of 3 becomes
		' enumeration value 2.
		MyProperties.MCColumns = CType(itemMultipleChoice.NumberOfChoicesColumns - 1, SixColumnEnumeration)

		Me.RadPropertyGrid1.SelectedObject = MyProperties
		PreparePropertyGrid()

		'There are items in our document that need to be loaded in our user control.  We need to remove the default items and add a row for each item we have
		'that contains data.
		If Me.ArrayItemsTextBox.Count = 0 Then
			' On a first load the number of rows comes from the stored choices. If the data has no
			' choices, NumberOfActiveItems is used instead.
			If itemMultipleChoice.Choices.Count > 0 Then
				AddItems(itemMultipleChoice.Choices.Count) 'So add rows and entries for each one, so that they can be set to the data below.

			Else
				AddItems(itemMultipleChoice.NumberOfActiveItems)
			End If
		End If

		' Data choice i is copied into row i: its text, the three toggle states and, when present,
		' its images.
		For i = 0 To itemMultipleChoice.Choices.Count - 1
			' Use Try-Catch in case there are less textboxes in the gui than there are rows in datasource.
			Try
				'We need to skip cases where our questionsdatasource.questions.choices.count = 0, which happens when there is an item added to datasource that doesn't contain any choices.  First since it contains no choices, then all of its subcomponents are null
				'and we need to skip over trying to set value for them or will get exception.
				Try
					' Pending window messages are processed before each Rtf assignment.
					System.Windows.Forms.Application.DoEvents()
					Me.ArrayItemsTextBox(i).Rtf = itemMultipleChoice.Choices.Item(i).TextRtf
				Catch exceptionFromRtf2Set As ArgumentException 'Occurs if trying to set rtf but is already of string type due to using .Text property from test.

					' Fallback path: plain TextString is used when the stored value is not
					' accepted as RTF.
					Me.ArrayItemsTextBox(i).Text = itemMultipleChoice.Choices.Item(i).TextString
				End Try

				' When a toggle's state actually changes, the toggle handlers below swap its image
				' and report a change.
				ArrayButtonAnswer.Item(i).IsChecked = itemMultipleChoice.Choices.Item(i).SelectedKey

				ArrayButtonActive.Item(i).IsChecked = itemMultipleChoice.Choices.Item(i).Active

				ArrayButtonLocked.Item(i).IsChecked = itemMultipleChoice.Choices.Item(i).Locked

				If itemMultipleChoice.Choices.Item(i).Image IsNot Nothing Then
					' Both images go through GetClonedImage before they are stored. The picture
					' box shows a thumbnail built from OriginalImage at the box's current width
					' and height.
					ChoiceImages.Item(i).Image = ImageUtilities.GetClonedImage(itemMultipleChoice.Choices.Item(i).Image)
					ChoiceImages.Item(i).OriginalImage = ImageUtilities.GetClonedImage(itemMultipleChoice.Choices.Item(i).OriginalImage)
					Me.ArrayPictureBox.Item(i).Image = ImageUtilities.GetProportionalThumbnailImage(ChoiceImages.Item(i).OriginalImage, ArrayPictureBox.Item(i).Width, ArrayPictureBox.Item(i).Height)
				End If
			Catch ex As IndexOutOfRangeException 'Occurs if there are less textboxes in our gui than there are rows in our datasource.
			End Try
		Next

		Me.RadCheckBoxKeepTogether.Checked = itemMultipleChoice.KeepTogether
	End Sub


	Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click
		' A new row is added, scrolled into view, and the row count is saved as the default count
		' for the next multiple-choice item.
		AddItem()
		RadPanelBase.ScrollControlIntoView(ButtonAdd)
		RadFormWorkspace.AppSettings.DefaultItemCounts.MultipleChoiceItemCount = ArrayItemsTextBox.Count
		EventItemChanged()
	End Sub

	Private Sub ButtonRemove_Click(sender As Object, e As EventArgs) Handles ButtonRemove.Click
		' Removal is allowed only while more than one row exists. Focus then moves to the text box
		' of the new last row.
		If Me.ArrayItemsTextBox.Count > 1 Then
			RemoveItem()
			Me.ArrayItemsTextBox(Me.ArrayItemsTextBox.Count - 1).Focus()
			RadFormWorkspace.AppSettings.DefaultItemCounts.MultipleChoiceItemCount = ArrayItemsTextBox.Count
			EventItemChanged()
		End If

	End Sub

	''' <summary>
	''' Appends numberOfActiveItems rows; zero or a negative count adds nothing.
	''' </summary>
	Private Sub AddItems(ByVal numberOfActiveItems As Integer)
		For i As Integer = 0 To numberOfActiveItems - 1
			AddItem()
		Next
	End Sub

	Private Sub AddItem()
		' Builds one complete choice row below the existing ones and registers its controls in
		' every row collection.
		Dim screenTip As Telerik.WinControls.UI.RadOffice2007ScreenTipElement = Nothing
		Dim scaleFactorInterface As Decimal = MyGlobalVariables.CurrentInterfaceScaleFactor

		' Every new control is scaled by the current interface factor on both axes.
		Dim scaleSizeF As SizeF = New SizeF(CSng(scaleFactorInterface), CSng(scaleFactorInterface))

		'First we add a TablePanel which will contain all other controls for this row
		Dim tablePanel As TableLayoutPanel = New TableLayoutPanel
		Me.PanelItems.Controls.Add(tablePanel)
		' A control docked Top that is at the front of the z-order is laid out last, so the new
		' row appears below the earlier rows.
		tablePanel.Dock = DockStyle.Top
		tablePanel.BringToFront()
		tablePanel.Scale(scaleSizeF)
		' The row height of 70 (scaled) matches the 70 added to PanelItems below and removed again
		' in RemoveItem.
		tablePanel.Height = ScalingUtilities.ScaleInterfaceValue(70)
		tablePanel.Padding = New Padding(0)
		' Nine columns in this order: active, locked and answer toggles; the letter label; a
		' stretching text column; the text-edit button; a 10-wide empty gap; the picture panel;
		' the picture button. The 100% column takes whatever width the fixed columns leave.
		tablePanel.ColumnCount = 9
		tablePanel.RowCount = 2
		tablePanel.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
		' The fixed 10-high bottom row lets the docked-bottom buttons sit at the foot of their
		' cells.
		tablePanel.RowStyles.Add(New RowStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(10))) 'Add fixed bottom one so can place buttons at bottom of each cell.
		tablePanel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(30)))
		tablePanel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(30)))
		tablePanel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(30)))
		tablePanel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(24)))
		tablePanel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
		tablePanel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(30)))
		tablePanel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(10)))
		tablePanel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(60)))
		tablePanel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(30)))


		m_arrayTableLayoutPanel.Add(tablePanel)


		Dim buttonActive As MyRadToggleButton = New MyRadToggleButton
		Dim buttonLocked As MyRadToggleButton = New MyRadToggleButton
		Dim buttonAnswer As MyRadToggleButton = New MyRadToggleButton
		Dim labelItemNumber As RadLabel = New RadLabel
		Dim panelTextBox As MyRadPanel = New MyRadPanel
		Dim textBoxItem As MyAytRichTextBox = New MyAytRichTextBox
		Dim buttonTextEdit As MyRadButton = New MyRadButton
		Dim imageItem As MyImage = New MyImage
		Dim panelImage As MyRadPanel = New MyRadPanel
		Dim pictureBox As PictureBox = New PictureBox
		Dim buttonPicture As MyRadButton = New MyRadButton
		' Incremented before use, so the text box Tag set below gets the new value. RemoveItem
		' decrements it again.
		CurrentTextBoxIndex = CurrentTextBoxIndex + 1 ' Add 1 then set to this for 0 relative TabIndex

		'Expand vertical height of panel so that it will fit a new item
		Dim panelItems1 As MyRadPanel = PanelItems
		' Grows PanelItems by one scaled row height, so the Add and Remove buttons can be placed
		' at its new bottom edge.
		panelItems1.Height = panelItems1.Height + ScalingUtilities.ScaleInterfaceValue(70)

		'Move buttonAdd and buttonRemove down lower so they are below new row
		Me.ButtonAdd.Top = Me.PanelItems.Bottom
		Me.ButtonRemove.Top = Me.PanelItems.Bottom


		' All collections are appended in one place, so this row takes index Count - 1 in each of
		' them. The Tag values below rely on that.
		Me.ChoiceImages.Add(imageItem)
		Me.ArrayButtonActive.Add(buttonActive)
		Me.ArrayButtonLocked.Add(buttonLocked)
		Me.ArrayButtonAnswer.Add(buttonAnswer)
		Me.m_arrayItemsLabel.Add(labelItemNumber)
		Me.m_arrayPanelTextBox.Add(panelTextBox)
		Me.ArrayItemsTextBox.Add(textBoxItem)
		Me.ArrayButtonTextEdit.Add(buttonTextEdit)
		Me.m_arrayPicturePanel.Add(panelImage)
		Me.ArrayPictureBox.Add(pictureBox)
		Me.ArrayButtonPicture.Add(buttonPicture)


		' Tag is this row's index. It stays valid because rows are only ever removed from the end.
		buttonActive.Tag = Me.ArrayButtonActive.Count - 1
		buttonActive.Height = 24
		buttonActive.Width = 24
		buttonActive.Scale(scaleSizeF)
		buttonActive.ImageName = "PowerOn"
		buttonActive.ImageSize = 16
		screenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
		screenTip.CaptionLabel.Text = "Active"
		screenTip.MainTextLabel.Text = "Set active to show on test. Set inactive to not show."
		RadExtensions.PrepareRadScreenTip(screenTip, Me.Font) 'need to be after it is fully populated
		buttonActive.ButtonElement.ScreenTip = screenTip
		AddHandler buttonActive.ToggleStateChanged, AddressOf ButtonActiveToggleStateChanged

		buttonLocked.Tag = Me.ArrayButtonLocked.Count - 1
		buttonLocked.Height = 24
		buttonLocked.Width = 24
		buttonLocked.Scale(scaleSizeF)
		buttonLocked.ImageName = "Unlock"
		buttonLocked.ImageSize = 16
		screenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
		screenTip.CaptionLabel.Text = "Locked"
		screenTip.MainTextLabel.Text = "Set locked to not be included in randomization."
		RadExtensions.PrepareRadScreenTip(screenTip, Me.Font) 'need to be after it is fully populated
		buttonLocked.ButtonElement.ScreenTip = screenTip
		AddHandler buttonLocked.ToggleStateChanged, AddressOf ButtonLockedToggleStateChanged


		buttonAnswer.Tag = Me.ArrayButtonAnswer.Count - 1
		buttonAnswer.Height = 24
		buttonAnswer.Width = 24
		buttonAnswer.Scale(scaleSizeF)
		buttonAnswer.ImageName = "TickGrey"
		buttonAnswer.ImageSize = 16
		screenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
		screenTip.CaptionLabel.Text = "Answer"
		screenTip.MainTextLabel.Text = "Set to indicate correct choice(s). Multiple choices may be set as answers."
		RadExtensions.PrepareRadScreenTip(screenTip, Me.Font) 'need to be after it is fully populated
		buttonAnswer.ButtonElement.ScreenTip = screenTip
		AddHandler buttonAnswer.ToggleStateChanged, AddressOf ButtonAnswerToggleStateChanged


		' Count already includes this label, so the first row passes 1 to GetLetterForNumber, the
		' second 2, and so on.
		labelItemNumber.Text = StringUtilities.GetLetterForNumber(Me.m_arrayItemsLabel.Count, True) + "."
		labelItemNumber.AutoSize = True
		labelItemNumber.Scale(scaleSizeF)

		Dim myPadding As Padding = New Padding(1)


		panelTextBox.Padding = myPadding
		panelTextBox.BackColor = RadFormWorkspace.MyThemeColorGray1
		panelTextBox.PanelElement.PanelBorder.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
		panelTextBox.Dock = DockStyle.Fill
		panelTextBox.Scale(scaleSizeF)


		' Choice text is limited to 500 characters. AcceptsTab makes Tab insert a tab into the
		' text instead of moving focus.
		textBoxItem.MaxLength = 500
		textBoxItem.Multiline = True
		textBoxItem.HideSelection = False
		textBoxItem.DetectUrls = False
		textBoxItem.AcceptsTab = True
		textBoxItem.ScrollBars = RichTextBoxScrollBars.Vertical
		textBoxItem.Dock = DockStyle.Fill
		textBoxItem.BorderStyle = BorderStyle.None
		' The font is cloned, so each row's text box holds its own Font object.
		textBoxItem.Font = DirectCast(ElementFont.Clone(), Font)
		textBoxItem.ForeColor = ElementColor
		textBoxItem.Tag = CurrentTextBoxIndex
		textBoxItem.RightToLeft = RichTextUtilities.BooleanToRtl(MyGlobalVariables.IsRightToLeft)

		AddHandler textBoxItem.GotFocus, AddressOf RichTextBoxGotFocus


		' Registered here and unregistered in RemoveItem before the text box is disposed.
		AddTextBoxToRapidSpell(textBoxItem)
		panelTextBox.Controls.Add(textBoxItem)

		buttonTextEdit.Tag = Me.ArrayButtonTextEdit.Count - 1
		buttonTextEdit.Height = 24
		buttonTextEdit.Width = 24
		buttonTextEdit.Dock = DockStyle.Bottom
		buttonTextEdit.Scale(scaleSizeF)
		buttonTextEdit.ImageName = "NotebookEdit"
		buttonTextEdit.ImageSize = 16
		AddHandler buttonTextEdit.Click, AddressOf ButtonTextEditClick

		'Image
		panelImage.Dock = DockStyle.Fill
		panelImage.Padding = myPadding
		panelImage.Scale(scaleSizeF)

		' The handlers map a click on either the picture or its button back to the row through
		' this Tag.
		pictureBox.Tag = Me.ArrayPictureBox.Count - 1
		pictureBox.SizeMode = PictureBoxSizeMode.Zoom
		pictureBox.Dock = DockStyle.Fill
		pictureBox.BackColor = Color.White
		AddHandler pictureBox.Click, AddressOf PictureItemClick
		panelImage.Controls.Add(pictureBox)

		buttonPicture.Tag = Me.ArrayButtonPicture.Count - 1
		buttonPicture.Height = 24
		buttonPicture.Width = 24
		buttonPicture.Dock = DockStyle.Bottom
		buttonPicture.Scale(scaleSizeF)
		buttonPicture.ImageName = "Image"
		buttonPicture.ImageSize = 16
		AddHandler buttonPicture.Click, AddressOf ButtonPictureItemClick





		' Column 6 gets no control and serves as the gap between the text-edit button and the
		' picture.
		tablePanel.Controls.Add(buttonActive, 0, 0)
		tablePanel.Controls.Add(buttonLocked, 1, 0)
		tablePanel.Controls.Add(buttonAnswer, 2, 0)
		tablePanel.Controls.Add(labelItemNumber, 3, 0)
		tablePanel.Controls.Add(panelTextBox, 4, 0)
		tablePanel.Controls.Add(buttonTextEdit, 5, 0)
		tablePanel.Controls.Add(panelImage, 7, 0)
		tablePanel.Controls.Add(buttonPicture, 8, 0)

		'Set tab order for all controls in our GroupBoxQuestion
		Dim tabOrderMgr As TabOrderManager = New TabOrderManager(Me)
		' The tab order is recomputed so the new row's controls join the tab sequence.
		tabOrderMgr.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)

		EnableDisableButtons()

	End Sub

	Private Sub RemoveItem()

		' Always removes the last row. ButtonRemove_Click calls this only while more than one row
		' exists.
		Dim tablePanel As TableLayoutPanel = m_arrayTableLayoutPanel(m_arrayTableLayoutPanel.Count - 1)


		' These placeholders are replaced by the last row's controls in the steps that follow.
		Dim buttonActive As MyRadToggleButton = New MyRadToggleButton
		Dim buttonLocked As MyRadToggleButton = New MyRadToggleButton
		Dim buttonAnswer As MyRadToggleButton = New MyRadToggleButton
		Dim labelItemNumber As RadLabel = New RadLabel
		Dim panelTextBox As MyRadPanel = New MyRadPanel
		Dim textBoxItem As MyAytRichTextBox = New MyAytRichTextBox
		Dim buttonTextEdit As MyRadButton = New MyRadButton
		Dim imageItem As MyImage = New MyImage
		Dim panelImage As MyRadPanel = New MyRadPanel
		Dim pictureBox As PictureBox = New PictureBox
		Dim buttonPicture As MyRadButton = New MyRadButton

		' The same steps apply to each control: detach its handler, take it out of its container
		' and collection, then dispose it. That way no handler stays attached to a disposed
		' control.
		buttonActive = Me.ArrayButtonActive(Me.ArrayButtonActive.Count - 1)
		RemoveHandler buttonActive.ToggleStateChanged, AddressOf ButtonActiveToggleStateChanged
		tablePanel.Controls.Remove(buttonActive)
		Me.ArrayButtonActive.Remove(buttonActive)
		buttonActive.Dispose()

		buttonLocked = Me.ArrayButtonLocked(Me.ArrayButtonLocked.Count - 1)
		RemoveHandler buttonLocked.ToggleStateChanged, AddressOf ButtonLockedToggleStateChanged
		tablePanel.Controls.Remove(buttonLocked)
		Me.ArrayButtonLocked.Remove(buttonLocked)
		buttonLocked.Dispose()

		buttonAnswer = Me.ArrayButtonAnswer(Me.ArrayButtonAnswer.Count - 1)
		RemoveHandler buttonAnswer.ToggleStateChanged, AddressOf ButtonAnswerToggleStateChanged
		tablePanel.Controls.Remove(buttonAnswer)
		Me.ArrayButtonAnswer.Remove(buttonAnswer)
		buttonAnswer.Dispose()

		labelItemNumber = Me.m_arrayItemsLabel(Me.m_arrayItemsLabel.Count - 1)
		tablePanel.Controls.Remove(labelItemNumber)
		Me.m_arrayItemsLabel.Remove(labelItemNumber)
		labelItemNumber.Dispose()


		panelTextBox = Me.m_arrayPanelTextBox(Me.m_arrayPanelTextBox.Count - 1)
		' The text box comes out of its panel before the panel itself is removed and disposed.
		textBoxItem = Me.ArrayItemsTextBox(Me.ArrayItemsTextBox.Count - 1)
		RemoveHandler textBoxItem.GotFocus, AddressOf RichTextBoxGotFocus
		panelTextBox.Controls.Remove(textBoxItem)
		Me.ArrayItemsTextBox.Remove(textBoxItem)
		RemoveTextBoxFromRapidSpell(textBoxItem)
		textBoxItem.Dispose()


		tablePanel.Controls.Remove(panelTextBox)
		Me.m_arrayPanelTextBox.Remove(panelTextBox)
		panelTextBox.Dispose()

		buttonTextEdit = Me.ArrayButtonTextEdit(Me.ArrayButtonTextEdit.Count - 1)
		RemoveHandler buttonTextEdit.Click, AddressOf ButtonTextEditClick
		tablePanel.Controls.Remove(buttonTextEdit)
		Me.ArrayButtonTextEdit.Remove(buttonTextEdit)
		buttonTextEdit.Dispose()

		' If ChoiceImages is shorter than the other collections, the ArgumentOutOfRangeException
		' is swallowed and the rest of the row is still removed.
		Try
			imageItem = Me.ChoiceImages(Me.ChoiceImages.Count - 1)
			If Not imageItem Is Nothing Then
				Me.ChoiceImages.Remove(imageItem)
				imageItem.Dispose()
			End If
		Catch ex As ArgumentOutOfRangeException
		End Try

		pictureBox = Me.ArrayPictureBox(Me.ArrayPictureBox.Count - 1)
		panelImage = Me.m_arrayPicturePanel(Me.m_arrayPicturePanel.Count - 1)
		panelImage.Controls.Remove(pictureBox)
		Me.ArrayPictureBox.Remove(pictureBox)
		pictureBox.Dispose()
		tablePanel.Controls.Remove(panelImage)
		Me.m_arrayPicturePanel.Remove(panelImage)
		panelImage.Dispose()

		buttonPicture = Me.ArrayButtonPicture(Me.ArrayButtonPicture.Count - 1)
		RemoveHandler buttonPicture.Click, AddressOf ButtonPictureItemClick
		tablePanel.Controls.Remove(buttonPicture)
		Me.ArrayButtonPicture.Remove(buttonPicture)
		buttonPicture.Dispose()

		' The row's table panel goes last, after all of its child controls are gone.
		Me.PanelItems.Controls.Remove(tablePanel)
		Me.m_arrayTableLayoutPanel.Remove(tablePanel)
		tablePanel.Dispose()

		Dim panelItems1 As MyRadPanel = PanelItems
		' Mirrors AddItem: shrink by one scaled row height, then move the Add and Remove buttons
		' back under the last row.
		panelItems1.Height = panelItems1.Height - ScalingUtilities.ScaleInterfaceValue(70)

		'Move buttonAdd and buttonRemove up so they stay below the last row
		Me.ButtonAdd.Top = Me.PanelItems.Bottom
		Me.ButtonRemove.Top = Me.PanelItems.Bottom

		CurrentTextBoxIndex = CurrentTextBoxIndex - 1
		m_currentTabIndex -= 8
		EnableDisableButtons()
	End Sub

	Private Sub EnableDisableButtons()
		Dim maxButtons As Integer
		' The row limit is 6 when MyGlobalVariables.MultipleChoice is True and 26 otherwise.
		If MyGlobalVariables.MultipleChoice = True Then
			maxButtons = 6
		Else
			maxButtons = 26
		End If


		' Once the limit is reached Add is disabled. In the 6-row case the limitation popup
		' appears on every call made at the limit, including calls from RemoveItem.
		If m_arrayTableLayoutPanel.Count >= maxButtons Then
			Me.ButtonAdd.Enabled = False
			If MyGlobalVariables.MultipleChoice = True Then
				RadFormWorkspace.ShowEditionsPop("The number of choices in the Multiple-Choice edition of Schoolhouse Test is limited to six. The number of available choices in all other editions is 26.", "Multiple Choices Limitation", True)
			End If
		Else
			Me.ButtonAdd.Enabled = True
		End If

		'at least one item must be present
		If m_arrayTableLayoutPanel.Count > 1 Then
			Me.ButtonRemove.Enabled = True
		Else
			Me.ButtonRemove.Enabled = False
		End If
	End Sub

	''' <summary>
	''' When the button is on it shows PowerOff, and when off it shows PowerOn. The 16-pixel scaled
	''' image is refreshed, and the change is reported even if the cast fails.
	''' </summary>
	Private Sub ButtonActiveToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs)
		Dim button As MyRadToggleButton = TryCast(sender, MyRadToggleButton)
		If Not button Is Nothing Then 'should always get here
			If args.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then
				button.ImageName = "PowerOff"
				ScaledImages.GetButtonElementScaledImage(button.ButtonElement, 16, "PowerOff")
			Else
				button.ImageName = "PowerOn"
				ScaledImages.GetButtonElementScaledImage(button.ButtonElement, 16, "PowerOn")
			End If
		End If

		EventItemChanged()
	End Sub

	''' <summary>
	''' When the button is on it shows Lock, and when off it shows Unlock. Lock state decides which
	''' rows Randomize leaves in place.
	''' </summary>
	Private Sub ButtonLockedToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs)
		Dim button As MyRadToggleButton = TryCast(sender, MyRadToggleButton)
		If Not button Is Nothing Then 'should always get here
			If args.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then
				button.ImageName = "Lock"
				ScaledImages.GetButtonElementScaledImage(button.ButtonElement, 16, "Lock")
			Else
				button.ImageName = "Unlock"
				ScaledImages.GetButtonElementScaledImage(button.ButtonElement, 16, "Unlock")
			End If
		End If

		EventItemChanged()
	End Sub

	''' <summary>
	''' When the button is on it shows TickRed, and when off it shows TickGrey. Several rows may be
	''' on at once.
	''' </summary>
	Private Sub ButtonAnswerToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs)
		Dim button As MyRadToggleButton = TryCast(sender, MyRadToggleButton)
		If Not button Is Nothing Then 'should always get here
			If args.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then
				button.ImageName = "TickRed"

				ScaledImages.GetButtonElementScaledImage(button.ButtonElement, 16, "TickRed")

			Else
				button.ImageName = "TickGrey"
				ScaledImages.GetButtonElementScaledImage(button.ButtonElement, 16, "TickGrey")

			End If
		End If
		EventItemChanged()
	End Sub


	''' <summary>
	''' The flag and the row index must be set before EditPicture, because ChangePictureAfterEdit
	''' reads them when the edit comes back.
	''' </summary>
	Private Sub ButtonPictureItemClick(sender As Object, e As EventArgs)
		m_editAnswerPicture = True
		Dim button As MyRadButton = CType(sender, MyRadButton)

		m_editImageIndex = CType(button.Tag, Integer)
		EditPicture(ChoiceImages.Item(m_editImageIndex).Image, ChoiceImages.Item(m_editImageIndex).OriginalImage)
	End Sub

	''' <summary>
	''' Same path as the picture button, reached by clicking the thumbnail itself.
	''' </summary>
	Private Sub PictureItemClick(sender As Object, e As EventArgs)
		m_editAnswerPicture = True
		Dim pictureBox As PictureBox = CType(sender, PictureBox)

		m_editImageIndex = CType(pictureBox.Tag, Integer)
		EditPicture(ChoiceImages.Item(m_editImageIndex).Image, ChoiceImages.Item(m_editImageIndex).OriginalImage)
	End Sub

	''' <summary>
	''' When the flag is clear, the edited picture is the base question's and goes to the base
	''' class. Otherwise the flag is reset and the row in m_editImageIndex receives both new images.
	''' </summary>
	Public Overrides Sub ChangePictureAfterEdit(ByVal modifiedImage As Image, ByVal originalImage As Image)
		If m_editAnswerPicture = False Then
			MyBase.ChangePictureAfterEdit(modifiedImage, originalImage)
		Else
			m_editAnswerPicture = False
			ChoiceImages(m_editImageIndex).Image = modifiedImage
			ChoiceImages(m_editImageIndex).OriginalImage = originalImage
			' The old thumbnail is kept until the new one has been assigned, and is then disposed.
			Dim oldThumbnail As Image = ArrayPictureBox(m_editImageIndex).Image
			' A Nothing OriginalImage clears the picture box instead of building a thumbnail.
			If ChoiceImages(m_editImageIndex).OriginalImage Is Nothing Then
				ArrayPictureBox(m_editImageIndex).Image = Nothing
			Else
				ArrayPictureBox(m_editImageIndex).Image = ImageUtilities.GetProportionalThumbnailImage(ChoiceImages(m_editImageIndex).OriginalImage, ArrayPictureBox(m_editImageIndex).Width, ArrayPictureBox(m_editImageIndex).Height)
			End If
			If oldThumbnail IsNot Nothing Then oldThumbnail.Dispose()
			EventItemChanged()
		End If
	End Sub

	Private Sub ButtonTextEditClick(sender As Object, e As EventArgs)
		Dim button As MyRadButton = CType(sender, MyRadButton)
		Dim index As Integer
		' Tag holds the row index, so the editor opens that row's text box.
		index = CType(button.Tag, Integer)
		EditRtfText(ArrayItemsTextBox.Item(index))
	End Sub

	''' <summary>
	''' Returns the question text box first, then the choice text boxes in row order.
	''' </summary>
	Friend Overrides Function GetAllTextBoxes() As TCollection(Of MyAytRichTextBox)
		Dim arrayRichTextBoxes As TCollection(Of MyAytRichTextBox) = New TCollection(Of MyAytRichTextBox)
		arrayRichTextBoxes.Add(Me.TextQuestion)
		' Add question choice text boxes
		For i As Integer = 0 To Me.ArrayItemsTextBox.Count - 1
			arrayRichTextBoxes.Add(Me.ArrayItemsTextBox.Item(i))
		Next
		Return arrayRichTextBoxes
	End Function


	Private Sub btnRandomize_Click(sender As Object, e As EventArgs) Handles ButtonRandomize.Click
		' Shuffles the unlocked rows and then reports the change.
		Me.Randomize()
		EventItemChanged()
	End Sub

	''' <summary>
	''' Randomly redistribute the choices
	''' </summary>
	''' <remarks></remarks>
	Private Sub Randomize()
		' Unlocked rows that have text or a picture are copied out, shuffled, and written back
		' into the unlocked rows in order, while locked rows keep their place. Example: with four
		' rows, row 1 locked and row 0 empty, rows 2 and 3 are collected, every unlocked row is
		' cleared, and the two items land in rows 0 and 2, leaving row 3 empty.
		Me.UseWaitCursor = True
		Dim listBox1 As ListBox = New ListBox
		Dim obj1 As RandomMultipleChoiceItem
		For i As Integer = 0 To Me.ArrayItemsTextBox.Count - 1
			' Text is trimmed before the empty check, so a row holding only spaces and no image is
			' left out.
			If ArrayButtonLocked(i).IsChecked = False Then
				If Not ArrayItemsTextBox.Item(i).Text.Trim = String.Empty OrElse ChoiceImages.Item(i).Image IsNot Nothing Then   'if textbox isn't empty or has a picture then create a RandomMultipleChoiceItem object, set its properties to those of this choice, and add it to listbox1

					obj1 = New RandomMultipleChoiceItem

					obj1.Text = Me.ArrayItemsTextBox.Item(i).Text
					obj1.RichText = Me.ArrayItemsTextBox.Item(i).Rtf
					obj1.Answer = Me.ArrayButtonAnswer.Item(i).IsChecked
					obj1.Active = Me.ArrayButtonActive.Item(i).IsChecked
					obj1.Locked = Me.ArrayButtonLocked.Item(i).IsChecked
					' The item takes the existing thumbnail object with it, not a new one.
					obj1.Thumbnail = Me.ArrayPictureBox.Item(i).Image
					obj1.Image = ChoiceImages.Item(i).Image
					obj1.OriginalImage = ChoiceImages.Item(i).OriginalImage
					listBox1.Items.Add(obj1)
				End If
			End If
		Next
		' The collected items are reordered by Utilities.RandomizeObjects.
		listBox1 = Utilities.RandomizeObjects(listBox1)
		' Every unlocked row is cleared before refilling, including rows that were empty, so no
		' content is left behind in a row that receives nothing.
		For i As Integer = 0 To Me.ArrayItemsTextBox.Count - 1
			If ArrayButtonLocked.Item(i).IsChecked = False Then
				Me.ArrayItemsTextBox.Item(i).Text = String.Empty
				Me.ArrayItemsTextBox.Item(i).Rtf = String.Empty
				Me.ArrayButtonAnswer.Item(i).IsChecked = False
				Me.ArrayButtonActive.Item(i).IsChecked = False
				ChoiceImages.Item(i).Image = Nothing
				ChoiceImages.Item(i).OriginalImage = Nothing
				Me.ArrayPictureBox.Item(i).Image = Nothing
			End If
		Next
		' index walks the rows and skips locked ones, so the n-th collected item lands in the n-th
		' unlocked row.
		Dim index As Integer = 0
		For i As Integer = 0 To listBox1.Items.Count - 1
			obj1 = CType(listBox1.Items.Item(i), RandomMultipleChoiceItem)
			Do While Me.ArrayButtonLocked.Item(index).IsChecked     'locked buttons don't get randomized.
				index += 1
			Loop
			Me.ArrayItemsTextBox.Item(index).Text = obj1.Text
			' Rtf is assigned after Text, so the formatted version is the one that remains.
			Me.ArrayItemsTextBox.Item(index).Rtf = obj1.RichText
			Me.ArrayButtonAnswer.Item(index).IsChecked = obj1.Answer
			Me.ArrayButtonActive.Item(index).IsChecked = obj1.Active
			ChoiceImages.Item(index).Image = obj1.Image
			ChoiceImages.Item(index).OriginalImage = obj1.OriginalImage
			Me.ArrayPictureBox.Item(index).Image = obj1.Thumbnail
			index += 1
		Next
		listBox1 = Nothing
		Me.UseWaitCursor = False

	End Sub

	Private Sub PreparePropertyGrid()

		' Property grid text uses the control's font family at 9.75 points with 27-pixel rows,
		' grouped by category in ascending order.
		Me.RadPropertyGrid1.Font = New Font(Me.Font.Name, 9.75!, Me.Font.Style)
		Me.RadPropertyGrid1.ItemHeight = 27
		Me.RadPropertyGrid1.PropertySort = PropertySort.Categorized
		Me.RadPropertyGrid1.SortOrder = System.Windows.Forms.SortOrder.Ascending

	End Sub 'PreparePropertyGrid

	Private Sub RadPropertyGrid1_EditorRequired(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.PropertyGridEditorRequiredEventArgs) Handles RadPropertyGrid1.EditorRequired

		' Custom editors are chosen by substring of the property name. A name containing both Font
		' and Color ends up with the color editor, because that one is assigned second.
		If e.Item.Name.Contains("Font") Then
			Dim fontEditor As CustomFontEditor = New CustomFontEditor
			e.Editor = fontEditor
		End If

		If e.Item.Name.Contains("Color") Then
			Dim colorEditor As CustomColorEditor = New CustomColorEditor
			Dim item As Telerik.WinControls.UI.PropertyGridItem = e.Item
			colorEditor.PropertyItem = item
			e.Editor = colorEditor
		End If

	End Sub

	Private Sub RadPropertyGrid1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadPropertyGrid1.ValueChanged
		'This is so that combobox triggers immediately instead of losing focus. 
		If TypeOf sender Is PropertyGridDropDownListEditor Then
			' EndEdit commits the drop-down choice to MyProperties at once.
			Me.RadPropertyGrid1.EndEdit()
		End If
	End Sub

	Private Sub RadPropertyGrid1_PropertyValueChanged(ByVal sender As Object, ByVal e As PropertyGridItemValueChangedEventArgs) Handles RadPropertyGrid1.PropertyValueChanged
		' Any committed property value marks the item as changed.
		EventItemChanged()
	End Sub

	Private Sub RadPropertyGrid1_ContextMenuOpening(sender As Object, e As PropertyGridContextMenuOpeningEventArgs) Handles RadPropertyGrid1.ContextMenuOpening
		m_dropDownMenu = TryCast(e.Menu, PropertyGridDefaultContextMenu)
		' Removing the handler before adding it leaves exactly one DropDownOpening subscription,
		' even when the same menu object is opened again.
		RemoveHandler e.Menu.DropDownOpening, AddressOf Menu_DropDownOpening
		AddHandler e.Menu.DropDownOpening, New System.ComponentModel.CancelEventHandler(AddressOf Menu_DropDownOpening)
	End Sub

	Private Sub Menu_DropDownOpening(sender As Object, e As System.ComponentModel.CancelEventArgs)
		If Not m_dropDownMenu Is Nothing Then

			'Hide all built in menu items since they will confuse user and not work with this control.
			m_dropDownMenu.Items(1).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
			m_dropDownMenu.Items(2).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
			m_dropDownMenu.Items(3).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
			m_dropDownMenu.Items(4).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
			m_dropDownMenu.Items(5).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
			m_dropDownMenu.Items(6).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
			m_dropDownMenu.Items(7).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
			m_dropDownMenu.SortMenuItem.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

		End If
	End Sub

	Private Sub RadPropertyGrid1_EditorInitialized(sender As Object, e As PropertyGridItemEditorInitializedEventArgs) Handles RadPropertyGrid1.EditorInitialized
		' When a spin editor's inner text box shows the wait cursor, its UseWaitCursor is switched
		' off.
		If TypeOf e.Editor Is PropertyGridSpinEditor Then
			Dim Editor As PropertyGridSpinEditor = TryCast(e.Editor, PropertyGridSpinEditor)
			If Not Editor Is Nothing Then
				Dim spinEditor As BaseSpinEditorElement = DirectCast(Editor.EditorElement, BaseSpinEditorElement)
				Dim localText As TextBox = spinEditor.TextBoxControl
				If localText.Cursor = Cursors.WaitCursor Then
					localText.UseWaitCursor = False
				End If
			End If
		End If
	End Sub

	Private Sub UItemMultipleChoice_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
		' Releases ChoiceImages and every row collection, skipping any that is Nothing.
		If Not _choiceImages Is Nothing Then
			_choiceImages.Dispose()
		End If
		If Not ArrayButtonActive Is Nothing Then
			ArrayButtonActive.Dispose()
		End If
		If Not ArrayButtonAnswer Is Nothing Then
			ArrayButtonAnswer.Dispose()
		End If

		If Not ArrayButtonLocked Is Nothing Then
			ArrayButtonLocked.Dispose()
		End If

		If Not ArrayButtonPicture Is Nothing Then
			ArrayButtonPicture.Dispose()
		End If

		If Not m_arrayItemsLabel Is Nothing Then
			m_arrayItemsLabel.Dispose()
		End If

		If Not m_arrayPanelTextBox Is Nothing Then
			m_arrayPanelTextBox.Dispose()
		End If
		If Not m_arrayPicturePanel Is Nothing Then
			m_arrayPicturePanel.Dispose()
		End If
		If Not ArrayItemsTextBox Is Nothing Then
			ArrayItemsTextBox.Dispose()
		End If
		If Not ArrayButtonTextEdit Is Nothing Then
			ArrayButtonTextEdit.Dispose()
		End If
		If Not ArrayPictureBox Is Nothing Then
			ArrayPictureBox.Dispose()
		End If
		If Not m_arrayTableLayoutPanel Is Nothing Then
			m_arrayTableLayoutPanel.Dispose()
		End If

	End Sub
End Class
