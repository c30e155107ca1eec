<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UQuestionItemRows
    Inherits UQuestionItem1

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
                If m_arrayRows IsNot Nothing Then m_arrayRows.Dispose()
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
        Me.LabelItems = New Telerik.WinControls.UI.RadLabel()
        Me.PanelItems = New ZallaLor.RalleFen.MyRadPanel()
        Me.ButtonAdd = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonRemove = New ZallaLor.RalleFen.MyRadButton()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.LabelItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.ButtonRemove)
        Me.RadPanelBase.Controls.Add(Me.ButtonAdd)
        Me.RadPanelBase.Controls.Add(Me.PanelItems)
        Me.RadPanelBase.Controls.Add(Me.LabelItems)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.LabelItems, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.PanelItems, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonAdd, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonRemove, 0)
        '
        'LabelItems
        '
        Me.LabelItems.Location = New System.Drawing.Point(16, 308)
        Me.LabelItems.Name = "LabelItems"
        Me.LabelItems.Size = New System.Drawing.Size(36, 18)
        Me.LabelItems.TabIndex = 19
        Me.LabelItems.Text = "Items:"
        '
        'PanelItems
        '
        Me.PanelItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItems.Location = New System.Drawing.Point(19, 339)
        Me.PanelItems.Name = "PanelItems"
        Me.PanelItems.RootElement.EnableElementShadow = False
        Me.PanelItems.Size = New System.Drawing.Size(468, 1)
        Me.PanelItems.TabIndex = 22
        '
        'ButtonAdd
        '
        Me.ButtonAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonAdd.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonAdd.ImageName = "Plus"
        Me.ButtonAdd.ImageSize = 32
        Me.ButtonAdd.Location = New System.Drawing.Point(136, 351)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(40, 40)
        Me.ButtonAdd.TabIndex = 100
        Me.ButtonAdd.Tag = "Plus"
        '
        'ButtonRemove
        '
        Me.ButtonRemove.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonRemove.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonRemove.ImageName = "Minus"
        Me.ButtonRemove.ImageSize = 32
        Me.ButtonRemove.Location = New System.Drawing.Point(182, 351)
        Me.ButtonRemove.Name = "ButtonRemove"
        Me.ButtonRemove.Size = New System.Drawing.Size(40, 40)
        Me.ButtonRemove.TabIndex = 101
        Me.ButtonRemove.Tag = "Minus"
        '
        'UQuestionItemRows
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UQuestionItemRows"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.LabelItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonRemove, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelItems As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PanelItems As MyRadPanel
    Friend WithEvents ButtonAdd As MyRadButton
    Friend WithEvents ButtonRemove As MyRadButton
End Class
