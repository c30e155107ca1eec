<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UPagedView
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.RadPropertyGrid1 = New Telerik.WinControls.UI.RadPropertyGrid()
        Me.FlowLayoutPanelButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.ButtonTitleGroup = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonPageSetup = New ZallaLor.RalleFen.MyRadButton()
        Me.RadDropDownListProperties = New Telerik.WinControls.UI.RadDropDownList()
        Me.PanelPages = New System.Windows.Forms.Panel()
        Me.PictureBoxPages = New System.Windows.Forms.PictureBox()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.RadPropertyGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanelButtons.SuspendLayout()
        CType(Me.ButtonTitleGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonPageSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPages.SuspendLayout()
        CType(Me.PictureBoxPages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.RadPropertyGrid1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.FlowLayoutPanelButtons)
        Me.SplitContainer1.Panel1.Controls.Add(Me.RadDropDownListProperties)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.PanelPages)
        Me.SplitContainer1.Size = New System.Drawing.Size(886, 560)
        Me.SplitContainer1.SplitterDistance = 320
        Me.SplitContainer1.TabIndex = 0
        Me.SplitContainer1.TabStop = False
        '
        'RadPropertyGrid1
        '
        Me.RadPropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPropertyGrid1.HelpBarHeight = 60.0!
        Me.RadPropertyGrid1.ItemHeight = 27
        Me.RadPropertyGrid1.ItemIndent = 28
        Me.RadPropertyGrid1.Location = New System.Drawing.Point(0, 64)
        Me.RadPropertyGrid1.Name = "RadPropertyGrid1"
        Me.RadPropertyGrid1.Size = New System.Drawing.Size(320, 496)
        Me.RadPropertyGrid1.TabIndex = 2
        '
        'FlowLayoutPanelButtons
        '
        Me.FlowLayoutPanelButtons.AutoSize = True
        Me.FlowLayoutPanelButtons.Controls.Add(Me.ButtonTitleGroup)
        Me.FlowLayoutPanelButtons.Controls.Add(Me.ButtonPageSetup)
        Me.FlowLayoutPanelButtons.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanelButtons.Location = New System.Drawing.Point(0, 26)
        Me.FlowLayoutPanelButtons.Name = "FlowLayoutPanelButtons"
        Me.FlowLayoutPanelButtons.Size = New System.Drawing.Size(320, 38)
        Me.FlowLayoutPanelButtons.TabIndex = 1
        '
        'ButtonTitleGroup
        '
        Me.ButtonTitleGroup.Location = New System.Drawing.Point(3, 3)
        Me.ButtonTitleGroup.Name = "ButtonTitleGroup"
        Me.ButtonTitleGroup.Size = New System.Drawing.Size(110, 30)
        Me.ButtonTitleGroup.TabIndex = 0
        Me.ButtonTitleGroup.Text = "Title Group..."
        '
        'ButtonPageSetup
        '
        Me.ButtonPageSetup.Location = New System.Drawing.Point(119, 3)
        Me.ButtonPageSetup.Name = "ButtonPageSetup"
        Me.ButtonPageSetup.Size = New System.Drawing.Size(110, 30)
        Me.ButtonPageSetup.TabIndex = 1
        Me.ButtonPageSetup.Text = "Page Setup..."
        '
        'RadDropDownListProperties
        '
        Me.RadDropDownListProperties.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadDropDownListProperties.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.RadDropDownListProperties.Location = New System.Drawing.Point(0, 0)
        Me.RadDropDownListProperties.Name = "RadDropDownListProperties"
        Me.RadDropDownListProperties.Size = New System.Drawing.Size(320, 26)
        Me.RadDropDownListProperties.TabIndex = 0
        '
        'PanelPages
        '
        Me.PanelPages.AutoScroll = True
        Me.PanelPages.BackColor = System.Drawing.Color.Gray
        Me.PanelPages.Controls.Add(Me.PictureBoxPages)
        Me.PanelPages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPages.Location = New System.Drawing.Point(0, 0)
        Me.PanelPages.Name = "PanelPages"
        Me.PanelPages.Size = New System.Drawing.Size(562, 560)
        Me.PanelPages.TabIndex = 0
        '
        'PictureBoxPages
        '
        Me.PictureBoxPages.BackColor = System.Drawing.Color.Gray
        Me.PictureBoxPages.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxPages.Name = "PictureBoxPages"
        Me.PictureBoxPages.Size = New System.Drawing.Size(562, 560)
        Me.PictureBoxPages.TabIndex = 0
        Me.PictureBoxPages.TabStop = False
        '
        'UPagedView
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.SplitContainer1)
        Me.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "UPagedView"
        Me.Size = New System.Drawing.Size(886, 560)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.RadPropertyGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanelButtons.ResumeLayout(False)
        CType(Me.ButtonTitleGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonPageSetup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPages.ResumeLayout(False)
        CType(Me.PictureBoxPages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents RadPropertyGrid1 As Telerik.WinControls.UI.RadPropertyGrid
    Friend WithEvents FlowLayoutPanelButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ButtonTitleGroup As MyRadButton
    Friend WithEvents ButtonPageSetup As MyRadButton
    Friend WithEvents RadDropDownListProperties As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents PanelPages As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxPages As System.Windows.Forms.PictureBox

End Class
