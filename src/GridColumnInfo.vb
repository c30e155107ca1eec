''' <summary>
''' The saved layout of one grid column: its position, name, header, visibility and width. The
''' column chooser fills only HeaderText and IsVisible and matches columns by header text.
''' </summary>
Public Class GridColumnInfo
    Public Property ColumnIndex As Integer
    Public Property Name As String = String.Empty
    Public Property HeaderText As String = String.Empty
    Public Property IsVisible As Boolean = True
    ''' <summary>Counter-scaled pixels; 0 keeps the width the grid fits.</summary>
    Public Property Width As Integer
End Class
