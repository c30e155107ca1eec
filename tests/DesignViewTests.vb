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
