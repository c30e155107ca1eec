' Edits a bordered text block item by loading its rich text into a text box and its border and
' padding settings into a Telerik property grid. SetValues is the entry point. It fills TextBlock,
' copies the data item's border and padding into MyProperties, binds that object to the grid and
' then formats the grid. Grid edits reach the rest of the program only through EventItemChanged,
' which is called from the PropertyValueChanged handler. The remaining grid handlers choose custom
' font and color editors, commit drop-down picks at once, hide most context menu entries and
' adjust spin editor cursors.
#Region " Imports "
Imports System.ComponentModel
Imports System.Drawing
Imports ZallaLor.RalleFen.MyCollections
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

#End Region

Public Class UItemTextBlockBorder
    Inherits UTextItem
#Region "Declarations"

    ''' <summary>
    ''' Set to True while SetValues copies settings into MyProperties and binds the grid, and set
    ''' back to False once the grid is prepared.
    ''' </summary>
    Dim m_blockEvents As Boolean

    ''' <summary>
    ''' Holds the menu captured in ContextMenuOpening so Menu_DropDownOpening can hide its items. It
    ''' is Nothing when the opening menu is not a PropertyGridDefaultContextMenu.
    ''' </summary>
    Dim m_dropDownMenu As PropertyGridDefaultContextMenu


    ''' <summary>
    ''' One instance lasts for the life of the control. SetValues overwrites its fields rather than
    ''' replacing it, so the grid always edits this same object.
    ''' </summary>
    Private _myProperties As TextWithBorderProperties = New TextWithBorderProperties

#End Region

#Region "Properties"

    Public ReadOnly Property MyProperties As TextWithBorderProperties
        Get
            Return _myProperties
        End Get
    End Property

#End Region

#Region "Initialization"

    Public Sub New()
        InitializeComponent()

        ItemName = "Text Block with Border"

        RadLabelItemTitle.Text = "Text Block with Border"

        'tabbing order. Put at end
        Dim tabOrderManager As TabOrderManager = New TabOrderManager(Me)
        ' The tab scheme is applied first, and the lines below then take the panel, its container
        ' and the grid out of the tab sequence.
        tabOrderManager.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)

        RadCollapsiblePanel1.TabStop = False
        RadCollapsiblePanel1.ControlsContainer.TabStop = False
        RadPropertyGrid1.TabStop = False

        PrepareButtonsAndLabels()

    End Sub

#End Region

#Region "Size"

    Public Overrides Sub PreLoad()
        MyBase.PreLoad()

        ' Both widths come from the base panel's client area, with the table inset less than the
        ' collapsible panel. If ScaleInterfaceValue returns its argument unchanged, an 800-pixel
        ' area gives widths of 768 and 736.
        TableLayoutPanel1.Width = RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
        RadCollapsiblePanel1.Width = RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(64)

    End Sub

#End Region

#Region "Load"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        'tabbing order. Put at end
        SetTabIndexes()
        ' Puts the caret after the last character with nothing selected, so typing appends to the
        ' existing text.
        TextBlock.SelectionStart = TextBlock.TextLength
        TextBlock.SelectionLength = 0
        TextBlock.Focus()

    End Sub

    Private Sub PrepareButtonsAndLabels()

        AddScreenTipsAndShortcuts()

        GetScaledImages()

    End Sub

    Private Sub AddScreenTipsAndShortcuts()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Supertip for Text
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim textRadScreenTip As Telerik.WinControls.UI.RadOffice2007ScreenTipElement = Nothing
        textRadScreenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()

        textRadScreenTip.CaptionLabel.Text = "Text"
        textRadScreenTip.MainTextLabel.Text = "Text blocks can be added anywhere in the test document but will not appear on the answer sheet. " & vbNewLine & vbNewLine & "Tip: To hide text on the test document but show in the solution, wrap the text in double curly braces. Example: {{chapter 7}}. " & vbNewLine & vbNewLine & "An editor is available to make adding hidden text easier and can be accessed from the right-click context menu or using the keyboard shortcut (Ctrl+H)."

        RadExtensions.PrepareRadScreenTip(textRadScreenTip, Font)

        'Set the ScreenTip
        LabelTextBlockText.LabelElement.ScreenTip = textRadScreenTip

    End Sub

    Private Sub RadLabels_ScreenTipNeeded(sender As Object, e As ScreenTipNeededEventArgs) Handles LabelTextBlockText.ScreenTipNeeded

    End Sub

    Private Sub GetScaledImages()

    End Sub


#End Region

#Region "Set Values"

    Friend Overrides Sub SetValues(objDataItem As TestItem)
        MyBase.SetValues(objDataItem)


        ' This is an implicit narrowing conversion, so a TestItem that is not an
        ' ItemTextBlockBorder throws an InvalidCastException here.
        Dim objData As ItemTextBlockBorder = objDataItem

        ' The font is cloned so the text box does not share the same Font instance as TextFont.
        TextBlock.Font = TextFont.Clone
        TextBlock.ForeColor = TextColor
        AddTextBoxToRapidSpell(TextBlock)
        AddHandler TextBlock.GotFocus, AddressOf RichTextBoxGotFocus
        TextBlock.RightToLeft = RichTextUtilities.BooleanToRtl(MyGlobalVariables.IsRightToLeft)
        TextBlock.Rtf = objData.TextRtf1

        'Border

        'Set the properties
        m_blockEvents = True

        ' Each border and padding field is copied one by one into the existing MyProperties
        ' object, which keeps the instance the grid binds to.
        MyProperties.IsActive = objData.UseLocalSettings
        MyProperties.TBBorderSides.Color = objData.Border.Color
        MyProperties.TBBorderSides.LineWidth = objData.Border.LineWidth
        MyProperties.TBBorderSides.Rounded = objData.Border.Rounded
        MyProperties.TBBorderSides.MyBorderSides.Bottom = objData.Border.Bottom
        MyProperties.TBBorderSides.MyBorderSides.Left = objData.Border.Left
        MyProperties.TBBorderSides.MyBorderSides.Right = objData.Border.Right
        MyProperties.TBBorderSides.MyBorderSides.Top = objData.Border.Top
        MyProperties.TBPadding.PaddingBottom = objData.Padding.PaddingBottom
        MyProperties.TBPadding.PaddingLeft = objData.Padding.PaddingLeft
        MyProperties.TBPadding.PaddingRight = objData.Padding.PaddingRight
        MyProperties.TBPadding.PaddingTop = objData.Padding.PaddingTop

        'Load the object
        RadPropertyGrid1.SelectedObject = MyProperties

        ' Sorting, ordering and expanding run after SelectedObject is set, because they act on the
        ' grid items built from the bound object.
        PreparePropertyGrid()
        m_blockEvents = False

    End Sub

    Friend Overrides Sub SetTabIndexes()
        MyBase.SetTabIndexes()
    End Sub

    Friend Overrides Function GetAllTextBoxes() _
    As TCollection(Of MyAytRichTextBox)

        ' Returns a one-element collection, since TextBlock is the only rich text box on this
        ' item.
        Dim collControls = New TCollection(Of MyAytRichTextBox)

        collControls.Add(TextBlock)

        Return collControls

    End Function


#End Region

#Region "Properties"


    Friend Overrides Sub SetFocus()
        ' Unlike the Load handler, this keeps the current caret position and only clears any
        ' selection.
        TextBlock.SelectionLength = 0
        TextBlock.Focus()
    End Sub

#End Region

#Region "Edit Rtf Text"

    Private Sub RadButtonEditText_Click(sender As Object, e As EventArgs) Handles RadButtonEditText.Click

        EditRtfText(TextBlock)

    End Sub

#End Region

#Region "Property Grid"

    Private Sub PreparePropertyGrid()
        'Property grid
        RadPropertyGrid1.Font = New Font(Font.Name, 9.75F, Font.Style)

        RadPropertyGrid1.ItemHeight = 27
        RadPropertyGrid1.PropertySort = PropertySort.Categorized
        RadPropertyGrid1.SortOrder = SortOrder.Ascending

        Utilities.OrderPropertyGridItems(RadPropertyGrid1)

        RadPropertyGrid1.ExpandAllGridItems()

    End Sub

    Private Sub RadPropertyGrid1_EditorRequired(sender As Object, e As PropertyGridEditorRequiredEventArgs) Handles RadPropertyGrid1.EditorRequired

        ' Matching is by substring, so any property whose name contains "Font" or "Color" gets the
        ' custom editor. If a name contains both words, the color editor wins because it is
        ' assigned second.
        If e.Item.Name.Contains("Font") Then
            Dim fontEditor As CustomFontEditor = New CustomFontEditor()

            e.Editor = fontEditor
        End If

        If e.Item.Name.Contains("Color") Then
            Dim colorEditor As CustomColorEditor = New CustomColorEditor()

            colorEditor.PropertyItem = e.Item
            e.Editor = colorEditor
        End If

    End Sub

    Private Sub RadPropertyGrid1_ValueChanged(sender As Object, e As EventArgs) Handles RadPropertyGrid1.ValueChanged
        '' this is needed for when dropdown items are selected
        If TypeOf sender Is PropertyGridDropDownListEditor Then

            'Won't register workaround
            RadPropertyGrid1.EndEdit()
        End If
    End Sub

    Private Sub RadPropertyGrid1_PropertyValueChanged(sender As Object, e As PropertyGridItemValueChangedEventArgs) Handles RadPropertyGrid1.PropertyValueChanged
        EventItemChanged()
    End Sub

    Private Sub RadPropertyGrid1_ContextMenuOpening(sender As Object, e As PropertyGridContextMenuOpeningEventArgs) _
    Handles RadPropertyGrid1.ContextMenuOpening
        m_dropDownMenu = TryCast(e.Menu, PropertyGridDefaultContextMenu)
        ' The handler is removed before it is added, so opening the menu again does not attach the
        ' same handler twice.
        RemoveHandler e.Menu.DropDownOpening, AddressOf Menu_DropDownOpening
        AddHandler e.Menu.DropDownOpening, AddressOf Menu_DropDownOpening
    End Sub

    Private Sub Menu_DropDownOpening(sender As Object, e As CancelEventArgs)
        If m_dropDownMenu IsNot Nothing Then
            ' Hides the items at indexes 1 through 7 and the sort item, leaving only index 0
            ' visible. The menu must have at least eight items for these indexes to exist.
            m_dropDownMenu.Items(1).Visibility = ElementVisibility.Collapsed
            m_dropDownMenu.Items(2).Visibility = ElementVisibility.Collapsed
            m_dropDownMenu.Items(3).Visibility = ElementVisibility.Collapsed
            m_dropDownMenu.Items(4).Visibility = ElementVisibility.Collapsed
            m_dropDownMenu.Items(5).Visibility = ElementVisibility.Collapsed
            m_dropDownMenu.Items(6).Visibility = ElementVisibility.Collapsed
            m_dropDownMenu.Items(7).Visibility = ElementVisibility.Collapsed
            m_dropDownMenu.SortMenuItem.Visibility = ElementVisibility.Collapsed
        End If
    End Sub

    Private Sub RadPropertyGrid1_EditorInitialized(sender As Object, e As PropertyGridItemEditorInitializedEventArgs) Handles RadPropertyGrid1.EditorInitialized
        If TypeOf e.Editor Is PropertyGridSpinEditor Then
            ' After the TypeOf check, TryCast cannot return Nothing here, so the inner null test
            ' always passes.
            Dim ed As PropertyGridSpinEditor = TryCast(e.Editor, PropertyGridSpinEditor)

            If ed IsNot Nothing Then
                Dim editorElement As BaseSpinEditorElement = ed.EditorElement

                ' This direct CType assumes the spin editor's element is a RadSpinElement and
                ' throws if it is any other type.
                Dim box As TextBox = CType(editorElement, RadSpinElement).TextBoxControl

                ' UseWaitCursor is turned off only when the text box is showing the wait cursor,
                ' and every other cursor is left alone.
                If box.Cursor = Cursors.WaitCursor Then
                    box.UseWaitCursor = False
                End If
            End If
        End If
    End Sub


#End Region

End Class
