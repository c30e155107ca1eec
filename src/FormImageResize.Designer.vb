<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormImageResize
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormImageResize))
        Me.NumericUpDownHeight = New Telerik.WinControls.UI.RadSpinEditor()
        Me.NumericUpDownWidth = New Telerik.WinControls.UI.RadSpinEditor()
        Me.CheckBoxMaintainRatio = New Telerik.WinControls.UI.RadCheckBox()
        Me.LabelX1 = New Telerik.WinControls.UI.RadLabel()
        Me.LabelX3 = New Telerik.WinControls.UI.RadLabel()
        Me.ButtonCancel = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonOk = New ZallaLor.RalleFen.MyRadButton()
        Me.PanelEx1 = New ZallaLor.RalleFen.MyRadPanel()
        Me.LabelTitle1 = New Telerik.WinControls.UI.RadLabel()
        CType(Me.NumericUpDownHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxMaintainRatio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelX3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        CType(Me.LabelTitle1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NumericUpDownHeight
        '
        Me.NumericUpDownHeight.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownHeight.Location = New System.Drawing.Point(248, 64)
        Me.NumericUpDownHeight.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NumericUpDownHeight.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownHeight.Name = "NumericUpDownHeight"
        Me.NumericUpDownHeight.NullableValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownHeight.Size = New System.Drawing.Size(73, 21)
        Me.NumericUpDownHeight.TabIndex = 4
        Me.NumericUpDownHeight.TabStop = False
        Me.NumericUpDownHeight.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDownWidth
        '
        Me.NumericUpDownWidth.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownWidth.Location = New System.Drawing.Point(83, 64)
        Me.NumericUpDownWidth.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NumericUpDownWidth.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownWidth.Name = "NumericUpDownWidth"
        Me.NumericUpDownWidth.NullableValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownWidth.Size = New System.Drawing.Size(73, 21)
        Me.NumericUpDownWidth.TabIndex = 2
        Me.NumericUpDownWidth.TabStop = False
        Me.NumericUpDownWidth.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'CheckBoxMaintainRatio
        '
        Me.CheckBoxMaintainRatio.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxMaintainRatio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxMaintainRatio.Location = New System.Drawing.Point(37, 106)
        Me.CheckBoxMaintainRatio.Name = "CheckBoxMaintainRatio"
        Me.CheckBoxMaintainRatio.Size = New System.Drawing.Size(141, 19)
        Me.CheckBoxMaintainRatio.TabIndex = 5
        Me.CheckBoxMaintainRatio.Text = "Maintain aspect ratio"
        Me.CheckBoxMaintainRatio.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        CType(Me.CheckBoxMaintainRatio.GetChildAt(0), Telerik.WinControls.UI.RadToggleButtonElement).ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        CType(Me.CheckBoxMaintainRatio.GetChildAt(0), Telerik.WinControls.RadItem).Text = "Maintain aspect ratio"
        CType(Me.CheckBoxMaintainRatio.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0), Telerik.WinControls.Primitives.TextPrimitive).LineLimit = False
        CType(Me.CheckBoxMaintainRatio.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0), Telerik.WinControls.Primitives.TextPrimitive).Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        CType(Me.CheckBoxMaintainRatio.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0), Telerik.WinControls.Primitives.TextPrimitive).Alignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelX1
        '
        Me.LabelX1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(192, 65)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(46, 19)
        Me.LabelX1.TabIndex = 3
        Me.LabelX1.Text = "Height:"
        '
        'LabelX3
        '
        Me.LabelX3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX3.Location = New System.Drawing.Point(35, 65)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(42, 19)
        Me.LabelX3.TabIndex = 1
        Me.LabelX3.Text = "Width:"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.Location = New System.Drawing.Point(304, 219)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(110, 24)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Cancel"
        '
        'ButtonOk
        '
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOk.Location = New System.Drawing.Point(188, 219)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOk.TabIndex = 1
        Me.ButtonOk.Text = "OK"
        '
        'PanelEx1
        '
        Me.PanelEx1.BackColor = System.Drawing.Color.White
        Me.PanelEx1.Controls.Add(Me.LabelTitle1)
        Me.PanelEx1.Controls.Add(Me.NumericUpDownHeight)
        Me.PanelEx1.Controls.Add(Me.NumericUpDownWidth)
        Me.PanelEx1.Controls.Add(Me.LabelX3)
        Me.PanelEx1.Controls.Add(Me.CheckBoxMaintainRatio)
        Me.PanelEx1.Controls.Add(Me.LabelX1)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(426, 203)
        Me.PanelEx1.TabIndex = 0
        CType(Me.PanelEx1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).BoxStyle = Telerik.WinControls.BorderBoxStyle.FourBorders
        CType(Me.PanelEx1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).LeftWidth = 0!
        CType(Me.PanelEx1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).TopWidth = 1.0!
        CType(Me.PanelEx1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).RightWidth = 0!
        CType(Me.PanelEx1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        Me.PanelEx1.GetChildAt(0).GetChildAt(1).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'LabelTitle1
        '
        Me.LabelTitle1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle1.Image = My.Resources.Resources.Help_24x24_scale_100
        Me.LabelTitle1.Location = New System.Drawing.Point(13, 13)
        Me.LabelTitle1.Name = "LabelTitle1"
        Me.LabelTitle1.Size = New System.Drawing.Size(129, 26)
        Me.LabelTitle1.TabIndex = 0
        Me.LabelTitle1.Text = "Adjust image size:"
        Me.LabelTitle1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'FormImageResize
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(426, 255)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormImageResize"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Size"
        CType(Me.NumericUpDownHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxMaintainRatio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelX3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        CType(Me.LabelTitle1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonCancel As ZallaLor.RalleFen.MyRadButton
    Friend WithEvents ButtonOk As ZallaLor.RalleFen.MyRadButton
    Friend WithEvents LabelX1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LabelX3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents NumericUpDownHeight As Telerik.WinControls.UI.RadSpinEditor
    Friend WithEvents NumericUpDownWidth As Telerik.WinControls.UI.RadSpinEditor
    Friend WithEvents CheckBoxMaintainRatio As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents PanelEx1 As ZallaLor.RalleFen.MyRadPanel
    Friend WithEvents LabelTitle1 As Telerik.WinControls.UI.RadLabel
End Class
