Imports System.Collections.ObjectModel
Imports Core = System.Windows.Forms
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Export


Partial Public Class UDesignView
    Inherits System.Windows.Forms.UserControl

#Region "Update Reference Lists"
    ''' <summary>
    ''' Rows are read from the grid, not from TestItems, so the grid must already be bound to the
    ''' current items. Only reference lists grow here; existing entries are never removed or
    ''' renamed.
    ''' </summary>
    Public Sub AcquireReferences()

        '------------------------------------------------------------------------------------
        ' This method searches the complete column of references and compares the value of 
        ' each cell against the entries in the main settings in-memory reference lists.
        ' If the cell's text does not exist in the reference list, then it is added.
        '------------------------------------------------------------------------------------

        ' Dimension a local string variable to hold the cell value.
        Dim cellText As String = String.Empty

        ' Dimension an object to hold the reference properties
        ' for individual entries in the reference lists.
        Dim RefProp As ReferenceProperties = Nothing

        ' Dimension a string to create a placeholder to group items
        ' with no reference assigned.
        Dim NoRefText As String = "------"

        ' Dimension a boolean variable to hold the result of a
        ' search for the reference.
        Dim RefExists As Boolean

        ' Loop through all the rows in the grid and for each reference column,
        ' Test the Reference List for a match to the the string in the GridView row.
        ' If the item is not in the list, then ADD the item to the reference list.


        'HANDLE TEST BANK ITEMS IN THE BACKING LIST
        'The grid is populated from the backing list. Some of the backing items may have no
        'Level,Category,Group,Objective,Standard and Tag2 and so the grid can display these items
        'grouped together when the likelihood is that they are unsorted items. To fix this, this
        'procedure converts these non set references items into an object with the text value ------
        'in its item label.
        For Each row As GridViewRowInfo In RadGridView1.Rows
            ' This flag is reset before every column, so a match in one column never carries into
            ' the next.
            RefExists = False
            ' Use the empty column value in the grid to ensure there is a value before
            ' using the grid search method.

            If row.Cells("columnLevel").Value IsNot Nothing Then
                ' Populate the text variable with levelText from the grid
                ' This value must match the value in the reference list in memory.
                cellText = CType(row.Cells("columnLevel").Value, String).Trim
            Else
                ' Add text to the cell to give it a value and ensure it groups with
                ' other items with no reference.
                row.Cells("columnLevel").Value = NoRefText
                cellText = NoRefText
            End If
            ' This is a linear scan that stops at the first match. Only the cell text is
            ' trimmed, so " Grade 5 " matches an entry "Grade 5", but a stored entry "Grade 5
            ' " would never match.
            For levelItem As Integer = 0 To My.Forms.RadFormWorkspace.AppSettings.MyReferences.Levels.Count - 1
                If My.Forms.RadFormWorkspace.AppSettings.MyReferences.Levels(levelItem).Text = cellText Then
                    RefExists = True
                    Exit For
                End If
            Next
            ' Entries added for earlier rows are already in the list when later rows are searched,
            ' so a value repeated across many rows is added only once per pass.
            If RefExists = False Then
                ' Add the item to the backing list
                RefProp = New ReferenceProperties
                ' The trimmed text is stored, so later trimmed cell values match it exactly.
                RefProp.Text = cellText
                My.Forms.RadFormWorkspace.AppSettings.MyReferences.Levels.Add(RefProp)
            End If

            ' Category follows the same search-or-placeholder pattern as Level, against its own
            ' list.
            RefExists = False
            ' Use the empty column value in the grid to ensure there is a value before
            ' using the grid search method.

            If row.Cells("columnCategory").Value IsNot Nothing Then
                ' Populate the text variable with levelText from the grid
                ' This value must match the value in the reference list in memory.
                cellText = CType(row.Cells("columnCategory").Value, String).Trim
            Else
                ' Add text to the cell to give it a value and ensure it groups with
                ' other items with no reference.
                row.Cells("columnCategory").Value = NoRefText
                cellText = NoRefText
            End If
            For item As Integer = 0 To My.Forms.RadFormWorkspace.AppSettings.MyReferences.Categories.Count - 1
                If My.Forms.RadFormWorkspace.AppSettings.MyReferences.Categories(item).Text = cellText Then
                    RefExists = True
                    Exit For
                End If
            Next
            If RefExists = False Then
                ' Add the item to the backing list
                RefProp = New ReferenceProperties
                RefProp.Text = cellText
                My.Forms.RadFormWorkspace.AppSettings.MyReferences.Categories.Add(RefProp)
            End If

            ' ---------- Group ----------
            ' Reset the RefExists boolean to be checked in the next test.
            RefExists = False
            ' Use the empty column value in the grid to ensure there is a value before
            ' using the grid search method.
            If row.Cells("columnGroup").Value IsNot Nothing Then
                ' Populate the text variable with levelText from the grid
                ' This value must match the value in the reference list in memory.
                cellText = CType(row.Cells("columnGroup").Value, String).Trim
            Else
                ' Add text to the cell to give it a value and ensure it groups with
                ' other items with no reference.
                row.Cells("columnGroup").Value = NoRefText
                cellText = NoRefText
            End If
            ' Check to see if the value exists in the reference list.
            For item As Integer = 0 To My.Forms.RadFormWorkspace.AppSettings.MyReferences.Groups.Count - 1
                If My.Forms.RadFormWorkspace.AppSettings.MyReferences.Groups(item).Text = cellText Then
                    RefExists = True
                    Exit For
                End If
            Next
            If RefExists = False Then
                ' Add the item to the backing list
                RefProp = New ReferenceProperties
                RefProp.Text = cellText
                My.Forms.RadFormWorkspace.AppSettings.MyReferences.Groups.Add(RefProp)
            End If

            ' ---------- Objective ----------
            ' Reset the RefExists boolean to be checked in the next test.
            RefExists = False
            ' Use the empty column value in the grid to ensure there is a value before
            ' using the grid search method.
            If row.Cells("columnObjective").Value IsNot Nothing Then
                ' Populate the text variable with levelText from the grid
                ' This value must match the value in the reference list in memory.
                cellText = CType(row.Cells("columnObjective").Value, String).Trim
            Else
                ' Add text to the cell to give it a value and ensure it groups with
                ' other items with no reference.
                row.Cells("columnObjective").Value = NoRefText
                cellText = NoRefText
            End If
            For item As Integer = 0 To My.Forms.RadFormWorkspace.AppSettings.MyReferences.Objectives.Count - 1
                If My.Forms.RadFormWorkspace.AppSettings.MyReferences.Objectives(item).Text = cellText Then
                    RefExists = True
                    Exit For
                End If
            Next
            If RefExists = False Then
                ' Add the item to the backing list
                RefProp = New ReferenceProperties
                RefProp.Text = cellText
                My.Forms.RadFormWorkspace.AppSettings.MyReferences.Objectives.Add(RefProp)
            End If

            ' ---------- Standard ----------
            ' Reset the RefExists boolean to be checked in the next test.
            RefExists = False
            ' Use the empty column value in the grid to ensure there is a value before
            ' using the grid search method.
            If row.Cells("columnStandard").Value IsNot Nothing Then
                ' Populate the text variable with levelText from the grid
                ' This value must match the value in the reference list in memory.
                cellText = CType(row.Cells("columnStandard").Value, String).Trim
            Else
                ' Add text to the cell to give it a value and ensure it groups with
                ' other items with no reference.
                row.Cells("columnStandard").Value = NoRefText
                cellText = NoRefText
            End If
            For item As Integer = 0 To My.Forms.RadFormWorkspace.AppSettings.MyReferences.Standards.Count - 1
                If My.Forms.RadFormWorkspace.AppSettings.MyReferences.Standards(item).Text = cellText Then
                    RefExists = True
                    Exit For
                End If
            Next
            If RefExists = False Then
                ' Add the item to the backing list
                RefProp = New ReferenceProperties
                RefProp.Text = cellText
                My.Forms.RadFormWorkspace.AppSettings.MyReferences.Standards.Add(RefProp)
            End If

            ' ---------- Tag1 ----------
            ' Reset the RefExists boolean to be checked in the next test.
            RefExists = False
            ' Use the empty column value in the grid to ensure there is a value before
            ' using the grid search method.
            If row.Cells("columnTag1").Value IsNot Nothing Then
                ' Populate the text variable with levelText from the grid
                ' This value must match the value in the reference list in memory.
                cellText = CType(row.Cells("columnTag1").Value, String).Trim
            Else
                ' Add text to the cell to give it a value and ensure it groups with
                ' other items with no reference.
                row.Cells("columnTag1").Value = NoRefText
                cellText = NoRefText
            End If
            ' The Tag1 column is checked against the Tags1 list. The list names differ from
            ' the column names, so keep each pair aligned when editing.
            For item As Integer = 0 To My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags1.Count - 1
                If My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags1(item).Text = cellText Then
                    RefExists = True
                    Exit For
                End If
            Next
            If RefExists = False Then
                ' Add the item to the backing list
                RefProp = New ReferenceProperties
                RefProp.Text = cellText
                My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags1.Add(RefProp)
            End If

            ' ---------- Tag2 ----------
            ' Reset the RefExists boolean to be checked in the next test.
            RefExists = False
            ' Use the empty column value in the grid to ensure there is a value before
            ' using the grid search method.
            If row.Cells("columnTag2").Value IsNot Nothing Then
                ' Populate the text variable with levelText from the grid
                ' This value must match the value in the reference list in memory.
                cellText = CType(row.Cells("columnTag2").Value, String).Trim
            Else
                ' Add text to the cell to give it a value and ensure it groups with
                ' other items with no reference.
                row.Cells("columnTag2").Value = NoRefText
                cellText = NoRefText
            End If
            For item As Integer = 0 To My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags2.Count - 1
                If My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags2(item).Text = cellText Then
                    RefExists = True
                    Exit For
                End If
            Next
            If RefExists = False Then
                ' Add the item to the backing list
                RefProp = New ReferenceProperties
                RefProp.Text = cellText
                My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags2.Add(RefProp)
            End If

            ' ---------- Tag3 ----------
            ' Reset the RefExists boolean to be checked in the next test.
            RefExists = False
            ' Use the empty column value in the grid to ensure there is a value before
            ' using the grid search method.
            If row.Cells("columnTag3").Value IsNot Nothing Then
                ' Populate the text variable with levelText from the grid
                ' This value must match the value in the reference list in memory.
                cellText = CType(row.Cells("columnTag3").Value, String).Trim
            Else
                ' Add text to the cell to give it a value and ensure it groups with
                ' other items with no reference.
                row.Cells("columnTag3").Value = NoRefText
                cellText = NoRefText
            End If
            For item As Integer = 0 To My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags3.Count - 1
                If My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags3(item).Text = cellText Then
                    RefExists = True
                    Exit For
                End If
            Next
            If RefExists = False Then
                ' Add the item to the backing list
                RefProp = New ReferenceProperties
                RefProp.Text = cellText
                My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags3.Add(RefProp)
            End If
        Next
        ' This forces a repaint so that placeholder values written into cells during the loop are
        ' shown.
        RadGridView1.Update()
    End Sub
#End Region

#Region "Update Methods and Procedures"
    ''' <summary>
    ''' Numbers, item info and type counts are all settled before the grid is rebound, so the
    ''' rebound grid shows final values. Navigation state is updated last, after the grid and redraw
    ''' settings are in place.
    ''' </summary>
    Public Sub UpdateAll()

        ' --- Process all TestItems in design view ---
        ' Use a custom procedure to step through all testItems and ensure all valid values
        ' are set for question numbers in case testItems have been added or removed.
        ' The questionNumbers procedure focuses on core or ancillary text 
        ResetQuestionNumbers()
        ' Use a custom procedure to step through all testItems and ensure all valid values 
        ' such as points and answers are correctly set.
        UpdateInfo()

        ' Counts run after numbering and info so they see the items as just updated.
        UpdateItemTypeCounts()

        ' --- Refresh the RadGridView Control ---
        ' Use a custom method to assign the TestItems object to the RadGridView control DataSource.
        RadResetGridView()


        ToggleRedrawSwitches()

        UpdateNavigationState()

    End Sub

    ''' <summary>
    ''' This path skips counts and reference lists. It suits edits that neither add nor remove
    ''' items, such as text changes or reordering.
    ''' </summary>
    Sub UpdateLimited1()

        ' Update values on implicit change to a test item
        ' such as a change to the question text, or moving an item up or down.

        ' --- Update invariant values in TestItems ---
        UpdateCurrentUTestItem()
        ' Numbers are reset after the current item is updated, so a move up or down is reflected
        ' in the numbering.
        ResetQuestionNumbers()

        RadResetGridView()
        ToggleRedrawSwitches()
    End Sub

    ''' <summary>
    ''' Unlike UpdateLimited1, this path recounts item types and collects new reference values,
    ''' which suits added items or new reference text.
    ''' </summary>
    Sub UpdateLimited2()

        ' Do the same as the first test, but add extra functionality for 
        ' updating references in the entire volume of TestItems.

        ResetQuestionNumbers()
        ' Counts are recalculated here because items may have been added or removed.
        UpdateItemTypeCounts()
        ' The grid is rebound before AcquireReferences because that method reads grid rows. Called
        ' earlier, it would miss newly added items.
        RadResetGridView()

        ' If a Test Item has been added, or a new level,category,group,objective,standard added
        ' then add a reference to the reference list.
        AcquireReferences()

    End Sub

    ''' <summary>
    ''' This works on the TestItems themselves rather than on grid cells. Its placeholder must stay
    ''' identical to the one in AcquireReferences, or the two sets of unassigned items will not
    ''' group together.
    ''' </summary>
    Sub UpdateItemReferences()
        ' **********************************************
        ' ** Replaces null references in items in the test bank
        ' ** with a placeholder entry to ensure sorting by reference will group unsorted
        ' ** null entries all together at the end of the sorted list.
        ' **********************************************

        ' Give variables some meaningful names!
        Dim noRef As String = "------"

        ' Step through all TestItems that do not have reference values and
        ' provide a value based on a select search property.
        For Each currentItem As TestItem In TestItems
            ' Nothing entries in the collection are skipped rather than processed.
            If currentItem IsNot Nothing Then
                ' Item is not nothing, so process it.
                If currentItem.Level.Trim = String.Empty Then
                    ' Each reference property must be non-Nothing, because Trim is called on it
                    ' directly. A whitespace-only value counts as empty and is replaced. A
                    ' non-empty value is left untrimmed.
                    currentItem.Level = noRef
                End If
                ' Category, Group, Objective, Standard and the three tags follow the same
                ' empty-to-placeholder rule.
                If currentItem.Category.Trim = String.Empty Then
                    currentItem.Category = noRef
                End If
                If currentItem.Group.Trim = String.Empty Then
                    currentItem.Group = noRef
                End If
                If currentItem.Objective.Trim = String.Empty Then
                    currentItem.Objective = noRef
                End If
                If currentItem.Standard.Trim = String.Empty Then
                    currentItem.Standard = noRef
                End If
                ' This item property is Tag, while the matching grid column and reference list use
                ' Tag1 and Tags1.
                If currentItem.Tag.Trim = String.Empty Then
                    currentItem.Tag = noRef
                End If
                If currentItem.Tag2.Trim = String.Empty Then
                    currentItem.Tag2 = noRef
                End If
                If currentItem.Tag3.Trim = String.Empty Then
                    currentItem.Tag3 = noRef
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Existing IDs are never replaced, so running this again has no effect on items that already
    ''' have one.
    ''' </summary>
    Sub UpdateItemGuids()
        ' *********************************************************
        ' ** Give each TestItem in the TestItems collection that has no ItemGuid a new ItemGuid
        ' *********************************************************

        For Each currentItem As TestItem In TestItems
            ' Nothing entries are skipped.
            If currentItem IsNot Nothing Then
                ' Item is not nothing, so process it.
                If currentItem.ItemGuid = String.Empty Then
                    currentItem.ItemGuid = Utilities.GetNewGuid()
                End If
            End If
        Next

    End Sub

#End Region

End Class
