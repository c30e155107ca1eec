' Provides the dialog-driven activation, randomization and grouping work of the test-design form,
' all of it operating on RadGridView1 rows. Custom activation first gathers the distinct values of
' each category column into the shared m_filter collections, shows them in FormCustomActivation,
' then clears columnActive on visible rows and picks which rows to check by count or percent,
' overall or per chosen value. Row picking reads ChildRows, the rows the view currently shows, and
' maps each back through its Index into Rows, so filtered-out rows are never picked. Randomization
' snapshots every row into m_shadowGrid before PerformRandomization runs, and GetGroupingInfo
' later walks that snapshot in step with RandomizedTestItems.
Imports System.Math
Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.Layouts
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.Styles

Imports ZallaLor.RalleFen.MyCollections
Imports System.ComponentModel

Partial Public Class FormTestDesign
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears values that only make sense on certain rows: rows not flagged as questions lose their
    ''' marks, and rows without a keep-together option get columnKeepTogether set to False. A
    ''' Nothing flag converts to False through CBool, so such rows are cleared too.
    ''' </summary>
    Private Sub ClearNonEditableCells()

        ' BeginUpdate and EndUpdate bracket the loop so the grid refreshes once instead of once
        ' per changed cell.
        Me.RadGridView1.BeginUpdate()

        For index As Integer = 0 To Me.RadGridView1.Rows.Count - 1
            ' The loop walks Rows, not ChildRows, so rows hidden by a filter are cleared as well.
            Dim row As GridViewDataRowInfo = CType(Me.RadGridView1.Rows(index), GridViewDataRowInfo)
            If Not CBool(row.Cells("columnIsQuestion").Value) Then
                row.Cells("columnMarks").Value = Nothing
            End If
            If Not CBool(row.Cells("columnHasKeepTogether").Value) Then
                row.Cells("columnKeepTogether").Value = False
            End If
        Next

        Me.RadGridView1.EndUpdate()

    End Sub

    Private Sub ButtonItemClearFilters_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Filter()
    End Sub

    ''' <summary>
    ''' Runs the custom activation dialog and, on OK, turns its choices into a set of checked
    ''' columnActive cells. Nothing in the grid changes when the dialog is cancelled.
    ''' </summary>
    Private Sub RadCustomActivation()

        ' Clearing the search row first lets the filter lists and the ChildRows-based picking
        ' below work from the grid without a pending text search.
        Me.RadGridView1.MasterView.TableSearchRow.Search(Nothing)
        ' The nine filter collections must be refilled before the dialog is built, because the
        ' dialog receives these same collections as its choice lists.
        Me.RadAcquireFiltersForSelection()

        Using form As New FormCustomActivation(Me.m_filterLevels,
                                               Me.m_filterCategories,
                                               Me.m_filterGroups,
                                               Me.m_filterObjectives,
                                               Me.m_filterStandards,
                                               Me.m_filterTags1,
                                               Me.m_filterTags2,
                                               Me.m_filterTags3,
                                               Me.m_filterTypes)

            Dim result As DialogResult = form.ShowDialog(Me)

            If result = Windows.Forms.DialogResult.OK Then

                ' The wait cursor is reset in the Finally block, so an exception while picking
                ' rows still restores the normal cursor.
                Me.UseWaitCursor = True

                Try

                    Me.RadGridView1.BeginUpdate()
                    ' Only visible rows are unchecked; rows hidden by a filter keep their current
                    ' columnActive value, so activation adds to them rather than replacing them.
                    For Each row As GridViewRowInfo In Me.RadGridView1.Rows
                        If row.IsVisible Then
                            row.Cells("columnActive").Value = False
                        End If
                    Next
                    Me.RadGridView1.EndUpdate()

                    Dim filteredColumn As String = form.FilteredColumn
                    Dim filteredItems As TCollection(Of FilterItem) = form.FilteredItems
                    ' The spin editor value is either a row count or a percent from 1 to 100,
                    ' depending on the percent radio button read two lines below.
                    Dim selectionNumber As Integer = CType(form.RadSpinEditorValue.Value, Integer)
                    Dim ordered As Boolean = form.RadRadioButtonSelectionOrdered.IsChecked
                    Dim atPercent As Boolean = form.RadRadioButtonValueAsPercent.IsChecked
                    Dim balanced As Boolean = form.RadRadioButtonBalancedTotal.IsChecked

                    ' Per-value selection is used only when the dialog names a column and at least
                    ' one value in it; an empty column or an empty list falls back to picking from
                    ' all visible rows.
                    Dim useFilter As Boolean = False
                    If filteredColumn <> String.Empty Then
                        If filteredItems.Count <> 0 Then
                            useFilter = True
                        End If
                    End If

                    If Not useFilter Then
                        Dim valueAsNumber As Integer
                        ' Without a filter the number is used directly, or converted from a
                        ' percent of all visible rows, e.g. 25 percent of 37 rows gives 9.
                        If Not atPercent Then
                            valueAsNumber = selectionNumber
                        Else
                            Dim percent As Integer = selectionNumber
                            valueAsNumber = Me.RadGetSelectionNumberFromPercentOfTotal(percent)
                        End If

                        Me.RadApplySelectionNumber(valueAsNumber, ordered)

                    Else

                        ' With a filter there are four paths: a count spread evenly across the
                        ' chosen values, a count taken from each value, a percent of all matching
                        ' rows spread evenly, or a percent taken from each value.
                        If Not atPercent Then

                            Dim balancedNumber As Integer = selectionNumber

                            If balanced Then
                                Me.RadApplySelectionNumberBalanced(balancedNumber, filteredColumn, ordered, filteredItems)
                            Else
                                Me.RadApplySelectionNumberFromEach(balancedNumber, filteredColumn, ordered, filteredItems)
                            End If

                        Else

                            If balanced Then
                                Dim percent As Integer = selectionNumber

                                ' In balanced percent mode the percent applies to the combined
                                ' number of rows matching any chosen value, and that total is then
                                ' shared out round robin.
                                Dim balancedNumber As Integer = Me.RadGetSelectionNumberFromPercentOfSelectedTotal(percent, filteredColumn, filteredItems)
                                Me.RadApplySelectionNumberBalanced(balancedNumber, filteredColumn, ordered, filteredItems)
                            Else
                                Dim percent As Integer = selectionNumber
                                Me.RadApplySelectionPercentFromEach(percent, filteredColumn, ordered, filteredItems)
                            End If

                        End If

                    End If

                Finally
                    Me.UseWaitCursor = False
                    ' The grid cursor is set back explicitly as well as the form's wait cursor.
                    Me.RadGridView1.Cursor = Cursors.Default
                End Try

            End If

        End Using

    End Sub

    ''' <summary>
    ''' Rebuilds the nine filter lists, one per category column, each holding the distinct trimmed
    ''' values found in that column across every row in Rows, in the order they first appear. Cells
    ''' whose value is Nothing add nothing.
    ''' </summary>
    Private Sub RadAcquireFiltersForSelection()

        Me.m_filterLevels.Clear()
        Me.m_filterCategories.Clear()
        Me.m_filterGroups.Clear()
        Me.m_filterObjectives.Clear()
        Me.m_filterStandards.Clear()
        Me.m_filterTags1.Clear()
        Me.m_filterTags2.Clear()
        Me.m_filterTags3.Clear()
        Me.m_filterTypes.Clear()

        ' Each column is handled the same way: a linear search of the list for the trimmed cell
        ' value, and a new FilterItem only if no match was found. Here add means already present,
        ' not add it.
        For Each row As GridViewRowInfo In Me.RadGridView1.Rows

            Dim add As Boolean
            Dim newItem As FilterItem

            '' Type
            add = False
            If Not row.Cells("ColumnType").Value Is Nothing Then
                For Each fi As FilterItem In Me.m_filterTypes
                    ' Matching compares trimmed text, so cells that differ only by surrounding
                    ' spaces give a single list entry.
                    If CStr(row.Cells("ColumnType").Value).Trim = fi.Value Then
                        add = True
                        Exit For
                    End If
                Next
                If Not add Then
                    newItem = New FilterItem
                    newItem.Value = CStr(row.Cells("ColumnType").Value).Trim
                    Me.m_filterTypes.Add(newItem)
                End If
            End If

            '' Level
            add = False
            If Not row.Cells("ColumnLevel").Value Is Nothing Then
                For Each fi As FilterItem In Me.m_filterLevels
                    If CStr(row.Cells("ColumnLevel").Value).Trim = fi.Value Then
                        add = True
                        Exit For
                    End If
                Next
                If Not add Then
                    newItem = New FilterItem
                    newItem.Value = CStr(row.Cells("ColumnLevel").Value).Trim
                    Me.m_filterLevels.Add(newItem)
                End If
            End If

            '' Category
            add = False
            If Not row.Cells("ColumnCategory").Value Is Nothing Then
                For Each fi As FilterItem In Me.m_filterCategories
                    If CStr(row.Cells("ColumnCategory").Value).Trim = fi.Value Then
                        add = True
                        Exit For
                    End If
                Next
                If Not add Then
                    newItem = New FilterItem
                    newItem.Value = CStr(row.Cells("ColumnCategory").Value).Trim
                    Me.m_filterCategories.Add(newItem)
                End If
            End If

            '' Group
            add = False
            If Not row.Cells("ColumnGroup").Value Is Nothing Then
                For Each fi As FilterItem In Me.m_filterGroups
                    If CStr(row.Cells("ColumnGroup").Value).Trim = fi.Value Then
                        add = True
                        Exit For
                    End If
                Next
                If Not add Then
                    newItem = New FilterItem
                    newItem.Value = CStr(row.Cells("ColumnGroup").Value).Trim
                    Me.m_filterGroups.Add(newItem)
                End If
            End If

            '' Objective
            add = False
            If Not row.Cells("ColumnObjective").Value Is Nothing Then
                For Each fi As FilterItem In Me.m_filterObjectives
                    If CStr(row.Cells("ColumnObjective").Value).Trim = fi.Value Then
                        add = True
                        Exit For
                    End If
                Next
                If Not add Then
                    newItem = New FilterItem
                    newItem.Value = CStr(row.Cells("ColumnObjective").Value).Trim
                    Me.m_filterObjectives.Add(newItem)
                End If
            End If

            '' Standard
            add = False
            If Not row.Cells("ColumnStandard").Value Is Nothing Then
                For Each fi As FilterItem In Me.m_filterStandards
                    If CStr(row.Cells("ColumnStandard").Value).Trim = fi.Value Then
                        add = True
                        Exit For
                    End If
                Next
                If Not add Then
                    newItem = New FilterItem
                    newItem.Value = CStr(row.Cells("ColumnStandard").Value).Trim
                    Me.m_filterStandards.Add(newItem)
                End If
            End If

            '' Tag1
            add = False
            If Not row.Cells("ColumnTag1").Value Is Nothing Then
                For Each fi As FilterItem In Me.m_filterTags1
                    If CStr(row.Cells("ColumnTag1").Value).Trim = fi.Value Then
                        add = True
                        Exit For
                    End If
                Next
                If Not add Then
                    newItem = New FilterItem
                    newItem.Value = CStr(row.Cells("ColumnTag1").Value).Trim
                    Me.m_filterTags1.Add(newItem)
                End If
            End If

            '' Tag2
            add = False
            If Not row.Cells("ColumnTag2").Value Is Nothing Then
                For Each fi As FilterItem In Me.m_filterTags2
                    If CStr(row.Cells("ColumnTag2").Value).Trim = fi.Value Then
                        add = True
                        Exit For
                    End If
                Next
                If Not add Then
                    newItem = New FilterItem
                    newItem.Value = CStr(row.Cells("ColumnTag2").Value).Trim
                    Me.m_filterTags2.Add(newItem)
                End If
            End If

            '' Tag3
            add = False
            If Not row.Cells("ColumnTag3").Value Is Nothing Then
                For Each fi As FilterItem In Me.m_filterTags3
                    If CStr(row.Cells("ColumnTag3").Value).Trim = fi.Value Then
                        add = True
                        Exit For
                    End If
                Next
                If Not add Then
                    newItem = New FilterItem
                    newItem.Value = CStr(row.Cells("ColumnTag3").Value).Trim
                    Me.m_filterTags3.Add(newItem)
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Converts a percent into a row count using the visible rows only. Integer division truncates,
    ''' e.g. 10 percent of 15 rows is 150 \ 100 = 1, and any result below one row becomes 0.
    ''' </summary>
    Private Function RadGetSelectionNumberFromPercentOfTotal(percent As Integer) As Integer

        ' percent is 1 - 100
        Dim number As Integer = 0

        Dim filteredRows As GridViewChildRowCollection = Me.RadGridView1.ChildRows
        number = filteredRows.Count * percent \ 100

        Return number

    End Function

    ''' <summary>
    ''' Counts the visible rows whose filteredColumn text equals any chosen value, then takes the
    ''' percent of that count with truncation, e.g. 30 percent of 7 matches is 210 \ 100 = 2.
    ''' </summary>
    Private Function RadGetSelectionNumberFromPercentOfSelectedTotal(percent As Integer, filteredColumn As String, filteredItems As TCollection(Of FilterItem)) As Integer

        ' percent is 1 - 100
        Dim number As Integer = 0

        Dim checkCount As Integer = 0
        Dim filteredRows As GridViewChildRowCollection = Me.RadGridView1.ChildRows
        For Each row As GridViewRowInfo In filteredRows
            ' The inner loop stops at the first matching value so a row is counted once, even if
            ' the value list holds the same text twice.
            For i As Integer = 0 To filteredItems.Count - 1
                If CStr(row.Cells(filteredColumn).Value) = filteredItems(i).Value Then
                    checkCount += 1
                    Exit For
                End If
            Next
        Next

        number = checkCount * percent \ 100

        Return number

    End Function

    ''' <summary>
    ''' Checks columnActive on the first number rows of the visible set, in view order when ordered
    ''' is True, otherwise in shuffled order. A number larger than the visible row count checks
    ''' every visible row; zero or less checks none.
    ''' </summary>
    Private Sub RadApplySelectionNumber(number As Integer, ordered As Boolean)

        Dim itemList As New ArrayList
        Dim itemIndex As Integer

        Dim filteredRows As GridViewChildRowCollection = Me.RadGridView1.ChildRows
        Dim row As GridViewRowInfo = Nothing
        For Each row In filteredRows
            ' row.Index is the row's position in Rows, which is why the picked rows are later
            ' fetched through Rows and not ChildRows.
            itemIndex = row.Index
            itemList.Add(itemIndex)
        Next
        If Not ordered Then
            itemList = Utilities.RandomizeObjects(itemList)
        End If

        row = Nothing
        For i As Integer = 0 To number - 1
            If i < itemList.Count Then
                itemIndex = CInt(itemList(i))
                row = Me.RadGridView1.Rows(itemIndex)
                row.Cells("columnActive").Value = True
            End If
        Next

    End Sub

    ''' <summary>
    ''' Spreads number checked rows as evenly as possible across the chosen values. Each value gets
    ''' its own list of matching visible row indexes, shuffled unless ordered, and a round-robin
    ''' pass raises each list's BalancedCount by one while it still has rows left.
    ''' </summary>
    Private Sub RadApplySelectionNumberBalanced(number As Integer, filteredColumn As String, ordered As Boolean, filteredItems As TCollection(Of FilterItem))

        Dim originalIndex As Integer
        Dim itemIndex As Integer
        Dim balancedItemList As BalancedItems = Nothing
        Dim balancedGroups As New TCollection(Of BalancedItems)

        Dim filteredRows As GridViewChildRowCollection = Me.RadGridView1.ChildRows
        For outer As Integer = 0 To filteredItems.Count - 1
            balancedItemList = New BalancedItems
            For Each filteredRow As GridViewRowInfo In filteredRows
                If CStr(filteredRow.Cells(filteredColumn).Value) = filteredItems(outer).Value Then
                    originalIndex = filteredRow.Index
                    itemIndex = filteredRow.Index
                    balancedItemList.ItemList.Add(originalIndex)
                End If
            Next
            If Not ordered Then
                balancedItemList.ItemList = Utilities.RandomizeObjects(balancedItemList.ItemList)
            End If
            ' Groups are added in the order of filteredItems, which sets which values receive the
            ' extra rows when number does not divide evenly.
            balancedGroups.Add(balancedItemList)
        Next

        Dim balancedCount As Integer = GetBalancedCount(number, filteredItems.Count)

        Dim number2 As Integer = number
        Dim number3 As Integer = number
        ' Example with counts starting from zero, number 5 and groups of 4, 1 and 3 rows: the
        ' first pass gives 1, 1, 1 and leaves 2; the second gives the first group 2, skips the
        ' full second group, gives the third 2 and stops, so 2, 1 and 2 rows are checked.
        Do While (number2 > 0)
            For Each item As BalancedItems In balancedGroups
                If item.BalancedCount < item.ItemList.Count Then
                    item.BalancedCount += 1
                    number2 -= 1
                    If number2 <= 0 Then
                        Exit Do
                    End If
                End If
            Next
            ' number3 caps the loop at number + 1 passes, which ends it when every group is full
            ' and number2 can no longer reach zero.
            number3 -= 1
            If number3 < 0 Then
                Exit Do
            End If
        Loop

        Dim row As GridViewRowInfo = Nothing
        ' Each group contributes its first BalancedCount indexes, which are random rows when the
        ' list was shuffled, or rows in view order otherwise.
        For Each item As BalancedItems In balancedGroups
            For j As Integer = 0 To item.BalancedCount - 1
                originalIndex = CInt(item.ItemList(j))
                row = Me.RadGridView1.Rows(originalIndex)
                row.Cells("columnActive").Value = True
            Next
        Next

    End Sub

    ''' <summary>
    ''' Returns the ceiling of totalNumber divided by filteredItemsCount, e.g. 10 and 3 give 3, then
    ''' 9 &lt; 10 raises it to 4. A total below one gives 0, and a count below one returns the total
    ''' unchanged, which avoids division by zero.
    ''' </summary>
    Private Function GetBalancedCount(totalNumber As Integer, filteredItemsCount As Integer) As Integer

        If totalNumber < 1 Then
            Return 0
        End If

        If filteredItemsCount < 1 Then
            Return totalNumber
        End If

        Dim result As Integer = totalNumber \ filteredItemsCount
        If (result * filteredItemsCount) < totalNumber Then
            result += 1
        End If

        Return result

    End Function

    ''' <summary>
    ''' Checks up to selectionNumber rows for each chosen value in filteredColumn. All matching
    ''' visible rows are gathered into one list grouped by value, shuffled together unless ordered,
    ''' and then scanned once per value.
    ''' </summary>
    Private Sub RadApplySelectionNumberFromEach(selectionNumber As Integer, filteredColumn As String, ordered As Boolean, filteredItems As TCollection(Of FilterItem))

        '' filteredColumn is "Type", "Level",...
        '' find top X of type, level...
        '' Set value in RadGridView1 for "this" from original index to active column checkmark

        Dim itemList As New ArrayList
        Dim originalIndex As Integer

        Dim filteredRows As GridViewChildRowCollection = Me.RadGridView1.ChildRows
        For i As Integer = 0 To filteredItems.Count - 1
            For Each filteredRow As GridViewRowInfo In filteredRows
                If CStr(filteredRow.Cells(filteredColumn).Value) = filteredItems(i).Value Then
                    originalIndex = filteredRow.Index
                    ' A row appears once for each chosen value whose text it matches, so matches
                    ' are gathered value by value in the order of filteredItems.
                    itemList.Add(originalIndex)
                End If
            Next
        Next

        If Not ordered Then
            itemList = Utilities.RandomizeObjects(itemList)
        End If

        Dim row As GridViewRowInfo = Nothing
        Dim sampleCount As Integer

        ' For each value the scan marks matching rows in list order and stops after
        ' selectionNumber of them, so a value with fewer matches has all of its rows checked.
        For i As Integer = 0 To filteredItems.Count - 1
            sampleCount = 0
            For j As Integer = 0 To itemList.Count - 1
                originalIndex = CInt(itemList(j))
                row = Me.RadGridView1.Rows(originalIndex)
                ' The value is read again from the row because the shuffled list mixes rows of
                ' every value together.
                If CStr(row.Cells(filteredColumn).Value) = filteredItems(i).Value Then
                    row.Cells("columnActive").Value = True
                    sampleCount += 1
                    If sampleCount = selectionNumber Then
                        Exit For
                    End If
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Checks a percent of the matching visible rows separately for each chosen value. A value with
    ''' 7 matches at 50 percent gives 350 \ 100 = 3 rows, and a value with 1 match at 50 percent
    ''' gives none.
    ''' </summary>
    Private Sub RadApplySelectionPercentFromEach(percent As Integer, filteredColumn As String, ordered As Boolean, filteredItems As TCollection(Of FilterItem))

        '' filteredColumn is "Type", "Level",...
        '' find top percent of type, level...
        '' Set value in RadGridView1 for "this" from original index to active column checkmark

        Dim itemList As New ArrayList
        Dim originalIndex As Integer
        Dim sampleCount As Integer

        Dim filteredRows As GridViewChildRowCollection = Me.RadGridView1.ChildRows
        For i As Integer = 0 To filteredItems.Count - 1

            ' The list is cleared at the start of each value so that value's count and shuffle
            ' only cover its own rows.
            itemList.Clear()
            For Each filteredRow As GridViewRowInfo In filteredRows
                If CStr(filteredRow.Cells(filteredColumn).Value) = filteredItems(i).Value Then
                    originalIndex = filteredRow.Index
                    itemList.Add(originalIndex)
                End If
            Next

            ' sampleCount is computed before shuffling; shuffling changes which rows are taken,
            ' never how many.
            sampleCount = itemList.Count * percent \ 100

            If Not ordered Then
                ' The shuffled list replaces itemList, so the Clear at the top of the next pass
                ' works on the list that was just used.
                itemList = Utilities.RandomizeObjects(itemList)
            End If

            Dim row As GridViewRowInfo = Nothing
            For j As Integer = 0 To sampleCount - 1
                originalIndex = CInt(itemList(j))
                row = Me.RadGridView1.Rows(originalIndex)
                row.Cells("columnActive").Value = True
            Next

        Next

    End Sub

    ''' <summary>
    ''' Builds a ShadowGrid that copies each row of Rows, including filtered-out rows, into a
    ''' ShadowGridRow with every column converted to its plain type. Nothing cells become an empty
    ''' string, 0 or False through CStr, CDec, CInt and CBool.
    ''' </summary>
    Private Function GetShadowGrid() As ShadowGrid

        Dim result As New ShadowGrid

        Dim gridRow As ShadowGridRow
        Dim itemIndex As Integer

        For Each row As GridViewRowInfo In Me.RadGridView1.Rows
            ' itemIndex is increased before use, so ColumnItemIndex runs 1, 2, 3 in Rows order
            ' instead of starting at 0.
            itemIndex += 1
            gridRow = New ShadowGridRow
            gridRow.IsSelected = row.IsSelected
            gridRow.ColumnActive = CBool(row.Cells("columnActive").Value)
            gridRow.ColumnStatus = CStr(row.Cells("columnStatus").Value)
            gridRow.ColumnQuestionNumber = CStr(row.Cells("columnQuestionNumber").Value)
            gridRow.ColumnType = CStr(row.Cells("columnType").Value)
            gridRow.ColumnTypeCount = CStr(row.Cells("columnTypeCount").Value)
            gridRow.ColumnTypeCountOfTotal = CStr(row.Cells("columnTypeCountOfTotal").Value)
            gridRow.ColumnMarks = CDec(row.Cells("columnMarks").Value)
            gridRow.ColumnIsSample = CBool(row.Cells("columnIsSample").Value)
            gridRow.ColumnHasKeepTogether = CBool(row.Cells("columnHasKeepTogether").Value)
            gridRow.ColumnKeepTogether = CBool(row.Cells("columnKeepTogether").Value)
            gridRow.ColumnLevel = CStr(row.Cells("columnLevel").Value)
            gridRow.ColumnCategory = CStr(row.Cells("columnCategory").Value)
            gridRow.ColumnGroup = CStr(row.Cells("columnGroup").Value)
            gridRow.ColumnStandard = CStr(row.Cells("columnStandard").Value)
            gridRow.ColumnTag1 = CStr(row.Cells("columnTag1").Value)
            gridRow.ColumnTag2 = CStr(row.Cells("columnTag2").Value)
            gridRow.ColumnTag3 = CStr(row.Cells("columnTag3").Value)
            gridRow.ColumnHasPicture = CStr(row.Cells("columnHasPicture").Value)
            gridRow.ColumnNotes = CStr(row.Cells("columnNotes").Value)
            gridRow.ColumnQuestion = CStr(row.Cells("columnQuestion").Value)
            gridRow.ColumnIsQuestion = CBool(row.Cells("columnIsQuestion").Value)
            gridRow.ColumnGuid = CStr(row.Cells("columnGuid").Value)
            gridRow.ColumnOriginalItemIndex = CInt(row.Cells("columnOriginalItemIndex").Value)
            gridRow.ColumnIsNumberingRestart = CBool(row.Cells("columnIsNumberingRestart").Value)
            gridRow.ColumnIndex = CInt(row.Cells("columnIndex").Value)
            gridRow.ColumnItemIndex = itemIndex
            result.Add(gridRow)
        Next

        Return result

    End Function

    ''' <summary>
    ''' Asks for randomization options and, on OK, reorders the test items and rebuilds the grid
    ''' from them, then restores the earlier cell selection and scroll position. The version and
    ''' serial-number check boxes are hidden before the dialog opens.
    ''' </summary>
    Private Sub RandomizeTest()

        Dim dialogAnswer As DialogResult

        Using form As New FormRandomize
            form.RadCheckBoxIncrementVersion.Visible = False
            form.RadCheckBoxIncrementSerialNumber.Visible = False
            ' The form is disposed when the Using block ends, so only dialogAnswer is read after
            ' that; the dialog's other settings are not used here.
            dialogAnswer = form.ShowDialog()
        End Using

        If dialogAnswer = Windows.Forms.DialogResult.OK Then

            Me.RadGridView1.MasterView.TableSearchRow.Search(Nothing)
            Me.UseWaitCursor = True

            Try

                ' The pauses let pending window messages run so the progress window appears before
                ' the dialog is locked and the long work begins.
                ProgressStart("Please wait while randomization is completed.")
                Utilities.PauseForEvents(200)

                LockDialog(True)

                Utilities.PauseForEvents(1000)

                ' The selected rows are captured before the grid is reloaded, because
                ' DataCollectionToGrid replaces the rows the selection refers to.
                Dim selectedRows As ArrayList = GetSelectedRows()

                ' The order of these calls matters: the grid is turned into data items and then
                ' into test items, the shadow grid snapshot is taken from the current grid before
                ' PerformRandomization uses it, and the reordered test items become the new
                ' original items before being loaded back into the grid.
                GridToDataCollection()                      '' load ActiveDataItems with Active test items
                DataCollectionToRandomizedTestItems()       '' save randomly ordered VB TestItems.
                ' The old shadow grid is cleared before a new one replaces it in m_shadowGrid.
                m_shadowGrid.Clear()
                m_shadowGrid = GetShadowGrid()
                PerformRandomization()                      '' move items threading RandomizedTestItems and ShadowGrid
                ' The randomized collection is cloned into OriginalTestItems, so the two
                ' collections are separate objects from this point on.
                Me.OriginalTestItems = CType(Me.RandomizedTestItems.Clone, TestItemCollection)
                Dim dataItems As TCollection(Of DataItem) = TestCollectionToDataCollection()          '' move randomly ordered items to data items for grid
                DataCollectionToGrid(dataItems)             '' Update grid with newly arranged items

                Me.IsRandomized = True

                ' Reorder and AddUndo run after IsRandomized is set, so both see the test as
                ' randomized.
                Reorder()
                AddUndo()

                Dim rowIndex As Integer
                Dim firstVisibleRow As Integer = -1
                Dim lastVisibleRow As Integer
                For Each row As GridViewRowInfo In selectedRows
                    ' columnItemIndex counts from 1, so subtracting 1 gives the zero-based row in
                    ' Rows whose cells are selected again.
                    rowIndex = CInt(row.Cells("columnItemIndex").Value) - 1
                    If firstVisibleRow = -1 Then
                        firstVisibleRow = rowIndex
                    End If
                    lastVisibleRow = rowIndex
                    For Each cell As GridViewCellInfo In Me.RadGridView1.Rows(rowIndex).Cells
                        cell.IsSelected = True
                    Next
                Next

                ' When the selected rows came back in descending order, the last one has the
                ' smaller index and is used for scrolling, e.g. rows 12 and 4 scroll to row 4.
                Dim visibleRow As Integer = firstVisibleRow
                If firstVisibleRow > lastVisibleRow Then
                    visibleRow = lastVisibleRow
                End If

                Me.RadGridView1.TableElement.ScrollToRow(visibleRow)

            Finally

                Utilities.PauseForEvents(1000)
                LockDialog(False)
                Utilities.PauseForEvents(200)
                ProgressClose()

                Me.UseWaitCursor = False
                Me.RadGridView1.Cursor = Cursors.Default

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Walks m_shadowGrid and RandomizedTestItems together by position, so both must hold the same
    ''' items in the same order. Every item between a Begin Group row and the next End Group row is
    ''' marked IsInGroup and inherits that group's NoRandomizeQuestionElements setting; items
    ''' outside a group are reset to False on both flags.
    ''' </summary>
    Private Sub GetGroupingInfo()

        Dim itemIndex As Integer
        Dim itemIsInGroup As Boolean
        Dim noRandomize As Boolean
        For Each row As ShadowGridRow In Me.m_shadowGrid
            Select Case row.ColumnType
                Case "Begin Group"
                    ' The Begin Group row's own test item is cast to ItemBeginGroup to read its
                    ' no-randomize setting; the Begin Group and End Group items themselves are not
                    ' changed.
                    Dim beginGroup As ItemBeginGroup = CType(Me.RandomizedTestItems(itemIndex), ItemBeginGroup)
                    noRandomize = beginGroup.NoRandomizeQuestionElements
                    itemIsInGroup = True
                Case "End Group"
                    noRandomize = False
                    itemIsInGroup = False
                Case Else
                    Dim item As TestItem = Me.RandomizedTestItems(itemIndex)
                    If itemIsInGroup Then
                        item.IsInGroup = True
                        item.DoNotRandomizeQuestionElements = noRandomize
                    Else
                        item.IsInGroup = False
                        item.DoNotRandomizeQuestionElements = False
                    End If
            End Select
            ' The index advances on every row, including group markers, to keep the two
            ' collections aligned.
            itemIndex += 1
        Next

    End Sub

End Class
