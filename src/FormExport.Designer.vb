<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormExport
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
        Me.ButtonOk = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonCancel = New ZallaLor.RalleFen.MyRadButton()
        Me.LabelX1 = New Telerik.WinControls.UI.RadLabel()
        Me.RadRadioButtonDelimitedBlackboard = New Telerik.WinControls.UI.RadRadioButton()
        Me.RadRadioButtonRespondusStandard = New Telerik.WinControls.UI.RadRadioButton()
        Me.RadRadioButtonGift = New Telerik.WinControls.UI.RadRadioButton()
        Me.RadRadioButtonAiken = New Telerik.WinControls.UI.RadRadioButton()
        Me.RadPanel1 = New ZallaLor.RalleFen.MyRadPanel()
        Me.RadRadioButtonAikenModified = New Telerik.WinControls.UI.RadRadioButton()
        Me.RadRadioButtonDesignData = New Telerik.WinControls.UI.RadRadioButton()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadRadioButtonDelimitedBlackboard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadRadioButtonRespondusStandard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadRadioButtonGift, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadRadioButtonAiken, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel1.SuspendLayout()
        CType(Me.RadRadioButtonAikenModified, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.ButtonOk.Location = New System.Drawing.Point(146, 270)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOk.TabIndex = 1
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseWaitCursor = True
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
        Me.ButtonCancel.Location = New System.Drawing.Point(262, 270)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(110, 24)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseWaitCursor = True
        '
        'LabelX1
        '
        Me.LabelX1.Location = New System.Drawing.Point(21, 22)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(54, 18)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "Export to:"
        Me.LabelX1.UseWaitCursor = True
        '
        'RadRadioButtonDelimitedBlackboard
        '
        Me.RadRadioButtonDelimitedBlackboard.AutoSize = False
        Me.RadRadioButtonDelimitedBlackboard.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RadRadioButtonDelimitedBlackboard.Image = My.Resources.Resources.Help_16x16_scale_100
        Me.RadRadioButtonDelimitedBlackboard.Location = New System.Drawing.Point(24, 46)
        Me.RadRadioButtonDelimitedBlackboard.Name = "RadRadioButtonDelimitedBlackboard"
        Me.RadRadioButtonDelimitedBlackboard.Size = New System.Drawing.Size(333, 22)
        Me.RadRadioButtonDelimitedBlackboard.TabIndex = 1
        Me.RadRadioButtonDelimitedBlackboard.Tag = "Help"
        Me.RadRadioButtonDelimitedBlackboard.Text = "&Delimited text file (Blackboard, Excel, others)"
        Me.RadRadioButtonDelimitedBlackboard.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.RadRadioButtonDelimitedBlackboard.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        Me.RadRadioButtonDelimitedBlackboard.UseWaitCursor = True
        CType(Me.RadRadioButtonDelimitedBlackboard.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        CType(Me.RadRadioButtonDelimitedBlackboard.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Image = My.Resources.Resources.Help_16x16_scale_100
        CType(Me.RadRadioButtonDelimitedBlackboard.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.RadRadioButtonDelimitedBlackboard.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Text = "&Delimited text file (Blackboard, Excel, others)"
        CType(Me.RadRadioButtonDelimitedBlackboard.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0), Telerik.WinControls.Primitives.TextPrimitive).LineLimit = False
        Me.RadRadioButtonDelimitedBlackboard.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.RadRadioButtonDelimitedBlackboard.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Alignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadRadioButtonRespondusStandard
        '
        Me.RadRadioButtonRespondusStandard.AutoSize = False
        Me.RadRadioButtonRespondusStandard.Image = My.Resources.Resources.Help_16x16_scale_100
        Me.RadRadioButtonRespondusStandard.Location = New System.Drawing.Point(24, 78)
        Me.RadRadioButtonRespondusStandard.Name = "RadRadioButtonRespondusStandard"
        Me.RadRadioButtonRespondusStandard.Size = New System.Drawing.Size(333, 22)
        Me.RadRadioButtonRespondusStandard.TabIndex = 2
        Me.RadRadioButtonRespondusStandard.TabStop = False
        Me.RadRadioButtonRespondusStandard.Tag = "Help"
        Me.RadRadioButtonRespondusStandard.Text = "&Standard format text file (Respondus)"
        Me.RadRadioButtonRespondusStandard.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.RadRadioButtonRespondusStandard.UseWaitCursor = True
        CType(Me.RadRadioButtonRespondusStandard.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Image = My.Resources.Resources.Help_16x16_scale_100
        CType(Me.RadRadioButtonRespondusStandard.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.RadRadioButtonRespondusStandard.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Text = "&Standard format text file (Respondus)"
        CType(Me.RadRadioButtonRespondusStandard.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0), Telerik.WinControls.Primitives.TextPrimitive).LineLimit = False
        Me.RadRadioButtonRespondusStandard.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.RadRadioButtonRespondusStandard.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Alignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadRadioButtonGift
        '
        Me.RadRadioButtonGift.AutoSize = False
        Me.RadRadioButtonGift.Image = My.Resources.Resources.Help_16x16_scale_100
        Me.RadRadioButtonGift.Location = New System.Drawing.Point(24, 111)
        Me.RadRadioButtonGift.Name = "RadRadioButtonGift"
        Me.RadRadioButtonGift.Size = New System.Drawing.Size(333, 22)
        Me.RadRadioButtonGift.TabIndex = 3
        Me.RadRadioButtonGift.TabStop = False
        Me.RadRadioButtonGift.Tag = "Help"
        Me.RadRadioButtonGift.Text = "&GIFT format text file (Moodle, Adobe Captivate)"
        Me.RadRadioButtonGift.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.RadRadioButtonGift.UseWaitCursor = True
        CType(Me.RadRadioButtonGift.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Image = My.Resources.Resources.Help_16x16_scale_100
        CType(Me.RadRadioButtonGift.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.RadRadioButtonGift.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Text = "&GIFT format text file (Moodle, Adobe Captivate)"
        CType(Me.RadRadioButtonGift.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0), Telerik.WinControls.Primitives.TextPrimitive).LineLimit = False
        Me.RadRadioButtonGift.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.RadRadioButtonGift.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Alignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadRadioButtonAiken
        '
        Me.RadRadioButtonAiken.AutoSize = False
        Me.RadRadioButtonAiken.Image = My.Resources.Resources.Help_16x16_scale_100
        Me.RadRadioButtonAiken.Location = New System.Drawing.Point(24, 143)
        Me.RadRadioButtonAiken.Name = "RadRadioButtonAiken"
        Me.RadRadioButtonAiken.Size = New System.Drawing.Size(333, 22)
        Me.RadRadioButtonAiken.TabIndex = 4
        Me.RadRadioButtonAiken.TabStop = False
        Me.RadRadioButtonAiken.Tag = "Help"
        Me.RadRadioButtonAiken.Text = "&Aiken format text file (Moodle and others)"
        Me.RadRadioButtonAiken.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.RadRadioButtonAiken.UseWaitCursor = True
        CType(Me.RadRadioButtonAiken.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Image = My.Resources.Resources.Help_16x16_scale_100
        CType(Me.RadRadioButtonAiken.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.RadRadioButtonAiken.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Text = "&Aiken format text file (Moodle and others)"
        CType(Me.RadRadioButtonAiken.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0), Telerik.WinControls.Primitives.TextPrimitive).LineLimit = False
        Me.RadRadioButtonAiken.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.RadRadioButtonAiken.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Alignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadPanel1
        '
        Me.RadPanel1.BackColor = System.Drawing.Color.White
        Me.RadPanel1.Controls.Add(Me.RadRadioButtonDesignData)
        Me.RadPanel1.Controls.Add(Me.RadRadioButtonAikenModified)
        Me.RadPanel1.Controls.Add(Me.RadRadioButtonAiken)
        Me.RadPanel1.Controls.Add(Me.RadRadioButtonGift)
        Me.RadPanel1.Controls.Add(Me.RadRadioButtonRespondusStandard)
        Me.RadPanel1.Controls.Add(Me.RadRadioButtonDelimitedBlackboard)
        Me.RadPanel1.Controls.Add(Me.LabelX1)
        Me.RadPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadPanel1.Location = New System.Drawing.Point(0, 0)
        Me.RadPanel1.Name = "RadPanel1"
        Me.RadPanel1.RootElement.EnableElementShadow = False
        Me.RadPanel1.Size = New System.Drawing.Size(384, 251)
        Me.RadPanel1.TabIndex = 0
        Me.RadPanel1.UseWaitCursor = True
        CType(Me.RadPanel1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.RadPanel1.GetChildAt(0).GetChildAt(1).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'RadRadioButtonAikenModified
        '
        Me.RadRadioButtonAikenModified.AutoSize = False
        Me.RadRadioButtonAikenModified.Image = My.Resources.Resources.Help_16x16_scale_100
        Me.RadRadioButtonAikenModified.Location = New System.Drawing.Point(24, 174)
        Me.RadRadioButtonAikenModified.Name = "RadRadioButtonAikenModified"
        Me.RadRadioButtonAikenModified.Size = New System.Drawing.Size(333, 22)
        Me.RadRadioButtonAikenModified.TabIndex = 5
        Me.RadRadioButtonAikenModified.TabStop = False
        Me.RadRadioButtonAikenModified.Tag = "Help"
        Me.RadRadioButtonAikenModified.Text = "&Aiken format text file (modified)"
        Me.RadRadioButtonAikenModified.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.RadRadioButtonAikenModified.UseWaitCursor = True
        CType(Me.RadRadioButtonAikenModified.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Image = My.Resources.Resources.Help_16x16_scale_100
        CType(Me.RadRadioButtonAikenModified.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        CType(Me.RadRadioButtonAikenModified.GetChildAt(0), Telerik.WinControls.UI.RadRadioButtonElement).Text = "&Aiken format text file (modified)"
        CType(Me.RadRadioButtonAikenModified.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0), Telerik.WinControls.Primitives.TextPrimitive).LineLimit = False
        Me.RadRadioButtonAikenModified.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.RadRadioButtonAikenModified.GetChildAt(0).GetChildAt(1).GetChildAt(0).GetChildAt(0).Alignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadRadioButtonDesignData
        '
        Me.RadRadioButtonDesignData.AutoSize = False
        Me.RadRadioButtonDesignData.Location = New System.Drawing.Point(24, 205)
        Me.RadRadioButtonDesignData.Name = "RadRadioButtonDesignData"
        Me.RadRadioButtonDesignData.Size = New System.Drawing.Size(333, 22)
        Me.RadRadioButtonDesignData.TabIndex = 6
        Me.RadRadioButtonDesignData.Text = "Design data (delimited text &file)"
        '
        'FormExport
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(384, 306)
        Me.Controls.Add(Me.RadPanel1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormExport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export Test Questions"
        Me.UseWaitCursor = True
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadRadioButtonDelimitedBlackboard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadRadioButtonRespondusStandard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadRadioButtonGift, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadRadioButtonAiken, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel1.ResumeLayout(False)
        Me.RadPanel1.PerformLayout()
        CType(Me.RadRadioButtonAikenModified, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonOk As MyRadButton
    Friend WithEvents ButtonCancel As MyRadButton
    Friend WithEvents LabelX1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadPanel1 As MyRadPanel
    Friend WithEvents RadRadioButtonAiken As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents RadRadioButtonGift As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents RadRadioButtonRespondusStandard As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents RadRadioButtonDelimitedBlackboard As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents RadRadioButtonAikenModified As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents RadRadioButtonDesignData As Telerik.WinControls.UI.RadRadioButton
End Class
