''' <summary>
''' The program's dock, the library's own under the name the views' designers use (the test item
''' editor and the design view lay out their tool and document windows in it).
''' </summary>
Public Class MyRadDock
    Inherits Telerik.WinControls.UI.Docking.RadDock
End Class
