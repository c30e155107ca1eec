Partial Class UDesignView
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewCheckBoxColumn1 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewComboBoxColumn1 As Telerik.WinControls.UI.GridViewComboBoxColumn = New Telerik.WinControls.UI.GridViewComboBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn1 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewCheckBoxColumn2 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn10 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn11 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn12 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn13 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn14 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn15 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn16 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewCheckBoxColumn3 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerEndLoad = New System.Windows.Forms.Timer(Me.components)
        Me.RadDock1 = New ZallaLor.RalleFen.MyRadDock()
        Me.ToolWindowItems = New Telerik.WinControls.UI.Docking.ToolWindow()
        Me.RadPanelItemSelection = New ZallaLor.RalleFen.MyRadPanel()
        Me.RadTreeViewItems = New Telerik.WinControls.UI.RadTreeView()
        Me.RadCommandBarItems = New Telerik.WinControls.UI.RadCommandBar()
        Me.CommandBarRowElement1 = New Telerik.WinControls.UI.CommandBarRowElement()
        Me.CommandBarStripElementItems = New Telerik.WinControls.UI.CommandBarStripElement()
        Me.CommandBarButtonCollapseAll = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarButtonExpandAll = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarSeparator3 = New Telerik.WinControls.UI.CommandBarSeparator()
        Me.CommandBarButtonShowEval = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarButtonHideEval = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.ToolTabStripItems = New Telerik.WinControls.UI.Docking.ToolTabStrip()
        Me.DocumentContainerItemDisplay = New Telerik.WinControls.UI.Docking.DocumentContainer()
        Me.DocumentTabStripItemDisplay = New Telerik.WinControls.UI.Docking.DocumentTabStrip()
        Me.DocumentWindowItemDisplay = New Telerik.WinControls.UI.Docking.DocumentWindow()
        Me.RadPanelTestItems = New ZallaLor.RalleFen.MyRadPanel()
        Me.RadPanelNavigation = New Telerik.WinControls.UI.RadPanel()
        Me.TableLayoutPanelNavigation = New System.Windows.Forms.TableLayoutPanel()
        Me.RadButtonNavPrevious = New ZallaLor.RalleFen.MyRadToolbarButton()
        Me.RadButtonNavFirst = New ZallaLor.RalleFen.MyRadToolbarButton()
        Me.RadButtonNavNext = New ZallaLor.RalleFen.MyRadToolbarButton()
        Me.RadButtonNavLast = New ZallaLor.RalleFen.MyRadToolbarButton()
        Me.RadLabelNavPosition = New Telerik.WinControls.UI.RadLabel()
        Me.RadCheckBoxNavActive = New Telerik.WinControls.UI.RadCheckBox()
        Me.RadLabelNavType = New Telerik.WinControls.UI.RadLabel()
        Me.RadLabelNavInfo = New Telerik.WinControls.UI.RadLabel()
        Me.ToolTabStripDesign = New Telerik.WinControls.UI.Docking.ToolTabStrip()
        Me.ToolWindowDesign = New Telerik.WinControls.UI.Docking.ToolWindow()
        Me.RadPanelDesignOptions = New Telerik.WinControls.UI.RadPanel()
        Me.RadPanelDesignOptionsGrid = New Telerik.WinControls.UI.RadPanel()
        Me.RadGridView1 = New Telerik.WinControls.UI.RadGridView()
        Me.RadCommandBarDesignLayout = New Telerik.WinControls.UI.RadCommandBar()
        Me.CommandBarRowElement3 = New Telerik.WinControls.UI.CommandBarRowElement()
        Me.CommandBarStripElementDesignLayout = New Telerik.WinControls.UI.CommandBarStripElement()
        Me.CommandBarButtonSelectQuestions = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarButtonSelectActive = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarButtonSelectAll = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarSeparator2 = New Telerik.WinControls.UI.CommandBarSeparator()
        Me.CommandBarDropDownButtonColumns = New ZallaLor.RalleFen.MyCommandBarDropDownButton()
        Me.RadMenuItemShowAll = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemHideEmpty = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemSpecify = New Telerik.WinControls.UI.RadMenuItem()
        Me.CommandBarSeparator1 = New Telerik.WinControls.UI.CommandBarSeparator()
        Me.CommandBarButtonDesignEdit = New ZallaLor.RalleFen.MyCommandBarButton()
        CType(Me.RadDock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadDock1.SuspendLayout()
        Me.ToolWindowItems.SuspendLayout()
        CType(Me.RadPanelItemSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelItemSelection.SuspendLayout()
        CType(Me.RadTreeViewItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCommandBarItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ToolTabStripItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolTabStripItems.SuspendLayout()
        CType(Me.DocumentContainerItemDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DocumentContainerItemDisplay.SuspendLayout()
        CType(Me.DocumentTabStripItemDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DocumentTabStripItemDisplay.SuspendLayout()
        Me.DocumentWindowItemDisplay.SuspendLayout()
        CType(Me.RadPanelTestItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPanelNavigation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelNavigation.SuspendLayout()
        Me.TableLayoutPanelNavigation.SuspendLayout()
        CType(Me.RadButtonNavPrevious, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonNavFirst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonNavNext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonNavLast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabelNavPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCheckBoxNavActive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabelNavType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabelNavInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ToolTabStripDesign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolTabStripDesign.SuspendLayout()
        Me.ToolWindowDesign.SuspendLayout()
        CType(Me.RadPanelDesignOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelDesignOptions.SuspendLayout()
        CType(Me.RadPanelDesignOptionsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelDesignOptionsGrid.SuspendLayout()
        CType(Me.RadGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGridView1.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCommandBarDesignLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadDock1
        '
        Me.RadDock1.ActiveWindow = Me.ToolWindowItems
        Me.RadDock1.CausesValidation = False
        Me.RadDock1.Controls.Add(Me.ToolTabStripItems)
        Me.RadDock1.Controls.Add(Me.DocumentContainerItemDisplay)
        Me.RadDock1.Controls.Add(Me.ToolTabStripDesign)
        Me.RadDock1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadDock1.HorizontalResizeCursor = System.Windows.Forms.Cursors.SizeNS
        Me.RadDock1.IsCleanUpTarget = True
        Me.RadDock1.Location = New System.Drawing.Point(0, 0)
        Me.RadDock1.MainDocumentContainer = Me.DocumentContainerItemDisplay
        Me.RadDock1.Name = "RadDock1"
        Me.RadDock1.Padding = New System.Windows.Forms.Padding(0)
        Me.RadDock1.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.RadDock1.Size = New System.Drawing.Size(1482, 733)
        Me.RadDock1.SplitterWidth = 9
        Me.RadDock1.TabIndex = 0
        Me.RadDock1.TabStop = False
        Me.RadDock1.VerticalResizeCursor = System.Windows.Forms.Cursors.SizeWE
        '
        'ToolWindowItems
        '
        Me.ToolWindowItems.Caption = Nothing
        Me.ToolWindowItems.Controls.Add(Me.RadPanelItemSelection)
        Me.ToolWindowItems.Controls.Add(Me.RadCommandBarItems)
        Me.ToolWindowItems.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolWindowItems.Location = New System.Drawing.Point(4, 41)
        Me.ToolWindowItems.Name = "ToolWindowItems"
        Me.ToolWindowItems.PreviousDockState = Telerik.WinControls.UI.Docking.DockState.Docked
        Me.ToolWindowItems.Size = New System.Drawing.Size(159, 688)
        Me.ToolWindowItems.Text = "Item Selection"
        Me.ToolWindowItems.ToolCaptionButtons = Telerik.WinControls.UI.Docking.ToolStripCaptionButtons.SystemMenu
        '
        'RadPanelItemSelection
        '
        Me.RadPanelItemSelection.Controls.Add(Me.RadTreeViewItems)
        Me.RadPanelItemSelection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPanelItemSelection.Location = New System.Drawing.Point(0, 30)
        Me.RadPanelItemSelection.Name = "RadPanelItemSelection"
        Me.RadPanelItemSelection.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.RadPanelItemSelection.RootElement.EnableElementShadow = False
        Me.RadPanelItemSelection.Size = New System.Drawing.Size(159, 658)
        Me.RadPanelItemSelection.TabIndex = 2
        '
        'RadTreeViewItems
        '
        Me.RadTreeViewItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadTreeViewItems.ItemHeight = 28
        Me.RadTreeViewItems.LineColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.RadTreeViewItems.LineStyle = Telerik.WinControls.UI.TreeLineStyle.Solid
        Me.RadTreeViewItems.Location = New System.Drawing.Point(0, 1)
        Me.RadTreeViewItems.Name = "RadTreeViewItems"
        Me.RadTreeViewItems.Size = New System.Drawing.Size(159, 657)
        Me.RadTreeViewItems.SpacingBetweenNodes = -1
        Me.RadTreeViewItems.TabIndex = 0
        '
        'RadCommandBarItems
        '
        Me.RadCommandBarItems.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadCommandBarItems.Location = New System.Drawing.Point(0, 0)
        Me.RadCommandBarItems.Name = "RadCommandBarItems"
        Me.RadCommandBarItems.Rows.AddRange(New Telerik.WinControls.UI.CommandBarRowElement() {Me.CommandBarRowElement1})
        Me.RadCommandBarItems.Size = New System.Drawing.Size(159, 30)
        Me.RadCommandBarItems.TabIndex = 0
        '
        'CommandBarRowElement1
        '
        Me.CommandBarRowElement1.Enabled = True
        Me.CommandBarRowElement1.MinSize = New System.Drawing.Size(25, 25)
        Me.CommandBarRowElement1.Name = "CommandBarRowElement1"
        Me.CommandBarRowElement1.Strips.AddRange(New Telerik.WinControls.UI.CommandBarStripElement() {Me.CommandBarStripElementItems})
        '
        'CommandBarStripElementItems
        '
        Me.CommandBarStripElementItems.BorderBottomWidth = 0.0!
        Me.CommandBarStripElementItems.BorderBoxStyle = Telerik.WinControls.BorderBoxStyle.FourBorders
        Me.CommandBarStripElementItems.BorderLeftWidth = 0.0!
        Me.CommandBarStripElementItems.BorderRightWidth = 0.0!
        Me.CommandBarStripElementItems.DisplayName = "CommandBarStripElement1"
        Me.CommandBarStripElementItems.Grip.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.CommandBarStripElementItems.Items.AddRange(New Telerik.WinControls.UI.RadCommandBarBaseItem() {Me.CommandBarButtonCollapseAll, Me.CommandBarButtonExpandAll, Me.CommandBarSeparator3, Me.CommandBarButtonShowEval, Me.CommandBarButtonHideEval})
        Me.CommandBarStripElementItems.Name = "CommandBarStripElementItems"
        Me.CommandBarStripElementItems.OverflowButton.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.CommandBarStripElementItems.StretchHorizontally = True
        CType(Me.CommandBarStripElementItems.GetChildAt(0), Telerik.WinControls.UI.RadCommandBarGrip).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        CType(Me.CommandBarStripElementItems.GetChildAt(2), Telerik.WinControls.UI.RadCommandBarOverflowButton).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'CommandBarButtonCollapseAll
        '
        Me.CommandBarButtonCollapseAll.DisplayName = "CommandBarButton1"
        Me.CommandBarButtonCollapseAll.Image = My.Resources.Resources.Collapse_All
        Me.CommandBarButtonCollapseAll.MaxSize = New System.Drawing.Size(28, 29)
        Me.CommandBarButtonCollapseAll.Name = "CommandBarButtonCollapseAll"
        Me.CommandBarButtonCollapseAll.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CommandBarButtonCollapseAll.Tag = "CollapseAll"
        Me.CommandBarButtonCollapseAll.Text = ""
        '
        'CommandBarButtonExpandAll
        '
        Me.CommandBarButtonExpandAll.DisplayName = "CommandBarButton2"
        Me.CommandBarButtonExpandAll.Image = My.Resources.Resources.Expand_All
        Me.CommandBarButtonExpandAll.MaxSize = New System.Drawing.Size(28, 29)
        Me.CommandBarButtonExpandAll.Name = "CommandBarButtonExpandAll"
        Me.CommandBarButtonExpandAll.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CommandBarButtonExpandAll.Tag = "ExpandAll"
        Me.CommandBarButtonExpandAll.Text = ""
        '
        'CommandBarSeparator3
        '
        Me.CommandBarSeparator3.DisplayName = "CommandBarSeparator3"
        Me.CommandBarSeparator3.Name = "CommandBarSeparator3"
        Me.CommandBarSeparator3.VisibleInOverflowMenu = False
        '
        'CommandBarButtonShowEval
        '
        Me.CommandBarButtonShowEval.DisplayName = "CommandBarButton1"
        Me.CommandBarButtonShowEval.Image = My.Resources.Resources.ShowEval_16x16_scale_100
        Me.CommandBarButtonShowEval.Name = "CommandBarButtonShowEval"
        Me.CommandBarButtonShowEval.Tag = "ShowEval"
        Me.CommandBarButtonShowEval.Text = ""
        '
        'CommandBarButtonHideEval
        '
        Me.CommandBarButtonHideEval.DisplayName = "CommandBarButton2"
        Me.CommandBarButtonHideEval.Image = My.Resources.Resources.HideEval_16x16_scale_100
        Me.CommandBarButtonHideEval.Name = "CommandBarButtonHideEval"
        Me.CommandBarButtonHideEval.Tag = "HideEval"
        Me.CommandBarButtonHideEval.Text = ""
        '
        'ToolTabStripItems
        '
        Me.ToolTabStripItems.CanUpdateChildIndex = True
        Me.ToolTabStripItems.CausesValidation = False
        Me.ToolTabStripItems.Controls.Add(Me.ToolWindowItems)
        Me.ToolTabStripItems.Location = New System.Drawing.Point(0, 0)
        Me.ToolTabStripItems.Name = "ToolTabStripItems"
        Me.ToolTabStripItems.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.ToolTabStripItems.SelectedIndex = 0
        Me.ToolTabStripItems.Size = New System.Drawing.Size(167, 733)
        Me.ToolTabStripItems.SizeInfo.AbsoluteSize = New System.Drawing.Size(167, 200)
        Me.ToolTabStripItems.SizeInfo.MaximumSize = New System.Drawing.Size(250, 0)
        Me.ToolTabStripItems.SizeInfo.MinimumSize = New System.Drawing.Size(60, 0)
        Me.ToolTabStripItems.SizeInfo.SizeMode = Telerik.WinControls.UI.Docking.SplitPanelSizeMode.Absolute
        Me.ToolTabStripItems.SizeInfo.SplitterCorrection = New System.Drawing.Size(-33, 0)
        Me.ToolTabStripItems.TabIndex = 1
        Me.ToolTabStripItems.TabStop = False
        CType(Me.ToolTabStripItems.GetChildAt(0).GetChildAt(2).GetChildAt(0).GetChildAt(2).GetChildAt(3), Telerik.WinControls.Primitives.TextPrimitive).Text = "Item Selection"
        CType(Me.ToolTabStripItems.GetChildAt(0).GetChildAt(2).GetChildAt(0).GetChildAt(2).GetChildAt(3), Telerik.WinControls.Primitives.TextPrimitive).LineLimit = False
        CType(Me.ToolTabStripItems.GetChildAt(0).GetChildAt(2).GetChildAt(0).GetChildAt(2).GetChildAt(3), Telerik.WinControls.Primitives.TextPrimitive).Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'DocumentContainerItemDisplay
        '
        Me.DocumentContainerItemDisplay.CausesValidation = False
        Me.DocumentContainerItemDisplay.Controls.Add(Me.DocumentTabStripItemDisplay)
        Me.DocumentContainerItemDisplay.Name = "DocumentContainerItemDisplay"
        Me.DocumentContainerItemDisplay.Padding = New System.Windows.Forms.Padding(0)
        Me.DocumentContainerItemDisplay.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.DocumentContainerItemDisplay.SizeInfo.AbsoluteSize = New System.Drawing.Size(1040, 200)
        Me.DocumentContainerItemDisplay.SizeInfo.MinimumSize = New System.Drawing.Size(420, 0)
        Me.DocumentContainerItemDisplay.SizeInfo.SizeMode = Telerik.WinControls.UI.Docking.SplitPanelSizeMode.Fill
        Me.DocumentContainerItemDisplay.SizeInfo.SplitterCorrection = New System.Drawing.Size(-169, 0)
        Me.DocumentContainerItemDisplay.SplitterWidth = 9
        Me.DocumentContainerItemDisplay.TabIndex = 2
        '
        'DocumentTabStripItemDisplay
        '
        Me.DocumentTabStripItemDisplay.CanUpdateChildIndex = True
        Me.DocumentTabStripItemDisplay.Controls.Add(Me.DocumentWindowItemDisplay)
        Me.DocumentTabStripItemDisplay.Location = New System.Drawing.Point(0, 0)
        Me.DocumentTabStripItemDisplay.Name = "DocumentTabStripItemDisplay"
        Me.DocumentTabStripItemDisplay.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.DocumentTabStripItemDisplay.SelectedIndex = 0
        Me.DocumentTabStripItemDisplay.Size = New System.Drawing.Size(1040, 733)
        Me.DocumentTabStripItemDisplay.TabIndex = 0
        Me.DocumentTabStripItemDisplay.TabStop = False
        Me.DocumentTabStripItemDisplay.TabStripVisible = False
        CType(Me.DocumentTabStripItemDisplay.GetChildAt(0), Telerik.WinControls.UI.SplitPanelElement).Margin = New System.Windows.Forms.Padding(-1, -1, 0, -1)
        '
        'DocumentWindowItemDisplay
        '
        Me.DocumentWindowItemDisplay.Controls.Add(Me.RadPanelTestItems)
        Me.DocumentWindowItemDisplay.Controls.Add(Me.RadPanelNavigation)
        Me.DocumentWindowItemDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.DocumentWindowItemDisplay.Location = New System.Drawing.Point(5, 5)
        Me.DocumentWindowItemDisplay.Name = "DocumentWindowItemDisplay"
        Me.DocumentWindowItemDisplay.PreviousDockState = Telerik.WinControls.UI.Docking.DockState.TabbedDocument
        Me.DocumentWindowItemDisplay.Size = New System.Drawing.Size(1028, 721)
        Me.DocumentWindowItemDisplay.Text = "documentWindow1"
        '
        'RadPanelTestItems
        '
        Me.RadPanelTestItems.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RadPanelTestItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPanelTestItems.Location = New System.Drawing.Point(0, 38)
        Me.RadPanelTestItems.Name = "RadPanelTestItems"
        Me.RadPanelTestItems.Padding = New System.Windows.Forms.Padding(1)
        Me.RadPanelTestItems.RootElement.EnableElementShadow = False
        Me.RadPanelTestItems.Size = New System.Drawing.Size(1028, 683)
        Me.RadPanelTestItems.TabIndex = 0
        '
        'RadPanelNavigation
        '
        Me.RadPanelNavigation.Controls.Add(Me.TableLayoutPanelNavigation)
        Me.RadPanelNavigation.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadPanelNavigation.Location = New System.Drawing.Point(0, 0)
        Me.RadPanelNavigation.Name = "RadPanelNavigation"
        Me.RadPanelNavigation.RootElement.EnableElementShadow = False
        Me.RadPanelNavigation.Size = New System.Drawing.Size(1028, 38)
        Me.RadPanelNavigation.TabIndex = 55
        '
        'TableLayoutPanelNavigation
        '
        Me.TableLayoutPanelNavigation.ColumnCount = 9
        Me.TableLayoutPanelNavigation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanelNavigation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanelNavigation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.TableLayoutPanelNavigation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanelNavigation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanelNavigation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TableLayoutPanelNavigation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanelNavigation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelNavigation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelNavigation.Controls.Add(Me.RadButtonNavPrevious, 1, 0)
        Me.TableLayoutPanelNavigation.Controls.Add(Me.RadButtonNavFirst, 0, 0)
        Me.TableLayoutPanelNavigation.Controls.Add(Me.RadButtonNavNext, 3, 0)
        Me.TableLayoutPanelNavigation.Controls.Add(Me.RadButtonNavLast, 4, 0)
        Me.TableLayoutPanelNavigation.Controls.Add(Me.RadLabelNavPosition, 2, 0)
        Me.TableLayoutPanelNavigation.Controls.Add(Me.RadCheckBoxNavActive, 5, 0)
        Me.TableLayoutPanelNavigation.Controls.Add(Me.RadLabelNavType, 6, 0)
        Me.TableLayoutPanelNavigation.Controls.Add(Me.RadLabelNavInfo, 7, 0)
        Me.TableLayoutPanelNavigation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelNavigation.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelNavigation.Name = "TableLayoutPanelNavigation"
        Me.TableLayoutPanelNavigation.RowCount = 1
        Me.TableLayoutPanelNavigation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelNavigation.Size = New System.Drawing.Size(1028, 38)
        Me.TableLayoutPanelNavigation.TabIndex = 0
        '
        'RadButtonNavPrevious
        '
        Me.RadButtonNavPrevious.DisabledImage = Nothing
        Me.RadButtonNavPrevious.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadButtonNavPrevious.Enabled = False
        Me.RadButtonNavPrevious.EnabledImage = Nothing
        Me.RadButtonNavPrevious.Image = My.Resources.Resources.DB_Previous_24x24_scale_100
        Me.RadButtonNavPrevious.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonNavPrevious.IsDisabled = False
        Me.RadButtonNavPrevious.Location = New System.Drawing.Point(43, 0)
        Me.RadButtonNavPrevious.Margin = New System.Windows.Forms.Padding(3, 0, 3, 6)
        Me.RadButtonNavPrevious.Name = "RadButtonNavPrevious"
        Me.RadButtonNavPrevious.Size = New System.Drawing.Size(34, 32)
        Me.RadButtonNavPrevious.TabIndex = 1
        Me.RadButtonNavPrevious.TabStop = False
        Me.RadButtonNavPrevious.Tag = "dbPrevious"
        '
        'RadButtonNavFirst
        '
        Me.RadButtonNavFirst.DisabledImage = Nothing
        Me.RadButtonNavFirst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadButtonNavFirst.Enabled = False
        Me.RadButtonNavFirst.EnabledImage = Nothing
        Me.RadButtonNavFirst.Image = My.Resources.Resources.DB_First_24x24_scale_100
        Me.RadButtonNavFirst.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonNavFirst.IsDisabled = False
        Me.RadButtonNavFirst.Location = New System.Drawing.Point(3, 0)
        Me.RadButtonNavFirst.Margin = New System.Windows.Forms.Padding(3, 0, 3, 6)
        Me.RadButtonNavFirst.Name = "RadButtonNavFirst"
        Me.RadButtonNavFirst.ShowItemToolTips = False
        Me.RadButtonNavFirst.Size = New System.Drawing.Size(34, 32)
        Me.RadButtonNavFirst.TabIndex = 0
        Me.RadButtonNavFirst.TabStop = False
        Me.RadButtonNavFirst.Tag = "dbFirst"
        '
        'RadButtonNavNext
        '
        Me.RadButtonNavNext.DisabledImage = Nothing
        Me.RadButtonNavNext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadButtonNavNext.Enabled = False
        Me.RadButtonNavNext.EnabledImage = Nothing
        Me.RadButtonNavNext.Image = My.Resources.Resources.DB_Next_24x24_scale_100
        Me.RadButtonNavNext.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonNavNext.IsDisabled = False
        Me.RadButtonNavNext.Location = New System.Drawing.Point(149, 0)
        Me.RadButtonNavNext.Margin = New System.Windows.Forms.Padding(3, 0, 3, 6)
        Me.RadButtonNavNext.Name = "RadButtonNavNext"
        Me.RadButtonNavNext.Size = New System.Drawing.Size(34, 32)
        Me.RadButtonNavNext.TabIndex = 3
        Me.RadButtonNavNext.TabStop = False
        Me.RadButtonNavNext.Tag = "dbNext"
        '
        'RadButtonNavLast
        '
        Me.RadButtonNavLast.DisabledImage = Nothing
        Me.RadButtonNavLast.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadButtonNavLast.Enabled = False
        Me.RadButtonNavLast.EnabledImage = Nothing
        Me.RadButtonNavLast.Image = My.Resources.Resources.DB_Last_24x24_scale_100
        Me.RadButtonNavLast.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonNavLast.IsDisabled = False
        Me.RadButtonNavLast.Location = New System.Drawing.Point(189, 0)
        Me.RadButtonNavLast.Margin = New System.Windows.Forms.Padding(3, 0, 3, 6)
        Me.RadButtonNavLast.Name = "RadButtonNavLast"
        Me.RadButtonNavLast.Size = New System.Drawing.Size(34, 32)
        Me.RadButtonNavLast.TabIndex = 4
        Me.RadButtonNavLast.TabStop = False
        Me.RadButtonNavLast.Tag = "dbLast"
        '
        'RadLabelNavPosition
        '
        Me.RadLabelNavPosition.AutoSize = False
        Me.RadLabelNavPosition.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadLabelNavPosition.Location = New System.Drawing.Point(83, 3)
        Me.RadLabelNavPosition.Name = "RadLabelNavPosition"
        Me.RadLabelNavPosition.Size = New System.Drawing.Size(60, 32)
        Me.RadLabelNavPosition.TabIndex = 2
        Me.RadLabelNavPosition.Text = "1 of 1"
        Me.RadLabelNavPosition.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RadCheckBoxNavActive
        '
        Me.RadCheckBoxNavActive.AutoSize = False
        Me.RadCheckBoxNavActive.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadCheckBoxNavActive.Location = New System.Drawing.Point(238, 9)
        Me.RadCheckBoxNavActive.Margin = New System.Windows.Forms.Padding(12, 9, 3, 0)
        Me.RadCheckBoxNavActive.Name = "RadCheckBoxNavActive"
        Me.RadCheckBoxNavActive.Size = New System.Drawing.Size(125, 18)
        Me.RadCheckBoxNavActive.TabIndex = 5
        Me.RadCheckBoxNavActive.TabStop = False
        Me.RadCheckBoxNavActive.Text = "Navigate active"
        '
        'RadLabelNavType
        '
        Me.RadLabelNavType.AutoSize = False
        Me.RadLabelNavType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadLabelNavType.Location = New System.Drawing.Point(369, 3)
        Me.RadLabelNavType.Name = "RadLabelNavType"
        Me.RadLabelNavType.Size = New System.Drawing.Size(144, 32)
        Me.RadLabelNavType.TabIndex = 6
        Me.RadLabelNavType.Text = "Type"
        '
        'RadLabelNavInfo
        '
        Me.RadLabelNavInfo.AutoSize = False
        Me.RadLabelNavInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadLabelNavInfo.Location = New System.Drawing.Point(519, 3)
        Me.RadLabelNavInfo.Name = "RadLabelNavInfo"
        Me.RadLabelNavInfo.Size = New System.Drawing.Size(94, 32)
        Me.RadLabelNavInfo.TabIndex = 7
        Me.RadLabelNavInfo.Text = "Info"
        '
        'ToolTabStripDesign
        '
        Me.ToolTabStripDesign.CanUpdateChildIndex = True
        Me.ToolTabStripDesign.Controls.Add(Me.ToolWindowDesign)
        Me.ToolTabStripDesign.Location = New System.Drawing.Point(1225, 0)
        Me.ToolTabStripDesign.Name = "ToolTabStripDesign"
        Me.ToolTabStripDesign.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.ToolTabStripDesign.SelectedIndex = 0
        Me.ToolTabStripDesign.Size = New System.Drawing.Size(257, 733)
        Me.ToolTabStripDesign.SizeInfo.AbsoluteSize = New System.Drawing.Size(257, 200)
        Me.ToolTabStripDesign.SizeInfo.MinimumSize = New System.Drawing.Size(60, 0)
        Me.ToolTabStripDesign.SizeInfo.SizeMode = Telerik.WinControls.UI.Docking.SplitPanelSizeMode.Absolute
        Me.ToolTabStripDesign.SizeInfo.SplitterCorrection = New System.Drawing.Size(57, 0)
        Me.ToolTabStripDesign.TabIndex = 2
        Me.ToolTabStripDesign.TabStop = False
        CType(Me.ToolTabStripDesign.GetChildAt(0).GetChildAt(2).GetChildAt(0).GetChildAt(2).GetChildAt(3), Telerik.WinControls.Primitives.TextPrimitive).Text = "Design Layout"
        CType(Me.ToolTabStripDesign.GetChildAt(0).GetChildAt(2).GetChildAt(0).GetChildAt(2).GetChildAt(3), Telerik.WinControls.Primitives.TextPrimitive).LineLimit = False
        CType(Me.ToolTabStripDesign.GetChildAt(0).GetChildAt(2).GetChildAt(0).GetChildAt(2).GetChildAt(3), Telerik.WinControls.Primitives.TextPrimitive).Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'ToolWindowDesign
        '
        Me.ToolWindowDesign.Caption = Nothing
        Me.ToolWindowDesign.Controls.Add(Me.RadPanelDesignOptions)
        Me.ToolWindowDesign.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolWindowDesign.Location = New System.Drawing.Point(4, 41)
        Me.ToolWindowDesign.Name = "ToolWindowDesign"
        Me.ToolWindowDesign.PreviousDockState = Telerik.WinControls.UI.Docking.DockState.Docked
        Me.ToolWindowDesign.Size = New System.Drawing.Size(249, 688)
        Me.ToolWindowDesign.Text = "Design Layout"
        Me.ToolWindowDesign.ToolCaptionButtons = Telerik.WinControls.UI.Docking.ToolStripCaptionButtons.SystemMenu
        '
        'RadPanelDesignOptions
        '
        Me.RadPanelDesignOptions.Controls.Add(Me.RadPanelDesignOptionsGrid)
        Me.RadPanelDesignOptions.Controls.Add(Me.RadCommandBarDesignLayout)
        Me.RadPanelDesignOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPanelDesignOptions.Location = New System.Drawing.Point(0, 0)
        Me.RadPanelDesignOptions.Name = "RadPanelDesignOptions"
        Me.RadPanelDesignOptions.RootElement.EnableElementShadow = False
        Me.RadPanelDesignOptions.Size = New System.Drawing.Size(249, 688)
        Me.RadPanelDesignOptions.TabIndex = 4
        '
        'RadPanelDesignOptionsGrid
        '
        Me.RadPanelDesignOptionsGrid.Controls.Add(Me.RadGridView1)
        Me.RadPanelDesignOptionsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPanelDesignOptionsGrid.Location = New System.Drawing.Point(0, 33)
        Me.RadPanelDesignOptionsGrid.Name = "RadPanelDesignOptionsGrid"
        Me.RadPanelDesignOptionsGrid.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.RadPanelDesignOptionsGrid.RootElement.EnableElementShadow = False
        Me.RadPanelDesignOptionsGrid.Size = New System.Drawing.Size(249, 655)
        Me.RadPanelDesignOptionsGrid.TabIndex = 3
        CType(Me.RadPanelDesignOptionsGrid.GetChildAt(0), Telerik.WinControls.UI.RadPanelElement).Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        CType(Me.RadPanelDesignOptionsGrid.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).LeftWidth = 0.0!
        CType(Me.RadPanelDesignOptionsGrid.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).RightWidth = 0.0!
        CType(Me.RadPanelDesignOptionsGrid.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).BottomWidth = 0.0!
        CType(Me.RadPanelDesignOptionsGrid.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        CType(Me.RadPanelDesignOptionsGrid.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadGridView1
        '
        Me.RadGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGridView1.Location = New System.Drawing.Point(0, 1)
        '
        '
        '
        Me.RadGridView1.MasterTemplate.AllowAddNewRow = False
        Me.RadGridView1.MasterTemplate.AllowDeleteRow = False
        GridViewTextBoxColumn1.AllowReorder = False
        GridViewTextBoxColumn1.AllowResize = False
        GridViewTextBoxColumn1.AllowSearching = False
        GridViewTextBoxColumn1.HeaderText = "Index"
        GridViewTextBoxColumn1.MinWidth = 45
        GridViewTextBoxColumn1.Name = "columnItemIndex"
        GridViewTextBoxColumn1.ReadOnly = True
        GridViewTextBoxColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn1.Width = 45
        GridViewCheckBoxColumn1.AllowResize = False
        GridViewCheckBoxColumn1.AllowSearching = False
        GridViewCheckBoxColumn1.EditMode = Telerik.WinControls.UI.EditMode.OnValueChange
        GridViewCheckBoxColumn1.HeaderText = "Active"
        GridViewCheckBoxColumn1.MinWidth = 45
        GridViewCheckBoxColumn1.Name = "columnActive"
        GridViewCheckBoxColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewCheckBoxColumn1.Width = 45
        GridViewComboBoxColumn1.AllowResize = False
        GridViewComboBoxColumn1.AllowSearching = False
        GridViewComboBoxColumn1.HeaderText = "Status"
        GridViewComboBoxColumn1.MinWidth = 60
        GridViewComboBoxColumn1.Name = "columnStatus"
        GridViewComboBoxColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewComboBoxColumn1.Width = 60
        GridViewTextBoxColumn2.AllowSearching = False
        GridViewTextBoxColumn2.HeaderText = "Question No."
        GridViewTextBoxColumn2.MinWidth = 60
        GridViewTextBoxColumn2.Name = "columnQuestionNumber"
        GridViewTextBoxColumn2.ReadOnly = True
        GridViewTextBoxColumn2.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn2.Width = 60
        GridViewTextBoxColumn3.HeaderText = "Type"
        GridViewTextBoxColumn3.MinWidth = 40
        GridViewTextBoxColumn3.Name = "columnType"
        GridViewTextBoxColumn3.ReadOnly = True
        GridViewTextBoxColumn3.Width = 60
        GridViewTextBoxColumn4.AllowResize = False
        GridViewTextBoxColumn4.AllowSearching = False
        GridViewTextBoxColumn4.HeaderText = "Count"
        GridViewTextBoxColumn4.MinWidth = 40
        GridViewTextBoxColumn4.Name = "columnTypeCountOfTotal"
        GridViewTextBoxColumn4.ReadOnly = True
        GridViewTextBoxColumn4.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn4.Width = 70
        GridViewDecimalColumn1.AllowResize = False
        GridViewDecimalColumn1.AllowSearching = False
        GridViewDecimalColumn1.HeaderText = "Marks"
        GridViewDecimalColumn1.MinWidth = 40
        GridViewDecimalColumn1.Name = "columnMarks"
        GridViewDecimalColumn1.ReadOnly = True
        GridViewDecimalColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewCheckBoxColumn2.AllowResize = False
        GridViewCheckBoxColumn2.AllowSearching = False
        GridViewCheckBoxColumn2.HeaderText = "Sample"
        GridViewCheckBoxColumn2.MinWidth = 40
        GridViewCheckBoxColumn2.Name = "columnIsSample"
        GridViewCheckBoxColumn2.ReadOnly = True
        GridViewTextBoxColumn5.HeaderText = "Level"
        GridViewTextBoxColumn5.MinWidth = 20
        GridViewTextBoxColumn5.Name = "columnLevel"
        GridViewTextBoxColumn5.ReadOnly = True
        GridViewTextBoxColumn5.Width = 60
        GridViewTextBoxColumn6.HeaderText = "Category"
        GridViewTextBoxColumn6.MinWidth = 20
        GridViewTextBoxColumn6.Name = "columnCategory"
        GridViewTextBoxColumn6.ReadOnly = True
        GridViewTextBoxColumn6.Width = 60
        GridViewTextBoxColumn7.HeaderText = "Group"
        GridViewTextBoxColumn7.MinWidth = 20
        GridViewTextBoxColumn7.Name = "columnGroup"
        GridViewTextBoxColumn7.ReadOnly = True
        GridViewTextBoxColumn7.Width = 60
        GridViewTextBoxColumn8.HeaderText = "Objective"
        GridViewTextBoxColumn8.MinWidth = 20
        GridViewTextBoxColumn8.Name = "columnObjective"
        GridViewTextBoxColumn8.ReadOnly = True
        GridViewTextBoxColumn8.Width = 60
        GridViewTextBoxColumn9.HeaderText = "Standard"
        GridViewTextBoxColumn9.MinWidth = 20
        GridViewTextBoxColumn9.Name = "columnStandard"
        GridViewTextBoxColumn9.ReadOnly = True
        GridViewTextBoxColumn9.Width = 60
        GridViewTextBoxColumn10.HeaderText = "Tag 1"
        GridViewTextBoxColumn10.MinWidth = 20
        GridViewTextBoxColumn10.Name = "columnTag1"
        GridViewTextBoxColumn10.ReadOnly = True
        GridViewTextBoxColumn10.Width = 60
        GridViewTextBoxColumn11.HeaderText = "Tag 2"
        GridViewTextBoxColumn11.MinWidth = 20
        GridViewTextBoxColumn11.Name = "columnTag2"
        GridViewTextBoxColumn11.ReadOnly = True
        GridViewTextBoxColumn11.Width = 60
        GridViewTextBoxColumn12.HeaderText = "Tag 3"
        GridViewTextBoxColumn12.MinWidth = 20
        GridViewTextBoxColumn12.Name = "columnTag3"
        GridViewTextBoxColumn12.ReadOnly = True
        GridViewTextBoxColumn12.Width = 60
        GridViewTextBoxColumn13.HeaderText = "Notes"
        GridViewTextBoxColumn13.MinWidth = 20
        GridViewTextBoxColumn13.Name = "columnNotes"
        GridViewTextBoxColumn13.ReadOnly = True
        GridViewTextBoxColumn13.Width = 60
        GridViewTextBoxColumn14.AllowResize = False
        GridViewTextBoxColumn14.AllowSearching = False
        GridViewTextBoxColumn14.HeaderText = "Picture"
        GridViewTextBoxColumn14.MinWidth = 50
        GridViewTextBoxColumn14.Name = "columnHasPicture"
        GridViewTextBoxColumn14.ReadOnly = True
        GridViewTextBoxColumn14.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn15.HeaderText = "Question/Text"
        GridViewTextBoxColumn15.MinWidth = 20
        GridViewTextBoxColumn15.Name = "columnQuestion"
        GridViewTextBoxColumn15.ReadOnly = True
        GridViewTextBoxColumn15.Width = 100
        GridViewTextBoxColumn16.HeaderText = "ID"
        GridViewTextBoxColumn16.MinWidth = 20
        GridViewTextBoxColumn16.Name = "columnGuid"
        GridViewTextBoxColumn16.ReadOnly = True
        GridViewCheckBoxColumn3.HeaderText = "ColumnIsQuestion"
        GridViewCheckBoxColumn3.IsVisible = False
        GridViewCheckBoxColumn3.Name = "columnIsQuestion"
        GridViewCheckBoxColumn3.ReadOnly = True
        Me.RadGridView1.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewCheckBoxColumn1, GridViewComboBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewDecimalColumn1, GridViewCheckBoxColumn2, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewTextBoxColumn7, GridViewTextBoxColumn8, GridViewTextBoxColumn9, GridViewTextBoxColumn10, GridViewTextBoxColumn11, GridViewTextBoxColumn12, GridViewTextBoxColumn13, GridViewTextBoxColumn14, GridViewTextBoxColumn15, GridViewTextBoxColumn16, GridViewCheckBoxColumn3})
        Me.RadGridView1.MasterTemplate.EnableGrouping = False
        Me.RadGridView1.MasterTemplate.EnableSorting = False
        Me.RadGridView1.MasterTemplate.MultiSelect = True
        Me.RadGridView1.MasterTemplate.ShowRowHeaderColumn = False
        Me.RadGridView1.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.RadGridView1.Name = "RadGridView1"
        Me.RadGridView1.Size = New System.Drawing.Size(249, 654)
        Me.RadGridView1.TabIndex = 0
        Me.RadGridView1.TabStop = False
        '
        'RadCommandBarDesignLayout
        '
        Me.RadCommandBarDesignLayout.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadCommandBarDesignLayout.Location = New System.Drawing.Point(0, 0)
        Me.RadCommandBarDesignLayout.Name = "RadCommandBarDesignLayout"
        Me.RadCommandBarDesignLayout.Rows.AddRange(New Telerik.WinControls.UI.CommandBarRowElement() {Me.CommandBarRowElement3})
        Me.RadCommandBarDesignLayout.Size = New System.Drawing.Size(249, 33)
        Me.RadCommandBarDesignLayout.TabIndex = 0
        Me.RadCommandBarDesignLayout.TabStop = False
        '
        'CommandBarRowElement3
        '
        Me.CommandBarRowElement3.DrawBorder = False
        Me.CommandBarRowElement3.MinSize = New System.Drawing.Size(25, 25)
        Me.CommandBarRowElement3.Name = "CommandBarRowElement3"
        Me.CommandBarRowElement3.Strips.AddRange(New Telerik.WinControls.UI.CommandBarStripElement() {Me.CommandBarStripElementDesignLayout})
        '
        'CommandBarStripElementDesignLayout
        '
        Me.CommandBarStripElementDesignLayout.BorderBottomWidth = 0.0!
        Me.CommandBarStripElementDesignLayout.BorderBoxStyle = Telerik.WinControls.BorderBoxStyle.FourBorders
        Me.CommandBarStripElementDesignLayout.BorderLeftWidth = 0.0!
        Me.CommandBarStripElementDesignLayout.BorderRightWidth = 0.0!
        Me.CommandBarStripElementDesignLayout.BorderTopWidth = 0.0!
        Me.CommandBarStripElementDesignLayout.DisplayName = "CommandBarStripElement2"
        Me.CommandBarStripElementDesignLayout.Grip.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.CommandBarStripElementDesignLayout.Items.AddRange(New Telerik.WinControls.UI.RadCommandBarBaseItem() {Me.CommandBarButtonSelectQuestions, Me.CommandBarButtonSelectActive, Me.CommandBarButtonSelectAll, Me.CommandBarSeparator2, Me.CommandBarDropDownButtonColumns, Me.CommandBarSeparator1, Me.CommandBarButtonDesignEdit})
        Me.CommandBarStripElementDesignLayout.Name = "CommandBarStripElementDesignLayout"
        Me.CommandBarStripElementDesignLayout.OverflowButton.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.CommandBarStripElementDesignLayout.StretchHorizontally = True
        CType(Me.CommandBarStripElementDesignLayout.GetChildAt(0), Telerik.WinControls.UI.RadCommandBarGrip).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        CType(Me.CommandBarStripElementDesignLayout.GetChildAt(2), Telerik.WinControls.UI.RadCommandBarOverflowButton).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'CommandBarButtonSelectQuestions
        '
        Me.CommandBarButtonSelectQuestions.DisplayName = "CommandBarButton1"
        Me.CommandBarButtonSelectQuestions.Image = My.Resources.Resources.Table_Select_Row_16x16_scale_100
        Me.CommandBarButtonSelectQuestions.MaxSize = New System.Drawing.Size(28, 29)
        Me.CommandBarButtonSelectQuestions.Name = "CommandBarButtonSelectQuestions"
        Me.CommandBarButtonSelectQuestions.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CommandBarButtonSelectQuestions.Tag = "TableSelectRow"
        Me.CommandBarButtonSelectQuestions.Text = ""
        '
        'CommandBarButtonSelectActive
        '
        Me.CommandBarButtonSelectActive.DisplayName = "CommandBarButton2"
        Me.CommandBarButtonSelectActive.Image = My.Resources.Resources.Table_Select_Row_2_16x16_scale_100
        Me.CommandBarButtonSelectActive.MaxSize = New System.Drawing.Size(28, 29)
        Me.CommandBarButtonSelectActive.Name = "CommandBarButtonSelectActive"
        Me.CommandBarButtonSelectActive.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CommandBarButtonSelectActive.Tag = "TableSelectRow2"
        Me.CommandBarButtonSelectActive.Text = ""
        '
        'CommandBarButtonSelectAll
        '
        Me.CommandBarButtonSelectAll.DisplayName = "CommandBarButton3"
        Me.CommandBarButtonSelectAll.Image = My.Resources.Resources.Table_Select_All_16x16_scale_100
        Me.CommandBarButtonSelectAll.MaxSize = New System.Drawing.Size(28, 29)
        Me.CommandBarButtonSelectAll.Name = "CommandBarButtonSelectAll"
        Me.CommandBarButtonSelectAll.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CommandBarButtonSelectAll.Tag = "TableSelectAll"
        Me.CommandBarButtonSelectAll.Text = ""
        '
        'CommandBarSeparator2
        '
        Me.CommandBarSeparator2.DisplayName = "CommandBarSeparator2"
        Me.CommandBarSeparator2.Name = "CommandBarSeparator2"
        Me.CommandBarSeparator2.VisibleInOverflowMenu = False
        '
        'CommandBarDropDownButtonColumns
        '
        Me.CommandBarDropDownButtonColumns.BackColor = System.Drawing.Color.Transparent
        Me.CommandBarDropDownButtonColumns.DisplayName = "CommandBarDropDownButton1"
        Me.CommandBarDropDownButtonColumns.Image = My.Resources.Resources.Table_Select_Column_16x16_scale_100
        Me.CommandBarDropDownButtonColumns.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuItemShowAll, Me.RadMenuItemHideEmpty, Me.RadMenuItemSpecify})
        Me.CommandBarDropDownButtonColumns.MaxSize = New System.Drawing.Size(38, 29)
        Me.CommandBarDropDownButtonColumns.MinSize = New System.Drawing.Size(38, 29)
        Me.CommandBarDropDownButtonColumns.Name = "CommandBarDropDownButtonColumns"
        Me.CommandBarDropDownButtonColumns.Tag = "TableSelectColumn"
        Me.CommandBarDropDownButtonColumns.Text = "CommandBarDropDownButton1"
        '
        'RadMenuItemShowAll
        '
        Me.RadMenuItemShowAll.Name = "RadMenuItemShowAll"
        Me.RadMenuItemShowAll.Text = "Show all columns"
        '
        'RadMenuItemHideEmpty
        '
        Me.RadMenuItemHideEmpty.Name = "RadMenuItemHideEmpty"
        Me.RadMenuItemHideEmpty.Text = "Hide empty columns"
        '
        'RadMenuItemSpecify
        '
        Me.RadMenuItemSpecify.Name = "RadMenuItemSpecify"
        Me.RadMenuItemSpecify.Text = "Specify columns"
        '
        'CommandBarSeparator1
        '
        Me.CommandBarSeparator1.DisplayName = "CommandBarSeparator1"
        Me.CommandBarSeparator1.Name = "CommandBarSeparator1"
        Me.CommandBarSeparator1.VisibleInOverflowMenu = False
        '
        'CommandBarButtonDesignEdit
        '
        Me.CommandBarButtonDesignEdit.DisplayName = "CommandBarButton4"
        Me.CommandBarButtonDesignEdit.Image = My.Resources.Resources.dbTable_Edit_16x16_scale_100
        Me.CommandBarButtonDesignEdit.MaxSize = New System.Drawing.Size(28, 29)
        Me.CommandBarButtonDesignEdit.Name = "CommandBarButtonDesignEdit"
        Me.CommandBarButtonDesignEdit.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CommandBarButtonDesignEdit.Tag = "dbTableEdit"
        Me.CommandBarButtonDesignEdit.Text = ""
        '
        'UDesignView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.RadDock1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "UDesignView"
        Me.Size = New System.Drawing.Size(1482, 733)
        CType(Me.RadDock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadDock1.ResumeLayout(False)
        Me.ToolWindowItems.ResumeLayout(False)
        Me.ToolWindowItems.PerformLayout()
        CType(Me.RadPanelItemSelection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelItemSelection.ResumeLayout(False)
        CType(Me.RadTreeViewItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCommandBarItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ToolTabStripItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolTabStripItems.ResumeLayout(False)
        CType(Me.DocumentContainerItemDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DocumentContainerItemDisplay.ResumeLayout(False)
        CType(Me.DocumentTabStripItemDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DocumentTabStripItemDisplay.ResumeLayout(False)
        Me.DocumentWindowItemDisplay.ResumeLayout(False)
        CType(Me.RadPanelTestItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPanelNavigation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelNavigation.ResumeLayout(False)
        Me.TableLayoutPanelNavigation.ResumeLayout(False)
        CType(Me.RadButtonNavPrevious, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonNavFirst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonNavNext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonNavLast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabelNavPosition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCheckBoxNavActive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabelNavType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabelNavInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ToolTabStripDesign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolTabStripDesign.ResumeLayout(False)
        Me.ToolWindowDesign.ResumeLayout(False)
        CType(Me.RadPanelDesignOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelDesignOptions.ResumeLayout(False)
        Me.RadPanelDesignOptions.PerformLayout()
        CType(Me.RadPanelDesignOptionsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelDesignOptionsGrid.ResumeLayout(False)
        CType(Me.RadGridView1.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCommandBarDesignLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
