Imports System.Reflection

''' <summary>
''' Each test runs one of the design view's item commands (add from the tree of item kinds, move,
''' remove) on a test of three section titles, A, B and C, then undoes and redoes it, checking the
''' item list after each step. The view shares the main window's settings, so these tests run with
''' the other design view tests, one at a time.
''' </summary>
<Xunit.Collection("Test-wide tools")>
Public Class DesignViewTests

    Private Shared Function Title(text As String) As ItemSectionTitle
        Using box As New RichTextBox With {.Text = text}
            Return New ItemSectionTitle With {.TextString1 = text, .TextRtf1 = box.Rtf}
        End Using
    End Function

    ''' <summary>A design view holding A, B and C, its grid filled and A open in the editor.</summary>
    Private Shared Function DesignView() As UDesignView
        Dim view As New UDesignView
        For Each text As String In {"A", "B", "C"}
            view.TestItems.Add(Title(text))
        Next
        view.RadResetGridView()
        view.MoveTo(0)
        Return view
    End Function

    ''' <summary>The items in order, each by its text, or by its kind when it has none.</summary>
    Private Shared Function Items(view As UDesignView) As String
        Return String.Join(",", view.TestItems.Select(Function(item) If(String.IsNullOrEmpty(item.TextString1), item.MyInternalName, item.TextString1)))
    End Function

    ''' <summary>The text, each character's font and the alignment, as a box given the RTF shows them.</summary>
    Private Shared Function Formatting(rtf As String) As String
        Using box As New RichTextBox
            box.CreateControl()
            box.Rtf = rtf
            Dim fonts = Enumerable.Range(0, box.TextLength).Select(Function(i)
                                                                     box.Select(i, 1)
                                                                     Return box.SelectionFont.Name & " " & box.SelectionFont.Size & If(box.SelectionFont.Bold, " bold", "")
                                                                 End Function).ToList
            box.Select(0, 0)
            Return box.Text.TrimEnd() & "|" & String.Join(",", fonts.Distinct) & "|" & box.SelectionAlignment.ToString
        End Using
    End Function

    <Fact>
    Public Sub FormattedTextComesBackTheSameAfterTheItemIsShownAgainAndAfterTheTextEditor()
        Dim rtf As String = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil DejaVu Sans;}{\f1\fnil DejaVu Serif;}}\pard\qc\f1\fs32\b Big\f0\fs24\b0  and \u960?\par}"
        Dim expected As String = "Big and " & ChrW(960) & "|DejaVu Serif 16 bold,DejaVu Sans 12|Center"
        Assert.Equal(expected, Formatting(rtf))
        Dim view As New UDesignView
        view.CreateControl() ' as on its page in the window, where each editor is made as it joins the view
        view.TestItems.Add(New ItemMultipleChoice With {.TextString1 = "Big and " & ChrW(960), .TextRtf1 = rtf})
        view.TestItems.Add(Title("B"))
        view.RadResetGridView()
        view.MoveTo(0)
        view.CurrentUTestItem.IsChanged = True
        view.MoveTo(1)
        Assert.Equal(expected, Formatting(view.TestItems(0).TextRtf1))

        view.MoveTo(0)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       Dim editor = Application.OpenForms.OfType(Of FormTextEditor).FirstOrDefault
                                       If editor Is Nothing OrElse editor.AytRichTextBox1.TextLength = 0 Then Return
                                       timer.Stop()
                                       editor.DialogResult = DialogResult.OK
                                   End Sub
            timer.Start()
            Assert.True(view.CurrentUTestItem.EditRtfText(DirectCast(view.CurrentUTestItem, UItemMultipleChoice).TextQuestion))
        End Using
        view.MoveTo(1)
        Assert.Equal(expected, Formatting(view.TestItems(0).TextRtf1))
    End Sub

    <Fact>
    Public Sub AddedItemIsUndoneAndRedone()
        Dim view As UDesignView = DesignView()
        view.GetType.GetMethod("AddNewItem", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(view, {"Section Title"})
        Assert.Equal("A,Section Title,B,C", Items(view))
        Assert.Equal(1, view.CurrentDataItemIndex)
        view.Undo()
        Assert.Equal("A,B,C", Items(view))
        Assert.Equal(1, view.UndoRedo.RedoStack.Count)
        view.Redo()
        Assert.Equal("A,Section Title,B,C", Items(view))
        Assert.Equal(0, view.UndoRedo.RedoStack.Count)
    End Sub

    <Fact>
    Public Sub MovedItemsAreUndoneAndRedone()
        Dim view As UDesignView = DesignView()
        view.MoveTo(2)
        view.CreateMoveItemUpCommand()
        Assert.Equal("A,C,B", Items(view))
        view.Undo()
        Assert.Equal("A,B,C", Items(view))
        view.Redo()
        Assert.Equal("A,C,B", Items(view))

        view.MoveTo(0)
        view.CreateMoveItemDownCommand()
        Assert.Equal("C,A,B", Items(view))
        Assert.Equal(1, view.CurrentDataItemIndex)
        view.Undo()
        Assert.Equal("A,C,B", Items(view))
        view.Redo()
        Assert.Equal("C,A,B", Items(view))
        Assert.Equal(2, view.UndoRedo.UndoStack.Count)
    End Sub

    <Fact>
    Public Sub RemovedItemIsUndoneAndRedone()
        Dim view As UDesignView = DesignView()
        view.MoveTo(1)
        view.RemoveItem()
        Assert.Equal("A,C", Items(view))
        view.Undo()
        Assert.Equal("A,B,C", Items(view))
        view.Redo()
        Assert.Equal("A,C", Items(view))
        view.Undo()
        Assert.Equal("A,B,C", Items(view))
    End Sub

End Class
