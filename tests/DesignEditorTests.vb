Imports System.ComponentModel
Imports Telerik.WinControls.Data

''' <summary>
''' The Design Editor as the design view opens it (Design Edit): once its rows are loaded the grid is
''' worked through its ribbon, then Apply or Cancel closes it and the design view's items are checked.
''' The view shares the main window's settings, so these tests run with the other design view tests.
''' </summary>
<Xunit.Collection("Test-wide tools")>
Public Class DesignEditorTests

    Private Shared Function Question(text As String, marks As Decimal) As ItemShortAnswer
        Dim item As New ItemShortAnswer With {.TextString1 = text, .MarksValue = marks}
        Using font As New Font(FontFamily.GenericSansSerif, 10), box As New RichTextBox With {.Text = text}
            item.ChangeTextFontAndColor(font, Color.Black)
            item.TextRtf1 = box.Rtf
        End Using
        Return item
    End Function

    ''' <summary>
    ''' Runs Design Edit on a design view holding the items; work gets the editor once it is loaded.
    ''' Every message box the editor opens is answered Yes.
    ''' </summary>
    Private Shared Function DesignEdit(items As TestItem(), work As Action(Of FormTestDesign)) As UDesignView
        Dim view As New UDesignView
        For Each item As TestItem In items
            view.TestItems.Add(item)
        Next
        ' Fills the view's grid and opens the first item, as on the design view page, before
        ' Design Edit is run from it.
        view.RadResetGridView()
        view.MoveTo(0)
        Dim started As Boolean
        Dim failure As Exception = Nothing
        ' view.DesignEdit below does not return until the editor is closed, so the test reaches
        ' the editor only through this timer. Its Tick runs on the message loop of the open
        ' dialogs every 100 ms.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' The list is copied with ToList before any DialogResult is
                                       ' set, because closing a form changes Application.OpenForms
                                       ' while it is being walked.
                                       For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso Not TypeOf f Is FormTestDesign).ToList
                                           box.DialogResult = DialogResult.Yes
                                       Next
                                       Dim editor = Application.OpenForms.OfType(Of FormTestDesign).FirstOrDefault
                                       ' The editor counts as loaded once both of its timers have
                                       ' stopped and its grid has rows. started makes work run
                                       ' once, although the timer goes on ticking until the editor
                                       ' closes.
                                       If started OrElse editor Is Nothing OrElse editor.Timer1.Enabled OrElse editor.Timer2.Enabled OrElse editor.RadGridView1.Rows.Count = 0 Then Exit Sub
                                       started = True
                                       ' Run from the message queue, so the timer goes on answering message boxes.
                                       editor.BeginInvoke(New Action(Sub()
                                                                         Try
                                                                             work(editor)
                                                                         Catch ex As Exception
                                                                             ' Cancel closes the editor, so view.DesignEdit
                                                                             ' returns and the failure can be rethrown below
                                                                             ' instead of the test hanging on an open dialog.
                                                                             failure = ex
                                                                             editor.DialogResult = DialogResult.Cancel
                                                                         End Try
                                                                     End Sub))
                                   End Sub
            timer.Start()
            view.DesignEdit()
        End Using
        ' ExceptionDispatchInfo rethrows the captured exception with its own stack trace, so a
        ' failed assertion inside work is reported where it happened.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Return view
    End Function

    Private Shared Sub SelectRow(editor As FormTestDesign, index As Integer)
        ' Selects every cell of the row, after clearing the grid, so the ribbon commands act on
        ' that one row only.
        editor.RadGridView1.ClearSelection()
        For Each cell In editor.RadGridView1.Rows(index).Cells
            cell.IsSelected = True
        Next
    End Sub

    Private Shared Function Texts(view As UDesignView) As String
        ' Texts are trimmed, so a trailing space or line end in an item's text does not change the
        ' joined list.
        Return String.Join(",", view.TestItems.Select(Function(item) item.TextString1.Trim))
    End Function

    <Fact>
    Public Sub EditsMoveDeleteAndUndoAreAppliedAsTheRowsShow()
        ' The rows start as A, B, T, C: the section title is row 2 and C is row 3.
        Dim view As UDesignView = DesignEdit({Question("A", 1), Question("B", 2), New ItemSectionTitle With {.TextString1 = "T"}, Question("C", 3)},
            Sub(editor)
                Dim grid = editor.RadGridView1
                grid.Rows(0).Cells("columnMarks").Value = 5D
                grid.Rows(1).Cells("columnLevel").Value = "Hard"
                grid.Rows(1).Cells("columnActive").Value = False
                grid.Rows(3).Cells("columnStatus").Value = "Needs Review"
                SelectRow(editor, 3)
                ' Moving C up puts it above T, giving A, B, C, T. Deleting B leaves 3 rows, and
                ' Undo brings B back, so Apply hands back A, B, C, T.
                editor.RadButtonElementMoveUp.PerformClick()
                Assert.Equal("C", grid.Rows(2).Cells("columnQuestion").Value)
                SelectRow(editor, 1)
                editor.RadButtonElementDeleteRows.PerformClick()
                Assert.Equal(3, grid.Rows.Count)
                editor.RadButtonElementUndo.PerformClick()
                editor.RadButtonApply.PerformClick()
            End Sub)

        Assert.Equal("A,B,C,T", Texts(view))
        Assert.Equal(5D, view.TestItems(0).MarksValue)
        Assert.Equal("Hard", view.TestItems(1).Level)
        Assert.False(view.TestItems(1).IsActive)
        Assert.Equal("Needs Review", view.TestItems(2).Status)
        ' B was made inactive, so it takes X instead of a number. A is 1 and C, the next active
        ' question, is 2.
        Assert.Equal({"1", "X", "2"}, view.TestItems.Take(3).Select(Function(item) item.QuestionNumber).ToArray)
    End Sub

    <Fact>
    Public Sub SummaryTotalsCountActiveQuestionsAndTheirMarksAndCancelChangesNothing()
        Dim sample As ItemShortAnswer = Question("S", 4)
        sample.IsSample = True
        Dim inactive As ItemShortAnswer = Question("D", 8)
        inactive.IsActive = False
        Dim questions, marks As Object
        ' The total counts only A and B. S is a sample, D is inactive and T is a title. Marks are
        ' A's edited 5 plus B's 2, giving 7.
        Dim view As UDesignView = DesignEdit({Question("A", 1), Question("B", 2), sample, New ItemSectionTitle With {.TextString1 = "T"}, inactive},
            Sub(editor)
                Dim grid = editor.RadGridView1
                grid.Rows(0).Cells("columnMarks").Value = 5D
                Dim totals = grid.SummaryRowsTop(0)
                ' Each summary item is found by its type in the top summary row, then evaluated on
                ' the master view, so it totals the grid as edited.
                questions = totals.OfType(Of FormTestDesign.CustomSummaryItemQuestions).Single.Evaluate(grid.MasterView)
                marks = totals.OfType(Of FormTestDesign.CustomSummaryItemMarks).Single.Evaluate(grid.MasterView)
                editor.RadButtonCancel.PerformClick()
            End Sub)

        Assert.Equal(2, questions)
        Assert.Equal(7D, marks)
        ' Cancel drops the grid's edits, so the items keep their order and A keeps its 1 mark.
        Assert.Equal("A,B,S,T,D", Texts(view))
        Assert.Equal(1D, view.TestItems(0).MarksValue)
    End Sub

    <Fact>
    Public Sub SortedApplyRenumbersInTheSortedOrder()
        Dim view As UDesignView = DesignEdit({Question("C", 3), Question("A", 1), Question("B", 2)},
            Sub(editor)
                ' Sorting by question text shows A, B, C. Apply takes that shown order, and each
                ' row's marks move with it.
                editor.RadGridView1.SortDescriptors.Add(New SortDescriptor("columnQuestion", ListSortDirection.Ascending))
                editor.RadButtonApply.PerformClick()
            End Sub)

        Assert.Equal("A,B,C", Texts(view))
        Assert.Equal({"1", "2", "3"}, view.TestItems.Select(Function(item) item.QuestionNumber).ToArray)
        Assert.Equal({1D, 2D, 3D}, view.TestItems.Select(Function(item) item.MarksValue).ToArray)
    End Sub

    <Fact>
    Public Sub PasteWithNoRowSelectedAppendsTheCopiedRow()
        Dim view As UDesignView = DesignEdit({Question("A", 1), Question("B", 2)},
            Sub(editor)
                SelectRow(editor, 0)
                editor.RadButtonElementCopyRows.PerformClick()
                editor.RadGridView1.ClearSelection()
                ' With no row selected after the copy, Insert adds the copied A after the last
                ' row, giving A, B, A.
                editor.RadButtonElementInsertRows.PerformClick()
                editor.RadButtonApply.PerformClick()
            End Sub)

        Assert.Equal("A,B,A", Texts(view))
    End Sub

End Class
