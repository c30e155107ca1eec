<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UItemInstructions
    Inherits UTextItem

    'UserControl overrides dispose to clean up the component list.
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

    Friend WithEvents TextInstructions As MyAytRichTextBox
    Friend WithEvents CheckBoxKeepTogether As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents LabelInstructionsText As MyRadLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UItemInstructions))
        Me.CheckBoxKeepTogether = New Telerik.WinControls.UI.RadCheckBox()
        Me.TextInstructions = New ZallaLor.RalleFen.MyAytRichTextBox()
        Me.LabelInstructionsText = New ZallaLor.RalleFen.MyRadLabel()
        Me.PanelInstructions = New ZallaLor.RalleFen.MyRadPanel()
        Me.LabelUsage = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.RadButtonEditText = New ZallaLor.RalleFen.MyRadButton()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.CheckBoxKeepTogether, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelInstructionsText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelInstructions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelInstructions.SuspendLayout()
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
        Me.RapidSpell1.OptionsStorageLocation = Keyoti.RapidSpell.Options.UserOptions.StorageType.DoNotSave
        Me.RapidSpell1.UserDictionaryFile = ""
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.TableLayoutPanel1)
        Me.RadPanelBase.Controls.Add(Me.LabelUsage)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.LabelUsage, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        '
        'CheckBoxKeepTogether
        '
        Me.CheckBoxKeepTogether.Location = New System.Drawing.Point(3, 169)
        Me.CheckBoxKeepTogether.Name = "CheckBoxKeepTogether"
        Me.CheckBoxKeepTogether.Size = New System.Drawing.Size(92, 18)
        Me.CheckBoxKeepTogether.TabIndex = 20
        Me.CheckBoxKeepTogether.Text = "Keep together"
        '
        'TextInstructions
        '
        Me.TextInstructions.AcceptsTab = True
        Me.TextInstructions.AutoWordSelection = True
        Me.TextInstructions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextInstructions.ContextMenuDefault = Nothing
        Me.TextInstructions.ContextMenuStripDefault = Nothing
        Me.TextInstructions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextInstructions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextInstructions.IsAnswer = False
        Me.TextInstructions.Location = New System.Drawing.Point(1, 1)
        Me.TextInstructions.MaxLength = 5000
        Me.TextInstructions.Name = "TextInstructions"
        Me.TextInstructions.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextInstructions.ShowCutCopyPasteContextMenu = False
        Me.TextInstructions.ShowCutCopyPasteContextMenuStrip = False
        Me.TextInstructions.Size = New System.Drawing.Size(424, 134)
        Me.TextInstructions.TabIndex = 22
        Me.TextInstructions.Text = ""
        Me.TextInstructions.TextBoxRole = ""
        Me.TextInstructions.UnderlineYOffset = 0
        Me.TextInstructions.UseAccurateBaselineOffsetMethod = False
        Me.TextInstructions.UseUndoCompatibleTextAccess = False
        '
        'LabelInstructionsText
        '
        Me.LabelInstructionsText.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelInstructionsText.Image = My.Resources.Resources.Help_16x16_scale_100
        Me.LabelInstructionsText.Location = New System.Drawing.Point(3, 3)
        Me.LabelInstructionsText.Name = "LabelInstructionsText"
        Me.LabelInstructionsText.Size = New System.Drawing.Size(49, 18)
        Me.LabelInstructionsText.TabIndex = 101
        Me.LabelInstructionsText.Tag = "Help"
        Me.LabelInstructionsText.Text = "Text: "
        Me.LabelInstructionsText.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'PanelInstructions
        '
        Me.PanelInstructions.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.PanelInstructions.Controls.Add(Me.TextInstructions)
        Me.PanelInstructions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelInstructions.Location = New System.Drawing.Point(3, 27)
        Me.PanelInstructions.Name = "PanelInstructions"
        Me.PanelInstructions.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelInstructions.RootElement.EnableElementShadow = False
        Me.PanelInstructions.Size = New System.Drawing.Size(426, 136)
        Me.PanelInstructions.TabIndex = 21
        CType(Me.PanelInstructions.GetChildAt(0), Telerik.WinControls.UI.RadPanelElement).Padding = New System.Windows.Forms.Padding(1)
        CType(Me.PanelInstructions.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        CType(Me.PanelInstructions.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'LabelUsage
        '
        Me.LabelUsage.Location = New System.Drawing.Point(16, 260)
        Me.LabelUsage.Name = "LabelUsage"
        Me.LabelUsage.Size = New System.Drawing.Size(142, 18)
        Me.LabelUsage.TabIndex = 107
        Me.LabelUsage.Text = "Usage: test document only."
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LabelInstructionsText, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelInstructions, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxKeepTogether, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.RadButtonEditText, 1, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(16, 50)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(462, 200)
        Me.TableLayoutPanel1.TabIndex = 108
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
        Me.RadButtonEditText.Location = New System.Drawing.Point(435, 139)
        Me.RadButtonEditText.Name = "RadButtonEditText"
        Me.RadButtonEditText.Size = New System.Drawing.Size(24, 24)
        Me.RadButtonEditText.TabIndex = 242
        Me.RadButtonEditText.Tag = "NotebookEdit"
        '
        'UItemInstructions
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemInstructions"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.CheckBoxKeepTogether, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelInstructionsText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelInstructions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelInstructions.ResumeLayout(False)
        CType(Me.LabelUsage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.RadButtonEditText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelUsage As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents RadButtonEditText As MyRadButton
    Friend WithEvents PanelInstructions As MyRadPanel
End Class
