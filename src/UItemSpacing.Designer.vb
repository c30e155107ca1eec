<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UItemSpacing
    Inherits ZallaLor.RalleFen.UDesignItem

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
        Me.IntegerInputSpacing = New Telerik.WinControls.UI.RadSpinEditor()
        Me.LabelX1 = New Telerik.WinControls.UI.RadLabel()
        Me.PanelSpacing = New ZallaLor.RalleFen.MyRadPanel()
        Me.LabelUsage = New Telerik.WinControls.UI.RadLabel()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.IntegerInputSpacing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelSpacing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelUsage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.LabelUsage)
        Me.RadPanelBase.Controls.Add(Me.PanelSpacing)
        Me.RadPanelBase.Controls.Add(Me.LabelX1)
        Me.RadPanelBase.Controls.Add(Me.IntegerInputSpacing)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(506, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.IntegerInputSpacing, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.LabelX1, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.PanelSpacing, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.LabelUsage, 0)
        '
        'IntegerInputSpacing
        '
        Me.IntegerInputSpacing.Location = New System.Drawing.Point(157, 141)
        Me.IntegerInputSpacing.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.IntegerInputSpacing.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.IntegerInputSpacing.Name = "IntegerInputSpacing"
        Me.IntegerInputSpacing.NullableValue = New Decimal(New Integer() {50, 0, 0, 0})
        Me.IntegerInputSpacing.Size = New System.Drawing.Size(64, 24)
        Me.IntegerInputSpacing.TabIndex = 21
        Me.IntegerInputSpacing.TabStop = False
        Me.IntegerInputSpacing.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'LabelX1
        '
        Me.LabelX1.Image = My.Resources.Resources.Help_16x16_scale_100
        Me.LabelX1.Location = New System.Drawing.Point(16, 142)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(123, 18)
        Me.LabelX1.TabIndex = 22
        Me.LabelX1.Tag = "Help"
        Me.LabelX1.Text = "Amount of spacing: "
        Me.LabelX1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'PanelSpacing
        '
        Me.PanelSpacing.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelSpacing.BackColor = System.Drawing.Color.Transparent
        Me.PanelSpacing.Location = New System.Drawing.Point(16, 60)
        Me.PanelSpacing.Name = "PanelSpacing"
        Me.PanelSpacing.RootElement.EnableElementShadow = False
        Me.PanelSpacing.Size = New System.Drawing.Size(462, 30)
        Me.PanelSpacing.TabIndex = 0
        CType(CType(CType(Me.PanelSpacing.GetChildAt(0), Telerik.WinControls.RadElement).GetChildAt(1), Telerik.WinControls.RadElement), Telerik.WinControls.Primitives.BorderPrimitive).BoxStyle = Telerik.WinControls.BorderBoxStyle.FourBorders
        CType(CType(CType(Me.PanelSpacing.GetChildAt(0), Telerik.WinControls.RadElement).GetChildAt(1), Telerik.WinControls.RadElement), Telerik.WinControls.Primitives.BorderPrimitive).LeftWidth = 0.0!
        CType(CType(CType(Me.PanelSpacing.GetChildAt(0), Telerik.WinControls.RadElement).GetChildAt(1), Telerik.WinControls.RadElement), Telerik.WinControls.Primitives.BorderPrimitive).TopWidth = 6.0!
        CType(CType(CType(Me.PanelSpacing.GetChildAt(0), Telerik.WinControls.RadElement).GetChildAt(1), Telerik.WinControls.RadElement), Telerik.WinControls.Primitives.BorderPrimitive).RightWidth = 0.0!
        CType(CType(CType(Me.PanelSpacing.GetChildAt(0), Telerik.WinControls.RadElement).GetChildAt(1), Telerik.WinControls.RadElement), Telerik.WinControls.Primitives.BorderPrimitive).BottomWidth = 6.0!
        CType(CType(CType(Me.PanelSpacing.GetChildAt(0), Telerik.WinControls.RadElement).GetChildAt(1), Telerik.WinControls.RadElement), Telerik.WinControls.Primitives.BorderPrimitive).LeftColor = System.Drawing.Color.Gray
        CType(CType(CType(Me.PanelSpacing.GetChildAt(0), Telerik.WinControls.RadElement).GetChildAt(1), Telerik.WinControls.RadElement), Telerik.WinControls.Primitives.BorderPrimitive).TopColor = System.Drawing.Color.Gray
        CType(CType(CType(Me.PanelSpacing.GetChildAt(0), Telerik.WinControls.RadElement).GetChildAt(1), Telerik.WinControls.RadElement), Telerik.WinControls.Primitives.BorderPrimitive).RightColor = System.Drawing.Color.Gray
        CType(CType(CType(Me.PanelSpacing.GetChildAt(0), Telerik.WinControls.RadElement).GetChildAt(1), Telerik.WinControls.RadElement), Telerik.WinControls.Primitives.BorderPrimitive).BottomColor = System.Drawing.Color.Gray
        CType(CType(CType(Me.PanelSpacing.GetChildAt(0), Telerik.WinControls.RadElement).GetChildAt(1), Telerik.WinControls.RadElement), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        '
        'LabelUsage
        '
        Me.LabelUsage.Location = New System.Drawing.Point(16, 100)
        Me.LabelUsage.Name = "LabelUsage"
        Me.LabelUsage.Size = New System.Drawing.Size(142, 18)
        Me.LabelUsage.TabIndex = 107
        Me.LabelUsage.Text = "Usage: test document only."
        '
        'UItemSpacing
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemSpacing"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.IntegerInputSpacing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelSpacing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelUsage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelX1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents IntegerInputSpacing As Telerik.WinControls.UI.RadSpinEditor
    Friend WithEvents PanelSpacing As ZallaLor.RalleFen.MyRadPanel
    Friend WithEvents LabelUsage As Telerik.WinControls.UI.RadLabel
End Class
