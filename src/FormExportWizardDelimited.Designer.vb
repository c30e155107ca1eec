<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormExportWizardDelimited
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
        Dim RadListDataItem21 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem22 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem23 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem24 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem25 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem26 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Me.LabelX1 = New Telerik.WinControls.UI.RadLabel()
        Me.LabelX2 = New Telerik.WinControls.UI.RadLabel()
        Me.ButtonCancel = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonExport = New ZallaLor.RalleFen.MyRadButton()
        Me.RadCheckedListBox1 = New Telerik.WinControls.UI.RadCheckedListBox()
        Me.RadDropDownList1 = New Telerik.WinControls.UI.RadDropDownList()
        Me.RadPanel1 = New ZallaLor.RalleFen.MyRadPanel()
        Me.RadButtonUncheckAll = New ZallaLor.RalleFen.MyRadButton()
        Me.RadButtonCheckAll = New ZallaLor.RalleFen.MyRadButton()
        CType(Me.LabelX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelX2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCheckedListBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel1.SuspendLayout()
        CType(Me.RadButtonUncheckAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonCheckAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelX1
        '
        Me.LabelX1.Location = New System.Drawing.Point(28, 77)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(116, 18)
        Me.LabelX1.TabIndex = 2
        Me.LabelX1.Text = "Select data for export:"
        '
        'LabelX2
        '
        Me.LabelX2.Location = New System.Drawing.Point(28, 18)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(86, 18)
        Me.LabelX2.TabIndex = 0
        Me.LabelX2.Text = "Select delimiter:"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.DisabledImage = Nothing
        Me.ButtonCancel.EnabledImage = Nothing
        Me.ButtonCancel.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonCancel.ImageName = ""
        Me.ButtonCancel.ImageSize = 16
        Me.ButtonCancel.IsDisabled = False
        Me.ButtonCancel.Location = New System.Drawing.Point(202, 477)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(104, 24)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "&Cancel"
        '
        'ButtonExport
        '
        Me.ButtonExport.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonExport.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonExport.DisabledImage = Nothing
        Me.ButtonExport.EnabledImage = Nothing
        Me.ButtonExport.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonExport.ImageName = ""
        Me.ButtonExport.ImageSize = 16
        Me.ButtonExport.IsDisabled = False
        Me.ButtonExport.Location = New System.Drawing.Point(92, 477)
        Me.ButtonExport.Name = "ButtonExport"
        Me.ButtonExport.Size = New System.Drawing.Size(104, 24)
        Me.ButtonExport.TabIndex = 1
        Me.ButtonExport.Text = "&Export"
        '
        'RadCheckedListBox1
        '
        Me.RadCheckedListBox1.GroupItemSize = New System.Drawing.Size(200, 28)
        Me.RadCheckedListBox1.ItemSize = New System.Drawing.Size(200, 28)
        Me.RadCheckedListBox1.Location = New System.Drawing.Point(30, 101)
        Me.RadCheckedListBox1.Name = "RadCheckedListBox1"
        Me.RadCheckedListBox1.Size = New System.Drawing.Size(254, 311)
        Me.RadCheckedListBox1.TabIndex = 3
        '
        'RadDropDownList1
        '
        Me.RadDropDownList1.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        RadListDataItem21.Text = "Tab"
        RadListDataItem22.Text = "Pipe (|)"
        RadListDataItem23.Text = "Comma (,)"
        RadListDataItem24.Text = "Semi Colon (;)"
        RadListDataItem25.Text = "At (@)"
        RadListDataItem26.Text = "Tilda (~)"
        Me.RadDropDownList1.Items.Add(RadListDataItem21)
        Me.RadDropDownList1.Items.Add(RadListDataItem22)
        Me.RadDropDownList1.Items.Add(RadListDataItem23)
        Me.RadDropDownList1.Items.Add(RadListDataItem24)
        Me.RadDropDownList1.Items.Add(RadListDataItem25)
        Me.RadDropDownList1.Items.Add(RadListDataItem26)
        Me.RadDropDownList1.Location = New System.Drawing.Point(30, 42)
        Me.RadDropDownList1.Name = "RadDropDownList1"
        Me.RadDropDownList1.Size = New System.Drawing.Size(254, 24)
        Me.RadDropDownList1.TabIndex = 1
        '
        'RadPanel1
        '
        Me.RadPanel1.BackColor = System.Drawing.Color.White
        Me.RadPanel1.Controls.Add(Me.RadButtonUncheckAll)
        Me.RadPanel1.Controls.Add(Me.RadButtonCheckAll)
        Me.RadPanel1.Controls.Add(Me.LabelX2)
        Me.RadPanel1.Controls.Add(Me.RadDropDownList1)
        Me.RadPanel1.Controls.Add(Me.RadCheckedListBox1)
        Me.RadPanel1.Controls.Add(Me.LabelX1)
        Me.RadPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadPanel1.Location = New System.Drawing.Point(0, 0)
        Me.RadPanel1.Name = "RadPanel1"
        Me.RadPanel1.RootElement.EnableElementShadow = False
        Me.RadPanel1.Size = New System.Drawing.Size(318, 464)
        Me.RadPanel1.TabIndex = 0
        CType(Me.RadPanel1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        CType(Me.RadPanel1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'RadButtonUncheckAll
        '
        Me.RadButtonUncheckAll.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.RadButtonUncheckAll.DisabledImage = Nothing
        Me.RadButtonUncheckAll.EnabledImage = Nothing
        Me.RadButtonUncheckAll.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonUncheckAll.ImageName = ""
        Me.RadButtonUncheckAll.ImageSize = 16
        Me.RadButtonUncheckAll.IsDisabled = False
        Me.RadButtonUncheckAll.Location = New System.Drawing.Point(196, 418)
        Me.RadButtonUncheckAll.Name = "RadButtonUncheckAll"
        Me.RadButtonUncheckAll.Size = New System.Drawing.Size(88, 22)
        Me.RadButtonUncheckAll.TabIndex = 5
        Me.RadButtonUncheckAll.Text = "&Uncheck All"
        '
        'RadButtonCheckAll
        '
        Me.RadButtonCheckAll.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.RadButtonCheckAll.DisabledImage = Nothing
        Me.RadButtonCheckAll.EnabledImage = Nothing
        Me.RadButtonCheckAll.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonCheckAll.ImageName = ""
        Me.RadButtonCheckAll.ImageSize = 16
        Me.RadButtonCheckAll.IsDisabled = False
        Me.RadButtonCheckAll.Location = New System.Drawing.Point(102, 418)
        Me.RadButtonCheckAll.Name = "RadButtonCheckAll"
        Me.RadButtonCheckAll.Size = New System.Drawing.Size(88, 22)
        Me.RadButtonCheckAll.TabIndex = 4
        Me.RadButtonCheckAll.Text = "Check &All"
        '
        'FormExportWizardDelimited
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(318, 512)
        Me.Controls.Add(Me.RadPanel1)
        Me.Controls.Add(Me.ButtonExport)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormExportWizardDelimited"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Design Data Export"
        CType(Me.LabelX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelX2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCheckedListBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel1.ResumeLayout(False)
        Me.RadPanel1.PerformLayout()
        CType(Me.RadButtonUncheckAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonCheckAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelX1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LabelX2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ButtonExport As MyRadButton
    Friend WithEvents ButtonCancel As MyRadButton
    Friend WithEvents RadCheckedListBox1 As Telerik.WinControls.UI.RadCheckedListBox
    Friend WithEvents RadDropDownList1 As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents RadPanel1 As MyRadPanel
    Friend WithEvents RadButtonUncheckAll As MyRadButton
    Friend WithEvents RadButtonCheckAll As MyRadButton
End Class
