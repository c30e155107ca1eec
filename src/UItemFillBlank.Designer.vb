<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UItemFillBlank
    Inherits UQuestionItem2

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
                If _wordItems IsNot Nothing Then _wordItems.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label2 As MyRadLabel
    Friend WithEvents Label3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ButtonPictureQuestion As MyRadButton
    Friend WithEvents Label5 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TextQuestion As MyAytRichTextBox
    Friend WithEvents PictureBoxQuestion As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonSelect As MyRadButton
    Friend WithEvents ButtonReset As MyRadButton
    Friend WithEvents ButtonClear As MyRadButton
    Friend WithEvents ContextMenuStripAnswer As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AnswerBoldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnswerItalicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnswerUnderlineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnswerClearFormattingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadCheckBoxKeepTogetherFB As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RadDropDownListAlignmentQuestion As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents TableLayoutQuestion As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelQuestion As MyRadPanel
    Friend WithEvents PanelPictureBoxQuestion As MyRadPanel
    Friend WithEvents RadListViewWords As Telerik.WinControls.UI.RadListView
    Friend WithEvents TableLayoutAnswer As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RadLabel2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PanelTextAnswer As MyRadPanel
    Friend WithEvents TextAnswer As MyAytRichTextBox
    Friend WithEvents MyRadButtonRedo As MyRadButton
    Friend WithEvents MyRadButtonUndo As MyRadButton
    Friend WithEvents RadLabel3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadButtonEditQuestionText As MyRadButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim RadListDataItem1 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem2 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem3 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem4 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem5 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem6 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem7 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem8 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Me.Label2 = New ZallaLor.RalleFen.MyRadLabel()
        Me.Label3 = New Telerik.WinControls.UI.RadLabel()
        Me.ButtonPictureQuestion = New ZallaLor.RalleFen.MyRadButton()
        Me.Label5 = New Telerik.WinControls.UI.RadLabel()
        Me.TextQuestion = New ZallaLor.RalleFen.MyAytRichTextBox()
        Me.PictureBoxQuestion = New System.Windows.Forms.PictureBox()
        Me.ButtonSelect = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonReset = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonClear = New ZallaLor.RalleFen.MyRadButton()
        Me.ContextMenuStripAnswer = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AnswerBoldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnswerItalicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnswerUnderlineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnswerClearFormattingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RadCheckBoxKeepTogetherFB = New Telerik.WinControls.UI.RadCheckBox()
        Me.RadDropDownListAlignmentQuestion = New Telerik.WinControls.UI.RadDropDownList()
        Me.TableLayoutQuestion = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelQuestion = New ZallaLor.RalleFen.MyRadPanel()
        Me.PanelPictureBoxQuestion = New ZallaLor.RalleFen.MyRadPanel()
        Me.RadButtonEditQuestionText = New ZallaLor.RalleFen.MyRadButton()
        Me.RadListViewWords = New Telerik.WinControls.UI.RadListView()
        Me.TableLayoutAnswer = New System.Windows.Forms.TableLayoutPanel()
        Me.RadLabel2 = New Telerik.WinControls.UI.RadLabel()
        Me.PanelTextAnswer = New ZallaLor.RalleFen.MyRadPanel()
        Me.TextAnswer = New ZallaLor.RalleFen.MyAytRichTextBox()
        Me.RadLabel3 = New Telerik.WinControls.UI.RadLabel()
        Me.MyRadButtonUndo = New ZallaLor.RalleFen.MyRadButton()
        Me.MyRadButtonRedo = New ZallaLor.RalleFen.MyRadButton()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonPictureQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonReset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonClear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripAnswer.SuspendLayout()
        CType(Me.RadCheckBoxKeepTogetherFB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListAlignmentQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutQuestion.SuspendLayout()
        CType(Me.PanelQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelQuestion.SuspendLayout()
        CType(Me.PanelPictureBoxQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPictureBoxQuestion.SuspendLayout()
        CType(Me.RadButtonEditQuestionText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadListViewWords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutAnswer.SuspendLayout()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelTextAnswer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTextAnswer.SuspendLayout()
        CType(Me.RadLabel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyRadButtonUndo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyRadButtonRedo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RapidSpell1
        '
        Me.RapidSpell1.CheckAsYouType = True
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.RadListViewWords)
        Me.RadPanelBase.Controls.Add(Me.TableLayoutAnswer)
        Me.RadPanelBase.Controls.Add(Me.MyRadButtonRedo)
        Me.RadPanelBase.Controls.Add(Me.MyRadButtonUndo)
        Me.RadPanelBase.Controls.Add(Me.ButtonClear)
        Me.RadPanelBase.Controls.Add(Me.ButtonReset)
        Me.RadPanelBase.Controls.Add(Me.ButtonSelect)
        Me.RadPanelBase.Controls.Add(Me.TableLayoutQuestion)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.TableLayoutQuestion, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonSelect, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonReset, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonClear, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.MyRadButtonUndo, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.MyRadButtonRedo, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.TableLayoutAnswer, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.RadListViewWords, 0)
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Image = My.Resources.Resources.Help_16x16_scale_100
        Me.Label2.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(0, 3)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 21)
        Me.Label2.TabIndex = 50
        Me.Label2.Tag = "Help"
        Me.Label2.Text = "Question: "
        Me.Label2.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.Label2.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'Label3
        '
        Me.Label3.AutoSize = False
        Me.TableLayoutQuestion.SetColumnSpan(Me.Label3, 2)
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(345, 97)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 21)
        Me.Label3.TabIndex = 232
        Me.Label3.Text = "Picture align:"
        Me.Label3.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'ButtonPictureQuestion
        '
        Me.ButtonPictureQuestion.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonPictureQuestion.DisabledImage = Nothing
        Me.ButtonPictureQuestion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPictureQuestion.EnabledImage = Nothing
        Me.ButtonPictureQuestion.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonPictureQuestion.ImageName = "Image"
        Me.ButtonPictureQuestion.ImageSize = 16
        Me.ButtonPictureQuestion.IsDisabled = False
        Me.ButtonPictureQuestion.Location = New System.Drawing.Point(415, 67)
        Me.ButtonPictureQuestion.Name = "ButtonPictureQuestion"
        Me.ButtonPictureQuestion.Size = New System.Drawing.Size(24, 24)
        Me.ButtonPictureQuestion.TabIndex = 53
        Me.ButtonPictureQuestion.Tag = "Image"
        '
        'Label5
        '
        Me.Label5.AutoSize = False
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(345, 3)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 21)
        Me.Label5.TabIndex = 230
        Me.Label5.Text = "Picture:"
        Me.Label5.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextQuestion
        '
        Me.TextQuestion.AcceptsTab = True
        Me.TextQuestion.AutoWordSelection = True
        Me.TextQuestion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextQuestion.ContextMenuDefault = Nothing
        Me.TextQuestion.ContextMenuStripDefault = Nothing
        Me.TextQuestion.DetectUrls = False
        Me.TextQuestion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextQuestion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextQuestion.HideSelection = False
        Me.TextQuestion.IsAnswer = False
        Me.TextQuestion.Location = New System.Drawing.Point(1, 1)
        Me.TextQuestion.MaxLength = 20000
        Me.TextQuestion.Name = "TextQuestion"
        Me.TextQuestion.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextQuestion.ShowBorder = True
        Me.TextQuestion.ShowCutCopyPasteContextMenu = False
        Me.TextQuestion.ShowCutCopyPasteContextMenuStrip = False
        Me.TextQuestion.Size = New System.Drawing.Size(294, 116)
        Me.TextQuestion.TabIndex = 51
        Me.TextQuestion.Tag = ""
        Me.TextQuestion.Text = ""
        Me.TextQuestion.TextBoxRole = "Question"
        Me.TextQuestion.UnderlineYOffset = 0
        Me.TextQuestion.UseAccurateBaselineOffsetMethod = False
        Me.TextQuestion.UseUndoCompatibleTextAccess = False
        '
        'PictureBoxQuestion
        '
        Me.PictureBoxQuestion.BackColor = System.Drawing.Color.White
        Me.PictureBoxQuestion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxQuestion.Location = New System.Drawing.Point(1, 1)
        Me.PictureBoxQuestion.Name = "PictureBoxQuestion"
        Me.PictureBoxQuestion.Size = New System.Drawing.Size(62, 62)
        Me.PictureBoxQuestion.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxQuestion.TabIndex = 65
        Me.PictureBoxQuestion.TabStop = False
        '
        'ButtonSelect
        '
        Me.ButtonSelect.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonSelect.DisabledImage = Nothing
        Me.ButtonSelect.EnabledImage = Nothing
        Me.ButtonSelect.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonSelect.ImageName = ""
        Me.ButtonSelect.ImageSize = 16
        Me.ButtonSelect.IsDisabled = False
        Me.ButtonSelect.Location = New System.Drawing.Point(16, 292)
        Me.ButtonSelect.Name = "ButtonSelect"
        Me.ButtonSelect.Size = New System.Drawing.Size(75, 24)
        Me.ButtonSelect.TabIndex = 56
        Me.ButtonSelect.Text = "&Select"
        '
        'ButtonReset
        '
        Me.ButtonReset.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonReset.DisabledImage = Nothing
        Me.ButtonReset.EnabledImage = Nothing
        Me.ButtonReset.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonReset.ImageName = ""
        Me.ButtonReset.ImageSize = 16
        Me.ButtonReset.IsDisabled = False
        Me.ButtonReset.Location = New System.Drawing.Point(97, 292)
        Me.ButtonReset.Name = "ButtonReset"
        Me.ButtonReset.Size = New System.Drawing.Size(75, 24)
        Me.ButtonReset.TabIndex = 57
        Me.ButtonReset.Text = "&Reset"
        '
        'ButtonClear
        '
        Me.ButtonClear.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonClear.DisabledImage = Nothing
        Me.ButtonClear.EnabledImage = Nothing
        Me.ButtonClear.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonClear.ImageName = ""
        Me.ButtonClear.ImageSize = 16
        Me.ButtonClear.IsDisabled = False
        Me.ButtonClear.Location = New System.Drawing.Point(178, 292)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(75, 24)
        Me.ButtonClear.TabIndex = 58
        Me.ButtonClear.Text = "&Clear"
        '
        'ContextMenuStripAnswer
        '
        Me.ContextMenuStripAnswer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnswerBoldToolStripMenuItem, Me.AnswerItalicToolStripMenuItem, Me.AnswerUnderlineToolStripMenuItem, Me.AnswerClearFormattingToolStripMenuItem})
        Me.ContextMenuStripAnswer.Name = "ContextMenuStripAnswer"
        Me.ContextMenuStripAnswer.Size = New System.Drawing.Size(166, 92)
        '
        'AnswerBoldToolStripMenuItem
        '
        Me.AnswerBoldToolStripMenuItem.Image = My.Resources.Resources.Bold_16x16_scale_100
        Me.AnswerBoldToolStripMenuItem.Name = "AnswerBoldToolStripMenuItem"
        Me.AnswerBoldToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.AnswerBoldToolStripMenuItem.Text = "&Bold"
        '
        'AnswerItalicToolStripMenuItem
        '
        Me.AnswerItalicToolStripMenuItem.Image = My.Resources.Resources.Italic_16x16_scale_100
        Me.AnswerItalicToolStripMenuItem.Name = "AnswerItalicToolStripMenuItem"
        Me.AnswerItalicToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.AnswerItalicToolStripMenuItem.Text = "&Italic"
        '
        'AnswerUnderlineToolStripMenuItem
        '
        Me.AnswerUnderlineToolStripMenuItem.Image = My.Resources.Resources.Underline_16x16_scale_100
        Me.AnswerUnderlineToolStripMenuItem.Name = "AnswerUnderlineToolStripMenuItem"
        Me.AnswerUnderlineToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.AnswerUnderlineToolStripMenuItem.Text = "&Underline"
        '
        'AnswerClearFormattingToolStripMenuItem
        '
        Me.AnswerClearFormattingToolStripMenuItem.Image = My.Resources.Resources.Formatting_Clear_16x16_scale_100
        Me.AnswerClearFormattingToolStripMenuItem.Name = "AnswerClearFormattingToolStripMenuItem"
        Me.AnswerClearFormattingToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.AnswerClearFormattingToolStripMenuItem.Text = "&Clear Formatting"
        '
        'RadCheckBoxKeepTogetherFB
        '
        Me.TableLayoutQuestion.SetColumnSpan(Me.RadCheckBoxKeepTogetherFB, 3)
        Me.RadCheckBoxKeepTogetherFB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RadCheckBoxKeepTogetherFB.Location = New System.Drawing.Point(2, 151)
        Me.RadCheckBoxKeepTogetherFB.Margin = New System.Windows.Forms.Padding(2, 3, 3, 3)
        Me.RadCheckBoxKeepTogetherFB.Name = "RadCheckBoxKeepTogetherFB"
        Me.RadCheckBoxKeepTogetherFB.Size = New System.Drawing.Size(141, 18)
        Me.RadCheckBoxKeepTogetherFB.TabIndex = 55
        Me.RadCheckBoxKeepTogetherFB.Text = "Keep question together"
        Me.RadCheckBoxKeepTogetherFB.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'RadDropDownListAlignmentQuestion
        '
        Me.TableLayoutQuestion.SetColumnSpan(Me.RadDropDownListAlignmentQuestion, 3)
        Me.RadDropDownListAlignmentQuestion.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadDropDownListAlignmentQuestion.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        RadListDataItem1.Text = "Top Left"
        RadListDataItem2.Text = "Top Center"
        RadListDataItem3.Text = "Top Right"
        RadListDataItem4.Text = "Left of Text"
        RadListDataItem5.Text = "Right of Text"
        RadListDataItem6.Text = "Bottom Left"
        RadListDataItem7.Text = "Bottom Center"
        RadListDataItem8.Text = "Bottom Right"
        Me.RadDropDownListAlignmentQuestion.Items.Add(RadListDataItem1)
        Me.RadDropDownListAlignmentQuestion.Items.Add(RadListDataItem2)
        Me.RadDropDownListAlignmentQuestion.Items.Add(RadListDataItem3)
        Me.RadDropDownListAlignmentQuestion.Items.Add(RadListDataItem4)
        Me.RadDropDownListAlignmentQuestion.Items.Add(RadListDataItem5)
        Me.RadDropDownListAlignmentQuestion.Items.Add(RadListDataItem6)
        Me.RadDropDownListAlignmentQuestion.Items.Add(RadListDataItem7)
        Me.RadDropDownListAlignmentQuestion.Items.Add(RadListDataItem8)
        Me.RadDropDownListAlignmentQuestion.Location = New System.Drawing.Point(345, 121)
        Me.RadDropDownListAlignmentQuestion.Name = "RadDropDownListAlignmentQuestion"
        Me.RadDropDownListAlignmentQuestion.Size = New System.Drawing.Size(114, 24)
        Me.RadDropDownListAlignmentQuestion.TabIndex = 54
        '
        'TableLayoutQuestion
        '
        Me.TableLayoutQuestion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutQuestion.ColumnCount = 6
        Me.TableLayoutQuestion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutQuestion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutQuestion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutQuestion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutQuestion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutQuestion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutQuestion.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutQuestion.Controls.Add(Me.ButtonPictureQuestion, 4, 1)
        Me.TableLayoutQuestion.Controls.Add(Me.RadDropDownListAlignmentQuestion, 3, 3)
        Me.TableLayoutQuestion.Controls.Add(Me.PanelPictureBoxQuestion, 3, 1)
        Me.TableLayoutQuestion.Controls.Add(Me.Label3, 3, 2)
        Me.TableLayoutQuestion.Controls.Add(Me.PanelQuestion, 0, 1)
        Me.TableLayoutQuestion.Controls.Add(Me.Label5, 3, 0)
        Me.TableLayoutQuestion.Controls.Add(Me.RadCheckBoxKeepTogetherFB, 0, 4)
        Me.TableLayoutQuestion.Controls.Add(Me.RadButtonEditQuestionText, 1, 3)
        Me.TableLayoutQuestion.Location = New System.Drawing.Point(16, 108)
        Me.TableLayoutQuestion.Name = "TableLayoutQuestion"
        Me.TableLayoutQuestion.RowCount = 5
        Me.TableLayoutQuestion.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutQuestion.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutQuestion.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutQuestion.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutQuestion.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutQuestion.Size = New System.Drawing.Size(462, 178)
        Me.TableLayoutQuestion.TabIndex = 239
        '
        'PanelQuestion
        '
        Me.PanelQuestion.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.PanelQuestion.Controls.Add(Me.TextQuestion)
        Me.PanelQuestion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelQuestion.Location = New System.Drawing.Point(3, 27)
        Me.PanelQuestion.Name = "PanelQuestion"
        Me.PanelQuestion.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelQuestion.RootElement.EnableElementShadow = False
        Me.TableLayoutQuestion.SetRowSpan(Me.PanelQuestion, 3)
        Me.PanelQuestion.Size = New System.Drawing.Size(296, 118)
        Me.PanelQuestion.TabIndex = 50
        Me.PanelQuestion.TabStop = False
        CType(Me.PanelQuestion.GetChildAt(0), Telerik.WinControls.UI.RadPanelElement).Padding = New System.Windows.Forms.Padding(1)
        CType(Me.PanelQuestion.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        CType(Me.PanelQuestion.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'PanelPictureBoxQuestion
        '
        Me.PanelPictureBoxQuestion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelPictureBoxQuestion.Controls.Add(Me.PictureBoxQuestion)
        Me.PanelPictureBoxQuestion.Location = New System.Drawing.Point(345, 27)
        Me.PanelPictureBoxQuestion.Name = "PanelPictureBoxQuestion"
        Me.PanelPictureBoxQuestion.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelPictureBoxQuestion.RootElement.EnableElementShadow = False
        Me.PanelPictureBoxQuestion.Size = New System.Drawing.Size(64, 64)
        Me.PanelPictureBoxQuestion.TabIndex = 235
        '
        'RadButtonEditQuestionText
        '
        Me.RadButtonEditQuestionText.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.RadButtonEditQuestionText.DisabledImage = Nothing
        Me.RadButtonEditQuestionText.EnabledImage = Nothing
        Me.RadButtonEditQuestionText.Image = My.Resources.Resources.Notebook_Edit_16x16_scale_100
        Me.RadButtonEditQuestionText.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonEditQuestionText.ImageName = ""
        Me.RadButtonEditQuestionText.ImageSize = 16
        Me.RadButtonEditQuestionText.IsDisabled = False
        Me.RadButtonEditQuestionText.Location = New System.Drawing.Point(305, 121)
        Me.RadButtonEditQuestionText.Name = "RadButtonEditQuestionText"
        Me.RadButtonEditQuestionText.Size = New System.Drawing.Size(24, 24)
        Me.RadButtonEditQuestionText.TabIndex = 52
        Me.RadButtonEditQuestionText.Tag = "NotebookEdit"
        '
        'MyRadButtonUndo
        '
        Me.MyRadButtonUndo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.MyRadButtonUndo.DisabledImage = Nothing
        Me.MyRadButtonUndo.Enabled = False
        Me.MyRadButtonUndo.EnabledImage = Nothing
        Me.MyRadButtonUndo.Image = My.Resources.Resources.Undo_16x16_scale_100
        Me.MyRadButtonUndo.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MyRadButtonUndo.ImageName = ""
        Me.MyRadButtonUndo.ImageSize = 16
        Me.MyRadButtonUndo.IsDisabled = False
        Me.MyRadButtonUndo.Location = New System.Drawing.Point(265, 292)
        Me.MyRadButtonUndo.Name = "MyRadButtonUndo"
        Me.MyRadButtonUndo.Size = New System.Drawing.Size(24, 24)
        Me.MyRadButtonUndo.TabIndex = 59
        Me.MyRadButtonUndo.Tag = "Undo"
        '
        'MyRadButtonRedo
        '
        Me.MyRadButtonRedo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.MyRadButtonRedo.DisabledImage = Nothing
        Me.MyRadButtonRedo.Enabled = False
        Me.MyRadButtonRedo.EnabledImage = Nothing
        Me.MyRadButtonRedo.Image = My.Resources.Resources.Redo_16x16_scale_100
        Me.MyRadButtonRedo.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MyRadButtonRedo.ImageName = ""
        Me.MyRadButtonRedo.ImageSize = 16
        Me.MyRadButtonRedo.IsDisabled = False
        Me.MyRadButtonRedo.Location = New System.Drawing.Point(295, 292)
        Me.MyRadButtonRedo.Name = "MyRadButtonRedo"
        Me.MyRadButtonRedo.Size = New System.Drawing.Size(24, 24)
        Me.MyRadButtonRedo.TabIndex = 60
        Me.MyRadButtonRedo.Tag = "Redo"
        '
        'TableLayoutAnswer
        '
        Me.TableLayoutAnswer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutAnswer.ColumnCount = 1
        Me.TableLayoutAnswer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutAnswer.Controls.Add(Me.RadLabel2, 0, 0)
        Me.TableLayoutAnswer.Controls.Add(Me.PanelTextAnswer, 0, 1)
        Me.TableLayoutAnswer.Controls.Add(Me.RadLabel3, 0, 2)
        Me.TableLayoutAnswer.Location = New System.Drawing.Point(16, 324)
        Me.TableLayoutAnswer.Name = "TableLayoutAnswer"
        Me.TableLayoutAnswer.RowCount = 3
        Me.TableLayoutAnswer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutAnswer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutAnswer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutAnswer.Size = New System.Drawing.Size(462, 148)
        Me.TableLayoutAnswer.TabIndex = 240
        '
        'RadLabel2
        '
        Me.RadLabel2.AutoSize = False
        Me.RadLabel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadLabel2.Location = New System.Drawing.Point(0, 3)
        Me.RadLabel2.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.RadLabel2.Name = "RadLabel2"
        Me.RadLabel2.Size = New System.Drawing.Size(459, 21)
        Me.RadLabel2.TabIndex = 61
        Me.RadLabel2.Text = "Answer:"
        Me.RadLabel2.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'PanelTextAnswer
        '
        Me.PanelTextAnswer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.PanelTextAnswer.Controls.Add(Me.TextAnswer)
        Me.PanelTextAnswer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTextAnswer.Location = New System.Drawing.Point(3, 27)
        Me.PanelTextAnswer.Name = "PanelTextAnswer"
        Me.PanelTextAnswer.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelTextAnswer.RootElement.EnableElementShadow = False
        Me.PanelTextAnswer.Size = New System.Drawing.Size(456, 94)
        Me.PanelTextAnswer.TabIndex = 62
        Me.PanelTextAnswer.TabStop = False
        CType(Me.PanelTextAnswer.GetChildAt(0), Telerik.WinControls.UI.RadPanelElement).Padding = New System.Windows.Forms.Padding(1)
        CType(Me.PanelTextAnswer.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        CType(Me.PanelTextAnswer.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'TextAnswer
        '
        Me.TextAnswer.BackColor = System.Drawing.SystemColors.Window
        Me.TextAnswer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextAnswer.ContextMenuDefault = Nothing
        Me.TextAnswer.ContextMenuStrip = Me.ContextMenuStripAnswer
        Me.TextAnswer.ContextMenuStripDefault = Nothing
        Me.TextAnswer.DetectUrls = False
        Me.TextAnswer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextAnswer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextAnswer.HideSelection = False
        Me.TextAnswer.IsAnswer = False
        Me.TextAnswer.Location = New System.Drawing.Point(1, 1)
        Me.TextAnswer.Name = "TextAnswer"
        Me.TextAnswer.ReadOnly = True
        Me.TextAnswer.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextAnswer.ShortcutsEnabled = False
        Me.TextAnswer.ShowBorder = True
        Me.TextAnswer.ShowCutCopyPasteContextMenu = False
        Me.TextAnswer.ShowCutCopyPasteContextMenuStrip = False
        Me.TextAnswer.Size = New System.Drawing.Size(454, 92)
        Me.TextAnswer.TabIndex = 63
        Me.TextAnswer.Tag = ""
        Me.TextAnswer.Text = ""
        Me.TextAnswer.TextBoxRole = "Answer"
        Me.TextAnswer.UnderlineYOffset = 0
        Me.TextAnswer.UseAccurateBaselineOffsetMethod = False
        Me.TextAnswer.UseUndoCompatibleTextAccess = False
        '
        'RadLabel3
        '
        Me.RadLabel3.AutoSize = False
        Me.RadLabel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadLabel3.Location = New System.Drawing.Point(0, 127)
        Me.RadLabel3.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.RadLabel3.Name = "RadLabel3"
        Me.RadLabel3.Size = New System.Drawing.Size(459, 21)
        Me.RadLabel3.TabIndex = 64
        Me.RadLabel3.Text = "Removed words:"
        Me.RadLabel3.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'RadListViewWords
        '
        Me.RadListViewWords.AllowEdit = False
        Me.RadListViewWords.AllowRemove = False
        Me.RadListViewWords.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadListViewWords.Location = New System.Drawing.Point(16, 475)
        Me.RadListViewWords.Name = "RadListViewWords"
        Me.RadListViewWords.Size = New System.Drawing.Size(462, 120)
        Me.RadListViewWords.TabIndex = 65
        Me.RadListViewWords.TabStop = False
        '
        'UItemFillBlank
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemFillBlank"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonPictureQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonReset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonClear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripAnswer.ResumeLayout(False)
        CType(Me.RadCheckBoxKeepTogetherFB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListAlignmentQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutQuestion.ResumeLayout(False)
        Me.TableLayoutQuestion.PerformLayout()
        CType(Me.PanelQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelQuestion.ResumeLayout(False)
        CType(Me.PanelPictureBoxQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPictureBoxQuestion.ResumeLayout(False)
        CType(Me.RadButtonEditQuestionText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadListViewWords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutAnswer.ResumeLayout(False)
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelTextAnswer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTextAnswer.ResumeLayout(False)
        CType(Me.RadLabel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyRadButtonUndo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyRadButtonRedo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
