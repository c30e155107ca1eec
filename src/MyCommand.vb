''' <summary>
''' One undoable change to the design view's item list. Name picks the code that does, undoes and
''' redoes it ("InsertItem", "RemoveItem", "CutItem", "MoveUp", "MoveDown"); Description is the text
''' shown for it. ItemIndexes are the 0-based places of the items concerned, in the order the
''' command that made them gives.
''' </summary>
Public MustInherit Class MyCommand
    Public Property Name As String = String.Empty
    Public Property Description As String = String.Empty
    Public Property ItemIndexes As New ArrayList
End Class

''' <summary>
''' Moves the selected items one place up or down. CurrentItemIndex is the first selected row.
''' </summary>
Public Class MoveCommand
    Inherits MyCommand
    Public Property CurrentItemIndex As Integer
End Class

''' <summary>
''' Inserts Items at ItemIndexes (ascending, Items(i) at ItemIndexes(i)): a paste or a new item.
''' </summary>
Public Class InsertCommand
    Inherits MyCommand
    Public Property Items As New TestItemCollection
End Class

''' <summary>
''' Removes the items at ItemIndexes (highest first); DeletedItems(i) keeps a copy of the item that
''' stood at ItemIndexes(i).
''' </summary>
Public Class RemoveCommand
    Inherits MyCommand
    Public Property DeletedItems As New TestItemCollection
End Class

''' <summary>
''' Removes the items at ItemIndexes (ascending) and puts them on the clipboard; CutItems(i) keeps a
''' copy of the item that stood at ItemIndexes(i).
''' </summary>
Public Class CutCommand
    Inherits MyCommand
    Public Property CutItems As New TestItemCollection
End Class
