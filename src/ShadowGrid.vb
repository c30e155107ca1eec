Imports ZallaLor.RalleFen.MyCollections

''' <summary>
''' A snapshot of the rows of an item grid, in grid order, taken before the items are randomized:
''' randomizing works on these rows while the grid itself is rebuilt.
''' </summary>
Public Class ShadowGrid
    Inherits TCollection(Of ShadowGridRow)
End Class

''' <summary>
''' The values of one grid row as the grid showed them, with whether the row was selected.
''' ColumnItemIndex is 1-based (the row's place in the grid); ColumnIndex is the design editor's own
''' index column (the design view stores the 0-based row place there).
''' </summary>
Public Class ShadowGridRow
    Public Property IsSelected As Boolean
    Public Property ColumnActive As Boolean
    Public Property ColumnStatus As String
    Public Property ColumnQuestionNumber As String
    Public Property ColumnType As String
    Public Property ColumnTypeCount As String
    Public Property ColumnTypeCountOfTotal As String
    Public Property ColumnMarks As Decimal
    Public Property ColumnIsSample As Boolean
    Public Property ColumnHasKeepTogether As Boolean
    Public Property ColumnKeepTogether As Boolean
    Public Property ColumnLevel As String
    Public Property ColumnCategory As String
    Public Property ColumnGroup As String
    Public Property ColumnStandard As String
    Public Property ColumnTag1 As String
    Public Property ColumnTag2 As String
    Public Property ColumnTag3 As String
    Public Property ColumnHasPicture As String
    Public Property ColumnNotes As String
    Public Property ColumnQuestion As String
    Public Property ColumnIsQuestion As Boolean
    Public Property ColumnGuid As String
    Public Property ColumnOriginalItemIndex As Integer
    Public Property ColumnIsNumberingRestart As Boolean
    Public Property ColumnIndex As Integer
    Public Property ColumnItemIndex As Integer
End Class
