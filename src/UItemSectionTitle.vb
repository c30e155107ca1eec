' Editor control for a section title item: a rich text box holds the title text and a property
' grid edits a SectionProperties object with border and padding settings. SetValues copies the
' data item's text, font, colour, border and padding into these controls and hands MyProperties to
' the grid. Edits made in the grid reach EventItemChanged through PropertyValueChanged. The grid
' handlers choose custom font and colour editors by property name, commit drop-down choices at
' once, and collapse most entries of the grid's context menu.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports Keyoti.RapidSpell
Imports Telerik.WinControls
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Localization
Imports ZallaLor.RalleFen.MyCollections
Imports ZallaLor.DBTypes
Imports ZallaLor.RichTextBoxExtended

Public Class UItemSectionTitle
    Inherits UTextItem

    Private m_blockEvents As Boolean

    Private m_dropDownMenu As PropertyGridDefaultContextMenu

    ''' <summary>
    ''' One instance for the control's lifetime; SetValues fills its fields and sets it as the
    ''' grid's SelectedObject, so grid edits write straight into it.
    ''' </summary>
    Private _myProperties As New SectionProperties

    Public ReadOnly Property MyProperties As SectionProperties
        Get
            Return _myProperties
        End Get
    End Property

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ItemName = "Section Title"
        RadLabelItemTitle.Text = "Section Title"

        ' Tab order runs across each row before moving down.
        Dim tabOrderManager As New TabOrderManager(Me)
        tabOrderManager.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)

        ' These containers take no tab stop, so tabbing passes over them to the controls inside.
        RadCollapsiblePanel1.TabStop = False
        RadCollapsiblePanel1.ControlsContainer.TabStop = False
        RadPropertyGrid1.TabStop = False

        PrepareButtonsAndLabels()
    End Sub

    Public Overrides Sub PreLoad()
        MyBase.PreLoad()

        ' Both widths follow the panel's current display area, less margins passed through the
        ' interface scaling, so the layout fits at any display scale.
        TableLayoutPanel1.Width = RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
        RadCollapsiblePanel1.Width = RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(64)

        Dim width As Integer = RadPanelBase.Width
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim width As Integer = RadPanelBase.Width

        SetTabIndexes()

        ' Puts the caret after the existing title with nothing selected, so typing extends the
        ' title instead of replacing it.
        TextTitle.SelectionStart = TextTitle.TextLength
        TextTitle.SelectionLength = 0
        TextTitle.Focus()
    End Sub

    Private Sub PrepareButtonsAndLabels()
        AddScreenTipsAndShortcuts()
        GetScaledImages()
    End Sub
    Private Sub AddScreenTipsAndShortcuts()
        Dim ScreenTip1 As RadOffice2007ScreenTipElement = Nothing

        ScreenTip1 = New RadOffice2007ScreenTipElement()

        ScreenTip1.CaptionLabel.Text = "Text"
        ScreenTip1.MainTextLabel.Text = "Add the text for your section title. " & vbCrLf & vbCrLf & "Tip: To hide text on the test document but show in the solution, wrap the text in double curly braces. Example: {{chapter 7}}. " & vbCrLf & vbCrLf & "An editor is available to make adding hidden text easier and can be accessed from the right-click context menu or using the keyboard shortcut (Ctrl+H)."

        ' Styles the tip with this control's font before it is attached to the label.
        RadExtensions.PrepareRadScreenTip(ScreenTip1, Font)
        LabelSectionTitleText.LabelElement.ScreenTip = ScreenTip1
    End Sub

    Private Sub RadLabels_ScreenTipNeeded(sender As Object, e As ScreenTipNeededEventArgs) Handles LabelSectionTitleText.ScreenTipNeeded
    End Sub

    Private Sub GetScaledImages()
    End Sub

    Friend Overrides Sub SetValues(objDataItem As TestItem)
        MyBase.SetValues(objDataItem)

        Dim objSectionTitle As ItemSectionTitle = CType(objDataItem, ItemSectionTitle)
        ' Cloning gives the text box its own Font object, so disposing or changing one does not
        ' affect TextFont.
        TextTitle.Font = CType(TextFont.Clone(), Font)
        TextTitle.ForeColor = TextColor
        ' Registers the title box with the spell checker and routes its focus to the shared rich
        ' text handler.
        AddTextBoxToRapidSpell(TextTitle)
        AddHandler TextTitle.GotFocus, AddressOf RichTextBoxGotFocus

        ' Text direction comes from the global right-to-left setting.
        TextTitle.RightToLeft = RichTextUtilities.BooleanToRtl(MyGlobalVariables.IsRightToLeft)
        TextTitle.Rtf = objSectionTitle.TextRtf1

        ' Stays raised while MyProperties is filled and the grid rebuilt, and is cleared at the
        ' end.
        m_blockEvents = True

        ' The item's UseLocalSettings flag is shown in the grid as IsActive.
        MyProperties.IsActive = objSectionTitle.UseLocalSettings

        MyProperties.STBorderSides.Color = objSectionTitle.Border.Color
        MyProperties.STBorderSides.LineWidth = objSectionTitle.Border.LineWidth
        MyProperties.STBorderSides.Rounded = objSectionTitle.Border.Rounded
        MyProperties.STBorderSides.MyBorderSides.Bottom = objSectionTitle.Border.Bottom
        MyProperties.STBorderSides.MyBorderSides.Left = objSectionTitle.Border.Left
        MyProperties.STBorderSides.MyBorderSides.Right = objSectionTitle.Border.Right
        MyProperties.STBorderSides.MyBorderSides.Top = objSectionTitle.Border.Top

        MyProperties.STPadding.PaddingBottom = objSectionTitle.Padding.PaddingBottom
        MyProperties.STPadding.PaddingLeft = objSectionTitle.Padding.PaddingLeft
        MyProperties.STPadding.PaddingRight = objSectionTitle.Padding.PaddingRight
        MyProperties.STPadding.PaddingTop = objSectionTitle.Padding.PaddingTop

        ' The object is assigned before PreparePropertyGrid, because sorting and expanding act on
        ' the grid items that exist at that moment.
        RadPropertyGrid1.SelectedObject = MyProperties
        PreparePropertyGrid()

        m_blockEvents = False
    End Sub

    Friend Overrides Sub SetTabIndexes()
        MyBase.SetTabIndexes()
    End Sub

    ''' <summary>
    ''' The title box is the only rich text box this item returns.
    ''' </summary>
    Friend Overrides Function GetAllTextBoxes() As TCollection(Of MyAytRichTextBox)
        Dim boxes As New TCollection(Of MyAytRichTextBox)
        boxes.Add(TextTitle)

        Return boxes
    End Function

    Friend Overrides Sub SetFocus()
        TextTitle.SelectionLength = 0
        TextTitle.Focus()
    End Sub

    Private Sub RadButtonEditText_Click(sender As Object, e As EventArgs) Handles RadButtonEditText.Click
        EditRtfText(TextTitle)
    End Sub

    Private Sub PreparePropertyGrid()
        ' Keeps the control's font family and style but fixes the grid at 9.75 points.
        RadPropertyGrid1.Font = New Font(Font.Name, 9.75!, Font.Style)
        RadPropertyGrid1.ItemHeight = 27
        RadPropertyGrid1.PropertySort = PropertySort.Categorized
        RadPropertyGrid1.SortOrder = SortOrder.Ascending
        Utilities.OrderPropertyGridItems(RadPropertyGrid1)
        RadPropertyGrid1.ExpandAllGridItems()
    End Sub

    Private Sub RadPropertyGrid1_EditorRequired(ByVal sender As Object, ByVal e As PropertyGridEditorRequiredEventArgs) Handles RadPropertyGrid1.EditorRequired
        ' Both tests run in order, so a property whose name holds both words, such as "FontColor",
        ' ends up with the colour editor because the second assignment wins.
        If e.Item.Name.Contains("Font") Then
            Dim fontEditor As New CustomFontEditor
            e.Editor = fontEditor
        End If

        If e.Item.Name.Contains("Color") Then
            Dim colorEditor As New CustomColorEditor
            Dim item As PropertyGridItem = CType(e.Item, PropertyGridItem)
            ' The colour editor is given the grid item it edits.
            colorEditor.PropertyItem = item
            e.Editor = colorEditor
        End If
    End Sub

    Private Sub RadPropertyGrid1_ValueChanged(sender As Object, e As EventArgs) Handles RadPropertyGrid1.ValueChanged
        ' Ends the edit as soon as a drop-down value is picked, so the value is committed and
        ' PropertyValueChanged fires without the user leaving the cell.
        If TypeOf sender Is PropertyGridDropDownListEditor Then
            RadPropertyGrid1.EndEdit()
        End If
    End Sub

    Private Sub RadPropertyGrid1_PropertyValueChanged(ByVal sender As Object, ByVal e As PropertyGridItemValueChangedEventArgs) Handles RadPropertyGrid1.PropertyValueChanged
        EventItemChanged()
    End Sub

    Private Sub RadPropertyGrid1_ContextMenuOpening(sender As Object, e As PropertyGridContextMenuOpeningEventArgs) Handles RadPropertyGrid1.ContextMenuOpening
        ' TryCast yields Nothing for any other menu type; Menu_DropDownOpening then changes
        ' nothing.
        m_dropDownMenu = TryCast(e.Menu, PropertyGridDefaultContextMenu)
        ' Removing before adding keeps a single subscription when the same menu opens again.
        RemoveHandler e.Menu.DropDownOpening, AddressOf Menu_DropDownOpening
        AddHandler e.Menu.DropDownOpening, AddressOf Menu_DropDownOpening
    End Sub

    Private Sub Menu_DropDownOpening(sender As Object, e As System.ComponentModel.CancelEventArgs)
        If Not m_dropDownMenu Is Nothing Then
            ' Collapses the entries at indexes 1 to 7 and the sort entry each time the menu drops
            ' down; only the entry at index 0 and any beyond index 7 stay visible.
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

    Private Sub RadPropertyGrid1_EditorInitialized(sender As Object, e As Telerik.WinControls.UI.PropertyGridItemEditorInitializedEventArgs) Handles RadPropertyGrid1.EditorInitialized
        ' For spin editors only, the inner text box stops using the wait cursor if it currently
        ' shows one.
        If TypeOf e.Editor Is PropertyGridSpinEditor Then
            Dim editor As PropertyGridSpinEditor = TryCast(e.Editor, PropertyGridSpinEditor)
            If editor IsNot Nothing Then
                Dim spinElement As BaseSpinEditorElement = CType(editor.EditorElement, BaseSpinEditorElement)
                Dim textBox As System.Windows.Forms.TextBox = spinElement.TextBoxControl

                If textBox.Cursor = Cursors.WaitCursor Then
                    textBox.UseWaitCursor = False
                End If
            End If
        End If
    End Sub

End Class
