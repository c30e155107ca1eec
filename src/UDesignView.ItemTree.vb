Imports Telerik.WinControls
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking

Partial Public Class UDesignView
    Inherits UserControl

#Region "Declarations"

    ''' <summary>
    ''' The item kinds the tree offers, by internal name, in the order shown: questions first, then
    ''' the items that lay out the test.
    ''' </summary>
    Private Shared ReadOnly QuestionKinds As String() = {"Multiple Choice", "True False", "Short Answer", "Long Answer",
        "Fill-in-the-Blanks", "Matching", "Order", "List", "List with Prompts", "Statements", "Checklist", "Multi-Part",
        "Table (Question)", "Diagram"}
    Private Shared ReadOnly DesignKinds As String() = {"Section Title", "Instructions", "Text Block", "Text Block with Border",
        "Picture", "Table (Design)", "Divider", "Vertical Spacing", "Page Break", "Numbering Restart", "Begin Group", "End Group"}

    ''' <summary>
    ''' When set, the tree leaves out the item kinds that this edition offers only for evaluation.
    ''' </summary>
    Private m_hideEvaluationKinds As Boolean

#End Region

#Region "Tree of Item Kinds"

    ''' <summary>
    ''' Fills the tree with two branches of item kinds. Each leaf carries the internal name of its
    ''' kind in ItemInternalName; the branches carry none.
    ''' </summary>
    Private Sub LoadTreeItems()
        RadTreeViewItems.BeginUpdate()
        RadTreeViewItems.Nodes.Clear()
        AddTreeBranch("Questions", QuestionKinds)
        AddTreeBranch("Design Items", DesignKinds)
        RadTreeViewItems.EndUpdate()
        RadTreeViewItems.ExpandAll()
        CommandBarButtonShowEval.Enabled = m_hideEvaluationKinds
        CommandBarButtonHideEval.Enabled = Not m_hideEvaluationKinds
    End Sub

    Private Sub AddTreeBranch(text As String, kinds As String())
        Dim branch As New MyRadTreeNode(text)
        For Each kind As String In kinds
            If m_hideEvaluationKinds AndAlso RadFormWorkspace.GetItemReferenceIsEvaluationItem(kind) Then Continue For
            branch.Nodes.Add(New MyRadTreeNode(kind) With {.ItemInternalName = kind})
        Next
        If branch.Nodes.Count > 0 Then RadTreeViewItems.Nodes.Add(branch)
    End Sub

    ''' <summary>
    ''' Adds an item of the node's kind; a branch node adds nothing.
    ''' </summary>
    Private Sub AddItemFromNode(node As RadTreeNode)
        Dim kindNode As MyRadTreeNode = TryCast(node, MyRadTreeNode)
        If kindNode Is Nothing OrElse kindNode.ItemInternalName = String.Empty Then Return
        AddNewItem(kindNode.ItemInternalName)
    End Sub

    ''' <summary>
    ''' Adds a new item of the kind just after the current item (at the top of an empty test) as one
    ''' undoable insert, and opens it in the editor.
    ''' </summary>
    Private Sub AddNewItem(internalName As String)
        Dim newItem As TestItem = NewTestItem(internalName)
        If newItem Is Nothing Then Return
        ' The open item is written back before the current index moves to the new item.
        UpdateCurrentUTestItem()
        Dim index As Integer = If(TestItems.Count = 0, 0, CurrentDataItemIndex + 1)
        Dim command As New InsertCommand
        command.Name = "InsertItem"
        command.Description = "Add Item"
        command.Items.Add(newItem)
        command.ItemIndexes.Add(index)
        Try
            RadFormWorkspace.LockApplication(True)
            CurrentDataItemIndex = index
            DoInsertCommand(command)
            AddUndo(command)
            RadSelectCurrentGridRow()
            UpdateCommandState()
        Finally
            RadFormWorkspace.LockApplication(False)
        End Try
    End Sub

    ''' <summary>
    ''' A new item of the kind with that internal name, or Nothing for a name no kind has.
    ''' </summary>
    Private Shared Function NewTestItem(internalName As String) As TestItem
        Select Case internalName
            Case "Multiple Choice" : Return New ItemMultipleChoice()
            Case "True False" : Return New ItemTrueFalse()
            Case "Short Answer" : Return New ItemShortAnswer()
            Case "Long Answer" : Return New ItemLongAnswer()
            Case "Fill-in-the-Blanks" : Return New ItemFillBlank()
            Case "Matching" : Return New ItemMatching()
            Case "Order" : Return New ItemOrder()
            Case "List" : Return New ItemList()
            Case "List with Prompts" : Return New ItemListWithPrompts()
            Case "Statements" : Return New ItemStatements()
            Case "Checklist" : Return New ItemChecklist()
            Case "Multi-Part" : Return New ItemMultiPart()
            Case "Table (Question)" : Return New ItemTableQuestion()
            Case "Diagram" : Return New ItemDiagram()
            Case "Section Title" : Return New ItemSectionTitle()
            Case "Instructions" : Return New ItemInstructions()
            Case "Text Block" : Return New ItemTextBlock()
            Case "Text Block with Border" : Return New ItemTextBlockBorder()
            Case "Picture" : Return New ItemPicture()
            Case "Table (Design)" : Return New ItemTableDesign()
            Case "Divider" : Return New ItemDivider()
            Case "Vertical Spacing" : Return New ItemSpacing()
            Case "Page Break" : Return New ItemPageBreak()
            Case "Numbering Restart" : Return New ItemNumbering()
            Case "Begin Group" : Return New ItemBeginGroup()
            Case "End Group" : Return New ItemEndGroup()
            Case Else : Return Nothing
        End Select
    End Function

    Private Sub RadTreeViewItems_KeyUp(sender As Object, e As KeyEventArgs) Handles RadTreeViewItems.KeyUp
        If e.KeyCode = Keys.Enter Then AddItemFromNode(RadTreeViewItems.SelectedNode)
    End Sub

    Private Sub RadTreeViewItems_NodeMouseDoubleClick(sender As Object, e As RadTreeViewEventArgs) Handles RadTreeViewItems.NodeMouseDoubleClick
        AddItemFromNode(e.Node)
    End Sub

    Private Sub CommandBarButtonCollapseAll_Click(sender As Object, e As EventArgs) Handles CommandBarButtonCollapseAll.Click
        RadTreeViewItems.CollapseAll()
    End Sub

    Private Sub CommandBarButtonExpandAll_Click(sender As Object, e As EventArgs) Handles CommandBarButtonExpandAll.Click
        RadTreeViewItems.ExpandAll()
    End Sub

    Private Sub CommandBarButtonShowEval_Click(sender As Object, e As EventArgs) Handles CommandBarButtonShowEval.Click
        m_hideEvaluationKinds = False
        LoadTreeItems()
    End Sub

    Private Sub CommandBarButtonHideEval_Click(sender As Object, e As EventArgs) Handles CommandBarButtonHideEval.Click
        m_hideEvaluationKinds = True
        LoadTreeItems()
    End Sub

#End Region

#Region "Undo and Redo of Moves"

    ''' <summary>
    ''' Moves the items back: a move up is undone by moving the same items, now one place higher,
    ''' down again, and the other way round.
    ''' </summary>
    Private Sub UndoMoveCommand(command As MyCommand)
        Dim moveCommand As MoveCommand = CType(command, MoveCommand)
        Dim shift As Integer = If(moveCommand.Name = "MoveUp", -1, 1)
        Dim inverse As New MoveCommand
        inverse.CurrentItemIndex = moveCommand.CurrentItemIndex + shift
        For Each index As Integer In moveCommand.ItemIndexes
            inverse.ItemIndexes.Add(index + shift)
        Next
        If shift = -1 Then DoMoveDownCommand(inverse) Else DoMoveUpCommand(inverse)
        ' The editor may hold another item by now, so the item at the current index is shown.
        ShowItem(False)
    End Sub

    Private Sub RedoMoveCommand(command As MyCommand)
        If command.Name = "MoveUp" Then DoMoveUpCommand(command) Else DoMoveDownCommand(command)
        ShowItem(False)
    End Sub

#End Region

#Region "Command and Navigation State"

    Private Sub UpdateCommandState()
        Dim hasItems As Boolean = TestItems.Count > 0
        CommandBarButtonSelectQuestions.Enabled = hasItems
        CommandBarButtonSelectActive.Enabled = hasItems
        CommandBarButtonSelectAll.Enabled = hasItems
        CommandBarButtonDesignEdit.Enabled = hasItems
        RadFormWorkspace.UpdateDesignUndoButtonState()
    End Sub

    ''' <summary>
    ''' Shows where the current item stands and which way the buttons can go. With "Navigate active"
    ''' checked the buttons step over inactive items.
    ''' </summary>
    Private Sub UpdateNavigationState()
        Dim count As Integer = TestItems.Count
        Dim index As Integer = CurrentDataItemIndex
        If count = 0 OrElse index < 0 OrElse index >= count Then
            RadLabelNavPosition.Text = "0 of 0"
            RadLabelNavType.Text = String.Empty
            RadLabelNavInfo.Text = String.Empty
            RadButtonNavFirst.Enabled = False
            RadButtonNavPrevious.Enabled = False
            RadButtonNavNext.Enabled = False
            RadButtonNavLast.Enabled = False
            Return
        End If
        Dim item As TestItem = TestItems(index)
        RadLabelNavPosition.Text = CStr(index + 1) & " of " & CStr(count)
        RadLabelNavType.Text = item.MyInternalName & " " & item.MyTypeCountOfTotal
        If Not item.IsActive Then
            RadLabelNavInfo.Text = "Inactive"
        ElseIf item.IsQuestion AndAlso item.QuestionNumber <> String.Empty Then
            RadLabelNavInfo.Text = "Question " & item.QuestionNumber
        Else
            RadLabelNavInfo.Text = String.Empty
        End If
        RadButtonNavFirst.Enabled = IsNavigationTarget(GetNavigationIndex(RadButtonNavFirst))
        RadButtonNavPrevious.Enabled = IsNavigationTarget(GetNavigationIndex(RadButtonNavPrevious))
        RadButtonNavNext.Enabled = IsNavigationTarget(GetNavigationIndex(RadButtonNavNext))
        RadButtonNavLast.Enabled = IsNavigationTarget(GetNavigationIndex(RadButtonNavLast))
    End Sub

    Private Function IsNavigationTarget(index As Integer) As Boolean
        Return index > -1 AndAlso index <> CurrentDataItemIndex
    End Function

    ''' <summary>
    ''' The index the navigation button leads to, or -1 when there is none.
    ''' </summary>
    Private Function GetNavigationIndex(button As Control) As Integer
        Dim count As Integer = TestItems.Count
        Dim first As Integer = 0, last As Integer = count - 1, [step] As Integer = 1
        If button Is RadButtonNavFirst Then
            [step] = 1
        ElseIf button Is RadButtonNavLast Then
            first = count - 1 : last = 0 : [step] = -1
        ElseIf button Is RadButtonNavNext Then
            first = CurrentDataItemIndex + 1
        Else
            first = CurrentDataItemIndex - 1 : last = 0 : [step] = -1
        End If
        For i As Integer = first To last Step [step]
            If Not RadCheckBoxNavActive.IsChecked OrElse TestItems(i).IsActive Then Return i
        Next
        Return -1
    End Function

    Private Sub RadButtonNav_Click(sender As Object, e As EventArgs) Handles RadButtonNavFirst.Click, RadButtonNavPrevious.Click, RadButtonNavNext.Click, RadButtonNavLast.Click
        Dim index As Integer = GetNavigationIndex(CType(sender, Control))
        If index > -1 Then MoveTo(index)
    End Sub

    ''' <summary>
    ''' Items may have been made active or inactive in the grid since the buttons were last set, so
    ''' their state is brought up to date as the mouse reaches them.
    ''' </summary>
    Private Sub RadButtonNav_MouseEnter(sender As Object, e As EventArgs) Handles RadButtonNavFirst.MouseEnter, RadButtonNavPrevious.MouseEnter, RadButtonNavNext.MouseEnter, RadButtonNavLast.MouseEnter
        UpdateNavigationState()
    End Sub

    Private Sub RadCheckBoxNavActive_ToggleStateChanged(sender As Object, args As StateChangedEventArgs) Handles RadCheckBoxNavActive.ToggleStateChanged
        UpdateNavigationState()
    End Sub

    Private Sub GetNavBarScaledImages()
        ScaledImages.GetButtonScaledImage(RadButtonNavFirst, 24)
        ScaledImages.GetButtonScaledImage(RadButtonNavPrevious, 24)
        ScaledImages.GetButtonScaledImage(RadButtonNavNext, 24)
        ScaledImages.GetButtonScaledImage(RadButtonNavLast, 24)
    End Sub

#End Region

#Region "Screen Tips"

    Private Shared Function NewScreenTip(caption As String, text As String) As RadOffice2007ScreenTipElement
        Dim screenTip As New RadOffice2007ScreenTipElement()
        screenTip.CaptionLabel.Text = caption
        screenTip.MainTextLabel.Text = text
        Return screenTip
    End Function

    Private Sub AddCommandBarItemsScreenTipsAndShortcuts()
        CommandBarButtonCollapseAll.ScreenTip = NewScreenTip("Collapse All", "Collapse all the item groups.")
        CommandBarButtonExpandAll.ScreenTip = NewScreenTip("Expand All", "Expand all the item groups.")
        CommandBarButtonShowEval.ScreenTip = NewScreenTip("Show Evaluation Items", "Show the item types that your edition offers for evaluation only.")
        CommandBarButtonHideEval.ScreenTip = NewScreenTip("Hide Evaluation Items", "Hide the item types that your edition offers for evaluation only.")
    End Sub

    Private Sub AddCommandBarDesignLayoutScreenTipsAndShortcuts()
        CommandBarButtonSelectQuestions.ScreenTip = NewScreenTip("Select Questions", "Select every question in the list.")
        CommandBarButtonSelectActive.ScreenTip = NewScreenTip("Select Active", "Select every active item in the list.")
        CommandBarButtonSelectAll.ScreenTip = NewScreenTip("Select All", "Select every item in the list.")
        CommandBarDropDownButtonColumns.ScreenTip = NewScreenTip("Columns", "Show all columns, hide the empty ones, or choose the columns to show.")
        CommandBarButtonDesignEdit.ScreenTip = NewScreenTip("Design Editor", "Edit the layout of the whole test in the design editor.")
    End Sub

    Private Sub AddNavigationScreenTipsAndShortcuts()
        RadButtonNavFirst.ButtonElement.ScreenTip = NewScreenTip("First Item", "Go to the first item.")
        RadButtonNavPrevious.ButtonElement.ScreenTip = NewScreenTip("Previous Item", "Go to the previous item.")
        RadButtonNavNext.ButtonElement.ScreenTip = NewScreenTip("Next Item", "Go to the next item.")
        RadButtonNavLast.ButtonElement.ScreenTip = NewScreenTip("Last Item", "Go to the last item.")
    End Sub

    ''' <summary>
    ''' Screen tips appear 400 ms after hovering, in the view's font.
    ''' </summary>
    Private Sub Bars_ScreenTipNeeded(sender As Object, e As ScreenTipNeededEventArgs) Handles RadCommandBarItems.ScreenTipNeeded, RadCommandBarDesignLayout.ScreenTipNeeded,
        RadButtonNavFirst.ScreenTipNeeded, RadButtonNavPrevious.ScreenTipNeeded, RadButtonNavNext.ScreenTipNeeded, RadButtonNavLast.ScreenTipNeeded
        e.Delay = 400
        Dim screenTip = TryCast(e.Item.ScreenTip, RadOffice2007ScreenTipElement)
        If screenTip IsNot Nothing Then
            screenTip.PrepareRadScreenTip(Font)
        End If
    End Sub

#End Region

#Region "Design Layout Commands"

    Private Sub CommandBarButtonSelectQuestions_Click(sender As Object, e As EventArgs) Handles CommandBarButtonSelectQuestions.Click
        SelectRows(Function(row) CBool(row.Cells("columnIsQuestion").Value))
    End Sub

    Private Sub CommandBarButtonSelectActive_Click(sender As Object, e As EventArgs) Handles CommandBarButtonSelectActive.Click
        SelectRows(Function(row) CBool(row.Cells("columnActive").Value))
    End Sub

    Private Sub CommandBarButtonSelectAll_Click(sender As Object, e As EventArgs) Handles CommandBarButtonSelectAll.Click
        SelectRows(Function(row) True)
    End Sub

    ''' <summary>
    ''' Selects the rows that match; the item in the editor stays open.
    ''' </summary>
    Private Sub SelectRows(match As Func(Of GridViewRowInfo, Boolean))
        m_delaySelectionUpdates = True
        RadGridView1.ClearSelection()
        For Each row As GridViewRowInfo In RadGridView1.Rows
            row.IsSelected = match(row)
        Next
        m_delaySelectionUpdates = False
    End Sub

    Private Sub CommandBarButtonDesignEdit_Click(sender As Object, e As EventArgs) Handles CommandBarButtonDesignEdit.Click
        DesignEdit()
    End Sub

#End Region

#Region "Grid Columns"

    ''' <summary>
    ''' Restores the saved order, visibility and width of the columns and the hide-empty choice.
    ''' </summary>
    Private Sub LoadGridColumnPositions()
        m_isHideEmptyColumns = RadFormWorkspace.AppSettings.MyGridColumns.DesignViewHideEmpty
        ' Entries were saved in column order, so each move puts a column at its saved place without
        ' displacing those already placed.
        For Each colInfo As GridColumnInfo In RadFormWorkspace.AppSettings.MyGridColumns.DesignView
            Dim dataCol As GridViewDataColumn = RadGridView1.Columns(colInfo.Name)
            If dataCol Is Nothing OrElse IsColPermanentlyNotVisible(colInfo.Name) Then Continue For
            dataCol.IsVisible = colInfo.IsVisible
            If colInfo.Width <> 0 Then dataCol.Width = ScalingUtilities.ScaleInterfaceValue(colInfo.Width)
            If colInfo.ColumnIndex < RadGridView1.Columns.Count AndAlso dataCol.Index <> colInfo.ColumnIndex Then
                RadGridView1.Columns.Move(dataCol.Index, colInfo.ColumnIndex)
            End If
        Next
    End Sub

    Private Sub SaveGridColumnPositions()
        Dim colInfoCollection As New TCollection(Of GridColumnInfo)
        For Each col As GridViewDataColumn In RadGridView1.Columns
            If Not IsColPermanentlyNotVisible(col.Name) Then
                Dim colInfo As New GridColumnInfo
                colInfo.ColumnIndex = col.Index
                colInfo.Name = col.Name
                colInfo.HeaderText = col.HeaderText
                colInfo.IsVisible = col.IsVisible
                colInfo.Width = CInt(col.Width * MyGlobalVariables.CurrentInterfaceCounterScaleFactor)
                colInfoCollection.Add(colInfo)
            End If
        Next
        RadFormWorkspace.AppSettings.MyGridColumns.DesignView = colInfoCollection
        RadFormWorkspace.AppSettings.MyGridColumns.DesignViewHideEmpty = m_isHideEmptyColumns
    End Sub

    ''' <summary>
    ''' While the view loads, column changes are refused, except the restore of the saved positions,
    ''' which runs with loading switched off.
    ''' </summary>
    Private Sub RadGridView1_ColumnsCollectionChanging(sender As Object, e As NotifyCollectionChangingEventArgs)
        If m_isLoading Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Keeps the column order the user makes by dragging.
    ''' </summary>
    Private Sub RadGridView1_ColumnsCollectionChanged(sender As Object, e As NotifyCollectionChangedEventArgs)
        If m_isLoading Then Return
        SaveGridColumnPositions()
    End Sub

    Private Sub RadMenuItemShowAll_Click(sender As Object, e As EventArgs) Handles RadMenuItemShowAll.Click
        m_isHideEmptyColumns = False
        For Each col As GridViewColumn In RadGridView1.Columns
            If Not IsColPermanentlyNotVisible(col.Name) Then col.IsVisible = True
        Next
    End Sub

    Private Sub RadMenuItemHideEmpty_Click(sender As Object, e As EventArgs) Handles RadMenuItemHideEmpty.Click
        m_isHideEmptyColumns = True
        HideEmptyColumns()
    End Sub

    Private Sub RadMenuItemSpecify_Click(sender As Object, e As EventArgs) Handles RadMenuItemSpecify.Click
        m_isHideEmptyColumns = False
        Dim colInfoCollection As New TCollection(Of GridColumnInfo)
        For Each col As GridViewColumn In RadGridView1.Columns
            If Not IsColPermanentlyNotVisible(col.Name) Then
                colInfoCollection.Add(New GridColumnInfo With {.Name = col.Name, .HeaderText = col.HeaderText, .IsVisible = col.IsVisible})
            End If
        Next
        Using frmColumns As New FormSelectColumns(colInfoCollection)
            If frmColumns.ShowDialog(Me) = DialogResult.OK Then
                For Each colInfo As GridColumnInfo In frmColumns.ColumnInfoCollection
                    RadGridView1.Columns(colInfo.Name).IsVisible = colInfo.IsVisible
                Next
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Hides each column that no row fills and shows the others.
    ''' </summary>
    Private Sub HideEmptyColumns()
        For Each col As GridViewColumn In RadGridView1.Columns
            If Not IsColPermanentlyNotVisible(col.Name) Then col.IsVisible = ColumnHasData(col.Name)
        Next
    End Sub

    ''' <summary>
    ''' Nothing, an empty string and the "------" placeholder all count as no data.
    ''' </summary>
    Private Function ColumnHasData(columnName As String) As Boolean
        For Each row As GridViewRowInfo In RadGridView1.Rows
            Dim value As Object = row.Cells(columnName).Value
            If value IsNot Nothing AndAlso value.ToString <> String.Empty AndAlso value.ToString <> "------" Then Return True
        Next
        Return False
    End Function

    Private Shared Function IsColPermanentlyNotVisible(columnName As String) As Boolean
        Return columnName = "columnIsQuestion"
    End Function

#End Region

#Region "Grid Events"

    ''' <summary>
    ''' F2 allows an edit only when no cell is being edited.
    ''' </summary>
    Private Sub RadGridView1_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles RadGridView1.PreviewKeyDown
        If Not RadGridView1.IsInEditMode AndAlso e.KeyData = Keys.F2 Then m_allowGridEdit = True
    End Sub

    ''' <summary>
    ''' Header cells get the same right border as the data cells, so the columns line up.
    ''' </summary>
    Private Sub RadGridView1_ViewCellFormatting(sender As Object, e As CellFormattingEventArgs) Handles RadGridView1.ViewCellFormatting
        If TypeOf e.CellElement Is GridHeaderCellElement Then
            e.CellElement.DrawBorder = True
            e.CellElement.BorderBoxStyle = BorderBoxStyle.FourBorders
            e.CellElement.BorderRightWidth = 1
            e.CellElement.BorderRightColor = RadFormWorkspace.MyThemeColorGray1
        End If
    End Sub

    ''' <summary>
    ''' Row elements are reused as the grid scrolls, so the grey text of inactive items is set again
    ''' for every row shown.
    ''' </summary>
    Private Sub RadGridView1_ViewRowFormatting(sender As Object, e As RowFormattingEventArgs) Handles RadGridView1.ViewRowFormatting
        If TypeOf e.RowElement.RowInfo IsNot GridViewDataRowInfo Then Return
        If CBool(e.RowElement.RowInfo.Cells("columnActive").Value) Then
            e.RowElement.ResetValue(VisualElement.ForeColorProperty, ValueResetFlags.Local)
        Else
            e.RowElement.ForeColor = SystemColors.GrayText
        End If
    End Sub

#End Region

#Region "Dock"

    ''' <summary>
    ''' The dock's own context menus never open.
    ''' </summary>
    Private Sub menuService_ContextMenuDisplaying(sender As Object, e As ContextMenuDisplayingEventArgs)
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' No window can be dragged out of its place.
    ''' </summary>
    Private Sub service_Starting(sender As Object, e As StateServiceStartingEventArgs)
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' An auto-hidden window does not pop up: a click on its tab docks it again.
    ''' </summary>
    Private Sub RadDock1_AutoHideWindowDisplaying(sender As Object, e As AutoHideWindowDisplayingEventArgs) Handles RadDock1.AutoHideWindowDisplaying
        e.Cancel = True
        e.NewWindow.DockState = DockState.Docked
    End Sub

#End Region

#Region "Close"

    ''' <summary>
    ''' Saves the layout of the view (panel ratios, spelling dialog place, grid columns) and closes
    ''' the open editor.
    ''' </summary>
    Public Sub Close()
        SaveGridColumnPositions()
        With RadFormWorkspace.MyPositionSize
            .DesignViewLocationSize.SplitterRatio1 = ToolWindowItems.TabStrip.SizeInfo.RelativeRatio.Width
            .DesignViewLocationSize.SplitterRatio3 = ToolWindowDesign.TabStrip.SizeInfo.RelativeRatio.Width
            .DesignViewSpellCheckLocationSize.Left = CInt(m_spellCheckLocation.X / MyGlobalVariables.CurrentInterfaceScaleFactor)
            .DesignViewSpellCheckLocationSize.Top = CInt(m_spellCheckLocation.Y / MyGlobalVariables.CurrentInterfaceScaleFactor)
        End With
        If CurrentUTestItem IsNot Nothing Then ClearCurrentTestItem()
    End Sub

#End Region

End Class
