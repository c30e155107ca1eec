Imports Telerik.WinControls.UI

''' <summary>
''' The program's drop-down list, used for the reference lists of a test item.
''' </summary>
Public Class MyDropDownList
    Inherits RadDropDownList
End Class
