<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UItemMultipleChoice
    Inherits ZallaLor.RalleFen.UQuestionItem1

    'Control overrides dispose to clean up the component list.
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

    Friend WithEvents Label3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PanelItems As ZallaLor.RalleFen.MyRadPanel
    Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UItemMultipleChoice))
        Me.Label3 = New Telerik.WinControls.UI.RadLabel()
        Me.PanelItems = New ZallaLor.RalleFen.MyRadPanel()
        Me.ButtonRandomize = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonAdd = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonRemove = New ZallaLor.RalleFen.MyRadButton()
        Me.RadCollapsiblePanel1 = New Telerik.WinControls.UI.RadCollapsiblePanel()
        Me.RadPropertyGrid1 = New Telerik.WinControls.UI.RadPropertyGrid()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonRandomize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCollapsiblePanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadCollapsiblePanel1.PanelContainer.SuspendLayout()
        Me.RadCollapsiblePanel1.SuspendLayout()
        CType(Me.RadPropertyGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RapidSpell1
        '
        Me.RapidSpell1.AutoCorrectEnabled = False
        Me.RapidSpell1.CheckAsYouType = False
        Me.RapidSpell1.IgnoreIncorrectSentenceCapitalization = True
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.RadCollapsiblePanel1)
        Me.RadPanelBase.Controls.Add(Me.ButtonRemove)
        Me.RadPanelBase.Controls.Add(Me.ButtonAdd)
        Me.RadPanelBase.Controls.Add(Me.ButtonRandomize)
        Me.RadPanelBase.Controls.Add(Me.PanelItems)
        Me.RadPanelBase.Controls.Add(Me.Label3)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.Label3, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.PanelItems, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonRandomize, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonAdd, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonRemove, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.RadCollapsiblePanel1, 0)
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(16, 354)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 18)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Choices:"
        '
        'PanelItems
        '
        Me.PanelItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItems.Location = New System.Drawing.Point(16, 383)
        Me.PanelItems.Name = "PanelItems"
        Me.PanelItems.RootElement.EnableElementShadow = False
        Me.PanelItems.Size = New System.Drawing.Size(462, 1)
        Me.PanelItems.TabIndex = 22
        '
        'ButtonRandomize
        '
        Me.ButtonRandomize.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonRandomize.DisabledImage = Nothing
        Me.ButtonRandomize.EnabledImage = Nothing
        Me.ButtonRandomize.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonRandomize.ImageName = ""
        Me.ButtonRandomize.ImageSize = 16
        Me.ButtonRandomize.IsDisabled = False
        Me.ButtonRandomize.Location = New System.Drawing.Point(133, 350)
        Me.ButtonRandomize.Name = "ButtonRandomize"
        Me.ButtonRandomize.Size = New System.Drawing.Size(88, 23)
        Me.ButtonRandomize.TabIndex = 21
        Me.ButtonRandomize.Text = "&Randomize"
        '
        'ButtonAdd
        '
        Me.ButtonAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonAdd.DisabledImage = Nothing
        Me.ButtonAdd.EnabledImage = Nothing
        Me.ButtonAdd.Image = CType(resources.GetObject("ButtonAdd.Image"), System.Drawing.Image)
        Me.ButtonAdd.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonAdd.ImageName = "Plus"
        Me.ButtonAdd.ImageSize = 32
        Me.ButtonAdd.IsDisabled = False
        Me.ButtonAdd.Location = New System.Drawing.Point(133, 398)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(40, 40)
        Me.ButtonAdd.TabIndex = 200
        Me.ButtonAdd.Tag = "Plus"
        CType(Me.ButtonAdd.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        CType(Me.ButtonAdd.GetChildAt(0), Telerik.WinControls.UI.RadButtonElement).ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonRemove
        '
        Me.ButtonRemove.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonRemove.DisabledImage = Nothing
        Me.ButtonRemove.EnabledImage = Nothing
        Me.ButtonRemove.Image = CType(resources.GetObject("ButtonRemove.Image"), System.Drawing.Image)
        Me.ButtonRemove.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonRemove.ImageName = "Minus"
        Me.ButtonRemove.ImageSize = 32
        Me.ButtonRemove.IsDisabled = False
        Me.ButtonRemove.Location = New System.Drawing.Point(179, 398)
        Me.ButtonRemove.Name = "ButtonRemove"
        Me.ButtonRemove.Size = New System.Drawing.Size(40, 40)
        Me.ButtonRemove.TabIndex = 201
        Me.ButtonRemove.Tag = "Minus"
        '
        'RadCollapsiblePanel1
        '
        Me.RadCollapsiblePanel1.AllowShowFocusCues = True
        Me.RadCollapsiblePanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadCollapsiblePanel1.BackColor = System.Drawing.Color.Transparent
        Me.RadCollapsiblePanel1.HeaderText = "Use these settings for this instance (document)"
        Me.RadCollapsiblePanel1.IsExpanded = False
        Me.RadCollapsiblePanel1.Location = New System.Drawing.Point(16, 306)
        Me.RadCollapsiblePanel1.Name = "RadCollapsiblePanel1"
        Me.RadCollapsiblePanel1.OwnerBoundsCache = New System.Drawing.Rectangle(16, 306, 412, 176)
        '
        'RadCollapsiblePanel1.PanelContainer
        '
        Me.RadCollapsiblePanel1.PanelContainer.BackColor = System.Drawing.Color.Transparent
        Me.RadCollapsiblePanel1.PanelContainer.Controls.Add(Me.RadPropertyGrid1)
        Me.RadCollapsiblePanel1.PanelContainer.Size = New System.Drawing.Size(464, 0)
        Me.RadCollapsiblePanel1.RootElement.EnableElementShadow = False
        Me.RadCollapsiblePanel1.Size = New System.Drawing.Size(412, 23)
        Me.RadCollapsiblePanel1.TabIndex = 241
        Me.RadCollapsiblePanel1.TabStop = False
        CType(Me.RadCollapsiblePanel1.GetChildAt(0), Telerik.WinControls.UI.RadCollapsiblePanelElement).IsExpanded = False
        '
        'RadPropertyGrid1
        '
        Me.RadPropertyGrid1.BackColor = System.Drawing.Color.White
        Me.RadPropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPropertyGrid1.HelpBarHeight = 60.0!
        Me.RadPropertyGrid1.ItemHeight = 28
        Me.RadPropertyGrid1.ItemIndent = 28
        Me.RadPropertyGrid1.Location = New System.Drawing.Point(0, 0)
        Me.RadPropertyGrid1.Name = "RadPropertyGrid1"
        Me.RadPropertyGrid1.Size = New System.Drawing.Size(464, 0)
        Me.RadPropertyGrid1.TabIndex = 0
        Me.RadPropertyGrid1.TabStop = False
        CType(Me.RadPropertyGrid1.GetChildAt(0), Telerik.WinControls.UI.PropertyGridElement).Padding = New System.Windows.Forms.Padding(0)
        CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.PropertyGridTableElement).ItemHeight = 28
        CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.PropertyGridTableElement).ItemIndent = 28
        CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.PropertyGridTableElement).BorderWidth = 0.0!
        CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(2), Telerik.WinControls.UI.PropertyGridHelpElement).BorderWidth = 0.0!
        '
        'UItemMultipleChoice
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemMultipleChoice"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonRandomize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonRemove, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadCollapsiblePanel1.PanelContainer.ResumeLayout(False)
        CType(Me.RadCollapsiblePanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadCollapsiblePanel1.ResumeLayout(False)
        CType(Me.RadPropertyGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ButtonRandomize As MyRadButton
    Friend WithEvents ButtonRemove As MyRadButton
    Friend WithEvents ButtonAdd As MyRadButton
    Friend WithEvents RadCollapsiblePanel1 As Telerik.WinControls.UI.RadCollapsiblePanel
    Friend WithEvents RadPropertyGrid1 As Telerik.WinControls.UI.RadPropertyGrid
End Class
