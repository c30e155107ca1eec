Imports ZallaLor.RalleFen.MyCollections

''' <summary>
''' Text version of the undo/redo history. Strings cannot be changed, so they are pushed without
''' cloning. Undo keeps at most 10 entries.
''' </summary>
Public Class UndoRedoText
    Private _currentText As String = String.Empty
    Private _undoStack As TCollection(Of String)
    Private _redoStack As TCollection(Of String)

    Public Sub New()
        _undoStack = New TCollection(Of String)
        _redoStack = New TCollection(Of String)
    End Sub

    Public Property CurrentText() As String
        Get
            Return _currentText
        End Get
        Set(ByVal Value As String)
            _currentText = Value
        End Set
    End Property

    Public ReadOnly Property UndoStack() As TCollection(Of String)
        Get
            Return _undoStack
        End Get
    End Property

    Public ReadOnly Property RedoStack() As TCollection(Of String)
        Get
            Return _redoStack
        End Get
    End Property

    Public Sub SetCurrent(text As String)
        ' When the document is loaded, the collection is set to this via the XML with no undo/redo update.
        CurrentText = text
    End Sub

    Friend Sub AddToStack(text As String)
        ' Clear the Redo list.
        RedoStack.Clear()
        ' Add the current collection to the Undo list.
        If CurrentText <> String.Empty Then
            UndoStack.Add(CurrentText)
        End If
        ' Set the current collection to the new collection.
        CurrentText = text
        RemoveStackBottom()
    End Sub

    ''' <summary>
    ''' Overwrites the current text instead of pushing, so a run of edits takes one slot: the newest
    ''' undo entry stays the text from before the run. Redo is only cleared when this falls back to
    ''' AddToStack on an empty Undo.
    ''' </summary>
    Friend Sub ReplaceOnStack(text As String)
        If UndoStack.Count > 0 Then
            CurrentText = text
        Else
            AddToStack(text)
        End If
    End Sub

    Public Function UndoPull() As String
        ' Add the current collection to the Redo list.
        RedoStack.Add(CurrentText)
        ' With no undo entry this returns Nothing and leaves the current text alone. The current
        ' text is already on Redo.
        If UndoStack.Count = 0 Then
            Return Nothing
        End If
        ' Get the Undo item.
        Dim myUndo As String = UndoStack(UndoStack.Count - 1)
        ' Set the current collection to the last item removed.
        CurrentText = myUndo
        ' Remove the Undo item.
        UndoStack.RemoveAt(UndoStack.Count - 1)
        Return CurrentText
    End Function

    ''' <summary>
    ''' Callers must make sure RedoStack is not empty first. Otherwise the index is -1 and fails.
    ''' </summary>
    Public Function RedoPull() As String
        ' Add the current collection to the Undo list.
        UndoStack.Add(CurrentText)
        ' Get the Redo item.
        Dim myRedo As String = RedoStack(RedoStack.Count - 1)
        ' Set the current collection to the last item removed.
        CurrentText = myRedo
        ' Remove the Redo item.
        RedoStack.RemoveAt(RedoStack.Count - 1)
        Return CurrentText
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
        CurrentText = String.Empty
    End Sub

    ''' <summary>
    ''' Unlike Reset, this sets the stacks to Nothing, so any later use of them fails.
    ''' </summary>
    Public Sub Close()
        ' Clear every stack.
        UndoStack.Clear()
        _undoStack = Nothing
        RedoStack.Clear()
        _redoStack = Nothing
        ' No current collection.
        CurrentText = String.Empty
    End Sub
End Class
