<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSymbols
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
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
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
        Dim GridViewTextBoxColumn17 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn18 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn19 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.PanelEx1 = New Telerik.WinControls.UI.RadPanel()
        Me.RadGridView1 = New Telerik.WinControls.UI.RadGridView()
        Me.RadTextBoxSelection = New Telerik.WinControls.UI.RadTextBox()
        Me.RadDropDownListGroupBy = New Telerik.WinControls.UI.RadDropDownList()
        Me.RadButtonCancel = New ZallaLor.RalleFen.MyRadButton()
        Me.RadButtonOk = New ZallaLor.RalleFen.MyRadButton()
        Me.RadLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.RadLabel2 = New Telerik.WinControls.UI.RadLabel()
        CType(Me.PanelEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        CType(Me.RadGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGridView1.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadTextBoxSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListGroupBy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.Controls.Add(Me.RadGridView1)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Padding = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.PanelEx1.Size = New System.Drawing.Size(646, 344)
        Me.PanelEx1.TabIndex = 0
        '
        'RadGridView1
        '
        Me.RadGridView1.AutoSizeRows = True
        Me.RadGridView1.BeginEditMode = Telerik.WinControls.RadGridViewBeginEditMode.BeginEditProgrammatically
        Me.RadGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGridView1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadGridView1.Location = New System.Drawing.Point(0, 1)
        '
        '
        '
        Me.RadGridView1.MasterTemplate.AllowAddNewRow = False
        Me.RadGridView1.MasterTemplate.AllowCellContextMenu = False
        Me.RadGridView1.MasterTemplate.AllowColumnChooser = False
        Me.RadGridView1.MasterTemplate.AllowColumnHeaderContextMenu = False
        Me.RadGridView1.MasterTemplate.AllowColumnReorder = False
        Me.RadGridView1.MasterTemplate.AllowColumnResize = False
        Me.RadGridView1.MasterTemplate.AllowDeleteRow = False
        Me.RadGridView1.MasterTemplate.AllowDragToGroup = False
        Me.RadGridView1.MasterTemplate.AllowEditRow = False
        Me.RadGridView1.MasterTemplate.AllowRowHeaderContextMenu = False
        GridViewTextBoxColumn1.HeaderText = "column1"
        GridViewTextBoxColumn1.Name = "column1"
        GridViewTextBoxColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn1.Width = 34
        GridViewTextBoxColumn2.HeaderText = "column2"
        GridViewTextBoxColumn2.Name = "column2"
        GridViewTextBoxColumn2.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn2.Width = 34
        GridViewTextBoxColumn3.HeaderText = "column3"
        GridViewTextBoxColumn3.Name = "column3"
        GridViewTextBoxColumn3.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn3.Width = 34
        GridViewTextBoxColumn4.HeaderText = "column4"
        GridViewTextBoxColumn4.Name = "column4"
        GridViewTextBoxColumn4.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn4.Width = 34
        GridViewTextBoxColumn5.HeaderText = "column5"
        GridViewTextBoxColumn5.Name = "column5"
        GridViewTextBoxColumn5.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn5.Width = 34
        GridViewTextBoxColumn6.HeaderText = "column6"
        GridViewTextBoxColumn6.Name = "column6"
        GridViewTextBoxColumn6.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn6.Width = 34
        GridViewTextBoxColumn7.HeaderText = "column7"
        GridViewTextBoxColumn7.Name = "column7"
        GridViewTextBoxColumn7.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn7.Width = 34
        GridViewTextBoxColumn8.HeaderText = "column8"
        GridViewTextBoxColumn8.Name = "column8"
        GridViewTextBoxColumn8.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn8.Width = 34
        GridViewTextBoxColumn9.HeaderText = "column9"
        GridViewTextBoxColumn9.Name = "column9"
        GridViewTextBoxColumn9.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn9.Width = 34
        GridViewTextBoxColumn10.HeaderText = "column10"
        GridViewTextBoxColumn10.Name = "column10"
        GridViewTextBoxColumn10.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn10.Width = 34
        GridViewTextBoxColumn11.HeaderText = "column11"
        GridViewTextBoxColumn11.Name = "column11"
        GridViewTextBoxColumn11.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn11.Width = 34
        GridViewTextBoxColumn12.HeaderText = "column12"
        GridViewTextBoxColumn12.Name = "column12"
        GridViewTextBoxColumn12.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn12.Width = 34
        GridViewTextBoxColumn13.HeaderText = "column13"
        GridViewTextBoxColumn13.Name = "column13"
        GridViewTextBoxColumn13.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn13.Width = 34
        GridViewTextBoxColumn14.HeaderText = "column14"
        GridViewTextBoxColumn14.Name = "column14"
        GridViewTextBoxColumn14.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn14.Width = 34
        GridViewTextBoxColumn15.HeaderText = "column15"
        GridViewTextBoxColumn15.Name = "column15"
        GridViewTextBoxColumn15.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn15.Width = 34
        GridViewTextBoxColumn16.HeaderText = "column16"
        GridViewTextBoxColumn16.Name = "column16"
        GridViewTextBoxColumn16.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn16.Width = 34
        GridViewTextBoxColumn17.HeaderText = "column17"
        GridViewTextBoxColumn17.Name = "column17"
        GridViewTextBoxColumn17.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn17.Width = 34
        GridViewTextBoxColumn18.HeaderText = "column18"
        GridViewTextBoxColumn18.Name = "column18"
        GridViewTextBoxColumn18.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn18.Width = 34
        GridViewTextBoxColumn19.HeaderText = "column19"
        GridViewTextBoxColumn19.Name = "column19"
        GridViewTextBoxColumn19.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn19.Width = 34
        Me.RadGridView1.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewTextBoxColumn7, GridViewTextBoxColumn8, GridViewTextBoxColumn9, GridViewTextBoxColumn10, GridViewTextBoxColumn11, GridViewTextBoxColumn12, GridViewTextBoxColumn13, GridViewTextBoxColumn14, GridViewTextBoxColumn15, GridViewTextBoxColumn16, GridViewTextBoxColumn17, GridViewTextBoxColumn18, GridViewTextBoxColumn19})
        Me.RadGridView1.MasterTemplate.EnableGrouping = False
        Me.RadGridView1.MasterTemplate.EnableSorting = False
        Me.RadGridView1.MasterTemplate.SelectionMode = Telerik.WinControls.UI.GridViewSelectionMode.CellSelect
        Me.RadGridView1.MasterTemplate.ShowColumnHeaders = False
        Me.RadGridView1.MasterTemplate.ShowRowHeaderColumn = False
        Me.RadGridView1.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.RadGridView1.Name = "RadGridView1"
        Me.RadGridView1.Size = New System.Drawing.Size(646, 342)
        Me.RadGridView1.TabIndex = 0
        '
        'RadTextBoxSelection
        '
        Me.RadTextBoxSelection.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadTextBoxSelection.Location = New System.Drawing.Point(376, 361)
        Me.RadTextBoxSelection.Name = "RadTextBoxSelection"
        Me.RadTextBoxSelection.Size = New System.Drawing.Size(262, 25)
        Me.RadTextBoxSelection.TabIndex = 4
        '
        'RadDropDownListGroupBy
        '
        Me.RadDropDownListGroupBy.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.RadDropDownListGroupBy.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadDropDownListGroupBy.Location = New System.Drawing.Point(99, 363)
        Me.RadDropDownListGroupBy.Name = "RadDropDownListGroupBy"
        Me.RadDropDownListGroupBy.Size = New System.Drawing.Size(125, 24)
        Me.RadDropDownListGroupBy.TabIndex = 2
        Me.RadDropDownListGroupBy.Text = "RadDropDownList1"
        '
        'RadButtonCancel
        '
        Me.RadButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.RadButtonCancel.DisabledImage = Nothing
        Me.RadButtonCancel.EnabledImage = Nothing
        Me.RadButtonCancel.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonCancel.ImageName = ""
        Me.RadButtonCancel.ImageSize = 16
        Me.RadButtonCancel.IsDisabled = False
        Me.RadButtonCancel.Location = New System.Drawing.Point(528, 418)
        Me.RadButtonCancel.Name = "RadButtonCancel"
        Me.RadButtonCancel.Size = New System.Drawing.Size(110, 24)
        Me.RadButtonCancel.TabIndex = 6
        Me.RadButtonCancel.Text = "&Cancel"
        Me.RadButtonCancel.ThemeName = "Windows8"
        '
        'RadButtonOk
        '
        Me.RadButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.RadButtonOk.DisabledImage = Nothing
        Me.RadButtonOk.EnabledImage = Nothing
        Me.RadButtonOk.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonOk.ImageName = ""
        Me.RadButtonOk.ImageSize = 16
        Me.RadButtonOk.IsDisabled = False
        Me.RadButtonOk.Location = New System.Drawing.Point(412, 418)
        Me.RadButtonOk.Name = "RadButtonOk"
        Me.RadButtonOk.Size = New System.Drawing.Size(110, 24)
        Me.RadButtonOk.TabIndex = 5
        Me.RadButtonOk.Text = "&Insert"
        Me.RadButtonOk.ThemeName = "Windows8"
        '
        'RadLabel1
        '
        Me.RadLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadLabel1.Location = New System.Drawing.Point(33, 364)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.Size = New System.Drawing.Size(60, 19)
        Me.RadLabel1.TabIndex = 1
        Me.RadLabel1.Text = "Group by:"
        '
        'RadLabel2
        '
        Me.RadLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadLabel2.Location = New System.Drawing.Point(267, 364)
        Me.RadLabel2.Name = "RadLabel2"
        Me.RadLabel2.Size = New System.Drawing.Size(103, 19)
        Me.RadLabel2.TabIndex = 3
        Me.RadLabel2.Text = "Selected symbols:"
        '
        'FormSymbols
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.RadButtonCancel
        Me.ClientSize = New System.Drawing.Size(646, 454)
        Me.Controls.Add(Me.RadLabel2)
        Me.Controls.Add(Me.RadLabel1)
        Me.Controls.Add(Me.RadButtonCancel)
        Me.Controls.Add(Me.RadButtonOk)
        Me.Controls.Add(Me.RadDropDownListGroupBy)
        Me.Controls.Add(Me.RadTextBoxSelection)
        Me.Controls.Add(Me.PanelEx1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSymbols"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Symbols"
        CType(Me.PanelEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        CType(Me.RadGridView1.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadTextBoxSelection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListGroupBy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelEx1 As Telerik.WinControls.UI.RadPanel
    Friend WithEvents RadGridView1 As Telerik.WinControls.UI.RadGridView
    Friend WithEvents RadTextBoxSelection As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents RadDropDownListGroupBy As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents RadButtonCancel As ZallaLor.RalleFen.MyRadButton
    Friend WithEvents RadButtonOk As ZallaLor.RalleFen.MyRadButton
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel2 As Telerik.WinControls.UI.RadLabel
End Class
