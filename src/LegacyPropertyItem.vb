''' <summary>
''' One property of an old-format document: its name, type and value, all as read from the
''' element's attributes.
''' </summary>
Public Class LegacyPropertyItem
    Public Property PropertyName As String = String.Empty
    Public Property PropertyType As String = String.Empty
    Public Property PropertyValue As String = String.Empty
End Class
