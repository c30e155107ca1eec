<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRandomize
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRandomize))
        Me.ButtonOk = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonCancel = New ZallaLor.RalleFen.MyRadButton()
        Me.CheckBoxIncludeDesignItems = New Telerik.WinControls.UI.RadCheckBox()
        Me.CheckBoxRandomizeWithinGroups = New Telerik.WinControls.UI.RadCheckBox()
        Me.GroupBoxQuestions = New System.Windows.Forms.GroupBox()
        Me.CheckBoxRandomizeQuestions = New Telerik.WinControls.UI.RadCheckBox()
        Me.GroupBoxQuestionElements = New System.Windows.Forms.GroupBox()
        Me.CheckBoxStatements = New Telerik.WinControls.UI.RadCheckBox()
        Me.CheckBoxMatching = New Telerik.WinControls.UI.RadCheckBox()
        Me.CheckBoxOrder = New Telerik.WinControls.UI.RadCheckBox()
        Me.CheckBoxMultipleChoice = New Telerik.WinControls.UI.RadCheckBox()
        Me.CheckBoxChecklist = New Telerik.WinControls.UI.RadCheckBox()
        Me.CheckBoxAll = New Telerik.WinControls.UI.RadCheckBox()
        Me.CheckBoxRandomizeQuestionElements = New Telerik.WinControls.UI.RadCheckBox()
        Me.RadPanel1 = New ZallaLor.RalleFen.MyRadPanel()
        Me.RadRadioButtonActiveItems = New Telerik.WinControls.UI.RadRadioButton()
        Me.RadRadioButtonSelectedItems = New Telerik.WinControls.UI.RadRadioButton()
        Me.RadRadioButtonAllItems = New Telerik.WinControls.UI.RadRadioButton()
        Me.RadCheckBoxIncrementVersion = New Telerik.WinControls.UI.RadCheckBox()
        Me.RadLabel1 = New ZallaLor.RalleFen.MyRadLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.RadCheckBoxIncrementSerialNumber = New Telerik.WinControls.UI.RadCheckBox()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxIncludeDesignItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxRandomizeWithinGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxQuestions.SuspendLayout()
        CType(Me.CheckBoxRandomizeQuestions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxQuestionElements.SuspendLayout()
        CType(Me.CheckBoxStatements, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxMatching, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxMultipleChoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxChecklist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxRandomizeQuestionElements, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel1.SuspendLayout()
        CType(Me.RadRadioButtonActiveItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadRadioButtonSelectedItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadRadioButtonAllItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCheckBoxIncrementVersion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCheckBoxIncrementSerialNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonOk
        '
        Me.ButtonOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.DisabledImage = Nothing
        Me.ButtonOk.EnabledImage = Nothing
        Me.ButtonOk.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonOk.ImageName = ""
        Me.ButtonOk.ImageSize = 16
        Me.ButtonOk.IsDisabled = False
        Me.ButtonOk.Location = New System.Drawing.Point(158, 455)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOk.TabIndex = 1
        Me.ButtonOk.Text = "&OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.DisabledImage = Nothing
        Me.ButtonCancel.EnabledImage = Nothing
        Me.ButtonCancel.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonCancel.ImageName = ""
        Me.ButtonCancel.ImageSize = 16
        Me.ButtonCancel.IsDisabled = False
        Me.ButtonCancel.Location = New System.Drawing.Point(274, 455)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(110, 24)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "&Cancel"
        '
        'CheckBoxIncludeDesignItems
        '
        Me.CheckBoxIncludeDesignItems.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxIncludeDesignItems.Image = My.Resources.Resources.Help_16x16_scale_100
        Me.CheckBoxIncludeDesignItems.Location = New System.Drawing.Point(31, 29)
        Me.CheckBoxIncludeDesignItems.Name = "CheckBoxIncludeDesignItems"
        Me.CheckBoxIncludeDesignItems.Size = New System.Drawing.Size(217, 18)
        Me.CheckBoxIncludeDesignItems.TabIndex = 0
        Me.CheckBoxIncludeDesignItems.Tag = "Help"
        Me.CheckBoxIncludeDesignItems.Text = "I&nclude design items in randomize  "
        Me.CheckBoxIncludeDesignItems.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'CheckBoxRandomizeWithinGroups
        '
        Me.CheckBoxRandomizeWithinGroups.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxRandomizeWithinGroups.Image = My.Resources.Resources.Help_16x16_scale_100
        Me.CheckBoxRandomizeWithinGroups.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxRandomizeWithinGroups.Location = New System.Drawing.Point(31, 54)
        Me.CheckBoxRandomizeWithinGroups.Name = "CheckBoxRandomizeWithinGroups"
        Me.CheckBoxRandomizeWithinGroups.Size = New System.Drawing.Size(173, 18)
        Me.CheckBoxRandomizeWithinGroups.TabIndex = 1
        Me.CheckBoxRandomizeWithinGroups.Tag = "Help"
        Me.CheckBoxRandomizeWithinGroups.Text = "Ran&domize within groups  "
        Me.CheckBoxRandomizeWithinGroups.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'GroupBoxQuestions
        '
        Me.GroupBoxQuestions.Controls.Add(Me.CheckBoxRandomizeWithinGroups)
        Me.GroupBoxQuestions.Controls.Add(Me.CheckBoxIncludeDesignItems)
        Me.GroupBoxQuestions.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxQuestions.Location = New System.Drawing.Point(18, 128)
        Me.GroupBoxQuestions.Name = "GroupBoxQuestions"
        Me.GroupBoxQuestions.Size = New System.Drawing.Size(358, 88)
        Me.GroupBoxQuestions.TabIndex = 4
        Me.GroupBoxQuestions.TabStop = False
        '
        'CheckBoxRandomizeQuestions
        '
        Me.CheckBoxRandomizeQuestions.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxRandomizeQuestions.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxRandomizeQuestions.Location = New System.Drawing.Point(26, 126)
        Me.CheckBoxRandomizeQuestions.Name = "CheckBoxRandomizeQuestions"
        Me.CheckBoxRandomizeQuestions.Size = New System.Drawing.Size(212, 18)
        Me.CheckBoxRandomizeQuestions.TabIndex = 5
        Me.CheckBoxRandomizeQuestions.Text = "Randomize &question position in test   "
        Me.CheckBoxRandomizeQuestions.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'GroupBoxQuestionElements
        '
        Me.GroupBoxQuestionElements.Controls.Add(Me.CheckBoxStatements)
        Me.GroupBoxQuestionElements.Controls.Add(Me.CheckBoxMatching)
        Me.GroupBoxQuestionElements.Controls.Add(Me.CheckBoxOrder)
        Me.GroupBoxQuestionElements.Controls.Add(Me.CheckBoxMultipleChoice)
        Me.GroupBoxQuestionElements.Controls.Add(Me.CheckBoxChecklist)
        Me.GroupBoxQuestionElements.Controls.Add(Me.CheckBoxAll)
        Me.GroupBoxQuestionElements.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxQuestionElements.Location = New System.Drawing.Point(18, 240)
        Me.GroupBoxQuestionElements.Name = "GroupBoxQuestionElements"
        Me.GroupBoxQuestionElements.Size = New System.Drawing.Size(358, 115)
        Me.GroupBoxQuestionElements.TabIndex = 6
        Me.GroupBoxQuestionElements.TabStop = False
        '
        'CheckBoxStatements
        '
        Me.CheckBoxStatements.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxStatements.Location = New System.Drawing.Point(202, 79)
        Me.CheckBoxStatements.Name = "CheckBoxStatements"
        Me.CheckBoxStatements.Size = New System.Drawing.Size(79, 18)
        Me.CheckBoxStatements.TabIndex = 5
        Me.CheckBoxStatements.Text = "S&tatements"
        '
        'CheckBoxMatching
        '
        Me.CheckBoxMatching.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxMatching.Location = New System.Drawing.Point(202, 54)
        Me.CheckBoxMatching.Name = "CheckBoxMatching"
        Me.CheckBoxMatching.Size = New System.Drawing.Size(70, 18)
        Me.CheckBoxMatching.TabIndex = 4
        Me.CheckBoxMatching.Text = "&Matching"
        '
        'CheckBoxOrder
        '
        Me.CheckBoxOrder.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxOrder.Location = New System.Drawing.Point(202, 29)
        Me.CheckBoxOrder.Name = "CheckBoxOrder"
        Me.CheckBoxOrder.Size = New System.Drawing.Size(52, 18)
        Me.CheckBoxOrder.TabIndex = 3
        Me.CheckBoxOrder.Text = "O&rder"
        '
        'CheckBoxMultipleChoice
        '
        Me.CheckBoxMultipleChoice.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxMultipleChoice.Location = New System.Drawing.Point(31, 79)
        Me.CheckBoxMultipleChoice.Name = "CheckBoxMultipleChoice"
        Me.CheckBoxMultipleChoice.Size = New System.Drawing.Size(101, 18)
        Me.CheckBoxMultipleChoice.TabIndex = 2
        Me.CheckBoxMultipleChoice.Text = "M&ultiple Choice"
        '
        'CheckBoxChecklist
        '
        Me.CheckBoxChecklist.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxChecklist.Location = New System.Drawing.Point(31, 54)
        Me.CheckBoxChecklist.Name = "CheckBoxChecklist"
        Me.CheckBoxChecklist.Size = New System.Drawing.Size(68, 18)
        Me.CheckBoxChecklist.TabIndex = 1
        Me.CheckBoxChecklist.Text = "C&hecklist"
        '
        'CheckBoxAll
        '
        Me.CheckBoxAll.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxAll.Location = New System.Drawing.Point(31, 29)
        Me.CheckBoxAll.Name = "CheckBoxAll"
        Me.CheckBoxAll.Size = New System.Drawing.Size(36, 18)
        Me.CheckBoxAll.TabIndex = 0
        Me.CheckBoxAll.Text = "A&ll"
        '
        'CheckBoxRandomizeQuestionElements
        '
        Me.CheckBoxRandomizeQuestionElements.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxRandomizeQuestionElements.Image = My.Resources.Resources.Help_16x16_scale_100
        Me.CheckBoxRandomizeQuestionElements.Location = New System.Drawing.Point(26, 237)
        Me.CheckBoxRandomizeQuestionElements.Name = "CheckBoxRandomizeQuestionElements"
        Me.CheckBoxRandomizeQuestionElements.Padding = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.CheckBoxRandomizeQuestionElements.Size = New System.Drawing.Size(238, 18)
        Me.CheckBoxRandomizeQuestionElements.TabIndex = 7
        Me.CheckBoxRandomizeQuestionElements.TabStop = False
        Me.CheckBoxRandomizeQuestionElements.Tag = "Help"
        Me.CheckBoxRandomizeQuestionElements.Text = "Randomize &elements within questions  "
        Me.CheckBoxRandomizeQuestionElements.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'RadPanel1
        '
        Me.RadPanel1.BackColor = System.Drawing.Color.White
        Me.RadPanel1.Controls.Add(Me.RadCheckBoxIncrementSerialNumber)
        Me.RadPanel1.Controls.Add(Me.RadRadioButtonActiveItems)
        Me.RadPanel1.Controls.Add(Me.RadRadioButtonSelectedItems)
        Me.RadPanel1.Controls.Add(Me.RadRadioButtonAllItems)
        Me.RadPanel1.Controls.Add(Me.RadCheckBoxIncrementVersion)
        Me.RadPanel1.Controls.Add(Me.RadLabel1)
        Me.RadPanel1.Controls.Add(Me.CheckBoxRandomizeQuestions)
        Me.RadPanel1.Controls.Add(Me.CheckBoxRandomizeQuestionElements)
        Me.RadPanel1.Controls.Add(Me.GroupBoxQuestionElements)
        Me.RadPanel1.Controls.Add(Me.GroupBoxQuestions)
        Me.RadPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadPanel1.Location = New System.Drawing.Point(0, 0)
        Me.RadPanel1.Name = "RadPanel1"
        Me.RadPanel1.RootElement.EnableElementShadow = False
        Me.RadPanel1.Size = New System.Drawing.Size(396, 439)
        Me.RadPanel1.TabIndex = 0
        CType(Me.RadPanel1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).BoxStyle = Telerik.WinControls.BorderBoxStyle.FourBorders
        CType(Me.RadPanel1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).LeftWidth = 0.0!
        CType(Me.RadPanel1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).TopWidth = 0.0!
        CType(Me.RadPanel1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).RightWidth = 0.0!
        CType(Me.RadPanel1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        CType(Me.RadPanel1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadRadioButtonActiveItems
        '
        Me.RadRadioButtonActiveItems.Location = New System.Drawing.Point(26, 88)
        Me.RadRadioButtonActiveItems.Name = "RadRadioButtonActiveItems"
        Me.RadRadioButtonActiveItems.Size = New System.Drawing.Size(82, 18)
        Me.RadRadioButtonActiveItems.TabIndex = 3
        Me.RadRadioButtonActiveItems.TabStop = False
        Me.RadRadioButtonActiveItems.Text = "Acti&ve items"
        '
        'RadRadioButtonSelectedItems
        '
        Me.RadRadioButtonSelectedItems.Location = New System.Drawing.Point(26, 64)
        Me.RadRadioButtonSelectedItems.Name = "RadRadioButtonSelectedItems"
        Me.RadRadioButtonSelectedItems.Size = New System.Drawing.Size(94, 18)
        Me.RadRadioButtonSelectedItems.TabIndex = 2
        Me.RadRadioButtonSelectedItems.TabStop = False
        Me.RadRadioButtonSelectedItems.Text = "&Selected items"
        '
        'RadRadioButtonAllItems
        '
        Me.RadRadioButtonAllItems.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RadRadioButtonAllItems.Location = New System.Drawing.Point(26, 40)
        Me.RadRadioButtonAllItems.Name = "RadRadioButtonAllItems"
        Me.RadRadioButtonAllItems.Size = New System.Drawing.Size(64, 18)
        Me.RadRadioButtonAllItems.TabIndex = 1
        Me.RadRadioButtonAllItems.Text = "&All items"
        Me.RadRadioButtonAllItems.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'RadCheckBoxIncrementVersion
        '
        Me.RadCheckBoxIncrementVersion.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RadCheckBoxIncrementVersion.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadCheckBoxIncrementVersion.Image = My.Resources.Resources.Help_16x16_scale_100
        Me.RadCheckBoxIncrementVersion.Location = New System.Drawing.Point(18, 374)
        Me.RadCheckBoxIncrementVersion.Name = "RadCheckBoxIncrementVersion"
        Me.RadCheckBoxIncrementVersion.Size = New System.Drawing.Size(258, 18)
        Me.RadCheckBoxIncrementVersion.TabIndex = 8
        Me.RadCheckBoxIncrementVersion.Tag = "Help"
        Me.RadCheckBoxIncrementVersion.Text = "Increment test version after randomization  "
        Me.RadCheckBoxIncrementVersion.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.RadCheckBoxIncrementVersion.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'RadLabel1
        '
        Me.RadLabel1.Image = CType(resources.GetObject("RadLabel1.Image"), System.Drawing.Image)
        Me.RadLabel1.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.RadLabel1.Location = New System.Drawing.Point(18, 16)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.Size = New System.Drawing.Size(101, 18)
        Me.RadLabel1.TabIndex = 0
        Me.RadLabel1.Tag = "Help"
        Me.RadLabel1.Text = "Item selection:  "
        Me.RadLabel1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'Timer1
        '
        '
        'RadCheckBoxIncrementSerialNumber
        '
        Me.RadCheckBoxIncrementSerialNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadCheckBoxIncrementSerialNumber.Image = My.Resources.Resources.Help_16x16_scale_100
        Me.RadCheckBoxIncrementSerialNumber.Location = New System.Drawing.Point(18, 398)
        Me.RadCheckBoxIncrementSerialNumber.Name = "RadCheckBoxIncrementSerialNumber"
        Me.RadCheckBoxIncrementSerialNumber.Size = New System.Drawing.Size(290, 18)
        Me.RadCheckBoxIncrementSerialNumber.TabIndex = 9
        Me.RadCheckBoxIncrementSerialNumber.Tag = "Help"
        Me.RadCheckBoxIncrementSerialNumber.Text = "Increment test serial number after randomization  "
        Me.RadCheckBoxIncrementSerialNumber.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'FormRandomize
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(396, 491)
        Me.Controls.Add(Me.RadPanel1)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormRandomize"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Randomize"
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxIncludeDesignItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxRandomizeWithinGroups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxQuestions.ResumeLayout(False)
        Me.GroupBoxQuestions.PerformLayout()
        CType(Me.CheckBoxRandomizeQuestions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxQuestionElements.ResumeLayout(False)
        Me.GroupBoxQuestionElements.PerformLayout()
        CType(Me.CheckBoxStatements, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxMatching, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxMultipleChoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxChecklist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxRandomizeQuestionElements, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel1.ResumeLayout(False)
        Me.RadPanel1.PerformLayout()
        CType(Me.RadRadioButtonActiveItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadRadioButtonSelectedItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadRadioButtonAllItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCheckBoxIncrementVersion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCheckBoxIncrementSerialNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonOk As MyRadButton
    Friend WithEvents ButtonCancel As MyRadButton
    Friend WithEvents CheckBoxIncludeDesignItems As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents CheckBoxRandomizeWithinGroups As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents GroupBoxQuestions As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxRandomizeQuestions As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents CheckBoxRandomizeQuestionElements As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents GroupBoxQuestionElements As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxStatements As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents CheckBoxMatching As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents CheckBoxOrder As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents CheckBoxMultipleChoice As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents CheckBoxChecklist As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents CheckBoxAll As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RadPanel1 As MyRadPanel
    Friend WithEvents RadLabel1 As MyRadLabel
    Friend WithEvents RadCheckBoxIncrementVersion As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RadRadioButtonActiveItems As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents RadRadioButtonSelectedItems As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents RadRadioButtonAllItems As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents RadCheckBoxIncrementSerialNumber As Telerik.WinControls.UI.RadCheckBox
End Class
