' Supplies the grid and ribbon behaviour for the test design form. The grid handlers share one
' flag, m_allowGridEdit. Keys, clicks and cell moves set or clear it, and CellBeginEdit uses it
' up, so an edit can only start just after one of those actions. The formatting handlers restyle
' reused cell elements, so every local style they set is reset again for cells that don't qualify.
' ShowData loads the form's test items into DataItem rows, fills the grid and then records an undo
' entry. The status drop-down editor is stored in a field so the popup handler can resize it.
#Region "Option Statements"

Option Explicit On
Option Strict On

#End Region

#Region "Imports Statements"

Imports ZallaLor.RalleFen.MyCollections

#End Region

Partial Public Class FormTestDesign
    Inherits System.Windows.Forms.Form

#Region "RadGridView Class Members"

#End Region

#Region "RadRibbonBar Class Memebers"

    ''' <summary>
    ''' Hides the caption strip of every ribbon group on every tab while keeping the strip's panel
    ''' visible. Each group's child at index 1 must be an ElementWithCaptionLayoutPanel, or
    ''' DirectCast throws InvalidCastException.
    ''' </summary>
    Private Sub RemoveRibbonGroupCaptions()
        For Each tab As Telerik.WinControls.UI.RibbonTab In RadRibbonBar1.CommandTabs
            For Each item As Telerik.WinControls.RadItem In tab.Items
                If TypeOf item Is Telerik.WinControls.UI.RadRibbonBarGroup Then
                    Dim myRadRibbonBarGroup As Telerik.WinControls.UI.RadRibbonBarGroup = DirectCast(item, Telerik.WinControls.UI.RadRibbonBarGroup)
                    DirectCast(myRadRibbonBarGroup.GetChildAt(1), Telerik.WinControls.Layouts.ElementWithCaptionLayoutPanel).ShowCaption = False
                    DirectCast(myRadRibbonBarGroup.GetChildAt(1), Telerik.WinControls.Layouts.ElementWithCaptionLayoutPanel).Visibility = Telerik.WinControls.ElementVisibility.Visible
                End If
            Next
        Next
    End Sub

#End Region

#Region "RadGridView Custom Summary Questions Column Header Class And Routines"

    ''' <summary>
    ''' Needs at least one row in SummaryRowsTop. The top summary row gets a count over
    ''' columnQuestionNumber shown as "TQ: n" and a sum over columnMarks shown as "TM: n".
    ''' </summary>
    Private Sub AddCustomSummaryQuestions()
        Dim myCustomSummaryItemQuestions = New CustomSummaryItemQuestions("columnQuestionNumber", "TQ: {0}", Telerik.WinControls.UI.GridAggregateFunction.Count)
        CType(RadGridView1.SummaryRowsTop(0), Telerik.WinControls.UI.GridViewSummaryRowItem).Add(myCustomSummaryItemQuestions)
        Dim myCustomSummaryItemMarks = New CustomSummaryItemMarks("columnMarks", "TM: {0}", Telerik.WinControls.UI.GridAggregateFunction.Sum)
        CType(RadGridView1.SummaryRowsTop(0), Telerik.WinControls.UI.GridViewSummaryRowItem).Add(myCustomSummaryItemMarks)
    End Sub

#End Region

#Region "RadGridView Screen Tips"

    ''' <summary>
    ''' Shows the full text of question and notes cells, since CellFormatting flattens it in the
    ''' grid. The one shared m_myScreenTip is refilled each time a tip is needed.
    ''' </summary>
    Private Sub RadGridView1_ScreenTipNeeded(sender As Object, e As Telerik.WinControls.ScreenTipNeededEventArgs) Handles RadGridView1.ScreenTipNeeded
        If TypeOf e.Item Is Telerik.WinControls.UI.GridDataCellElement Then
            Dim myCell = DirectCast(e.Item, Telerik.WinControls.UI.GridDataCellElement)
            Select Case myCell.ColumnInfo.Name
                Case "columnQuestion", "columnNotes"
                    ' Blank or whitespace-only cells get no screen tip from this handler.
                    If myCell.Text.Trim <> String.Empty Then
                        m_myScreenTip.CaptionLabel.Text = myCell.ColumnInfo.HeaderText
                        m_myScreenTip.MainTextLabel.Text = myCell.Text
                        Me.m_myScreenTip.PrepareRadScreenTip(Me.Font)
                        ' Caps the tip's width at 400 pixels so long question text wraps instead
                        ' of making a very wide tip.
                        m_myScreenTip.MaxSize = New Size(400, 0)
                        e.Item.ScreenTip = m_myScreenTip
                    End If
                Case Else
            End Select
        End If
    End Sub

#End Region

#Region "RadGridView Tooltips"

    ''' <summary>
    ''' Only summary cells get a tooltip. Any other sender gets empty text, which suppresses the
    ''' default tooltip.
    ''' </summary>
    Private Sub RadGridView1_ToolTipTextNeeded(ByVal sender As Object, ByVal e As Telerik.WinControls.ToolTipTextNeededEventArgs) Handles RadGridView1.ToolTipTextNeeded
        Dim myCell = TryCast(sender, Telerik.WinControls.UI.GridSummaryCellElement)
        If Not myCell Is Nothing Then
            Select Case myCell.ColumnInfo.Name
                Case "columnItemIndex"
                    e.ToolTipText = "Total Items"
                Case "columnQuestionNumber"
                    e.ToolTipText = "Total Questions"
                Case "columnMarks"
                    e.ToolTipText = "Total Marks"
                Case Else
            End Select
            ' Moves the tooltip 20 pixels up from its default position. This happens for every
            ' summary cell, even in columns with no text set above.
            e.Offset = New Size(0, -20)
        Else
            e.ToolTipText = ""
        End If
    End Sub

#End Region

#Region "RadGridView Cell Editor Routines"

    ''' <summary>
    ''' F2 arms the edit flag only while no editor is open, so CellBeginEdit lets the edit that
    ''' follows go ahead.
    ''' </summary>
    Private Sub RadGridView1_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles RadGridView1.PreviewKeyDown
        If Not RadGridView1.IsInEditMode Then
            If e.KeyData = Keys.F2 Then m_allowGridEdit = True
        End If
    End Sub

    ''' <summary>
    ''' Typing on a cell arms the flag and starts editing at once, so the key press begins the edit.
    ''' </summary>
    Private Sub RadGridView1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles RadGridView1.KeyPress
        If Not RadGridView1.IsInEditMode Then
            m_allowGridEdit = True
            ' A NullReferenceException from BeginEdit is caught and ignored, so the key press
            ' never raises it.
            Try
                RadGridView1.BeginEdit()
            Catch ex As NullReferenceException
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The three checkbox columns are armed on a single click so their check state can be changed
    ''' without F2 or a double-click.
    ''' </summary>
    Private Sub RadGridView1_CellClick(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView1.CellClick
        If Not e.Column Is Nothing Then
            If e.Column.Name = "columnActive" OrElse e.Column.Name = "columnIsSample" OrElse e.Column.Name = "columnKeepTogether" Then
                m_allowGridEdit = True
            End If
        End If
        ' DirectCast needs the sender to be a GridCellElement. A click on the top-left table
        ' header cell selects every row.
        Dim myCell = DirectCast(sender, Telerik.WinControls.UI.GridCellElement)
        If TypeOf myCell Is Telerik.WinControls.UI.GridTableHeaderCellElement Then
            If TypeOf myCell Is Telerik.WinControls.UI.GridTableHeaderCellElement Then RadGridView1.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' A double-click arms the flag so the edit the grid starts next is allowed.
    ''' </summary>
    Private Sub RadGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView1.CellDoubleClick
        m_allowGridEdit = True
    End Sub

    ''' <summary>
    ''' Moving to a cell whose row Index is -1 (not one of the indexed data rows) allows editing
    ''' there at once. Moving to any other cell clears the flag, so a leftover permission doesn't
    ''' carry over to the new cell.
    ''' </summary>
    Private Sub RadGridView1_CurrentCellChanged(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.CurrentCellChangedEventArgs) Handles RadGridView1.CurrentCellChanged
        If Not e.NewCell Is Nothing Then
            If Not e.NewCell.ColumnInfo Is Nothing Then
                If e.NewCell.RowInfo.Index = -1 Then
                    m_allowGridEdit = True
                Else
                    m_allowGridEdit = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Skipped while m_blockGridEvents is set, so values written in code don't trigger renumbering.
    ''' Toggling IsSample or Active changes which rows count, so question numbers are rebuilt.
    ''' </summary>
    Private Sub RadGridView1_CellValueChanged(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView1.CellValueChanged
        If Not m_blockGridEvents Then
            If e.Column.Name = "columnIsSample" Then
                ' A row marked as a sample gets 0 marks. If that write raises this event again,
                ' columnMarks matches neither branch, so nothing further happens.
                If CBool(e.Value) Then
                    e.Row.Cells("columnMarks").Value = 0
                End If
                ResetQuestionNumbers()
            End If
            If e.Column.Name = "columnActive" Then
                ResetQuestionNumbers()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the gate for the flag. An armed flag lets exactly one edit start and is cleared at
    ''' once. Without it, every edit is cancelled.
    ''' </summary>
    Private Sub RadGridView1_CellBeginEdit(sender As Object, e As Telerik.WinControls.UI.GridViewCellCancelEventArgs) Handles RadGridView1.CellBeginEdit
        If m_allowGridEdit Then
            m_allowGridEdit = False
        Else
            e.Cancel = True
        End If
    End Sub

#End Region

#Region "RadGridView Cell Formatting"

    ''' <summary>
    ''' Flattens question and notes text to one line in the cell so rows keep their height. The full
    ''' text is still shown by the screen tip.
    ''' </summary>
    Private Sub RadGridView1_CellFormatting(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.CellFormattingEventArgs) Handles RadGridView1.CellFormatting
        If e.Column.Name = "columnQuestion" OrElse e.Column.Name = "columnNotes" Then
            If Not e.CellElement.Text Is Nothing Then
                e.CellElement.Text = StringUtilities.StripNewLinesAndTabs(e.CellElement.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs for every visible cell element. Elements are reused as the grid scrolls, so each styled
    ''' property is either set or reset here. The bottom and right 1-pixel grey borders together
    ''' draw the grid lines.
    ''' </summary>
    Private Sub RadGridView1_ViewCellFormatting(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.CellFormattingEventArgs) Handles RadGridView1.ViewCellFormatting
        e.CellElement.DrawBorder = True
        e.CellElement.BorderBoxStyle = Telerik.WinControls.BorderBoxStyle.FourBorders
        e.CellElement.BorderBottomWidth = 1
        e.CellElement.BorderTopWidth = 0
        e.CellElement.BorderLeftWidth = 0
        e.CellElement.BorderRightWidth = 1
        e.CellElement.BorderBottomColor = Color.FromArgb(180, 180, 180)
        e.CellElement.BorderRightColor = Color.FromArgb(180, 180, 180)
        e.CellElement.Padding = New Padding(2, 0, 2, 0)
        ' The checkbox header is tested first so its own check box gets the header font. Other
        ' header cells get the font directly, and all other cells get the cell font.
        If TypeOf e.CellElement Is Telerik.WinControls.UI.GridCheckBoxHeaderCellElement Then
            Dim myCheckboxHeader = TryCast(e.CellElement, Telerik.WinControls.UI.GridCheckBoxHeaderCellElement)
            myCheckboxHeader.CheckBox.Font = m_myGridHeaderFont
        ElseIf TypeOf e.CellElement Is Telerik.WinControls.UI.GridHeaderCellElement Then
            e.CellElement.Font = m_myGridHeaderFont
        Else
            e.CellElement.Font = m_myGridCellFont
        End If
        If TypeOf e.CellElement Is Telerik.WinControls.UI.GridTableHeaderCellElement Then
            e.CellElement.Image = My.Resources.Grid_Select_16x16_scale_125
        End If
        ' Highlights a row header when any cell in its row is selected. For example, in a row with
        ' cells 0 to 4 where only cell 2 is selected, cells 0 and 1 reset the local fill, then
        ' cell 2 sets the colour and the loop exits. A row with no selected cell ends with all
        ' three local values reset.
        If TypeOf e.CellElement Is Telerik.WinControls.UI.GridRowHeaderCellElement Then
            For i = 0 To e.Row.Cells.Count - 1
                If e.Row.Cells(i).IsSelected Then
                    e.CellElement.BackColor = m_gridSelectedRowColor
                    e.CellElement.NumberOfColors = 1
                    e.CellElement.DrawFill = True
                    Exit For
                Else
                    e.CellElement.ResetValue(Telerik.WinControls.VisualElement.BackColorProperty, Telerik.WinControls.ValueResetFlags.Local)
                    e.CellElement.ResetValue(Telerik.WinControls.UI.LightVisualElement.NumberOfColorsProperty, Telerik.WinControls.ValueResetFlags.Local)
                    e.CellElement.ResetValue(Telerik.WinControls.UI.LightVisualElement.DrawFillProperty, Telerik.WinControls.ValueResetFlags.Local)
                End If
            Next
        End If
        ' Read-only data cells get grey text. It is darker on a transparent or ControlLightLight
        ' background and lighter on any other background. Color.Name only matches named colours,
        ' so a background made with FromArgb always takes the lighter branch.
        If TypeOf e.CellElement Is Telerik.WinControls.UI.GridDataCellElement Then
            If Not e.CellElement.ColumnInfo Is Nothing Then
                If e.CellElement.ColumnInfo.ReadOnly Then
                    If e.CellElement.BackColor.Name = "Transparent" OrElse e.CellElement.BackColor.Name = "ControlLightLight" Then
                        e.CellElement.ForeColor = Color.FromArgb(120, 120, 120)
                    Else
                        e.CellElement.ForeColor = Color.FromArgb(220, 220, 220)
                    End If
                Else
                    ' Editable cells drop any grey left on a reused element.
                    e.CellElement.ResetValue(Telerik.WinControls.VisualElement.ForeColorProperty, Telerik.WinControls.ValueResetFlags.Local)
                End If
            End If
        End If
        ' Header, row header, table header and search cells are excluded. Without this, the reset
        ' below would remove the grid-select image just given to the table header cell.
        If Not TypeOf e.CellElement Is Telerik.WinControls.UI.GridRowHeaderCellElement AndAlso
            Not TypeOf e.CellElement Is Telerik.WinControls.UI.GridHeaderCellElement AndAlso
            Not TypeOf e.CellElement Is Telerik.WinControls.UI.GridTableHeaderCellElement AndAlso
            TryCast(e.CellElement, Telerik.WinControls.UI.GridSearchCellElement) Is Nothing Then
            If Not e.Column Is Nothing Then
                ' A status cell shows only a coloured dot for its text value. An unknown or empty
                ' value shows no image, and DrawText is off, so the cell looks empty.
                If e.Column.Name = "columnStatus" Then
                    e.CellElement.ResetValue(Telerik.WinControls.UI.LightVisualElement.ImageProperty, Telerik.WinControls.ValueResetFlags.Local)
                    If Not e.CellElement.Value Is Nothing Then
                        Dim myVal = e.CellElement.Value.ToString
                        Select Case myVal
                            Case "Complete"
                                e.CellElement.Image = My.Resources.Green_Dot_16x16_scale_100
                            Case "Needs Review"
                                e.CellElement.Image = My.Resources.Orange_Dot_16x16_scale_100
                            Case "Under Construction"
                                e.CellElement.Image = My.Resources.Red_Dot_16x16_scale_100
                        End Select
                    End If
                    e.CellElement.DrawText = False
                Else
                    ' Cells in other columns lose the image and hidden-text settings that a reused
                    ' status element may still carry.
                    e.CellElement.ResetValue(Telerik.WinControls.UI.LightVisualElement.ImageProperty, Telerik.WinControls.ValueResetFlags.Local)
                    e.CellElement.ResetValue(Telerik.WinControls.UI.LightVisualElement.DrawTextProperty, Telerik.WinControls.ValueResetFlags.Local)
                End If
            End If
        End If
    End Sub

#End Region

#Region "RadGridView Dropdown Routines"

    ''' <summary>
    ''' Editors are reused between cells, so each handler is removed before it is added. This keeps
    ''' it attached once however many times editing starts.
    ''' </summary>
    Private Sub RadGridView1_CellEditorInitialized(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView1.CellEditorInitialized

        If e.Column.Name = "columnMarks" Then
            Dim myEditor = TryCast(e.ActiveEditor, Telerik.WinControls.UI.GridSpinEditor)
            If Not myEditor Is Nothing Then
                Dim spinEditorElement = TryCast(myEditor.EditorElement, Telerik.WinControls.UI.RadSpinEditorElement)
                RemoveHandler spinEditorElement.TextChanged, AddressOf el_TextChanged
                AddHandler spinEditorElement.TextChanged, AddressOf el_TextChanged
                ' Runs once now so the value first shown in the spin editor is trimmed as well.
                el_TextChanged(spinEditorElement, EventArgs.Empty)
            End If
        End If

        ' The drop-down is kept in m_dropDownListEditorElement for el_PopupOpening. Its three
        ' items are built only while the list is empty, so a reused editor doesn't get duplicates.
        If e.Column.Name = "columnStatus" Then
            Dim dropDownEditor = TryCast(e.ActiveEditor, Telerik.WinControls.UI.RadDropDownListEditor)
            If Not dropDownEditor Is Nothing Then
                m_dropDownListEditorElement = TryCast(dropDownEditor.EditorElement, Telerik.WinControls.UI.RadDropDownListEditorElement)
                m_dropDownListEditorElement.DropDownHeight = 75
                Dim myListItem As Telerik.WinControls.UI.RadListDataItem = Nothing
                ' Each item has an empty Text and an image, so the list shows only the dots. Their
                ' order, 0 Complete, 1 Needs Review, 2 Under Construction, must match
                ' el_SelectedIndexChanged.
                If m_dropDownListEditorElement.Items.Count = 0 Then
                    myListItem = New Telerik.WinControls.UI.RadListDataItem
                    myListItem.Value = "Complete"
                    myListItem.Text = String.Empty
                    myListItem.Image = My.Resources.Green_Dot_16x16_scale_100
                    m_dropDownListEditorElement.Items.Add(myListItem)
                    myListItem = New Telerik.WinControls.UI.RadListDataItem
                    myListItem.Value = "Needs Review"
                    myListItem.Text = String.Empty
                    myListItem.Image = My.Resources.Orange_Dot_16x16_scale_100
                    m_dropDownListEditorElement.Items.Add(myListItem)
                    myListItem = New Telerik.WinControls.UI.RadListDataItem
                    myListItem.Value = "Under Construction"
                    myListItem.Text = String.Empty
                    myListItem.Image = My.Resources.Red_Dot_16x16_scale_100
                    m_dropDownListEditorElement.Items.Add(myListItem)
                End If
                ' Selects the item matching the cell's current status before the user changes it.
                m_dropDownListEditorElement.Value = e.Value
                m_dropDownListEditorElement.SelectedValue = e.Value
                RemoveHandler m_dropDownListEditorElement.PopupOpening, AddressOf el_PopupOpening
                AddHandler m_dropDownListEditorElement.PopupOpening, AddressOf el_PopupOpening
                RemoveHandler m_dropDownListEditorElement.SelectedIndexChanged, AddressOf el_SelectedIndexChanged
                AddHandler m_dropDownListEditorElement.SelectedIndexChanged, AddressOf el_SelectedIndexChanged
            End If
        End If

        ' Every text box editor, in any column, gets the form's own context menu in place of the
        ' hosted control's default one.
        Dim textBoxEditor = TryCast(e.ActiveEditor, Telerik.WinControls.UI.RadTextBoxEditor)
        If Not textBoxEditor Is Nothing Then
            Dim textBoxEditorElement = TryCast(textBoxEditor.EditorElement, Telerik.WinControls.UI.RadTextBoxEditorElement)
            CType(textBoxEditorElement.TextBoxItem, Telerik.WinControls.RadHostItem).HostedControl.ContextMenu = m_myContextMenu
        End If

    End Sub

    ''' <summary>
    ''' Maps the list position back to the status text, using the order in which
    ''' CellEditorInitialized added the items. Any other position, such as -1 for no selection,
    ''' leaves the cell unchanged.
    ''' </summary>
    Private Sub el_SelectedIndexChanged(ByVal sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs)
        Select Case e.Position
            Case 0
                RadGridView1.CurrentCell.Value = "Complete"
            Case 1
                RadGridView1.CurrentCell.Value = "Needs Review"
            Case 2
                RadGridView1.CurrentCell.Value = "Under Construction"
        End Select
    End Sub

    ''' <summary>
    ''' Resizes only the first popup after m_isInitialDropDown is set. Width comes from the editor,
    ''' and height from the 75 set in CellEditorInitialized. For example, a width of 100 with a
    ''' factor of 1.25 gives 125, and a height of 75 gives 93.75, which CInt rounds to 94.
    ''' </summary>
    Private Sub el_PopupOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If m_isInitialDropDown Then
            m_isInitialDropDown = False
            Dim origWidth = m_dropDownListEditorElement.Size.Width
            Dim origHeight = m_dropDownListEditorElement.DropDownHeight
            Dim newWidth = CInt(origWidth * MyGlobalVariables.CurrentInterfaceCounterScaleFactor)
            Dim newHeight = CInt(origHeight * MyGlobalVariables.CurrentInterfaceCounterScaleFactor)
            m_dropDownListEditorElement.Popup.Size = New Drawing.Size(newWidth, newHeight)
        End If
    End Sub

    ''' <summary>
    ''' Strips trailing zeros after the decimal separator of the current culture. "5.500" becomes
    ''' "5.5" and "5.000" becomes "5.", while "50" has no separator and stays as it is. Writing the
    ''' text may raise this event again, but the trimmed text has no trailing zeros, so it stops
    ''' there.
    ''' </summary>
    Private Sub el_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim spinEditorElement = TryCast(sender, Telerik.WinControls.UI.RadSpinEditorElement)
        If spinEditorElement.TextBoxItem.TextBoxControl.Text.Contains(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) Then
            spinEditorElement.TextBoxItem.TextBoxControl.Text = spinEditorElement.TextBoxItem.TextBoxControl.Text.TrimEnd("0"c)
        End If
    End Sub

    ''' <summary>
    ''' For list filter popups opened from a column header, the popup's item at index 1 is collapsed
    ''' if it is a RadMenuItem. Other popup kinds are left as they are.
    ''' </summary>
    Private Sub RadGridView1_FilterPopupInitialized(sender As Object, e As Telerik.WinControls.UI.FilterPopupInitializedEventArgs) Handles RadGridView1.FilterPopupInitialized
        Dim headerCell = TryCast(sender, Telerik.WinControls.UI.GridHeaderCellElement)
        Dim flp = TryCast(e.FilterPopup, Telerik.WinControls.UI.RadListFilterPopup)
        If Not headerCell Is Nothing AndAlso Not flp Is Nothing Then
            Dim ebcmi = TryCast(flp.Items(1), Telerik.WinControls.UI.RadMenuItem)
            If Not ebcmi Is Nothing Then
                ebcmi.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
            End If
        End If
    End Sub

#End Region

#Region "RadGridView Context Menu"

    ''' <summary>
    ''' Finds the default menu items by their English text. The item right after "Conditional
    ''' Formatting" is hidden with it. Under "Search in columns", the entries for the master
    ''' template and the Index and Active columns are hidden.
    ''' </summary>
    Private Sub RadGridView1_ContextMenuOpening(sender As Object, e As Telerik.WinControls.UI.ContextMenuOpeningEventArgs) Handles RadGridView1.ContextMenuOpening
        For i = 0 To e.ContextMenu.Items.Count - 1
            If e.ContextMenu.Items(i).Text = "Conditional Formatting" Then
                e.ContextMenu.Items(i).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                e.ContextMenu.Items(i + 1).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
            End If
            If e.ContextMenu.Items(i).Text = "Search in columns" Then
                Dim myRadMenuItem = DirectCast(e.ContextMenu.Items(i), Telerik.WinControls.UI.RadMenuItem)
                For x = 0 To myRadMenuItem.Items.Count - 1
                    Select Case myRadMenuItem.Items(x).Text
                        Case "Master template", "Index", "Active"
                            myRadMenuItem.Items(x).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    End Select
                Next
            End If
        Next
    End Sub

#End Region

#Region "RadGridView Sorting"

    ''' <summary>
    ''' Takes over sorting only when columnQuestionNumber is among the sort descriptors. Each row
    ''' pair is then compared on that column alone, in that descriptor's direction, and any other
    ''' descriptors are ignored. Otherwise e.Handled is False, so the grid sorts as usual.
    ''' </summary>
    Private Sub RadGridView1_CustomSorting(sender As Object, e As Telerik.WinControls.UI.GridViewCustomSortingEventArgs) Handles RadGridView1.CustomSorting
        Dim index As Integer = -1
        For i = 0 To RadGridView1.SortDescriptors.Count - 1
            If RadGridView1.SortDescriptors(i).PropertyName = "columnQuestionNumber" Then
                index = i
                Exit For
            End If
        Next
        If index = -1 Then
            e.Handled = False
        Else
            e.SortResult = StringUtilities.SortCompare(e.Row1.Cells("columnQuestionNumber").Value, e.Row2.Cells("columnQuestionNumber").Value, RadGridView1.SortDescriptors.Item(index).Direction)
        End If
    End Sub

    ''' <summary>
    ''' Each change to grouping starts with every group collapsed.
    ''' </summary>
    Private Sub RadGridView1_GroupByChanged(sender As Object, e As Telerik.WinControls.UI.GridViewCollectionChangedEventArgs) Handles RadGridView1.GroupByChanged
        RadGridView1.MasterTemplate.CollapseAllGroups()
    End Sub

#End Region

#Region "Grid Data"

#Region "Loading Data"

    ''' <summary>
    ''' The order is fixed: convert the test items, fill the grid, then add the undo entry so it is
    ''' made after the grid holds the data. The Finally block restores both cursors even if loading
    ''' throws.
    ''' </summary>
    Public Sub ShowData()
        UseWaitCursor = True
        Try
            'Get data.
            ProgressStart("Please wait while your test items are loaded in the design editor.")

            Dim myDataItems = TestCollectionToDataCollection()

            DataCollectionToGrid(myDataItems)

            AddUndo()

            ProgressClose()

        Finally
            UseWaitCursor = False
            RadGridView1.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Copies each of OriginalTestItems into a new DataItem in the same order. An empty source
    ''' returns an empty collection.
    ''' </summary>
    Private Function TestCollectionToDataCollection() As TCollection(Of DataItem)
        Dim myList = New TCollection(Of DataItem)
        Dim kk As Integer = 0
        If Me.OriginalTestItems.Count > 0 Then
            ' jj is always i + 1, so ItemIndex is the 1-based position. OriginalIndex keeps the
            ' 0-based position in OriginalTestItems.
            Dim jj As Integer = 1
            For i = 0 To Me.OriginalTestItems.Count - 1
                Dim myTestItem = Me.OriginalTestItems(i)
                Dim myDataItem = New DataItem
                myDataItem.IsActive = myTestItem.IsActive
                myDataItem.Status = myTestItem.Status
                myDataItem.ItemIndex = jj
                myDataItem.QuestionNumber = myTestItem.QuestionNumber
                myDataItem.MyType = myTestItem.MyInternalName
                myDataItem.MyTypeCountOfTotal = myTestItem.MyTypeCountOfTotal
                myDataItem.MarksValue = myTestItem.MarksValue
                myDataItem.IsSample = myTestItem.IsSample
                myDataItem.KeepTogether = myTestItem.KeepTogether
                myDataItem.HasKeepTogether = myTestItem.HasKeepTogether
                myDataItem.Level = myTestItem.Level
                myDataItem.Category = myTestItem.Category
                myDataItem.Group = myTestItem.Group
                myDataItem.Objective = myTestItem.Objective
                myDataItem.Standard = myTestItem.Standard
                myDataItem.Tag1 = myTestItem.Tag
                myDataItem.Tag2 = myTestItem.Tag2
                myDataItem.Tag3 = myTestItem.Tag3
                myDataItem.Notes = myTestItem.Notes
                myDataItem.HasPicture = myTestItem.HasPicture
                myDataItem.Question = myTestItem.TextString1
                myDataItem.IsQuestion = myTestItem.IsQuestion
                myDataItem.OriginalIndex = i
                myDataItem.IsNumberingRestart = myTestItem.IsNumberingRestart
                myDataItem.MyTypeCount = myTestItem.MyTypeCount
                myDataItem.Index = myTestItem.Index
                myDataItem.ItemGuid = myTestItem.ItemGuid
                myList.Add(myDataItem)
                jj = jj + 1
                kk = kk + 1
                ' Every 100 items, the progress display is repainted and pending messages are
                ' processed, so the window stays responsive. With 250 items, this happens after
                ' the 100th and the 200th. It only happens while MyProgress exists.
                If kk = 100 Then
                    kk = 0
                    If Not MyProgress Is Nothing Then
                        MyProgress.Refresh()
                        Application.DoEvents()
                    End If
                End If
            Next
        End If
        Return myList
    End Function

#End Region

#End Region

End Class
