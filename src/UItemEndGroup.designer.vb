<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UItemEndGroup
    Inherits ZallaLor.RalleFen.UDesignItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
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
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RadPanelEndGroup = New MyRadPanel()

        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.RadPanelEndGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.RadPanelEndGroup)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.RadPanelEndGroup, 0)
        '
        'RadPanelEndGroup
        '
        Me.RadPanelEndGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadPanelEndGroup.BackColor = System.Drawing.Color.Transparent
        Me.RadPanelEndGroup.Location = New System.Drawing.Point(16, 60)
        Me.RadPanelEndGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.RadPanelEndGroup.Name = "RadPanelEndGroup"
        Me.RadPanelEndGroup.RootElement.EnableElementShadow = False
        Me.RadPanelEndGroup.Size = New System.Drawing.Size(468, 25)
        Me.RadPanelEndGroup.TabIndex = 232
        CType(Me.RadPanelEndGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).BoxStyle = Telerik.WinControls.BorderBoxStyle.FourBorders
        CType(Me.RadPanelEndGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).LeftWidth = 6.0!
        CType(Me.RadPanelEndGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).TopWidth = 0.0!
        CType(Me.RadPanelEndGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).RightWidth = 6.0!
        CType(Me.RadPanelEndGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).BottomWidth = 6.0!
        CType(Me.RadPanelEndGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).LeftColor = System.Drawing.Color.Gray
        CType(Me.RadPanelEndGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).TopColor = System.Drawing.Color.Gray
        CType(Me.RadPanelEndGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).RightColor = System.Drawing.Color.Gray
        CType(Me.RadPanelEndGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).BottomColor = System.Drawing.Color.Gray
        CType(Me.RadPanelEndGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        CType(Me.RadPanelEndGroup.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        '
        'UItemEndGroup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemEndGroup"

        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.RadPanelEndGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadPanelEndGroup As MyRadPanel
End Class
