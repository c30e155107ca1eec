Imports ZallaLor.RalleFen.MyCollections

''' <summary>
''' The design view's history of item commands (insert, remove, cut, move). A command done goes on
''' the undo stack, newest last; an undone command moves to the redo stack and back again when it is
''' redone. Any new command clears the redo stack.
''' </summary>
Public Class UndoRedo
    Private ReadOnly _undoStack As New TCollection(Of MyCommand)
    Private ReadOnly _redoStack As New TCollection(Of MyCommand)

    Public ReadOnly Property UndoStack As TCollection(Of MyCommand)
        Get
            Return _undoStack
        End Get
    End Property

    Public ReadOnly Property RedoStack As TCollection(Of MyCommand)
        Get
            Return _redoStack
        End Get
    End Property

    ''' <summary>
    ''' Keeps the newest 20 commands: the oldest is dropped when a 21st is added.
    ''' </summary>
    Friend Sub AddToStack(command As MyCommand)
        RedoStack.Clear()
        UndoStack.Add(command)
        If UndoStack.Count > 20 Then UndoStack.RemoveAt(0)
    End Sub

    ''' <summary>
    ''' The newest command done, now moved to the redo stack. Callers make sure UndoStack is not empty.
    ''' </summary>
    Public Function UndoPull() As MyCommand
        Dim command As MyCommand = UndoStack(UndoStack.Count - 1)
        UndoStack.RemoveAt(UndoStack.Count - 1)
        RedoStack.Add(command)
        Return command
    End Function

    ''' <summary>
    ''' The newest command undone, now back on the undo stack. Callers make sure RedoStack is not empty.
    ''' </summary>
    Public Function RedoPull() As MyCommand
        Dim command As MyCommand = RedoStack(RedoStack.Count - 1)
        RedoStack.RemoveAt(RedoStack.Count - 1)
        UndoStack.Add(command)
        Return command
    End Function
End Class
