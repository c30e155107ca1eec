<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPictureEditorOptions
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
        Me.LabelDefaultSize = New Telerik.WinControls.UI.RadLabel()
        Me.NumericUpDefaultSize = New Telerik.WinControls.UI.RadSpinEditor()
        Me.LabelResolution = New Telerik.WinControls.UI.RadLabel()
        Me.ComboBoxResolution = New ZallaLor.RalleFen.MyDropDownList()
        Me.CheckBoxApplyResToSaved = New Telerik.WinControls.UI.RadCheckBox()
        Me.ButtonOk = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonCancel = New ZallaLor.RalleFen.MyRadButton()
        CType(Me.LabelDefaultSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDefaultSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelResolution, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxResolution, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxApplyResToSaved, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelDefaultSize
        '
        Me.LabelDefaultSize.Location = New System.Drawing.Point(20, 22)
        Me.LabelDefaultSize.Name = "LabelDefaultSize"
        Me.LabelDefaultSize.Size = New System.Drawing.Size(138, 18)
        Me.LabelDefaultSize.TabIndex = 0
        Me.LabelDefaultSize.Text = "Maximum width or height:"
        '
        'NumericUpDefaultSize
        '
        Me.NumericUpDefaultSize.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDefaultSize.Location = New System.Drawing.Point(260, 20)
        Me.NumericUpDefaultSize.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NumericUpDefaultSize.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDefaultSize.Name = "NumericUpDefaultSize"
        Me.NumericUpDefaultSize.Size = New System.Drawing.Size(180, 24)
        Me.NumericUpDefaultSize.TabIndex = 1
        Me.NumericUpDefaultSize.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'LabelResolution
        '
        Me.LabelResolution.Location = New System.Drawing.Point(20, 62)
        Me.LabelResolution.Name = "LabelResolution"
        Me.LabelResolution.Size = New System.Drawing.Size(122, 18)
        Me.LabelResolution.TabIndex = 2
        Me.LabelResolution.Text = "Default max resolution:"
        '
        'ComboBoxResolution
        '
        Me.ComboBoxResolution.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.ComboBoxResolution.Items.AddRange(New String() {"High fidelity", "360 ppi", "300 ppi", "220 ppi", "150 ppi", "96 ppi"})
        Me.ComboBoxResolution.Location = New System.Drawing.Point(260, 60)
        Me.ComboBoxResolution.Name = "ComboBoxResolution"
        Me.ComboBoxResolution.Size = New System.Drawing.Size(180, 24)
        Me.ComboBoxResolution.TabIndex = 3
        '
        'CheckBoxApplyResToSaved
        '
        Me.CheckBoxApplyResToSaved.Location = New System.Drawing.Point(20, 100)
        Me.CheckBoxApplyResToSaved.Name = "CheckBoxApplyResToSaved"
        Me.CheckBoxApplyResToSaved.Size = New System.Drawing.Size(420, 18)
        Me.CheckBoxApplyResToSaved.TabIndex = 4
        Me.CheckBoxApplyResToSaved.Text = "Apply selected resolution to pictures in saved tests when opened."
        '
        'ButtonOk
        '
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.Location = New System.Drawing.Point(214, 140)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOk.TabIndex = 5
        Me.ButtonOk.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(330, 140)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(110, 24)
        Me.ButtonCancel.TabIndex = 6
        Me.ButtonCancel.Text = "Cancel"
        '
        'FormPictureEditorOptions
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(460, 180)
        Me.Controls.Add(Me.LabelDefaultSize)
        Me.Controls.Add(Me.NumericUpDefaultSize)
        Me.Controls.Add(Me.LabelResolution)
        Me.Controls.Add(Me.ComboBoxResolution)
        Me.Controls.Add(Me.CheckBoxApplyResToSaved)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPictureEditorOptions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Picture Editor Options"
        CType(Me.LabelDefaultSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDefaultSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelResolution, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxResolution, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxApplyResToSaved, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelDefaultSize As Telerik.WinControls.UI.RadLabel
    Friend WithEvents NumericUpDefaultSize As Telerik.WinControls.UI.RadSpinEditor
    Friend WithEvents LabelResolution As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ComboBoxResolution As ZallaLor.RalleFen.MyDropDownList
    Friend WithEvents CheckBoxApplyResToSaved As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents ButtonOk As ZallaLor.RalleFen.MyRadButton
    Friend WithEvents ButtonCancel As ZallaLor.RalleFen.MyRadButton
End Class
