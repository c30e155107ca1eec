<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UItemBeginGroup
    Inherits ZallaLor.RalleFen.UDesignItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UItemBeginGroup))
        Me.RadPanelBeginGroup = New ZallaLor.RalleFen.MyRadPanel()
        Me.RadCheckBoxNoRandomizeQuestions = New Telerik.WinControls.UI.RadCheckBox()
        Me.RadCheckBoxNoRandomizeQuestionElements = New Telerik.WinControls.UI.RadCheckBox()
        Me.RadCheckBoxNoRandomizeDesignItems = New Telerik.WinControls.UI.RadCheckBox()
        Me.LabelGroup = New ZallaLor.RalleFen.MyRadLabel()
        Me.MyRadLabel1 = New ZallaLor.RalleFen.MyRadLabel()
        Me.MyRadLabel2 = New ZallaLor.RalleFen.MyRadLabel()
        Me.MyRadLabel3 = New ZallaLor.RalleFen.MyRadLabel()
        Me.MyRadLabel4 = New ZallaLor.RalleFen.MyRadLabel()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.RadPanelBeginGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCheckBoxNoRandomizeQuestions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCheckBoxNoRandomizeQuestionElements, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCheckBoxNoRandomizeDesignItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyRadLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyRadLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyRadLabel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyRadLabel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.MyRadLabel2)
        Me.RadPanelBase.Controls.Add(Me.RadCheckBoxNoRandomizeQuestions)
        Me.RadPanelBase.Controls.Add(Me.MyRadLabel1)
        Me.RadPanelBase.Controls.Add(Me.MyRadLabel4)
        Me.RadPanelBase.Controls.Add(Me.MyRadLabel3)
        Me.RadPanelBase.Controls.Add(Me.LabelGroup)
        Me.RadPanelBase.Controls.Add(Me.RadCheckBoxNoRandomizeDesignItems)
        Me.RadPanelBase.Controls.Add(Me.RadCheckBoxNoRandomizeQuestionElements)
        Me.RadPanelBase.Controls.Add(Me.RadPanelBeginGroup)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.RadPanelBeginGroup, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.RadCheckBoxNoRandomizeQuestionElements, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.RadCheckBoxNoRandomizeDesignItems, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.LabelGroup, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.MyRadLabel3, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.MyRadLabel4, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.MyRadLabel1, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.RadCheckBoxNoRandomizeQuestions, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.MyRadLabel2, 0)
        '
        'RadPanelBeginGroup
        '
        Me.RadPanelBeginGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadPanelBeginGroup.BackColor = System.Drawing.Color.Transparent
        Me.RadPanelBeginGroup.Location = New System.Drawing.Point(16, 60)
        Me.RadPanelBeginGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.RadPanelBeginGroup.Name = "RadPanelBeginGroup"
        Me.RadPanelBeginGroup.RootElement.EnableElementShadow = False
        Me.RadPanelBeginGroup.Size = New System.Drawing.Size(468, 25)
        Me.RadPanelBeginGroup.TabIndex = 223
        CType(Me.RadPanelBeginGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).BoxStyle = Telerik.WinControls.BorderBoxStyle.FourBorders
        CType(Me.RadPanelBeginGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).LeftWidth = 6.0!
        CType(Me.RadPanelBeginGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).TopWidth = 6.0!
        CType(Me.RadPanelBeginGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).RightWidth = 6.0!
        CType(Me.RadPanelBeginGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).BottomWidth = 0.0!
        CType(Me.RadPanelBeginGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).LeftColor = System.Drawing.Color.Gray
        CType(Me.RadPanelBeginGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).TopColor = System.Drawing.Color.Gray
        CType(Me.RadPanelBeginGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).RightColor = System.Drawing.Color.Gray
        CType(Me.RadPanelBeginGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).BottomColor = System.Drawing.Color.Gray
        CType(Me.RadPanelBeginGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        CType(CType(Me.RadPanelBeginGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive), Telerik.WinControls.VisualElement).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        '
        'RadCheckBoxNoRandomizeQuestions
        '
        Me.RadCheckBoxNoRandomizeQuestions.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.RadCheckBoxNoRandomizeQuestions.Location = New System.Drawing.Point(16, 127)
        Me.RadCheckBoxNoRandomizeQuestions.Name = "RadCheckBoxNoRandomizeQuestions"
        Me.RadCheckBoxNoRandomizeQuestions.Size = New System.Drawing.Size(273, 18)
        Me.RadCheckBoxNoRandomizeQuestions.TabIndex = 224
        Me.RadCheckBoxNoRandomizeQuestions.Tag = "Help"
        Me.RadCheckBoxNoRandomizeQuestions.Text = "Do not randomize question position in this group."
        Me.RadCheckBoxNoRandomizeQuestions.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'RadCheckBoxNoRandomizeQuestionElements
        '
        Me.RadCheckBoxNoRandomizeQuestionElements.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.RadCheckBoxNoRandomizeQuestionElements.Location = New System.Drawing.Point(16, 153)
        Me.RadCheckBoxNoRandomizeQuestionElements.Name = "RadCheckBoxNoRandomizeQuestionElements"
        Me.RadCheckBoxNoRandomizeQuestionElements.Size = New System.Drawing.Size(278, 18)
        Me.RadCheckBoxNoRandomizeQuestionElements.TabIndex = 225
        Me.RadCheckBoxNoRandomizeQuestionElements.Tag = "Help"
        Me.RadCheckBoxNoRandomizeQuestionElements.Text = "Do not randomize question elements in this group."
        Me.RadCheckBoxNoRandomizeQuestionElements.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'RadCheckBoxNoRandomizeDesignItems
        '
        Me.RadCheckBoxNoRandomizeDesignItems.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RadCheckBoxNoRandomizeDesignItems.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.RadCheckBoxNoRandomizeDesignItems.Location = New System.Drawing.Point(16, 179)
        Me.RadCheckBoxNoRandomizeDesignItems.Name = "RadCheckBoxNoRandomizeDesignItems"
        Me.RadCheckBoxNoRandomizeDesignItems.Size = New System.Drawing.Size(288, 18)
        Me.RadCheckBoxNoRandomizeDesignItems.TabIndex = 226
        Me.RadCheckBoxNoRandomizeDesignItems.Tag = "Help"
        Me.RadCheckBoxNoRandomizeDesignItems.Text = "Do not randomize design item position in this group."
        Me.RadCheckBoxNoRandomizeDesignItems.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.RadCheckBoxNoRandomizeDesignItems.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'LabelGroup
        '
        Me.LabelGroup.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelGroup.Location = New System.Drawing.Point(12, 97)
        Me.LabelGroup.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.LabelGroup.Name = "LabelGroup"
        Me.LabelGroup.Size = New System.Drawing.Size(97, 18)
        Me.LabelGroup.TabIndex = 227
        Me.LabelGroup.Tag = "Help"
        Me.LabelGroup.Text = "Grouping options:"
        Me.LabelGroup.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.LabelGroup.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'MyRadLabel1
        '
        Me.MyRadLabel1.Image = CType(resources.GetObject("MyRadLabel1.Image"), System.Drawing.Image)
        Me.MyRadLabel1.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.MyRadLabel1.Location = New System.Drawing.Point(112, 97)
        Me.MyRadLabel1.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.MyRadLabel1.Name = "MyRadLabel1"
        Me.MyRadLabel1.Size = New System.Drawing.Size(18, 18)
        Me.MyRadLabel1.TabIndex = 228
        Me.MyRadLabel1.Tag = "Help"
        Me.MyRadLabel1.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        '
        'MyRadLabel2
        '
        Me.MyRadLabel2.Image = CType(resources.GetObject("MyRadLabel2.Image"), System.Drawing.Image)
        Me.MyRadLabel2.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.MyRadLabel2.Location = New System.Drawing.Point(292, 127)
        Me.MyRadLabel2.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.MyRadLabel2.Name = "MyRadLabel2"
        Me.MyRadLabel2.Size = New System.Drawing.Size(18, 18)
        Me.MyRadLabel2.TabIndex = 229
        Me.MyRadLabel2.Tag = "Help"
        Me.MyRadLabel2.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        '
        'MyRadLabel3
        '
        Me.MyRadLabel3.Image = CType(resources.GetObject("MyRadLabel3.Image"), System.Drawing.Image)
        Me.MyRadLabel3.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.MyRadLabel3.Location = New System.Drawing.Point(297, 153)
        Me.MyRadLabel3.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.MyRadLabel3.Name = "MyRadLabel3"
        Me.MyRadLabel3.Size = New System.Drawing.Size(18, 18)
        Me.MyRadLabel3.TabIndex = 230
        Me.MyRadLabel3.Tag = "Help"
        Me.MyRadLabel3.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        '
        'MyRadLabel4
        '
        Me.MyRadLabel4.Image = CType(resources.GetObject("MyRadLabel4.Image"), System.Drawing.Image)
        Me.MyRadLabel4.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.MyRadLabel4.Location = New System.Drawing.Point(307, 181)
        Me.MyRadLabel4.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.MyRadLabel4.Name = "MyRadLabel4"
        Me.MyRadLabel4.Size = New System.Drawing.Size(18, 18)
        Me.MyRadLabel4.TabIndex = 231
        Me.MyRadLabel4.Tag = "Help"
        Me.MyRadLabel4.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        '
        'UItemBeginGroup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemBeginGroup"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.RadPanelBeginGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCheckBoxNoRandomizeQuestions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCheckBoxNoRandomizeQuestionElements, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCheckBoxNoRandomizeDesignItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyRadLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyRadLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyRadLabel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyRadLabel4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadCheckBoxNoRandomizeDesignItems As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RadCheckBoxNoRandomizeQuestionElements As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RadCheckBoxNoRandomizeQuestions As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RadPanelBeginGroup As MyRadPanel
    Friend WithEvents LabelGroup As MyRadLabel
    Friend WithEvents MyRadLabel4 As MyRadLabel
    Friend WithEvents MyRadLabel3 As MyRadLabel
    Friend WithEvents MyRadLabel2 As MyRadLabel
    Friend WithEvents MyRadLabel1 As MyRadLabel
End Class
