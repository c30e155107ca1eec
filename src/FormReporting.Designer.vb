<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormReporting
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
        Me.DataGridViewItems = New System.Windows.Forms.DataGridView()
        Me.LabelSummary = New System.Windows.Forms.Label()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        CType(Me.DataGridViewItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewItems
        '
        Me.DataGridViewItems.AllowUserToAddRows = False
        Me.DataGridViewItems.AllowUserToDeleteRows = False
        Me.DataGridViewItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewItems.ColumnCount = 16
        Me.DataGridViewItems.Location = New System.Drawing.Point(12, 12)
        Me.DataGridViewItems.Name = "DataGridViewItems"
        Me.DataGridViewItems.ReadOnly = True
        Me.DataGridViewItems.RowHeadersVisible = False
        Me.DataGridViewItems.Size = New System.Drawing.Size(760, 380)
        Me.DataGridViewItems.TabIndex = 0
        Me.DataGridViewItems.Columns(0).HeaderText = "Item"
        Me.DataGridViewItems.Columns(1).HeaderText = "Type"
        Me.DataGridViewItems.Columns(2).HeaderText = "Number"
        Me.DataGridViewItems.Columns(3).HeaderText = "Marks"
        Me.DataGridViewItems.Columns(4).HeaderText = "Active"
        Me.DataGridViewItems.Columns(5).HeaderText = "Sample"
        Me.DataGridViewItems.Columns(6).HeaderText = "Level"
        Me.DataGridViewItems.Columns(7).HeaderText = "Category"
        Me.DataGridViewItems.Columns(8).HeaderText = "Group"
        Me.DataGridViewItems.Columns(9).HeaderText = "Objective"
        Me.DataGridViewItems.Columns(10).HeaderText = "Standard"
        Me.DataGridViewItems.Columns(11).HeaderText = "Tag"
        Me.DataGridViewItems.Columns(12).HeaderText = "Tag 2"
        Me.DataGridViewItems.Columns(13).HeaderText = "Tag 3"
        Me.DataGridViewItems.Columns(14).HeaderText = "Status"
        Me.DataGridViewItems.Columns(15).HeaderText = "Text"
        Me.DataGridViewItems.Columns(15).AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        '
        'LabelSummary
        '
        Me.LabelSummary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelSummary.AutoSize = True
        Me.LabelSummary.Location = New System.Drawing.Point(12, 405)
        Me.LabelSummary.Name = "LabelSummary"
        Me.LabelSummary.TabIndex = 1
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(616, 400)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 26)
        Me.ButtonSave.TabIndex = 2
        Me.ButtonSave.Text = "Save..."
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Location = New System.Drawing.Point(697, 400)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 26)
        Me.ButtonClose.TabIndex = 3
        Me.ButtonClose.Text = "Close"
        '
        'FormReporting
        '
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(784, 438)
        Me.Controls.Add(Me.DataGridViewItems)
        Me.Controls.Add(Me.LabelSummary)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonClose)
        Me.MinimizeBox = False
        Me.Name = "FormReporting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Report"
        CType(Me.DataGridViewItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridViewItems As System.Windows.Forms.DataGridView
    Friend WithEvents LabelSummary As System.Windows.Forms.Label
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
End Class
