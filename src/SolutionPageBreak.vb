''' <summary>
''' Represents a page break that takes no height and, when placed, always moves layout to a new
''' column using the data item's Columns value.
''' </summary>
Public Class SolutionPageBreak
Inherits SolutionItem
#Region " Constructors "
    Public Sub New(ByVal objDataItem As TestItem)
        MyBase.New()
        MyType = "Page Break"
        IsNonTextItem = True

        Dim itemPageBreak As ItemPageBreak = DirectCast(objDataItem, ItemPageBreak)

        Height = 0D

        Columns = itemPageBreak.Columns
    End Sub
#End Region
    Friend Overrides Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn, ByVal previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        'Go ahead and set the new column regardless of the height of the item.
        column = GetNewColumn(column, newColumnDelegate, True, Columns)

        Return column

    End Function
End Class
