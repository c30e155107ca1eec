<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UItemPageBreak
    Inherits ZallaLor.RalleFen.UDesignItem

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
        Me.LabelColumns = New Telerik.WinControls.UI.RadLabel()
        Me.PanelColumns = New ZallaLor.RalleFen.MyRadPanel()
        Me.CheckBox1Column = New Telerik.WinControls.UI.RadRadioButton()
        Me.CheckBox2Column = New Telerik.WinControls.UI.RadRadioButton()
        Me.LabelUsage = New Telerik.WinControls.UI.RadLabel()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.LabelColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelColumns.SuspendLayout()
        CType(Me.CheckBox1Column, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBox2Column, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelUsage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.LabelUsage)
        Me.RadPanelBase.Controls.Add(Me.PanelColumns)
        Me.RadPanelBase.Controls.Add(Me.LabelColumns)
        Me.RadPanelBase.Size = New System.Drawing.Size(506, 898)
        Me.RadPanelBase.Controls.SetChildIndex(Me.LabelColumns, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.PanelColumns, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.LabelUsage, 0)
        '
        'LabelColumns
        '
        Me.LabelColumns.Location = New System.Drawing.Point(16, 60)
        Me.LabelColumns.Name = "LabelColumns"
        Me.LabelColumns.Size = New System.Drawing.Size(170, 18)
        Me.LabelColumns.TabIndex = 1
        Me.LabelColumns.Text = "Columns after the page break:"
        '
        'PanelColumns
        '
        Me.PanelColumns.Controls.Add(Me.CheckBox1Column)
        Me.PanelColumns.Controls.Add(Me.CheckBox2Column)
        Me.PanelColumns.Location = New System.Drawing.Point(16, 81)
        Me.PanelColumns.Name = "PanelColumns"
        Me.PanelColumns.RootElement.EnableElementShadow = False
        Me.PanelColumns.Size = New System.Drawing.Size(220, 24)
        Me.PanelColumns.TabIndex = 30
        '
        'CheckBox1Column
        '
        Me.CheckBox1Column.Location = New System.Drawing.Point(0, 3)
        Me.CheckBox1Column.Name = "CheckBox1Column"
        Me.CheckBox1Column.Size = New System.Drawing.Size(80, 18)
        Me.CheckBox1Column.TabIndex = 31
        Me.CheckBox1Column.Text = "1 column"
        Me.CheckBox1Column.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'CheckBox2Column
        '
        Me.CheckBox2Column.Location = New System.Drawing.Point(100, 3)
        Me.CheckBox2Column.Name = "CheckBox2Column"
        Me.CheckBox2Column.Size = New System.Drawing.Size(80, 18)
        Me.CheckBox2Column.TabIndex = 32
        Me.CheckBox2Column.Text = "2 columns"
        '
        'LabelUsage
        '
        Me.LabelUsage.Location = New System.Drawing.Point(13, 117)
        Me.LabelUsage.Name = "LabelUsage"
        Me.LabelUsage.Size = New System.Drawing.Size(208, 18)
        Me.LabelUsage.TabIndex = 105
        Me.LabelUsage.Text = "Usage: test document and solution."
        '
        'UItemPageBreak
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemPageBreak"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.LabelColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelColumns.ResumeLayout(False)
        Me.PanelColumns.PerformLayout()
        CType(Me.CheckBox1Column, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBox2Column, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelUsage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelColumns As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PanelColumns As MyRadPanel
    Friend WithEvents CheckBox1Column As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents CheckBox2Column As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents LabelUsage As Telerik.WinControls.UI.RadLabel
End Class
