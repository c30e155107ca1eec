<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UItemTextBlock
    Inherits UTextItem

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UItemTextBlock))
        Me.PanelTextBox = New MyRadPanel()
        Me.TextBlock = New MyAytRichTextBox()
        Me.CheckBoxKeepTogether = New Telerik.WinControls.UI.RadCheckBox()
        Me.LabelTextBlockText = New MyRadLabel()
        Me.LabelUsage = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.RadButtonEditText = New MyRadButton()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.PanelTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTextBox.SuspendLayout()
        CType(Me.CheckBoxKeepTogether, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelTextBlockText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelUsage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.RadButtonEditText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RapidSpell1
        '
        Me.RapidSpell1.AutoCorrectEnabled = False
        Me.RapidSpell1.CheckAsYouType = False
        Me.RapidSpell1.DictFilePath = ""
        Me.RapidSpell1.IgnoreIncorrectSentenceCapitalization = True
        Me.RapidSpell1.OptionsEnabled = False
        Me.RapidSpell1.OptionsStorageLocation = Keyoti.RapidSpell.Options.UserOptions.StorageType.AppRegistry
        Me.RapidSpell1.UserDictionaryFile = ""
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.TableLayoutPanel1)
        Me.RadPanelBase.Controls.Add(Me.LabelUsage)
        Me.RadPanelBase.Controls.Add(Me.CheckBoxKeepTogether)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.CheckBoxKeepTogether, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.LabelUsage, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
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
        Me.TextBlock.MaxLength = 20000
        Me.TextBlock.Name = "TextBlock"
        Me.TextBlock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBlock.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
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
        'CheckBoxKeepTogether
        '
        Me.CheckBoxKeepTogether.Location = New System.Drawing.Point(16, 375)
        Me.CheckBoxKeepTogether.Name = "CheckBoxKeepTogether"
        Me.CheckBoxKeepTogether.Size = New System.Drawing.Size(95, 18)
        Me.CheckBoxKeepTogether.TabIndex = 20
        Me.CheckBoxKeepTogether.Text = "Keep together"
        '
        'LabelTextBlockText
        '
        Me.LabelTextBlockText.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelTextBlockText.Image = My.Resources.Resources.Help_16x16_scale_100
        Me.LabelTextBlockText.Location = New System.Drawing.Point(0, 3)
        Me.LabelTextBlockText.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.LabelTextBlockText.Name = "LabelTextBlockText"
        Me.LabelTextBlockText.Size = New System.Drawing.Size(49, 18)
        Me.LabelTextBlockText.TabIndex = 22
        Me.LabelTextBlockText.Tag = "Help"
        Me.LabelTextBlockText.Text = "Text: "
        Me.LabelTextBlockText.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        Me.LabelTextBlockText.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'LabelUsage
        '
        Me.LabelUsage.Location = New System.Drawing.Point(16, 342)
        Me.LabelUsage.Name = "LabelUsage"
        Me.LabelUsage.Size = New System.Drawing.Size(287, 18)
        Me.LabelUsage.TabIndex = 106
        Me.LabelUsage.Text = "Usage: test document only. Maximum characters: 20000."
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
        Me.TableLayoutPanel1.TabIndex = 107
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
        'UItemTextBlock
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemTextBlock"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.PanelTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTextBox.ResumeLayout(False)
        CType(Me.CheckBoxKeepTogether, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelTextBlockText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelUsage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.RadButtonEditText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextBlock As MyAytRichTextBox
    Friend WithEvents CheckBoxKeepTogether As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents LabelTextBlockText As MyRadLabel
    Friend WithEvents LabelUsage As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents RadButtonEditText As MyRadButton
    Friend WithEvents PanelTextBox As MyRadPanel
End Class
