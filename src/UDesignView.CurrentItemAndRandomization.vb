' Shows the test item at CurrentDataItemIndex as an editor control picked by the item's internal
' name, wires that editor's events back to this view, and copies its edits into TestItems whenever
' its IsChanged flag is set. CurrentUTestItem is the shared state: ShowItem replaces it,
' ClearCurrentTestItem unhooks and disposes the old one, and the change handlers and
' UpdateCurrentUTestItem write its values back before MoveTo or RandomizeTest change what is
' shown. Randomization takes a snapshot of the rows into m_shadowGrid, marks which shadow rows
' take part, and reshuffles TestItems in place by removing the chosen items and reinserting
' shuffled clones at the same indexes. The print-job variants split this into prepare, perform and
' finalize calls, so the grid and editor are refreshed once at the end.
Imports System.ComponentModel

Partial Public Class UDesignView
    Inherits System.Windows.Forms.UserControl

#Region "Declarations"
#End Region

#Region "User Test Item handling"
    ''' <summary>
    ''' Builds a fresh editor on every call rather than reusing the one on screen. When
    ''' m_blockShowItem is set it returns before the Try, so the Finally block is skipped as well
    ''' and no focus is set.
    ''' </summary>
    Public Sub ShowItem(setInitialFocus As Boolean)
        ' 2014
        If m_blockShowItem Then Return
        Try
            Dim uItem As UTestItem = Nothing

            If Not RadPanelTestItems.Visible Then RadPanelTestItems.Visible = True
            ' Clamps the index into range: with 5 items an index of 7 becomes 4; with no items it
            ' first becomes -1 and the next line lifts it to 0.
            If CurrentDataItemIndex > TestItems.Count - 1 Then CurrentDataItemIndex = TestItems.Count - 1
            If CurrentDataItemIndex < 0 Then CurrentDataItemIndex = 0

            ' With no items only the command and navigation states are refreshed; the Finally
            ' block still runs, so an editor that is still referenced can receive focus.
            If TestItems.Count = 0 Then
                UpdateCommandState()
                UpdateNavigationState()
                Return
            End If

            ' A Nothing entry leaves the previous editor displayed and wired.
            If TestItems(CurrentDataItemIndex) Is Nothing Then Return
            ' Both sides are upper-cased, so the match ignores case; the two table types each
            ' accept two spellings.
            Dim itemName As String = TestItems(CurrentDataItemIndex).MyInternalName.ToUpperInvariant

            If itemName = "Fill-In-the-Blanks".ToUpperInvariant Then
                uItem = New UItemFillBlank
            ElseIf itemName = "List".ToUpperInvariant Then
                uItem = New UItemList
            ElseIf itemName = "List with Prompts".ToUpperInvariant Then
                uItem = New UItemListWithPrompts
            ElseIf itemName = "Long Answer".ToUpperInvariant Then
                uItem = New UItemLongAnswer
            ElseIf itemName = "Matching".ToUpperInvariant Then
                uItem = New UItemMatching
            ElseIf itemName = "Multi-Part".ToUpperInvariant Then
                uItem = New UItemMultiPart
            ElseIf itemName = "Multiple Choice".ToUpperInvariant Then
                uItem = New UItemMultipleChoice
            ElseIf itemName = "Order".ToUpperInvariant Then
                uItem = New UItemOrder
            ElseIf itemName = "Short Answer".ToUpperInvariant Then
                uItem = New UItemShortAnswer
            ElseIf itemName = "True False".ToUpperInvariant Then
                uItem = New UItemTrueFalse
            ElseIf itemName = "Statements".ToUpperInvariant Then
                uItem = New UItemStatements
            ElseIf itemName = "Checklist".ToUpperInvariant Then
                uItem = New UItemChecklist
            ElseIf itemName = "Table (Design)".ToUpperInvariant OrElse itemName = "Table Design".ToUpperInvariant Then
                uItem = New UItemTableDesign
            ElseIf itemName = "Table (Question)".ToUpperInvariant OrElse itemName = "Table Question".ToUpperInvariant Then
                uItem = New UItemTableQuestion
            ElseIf itemName = "Diagram".ToUpperInvariant Then
                uItem = New UItemDiagram
            ElseIf itemName = "Vertical Spacing".ToUpperInvariant Then
                uItem = New UItemSpacing
            ElseIf itemName = "Divider".ToUpperInvariant Then
                uItem = New UItemDivider
            ElseIf itemName = "Instructions".ToUpperInvariant Then
                uItem = New UItemInstructions
            ElseIf itemName = "Text Block".ToUpperInvariant Then
                uItem = New UItemTextBlock
            ElseIf itemName = "Text Block with Border".ToUpperInvariant Then
                uItem = New UItemTextBlockBorder
            ElseIf itemName = "Picture".ToUpperInvariant Then
                uItem = New UItemPicture
            ElseIf itemName = "Section Title".ToUpperInvariant Then
                uItem = New UItemSectionTitle
            ElseIf itemName = "Page Break".ToUpperInvariant Then
                uItem = New UItemPageBreak
            ElseIf itemName = "Numbering Restart".ToUpperInvariant Then
                uItem = New UItemNumbering
            ElseIf itemName = "Begin Group".ToUpperInvariant Then
                uItem = New UItemBeginGroup
            ElseIf itemName = "End Group".ToUpperInvariant Then
                uItem = New UItemEndGroup
            End If

            ' The setup order is fixed: the handle is created, then PreLoad, then SetValues loads
            ' the data item, and only after that is the editor placed in the panel and given
            ' PostLoad.
            uItem.Dock = DockStyle.Fill
            uItem.CreateControl() ' Mono's rich text boxes drop the fonts of RTF given them before their handles are made
            uItem.PreLoad()
            uItem.SetValues(TestItems(CurrentDataItemIndex))

            ' On a Win32Exception the code pumps events for about a second and tries once more; a
            ' second failure propagates out of ShowItem.
            Try
                RadPanelTestItems.Controls.Add(uItem)
            Catch ex As Win32Exception
                Utilities.PauseForEvents(1000)
                RadPanelTestItems.Controls.Add(uItem)
            End Try
            uItem.PostLoad()
            Utilities.PauseForEvents(50)

            ' removes the first control in the panel, acts as a means of refreshing the rich text box
            If RadPanelTestItems.Controls.Count > 1 Then RadPanelTestItems.Controls.RemoveAt(0)
            ' The spellchecker is attached only after the previous editor's control has been taken
            ' out of the panel.
            uItem.LoadSpellchecker()

            UpdateCommandState()

            ' The old editor is unhooked and disposed only after its replacement is on screen, and
            ' CurrentUTestItem is switched before UpdateNavigationState so navigation reads the
            ' new editor.
            If CurrentUTestItem IsNot Nothing Then ClearCurrentTestItem()
            CurrentUTestItem = uItem
            UpdateNavigationState()

            ' BlockChangeEvent stays raised while handlers are attached; each handler attached
            ' here has a matching RemoveHandler in ClearCurrentTestItem.
            CurrentUTestItem.BlockChangeEvent = True
            AddHandler CurrentUTestItem.UpdateItem, AddressOf UpdateItem
            AddHandler CurrentUTestItem.UpdateFilters, AddressOf UpdateFilters
            AddHandler CurrentUTestItem.UpdateMarks, AddressOf UpdateMarks
            AddHandler CurrentUTestItem.UpdateStatusLimited, AddressOf UpdateStatusLimited
            AddHandler CurrentUTestItem.ItemChanged, AddressOf ItemChanged
            AddHandler CurrentUTestItem.ItemChangedWithUpdate, AddressOf ItemChangedWithUpdate
            AddHandler CurrentUTestItem.PictureChanged, AddressOf PictureChanged
            AddHandler CurrentUTestItem.AnswerPictureChanged, AddressOf AnswerPictureChanged
            AddHandler CurrentUTestItem.RunSpellcheck, AddressOf RunSpellCheck
            AddHandler CurrentUTestItem.UpdateNumbering, AddressOf UpdateNumbering
            CurrentUTestItem.BlockChangeEvent = False

        Finally
            ' We don't set the focus within the ShowItem() function if we're coming from a list item search and replace
            ' or try and find operation, because we need to control cursor location ourselves after we perform the SAR
            ' or the Search. That's what the block initial focus setting is all about, and is evaluated before all other
            ' settings, like whether the tool bar is visible or not, etc.
            If setInitialFocus AndAlso CurrentUTestItem IsNot Nothing Then
                CurrentUTestItem.SetFocus()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The caller must ensure CurrentUTestItem is not Nothing. Detaches the same ten handlers
    ''' ShowItem attaches, so an event added there needs a matching line here, or this view stays
    ''' subscribed to a disposed editor.
    ''' </summary>
    Private Sub ClearCurrentTestItem()
        ' 2015
        CurrentUTestItem.BlockChangeEvent = True

        RemoveHandler CurrentUTestItem.UpdateItem, AddressOf UpdateItem
        RemoveHandler CurrentUTestItem.UpdateFilters, AddressOf UpdateFilters
        RemoveHandler CurrentUTestItem.UpdateMarks, AddressOf UpdateMarks
        RemoveHandler CurrentUTestItem.UpdateStatusLimited, AddressOf UpdateStatusLimited
        RemoveHandler CurrentUTestItem.ItemChanged, AddressOf ItemChanged
        RemoveHandler CurrentUTestItem.ItemChangedWithUpdate, AddressOf ItemChangedWithUpdate
        RemoveHandler CurrentUTestItem.PictureChanged, AddressOf PictureChanged
        RemoveHandler CurrentUTestItem.AnswerPictureChanged, AddressOf AnswerPictureChanged
        RemoveHandler CurrentUTestItem.RunSpellcheck, AddressOf RunSpellCheck
        RemoveHandler CurrentUTestItem.UpdateNumbering, AddressOf UpdateNumbering
        ' Close runs before Dispose; the reference is then dropped, a full collection is forced
        ' and events are pumped for 50 ms before control returns to ShowItem.
        CurrentUTestItem.Close()
        CurrentUTestItem.Dispose()

        CurrentUTestItem = Nothing
        GC.Collect()
        Utilities.PauseForEvents(50)
    End Sub

#Region "Current Data Item Event Handling"
    ''' <summary>
    ''' Marks the editor dirty and redraws but does not copy into TestItems; the copy waits for the
    ''' next UpdateCurrentUTestItem, for example from MoveTo.
    ''' </summary>
    Private Sub ItemChanged(sender As Object, e As EventArgs)
        CurrentUTestItem.IsChanged = True
        ToggleRedrawSwitches()
    End Sub

    ''' <summary>
    ''' Unlike ItemChanged, writes the edit into the data item and refreshes its grid row
    ''' immediately.
    ''' </summary>
    Private Sub ItemChangedWithUpdate(sender As Object, e As EventArgs)
        CurrentUTestItem.IsChanged = True
        UpdateCurrentUTestItem()
        ToggleRedrawSwitches()
    End Sub

    ''' <summary>
    ''' Picture changes also rebuild the whole grid view after the write-back, not just the current
    ''' row.
    ''' </summary>
    Private Sub PictureChanged(sender As Object, e As EventArgs)
        CurrentUTestItem.IsChanged = True
        UpdateCurrentUTestItem()
        RadResetGridView()
        ToggleRedrawSwitches()
    End Sub

    ''' <summary>
    ''' Same sequence as PictureChanged, raised for the answer picture.
    ''' </summary>
    Private Sub AnswerPictureChanged(sender As Object, e As EventArgs)
        CurrentUTestItem.IsChanged = True
        UpdateCurrentUTestItem()
        RadResetGridView()
        ToggleRedrawSwitches()
    End Sub

    ''' <summary>
    ''' Full RadResetGridView after the write-back, for edits whose effect reaches beyond the
    ''' current grid row.
    ''' </summary>
    Private Sub UpdateItem(sender As Object, e As EventArgs)
        CurrentUTestItem.IsChanged = True
        UpdateCurrentUTestItem()
        RadResetGridView()
        ToggleRedrawSwitches()
    End Sub

    ''' <summary>
    ''' Writes back through the variant that leaves the grid untouched and skips the redraw toggle.
    ''' </summary>
    Private Sub UpdateStatusLimited(sender As Object, e As EventArgs)
        CurrentUTestItem.IsChanged = True
        UpdateCurrentUTestItemSansGrid()
    End Sub

    ''' <summary>
    ''' Same steps as ItemChangedWithUpdate.
    ''' </summary>
    Private Sub UpdateStatus(sender As Object, e As EventArgs)
        CurrentUTestItem.IsChanged = True
        UpdateCurrentUTestItem()
        ToggleRedrawSwitches()
    End Sub

#End Region

#Region "Update CurrentUTestItem / Item Properties"
    ''' <summary>
    ''' Does nothing when no editor is shown.
    ''' </summary>
    Public Sub RefreshCurrentItemColors()
        If CurrentUTestItem IsNot Nothing Then
            CurrentUTestItem.RefreshColors()
        End If
    End Sub

    Public Sub RefreshCurrentItem()
        ' called whenever a multi-item change is made, such as replacing a list item or changing an answer bank
        ' forces a refresh of the grid before redisplaying the current item
        ' this seems to be required to refresh the index list for ListItemWithPrompts items only
        m_delaySelectionUpdates = True
        ' Pending edits are saved before ShowItem rebuilds the editor from TestItems; reversing
        ' the order would discard them, since the new editor loads its values from the data item.
        UpdateCurrentUTestItem()
        ShowItem(True)
        m_delaySelectionUpdates = False
    End Sub

    Private Sub UpdateFilters(sender As Object, e As EventArgs)
        ' called by Verify, Spell-check, Find and Replace and Search
        If BlockEventsOnClose Then Return
        ' Skips work on an empty list, where CurrentDataItemIndex has no item to receive the edit.
        If TestItems.Count > 0 Then
            CurrentUTestItem.IsChanged = True
            UpdateCurrentUTestItem()
            ToggleRedrawSwitches()
        End If
    End Sub

    ''' <summary>
    ''' Marks the editor dirty and hands off to UpdateLimited1 instead of the usual write-back.
    ''' </summary>
    Private Sub UpdateNumbering(sender As Object, e As EventArgs)
        CurrentUTestItem.IsChanged = True
        UpdateLimited1()
    End Sub

    ''' <summary>
    ''' Copies the editor into the data item directly, before ResetQuestionNumbers, so renumbering
    ''' sees the new marks; the flag is then set so UpdateCurrentUTestItem writes again and
    ''' refreshes the grid row before UpdateInfo runs.
    ''' </summary>
    Private Sub UpdateMarks(sender As Object, e As EventArgs)
        If TestItems.Count > 0 Then
            TestItems(CurrentDataItemIndex).Update(CurrentUTestItem)
            ResetQuestionNumbers()
            CurrentUTestItem.IsChanged = True
            UpdateCurrentUTestItem()
            UpdateInfo()
            ToggleRedrawSwitches()
        End If
    End Sub

    ''' <summary>
    ''' Each nested check blocks one failure: no list, empty list, index past the end, a Nothing
    ''' item or no editor. Only a dirty editor is copied, and IsChanged is cleared at once, so a
    ''' second call without new edits does nothing. An ArgumentOutOfRangeException is swallowed; if
    ''' Update threw, IsChanged stays True.
    ''' </summary>
    Public Sub UpdateCurrentUTestItem()
        If BlockEventsOnClose Then Return
        Try
            If TestItems IsNot Nothing Then
                If TestItems.Count > 0 Then
                    If CurrentDataItemIndex < TestItems.Count Then
                        If TestItems(CurrentDataItemIndex) IsNot Nothing Then
                            If CurrentUTestItem IsNot Nothing Then
                                If CurrentUTestItem.IsChanged Then
                                    TestItems(CurrentDataItemIndex).Update(CurrentUTestItem) ' 2014
                                    CurrentUTestItem.IsChanged = False
                                    RadUpdateGridRowValues(CurrentDataItemIndex)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As ArgumentOutOfRangeException

        End Try
    End Sub

    ''' <summary>
    ''' Same guarded write-back as UpdateCurrentUTestItem without refreshing the grid row, so the
    ''' row keeps its old values until another refresh.
    ''' </summary>
    Public Sub UpdateCurrentUTestItemSansGrid()
        If BlockEventsOnClose Then Return
        Try
            If TestItems IsNot Nothing Then
                If TestItems.Count > 0 Then
                    If CurrentDataItemIndex < TestItems.Count Then
                        If TestItems(CurrentDataItemIndex) IsNot Nothing Then
                            If CurrentUTestItem IsNot Nothing Then
                                If CurrentUTestItem.IsChanged Then
                                    TestItems(CurrentDataItemIndex).Update(CurrentUTestItem) ' 2014
                                    CurrentUTestItem.IsChanged = False
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As ArgumentOutOfRangeException

        End Try
    End Sub
#End Region

#Region "Link to grid data"
    ''' <summary>
    ''' Saves pending edits for the item being left before changing the index; doing it afterwards
    ''' would write the old editor's values into the newly chosen item. Focus is not set on the new
    ''' editor.
    ''' </summary>
    Public Sub MoveTo(itemIndex As Integer)
        UpdateCurrentUTestItem()
        CurrentDataItemIndex = itemIndex
        RadSelectCurrentGridRow()
        ShowItem(False)
    End Sub
#End Region

#End Region

#Region "Numbering change"
    ''' <summary>
    ''' Compares the internal name with exact case, unlike the upper-case matching in ShowItem;
    ''' afterwards the current editor is rebuilt so it shows the new numbering style.
    ''' </summary>
    Public Sub UpdateFillBlankStyle()
        Utilities.PauseForEvents(100)
        For Each dItem As TestItem In TestItems
            If dItem.MyInternalName = "Fill-In-the-Blanks" Then dItem.UpdateNumberingStyle()
        Next
        ShowItem(False)
    End Sub
#End Region

#Region "Perform Randomization"
    ''' <summary>
    ''' Only an OK result continues; the dialog is disposed before any work starts.
    ''' </summary>
    Public Sub RandomizeTest()
        Dim dResult As DialogResult

        Using dlgRandomize As New FormRandomize
            dResult = dlgRandomize.ShowDialog()
        End Using

        If dResult <> Windows.Forms.DialogResult.OK Then Return

        Dim selectedRowIndex As Integer
        Dim selectedRows As Telerik.WinControls.UI.GridViewSelectedRowsCollection
        Dim selectedRowIndexes As List(Of Integer)
        Dim tItemIndex As Integer

        Try
            ' Returning here still passes through Finally, which closes progress and unlocks the
            ' application.
            If RadGridView1.Rows.Count = 0 Then Return
            RadFormWorkspace.LockApplication(True)
            Utilities.PauseForEvents(200)
            RadFormWorkspace.ProgressStart("Please wait while randomization Is completed.")
            Utilities.PauseForEvents(200)
            ' Edits in the open editor are saved before the snapshot is taken, so the snapshot and
            ' shuffle include them.
            UpdateCurrentUTestItem()

            ' selectedRowIndex stays 0 when nothing is selected, so row 0 becomes current
            ' afterwards.
            If RadGridView1.SelectedRows.Count > 0 Then
                selectedRowIndex = RadGridView1.SelectedRows(0).Index
            End If

            ' Selection is kept as row positions, not items: after the shuffle the same positions
            ' are reselected although other items may now occupy them, and positions that no
            ' longer exist are skipped by the catch below.
            selectedRows = RadGridView1.SelectedRows
            selectedRowIndexes = New List(Of Integer)
            For Each selectedRow As Telerik.WinControls.UI.GridViewRowInfo In selectedRows
                selectedRowIndexes.Add(selectedRow.Index)
            Next

            ' The previous snapshot is emptied before a new one is built from the current grid.
            m_shadowGrid.Clear()
            m_shadowGrid = GetShadowGrid()
            PerformRandomization()

            For x = 0 To selectedRowIndexes.Count - 1
                tItemIndex = selectedRowIndexes(x)
                Try
                    RadGridView1.Rows(tItemIndex).IsSelected = True
                Catch ex As ArgumentOutOfRangeException
                End Try
            Next
            RadGridView1.Rows(selectedRowIndex).IsCurrent = True
            RadGridView1.TableElement.ScrollToRow(selectedRowIndex)

        Finally
            ' Runs even when randomization throws: pumps events for about two seconds, then closes
            ' progress and unlocks.
            Utilities.PauseForEvents(2000)
            RadFormWorkspace.ProgressClose()
            Utilities.PauseForEvents(200)
            RadFormWorkspace.LockApplication(False)
        End Try
    End Sub

    ''' <summary>
    ''' Up to three passes run in fixed order when enabled: shuffle elements within questions,
    ''' shuffle positions outside groups, then shuffle positions within groups. RandomizeSelection
    ''' picks the scope: 0 all rows, 1 rows already selected in the shadow grid, 2 rows with
    ''' ColumnActive set; any other value skips that pass. An empty snapshot makes the call do
    ''' nothing.
    ''' </summary>
    Public Sub PerformRandomization()
        If m_shadowGrid.Count = 0 Then Return

        GetGroupingInfo()

        Dim blnIncludeDesignItems As Boolean = RadFormWorkspace.AppSettings.MyRandomizeSettings.IncludeDesignItems
        Dim strGroupType As String = String.Empty

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeQuestionElements Then
            Select Case RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeSelection
                Case 0 ' all
                    RandomizeQuestionElementsInAll()
                Case 1 ' selected
                    RandomizeQuestionElementsInSelected()
                Case 2 ' active
                    RandomizeQuestionElementsInActive()
            End Select
        End If

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeQuestionPosition Then
            Select Case RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeSelection
                Case 0 ' all
                    RandomizePositionForAll(blnIncludeDesignItems)
                Case 1 ' selected
                    RandomizePositionForSelectedOutsideGroups(blnIncludeDesignItems)
                Case 2 ' active
                    RandomizePositionForActive(blnIncludeDesignItems)
            End Select
        End If

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeWithinGroups Then
            Select Case RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeSelection
                Case 0 ' all
                    RandomizePositionForAllInGroups(blnIncludeDesignItems)
                Case 1 ' selected
                    RandomizePositionForSelectedInGroups(blnIncludeDesignItems)
                Case 2 ' active
                    RandomizePositionForActiveInGroups(blnIncludeDesignItems)
            End Select
        End If

        ' Numbering and type counts are rebuilt from the new order before the grid is redrawn, so
        ' the grid shows renumbered items.
        ResetQuestionNumbers()
        UpdateItemTypeCounts()
        RadResetGridView()
        ToggleRedrawSwitches()
        UpdateNavigationState()

        ' The version is raised both in CurrentTestVersion and through the workspace.
        If RadFormWorkspace.AppSettings.MyRandomizeSettings.IncrementVersionAfterRandomize Then
            CurrentTestVersion += 1
            RadFormWorkspace.IncrementTestVersionAfterRandomization()
        End If

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.IncrementSerialNumberAfterRandomize Then
            RadFormWorkspace.AddSerialNumber()
        End If

        ' The editor is rebuilt for whatever item now sits at CurrentDataItemIndex; the index does
        ' not follow the item that was shown before.
        ShowItem(False)
        UpdateInfo()
        GC.Collect()
    End Sub

#Region "Multiple File Randomization"

    ' new subs that are initiated only when the Print Multiple option is called
    ' this allows the main Randomize operations to remain unchanged, but provides
    ' a before and after call to compartmentalize the print multiple process
    ' used to run immediately before the print process begins and all we require
    ' is the selected rows collection, current row index and a pre-randomization
    ' shadow grid to be saved: all of these are retained for re-importing upon completion
    ' allowing for immediate interaction with the program
    ' additionally, the shadow grid is not altered and remains in its initial order
    ' from tests A to B to C and on, which allows the user to ignore whether the tests are
    ' randomized or not during the randomization session: the shadow grid always remains
    ' valid and always represents the correctly ordered test version sequence 
    Public Sub PrepareForPrintJobRandomization()
        ' Nothing is saved for an empty grid, and m_shadowGrid keeps its previous contents.
        If RadGridView1.Rows.Count = 0 Then Return
        Dim selectedRows = RadGridView1.SelectedRows
        m_selectedRowIndexes.Clear()
        For Each selectedRow As Telerik.WinControls.UI.GridViewRowInfo In selectedRows
            m_selectedRowIndexes.Add(selectedRow.Index)
        Next

        ' The current row falls back to 0 when nothing is selected.
        If RadGridView1.SelectedRows.Count > 0 Then
            m_currentRowIndex = RadGridView1.SelectedRows(0).Index
        Else
            m_currentRowIndex = 0
        End If

        m_shadowGrid.Clear()
        m_shadowGrid = GetShadowGrid()
    End Sub

    ' this immediately reselects all rows and restores the current one to make all of the tests
    ' available again upon completion of the printing process
    Public Sub FinalizePrintJobRandomization()
        ' Does nothing without a snapshot. Performs once the grid reset, redraw, navigation
        ' update, editor rebuild and info refresh that PerformPrintJobRandomization leaves out,
        ' then restores selection and current row from the positions saved by
        ' PrepareForPrintJobRandomization, skipping positions past the end.
        If m_shadowGrid.Count = 0 Then Return
        RadResetGridView()
        ToggleRedrawSwitches()
        UpdateNavigationState()
        ShowItem(False)
        UpdateInfo()

        Dim selectedRowIndex As Integer
        For x = 0 To m_selectedRowIndexes.Count - 1
            selectedRowIndex = m_selectedRowIndexes(x)
            Try
                RadGridView1.Rows(selectedRowIndex).IsSelected = True
            Catch ex As ArgumentOutOfRangeException
            End Try
        Next

        RadGridView1.Rows(m_currentRowIndex).IsCurrent = True
        RadGridView1.TableElement.ScrollToRow(m_currentRowIndex)
    End Sub

    ''' <summary>
    ''' Same passes, scopes and version and serial increments as PerformRandomization, but with no
    ''' refresh of the grid, editor or navigation, so a call only reorders TestItems and renumbers.
    ''' It takes no new snapshot and works from the one made by PrepareForPrintJobRandomization.
    ''' </summary>
    Public Sub PerformPrintJobRandomization()
        If m_shadowGrid.Count = 0 Then Return

        GetGroupingInfo()

        Dim blnIncludeDesignItems As Boolean = RadFormWorkspace.AppSettings.MyRandomizeSettings.IncludeDesignItems
        Dim strGroupType As String = String.Empty

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeQuestionElements Then
            Select Case RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeSelection
                Case 0 ' all
                    RandomizeQuestionElementsInAll()
                Case 1 ' selected
                    RandomizeQuestionElementsInSelected()
                Case 2 ' active
                    RandomizeQuestionElementsInActive()
            End Select
        End If

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeQuestionPosition Then
            Select Case RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeSelection
                Case 0 ' all
                    RandomizePositionForAll(blnIncludeDesignItems)
                Case 1 ' selected
                    RandomizePositionForSelectedOutsideGroups(blnIncludeDesignItems)
                Case 2 ' active
                    RandomizePositionForActive(blnIncludeDesignItems)
            End Select
        End If

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeWithinGroups Then
            Select Case RadFormWorkspace.AppSettings.MyRandomizeSettings.RandomizeSelection
                Case 0 ' all
                    RandomizePositionForAllInGroups(blnIncludeDesignItems)
                Case 1 ' selected
                    RandomizePositionForSelectedInGroups(blnIncludeDesignItems)
                Case 2 ' active
                    RandomizePositionForActiveInGroups(blnIncludeDesignItems)
            End Select
        End If

        ResetQuestionNumbers()
        UpdateItemTypeCounts()

        ' With version incrementing on, each call raises CurrentTestVersion by one.
        If RadFormWorkspace.AppSettings.MyRandomizeSettings.IncrementVersionAfterRandomize Then
            CurrentTestVersion += 1
            RadFormWorkspace.IncrementTestVersionAfterRandomization()
        End If

        If RadFormWorkspace.AppSettings.MyRandomizeSettings.IncrementSerialNumberAfterRandomize Then
            RadFormWorkspace.AddSerialNumber()
        End If
    End Sub
#End Region

#Region "Individual randomization protocols"
    ''' <summary>
    ''' Marks every shadow row selected, overwriting earlier selection flags, then runs the
    ''' selected-rows shuffle.
    ''' </summary>
    Private Sub RandomizePositionForAll(includeDesignItems As Boolean)
        For Each shadowRow In m_shadowGrid
            shadowRow.IsSelected = True
        Next
        RandomizePositionForSelectedOutsideGroups(includeDesignItems)
    End Sub

    ''' <summary>
    ''' Rebuilds selection from ColumnActive, so inactive rows are deselected even if they were
    ''' chosen before.
    ''' </summary>
    Private Sub RandomizePositionForActive(includeDesignItems As Boolean)
        For Each shadowRow In m_shadowGrid
            If shadowRow.ColumnActive Then
                shadowRow.IsSelected = True
            Else
                shadowRow.IsSelected = False
            End If
        Next
        RandomizePositionForSelectedOutsideGroups(includeDesignItems)
    End Sub

    ''' <summary>
    ''' Shuffles the chosen items among their own positions and leaves every other item where it
    ''' was. Rows between a Begin Group and the next End Group are skipped, as are the group
    ''' markers; outside groups, design items take part only when includeDesignItems is set,
    ''' otherwise only rows flagged as questions.
    ''' </summary>
    Private Sub RandomizePositionForSelectedOutsideGroups(includeDesignItems As Boolean)
        ' here we follow the same process as used in the class grid, but with the shadow grid to create the initial
        ' selection of rows to be randomized
        ' then replace each of those shadow grid rows with the corresponding class grid rows but in the random order
        Dim shadowRowsSelected As New List(Of ShadowGridRow)
        ' The two lists stay parallel by position: clones of the chosen items, and their
        ' zero-based TestItems indexes.
        Dim lstItemsToPutBackInBandLater As ArrayList, lstItemsBandLater As ArrayList
        Dim blnIsInBand As Boolean
        Dim itemIndex As Integer

        For Each shadowRow In m_shadowGrid
            If shadowRow.IsSelected Then
                shadowRowsSelected.Add(shadowRow)
            End If
        Next

        If shadowRowsSelected.Count = 0 Then
            Return
        End If

        Dim pushedItem As TestItem
        Dim index As Integer

        lstItemsToPutBackInBandLater = New ArrayList
        lstItemsBandLater = New ArrayList

        ' The in-band flag follows only the selected rows, so a Begin Group row that is not
        ' selected does not start a band.
        For Each shadowRow In shadowRowsSelected
            Select Case shadowRow.ColumnType
                Case "Begin Group"
                    blnIsInBand = True
                    Continue For
                Case "End Group"
                    blnIsInBand = False
                    Continue For
            End Select

            If blnIsInBand Then
                ' do nothing
            Else
                If includeDesignItems Then
                    ' ColumnItemIndex is one-based; a value of 3 maps to TestItems index 2.
                    itemIndex = shadowRow.ColumnItemIndex - 1 ' 2 = -1
                    ' A clone is kept because the original is removed from TestItems below.
                    lstItemsToPutBackInBandLater.Add(TestItems(itemIndex).Clone)      ' 2014
                    lstItemsBandLater.Add(itemIndex)   ' Those selected are selected and moved to a lower index in list
                Else
                    If shadowRow.ColumnIsQuestion Then
                        itemIndex = shadowRow.ColumnItemIndex - 1 ' 2 = -1
                        lstItemsToPutBackInBandLater.Add(TestItems(itemIndex).Clone)      ' 2014
                        lstItemsBandLater.Add(itemIndex)   ' Those selected are selected and moved to a lower index in list
                    End If
                End If
            End If
        Next

        ' Removal goes from the last recorded index back to the first, so when indexes were
        ' recorded in ascending order each removal leaves the earlier ones pointing at the same
        ' items.
        For index = lstItemsBandLater.Count - 1 To 0 Step -1
            itemIndex = CType(lstItemsBandLater(index), Integer)

            If itemIndex > -1 AndAlso itemIndex < TestItems.Count Then
                TestItems.RemoveAt(itemIndex)
            End If
        Next

        lstItemsToPutBackInBandLater = Utilities.RandomizeObjects(lstItemsToPutBackInBandLater)

        ' Reinsertion walks the recorded indexes forward, so each shuffled item fills one vacated
        ' slot. Example: A B C D E with B, D, E chosen (indexes 1, 3, 4) leaves A C; a shuffle
        ' giving E B D inserts E at 1 (A E C), B at 3 (A E C B), and since 4 equals the count, D
        ' is appended (A E C B D).
        For index = 0 To lstItemsToPutBackInBandLater.Count - 1
            itemIndex = CType(lstItemsBandLater(index), Integer)
            pushedItem = CType(lstItemsToPutBackInBandLater(index), TestItem)
            If itemIndex < TestItems.Count Then
                TestItems.Insert(itemIndex, pushedItem)
            Else
                TestItems.Add(pushedItem)
            End If
        Next

        lstItemsBandLater.Clear()
        lstItemsToPutBackInBandLater.Clear()
    End Sub

    ''' <summary>
    ''' Marks all shadow rows selected and runs the within-group shuffle.
    ''' </summary>
    Private Sub RandomizePositionForAllInGroups(includeDesignItems As Boolean)
        For Each shadowRow In m_shadowGrid
            shadowRow.IsSelected = True
        Next
        RandomizePositionForSelectedInGroups(includeDesignItems)
    End Sub

    ''' <summary>
    ''' Same ColumnActive-based selection as RandomizePositionForActive, feeding the within-group
    ''' shuffle.
    ''' </summary>
    Private Sub RandomizePositionForActiveInGroups(includeDesignItems As Boolean)
        For Each shadowRow In m_shadowGrid
            If shadowRow.ColumnActive Then
                shadowRow.IsSelected = True
            Else
                shadowRow.IsSelected = False
            End If
        Next
        RandomizePositionForSelectedInGroups(includeDesignItems)
    End Sub

#End Region

#End Region

End Class
