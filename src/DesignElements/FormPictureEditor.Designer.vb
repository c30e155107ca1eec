Namespace DesignElements
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPictureEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            'Release references to OriginalImage and ModifiedOriginalImage.
            If OriginalImage IsNot Nothing Then
                OriginalImage.Dispose()
                OriginalImage = Nothing
            End If
            If ModifiedOriginalImage IsNot Nothing Then
                ModifiedOriginalImage.Dispose()
                ModifiedOriginalImage = Nothing
            End If
            If PictureBoxPreview.Image IsNot Nothing Then
                PictureBoxPreview.Image.Dispose()
                PictureBoxPreview.Image = Nothing
            End If
            If m_myBitmap IsNot Nothing Then
                m_myBitmap.Dispose()
                m_myBitmap = Nothing
            End If
            If m_myImage IsNot Nothing Then
                m_myImage.Dispose()
                m_myImage = Nothing
            End If
            If m_myMetaFile IsNot Nothing Then
                m_myMetaFile.Dispose()
                m_myMetaFile = Nothing
            End If

            ListViewClipart.Items.Clear()
            System.GC.Collect()
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MyContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuItemCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuItemCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuItemPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenuItemDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBoxPreview = New System.Windows.Forms.PictureBox()
        Me.RadSplitContainer1 = New ZallaLor.RalleFen.MyRadSplitContainer()
        Me.SplitPanel1 = New Telerik.WinControls.UI.SplitPanel()
        Me.ListViewClipart = New Telerik.WinControls.UI.RadListView()
        Me.SplitPanel2 = New Telerik.WinControls.UI.SplitPanel()
        Me.RadPanelPictureBase = New ZallaLor.RalleFen.MyRadPanel()
        Me.RadPanelBase = New ZallaLor.RalleFen.MyRadPanel()
        Me.RadButtonOK = New ZallaLor.RalleFen.MyRadButton()
        Me.RadButtonCancel = New ZallaLor.RalleFen.MyRadButton()
        Me.RadStatusStrip1 = New Telerik.WinControls.UI.RadStatusStrip()
        Me.RadLabelElementWidth = New Telerik.WinControls.UI.RadLabelElement()
        Me.RadLabelElementHeight = New Telerik.WinControls.UI.RadLabelElement()
        Me.RadRibbonBar1 = New Telerik.WinControls.UI.RadRibbonBar()
        Me.RibbonTab1 = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup1 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElementOpen = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadButtonElementRefresh = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadButtonElementReset = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadRibbonBarGroup2 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElementPaste = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadButtonElementCut = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadButtonElementCopy = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadButtonElementDelete = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadRibbonBarGroup3 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElementIncrease = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadButtonElementDecrease = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadButtonElementEdit = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.RadRibbonBarGroup4 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElementOptions = New ZallaLor.RalleFen.MyRibbonButtonElement()
        Me.MyContextMenuStrip.SuspendLayout()
        CType(Me.PictureBoxPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadSplitContainer1.SuspendLayout()
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel1.SuspendLayout()
        CType(Me.ListViewClipart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel2.SuspendLayout()
        CType(Me.RadPanelPictureBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelPictureBase.SuspendLayout()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.RadButtonOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadStatusStrip1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadRibbonBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MyContextMenuStrip
        '
        Me.MyContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextMenuItemCut, Me.ContextMenuItemCopy, Me.ContextMenuItemPaste, Me.ToolStripSeparator3, Me.ContextMenuItemDelete})
        Me.MyContextMenuStrip.Name = "MyContextMenuStrip"
        Me.MyContextMenuStrip.Size = New System.Drawing.Size(145, 98)
        '
        'ContextMenuItemCut
        '
        Me.ContextMenuItemCut.Image = My.Resources.Resources.Cut_16x16_scale_100
        Me.ContextMenuItemCut.Name = "ContextMenuItemCut"
        Me.ContextMenuItemCut.ShortcutKeyDisplayString = "Ctrl+X"
        Me.ContextMenuItemCut.Size = New System.Drawing.Size(144, 22)
        Me.ContextMenuItemCut.Text = "Cu&t"
        '
        'ContextMenuItemCopy
        '
        Me.ContextMenuItemCopy.Image = My.Resources.Resources.Copy_16x16_scale_100
        Me.ContextMenuItemCopy.Name = "ContextMenuItemCopy"
        Me.ContextMenuItemCopy.ShortcutKeyDisplayString = "Ctrl+C"
        Me.ContextMenuItemCopy.Size = New System.Drawing.Size(144, 22)
        Me.ContextMenuItemCopy.Text = "&Copy"
        '
        'ContextMenuItemPaste
        '
        Me.ContextMenuItemPaste.Image = My.Resources.Resources.Paste_16x16_scale_100
        Me.ContextMenuItemPaste.Name = "ContextMenuItemPaste"
        Me.ContextMenuItemPaste.ShortcutKeyDisplayString = "Ctrl+V"
        Me.ContextMenuItemPaste.Size = New System.Drawing.Size(144, 22)
        Me.ContextMenuItemPaste.Text = "&Paste"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(141, 6)
        '
        'ContextMenuItemDelete
        '
        Me.ContextMenuItemDelete.Image = My.Resources.Resources.Delete_Red_16x16_scale_100
        Me.ContextMenuItemDelete.Name = "ContextMenuItemDelete"
        Me.ContextMenuItemDelete.ShortcutKeyDisplayString = "Del"
        Me.ContextMenuItemDelete.Size = New System.Drawing.Size(144, 22)
        Me.ContextMenuItemDelete.Text = "&Delete"
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'PictureBoxPreview
        '
        Me.PictureBoxPreview.BackColor = System.Drawing.Color.White
        Me.PictureBoxPreview.ContextMenuStrip = Me.MyContextMenuStrip
        Me.PictureBoxPreview.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxPreview.Name = "PictureBoxPreview"
        Me.PictureBoxPreview.Size = New System.Drawing.Size(100, 100)
        Me.PictureBoxPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxPreview.TabIndex = 0
        Me.PictureBoxPreview.TabStop = False
        '
        'RadSplitContainer1
        '
        Me.RadSplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel1)
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel2)
        Me.RadSplitContainer1.Location = New System.Drawing.Point(8, 8)
        Me.RadSplitContainer1.Name = "RadSplitContainer1"
        Me.RadSplitContainer1.Size = New System.Drawing.Size(884, 450)
        Me.RadSplitContainer1.SplitterWidth = 6
        Me.RadSplitContainer1.TabIndex = 0
        Me.RadSplitContainer1.TabStop = False
        '
        'SplitPanel1
        '
        Me.SplitPanel1.Controls.Add(Me.ListViewClipart)
        Me.SplitPanel1.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel1.Name = "SplitPanel1"
        Me.SplitPanel1.Size = New System.Drawing.Size(350, 450)
        Me.SplitPanel1.SizeInfo.MinimumSize = New System.Drawing.Size(120, 0)
        Me.SplitPanel1.SizeInfo.RelativeRatio = New System.Drawing.SizeF(0.4!, 0!)
        Me.SplitPanel1.SizeInfo.SizeMode = Telerik.WinControls.UI.Docking.SplitPanelSizeMode.Relative
        Me.SplitPanel1.TabIndex = 0
        Me.SplitPanel1.TabStop = False
        Me.SplitPanel1.Text = "SplitPanel1"
        '
        'ListViewClipart
        '
        Me.ListViewClipart.AllowEdit = False
        Me.ListViewClipart.AllowRemove = False
        Me.ListViewClipart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewClipart.ItemSize = New System.Drawing.Size(120, 128)
        Me.ListViewClipart.Location = New System.Drawing.Point(0, 0)
        Me.ListViewClipart.Name = "ListViewClipart"
        Me.ListViewClipart.Size = New System.Drawing.Size(350, 450)
        Me.ListViewClipart.TabIndex = 0
        Me.ListViewClipart.ViewType = Telerik.WinControls.UI.ListViewType.IconsView
        '
        'SplitPanel2
        '
        Me.SplitPanel2.Controls.Add(Me.RadPanelPictureBase)
        Me.SplitPanel2.Location = New System.Drawing.Point(356, 0)
        Me.SplitPanel2.Name = "SplitPanel2"
        Me.SplitPanel2.Size = New System.Drawing.Size(528, 450)
        Me.SplitPanel2.SizeInfo.MinimumSize = New System.Drawing.Size(120, 0)
        Me.SplitPanel2.TabIndex = 1
        Me.SplitPanel2.TabStop = False
        Me.SplitPanel2.Text = "SplitPanel2"
        '
        'RadPanelPictureBase
        '
        Me.RadPanelPictureBase.AutoScroll = True
        Me.RadPanelPictureBase.BackColor = System.Drawing.Color.White
        Me.RadPanelPictureBase.ContextMenuStrip = Me.MyContextMenuStrip
        Me.RadPanelPictureBase.Controls.Add(Me.PictureBoxPreview)
        Me.RadPanelPictureBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPanelPictureBase.Location = New System.Drawing.Point(0, 0)
        Me.RadPanelPictureBase.Name = "RadPanelPictureBase"
        Me.RadPanelPictureBase.Size = New System.Drawing.Size(528, 450)
        Me.RadPanelPictureBase.TabIndex = 0
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.RadSplitContainer1)
        Me.RadPanelBase.Controls.Add(Me.RadButtonOK)
        Me.RadPanelBase.Controls.Add(Me.RadButtonCancel)
        Me.RadPanelBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPanelBase.Location = New System.Drawing.Point(0, 90)
        Me.RadPanelBase.Name = "RadPanelBase"
        Me.RadPanelBase.Size = New System.Drawing.Size(900, 504)
        Me.RadPanelBase.TabIndex = 1
        '
        'RadButtonOK
        '
        Me.RadButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.RadButtonOK.Location = New System.Drawing.Point(666, 470)
        Me.RadButtonOK.Name = "RadButtonOK"
        Me.RadButtonOK.Size = New System.Drawing.Size(110, 24)
        Me.RadButtonOK.TabIndex = 1
        Me.RadButtonOK.Text = "OK"
        '
        'RadButtonCancel
        '
        Me.RadButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.RadButtonCancel.Location = New System.Drawing.Point(782, 470)
        Me.RadButtonCancel.Name = "RadButtonCancel"
        Me.RadButtonCancel.Size = New System.Drawing.Size(110, 24)
        Me.RadButtonCancel.TabIndex = 2
        Me.RadButtonCancel.Text = "Cancel"
        '
        'RadStatusStrip1
        '
        Me.RadStatusStrip1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadLabelElementWidth, Me.RadLabelElementHeight})
        Me.RadStatusStrip1.Location = New System.Drawing.Point(0, 594)
        Me.RadStatusStrip1.Name = "RadStatusStrip1"
        Me.RadStatusStrip1.Size = New System.Drawing.Size(900, 26)
        Me.RadStatusStrip1.TabIndex = 2
        '
        'RadLabelElementWidth
        '
        Me.RadLabelElementWidth.Margin = New System.Windows.Forms.Padding(1, 1, 12, 1)
        Me.RadLabelElementWidth.Name = "RadLabelElementWidth"
        Me.RadLabelElementWidth.Text = "Image width: 0"
        '
        'RadLabelElementHeight
        '
        Me.RadLabelElementHeight.Margin = New System.Windows.Forms.Padding(1)
        Me.RadLabelElementHeight.Name = "RadLabelElementHeight"
        Me.RadLabelElementHeight.Text = "Image height: 0"
        '
        'RadRibbonBar1
        '
        Me.RadRibbonBar1.CommandTabs.AddRange(New Telerik.WinControls.RadItem() {Me.RibbonTab1})
        Me.RadRibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RadRibbonBar1.Name = "RadRibbonBar1"
        Me.RadRibbonBar1.ShowExpandButton = False
        Me.RadRibbonBar1.Size = New System.Drawing.Size(900, 90)
        Me.RadRibbonBar1.TabIndex = 0
        Me.RadRibbonBar1.Text = "Picture Editor"
        CType(Me.RadRibbonBar1.GetChildAt(0).GetChildAt(2), Telerik.WinControls.UI.RadQuickAccessToolBar).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        CType(Me.RadRibbonBar1.GetChildAt(0).GetChildAt(3), Telerik.WinControls.UI.RadRibbonBarCaption).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        CType(Me.RadRibbonBar1.GetChildAt(0).GetChildAt(4).GetChildAt(0), Telerik.WinControls.UI.StripViewItemContainer).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        CType(Me.RadRibbonBar1.GetChildAt(0).GetChildAt(5), Telerik.WinControls.UI.RadApplicationMenuButtonElement).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'RibbonTab1
        '
        Me.RibbonTab1.IsSelected = True
        Me.RibbonTab1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup1, Me.RadRibbonBarGroup2, Me.RadRibbonBarGroup3, Me.RadRibbonBarGroup4})
        Me.RibbonTab1.Name = "RibbonTab1"
        Me.RibbonTab1.Text = "Home"
        Me.RibbonTab1.UseMnemonic = False
        '
        'RadRibbonBarGroup1
        '
        Me.RadRibbonBarGroup1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElementOpen, Me.RadButtonElementRefresh, Me.RadButtonElementReset})
        Me.RadRibbonBarGroup1.Name = "RadRibbonBarGroup1"
        Me.RadRibbonBarGroup1.Text = "Folder"
        '
        'RadButtonElementOpen
        '
        Me.RadButtonElementOpen.Image = My.Resources.Resources.Folder_Open_32x32_scale_100
        Me.RadButtonElementOpen.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementOpen.Name = "RadButtonElementOpen"
        Me.RadButtonElementOpen.Text = "Open"
        Me.RadButtonElementOpen.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        Me.RadButtonElementOpen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElementRefresh
        '
        Me.RadButtonElementRefresh.Image = My.Resources.Resources.Folder_Refresh_32x32_scale_100
        Me.RadButtonElementRefresh.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementRefresh.Name = "RadButtonElementRefresh"
        Me.RadButtonElementRefresh.Text = "Refresh"
        Me.RadButtonElementRefresh.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        Me.RadButtonElementRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElementReset
        '
        Me.RadButtonElementReset.Image = My.Resources.Resources.Folder_Reset
        Me.RadButtonElementReset.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementReset.Name = "RadButtonElementReset"
        Me.RadButtonElementReset.Text = "Reset"
        Me.RadButtonElementReset.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        Me.RadButtonElementReset.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup2
        '
        Me.RadRibbonBarGroup2.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElementPaste, Me.RadButtonElementCut, Me.RadButtonElementCopy, Me.RadButtonElementDelete})
        Me.RadRibbonBarGroup2.Name = "RadRibbonBarGroup2"
        Me.RadRibbonBarGroup2.Text = "Edit"
        '
        'RadButtonElementPaste
        '
        Me.RadButtonElementPaste.Image = My.Resources.Resources.Paste_32x32_scale_100
        Me.RadButtonElementPaste.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementPaste.Name = "RadButtonElementPaste"
        Me.RadButtonElementPaste.Text = "Paste"
        Me.RadButtonElementPaste.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        Me.RadButtonElementPaste.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElementCut
        '
        Me.RadButtonElementCut.DisabledImage = My.Resources.Resources.Cut_32x32_scale_100_disabled
        Me.RadButtonElementCut.Image = My.Resources.Resources.Cut_32x32_scale_100
        Me.RadButtonElementCut.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementCut.Name = "RadButtonElementCut"
        Me.RadButtonElementCut.Text = "Cut"
        Me.RadButtonElementCut.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        Me.RadButtonElementCut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElementCopy
        '
        Me.RadButtonElementCopy.DisabledImage = My.Resources.Resources.Copy_32x32_scale_100_disabled
        Me.RadButtonElementCopy.Image = My.Resources.Resources.Copy_32x32_scale_100
        Me.RadButtonElementCopy.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementCopy.Name = "RadButtonElementCopy"
        Me.RadButtonElementCopy.Text = "Copy"
        Me.RadButtonElementCopy.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        Me.RadButtonElementCopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElementDelete
        '
        Me.RadButtonElementDelete.DisabledImage = My.Resources.Resources.Delete_Red_32x32_scale_100_disabled
        Me.RadButtonElementDelete.Image = My.Resources.Resources.Delete_Red_32x32_scale_100
        Me.RadButtonElementDelete.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementDelete.Name = "RadButtonElementDelete"
        Me.RadButtonElementDelete.Text = "Delete"
        Me.RadButtonElementDelete.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        Me.RadButtonElementDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup3
        '
        Me.RadRibbonBarGroup3.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElementIncrease, Me.RadButtonElementDecrease, Me.RadButtonElementEdit})
        Me.RadRibbonBarGroup3.Name = "RadRibbonBarGroup3"
        Me.RadRibbonBarGroup3.Text = "Size"
        '
        'RadButtonElementIncrease
        '
        Me.RadButtonElementIncrease.Image = My.Resources.Resources.Plus_32x32_scale_100
        Me.RadButtonElementIncrease.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementIncrease.Name = "RadButtonElementIncrease"
        Me.RadButtonElementIncrease.Text = "Increase"
        Me.RadButtonElementIncrease.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        Me.RadButtonElementIncrease.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElementDecrease
        '
        Me.RadButtonElementDecrease.Image = My.Resources.Resources.Minus_32x32_scale_100
        Me.RadButtonElementDecrease.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementDecrease.Name = "RadButtonElementDecrease"
        Me.RadButtonElementDecrease.Text = "Decrease"
        Me.RadButtonElementDecrease.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        Me.RadButtonElementDecrease.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElementEdit
        '
        Me.RadButtonElementEdit.Image = My.Resources.Resources.Image_Edit_32x32_scale_100
        Me.RadButtonElementEdit.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementEdit.Name = "RadButtonElementEdit"
        Me.RadButtonElementEdit.Text = "Edit Size"
        Me.RadButtonElementEdit.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        Me.RadButtonElementEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup4
        '
        Me.RadRibbonBarGroup4.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElementOptions})
        Me.RadRibbonBarGroup4.Name = "RadRibbonBarGroup4"
        Me.RadRibbonBarGroup4.Text = "Options"
        '
        'RadButtonElementOptions
        '
        Me.RadButtonElementOptions.Image = My.Resources.Resources.Settings_32x32_scale_100
        Me.RadButtonElementOptions.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElementOptions.Name = "RadButtonElementOptions"
        Me.RadButtonElementOptions.Text = "Options"
        Me.RadButtonElementOptions.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        Me.RadButtonElementOptions.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'FormPictureEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.RadButtonCancel
        Me.ClientSize = New System.Drawing.Size(900, 620)
        Me.Controls.Add(Me.RadPanelBase)
        Me.Controls.Add(Me.RadStatusStrip1)
        Me.Controls.Add(Me.RadRibbonBar1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 400)
        Me.Name = "FormPictureEditor"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Picture Editor"
        Me.MyContextMenuStrip.ResumeLayout(False)
        CType(Me.PictureBoxPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadSplitContainer1.ResumeLayout(False)
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel1.ResumeLayout(False)
        CType(Me.ListViewClipart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel2.ResumeLayout(False)
        CType(Me.RadPanelPictureBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelPictureBase.ResumeLayout(False)
        Me.RadPanelPictureBase.PerformLayout()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        CType(Me.RadButtonOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadStatusStrip1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadRibbonBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents MyContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuItemCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuItemCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuItemPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuItemDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBoxPreview As System.Windows.Forms.PictureBox
    Friend WithEvents RadSplitContainer1 As MyRadSplitContainer
    Friend WithEvents SplitPanel1 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents SplitPanel2 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents ListViewClipart As Telerik.WinControls.UI.RadListView
    Friend WithEvents RadPanelBase As MyRadPanel
    Friend WithEvents RadStatusStrip1 As Telerik.WinControls.UI.RadStatusStrip
    Friend WithEvents RadLabelElementWidth As Telerik.WinControls.UI.RadLabelElement
    Friend WithEvents RadLabelElementHeight As Telerik.WinControls.UI.RadLabelElement
    Friend WithEvents RadButtonCancel As MyRadButton
    Friend WithEvents RadButtonOK As MyRadButton
    Friend WithEvents RadPanelPictureBase As MyRadPanel
    Friend WithEvents RadRibbonBar1 As Telerik.WinControls.UI.RadRibbonBar
    Friend WithEvents RibbonTab1 As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents RadRibbonBarGroup1 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadButtonElementOpen As MyRibbonButtonElement
    Friend WithEvents RadButtonElementRefresh As MyRibbonButtonElement
    Friend WithEvents RadButtonElementReset As MyRibbonButtonElement
    Friend WithEvents RadRibbonBarGroup2 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadButtonElementPaste As MyRibbonButtonElement
    Friend WithEvents RadButtonElementCut As MyRibbonButtonElement
    Friend WithEvents RadButtonElementCopy As MyRibbonButtonElement
    Friend WithEvents RadButtonElementDelete As MyRibbonButtonElement
    Friend WithEvents RadRibbonBarGroup3 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadButtonElementIncrease As MyRibbonButtonElement
    Friend WithEvents RadButtonElementDecrease As MyRibbonButtonElement
    Friend WithEvents RadButtonElementEdit As MyRibbonButtonElement
    Friend WithEvents RadRibbonBarGroup4 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadButtonElementOptions As MyRibbonButtonElement
End Class
End Namespace
