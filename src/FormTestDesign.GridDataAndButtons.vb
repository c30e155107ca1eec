' Moves test-item data between RadGridView1 and the form's in-memory collections, and connects the
' toolbar buttons to grid operations. DataCollectionToGrid builds one grid row per DataItem.
' UpdateData reads the rows back into DataItems, then rebuilds ModifiedTestItems by cloning each
' item's entry in OriginalTestItems and copying the edited fields over it. A sorted variant reads
' the grid in view order, and a randomized variant fills RandomizedTestItems the same way. Every
' long loop refreshes MyProgress and pumps messages once per 100 steps so the progress window
' stays painted.
Imports System.ComponentModel
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Localization
Imports Telerik.WinControls.Data
Imports Telerik.WinControls
Imports Telerik.WinControls.Themes

Partial Public Class FormTestDesign
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces every grid row with one row per item in myDataItems. A Nothing or empty collection
    ''' returns before the grid is touched, so whatever rows were already shown stay in place rather
    ''' than being cleared.
    ''' </summary>
    Private Sub DataCollectionToGrid(ByVal myDataItems As MyCollections.TCollection(Of DataItem))

        Dim myDataItem As DataItem
        Dim myDataRow As GridViewDataRowInfo
        Dim myCounter As Int32
        Dim myRowCount As Int32

        If myDataItems Is Nothing Then
            Exit Sub
        End If

        If myDataItems.Count <= 0 Then
            Exit Sub
        End If

        ' BeginUpdate comes before Clear so that clearing and re-adding hundreds of rows does not
        ' relayout and repaint per row. It is paired with the EndUpdate at the end of the method.
        RadGridView1.BeginUpdate()
        RadGridView1.Rows.Clear()

        For i As Integer = 0 To myDataItems.Count - 1

            myDataItem = myDataItems(i)

            ' The row is created against MasterView so its Cells collection already has the grid's
            ' columns and can be addressed by column Name before the row is added. Every name used
            ' here must match a grid column Name exactly.
            myDataRow = New GridViewDataRowInfo(RadGridView1.MasterView)

            myDataRow.Cells("columnActive").Value = myDataItem.IsActive
            myDataRow.Cells("columnStatus").Value = myDataItem.Status
            myDataRow.Cells("columnItemIndex").Value = myDataItem.ItemIndex

            ' QuestionNumber is held as text, but the cell gets an Int32 when the text parses. For
            ' example, "12" is stored as 12 and sorts numerically, while "12a" or an empty string
            ' leaves the cell blank (Nothing). myRowCount only serves as the parse target here.
            If Int32.TryParse(myDataItem.QuestionNumber, myRowCount) = True Then
                myDataRow.Cells("columnQuestionNumber").Value = myRowCount
            Else
                myDataRow.Cells("columnQuestionNumber").Value = Nothing
            End If

            myDataRow.Cells("columnType").Value = myDataItem.MyType

            myDataRow.Cells("columnTypeCountOfTotal").Value = myDataItem.MyTypeCountOfTotal

            ' Only question rows get editable sample and marks cells, and a sample question always
            ' shows 0 marks whatever its stored MarksValue is. Other rows are forced to IsSample
            ' False, with both cells locked read-only and marks left blank.
            If myDataItem.IsQuestion = True Then
                myDataRow.Cells("columnIsSample").Value = myDataItem.IsSample
                If myDataItem.IsSample = True Then
                    myDataRow.Cells("columnMarks").Value = 0
                Else
                    myDataRow.Cells("columnMarks").Value = myDataItem.MarksValue
                End If
            Else
                myDataRow.Cells("columnIsSample").Value = False
                myDataRow.Cells("columnIsSample").ReadOnly = True
                myDataRow.Cells("columnMarks").ReadOnly = True
                myDataRow.Cells("columnMarks").Value = Nothing
            End If

            myDataRow.Cells("columnHasKeepTogether").Value = myDataItem.HasKeepTogether
            ' KeepTogether is filled only when the item supports it. Otherwise the cell is locked
            ' read-only and keeps its default value, which GridToDataCollection then skips
            ' reading.
            If myDataItem.HasKeepTogether = True Then
                myDataRow.Cells("columnKeepTogether").Value = myDataItem.KeepTogether
            Else
                myDataRow.Cells("columnKeepTogether").ReadOnly = True
            End If

            myDataRow.Cells("columnLevel").Value = myDataItem.Level
            myDataRow.Cells("columnCategory").Value = myDataItem.Category
            myDataRow.Cells("columnGroup").Value = myDataItem.Group
            myDataRow.Cells("columnObjective").Value = myDataItem.Objective
            myDataRow.Cells("columnStandard").Value = myDataItem.Standard
            myDataRow.Cells("columnTag1").Value = myDataItem.Tag1
            myDataRow.Cells("columnTag2").Value = myDataItem.Tag2
            myDataRow.Cells("columnTag3").Value = myDataItem.Tag3
            myDataRow.Cells("columnNotes").Value = myDataItem.Notes

            myDataRow.Cells("columnQuestion").Value = myDataItem.Question
            myDataRow.Cells("columnHasPicture").Value = myDataItem.HasPicture
            myDataRow.Cells("columnIsQuestion").Value = myDataItem.IsQuestion
            ' The original index ties this row back to its entry in OriginalTestItems.
            ' DataCollectionToModifiedTestCollection and DataCollectionToRandomizedTestItems clone
            ' from that position, so it must pass through edits unchanged.
            myDataRow.Cells("columnOriginalItemIndex").Value = myDataItem.OriginalIndex
            myDataRow.Cells("columnIsNumberingRestart").Value = myDataItem.IsNumberingRestart
            myDataRow.Cells("columnTypeCount").Value = myDataItem.MyTypeCount
            myDataRow.Cells("columnIndex").Value = myDataItem.Index

            myDataRow.Cells("columnGuid").Value = myDataItem.ItemGuid

            'Add the created row.
            RadGridView1.Rows.Add(myDataRow)
            ' Once per 100 rows the progress window is repainted and pending messages are
            ' processed. For example, with 250 items this happens after rows 100 and 200. DoEvents
            ' also lets other queued UI input run while the loop is in progress.
            myCounter += 1
            If myCounter = 100 Then
                myCounter = 0
                If MyProgress IsNot Nothing Then
                    MyProgress.Refresh()
                    Application.DoEvents()
                End If
            End If
        Next

        ' The Columns drop-down is enabled only when the grid holds rows. Empty-column hiding runs
        ' here, while updates are still suspended, so it sees the fully loaded rows.
        If RadGridView1.Rows.Count > 0 Then
            RadDropDownButtonElementColumns.Enabled = True
            If m_isHideEmptyColumns = True Then
                HideEmptyColumns()
            End If
        Else
            RadDropDownButtonElementColumns.Enabled = False
        End If

        RadGridView1.EndUpdate()

    End Sub

    ''' <summary>
    ''' The order matters: DataCollectionToModifiedTestCollection works only from DataItems, so the
    ''' grid must be read into DataItems first, or the modified items would be built from stale
    ''' data.
    ''' </summary>
    Public Sub UpdateData()
        GridToDataCollection()
        DataCollectionToModifiedTestCollection()
    End Sub

    ''' <summary>
    ''' Rebuilds DataItems from scratch, one item per data row in the grid's Rows collection. That
    ''' collection holds rows in their stored order, regardless of any sort or filter applied to the
    ''' view. Conversions follow VB rules: a blank cell gives Nothing through CStr, 0 through CInt
    ''' or CDec, and False through CBool.
    ''' </summary>
    Private Sub GridToDataCollection()

        DataItems.Clear()

        Dim myDataRow As GridViewDataRowInfo
        Dim myCount As Integer

        Dim mydataitem As DataItem = Nothing

        For i = 0 To RadGridView1.Rows.Count - 1
            myDataRow = TryCast(RadGridView1.Rows(i), GridViewDataRowInfo)
            If myDataRow IsNot Nothing Then
                mydataitem = New DataItem
                mydataitem.IsActive = CBool(myDataRow.Cells("columnActive").Value)
                mydataitem.Status = CStr(myDataRow.Cells("columnStatus").Value)
                mydataitem.ItemIndex = CInt(myDataRow.Cells("columnItemIndex").Value)
                mydataitem.QuestionNumber = CStr(myDataRow.Cells("columnQuestionNumber").Value)
                mydataitem.MyType = CStr(myDataRow.Cells("columnType").Value)
                mydataitem.MyTypeCount = CInt(myDataRow.Cells("columnTypeCount").Value)
                mydataitem.MyTypeCountOfTotal = CStr(myDataRow.Cells("columnTypeCountOfTotal").Value)
                ' The combined label joins the type and the count-of-total with one space. For
                ' example, type "MC" and count-of-total "2/5" give "MC 2/5".
                mydataitem.MyTypeAndCount = CStr(myDataRow.Cells("columnType").Value) + " " + CStr(myDataRow.Cells("columnTypeCountOfTotal").Value)

                mydataitem.IsQuestion = CBool(myDataRow.Cells("columnIsQuestion").Value)
                ' Marks are read only for question rows, matching DataCollectionToGrid, which
                ' leaves marks blank and read-only for other rows. For non-question rows
                ' MarksValue keeps the DataItem default.
                If CBool(myDataRow.Cells("columnIsQuestion").Value) = True Then
                    mydataitem.MarksValue = CDec(myDataRow.Cells("columnMarks").Value)
                End If
                mydataitem.IsSample = CBool(myDataRow.Cells("columnIsSample").Value)

                mydataitem.HasKeepTogether = CBool(myDataRow.Cells("columnHasKeepTogether").Value)
                ' KeepTogether is read only when HasKeepTogether is set, because otherwise the
                ' cell was locked and never filled.
                If CBool(myDataRow.Cells("columnHasKeepTogether").Value) = True Then
                    mydataitem.KeepTogether = CBool(myDataRow.Cells("columnKeepTogether").Value)
                End If

                mydataitem.Level = CStr(myDataRow.Cells("columnLevel").Value)
                mydataitem.Category = CStr(myDataRow.Cells("columnCategory").Value)
                mydataitem.Group = CStr(myDataRow.Cells("columnGroup").Value)
                mydataitem.Objective = CStr(myDataRow.Cells("columnObjective").Value)
                mydataitem.Standard = CStr(myDataRow.Cells("columnStandard").Value)
                mydataitem.Tag1 = CStr(myDataRow.Cells("columnTag1").Value)
                mydataitem.Tag2 = CStr(myDataRow.Cells("columnTag2").Value)
                mydataitem.Tag3 = CStr(myDataRow.Cells("columnTag3").Value)
                mydataitem.Notes = CStr(myDataRow.Cells("columnNotes").Value)

                mydataitem.HasPicture = CStr(myDataRow.Cells("columnHasPicture").Value)
                mydataitem.Question = CStr(myDataRow.Cells("columnQuestion").Value)
                mydataitem.IsQuestion = CBool(myDataRow.Cells("columnIsQuestion").Value)
                mydataitem.IsNumberingRestart = CBool(myDataRow.Cells("columnIsNumberingRestart").Value)
                mydataitem.OriginalIndex = CInt(myDataRow.Cells("columnOriginalItemIndex").Value)

                mydataitem.Index = CInt(myDataRow.Cells("columnIndex").Value)

                mydataitem.ItemGuid = CStr(myDataRow.Cells("columnGuid").Value)

                DataItems.Add(mydataitem)

                ' The same 100-row progress refresh as in DataCollectionToGrid.
                myCount += 1
                If myCount = 100 Then
                    myCount = 0
                    If MyProgress IsNot Nothing Then
                        MyProgress.Refresh()
                        Application.DoEvents()
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Uses the same column-to-field mapping as GridToDataCollection, but walks ChildRows, which
    ''' follows the grid's current view. DataItems therefore comes out in the displayed sort order
    ''' and holds only rows that pass the active filters. The TryCast keeps only data rows.
    ''' </summary>
    Private Sub SortedGridToDataCollection()

        DataItems.Clear()

        Dim myDataRow As GridViewDataRowInfo
        Dim myCount As Integer

        Dim mydataitem As DataItem = Nothing

        For i = 0 To RadGridView1.ChildRows.Count - 1
            myDataRow = TryCast(RadGridView1.ChildRows(i), GridViewDataRowInfo)
            If myDataRow IsNot Nothing Then
                myDataRow = CType(RadGridView1.ChildRows(i), GridViewDataRowInfo)
                mydataitem = New DataItem
                mydataitem.IsActive = CBool(myDataRow.Cells("columnActive").Value)
                mydataitem.Status = CStr(myDataRow.Cells("columnStatus").Value)
                mydataitem.ItemIndex = CInt(myDataRow.Cells("columnItemIndex").Value)
                mydataitem.QuestionNumber = CStr(myDataRow.Cells("columnQuestionNumber").Value)
                mydataitem.MyType = CStr(myDataRow.Cells("columnType").Value)
                mydataitem.MyTypeCount = CInt(myDataRow.Cells("columnTypeCount").Value)
                mydataitem.MyTypeCountOfTotal = CStr(myDataRow.Cells("columnTypeCountOfTotal").Value)
                mydataitem.MyTypeAndCount = CStr(myDataRow.Cells("columnType").Value) + " " + CStr(myDataRow.Cells("columnTypeCountOfTotal").Value)

                ' Unlike GridToDataCollection, IsQuestion is assigned later in this method, so the
                ' marks check reads the cell directly.
                If CBool(myDataRow.Cells("columnIsQuestion").Value) = True Then
                    mydataitem.MarksValue = CDec(myDataRow.Cells("columnMarks").Value)
                End If
                mydataitem.IsSample = CBool(myDataRow.Cells("columnIsSample").Value)

                mydataitem.HasKeepTogether = CBool(myDataRow.Cells("columnHasKeepTogether").Value)
                If CBool(myDataRow.Cells("columnHasKeepTogether").Value) = True Then
                    mydataitem.KeepTogether = CBool(myDataRow.Cells("columnKeepTogether").Value)
                End If

                mydataitem.Level = CStr(myDataRow.Cells("columnLevel").Value)
                mydataitem.Category = CStr(myDataRow.Cells("columnCategory").Value)
                mydataitem.Group = CStr(myDataRow.Cells("columnGroup").Value)
                mydataitem.Objective = CStr(myDataRow.Cells("columnObjective").Value)
                mydataitem.Standard = CStr(myDataRow.Cells("columnStandard").Value)
                mydataitem.Tag1 = CStr(myDataRow.Cells("columnTag1").Value)
                mydataitem.Tag2 = CStr(myDataRow.Cells("columnTag2").Value)
                mydataitem.Tag3 = CStr(myDataRow.Cells("columnTag3").Value)
                mydataitem.Notes = CStr(myDataRow.Cells("columnNotes").Value)

                mydataitem.HasPicture = CStr(myDataRow.Cells("columnHasPicture").Value)
                mydataitem.Question = CStr(myDataRow.Cells("columnQuestion").Value)
                mydataitem.IsQuestion = CBool(myDataRow.Cells("columnIsQuestion").Value)
                mydataitem.IsNumberingRestart = CBool(myDataRow.Cells("columnIsNumberingRestart").Value)
                mydataitem.OriginalIndex = CInt(myDataRow.Cells("columnOriginalItemIndex").Value)

                mydataitem.Index = CInt(myDataRow.Cells("columnIndex").Value)

                mydataitem.ItemGuid = CStr(myDataRow.Cells("columnGuid").Value)

                DataItems.Add(mydataitem)

                ' The same 100-row progress refresh as in DataCollectionToGrid.
                myCount += 1
                If myCount = 100 Then
                    myCount = 0
                    If MyProgress IsNot Nothing Then
                        MyProgress.Refresh()
                        Application.DoEvents()
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Works in two passes. The first pass clones OriginalTestItems at each DataItem's
    ''' OriginalIndex, so position i in ModifiedTestItems matches position i in DataItems. For
    ''' example, if DataItems(0).OriginalIndex is 5, then ModifiedTestItems(0) starts as a clone of
    ''' OriginalTestItems(5). The second pass copies the editable fields over each clone, and every
    ''' field not listed keeps its cloned value.
    ''' </summary>
    Private Sub DataCollectionToModifiedTestCollection()

        ModifiedTestItems.Clear()
        Dim myCount As Integer
        Dim myOriginalIndex As Integer


        For i = 0 To DataItems.Count - 1
            ' OriginalIndex must lie within OriginalTestItems, because it is used directly as the
            ' index.
            myOriginalIndex = DataItems(i).OriginalIndex
            ModifiedTestItems.Add(CType(OriginalTestItems(myOriginalIndex).Clone, TestItem))
        Next

        For i = 0 To DataItems.Count - 1
            ModifiedTestItems(i).IsActive = DataItems(i).IsActive
            ModifiedTestItems(i).Status = DataItems(i).Status
            ModifiedTestItems(i).QuestionNumber = DataItems(i).QuestionNumber
            ModifiedTestItems(i).MyTypeCount = DataItems(i).MyTypeCount
            ModifiedTestItems(i).MyTypeCountOfTotal = DataItems(i).MyTypeCountOfTotal
            ' The label is rebuilt from MyType and MyTypeCountOfTotal in the same "type count"
            ' format used in GridToDataCollection.
            ModifiedTestItems(i).MyTypeAndCount = DataItems(i).MyType + " " + DataItems(i).MyTypeCountOfTotal
            ModifiedTestItems(i).MarksValue = DataItems(i).MarksValue
            ModifiedTestItems(i).IsSample = DataItems(i).IsSample
            ModifiedTestItems(i).KeepTogether = DataItems(i).KeepTogether

            ModifiedTestItems(i).Level = DataItems(i).Level
            ModifiedTestItems(i).Category = DataItems(i).Category
            ModifiedTestItems(i).Group = DataItems(i).Group
            ModifiedTestItems(i).Objective = DataItems(i).Objective
            ModifiedTestItems(i).Standard = DataItems(i).Standard
            ' The grid's Tag1 value maps to the test item's Tag property.
            ModifiedTestItems(i).Tag = DataItems(i).Tag1
            ModifiedTestItems(i).Tag2 = DataItems(i).Tag2
            ModifiedTestItems(i).Tag3 = DataItems(i).Tag3
            ModifiedTestItems(i).Notes = DataItems(i).Notes

            ' Only this second pass counts toward the progress refresh.
            myCount += 1
            If myCount = 100 Then
                myCount = 0
                If MyProgress IsNot Nothing Then
                    MyProgress.Refresh()
                    Application.DoEvents()
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds RandomizedTestItems in DataItems order, using the same clone-then-overlay passes as
    ''' DataCollectionToModifiedTestCollection. One counter runs across both passes, so the refresh
    ''' happens every 100 steps overall. For example, 150 items give 300 steps, with refreshes at
    ''' steps 100, 200 and 300.
    ''' </summary>
    Private Sub DataCollectionToRandomizedTestItems()

        RandomizedTestItems.Clear()
        Dim myCount As Integer
        Dim myOriginalIndex As Integer

        For i = 0 To DataItems.Count - 1
            myOriginalIndex = DataItems(i).OriginalIndex
            RandomizedTestItems.Add(CType(OriginalTestItems(myOriginalIndex).Clone, TestItem))
            myCount += 1
            If myCount = 100 Then
                myCount = 0
                If MyProgress IsNot Nothing Then
                    MyProgress.Refresh()
                    Application.DoEvents()
                End If
            End If
        Next

        For i = 0 To DataItems.Count - 1
            RandomizedTestItems(i).IsActive = DataItems(i).IsActive
            RandomizedTestItems(i).Status = DataItems(i).Status
            RandomizedTestItems(i).QuestionNumber = DataItems(i).QuestionNumber
            RandomizedTestItems(i).MyTypeCount = DataItems(i).MyTypeCount
            RandomizedTestItems(i).MyTypeCountOfTotal = DataItems(i).MyTypeCountOfTotal
            RandomizedTestItems(i).MyTypeAndCount = DataItems(i).MyType + " " + DataItems(i).MyTypeCountOfTotal
            RandomizedTestItems(i).MarksValue = DataItems(i).MarksValue
            RandomizedTestItems(i).IsSample = DataItems(i).IsSample
            RandomizedTestItems(i).KeepTogether = DataItems(i).KeepTogether

            RandomizedTestItems(i).Level = DataItems(i).Level
            RandomizedTestItems(i).Category = DataItems(i).Category
            RandomizedTestItems(i).Group = DataItems(i).Group
            RandomizedTestItems(i).Objective = DataItems(i).Objective
            RandomizedTestItems(i).Standard = DataItems(i).Standard
            RandomizedTestItems(i).Tag = DataItems(i).Tag1
            RandomizedTestItems(i).Tag2 = DataItems(i).Tag2
            RandomizedTestItems(i).Tag3 = DataItems(i).Tag3
            RandomizedTestItems(i).Notes = DataItems(i).Notes

            ' Each randomized item also records which original it came from, which the modified
            ' collection does not do.
            RandomizedTestItems(i).OriginalIndex = DataItems(i).OriginalIndex
            myCount += 1
            If myCount = 100 Then
                myCount = 0
                If MyProgress IsNot Nothing Then
                    MyProgress.Refresh()
                    Application.DoEvents()
                End If
            End If
        Next

    End Sub


    ''' <summary>
    ''' Clearing a descriptor collection removes every filter, sort or grouping at once, and the
    ''' grid rebuilds its view from Rows.
    ''' </summary>
    Private Sub RadButtonElementClearFilters_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElementClearFilters.Click
        RadGridView1.FilterDescriptors.Clear()
    End Sub

    Private Sub RadButtonElementClearSorting_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElementClearSorting.Click
        RadGridView1.SortDescriptors.Clear()
    End Sub

    Private Sub RadButtonElementClearGroups_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElementClearGroups.Click
        RadGridView1.GroupDescriptors.Clear()
    End Sub

    ''' <summary>
    ''' Custom activation is refused while any group exists. m_blockGridEvents stays True across
    ''' activation, renumbering and the undo snapshot so that grid event handlers can tell these
    ''' changes come from code. The undo entry is recorded after Reorder has run, so it holds the
    ''' renumbered state.
    ''' </summary>
    Private Sub RadButtonElementCustomActivation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElementCustomActivation.Click
        If RadGridView1.Groups.Count > 0 Then
            Utilities.ShowInfoMessage(Me, "Custom activation cannot be used while items are grouped. Clear grouping before proceeding.")
            Exit Sub
        End If
        m_blockGridEvents = True
        RadCustomActivation()
        Reorder()
        AddUndo()
        m_blockGridEvents = False
    End Sub

    Private Sub RadButtonElementRandomize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElementRandomize.Click
        RandomizeTest()
    End Sub

    Private Sub RadButtonElementColumns_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' The progress window opens only when there are more than 500 rows, but ProgressClose runs
    ''' either way. As with custom activation, the undo entry is added after renumbering.
    ''' </summary>
    Private Sub RadButtonElementRenumber_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElementRenumber.Click
        If RadGridView1.RowCount > 500 Then
            ProgressStart("Please wait while your test items are renumbered.")
        End If
        Reorder()
        AddUndo()
        ProgressClose()
    End Sub

    ''' <summary>
    ''' FillCells is called with True here; the Fill Up button calls it with False.
    ''' </summary>
    Private Sub RadButtonElementFillDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElementFillDown.Click
        FillCells(True)
    End Sub

    Private Sub RadButtonElementFillUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElementFillUp.Click
        FillCells(False)
    End Sub

    ''' <summary>
    ''' Both move buttons require the filter, sort and group descriptor collections to all be empty.
    ''' If any is in use, a warning is shown and no row moves.
    ''' </summary>
    Private Sub RadButtonElementMoveUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElementMoveUp.Click
        If RadGridView1.FilterDescriptors.Count > 0 OrElse RadGridView1.SortDescriptors.Count > 0 OrElse RadGridView1.GroupDescriptors.Count > 0 Then
            Utilities.ShowWarningMessage("Item filters, sorting, and groups must be cleared before moving items.")
        Else
            MoveUp()
        End If
    End Sub

    Private Sub RadButtonElementMoveDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElementMoveDown.Click
        If RadGridView1.FilterDescriptors.Count > 0 OrElse RadGridView1.SortDescriptors.Count > 0 OrElse RadGridView1.GroupDescriptors.Count > 0 Then
            Utilities.ShowWarningMessage("Item filters, sorting, and groups must be cleared before moving items.")
        Else
            MoveDown()
        End If
    End Sub

    ''' <summary>
    ''' The row editing and undo/redo buttons call their operations directly, with no checks on
    ''' filtering, sorting or grouping.
    ''' </summary>
    Private Sub RadButtonElementCutRows_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElementCutRows.Click
        CutRows()
    End Sub

    Private Sub RadButtonElementCopyRows_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElementCopyRows.Click
        CopyRows()
    End Sub

    Private Sub RadButtonElementInsertRows_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElementInsertRows.Click
        InsertRows()
    End Sub

    Private Sub RadButtonElementDeleteRows_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElementDeleteRows.Click
        DeleteRows()
    End Sub

    Private Sub RadButtonElementUndo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElementUndo.Click
        Undo()
    End Sub

    Private Sub RadButtonElementRedo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElementRedo.Click
        Redo()
    End Sub

End Class
