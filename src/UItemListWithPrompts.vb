' Provides the editor for a list-with-prompts test item, where each row pairs a prompt rich-text
' box with an item rich-text box, each with its own edit button. AddItem builds one row at a time
' and RemoveItem takes the last row away. The controls of each row are held in parallel
' collections, so index i in every collection belongs to the same row. SetValues creates the rows
' from the data item only when none exist yet, and then loads the RTF into them. GetAllTextBoxes
' gives the question box followed by each prompt/item pair and renumbers their Tags in that order.
Imports System.Diagnostics.CodeAnalysis
Imports Keyoti.RapidSpell

Public Class UItemListWithPrompts

    ''' <summary>
    ''' The suppression covers the literal title string assigned to the label's Text in this
    ''' constructor.
    ''' </summary>
    <SuppressMessage("Microsoft.Globalization", "CA1303:Do not pass literals as localized parameters", MessageId:="Telerik.WinControls.UI.RadLabel.set_Text(System.String)")>
    Sub New()
        Me.InitializeComponent()
        Me.ItemName = "List with Prompts"
        Me.RadLabelItemTitle.Text = "List with Prompts"

        ' The tab order is built from the controls that exist at this point, and AddItem rebuilds
        ' it after every new row.
        Dim tabOrderManager As New TabOrderManager(Me)
        tabOrderManager.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)

        ' The item panel's border is hidden and its background matched to the base panel, so the
        ' stacked rows blend into the surrounding form.
        Me.PanelItems.PanelElement.PanelBorder.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.PanelItems.BackColor = Me.RadPanelBase.BackColor
    End Sub

    ''' <summary>
    ''' Prompt boxes and item boxes are kept in step: AddItem and RemoveItem always change both
    ''' together, and GetAllTextBoxes reads them with one shared index.
    ''' </summary>
    Friend Property ArrayPromptsTextBox As New MyCollections.TCollection(Of MyAytRichTextBox)
    Friend Property ArrayItemsTextBox As New MyCollections.TCollection(Of MyAytRichTextBox)

    ''' <summary>
    ''' Both edit-button collections are indexed by row, and each button's Tag holds that same row
    ''' index.
    ''' </summary>
    Private m_arrayButtonTextEdit1 As New MyCollections.TCollection(Of MyRadButton)
    Private m_arrayButtonTextEdit2 As New MyCollections.TCollection(Of MyRadButton)
    ''' <summary>
    ''' Each table layout panel holds one whole row, and the count of this collection decides
    ''' whether Add and Remove are enabled.
    ''' </summary>
    Private m_arrayTableLayoutPanel As New MyCollections.TCollection(Of TableLayoutPanel)
    Private m_arrayPanelPrompt As New MyCollections.TCollection(Of MyRadPanel)
    Private m_arrayPanelTextBox As New MyCollections.TCollection(Of MyRadPanel)

    Private m_arrayItemsLabel As New MyCollections.TCollection(Of Telerik.WinControls.UI.RadLabel)

    Private m_currentTabIndex As Integer = 30

    Public Overrides Sub PreLoad()
        MyBase.PreLoad()
        ' Both widths leave a scaled 32-pixel margin inside the base panel's display area.
        Me.TableLayoutPanel2.Width = Me.RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
        Me.PanelItems.Width = Me.RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Rows are created only when none exist yet, so a second call reuses the rows already present
    ''' and just overwrites their text.
    ''' </summary>
    Friend Overrides Sub SetValues(ByVal objDataItem As TestItem)
        MyBase.SetValues(objDataItem)

        'cast the TestItem to an ItemListWithPrompts
        Dim objDataItemList As ItemListWithPrompts = CType(objDataItem, ItemListWithPrompts)

        ' Row count comes from the stored list when it has entries (three saved items give three
        ' rows); an empty list falls back to NumberOfActiveItems.
        If Me.ArrayItemsTextBox.Count = 0 Then
            If objDataItemList.ListItems.Count > 0 Then
                AddItems(objDataItemList.ListItems.Count)
            Else
                AddItems(objDataItemList.NumberOfActiveItems)
            End If
        End If

        'now set values of all the controls
        For I As Integer = 0 To objDataItemList.PromptItems.Count - 1
            ' When the stored RTF is rejected with an ArgumentException, the plain-text version is
            ' shown instead, so one bad entry does not stop the rest from loading.
            Try
                Me.ArrayPromptsTextBox(I).Rtf = objDataItemList.PromptItems(I).TextRtf
                Application.DoEvents()
                'Gotta do it twice, the application.doevents throws the screen focus onto the first item, so need to call it again....
                Me.ArrayPromptsTextBox(I).Rtf = objDataItemList.PromptItems(I).TextRtf 'Yes, wierd, but it works!
            Catch ex As System.ArgumentException
                'If there is an error with the RTF, then just reset it as a string.
                Me.ArrayPromptsTextBox(I).Text = objDataItemList.PromptItems(I).TextString
            End Try
        Next
        ' Item boxes are filled by the same index as the rows built above, with the same
        ' RTF-then-plain-text fallback used for the prompts.
        For I As Integer = 0 To objDataItemList.ListItems.Count - 1
            Try
                Me.ArrayItemsTextBox(I).Rtf = objDataItemList.ListItems(I).TextRtf
                Application.DoEvents()
                'Gotta do it twice, the application.doevents throws the screen focus onto the first item, so need to call it again....
                Me.ArrayItemsTextBox(I).Rtf = objDataItemList.ListItems(I).TextRtf 'Yes, wierd, but it works!
            Catch ex As System.ArgumentException
                'If there is an error with the RTF, then just reset it as a string.
                Me.ArrayItemsTextBox(I).Text = objDataItemList.ListItems(I).TextString
            End Try
        Next

        ' The keep-together setting is copied straight across from the data item.
        Me.RadCheckBoxKeepTogether.Checked = objDataItemList.KeepTogether
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        AddItem()
        ' The add button sits below the grown item panel, so it is scrolled into view to keep the
        ' new row on screen.
        Me.RadPanelBase.ScrollControlIntoView(Me.ButtonAdd)
        ' The new count is stored as the default row count for later items of this type, and the
        ' change is then raised to the rest of the program.
        RadFormWorkspace.AppSettings.DefaultItemCounts.ListWithPromptsItemCount = Me.ArrayItemsTextBox.Count
        EventItemChanged()
    End Sub

    Private Sub ButtonRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRemove.Click
        ' At least one row always stays; with a single row the click does nothing, which matches
        ' the Remove button being disabled by EnableDisableButtons.
        If Me.ArrayItemsTextBox.Count > 1 Then
            RemoveItem()
            ' After removal, focus moves to the item box of the row that is now last.
            Me.ArrayItemsTextBox(Me.ArrayItemsTextBox.Count - 1).Focus()
            RadFormWorkspace.AppSettings.DefaultItemCounts.ListWithPromptsItemCount = Me.ArrayItemsTextBox.Count
            EventItemChanged()
        End If
    End Sub

    Private Sub AddItems(numberOfActiveItems As Integer)
        For I As Integer = 0 To numberOfActiveItems - 1
            AddItem()
        Next
    End Sub

    Private Sub AddItem()
        ' The interface scale factor is applied equally on both axes to every control in the new
        ' row.
        Dim scalingValue As Decimal = MyGlobalVariables.CurrentInterfaceScaleFactor
        Dim scale As New SizeF(Convert.ToSingle(scalingValue), Convert.ToSingle(scalingValue))

        Dim objNewTableLayoutPanel As New TableLayoutPanel()

        Me.PanelItems.Controls.Add(objNewTableLayoutPanel)
        objNewTableLayoutPanel.Dock = DockStyle.Top
        ' Top-docked controls are laid out in reverse z-order, so bringing the new row to the
        ' front places it below the rows already docked.
        objNewTableLayoutPanel.BringToFront()
        objNewTableLayoutPanel.Scale(scale)
        objNewTableLayoutPanel.Height = ScalingUtilities.ScaleInterfaceValue(70)
        objNewTableLayoutPanel.Padding = New Padding(0)

        ' Columns are: letter label (24), prompt (40%), prompt edit button (30), spacer (10), item
        ' (60%), item edit button (30); the second row is a 10-pixel spacer.
        objNewTableLayoutPanel.ColumnCount = 6
        objNewTableLayoutPanel.RowCount = 2
        objNewTableLayoutPanel.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0))
        objNewTableLayoutPanel.RowStyles.Add(New RowStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(10)))

        objNewTableLayoutPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(24)))
        objNewTableLayoutPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 40))
        objNewTableLayoutPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(30)))
        objNewTableLayoutPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(10)))
        objNewTableLayoutPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 60))
        objNewTableLayoutPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(30)))

        ' Each new control is added to its collection before being configured, so Count - 1 below
        ' gives this row's index.
        Me.m_arrayTableLayoutPanel.Add(objNewTableLayoutPanel)

        Dim objNewPromptPanel As New MyRadPanel()
        Dim objNewItemPanel As New MyRadPanel()

        Dim objNewPromptRichTextBox As New MyAytRichTextBox()
        Dim objNewItemRichTextBox As New MyAytRichTextBox()

        Dim objNewItemsLabel As New Telerik.WinControls.UI.RadLabel()
        Dim objNewButtonTextEdit1 As New MyRadButton()
        Dim objNewButtonTextEdit2 As New MyRadButton()

        'size the panel
        Me.PanelItems.Height += ScalingUtilities.ScaleInterfaceValue(70)
        Me.ButtonAdd.Top = Me.PanelItems.Bottom
        Me.ButtonRemove.Top = Me.PanelItems.Bottom

        'Create and add the new items object and its properties
        Me.m_arrayPanelPrompt.Add(objNewPromptPanel)
        Me.m_arrayPanelTextBox.Add(objNewItemPanel)

        Me.ArrayPromptsTextBox.Add(objNewPromptRichTextBox)
        Me.ArrayItemsTextBox.Add(objNewItemRichTextBox)

        Me.m_arrayItemsLabel.Add(objNewItemsLabel)

        Me.m_arrayButtonTextEdit1.Add(objNewButtonTextEdit1)
        Me.m_arrayButtonTextEdit2.Add(objNewButtonTextEdit2)

        '------------------------------------------------------------

        objNewPromptPanel.Padding = New Padding(1)
        objNewPromptPanel.BackColor = RadFormWorkspace.MyThemeColorGray1
        objNewPromptPanel.PanelElement.PanelBorder.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        objNewPromptPanel.Dock = DockStyle.Fill
        objNewPromptPanel.Scale(scale)
        objNewItemPanel.Padding = New Padding(1)
        objNewItemPanel.BackColor = RadFormWorkspace.MyThemeColorGray1
        objNewItemPanel.PanelElement.PanelBorder.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        objNewItemPanel.Dock = DockStyle.Fill
        objNewItemPanel.Scale(scale)
        objNewPromptRichTextBox.MaxLength = 500
        objNewPromptRichTextBox.HideSelection = False
        objNewPromptRichTextBox.DetectUrls = False
        objNewPromptRichTextBox.Multiline = True
        objNewPromptRichTextBox.AcceptsTab = True
        objNewPromptRichTextBox.ScrollBars = RichTextBoxScrollBars.Vertical
        objNewPromptRichTextBox.Dock = DockStyle.Fill
        objNewPromptRichTextBox.BorderStyle = BorderStyle.None
        objNewPromptRichTextBox.Font = DirectCast(Me.ElementFont.Clone(), System.Drawing.Font) 'This produces an interesting effect, if an ENTER key is added when editing text that was formatted as superscript!
        objNewPromptRichTextBox.ForeColor = Me.ElementColor
        ' Prompt and item boxes both take the current CurrentTextBoxIndex as their Tag, which is
        ' raised by two only after both are set; GetAllTextBoxes later gives them distinct
        ' sequential Tags.
        objNewPromptRichTextBox.Tag = Me.CurrentTextBoxIndex
        objNewPromptRichTextBox.RightToLeft = RichTextUtilities.BooleanToRtl(MyGlobalVariables.IsRightToLeft)
        AddHandler objNewPromptRichTextBox.GotFocus, AddressOf RichTextBoxGotFocus
        ' Each box is registered with spell checking here and unregistered in RemoveItem before it
        ' is disposed.
        AddTextBoxToRapidSpell(objNewPromptRichTextBox)
        objNewPromptPanel.Controls.Add(objNewPromptRichTextBox)
        ' With the button already added, Count - 1 is this row's zero-based index, which
        ' ButtonTextEditClick1 uses to find the matching prompt box.
        objNewButtonTextEdit1.Tag = Me.m_arrayButtonTextEdit1.Count - 1
        objNewButtonTextEdit1.Height = 24
        objNewButtonTextEdit1.Width = 24
        objNewButtonTextEdit1.Dock = DockStyle.Bottom
        objNewButtonTextEdit1.Scale(scale)
        objNewButtonTextEdit1.ImageName = "NotebookEdit"
        objNewButtonTextEdit1.ImageSize = 16
        AddHandler objNewButtonTextEdit1.Click, AddressOf ButtonTextEditClick1

        objNewItemRichTextBox.MaxLength = 500
        objNewItemRichTextBox.HideSelection = False
        objNewItemRichTextBox.Multiline = True
        objNewItemRichTextBox.DetectUrls = False
        objNewItemRichTextBox.AcceptsTab = True
        objNewItemRichTextBox.ScrollBars = RichTextBoxScrollBars.Vertical
        objNewItemRichTextBox.Dock = DockStyle.Fill
        objNewItemRichTextBox.BorderStyle = BorderStyle.None
        objNewItemRichTextBox.Font = DirectCast(Me.ElementFont.Clone(), System.Drawing.Font)
        objNewItemRichTextBox.ForeColor = Me.ElementColor
        objNewItemRichTextBox.Tag = Me.CurrentTextBoxIndex
        objNewItemRichTextBox.RightToLeft = RichTextUtilities.BooleanToRtl(MyGlobalVariables.IsRightToLeft)
        AddHandler objNewItemRichTextBox.GotFocus, AddressOf RichTextBoxGotFocus
        AddTextBoxToRapidSpell(objNewItemRichTextBox)
        objNewItemPanel.Controls.Add(objNewItemRichTextBox)
        ' This Tag is the row index that ButtonTextEditClick2 uses to find the matching item box.
        objNewButtonTextEdit2.Tag = Me.m_arrayButtonTextEdit2.Count - 1
        objNewButtonTextEdit2.Height = 24
        objNewButtonTextEdit2.Width = 24
        objNewButtonTextEdit2.Dock = DockStyle.Bottom
        objNewButtonTextEdit2.Scale(scale)
        objNewButtonTextEdit2.ImageName = "NotebookEdit"
        objNewButtonTextEdit2.ImageSize = 16
        AddHandler objNewButtonTextEdit2.Click, AddressOf ButtonTextEditClick2

        ' The count already includes the new label, so GetLetterForNumber gets the 1-based row
        ' number: 1 for the first row, 2 for the second.
        objNewItemsLabel.Text = StringUtilities.GetLetterForNumber(Me.m_arrayItemsLabel.Count, True) & "."
        objNewItemsLabel.AutoSize = True
        objNewItemsLabel.Scale(scale)

        ' Column 3 and the second table row are left empty as spacers.
        objNewTableLayoutPanel.Controls.Add(objNewItemsLabel, 0, 0)
        objNewTableLayoutPanel.Controls.Add(objNewPromptPanel, 1, 0)
        objNewTableLayoutPanel.Controls.Add(objNewButtonTextEdit1, 2, 0)
        objNewTableLayoutPanel.Controls.Add(objNewItemPanel, 4, 0)
        objNewTableLayoutPanel.Controls.Add(objNewButtonTextEdit2, 5, 0)

        ' Raising the index by two reserves one Tag value each for the prompt box and the item box
        ' of the row just built.
        Me.CurrentTextBoxIndex += 2
        Dim tabOrderManager As New TabOrderManager(Me)
        tabOrderManager.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)

        EnableDisableButtons()

    End Sub

    Private Sub RemoveItem()
        ' Only the last row is removed, so the row-indexed button Tags and the collections stay
        ' aligned with no renumbering.
        Dim objLastTableLayoutPanel As TableLayoutPanel = Me.m_arrayTableLayoutPanel(Me.m_arrayTableLayoutPanel.Count - 1)

        Dim objCurrentPromptPanel As New MyRadPanel
        Dim objCurrentItemPanel As New MyRadPanel
        Dim objCurrentPromptsRichTextBox As New MyAytRichTextBox
        Dim objCurrentItemsRichTextBox As New MyAytRichTextBox
        Dim objCurrentItemsLabel As New Telerik.WinControls.UI.RadLabel
        Dim objCurrentItemsButtonTextEdit1 As New MyRadButton
        Dim objCurrentItemsButtonTextEdit2 As New MyRadButton

        objCurrentItemsLabel = Me.m_arrayItemsLabel(Me.m_arrayItemsLabel.Count - 1)
        objLastTableLayoutPanel.Controls.Remove(objCurrentItemsLabel)
        Me.m_arrayItemsLabel.Remove(objCurrentItemsLabel)
        objCurrentItemsLabel.Dispose()

        objCurrentPromptPanel = Me.m_arrayPanelPrompt(Me.m_arrayPanelPrompt.Count - 1)
        objCurrentPromptsRichTextBox = Me.ArrayPromptsTextBox(Me.ArrayPromptsTextBox.Count - 1)
        ' For each control the order is: detach handlers, remove it from its parent, drop it from
        ' its collection, unregister spell checking where used, then dispose it.
        RemoveHandler objCurrentPromptsRichTextBox.GotFocus, AddressOf RichTextBoxGotFocus
        objCurrentPromptPanel.Controls.Remove(objCurrentPromptsRichTextBox)
        Me.ArrayPromptsTextBox.Remove(objCurrentPromptsRichTextBox)
        RemoveTextBoxFromRapidSpell(objCurrentPromptsRichTextBox)
        objCurrentPromptsRichTextBox.Dispose()
        objLastTableLayoutPanel.Controls.Remove(objCurrentPromptPanel)
        Me.m_arrayPanelPrompt.Remove(objCurrentPromptPanel)
        objCurrentPromptPanel.Dispose()

        objCurrentItemsButtonTextEdit1 = Me.m_arrayButtonTextEdit1(Me.m_arrayButtonTextEdit1.Count - 1)
        RemoveHandler objCurrentItemsButtonTextEdit1.Click, AddressOf ButtonTextEditClick1
        objLastTableLayoutPanel.Controls.Remove(objCurrentItemsButtonTextEdit1)
        Me.m_arrayButtonTextEdit1.Remove(objCurrentItemsButtonTextEdit1)
        objCurrentItemsButtonTextEdit1.Dispose()

        objCurrentItemPanel = Me.m_arrayPanelTextBox(Me.m_arrayPanelTextBox.Count - 1)
        objCurrentItemsRichTextBox = Me.ArrayItemsTextBox(Me.ArrayItemsTextBox.Count - 1)
        RemoveHandler objCurrentItemsRichTextBox.GotFocus, AddressOf RichTextBoxGotFocus
        objCurrentItemPanel.Controls.Remove(objCurrentItemsRichTextBox)
        Me.ArrayItemsTextBox.Remove(objCurrentItemsRichTextBox)
        RemoveTextBoxFromRapidSpell(objCurrentItemsRichTextBox)
        objCurrentItemsRichTextBox.Dispose()
        objLastTableLayoutPanel.Controls.Remove(objCurrentItemPanel)
        Me.m_arrayPanelTextBox.Remove(objCurrentItemPanel)
        objCurrentItemPanel.Dispose()

        objCurrentItemsButtonTextEdit2 = Me.m_arrayButtonTextEdit2(Me.m_arrayButtonTextEdit2.Count - 1)
        RemoveHandler objCurrentItemsButtonTextEdit2.Click, AddressOf ButtonTextEditClick2
        objLastTableLayoutPanel.Controls.Remove(objCurrentItemsButtonTextEdit2)
        Me.m_arrayButtonTextEdit2.Remove(objCurrentItemsButtonTextEdit2)
        objCurrentItemsButtonTextEdit2.Dispose()

        ' The row container is removed and disposed last, once all of its child controls have been
        ' taken out.
        Me.PanelItems.Controls.Remove(objLastTableLayoutPanel)
        Me.m_arrayTableLayoutPanel.Remove(objLastTableLayoutPanel)
        objLastTableLayoutPanel.Dispose()

        ' The height change and button moves mirror those in AddItem, so the panel shrinks by
        ' exactly one row.
        Me.PanelItems.Height -= ScalingUtilities.ScaleInterfaceValue(70)
        Me.ButtonAdd.Top = Me.PanelItems.Bottom
        Me.ButtonRemove.Top = Me.PanelItems.Bottom

        'Subtract two from the Current Text Box Index
        Me.CurrentTextBoxIndex -= 2
        Me.m_currentTabIndex -= 6

        EnableDisableButtons()

    End Sub

    Private Sub EnableDisableButtons()
        ' Rows are capped at 26, and at least one row is kept by disabling Remove once only one is
        ' left.
        If Me.m_arrayTableLayoutPanel.Count >= 26 Then
            Me.ButtonAdd.Enabled = False
        Else
            Me.ButtonAdd.Enabled = True
        End If

        If Me.m_arrayTableLayoutPanel.Count <= 1 Then
            Me.ButtonRemove.Enabled = False
        Else
            Me.ButtonRemove.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The button's Tag is its row index, set in AddItem, and picks the prompt box in that row to
    ''' edit as rich text.
    ''' </summary>
    Private Sub ButtonTextEditClick1(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objButton As MyRadButton = DirectCast(sender, MyRadButton)
        Dim intIndex As Integer = CInt(objButton.Tag)
        EditRtfText(Me.ArrayPromptsTextBox(intIndex))
    End Sub

    ''' <summary>
    ''' Same lookup as ButtonTextEditClick1, but for the item box in the same row.
    ''' </summary>
    Private Sub ButtonTextEditClick2(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objButton As MyRadButton = DirectCast(sender, MyRadButton)
        Dim intIndex As Integer = CInt(objButton.Tag)
        EditRtfText(Me.ArrayItemsTextBox(intIndex))
    End Sub

    ''' <summary>
    ''' The question box comes first, followed by each row's prompt then item. Tags are renumbered
    ''' 1, 2, 3 and so on in that order, so two rows give prompt 1, item 2, prompt 3, item 4.
    ''' </summary>
    Friend Overrides Function GetAllTextBoxes() As MyCollections.TCollection(Of MyAytRichTextBox)
        Dim objTextBoxList As New MyCollections.TCollection(Of MyAytRichTextBox)

        objTextBoxList.Add(Me.TextQuestion)

        Dim localCurrentTextBoxIndex As Integer

        For a As Integer = 0 To Me.ArrayPromptsTextBox.Count - 1
            localCurrentTextBoxIndex += 1 'Increment the current index
            Me.ArrayPromptsTextBox(a).Tag = localCurrentTextBoxIndex
            objTextBoxList.Add(Me.ArrayPromptsTextBox(a))

            localCurrentTextBoxIndex += 1 'Increment the current index
            Me.ArrayItemsTextBox(a).Tag = localCurrentTextBoxIndex
            objTextBoxList.Add(Me.ArrayItemsTextBox(a))
        Next

        Return objTextBoxList
    End Function

    ''' <summary>
    ''' A change to the keep-together box is passed on as an item change, in the same way as adding
    ''' or removing a row.
    ''' </summary>
    Private Sub CheckBoxKeepTogether_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)

        EventItemChanged()
    End Sub

End Class
