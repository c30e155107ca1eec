<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormReferenceEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridViewCheckBoxColumn3 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition3 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.RadGridView1 = New Telerik.WinControls.UI.RadGridView()
        Me.ContextMenuStripBasic = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CutToolStripMenuItemBasic = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItemBasic = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItemBasic = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItemBasic = New System.Windows.Forms.ToolStripMenuItem()
        Me.RadButtonCancel = New ZallaLor.RalleFen.MyRadButton()
        Me.RadButtonOk = New ZallaLor.RalleFen.MyRadButton()
        Me.RadPanel1 = New ZallaLor.RalleFen.MyRadPanel()
        Me.MyRadButtonDelete = New ZallaLor.RalleFen.MyRadButton()
        Me.RadButtonCheckSelected = New ZallaLor.RalleFen.MyRadButton()
        Me.RadButtonCheckAll = New ZallaLor.RalleFen.MyRadButton()
        CType(Me.RadGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGridView1.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripBasic.SuspendLayout()
        CType(Me.RadButtonCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel1.SuspendLayout()
        CType(Me.MyRadButtonDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonCheckSelected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonCheckAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadGridView1
        '
        Me.RadGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGridView1.Location = New System.Drawing.Point(1, 1)
        Me.RadGridView1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 100)
        '
        'RadGridView1.MasterTemplate
        '
        Me.RadGridView1.MasterTemplate.AllowColumnReorder = False
        Me.RadGridView1.MasterTemplate.AllowDeleteRow = False
        Me.RadGridView1.MasterTemplate.AllowRowResize = False
        Me.RadGridView1.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewCheckBoxColumn3.Checked = Telerik.WinControls.Enumerations.ToggleState.On
        GridViewCheckBoxColumn3.HeaderText = "Active"
        GridViewCheckBoxColumn3.MaxWidth = 60
        GridViewCheckBoxColumn3.MinWidth = 60
        GridViewCheckBoxColumn3.Name = "columnActive"
        GridViewCheckBoxColumn3.Width = 60
        GridViewTextBoxColumn2.HeaderText = "Reference"
        GridViewTextBoxColumn2.Name = "columnReference"
        GridViewTextBoxColumn2.Width = 233
        Me.RadGridView1.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewCheckBoxColumn3, GridViewTextBoxColumn2})
        Me.RadGridView1.MasterTemplate.EnableGrouping = False
        Me.RadGridView1.MasterTemplate.MultiSelect = True
        Me.RadGridView1.MasterTemplate.ViewDefinition = TableViewDefinition3
        Me.RadGridView1.Name = "RadGridView1"
        Me.RadGridView1.Size = New System.Drawing.Size(323, 329)
        Me.RadGridView1.TabIndex = 0
        '
        'ContextMenuStripBasic
        '
        Me.ContextMenuStripBasic.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItemBasic, Me.CopyToolStripMenuItemBasic, Me.PasteToolStripMenuItemBasic, Me.ToolStripSeparator2, Me.SelectAllToolStripMenuItemBasic})
        Me.ContextMenuStripBasic.Name = "ContextMenuStrip1"
        Me.ContextMenuStripBasic.Size = New System.Drawing.Size(123, 98)
        '
        'CutToolStripMenuItemBasic
        '
        Me.CutToolStripMenuItemBasic.Enabled = False
        Me.CutToolStripMenuItemBasic.Image = My.Resources.Resources.Cut_16x16_scale_100
        Me.CutToolStripMenuItemBasic.Name = "CutToolStripMenuItemBasic"
        Me.CutToolStripMenuItemBasic.Size = New System.Drawing.Size(122, 22)
        Me.CutToolStripMenuItemBasic.Tag = "Cut"
        Me.CutToolStripMenuItemBasic.Text = "Cut"
        '
        'CopyToolStripMenuItemBasic
        '
        Me.CopyToolStripMenuItemBasic.Enabled = False
        Me.CopyToolStripMenuItemBasic.Image = My.Resources.Resources.Copy_16x16_scale_100
        Me.CopyToolStripMenuItemBasic.Name = "CopyToolStripMenuItemBasic"
        Me.CopyToolStripMenuItemBasic.Size = New System.Drawing.Size(122, 22)
        Me.CopyToolStripMenuItemBasic.Tag = "Copy"
        Me.CopyToolStripMenuItemBasic.Text = "Copy"
        '
        'PasteToolStripMenuItemBasic
        '
        Me.PasteToolStripMenuItemBasic.Enabled = False
        Me.PasteToolStripMenuItemBasic.Image = My.Resources.Resources.Paste_16x16_scale_100
        Me.PasteToolStripMenuItemBasic.Name = "PasteToolStripMenuItemBasic"
        Me.PasteToolStripMenuItemBasic.Size = New System.Drawing.Size(122, 22)
        Me.PasteToolStripMenuItemBasic.Tag = "Paste"
        Me.PasteToolStripMenuItemBasic.Text = "Paste"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(119, 6)
        '
        'SelectAllToolStripMenuItemBasic
        '
        Me.SelectAllToolStripMenuItemBasic.Image = My.Resources.Resources.Select_All_16x16_scale_100
        Me.SelectAllToolStripMenuItemBasic.Name = "SelectAllToolStripMenuItemBasic"
        Me.SelectAllToolStripMenuItemBasic.Size = New System.Drawing.Size(122, 22)
        Me.SelectAllToolStripMenuItemBasic.Tag = "SelectAll"
        Me.SelectAllToolStripMenuItemBasic.Text = "Select All"
        '
        'RadButtonCancel
        '
        Me.RadButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.RadButtonCancel.DisabledImage = Nothing
        Me.RadButtonCancel.EnabledImage = Nothing
        Me.RadButtonCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadButtonCancel.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonCancel.ImageName = ""
        Me.RadButtonCancel.ImageSize = 16
        Me.RadButtonCancel.IsDisabled = False
        Me.RadButtonCancel.Location = New System.Drawing.Point(359, 146)
        Me.RadButtonCancel.Name = "RadButtonCancel"
        Me.RadButtonCancel.Size = New System.Drawing.Size(110, 24)
        Me.RadButtonCancel.TabIndex = 5
        Me.RadButtonCancel.Text = "&Cancel"
        '
        'RadButtonOk
        '
        Me.RadButtonOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.RadButtonOk.DisabledImage = Nothing
        Me.RadButtonOk.EnabledImage = Nothing
        Me.RadButtonOk.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadButtonOk.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonOk.ImageName = ""
        Me.RadButtonOk.ImageSize = 16
        Me.RadButtonOk.IsDisabled = False
        Me.RadButtonOk.Location = New System.Drawing.Point(359, 116)
        Me.RadButtonOk.Name = "RadButtonOk"
        Me.RadButtonOk.Size = New System.Drawing.Size(110, 24)
        Me.RadButtonOk.TabIndex = 4
        Me.RadButtonOk.Text = "&OK"
        '
        'RadPanel1
        '
        Me.RadPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadPanel1.Controls.Add(Me.RadGridView1)
        Me.RadPanel1.Location = New System.Drawing.Point(15, 15)
        Me.RadPanel1.Name = "RadPanel1"
        Me.RadPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.RadPanel1.RootElement.EnableElementShadow = False
        Me.RadPanel1.Size = New System.Drawing.Size(325, 331)
        Me.RadPanel1.TabIndex = 0
        CType(Me.RadPanel1.GetChildAt(0), Telerik.WinControls.UI.RadPanelElement).Padding = New System.Windows.Forms.Padding(1)
        '
        'MyRadButtonDelete
        '
        Me.MyRadButtonDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyRadButtonDelete.DisabledImage = Nothing
        Me.MyRadButtonDelete.EnabledImage = Nothing
        Me.MyRadButtonDelete.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MyRadButtonDelete.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MyRadButtonDelete.ImageName = ""
        Me.MyRadButtonDelete.ImageSize = 16
        Me.MyRadButtonDelete.IsDisabled = False
        Me.MyRadButtonDelete.Location = New System.Drawing.Point(359, 75)
        Me.MyRadButtonDelete.Name = "MyRadButtonDelete"
        Me.MyRadButtonDelete.Size = New System.Drawing.Size(110, 24)
        Me.MyRadButtonDelete.TabIndex = 3
        Me.MyRadButtonDelete.Text = "Delete Selected"
        '
        'RadButtonCheckSelected
        '
        Me.RadButtonCheckSelected.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButtonCheckSelected.DisabledImage = Nothing
        Me.RadButtonCheckSelected.EnabledImage = Nothing
        Me.RadButtonCheckSelected.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonCheckSelected.ImageName = ""
        Me.RadButtonCheckSelected.ImageSize = 16
        Me.RadButtonCheckSelected.IsDisabled = False
        Me.RadButtonCheckSelected.Location = New System.Drawing.Point(359, 45)
        Me.RadButtonCheckSelected.Name = "RadButtonCheckSelected"
        Me.RadButtonCheckSelected.Size = New System.Drawing.Size(110, 24)
        Me.RadButtonCheckSelected.TabIndex = 2
        Me.RadButtonCheckSelected.Tag = "0"
        Me.RadButtonCheckSelected.Text = "Check selected"
        '
        'RadButtonCheckAll
        '
        Me.RadButtonCheckAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButtonCheckAll.DisabledImage = Nothing
        Me.RadButtonCheckAll.EnabledImage = Nothing
        Me.RadButtonCheckAll.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonCheckAll.ImageName = ""
        Me.RadButtonCheckAll.ImageSize = 16
        Me.RadButtonCheckAll.IsDisabled = False
        Me.RadButtonCheckAll.Location = New System.Drawing.Point(359, 15)
        Me.RadButtonCheckAll.Name = "RadButtonCheckAll"
        Me.RadButtonCheckAll.Size = New System.Drawing.Size(110, 24)
        Me.RadButtonCheckAll.TabIndex = 1
        Me.RadButtonCheckAll.Tag = "0"
        Me.RadButtonCheckAll.Text = "Check all"
        '
        'FormReferenceEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.RadButtonCancel
        Me.ClientSize = New System.Drawing.Size(484, 361)
        Me.Controls.Add(Me.RadButtonCheckSelected)
        Me.Controls.Add(Me.RadButtonCheckAll)
        Me.Controls.Add(Me.MyRadButtonDelete)
        Me.Controls.Add(Me.RadPanel1)
        Me.Controls.Add(Me.RadButtonCancel)
        Me.Controls.Add(Me.RadButtonOk)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(420, 400)
        Me.Name = "FormReferenceEditor"
        Me.Padding = New System.Windows.Forms.Padding(12)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "References"
        CType(Me.RadGridView1.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripBasic.ResumeLayout(False)
        CType(Me.RadButtonCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel1.ResumeLayout(False)
        CType(Me.MyRadButtonDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonCheckSelected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonCheckAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadGridView1 As Telerik.WinControls.UI.RadGridView
    Friend WithEvents RadButtonCancel As MyRadButton
    Friend WithEvents RadButtonOk As MyRadButton
    Friend WithEvents RadPanel1 As MyRadPanel
    Friend WithEvents ContextMenuStripBasic As ContextMenuStrip
    Friend WithEvents CutToolStripMenuItemBasic As ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItemBasic As ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItemBasic As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItemBasic As ToolStripMenuItem
    Friend WithEvents MyRadButtonDelete As MyRadButton
    Friend WithEvents RadButtonCheckSelected As MyRadButton
    Friend WithEvents RadButtonCheckAll As MyRadButton
End Class
