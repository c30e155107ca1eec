' Keeps a Telerik RadGridView in step with the TestItems list, with one row per item, so grid row
' i always stands for TestItems(i). Rows are rebuilt wholesale by RadResetGridView, or patched by
' RadInsertNewGridRow and RadUpdateGridRowValues. The grid's event handlers share three flags.
' m_allowGridEdit lets a click or double click open exactly one cell editor.
' m_delaySelectionUpdates defers switching the shown item while the current cell is the active
' checkbox column. m_blockGridItemCheck stops rebuilds from writing back into TestItems. The
' status column shows a coloured dot instead of text, and its drop-down editor is refilled with
' three image-only entries each time it opens.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Data

Partial Public Class UDesignView
    Inherits System.Windows.Forms.UserControl


#Region "   Grid Start"

    ''' <summary>
    ''' Telerik reuses cell elements while scrolling, so any local value set here must be reset for
    ''' cells that no longer need it. The border is applied to every cell before the column check,
    ''' so cells without a column still get it.
    ''' </summary>
    Private Sub RadGridView1_CellFormatting(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.CellFormattingEventArgs) Handles RadGridView1.CellFormatting
        With e.CellElement
            .DrawBorder = True
            .BorderBoxStyle = BorderBoxStyle.FourBorders
            .BorderRightWidth = 1
            .BorderRightColor = RadFormWorkspace.MyThemeColorGray1
        End With

        ' Cells with no column keep only the border set above.
        If e.Column Is Nothing Then
            Exit Sub
        End If

        ' The image is reset before the match, so an empty or unknown status on a recycled element
        ' shows no stale dot. For example, "Needs Review" gets the orange dot, and any other
        ' string gets none.
        If e.Column.Name = "columnStatus" Then
            e.CellElement.ResetValue(LightVisualElement.ImageProperty, ValueResetFlags.Local)
            If e.CellElement.Value IsNot Nothing Then
                Select Case e.CellElement.Value.ToString
                    Case "Complete"
                        e.CellElement.Image = My.Resources.Green_Dot_16x16_scale_100
                    Case "Needs Review"
                        e.CellElement.Image = My.Resources.Orange_Dot_16x16_scale_100
                    Case "Under Construction"
                        e.CellElement.Image = My.Resources.Red_Dot_16x16_scale_100
                End Select
            End If
            ' Text drawing is turned off even when the value is Nothing, so a status cell never
            ' shows its raw string.
            With e.CellElement
                .DrawText = False
            End With
        Else
            ' Clearing the Local image and DrawText values undoes what this handler set on an
            ' element that last held a status cell.
            e.CellElement.ResetValue(LightVisualElement.ImageProperty, ValueResetFlags.Local)
            e.CellElement.ResetValue(LightVisualElement.DrawTextProperty, ValueResetFlags.Local)
        End If
    End Sub

    ''' <summary>
    ''' A single click arms editing only on the active checkbox column. Every other column needs the
    ''' double click handled below.
    ''' </summary>
    Private Sub RadGridView1_CellClick(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView1.CellClick
        If e.Column Is Nothing Then
            Exit Sub
        End If
        If e.Column.Name = "columnActive" Then
            m_allowGridEdit = True
        End If

    End Sub

    Private Sub RadGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView1.CellDoubleClick
        ' A double click arms editing whatever column it lands on.
        m_allowGridEdit = True
    End Sub

    Private Sub RadGridView1_CellBeginEdit(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellCancelEventArgs) Handles RadGridView1.CellBeginEdit
        'This routine provides control over which Cells can be edited via double click without encroaching on rapid keyboard navigation.
        If m_allowGridEdit = True Then
            ' Consuming the flag here means each click or double click lets at most one editor
            ' open.
            m_allowGridEdit = False
        Else
            ' Edits started by typing or by keyboard navigation arrive without the flag and are
            ' cancelled.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Entering the active column sets m_delaySelectionUpdates, so SelectionChanged skips its work.
    ''' The pending switch then runs from CellValueChanged once the checkbox actually toggles.
    ''' </summary>
    Private Sub RadGridView1_CurrentCellChanged(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.CurrentCellChangedEventArgs) Handles RadGridView1.CurrentCellChanged
        If e.NewCell IsNot Nothing Then
            If e.NewCell.ColumnInfo IsNot Nothing Then
                If e.NewCell.ColumnInfo.Name = "columnActive" Then
                    m_delaySelectionUpdates = True
                Else
                    m_delaySelectionUpdates = False
                End If
                ' Any edit permission left over from the previous cell is discarded whenever the
                ' current cell moves.
                m_allowGridEdit = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only when exactly one row is selected. An empty or multi-row selection leaves the shown
    ''' item unchanged.
    ''' </summary>
    Private Sub RadGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadGridView1.SelectionChanged
        If m_delaySelectionUpdates = True Then
            Exit Sub
        End If

        Dim TempGridViewSelectedRowsCollection As GridViewSelectedRowsCollection
        TempGridViewSelectedRowsCollection = RadGridView1.SelectedRows
        Dim TempGridViewRowInfo As GridViewRowInfo = Nothing
        If TempGridViewSelectedRowsCollection.Count = 1 Then
            TempGridViewRowInfo = TempGridViewSelectedRowsCollection(0)
            ' Comparing against CurrentDataItemIndex stops reselecting the same row from reloading
            ' its item.
            If TempGridViewRowInfo.Index <> CurrentDataItemIndex Then
                RunSelectionChangedUpdates(TempGridViewRowInfo.Index)
            End If
        End If
    End Sub

    ''' <summary>
    ''' RadResetGridView raises m_blockGridItemCheck while it fills rows, so those fills do not
    ''' write back into TestItems here.
    ''' </summary>
    Private Sub RadGridView1_CellValueChanged(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView1.CellValueChanged
        If m_blockGridItemCheck = True Then
            Exit Sub
        End If

        ' The checked state is copied to the TestItems entry at the same index. The row is greyed
        ' when the item is inactive, and its local fore colour is cleared when active, so it falls
        ' back to the theme colour.
        If e.Column.Name = "columnActive" Then
            Dim TempRow As GridViewRowInfo = e.Row
            Dim TempGridDataCellElement As GridDataCellElement = TryCast(sender, GridDataCellElement)
            Dim TempGridRowElement As GridRowElement = TempGridDataCellElement.RowElement
            If CBool(e.Value) = True Then
                TestItems(TempRow.Index).IsActive = True
                TempGridRowElement.ResetValue(VisualElement.ForeColorProperty, ValueResetFlags.Local)
            Else
                TestItems(TempRow.Index).IsActive = False
                TempGridRowElement.ForeColor = SystemColors.GrayText
            End If

            ' Question numbers are recomputed after every active toggle, before any deferred
            ' selection work runs.
            RunQuestionNumberUpdates()

            ' The flag is cleared before the deferred switch runs for the toggled row. Later
            ' SelectionChanged events then pass through until CurrentCellChanged sets it again.
            If m_delaySelectionUpdates Then
                m_delaySelectionUpdates = False
                RunSelectionChangedUpdates(TempRow.Index)
            End If
        End If
    End Sub

#Region "Switched to ContextMenuOpening Event for Speed Purposes"
    Private Sub RadGridView1_ContextMenuOpening(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.ContextMenuOpeningEventArgs) Handles RadGridView1.ContextMenuOpening
    End Sub
#End Region

    Private Sub RadGridView1_CellEditorInitialized(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView1.CellEditorInitialized
        ' The editor instance may be reused, so its items are cleared and refilled in a fixed
        ' order: Complete, Needs Review, Under Construction. el_SelectedIndexChanged maps
        ' positions 0 to 2 back to these strings, so the two lists must keep the same order.
        If e.Column.Name = "columnStatus" Then
            Dim editor As RadDropDownListEditor = TryCast(e.ActiveEditor, RadDropDownListEditor)
            If editor IsNot Nothing Then
                ' Kept in a field so el_PopupOpening can size this editor's popup later.
                m_dropDownListEditorElement = TryCast(editor.EditorElement, RadDropDownListEditorElement)
                m_dropDownListEditorElement.DropDownHeight = 75

                Dim listData As RadListDataItem = Nothing
                m_dropDownListEditorElement.Items.Clear()
                listData = New RadListDataItem()
                listData.Value = "Complete"
                ' Empty text leaves only the coloured dot in the list, matching the cell display.
                listData.Text = String.Empty
                listData.Image = My.Resources.Green_Dot_16x16_scale_100
                m_dropDownListEditorElement.Items.Add(listData)

                listData = New RadListDataItem()
                listData.Value = "Needs Review"
                listData.Text = String.Empty
                listData.Image = My.Resources.Orange_Dot_16x16_scale_100
                m_dropDownListEditorElement.Items.Add(listData)

                listData = New RadListDataItem()
                listData.Value = "Under Construction"
                listData.Text = String.Empty
                listData.Image = My.Resources.Red_Dot_16x16_scale_100
                m_dropDownListEditorElement.Items.Add(listData)

                ' Setting both Value and SelectedValue from the cell makes the list open on the
                ' row's current status.
                m_dropDownListEditorElement.Value = e.Value
                m_dropDownListEditorElement.SelectedValue = e.Value

                ' Each handler is removed before it is added. Repeated initialisation of the same
                ' editor element therefore never attaches the handler twice, which would make
                ' every selection run twice.
                RemoveHandler m_dropDownListEditorElement.PopupOpening, AddressOf el_PopupOpening
                AddHandler m_dropDownListEditorElement.PopupOpening, AddressOf el_PopupOpening
                RemoveHandler m_dropDownListEditorElement.SelectedIndexChanged, AddressOf el_SelectedIndexChanged
                AddHandler m_dropDownListEditorElement.SelectedIndexChanged, AddressOf el_SelectedIndexChanged
            End If
        End If
    End Sub

    Private Sub el_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As PositionChangedEventArgs)
        ' Positions outside 0 to 2, such as -1 when the selection is cleared, are ignored, so the
        ' cell keeps its value.
        If e.Position < 0 OrElse e.Position > 2 Then
            Exit Sub
        End If
        ' The string is written to RadGridView1.CurrentCell, so this relies on the open editor
        ' belonging to the current cell. For example, position 1 writes "Needs Review".
        Select Case e.Position
            Case 0
                RadGridView1.CurrentCell.Value = "Complete"
            Case 1
                RadGridView1.CurrentCell.Value = "Needs Review"
            Case 2
                RadGridView1.CurrentCell.Value = "Under Construction"
        End Select
        ' The same position is passed on to the item editor, keeping its status selector in step
        ' with the grid.
        CurrentUTestItem.ChangeStatusSelectedIndex(e.Position)
    End Sub

    Private Sub el_PopupOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        ' The flag is cleared before resizing, so only the first opening is scaled and later
        ' openings keep the popup's size. For example, width 200 and height 75 at factor 1.5 give
        ' 300 by 112, because CInt rounds 112.5 to the even 112.
        If m_isInitialDropDown = True Then
            m_isInitialDropDown = False
            Dim horiz As Integer = m_dropDownListEditorElement.Size.Width
            Dim vert As Integer = m_dropDownListEditorElement.DropDownHeight
            Dim horizAdj As Integer = CInt(horiz * MyGlobalVariables.CurrentInterfaceCounterScaleFactor)
            Dim vertAdj As Integer = CInt(vert * MyGlobalVariables.CurrentInterfaceCounterScaleFactor)
            m_dropDownListEditorElement.Popup.Size = New Size(horizAdj, vertAdj)
        End If

    End Sub

#End Region    'Grid

#Region "   Generic Grid Routines"

    ''' <summary>
    ''' RadUpdateGridQuestionNumbers runs after ResetQuestionNumbers and UpdateInfo, so it copies
    ''' whatever QuestionNumber values those leave on TestItems. ToggleRedrawSwitches comes last.
    ''' </summary>
    Private Sub RunQuestionNumberUpdates()
        ResetQuestionNumbers()
        UpdateInfo()
        RadUpdateGridQuestionNumbers()
        ToggleRedrawSwitches()
    End Sub

    ''' <summary>
    ''' Grid input stays disabled for the whole switch, so a click cannot start a second switch
    ''' partway through.
    ''' </summary>
    Private Sub RunSelectionChangedUpdates(ByVal rowIndex As Integer)
        EnableInput(RadGridView1, False)
        Utilities.PauseForEvents(50)
        ' UpdateCurrentUTestItem runs while CurrentDataItemIndex still holds the previous index.
        ' Only afterwards does the index move and ShowItem display the new row's item.
        UpdateCurrentUTestItem()
        CurrentDataItemIndex = rowIndex
        ShowItem(True)
        Utilities.PauseForEvents(50)
        EnableInput(RadGridView1, True)
    End Sub

    Private Sub RadSelectCurrentGridRow()
        ' On an empty grid nothing happens, and CurrentDataItemIndex is left as it was.
        If RadGridView1.Rows.Count > 0 Then
            RadGridView1.ClearSelection()
            ' The index is clamped into 0 to Rows.Count-1, and the clamped value is written back.
            ' For example, with 5 rows, 7 becomes 4 and -1 becomes 0.
            If CurrentDataItemIndex < 0 Then
                CurrentDataItemIndex = 0
            End If
            If CurrentDataItemIndex > RadGridView1.Rows.Count - 1 Then
                CurrentDataItemIndex = RadGridView1.Rows.Count - 1
            End If
            Dim TempRow As GridViewRowInfo = Nothing
            TempRow = RadGridView1.Rows(CurrentDataItemIndex)
            If TempRow IsNot Nothing Then
                TempRow.IsSelected = True
                TempRow.IsCurrent = True
                ' A NullReferenceException from EnsureVisible is swallowed, so the row stays
                ' selected and current even if it cannot be scrolled into view.
                Try
                    TempRow.EnsureVisible()
                Catch ex As NullReferenceException
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the cells of an existing row from TestItems(index). It leaves columnActive and
    ''' columnItemIndex untouched. Each guard below returns without changes.
    ''' </summary>
    Private Sub RadUpdateGridRowValues(ByVal index As Integer)
        'Note that for preserving selected status while coding, session variable assignments set to false 
        'could cause problems or create conditions
        'that crash the software

        If RadGridView1.Rows.Count = 0 Then
            Exit Sub
        End If

        If index >= RadGridView1.Rows.Count Then
            Exit Sub
        End If

        If TestItems.Count = 0 Then
            Exit Sub
        End If

        If TestItems(index) Is Nothing Then
            Exit Sub
        End If

        Dim tempRow As GridViewRowInfo = RadGridView1.Rows(index)

        ' IsQuestion must agree with the item's runtime type, because DirectCast throws
        ' InvalidCastException on a mismatch. For non-question items, the number, marks and sample
        ' cells are blanked.
        If TestItems(index).IsQuestion Then
            Dim tempItem As TestQuestionItem = DirectCast(TestItems(index), TestQuestionItem)
            tempRow.Cells("columnQuestionNumber").Value = tempItem.QuestionNumber
            tempRow.Cells("columnStatus").Value = tempItem.Status
            tempRow.Cells("columnType").Value = tempItem.MyInternalName
            tempRow.Cells("columnTypeCountOfTotal").Value = tempItem.MyTypeCountOfTotal
            tempRow.Cells("columnMarks").Value = tempItem.MarksValue
            tempRow.Cells("columnIsSample").Value = tempItem.IsSample
            tempRow.Cells("columnLevel").Value = tempItem.Level
            tempRow.Cells("columnCategory").Value = tempItem.Category
            tempRow.Cells("columnGroup").Value = tempItem.Group
            tempRow.Cells("columnObjective").Value = tempItem.Objective
            tempRow.Cells("columnStandard").Value = tempItem.Standard
            tempRow.Cells("columnTag1").Value = tempItem.Tag
            tempRow.Cells("columnTag2").Value = tempItem.Tag2
            tempRow.Cells("columnTag3").Value = tempItem.Tag3
            tempRow.Cells("columnHasPicture").Value = tempItem.HasPicture
            tempRow.Cells("columnNotes").Value = tempItem.Notes
            tempRow.Cells("columnQuestion").Value = Utilities.StripReturns(tempItem.TextString1.Trim)
            tempRow.Cells("columnIsQuestion").Value = True
            tempRow.Cells("columnGuid").Value = tempItem.ItemGuid
        Else
            Dim tempItem As TestDesignItem = DirectCast(TestItems(index), TestDesignItem)
            tempRow.Cells("columnQuestionNumber").Value = Nothing
            tempRow.Cells("columnStatus").Value = tempItem.Status
            tempRow.Cells("columnType").Value = tempItem.MyInternalName
            tempRow.Cells("columnTypeCountOfTotal").Value = tempItem.MyTypeCountOfTotal
            tempRow.Cells("columnMarks").Value = Nothing
            tempRow.Cells("columnIsSample").Value = Nothing
            tempRow.Cells("columnLevel").Value = tempItem.Level
            tempRow.Cells("columnCategory").Value = tempItem.Category
            tempRow.Cells("columnGroup").Value = tempItem.Group
            tempRow.Cells("columnObjective").Value = tempItem.Objective
            tempRow.Cells("columnStandard").Value = tempItem.Standard
            tempRow.Cells("columnTag1").Value = tempItem.Tag
            tempRow.Cells("columnTag2").Value = tempItem.Tag2
            tempRow.Cells("columnTag3").Value = tempItem.Tag3
            tempRow.Cells("columnHasPicture").Value = tempItem.HasPicture
            tempRow.Cells("columnNotes").Value = tempItem.Notes
            tempRow.Cells("columnQuestion").Value = Utilities.StripReturns(tempItem.TextString1.Trim)
            tempRow.Cells("columnIsQuestion").Value = False
            tempRow.Cells("columnGuid").Value = tempItem.ItemGuid
        End If

    End Sub

    ''' <summary>
    ''' TestItems(index) must already hold the new item, because the row is built from it and
    ''' inserted at that same position. Without that, row i would stop matching item i.
    ''' </summary>
    Private Sub RadInsertNewGridRow(ByVal index As Integer)
        Dim tempRow As GridViewRowInfo = New GridViewDataRowInfo(RadGridView1.MasterView)
        'Note that for preserving selected status while coding, session variable assignments 
        'could cause problems or create conditions that crash the software

        If TestItems(index).IsQuestion Then
            Dim tempItem As TestQuestionItem = DirectCast(TestItems(index), TestQuestionItem)
            tempRow.Cells("columnActive").Value = tempItem.IsActive
            Dim tempInt As Integer
            ' Only a whole-number QuestionNumber is stored as an Integer. For example, "12" gives
            ' 12, and text that does not parse leaves the cell empty.
            If Integer.TryParse(tempItem.QuestionNumber, tempInt) Then
                tempRow.Cells("columnQuestionNumber").Value = tempInt
            Else
                tempRow.Cells("columnQuestionNumber").Value = Nothing
            End If
            tempRow.Cells("columnStatus").Value = tempItem.Status
            tempRow.Cells("columnType").Value = tempItem.MyInternalName
            tempRow.Cells("columnTypeCountOfTotal").Value = tempItem.MyTypeCountOfTotal
            tempRow.Cells("columnMarks").Value = tempItem.MarksValue
            tempRow.Cells("columnIsSample").Value = tempItem.IsSample
            tempRow.Cells("columnLevel").Value = tempItem.Level
            tempRow.Cells("columnCategory").Value = tempItem.Category
            tempRow.Cells("columnGroup").Value = tempItem.Group
            tempRow.Cells("columnObjective").Value = tempItem.Objective
            tempRow.Cells("columnStandard").Value = tempItem.Standard
            tempRow.Cells("columnTag1").Value = tempItem.Tag
            tempRow.Cells("columnTag2").Value = tempItem.Tag2
            tempRow.Cells("columnTag3").Value = tempItem.Tag3
            tempRow.Cells("columnHasPicture").Value = tempItem.HasPicture
            tempRow.Cells("columnNotes").Value = tempItem.Notes
            tempRow.Cells("columnQuestion").Value = Utilities.StripReturns(tempItem.TextString1.Trim)
            tempRow.Cells("columnIsQuestion").Value = True
            tempRow.Cells("columnGuid").Value = tempItem.ItemGuid
        Else
            Dim tempItem As TestDesignItem = DirectCast(TestItems(index), TestDesignItem)
            tempRow.Cells("columnActive").Value = tempItem.IsActive
            tempRow.Cells("columnQuestionNumber").Value = Nothing
            tempRow.Cells("columnStatus").Value = tempItem.Status
            tempRow.Cells("columnType").Value = tempItem.MyInternalName
            tempRow.Cells("columnTypeCountOfTotal").Value = tempItem.MyTypeCountOfTotal
            tempRow.Cells("columnMarks").Value = Nothing
            tempRow.Cells("columnIsSample").Value = Nothing
            tempRow.Cells("columnLevel").Value = tempItem.Level
            tempRow.Cells("columnCategory").Value = tempItem.Category
            tempRow.Cells("columnGroup").Value = tempItem.Group
            tempRow.Cells("columnObjective").Value = tempItem.Objective
            tempRow.Cells("columnStandard").Value = tempItem.Standard
            tempRow.Cells("columnTag1").Value = tempItem.Tag
            tempRow.Cells("columnTag2").Value = tempItem.Tag2
            tempRow.Cells("columnTag3").Value = tempItem.Tag3
            tempRow.Cells("columnHasPicture").Value = tempItem.HasPicture
            tempRow.Cells("columnNotes").Value = tempItem.Notes
            tempRow.Cells("columnQuestion").Value = Utilities.StripReturns(tempItem.TextString1.Trim)
            tempRow.Cells("columnIsQuestion").Value = False
            tempRow.Cells("columnGuid").Value = tempItem.ItemGuid
        End If

        ' After the insert, item indexes for every row are renumbered. Question numbers and type
        ' counts are refreshed for all rows, because other rows' values can shift, and the current
        ' row is reselected.
        RadGridView1.Rows.Insert(index, tempRow)
        RadUpdateGridItemIndexes()
        RadUpdateGridQuestionNumbers()
        RadUpdateGridItemTypes()
        RadSelectCurrentGridRow()
        ' The columns button is usable only when rows exist. Empty columns are re-hidden when that
        ' option is on, since the new row may change which columns are empty.
        If RadGridView1.Rows.Count > 0 Then
            CommandBarDropDownButtonColumns.Enabled = True
            If m_isHideEmptyColumns = True Then
                HideEmptyColumns()
            End If
        Else
            CommandBarDropDownButtonColumns.Enabled = False
        End If

    End Sub

    Public Sub RadResetGridView()
        Dim tempStatus As String
        Dim count As Integer
        Dim tempNumber As Integer
        Dim tempRow As GridViewRowInfo
        ' The scroll position is captured before the rows are cleared and restored after the
        ' rebuild, so the view does not jump to the top.
        Dim VerticalScrollValue As Integer = RadGridView1.VerticalScroll.Value
        TestItems.ResetIndexing()
        RadGridView1.Rows.Clear()
        ' Both flags are raised so CellValueChanged and SelectionChanged ignore the events caused
        ' by filling rows. They are lowered again at the end.
        m_blockGridItemCheck = True
        m_delaySelectionUpdates = True

        Try
            ' BeginUpdate and EndUpdate suspend grid layout while every row is added.
            RadGridView1.BeginUpdate()

            For Each child As TestItem In TestItems
                count += 1
                tempRow = New GridViewDataRowInfo(RadGridView1.MasterView)

                tempStatus = child.ItemHasPicture()

                ' ItemIndex is renumbered 1-based in list order, so the third item gets 3, and
                ' both the item and its cell receive the new value.
                child.ItemIndex = count
                tempRow.Cells("columnActive").Value = child.IsActive
                tempRow.Cells("columnItemIndex").Value = child.ItemIndex
                tempRow.Cells("columnStatus").Value = child.Status
                If Integer.TryParse(child.QuestionNumber, tempNumber) Then
                    tempRow.Cells("columnQuestionNumber").Value = tempNumber
                Else
                    tempRow.Cells("columnQuestionNumber").Value = Nothing
                End If
                tempRow.Cells("columnType").Value = child.MyInternalName
                tempRow.Cells("columnTypeCountOfTotal").Value = child.MyTypeCountOfTotal
                ' Marks are blank for samples and for non-question items. IsSample is forced to
                ' False for non-question items.
                If child.IsSample = True OrElse child.IsQuestion = False Then
                    tempRow.Cells("columnMarks").Value = Nothing
                Else
                    tempRow.Cells("columnMarks").Value = child.MarksValue
                End If
                If child.IsQuestion = True Then
                    tempRow.Cells("columnIsSample").Value = child.IsSample
                Else
                    tempRow.Cells("columnIsSample").Value = False
                End If
                tempRow.Cells("columnLevel").Value = child.Level
                tempRow.Cells("columnCategory").Value = child.Category
                tempRow.Cells("columnGroup").Value = child.Group
                tempRow.Cells("columnObjective").Value = child.Objective
                tempRow.Cells("columnStandard").Value = child.Standard
                tempRow.Cells("columnTag1").Value = child.Tag
                tempRow.Cells("columnTag2").Value = child.Tag2
                tempRow.Cells("columnTag3").Value = child.Tag3
                tempRow.Cells("columnHasPicture").Value = tempStatus
                tempRow.Cells("columnNotes").Value = child.Notes
                tempRow.Cells("columnQuestion").Value = Utilities.StripReturns(child.TextString1.Trim)
                tempRow.Cells("columnIsQuestion").Value = child.IsQuestion
                tempRow.Cells("columnGuid").Value = child.ItemGuid
                RadGridView1.Rows.Add(tempRow)
            Next
            RadUpdateGridQuestionNumbers()
            RadGridView1.EndUpdate()
            ' The previous CurrentDataItemIndex is made current again only if it still falls
            ' inside the new row count. Otherwise no row is marked current.
            If RadGridView1.RowCount > 0 Then
                If CurrentDataItemIndex > -1 Then
                    If CurrentDataItemIndex < RadGridView1.RowCount Then
                        RadGridView1.Rows(CurrentDataItemIndex).IsCurrent = True
                    End If
                End If
            End If
            RadGridView1.VerticalScroll.Value = VerticalScrollValue

            If RadGridView1.Rows.Count > 0 Then
                CommandBarDropDownButtonColumns.Enabled = True
                If m_isHideEmptyColumns = True Then
                    HideEmptyColumns()
                End If
            Else
                CommandBarDropDownButtonColumns.Enabled = False
            End If
        Finally

        End Try
        m_blockGridItemCheck = False
        m_delaySelectionUpdates = False
    End Sub

    ''' <summary>
    ''' Takes a snapshot of every grid row, in display order. ColumnItemIndex comes from a 1-based
    ''' loop counter rather than the cell, and ColumnIndex from a 0-based one, so the second row
    ''' gets 2 and 1.
    ''' </summary>
    Private Function GetShadowGrid() As ShadowGrid
        Dim tempShadowGrid As New ShadowGrid
        Dim tempShadowGridRow As ShadowGridRow
        Dim count As Integer
        Dim localCount As Integer
        For Each tempRow As GridViewRowInfo In RadGridView1.Rows
            count += 1
            tempShadowGridRow = New ShadowGridRow
            tempShadowGridRow.IsSelected = tempRow.IsSelected
            ' The VB conversions turn a Nothing cell into False, 0 or Nothing, so a blank marks
            ' cell is recorded as 0.
            tempShadowGridRow.ColumnActive = CBool(tempRow.Cells("columnActive").Value)
            tempShadowGridRow.ColumnStatus = CStr(tempRow.Cells("columnStatus").Value)
            tempShadowGridRow.ColumnQuestionNumber = CStr(tempRow.Cells("columnQuestionNumber").Value)
            tempShadowGridRow.ColumnType = CStr(tempRow.Cells("columnType").Value)
            tempShadowGridRow.ColumnTypeCountOfTotal = CStr(tempRow.Cells("columnTypeCountOfTotal").Value)
            tempShadowGridRow.ColumnMarks = CDec(tempRow.Cells("columnMarks").Value)
            tempShadowGridRow.ColumnIsSample = CBool(tempRow.Cells("columnIsSample").Value)
            tempShadowGridRow.ColumnLevel = CStr(tempRow.Cells("columnLevel").Value)
            tempShadowGridRow.ColumnCategory = CStr(tempRow.Cells("columnCategory").Value)
            tempShadowGridRow.ColumnGroup = CStr(tempRow.Cells("columnGroup").Value)
            tempShadowGridRow.ColumnStandard = CStr(tempRow.Cells("columnStandard").Value)
            tempShadowGridRow.ColumnTag1 = CStr(tempRow.Cells("columnTag1").Value)
            tempShadowGridRow.ColumnTag2 = CStr(tempRow.Cells("columnTag2").Value)
            tempShadowGridRow.ColumnTag3 = CStr(tempRow.Cells("columnTag3").Value)
            tempShadowGridRow.ColumnHasPicture = CStr(tempRow.Cells("columnHasPicture").Value)
            tempShadowGridRow.ColumnNotes = CStr(tempRow.Cells("columnNotes").Value)
            tempShadowGridRow.ColumnQuestion = CStr(tempRow.Cells("columnQuestion").Value)
            tempShadowGridRow.ColumnIsQuestion = CBool(tempRow.Cells("columnIsQuestion").Value)
            tempShadowGridRow.ColumnGuid = CStr(tempRow.Cells("columnGuid").Value)
            If CInt(tempRow.Cells("columnItemIndex").Value) <> count Then
            End If
            tempShadowGridRow.ColumnItemIndex = count
            tempShadowGridRow.ColumnIndex = localCount
            tempShadowGrid.Add(tempShadowGridRow)
            localCount += 1
        Next
        Return tempShadowGrid
    End Function

    ''' <summary>
    ''' Writes 1-based positions into columnItemIndex, the same numbering RadResetGridView uses,
    ''' after TestItems.ResetIndexing.
    ''' </summary>
    Private Sub RadUpdateGridItemIndexes()
        TestItems.ResetIndexing()
        For row As Integer = 0 To RadGridView1.Rows.Count - 1
            Dim tempRow As GridViewRowInfo = RadGridView1.Rows(row)
            tempRow.Cells("columnItemIndex").Value = row + 1
        Next
    End Sub

    ''' <summary>
    ''' Copies values only when TestItems and the grid have the same count, because rows map to
    ''' items by position. A mismatch leaves the column as it was.
    ''' </summary>
    Private Sub RadUpdateGridQuestionNumbers()
        If TestItems.Count > 0 Then
            If TestItems.Count = RadGridView1.Rows.Count Then
                For row As Integer = 0 To RadGridView1.Rows.Count - 1
                    Dim tempRow As GridViewRowInfo = RadGridView1.Rows(row)
                    tempRow.Cells("columnQuestionNumber").Value = TestItems(row).QuestionNumber
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same count check as the question numbers, refreshing each row's type name and its
    ''' count-of-total text.
    ''' </summary>
    Private Sub RadUpdateGridItemTypes()
        If TestItems.Count > 0 Then
            If TestItems.Count = RadGridView1.Rows.Count Then
                For row As Integer = 0 To RadGridView1.Rows.Count - 1
                    Dim tempRow As GridViewRowInfo = RadGridView1.Rows(row)
                    tempRow.Cells("columnType").Value = TestItems(row).MyInternalName
                    tempRow.Cells("columnTypeCountOfTotal").Value = TestItems(row).MyTypeCountOfTotal
                Next
            End If
        End If

    End Sub

#End Region    'Generic Grid Routines

#Region "   Old Handler Info Routines"

    ''' <summary>
    ''' Copies the text of the eight reference drop-downs on the current item editor into fields. It
    ''' is skipped while closing or when no item is current.
    ''' </summary>
    Private Sub GetCurrentReferences()
        If BlockEventsOnClose = True Then
            Exit Sub
        End If
        If CurrentUTestItem IsNot Nothing Then
            m_currentLevel = CurrentUTestItem.RadDropDownListLevel.Text
            m_currentCategory = CurrentUTestItem.RadDropDownListCategory.Text
            m_currentGroup = CurrentUTestItem.RadDropDownListGroup.Text
            m_currentObjective = CurrentUTestItem.RadDropDownListObjective.Text
            m_currentStandard = CurrentUTestItem.RadDropDownListStandard.Text
            m_currentTag1 = CurrentUTestItem.RadDropDownListTag1.Text
            m_currentTag2 = CurrentUTestItem.RadDropDownListTag2.Text
            m_currentTag3 = CurrentUTestItem.RadDropDownListTag3.Text
        End If
    End Sub

    Private Sub ApplyCurrentReferences()
        If CurrentUTestItem IsNot Nothing Then
        End If
    End Sub

#End Region    'Old Handler Info Routines

End Class
