<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormTableEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.LabelColumns = New Telerik.WinControls.UI.RadLabel()
        Me.ListBoxColumns = New System.Windows.Forms.ListBox()
        Me.ButtonAddColumn = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonRemoveColumn = New ZallaLor.RalleFen.MyRadButton()
        Me.LabelRows = New Telerik.WinControls.UI.RadLabel()
        Me.ListBoxRows = New System.Windows.Forms.ListBox()
        Me.ButtonAddRow = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonRemoveRow = New ZallaLor.RalleFen.MyRadButton()
        Me.RadPropertyGrid1 = New Telerik.WinControls.UI.RadPropertyGrid()
        Me.ButtonOk = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonCancel = New ZallaLor.RalleFen.MyRadButton()
        CType(Me.LabelColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonAddColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonRemoveColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelRows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonAddRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonRemoveRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPropertyGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelColumns
        '
        Me.LabelColumns.Location = New System.Drawing.Point(12, 12)
        Me.LabelColumns.Size = New System.Drawing.Size(60, 18)
        Me.LabelColumns.Text = "Columns:"
        Me.LabelColumns.Name = "LabelColumns"
        '
        'ListBoxColumns
        '
        Me.ListBoxColumns.Location = New System.Drawing.Point(12, 34)
        Me.ListBoxColumns.Size = New System.Drawing.Size(200, 110)
        Me.ListBoxColumns.DisplayMember = "Name"
        Me.ListBoxColumns.IntegralHeight = False
        Me.ListBoxColumns.Name = "ListBoxColumns"
        '
        'ButtonAddColumn
        '
        Me.ButtonAddColumn.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonAddColumn.Location = New System.Drawing.Point(12, 148)
        Me.ButtonAddColumn.Size = New System.Drawing.Size(96, 24)
        Me.ButtonAddColumn.Text = "Add"
        Me.ButtonAddColumn.Name = "ButtonAddColumn"
        '
        'ButtonRemoveColumn
        '
        Me.ButtonRemoveColumn.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonRemoveColumn.Location = New System.Drawing.Point(116, 148)
        Me.ButtonRemoveColumn.Size = New System.Drawing.Size(96, 24)
        Me.ButtonRemoveColumn.Text = "Remove"
        Me.ButtonRemoveColumn.Name = "ButtonRemoveColumn"
        '
        'LabelRows
        '
        Me.LabelRows.Location = New System.Drawing.Point(12, 184)
        Me.LabelRows.Size = New System.Drawing.Size(60, 18)
        Me.LabelRows.Text = "Rows:"
        Me.LabelRows.Name = "LabelRows"
        '
        'ListBoxRows
        '
        Me.ListBoxRows.Location = New System.Drawing.Point(12, 206)
        Me.ListBoxRows.Size = New System.Drawing.Size(200, 110)
        Me.ListBoxRows.DisplayMember = "Name"
        Me.ListBoxRows.IntegralHeight = False
        Me.ListBoxRows.Name = "ListBoxRows"
        '
        'ButtonAddRow
        '
        Me.ButtonAddRow.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonAddRow.Location = New System.Drawing.Point(12, 320)
        Me.ButtonAddRow.Size = New System.Drawing.Size(96, 24)
        Me.ButtonAddRow.Text = "Add"
        Me.ButtonAddRow.Name = "ButtonAddRow"
        '
        'ButtonRemoveRow
        '
        Me.ButtonRemoveRow.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonRemoveRow.Location = New System.Drawing.Point(116, 320)
        Me.ButtonRemoveRow.Size = New System.Drawing.Size(96, 24)
        Me.ButtonRemoveRow.Text = "Remove"
        Me.ButtonRemoveRow.Name = "ButtonRemoveRow"
        '
        'RadPropertyGrid1
        '
        Me.RadPropertyGrid1.Location = New System.Drawing.Point(226, 12)
        Me.RadPropertyGrid1.Size = New System.Drawing.Size(330, 332)
        Me.RadPropertyGrid1.HelpBarHeight = 60
        Me.RadPropertyGrid1.ItemHeight = 27
        Me.RadPropertyGrid1.TabStop = False
        Me.RadPropertyGrid1.Name = "RadPropertyGrid1"
        '
        'ButtonOk
        '
        Me.ButtonOk.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonOk.Location = New System.Drawing.Point(372, 358)
        Me.ButtonOk.Size = New System.Drawing.Size(88, 24)
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.Name = "ButtonOk"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonCancel.Location = New System.Drawing.Point(468, 358)
        Me.ButtonCancel.Size = New System.Drawing.Size(88, 24)
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Name = "ButtonCancel"
        '
        'FormTableEdit
        '
        Me.AcceptButton = Me.ButtonOk
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(568, 394)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Table"
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.RadPropertyGrid1)
        Me.Controls.Add(Me.ButtonRemoveRow)
        Me.Controls.Add(Me.ButtonAddRow)
        Me.Controls.Add(Me.ListBoxRows)
        Me.Controls.Add(Me.LabelRows)
        Me.Controls.Add(Me.ButtonRemoveColumn)
        Me.Controls.Add(Me.ButtonAddColumn)
        Me.Controls.Add(Me.ListBoxColumns)
        Me.Controls.Add(Me.LabelColumns)
        Me.Name = "FormTableEdit"
        CType(Me.LabelColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonAddColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonRemoveColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelRows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonAddRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonRemoveRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPropertyGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelColumns As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ListBoxColumns As System.Windows.Forms.ListBox
    Friend WithEvents ButtonAddColumn As ZallaLor.RalleFen.MyRadButton
    Friend WithEvents ButtonRemoveColumn As ZallaLor.RalleFen.MyRadButton
    Friend WithEvents LabelRows As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ListBoxRows As System.Windows.Forms.ListBox
    Friend WithEvents ButtonAddRow As ZallaLor.RalleFen.MyRadButton
    Friend WithEvents ButtonRemoveRow As ZallaLor.RalleFen.MyRadButton
    Friend WithEvents RadPropertyGrid1 As Telerik.WinControls.UI.RadPropertyGrid
    Friend WithEvents ButtonOk As ZallaLor.RalleFen.MyRadButton
    Friend WithEvents ButtonCancel As ZallaLor.RalleFen.MyRadButton
End Class
