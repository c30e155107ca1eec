' Copies values down or up across a selected block of grid cells and keeps the grid's numbering
' columns in step with row order and row flags. FillCells splits the selection by column name and
' hands each column's cells to FillTextCells or FillDecimalCells, which copy the first cell's
' value into the rest. It then renumbers questions, calls ClearNonEditableCells where needed and
' calls AddUndo. Reorder and ReorderSorterBeforeClosing rebuild the grid from DataItems when a
' sort is active, then rewrite the item index and question number columns in displayed row order
' and refresh type counts.
#Region "Imports"


Imports Telerik.WinControls.UI.Localization
Imports Keyoti.RapidSpell
Imports Telerik.WinControls.UI

Imports Keyoti.Thesaurus
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI.Export
Imports Telerik.WinControls
Imports ZallaLor.RalleFen.MyCollections

#End Region

Partial Public Class FormTestDesign
    Inherits System.Windows.Forms.Form

    ' ***************************************************
    ' ******************** VARIABLES ********************
    ' ***************************************************

#Region "Routines"

    ' ******************************************************* 
    ' *************** Filling and resetting cells **********
    ' ******************************************************* 
    Private Sub FillCells(ByVal fillDown As Boolean)
        Dim selectedCellsCount As GridViewSelectedCellsCollection
        selectedCellsCount = RadGridView1.SelectedCells
        If selectedCellsCount.Count = 0 Then Return
        Dim FromCell As GridViewCellInfo = Nothing
        Dim ToCell As GridViewCellInfo = Nothing
        Dim CurrentCell As GridViewCellInfo = Nothing

        ' These flags record which columns were in the selection, so the right follow-up steps run
        ' once, after every column has been filled.
        Dim clearMarksField As Boolean
        Dim clearIsSampleField As Boolean
        Dim clearKeepTogetherField As Boolean

        ' Each list holds the selected cells of one column, and its first element becomes the
        ' source value for the rest of that column.
        Dim activeCellsArray As New System.Collections.ArrayList
        Dim statusCellsArray As New System.Collections.ArrayList
        Dim marksCellsArray As New System.Collections.ArrayList
        Dim isSamplesCellsArray As New System.Collections.ArrayList
        Dim keepTogetherCellsArray As New System.Collections.ArrayList
        Dim levelCellsArray As New System.Collections.ArrayList
        Dim categoryCellsArray As New System.Collections.ArrayList
        Dim groupCellsArray As New System.Collections.ArrayList
        Dim objectiveCellsArray As New System.Collections.ArrayList
        Dim standardCellsArray As New System.Collections.ArrayList
        Dim tag1CellsArray As New System.Collections.ArrayList
        Dim tag2CellsArray As New System.Collections.ArrayList
        Dim tag3CellsArray As New System.Collections.ArrayList
        Dim notesCellsArray As New System.Collections.ArrayList

        ' Only the rows of the first and last selected cells are compared, to decide which end of
        ' the selection supplies the value.
        FromCell = RadGridView1.SelectedCells(0)
        ToCell = RadGridView1.SelectedCells(RadGridView1.SelectedCells.Count - 1)

        ' Turn off flag that turns off flip-flopping of active flag
        ' Turning off this flip-flop function prevents items in the collection from getting deactivated
        m_blockIndividualItemActivation = True

        ' With fillDown, if the first selected cell lies below the last one (rows 7 and 3),
        ' MyStart is 0 and the walk runs backwards, so the row 3 cell is added first. If it lies
        ' above (rows 3 and 7), MyStart is 1 and the forward walk starts at row 3. Either way the
        ' top row is the source; fill up mirrors this so the bottom row is the source. When both
        ' rows are equal, MyStart keeps its default 0.
        Dim MyStart As Integer
        If fillDown = True Then
            If FromCell.RowInfo.Index > ToCell.RowInfo.Index Then
                MyStart = 0
            ElseIf FromCell.RowInfo.Index < ToCell.RowInfo.Index Then
                MyStart = 1
            End If
        Else
            If FromCell.RowInfo.Index > ToCell.RowInfo.Index Then
                MyStart = 1
            ElseIf FromCell.RowInfo.Index < ToCell.RowInfo.Index Then
                MyStart = 0
            End If
        End If

        ' Set when any cell of the active column is selected, not only when all rows are active.
        Dim allActive As Boolean

        ' FillDown
        If MyStart = 0 Then
            ' The backward walk makes the last selected cell the first entry in each column list.
            For index = selectedCellsCount.Count - 1 To 0 Step -1
                CurrentCell = selectedCellsCount(index)

                Select Case CurrentCell.ColumnInfo.Name
                    Case "columnActive" : activeCellsArray.Add(CurrentCell) : allActive = True
                    Case "columnStatus" : statusCellsArray.Add(CurrentCell)
                    Case "columnMarks" : marksCellsArray.Add(CurrentCell) : clearMarksField = True
                    Case "columnIsSample" : isSamplesCellsArray.Add(CurrentCell) : clearIsSampleField = True
                    Case "columnKeepTogether" : keepTogetherCellsArray.Add(CurrentCell) : clearKeepTogetherField = True
                    Case "columnLevel" : levelCellsArray.Add(CurrentCell)
                    Case "columnCategory" : categoryCellsArray.Add(CurrentCell)
                    Case "columnGroup" : groupCellsArray.Add(CurrentCell)
                    Case "columnObjective" : objectiveCellsArray.Add(CurrentCell)
                    Case "columnStandard" : standardCellsArray.Add(CurrentCell)
                    Case "columnTag1" : tag1CellsArray.Add(CurrentCell)
                    Case "columnTag2" : tag2CellsArray.Add(CurrentCell)
                    Case "columnTag3" : tag3CellsArray.Add(CurrentCell)
                    Case "columnNotes" : notesCellsArray.Add(CurrentCell)
                End Select
            Next
        Else
            For index = 0 To selectedCellsCount.Count - 1
                CurrentCell = selectedCellsCount(index)

                Select Case CurrentCell.ColumnInfo.Name
                    Case "columnActive" : activeCellsArray.Add(CurrentCell) : allActive = True
                    Case "columnStatus" : statusCellsArray.Add(CurrentCell)
                    Case "columnMarks" : marksCellsArray.Add(CurrentCell) : clearMarksField = True
                    Case "columnIsSample" : isSamplesCellsArray.Add(CurrentCell) : clearIsSampleField = True
                    Case "columnKeepTogether" : keepTogetherCellsArray.Add(CurrentCell) : clearKeepTogetherField = True
                    Case "columnLevel" : levelCellsArray.Add(CurrentCell)
                    Case "columnCategory" : categoryCellsArray.Add(CurrentCell)
                    Case "columnGroup" : groupCellsArray.Add(CurrentCell)
                    Case "columnObjective" : objectiveCellsArray.Add(CurrentCell)
                    Case "columnStandard" : standardCellsArray.Add(CurrentCell)
                    Case "columnTag1" : tag1CellsArray.Add(CurrentCell)
                    Case "columnTag2" : tag2CellsArray.Add(CurrentCell)
                    Case "columnTag3" : tag3CellsArray.Add(CurrentCell)
                    Case "columnNotes" : notesCellsArray.Add(CurrentCell)
                End Select
            Next
        End If

        ' Fill each column
        If activeCellsArray.Count > 0 Then FillTextCells(activeCellsArray)
        ' Marks go through the Decimal copier, while every other column, including active and
        ' status, is copied as a String.
        If marksCellsArray.Count > 0 Then FillDecimalCells(marksCellsArray)
        If isSamplesCellsArray.Count > 0 Then FillTextCells(isSamplesCellsArray)
        If keepTogetherCellsArray.Count > 0 Then FillTextCells(keepTogetherCellsArray)
        If levelCellsArray.Count > 0 Then FillTextCells(levelCellsArray)
        If categoryCellsArray.Count > 0 Then FillTextCells(categoryCellsArray)
        If groupCellsArray.Count > 0 Then FillTextCells(groupCellsArray)
        If objectiveCellsArray.Count > 0 Then FillTextCells(objectiveCellsArray)
        If standardCellsArray.Count > 0 Then FillTextCells(standardCellsArray)
        If tag1CellsArray.Count > 0 Then FillTextCells(tag1CellsArray)
        If tag2CellsArray.Count > 0 Then FillTextCells(tag2CellsArray)
        If tag3CellsArray.Count > 0 Then FillTextCells(tag3CellsArray)
        If notesCellsArray.Count > 0 Then FillTextCells(notesCellsArray)
        If statusCellsArray.Count > 0 Then FillTextCells(statusCellsArray)

        ' Turn flip-flop active flag back on
        m_blockIndividualItemActivation = False

        ' Changing the active flag alters which questions get counted, so numbering is redone
        ' after the fill.
        If allActive = True Then
            ResetQuestionNumbers()
        End If

        ' A marks fill clears the non-editable cells and then renumbers, in that order.
        If clearMarksField = True Then
            ClearNonEditableCells()
            ResetQuestionNumbers()
        End If

        If clearKeepTogetherField = True Then
            ClearNonEditableCells()
        End If

        ' Called once, after all columns are written, so a whole fill is one call to AddUndo.
        AddUndo()
    End Sub

    ''' <summary>
    ''' The first cell's value is cast to String and written into every later cell of the list. A
    ''' list of one cell leaves the grid unchanged. Being Shared, it touches no form state.
    ''' </summary>
    Private Shared Sub FillTextCells(ByVal columnCells As System.Collections.ArrayList)
        Dim copyFromCell As GridViewCellInfo
        Dim copyToCell As GridViewCellInfo
        Dim copyLeadCell As String = String.Empty

        For index = 0 To columnCells.Count - 1
            ' Copy the content into a memory object.  
            If index = 0 Then
                copyFromCell = CType(columnCells(index), GridViewCellInfo)
                copyLeadCell = CType(copyFromCell.Value, String)
            Else
                copyToCell = CType(columnCells(index), GridViewCellInfo)
                copyToCell.Value = copyLeadCell
            End If
        Next
    End Sub

    ''' <summary>
    ''' Works like FillTextCells but reads the source as a Decimal, so every target cell receives
    ''' the same Decimal value.
    ''' </summary>
    Private Shared Sub FillDecimalCells(ByVal columnCells As System.Collections.ArrayList)
        Dim copyFromCell As GridViewCellInfo
        Dim copyToCell As GridViewCellInfo
        Dim copyLeadCell As Decimal

        For index = 0 To columnCells.Count - 1
            ' Copy the content into a memory object.  
            If index = 0 Then
                copyFromCell = CType(columnCells(index), GridViewCellInfo)
                copyLeadCell = CType(copyFromCell.Value, Decimal)
            Else
                copyToCell = CType(columnCells(index), GridViewCellInfo)
                copyToCell.Value = copyLeadCell
            End If
        Next
    End Sub

    Private Sub UpdateMarks()
        Const morethanOnePointOne As String = "Number uncorrected: "
        Const morethanOnePointTwo As String = "Number corrected: "
    End Sub

    ''' <summary>
    ''' Walks all rows with one counter. For example, active question, sample question, inactive
    ''' question, a non-question row with restart set, then an active question gives 1, S, X,
    ''' (counter set to 0), 1. Only active, non-sample questions advance the counter, and numbers
    ''' are stored as text.
    ''' </summary>
    Private Sub ResetQuestionNumbers()
        Dim MyValue As Integer
        For index = 0 To RadGridView1.Rows.Count - 1
            Dim CurrentRow As GridViewDataRowInfo = CType(RadGridView1.Rows(index), GridViewDataRowInfo)
            ' When new question, reset if necessary and increment question number 
            If CBool(CurrentRow.Cells("columnIsQuestion").Value) = False Then
                ' The restart flag is read only on rows that are not questions.
                If CBool(CurrentRow.Cells("columnIsNumberingRestart").Value) = True Then MyValue = 0 ' Reset
            End If
            If CBool(CurrentRow.Cells("columnIsQuestion").Value) = True Then

                ' We want to see the current question number, even if the current question is not active
                If CBool(CurrentRow.Cells("columnActive").Value) = True Then
                    If CBool(CurrentRow.Cells("columnIsSample").Value) = False Then
                        MyValue += 1
                        CurrentRow.Cells("columnQuestionNumber").Value = CStr(MyValue)
                    Else
                        ' Sample questions show S whether or not they are active, and never
                        ' advance the counter.
                        CurrentRow.Cells("columnQuestionNumber").Value = "S"
                    End If
                Else
                    If CBool(CurrentRow.Cells("columnIsSample").Value) = False Then
                        ' Inactive questions still get a label, X, so a gap appears without
                        ' shifting later numbers.
                        CurrentRow.Cells("columnQuestionNumber").Value = "X"
                    Else
                        CurrentRow.Cells("columnQuestionNumber").Value = "S"
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs the same steps as ReorderWhileSorted, but leaves the grid's sort descriptors in place.
    ''' </summary>
    Private Sub ReorderSorterBeforeClosing()
        SortedGridToDataCollection()

        DataCollectionToGrid(DataItems)
        ReorderIndexNumbering()
        ReorderQuestionNumbering()
        UpdateItemTypeCounts()
    End Sub

    ''' <summary>
    ''' A grid with any sort descriptor is first rebuilt from DataItems, so numbering follows the
    ''' order the rows are shown in.
    ''' </summary>
    Private Sub Reorder()
        If RadGridView1.SortDescriptors.Count > 0 Then
            ReorderWhileSorted()
        Else
            ReorderWhileNotSorted()
        End If
    End Sub

    ''' <summary>
    ''' The grid is reloaded from DataItems before renumbering, and the sort descriptors are cleared
    ''' only after the numbering and counts are done.
    ''' </summary>
    Private Sub ReorderWhileSorted()
        SortedGridToDataCollection()
        DataCollectionToGrid(DataItems)
        ReorderIndexNumbering()
        ReorderQuestionNumbering()
        UpdateItemTypeCounts()
        ' Turn off sorting and sort-dependent buttons
        RadGridView1.SortDescriptors.Clear()
    End Sub

    Private Sub ReorderWhileNotSorted()
        ReorderIndexNumbering()
        ReorderQuestionNumbering()
        UpdateItemTypeCounts()
    End Sub

    ''' <summary>
    ''' Writes a running Integer from 1 into the item index column in displayed row order.
    ''' BeginUpdate and EndUpdate wrap the writes so the grid redraws once.
    ''' </summary>
    Private Sub ReorderIndexNumbering()
        RadGridView1.BeginUpdate()
        Dim count As Integer
        For Each gvi As GridViewRowInfo In RadGridView1.Rows
            Dim Row As GridViewDataRowInfo = CType(gvi, GridViewDataRowInfo)
            count += 1
            Row.Cells("columnItemIndex").Value = count
        Next
        RadGridView1.EndUpdate()

        ' When a progress window exists, it is refreshed and pending messages are processed so it
        ' can repaint during long runs.
        If MyProgress IsNot Nothing Then
            MyProgress.Refresh()
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same counter and restart rules as ResetQuestionNumbers, inside BeginUpdate and
    ''' EndUpdate.
    ''' </summary>
    Private Sub ReorderQuestionNumbering()
        RadGridView1.BeginUpdate()
        Dim MyValue As Integer
        For index = 0 To RadGridView1.Rows.Count - 1
            Dim CurrentRow As GridViewDataRowInfo = CType(RadGridView1.Rows(index), GridViewDataRowInfo)
            ' When new question, reset if necessary and increment question number 
            If CBool(CurrentRow.Cells("columnIsQuestion").Value) = False Then
                If CBool(CurrentRow.Cells("columnIsNumberingRestart").Value) = True Then MyValue = 0 ' Reset
            End If
            If CBool(CurrentRow.Cells("columnIsQuestion").Value) = True Then
                ' We want to see the current question number, even if the current question is not active
                If CBool(CurrentRow.Cells("columnActive").Value) = True Then
                    ' Only active, non-sample questions are written here; sample and inactive
                    ' questions keep whatever number text they already held.
                    If CBool(CurrentRow.Cells("columnIsSample").Value) = False Then
                        MyValue += 1
                        CurrentRow.Cells("columnQuestionNumber").Value = CStr(MyValue)
                    End If
                End If
            End If
        Next
        RadGridView1.EndUpdate()
        If MyProgress IsNot Nothing Then
            MyProgress.Refresh()
            Application.DoEvents()
        End If
    End Sub

#End Region
End Class
