' Exposes the test design form's working state through Friend and Public properties that wrap
' private backing fields. Callers can assign the original test items, data items, undo/redo data
' and randomized flag, while the modified and randomized collections can only be read from
' outside.
Imports ZallaLor.ItemFields
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports ZallaLor.RalleFen.MyCollections
''' <summary>
''' CLASS: FormTestDesign (partial)
''' </summary>
Partial Class FormTestDesign
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods declared with Handles MyProgress receive this progress form's
    ''' events, and assigning a new instance moves those handlers to it.
    ''' </summary>
    Public WithEvents MyProgress As FormProgress

    Friend Property OriginalTestItems As TestItemCollection
        Get
            Return _originalTestItems
        End Get
        Set(value As TestItemCollection)
            _originalTestItems = value
        End Set
    End Property

    Friend Property DataItems As TCollection(Of DataItem)
        Get
            Return _dataItems
        End Get
        Set(value As TCollection(Of DataItem))
            _dataItems = value
        End Set
    End Property

    ''' <summary>
    ''' With no setter, callers can read this collection but cannot replace it.
    ''' </summary>
    Friend ReadOnly Property ModifiedTestItems As TestItemCollection
        Get
            Return _modifiedTestItems
        End Get
    End Property

    ''' <summary>
    ''' Returns the collection stored in _testItemsForRandomize.
    ''' </summary>
    Friend ReadOnly Property RandomizedTestItems As TestItemCollection
        Get
            Return _testItemsForRandomize
        End Get
    End Property

    Public Property UndoRedo As UndoRedoData
        Get
            Return _undoRedo
        End Get
        Set(value As UndoRedoData)
            _undoRedo = value
        End Set
    End Property

    Public Property IsRandomized As Boolean
        Get
            Return _isRandomized
        End Get
        Set(value As Boolean)
            _isRandomized = value
        End Set
    End Property
End Class
