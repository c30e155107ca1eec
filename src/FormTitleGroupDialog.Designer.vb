Imports Telerik.WinControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormTitleGroupDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                components?.Dispose()
                _myTitleGroup?.Dispose()
                ' On OK the caller takes the properties over, so they are kept.
                If DialogResult <> DialogResult.OK Then _myTitleGroupProperties?.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.RadPanel1 = New MyRadPanel()
        Me.RadPropertyGrid1 = New Telerik.WinControls.UI.RadPropertyGrid()
        Me.RadCommandBarOptions = New Telerik.WinControls.UI.RadCommandBar()
        Me.CommandBarRowElement1 = New Telerik.WinControls.UI.CommandBarRowElement()
        Me.CommandBarStripElementOptions = New Telerik.WinControls.UI.CommandBarStripElement()
        Me.CommandBarButtonCollapseAll = New MyCommandBarButton()
        Me.CommandBarButtonExpandAll = New MyCommandBarButton()
        Me.CommandBarSeparator1 = New Telerik.WinControls.UI.CommandBarSeparator()
        Me.CommandBarButtonSaveOptions = New MyCommandBarButton()
        Me.CommandBarButtonApplyOptions = New MyCommandBarButton()
        Me.CommandBarSeparator2 = New Telerik.WinControls.UI.CommandBarSeparator()
        Me.CommandBarToggleButtonSaveOnClose = New MyCommandBarToggleButton()
        Me.PanelPictureBox = New MyRadPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ButtonOk = New MyRadButton()
        Me.ButtonCancel = New MyRadButton()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel1.SuspendLayout()
        CType(Me.RadPropertyGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCommandBarOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPictureBox.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.RadPanel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelPictureBox, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(718, 489)
        Me.TableLayoutPanel1.TabIndex = 45
        '
        'RadPanel1
        '
        Me.RadPanel1.Controls.Add(Me.RadPropertyGrid1)
        Me.RadPanel1.Controls.Add(Me.RadCommandBarOptions)
        Me.RadPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPanel1.Location = New System.Drawing.Point(0, 171)
        Me.RadPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.RadPanel1.Name = "RadPanel1"
        Me.RadPanel1.RootElement.EnableElementShadow = False
        Me.RadPanel1.Size = New System.Drawing.Size(718, 318)
        Me.RadPanel1.TabIndex = 0
        '
        'RadPropertyGrid1
        '
        Me.RadPropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPropertyGrid1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadPropertyGrid1.ItemHeight = 25
        Me.RadPropertyGrid1.ItemIndent = 28
        Me.RadPropertyGrid1.Location = New System.Drawing.Point(0, 56)
        Me.RadPropertyGrid1.Name = "RadPropertyGrid1"
        Me.RadPropertyGrid1.PropertySort = System.Windows.Forms.PropertySort.Categorized
        Me.RadPropertyGrid1.Size = New System.Drawing.Size(718, 262)
        Me.RadPropertyGrid1.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.RadPropertyGrid1.TabIndex = 33
        CType(CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.PropertyGridTableElement), Telerik.WinControls.UI.PropertyGridTableElement).ItemHeight = 25
        CType(CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.PropertyGridTableElement), Telerik.WinControls.UI.PropertyGridTableElement).ItemIndent = 28
        CType(CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(1), Telerik.WinControls.UI.RadScrollBarElement), Telerik.WinControls.UI.RadScrollBarElement).Visibility = Telerik.WinControls.ElementVisibility.Hidden
        CType(CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(1).GetChildAt(5), Telerik.WinControls.Primitives.BorderPrimitive), Telerik.WinControls.Primitives.BorderPrimitive).BottomWidth = 1.0!
        CType(CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(1).GetChildAt(5), Telerik.WinControls.Primitives.BorderPrimitive), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        '
        'RadCommandBarOptions
        '
        Me.RadCommandBarOptions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RadCommandBarOptions.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadCommandBarOptions.Location = New System.Drawing.Point(0, 0)
        Me.RadCommandBarOptions.Name = "RadCommandBarOptions"
        Me.RadCommandBarOptions.Rows.AddRange(New Telerik.WinControls.UI.CommandBarRowElement() {Me.CommandBarRowElement1})
        Me.RadCommandBarOptions.Size = New System.Drawing.Size(718, 56)
        Me.RadCommandBarOptions.TabIndex = 43
        '
        'CommandBarRowElement1
        '
        Me.CommandBarRowElement1.AutoSize = True
        Me.CommandBarRowElement1.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarRowElement1.MinSize = New System.Drawing.Size(25, 25)
        Me.CommandBarRowElement1.Name = "CommandBarRowElement1"
        Me.CommandBarRowElement1.ShowHorizontalLine = False
        Me.CommandBarRowElement1.Strips.AddRange(New Telerik.WinControls.UI.CommandBarStripElement() {Me.CommandBarStripElementOptions})
        Me.CommandBarRowElement1.Text = ""
        Me.CommandBarRowElement1.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarRowElement1.UseCompatibleTextRendering = False
        '
        'CommandBarStripElementOptions
        '
        Me.CommandBarStripElementOptions.AutoSize = True
        Me.CommandBarStripElementOptions.BorderBottomWidth = 0.0!
        Me.CommandBarStripElementOptions.BorderBoxStyle = Telerik.WinControls.BorderBoxStyle.FourBorders
        Me.CommandBarStripElementOptions.BorderLeftWidth = 0.0!
        Me.CommandBarStripElementOptions.BorderRightWidth = 0.0!
        Me.CommandBarStripElementOptions.BorderTopWidth = 0.0!
        Me.CommandBarStripElementOptions.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarStripElementOptions.DisplayName = "CommandBarStripElement1"
        Me.CommandBarStripElementOptions.EnableDragging = False
        Me.CommandBarStripElementOptions.Grip.Visibility = Telerik.WinControls.ElementVisibility.Hidden
        Me.CommandBarStripElementOptions.Items.AddRange(New Telerik.WinControls.UI.RadCommandBarBaseItem() {Me.CommandBarButtonCollapseAll, Me.CommandBarButtonExpandAll, Me.CommandBarSeparator1, Me.CommandBarButtonSaveOptions, Me.CommandBarButtonApplyOptions, Me.CommandBarSeparator2, Me.CommandBarToggleButtonSaveOnClose})
        Me.CommandBarStripElementOptions.Name = "CommandBarStripElementOptions"
        Me.CommandBarStripElementOptions.OverflowButton.Visibility = Telerik.WinControls.ElementVisibility.Hidden
        Me.CommandBarStripElementOptions.Padding = New System.Windows.Forms.Padding(0)
        Me.CommandBarStripElementOptions.StretchHorizontally = True
        Me.CommandBarStripElementOptions.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarStripElementOptions.UseCompatibleTextRendering = False
        CType(CType(Me.CommandBarStripElementOptions.GetChildAt(0), Telerik.WinControls.UI.RadCommandBarGrip), Telerik.WinControls.UI.RadCommandBarGrip).Visibility = Telerik.WinControls.ElementVisibility.Hidden
        CType(CType(Me.CommandBarStripElementOptions.GetChildAt(2), Telerik.WinControls.UI.RadCommandBarOverflowButton), Telerik.WinControls.UI.RadCommandBarOverflowButton).Visibility = Telerik.WinControls.ElementVisibility.Hidden
        '
        'CommandBarButtonCollapseAll
        '
        Me.CommandBarButtonCollapseAll.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonCollapseAll.DisplayName = "CommandBarButton1"
        Me.CommandBarButtonCollapseAll.Image = My.Resources.Resources.Collapse_All_16x16_scale_100
        Me.CommandBarButtonCollapseAll.Margin = New System.Windows.Forms.Padding(0)
        Me.CommandBarButtonCollapseAll.MaxSize = New System.Drawing.Size(28, 30)
        Me.CommandBarButtonCollapseAll.Name = "CommandBarButtonCollapseAll"
        Me.CommandBarButtonCollapseAll.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CommandBarButtonCollapseAll.Tag = "CollapseAll"
        Me.CommandBarButtonCollapseAll.Text = "Collapse All"
        Me.CommandBarButtonCollapseAll.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.CommandBarButtonCollapseAll.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonCollapseAll.UseCompatibleTextRendering = False
        '
        'CommandBarButtonExpandAll
        '
        Me.CommandBarButtonExpandAll.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonExpandAll.DisplayName = "CommandBarButton2"
        Me.CommandBarButtonExpandAll.Image = My.Resources.Resources.Expand_All_16x16_scale_100
        Me.CommandBarButtonExpandAll.Margin = New System.Windows.Forms.Padding(0)
        Me.CommandBarButtonExpandAll.MaxSize = New System.Drawing.Size(28, 30)
        Me.CommandBarButtonExpandAll.Name = "CommandBarButtonExpandAll"
        Me.CommandBarButtonExpandAll.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CommandBarButtonExpandAll.Tag = "ExpandAll"
        Me.CommandBarButtonExpandAll.Text = "Expand All"
        Me.CommandBarButtonExpandAll.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonExpandAll.ToolTipText = "Expand All"
        Me.CommandBarButtonExpandAll.UseCompatibleTextRendering = False
        '
        'CommandBarSeparator1
        '
        Me.CommandBarSeparator1.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator1.DisplayName = "CommandBarSeparator1"
        Me.CommandBarSeparator1.Name = "CommandBarSeparator1"
        Me.CommandBarSeparator1.Padding = New System.Windows.Forms.Padding(0)
        Me.CommandBarSeparator1.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator1.UseCompatibleTextRendering = False
        Me.CommandBarSeparator1.VisibleInOverflowMenu = False
        '
        'CommandBarButtonSaveOptions
        '
        Me.CommandBarButtonSaveOptions.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonSaveOptions.DisplayName = "CommandBarButton3"
        Me.CommandBarButtonSaveOptions.Image = My.Resources.Resources.Save_16x16_scale_100
        Me.CommandBarButtonSaveOptions.Margin = New System.Windows.Forms.Padding(0)
        Me.CommandBarButtonSaveOptions.MaxSize = New System.Drawing.Size(28, 30)
        Me.CommandBarButtonSaveOptions.Name = "CommandBarButtonSaveOptions"
        Me.CommandBarButtonSaveOptions.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CommandBarButtonSaveOptions.Tag = "Save"
        Me.CommandBarButtonSaveOptions.Text = "Save Options"
        Me.CommandBarButtonSaveOptions.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonSaveOptions.UseCompatibleTextRendering = False
        '
        'CommandBarButtonApplyOptions
        '
        Me.CommandBarButtonApplyOptions.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonApplyOptions.DisplayName = "CommandBarButton4"
        Me.CommandBarButtonApplyOptions.Image = My.Resources.Resources.Arrow_Down_Blue_5_16x16_scale_100
        Me.CommandBarButtonApplyOptions.Margin = New System.Windows.Forms.Padding(0)
        Me.CommandBarButtonApplyOptions.MaxSize = New System.Drawing.Size(28, 30)
        Me.CommandBarButtonApplyOptions.Name = "CommandBarButtonApplyOptions"
        Me.CommandBarButtonApplyOptions.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CommandBarButtonApplyOptions.Tag = "ArrowDownBlue5"
        Me.CommandBarButtonApplyOptions.Text = "Apply Options"
        Me.CommandBarButtonApplyOptions.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonApplyOptions.UseCompatibleTextRendering = False
        '
        'CommandBarSeparator2
        '
        Me.CommandBarSeparator2.DisplayName = "CommandBarSeparator2"
        Me.CommandBarSeparator2.Name = "CommandBarSeparator2"
        Me.CommandBarSeparator2.VisibleInOverflowMenu = False
        '
        'CommandBarToggleButtonSaveOnClose
        '
        Me.CommandBarToggleButtonSaveOnClose.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CommandBarToggleButtonSaveOnClose.DisplayName = "CommandBarToggleButton1"
        Me.CommandBarToggleButtonSaveOnClose.Image = My.Resources.Resources.Field_Yes_No_16x16_scale_100
        Me.CommandBarToggleButtonSaveOnClose.Margin = New System.Windows.Forms.Padding(0)
        Me.CommandBarToggleButtonSaveOnClose.MaxSize = New System.Drawing.Size(28, 30)
        Me.CommandBarToggleButtonSaveOnClose.Name = "CommandBarToggleButtonSaveOnClose"
        Me.CommandBarToggleButtonSaveOnClose.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CommandBarToggleButtonSaveOnClose.Tag = "FieldYesNo"
        Me.CommandBarToggleButtonSaveOnClose.Text = "Save options on close"
        Me.CommandBarToggleButtonSaveOnClose.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        '
        'PanelPictureBox
        '
        Me.PanelPictureBox.AutoScroll = True
        Me.PanelPictureBox.BackColor = System.Drawing.Color.White
        Me.PanelPictureBox.Controls.Add(Me.PictureBox1)
        Me.PanelPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.PanelPictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelPictureBox.Name = "PanelPictureBox"
        Me.PanelPictureBox.Padding = New System.Windows.Forms.Padding(12, 12, 12, 1)
        Me.PanelPictureBox.RootElement.EnableElementShadow = False
        Me.PanelPictureBox.Size = New System.Drawing.Size(718, 171)
        Me.PanelPictureBox.TabIndex = 0
        Me.PanelPictureBox.TabStop = False
        CType(CType(Me.PanelPictureBox.GetChildAt(0), Telerik.WinControls.UI.RadPanelElement), Telerik.WinControls.UI.RadPanelElement).Padding = New System.Windows.Forms.Padding(12, 12, 12, 1)
        CType(CType(Me.PanelPictureBox.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive), Telerik.WinControls.Primitives.BorderPrimitive).BoxStyle = Telerik.WinControls.BorderBoxStyle.FourBorders
        CType(CType(Me.PanelPictureBox.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive), Telerik.WinControls.Primitives.BorderPrimitive).LeftWidth = 0.0!
        CType(CType(Me.PanelPictureBox.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive), Telerik.WinControls.Primitives.BorderPrimitive).RightWidth = 0.0!
        CType(CType(Me.PanelPictureBox.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive), Telerik.WinControls.Primitives.BorderPrimitive).BottomWidth = 1.0!
        CType(CType(Me.PanelPictureBox.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive), Telerik.WinControls.Primitives.BorderPrimitive).BottomColor = System.Drawing.SystemColors.ControlDark
        CType(CType(Me.PanelPictureBox.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(694, 158)
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'ButtonOk
        '
        Me.ButtonOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.DisabledImage = Nothing
        Me.ButtonOk.EnabledImage = Nothing
        Me.ButtonOk.IsDisabled = False
        Me.ButtonOk.Location = New System.Drawing.Point(477, 511)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOk.TabIndex = 46
        Me.ButtonOk.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.DisabledImage = Nothing
        Me.ButtonCancel.EnabledImage = Nothing
        Me.ButtonCancel.IsDisabled = False
        Me.ButtonCancel.Location = New System.Drawing.Point(593, 511)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(110, 24)
        Me.ButtonCancel.TabIndex = 47
        Me.ButtonCancel.Text = "Cancel"
        '
        'FormTitleGroupDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(718, 549)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 500)
        Me.Name = "FormTitleGroupDialog"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 0, 60)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Title Group"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel1.ResumeLayout(False)
        Me.RadPanel1.PerformLayout()
        CType(Me.RadPropertyGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCommandBarOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPictureBox.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents RadPanel1 As MyRadPanel
    Friend WithEvents RadPropertyGrid1 As UI.RadPropertyGrid
    Friend WithEvents RadCommandBarOptions As UI.RadCommandBar
    Friend WithEvents CommandBarRowElement1 As UI.CommandBarRowElement
    Friend WithEvents CommandBarStripElementOptions As UI.CommandBarStripElement
    Friend WithEvents CommandBarButtonCollapseAll As MyCommandBarButton
    Friend WithEvents CommandBarButtonExpandAll As MyCommandBarButton
    Friend WithEvents CommandBarSeparator1 As UI.CommandBarSeparator
    Friend WithEvents CommandBarButtonSaveOptions As MyCommandBarButton
    Friend WithEvents CommandBarButtonApplyOptions As MyCommandBarButton
    Friend WithEvents CommandBarToggleButtonSaveOnClose As MyCommandBarToggleButton
    Friend WithEvents PanelPictureBox As MyRadPanel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ButtonOk As MyRadButton
    Friend WithEvents ButtonCancel As MyRadButton
    Friend WithEvents CommandBarSeparator2 As UI.CommandBarSeparator
End Class
