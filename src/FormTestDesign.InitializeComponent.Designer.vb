Partial Class FormTestDesign
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridViewCheckBoxColumn1 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewComboBoxColumn1 As Telerik.WinControls.UI.GridViewComboBoxColumn = New Telerik.WinControls.UI.GridViewComboBoxColumn()
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn1 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewCheckBoxColumn2 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewCheckBoxColumn3 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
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
        Dim GridViewCheckBoxColumn4 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewTextBoxColumn16 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn17 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn18 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn19 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewCheckBoxColumn5 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewTextBoxColumn20 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewSummaryItem1 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTestDesign))
        Me.RadPanelGridBase = New ZallaLor.RalleFen.MyRadPanel()
        Me.RadGridView1 = New Telerik.WinControls.UI.RadGridView()
        Me.RadButtonApply = New ZallaLor.RalleFen.MyRadButton()
        Me.RadButtonCancel = New ZallaLor.RalleFen.MyRadButton()
        Me.RadRibbonBar1 = New Telerik.WinControls.UI.RadRibbonBar()
        Me.RibbonTab1 = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup1 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElementClearFilters = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadButtonElementClearSorting = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadButtonElementClearGroups = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup2 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElementCustomActivation = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadButtonElementRandomize = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadDropDownButtonElementColumns = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.RadMenuItemShowAll = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemHideEmpty = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemSpecify = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadButtonElementRenumber = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup4 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElementFillDown = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadButtonElementFillUp = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadRibbonBarGroup5 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElementMoveUp = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadButtonElementMoveDown = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadRibbonBarGroup6 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElementCutRows = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadButtonElementCopyRows = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadButtonElementInsertRows = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadButtonElementDeleteRows = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadRibbonBarGroup7 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElementUndo = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadButtonElementRedo = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.RadPanelGridBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelGridBase.SuspendLayout()
        CType(Me.RadGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGridView1.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonApply, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadRibbonBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPanelGridBase
        '
        Me.RadPanelGridBase.Controls.Add(Me.RadGridView1)
        Me.RadPanelGridBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPanelGridBase.Location = New System.Drawing.Point(0, 112)
        Me.RadPanelGridBase.Margin = New System.Windows.Forms.Padding(3, 3, 3, 40)
        Me.RadPanelGridBase.Name = "RadPanelGridBase"
        Me.RadPanelGridBase.RootElement.EnableElementShadow = False
        Me.RadPanelGridBase.Size = New System.Drawing.Size(1221, 389)
        Me.RadPanelGridBase.TabIndex = 77
        '
        'RadGridView1
        '
        Me.RadGridView1.BeginEditMode = Telerik.WinControls.RadGridViewBeginEditMode.BeginEditProgrammatically
        Me.RadGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGridView1.Location = New System.Drawing.Point(0, 0)
        '
        '
        '
        Me.RadGridView1.MasterTemplate.AllowAddNewRow = False
        Me.RadGridView1.MasterTemplate.AllowDeleteRow = False
        Me.RadGridView1.MasterTemplate.AllowRowHeaderContextMenu = False
        Me.RadGridView1.MasterTemplate.AllowSearchRow = True
        GridViewCheckBoxColumn1.AllowResize = False
        GridViewCheckBoxColumn1.AllowSearching = False
        GridViewCheckBoxColumn1.EditMode = Telerik.WinControls.UI.EditMode.OnUserInput
        GridViewCheckBoxColumn1.HeaderText = "Active"
        GridViewCheckBoxColumn1.MaxWidth = 105
        GridViewCheckBoxColumn1.MinWidth = 105
        GridViewCheckBoxColumn1.Name = "columnActive"
        GridViewCheckBoxColumn1.Width = 105
        GridViewComboBoxColumn1.AllowSearching = False
        GridViewComboBoxColumn1.HeaderText = "Status"
        GridViewComboBoxColumn1.MinWidth = 20
        GridViewComboBoxColumn1.Name = "columnStatus"
        GridViewComboBoxColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewComboBoxColumn1.Width = 25
        GridViewTextBoxColumn1.AllowFiltering = False
        GridViewTextBoxColumn1.AllowGroup = False
        GridViewTextBoxColumn1.AllowSearching = False
        GridViewTextBoxColumn1.HeaderText = "Item No."
        GridViewTextBoxColumn1.HeaderTextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewTextBoxColumn1.MinWidth = 20
        GridViewTextBoxColumn1.Name = "columnItemIndex"
        GridViewTextBoxColumn1.ReadOnly = True
        GridViewTextBoxColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn1.Width = 25
        GridViewTextBoxColumn2.AllowFiltering = False
        GridViewTextBoxColumn2.AllowGroup = False
        GridViewTextBoxColumn2.AllowSearching = False
        GridViewTextBoxColumn2.HeaderText = "Question No."
        GridViewTextBoxColumn2.MinWidth = 20
        GridViewTextBoxColumn2.Name = "columnQuestionNumber"
        GridViewTextBoxColumn2.ReadOnly = True
        GridViewTextBoxColumn2.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn2.Width = 25
        GridViewTextBoxColumn3.HeaderText = "Type"
        GridViewTextBoxColumn3.MinWidth = 20
        GridViewTextBoxColumn3.Name = "columnType"
        GridViewTextBoxColumn3.ReadOnly = True
        GridViewTextBoxColumn3.Width = 25
        GridViewTextBoxColumn4.AllowFiltering = False
        GridViewTextBoxColumn4.AllowGroup = False
        GridViewTextBoxColumn4.AllowSearching = False
        GridViewTextBoxColumn4.HeaderText = "Count"
        GridViewTextBoxColumn4.MinWidth = 20
        GridViewTextBoxColumn4.Name = "columnTypeCountOfTotal"
        GridViewTextBoxColumn4.ReadOnly = True
        GridViewTextBoxColumn4.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn4.Width = 25
        GridViewDecimalColumn1.AllowSearching = False
        GridViewDecimalColumn1.HeaderText = "Marks"
        GridViewDecimalColumn1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        GridViewDecimalColumn1.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        GridViewDecimalColumn1.MinWidth = 20
        GridViewDecimalColumn1.Name = "columnMarks"
        GridViewDecimalColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewDecimalColumn1.Width = 25
        GridViewCheckBoxColumn2.AllowResize = False
        GridViewCheckBoxColumn2.HeaderText = "Keep Together"
        GridViewCheckBoxColumn2.MaxWidth = 152
        GridViewCheckBoxColumn2.MinWidth = 152
        GridViewCheckBoxColumn2.Name = "columnKeepTogether"
        GridViewCheckBoxColumn2.Width = 152
        GridViewCheckBoxColumn2.WrapText = True
        GridViewCheckBoxColumn3.AllowResize = False
        GridViewCheckBoxColumn3.AllowSearching = False
        GridViewCheckBoxColumn3.EditMode = Telerik.WinControls.UI.EditMode.OnUserInput
        GridViewCheckBoxColumn3.HeaderText = "Sample"
        GridViewCheckBoxColumn3.MaxWidth = 80
        GridViewCheckBoxColumn3.MinWidth = 80
        GridViewCheckBoxColumn3.Name = "columnIsSample"
        GridViewCheckBoxColumn3.Width = 80
        GridViewTextBoxColumn5.HeaderText = "Level"
        GridViewTextBoxColumn5.MinWidth = 20
        GridViewTextBoxColumn5.Name = "columnLevel"
        GridViewTextBoxColumn5.Width = 25
        GridViewTextBoxColumn6.HeaderText = "Category"
        GridViewTextBoxColumn6.MinWidth = 20
        GridViewTextBoxColumn6.Name = "columnCategory"
        GridViewTextBoxColumn6.Width = 25
        GridViewTextBoxColumn7.HeaderText = "Group"
        GridViewTextBoxColumn7.MinWidth = 20
        GridViewTextBoxColumn7.Name = "columnGroup"
        GridViewTextBoxColumn7.Width = 25
        GridViewTextBoxColumn8.HeaderText = "Objective"
        GridViewTextBoxColumn8.MinWidth = 20
        GridViewTextBoxColumn8.Name = "columnObjective"
        GridViewTextBoxColumn8.Width = 25
        GridViewTextBoxColumn9.HeaderText = "Standard"
        GridViewTextBoxColumn9.MinWidth = 20
        GridViewTextBoxColumn9.Name = "columnStandard"
        GridViewTextBoxColumn9.Width = 25
        GridViewTextBoxColumn10.HeaderText = "Tag 1"
        GridViewTextBoxColumn10.MinWidth = 20
        GridViewTextBoxColumn10.Name = "columnTag1"
        GridViewTextBoxColumn10.Width = 25
        GridViewTextBoxColumn11.HeaderText = "Tag 2"
        GridViewTextBoxColumn11.MinWidth = 20
        GridViewTextBoxColumn11.Name = "columnTag2"
        GridViewTextBoxColumn11.Width = 25
        GridViewTextBoxColumn12.HeaderText = "Tag 3"
        GridViewTextBoxColumn12.MinWidth = 20
        GridViewTextBoxColumn12.Name = "columnTag3"
        GridViewTextBoxColumn12.Width = 25
        GridViewTextBoxColumn13.AllowFiltering = False
        GridViewTextBoxColumn13.AllowGroup = False
        GridViewTextBoxColumn13.HeaderText = "Notes"
        GridViewTextBoxColumn13.MaxWidth = 300
        GridViewTextBoxColumn13.MinWidth = 20
        GridViewTextBoxColumn13.Name = "columnNotes"
        GridViewTextBoxColumn14.AllowSearching = False
        GridViewTextBoxColumn14.HeaderText = "Picture"
        GridViewTextBoxColumn14.MinWidth = 20
        GridViewTextBoxColumn14.Name = "columnHasPicture"
        GridViewTextBoxColumn14.ReadOnly = True
        GridViewTextBoxColumn14.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn14.Width = 25
        GridViewTextBoxColumn15.AllowFiltering = False
        GridViewTextBoxColumn15.AllowGroup = False
        GridViewTextBoxColumn15.HeaderText = "Question/Text"
        GridViewTextBoxColumn15.HeaderTextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewTextBoxColumn15.MinWidth = 400
        GridViewTextBoxColumn15.Name = "columnQuestion"
        GridViewTextBoxColumn15.ReadOnly = True
        GridViewTextBoxColumn15.Width = 749
        GridViewCheckBoxColumn4.HeaderText = "ColumnIsQuestion"
        GridViewCheckBoxColumn4.IsVisible = False
        GridViewCheckBoxColumn4.MinWidth = 20
        GridViewCheckBoxColumn4.Name = "columnIsQuestion"
        GridViewCheckBoxColumn4.ReadOnly = True
        GridViewCheckBoxColumn4.VisibleInColumnChooser = False
        GridViewCheckBoxColumn4.Width = 20
        GridViewTextBoxColumn16.HeaderText = "OriginalItemIndex"
        GridViewTextBoxColumn16.IsVisible = False
        GridViewTextBoxColumn16.MinWidth = 20
        GridViewTextBoxColumn16.Name = "columnOriginalItemIndex"
        GridViewTextBoxColumn16.VisibleInColumnChooser = False
        GridViewTextBoxColumn16.Width = 20
        GridViewTextBoxColumn17.HeaderText = "IsNumberingRestart"
        GridViewTextBoxColumn17.IsVisible = False
        GridViewTextBoxColumn17.MinWidth = 20
        GridViewTextBoxColumn17.Name = "columnIsNumberingRestart"
        GridViewTextBoxColumn17.VisibleInColumnChooser = False
        GridViewTextBoxColumn17.Width = 20
        GridViewTextBoxColumn18.HeaderText = "TypeCount"
        GridViewTextBoxColumn18.IsVisible = False
        GridViewTextBoxColumn18.MinWidth = 20
        GridViewTextBoxColumn18.Name = "columnTypeCount"
        GridViewTextBoxColumn18.VisibleInColumnChooser = False
        GridViewTextBoxColumn18.Width = 20
        GridViewTextBoxColumn19.HeaderText = "Index"
        GridViewTextBoxColumn19.IsVisible = False
        GridViewTextBoxColumn19.MinWidth = 20
        GridViewTextBoxColumn19.Name = "columnIndex"
        GridViewTextBoxColumn19.VisibleInColumnChooser = False
        GridViewTextBoxColumn19.Width = 20
        GridViewCheckBoxColumn5.HeaderText = "HasKeepTogether"
        GridViewCheckBoxColumn5.IsVisible = False
        GridViewCheckBoxColumn5.MinWidth = 20
        GridViewCheckBoxColumn5.Name = "columnHasKeepTogether"
        GridViewCheckBoxColumn5.VisibleInColumnChooser = False
        GridViewCheckBoxColumn5.Width = 20
        GridViewTextBoxColumn20.AllowFiltering = False
        GridViewTextBoxColumn20.AllowGroup = False
        GridViewTextBoxColumn20.HeaderText = "ID"
        GridViewTextBoxColumn20.MinWidth = 20
        GridViewTextBoxColumn20.Name = "columnGuid"
        GridViewTextBoxColumn20.ReadOnly = True
        Me.RadGridView1.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewCheckBoxColumn1, GridViewComboBoxColumn1, GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewDecimalColumn1, GridViewCheckBoxColumn2, GridViewCheckBoxColumn3, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewTextBoxColumn7, GridViewTextBoxColumn8, GridViewTextBoxColumn9, GridViewTextBoxColumn10, GridViewTextBoxColumn11, GridViewTextBoxColumn12, GridViewTextBoxColumn13, GridViewTextBoxColumn14, GridViewTextBoxColumn15, GridViewCheckBoxColumn4, GridViewTextBoxColumn16, GridViewTextBoxColumn17, GridViewTextBoxColumn18, GridViewTextBoxColumn19, GridViewCheckBoxColumn5, GridViewTextBoxColumn20})
        Me.RadGridView1.MasterTemplate.EnableFiltering = True
        Me.RadGridView1.MasterTemplate.MultiSelect = True
        Me.RadGridView1.MasterTemplate.SelectionMode = Telerik.WinControls.UI.GridViewSelectionMode.CellSelect
        Me.RadGridView1.MasterTemplate.ShowFilteringRow = False
        Me.RadGridView1.MasterTemplate.ShowHeaderCellButtons = True
        GridViewSummaryItem1.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Count
        GridViewSummaryItem1.AggregateExpression = Nothing
        GridViewSummaryItem1.FormatString = "TI: {0}"
        GridViewSummaryItem1.Name = "columnItemIndex"
        Me.RadGridView1.MasterTemplate.SummaryRowsTop.Add(New Telerik.WinControls.UI.GridViewSummaryRowItem(New Telerik.WinControls.UI.GridViewSummaryItem() {GridViewSummaryItem1}))
        Me.RadGridView1.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.RadGridView1.Name = "RadGridView1"
        Me.RadGridView1.ShowHeaderCellButtons = True
        Me.RadGridView1.Size = New System.Drawing.Size(1221, 389)
        Me.RadGridView1.TabIndex = 2
        Me.RadGridView1.ThemeName = "ControlDefault"
        '
        'RadButtonApply
        '
        Me.RadButtonApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButtonApply.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.RadButtonApply.DisabledImage = Nothing
        Me.RadButtonApply.EnabledImage = Nothing
        Me.RadButtonApply.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadButtonApply.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonApply.ImageName = ""
        Me.RadButtonApply.ImageSize = 16
        Me.RadButtonApply.IsDisabled = False
        Me.RadButtonApply.Location = New System.Drawing.Point(975, 522)
        Me.RadButtonApply.Name = "RadButtonApply"
        Me.RadButtonApply.Size = New System.Drawing.Size(110, 24)
        Me.RadButtonApply.TabIndex = 81
        Me.RadButtonApply.Text = "&Apply"
        '
        'RadButtonCancel
        '
        Me.RadButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.RadButtonCancel.DisabledImage = Nothing
        Me.RadButtonCancel.EnabledImage = Nothing
        Me.RadButtonCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadButtonCancel.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonCancel.ImageName = ""
        Me.RadButtonCancel.ImageSize = 16
        Me.RadButtonCancel.IsDisabled = False
        Me.RadButtonCancel.Location = New System.Drawing.Point(1091, 522)
        Me.RadButtonCancel.Name = "RadButtonCancel"
        Me.RadButtonCancel.Size = New System.Drawing.Size(110, 24)
        Me.RadButtonCancel.TabIndex = 82
        Me.RadButtonCancel.Text = "&Cancel"
        '
        'RadRibbonBar1
        '
        Me.RadRibbonBar1.CommandTabs.AddRange(New Telerik.WinControls.RadItem() {Me.RibbonTab1})
        Me.RadRibbonBar1.ExitButton.Text = "Exit"
        Me.RadRibbonBar1.LocalizationSettings.LayoutModeText = "Simplified Layout"
        Me.RadRibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RadRibbonBar1.Name = "RadRibbonBar1"
        Me.RadRibbonBar1.OptionsButton.Text = "Options"
        Me.RadRibbonBar1.ShowExpandButton = False
        Me.RadRibbonBar1.Size = New System.Drawing.Size(1221, 112)
        Me.RadRibbonBar1.StartButtonImage = CType(resources.GetObject("RadRibbonBar1.StartButtonImage"), System.Drawing.Image)
        Me.RadRibbonBar1.TabIndex = 83
        Me.RadRibbonBar1.Text = "Design Editor"
        Me.RadRibbonBar1.ThemeName = "ControlDefault"
        CType(Me.RadRibbonBar1.GetChildAt(0), Telerik.WinControls.UI.RadRibbonBarElement).Text = "Design Editor"
        CType(Me.RadRibbonBar1.GetChildAt(0), Telerik.WinControls.UI.RadRibbonBarElement).Visibility = Telerik.WinControls.ElementVisibility.Visible
        CType(Me.RadRibbonBar1.GetChildAt(0).GetChildAt(2), Telerik.WinControls.UI.RadQuickAccessToolBar).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        CType(Me.RadRibbonBar1.GetChildAt(0).GetChildAt(2).GetChildAt(1), Telerik.WinControls.UI.RadQuickAccessOverflowButton).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        CType(Me.RadRibbonBar1.GetChildAt(0).GetChildAt(3), Telerik.WinControls.UI.RadRibbonBarCaption).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        CType(Me.RadRibbonBar1.GetChildAt(0).GetChildAt(4), Telerik.WinControls.UI.RibbonTabStripElement).Visibility = Telerik.WinControls.ElementVisibility.Visible
        CType(Me.RadRibbonBar1.GetChildAt(0).GetChildAt(4).GetChildAt(0), Telerik.WinControls.UI.StripViewItemContainer).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        CType(Me.RadRibbonBar1.GetChildAt(0).GetChildAt(4).GetChildAt(1), Telerik.WinControls.UI.RadPageViewContentAreaElement).BorderTopWidth = 1.0!
        CType(Me.RadRibbonBar1.GetChildAt(0).GetChildAt(4).GetChildAt(1), Telerik.WinControls.UI.RadPageViewContentAreaElement).BorderTopColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(182, Byte), Integer))
        CType(Me.RadRibbonBar1.GetChildAt(0).GetChildAt(4).GetChildAt(1), Telerik.WinControls.UI.RadPageViewContentAreaElement).BorderTopShadowColor = System.Drawing.Color.Transparent
        CType(Me.RadRibbonBar1.GetChildAt(0).GetChildAt(5), Telerik.WinControls.UI.RadApplicationMenuButtonElement).Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        CType(Me.RadRibbonBar1.GetChildAt(0).GetChildAt(5), Telerik.WinControls.UI.RadApplicationMenuButtonElement).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'RibbonTab1
        '
        Me.RibbonTab1.IsSelected = True
        Me.RibbonTab1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup1, Me.RadRibbonBarGroup2, Me.RadRibbonBarGroup4, Me.RadRibbonBarGroup5, Me.RadRibbonBarGroup6, Me.RadRibbonBarGroup7})
        Me.RibbonTab1.Name = "RibbonTab1"
        Me.RibbonTab1.Text = "Home"
        Me.RibbonTab1.UseMnemonic = False
        '
        'RadRibbonBarGroup1
        '
        Me.RadRibbonBarGroup1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElementClearFilters, Me.RadButtonElementClearSorting, Me.RadButtonElementClearGroups})
        Me.RadRibbonBarGroup1.Name = "RadRibbonBarGroup1"
        Me.RadRibbonBarGroup1.Text = "Clear"
        '
        'RadButtonElementClearFilters
        '
        Me.RadButtonElementClearFilters.DisabledImage = Nothing
        Me.RadButtonElementClearFilters.EnabledImage = Nothing
        Me.RadButtonElementClearFilters.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadButtonElementClearFilters.Image = My.Resources.Resources.Filter_Clear_32x32_scale_100
        Me.RadButtonElementClearFilters.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementClearFilters.IsEnabled = True
        Me.RadButtonElementClearFilters.Name = "RadButtonElementClearFilters"
        Me.RadButtonElementClearFilters.Tag = "FilterClear"
        Me.RadButtonElementClearFilters.Text = " Clear" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Filters"
        Me.RadButtonElementClearFilters.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementClearFilters.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElementClearSorting
        '
        Me.RadButtonElementClearSorting.DisabledImage = Nothing
        Me.RadButtonElementClearSorting.EnabledImage = Nothing
        Me.RadButtonElementClearSorting.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadButtonElementClearSorting.Image = My.Resources.Resources.Sort_Clear_32x32_scale_100
        Me.RadButtonElementClearSorting.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementClearSorting.IsEnabled = True
        Me.RadButtonElementClearSorting.Name = "RadButtonElementClearSorting"
        Me.RadButtonElementClearSorting.Tag = "SortClear"
        Me.RadButtonElementClearSorting.Text = " Clear" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sorting"
        Me.RadButtonElementClearSorting.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementClearSorting.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElementClearGroups
        '
        Me.RadButtonElementClearGroups.Image = My.Resources.Resources.Transitions_Clear_32x32_scale_100
        Me.RadButtonElementClearGroups.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementClearGroups.Name = "RadButtonElementClearGroups"
        Me.RadButtonElementClearGroups.Tag = "TransitionsClear"
        Me.RadButtonElementClearGroups.Text = " Clear" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Groups"
        Me.RadButtonElementClearGroups.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementClearGroups.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup2
        '
        Me.RadRibbonBarGroup2.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElementCustomActivation, Me.RadButtonElementRandomize, Me.RadDropDownButtonElementColumns, Me.RadButtonElementRenumber})
        Me.RadRibbonBarGroup2.Name = "RadRibbonBarGroup2"
        Me.RadRibbonBarGroup2.Text = "Organize"
        '
        'RadButtonElementCustomActivation
        '
        Me.RadButtonElementCustomActivation.DisabledImage = Nothing
        Me.RadButtonElementCustomActivation.EnabledImage = Nothing
        Me.RadButtonElementCustomActivation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadButtonElementCustomActivation.Image = My.Resources.Resources.Table_Select_Row_32x32_scale_100
        Me.RadButtonElementCustomActivation.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementCustomActivation.IsEnabled = True
        Me.RadButtonElementCustomActivation.Name = "RadButtonElementCustomActivation"
        Me.RadButtonElementCustomActivation.Tag = "TableSelectRow"
        Me.RadButtonElementCustomActivation.Text = " Custom" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Activation"
        Me.RadButtonElementCustomActivation.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementCustomActivation.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElementRandomize
        '
        Me.RadButtonElementRandomize.DisabledImage = Nothing
        Me.RadButtonElementRandomize.EnabledImage = Nothing
        Me.RadButtonElementRandomize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadButtonElementRandomize.Image = My.Resources.Resources.Shuffle_32x32_scale_100
        Me.RadButtonElementRandomize.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementRandomize.IsEnabled = True
        Me.RadButtonElementRandomize.Name = "RadButtonElementRandomize"
        Me.RadButtonElementRandomize.Tag = "Shuffle"
        Me.RadButtonElementRandomize.Text = "Randomize"
        Me.RadButtonElementRandomize.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementRandomize.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadDropDownButtonElementColumns
        '
        Me.RadDropDownButtonElementColumns.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.RadDropDownButtonElementColumns.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.RadDropDownButtonElementColumns.Enabled = False
        Me.RadDropDownButtonElementColumns.ExpandArrowButton = False
        Me.RadDropDownButtonElementColumns.Image = My.Resources.Resources.Table_Select_Column_32x32_scale_100
        Me.RadDropDownButtonElementColumns.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadDropDownButtonElementColumns.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuItemShowAll, Me.RadMenuItemHideEmpty, Me.RadMenuItemSpecify})
        Me.RadDropDownButtonElementColumns.Name = "RadDropDownButtonElementColumns"
        Me.RadDropDownButtonElementColumns.Tag = "TableSelectColumn"
        Me.RadDropDownButtonElementColumns.Text = " Column" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Selection"
        Me.RadDropDownButtonElementColumns.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadDropDownButtonElementColumns.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        Me.RadMenuItemSpecify.Text = "Specificy columns"
        '
        'RadButtonElementRenumber
        '
        Me.RadButtonElementRenumber.Image = My.Resources.Resources.Field_Number_32x32_scale_100
        Me.RadButtonElementRenumber.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementRenumber.Name = "RadButtonElementRenumber"
        Me.RadButtonElementRenumber.Text = "Renumber"
        Me.RadButtonElementRenumber.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementRenumber.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup4
        '
        Me.RadRibbonBarGroup4.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElementFillDown, Me.RadButtonElementFillUp})
        Me.RadRibbonBarGroup4.Name = "RadRibbonBarGroup4"
        Me.RadRibbonBarGroup4.Text = "Fill"
        '
        'RadButtonElementFillDown
        '
        Me.RadButtonElementFillDown.DisabledImage = Nothing
        Me.RadButtonElementFillDown.EnabledImage = Nothing
        Me.RadButtonElementFillDown.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadButtonElementFillDown.Image = My.Resources.Resources.Fill_Down_32x32_scale_100
        Me.RadButtonElementFillDown.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementFillDown.IsEnabled = True
        Me.RadButtonElementFillDown.Name = "RadButtonElementFillDown"
        Me.RadButtonElementFillDown.Tag = "FillDown"
        Me.RadButtonElementFillDown.Text = " Fill" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Down"
        Me.RadButtonElementFillDown.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementFillDown.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElementFillUp
        '
        Me.RadButtonElementFillUp.DisabledImage = Nothing
        Me.RadButtonElementFillUp.EnabledImage = Nothing
        Me.RadButtonElementFillUp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadButtonElementFillUp.Image = My.Resources.Resources.Fill_Up_32x32_scale_100
        Me.RadButtonElementFillUp.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementFillUp.IsEnabled = True
        Me.RadButtonElementFillUp.Name = "RadButtonElementFillUp"
        Me.RadButtonElementFillUp.Tag = "FillUp"
        Me.RadButtonElementFillUp.Text = "  Fill" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Up"
        Me.RadButtonElementFillUp.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementFillUp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadButtonElementFillUp.TextWrap = True
        '
        'RadRibbonBarGroup5
        '
        Me.RadRibbonBarGroup5.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElementMoveUp, Me.RadButtonElementMoveDown})
        Me.RadRibbonBarGroup5.Name = "RadRibbonBarGroup5"
        Me.RadRibbonBarGroup5.Text = "Move"
        '
        'RadButtonElementMoveUp
        '
        Me.RadButtonElementMoveUp.DisabledImage = Nothing
        Me.RadButtonElementMoveUp.EnabledImage = Nothing
        Me.RadButtonElementMoveUp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadButtonElementMoveUp.Image = My.Resources.Resources.Table_Insert_Row_Above_32x32_scale_100
        Me.RadButtonElementMoveUp.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementMoveUp.IsEnabled = True
        Me.RadButtonElementMoveUp.Name = "RadButtonElementMoveUp"
        Me.RadButtonElementMoveUp.Tag = "TableInsertRowAbove"
        Me.RadButtonElementMoveUp.Text = " Move" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Up"
        Me.RadButtonElementMoveUp.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementMoveUp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElementMoveDown
        '
        Me.RadButtonElementMoveDown.DisabledImage = Nothing
        Me.RadButtonElementMoveDown.EnabledImage = Nothing
        Me.RadButtonElementMoveDown.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadButtonElementMoveDown.Image = My.Resources.Resources.Table_Insert_Row_Below_32x32_scale_100
        Me.RadButtonElementMoveDown.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementMoveDown.IsEnabled = True
        Me.RadButtonElementMoveDown.Name = "RadButtonElementMoveDown"
        Me.RadButtonElementMoveDown.Tag = "TableInsertRowBelow"
        Me.RadButtonElementMoveDown.Text = " Move" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Down"
        Me.RadButtonElementMoveDown.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementMoveDown.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup6
        '
        Me.RadRibbonBarGroup6.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElementCutRows, Me.RadButtonElementCopyRows, Me.RadButtonElementInsertRows, Me.RadButtonElementDeleteRows})
        Me.RadRibbonBarGroup6.Name = "RadRibbonBarGroup6"
        Me.RadRibbonBarGroup6.Text = "Edit"
        '
        'RadButtonElementCutRows
        '
        Me.RadButtonElementCutRows.DisabledImage = Nothing
        Me.RadButtonElementCutRows.EnabledImage = Nothing
        Me.RadButtonElementCutRows.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadButtonElementCutRows.Image = My.Resources.Resources.Cut_32x32_scale_100
        Me.RadButtonElementCutRows.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementCutRows.IsEnabled = True
        Me.RadButtonElementCutRows.Name = "RadButtonElementCutRows"
        Me.RadButtonElementCutRows.Tag = "Cut"
        Me.RadButtonElementCutRows.Text = "Cut" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Row(s)"
        Me.RadButtonElementCutRows.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementCutRows.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElementCopyRows
        '
        Me.RadButtonElementCopyRows.DisabledImage = Nothing
        Me.RadButtonElementCopyRows.EnabledImage = Nothing
        Me.RadButtonElementCopyRows.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadButtonElementCopyRows.Image = My.Resources.Resources.Copy_32x32_scale_100
        Me.RadButtonElementCopyRows.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementCopyRows.IsEnabled = True
        Me.RadButtonElementCopyRows.Name = "RadButtonElementCopyRows"
        Me.RadButtonElementCopyRows.Tag = "Copy"
        Me.RadButtonElementCopyRows.Text = "Copy" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Row(s)"
        Me.RadButtonElementCopyRows.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementCopyRows.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElementInsertRows
        '
        Me.RadButtonElementInsertRows.DisabledImage = Nothing
        Me.RadButtonElementInsertRows.EnabledImage = Nothing
        Me.RadButtonElementInsertRows.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadButtonElementInsertRows.Image = My.Resources.Resources.Rows_Insert_32x32_scale_100
        Me.RadButtonElementInsertRows.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementInsertRows.IsEnabled = True
        Me.RadButtonElementInsertRows.Name = "RadButtonElementInsertRows"
        Me.RadButtonElementInsertRows.Tag = "RowsInsert"
        Me.RadButtonElementInsertRows.Text = " Insert" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Row(s)"
        Me.RadButtonElementInsertRows.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementInsertRows.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElementDeleteRows
        '
        Me.RadButtonElementDeleteRows.DisabledImage = Nothing
        Me.RadButtonElementDeleteRows.EnabledImage = Nothing
        Me.RadButtonElementDeleteRows.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadButtonElementDeleteRows.Image = My.Resources.Resources.Rows_Delete_32x32_scale_100
        Me.RadButtonElementDeleteRows.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementDeleteRows.IsEnabled = True
        Me.RadButtonElementDeleteRows.Name = "RadButtonElementDeleteRows"
        Me.RadButtonElementDeleteRows.Tag = "RowsDelete"
        Me.RadButtonElementDeleteRows.Text = " Delete" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Row(s)"
        Me.RadButtonElementDeleteRows.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementDeleteRows.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup7
        '
        Me.RadRibbonBarGroup7.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElementUndo, Me.RadButtonElementRedo})
        Me.RadRibbonBarGroup7.Name = "RadRibbonBarGroup7"
        Me.RadRibbonBarGroup7.Text = "Undo"
        '
        'RadButtonElementUndo
        '
        Me.RadButtonElementUndo.DisabledImage = Nothing
        Me.RadButtonElementUndo.EnabledImage = Nothing
        Me.RadButtonElementUndo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadButtonElementUndo.Image = My.Resources.Resources.Undo_32x32_scale_100
        Me.RadButtonElementUndo.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementUndo.IsEnabled = True
        Me.RadButtonElementUndo.Name = "RadButtonElementUndo"
        Me.RadButtonElementUndo.Tag = "Undo"
        Me.RadButtonElementUndo.Text = "Undo"
        Me.RadButtonElementUndo.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementUndo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElementRedo
        '
        Me.RadButtonElementRedo.DisabledImage = Nothing
        Me.RadButtonElementRedo.EnabledImage = Nothing
        Me.RadButtonElementRedo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadButtonElementRedo.Image = My.Resources.Resources.Redo_32x32_scale_100
        Me.RadButtonElementRedo.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementRedo.IsEnabled = True
        Me.RadButtonElementRedo.Name = "RadButtonElementRedo"
        Me.RadButtonElementRedo.Tag = "Redo"
        Me.RadButtonElementRedo.Text = "Redo"
        Me.RadButtonElementRedo.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementRedo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'FormTestDesign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.RadButtonCancel
        Me.ClientSize = New System.Drawing.Size(1221, 561)
        Me.Controls.Add(Me.RadPanelGridBase)
        Me.Controls.Add(Me.RadRibbonBar1)
        Me.Controls.Add(Me.RadButtonCancel)
        Me.Controls.Add(Me.RadButtonApply)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 400)
        Me.Name = "FormTestDesign"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 0, 60)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Design Editor"
        Me.UseWaitCursor = True
        CType(Me.RadPanelGridBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelGridBase.ResumeLayout(False)
        CType(Me.RadGridView1.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonApply, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadRibbonBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
