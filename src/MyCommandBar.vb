Imports Telerik.WinControls.UI

''' <summary>
''' The program's command bar and its items. They are the library's own, under the names the
''' forms' designers use, so that every tool bar of the program is built from one family.
''' </summary>
Public Class MyCommandBar
    Inherits RadCommandBar
End Class

Public Class MyCommandBarButton
    Inherits CommandBarButton
End Class

Public Class MyCommandBarToggleButton
    Inherits CommandBarToggleButton
End Class

Public Class MyCommandBarDropDownButton
    Inherits CommandBarDropDownButton
End Class

Public Class MyCommandBarDropDownList
    Inherits CommandBarDropDownList
End Class
