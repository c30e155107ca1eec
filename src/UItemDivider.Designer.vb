<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UItemDivider
    Inherits ZallaLor.RalleFen.UDesignItem

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelLine = New ZallaLor.RalleFen.MyRadPanel()
        Me.LabelUsage = New Telerik.WinControls.UI.RadLabel()
        Me.RadCollapsiblePanel1 = New Telerik.WinControls.UI.RadCollapsiblePanel()
        Me.RadPropertyGrid1 = New Telerik.WinControls.UI.RadPropertyGrid()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.PanelLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelUsage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCollapsiblePanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadCollapsiblePanel1.PanelContainer.SuspendLayout()
        Me.RadCollapsiblePanel1.SuspendLayout()
        CType(Me.RadPropertyGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.RadCollapsiblePanel1)
        Me.RadPanelBase.Controls.Add(Me.LabelUsage)
        Me.RadPanelBase.Controls.Add(Me.PanelLine)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.PanelLine, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.LabelUsage, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.RadCollapsiblePanel1, 0)
        '
        'PanelLine
        '
        Me.PanelLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelLine.BackColor = System.Drawing.Color.Gray
        Me.PanelLine.Location = New System.Drawing.Point(16, 60)
        Me.PanelLine.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelLine.Name = "PanelLine"
        Me.PanelLine.RootElement.EnableElementShadow = False
        Me.PanelLine.Size = New System.Drawing.Size(468, 4)
        Me.PanelLine.TabIndex = 0
        '
        'LabelUsage
        '
        Me.LabelUsage.Location = New System.Drawing.Point(16, 73)
        Me.LabelUsage.Name = "LabelUsage"
        Me.LabelUsage.Size = New System.Drawing.Size(208, 18)
        Me.LabelUsage.TabIndex = 104
        Me.LabelUsage.Text = "Usage: test document and answer sheet."
        '
        'RadCollapsiblePanel1
        '
        Me.RadCollapsiblePanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadCollapsiblePanel1.BackColor = System.Drawing.Color.Transparent
        Me.RadCollapsiblePanel1.HeaderText = "Use these settings for this instance"
        Me.RadCollapsiblePanel1.IsExpanded = False
        Me.RadCollapsiblePanel1.Location = New System.Drawing.Point(16, 104)
        Me.RadCollapsiblePanel1.Name = "RadCollapsiblePanel1"
        Me.RadCollapsiblePanel1.OwnerBoundsCache = New System.Drawing.Rectangle(16, 104, 468, 266)
        '
        'RadCollapsiblePanel1.PanelContainer
        '
        Me.RadCollapsiblePanel1.PanelContainer.Controls.Add(Me.RadPropertyGrid1)
        Me.RadCollapsiblePanel1.PanelContainer.Size = New System.Drawing.Size(0, 0)
        Me.RadCollapsiblePanel1.RootElement.EnableElementShadow = False
        Me.RadCollapsiblePanel1.Size = New System.Drawing.Size(468, 23)
        Me.RadCollapsiblePanel1.TabIndex = 133
        '
        'RadPropertyGrid1
        '
        Me.RadPropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPropertyGrid1.HelpBarHeight = 60.0!
        Me.RadPropertyGrid1.ItemHeight = 28
        Me.RadPropertyGrid1.ItemIndent = 28
        Me.RadPropertyGrid1.Location = New System.Drawing.Point(0, 0)
        Me.RadPropertyGrid1.Name = "RadPropertyGrid1"
        Me.RadPropertyGrid1.Size = New System.Drawing.Size(0, 0)
        Me.RadPropertyGrid1.TabIndex = 0
        CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.PropertyGridTableElement).ItemHeight = 28
        CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.PropertyGridTableElement).ItemIndent = 28
        CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.PropertyGridTableElement).BorderWidth = 0.0!
        CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(2), Telerik.WinControls.UI.PropertyGridHelpElement).BorderWidth = 0.0!
        '
        'UItemDivider
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemDivider"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.PanelLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelUsage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadCollapsiblePanel1.PanelContainer.ResumeLayout(False)
        CType(Me.RadCollapsiblePanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadCollapsiblePanel1.ResumeLayout(False)
        CType(Me.RadPropertyGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelUsage As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PanelLine As MyRadPanel
    Friend WithEvents RadCollapsiblePanel1 As Telerik.WinControls.UI.RadCollapsiblePanel
    Friend WithEvents RadPropertyGrid1 As Telerik.WinControls.UI.RadPropertyGrid

End Class
