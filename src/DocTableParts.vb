''' <summary>
''' Size of one row of a table item in the document, in drawing units.
''' </summary>
Public Class DocTableRow
    Public Property Width As Decimal
    Public Property Height As Decimal
End Class

''' <summary>
''' Size of one column of a table item in the document, in drawing units. Height becomes the
''' table height once the rows are sized.
''' </summary>
Public Class DocTableColumn
    Public Property Width As Decimal
    Public Property Height As Decimal
End Class

''' <summary>
''' Size of one column of a table item in the answer key, in drawing units.
''' </summary>
Public Class SolutionTableColumn
    Public Property Width As Decimal
    Public Property Height As Decimal
End Class
