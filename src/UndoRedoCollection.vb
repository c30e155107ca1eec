Imports ZallaLor.RalleFen.MyCollections

''' <summary>
''' Keeps the current word list with undo and redo histories. Each list is cloned as it goes onto a
''' stack, so later edits to the current list do not change the stored history.
''' </summary>
Public Class UndoRedoCollection
    Private _currentCollection As WordItemCollection
    Private _undoStack As TCollection(Of WordItemCollection)
    Private _redoStack As TCollection(Of WordItemCollection)

    Public Sub New()
        _undoStack = New TCollection(Of WordItemCollection)
        _redoStack = New TCollection(Of WordItemCollection)
    End Sub

    Public ReadOnly Property CurrentCollection() As WordItemCollection
        Get
            Return _currentCollection
        End Get
    End Property

    Public ReadOnly Property UndoStack() As TCollection(Of WordItemCollection)
        Get
            Return _undoStack
        End Get
    End Property

    Public ReadOnly Property RedoStack() As TCollection(Of WordItemCollection)
        Get
            Return _redoStack
        End Get
    End Property

    Public Sub SetCurrent(wordItems As WordItemCollection)
        ' When the document is loaded, the collection is set to this via the XML with no undo/redo update.
        _currentCollection = wordItems
    End Sub

    ''' <summary>
    ''' A new edit clears Redo, pushes a clone of the current list if there is one, makes the given
    ''' list current, and then trims Undo to 10.
    ''' </summary>
    Friend Sub AddToStack(wordItems As WordItemCollection)
        ' Clear the Redo list.
        RedoStack.Clear()
        ' Add the current collection to the Undo list.
        If Not CurrentCollection Is Nothing Then
            UndoStack.Add(CType(CurrentCollection.Clone(), WordItemCollection))
        End If
        ' Set the current collection to the new collection.
        _currentCollection = wordItems
        ' After an 11th push the count is 11, so the oldest entry at index 0 is dropped and 10
        ' remain.
        RemoveStackBottom()
    End Sub

    Public Function UndoPull() As WordItemCollection
        ' Add the current collection to the Redo list.
        RedoStack.Add(CType(CurrentCollection.Clone(), WordItemCollection))
        ' With no undo entry, an empty list is returned and the current list is kept. The current
        ' list has already been added to Redo.
        If UndoStack.Count = 0 Then
            Return New WordItemCollection
        End If
        ' Get the Undo item.
        Dim myUndo As WordItemCollection = UndoStack(UndoStack.Count - 1)
        ' Set the current collection to the last item removed.
        _currentCollection = CType(myUndo.Clone(), WordItemCollection)
        ' Return a copy of the last item removed.
        Dim myResult As WordItemCollection = CType(myUndo.Clone(), WordItemCollection)
        ' Remove the Undo item.
        UndoStack.Remove(myUndo)
        Return myResult
    End Function

    ''' <summary>
    ''' Callers must make sure RedoStack is not empty first. Otherwise RedoStack.Count - 1 is -1 and
    ''' the index fails.
    ''' </summary>
    Public Function RedoPull() As WordItemCollection
        ' Add the current collection to the Undo list.
        UndoStack.Add(CType(CurrentCollection.Clone(), WordItemCollection))
        ' Get the Redo item.
        Dim myRedo As WordItemCollection = RedoStack(RedoStack.Count - 1)
        ' Set the current collection to the last item removed.
        _currentCollection = CType(myRedo.Clone(), WordItemCollection)
        ' Return a copy of the last item removed.
        Dim myResult As WordItemCollection = CType(myRedo.Clone(), WordItemCollection)
        ' Remove the Redo item.
        RedoStack.Remove(myRedo)
        Return myResult
    End Function

    Private Sub RemoveStackBottom()
        ' Only store 10.
        If UndoStack.Count > 10 Then
            UndoStack.RemoveAt(0)
        End If
    End Sub

    Public Sub Reset()
        ' Clear every stack.
        UndoStack.Clear()
        RedoStack.Clear()
        ' No current collection.
        _currentCollection = Nothing
    End Sub

    ''' <summary>
    ''' Unlike Reset, this sets the stacks to Nothing, so any later call that touches them fails.
    ''' </summary>
    Public Sub Close()
        ' Clear every stack.
        UndoStack.Clear()
        _undoStack = Nothing
        RedoStack.Clear()
        _redoStack = Nothing
        ' No current collection.
        _currentCollection = Nothing
    End Sub
End Class
