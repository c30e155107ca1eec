''' <summary>
''' The program's split container, the library's own under the name the picture editor's designer
''' uses.
''' </summary>
Public Class MyRadSplitContainer
    Inherits Telerik.WinControls.UI.RadSplitContainer
End Class
