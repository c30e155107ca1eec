Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Public Class UItemDivider
    Inherits UDesignItem

    Private m_dropDownMenu As PropertyGridDefaultContextMenu
    ''' <summary>
    ''' One instance lives for the life of the control, and each SetValues call overwrites its
    ''' fields.
    ''' </summary>
    Private _myProperties As New DividerProperties

    ''' <summary>
    ''' The position information for this item
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property MyProperties() As DividerProperties
        Get
            Return Me._myProperties
        End Get
    End Property


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'label the box with the item name
        Me.ItemName = "Divider"

        Me.RadLabelItemTitle.Text = "Divider"

        'set up the tab orders for this item
        Dim tabOrderManager As New TabOrderManager(Me)
        ' This runs after InitializeComponent so that every child control already exists.
        tabOrderManager.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)

        Me.RadCollapsiblePanel1.TabStop = False
        Me.RadCollapsiblePanel1.ControlsContainer.TabStop = False

        'Cannot disable the tabbing of the property grid!!
        Me.RadPropertyGrid1.TabStop = False

    End Sub

    ''' <summary>
    ''' Any routines that need to run before this item is slotted into its container
    ''' </summary>
    Public Overrides Sub PreLoad()
        MyBase.PreLoad()

        ' The 32 is the 16-pixel left inset of PanelLine doubled, so the line keeps the same gap
        ' on its right edge as on its left.
        Me.PanelLine.Width = Me.RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
        ' The collapsible panel takes the line's width so both share the same left and right
        ' edges.
        Me.RadCollapsiblePanel1.Width = Me.PanelLine.Width

    End Sub

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Populate the values using the values stored in the data item
    ''' </summary>
    ''' <param name="objDataItem"></param>
    ''' <remarks></remarks>
    Friend Overrides Sub SetValues(ByVal objDataItem As TestItem)
        MyBase.SetValues(objDataItem)

        ' Throws if the data item is not an ItemDivider.
        Dim objItem As ItemDivider = DirectCast(objDataItem, ItemDivider)

        'copy the properties from the item to our local container
        Me.MyProperties.IsActive = objItem.UseLocalSettings
        Me.MyProperties.DividerColor = objItem.MyColor
        Me.MyProperties.DividerLineWidth = objItem.LineWidth
        Me.MyProperties.DividerTopPadding = objItem.TopPadding
        Me.MyProperties.DividerBottomPadding = objItem.BottomPadding
        Me.MyProperties.DividerUseItemSpacing = objItem.UseItemSpacing

        'copy the properties to the item for display
        Me.RadPropertyGrid1.SelectedObject = Me.MyProperties
        PreparePropertyGrid()
    End Sub

    ''' <summary>
    ''' Used to interface with the spell checker
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Overrides Function GetAllTextBoxes() As MyCollections.TCollection(Of MyAytRichTextBox)
        Dim listAll As MyCollections.TCollection(Of MyAytRichTextBox) = MyBase.GetAllTextBoxes()


        'return the list
        Return listAll
    End Function

    Private Sub PreparePropertyGrid()

        'Set Font and attributes
        Me.RadPropertyGrid1.Font = New Font(Me.Font.Name, 9.75, Me.Font.Style)
        ' This replaces the designer's item height of 28.
        Me.RadPropertyGrid1.ItemHeight = 27
        Me.RadPropertyGrid1.PropertySort = PropertySort.Categorized
        Me.RadPropertyGrid1.SortOrder = SortOrder.Ascending

        'expand all the categories
        Me.RadPropertyGrid1.ExpandAllGridItems()


    End Sub

#Region " Editors"

    ''' <summary>
    ''' Use a specific editor for a particular property type
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub RadPropertyGrid1_EditorRequired(sender As Object, e As Telerik.WinControls.UI.PropertyGridEditorRequiredEventArgs) Handles RadPropertyGrid1.EditorRequired

        If e.Item.Name.Contains("Font") Then
            Dim editor As New CustomFontEditor()

            e.Editor = editor

        End If

        ' Both checks run, so a property name containing both "Font" and "Color" ends up with the
        ' colour editor.
        If e.Item.Name.Contains("Color") Then
            Dim editor As New CustomColorEditor()
            editor.PropertyItem = e.Item

            e.Editor = editor

        End If

    End Sub

    ''' <summary>
    ''' Force the grid to commit a selection as soon as it is made 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub RadPropertyGrid1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles RadPropertyGrid1.ValueChanged

        'Make dropdown selections take effect immediately
        If TypeOf sender Is PropertyGridDropDownListEditor Then
            ' Without EndEdit a dropdown choice stays pending until the editor closes, and
            ' PropertyValueChanged is delayed.
            Me.RadPropertyGrid1.EndEdit()
        End If

    End Sub

    ''' <summary>
    ''' Respond to property changes by the user
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub RadPropertyGrid1_PropertyValueChanged(sender As System.Object, e As Telerik.WinControls.UI.PropertyGridItemValueChangedEventArgs) Handles RadPropertyGrid1.PropertyValueChanged

        'indicate to upper levels that we've changed a local setting
        Me.EventItemChanged()

    End Sub

    ''' <summary>
    ''' Hide unwanted context menu options when the menu opens
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RadPropertyGrid1_ContextMenuOpening(sender As System.Object, e As Telerik.WinControls.UI.PropertyGridContextMenuOpeningEventArgs) Handles RadPropertyGrid1.ContextMenuOpening
        m_dropDownMenu = TryCast(e.Menu, PropertyGridDefaultContextMenu)
        ' The menu reference is kept in a field so the DropDownOpening handler can reach the same
        ' menu.
        RemoveHandler e.Menu.DropDownOpening, AddressOf Menu_DropDownOpening
        AddHandler e.Menu.DropDownOpening, AddressOf Menu_DropDownOpening
    End Sub

    Private Sub Menu_DropDownOpening(sender As Object, e As System.ComponentModel.CancelEventArgs)
        ' TryCast leaves this as Nothing when the menu is not the default type, and then nothing
        ' is hidden.
        If m_dropDownMenu IsNot Nothing Then
            'Hide unwanted options from menu
            DirectCast(m_dropDownMenu.Items(1), RadMenuItem).Visibility = ElementVisibility.Collapsed
            DirectCast(m_dropDownMenu.Items(2), RadMenuItem).Visibility = ElementVisibility.Collapsed
            DirectCast(m_dropDownMenu.Items(3), RadMenuItem).Visibility = ElementVisibility.Collapsed
            DirectCast(m_dropDownMenu.Items(4), RadMenuItem).Visibility = ElementVisibility.Collapsed
            DirectCast(m_dropDownMenu.Items(5), RadMenuItem).Visibility = ElementVisibility.Collapsed
            DirectCast(m_dropDownMenu.Items(6), RadMenuItem).Visibility = ElementVisibility.Collapsed
            DirectCast(m_dropDownMenu.Items(7), RadMenuItem).Visibility = ElementVisibility.Collapsed

            ' The sort entry is reached through its own property rather than by index.
            m_dropDownMenu.SortMenuItem.Visibility = ElementVisibility.Collapsed
        End If
    End Sub

    ''' <summary>
    ''' initialize the editors as they are created
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RadPropertyGrid1_EditorInitialized(sender As System.Object, e As Telerik.WinControls.UI.PropertyGridItemEditorInitializedEventArgs) Handles RadPropertyGrid1.EditorInitialized

        If TypeOf e.Editor Is PropertyGridSpinEditor Then

            Dim spinEditor As PropertyGridSpinEditor = TryCast(e.Editor, PropertyGridSpinEditor)

            If spinEditor IsNot Nothing Then
                Dim spinEditorElement As BaseSpinEditorElement = DirectCast(spinEditor.EditorElement, BaseSpinEditorElement)
                Dim spinBox As TextBox = spinEditorElement.TextBoxControl
                ' The wait cursor is cleared only when the spin box actually shows it.
                If spinBox.Cursor = Cursors.WaitCursor Then
                    spinBox.UseWaitCursor = False
                End If
            End If

        End If

    End Sub


#End Region


End Class
