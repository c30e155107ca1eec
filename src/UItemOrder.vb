''' <summary>
''' Edits an ordering question in which each answer row holds a rich-text item, a short order
''' textbox and an optional picture, all built at run time inside PanelItems. AddItem and RemoveItem
''' keep ten parallel collections (the row controls plus ItemImages) in step. Index i in every
''' collection therefore refers to the same row, and rows are only added or removed at the end.
''' SetValues creates rows when none exist yet, then copies text, order values and cloned images
''' from an ItemOrder into them. Picture edits go out through EditPicture and come back through
''' ChangePictureAfterEdit, which uses m_editAnswerPicture and m_editImageIndex to tell a row
''' picture from the base item's picture.
''' </summary>
Public Class UItemOrder
    Inherits UQuestionItem1

    ''' <summary>
    ''' Row text boxes; index i here matches index i of ArrayOrderTextBox, ArrayPictureBox,
    ''' ItemImages and the private row collections below.
    ''' </summary>
    Friend Property ArrayItemsTextBox As New MyCollections.TCollection(Of MyAytRichTextBox)
    ''' <summary>
    ''' Order value per row, plain text of at most 10 characters; new rows default to their 1-based
    ''' position.
    ''' </summary>
    Friend Property ArrayOrderTextBox As New MyCollections.TCollection(Of TextBox)
    ''' <summary>
    ''' Thumbnail boxes; their Image is a scaled picture built from the row's OriginalImage, while
    ''' the full images are kept in ItemImages.
    ''' </summary>
    Friend Property ArrayPictureBox As New MyCollections.TCollection(Of PictureBox)

    ''' <summary>
    ''' Row parts that are not exposed, kept so RemoveItem can detach and dispose the last row's
    ''' controls.
    ''' </summary>
    Private m_arrayPictureButton As New MyCollections.TCollection(Of MyRadButton)
    Private m_arrayButtonTextEdit As New MyCollections.TCollection(Of MyRadButton)
    Private m_arrayTableLayoutPanel As New MyCollections.TCollection(Of TableLayoutPanel)
    Private m_arrayItemsPanel As New MyCollections.TCollection(Of MyRadPanel)
    Private m_arrayOrderPanel As New MyCollections.TCollection(Of MyRadPanel)
    Private m_arrayPicturePanel As New MyCollections.TCollection(Of MyRadPanel)
    Private m_arrayItemsLabel As New MyCollections.TCollection(Of Telerik.WinControls.UI.RadLabel)
    Private m_currentTabIndex As Integer = 30
    ''' <summary>
    ''' Set by the picture click handlers just before EditPicture, so ChangePictureAfterEdit knows
    ''' the result belongs to row m_editImageIndex rather than to the base item.
    ''' </summary>
    Private m_editAnswerPicture As Boolean
    Private m_editImageIndex As Integer
    ''' <summary>
    ''' One MyImage per row, added even when the row has no picture, so ItemImages(i) always exists
    ''' for every row index.
    ''' </summary>
    Private _itemImages As New OrderImageCollection

    Public ReadOnly Property ItemImages() As OrderImageCollection
        Get
            Return _itemImages
        End Get
    End Property

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ItemName = "Order"
        Me.RadLabelItemTitle.Text = "Order"
        ' Tab order is computed here over the designer controls and computed again in AddItem once
        ' runtime rows exist.
        Dim tabOrderManager As New TabOrderManager(Me)
        tabOrderManager.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)

        ' Hiding the border and copying the base panel's colour make the row container blend into
        ' the background.
        Me.PanelItems.PanelElement.PanelBorder.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.PanelItems.BackColor = Me.RadPanelBase.BackColor

    End Sub

    Public Overrides Sub PreLoad()
        MyBase.PreLoad()
        ' Leaves a scaled 32-pixel margin inside the base panel's display area for the rows
        ' container.
        Me.PanelItems.Width = Me.RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)

    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    Friend Overrides Sub SetValues(ByVal objDataItem As TestItem)
        MyBase.SetValues(objDataItem)
        Dim activeItem As ItemOrder = CType(objDataItem, ItemOrder)
        'First add in as many items as we need controls for
        If Me.ArrayItemsTextBox.Count = 0 Then
            ' Falls back to NumberOfActiveItems when the item has no list entries, so a new item
            ' still opens with empty rows; if both are zero, no row is created.
            If activeItem.ListItems.Count > 0 Then
                AddItems(activeItem.ListItems.Count)
            Else
                AddItems(activeItem.NumberOfActiveItems)
            End If
        End If
        'Then start filling in values

        For i = 0 To activeItem.ListItems.Count - 1
            ' Setting Rtf throws ArgumentException when the text is not valid RTF; the catch then
            ' loads the plain TextString instead.
            Try
                Application.DoEvents()
                Me.ArrayItemsTextBox(i).Rtf = activeItem.ListItems(i).TextRtf

            Catch ex As ArgumentException
                Me.ArrayItemsTextBox(i).Text = activeItem.ListItems(i).TextString

            End Try

            Application.DoEvents()
            ' OrderItems is read with the same index as ListItems, so it must have at least as
            ' many entries.
            Me.ArrayOrderTextBox(i).Text = activeItem.OrderItems(i).TextString

            If activeItem.ListItems(i).Image IsNot Nothing Then 'image may not be present in custom object providers which don't support pictures
                ' Images are cloned so later edits in this control do not alter the objects held
                ' by the data item; the thumbnail is derived from the original image, not the
                ' edited one.
                Me.ItemImages(i).Image = ImageUtilities.GetClonedImage(activeItem.ListItems(i).Image)
                Me.ItemImages(i).OriginalImage = ImageUtilities.GetClonedImage(activeItem.ListItems(i).OriginalImage)
                Me.ArrayPictureBox(i).Image = ImageUtilities.GetProportionalThumbnailImage(Me.ItemImages(i).OriginalImage, Me.ArrayPictureBox(i).Width, Me.ArrayPictureBox(i).Height)
            End If

        Next
        Me.RadCheckBoxKeepTogether.Checked = activeItem.KeepTogether
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        AddItem()
        ' AddItem has already refreshed the button state; scrolling keeps the add button in view
        ' as the panel grows, and the new row count is stored as the default order item count.
        Me.RadPanelBase.ScrollControlIntoView(Me.ButtonAdd)
        My.Forms.RadFormWorkspace.AppSettings.DefaultItemCounts.OrderItemCount = Me.ArrayItemsTextBox.Count
        EventItemChanged()
    End Sub

    Private Sub ButtonRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRemove.Click
        ' Same limit EnableDisableButtons applies, so at least one row always remains.
        If Me.ArrayItemsTextBox.Count > 1 Then

            RemoveItem()
            ' Focus moves to the text box of what is now the last row.
            Me.ArrayItemsTextBox.Item(Me.ArrayItemsTextBox.Count - 1).Focus()
            My.Forms.RadFormWorkspace.AppSettings.DefaultItemCounts.OrderItemCount = Me.ArrayItemsTextBox.Count
            EventItemChanged()
        End If
    End Sub

    Private Sub AddItems(ByVal numberOfActiveItems As Integer)
        For i = 0 To numberOfActiveItems - 1
            AddItem()
        Next

    End Sub

    ''' <summary>
    ''' Builds one answer row and appends each part to its collection. The Tag values set below are
    ''' taken from collection counts after the Add calls, so each equals the new row's zero-based
    ''' index; for example, the third row gets 2.
    ''' </summary>
    Private Sub AddItem()
        Dim scaleValue As Decimal = MyGlobalVariables.CurrentInterfaceScaleFactor
        ' One scale factor for both axes, applied through Scale to the controls created below.
        Dim sView As New System.Drawing.SizeF(Convert.ToSingle(scaleValue), Convert.ToSingle(scaleValue))

        Dim CU_TableLayout As New TableLayoutPanel
        Me.PanelItems.Controls.Add(CU_TableLayout)
        CU_TableLayout.Dock = DockStyle.Top
        ' With Dock set to Top, BringToFront makes the new table dock after the existing ones,
        ' which places it below them.
        CU_TableLayout.BringToFront()
        CU_TableLayout.Scale(sView)
        CU_TableLayout.Height = ScalingUtilities.ScaleInterfaceValue(70)
        CU_TableLayout.Padding = New Padding(0)
        ' Seven columns: label, order box, item text, RTF button, spacer, picture and picture
        ' button; the spacer column gets no control. The second row is a fixed 10-pixel gap under
        ' the controls.
        CU_TableLayout.ColumnCount = 7
        CU_TableLayout.RowCount = 2
        CU_TableLayout.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
        CU_TableLayout.RowStyles.Add(New RowStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(10)))
        CU_TableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(24))) 'label order
        CU_TableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(90))) ' panel order textbox
        CU_TableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100)) ' Panel item textbox
        CU_TableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(30))) ' Button RTF
        CU_TableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(10))) ' border
        CU_TableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(60))) 'panel picture
        CU_TableLayout.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(30))) ' button picture
        m_arrayTableLayoutPanel.Add(CU_TableLayout)

        Dim objImageItem As New MyImage
        Dim ItemTextPanel As New MyRadPanel
        Dim CU_TextItem As New MyAytRichTextBox
        Dim CU_PanelOrder As New MyRadPanel
        Dim CU_TextOrder As New TextBox
        Dim CU_PanelPicture As New MyRadPanel

        Dim CU_Label As New Telerik.WinControls.UI.RadLabel
        Dim CU_AnswerPicture As New PictureBox
        Dim CU_ButtonPicture As New MyRadButton

        Dim CU_ButtonRtfDialog As New MyRadButton

        ' Kept in step with the row count and used below as the text box Tag; RemoveItem
        ' decrements it.
        CurrentTextBoxIndex += 1

        With Me.PanelItems
            ' Each row adds the same 70 scaled pixels its table is given, so the container fits
            ' every row, and the add and remove buttons follow its bottom edge.
            .Height += ScalingUtilities.ScaleInterfaceValue(70)
        End With
        Me.ButtonAdd.Top = Me.PanelItems.Bottom
        Me.ButtonRemove.Top = Me.PanelItems.Bottom

        Me.ItemImages.Add(objImageItem)
        m_arrayItemsLabel.Add(CU_Label)
        m_arrayItemsPanel.Add(ItemTextPanel)
        m_arrayOrderPanel.Add(CU_PanelOrder)
        m_arrayPicturePanel.Add(CU_PanelPicture)
        Me.ArrayItemsTextBox.Add(CU_TextItem)
        Me.ArrayOrderTextBox.Add(CU_TextOrder)
        m_arrayButtonTextEdit.Add(CU_ButtonRtfDialog)
        Me.ArrayPictureBox.Add(CU_AnswerPicture)
        m_arrayPictureButton.Add(CU_ButtonPicture)

        'Label

        CU_Label.Text = StringUtilities.GetLetterForNumber(m_arrayItemsLabel.Count, True) & "."
        CU_Label.AutoSize = True
        CU_Label.Scale(sView)

        'panel item order
        Dim scaledPadding As New Padding(1)
        CU_PanelOrder.Padding = scaledPadding
        CU_PanelOrder.BackColor = Color.White
        CU_PanelOrder.PanelElement.PanelBorder.Visibility = Telerik.WinControls.ElementVisibility.Visible
        CU_PanelOrder.Dock = DockStyle.Top
        CU_PanelOrder.Height = ScalingUtilities.ScaleInterfaceValue(28)
        CU_PanelOrder.Scale(sView)

        ItemTextPanel.Padding = scaledPadding
        ItemTextPanel.BackColor = My.Forms.RadFormWorkspace.MyThemeColorGray1
        ItemTextPanel.PanelElement.PanelBorder.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        ItemTextPanel.Dock = DockStyle.Fill
        ItemTextPanel.Scale(sView)

        CU_PanelPicture.Dock = DockStyle.Fill
        CU_PanelPicture.Padding = scaledPadding
        CU_PanelPicture.Scale(sView)

        'picture
        CU_AnswerPicture.Tag = Me.ArrayPictureBox.Count - 1
        CU_AnswerPicture.SizeMode = PictureBoxSizeMode.Zoom
        CU_AnswerPicture.Dock = DockStyle.Fill
        CU_AnswerPicture.BackColor = Color.White
        AddHandler CU_AnswerPicture.Click, AddressOf PictureItemClick
        CU_PanelPicture.Controls.Add(CU_AnswerPicture)

        'picture button
        CU_ButtonPicture.Tag = Me.m_arrayPictureButton.Count - 1
        CU_ButtonPicture.Height = 24
        CU_ButtonPicture.Width = 24
        CU_ButtonPicture.Dock = DockStyle.Bottom
        CU_ButtonPicture.Scale(sView)
        CU_ButtonPicture.ImageName = "Image"
        CU_ButtonPicture.ImageSize = 16
        AddHandler CU_ButtonPicture.Click, AddressOf ButtonPictureItemClick

        'order textbox
        CU_TextOrder.Dock = DockStyle.Fill
        CU_TextOrder.Multiline = False
        CU_TextOrder.WordWrap = False
        CU_TextOrder.BackColor = Color.White
        CU_TextOrder.BorderStyle = BorderStyle.None
        ' Each box gets its own clone of ElementFont instead of sharing one Font object.
        CU_TextOrder.Font = CType(Me.ElementFont.Clone, Font)
        CU_TextOrder.ForeColor = Me.ElementColor
        CU_TextOrder.MaxLength = 10
        ' Count already includes this box, so the default order text is the row's 1-based
        ' position, for example "3" for the third row.
        CU_TextOrder.Text = CStr(Me.ArrayOrderTextBox.Count)
        CU_TextOrder.RightToLeft = RichTextUtilities.BooleanToRtl(MyGlobalVariables.IsRightToLeft)

        ' Any edit to an order value raises EventItemChanged; RemoveItem detaches this handler.
        AddHandler CU_TextOrder.TextChanged, AddressOf OrderTextChanged
        CU_PanelOrder.Controls.Add(CU_TextOrder)

        'item textbox 
        CU_TextItem.MaxLength = 500
        CU_TextItem.HideSelection = False
        CU_TextItem.Multiline = True
        CU_TextItem.DetectUrls = False
        CU_TextItem.AcceptsTab = True
        CU_TextItem.ScrollBars = RichTextBoxScrollBars.Vertical
        CU_TextItem.Dock = DockStyle.Fill
        CU_TextItem.BorderStyle = BorderStyle.None
        CU_TextItem.Font = CType(Me.ElementFont.Clone, Font)
        CU_TextItem.ForeColor = Me.ElementColor
        CU_TextItem.Tag = Me.CurrentTextBoxIndex
        CU_TextItem.RightToLeft = RichTextUtilities.BooleanToRtl(MyGlobalVariables.IsRightToLeft)

        AddHandler CU_TextItem.GotFocus, AddressOf RichTextBoxGotFocus
        ' Registered for spell checking here; RemoveItem unregisters it before disposal.
        AddTextBoxToRapidSpell(CU_TextItem)
        ItemTextPanel.Controls.Add(CU_TextItem)

        'rtf edit button
        CU_ButtonRtfDialog.Tag = Me.m_arrayButtonTextEdit.Count - 1
        CU_ButtonRtfDialog.Height = 24
        CU_ButtonRtfDialog.Width = 24
        CU_ButtonRtfDialog.Dock = DockStyle.Bottom
        CU_ButtonRtfDialog.Scale(sView)
        CU_ButtonRtfDialog.ImageName = "NotebookEdit"
        CU_ButtonRtfDialog.ImageSize = 16
        AddHandler CU_ButtonRtfDialog.Click, AddressOf ButtonTextEditClick

        ' The label, order panel, text panel and RTF button fill columns 0 to 3 and the picture
        ' panel and button columns 5 and 6, all in the first table row.
        CU_TableLayout.Controls.Add(CU_Label, 0, 0)
        CU_TableLayout.Controls.Add(CU_PanelOrder, 1, 0)
        CU_TableLayout.Controls.Add(ItemTextPanel, 2, 0)
        CU_TableLayout.Controls.Add(CU_ButtonRtfDialog, 3, 0)
        CU_TableLayout.Controls.Add(CU_PanelPicture, 5, 0)
        CU_TableLayout.Controls.Add(CU_ButtonPicture, 6, 0)

        ' Recomputed after each new row so its controls join the across-first tab sequence.
        Dim tabOrderManager As New TabOrderManager(Me)
        tabOrderManager.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)

        EnableDisableButtons()
    End Sub

    ''' <summary>
    ''' Removes only the last row: each part is taken from the end of its collection, detached from
    ''' its parent, removed from the collection and disposed, which keeps every collection the same
    ''' length.
    ''' </summary>
    Private Sub RemoveItem()

        Dim CU_TableLayout As TableLayoutPanel
        CU_TableLayout = CType(Me.m_arrayTableLayoutPanel.Item(Me.m_arrayTableLayoutPanel.Count - 1), TableLayoutPanel)

        Dim objImage As New MyImage
        Dim ItemTextPanel As New MyRadPanel
        Dim CU_TextItem As New MyAytRichTextBox
        Dim CU_PanelOrder As New MyRadPanel
        Dim CU_TextOrder As New TextBox
        Dim CU_PanelPicture As New MyRadPanel

        Dim CU_Label As New Telerik.WinControls.UI.RadLabel
        Dim CU_AnswerPicture As New PictureBox
        Dim CU_ButtonPicture As New MyRadButton
        Dim CU_ButtonRtfDialog As New MyRadButton

        ' The row's MyImage is disposed once it is out of ItemImages.
        objImage = Me.ItemImages.Item(Me.ItemImages.Count - 1)
        Me.ItemImages.Remove(objImage)
        objImage.Dispose()

        CU_TextItem = Me.ArrayItemsTextBox.Item(Me.ArrayItemsTextBox.Count - 1)
        ' Handlers are detached before disposal so this control's delegates no longer point at the
        ' disposed controls.
        RemoveHandler CU_TextItem.GotFocus, AddressOf RichTextBoxGotFocus

        ItemTextPanel = Me.m_arrayItemsPanel.Item(Me.m_arrayItemsPanel.Count - 1)


        ItemTextPanel.Controls.Remove(CU_TextItem)
        Me.ArrayItemsTextBox.Remove(CU_TextItem)
        RemoveTextBoxFromRapidSpell(CU_TextItem)
        CU_TextItem.Dispose()

        CU_TextOrder = Me.ArrayOrderTextBox.Item(Me.ArrayOrderTextBox.Count - 1)
        RemoveHandler CU_TextOrder.TextChanged, AddressOf OrderTextChanged

        CU_PanelOrder = Me.m_arrayOrderPanel.Item(Me.m_arrayOrderPanel.Count - 1)

        CU_PanelOrder.Controls.Remove(CU_TextOrder)
        Me.ArrayOrderTextBox.Remove(CU_TextOrder)
        CU_TextOrder.Dispose()


        CU_AnswerPicture = Me.ArrayPictureBox.Item(Me.ArrayPictureBox.Count - 1)
        CU_PanelPicture = Me.m_arrayPicturePanel.Item(Me.m_arrayPicturePanel.Count - 1)
        CU_PanelPicture.Controls.Remove(CU_AnswerPicture)
        Me.ArrayPictureBox.Remove(CU_AnswerPicture)
        CU_AnswerPicture.Dispose()

        CU_Label = Me.m_arrayItemsLabel.Item(Me.m_arrayItemsLabel.Count - 1)
        PanelItems.Controls.Remove(CU_Label)
        Me.m_arrayItemsLabel.Remove(CU_Label)
        CU_Label.Dispose()

        CU_ButtonRtfDialog = Me.m_arrayButtonTextEdit.Item(Me.m_arrayButtonTextEdit.Count - 1)
        RemoveHandler CU_ButtonRtfDialog.Click, AddressOf ButtonTextEditClick
        CU_TableLayout.Controls.Remove(CU_ButtonRtfDialog)
        Me.m_arrayButtonTextEdit.Remove(CU_ButtonRtfDialog)
        CU_ButtonRtfDialog.Dispose()

        CU_TableLayout.Controls.Remove(CU_PanelOrder)
        Me.m_arrayOrderPanel.Remove(CU_PanelOrder)
        CU_PanelOrder.Dispose()

        CU_TableLayout.Controls.Remove(ItemTextPanel)
        Me.m_arrayItemsPanel.Remove(ItemTextPanel)
        ItemTextPanel.Dispose()

        CU_TableLayout.Controls.Remove(CU_PanelPicture)
        Me.m_arrayPicturePanel.Remove(CU_PanelPicture)
        CU_PanelPicture.Dispose()

        CU_ButtonPicture = Me.m_arrayPictureButton.Item(Me.m_arrayPictureButton.Count - 1)
        PanelItems.Controls.Remove(CU_ButtonPicture)
        Me.m_arrayPictureButton.Remove(CU_ButtonPicture)
        CU_ButtonPicture.Dispose()

        ' The table goes last, after the controls placed in it have been removed.
        Me.PanelItems.Controls.Remove(CU_TableLayout)
        Me.m_arrayTableLayoutPanel.Remove(CU_TableLayout)
        CU_TableLayout.Dispose()

        With Me.PanelItems
            ' Shrinks by the same 70 scaled pixels AddItem added, and the buttons move back up
            ' with the container's bottom edge.
            .Height -= ScalingUtilities.ScaleInterfaceValue(70)
        End With

        Me.ButtonAdd.Top = Me.PanelItems.Bottom
        Me.ButtonRemove.Top = Me.PanelItems.Bottom

        CurrentTextBoxIndex -= 1
        Me.m_currentTabIndex -= 6
        EnableDisableButtons()
    End Sub

    Private Sub EnableDisableButtons()
        ' Add works below 26 rows and Remove above 1, so through these buttons the row count stays
        ' between 1 and 26.
        If Me.m_arrayTableLayoutPanel.Count < 26 Then
            Me.ButtonAdd.Enabled = True
        Else
            Me.ButtonAdd.Enabled = False
        End If
        If Me.m_arrayTableLayoutPanel.Count > 1 Then
            Me.ButtonRemove.Enabled = True
        Else
            Me.ButtonRemove.Enabled = False
        End If

    End Sub

    Private Sub ButtonTextEditClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim CU_ButtonRtfDialog As MyRadButton
        Dim intCounter As Integer

        CU_ButtonRtfDialog = CType(sender, MyRadButton)

        ' Tag holds the row index set in AddItem.
        intCounter = CInt(CU_ButtonRtfDialog.Tag)

        EditRtfText(ArrayItemsTextBox.Item(intCounter))

    End Sub

    ''' <summary>
    ''' The question text box comes first, then each row's item box in row order.
    ''' </summary>
    Friend Overrides Function GetAllTextBoxes() As MyCollections.TCollection(Of MyAytRichTextBox)
        Dim returnArray As New MyCollections.TCollection(Of MyAytRichTextBox)
        returnArray.Add(Me.TextQuestion)

        For i = 0 To Me.ArrayItemsTextBox.Count - 1
            returnArray.Add(Me.ArrayItemsTextBox(i))

        Next
        Return returnArray
    End Function

    Private Sub btnRandomize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRandomize.Click
        Randomize()
        EventItemChanged()
    End Sub

    ''' <summary>
    ''' Shuffles the rows that have content, moving text, order value, thumbnail and images together
    ''' so each order value stays with its item. Rows with blank text and no image are left out,
    ''' every row's text and pictures are cleared, and the shuffled entries are written back from
    ''' row 0. Example: with four rows where row 1 is empty, three entries fill rows 0 to 2 and row
    ''' 3 ends with no text or picture.
    ''' </summary>
    Private Sub Randomize()
        ' The ListBox only serves as a list of objects for Utilities.RandomizeObjects and is
        ' disposed at the end.
        Dim listBoxTemp As New ListBox
        Dim oRandomOrderItem As RandomOrderItem
        For i = 0 To Me.ArrayItemsTextBox.Count - 1
            If Me.ArrayItemsTextBox(i).Text.Trim <> String.Empty OrElse Me.ItemImages(i).Image IsNot Nothing Then
                oRandomOrderItem = New RandomOrderItem
                oRandomOrderItem.RichTextItem = Me.ArrayItemsTextBox(i).Rtf
                oRandomOrderItem.OrderIndex = Me.ArrayOrderTextBox(i).Text
                ' References are moved, not copied, so the same Image objects end up in their new
                ' rows.
                oRandomOrderItem.Thumbnail = Me.ArrayPictureBox(i).Image
                oRandomOrderItem.Image = Me.ItemImages(i).Image
                oRandomOrderItem.OriginalImage = Me.ItemImages(i).OriginalImage

                listBoxTemp.Items.Add(oRandomOrderItem)
            End If
        Next

        For i = 0 To Me.ArrayItemsTextBox.Count - 1
            Me.ArrayItemsTextBox(i).Rtf = String.Empty
            Me.ArrayPictureBox(i).Image = Nothing
            Me.ItemImages(i).Image = Nothing
            Me.ItemImages(i).OriginalImage = Nothing
        Next
        listBoxTemp = Utilities.RandomizeObjects(listBoxTemp)

        For i = 0 To listBoxTemp.Items.Count - 1
            oRandomOrderItem = CType(listBoxTemp.Items(i), RandomOrderItem)

            Me.ArrayItemsTextBox(i).Rtf = oRandomOrderItem.RichTextItem
            Me.ArrayOrderTextBox(i).Text = oRandomOrderItem.OrderIndex
            Me.ItemImages(i).Image = oRandomOrderItem.Image
            Me.ItemImages(i).OriginalImage = oRandomOrderItem.OriginalImage
            Me.ArrayPictureBox(i).Image = oRandomOrderItem.Thumbnail
        Next

        If listBoxTemp IsNot Nothing Then
            listBoxTemp.Dispose()
        End If

    End Sub

    Private Sub ButtonPictureItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Flag and index must be set before EditPicture so ChangePictureAfterEdit routes the
        ' result to this row.
        m_editAnswerPicture = True
        Dim CU_ButtonPicture As MyRadButton = CType(sender, MyRadButton)
        m_editImageIndex = CInt(CU_ButtonPicture.Tag)
        EditPicture(ItemImages(m_editImageIndex).Image, ItemImages(m_editImageIndex).OriginalImage)
    End Sub

    Private Sub PictureItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same routing as ButtonPictureItemClick, with the row index taken from the picture box's
        ' Tag.
        m_editAnswerPicture = True
        Dim picture As PictureBox = CType(sender, PictureBox)
        m_editImageIndex = CInt(picture.Tag)
        EditPicture(ItemImages(m_editImageIndex).Image, ItemImages(m_editImageIndex).OriginalImage)
    End Sub

    Public Overrides Sub ChangePictureAfterEdit(ByVal modifiedImage As System.Drawing.Image, ByVal originalImage As System.Drawing.Image)
        ' False means the edit was started for the base item, so the base class handles the
        ' result.
        If m_editAnswerPicture = False Then
            MyBase.ChangePictureAfterEdit(modifiedImage, originalImage)
            Exit Sub
        Else
            ' Cleared first so the next edit goes to the base item unless a row click sets it
            ' again.
            m_editAnswerPicture = False
            ItemImages(m_editImageIndex).Image = modifiedImage
            ItemImages(m_editImageIndex).OriginalImage = originalImage

            ' The previous thumbnail is held until its replacement is assigned, then disposed.
            Dim oldThumbnail As Image = ArrayPictureBox(m_editImageIndex).Image
            ' A Nothing modified image clears the thumbnail; otherwise the thumbnail is rebuilt
            ' from the original image at the picture box's current size.
            If ItemImages(m_editImageIndex).Image Is Nothing Then
                ArrayPictureBox(m_editImageIndex).Image = Nothing
            Else
                ArrayPictureBox(m_editImageIndex).Image = ImageUtilities.GetProportionalThumbnailImage(ItemImages(m_editImageIndex).OriginalImage, ArrayPictureBox(m_editImageIndex).Width, ArrayPictureBox(m_editImageIndex).Height)
            End If
            If oldThumbnail IsNot Nothing Then oldThumbnail.Dispose()

            EventItemChanged()
        End If
    End Sub

    Private Sub OrderTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        EventItemChanged()
    End Sub

    Private Sub CheckBoxKeepTogether_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EventItemChanged()
    End Sub

End Class
