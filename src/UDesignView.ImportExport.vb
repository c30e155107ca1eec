' Brings test items into the open test, either from a question bank dialog or from an import
' dialog, and opens an export dialog over the whole test. Both import paths call
' UpdateCurrentUTestItem first, add a Clone of each item the dialog returns to TestItems, and then
' refresh indexing, the item view and the grid. Import also registers each item's level, category,
' group, objective, standard and tag texts in the workspace's shared reference lists through
' AddNewReferences. A helper enables or disables a control through its native window handle.
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths

Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports BugzScoutDotNet
Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports Telerik.WinControls.Data
Imports Microsoft.VisualBasic
Imports Telerik.WinControls.UI.Export
Imports System.Drawing.Printing

Partial Public Class UDesignView
    Inherits UserControl

#Region "Declarations"



    ''' <summary>
    ''' UpdateCurrentUTestItem runs before the dialog opens and before TestItems changes; Export and
    ''' Import keep the same order.
    ''' </summary>
    Public Sub ImportData()
        ' adds the items chosen in the question bank to the current test

        Dim item As TestItem
        UpdateCurrentUTestItem()

        ' Indexing is reset here before the dialog opens, and again after the new items are
        ' appended.
        TestItems.ResetIndexing()

        Using FormImportData As New FormQuestionBank
            FormImportData.IsRightToLeft = MyGlobalVariables.IsRightToLeft
            FormImportData.ShowDialog(Me)
            ' The test changes only when the dialog returns OK and its queue is not empty. A
            ' cancel or an empty queue leaves the items and display untouched, but GC.Collect
            ' still runs.
            If FormImportData.DialogResult = DialogResult.OK Then
                If FormImportData.QueuedTestItems.Count > 0 Then
                    For Each mitem As TestItem In FormImportData.QueuedTestItems
                        item = CType(mitem.Clone, TestItem)
                        ' Only a blank GUID is replaced here, so a queued item that already has
                        ' one keeps it. Import, by contrast, gives every item a new GUID.
                        If item.ItemGuid = String.Empty Then
                            item.ItemGuid = Utilities.GetNewGuid()
                        End If
                        ' Items are appended to the end of the test, not inserted after the
                        ' current item as Import does.
                        TestItems.Add(item)
                    Next

                    TestItems.ResetIndexing()

                    ' The refresh runs once, after every queued item has been added, rather than
                    ' once per item.
                    UpdateLimited2()
                    ShowItem(True)
                    UpdateInfo()
                    ToggleRedrawSwitches()
                End If
            End If
        End Using
        ' This runs after the Using block has disposed the dialog, whatever the dialog result was.
        GC.Collect()
    End Sub

    ''' <summary>
    ''' When MultipleChoice is set, the method shows a message and returns before
    ''' UpdateCurrentUTestItem, so no item state is touched and no dialog opens.
    ''' </summary>
    Friend Sub Export()
        If MyGlobalVariables.MultipleChoice Then
            Utilities.ShowInfoMessage(Me, "Export services are available in the Starter, Basic, and Professional editions.")
            Return
        End If
        UpdateCurrentUTestItem()
        ' FormExport receives the whole TestItems collection, not a selection.
        Using FormExport As New FormExport(TestItems)
            FormExport.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Imported items go after the current item when the test has items, or into an empty test. The
    ''' reference lists and the display are then refreshed.
    ''' </summary>
    Friend Sub Import()

        UpdateCurrentUTestItem()

        Using FormImport As New FormImport()
            FormImport.IsRightToLeft = MyGlobalVariables.IsRightToLeft
            Dim x As DialogResult = FormImport.ShowDialog(Me)
            If x = DialogResult.OK Then
                Dim item As TestItem = Nothing
                If FormImport.TestItems.Count > 0 Then
                    With FormImport.TestItems
                        ' When the test already has items, each imported item is inserted right
                        ' after the previous one, starting after the current item. The index is
                        ' advanced before each insert, so the imported order is kept. For example,
                        ' with the current index at 2 and imports A, B, C, A goes to 3, B to 4 and
                        ' C to 5, and the current index ends at 5, the last imported item.
                        If TestItems.Count > 0 Then
                            For i As Integer = 0 To .Count - 1
                                CurrentDataItemIndex = CurrentDataItemIndex + 1
                                item = CType(.Item(i).Clone, TestItem)
                                ' Every imported item gets a fresh GUID, even if its source
                                ' already had one.
                                item.ItemGuid = Utilities.GetNewGuid()
                                TestItems.Insert(CurrentDataItemIndex, item)
                            Next
                        Else
                            For i As Integer = 0 To .Count - 1
                                item = CType(.Item(i).Clone, TestItem)
                                item.ItemGuid = Utilities.GetNewGuid()
                                TestItems.Add(item)
                            Next
                            ' With an empty test, items are appended in order and the first one
                            ' becomes current.
                            CurrentDataItemIndex = 0
                        End If
                    End With

                    ' The flag is held True across the whole refresh sequence and cleared only
                    ' after ToggleRedrawSwitches, so code reading it sees it set while the grid is
                    ' rebuilt.
                    m_blockGridItemCheck = True
                    ' This scans every item in the test, not only the imported ones. Texts already
                    ' in the lists are not added twice.
                    AddNewReferences()
                    ResetQuestionNumbers()
                    UpdateInfo()
                    UpdateItemTypeCounts()
                    ShowItem(True)
                    RadResetGridView()
                    ToggleRedrawSwitches()
                    m_blockGridItemCheck = False
                End If
            End If
        End Using
    End Sub

#End Region


    ''' <summary>
    ''' For each item, and for each of eight text fields (Level, Category, Group, Objective,
    ''' Standard, Tag, Tag2, Tag3), the trimmed value is searched in the matching list of
    ''' My.Forms.RadFormWorkspace.AppSettings.MyReferences. A value not found is added as a new
    ''' ReferenceProperties. Blank or whitespace values are skipped. The lists are rescanned for
    ''' every item, so a value shared by several items is added only once. For example, Level " Easy
    ''' " on one item and "Easy" on a later one adds a single "Easy" entry.
    ''' </summary>
    Private Sub AddNewReferences()
        Dim found As Boolean
        Dim current As String = String.Empty
        Dim rp As ReferenceProperties = Nothing

        For Each Item As TestItem In TestItems
            found = False
            ' Matching uses the trimmed text with =, against each entry's Text exactly as stored.
            If Item.Level.Trim() <> String.Empty Then
                current = Item.Level.Trim
                For i As Integer = 0 To My.Forms.RadFormWorkspace.AppSettings.MyReferences.Levels.Count - 1
                    If My.Forms.RadFormWorkspace.AppSettings.MyReferences.Levels(i).Text = current Then
                        found = True
                        Exit For
                    End If
                Next
            End If
            ' found stays False for a blank field, so the blank test is repeated here to keep
            ' empty entries out of the list.
            If Not found AndAlso Item.Level.Trim() <> String.Empty Then
                rp = New ReferenceProperties()
                rp.Text = current
                My.Forms.RadFormWorkspace.AppSettings.MyReferences.Levels.Add(rp)
            End If
            ' found is reset before each field, so a match in one list never suppresses an add to
            ' another.
            found = False
            If Item.Category.Trim() <> String.Empty Then
                current = Item.Category.Trim
                For i As Integer = 0 To My.Forms.RadFormWorkspace.AppSettings.MyReferences.Categories.Count - 1
                    If My.Forms.RadFormWorkspace.AppSettings.MyReferences.Categories(i).Text = current Then
                        found = True
                        Exit For
                    End If
                Next
            End If
            If Not found AndAlso Item.Category.Trim() <> String.Empty Then
                rp = New ReferenceProperties()
                rp.Text = current
                My.Forms.RadFormWorkspace.AppSettings.MyReferences.Categories.Add(rp)
            End If

            found = False
            If Item.Group.Trim() <> String.Empty Then
                current = Item.Group.Trim
                For i As Integer = 0 To My.Forms.RadFormWorkspace.AppSettings.MyReferences.Groups.Count - 1
                    If My.Forms.RadFormWorkspace.AppSettings.MyReferences.Groups(i).Text = current Then
                        found = True
                        Exit For
                    End If
                Next
            End If
            If Not found AndAlso Item.Group.Trim() <> String.Empty Then
                rp = New ReferenceProperties()
                rp.Text = current
                My.Forms.RadFormWorkspace.AppSettings.MyReferences.Groups.Add(rp)
            End If

            found = False
            ' Objective, Standard and the three tag fields follow the same find-then-add pattern.
            ' Tag is checked against the list Tags1.
            If Item.Objective.Trim() <> String.Empty Then
                current = Item.Objective.Trim
                For i As Integer = 0 To My.Forms.RadFormWorkspace.AppSettings.MyReferences.Objectives.Count - 1
                    If My.Forms.RadFormWorkspace.AppSettings.MyReferences.Objectives(i).Text = current Then
                        found = True
                        Exit For
                    End If
                Next
            End If
            If Not found AndAlso Item.Objective.Trim() <> String.Empty Then
                rp = New ReferenceProperties()
                rp.Text = current
                My.Forms.RadFormWorkspace.AppSettings.MyReferences.Objectives.Add(rp)
            End If

            found = False
            If Item.Standard.Trim() <> String.Empty Then
                current = Item.Standard.Trim
                For i As Integer = 0 To My.Forms.RadFormWorkspace.AppSettings.MyReferences.Standards.Count - 1
                    If My.Forms.RadFormWorkspace.AppSettings.MyReferences.Standards(i).Text = current Then
                        found = True
                        Exit For
                    End If
                Next
            End If
            If Not found AndAlso Item.Standard.Trim() <> String.Empty Then
                rp = New ReferenceProperties()
                rp.Text = current
                My.Forms.RadFormWorkspace.AppSettings.MyReferences.Standards.Add(rp)
            End If

            found = False
            If Item.Tag.Trim() <> String.Empty Then
                current = Item.Tag.Trim
                For i As Integer = 0 To My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags1.Count - 1
                    If My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags1(i).Text = current Then
                        found = True
                        Exit For
                    End If
                Next
            End If
            If Not found AndAlso Item.Tag.Trim() <> String.Empty Then
                rp = New ReferenceProperties()
                rp.Text = current
                My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags1.Add(rp)
            End If

            found = False
            If Item.Tag2.Trim() <> String.Empty Then
                current = Item.Tag2.Trim
                For i As Integer = 0 To My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags2.Count - 1
                    If My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags2(i).Text = current Then
                        found = True
                        Exit For
                    End If
                Next
            End If
            If Not found AndAlso Item.Tag2.Trim() <> String.Empty Then
                rp = New ReferenceProperties()
                rp.Text = current
                My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags2.Add(rp)
            End If

            found = False
            If Item.Tag3.Trim() <> String.Empty Then
                current = Item.Tag3.Trim
                For i As Integer = 0 To My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags3.Count - 1
                    If My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags3(i).Text = current Then
                        found = True
                        Exit For
                    End If
                Next
            End If
            If Not found AndAlso Item.Tag3.Trim() <> String.Empty Then
                rp = New ReferenceProperties()
                rp.Text = current
                My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags3.Add(rp)
            End If

        Next
    End Sub

    Public Sub RtlLayout()
    End Sub

    ''' <summary>
    ''' Reading control.Handle makes Windows Forms create the control's window handle if it does not
    ''' exist yet. The handle is then passed with enabled to NativeMethods.EnableWindow.
    ''' </summary>
    Public Sub EnableInput(ByVal control As Control, ByVal enabled As Boolean)
        Dim hWnd As IntPtr = CType(control.Handle.ToInt32(), IntPtr)
        NativeMethods.EnableWindow(hWnd, enabled)
    End Sub

    Private Sub ShowToastNotification(message As String, interval As Integer)
    End Sub

#Region "Temporary Handlers"
    Private Sub RadGridView1_CurrentColumnChanged(sender As Object, e As CurrentColumnChangedEventArgs) Handles RadGridView1.CurrentColumnChanged
        Dim x As Integer = 0
    End Sub
    Private Sub RadGridView1_CurrentRowChanged(sender As Object, e As CurrentRowChangedEventArgs) Handles RadGridView1.CurrentRowChanged
        Dim x As Integer = 0
    End Sub
    Private Sub RadGridView1_CurrentRowChanging(sender As Object, e As CurrentRowChangingEventArgs) Handles RadGridView1.CurrentRowChanging
        Dim x As Integer = 0
    End Sub
    Private Sub RadGridView1_SelectionChanging(sender As Object, e As GridViewSelectionCancelEventArgs) Handles RadGridView1.SelectionChanging
        Dim x As Integer = 0
    End Sub
    Private Sub RadGridView1_CommandCellClick(sender As Object, e As GridViewCellEventArgs) Handles RadGridView1.CommandCellClick
        Dim x As Integer = 0
    End Sub
    Private Sub RadGridView1_HeaderCellToggleStateChanged(sender As Object, e As GridViewHeaderCellEventArgs) Handles RadGridView1.HeaderCellToggleStateChanged
        Dim x As Integer = 0
    End Sub
    Private Sub RadGridView1_MouseClick(sender As Object, e As MouseEventArgs) Handles RadGridView1.MouseClick
        Dim x As Integer = 0
    End Sub
    Private Sub RadGridView1_MouseEnter(sender As Object, e As EventArgs) Handles RadGridView1.MouseEnter
        Dim x As Integer = 0
    End Sub
    Private Sub RadGridView1_RowsChanged(sender As Object, e As GridViewCollectionChangedEventArgs) Handles RadGridView1.RowsChanged
        Dim x As Integer = 0
    End Sub
    Private Sub RadGridView1_RowsChanging(sender As Object, e As GridViewCollectionChangingEventArgs) Handles RadGridView1.RowsChanging
        Dim x As Integer = 0
    End Sub

#End Region


End Class
