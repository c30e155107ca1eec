Partial Class UTestItem
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents RadDockItem As MyRadDock
    Friend WithEvents TableLayoutPanelTags As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenuStripBasic As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CutToolStripMenuItemBasic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItemBasic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItemBasic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItemBasic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadLabelStandard As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadButtonEditStandard As MyRadButton
    Friend WithEvents RadLabelObjective As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadDropDownListObjective As MyDropDownList
    Friend WithEvents RadButtonEditObjective As MyRadButton
    Friend WithEvents RadDropDownListStandard As MyDropDownList
    Friend WithEvents RadDropDownListLevel As MyDropDownList
    Friend WithEvents RadLabelLevel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadDropDownListTag3 As MyDropDownList
    Friend WithEvents RadButtonEditLevel As MyRadButton
    Friend WithEvents RadDropDownListTag2 As MyDropDownList
    Friend WithEvents RadButtonEditTag2 As MyRadButton
    Friend WithEvents RadDropDownListGroup As MyDropDownList
    Friend WithEvents RadButtonEditGroup As MyRadButton
    Friend WithEvents RadDropDownListTag1 As MyDropDownList
    Friend WithEvents RadButtonEditTag1 As MyRadButton
    Friend WithEvents RadTextBoxNotes As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents RadDropDownListCategory As MyDropDownList
    Friend WithEvents RadButtonEditCategory As MyRadButton
    Friend WithEvents RadLabelNotes As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabelTag3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabelTag2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabelTag1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadDropDownListStatus As MyDropDownList
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabelGroup As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabelCategoy As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DocumentContainerItem As Telerik.WinControls.UI.Docking.DocumentContainer
    Friend WithEvents DocumentTabStripItem As Telerik.WinControls.UI.Docking.DocumentTabStrip
    Friend WithEvents DocumentWindowItem As Telerik.WinControls.UI.Docking.DocumentWindow
    Friend WithEvents ToolWindowItemReferences As Telerik.WinControls.UI.Docking.ToolWindow
    Friend WithEvents ToolTabStripItemReferences As Telerik.WinControls.UI.Docking.ToolTabStrip
    Friend WithEvents RadPanelToolWindow As MyRadPanel
    Public WithEvents RadPanelBase As MyRadPanel
    Friend WithEvents RadPanelForceHorizontalScroll As MyRadPanel
End Class
