<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UItemSectionTitle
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

    Friend WithEvents TextTitle As MyAytRichTextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UItemSectionTitle))
        Me.TextTitle = New MyAytRichTextBox()
        Me.PanelText = New ZallaLor.RalleFen.MyRadPanel()
        Me.LabelSectionTitleText = New ZallaLor.RalleFen.MyRadLabel()
        Me.LabelUsage = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.RadButtonEditText = New ZallaLor.RalleFen.MyRadButton()
        Me.RadCollapsiblePanel1 = New Telerik.WinControls.UI.RadCollapsiblePanel()
        Me.RadPropertyGrid1 = New Telerik.WinControls.UI.RadPropertyGrid()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.PanelText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelText.SuspendLayout()
        CType(Me.LabelSectionTitleText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelUsage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.RadButtonEditText, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'TextTitle
        '
        Me.TextTitle.AcceptsTab = True
        Me.TextTitle.AutoWordSelection = True
        Me.TextTitle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextTitle.ContextMenuDefault = Nothing
        Me.TextTitle.ContextMenuStripDefault = Nothing
        Me.TextTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextTitle.IsAnswer = False
        Me.TextTitle.Location = New System.Drawing.Point(1, 1)
        Me.TextTitle.MaxLength = 500
        Me.TextTitle.Name = "TextTitle"
        Me.TextTitle.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextTitle.ShowCutCopyPasteContextMenu = False
        Me.TextTitle.ShowCutCopyPasteContextMenuStrip = False
        Me.TextTitle.Size = New System.Drawing.Size(430, 92)
        Me.TextTitle.TabIndex = 21
        Me.TextTitle.Text = ""
        Me.TextTitle.TextBoxRole = ""
        Me.TextTitle.UnderlineYOffset = 0
        Me.TextTitle.UseAccurateBaselineOffsetMethod = False
        Me.TextTitle.UseUndoCompatibleTextAccess = False
        '
        'PanelText
        '
        Me.PanelText.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.PanelText.Controls.Add(Me.TextTitle)
        Me.PanelText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelText.Location = New System.Drawing.Point(3, 27)
        Me.PanelText.Name = "PanelText"
        Me.PanelText.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelText.RootElement.EnableElementShadow = False
        Me.PanelText.Size = New System.Drawing.Size(432, 94)
        Me.PanelText.TabIndex = 20
        CType(Me.PanelText.GetChildAt(0), Telerik.WinControls.UI.RadPanelElement).Padding = New System.Windows.Forms.Padding(1)
        CType(Me.PanelText.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        CType(Me.PanelText.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'LabelSectionTitleText
        '
        Me.LabelSectionTitleText.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelSectionTitleText.Image = CType(resources.GetObject("LabelSectionTitleText.Image"), System.Drawing.Image)
        Me.LabelSectionTitleText.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelSectionTitleText.Location = New System.Drawing.Point(0, 3)
        Me.LabelSectionTitleText.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.LabelSectionTitleText.Name = "LabelSectionTitleText"
        Me.LabelSectionTitleText.Size = New System.Drawing.Size(49, 21)
        Me.LabelSectionTitleText.TabIndex = 21
        Me.LabelSectionTitleText.Tag = "Help"
        Me.LabelSectionTitleText.Text = "Text: "
        Me.LabelSectionTitleText.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.LabelSectionTitleText.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'LabelUsage
        '
        Me.LabelUsage.Location = New System.Drawing.Point(16, 189)
        Me.LabelUsage.Name = "LabelUsage"
        Me.LabelUsage.Size = New System.Drawing.Size(341, 18)
        Me.LabelUsage.TabIndex = 105
        Me.LabelUsage.Text = "Usage: test document and answer sheet. Maximum characters: 500."
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.RadButtonEditText, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelSectionTitleText, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelText, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(16, 50)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(468, 133)
        Me.TableLayoutPanel1.TabIndex = 131
        '
        'RadButtonEditText
        '
        Me.RadButtonEditText.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.RadButtonEditText.DisabledImage = Nothing
        Me.RadButtonEditText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.RadButtonEditText.EnabledImage = Nothing
        Me.RadButtonEditText.Image = CType(resources.GetObject("RadButtonEditText.Image"), System.Drawing.Image)
        Me.RadButtonEditText.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonEditText.ImageName = ""
        Me.RadButtonEditText.ImageSize = 16
        Me.RadButtonEditText.IsDisabled = False
        Me.RadButtonEditText.Location = New System.Drawing.Point(441, 97)
        Me.RadButtonEditText.Name = "RadButtonEditText"
        Me.RadButtonEditText.Size = New System.Drawing.Size(24, 24)
        Me.RadButtonEditText.TabIndex = 241
        Me.RadButtonEditText.Tag = "NotebookEdit"
        '
        'RadCollapsiblePanel1
        '
        Me.RadCollapsiblePanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadCollapsiblePanel1.BackColor = System.Drawing.Color.Transparent
        Me.RadCollapsiblePanel1.HeaderText = "Use these settings for this instance"
        Me.RadCollapsiblePanel1.IsExpanded = False
        Me.RadCollapsiblePanel1.Location = New System.Drawing.Point(19, 224)
        Me.RadCollapsiblePanel1.Name = "RadCollapsiblePanel1"
        Me.RadCollapsiblePanel1.OwnerBoundsCache = New System.Drawing.Rectangle(19, 224, 432, 345)
        '
        'RadCollapsiblePanel1.PanelContainer
        '
        Me.RadCollapsiblePanel1.PanelContainer.Controls.Add(Me.RadPropertyGrid1)
        Me.RadCollapsiblePanel1.PanelContainer.Size = New System.Drawing.Size(430, 0)
        Me.RadCollapsiblePanel1.RootElement.EnableElementShadow = False
        Me.RadCollapsiblePanel1.Size = New System.Drawing.Size(432, 23)
        Me.RadCollapsiblePanel1.TabIndex = 134
        '
        'RadPropertyGrid1
        '
        Me.RadPropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPropertyGrid1.HelpBarHeight = 60!
        Me.RadPropertyGrid1.ItemHeight = 28
        Me.RadPropertyGrid1.ItemIndent = 28
        Me.RadPropertyGrid1.Location = New System.Drawing.Point(0, 0)
        Me.RadPropertyGrid1.Name = "RadPropertyGrid1"
        Me.RadPropertyGrid1.Size = New System.Drawing.Size(430, 0)
        Me.RadPropertyGrid1.TabIndex = 0
        CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.PropertyGridTableElement).ItemHeight = 28
        CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.PropertyGridTableElement).ItemIndent = 28
        CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(0), Telerik.WinControls.UI.PropertyGridTableElement).BorderWidth = 0.0!
        CType(Me.RadPropertyGrid1.GetChildAt(0).GetChildAt(1).GetChildAt(2), Telerik.WinControls.UI.PropertyGridHelpElement).BorderWidth = 0.0!
        '
        'UItemSectionTitle
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemSectionTitle"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.PanelText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelText.ResumeLayout(False)
        CType(Me.LabelSectionTitleText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelUsage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.RadButtonEditText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadCollapsiblePanel1.PanelContainer.ResumeLayout(False)
        CType(Me.RadCollapsiblePanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadCollapsiblePanel1.ResumeLayout(False)
        CType(Me.RadPropertyGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelSectionTitleText As MyRadLabel
    Friend WithEvents LabelUsage As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents RadButtonEditText As MyRadButton
    Friend WithEvents PanelText As MyRadPanel
    Friend WithEvents RadCollapsiblePanel1 As Telerik.WinControls.UI.RadCollapsiblePanel
    Friend WithEvents RadPropertyGrid1 As Telerik.WinControls.UI.RadPropertyGrid
End Class
