<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormImport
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
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormImport))
        Me.CheckBoxAiken = New Telerik.WinControls.UI.RadRadioButton()
        Me.CheckBoxDelimitedBlackboard = New Telerik.WinControls.UI.RadRadioButton()
        Me.CheckBoxStandardRespondus = New Telerik.WinControls.UI.RadRadioButton()
        Me.CheckBoxStandardGIFT = New Telerik.WinControls.UI.RadRadioButton()
        Me.CheckBoxMC = New Telerik.WinControls.UI.RadRadioButton()
        Me.CheckBoxDataBlackboard = New Telerik.WinControls.UI.RadRadioButton()
        Me.LabelX1 = New Telerik.WinControls.UI.RadLabel()
        Me.ButtonCancel = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonOk = New ZallaLor.RalleFen.MyRadButton()
        Me.RadPanel1 = New ZallaLor.RalleFen.MyRadPanel()
        Me.CheckBoxModifiedAiken = New Telerik.WinControls.UI.RadRadioButton()
        CType(Me.CheckBoxAiken, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxDelimitedBlackboard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxStandardRespondus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxStandardGIFT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxMC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxDataBlackboard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel1.SuspendLayout()
        CType(Me.CheckBoxModifiedAiken, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckBoxAiken
        '
        Me.CheckBoxAiken.AutoSize = False
        Me.CheckBoxAiken.Image = CType(resources.GetObject("CheckBoxAiken.Image"), System.Drawing.Image)
        Me.CheckBoxAiken.Location = New System.Drawing.Point(26, 174)
        Me.CheckBoxAiken.Name = "CheckBoxAiken"
        Me.CheckBoxAiken.Size = New System.Drawing.Size(288, 26)
        Me.CheckBoxAiken.TabIndex = 5
        Me.CheckBoxAiken.Tag = "Help"
        Me.CheckBoxAiken.Text = "Standard text file (&Aiken)"
        Me.CheckBoxAiken.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.CheckBoxAiken.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        CType(Me.CheckBoxAiken.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.CheckBoxAiken.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Text = "Standard text file (&Aiken)"
        CType(Me.CheckBoxAiken.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0), Telerik.WinControls.Primitives.TextPrimitive).LineLimit = False
        Me.CheckBoxAiken.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CheckBoxAiken.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Alignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxDelimitedBlackboard
        '
        Me.CheckBoxDelimitedBlackboard.AutoSize = False
        Me.CheckBoxDelimitedBlackboard.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDelimitedBlackboard.Image = My.Resources.Resources.Help_16x16_scale_100
        Me.CheckBoxDelimitedBlackboard.Location = New System.Drawing.Point(26, 46)
        Me.CheckBoxDelimitedBlackboard.Name = "CheckBoxDelimitedBlackboard"
        Me.CheckBoxDelimitedBlackboard.Size = New System.Drawing.Size(288, 26)
        Me.CheckBoxDelimitedBlackboard.TabIndex = 1
        Me.CheckBoxDelimitedBlackboard.Tag = "Help"
        Me.CheckBoxDelimitedBlackboard.Text = "Delimited text file (&Blackboard)"
        Me.CheckBoxDelimitedBlackboard.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.CheckBoxDelimitedBlackboard, Telerik.WinControls.UI.RadToggleButton).ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        CType(Me.CheckBoxDelimitedBlackboard.GetChildAt(0), Telerik.WinControls.UI.RadToggleButtonElement).ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        CType(Me.CheckBoxDelimitedBlackboard.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Image = My.Resources.Resources.Help_16x16_scale_100
        CType(Me.CheckBoxDelimitedBlackboard.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.CheckBoxDelimitedBlackboard.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Text = "Delimited text file (&Blackboard)"
        CType(Me.CheckBoxDelimitedBlackboard.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0), Telerik.WinControls.Primitives.TextPrimitive).LineLimit = False
        Me.CheckBoxDelimitedBlackboard.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CheckBoxDelimitedBlackboard.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Alignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxStandardRespondus
        '
        Me.CheckBoxStandardRespondus.AutoSize = False
        Me.CheckBoxStandardRespondus.Image = CType(resources.GetObject("CheckBoxStandardRespondus.Image"), System.Drawing.Image)
        Me.CheckBoxStandardRespondus.Location = New System.Drawing.Point(26, 110)
        Me.CheckBoxStandardRespondus.Name = "CheckBoxStandardRespondus"
        Me.CheckBoxStandardRespondus.Size = New System.Drawing.Size(288, 26)
        Me.CheckBoxStandardRespondus.TabIndex = 3
        Me.CheckBoxStandardRespondus.Tag = "Help"
        Me.CheckBoxStandardRespondus.Text = "Standard text file (&Respondus)"
        Me.CheckBoxStandardRespondus.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.CheckBoxStandardRespondus.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        CType(Me.CheckBoxStandardRespondus.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.CheckBoxStandardRespondus.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Text = "Standard text file (&Respondus)"
        CType(Me.CheckBoxStandardRespondus.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0), Telerik.WinControls.Primitives.TextPrimitive).LineLimit = False
        Me.CheckBoxStandardRespondus.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CheckBoxStandardRespondus.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Alignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxStandardGIFT
        '
        Me.CheckBoxStandardGIFT.AutoSize = False
        Me.CheckBoxStandardGIFT.Image = CType(resources.GetObject("CheckBoxStandardGIFT.Image"), System.Drawing.Image)
        Me.CheckBoxStandardGIFT.Location = New System.Drawing.Point(26, 142)
        Me.CheckBoxStandardGIFT.Name = "CheckBoxStandardGIFT"
        Me.CheckBoxStandardGIFT.Size = New System.Drawing.Size(288, 26)
        Me.CheckBoxStandardGIFT.TabIndex = 4
        Me.CheckBoxStandardGIFT.Tag = "Help"
        Me.CheckBoxStandardGIFT.Text = "Standard text file (&GIFT)"
        Me.CheckBoxStandardGIFT.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.CheckBoxStandardGIFT.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Image = CType(resources.GetObject("resource.Image2"), System.Drawing.Image)
        CType(Me.CheckBoxStandardGIFT.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.CheckBoxStandardGIFT.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Text = "Standard text file (&GIFT)"
        CType(Me.CheckBoxStandardGIFT.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0), Telerik.WinControls.Primitives.TextPrimitive).LineLimit = False
        Me.CheckBoxStandardGIFT.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CheckBoxStandardGIFT.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Alignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxMC
        '
        Me.CheckBoxMC.AutoSize = False
        Me.CheckBoxMC.Image = CType(resources.GetObject("CheckBoxMC.Image"), System.Drawing.Image)
        Me.CheckBoxMC.Location = New System.Drawing.Point(26, 238)
        Me.CheckBoxMC.Name = "CheckBoxMC"
        Me.CheckBoxMC.Size = New System.Drawing.Size(288, 26)
        Me.CheckBoxMC.TabIndex = 6
        Me.CheckBoxMC.Tag = "Help"
        Me.CheckBoxMC.Text = "Delimited text file (&multiple choice)"
        Me.CheckBoxMC.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.CheckBoxMC.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Image = CType(resources.GetObject("resource.Image3"), System.Drawing.Image)
        CType(Me.CheckBoxMC.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.CheckBoxMC.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Text = "Delimited text file (&multiple choice)"
        CType(Me.CheckBoxMC.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0), Telerik.WinControls.Primitives.TextPrimitive).LineLimit = False
        Me.CheckBoxMC.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CheckBoxMC.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Alignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxDataBlackboard
        '
        Me.CheckBoxDataBlackboard.AutoSize = False
        Me.CheckBoxDataBlackboard.Image = CType(resources.GetObject("CheckBoxDataBlackboard.Image"), System.Drawing.Image)
        Me.CheckBoxDataBlackboard.Location = New System.Drawing.Point(26, 78)
        Me.CheckBoxDataBlackboard.Name = "CheckBoxDataBlackboard"
        Me.CheckBoxDataBlackboard.Size = New System.Drawing.Size(288, 26)
        Me.CheckBoxDataBlackboard.TabIndex = 2
        Me.CheckBoxDataBlackboard.Tag = "Help"
        Me.CheckBoxDataBlackboard.Text = "Data file  (Blac&kboard)"
        Me.CheckBoxDataBlackboard.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.CheckBoxDataBlackboard.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Image = CType(resources.GetObject("resource.Image4"), System.Drawing.Image)
        CType(Me.CheckBoxDataBlackboard.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.CheckBoxDataBlackboard.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Text = "Data file  (Blac&kboard)"
        CType(Me.CheckBoxDataBlackboard.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0), Telerik.WinControls.Primitives.TextPrimitive).LineLimit = False
        Me.CheckBoxDataBlackboard.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CheckBoxDataBlackboard.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Alignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelX1
        '
        Me.LabelX1.Location = New System.Drawing.Point(24, 22)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(69, 18)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "Import from:"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.DisabledImage = Nothing
        Me.ButtonCancel.EnabledImage = Nothing
        Me.ButtonCancel.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonCancel.ImageName = ""
        Me.ButtonCancel.ImageSize = 16
        Me.ButtonCancel.IsDisabled = False
        Me.ButtonCancel.Location = New System.Drawing.Point(262, 328)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(110, 24)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Cancel"
        '
        'ButtonOk
        '
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.DisabledImage = Nothing
        Me.ButtonOk.EnabledImage = Nothing
        Me.ButtonOk.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonOk.ImageName = ""
        Me.ButtonOk.ImageSize = 16
        Me.ButtonOk.IsDisabled = False
        Me.ButtonOk.Location = New System.Drawing.Point(146, 328)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOk.TabIndex = 1
        Me.ButtonOk.Text = "OK"
        '
        'RadPanel1
        '
        Me.RadPanel1.BackColor = System.Drawing.Color.White
        Me.RadPanel1.Controls.Add(Me.CheckBoxModifiedAiken)
        Me.RadPanel1.Controls.Add(Me.LabelX1)
        Me.RadPanel1.Controls.Add(Me.CheckBoxDelimitedBlackboard)
        Me.RadPanel1.Controls.Add(Me.CheckBoxDataBlackboard)
        Me.RadPanel1.Controls.Add(Me.CheckBoxAiken)
        Me.RadPanel1.Controls.Add(Me.CheckBoxMC)
        Me.RadPanel1.Controls.Add(Me.CheckBoxStandardRespondus)
        Me.RadPanel1.Controls.Add(Me.CheckBoxStandardGIFT)
        Me.RadPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadPanel1.Location = New System.Drawing.Point(0, 0)
        Me.RadPanel1.Name = "RadPanel1"
        '
        '
        '
        Me.RadPanel1.RootElement.EnableElementShadow = False
        Me.RadPanel1.Size = New System.Drawing.Size(384, 306)
        Me.RadPanel1.TabIndex = 0
        CType(Me.RadPanel1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).BoxStyle = Telerik.WinControls.BorderBoxStyle.FourBorders
        CType(Me.RadPanel1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).LeftWidth = 0.0!
        CType(Me.RadPanel1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).TopWidth = 0.0!
        CType(Me.RadPanel1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).RightWidth = 0.0!
        CType(Me.RadPanel1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        CType(Me.RadPanel1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CheckBoxModifiedAiken
        '
        Me.CheckBoxModifiedAiken.AutoSize = False
        Me.CheckBoxModifiedAiken.Image = CType(resources.GetObject("CheckBoxModifiedAiken.Image"), System.Drawing.Image)
        Me.CheckBoxModifiedAiken.Location = New System.Drawing.Point(26, 206)
        Me.CheckBoxModifiedAiken.Name = "CheckBoxModifiedAiken"
        Me.CheckBoxModifiedAiken.Size = New System.Drawing.Size(288, 26)
        Me.CheckBoxModifiedAiken.TabIndex = 7
        Me.CheckBoxModifiedAiken.Tag = "Help"
        Me.CheckBoxModifiedAiken.Text = "Standard text file (&Modified Aiken)"
        Me.CheckBoxModifiedAiken.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.CheckBoxModifiedAiken.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Image = CType(resources.GetObject("resource.Image5"), System.Drawing.Image)
        CType(Me.CheckBoxModifiedAiken.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.CheckBoxModifiedAiken.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Text = "Standard text file (&Modified Aiken)"
        CType(Me.CheckBoxModifiedAiken.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0), Telerik.WinControls.Primitives.TextPrimitive).LineLimit = False
        Me.CheckBoxModifiedAiken.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CheckBoxModifiedAiken.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Alignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormImport
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(384, 364)
        Me.Controls.Add(Me.RadPanel1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormImport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import Test Questions"
        CType(Me.CheckBoxAiken, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxDelimitedBlackboard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxStandardRespondus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxStandardGIFT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxMC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxDataBlackboard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel1.ResumeLayout(False)
        Me.RadPanel1.PerformLayout()
        CType(Me.CheckBoxModifiedAiken, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CheckBoxAiken As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents LabelX1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents CheckBoxDelimitedBlackboard As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents ButtonCancel As MyRadButton
    Friend WithEvents ButtonOk As MyRadButton
    Friend WithEvents CheckBoxStandardRespondus As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents CheckBoxStandardGIFT As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents CheckBoxMC As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents CheckBoxDataBlackboard As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents RadPanel1 As MyRadPanel
    Friend WithEvents CheckBoxModifiedAiken As Telerik.WinControls.UI.RadRadioButton
End Class
