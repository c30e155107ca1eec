' Shuffles the order of test items and the elements inside questions, and moves selected grid rows
' up one place. PerformRandomization reads the randomize settings and runs up to three passes in a
' fixed order: element shuffles, then position shuffles outside groups, then position shuffles
' inside groups. Each pass is limited to all, selected or active rows of m_shadowGrid. Each shadow
' row points at its item in RandomizedTestItems through ColumnItemIndex minus one, and the
' position passes swap items only among the slots they collected, so other rows' indexes stay
' valid for later passes. MoveUp works on RadGridView1 directly, then renumbers the rows through
' Reorder and records an undo step.
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Export
Imports Telerik.WinControls

Partial Public Class FormTestDesign
    Inherits System.Windows.Forms.Form

#Region " Randomization Methods "

    ''' <summary>
    ''' Each of the three passes has its own setting and is dispatched on RandomizeSelection: 0
    ''' means all rows, 1 means rows already marked IsSelected, and 2 means rows with ColumnActive
    ''' set. Any other value makes that pass do nothing. Elements are shuffled first and in place,
    ''' so the later position passes clone and move items that already carry their new element
    ''' order.
    ''' </summary>
    Public Sub PerformRandomization()

        ' With no shadow rows there is nothing to map onto RandomizedTestItems, so the method
        ' returns before GetGroupingInfo is called.
        If (m_shadowGrid.Count = 0) Then Return

        GetGroupingInfo() 'Get grouping info

        ' Read once and passed to every position routine. When it is False, the outside-group pass
        ' and groups of type All move only question rows.
        Dim includeDesignItems As Boolean = My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.IncludeDesignItems
        Dim selectedType As String = String.Empty

        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeQuestionElements = True) Then

            Select Case My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeSelection
                Case 0 'All items - Question elements
                    RandomizeQuestionElementsInAll()
                Case 1 'Selected Items - Question elements
                    RandomizeQuestionElementsInSelected()
                Case 2 'Active Items - Question elements
                    RandomizeQuestionElementsInActive()
            End Select

        End If

        ' The outside-group pass runs before the within-group pass. It leaves grouped items and
        ' the Begin Group and End Group items in their slots, so the Begin Group indexes read
        ' later still point at the group start items.
        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeQuestionPosition = True) Then

            Select Case My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeSelection
                Case 0 'All items
                    RandomizePositionForAll(includeDesignItems)
                Case 1 'Selected items
                    RandomizePositionForSelectedOutsideGroups(includeDesignItems)
                Case 2 'Active
                    RandomizePositionForActive(includeDesignItems)
            End Select

        End If

        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeWithinGroups = True) Then

            Select Case My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeSelection
                Case 0 'All items
                    RandomizePositionForAllInGroups(includeDesignItems)
                Case 1 'Selected items
                    RandomizePositionForSelectedInGroups(includeDesignItems)
                Case 2 'Active
                    RandomizePositionForActiveInGroups(includeDesignItems)
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Marks every shadow row as selected and then reuses the selected-rows routine. The IsSelected
    ''' flags stay set afterwards, so anything that reads the selection later sees all rows as
    ''' selected.
    ''' </summary>
    Private Sub RandomizePositionForAll(ByVal includeDesignItems As Boolean)

        For Each shadowGridRow As ShadowGridRow In m_shadowGrid
            shadowGridRow.IsSelected = True
        Next

        RandomizePositionForSelectedOutsideGroups(includeDesignItems)

    End Sub

    ''' <summary>
    ''' Makes the selection exactly the set of active rows, overwriting any earlier selection, and
    ''' then reuses the selected-rows routine.
    ''' </summary>
    Private Sub RandomizePositionForActive(ByVal includeDesignItems As Boolean)

        For Each shadowRow As ShadowGridRow In m_shadowGrid
            If (shadowRow.ColumnActive = True) Then
                shadowRow.IsSelected = True
            Else
                shadowRow.IsSelected = False
            End If
        Next

        RandomizePositionForSelectedOutsideGroups(includeDesignItems)

    End Sub

    ''' <summary>
    ''' Shuffles the positions of selected items that lie outside groups and leaves every other item
    ''' in its slot. It records each eligible item's list index, removes those items, shuffles
    ''' clones of them, and inserts one clone into each recorded index.
    ''' </summary>
    Private Sub RandomizePositionForSelectedOutsideGroups(ByVal includeDesignItems As Boolean)

        Dim shadowRows As New List(Of ShadowGridRow)

        For Each shadowRow As ShadowGridRow In m_shadowGrid
            If (shadowRow.IsSelected) Then
                shadowRows.Add(shadowRow)
            End If
        Next

        ' With no selected rows there is nothing to shuffle.
        If (shadowRows.Count = 0) Then Return

        'Proceed with randomization
        Dim outsideGroupItems As New ArrayList
        Dim outsideGroupIndicies As New ArrayList
        ' A single flag rather than a depth count, so any End Group row ends group mode.
        Dim insideGroup As Boolean
        Dim selectedItemIndex As Integer
        Dim insertItemIndex As Integer
        Dim insertItem As TestItem

        ' The selection may cover only part of a group. If the group's Begin Group row is not
        ' selected, its selected members are treated as lying outside any group.
        For Each shadowGridRow As ShadowGridRow In shadowRows

            Select Case shadowGridRow.ColumnType

                Case "Begin Group"
                    'Started a group - set to in group

                    insideGroup = True
                    Continue For

                Case "End Group"
                    'Ending a group - set to out of group

                    insideGroup = False
                    Continue For

            End Select

            'A test item
            'If the test item is in a group then we don't randomize it
            If (insideGroup = False) Then

                ' When design items are excluded, only rows flagged ColumnIsQuestion join the
                ' shuffle, so design items keep their slots.
                If (includeDesignItems = False) Then

                    'Only add questions
                    If (shadowGridRow.ColumnIsQuestion) Then

                        'Not in group
                        selectedItemIndex = shadowGridRow.ColumnItemIndex - 1
                        outsideGroupItems.Add(RandomizedTestItems(selectedItemIndex).Clone) 'Clone so as not to reference original
                        outsideGroupIndicies.Add(selectedItemIndex)

                    End If

                Else

                    ' ColumnItemIndex is one-based, so subtracting one gives the zero-based
                    ' position in RandomizedTestItems.
                    selectedItemIndex = shadowGridRow.ColumnItemIndex - 1
                    outsideGroupItems.Add(RandomizedTestItems(selectedItemIndex).Clone) 'Clone so as not to reference original
                    outsideGroupIndicies.Add(selectedItemIndex)

                End If

            End If

        Next

        'Remove all items from RandomizedTestItems
        For i As Integer = outsideGroupIndicies.Count - 1 To 0 Step -1

            ' Removal runs from the last recorded index to the first. With ascending indexes, each
            ' removal leaves the lower indexes still pointing at their items. Example: with items
            ' A B C D E and indexes 1 and 3 recorded, removing 3 and then 1 leaves A C E.
            selectedItemIndex = CInt(outsideGroupIndicies.Item(i))

            'Remove the item from the collection
            If (selectedItemIndex > -1 AndAlso selectedItemIndex < RandomizedTestItems.Count) Then
                ' An index outside the list is skipped instead of raising an error.
                RandomizedTestItems.RemoveAt(selectedItemIndex)
            End If

        Next

        'Now randomize the list of test items contained in outsideGroupItems
        outsideGroupItems = Utilities.RandomizeObjects(outsideGroupItems)

        'Now reinsert items back into RandomizedTestItems based
        'on indexes contained in outsideGroupIndicies

        For i As Integer = 0 To outsideGroupItems.Count - 1

            ' Reinsertion runs in ascending index order, so each clone lands in a slot that was
            ' emptied. Continuing the example, shuffled clones D and B go in at 1 and then 3: A D
            ' C E, then A D C B E.
            insertItemIndex = CInt(outsideGroupIndicies.Item(i))
            ' The i-th shuffled clone is paired with the i-th recorded index.
            insertItem = outsideGroupItems.Item(i)

            'Insert the item back into the randomized collection
            If (insertItemIndex < RandomizedTestItems.Count) Then
                RandomizedTestItems.Insert(insertItemIndex, insertItem)
            Else
                ' An index at or past the current end is appended. This happens for an item taken
                ' from the last slot: index 4 of five items meets a list of four when its turn
                ' comes.
                RandomizedTestItems.Add(insertItem)
            End If

        Next

        'Clear the array lists
        outsideGroupIndicies.Clear()
        outsideGroupItems.Clear()

    End Sub

    ''' <summary>
    ''' Selects every row and then shuffles within each group. The IsSelected flags stay set
    ''' afterwards.
    ''' </summary>
    Private Sub RandomizePositionForAllInGroups(ByVal includeDesignItems As Boolean)

        For Each shadowGridRow As ShadowGridRow In m_shadowGrid
            shadowGridRow.IsSelected = True
        Next

        RandomizePositionForSelectedInGroups(includeDesignItems)

    End Sub

    ''' <summary>
    ''' Sets the selection to exactly the active rows before shuffling within groups.
    ''' </summary>
    Private Sub RandomizePositionForActiveInGroups(ByVal includeDesignItems As Boolean)

        For Each shadowRow As ShadowGridRow In m_shadowGrid
            If (shadowRow.ColumnActive = True) Then
                shadowRow.IsSelected = True
            Else
                shadowRow.IsSelected = False
            End If
        Next

        RandomizePositionForSelectedInGroups(includeDesignItems)

    End Sub

    ''' <summary>
    ''' Shuffles items inside each group, one group at a time. A Begin Group row starts collecting
    ''' member indexes, and member rows are added according to the group's flags. An End Group row
    ''' removes, shuffles and reinserts the collected items into the same slots. A group is shuffled
    ''' only when both its Begin Group and End Group rows are in the row set: without the Begin row
    ''' nothing is collected, and without the End row the collection is cleared at the next Begin
    ''' row.
    ''' </summary>
    Private Sub RandomizePositionForSelectedInGroups(ByVal includeDesignItems As Boolean)

        Dim shadowRows As New List(Of ShadowGridRow)

        For Each selectedRow As ShadowGridRow In m_shadowGrid
            If (selectedRow.IsSelected) Then
                shadowRows.Add(selectedRow)
            End If
        Next

        If (shadowRows.Count = 0) Then Return

        'Proceed with randomization
        Dim groupItems As New ArrayList
        Dim groupIndicies As New ArrayList
        Dim insideGroup As Boolean
        ' Holds the item that the Begin Group row points to. Its two NoRandomize flags decide
        ' which members may move.
        Dim currentGroup As ItemBeginGroup = Nothing
        Dim currentGroupType As String = String.Empty
        Dim selectedItemIndex As Integer
        Dim insertItemIndex As Integer
        Dim insertItem As TestItem

        For Each shadowRow As ShadowGridRow In shadowRows

            Select Case shadowRow.ColumnType

                ' Applies the shuffle to the indexes collected since the matching Begin Group row.
                ' If nothing was collected, both loops do nothing.
                Case "End Group"
                    'Ending a group  - set to out of group

                    insideGroup = False

                    'Remove all items from RandomizedTestItems
                    For i As Integer = groupIndicies.Count - 1 To 0 Step -1

                        ' Removal runs from the last index to the first, the same pattern as the
                        ' outside-group routine, so earlier indexes stay valid. There is no range
                        ' check here, so every recorded index must lie inside the list.
                        selectedItemIndex = CInt(groupIndicies.Item(i))

                        'Remove the item from the collection
                        RandomizedTestItems.RemoveAt(selectedItemIndex)

                    Next

                    'Now randomize the list of test items contained in groupItems
                    groupItems = Utilities.RandomizeObjects(groupItems)

                    'Now reinsert items back into RandomizedTestItems based
                    'on indexes contained in groupIndicies
                    For i As Integer = 0 To groupItems.Count - 1

                        ' The i-th recorded index receives the i-th shuffled clone. Ascending
                        ' inserts put each clone back into one of the original slots.
                        insertItemIndex = CInt(groupIndicies.Item(i))
                        insertItem = groupItems.Item(i)

                        'Reinsert back into the collection
                        RandomizedTestItems.Insert(insertItemIndex, insertItem)

                    Next

                    'Clear arraylists in preparation for next group
                    groupItems.Clear()
                    groupIndicies.Clear()

                    Continue For

                ' Clearing here drops anything collected for an earlier group whose End Group row
                ' was not in the row set.
                Case "Begin Group"
                    'Begin a new group
                    groupItems.Clear()
                    groupIndicies.Clear()
                    selectedItemIndex = shadowRow.ColumnItemIndex - 1
                    ' Assigning to an ItemBeginGroup variable requires the item at this position
                    ' to be a group start, so the Begin Group row must point at one.
                    currentGroup = RandomizedTestItems(selectedItemIndex)

                    ' The two flags map onto four group types. Both False gives All, only
                    ' NoRandomizeDesignItems True gives Questions, only NoRandomizeQuestions True
                    ' gives DesignItems, and both True gives Nothing. Every combination is
                    ' covered, so the type left over from a previous group is always replaced.
                    If (currentGroup.NoRandomizeDesignItems = False AndAlso
                        currentGroup.NoRandomizeQuestions = False) Then
                        currentGroupType = "All"
                    End If

                    If (currentGroup.NoRandomizeDesignItems = True AndAlso
                        currentGroup.NoRandomizeQuestions = False) Then
                        currentGroupType = "Questions"
                    End If

                    If (currentGroup.NoRandomizeDesignItems = False AndAlso
                        currentGroup.NoRandomizeQuestions = True) Then
                        currentGroupType = "DesignItems"
                    End If

                    If (currentGroup.NoRandomizeDesignItems = True AndAlso
                        currentGroup.NoRandomizeQuestions = True) Then
                        currentGroupType = "Nothing"
                    End If

                    insideGroup = True

                    Continue For

            End Select

            ' Member rows of an open group. The group's type decides which of them join the
            ' shuffle, and rows after an End Group row are ignored.
            If (insideGroup) Then

                Select Case currentGroupType

                    Case "All"
                        ' A group of type All follows the global setting, just as items outside
                        ' groups do: with includeDesignItems False, only questions move.
                        If (includeDesignItems = False) Then

                            If (shadowRow.ColumnIsQuestion) Then
                                'This is a question; therefore we can add it
                                'Don't include design items

                                selectedItemIndex = shadowRow.ColumnItemIndex - 1

                                groupItems.Add(RandomizedTestItems(selectedItemIndex).Clone) 'Clone so as not to reference original
                                groupIndicies.Add(selectedItemIndex)

                            End If

                        Else

                            selectedItemIndex = shadowRow.ColumnItemIndex - 1
                            groupItems.Add(RandomizedTestItems(selectedItemIndex).Clone) 'Clone so as not to reference original
                            groupIndicies.Add(selectedItemIndex)

                        End If

                    ' A group of type Questions moves only questions, whatever includeDesignItems
                    ' says.
                    Case "Questions"
                        If shadowRow.ColumnIsQuestion Then

                            'This is a question; therefore we can add it
                            'Don't include design items

                            selectedItemIndex = shadowRow.ColumnItemIndex - 1
                            groupItems.Add(RandomizedTestItems(selectedItemIndex).Clone) 'Clone so as not to reference original
                            groupIndicies.Add(selectedItemIndex)

                        End If

                    ' DesignItems groups take only design items, and only when includeDesignItems is set.
                    Case "DesignItems"
                        If (includeDesignItems AndAlso shadowRow.ColumnIsQuestion = False) Then

                            selectedItemIndex = shadowRow.ColumnItemIndex - 1
                            groupItems.Add(RandomizedTestItems(selectedItemIndex).Clone) 'Clone so as not to reference original
                            groupIndicies.Add(selectedItemIndex)

                        End If

                    Case "Nothing"
                        'Do not randomize anything inside this group

                End Select

            End If

        Next

    End Sub

    ''' <summary>
    ''' Shuffles the elements inside question items for every shadow row, one question type per
    ''' setting flag. The item's own Randomize call reorders it in place, with no clone. An item in
    ''' a group is left alone when its DoNotRandomizeQuestionElements is set, and an item outside
    ''' groups is always shuffled when its type's flag is on.
    ''' </summary>
    Public Sub RandomizeQuestionElementsInAll()

        Dim selectedItem As TestItem = Nothing
        Dim selectedItemIndex As Integer

        'Randomize elements in multiple choice questions
        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.MultipleChoice) Then
            For Each shadowRow As ShadowGridRow In m_shadowGrid
                If (shadowRow.ColumnType = "Multiple Choice") Then
                    selectedItemIndex = shadowRow.ColumnItemIndex - 1
                    selectedItem = RandomizedTestItems(selectedItemIndex)
                    If (selectedItem.IsInGroup) Then
                        If (selectedItem.DoNotRandomizeQuestionElements = False) Then
                            selectedItem.Randomize()
                        End If
                    Else
                        selectedItem.Randomize()
                    End If
                End If
            Next
        End If

        'Randomize elements in checklist questions
        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Checklist) Then
            For Each shadowRow As ShadowGridRow In m_shadowGrid
                If (shadowRow.ColumnType = "Checklist") Then
                    selectedItemIndex = shadowRow.ColumnItemIndex - 1
                    selectedItem = RandomizedTestItems(selectedItemIndex)
                    If (selectedItem.IsInGroup) Then
                        If (selectedItem.DoNotRandomizeQuestionElements = False) Then
                            selectedItem.Randomize()
                        End If
                    Else
                        selectedItem.Randomize()
                    End If
                End If
            Next
        End If

        'Randomize elements in matching questions
        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Matching) Then
            For Each shadowRow As ShadowGridRow In m_shadowGrid
                If (shadowRow.ColumnType = "Matching") Then
                    selectedItemIndex = shadowRow.ColumnItemIndex - 1
                    selectedItem = RandomizedTestItems(selectedItemIndex)
                    If (selectedItem.IsInGroup) Then
                        If (selectedItem.DoNotRandomizeQuestionElements = False) Then
                            selectedItem.Randomize()
                        End If
                    Else
                        selectedItem.Randomize()
                    End If
                End If
            Next
        End If

        'Randomize elements in order questions
        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Order) Then
            For Each shadowRow As ShadowGridRow In m_shadowGrid
                If (shadowRow.ColumnType = "Order") Then
                    selectedItemIndex = shadowRow.ColumnItemIndex - 1
                    selectedItem = RandomizedTestItems(selectedItemIndex)
                    If (selectedItem.IsInGroup) Then
                        If (selectedItem.DoNotRandomizeQuestionElements = False) Then
                            selectedItem.Randomize()
                        End If
                    Else
                        selectedItem.Randomize()
                    End If
                End If
            Next
        End If

        'Randomize elements in statement questions
        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Statements) Then
            For Each shadowRow As ShadowGridRow In m_shadowGrid
                If (shadowRow.ColumnType = "Statements") Then
                    selectedItemIndex = shadowRow.ColumnItemIndex - 1
                    selectedItem = RandomizedTestItems(selectedItemIndex)
                    If (selectedItem.IsInGroup) Then
                        If (selectedItem.DoNotRandomizeQuestionElements = False) Then
                            selectedItem.Randomize()
                        End If
                    Else
                        selectedItem.Randomize()
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Performs the same per-type element shuffle but only on rows already marked IsSelected.
    ''' Unlike the All and Active position routines, it never changes the selection.
    ''' </summary>
    Public Sub RandomizeQuestionElementsInSelected()

        Dim selectedItem As TestItem = Nothing
        Dim selectedItemIndex As Integer
        ' The selected rows are gathered once and reused by all five type passes.
        Dim shadowRows As New List(Of ShadowGridRow)

        For Each shadowRow As ShadowGridRow In m_shadowGrid
            If (shadowRow.IsSelected) Then
                shadowRows.Add(shadowRow)
            End If
        Next

        'Randomize elements in multiple choice questions
        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.MultipleChoice) Then
            For Each shadowRow As ShadowGridRow In shadowRows
                If (shadowRow.ColumnType = "Multiple Choice") Then
                    selectedItemIndex = shadowRow.ColumnItemIndex - 1
                    selectedItem = RandomizedTestItems(selectedItemIndex)
                    If (selectedItem.IsInGroup) Then
                        If (selectedItem.DoNotRandomizeQuestionElements = False) Then
                            selectedItem.Randomize()
                        End If
                    Else
                        selectedItem.Randomize()
                    End If
                End If
            Next
        End If

        'Randomize elements in checklist questions
        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Checklist) Then
            For Each shadowRow As ShadowGridRow In shadowRows
                If (shadowRow.ColumnType = "Checklist") Then
                    selectedItemIndex = shadowRow.ColumnItemIndex - 1
                    selectedItem = RandomizedTestItems(selectedItemIndex)
                    If (selectedItem.IsInGroup) Then
                        If (selectedItem.DoNotRandomizeQuestionElements = False) Then
                            selectedItem.Randomize()
                        End If
                    Else
                        selectedItem.Randomize()
                    End If
                End If
            Next
        End If

        'Randomize elements in matching questions
        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Matching) Then
            For Each shadowRow As ShadowGridRow In shadowRows
                If (shadowRow.ColumnType = "Matching") Then
                    selectedItemIndex = shadowRow.ColumnItemIndex - 1
                    selectedItem = RandomizedTestItems(selectedItemIndex)
                    If (selectedItem.IsInGroup) Then
                        If (selectedItem.DoNotRandomizeQuestionElements = False) Then
                            selectedItem.Randomize()
                        End If
                    Else
                        selectedItem.Randomize()
                    End If
                End If
            Next
        End If

        'Randomize elements in order questions
        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Order) Then
            For Each shadowRow As ShadowGridRow In shadowRows
                If (shadowRow.ColumnType = "Order") Then
                    selectedItemIndex = shadowRow.ColumnItemIndex - 1
                    selectedItem = RandomizedTestItems(selectedItemIndex)
                    If (selectedItem.IsInGroup) Then
                        If (selectedItem.DoNotRandomizeQuestionElements = False) Then
                            selectedItem.Randomize()
                        End If
                    Else
                        selectedItem.Randomize()
                    End If
                End If
            Next
        End If

        'Randomize elements in statement questions
        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Statements) Then
            For Each shadowRow As ShadowGridRow In shadowRows
                If (shadowRow.ColumnType = "Statements") Then
                    selectedItemIndex = shadowRow.ColumnItemIndex - 1
                    selectedItem = RandomizedTestItems(selectedItemIndex)
                    If (selectedItem.IsInGroup) Then
                        If (selectedItem.DoNotRandomizeQuestionElements = False) Then
                            selectedItem.Randomize()
                        End If
                    Else
                        selectedItem.Randomize()
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Performs the same element shuffle but only on rows whose ColumnActive is True. The active
    ''' check is made per row in each pass, and the selection flags are left untouched.
    ''' </summary>
    Public Sub RandomizeQuestionElementsInActive()

        Dim selectedItem As TestItem = Nothing
        Dim selectedItemIndex As Integer

        'Randomize elements in multiple choice questions
        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.MultipleChoice) Then
            For Each shadowRow As ShadowGridRow In m_shadowGrid
                If (shadowRow.ColumnActive = True) Then
                    If (shadowRow.ColumnType = "Multiple Choice") Then
                        selectedItemIndex = shadowRow.ColumnItemIndex - 1
                        selectedItem = RandomizedTestItems(selectedItemIndex)
                        If (selectedItem.IsInGroup) Then
                            If (selectedItem.DoNotRandomizeQuestionElements = False) Then
                                selectedItem.Randomize()
                            End If
                        Else
                            selectedItem.Randomize()
                        End If
                    End If
                End If
            Next
        End If

        'Randomize elements in checklist questions
        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Checklist) Then
            For Each shadowRow As ShadowGridRow In m_shadowGrid
                If (shadowRow.ColumnActive) Then
                    If (shadowRow.ColumnType = "Checklist") Then
                        selectedItemIndex = shadowRow.ColumnItemIndex - 1
                        selectedItem = RandomizedTestItems(selectedItemIndex)
                        If (selectedItem.IsInGroup) Then
                            If (selectedItem.DoNotRandomizeQuestionElements = False) Then
                                selectedItem.Randomize()
                            End If
                        Else
                            selectedItem.Randomize()
                        End If
                    End If
                End If
            Next
        End If

        'Randomize elements in matching questions
        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Matching) Then
            For Each shadowRow As ShadowGridRow In m_shadowGrid
                If (shadowRow.ColumnActive) Then
                    If (shadowRow.ColumnType = "Matching") Then
                        selectedItemIndex = shadowRow.ColumnItemIndex - 1
                        selectedItem = RandomizedTestItems(selectedItemIndex)
                        If (selectedItem.IsInGroup) Then
                            If (selectedItem.DoNotRandomizeQuestionElements = False) Then
                                selectedItem.Randomize()
                            End If
                        Else
                            selectedItem.Randomize()
                        End If
                    End If
                End If
            Next
        End If

        'Randomize elements in order questions
        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Order) Then
            For Each shadowRow As ShadowGridRow In m_shadowGrid
                If (shadowRow.ColumnActive) Then
                    If (shadowRow.ColumnType = "Order") Then
                        selectedItemIndex = shadowRow.ColumnItemIndex - 1
                        selectedItem = RandomizedTestItems(selectedItemIndex)
                        If (selectedItem.IsInGroup) Then
                            If (selectedItem.DoNotRandomizeQuestionElements = False) Then
                                selectedItem.Randomize()
                            End If
                        Else
                            selectedItem.Randomize()
                        End If
                    End If
                End If
            Next
        End If

        'Randomize elements in statement questions
        If (My.Forms.RadFormWorkspace.AppSettings.MyRandomizeSettings.Statements) Then
            For Each shadowRow As ShadowGridRow In m_shadowGrid
                If (shadowRow.ColumnActive) Then
                    If (shadowRow.ColumnType = "Statements") Then
                        selectedItemIndex = shadowRow.ColumnItemIndex - 1
                        selectedItem = RandomizedTestItems(selectedItemIndex)
                        If (selectedItem.IsInGroup) Then
                            If (selectedItem.DoNotRandomizeQuestionElements = False) Then
                                selectedItem.Randomize()
                            End If
                        Else
                            selectedItem.Randomize()
                        End If
                    End If
                End If
            Next
        End If

    End Sub

#End Region

#Region " Move Methods "

    ''' <summary>
    ''' Returns the grid rows that hold at least one selected cell, each row once, in ascending row
    ''' order.
    ''' </summary>
    Private Function GetSelectedRows() As ArrayList

        Dim indices As New List(Of Integer)
        Dim selectedRows As New ArrayList
        Dim lastIndex As Integer = -1

        For Each cell As GridViewCellInfo In RadGridView1.SelectedCells

            ' Consecutive selected cells from the same row are skipped cheaply, before the slower
            ' Contains check.
            If (cell.RowInfo.Index = lastIndex) Then Continue For

            'We have a new index
            lastIndex = cell.RowInfo.Index

            ' Catches a row whose cells come up again after cells from another row.
            If (indices.Contains(lastIndex)) Then Continue For

            'Add the index
            indices.Add(lastIndex)

        Next

        indices.Sort()

        ' Walking the rows in grid order makes the result ascending by index, which MoveUp relies
        ' on when it removes and reinserts rows.
        For Each row As GridViewDataRowInfo In RadGridView1.Rows
            For i As Integer = 0 To indices.Count - 1
                If (row.Index = indices(i)) Then
                    selectedRows.Add(row)
                End If
            Next
        Next

        Return selectedRows

    End Function

    ''' <summary>
    ''' Moves every selected row up one place while keeping their relative order. It then renumbers
    ''' the rows, reselects the moved rows and records an undo step. The Finally block resets the
    ''' cursors, including after the early returns.
    ''' </summary>
    Private Sub MoveUp()

        Me.UseWaitCursor = True

        Try

            Dim selectedRows As ArrayList = GetSelectedRows()

            ' With nothing selected, the method returns without a warning.
            If (selectedRows.Count = 0) Then Return

            'Check if movement is possible
            If (IsMoveUpPossible(selectedRows) = False) Then
                ' Shown when any selected row is already at index 0. In that case no row moves at
                ' all, so a block of rows is never split.
                Utilities.ShowWarningMessage("Cannot move up. Already at top of grid.")
                Return
            End If

            Dim copiedRows As New ArrayList
            Dim copiedIndicies As New ArrayList
            Dim selectedIndicies As New ArrayList

            ' A copy of each row and its current index are kept before the originals are removed.
            ' The row's cells are deselected so the selection can be rebuilt at the new positions.
            For Each selectedRow As GridViewDataRowInfo In selectedRows
                copiedRows.Add(CopyRow(selectedRow))
                copiedIndicies.Add(selectedRow.Index)
                For Each cell As GridViewCellInfo In selectedRow.Cells
                    cell.IsSelected = False
                Next
            Next

            RadGridView1.BeginUpdate()
            ' Rows are removed from last to first inside one BeginUpdate and EndUpdate pair, so
            ' each removal leaves the earlier rows where they were.
            For i As Integer = selectedRows.Count - 1 To 0 Step -1

                Dim row As GridViewDataRowInfo = selectedRows.Item(i)
                RadGridView1.Rows.Remove(row)

            Next
            RadGridView1.EndUpdate()

            Dim targetRow As GridViewDataRowInfo = Nothing
            ' The i-th entry of the ordered index list is paired with the i-th copied row, and
            ' copiedRows is in ascending grid order.
            copiedIndicies = Utilities.GetOrderedIntegers(copiedIndicies, True)
            Dim index As Integer

            'Reinsert rows in their new places
            RadGridView1.BeginUpdate()
            For i As Integer = 0 To copiedIndicies.Count - 1
                targetRow = copiedRows(i)
                ' Each copy goes in one place above its old index. Example: with rows A B C D E
                ' and B and D selected (indexes 1 and 3), removal leaves A C E. Inserting B at 0
                ' gives B A C E, and inserting D at 2 gives B A D C E. An adjacent block C D
                ' (indexes 2 and 3) gives A C D B E.
                index = CInt(copiedIndicies(i)) - 1
                RadGridView1.Rows.Insert(index, targetRow)
            Next
            RadGridView1.EndUpdate()

            'Reorder numbers under number column
            Reorder()

            ' Reselection uses the same new positions, old index minus one, after Reorder has
            ' renumbered the rows.
            For i As Integer = 0 To copiedIndicies.Count - 1

                index = CInt(copiedIndicies(i)) - 1

                For Each cellInfo As GridViewCellInfo In RadGridView1.Rows(index).Cells
                    cellInfo.IsSelected = True
                Next

                ' The first moved row becomes the current row.
                If (i = 0) Then

                    RadGridView1.Rows(index).IsCurrent = True
                    RadGridView1.Rows(index).IsSelected = True

                End If

            Next

            ' The undo step is recorded only after a completed move, so the early returns skip it.
            AddUndo()

        Finally

            Me.UseWaitCursor = False

            ' The grid's own cursor is also forced back to the default.
            RadGridView1.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Returns False as soon as any selected row is at index 0. An empty list counts as possible.
    ''' </summary>
    Private Function IsMoveUpPossible(ByVal selectedRows As ArrayList) As Boolean

        Dim targetRow As GridViewRowInfo = Nothing
        Dim possible As Boolean = True

        For Each selectedRow As GridViewDataRowInfo In selectedRows

            If (selectedRow.Index = 0) Then
                possible = False
                Exit For
            End If

        Next

        Return possible

    End Function

#End Region

End Class
