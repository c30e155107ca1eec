' Edits the rows of a Telerik RadGridView on the test design form and records each edit as an undo
' snapshot. Move, cut, copy, paste and delete all work on row indexes gathered from the selected
' cells, copy rows cell by cell, then call Reorder and AddUndo in that order. Undo and redo swap
' whole DataItem collections through UndoRedoData and reload the grid from them. Two summary items
' total question rows, and LockDialog switches input on the form's controls through native calls.
Option Explicit On
Option Strict On

Imports Telerik.WinControls.UI
Imports System.ComponentModel
Imports System.Drawing
Imports Telerik.WinControls.Data
Imports System.Runtime.InteropServices
Imports Telerik.WinControls.Enumerations
Imports Telerik.WinControls.RadErrorProviders
Imports ZallaLor.RalleFen.MyCollections
Imports Telerik.WinControls

Partial Public Class FormTestDesign
    Inherits System.Windows.Forms.Form

#Region "Classes"

    ''' <summary>
    ''' Summary item whose value is the count of child rows that are flagged as question and active
    ''' and are not samples; any row failing one of the three flags is skipped.
    ''' </summary>
    Public Class CustomSummaryItemQuestions
        Inherits GridViewSummaryItem

        Public Sub New(ByVal name As String, ByVal formatString As String, ByVal aggregate As GridAggregateFunction)
            MyBase.New(name, formatString, aggregate)

        End Sub

        Public Overrides Function Evaluate(ByVal row As IHierarchicalRow) As Object
            Dim total As Integer
            For Each itemRow As GridViewRowInfo In row.ChildRows
                If CBool(itemRow.Cells("columnIsQuestion").Value) AndAlso CBool(itemRow.Cells("columnActive").Value) AndAlso Not CBool(itemRow.Cells("columnIsSample").Value) Then
                    total += 1
                End If
            Next

            Return total
        End Function
    End Class

    ''' <summary>
    ''' Summary item that sums columnMarks over the same rows CustomSummaryItemQuestions counts, as
    ''' a Decimal; a group with no matching rows gives 0.
    ''' </summary>
    Public Class CustomSummaryItemMarks
        Inherits GridViewSummaryItem

        Public Sub New(ByVal name As String, ByVal formatString As String, ByVal aggregate As GridAggregateFunction)
            MyBase.New(name, formatString, aggregate)
        End Sub

        Public Overrides Function Evaluate(ByVal row As IHierarchicalRow) As Object
            Dim total As Decimal
            For Each itemRow As GridViewRowInfo In row.ChildRows
                If CBool(itemRow.Cells("columnIsQuestion").Value) AndAlso CBool(itemRow.Cells("columnActive").Value) AndAlso Not CBool(itemRow.Cells("columnIsSample").Value) Then
                    total += CDec(itemRow.Cells("columnMarks").Value)
                End If
            Next

            Return total
        End Function
    End Class

    ''' <summary>
    ''' Holder pairing an ArrayList of items with a separate balanced count; the two are not kept in
    ''' step by this class.
    ''' </summary>
    Private Class BalancedItems
        Private _itemList As New ArrayList()
        Private _balancedCount As Integer

        Public Property ItemList() As ArrayList
            Get
                Return _itemList
            End Get
            Set(ByVal value As ArrayList)
                _itemList = value
            End Set
        End Property

        Public Property BalancedCount() As Integer
            Get
                Return _balancedCount
            End Get
            Set(ByVal value As Integer)
                _balancedCount = value
            End Set
        End Property
    End Class

#End Region

#Region "Grid Drag Rows"

    ''' <summary>
    ''' Each selected row is copied before removal so the copies survive when the originals leave
    ''' the grid. With six rows, rows 2 and 3 selected and the indexes in ascending order, the grid
    ''' becomes 0,1,4,5 after removal, then copies go in at 3 and 4, giving 0,1,4,2,3,5.
    ''' </summary>
    Private Sub MoveDown()

        Me.UseWaitCursor = True

        Try
            Dim listSelectedRows As ArrayList
            listSelectedRows = GetSelectedRows()
            ' Nothing selected means no change, no undo step and no warning.
            If listSelectedRows.Count = 0 Then Return

            ' Check if possible

            If Not IsMoveDownPossible(listSelectedRows) Then
                Utilities.ShowWarningMessage("Cannot move down. Already at bottom of grid.")
                Return
            End If

            ' Store data for moving

            Dim listData As ArrayList = New ArrayList()
            Dim listIndex As ArrayList = New ArrayList()

            For Each row As GridViewDataRowInfo In listSelectedRows
                listData.Add(CopyRow(row))
                listIndex.Add(row.Index)
            Next

            ' Remove from grid in reverse order

            Dim i As Integer = listSelectedRows.Count - 1
            ' Removing from the highest selected position down keeps the positions of rows not yet
            ' removed unchanged.
            RadGridView1.BeginUpdate()
            Do While Not (i < 0)
                Dim row As GridViewDataRowInfo = DirectCast(listSelectedRows.Item(i), GridViewDataRowInfo)
                RadGridView1.Rows.Remove(row)
                i = (i - 1)
            Loop

            RadGridView1.EndUpdate()

            ' Insert in grid in correct order

            Dim Item As GridViewDataRowInfo = Nothing
            listIndex = Utilities.GetOrderedIntegers(listIndex, True)
            RadGridView1.BeginUpdate()

            For n As Integer = 0 To listData.Count - 1
                Item = DirectCast(listData(n), GridViewDataRowInfo)
                Dim index As Integer = CInt(listIndex(n)) + 1
                RadGridView1.Rows.Insert(index, Item)
            Next

            RadGridView1.EndUpdate()

            ' Reorder grid

            Reorder()

            ' Reselect rows

            For n As Integer = 0 To listIndex.Count - 1
                ' Each moved row sits one below its old index, so all its cells are selected there
                ' and the first one becomes the current row.
                Dim index As Integer = CInt(listIndex(n)) + 1
                Dim c As GridViewCellInfo
                For Each c In RadGridView1.Rows(index).Cells
                    c.IsSelected = True
                Next
                If n = 0 Then
                    RadGridView1.Rows(index).IsCurrent = True
                    RadGridView1.Rows(index).IsSelected = True
                End If
            Next

            AddUndo()

        Finally
            ' Runs on every exit, including the early returns, so the wait cursor is always
            ' cleared.
            Me.UseWaitCursor = False
            RadGridView1.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when any selected row is already the last grid row, since it has no row below
    ''' to move past.
    ''' </summary>
    Private Function IsMoveDownPossible(ByVal selectedRows As ArrayList) As Boolean
        Dim lastRowInSeries As GridViewRowInfo = Nothing
        Dim possible As Boolean = True
        For Each row As GridViewDataRowInfo In selectedRows
            If row.Index >= RadGridView1.Rows.Count - 1 Then
                possible = False
                Exit For
            End If
        Next

        Return possible
    End Function


    ''' <summary>
    ''' Rows are cloned before RemoveRows so the clipboard keeps independent rows after the
    ''' originals are gone.
    ''' </summary>
    Private Sub CutRows()
        Dim listRowIndexes As List(Of Integer) = GetSelectedRowIndexes()
        If listRowIndexes.Count = 0 Then
            Utilities.ShowInfoMessage(Me, "No item rows are selected for cutting?")
            Return
        End If

        ' Clone rows to collection

        m_clipboardRowsCollection = CloneRows(listRowIndexes)

        ' Remove rows

        RemoveRows(listRowIndexes)

        ' Reorder & Undoing

        Reorder()
        AddUndo()

    End Sub

    ''' <summary>
    ''' No selection check here: an empty selection leaves an empty clipboard, and a later
    ''' InsertRows then adds nothing but still records an undo step.
    ''' </summary>
    Private Sub CopyRows()
        Dim listRowIndexes As List(Of Integer) = GetSelectedRowIndexes()
        m_clipboardRowsCollection = CloneRows(listRowIndexes)
    End Sub

    ''' <summary>
    ''' Rows go in directly after the last selected row, or are appended when nothing is selected.
    ''' With rows 4 and 6 selected and two clipboard rows, they land at 7 and 8; with no selection
    ''' and 10 rows, at 10 and 11.
    ''' </summary>
    Private Sub InsertRows()
        If m_clipboardRowsCollection Is Nothing Then Return

        Dim listRowIndexes As List(Of Integer) = GetSelectedRowIndexes()
        Dim destRowIndex As Integer
        If listRowIndexes.Count = 0 Then
            destRowIndex = RadGridView1.Rows.Count - 1
        Else
            destRowIndex = listRowIndexes(listRowIndexes.Count - 1)
        End If

        Dim newDestRow As GridViewDataRowInfo = Nothing
        Dim sourceRow As GridViewDataRowInfo = Nothing
        For n As Integer = 0 To m_clipboardRowsCollection.Count - 1
            destRowIndex = destRowIndex + 1
            sourceRow = m_clipboardRowsCollection(n)
            ' Each paste inserts fresh copies, so the same clipboard can be pasted again.
            newDestRow = CopyRow(sourceRow)
            RadGridView1.Rows.Insert(destRowIndex, newDestRow)
        Next

        ' Reorder & Undoing

        Reorder()
        AddUndo()
    End Sub

    Private Sub DeleteRows()
        Dim listRowIndexes As List(Of Integer) = GetSelectedRowIndexes()
        If listRowIndexes.Count = 0 Then
            Utilities.ShowInfoMessage(Me, "No item rows are selected for deletion?")
            Return
        End If

        ' Confirm question

        Dim result As DialogResult = Utilities.ShowQuestionMessageYesNo(Me, "Are you sure you want to delete the selected item row(s)?")
        If result <> Windows.Forms.DialogResult.Yes Then Return
        RemoveRows(listRowIndexes)
        ' The clipboard is emptied and an undo step is recorded once the user has confirmed.
        If m_clipboardRowsCollection IsNot Nothing Then m_clipboardRowsCollection.Clear()

        ' Reorder & Undoing

        Reorder()
        AddUndo()
    End Sub

    ''' <summary>
    ''' For each index, the grid is scanned for the row whose Index matches and its cell values are
    ''' copied by position into a new row bound to the master view; an index with no matching row is
    ''' skipped silently.
    ''' </summary>
    Private Function CloneRows(ByVal listRowIndexes As List(Of Integer)) As TCollection(Of GridViewDataRowInfo)

        Dim rowIndex As Integer = -1
        Dim col As New TCollection(Of GridViewDataRowInfo)
        col.Clear()
        Dim newRow As GridViewDataRowInfo = Nothing

        For n As Integer = 0 To listRowIndexes.Count - 1
            rowIndex = listRowIndexes(n)
            For i As Integer = 0 To RadGridView1.Rows.Count - 1
                If RadGridView1.Rows(i).Index = rowIndex Then
                    newRow = New GridViewDataRowInfo(RadGridView1.MasterView)
                    For c As Integer = 0 To RadGridView1.Rows(i).Cells.Count - 1
                        newRow.Cells(c).Value = RadGridView1.Rows(i).Cells(c).Value
                    Next
                    col.Add(newRow)
                    Exit For
                End If
            Next
        Next

        Return col
    End Function

    ''' <summary>
    ''' Expects ascending indexes, as GetSelectedRowIndexes returns, and removes from the end of the
    ''' list so earlier rows keep their indexes while later ones go.
    ''' </summary>
    Private Sub RemoveRows(ByVal listRowIndexes As List(Of Integer))

        Dim rowIndex As Integer = -1
        Dim row As GridViewRowInfo = Nothing
        Dim deletedIndex As Integer

        ' Remove from grid

        For n As Integer = listRowIndexes.Count - 1 To 0 Step -1
            rowIndex = listRowIndexes(n)
            For i As Integer = RadGridView1.Rows.Count - 1 To 0 Step -1
                If RadGridView1.Rows(i).Index = rowIndex Then
                    row = RadGridView1.Rows(i)
                    deletedIndex = row.Index
                    ' An IndexOutOfRangeException during removal is ignored and the loop moves to
                    ' the next index.
                    Try
                        RadGridView1.Rows.Remove(row)
                    Catch ex As IndexOutOfRangeException
                    End Try
                    Exit For
                End If
            Next
        Next

        ' Reselect

        If RadGridView1.Rows.Count > 0 Then
            ' The last removal is the lowest index, so selection falls on the row that took its
            ' place, clamped to the new last row. Removing rows 8 and 9 of ten leaves eight rows,
            ' so index 8 is clamped to 7.
            If deletedIndex > RadGridView1.Rows.Count - 1 Then deletedIndex = RadGridView1.Rows.Count - 1
            RadGridView1.Rows(deletedIndex).IsCurrent = True
            RadGridView1.Rows(deletedIndex).IsSelected = True
        Else
            RadGridView1.ClearSelection()
            RadGridView1.CurrentRow = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Copies values by cell position into a new row of the master view, so source and destination
    ''' must share the same column layout.
    ''' </summary>
    Private Function CopyRow(ByVal row As GridViewDataRowInfo) As GridViewDataRowInfo
        Dim destRow As New GridViewDataRowInfo(RadGridView1.MasterView)

        RadGridView1.BeginUpdate()

        Dim celValue As Object
        For n As Integer = 0 To row.Cells.Count - 1
            celValue = row.Cells(n).Value
            destRow.Cells(n).Value = celValue
        Next

        RadGridView1.EndUpdate()
        Return destRow
    End Function

    ''' <summary>
    ''' Builds the distinct row indexes of all selected cells, dropping duplicates with a linear
    ''' search, and sorts them ascending; the list is empty when no cells are selected.
    ''' </summary>
    Private Function GetSelectedRowIndexes() As List(Of Integer)
        Dim listRowIndexes As New List(Of Integer)
        Dim indexExists As Boolean

        For n As Integer = RadGridView1.SelectedCells.Count - 1 To 0 Step -1
            indexExists = False
            For i As Integer = 0 To listRowIndexes.Count - 1
                If listRowIndexes(i) = RadGridView1.SelectedCells(n).RowInfo.Index Then
                    indexExists = True
                    Exit For
                End If
            Next

            If Not indexExists Then listRowIndexes.Add(RadGridView1.SelectedCells(n).RowInfo.Index)
        Next

        listRowIndexes.Sort()
        Return listRowIndexes
    End Function

#End Region

#Region "Undo Redo"

    ''' <summary>
    ''' After GridToDataCollection runs, DataItems becomes the new current snapshot. The first call
    ''' after a clear only sets it; later calls push the previous snapshot onto the undo stack and
    ''' empty the redo stack. DataItems is cleared afterwards.
    ''' </summary>
    Public Sub AddUndo()
        GridToDataCollection()
        If UndoRedo.CurrentData IsNot Nothing Then
            UndoRedo.AddToStack(DataItems)
        Else
            UndoRedo.SetCurrent(DataItems)
        End If
        DataItems.Clear()
        UpdateUndoButtons()
    End Sub

    ''' <summary>
    ''' Clears both stacks and then takes the current grid as the baseline, so both undo buttons end
    ''' up disabled until the next edit.
    ''' </summary>
    Public Sub ResetUndoRedo()
        UndoRedo.Clear()
        AddUndo()
        UpdateUndoButtons()
    End Sub

    Public Sub Undo()
        ProgressStart("Please wait while the undo is completed.")
        ' Search criteria are cleared before the snapshot is loaded into the grid.
        RadGridView1.MasterView.TableSearchRow.Search(Nothing)
        DataItems = UndoRedo.UndoPull()
        DataCollectionToGrid(DataItems)
        UpdateUndoButtons()
        ProgressClose()
    End Sub

    Public Sub Redo()
        ProgressStart("Please wait while the redo is completed.")
        RadGridView1.MasterView.TableSearchRow.Search(Nothing)
        DataItems = UndoRedo.RedoPull()
        DataCollectionToGrid(DataItems)
        UpdateUndoButtons()
        ProgressClose()
    End Sub

    ''' <summary>
    ''' Button state follows the stack counts. Since AddUndo, Undo and Redo all end here,
    ''' ResetQuestionNumbers also runs after each of them.
    ''' </summary>
    Public Sub UpdateUndoButtons()
        If UndoRedo.RedoStack.Count = 0 Then
            RadButtonElementRedo.Enabled = False
        Else
            RadButtonElementRedo.Enabled = True
        End If

        If UndoRedo.UndoStack.Count = 0 Then
            RadButtonElementUndo.Enabled = False
        Else
            RadButtonElementUndo.Enabled = True
        End If

        ResetQuestionNumbers()
    End Sub

    ''' <summary>
    ''' Index is zero-based and ItemIndex one-based: the third item gets Index 2 and ItemIndex 3.
    ''' Values are written only when they differ.
    ''' </summary>
    Private Sub ResetIndexing()
        Dim i As Integer
        For Each item In DataItems
            If item.Index <> i Then
                item.Index = i
            End If
            i = i + 1
            If item.ItemIndex <> i Then
                item.ItemIndex = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only one progress form exists at a time; a second call while one is open keeps the first.
    ''' Integer division centres it over this form: Left 100, Width 800 and a progress width of 300
    ''' give 100 + 400 - 150 = 350.
    ''' </summary>
    Private Sub ProgressStart(ByVal text As String)
        If MyProgress Is Nothing Then
            MyProgress = New FormProgress(text)
            MyProgress.Owner = Me
            MyProgress.Left = Me.Left + Me.Width \ 2 - MyProgress.Width \ 2
            MyProgress.Top = Me.Top + Me.Height \ 2 - MyProgress.Height \ 2
            MyProgress.Show()
        End If
    End Sub
    Private Sub ProgressClose()
        If MyProgress IsNot Nothing Then
            MyProgress.Finish()
            MyProgress.Close()
            MyProgress.Dispose()
            MyProgress = Nothing
        End If
    End Sub

#End Region

#Region "Lock Dialog"

    ''' <summary>
    ''' Walks this form's controls and two levels of their children, innermost first; controls
    ''' nested deeper are left as they are.
    ''' </summary>
    Sub LockDialog(ByVal lock As Boolean)
        Dim _enable As Boolean
        If lock Then
            _enable = False
        Else
            _enable = True
        End If
        For Each c As Control In Me.Controls
            For Each c1 As Control In c.Controls
                For Each c2 As Control In c1.Controls
                    EnableInput(c2, _enable)
                Next
                EnableInput(c1, _enable)
            Next
            EnableInput(c, _enable)
        Next

    End Sub
    ''' <summary>
    ''' Reading Handle creates the window handle if it does not exist yet, so the native
    ''' EnableWindow call always gets a handle.
    ''' </summary>
    Sub EnableInput(ByVal control As Control, ByVal enabled As Boolean)
        Dim handle As Int32 = control.Handle.ToInt32()
        Dim hwnd As New IntPtr(handle)
        NativeMethods.EnableWindow(hwnd, enabled)
    End Sub

#End Region

#Region "Columns"

    Private Sub RadDropDownButtonElementColumns_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadDropDownButtonElementColumns.Click


    End Sub

#End Region

End Class

''' <summary>
''' Holds the current DataItem snapshot and two ArrayList stacks. Snapshots are stored as clones, so
''' the caller's collection, which AddUndo clears straight after, is not the one kept.
''' </summary>
Public Class UndoRedoData
    Private _currentData As TCollection(Of DataItem)
    Private _undoStack As New ArrayList()
    Private _redoStack As New ArrayList()

    Public ReadOnly Property CurrentData() As TCollection(Of DataItem)
        Get
            Return _currentData
        End Get
    End Property

    Public ReadOnly Property UndoStack() As ArrayList
        Get
            Return _undoStack
        End Get
    End Property

    Public ReadOnly Property RedoStack() As ArrayList
        Get
            Return _redoStack
        End Get
    End Property

    Friend Sub SetCurrent(ByVal data As TCollection(Of DataItem))
        _currentData = DirectCast(data.Clone(), TCollection(Of DataItem))
    End Sub

    ''' <summary>
    ''' A new edit makes any redo history invalid, so the redo stack is emptied before the old
    ''' current snapshot is pushed onto the undo stack.
    ''' </summary>
    Friend Sub AddToStack(ByVal data As TCollection(Of DataItem))
        RedoStack.Clear()
        If CurrentData IsNot Nothing Then UndoStack.Add(CurrentData)
        _currentData = DirectCast(data.Clone(), TCollection(Of DataItem))
        RemoveStackBottom()
    End Sub

    ''' <summary>
    ''' The current snapshot always moves to the redo stack, even when there is nothing to undo.
    ''' With undo A,B and current C, the result is redo C, current B, undo A, and a clone of B is
    ''' returned.
    ''' </summary>
    Public Function UndoPull() As TCollection(Of DataItem)
        RedoStack.Add(CurrentData)
        If UndoStack.Count = 0 Then
            Return Nothing
        Else
            Dim data As TCollection(Of DataItem) = DirectCast(UndoStack(UndoStack.Count - 1), TCollection(Of DataItem))
            _currentData = data
            Dim cloned As TCollection(Of DataItem) = DirectCast(data.Clone(), TCollection(Of DataItem))
            UndoStack.Remove(data)
            Return cloned
        End If
    End Function

    ''' <summary>
    ''' Mirror of UndoPull: the current snapshot goes onto the undo stack and the newest redo
    ''' snapshot becomes current, with a clone returned for the grid.
    ''' </summary>
    Public Function RedoPull() As TCollection(Of DataItem)
        UndoStack.Add(CurrentData)
        Dim data As TCollection(Of DataItem) = DirectCast(RedoStack(RedoStack.Count - 1), TCollection(Of DataItem))
        _currentData = data
        Dim cloned As TCollection(Of DataItem) = DirectCast(data.Clone(), TCollection(Of DataItem))
        RedoStack.Remove(data)
        Return cloned
    End Function

    ''' <summary>
    ''' Called once per push, so the undo stack never holds more than 20 snapshots; at 21, the
    ''' oldest at index 0 is dropped.
    ''' </summary>
    Private Sub RemoveStackBottom()
        If UndoStack.Count > 20 Then
            UndoStack.RemoveAt(0)
        End If
    End Sub

    Public Sub Clear()
        UndoStack.Clear()
        RedoStack.Clear()
        _currentData = Nothing
    End Sub
End Class
