Partial Class UTestItem
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UTestItem))
        Dim RadListDataItem1 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem2 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem3 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStripBasic = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CutToolStripMenuItemBasic = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItemBasic = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItemBasic = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItemBasic = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerReferences = New System.Windows.Forms.Timer(Me.components)
        Me.RadDockItem = New MyRadDock()
        Me.ToolWindowItemReferences = New Telerik.WinControls.UI.Docking.ToolWindow()
        Me.RadPanelToolWindow = New MyRadPanel()
        Me.TableLayoutPanelTags = New System.Windows.Forms.TableLayoutPanel()
        Me.RadButtonEditTag3 = New MyRadButton()
        Me.RadTextBoxNotes = New Telerik.WinControls.UI.RadTextBox()
        Me.RadLabelTag3 = New Telerik.WinControls.UI.RadLabel()
        Me.RadButtonEditTag2 = New MyRadButton()
        Me.RadLabelNotes = New Telerik.WinControls.UI.RadLabel()
        Me.RadButtonEditTag1 = New MyRadButton()
        Me.RadLabelTag2 = New Telerik.WinControls.UI.RadLabel()
        Me.RadButtonEditStandard = New MyRadButton()
        Me.RadLabelTag1 = New Telerik.WinControls.UI.RadLabel()
        Me.RadButtonEditObjective = New MyRadButton()
        Me.RadLabelStandard = New Telerik.WinControls.UI.RadLabel()
        Me.RadButtonEditGroup = New MyRadButton()
        Me.RadLabelObjective = New Telerik.WinControls.UI.RadLabel()
        Me.RadButtonEditCategory = New MyRadButton()
        Me.RadLabelGroup = New Telerik.WinControls.UI.RadLabel()
        Me.RadButtonEditLevel = New MyRadButton()
        Me.RadLabelCategoy = New Telerik.WinControls.UI.RadLabel()
        Me.RadDropDownListTag3 = New MyDropDownList()
        Me.RadLabelLevel = New Telerik.WinControls.UI.RadLabel()
        Me.RadDropDownListTag2 = New MyDropDownList()
        Me.RadLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.RadDropDownListTag1 = New MyDropDownList()
        Me.RadDropDownListStatus = New MyDropDownList()
        Me.RadDropDownListStandard = New MyDropDownList()
        Me.RadDropDownListLevel = New MyDropDownList()
        Me.RadDropDownListObjective = New MyDropDownList()
        Me.RadDropDownListCategory = New MyDropDownList()
        Me.RadDropDownListGroup = New MyDropDownList()
        Me.ToolTabStripItemReferences = New Telerik.WinControls.UI.Docking.ToolTabStrip()
        Me.DocumentContainerItem = New Telerik.WinControls.UI.Docking.DocumentContainer()
        Me.DocumentTabStripItem = New Telerik.WinControls.UI.Docking.DocumentTabStrip()
        Me.DocumentWindowItem = New Telerik.WinControls.UI.Docking.DocumentWindow()
        Me.RadPanelBase = New MyRadPanel()
        Me.RadLabelItemTitle = New Telerik.WinControls.UI.RadLabel()
        Me.RadPanelForceHorizontalScroll = New MyRadPanel()
        Me.ContextMenuStripBasic.SuspendLayout()
        CType(Me.RadDockItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadDockItem.SuspendLayout()
        Me.ToolWindowItemReferences.SuspendLayout()
        CType(Me.RadPanelToolWindow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelToolWindow.SuspendLayout()
        Me.TableLayoutPanelTags.SuspendLayout()
        CType(Me.RadButtonEditTag3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadTextBoxNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabelTag3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonEditTag2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabelNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonEditTag1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabelTag2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonEditStandard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabelTag1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonEditObjective, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabelStandard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonEditGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabelObjective, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonEditCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabelGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonEditLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabelCategoy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListTag3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabelLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListTag2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListTag1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListStandard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListObjective, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ToolTabStripItemReferences, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolTabStripItemReferences.SuspendLayout()
        CType(Me.DocumentContainerItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DocumentContainerItem.SuspendLayout()
        CType(Me.DocumentTabStripItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DocumentTabStripItem.SuspendLayout()
        Me.DocumentWindowItem.SuspendLayout()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.RadLabelItemTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPanelForceHorizontalScroll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStripBasic
        '
        Me.ContextMenuStripBasic.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ContextMenuStripBasic.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItemBasic, Me.CopyToolStripMenuItemBasic, Me.PasteToolStripMenuItemBasic, Me.ToolStripSeparator2, Me.SelectAllToolStripMenuItemBasic})
        Me.ContextMenuStripBasic.Name = "ContextMenuStrip1"
        Me.ContextMenuStripBasic.Size = New System.Drawing.Size(131, 130)
        '
        'CutToolStripMenuItemBasic
        '
        Me.CutToolStripMenuItemBasic.Enabled = False
        Me.CutToolStripMenuItemBasic.Image = My.Resources.Resources.Cut_16x16_scale_100
        Me.CutToolStripMenuItemBasic.Name = "CutToolStripMenuItemBasic"
        Me.CutToolStripMenuItemBasic.Size = New System.Drawing.Size(130, 30)
        Me.CutToolStripMenuItemBasic.Tag = "Cut"
        Me.CutToolStripMenuItemBasic.Text = "Cut"
        '
        'CopyToolStripMenuItemBasic
        '
        Me.CopyToolStripMenuItemBasic.Enabled = False
        Me.CopyToolStripMenuItemBasic.Image = My.Resources.Resources.Copy_16x16_scale_100
        Me.CopyToolStripMenuItemBasic.Name = "CopyToolStripMenuItemBasic"
        Me.CopyToolStripMenuItemBasic.Size = New System.Drawing.Size(130, 30)
        Me.CopyToolStripMenuItemBasic.Tag = "Copy"
        Me.CopyToolStripMenuItemBasic.Text = "Copy"
        '
        'PasteToolStripMenuItemBasic
        '
        Me.PasteToolStripMenuItemBasic.Enabled = False
        Me.PasteToolStripMenuItemBasic.Image = My.Resources.Resources.Paste_16x16_scale_100
        Me.PasteToolStripMenuItemBasic.Name = "PasteToolStripMenuItemBasic"
        Me.PasteToolStripMenuItemBasic.Size = New System.Drawing.Size(130, 30)
        Me.PasteToolStripMenuItemBasic.Tag = "Paste"
        Me.PasteToolStripMenuItemBasic.Text = "Paste"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(127, 6)
        '
        'SelectAllToolStripMenuItemBasic
        '
        Me.SelectAllToolStripMenuItemBasic.Image = My.Resources.Resources.Select_All_16x16_scale_100
        Me.SelectAllToolStripMenuItemBasic.Name = "SelectAllToolStripMenuItemBasic"
        Me.SelectAllToolStripMenuItemBasic.Size = New System.Drawing.Size(130, 30)
        Me.SelectAllToolStripMenuItemBasic.Tag = "SelectAll"
        Me.SelectAllToolStripMenuItemBasic.Text = "Select All"
        '
        'TimerReferences
        '
        Me.TimerReferences.Interval = 25
        '
        'RadDockItem
        '
        Me.RadDockItem.ActiveWindow = Me.ToolWindowItemReferences
        Me.RadDockItem.BackColor = System.Drawing.Color.Transparent
        Me.RadDockItem.CausesValidation = False
        Me.RadDockItem.Controls.Add(Me.ToolTabStripItemReferences)
        Me.RadDockItem.Controls.Add(Me.DocumentContainerItem)
        Me.RadDockItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadDockItem.DocumentTabsVisible = False
        Me.RadDockItem.HorizontalResizeCursor = System.Windows.Forms.Cursors.SizeNS
        Me.RadDockItem.IsCleanUpTarget = True
        Me.RadDockItem.Location = New System.Drawing.Point(0, 0)
        Me.RadDockItem.MainDocumentContainer = Me.DocumentContainerItem
        Me.RadDockItem.Name = "RadDockItem"
        Me.RadDockItem.Padding = New System.Windows.Forms.Padding(0)
        Me.RadDockItem.QuickNavigatorSettings.Enabled = False
        Me.RadDockItem.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.RadDockItem.Size = New System.Drawing.Size(800, 900)
        Me.RadDockItem.SplitterWidth = 9
        Me.RadDockItem.TabIndex = 5
        Me.RadDockItem.TabStop = False
        Me.RadDockItem.VerticalResizeCursor = System.Windows.Forms.Cursors.SizeWE
        '
        'ToolWindowItemReferences
        '
        Me.ToolWindowItemReferences.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolWindowItemReferences.Caption = Nothing
        Me.ToolWindowItemReferences.Controls.Add(Me.RadPanelToolWindow)
        Me.ToolWindowItemReferences.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ToolWindowItemReferences.Location = New System.Drawing.Point(4, 34)
        Me.ToolWindowItemReferences.Name = "ToolWindowItemReferences"
        Me.ToolWindowItemReferences.PreviousDockState = Telerik.WinControls.UI.Docking.DockState.Docked
        Me.ToolWindowItemReferences.Size = New System.Drawing.Size(269, 862)
        Me.ToolWindowItemReferences.Text = "References"
        Me.ToolWindowItemReferences.ToolCaptionButtons = Telerik.WinControls.UI.Docking.ToolStripCaptionButtons.SystemMenu
        '
        'RadPanelToolWindow
        '
        Me.RadPanelToolWindow.AutoScroll = True
        Me.RadPanelToolWindow.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RadPanelToolWindow.Controls.Add(Me.TableLayoutPanelTags)
        Me.RadPanelToolWindow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPanelToolWindow.Location = New System.Drawing.Point(0, 0)
        Me.RadPanelToolWindow.Name = "RadPanelToolWindow"
        Me.RadPanelToolWindow.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.RadPanelToolWindow.RootElement.EnableElementShadow = False
        Me.RadPanelToolWindow.Size = New System.Drawing.Size(269, 862)
        Me.RadPanelToolWindow.TabIndex = 22
        CType(Me.RadPanelToolWindow.GetChildAt(0), Telerik.WinControls.UI.RadPanelElement).Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        CType(Me.RadPanelToolWindow.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        CType(Me.RadPanelToolWindow.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'TableLayoutPanelTags
        '
        Me.TableLayoutPanelTags.ColumnCount = 2
        Me.TableLayoutPanelTags.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTags.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelTags.Controls.Add(Me.RadButtonEditTag3, 1, 17)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadTextBoxNotes, 0, 19)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadLabelTag3, 0, 16)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadButtonEditTag2, 1, 15)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadLabelNotes, 0, 18)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadButtonEditTag1, 1, 13)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadLabelTag2, 0, 14)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadButtonEditStandard, 1, 11)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadLabelTag1, 0, 12)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadButtonEditObjective, 1, 9)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadLabelStandard, 0, 10)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadButtonEditGroup, 1, 7)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadLabelObjective, 0, 8)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadButtonEditCategory, 1, 5)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadLabelGroup, 0, 6)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadButtonEditLevel, 1, 3)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadLabelCategoy, 0, 4)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadDropDownListTag3, 0, 17)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadLabelLevel, 0, 2)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadDropDownListTag2, 0, 15)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadLabel1, 0, 0)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadDropDownListTag1, 0, 13)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadDropDownListStatus, 0, 1)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadDropDownListStandard, 0, 11)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadDropDownListLevel, 0, 3)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadDropDownListObjective, 0, 9)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadDropDownListCategory, 0, 5)
        Me.TableLayoutPanelTags.Controls.Add(Me.RadDropDownListGroup, 0, 7)
        Me.TableLayoutPanelTags.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanelTags.Location = New System.Drawing.Point(0, 1)
        Me.TableLayoutPanelTags.Name = "TableLayoutPanelTags"
        Me.TableLayoutPanelTags.RowCount = 21
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 220.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelTags.Size = New System.Drawing.Size(269, 704)
        Me.TableLayoutPanelTags.TabIndex = 21
        '
        'RadButtonEditTag3
        '
        Me.RadButtonEditTag3.DisabledImage = Nothing
        Me.RadButtonEditTag3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadButtonEditTag3.EnabledImage = Nothing
        Me.RadButtonEditTag3.Image = CType(resources.GetObject("RadButtonEditTag3.Image"), System.Drawing.Image)
        Me.RadButtonEditTag3.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonEditTag3.ImageName = ""
        Me.RadButtonEditTag3.ImageSize = 16
        Me.RadButtonEditTag3.IsDisabled = False
        Me.RadButtonEditTag3.Location = New System.Drawing.Point(240, 405)
        Me.RadButtonEditTag3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadButtonEditTag3.Name = "RadButtonEditTag3"
        Me.RadButtonEditTag3.Size = New System.Drawing.Size(26, 24)
        Me.RadButtonEditTag3.TabIndex = 16
        Me.RadButtonEditTag3.Tag = "WorksheetEdit"
        '
        'RadTextBoxNotes
        '
        Me.RadTextBoxNotes.AutoScroll = True
        Me.RadTextBoxNotes.AutoSize = False
        Me.TableLayoutPanelTags.SetColumnSpan(Me.RadTextBoxNotes, 2)
        Me.RadTextBoxNotes.ContextMenuStrip = Me.ContextMenuStripBasic
        Me.RadTextBoxNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadTextBoxNotes.Location = New System.Drawing.Point(3, 453)
        Me.RadTextBoxNotes.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadTextBoxNotes.Multiline = True
        Me.RadTextBoxNotes.Name = "RadTextBoxNotes"
        Me.RadTextBoxNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RadTextBoxNotes.Size = New System.Drawing.Size(263, 217)
        Me.RadTextBoxNotes.TabIndex = 17
        '
        'RadLabelTag3
        '
        Me.RadLabelTag3.AutoSize = False
        Me.RadLabelTag3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadLabelTag3.Location = New System.Drawing.Point(3, 387)
        Me.RadLabelTag3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.RadLabelTag3.Name = "RadLabelTag3"
        Me.RadLabelTag3.Size = New System.Drawing.Size(231, 18)
        Me.RadLabelTag3.TabIndex = 27
        Me.RadLabelTag3.Text = "Tag 3:"
        Me.RadLabelTag3.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'RadButtonEditTag2
        '
        Me.RadButtonEditTag2.DisabledImage = Nothing
        Me.RadButtonEditTag2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadButtonEditTag2.EnabledImage = Nothing
        Me.RadButtonEditTag2.Image = CType(resources.GetObject("RadButtonEditTag2.Image"), System.Drawing.Image)
        Me.RadButtonEditTag2.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonEditTag2.ImageName = ""
        Me.RadButtonEditTag2.ImageSize = 16
        Me.RadButtonEditTag2.IsDisabled = False
        Me.RadButtonEditTag2.Location = New System.Drawing.Point(240, 357)
        Me.RadButtonEditTag2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadButtonEditTag2.Name = "RadButtonEditTag2"
        Me.RadButtonEditTag2.Size = New System.Drawing.Size(26, 24)
        Me.RadButtonEditTag2.TabIndex = 14
        Me.RadButtonEditTag2.Tag = "WorksheetEdit"
        '
        'RadLabelNotes
        '
        Me.RadLabelNotes.AutoSize = False
        Me.RadLabelNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadLabelNotes.Location = New System.Drawing.Point(3, 435)
        Me.RadLabelNotes.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.RadLabelNotes.Name = "RadLabelNotes"
        Me.RadLabelNotes.Size = New System.Drawing.Size(231, 18)
        Me.RadLabelNotes.TabIndex = 23
        Me.RadLabelNotes.Text = "Notes:"
        Me.RadLabelNotes.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'RadButtonEditTag1
        '
        Me.RadButtonEditTag1.DisabledImage = Nothing
        Me.RadButtonEditTag1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadButtonEditTag1.EnabledImage = Nothing
        Me.RadButtonEditTag1.Image = CType(resources.GetObject("RadButtonEditTag1.Image"), System.Drawing.Image)
        Me.RadButtonEditTag1.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonEditTag1.ImageName = ""
        Me.RadButtonEditTag1.ImageSize = 16
        Me.RadButtonEditTag1.IsDisabled = False
        Me.RadButtonEditTag1.Location = New System.Drawing.Point(240, 309)
        Me.RadButtonEditTag1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadButtonEditTag1.Name = "RadButtonEditTag1"
        Me.RadButtonEditTag1.Size = New System.Drawing.Size(26, 24)
        Me.RadButtonEditTag1.TabIndex = 12
        Me.RadButtonEditTag1.Tag = "WorksheetEdit"
        '
        'RadLabelTag2
        '
        Me.RadLabelTag2.AutoSize = False
        Me.RadLabelTag2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadLabelTag2.Location = New System.Drawing.Point(3, 339)
        Me.RadLabelTag2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.RadLabelTag2.Name = "RadLabelTag2"
        Me.RadLabelTag2.Size = New System.Drawing.Size(231, 18)
        Me.RadLabelTag2.TabIndex = 26
        Me.RadLabelTag2.Text = "Tag 2:"
        Me.RadLabelTag2.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'RadButtonEditStandard
        '
        Me.RadButtonEditStandard.DisabledImage = Nothing
        Me.RadButtonEditStandard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadButtonEditStandard.EnabledImage = Nothing
        Me.RadButtonEditStandard.Image = CType(resources.GetObject("RadButtonEditStandard.Image"), System.Drawing.Image)
        Me.RadButtonEditStandard.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonEditStandard.ImageName = ""
        Me.RadButtonEditStandard.ImageSize = 16
        Me.RadButtonEditStandard.IsDisabled = False
        Me.RadButtonEditStandard.Location = New System.Drawing.Point(240, 261)
        Me.RadButtonEditStandard.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadButtonEditStandard.Name = "RadButtonEditStandard"
        Me.RadButtonEditStandard.Size = New System.Drawing.Size(26, 24)
        Me.RadButtonEditStandard.TabIndex = 10
        Me.RadButtonEditStandard.Tag = "WorksheetEdit"
        '
        'RadLabelTag1
        '
        Me.RadLabelTag1.AutoSize = False
        Me.RadLabelTag1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadLabelTag1.Location = New System.Drawing.Point(3, 291)
        Me.RadLabelTag1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.RadLabelTag1.Name = "RadLabelTag1"
        Me.RadLabelTag1.Size = New System.Drawing.Size(231, 18)
        Me.RadLabelTag1.TabIndex = 25
        Me.RadLabelTag1.Text = "Tag 1:"
        Me.RadLabelTag1.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'RadButtonEditObjective
        '
        Me.RadButtonEditObjective.DisabledImage = Nothing
        Me.RadButtonEditObjective.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadButtonEditObjective.EnabledImage = Nothing
        Me.RadButtonEditObjective.Image = CType(resources.GetObject("RadButtonEditObjective.Image"), System.Drawing.Image)
        Me.RadButtonEditObjective.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonEditObjective.ImageName = ""
        Me.RadButtonEditObjective.ImageSize = 16
        Me.RadButtonEditObjective.IsDisabled = False
        Me.RadButtonEditObjective.Location = New System.Drawing.Point(240, 213)
        Me.RadButtonEditObjective.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadButtonEditObjective.Name = "RadButtonEditObjective"
        Me.RadButtonEditObjective.Size = New System.Drawing.Size(26, 24)
        Me.RadButtonEditObjective.TabIndex = 8
        Me.RadButtonEditObjective.Tag = "WorksheetEdit"
        '
        'RadLabelStandard
        '
        Me.RadLabelStandard.AutoSize = False
        Me.RadLabelStandard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadLabelStandard.Location = New System.Drawing.Point(3, 243)
        Me.RadLabelStandard.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.RadLabelStandard.Name = "RadLabelStandard"
        Me.RadLabelStandard.Size = New System.Drawing.Size(231, 18)
        Me.RadLabelStandard.TabIndex = 25
        Me.RadLabelStandard.Text = "Standard:"
        Me.RadLabelStandard.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'RadButtonEditGroup
        '
        Me.RadButtonEditGroup.DisabledImage = Nothing
        Me.RadButtonEditGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadButtonEditGroup.EnabledImage = Nothing
        Me.RadButtonEditGroup.Image = CType(resources.GetObject("RadButtonEditGroup.Image"), System.Drawing.Image)
        Me.RadButtonEditGroup.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonEditGroup.ImageName = ""
        Me.RadButtonEditGroup.ImageSize = 16
        Me.RadButtonEditGroup.IsDisabled = False
        Me.RadButtonEditGroup.Location = New System.Drawing.Point(240, 165)
        Me.RadButtonEditGroup.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadButtonEditGroup.Name = "RadButtonEditGroup"
        Me.RadButtonEditGroup.Size = New System.Drawing.Size(26, 24)
        Me.RadButtonEditGroup.TabIndex = 6
        Me.RadButtonEditGroup.Tag = "WorksheetEdit"
        '
        'RadLabelObjective
        '
        Me.RadLabelObjective.AutoSize = False
        Me.RadLabelObjective.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadLabelObjective.Location = New System.Drawing.Point(3, 195)
        Me.RadLabelObjective.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.RadLabelObjective.Name = "RadLabelObjective"
        Me.RadLabelObjective.Size = New System.Drawing.Size(231, 18)
        Me.RadLabelObjective.TabIndex = 25
        Me.RadLabelObjective.Text = "Objective:"
        Me.RadLabelObjective.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'RadButtonEditCategory
        '
        Me.RadButtonEditCategory.DisabledImage = Nothing
        Me.RadButtonEditCategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadButtonEditCategory.EnabledImage = Nothing
        Me.RadButtonEditCategory.Image = CType(resources.GetObject("RadButtonEditCategory.Image"), System.Drawing.Image)
        Me.RadButtonEditCategory.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonEditCategory.ImageName = ""
        Me.RadButtonEditCategory.ImageSize = 16
        Me.RadButtonEditCategory.IsDisabled = False
        Me.RadButtonEditCategory.Location = New System.Drawing.Point(240, 117)
        Me.RadButtonEditCategory.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadButtonEditCategory.Name = "RadButtonEditCategory"
        Me.RadButtonEditCategory.Size = New System.Drawing.Size(26, 24)
        Me.RadButtonEditCategory.TabIndex = 4
        Me.RadButtonEditCategory.Tag = "WorksheetEdit"
        '
        'RadLabelGroup
        '
        Me.RadLabelGroup.AutoSize = False
        Me.RadLabelGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadLabelGroup.Location = New System.Drawing.Point(3, 147)
        Me.RadLabelGroup.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.RadLabelGroup.Name = "RadLabelGroup"
        Me.RadLabelGroup.Size = New System.Drawing.Size(231, 18)
        Me.RadLabelGroup.TabIndex = 24
        Me.RadLabelGroup.Text = "Group:"
        Me.RadLabelGroup.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'RadButtonEditLevel
        '
        Me.RadButtonEditLevel.DisabledImage = Nothing
        Me.RadButtonEditLevel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadButtonEditLevel.EnabledImage = Nothing
        Me.RadButtonEditLevel.Image = CType(resources.GetObject("RadButtonEditLevel.Image"), System.Drawing.Image)
        Me.RadButtonEditLevel.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonEditLevel.ImageName = ""
        Me.RadButtonEditLevel.ImageSize = 16
        Me.RadButtonEditLevel.IsDisabled = False
        Me.RadButtonEditLevel.Location = New System.Drawing.Point(240, 69)
        Me.RadButtonEditLevel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadButtonEditLevel.Name = "RadButtonEditLevel"
        Me.RadButtonEditLevel.Size = New System.Drawing.Size(26, 24)
        Me.RadButtonEditLevel.TabIndex = 2
        Me.RadButtonEditLevel.Tag = "WorksheetEdit"
        '
        'RadLabelCategoy
        '
        Me.RadLabelCategoy.AutoSize = False
        Me.RadLabelCategoy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadLabelCategoy.Location = New System.Drawing.Point(3, 99)
        Me.RadLabelCategoy.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.RadLabelCategoy.Name = "RadLabelCategoy"
        Me.RadLabelCategoy.Size = New System.Drawing.Size(231, 18)
        Me.RadLabelCategoy.TabIndex = 23
        Me.RadLabelCategoy.Text = "Category:"
        Me.RadLabelCategoy.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'RadDropDownListTag3
        '
        Me.RadDropDownListTag3.AutoSize = False
        Me.RadDropDownListTag3.ContextMenuStrip = Me.ContextMenuStripBasic
        Me.RadDropDownListTag3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadDropDownListTag3.DropDownHeight = 300
        Me.RadDropDownListTag3.DropDownSizingMode = Telerik.WinControls.UI.SizingMode.UpDownAndRightBottom
        Me.RadDropDownListTag3.Location = New System.Drawing.Point(3, 405)
        Me.RadDropDownListTag3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadDropDownListTag3.Name = "RadDropDownListTag3"
        Me.RadDropDownListTag3.Size = New System.Drawing.Size(231, 24)
        Me.RadDropDownListTag3.SortStyle = Telerik.WinControls.Enumerations.SortStyle.None
        Me.RadDropDownListTag3.TabIndex = 15
        '
        'RadLabelLevel
        '
        Me.RadLabelLevel.AutoSize = False
        Me.RadLabelLevel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadLabelLevel.Location = New System.Drawing.Point(3, 51)
        Me.RadLabelLevel.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.RadLabelLevel.Name = "RadLabelLevel"
        Me.RadLabelLevel.Size = New System.Drawing.Size(231, 18)
        Me.RadLabelLevel.TabIndex = 22
        Me.RadLabelLevel.Text = "Level:"
        Me.RadLabelLevel.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'RadDropDownListTag2
        '
        Me.RadDropDownListTag2.AutoSize = False
        Me.RadDropDownListTag2.ContextMenuStrip = Me.ContextMenuStripBasic
        Me.RadDropDownListTag2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadDropDownListTag2.DropDownHeight = 300
        Me.RadDropDownListTag2.DropDownSizingMode = Telerik.WinControls.UI.SizingMode.UpDownAndRightBottom
        Me.RadDropDownListTag2.Location = New System.Drawing.Point(3, 357)
        Me.RadDropDownListTag2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadDropDownListTag2.Name = "RadDropDownListTag2"
        Me.RadDropDownListTag2.Size = New System.Drawing.Size(231, 24)
        Me.RadDropDownListTag2.SortStyle = Telerik.WinControls.Enumerations.SortStyle.None
        Me.RadDropDownListTag2.TabIndex = 13
        '
        'RadLabel1
        '
        Me.RadLabel1.AutoSize = False
        Me.RadLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadLabel1.Location = New System.Drawing.Point(3, 3)
        Me.RadLabel1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.Size = New System.Drawing.Size(231, 18)
        Me.RadLabel1.TabIndex = 29
        Me.RadLabel1.Text = "Status:"
        Me.RadLabel1.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'RadDropDownListTag1
        '
        Me.RadDropDownListTag1.AutoSize = False
        Me.RadDropDownListTag1.ContextMenuStrip = Me.ContextMenuStripBasic
        Me.RadDropDownListTag1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadDropDownListTag1.DropDownHeight = 300
        Me.RadDropDownListTag1.DropDownSizingMode = Telerik.WinControls.UI.SizingMode.UpDownAndRightBottom
        Me.RadDropDownListTag1.Location = New System.Drawing.Point(3, 309)
        Me.RadDropDownListTag1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadDropDownListTag1.Name = "RadDropDownListTag1"
        Me.RadDropDownListTag1.Size = New System.Drawing.Size(231, 24)
        Me.RadDropDownListTag1.SortStyle = Telerik.WinControls.Enumerations.SortStyle.None
        Me.RadDropDownListTag1.TabIndex = 11
        '
        'RadDropDownListStatus
        '
        Me.RadDropDownListStatus.AutoSize = False
        Me.TableLayoutPanelTags.SetColumnSpan(Me.RadDropDownListStatus, 2)
        Me.RadDropDownListStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadDropDownListStatus.DropDownHeight = 160
        Me.RadDropDownListStatus.DropDownMaxSize = New System.Drawing.Size(263, 160)
        Me.RadDropDownListStatus.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        RadListDataItem1.Image = My.Resources.Resources.StatusComplete16
        RadListDataItem1.Text = "Completed"
        RadListDataItem2.Image = My.Resources.Resources.StatusNeedsReview16
        RadListDataItem2.Text = "Needs review"
        RadListDataItem3.Image = My.Resources.Resources.StatusUnderConstruction16
        RadListDataItem3.Text = "Under construction"
        Me.RadDropDownListStatus.Items.Add(RadListDataItem1)
        Me.RadDropDownListStatus.Items.Add(RadListDataItem2)
        Me.RadDropDownListStatus.Items.Add(RadListDataItem3)
        Me.RadDropDownListStatus.Location = New System.Drawing.Point(3, 21)
        Me.RadDropDownListStatus.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadDropDownListStatus.Name = "RadDropDownListStatus"
        Me.RadDropDownListStatus.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.RadDropDownListStatus.Size = New System.Drawing.Size(263, 24)
        Me.RadDropDownListStatus.TabIndex = 0
        '
        'RadDropDownListStandard
        '
        Me.RadDropDownListStandard.AutoSize = False
        Me.RadDropDownListStandard.ContextMenuStrip = Me.ContextMenuStripBasic
        Me.RadDropDownListStandard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadDropDownListStandard.DropDownHeight = 300
        Me.RadDropDownListStandard.DropDownSizingMode = Telerik.WinControls.UI.SizingMode.UpDownAndRightBottom
        Me.RadDropDownListStandard.Location = New System.Drawing.Point(3, 261)
        Me.RadDropDownListStandard.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadDropDownListStandard.Name = "RadDropDownListStandard"
        Me.RadDropDownListStandard.Size = New System.Drawing.Size(231, 24)
        Me.RadDropDownListStandard.SortStyle = Telerik.WinControls.Enumerations.SortStyle.None
        Me.RadDropDownListStandard.TabIndex = 9
        '
        'RadDropDownListLevel
        '
        Me.RadDropDownListLevel.AutoSize = False
        Me.RadDropDownListLevel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadDropDownListLevel.DropDownHeight = 300
        Me.RadDropDownListLevel.DropDownSizingMode = Telerik.WinControls.UI.SizingMode.UpDownAndRightBottom
        Me.RadDropDownListLevel.Location = New System.Drawing.Point(3, 69)
        Me.RadDropDownListLevel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadDropDownListLevel.Name = "RadDropDownListLevel"
        Me.RadDropDownListLevel.Size = New System.Drawing.Size(231, 24)
        Me.RadDropDownListLevel.SortStyle = Telerik.WinControls.Enumerations.SortStyle.None
        Me.RadDropDownListLevel.TabIndex = 1
        '
        'RadDropDownListObjective
        '
        Me.RadDropDownListObjective.AutoSize = False
        Me.RadDropDownListObjective.ContextMenuStrip = Me.ContextMenuStripBasic
        Me.RadDropDownListObjective.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadDropDownListObjective.DropDownHeight = 300
        Me.RadDropDownListObjective.DropDownSizingMode = Telerik.WinControls.UI.SizingMode.UpDownAndRightBottom
        Me.RadDropDownListObjective.Location = New System.Drawing.Point(3, 213)
        Me.RadDropDownListObjective.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadDropDownListObjective.Name = "RadDropDownListObjective"
        Me.RadDropDownListObjective.Size = New System.Drawing.Size(231, 24)
        Me.RadDropDownListObjective.SortStyle = Telerik.WinControls.Enumerations.SortStyle.None
        Me.RadDropDownListObjective.TabIndex = 7
        '
        'RadDropDownListCategory
        '
        Me.RadDropDownListCategory.AutoSize = False
        Me.RadDropDownListCategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadDropDownListCategory.DropDownHeight = 300
        Me.RadDropDownListCategory.DropDownSizingMode = Telerik.WinControls.UI.SizingMode.UpDownAndRightBottom
        Me.RadDropDownListCategory.Location = New System.Drawing.Point(3, 117)
        Me.RadDropDownListCategory.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadDropDownListCategory.Name = "RadDropDownListCategory"
        Me.RadDropDownListCategory.Size = New System.Drawing.Size(231, 24)
        Me.RadDropDownListCategory.SortStyle = Telerik.WinControls.Enumerations.SortStyle.None
        Me.RadDropDownListCategory.TabIndex = 3
        '
        'RadDropDownListGroup
        '
        Me.RadDropDownListGroup.AutoSize = False
        Me.RadDropDownListGroup.ContextMenuStrip = Me.ContextMenuStripBasic
        Me.RadDropDownListGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadDropDownListGroup.DropDownHeight = 300
        Me.RadDropDownListGroup.DropDownSizingMode = Telerik.WinControls.UI.SizingMode.UpDownAndRightBottom
        Me.RadDropDownListGroup.Location = New System.Drawing.Point(3, 165)
        Me.RadDropDownListGroup.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RadDropDownListGroup.Name = "RadDropDownListGroup"
        Me.RadDropDownListGroup.Size = New System.Drawing.Size(231, 24)
        Me.RadDropDownListGroup.SortStyle = Telerik.WinControls.Enumerations.SortStyle.None
        Me.RadDropDownListGroup.TabIndex = 5
        '
        'ToolTabStripItemReferences
        '
        Me.ToolTabStripItemReferences.CanUpdateChildIndex = True
        Me.ToolTabStripItemReferences.Controls.Add(Me.ToolWindowItemReferences)
        Me.ToolTabStripItemReferences.Location = New System.Drawing.Point(0, 0)
        Me.ToolTabStripItemReferences.Name = "ToolTabStripItemReferences"
        Me.ToolTabStripItemReferences.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.ToolTabStripItemReferences.SelectedIndex = 0
        Me.ToolTabStripItemReferences.Size = New System.Drawing.Size(277, 900)
        Me.ToolTabStripItemReferences.SizeInfo.AbsoluteSize = New System.Drawing.Size(277, 200)
        Me.ToolTabStripItemReferences.SizeInfo.MaximumSize = New System.Drawing.Size(300, 0)
        Me.ToolTabStripItemReferences.SizeInfo.MinimumSize = New System.Drawing.Size(120, 0)
        Me.ToolTabStripItemReferences.SizeInfo.SplitterCorrection = New System.Drawing.Size(105, 0)
        Me.ToolTabStripItemReferences.TabIndex = 2
        Me.ToolTabStripItemReferences.TabStop = False
        '
        'DocumentContainerItem
        '
        Me.DocumentContainerItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DocumentContainerItem.Controls.Add(Me.DocumentTabStripItem)
        Me.DocumentContainerItem.Name = "DocumentContainerItem"
        Me.DocumentContainerItem.Padding = New System.Windows.Forms.Padding(0)
        Me.DocumentContainerItem.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.DocumentContainerItem.SizeInfo.AbsoluteSize = New System.Drawing.Size(514, 200)
        Me.DocumentContainerItem.SizeInfo.SizeMode = Telerik.WinControls.UI.Docking.SplitPanelSizeMode.Fill
        Me.DocumentContainerItem.SizeInfo.SplitterCorrection = New System.Drawing.Size(-179, 0)
        Me.DocumentContainerItem.SplitterWidth = 9
        Me.DocumentContainerItem.TabIndex = 3
        '
        'DocumentTabStripItem
        '
        Me.DocumentTabStripItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DocumentTabStripItem.CanUpdateChildIndex = True
        Me.DocumentTabStripItem.Controls.Add(Me.DocumentWindowItem)
        Me.DocumentTabStripItem.Location = New System.Drawing.Point(0, 0)
        Me.DocumentTabStripItem.Name = "DocumentTabStripItem"
        Me.DocumentTabStripItem.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.DocumentTabStripItem.SelectedIndex = 0
        Me.DocumentTabStripItem.Size = New System.Drawing.Size(514, 900)
        Me.DocumentTabStripItem.TabIndex = 0
        Me.DocumentTabStripItem.TabStop = False
        Me.DocumentTabStripItem.TabStripVisible = False
        '
        'DocumentWindowItem
        '
        Me.DocumentWindowItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DocumentWindowItem.Controls.Add(Me.RadPanelBase)
        Me.DocumentWindowItem.DocumentButtons = Telerik.WinControls.UI.Docking.DocumentStripButtons.None
        Me.DocumentWindowItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.DocumentWindowItem.Location = New System.Drawing.Point(5, 5)
        Me.DocumentWindowItem.Name = "DocumentWindowItem"
        Me.DocumentWindowItem.PreviousDockState = Telerik.WinControls.UI.Docking.DockState.TabbedDocument
        Me.DocumentWindowItem.Size = New System.Drawing.Size(502, 888)
        Me.DocumentWindowItem.Text = "DocumentWindow1"
        '
        'RadPanelBase
        '
        Me.RadPanelBase.AutoScroll = True
        Me.RadPanelBase.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.RadPanelBase.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RadPanelBase.Controls.Add(Me.RadLabelItemTitle)
        Me.RadPanelBase.Controls.Add(Me.RadPanelForceHorizontalScroll)
        Me.RadPanelBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPanelBase.Location = New System.Drawing.Point(0, 0)
        Me.RadPanelBase.Name = "RadPanelBase"
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(502, 888)
        Me.RadPanelBase.TabIndex = 4
        CType(Me.RadPanelBase.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).BoxStyle = Telerik.WinControls.BorderBoxStyle.FourBorders
        CType(Me.RadPanelBase.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).LeftWidth = 1.0!
        CType(Me.RadPanelBase.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).TopWidth = 0.0!
        CType(Me.RadPanelBase.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).RightWidth = 0.0!
        CType(Me.RadPanelBase.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).BottomWidth = 0.0!
        CType(Me.RadPanelBase.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        '
        'RadLabelItemTitle
        '
        Me.RadLabelItemTitle.Location = New System.Drawing.Point(10, 8)
        Me.RadLabelItemTitle.Name = "RadLabelItemTitle"
        Me.RadLabelItemTitle.Size = New System.Drawing.Size(29, 18)
        Me.RadLabelItemTitle.TabIndex = 1
        Me.RadLabelItemTitle.Text = "Item"
        '
        'RadPanelForceHorizontalScroll
        '
        Me.RadPanelForceHorizontalScroll.Location = New System.Drawing.Point(360, 3)
        Me.RadPanelForceHorizontalScroll.Name = "RadPanelForceHorizontalScroll"
        Me.RadPanelForceHorizontalScroll.RootElement.EnableElementShadow = False
        Me.RadPanelForceHorizontalScroll.Size = New System.Drawing.Size(1, 1)
        Me.RadPanelForceHorizontalScroll.TabIndex = 0
        CType(Me.RadPanelForceHorizontalScroll.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        CType(Me.RadPanelForceHorizontalScroll.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'UTestItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.RadDockItem)
        Me.Name = "UTestItem"
        Me.Size = New System.Drawing.Size(800, 900)
        Me.ContextMenuStripBasic.ResumeLayout(False)
        CType(Me.RadDockItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadDockItem.ResumeLayout(False)
        Me.ToolWindowItemReferences.ResumeLayout(False)
        CType(Me.RadPanelToolWindow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelToolWindow.ResumeLayout(False)
        Me.TableLayoutPanelTags.ResumeLayout(False)
        CType(Me.RadButtonEditTag3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadTextBoxNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabelTag3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonEditTag2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabelNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonEditTag1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabelTag2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonEditStandard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabelTag1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonEditObjective, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabelStandard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonEditGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabelObjective, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonEditCategory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabelGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonEditLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabelCategoy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListTag3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabelLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListTag2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListTag1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListStandard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListObjective, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListCategory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ToolTabStripItemReferences, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolTabStripItemReferences.ResumeLayout(False)
        CType(Me.DocumentContainerItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DocumentContainerItem.ResumeLayout(False)
        CType(Me.DocumentTabStripItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DocumentTabStripItem.ResumeLayout(False)
        Me.DocumentWindowItem.ResumeLayout(False)
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.RadLabelItemTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPanelForceHorizontalScroll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
