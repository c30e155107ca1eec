' A page or column break: a zero-height document item that, when placed, moves layout to a new
' column, passing the column count from the wrapped ItemPageBreak.
Option Explicit On
Option Strict On
Option Infer Off

Public Class DocumentPageBreak
    Inherits DocumentItem

    Public Sub New(objDataItem As TestItem)

        MyType = "Page Break"
        IsNonTextItem = True

        ' DirectCast throws InvalidCastException unless the item is an ItemPageBreak.
        Dim objPB As ItemPageBreak = DirectCast(objDataItem, ItemPageBreak)

        ' Zero height means the break takes no column space.
        Height = 0
        Columns = objPB.Columns

    End Sub


    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn

        'PageBreaks and column breaks create new document columns.
        column = GetNewColumn(column, newColumnDelegate, True, Columns)

        'PageBreaks cannot be split across columns.
        Return column

    End Function


End Class
