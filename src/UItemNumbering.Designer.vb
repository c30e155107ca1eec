<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UItemNumbering
    Inherits UDesignItem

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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New Telerik.WinControls.UI.RadLabel()
        Me.ButtonApply = New ZallaLor.RalleFen.MyRadButton()
        Me.IntegerInputNumber = New Telerik.WinControls.UI.RadSpinEditor()
        Me.LabelUsage = New Telerik.WinControls.UI.RadLabel()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonApply, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IntegerInputNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelUsage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.LabelUsage)
        Me.RadPanelBase.Controls.Add(Me.IntegerInputNumber)
        Me.RadPanelBase.Controls.Add(Me.ButtonApply)
        Me.RadPanelBase.Controls.Add(Me.Label1)
        Me.RadPanelBase.Size = New System.Drawing.Size(506, 898)
        Me.RadPanelBase.Controls.SetChildIndex(Me.Label1, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonApply, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.IntegerInputNumber, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.LabelUsage, 0)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 60)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Restart from:"
        '
        'ButtonApply
        '
        Me.ButtonApply.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonApply.Location = New System.Drawing.Point(109, 80)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(88, 23)
        Me.ButtonApply.TabIndex = 31
        Me.ButtonApply.Text = "&Apply"
        '
        'IntegerInputNumber
        '
        Me.IntegerInputNumber.Location = New System.Drawing.Point(16, 81)
        Me.IntegerInputNumber.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.IntegerInputNumber.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.IntegerInputNumber.Name = "IntegerInputNumber"
        Me.IntegerInputNumber.NullableValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.IntegerInputNumber.Size = New System.Drawing.Size(80, 20)
        Me.IntegerInputNumber.TabIndex = 30
        Me.IntegerInputNumber.TabStop = False
        Me.IntegerInputNumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelUsage
        '
        Me.LabelUsage.Location = New System.Drawing.Point(13, 117)
        Me.LabelUsage.Name = "LabelUsage"
        Me.LabelUsage.Size = New System.Drawing.Size(208, 18)
        Me.LabelUsage.TabIndex = 105
        Me.LabelUsage.Text = "Usage: test document and answer sheet."
        '
        'UItemNumbering
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemNumbering"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonApply, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IntegerInputNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelUsage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ButtonApply As MyRadButton
    Friend WithEvents IntegerInputNumber As Telerik.WinControls.UI.RadSpinEditor
    Friend WithEvents LabelUsage As Telerik.WinControls.UI.RadLabel
End Class
