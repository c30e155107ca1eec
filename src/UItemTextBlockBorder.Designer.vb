<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UItemTextBlockBorder
    Inherits UTextItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UItemTextBlockBorder))
        Me.LabelTextBlockText = New ZallaLor.RalleFen.MyRadLabel()
        Me.LabelUsage = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.RadButtonEditText = New ZallaLor.RalleFen.MyRadButton()
        Me.PanelTextBox = New ZallaLor.RalleFen.MyRadPanel()
        Me.TextBlock = New ZallaLor.RalleFen.MyAytRichTextBox()
        Me.RadCollapsiblePanel1 = New Telerik.WinControls.UI.RadCollapsiblePanel()
        Me.RadPropertyGrid1 = New Telerik.WinControls.UI.RadPropertyGrid()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.LabelTextBlockText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelUsage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.RadButtonEditText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTextBox.SuspendLayout()
        CType(Me.RadCollapsiblePanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadCollapsiblePanel1.PanelContainer.SuspendLayout()
        CType(Me.RadPropertyGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RapidSpell1
        '
        Me.RapidSpell1.AutoCorrectEnabled = False
        Me.RapidSpell1.CheckAsYouType = False
        Me.RapidSpell1.DictFilePath = ""
        Me.RapidSpell1.IgnoreIncorrectSentenceCapitalization = True
        Me.RapidSpell1.OptionsEnabled = False
        Me.RapidSpell1.OptionsStorageLocation = CType(2, Keyoti.RapidSpell.Options.UserOptions.StorageType)
        Me.RapidSpell1.UserDictionaryFile = ""
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.RadCollapsiblePanel1)
        Me.RadPanelBase.Controls.Add(Me.TableLayoutPanel1)
        Me.RadPanelBase.Controls.Add(Me.LabelUsage)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.LabelUsage, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.RadCollapsiblePanel1, 0)
        '
        'LabelTextBlockText
        '
        Me.LabelTextBlockText.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelTextBlockText.Image = CType(resources.GetObject("LabelTextBlockText.Image"), System.Drawing.Image)
        Me.LabelTextBlockText.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelTextBlockText.Location = New System.Drawing.Point(0, 3)
        Me.LabelTextBlockText.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.LabelTextBlockText.Name = "LabelTextBlockText"
        Me.LabelTextBlockText.Size = New System.Drawing.Size(49, 21)
        Me.LabelTextBlockText.TabIndex = 22
        Me.LabelTextBlockText.Tag = "Help"
        Me.LabelTextBlockText.Text = "Text: "
        Me.LabelTextBlockText.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.LabelTextBlockText.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'LabelUsage
        '
        Me.LabelUsage.Location = New System.Drawing.Point(14, 339)
        Me.LabelUsage.Name = "LabelUsage"
        Me.LabelUsage.Size = New System.Drawing.Size(281, 18)
        Me.LabelUsage.TabIndex = 105
        Me.LabelUsage.Text = "Usage: test document only. Maximum characters: 2000."
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.RadButtonEditText, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelTextBox, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTextBlockText, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(16, 50)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(462, 283)
        Me.TableLayoutPanel1.TabIndex = 135
        '
        'RadButtonEditText
        '
        Me.RadButtonEditText.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.RadButtonEditText.DisabledImage = Nothing
        Me.RadButtonEditText.EnabledImage = Nothing
        Me.RadButtonEditText.Image = CType(resources.GetObject("RadButtonEditText.Image"), System.Drawing.Image)
        Me.RadButtonEditText.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonEditText.ImageName = ""
        Me.RadButtonEditText.ImageSize = 16
        Me.RadButtonEditText.IsDisabled = False
        Me.RadButtonEditText.Location = New System.Drawing.Point(435, 246)
        Me.RadButtonEditText.Name = "RadButtonEditText"
        Me.RadButtonEditText.Size = New System.Drawing.Size(24, 24)
        Me.RadButtonEditText.TabIndex = 241
        Me.RadButtonEditText.Tag = "NotebookEdit"
        '
        'PanelTextBox
        '
        Me.PanelTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.PanelTextBox.Controls.Add(Me.TextBlock)
        Me.PanelTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTextBox.Location = New System.Drawing.Point(3, 27)
        Me.PanelTextBox.Name = "PanelTextBox"
        Me.PanelTextBox.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelTextBox.RootElement.EnableElementShadow = False
        Me.TableLayoutPanel1.SetRowSpan(Me.PanelTextBox, 2)
        Me.PanelTextBox.Size = New System.Drawing.Size(426, 243)
        Me.PanelTextBox.TabIndex = 21
        CType(Me.PanelTextBox.GetChildAt(0), Telerik.WinControls.UI.RadPanelElement).Padding = New System.Windows.Forms.Padding(1)
        CType(Me.PanelTextBox.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        CType(Me.PanelTextBox.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'TextBlock
        '
        Me.TextBlock.AcceptsTab = True
        Me.TextBlock.AutoWordSelection = True
        Me.TextBlock.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBlock.ContextMenuDefault = Nothing
        Me.TextBlock.ContextMenuStripDefault = Nothing
        Me.TextBlock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBlock.HideSelection = False
        Me.TextBlock.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextBlock.IsAnswer = False
        Me.TextBlock.Location = New System.Drawing.Point(1, 1)
        Me.TextBlock.MaxLength = 2000
        Me.TextBlock.Name = "TextBlock"
        Me.TextBlock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBlock.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextBlock.ShowBorder = True
        Me.TextBlock.ShowCutCopyPasteContextMenu = False
        Me.TextBlock.ShowCutCopyPasteContextMenuStrip = False
        Me.TextBlock.Size = New System.Drawing.Size(424, 241)
        Me.TextBlock.TabIndex = 22
        Me.TextBlock.Text = ""
        Me.TextBlock.TextBoxRole = ""
        Me.TextBlock.UnderlineYOffset = 0
        Me.TextBlock.UseAccurateBaselineOffsetMethod = False
        Me.TextBlock.UseUndoCompatibleTextAccess = False
        '
        'RadCollapsiblePanel1
        '
        Me.RadCollapsiblePanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadCollapsiblePanel1.BackColor = System.Drawing.Color.Transparent
        Me.RadCollapsiblePanel1.HeaderText = "Use these settings for this instance"
        Me.RadCollapsiblePanel1.IsExpanded = False
        Me.RadCollapsiblePanel1.Location = New System.Drawing.Point(16, 373)
        Me.RadCollapsiblePanel1.Name = "RadCollapsiblePanel1"
        Me.RadCollapsiblePanel1.OwnerBoundsCache = New System.Drawing.Rectangle(16, 373, 429, 345)
        '
        'RadCollapsiblePanel1.PanelContainer
        '
        Me.RadCollapsiblePanel1.PanelContainer.Controls.Add(Me.RadPropertyGrid1)
        Me.RadCollapsiblePanel1.PanelContainer.Size = New System.Drawing.Size(0, 0)
        Me.RadCollapsiblePanel1.RootElement.EnableElementShadow = False
        Me.RadCollapsiblePanel1.Size = New System.Drawing.Size(429, 23)
        Me.RadCollapsiblePanel1.TabIndex = 138
        '
        'RadPropertyGrid1
        '
        Me.RadPropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPropertyGrid1.HelpBarHeight = 60!
        Me.RadPropertyGrid1.ItemHeight = 28
        Me.RadPropertyGrid1.ItemIndent = 28
        Me.RadPropertyGrid1.Location = New System.Drawing.Point(0, 0)
        Me.RadPropertyGrid1.Name = "RadPropertyGrid1"
        Me.RadPropertyGrid1.Size = New System.Drawing.Size(0, 0)
        Me.RadPropertyGrid1.TabIndex = 0
        CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.PropertyGridTableElement).ItemHeight = 28
        CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.PropertyGridTableElement).ItemIndent = 28
        CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.PropertyGridTableElement).BorderWidth = CType(0.0!, Single)
        CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(2), Telerik.WinControls.UI.PropertyGridHelpElement).BorderWidth = CType(0.0!, Single)
        '
        'UItemTextBlockBorder
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemTextBlockBorder"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.LabelTextBlockText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelUsage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.RadButtonEditText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTextBox.ResumeLayout(False)
        Me.RadCollapsiblePanel1.PanelContainer.ResumeLayout(False)
        CType(Me.RadCollapsiblePanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPropertyGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelUsage As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents RadButtonEditText As MyRadButton
    Friend WithEvents TextBlock As MyAytRichTextBox
    Friend WithEvents LabelTextBlockText As MyRadLabel
    Friend WithEvents PanelTextBox As MyRadPanel
    Friend WithEvents RadCollapsiblePanel1 As Telerik.WinControls.UI.RadCollapsiblePanel
    Friend WithEvents RadPropertyGrid1 As Telerik.WinControls.UI.RadPropertyGrid
End Class
