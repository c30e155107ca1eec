Imports Telerik.WinControls.UI

''' <summary>
''' The program's panel, used wherever the forms group controls on a themed panel.
''' </summary>
Public Class MyRadPanel
    Inherits RadPanel
End Class
