''' <summary>
''' One value offered by the Design Editor's filters: a distinct, trimmed cell text of a column
''' (a type, level, category, tag...), or one of the fixed Status and Active choices.
''' </summary>
Public Class FilterItem
    Public Property Value As String = String.Empty
End Class
