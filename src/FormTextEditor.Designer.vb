Partial Class FormTextEditor
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DefaultDialogFormProvider1 As Keyoti.Thesaurus.Windows.DefaultDialogFormProvider = New Keyoti.Thesaurus.Windows.DefaultDialogFormProvider()
        Dim DefaultThesaurusControlProvider1 As Keyoti.Thesaurus.Windows.DefaultThesaurusControlProvider = New Keyoti.Thesaurus.Windows.DefaultThesaurusControlProvider()
        Me.ButtonCancel = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonOk = New ZallaLor.RalleFen.MyRadButton()
        Me.RadPanelTextBox = New ZallaLor.RalleFen.MyRadPanel()
        Me.AytRichTextBox1 = New ZallaLor.RalleFen.MyAytRichTextBox()
        Me.Thesaurus1 = New Keyoti.Thesaurus.Windows.Thesaurus(Me.components)
        Me.RadPanelBase = New ZallaLor.RalleFen.MyRadPanel()
        Me.RadCommandBar1 = New ZallaLor.RalleFen.MyCommandBar()
        Me.CommandBarRowElement1 = New Telerik.WinControls.UI.CommandBarRowElement()
        Me.CommandBarStripElement1 = New Telerik.WinControls.UI.CommandBarStripElement()
        Me.CommandBarButtonCut = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarButtonCopy = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarDropDownButtonPaste = New ZallaLor.RalleFen.MyCommandBarDropDownButton()
        Me.RadMenuItemPasteFormatted = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemPasteUnformatted = New Telerik.WinControls.UI.RadMenuItem()
        Me.CommandBarSeparator1 = New Telerik.WinControls.UI.CommandBarSeparator()
        Me.CommandBarDropDownListFonts = New ZallaLor.RalleFen.MyCommandBarDropDownList()
        Me.CommandBarDropDownListFontSize = New ZallaLor.RalleFen.MyCommandBarDropDownList()
        Me.CommandBarButtonBold = New ZallaLor.RalleFen.MyCommandBarToggleButton()
        Me.CommandBarButtonItalic = New ZallaLor.RalleFen.MyCommandBarToggleButton()
        Me.CommandBarButtonUnderline = New ZallaLor.RalleFen.MyCommandBarToggleButton()
        Me.CommandBarButtonStrikeThrough = New ZallaLor.RalleFen.MyCommandBarToggleButton()
        Me.CommandBarButtonSubscript = New ZallaLor.RalleFen.MyCommandBarToggleButton()
        Me.CommandBarButtonSuperscript = New ZallaLor.RalleFen.MyCommandBarToggleButton()
        Me.CommandBarButtonClearFormatting = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarSeparator3 = New Telerik.WinControls.UI.CommandBarSeparator()
        Me.CommandBarButtonColor = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarSeparator11 = New Telerik.WinControls.UI.CommandBarSeparator()
        Me.CommandBarStripElement2 = New Telerik.WinControls.UI.CommandBarStripElement()
        Me.CommandBarButtonUndo = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarButtonRedo = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarSeparator2 = New Telerik.WinControls.UI.CommandBarSeparator()
        Me.CommandBarButtonBullets = New ZallaLor.RalleFen.MyCommandBarToggleButton()
        Me.CommandBarSeparator5 = New Telerik.WinControls.UI.CommandBarSeparator()
        Me.CommandBarButtonDecreaseIndent = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarButtonIncreaseIndent = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarSeparator10 = New Telerik.WinControls.UI.CommandBarSeparator()
        Me.CommandBarToggleButtonHangingIndent = New ZallaLor.RalleFen.MyCommandBarToggleButton()
        Me.CommandBarSeparator6 = New Telerik.WinControls.UI.CommandBarSeparator()
        Me.CommandBarButtonAlignLeft = New ZallaLor.RalleFen.MyCommandBarToggleButton()
        Me.CommandBarButtonAlignCenter = New ZallaLor.RalleFen.MyCommandBarToggleButton()
        Me.CommandBarButtonAlignRight = New ZallaLor.RalleFen.MyCommandBarToggleButton()
        Me.CommandBarSeparator8 = New Telerik.WinControls.UI.CommandBarSeparator()
        Me.CommandBarButtonSymbols = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarButtonCharacterMap = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarButtonHiddenText = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarSeparator4 = New Telerik.WinControls.UI.CommandBarSeparator()
        Me.CommandBarButtonSpellCheck = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarButtonThesaurus = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarSeparator9 = New Telerik.WinControls.UI.CommandBarSeparator()
        Me.CommandBarButtonSelectAll = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarButtonFind = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarButtonReplace = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarSeparator7 = New Telerik.WinControls.UI.CommandBarSeparator()
        Me.CommandBarButtonOptions = New ZallaLor.RalleFen.MyCommandBarButton()
        Me.CommandBarRowElement2 = New Telerik.WinControls.UI.CommandBarRowElement()
        Me.RapidSpellDialog1 = New Keyoti.RapidSpell.RapidSpellDialog(Me.components)
        Me.RapidSpellDialogCoupler1 = New Keyoti.RapidSpell.RapidSpellAYTDialogCoupler()
        Me.RapidSpellAsYouType1 = New Keyoti.RapidSpell.RapidSpellAsYouType(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.RadTrackBar1 = New Telerik.WinControls.UI.RadTrackBar()
        Me.RadLabelZoom = New Telerik.WinControls.UI.RadLabel()
        Me.RadLabelZoomPercent = New Telerik.WinControls.UI.RadLabel()
        Me.MyRadPanelFooter = New ZallaLor.RalleFen.MyRadPanel()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPanelTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelTextBox.SuspendLayout()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.RadCommandBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadTrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabelZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabelZoomPercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyRadPanelFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MyRadPanelFooter.SuspendLayout()
        Me.SuspendLayout()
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
        Me.ButtonCancel.Location = New System.Drawing.Point(860, 16)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(90, 22)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "&Cancel"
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
        Me.ButtonOk.Location = New System.Drawing.Point(764, 16)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(90, 22)
        Me.ButtonOk.TabIndex = 3
        Me.ButtonOk.Text = "&OK"
        '
        'RadPanelTextBox
        '
        Me.RadPanelTextBox.BackColor = System.Drawing.Color.Transparent
        Me.RadPanelTextBox.Controls.Add(Me.AytRichTextBox1)
        Me.RadPanelTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPanelTextBox.Location = New System.Drawing.Point(1, 89)
        Me.RadPanelTextBox.Name = "RadPanelTextBox"
        Me.RadPanelTextBox.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.RadPanelTextBox.RootElement.EnableElementShadow = False
        Me.RadPanelTextBox.Size = New System.Drawing.Size(966, 233)
        Me.RadPanelTextBox.TabIndex = 1
        '
        'AytRichTextBox1
        '
        Me.AytRichTextBox1.AcceptsTab = True
        Me.AytRichTextBox1.AutoWordSelection = True
        Me.AytRichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AytRichTextBox1.ContextMenuDefault = Nothing
        Me.AytRichTextBox1.ContextMenuStripDefault = Nothing
        Me.AytRichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AytRichTextBox1.HideSelection = False
        Me.AytRichTextBox1.IsAnswer = False
        Me.AytRichTextBox1.Location = New System.Drawing.Point(0, 1)
        Me.AytRichTextBox1.Name = "AytRichTextBox1"
        Me.AytRichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.AytRichTextBox1.ShowBorder = False
        Me.AytRichTextBox1.ShowCutCopyPasteContextMenu = False
        Me.AytRichTextBox1.ShowCutCopyPasteContextMenuStrip = False
        Me.AytRichTextBox1.Size = New System.Drawing.Size(966, 232)
        Me.AytRichTextBox1.TabIndex = 0
        Me.AytRichTextBox1.Text = ""
        Me.AytRichTextBox1.TextBoxRole = ""
        Me.AytRichTextBox1.UnderlineYOffset = 0
        Me.AytRichTextBox1.UseAccurateBaselineOffsetMethod = False
        Me.AytRichTextBox1.UseUndoCompatibleTextAccess = False
        '
        'Thesaurus1
        '
        Me.Thesaurus1.DialogFormProvider = DefaultDialogFormProvider1
        Me.Thesaurus1.TextBoxBase = Me.AytRichTextBox1
        Me.Thesaurus1.TextBoxBases = Nothing
        Me.Thesaurus1.ThesaurusControlProvider = DefaultThesaurusControlProvider1
        Me.Thesaurus1.ThirdPartyTextComponent = Nothing
        Me.Thesaurus1.ThirdPartyTextComponents = Nothing
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.RadPanelTextBox)
        Me.RadPanelBase.Controls.Add(Me.RadCommandBar1)
        Me.RadPanelBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPanelBase.Location = New System.Drawing.Point(0, 0)
        Me.RadPanelBase.Name = "RadPanelBase"
        Me.RadPanelBase.Padding = New System.Windows.Forms.Padding(1)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(968, 323)
        Me.RadPanelBase.TabIndex = 0
        '
        'RadCommandBar1
        '
        Me.RadCommandBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadCommandBar1.Location = New System.Drawing.Point(1, 1)
        Me.RadCommandBar1.Name = "RadCommandBar1"
        Me.RadCommandBar1.Rows.AddRange(New Telerik.WinControls.UI.CommandBarRowElement() {Me.CommandBarRowElement1, Me.CommandBarRowElement2})
        Me.RadCommandBar1.Size = New System.Drawing.Size(966, 88)
        Me.RadCommandBar1.TabIndex = 0
        Me.RadCommandBar1.TabStop = False
        CType(Me.RadCommandBar1.GetChildAt(0), Telerik.WinControls.UI.RadCommandBarElement).Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        '
        'CommandBarRowElement1
        '
        Me.CommandBarRowElement1.AutoSize = True
        Me.CommandBarRowElement1.MinSize = New System.Drawing.Size(25, 25)
        Me.CommandBarRowElement1.Name = "CommandBarRowElement1"
        Me.CommandBarRowElement1.ShowHorizontalLine = False
        Me.CommandBarRowElement1.Strips.AddRange(New Telerik.WinControls.UI.CommandBarStripElement() {Me.CommandBarStripElement1, Me.CommandBarStripElement2})
        Me.CommandBarRowElement1.Text = ""
        Me.CommandBarRowElement1.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CommandBarStripElement1
        '
        Me.CommandBarStripElement1.AutoSize = True
        Me.CommandBarStripElement1.DisplayName = "CommandBarStripElement1"
        Me.CommandBarStripElement1.DrawBorder = False
        Me.CommandBarStripElement1.EnableDragging = False
        Me.CommandBarStripElement1.Grip.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.CommandBarStripElement1.Items.AddRange(New Telerik.WinControls.UI.RadCommandBarBaseItem() {Me.CommandBarButtonCut, Me.CommandBarButtonCopy, Me.CommandBarDropDownButtonPaste, Me.CommandBarSeparator1, Me.CommandBarDropDownListFonts, Me.CommandBarDropDownListFontSize, Me.CommandBarButtonBold, Me.CommandBarButtonItalic, Me.CommandBarButtonUnderline, Me.CommandBarButtonStrikeThrough, Me.CommandBarButtonSubscript, Me.CommandBarButtonSuperscript, Me.CommandBarButtonClearFormatting, Me.CommandBarSeparator3, Me.CommandBarButtonColor, Me.CommandBarSeparator11})
        Me.CommandBarStripElement1.Name = "CommandBarStripElement1"
        Me.CommandBarStripElement1.OverflowButton.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.CommandBarStripElement1.StretchHorizontally = False
        CType(Me.CommandBarStripElement1.GetChildAt(0), Telerik.WinControls.UI.RadCommandBarGrip).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        CType(Me.CommandBarStripElement1.GetChildAt(2), Telerik.WinControls.UI.RadCommandBarOverflowButton).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'CommandBarButtonCut
        '
        Me.CommandBarButtonCut.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.FitToAvailableSize
        Me.CommandBarButtonCut.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonCut.DisplayName = "CommandBarButton1"
        Me.CommandBarButtonCut.Enabled = False
        Me.CommandBarButtonCut.Image = My.Resources.Resources.Cut_16x16_scale_100
        Me.CommandBarButtonCut.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonCut.Name = "CommandBarButtonCut"
        Me.CommandBarButtonCut.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonCut.Tag = "Cut"
        Me.CommandBarButtonCut.Text = "Cut"
        Me.CommandBarButtonCut.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonCut.ToolTipText = "Cut"
        Me.CommandBarButtonCut.UseCompatibleTextRendering = False
        '
        'CommandBarButtonCopy
        '
        Me.CommandBarButtonCopy.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.FitToAvailableSize
        Me.CommandBarButtonCopy.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonCopy.DisplayName = "CommandBarButton2"
        Me.CommandBarButtonCopy.Enabled = False
        Me.CommandBarButtonCopy.Image = My.Resources.Resources.Copy_16x16_scale_100
        Me.CommandBarButtonCopy.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonCopy.Name = "CommandBarButtonCopy"
        Me.CommandBarButtonCopy.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonCopy.Tag = "Copy"
        Me.CommandBarButtonCopy.Text = "Copy"
        Me.CommandBarButtonCopy.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonCopy.ToolTipText = "Copy"
        Me.CommandBarButtonCopy.UseCompatibleTextRendering = False
        '
        'CommandBarDropDownButtonPaste
        '
        Me.CommandBarDropDownButtonPaste.BackColor = System.Drawing.Color.Transparent
        Me.CommandBarDropDownButtonPaste.DisplayName = "CommandBarDropDownButton1"
        Me.CommandBarDropDownButtonPaste.Enabled = False
        Me.CommandBarDropDownButtonPaste.Image = My.Resources.Resources.Paste_16x16_scale_100
        Me.CommandBarDropDownButtonPaste.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuItemPasteFormatted, Me.RadMenuItemPasteUnformatted})
        Me.CommandBarDropDownButtonPaste.MaxSize = New System.Drawing.Size(38, 26)
        Me.CommandBarDropDownButtonPaste.MinSize = New System.Drawing.Size(38, 26)
        Me.CommandBarDropDownButtonPaste.Name = "CommandBarDropDownButtonPaste"
        Me.CommandBarDropDownButtonPaste.Tag = "Paste"
        Me.CommandBarDropDownButtonPaste.Text = "CommandBarDropDownButton1"
        '
        'RadMenuItemPasteFormatted
        '
        Me.RadMenuItemPasteFormatted.Name = "RadMenuItemPasteFormatted"
        Me.RadMenuItemPasteFormatted.Text = "Paste formatted  (Ctrl+V)"
        '
        'RadMenuItemPasteUnformatted
        '
        Me.RadMenuItemPasteUnformatted.Name = "RadMenuItemPasteUnformatted"
        Me.RadMenuItemPasteUnformatted.Text = "Paste unformatted  (Ctrl+Shift+V)"
        '
        'CommandBarSeparator1
        '
        Me.CommandBarSeparator1.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator1.DisplayName = "CommandBarSeparator1"
        Me.CommandBarSeparator1.Name = "CommandBarSeparator1"
        Me.CommandBarSeparator1.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator1.UseCompatibleTextRendering = False
        Me.CommandBarSeparator1.VisibleInOverflowMenu = False
        '
        'CommandBarDropDownListFonts
        '
        Me.CommandBarDropDownListFonts.AutoSize = True
        Me.CommandBarDropDownListFonts.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CommandBarDropDownListFonts.DisplayName = "CommandBarDropDownList1"
        Me.CommandBarDropDownListFonts.DropDownAnimationEnabled = True
        Me.CommandBarDropDownListFonts.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.CommandBarDropDownListFonts.Margin = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.CommandBarDropDownListFonts.MaxDropDownItems = 0
        Me.CommandBarDropDownListFonts.MaxSize = New System.Drawing.Size(160, 0)
        Me.CommandBarDropDownListFonts.MinSize = New System.Drawing.Size(160, 22)
        Me.CommandBarDropDownListFonts.Name = "CommandBarDropDownListFonts"
        Me.CommandBarDropDownListFonts.Text = ""
        '
        'CommandBarDropDownListFontSize
        '
        Me.CommandBarDropDownListFontSize.BackColor = System.Drawing.Color.White
        Me.CommandBarDropDownListFontSize.DisplayName = "CommandBarDropDownList1"
        Me.CommandBarDropDownListFontSize.DropDownAnimationEnabled = True
        Me.CommandBarDropDownListFontSize.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.CommandBarDropDownListFontSize.Margin = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.CommandBarDropDownListFontSize.MaxDropDownItems = 0
        Me.CommandBarDropDownListFontSize.MaxSize = New System.Drawing.Size(50, 0)
        Me.CommandBarDropDownListFontSize.Name = "CommandBarDropDownListFontSize"
        Me.CommandBarDropDownListFontSize.Text = ""
        '
        'CommandBarButtonBold
        '
        Me.CommandBarButtonBold.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.FitToAvailableSize
        Me.CommandBarButtonBold.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonBold.DisplayName = "CommandBarButton2"
        Me.CommandBarButtonBold.Image = My.Resources.Resources.Bold_16x16_scale_100
        Me.CommandBarButtonBold.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonBold.Name = "CommandBarButtonBold"
        Me.CommandBarButtonBold.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonBold.Tag = "Bold"
        Me.CommandBarButtonBold.Text = "Bold"
        Me.CommandBarButtonBold.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonBold.UseCompatibleTextRendering = False
        '
        'CommandBarButtonItalic
        '
        Me.CommandBarButtonItalic.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.FitToAvailableSize
        Me.CommandBarButtonItalic.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonItalic.DisplayName = "CommandBarButton3"
        Me.CommandBarButtonItalic.Image = My.Resources.Resources.Italic_16x16_scale_100
        Me.CommandBarButtonItalic.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonItalic.Name = "CommandBarButtonItalic"
        Me.CommandBarButtonItalic.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonItalic.Tag = "Italic"
        Me.CommandBarButtonItalic.Text = "Italic"
        Me.CommandBarButtonItalic.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonItalic.UseCompatibleTextRendering = False
        '
        'CommandBarButtonUnderline
        '
        Me.CommandBarButtonUnderline.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.FitToAvailableSize
        Me.CommandBarButtonUnderline.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonUnderline.DisplayName = "CommandBarButton4"
        Me.CommandBarButtonUnderline.Image = My.Resources.Resources.Underline_16x16_scale_100
        Me.CommandBarButtonUnderline.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonUnderline.Name = "CommandBarButtonUnderline"
        Me.CommandBarButtonUnderline.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonUnderline.Tag = "Underline"
        Me.CommandBarButtonUnderline.Text = "Underline"
        Me.CommandBarButtonUnderline.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonUnderline.UseCompatibleTextRendering = False
        '
        'CommandBarButtonStrikeThrough
        '
        Me.CommandBarButtonStrikeThrough.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.FitToAvailableSize
        Me.CommandBarButtonStrikeThrough.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonStrikeThrough.DisplayName = "CommandBarButton1"
        Me.CommandBarButtonStrikeThrough.Image = My.Resources.Resources.Strikethrough_16x16_scale_100
        Me.CommandBarButtonStrikeThrough.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonStrikeThrough.Name = "CommandBarButtonStrikeThrough"
        Me.CommandBarButtonStrikeThrough.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonStrikeThrough.Tag = "Strikethrough"
        Me.CommandBarButtonStrikeThrough.Text = "Strikethrough"
        Me.CommandBarButtonStrikeThrough.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonStrikeThrough.UseCompatibleTextRendering = False
        '
        'CommandBarButtonSubscript
        '
        Me.CommandBarButtonSubscript.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.FitToAvailableSize
        Me.CommandBarButtonSubscript.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonSubscript.DisplayName = "CommandBarButton6"
        Me.CommandBarButtonSubscript.Image = My.Resources.Resources.Subscript_16x16_scale_100
        Me.CommandBarButtonSubscript.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonSubscript.Name = "CommandBarButtonSubscript"
        Me.CommandBarButtonSubscript.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonSubscript.Tag = "Subscript"
        Me.CommandBarButtonSubscript.Text = "Subscript"
        Me.CommandBarButtonSubscript.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonSubscript.UseCompatibleTextRendering = False
        '
        'CommandBarButtonSuperscript
        '
        Me.CommandBarButtonSuperscript.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.FitToAvailableSize
        Me.CommandBarButtonSuperscript.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonSuperscript.DisplayName = "CommandBarButton5"
        Me.CommandBarButtonSuperscript.Image = My.Resources.Resources.Superscript_16x16_scale_100
        Me.CommandBarButtonSuperscript.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonSuperscript.Name = "CommandBarButtonSuperscript"
        Me.CommandBarButtonSuperscript.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonSuperscript.Tag = "Superscript"
        Me.CommandBarButtonSuperscript.Text = "Superscript"
        Me.CommandBarButtonSuperscript.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonSuperscript.UseCompatibleTextRendering = False
        '
        'CommandBarButtonClearFormatting
        '
        Me.CommandBarButtonClearFormatting.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.FitToAvailableSize
        Me.CommandBarButtonClearFormatting.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonClearFormatting.DisplayName = "CommandBarButton7"
        Me.CommandBarButtonClearFormatting.Image = My.Resources.Resources.Formatting_Clear_16x16_scale_100
        Me.CommandBarButtonClearFormatting.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonClearFormatting.Name = "CommandBarButtonClearFormatting"
        Me.CommandBarButtonClearFormatting.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonClearFormatting.StretchVertically = True
        Me.CommandBarButtonClearFormatting.Tag = "FormattingClear"
        Me.CommandBarButtonClearFormatting.Text = "Clear Formatting"
        Me.CommandBarButtonClearFormatting.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonClearFormatting.UseCompatibleTextRendering = False
        '
        'CommandBarSeparator3
        '
        Me.CommandBarSeparator3.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator3.DisplayName = "CommandBarSeparator3"
        Me.CommandBarSeparator3.Name = "CommandBarSeparator3"
        Me.CommandBarSeparator3.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator3.UseCompatibleTextRendering = False
        Me.CommandBarSeparator3.VisibleInOverflowMenu = False
        '
        'CommandBarButtonColor
        '
        Me.CommandBarButtonColor.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.FitToAvailableSize
        Me.CommandBarButtonColor.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonColor.DisplayName = "CommandBarButton1"
        Me.CommandBarButtonColor.Image = My.Resources.Resources.Colors_Change_16x16_scale_100
        Me.CommandBarButtonColor.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonColor.Name = "CommandBarButtonColor"
        Me.CommandBarButtonColor.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonColor.StretchVertically = True
        Me.CommandBarButtonColor.Tag = "Colors"
        Me.CommandBarButtonColor.Text = "Colors"
        Me.CommandBarButtonColor.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonColor.UseCompatibleTextRendering = False
        '
        'CommandBarSeparator11
        '
        Me.CommandBarSeparator11.DisplayName = "CommandBarSeparator11"
        Me.CommandBarSeparator11.Name = "CommandBarSeparator11"
        Me.CommandBarSeparator11.VisibleInOverflowMenu = False
        '
        'CommandBarStripElement2
        '
        Me.CommandBarStripElement2.CanFocus = False
        Me.CommandBarStripElement2.DisplayName = "CommandBarStripElement2"
        Me.CommandBarStripElement2.DrawBorder = False
        Me.CommandBarStripElement2.EnableDragging = False
        Me.CommandBarStripElement2.Grip.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.CommandBarStripElement2.Items.AddRange(New Telerik.WinControls.UI.RadCommandBarBaseItem() {Me.CommandBarButtonUndo, Me.CommandBarButtonRedo, Me.CommandBarSeparator2, Me.CommandBarButtonBullets, Me.CommandBarSeparator5, Me.CommandBarButtonDecreaseIndent, Me.CommandBarButtonIncreaseIndent, Me.CommandBarSeparator10, Me.CommandBarToggleButtonHangingIndent, Me.CommandBarSeparator6, Me.CommandBarButtonAlignLeft, Me.CommandBarButtonAlignCenter, Me.CommandBarButtonAlignRight, Me.CommandBarSeparator8, Me.CommandBarButtonSymbols, Me.CommandBarButtonCharacterMap, Me.CommandBarButtonHiddenText, Me.CommandBarSeparator4, Me.CommandBarButtonSpellCheck, Me.CommandBarButtonThesaurus, Me.CommandBarSeparator9, Me.CommandBarButtonSelectAll, Me.CommandBarButtonFind, Me.CommandBarButtonReplace, Me.CommandBarSeparator7, Me.CommandBarButtonOptions})
        Me.CommandBarStripElement2.Name = "CommandBarStripElement2"
        Me.CommandBarStripElement2.OverflowButton.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.CommandBarStripElement2.StretchHorizontally = True
        CType(Me.CommandBarStripElement2.GetChildAt(0), Telerik.WinControls.UI.RadCommandBarGrip).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        CType(Me.CommandBarStripElement2.GetChildAt(2), Telerik.WinControls.UI.RadCommandBarOverflowButton).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'CommandBarButtonUndo
        '
        Me.CommandBarButtonUndo.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.FitToAvailableSize
        Me.CommandBarButtonUndo.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonUndo.DisplayName = "CommandBarButtonUndo"
        Me.CommandBarButtonUndo.Image = My.Resources.Resources.Undo_16x16_scale_100
        Me.CommandBarButtonUndo.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonUndo.Name = "CommandBarButtonUndo"
        Me.CommandBarButtonUndo.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonUndo.Tag = "Undo"
        Me.CommandBarButtonUndo.Text = "Undo"
        Me.CommandBarButtonUndo.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonUndo.UseCompatibleTextRendering = False
        '
        'CommandBarButtonRedo
        '
        Me.CommandBarButtonRedo.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.FitToAvailableSize
        Me.CommandBarButtonRedo.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonRedo.DisplayName = "CommandBarButtonRedo"
        Me.CommandBarButtonRedo.Image = My.Resources.Resources.Redo_16x16_scale_100
        Me.CommandBarButtonRedo.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonRedo.Name = "CommandBarButtonRedo"
        Me.CommandBarButtonRedo.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonRedo.Tag = "Redo"
        Me.CommandBarButtonRedo.Text = "Redo"
        Me.CommandBarButtonRedo.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonRedo.UseCompatibleTextRendering = False
        '
        'CommandBarSeparator2
        '
        Me.CommandBarSeparator2.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator2.DisplayName = "CommandBarSeparator2"
        Me.CommandBarSeparator2.Name = "CommandBarSeparator2"
        Me.CommandBarSeparator2.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator2.UseCompatibleTextRendering = False
        Me.CommandBarSeparator2.VisibleInOverflowMenu = False
        '
        'CommandBarButtonBullets
        '
        Me.CommandBarButtonBullets.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonBullets.DisplayName = "CommandBarButton1"
        Me.CommandBarButtonBullets.Image = My.Resources.Resources.Bullets_16x16_scale_100
        Me.CommandBarButtonBullets.Margin = New System.Windows.Forms.Padding(0)
        Me.CommandBarButtonBullets.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonBullets.Name = "CommandBarButtonBullets"
        Me.CommandBarButtonBullets.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonBullets.Tag = "Bullets"
        Me.CommandBarButtonBullets.Text = "Bullet"
        Me.CommandBarButtonBullets.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonBullets.UseCompatibleTextRendering = False
        '
        'CommandBarSeparator5
        '
        Me.CommandBarSeparator5.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator5.DisplayName = "CommandBarSeparator5"
        Me.CommandBarSeparator5.Name = "CommandBarSeparator5"
        Me.CommandBarSeparator5.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator5.UseCompatibleTextRendering = False
        Me.CommandBarSeparator5.VisibleInOverflowMenu = False
        '
        'CommandBarButtonDecreaseIndent
        '
        Me.CommandBarButtonDecreaseIndent.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonDecreaseIndent.DisplayName = "CommandBarButton2"
        Me.CommandBarButtonDecreaseIndent.Image = My.Resources.Resources.Indent_Decrease_16x16_scale_100
        Me.CommandBarButtonDecreaseIndent.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonDecreaseIndent.Name = "CommandBarButtonDecreaseIndent"
        Me.CommandBarButtonDecreaseIndent.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonDecreaseIndent.Tag = "IndentDecrease"
        Me.CommandBarButtonDecreaseIndent.Text = "Indent Decrease"
        Me.CommandBarButtonDecreaseIndent.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonDecreaseIndent.UseCompatibleTextRendering = False
        '
        'CommandBarButtonIncreaseIndent
        '
        Me.CommandBarButtonIncreaseIndent.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonIncreaseIndent.DisplayName = "CommandBarButton3"
        Me.CommandBarButtonIncreaseIndent.Image = My.Resources.Resources.Indent_Increase_16x16_scale_100
        Me.CommandBarButtonIncreaseIndent.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonIncreaseIndent.Name = "CommandBarButtonIncreaseIndent"
        Me.CommandBarButtonIncreaseIndent.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonIncreaseIndent.Tag = "IndentIncrease"
        Me.CommandBarButtonIncreaseIndent.Text = "Indent Increase"
        Me.CommandBarButtonIncreaseIndent.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonIncreaseIndent.UseCompatibleTextRendering = False
        '
        'CommandBarSeparator10
        '
        Me.CommandBarSeparator10.DisplayName = "CommandBarSeparator10"
        Me.CommandBarSeparator10.Name = "CommandBarSeparator10"
        Me.CommandBarSeparator10.VisibleInOverflowMenu = False
        '
        'CommandBarToggleButtonHangingIndent
        '
        Me.CommandBarToggleButtonHangingIndent.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarToggleButtonHangingIndent.DisplayName = "CommandBarToggleButton1"
        Me.CommandBarToggleButtonHangingIndent.Image = My.Resources.Resources.Hanging_Indent_16x16_scale_100
        Me.CommandBarToggleButtonHangingIndent.Margin = New System.Windows.Forms.Padding(0)
        Me.CommandBarToggleButtonHangingIndent.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarToggleButtonHangingIndent.Name = "CommandBarToggleButtonHangingIndent"
        Me.CommandBarToggleButtonHangingIndent.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarToggleButtonHangingIndent.Tag = "HangingIndent"
        Me.CommandBarToggleButtonHangingIndent.Text = "Hanging Indent"
        Me.CommandBarToggleButtonHangingIndent.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarToggleButtonHangingIndent.UseCompatibleTextRendering = False
        '
        'CommandBarSeparator6
        '
        Me.CommandBarSeparator6.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator6.DisplayName = "CommandBarSeparator6"
        Me.CommandBarSeparator6.Name = "CommandBarSeparator6"
        Me.CommandBarSeparator6.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator6.UseCompatibleTextRendering = False
        Me.CommandBarSeparator6.VisibleInOverflowMenu = False
        '
        'CommandBarButtonAlignLeft
        '
        Me.CommandBarButtonAlignLeft.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonAlignLeft.DisplayName = "CommandBarButton5"
        Me.CommandBarButtonAlignLeft.Image = My.Resources.Resources.Align_Left_16x16_scale_100
        Me.CommandBarButtonAlignLeft.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonAlignLeft.Name = "CommandBarButtonAlignLeft"
        Me.CommandBarButtonAlignLeft.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonAlignLeft.Tag = "AlignLeft"
        Me.CommandBarButtonAlignLeft.Text = "AlignLeft"
        Me.CommandBarButtonAlignLeft.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonAlignLeft.UseCompatibleTextRendering = False
        '
        'CommandBarButtonAlignCenter
        '
        Me.CommandBarButtonAlignCenter.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonAlignCenter.DisplayName = "CommandBarButton6"
        Me.CommandBarButtonAlignCenter.Image = My.Resources.Resources.Align_Center_16x16_scale_100
        Me.CommandBarButtonAlignCenter.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonAlignCenter.Name = "CommandBarButtonAlignCenter"
        Me.CommandBarButtonAlignCenter.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonAlignCenter.Tag = "AlignCenter"
        Me.CommandBarButtonAlignCenter.Text = "Align Center"
        Me.CommandBarButtonAlignCenter.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonAlignCenter.UseCompatibleTextRendering = False
        '
        'CommandBarButtonAlignRight
        '
        Me.CommandBarButtonAlignRight.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonAlignRight.DisplayName = "CommandBarButton7"
        Me.CommandBarButtonAlignRight.Image = My.Resources.Resources.Align_Right_16x16_scale_100
        Me.CommandBarButtonAlignRight.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonAlignRight.Name = "CommandBarButtonAlignRight"
        Me.CommandBarButtonAlignRight.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonAlignRight.Tag = "AlignRight"
        Me.CommandBarButtonAlignRight.Text = "Align Right"
        Me.CommandBarButtonAlignRight.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonAlignRight.UseCompatibleTextRendering = False
        '
        'CommandBarSeparator8
        '
        Me.CommandBarSeparator8.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator8.DisplayName = "CommandBarSeparator8"
        Me.CommandBarSeparator8.Name = "CommandBarSeparator8"
        Me.CommandBarSeparator8.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator8.UseCompatibleTextRendering = False
        Me.CommandBarSeparator8.VisibleInOverflowMenu = False
        '
        'CommandBarButtonSymbols
        '
        Me.CommandBarButtonSymbols.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonSymbols.DisplayName = "CommandBarButton1"
        Me.CommandBarButtonSymbols.Image = My.Resources.Resources.Symbol_Insert_16x16_scale_100
        Me.CommandBarButtonSymbols.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.CommandBarButtonSymbols.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonSymbols.Name = "CommandBarButtonSymbols"
        Me.CommandBarButtonSymbols.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonSymbols.Tag = "SymbolInsert"
        Me.CommandBarButtonSymbols.Text = "Symbols"
        Me.CommandBarButtonSymbols.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonSymbols.UseCompatibleTextRendering = False
        '
        'CommandBarButtonCharacterMap
        '
        Me.CommandBarButtonCharacterMap.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonCharacterMap.DisplayName = "CommandBarButton2"
        Me.CommandBarButtonCharacterMap.Image = My.Resources.Resources.Sum_16x16_scale_100
        Me.CommandBarButtonCharacterMap.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonCharacterMap.Name = "CommandBarButtonCharacterMap"
        Me.CommandBarButtonCharacterMap.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonCharacterMap.Tag = "Sum"
        Me.CommandBarButtonCharacterMap.Text = "Character Map"
        Me.CommandBarButtonCharacterMap.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonCharacterMap.UseCompatibleTextRendering = False
        '
        'CommandBarButtonHiddenText
        '
        Me.CommandBarButtonHiddenText.DisplayName = "CommandBarButton1"
        Me.CommandBarButtonHiddenText.Image = My.Resources.Resources.Text_Tool_Blue_16x16_scale_100
        Me.CommandBarButtonHiddenText.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonHiddenText.Name = "CommandBarButtonHiddenText"
        Me.CommandBarButtonHiddenText.Tag = "TextToolBlue"
        Me.CommandBarButtonHiddenText.Text = "CommandBarButton1"
        '
        'CommandBarSeparator4
        '
        Me.CommandBarSeparator4.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator4.DisplayName = "CommandBarSeparator4"
        Me.CommandBarSeparator4.Name = "CommandBarSeparator4"
        Me.CommandBarSeparator4.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator4.UseCompatibleTextRendering = False
        Me.CommandBarSeparator4.VisibleInOverflowMenu = False
        '
        'CommandBarButtonSpellCheck
        '
        Me.CommandBarButtonSpellCheck.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonSpellCheck.DisplayName = "CommandBarButton1"
        Me.CommandBarButtonSpellCheck.Image = My.Resources.Resources.Spell_Check_16x16_scale_100
        Me.CommandBarButtonSpellCheck.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonSpellCheck.Name = "CommandBarButtonSpellCheck"
        Me.CommandBarButtonSpellCheck.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonSpellCheck.Tag = "SpellCheck"
        Me.CommandBarButtonSpellCheck.Text = "SpellCheck"
        Me.CommandBarButtonSpellCheck.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonSpellCheck.UseCompatibleTextRendering = False
        '
        'CommandBarButtonThesaurus
        '
        Me.CommandBarButtonThesaurus.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonThesaurus.DisplayName = "CommandBarButton2"
        Me.CommandBarButtonThesaurus.Image = My.Resources.Resources.Thesaurus_16x16_scale_100
        Me.CommandBarButtonThesaurus.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonThesaurus.Name = "CommandBarButtonThesaurus"
        Me.CommandBarButtonThesaurus.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonThesaurus.Tag = "Thesaurus"
        Me.CommandBarButtonThesaurus.Text = "Thesaurus"
        Me.CommandBarButtonThesaurus.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonThesaurus.UseCompatibleTextRendering = False
        '
        'CommandBarSeparator9
        '
        Me.CommandBarSeparator9.DisplayName = "CommandBarSeparator9"
        Me.CommandBarSeparator9.Name = "CommandBarSeparator9"
        Me.CommandBarSeparator9.VisibleInOverflowMenu = False
        '
        'CommandBarButtonSelectAll
        '
        Me.CommandBarButtonSelectAll.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.FitToAvailableSize
        Me.CommandBarButtonSelectAll.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonSelectAll.DisplayName = "CommandBarButton3"
        Me.CommandBarButtonSelectAll.Image = My.Resources.Resources.Select_All_16x16_scale_100
        Me.CommandBarButtonSelectAll.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.CommandBarButtonSelectAll.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonSelectAll.Name = "CommandBarButtonSelectAll"
        Me.CommandBarButtonSelectAll.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonSelectAll.Tag = "SelectAll"
        Me.CommandBarButtonSelectAll.Text = "Select All"
        Me.CommandBarButtonSelectAll.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonSelectAll.UseCompatibleTextRendering = False
        '
        'CommandBarButtonFind
        '
        Me.CommandBarButtonFind.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonFind.DisplayName = "CommandBarButton1"
        Me.CommandBarButtonFind.Image = My.Resources.Resources.Search_16x16_scale_100
        Me.CommandBarButtonFind.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonFind.Name = "CommandBarButtonFind"
        Me.CommandBarButtonFind.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonFind.Tag = "Search"
        Me.CommandBarButtonFind.Text = "Find Replace"
        Me.CommandBarButtonFind.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonFind.UseCompatibleTextRendering = False
        '
        'CommandBarButtonReplace
        '
        Me.CommandBarButtonReplace.DisplayName = "CommandBarButton1"
        Me.CommandBarButtonReplace.Image = My.Resources.Resources.Replace_16x16_scale_100
        Me.CommandBarButtonReplace.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonReplace.Name = "CommandBarButtonReplace"
        Me.CommandBarButtonReplace.Tag = "Replace"
        Me.CommandBarButtonReplace.Text = "Replace"
        '
        'CommandBarSeparator7
        '
        Me.CommandBarSeparator7.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator7.DisplayName = "CommandBarSeparator7"
        Me.CommandBarSeparator7.Name = "CommandBarSeparator7"
        Me.CommandBarSeparator7.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarSeparator7.UseCompatibleTextRendering = False
        Me.CommandBarSeparator7.VisibleInOverflowMenu = False
        '
        'CommandBarButtonOptions
        '
        Me.CommandBarButtonOptions.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonOptions.DisplayName = "CommandBarButton1"
        Me.CommandBarButtonOptions.Image = My.Resources.Resources.Settings_16x16_scale_100
        Me.CommandBarButtonOptions.MaxSize = New System.Drawing.Size(24, 26)
        Me.CommandBarButtonOptions.Name = "CommandBarButtonOptions"
        Me.CommandBarButtonOptions.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommandBarButtonOptions.Tag = "Settings"
        Me.CommandBarButtonOptions.Text = "Settings"
        Me.CommandBarButtonOptions.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.CommandBarButtonOptions.UseCompatibleTextRendering = False
        Me.CommandBarButtonOptions.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'CommandBarRowElement2
        '
        Me.CommandBarRowElement2.MinSize = New System.Drawing.Size(25, 25)
        Me.CommandBarRowElement2.Name = "CommandBarRowElement2"
        '
        'RapidSpellDialog1
        '
        Me.RapidSpellDialog1.AllOperationScope = Keyoti.RapidSpell.OperationScope.CurrentTextBox
        Me.RapidSpellDialog1.AllowAnyCase = False
        Me.RapidSpellDialog1.AllowMixedCase = False
        Me.RapidSpellDialog1.AlwaysShowDialog = False
        Me.RapidSpellDialog1.BackColor = System.Drawing.Color.Empty
        Me.RapidSpellDialog1.CheckCompoundWords = False
        Me.RapidSpellDialog1.CheckDisabledTextBoxes = False
        Me.RapidSpellDialog1.CheckFromStartOfTextOnMultiples = True
        Me.RapidSpellDialog1.CheckReadOnlyTextBoxes = False
        Me.RapidSpellDialog1.ConsiderationRange = 500
        Me.RapidSpellDialog1.ControlBox = True
        Me.RapidSpellDialog1.DictFilePath = Nothing
        Me.RapidSpellDialog1.FindCapitalizedSuggestions = True
        Me.RapidSpellDialog1.ForeColor = System.Drawing.Color.Empty
        Me.RapidSpellDialog1.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.RapidSpellDialog1.GUILanguage = Keyoti.RapidSpell.LanguageType.English
        Me.RapidSpellDialog1.Icon = Nothing
        Me.RapidSpellDialog1.IgnoreCapitalizedWords = False
        Me.RapidSpellDialog1.IgnoreIncorrectSentenceCapitalization = False
        Me.RapidSpellDialog1.IgnoreInEnglishLowerCaseI = False
        Me.RapidSpellDialog1.IgnoreURLsAndEmailAddresses = True
        Me.RapidSpellDialog1.IgnoreWordsWithDigits = True
        Me.RapidSpellDialog1.IgnoreXML = False
        Me.RapidSpellDialog1.IncludeUserDictionaryInSuggestions = True
        Me.RapidSpellDialog1.LanguageParser = Keyoti.RapidSpell.LanguageType.English
        Me.RapidSpellDialog1.Location = New System.Drawing.Point(300, 200)
        Me.RapidSpellDialog1.LookIntoHyphenatedText = True
        Me.RapidSpellDialog1.MdiParent = Nothing
        Me.RapidSpellDialog1.MinimizeBox = False
        Me.RapidSpellDialog1.Modal = True
        Me.RapidSpellDialog1.ModalAutoDispose = False
        Me.RapidSpellDialog1.ModalOwner = Me.AytRichTextBox1
        Me.RapidSpellDialog1.NumberSuggestionList = False
        Me.RapidSpellDialog1.OptionsEnabled = False
        Me.RapidSpellDialog1.OptionsFileName = "RapidSpell_UserSettings.xml"
        Me.RapidSpellDialog1.OptionsStorageLocation = Keyoti.RapidSpell.Options.UserOptions.StorageType.AppData
        Me.RapidSpellDialog1.QueryTextBoxMultiline = True
        Me.RapidSpellDialog1.SeparateHyphenWords = False
        Me.RapidSpellDialog1.ShowContextSentence = True
        Me.RapidSpellDialog1.ShowFinishedBoxAtEnd = True
        Me.RapidSpellDialog1.ShowInTaskbar = False
        Me.RapidSpellDialog1.ShowOptionForCheckAsYouType = True
        Me.RapidSpellDialog1.ShowOptionForMultipleUserDictionaries = True
        Me.RapidSpellDialog1.ShowOptionsButton = False
        Me.RapidSpellDialog1.ShowUndoButton = True
        Me.RapidSpellDialog1.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Auto
        Me.RapidSpellDialog1.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.RapidSpellDialog1.SuggestionsMethod = Keyoti.RapidSpell.SuggestionsMethodType.HashingSuggestions
        Me.RapidSpellDialog1.SuggestSplitWords = True
        Me.RapidSpellDialog1.TextBoxBaseToCheck = Me.AytRichTextBox1
        Me.RapidSpellDialog1.Texts.AddButtonText = "A&dd"
        Me.RapidSpellDialog1.Texts.CancelButtonText = "Canc&el"
        Me.RapidSpellDialog1.Texts.ChangeAllButtonText = "Chan&ge All"
        Me.RapidSpellDialog1.Texts.ChangeButtonText = "&Change"
        Me.RapidSpellDialog1.Texts.CheckCompletePopUpText = "The spelling check is complete."
        Me.RapidSpellDialog1.Texts.CheckCompletePopUpTitle = "Spelling"
        Me.RapidSpellDialog1.Texts.CheckingSpellingText = "Checking Document..."
        Me.RapidSpellDialog1.Texts.DialogTitleText = "Spelling"
        Me.RapidSpellDialog1.Texts.FindingSuggestionsLabelText = "Finding Suggestions..."
        Me.RapidSpellDialog1.Texts.FindSuggestionsLabelText = "Find Suggestions?"
        Me.RapidSpellDialog1.Texts.FinishedCheckingSelectionPopUpText = "Finished checking selection, would you like to check the rest of the text?"
        Me.RapidSpellDialog1.Texts.FinishedCheckingSelectionPopUpTitle = "Finished Checking Selection"
        Me.RapidSpellDialog1.Texts.IgnoreAllButtonText = "Ignore &All"
        Me.RapidSpellDialog1.Texts.IgnoreButtonText = "&Ignore"
        Me.RapidSpellDialog1.Texts.InDictionaryLabelText = "In Dictionary:"
        Me.RapidSpellDialog1.Texts.LoadingDictionaryText = "Loading Dictionary..."
        Me.RapidSpellDialog1.Texts.NoSuggestionsText = "No Suggestions."
        Me.RapidSpellDialog1.Texts.NotInDictionaryLabelText = "Not In Dictionary:"
        Me.RapidSpellDialog1.Texts.OptionsButtonText = "Options..."
        Me.RapidSpellDialog1.Texts.OptionsFormAdvancedSettingsText = "Advanced Settings"
        Me.RapidSpellDialog1.Texts.OptionsFormAlwaysSuggestCorrectionsText = "Always suggest corrections"
        Me.RapidSpellDialog1.Texts.OptionsFormBasicSettingsText = "Basic Settings"
        Me.RapidSpellDialog1.Texts.OptionsFormCancelText = "Cancel"
        Me.RapidSpellDialog1.Texts.OptionsFormCheckAsYouTypeText = "Check spelling as you type"
        Me.RapidSpellDialog1.Texts.OptionsFormIgnoreImproperCaseText = "Ignore improper case (eg. ""australia"", ""tABle"")"
        Me.RapidSpellDialog1.Texts.OptionsFormIgnoreInternetAddressesText = "Ignore internet addresses and emails"
        Me.RapidSpellDialog1.Texts.OptionsFormIgnoreWordsInUppercaseText = "Ignore words in UPPERCASE"
        Me.RapidSpellDialog1.Texts.OptionsFormIgnoreWordsWithNumbersText = "Ignore words with numbers"
        Me.RapidSpellDialog1.Texts.OptionsFormOKText = "OK"
        Me.RapidSpellDialog1.Texts.OptionsFormRecheckTextText = "Recheck Text"
        Me.RapidSpellDialog1.Texts.OptionsFormSuggestFromMainDictionaryOnlyText = "Suggest from main dictionary only"
        Me.RapidSpellDialog1.Texts.OptionsFormTitleText = "Spelling"
        Me.RapidSpellDialog1.Texts.OptionsFormUserDictionaryEditText = "User Dictionary..."
        Me.RapidSpellDialog1.Texts.RemoveDuplicateWordText = "Remove duplicate word"
        Me.RapidSpellDialog1.Texts.ResumeButtonText = "&Resume"
        Me.RapidSpellDialog1.Texts.SuggestionsLabelText = "Suggestions:"
        Me.RapidSpellDialog1.Texts.UndoButtonText = "Undo"
        Me.RapidSpellDialog1.Texts.UserDictionaryFormAddText = "Add"
        Me.RapidSpellDialog1.Texts.UserDictionaryFormCancelText = "Cancel"
        Me.RapidSpellDialog1.Texts.UserDictionaryFormContentsText = "User Dictionary Contents"
        Me.RapidSpellDialog1.Texts.UserDictionaryFormDeleteText = "Delete"
        Me.RapidSpellDialog1.Texts.UserDictionaryFormDictionaryLabelText = "Dictionary:"
        Me.RapidSpellDialog1.Texts.UserDictionaryFormOKText = "OK"
        Me.RapidSpellDialog1.Texts.UserDictionaryFormTitleText = "User Dictionary"
        Me.RapidSpellDialog1.Texts.UserDictionaryFormWordLabelText = "Word:"
        Me.RapidSpellDialog1.Texts.UserDictionarySelectFormAddFileText = "Add..."
        Me.RapidSpellDialog1.Texts.UserDictionarySelectFormCancelText = "Cancel"
        Me.RapidSpellDialog1.Texts.UserDictionarySelectFormChangeDefaultText = "Change Default"
        Me.RapidSpellDialog1.Texts.UserDictionarySelectFormDeleteText = "Delete"
        Me.RapidSpellDialog1.Texts.UserDictionarySelectFormDictionaryLabelText = "Dictionary:"
        Me.RapidSpellDialog1.Texts.UserDictionarySelectFormEditFileText = "Edit Word List..."
        Me.RapidSpellDialog1.Texts.UserDictionarySelectFormGroupBoxTitleText = "Dictionary List"
        Me.RapidSpellDialog1.Texts.UserDictionarySelectFormNewFileText = "New..."
        Me.RapidSpellDialog1.Texts.UserDictionarySelectFormOKText = "OK"
        Me.RapidSpellDialog1.Texts.UserDictionarySelectFormRemoveFileText = "Remove"
        Me.RapidSpellDialog1.Texts.UserDictionarySelectFormTitleText = "User Dictionary"
        Me.RapidSpellDialog1.ThirdPartyTextComponentToCheck = Nothing
        Me.RapidSpellDialog1.TopLevel = True
        Me.RapidSpellDialog1.TopMost = False
        Me.RapidSpellDialog1.UserDictionaryFile = Nothing
        Me.RapidSpellDialog1.V2Parser = True
        Me.RapidSpellDialog1.WarnDuplicates = True
        '
        'RapidSpellDialogCoupler1
        '
        Me.RapidSpellDialogCoupler1.RapidSpellAsYouType = Me.RapidSpellAsYouType1
        Me.RapidSpellDialogCoupler1.RapidSpellDialog = Me.RapidSpellDialog1
        '
        'RapidSpellAsYouType1
        '
        Me.RapidSpellAsYouType1.AddMenuText = "Add"
        Me.RapidSpellAsYouType1.AllowAnyCase = False
        Me.RapidSpellAsYouType1.AllowMixedCase = False
        Me.RapidSpellAsYouType1.AutoCorrectEnabled = True
        Me.RapidSpellAsYouType1.CheckAsYouType = True
        Me.RapidSpellAsYouType1.CheckCompoundWords = False
        Me.RapidSpellAsYouType1.CheckDisabledTextBoxes = False
        Me.RapidSpellAsYouType1.CheckReadOnlyTextBoxes = False
        Me.RapidSpellAsYouType1.ConsiderationRange = 500
        Me.RapidSpellAsYouType1.ContextMenuStripEnabled = True
        Me.RapidSpellAsYouType1.DictFilePath = Nothing
        Me.RapidSpellAsYouType1.FindCapitalizedSuggestions = True
        Me.RapidSpellAsYouType1.GUILanguage = Keyoti.RapidSpell.LanguageType.English
        Me.RapidSpellAsYouType1.IgnoreAllMenuText = "Ignore All"
        Me.RapidSpellAsYouType1.IgnoreCapitalizedWords = False
        Me.RapidSpellAsYouType1.IgnoreIncorrectSentenceCapitalization = False
        Me.RapidSpellAsYouType1.IgnoreInEnglishLowerCaseI = False
        Me.RapidSpellAsYouType1.IgnoreMenuText = "Ignore"
        Me.RapidSpellAsYouType1.IgnoreURLsAndEmailAddresses = True
        Me.RapidSpellAsYouType1.IgnoreWordsWithDigits = True
        Me.RapidSpellAsYouType1.IgnoreXML = False
        Me.RapidSpellAsYouType1.IncludeUserDictionaryInSuggestions = True
        Me.RapidSpellAsYouType1.LanguageParser = Keyoti.RapidSpell.LanguageType.English
        Me.RapidSpellAsYouType1.LookIntoHyphenatedText = True
        Me.RapidSpellAsYouType1.OptionsEnabled = False
        Me.RapidSpellAsYouType1.OptionsFileName = "RapidSpell_UserSettings.xml"
        Me.RapidSpellAsYouType1.OptionsStorageLocation = Keyoti.RapidSpell.Options.UserOptions.StorageType.RegistryCurrentUser
        Me.RapidSpellAsYouType1.RemoveDuplicateWordText = "Remove duplicate word"
        Me.RapidSpellAsYouType1.SeparateHyphenWords = False
        Me.RapidSpellAsYouType1.ShowAddMenuOption = True
        Me.RapidSpellAsYouType1.ShowCutCopyPasteMenuOnTextBoxBase = True
        Me.RapidSpellAsYouType1.ShowSuggestionsContextMenu = True
        Me.RapidSpellAsYouType1.ShowSuggestionsWhenTextIsSelected = False
        Me.RapidSpellAsYouType1.SuggestionsMethod = Keyoti.RapidSpell.SuggestionsMethodType.HashingSuggestions
        Me.RapidSpellAsYouType1.SuggestSplitWords = True
        Me.RapidSpellAsYouType1.TextBoxBase = Nothing
        Me.RapidSpellAsYouType1.TextComponent = Me.AytRichTextBox1
        Me.RapidSpellAsYouType1.UnderlineColor = System.Drawing.Color.Red
        Me.RapidSpellAsYouType1.UnderlineStyle = Keyoti.RapidSpell.UnderlineStyle.Squiggle
        Me.RapidSpellAsYouType1.UpdateAllTextBoxes = True
        Me.RapidSpellAsYouType1.UserDictionaryFile = Nothing
        Me.RapidSpellAsYouType1.V2Parser = True
        Me.RapidSpellAsYouType1.WarnDuplicates = True
        '
        'Timer1
        '
        '
        'RadTrackBar1
        '
        Me.RadTrackBar1.Location = New System.Drawing.Point(80, 15)
        Me.RadTrackBar1.Maximum = 16.0!
        Me.RadTrackBar1.Minimum = 4.0!
        Me.RadTrackBar1.Name = "RadTrackBar1"
        Me.RadTrackBar1.Size = New System.Drawing.Size(150, 24)
        Me.RadTrackBar1.TabIndex = 1
        Me.RadTrackBar1.TabStop = False
        Me.RadTrackBar1.ThumbSize = New System.Drawing.Size(8, 20)
        Me.RadTrackBar1.TickStyle = Telerik.WinControls.Enumerations.TickStyles.None
        Me.RadTrackBar1.Value = 4.0!
        '
        'RadLabelZoom
        '
        Me.RadLabelZoom.Location = New System.Drawing.Point(12, 18)
        Me.RadLabelZoom.Name = "RadLabelZoom"
        Me.RadLabelZoom.Size = New System.Drawing.Size(61, 18)
        Me.RadLabelZoom.TabIndex = 0
        Me.RadLabelZoom.Text = "Text zoom:"
        '
        'RadLabelZoomPercent
        '
        Me.RadLabelZoomPercent.Location = New System.Drawing.Point(239, 18)
        Me.RadLabelZoomPercent.Name = "RadLabelZoomPercent"
        Me.RadLabelZoomPercent.Size = New System.Drawing.Size(34, 18)
        Me.RadLabelZoomPercent.TabIndex = 2
        Me.RadLabelZoomPercent.Text = "100%"
        '
        'MyRadPanelFooter
        '
        Me.MyRadPanelFooter.BackColor = System.Drawing.Color.Transparent
        Me.MyRadPanelFooter.Controls.Add(Me.ButtonOk)
        Me.MyRadPanelFooter.Controls.Add(Me.RadLabelZoomPercent)
        Me.MyRadPanelFooter.Controls.Add(Me.ButtonCancel)
        Me.MyRadPanelFooter.Controls.Add(Me.RadLabelZoom)
        Me.MyRadPanelFooter.Controls.Add(Me.RadTrackBar1)
        Me.MyRadPanelFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyRadPanelFooter.Location = New System.Drawing.Point(0, 323)
        Me.MyRadPanelFooter.Name = "MyRadPanelFooter"
        Me.MyRadPanelFooter.RootElement.EnableElementShadow = False
        Me.MyRadPanelFooter.Size = New System.Drawing.Size(968, 50)
        Me.MyRadPanelFooter.TabIndex = 0
        CType(Me.MyRadPanelFooter.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        CType(Me.MyRadPanelFooter.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'FormTextEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(968, 373)
        Me.Controls.Add(Me.RadPanelBase)
        Me.Controls.Add(Me.MyRadPanelFooter)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(540, 300)
        Me.Name = "FormTextEditor"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Text Editor"
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPanelTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelTextBox.ResumeLayout(False)
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.RadCommandBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadTrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabelZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabelZoomPercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyRadPanelFooter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MyRadPanelFooter.ResumeLayout(False)
        Me.MyRadPanelFooter.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
