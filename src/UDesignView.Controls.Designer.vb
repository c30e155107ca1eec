Partial Class UDesignView
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents RadGridView1 As Telerik.WinControls.UI.RadGridView
    Friend WithEvents RadDock1 As MyRadDock
    Friend WithEvents ToolWindowDesign As Telerik.WinControls.UI.Docking.ToolWindow
    Friend WithEvents ToolTabStripItems As Telerik.WinControls.UI.Docking.ToolTabStrip
    Friend WithEvents ToolWindowItems As Telerik.WinControls.UI.Docking.ToolWindow
    Friend WithEvents DocumentContainerItemDisplay As Telerik.WinControls.UI.Docking.DocumentContainer
    Friend WithEvents DocumentTabStripItemDisplay As Telerik.WinControls.UI.Docking.DocumentTabStrip
    Friend WithEvents DocumentWindowItemDisplay As Telerik.WinControls.UI.Docking.DocumentWindow
    Friend WithEvents RadPanelTestItems As MyRadPanel

    Friend WithEvents ToolTabStripDesign As Telerik.WinControls.UI.Docking.ToolTabStrip

    Friend WithEvents RadCommandBarDesignLayout As Telerik.WinControls.UI.RadCommandBar
    Friend WithEvents CommandBarRowElement3 As Telerik.WinControls.UI.CommandBarRowElement
    Friend WithEvents CommandBarStripElementDesignLayout As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents RadTreeViewItems As Telerik.WinControls.UI.RadTreeView
    Friend WithEvents RadCommandBarItems As Telerik.WinControls.UI.RadCommandBar
    Friend WithEvents CommandBarRowElement1 As Telerik.WinControls.UI.CommandBarRowElement
    Friend WithEvents CommandBarStripElementItems As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents CommandBarButtonSelectQuestions As MyCommandBarButton
    Friend WithEvents CommandBarButtonSelectActive As MyCommandBarButton
    Friend WithEvents CommandBarButtonSelectAll As MyCommandBarButton

    Friend WithEvents CommandBarSeparator1 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarButtonDesignEdit As MyCommandBarButton
    Friend WithEvents CommandBarButtonCollapseAll As MyCommandBarButton
    Friend WithEvents CommandBarButtonExpandAll As MyCommandBarButton

    Friend WithEvents RadPanelItemSelection As MyRadPanel
    Friend WithEvents TimerEndLoad As System.Windows.Forms.Timer
    Friend WithEvents RadPanelNavigation As Telerik.WinControls.UI.RadPanel
    Friend WithEvents TableLayoutPanelNavigation As System.Windows.Forms.TableLayoutPanel

    Friend WithEvents RadButtonNavPrevious As MyRadToolbarButton
    Friend WithEvents RadButtonNavFirst As MyRadToolbarButton
    Friend WithEvents RadButtonNavNext As MyRadToolbarButton
    Friend WithEvents RadButtonNavLast As MyRadToolbarButton
    Friend WithEvents RadLabelNavPosition As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadCheckBoxNavActive As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RadLabelNavType As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabelNavInfo As Telerik.WinControls.UI.RadLabel
End Class
