''' <summary>
''' An image file of the clipart folder as the picture editor lists it: the name shown under its
''' thumbnail and the full path the picture is loaded from.
''' </summary>
Public Class ClipartItem
    Public Property FileName As String = String.Empty
    Public Property FilePath As String = String.Empty
End Class
