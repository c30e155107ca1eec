' Reorders, copies, cuts and randomizes test items in the design view, working on the TestItems
' collection through rows of the Telerik grid (RadGridView1) or of the parallel shadow grid
' (m_shadowGrid), whose ColumnItemIndex values are 1-based positions in TestItems. Moves and cuts
' are wrapped in MoveCommand or CutCommand objects: a Create or Cut method records the indexes,
' runs the matching Do method while the application is locked, and then registers the command with
' AddUndo. GetGroupingInfo writes the IsInGroup and DoNotRandomizeQuestionElements flags that the
' RandomizeQuestionElements methods read, so it has to run first for those flags to match the
' current groups. After the collection changes, UpdateAll and related refresh calls rebuild the
' view from TestItems.
Imports System.ComponentModel
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports ZallaLor.RalleFen.Utilities
Imports ZallaLor.RalleFen.Utilities.DialogUtils
Imports System.Math
Imports Keyoti.RapidSpell
Imports System.Text.RegularExpressions
Imports Telerik.WinControls.UI
Imports System.Collections.Generic
Imports Keyoti.RapidSpell.HtmlAgilityPack
Imports Keyoti.RapidSpell.HtmlAgilityPack.HtmlDocument
Imports Keyoti.RapidSpell.HtmlAgilityPack.HtmlNode
Imports System.Windows.Forms

Partial Public Class UDesignView
    Inherits UserControl

#Region " Private Members "


#End Region 'Private Members

#Region " Private Methods "

    ''' <summary>
    ''' Randomize questions and/or design blocks in any selected groups.
    ''' </summary>
    Private Sub RandomizePositionForSelectedInGroups(ByVal includeDesignItems As Boolean)

        ' Only selected rows are gathered, so a group is shuffled only when its Begin Group and
        ' End Group rows are both part of the selection.
        Dim selectedShadowRowsWithGroups As New List(Of ShadowGridRow)
        For Each shadowRow As ShadowGridRow In m_shadowGrid
            If shadowRow.IsSelected Then
                selectedShadowRowsWithGroups.Add(shadowRow)
            End If
        Next
        ' With nothing selected there is nothing to shuffle and TestItems is left untouched.
        If selectedShadowRowsWithGroups.Count = 0 Then Exit Sub

        ' These two lists run in parallel: entry k of currentGroupItems is a clone of the item
        ' found at TestItems position currentGroupIndexes(k). The positions are added in the
        ' shadow grid's row order, which the remove and insert steps below rely on being
        ' ascending.
        Dim currentGroupItems As New ArrayList
        Dim currentGroupIndexes As New ArrayList
        Dim index As Integer
        Dim i As Integer
        Dim ti As TestItem
        Dim inGroup As Boolean
        Dim beginGroup As ItemBeginGroup
        Dim groupType As String
        ' beginGroup and groupType carry over from a Begin Group row to every row after it, until
        ' the next Begin Group row replaces them.
        beginGroup = Nothing
        groupType = String.Empty

        For Each shadowRow As ShadowGridRow In selectedShadowRowsWithGroups
            Select Case shadowRow.ColumnType
                ' An End Group row closes the group. The collected items are taken out, shuffled,
                ' and put back into the same set of positions, so items outside the group and
                ' unselected items inside it do not move.
                Case "End Group"
                    inGroup = False
                    ' Removal runs from the highest position down, so each removal leaves the
                    ' lower positions still to be removed unchanged.
                    For i = currentGroupIndexes.Count - 1 To 0 Step -1
                        index = CInt(currentGroupIndexes(i))
                        TestItems.RemoveAt(index)
                    Next

                    ' Only the order of the item list changes here. The index list is not
                    ' shuffled, so the group's items end up spread over the same slots as before.
                    currentGroupItems = RandomizeObjects(currentGroupItems)

                    ' Inserting at ascending positions rebuilds the original slots. For example,
                    ' with positions 3, 5 and 6 removed from eight items, inserting at 3, then 5,
                    ' then 6 puts each shuffled item back where a removed one stood.
                    For i = 0 To currentGroupItems.Count - 1
                        index = CInt(currentGroupIndexes(i))
                        ti = CType(currentGroupItems.Item(i), TestItem)
                        TestItems.Insert(index, ti)
                    Next

                    currentGroupItems.Clear()
                    currentGroupIndexes.Clear()
                    Continue For
                Case "Begin Group"
                    currentGroupItems.Clear()
                    currentGroupIndexes.Clear()
                    ' ColumnItemIndex is 1-based, so subtracting 1 gives the TestItems position.
                    index = shadowRow.ColumnItemIndex - 1
                    ' CType throws if the item at this position is not an ItemBeginGroup, so a
                    ' "Begin Group" row has to point at one.
                    beginGroup = CType(TestItems(index), ItemBeginGroup)

                    ' The two flags are mapped to a mode. Neither flag set gives "All". Only
                    ' NoRandomizeDesignItems gives "Questions". Only NoRandomizeQuestions gives
                    ' "DesignItems". Both flags set gives "Nothing", in which case the group is
                    ' left as it is.
                    If Not beginGroup.NoRandomizeDesignItems AndAlso Not beginGroup.NoRandomizeQuestions Then
                        groupType = "All"
                    End If
                    If beginGroup.NoRandomizeDesignItems AndAlso Not beginGroup.NoRandomizeQuestions Then
                        groupType = "Questions"
                    End If
                    If Not beginGroup.NoRandomizeDesignItems AndAlso beginGroup.NoRandomizeQuestions Then
                        groupType = "DesignItems"
                    End If
                    If beginGroup.NoRandomizeDesignItems AndAlso beginGroup.NoRandomizeQuestions Then
                        groupType = "Nothing"
                    End If
                    inGroup = True
                    Continue For
            End Select

            ' Inside a group, each row is collected (as a clone plus its position) only if the
            ' group's mode and includeDesignItems both allow it.
            If inGroup Then
                Select Case groupType
                    Case "All"
                        ' In "All" mode, design items join the shuffle only when
                        ' includeDesignItems is True. Otherwise only question rows are collected.
                        If Not includeDesignItems Then
                            If shadowRow.ColumnIsQuestion Then
                                index = shadowRow.ColumnItemIndex - 1
                                currentGroupItems.Add(TestItems(index).Clone)
                                currentGroupIndexes.Add(index)
                            End If
                        Else
                            index = shadowRow.ColumnItemIndex - 1
                            currentGroupItems.Add(TestItems(index).Clone)
                            currentGroupIndexes.Add(index)
                        End If
                    ' "Questions" mode collects question rows whatever includeDesignItems says.
                    Case "Questions"
                        If shadowRow.ColumnIsQuestion Then
                            index = shadowRow.ColumnItemIndex - 1
                            currentGroupItems.Add(TestItems(index).Clone)
                            currentGroupIndexes.Add(index)
                        End If
                    ' "DesignItems" mode collects non-question rows, and only when the caller
                    ' asked for design items. Without that, the group collects nothing.
                    Case "DesignItems"
                        If includeDesignItems AndAlso Not shadowRow.ColumnIsQuestion Then
                            index = shadowRow.ColumnItemIndex - 1
                            currentGroupItems.Add(TestItems(index).Clone)
                            currentGroupIndexes.Add(index)
                        End If
                    ' A "Nothing" group collects no rows, so its End Group step removes and
                    ' inserts nothing.
                    Case "Nothing"
                        Continue For
                End Select
            Else
                ' Selected rows outside any group are skipped.
                Continue For
            End If

        Next

    End Sub

    ''' <summary>
    ''' Get group information.
    ''' </summary>
    Private Sub GetGroupingInfo()

        ' startGroup and doNotRandomize carry state from a Begin Group row to the items that
        ' follow it, and an End Group row resets both.
        Dim startGroup As Boolean
        ' i counts shadow rows, including the group marker rows, and is used directly as the
        ' TestItems position. This assumes the shadow grid lists every item in TestItems order.
        Dim i As Integer = 0
        Dim doNotRandomize As Boolean
        Dim currentTi As TestItem
        Dim currentGroup As ItemBeginGroup
        For Each shadowRow As ShadowGridRow In m_shadowGrid
            Select Case shadowRow.ColumnType
                Case "Begin Group"
                    currentGroup = CType(TestItems(i), ItemBeginGroup)
                    ' Every item in the group inherits the group's NoRandomizeQuestionElements
                    ' setting.
                    doNotRandomize = currentGroup.NoRandomizeQuestionElements
                    startGroup = True
                Case "End Group"
                    doNotRandomize = False
                    startGroup = False
                ' For example, with rows Begin, MC, End, MC, the first MC gets IsInGroup True and
                ' the group's flag, while the second gets IsInGroup False and the flag False.
                Case Else
                    currentTi = TestItems(i)
                    If startGroup Then
                        currentTi.IsInGroup = True
                        currentTi.DoNotRandomizeQuestionElements = doNotRandomize
                    Else
                        currentTi.IsInGroup = False
                        currentTi.DoNotRandomizeQuestionElements = False
                    End If
            End Select
            ' The counter also advances on Begin Group and End Group rows, because those rows are
            ' items in TestItems too.
            i += 1
        Next

    End Sub

#End Region 'Private Methods

#Region " Internal Members "
#End Region 'Internal Members

#Region " Public Methods "
    ''' <summary>
    ''' Reorders the elements of every Multiple Choice item listed in the visible grid rows. It uses
    ''' each row's 1-based columnItemIndex cell to find the item.
    ''' </summary>
    Private Sub ReorderMultipleChoice()
        Dim ti As TestItem = Nothing
        Dim index As Integer
        For Each row As GridViewRowInfo In RadGridView1.Rows
            If CStr(row.Cells("columnType").Value) = "Multiple Choice" Then
                index = CInt(row.Cells("columnItemIndex").Value) - 1
                ti = TestItems(index)
                ti.Reorder()
            End If
        Next
        ' After the items change, numbering, type counts, the grid, redraw state, navigation and
        ' the item editor are refreshed in this order.
        ResetQuestionNumbers()
        UpdateItemTypeCounts()
        RadResetGridView()
        ToggleRedrawSwitches()
        UpdateNavigationState()
        ShowItem(False)
    End Sub

    ''' <summary>
    ''' The reorder runs only when the dialog closes with OK. Any other result leaves all items
    ''' unchanged.
    ''' </summary>
    Public Sub OpenReorderMultipleChoiceDialog()
        Using rmc As New FormReorderMultipleChoice
            Dim res As DialogResult = rmc.ShowDialog
            If res = DialogResult.OK Then
                ' Pending edits in the open item editor are pushed into its item first, so the
                ' reorder works on current data.
                UpdateCurrentUTestItem()
                ReorderMultipleChoice()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Only the first entry of the selection collection is checked, and the move is allowed when it
    ''' is not in grid row 0.
    ''' </summary>
    Public Function IsMoveUpPossible() As Boolean
        Dim selectedRows As GridViewSelectedRowsCollection = RadGridView1.SelectedRows
        Dim firstRow As GridViewRowInfo = Nothing
        If selectedRows.Count > 0 Then
            firstRow = selectedRows(0)
            If firstRow.Index > 0 Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Allowed when the first selection entry is not the last grid row. This is the same test that
    ''' CreateMoveItemDownCommand makes against the last selection entry.
    ''' </summary>
    Public Function IsMoveDownPossible() As Boolean
        Dim selectedRows As GridViewSelectedRowsCollection = RadGridView1.SelectedRows
        Dim firstRow As GridViewRowInfo = Nothing
        If selectedRows.Count > 0 Then
            firstRow = selectedRows(0)
            If firstRow.Index < RadGridView1.Rows.Count - 1 Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Move test item up.
    ''' </summary>
    Public Sub CreateMoveItemUpCommand()
        ' The Finally block puts the grid cursor back to the default whether the move runs, is
        ' skipped, or throws.
        Try

            Dim selectedRows As GridViewSelectedRowsCollection = RadGridView1.SelectedRows
            Dim firstRow As GridViewRowInfo = Nothing
            If selectedRows.Count > 0 Then
                firstRow = selectedRows(0)
                If firstRow.Index > 0 Then
                    ' CurrentItemIndex keeps the first selected row, and ItemIndexes keeps all
                    ' selected positions in order. DoMoveUpCommand replays the move from these two
                    ' values alone.
                    Dim command As New MoveCommand
                    command.Name = "MoveUp"
                    command.Description = "Move Item Up"
                    command.CurrentItemIndex = firstRow.Index
                    command.ItemIndexes = Utilities.GetOrderedSelectedRowsIndexes(selectedRows)
                    Try
                        ' The application stays locked while the move runs and the command is
                        ' recorded for undo, and it is unlocked even if either step throws.
                        RadFormWorkspace.LockApplication(True)
                        DoMoveUpCommand(command)
                        AddUndo(command)
                    Finally
                        RadFormWorkspace.LockApplication(False)
                    End Try
                End If
            End If

        Finally
            RadGridView1.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Each recorded item moves up by one position. The items are cloned, taken out and re-inserted
    ''' one slot higher, and the grid selection is then rebuilt on the new rows.
    ''' </summary>
    Public Sub DoMoveUpCommand(command As MyCommand)
        Dim MoveCommand As MoveCommand = CType(command, MoveCommand)
        Dim index As Integer
        Dim i As Integer
        Dim newIndex As Integer
        Dim ti As TestItem = Nothing
        ' Unsaved editor changes are written back first, so the clone taken below includes them.
        UpdateCurrentUTestItem()
        ' Ascending order moves a block intact. For selected positions 2 and 3, item 2 goes to 1
        ' and then item 3 goes to 2, so the item that was at 1 ends up at 3. In descending order
        ' the two selected items would swap with each other instead.
        For i = 0 To MoveCommand.ItemIndexes.Count - 1
            index = CInt(MoveCommand.ItemIndexes(i))
            ti = CType(TestItems(index).Clone, TestItem)
            TestItems.Remove(index)
            TestItems.Insert(index - 1, ti)
        Next
        ' The current item follows the move, one position higher than the recorded first selected
        ' row.
        CurrentDataItemIndex = MoveCommand.CurrentItemIndex - 1
        UpdateAll()
        ' The flag is raised only while the selection is cleared and rebuilt, and it is lowered at
        ' the end.
        m_delaySelectionUpdates = True
        RadGridView1.ClearSelection()
        ' The grid rows are taken to match the TestItems order after UpdateAll, so each old index
        ' minus one is the moved item's row. The first one becomes the current row and is scrolled
        ' into view.
        For i = 0 To MoveCommand.ItemIndexes.Count - 1
            newIndex = CInt(MoveCommand.ItemIndexes(i))
            If i = 0 Then
                RadGridView1.Rows(newIndex - 1).IsCurrent = True
                RadGridView1.Rows(newIndex - 1).EnsureVisible()
            End If
            RadGridView1.Rows(newIndex - 1).IsSelected = True
        Next
        m_delaySelectionUpdates = False
    End Sub

    ''' <summary>
    ''' Move test item down.
    ''' </summary>
    Public Sub CreateMoveItemDownCommand()
        Try

            Dim selectedRows As GridViewSelectedRowsCollection = RadGridView1.SelectedRows
            Dim firstRow As GridViewRowInfo = Nothing
            If selectedRows.Count > 0 Then
                ' Down moves check the last selection entry, because that row needs a row below it
                ' to move into.
                firstRow = selectedRows(selectedRows.Count - 1)
                If firstRow.Index < RadGridView1.Rows.Count - 1 Then
                    Dim command As New MoveCommand
                    command.Name = "MoveDown"
                    command.Description = "Move Item Down"
                    ' The recorded current index is still the first selection entry, as in the up
                    ' move.
                    firstRow = selectedRows(0)
                    command.CurrentItemIndex = firstRow.Index
                    command.ItemIndexes = Utilities.GetOrderedSelectedRowsIndexes(selectedRows)
                    Try
                        RadFormWorkspace.LockApplication(True)
                        DoMoveDownCommand(command)
                        AddUndo(command)
                    Finally
                        RadFormWorkspace.LockApplication(False)
                    End Try
                End If
            End If

        Finally
            RadGridView1.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors DoMoveUpCommand, with each recorded item shifted one position down and the selection
    ''' rebuilt at index plus one.
    ''' </summary>
    Public Sub DoMoveDownCommand(command As MyCommand)
        Dim MoveCommand As MoveCommand = CType(command, MoveCommand)
        Dim index As Integer
        Dim i As Integer
        Dim newIndex As Integer
        Dim ti As TestItem = Nothing
        UpdateCurrentUTestItem()
        ' Descending order keeps the block together. For positions 2 and 3, item 3 goes to 4
        ' first, and then item 2 goes to 3.
        For i = MoveCommand.ItemIndexes.Count - 1 To 0 Step -1
            index = CInt(MoveCommand.ItemIndexes(i))
            ti = CType(TestItems(index).Clone, TestItem)
            TestItems.Remove(index)
            TestItems.Insert(index + 1, ti)
        Next
        ' The current item index is shifted down by one to follow the moved block.
        CurrentDataItemIndex = MoveCommand.CurrentItemIndex + 1
        UpdateAll()
        m_delaySelectionUpdates = True
        RadGridView1.ClearSelection()
        For i = 0 To MoveCommand.ItemIndexes.Count - 1
            newIndex = CInt(MoveCommand.ItemIndexes(i))
            If i = 0 Then
                RadGridView1.Rows(newIndex + 1).IsCurrent = True
                RadGridView1.Rows(newIndex + 1).EnsureVisible()
            End If
            RadGridView1.Rows(newIndex + 1).IsSelected = True
        Next
        m_delaySelectionUpdates = False
    End Sub

    ''' <summary>
    ''' Randomize question elements in all items for randomize questions menu item.
    ''' </summary>
    Public Sub RandomizeQuestionElementsInAll()
        ' Runs five passes over the whole shadow grid, one for each element-based item type. Each
        ' pass is switched on by its own randomize setting.
        Dim ti As TestItem = Nothing
        Dim index As Integer
        If RadFormWorkspace.AppSettings.MyRandomizeSettings.MultipleChoice Then
            For Each shadowrow As ShadowGridRow In m_shadowGrid
                If shadowrow.ColumnType = "Multiple Choice" Then
                    index = shadowrow.ColumnItemIndex - 1
                    ti = TestItems(index)
                    ' A grouped item is shuffled unless its group opted out through
                    ' DoNotRandomizeQuestionElements, and ungrouped items are always shuffled.
                    ' Both flags come from GetGroupingInfo.
                    If ti.IsInGroup Then
                        If Not ti.DoNotRandomizeQuestionElements Then
                            ti.Randomize()
                        End If
                    Else
                        ti.Randomize()
                    End If
                End If
            Next
        End If

        ' This pass and the three after it repeat the Multiple Choice logic for the Checklist,
        ' Matching, Order and Statements types.
        If RadFormWorkspace.AppSettings.MyRandomizeSettings.Checklist Then
            For Each shadowrow As ShadowGridRow In m_shadowGrid
                If shadowrow.ColumnType = "Checklist" Then
                    index = shadowrow.ColumnItemIndex - 1
                    ti = TestItems(index)
                    If ti.IsInGroup Then
                        If Not ti.DoNotRandomizeQuestionElements Then
                            ti.Randomize()
                        End If
                    Else
                        ti.Randomize()
                    End If
                End If
            Next
        End If

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.Matching Then
            For Each shadowrow As ShadowGridRow In m_shadowGrid
                If shadowrow.ColumnType = "Matching" Then
                    index = shadowrow.ColumnItemIndex - 1
                    ti = TestItems(index)
                    If ti.IsInGroup Then
                        If Not ti.DoNotRandomizeQuestionElements Then
                            ti.Randomize()
                        End If
                    Else
                        ti.Randomize()
                    End If
                End If
            Next
        End If

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.Order Then
            For Each shadowrow As ShadowGridRow In m_shadowGrid
                If shadowrow.ColumnType = "Order" Then
                    index = shadowrow.ColumnItemIndex - 1
                    ti = TestItems(index)
                    If ti.IsInGroup Then
                        If Not ti.DoNotRandomizeQuestionElements Then
                            ti.Randomize()
                        End If
                    Else
                        ti.Randomize()
                    End If
                End If
            Next
        End If

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.Statements Then
            For Each shadowrow As ShadowGridRow In m_shadowGrid
                If shadowrow.ColumnType = "Statements" Then
                    index = shadowrow.ColumnItemIndex - 1
                    ti = TestItems(index)
                    If ti.IsInGroup Then
                        If Not ti.DoNotRandomizeQuestionElements Then
                            ti.Randomize()
                        End If
                    Else
                        ti.Randomize()
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Randomize question elements in selected items for randomize questions menu item.
    ''' </summary>
    Public Sub RandomizeQuestionElementsInSelected()

        Dim ti As TestItem
        Dim index As Integer
        ' The selected rows are collected once up front, and all five typed passes then walk only
        ' that list.
        Dim selectedSg As New List(Of ShadowGridRow)
        For Each shadowrow As ShadowGridRow In m_shadowGrid
            If shadowrow.IsSelected Then
                selectedSg.Add(shadowrow)
            End If
        Next

        ' Each type is randomized only if its setting is on, and the same group opt-out rule
        ' applies as in RandomizeQuestionElementsInAll.
        If RadFormWorkspace.AppSettings.MyRandomizeSettings.MultipleChoice Then
            For Each shadowrow As ShadowGridRow In selectedSg
                If shadowrow.ColumnType = "Multiple Choice" Then
                    index = shadowrow.ColumnItemIndex - 1
                    ti = TestItems(index)
                    If ti.IsInGroup Then
                        If Not ti.DoNotRandomizeQuestionElements Then
                            ti.Randomize()
                        End If
                    Else
                        ti.Randomize()
                    End If
                End If
            Next
        End If

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.Checklist Then
            For Each shadowrow As ShadowGridRow In selectedSg
                If shadowrow.ColumnType = "Checklist" Then
                    index = shadowrow.ColumnItemIndex - 1
                    ti = TestItems(index)
                    If ti.IsInGroup Then
                        If Not ti.DoNotRandomizeQuestionElements Then
                            ti.Randomize()
                        End If
                    Else
                        ti.Randomize()
                    End If
                End If
            Next
        End If

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.Matching Then
            For Each shadowrow As ShadowGridRow In selectedSg
                If shadowrow.ColumnType = "Matching" Then
                    index = shadowrow.ColumnItemIndex - 1
                    ti = TestItems(index)
                    If ti.IsInGroup Then
                        If Not ti.DoNotRandomizeQuestionElements Then
                            ti.Randomize()
                        End If
                    Else
                        ti.Randomize()
                    End If
                End If
            Next
        End If

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.Order Then
            For Each shadowrow As ShadowGridRow In selectedSg
                If shadowrow.ColumnType = "Order" Then
                    index = shadowrow.ColumnItemIndex - 1
                    ti = TestItems(index)
                    If ti.IsInGroup Then
                        If Not ti.DoNotRandomizeQuestionElements Then
                            ti.Randomize()
                        End If
                    Else
                        ti.Randomize()
                    End If
                End If
            Next
        End If

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.Statements Then
            For Each shadowrow As ShadowGridRow In selectedSg
                If shadowrow.ColumnType = "Statements" Then
                    index = shadowrow.ColumnItemIndex - 1
                    ti = TestItems(index)
                    If ti.IsInGroup Then
                        If Not ti.DoNotRandomizeQuestionElements Then
                            ti.Randomize()
                        End If
                    Else
                        ti.Randomize()
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Randomize question elements in active items for randomize questions menu item.
    ''' </summary>
    Public Sub RandomizeQuestionElementsInActive()
        ' Uses the same five passes as RandomizeQuestionElementsInAll, but only rows whose
        ' ColumnActive is True are considered.
        Dim ti As TestItem = Nothing
        Dim index As Integer
        If RadFormWorkspace.AppSettings.MyRandomizeSettings.MultipleChoice Then
            For Each shadowrow As ShadowGridRow In m_shadowGrid
                ' Inactive rows are skipped before the type test, so their items are never
                ' shuffled by this method.
                If shadowrow.ColumnActive Then
                    If shadowrow.ColumnType = "Multiple Choice" Then
                        index = shadowrow.ColumnItemIndex - 1
                        ti = TestItems(index)
                        If ti.IsInGroup Then
                            If Not ti.DoNotRandomizeQuestionElements Then
                                ti.Randomize()
                            End If
                        Else
                            ti.Randomize()
                        End If
                    End If
                End If
            Next
        End If

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.Checklist Then
            For Each shadowrow As ShadowGridRow In m_shadowGrid
                If shadowrow.ColumnActive Then
                    If shadowrow.ColumnType = "Checklist" Then
                        index = shadowrow.ColumnItemIndex - 1
                        ti = TestItems(index)
                        If ti.IsInGroup Then
                            If Not ti.DoNotRandomizeQuestionElements Then
                                ti.Randomize()
                            End If
                        Else
                            ti.Randomize()
                        End If
                    End If
                End If
            Next
        End If

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.Matching Then
            For Each shadowrow As ShadowGridRow In m_shadowGrid
                If shadowrow.ColumnActive Then
                    If shadowrow.ColumnType = "Matching" Then
                        index = shadowrow.ColumnItemIndex - 1
                        ti = TestItems(index)
                        If ti.IsInGroup Then
                            If Not ti.DoNotRandomizeQuestionElements Then
                                ti.Randomize()
                            End If
                        Else
                            ti.Randomize()
                        End If
                    End If
                End If
            Next
        End If

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.Order Then
            For Each shadowrow As ShadowGridRow In m_shadowGrid
                If shadowrow.ColumnActive Then
                    If shadowrow.ColumnType = "Order" Then
                        index = shadowrow.ColumnItemIndex - 1
                        ti = TestItems(index)
                        If ti.IsInGroup Then
                            If Not ti.DoNotRandomizeQuestionElements Then
                                ti.Randomize()
                            End If
                        Else
                            ti.Randomize()
                        End If
                    End If
                End If
            Next
        End If

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.Statements Then
            For Each shadowrow As ShadowGridRow In m_shadowGrid
                If shadowrow.ColumnActive Then
                    If shadowrow.ColumnType = "Statements" Then
                        index = shadowrow.ColumnItemIndex - 1
                        ti = TestItems(index)
                        If ti.IsInGroup Then
                            If Not ti.DoNotRandomizeQuestionElements Then
                                ti.Randomize()
                            End If
                        Else
                            ti.Randomize()
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Puts clones of the selected items on the clipboard. The collection and the grid are not
    ''' changed.
    ''' </summary>
    Public Sub CopyItem()
        Dim selectedRows As GridViewSelectedRowsCollection = RadGridView1.SelectedRows
        Dim firstRow As GridViewRowInfo = Nothing
        If selectedRows.Count > 0 Then
            UpdateCurrentUTestItem()
            ' The selected row indexes come back in order, and entries of -1 are skipped below, so
            ' they never reach TestItems.
            Dim indexes As ArrayList = Utilities.GetOrderedSelectedRowsIndexes(selectedRows)
            Dim CopyItems As New TestItemCollection
            Dim index As Integer
            Dim ti As TestItem
            For i As Integer = 0 To indexes.Count - 1
                index = CInt(indexes(i))
                If index > -1 Then
                    ' Clones are copied, so later edits to the items do not change what was put on
                    ' the clipboard.
                    ti = CType(TestItems(index).Clone, TestItem)
                    CopyItems.Add(ti)
                End If
            Next

            ' The clipboard format is named after TestItemCollection's full type name, so a paste
            ' has to ask for the same name to read the data back.
            Dim format As System.Windows.Forms.DataFormats.Format = System.Windows.Forms.DataFormats.GetFormat(GetType(TestItemCollection).FullName)
            Dim dataObj As IDataObject = New DataObject
            Dim TestItemCollectioncopy As TestItemCollection = CopyItems
            dataObj.SetData(format.Name, False, TestItemCollectioncopy)
            ' Passing False to Clipboard.SetDataObject means the data is not kept on the clipboard
            ' once the application exits.
            Clipboard.SetDataObject(dataObj, False)

        End If
        ' Command state is refreshed whether or not anything was copied.
        UpdateCommandState()
    End Sub

    Public Sub CutItem()
        Dim selectedRows As GridViewSelectedRowsCollection = RadGridView1.SelectedRows
        If selectedRows.Count > 0 Then
            ' The command records both the positions and clones of the items, and DoCutCommand and
            ' UndoCutCommand work from this pair.
            Dim MyCutCommand As New CutCommand
            MyCutCommand.Name = "CutItem"
            MyCutCommand.Description = "Cut Item"

            ' Indexes of -1 are left out, so ItemIndexes and CutItems stay the same length and in
            ' the same order.
            Dim indexes As ArrayList = Utilities.GetOrderedSelectedRowsIndexes(selectedRows)
            Dim Index As Integer
            Dim ti As TestItem
            For i As Integer = 0 To indexes.Count - 1
                Index = CInt(indexes(i))
                If Index > -1 Then
                    MyCutCommand.ItemIndexes.Add(Index)
                    ti = CType(TestItems(Index).Clone, TestItem)
                    MyCutCommand.CutItems.Add(ti)
                End If
            Next

            ' The cut and its undo registration run with the application locked, and it is
            ' unlocked in Finally even on failure.
            Try
                RadFormWorkspace.LockApplication(True)
                DoCutCommand(MyCutCommand)
                AddUndo(MyCutCommand)
            Finally
                RadFormWorkspace.LockApplication(False)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Puts the recorded items on the clipboard, removes them from TestItems, fixes the current
    ''' index, and refreshes the view. The same method serves the first cut and any replay of it.
    ''' </summary>
    Private Sub DoCutCommand(command As MyCommand)
        Dim CutCommand As CutCommand = CType(command, CutCommand)

        Dim index As Integer
        ' The items are cloned again from their current positions, so a replay captures the items
        ' as they are now and not the clones taken in CutItem.
        Dim CopyItems As New TestItemCollection
        Dim ti As TestItem
        For i As Integer = 0 To CutCommand.ItemIndexes.Count - 1
            index = CInt(CutCommand.ItemIndexes(i))
            ti = CType(TestItems(index).Clone, TestItem)
            CopyItems.Add(ti)
        Next
        ' The command keeps its own clone of the collection, separate from the instance handed to
        ' the clipboard.
        CutCommand.CutItems = CType(CopyItems.Clone, TestItemCollection)

        ' The clipboard format and non-persistent copy mode are the same as in CopyItem, so a
        ' paste reads cut items and copied items alike.
        Dim format As System.Windows.Forms.DataFormats.Format = System.Windows.Forms.DataFormats.GetFormat(GetType(TestItemCollection).FullName)
        Dim dataObj As IDataObject = New DataObject
        Dim TestItemCollectionCut As TestItemCollection = CopyItems
        dataObj.SetData(format.Name, False, TestItemCollectionCut)
        Clipboard.SetDataObject(dataObj, False)

        ' Removal runs from the highest index down. For indexes 2 and 5, removing 5 first keeps
        ' index 2 pointing at the right item.
        For i As Integer = CutCommand.ItemIndexes.Count - 1 To 0 Step -1
            index = CInt(CutCommand.ItemIndexes(i))
            TestItems.Remove(index)
        Next
        GC.Collect()
        ' The current index is clamped into range. With ten items, current index 9 and two cut,
        ' eight remain and the index becomes 7. With none left it becomes -1, and the check below
        ' raises it to 0.
        If CurrentDataItemIndex >= TestItems.Count Then
            CurrentDataItemIndex = TestItems.Count - 1
        End If
        If CurrentDataItemIndex < 0 Then
            CurrentDataItemIndex = 0
        End If

        UpdateAll()
        ' With items left, the item at the clamped index is shown. With an empty collection, the
        ' editor is hidden and command state is refreshed.
        If TestItems.Count > 0 Then
            ShowItem(False)
        Else
            If CurrentUTestItem IsNot Nothing Then
                CurrentUTestItem.Visible = False
                UpdateCommandState()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Restores cut items by inserting clones at their recorded positions in ascending order. For
    ''' indexes 2 and 5, inserting at 2 first makes the later insert at 5 land where that item was
    ''' before the cut.
    ''' </summary>
    Private Sub UndoCutCommand(command As MyCommand)
        Dim CutCommand As CutCommand = CType(command, CutCommand)
        Dim index As Integer
        Dim ti As TestItem
        For i As Integer = 0 To CutCommand.ItemIndexes.Count - 1
            index = CInt(CutCommand.ItemIndexes(i))
            ' CutItems(i) pairs with ItemIndexes(i). Cloning here leaves the command's own copies
            ' unchanged, so it can be replayed.
            ti = CType(CutCommand.CutItems(i).Clone, TestItem)
            TestItems.Insert(index, ti)
        Next
        UpdateAll()
        ' An index of -1 can be left over from a cut that emptied the list, so it is raised to 0
        ' before the item is shown.
        If CurrentDataItemIndex < 0 Then
            CurrentDataItemIndex = 0
        End If
        ShowItem(False)
    End Sub

#End Region 'Public Methods

End Class
