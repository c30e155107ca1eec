<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub


    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOptions))
        Dim RadListDataItem1 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem2 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem3 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem4 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem5 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem6 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem7 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem8 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem9 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem10 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Me.Label3 = New Telerik.WinControls.UI.RadLabel()
        Me.CheckBoxResetExerciseSets = New Telerik.WinControls.UI.RadCheckBox()
        Me.Label11 = New Telerik.WinControls.UI.RadLabel()
        Me.CheckBoxResetApplication = New Telerik.WinControls.UI.RadCheckBox()
        Me.CheckBoxAutoCheck = New Telerik.WinControls.UI.RadCheckBox()
        Me.ButtonOk = New MyRadButton()
        Me.ButtonCancel = New MyRadButton()
        Me.Label22 = New Telerik.WinControls.UI.RadLabel()
        Me.PanelThemePreview1 = New MyRadPanel()
        Me.PanelThemePreview2 = New MyRadPanel()
        Me.Label21 = New Telerik.WinControls.UI.RadLabel()
        Me.LabelTitle1 = New Telerik.WinControls.UI.RadLabel()
        Me.CheckBoxApplyResToSaved = New Telerik.WinControls.UI.RadCheckBox()
        Me.LabelTitle8 = New Telerik.WinControls.UI.RadLabel()
        Me.Label17 = New Telerik.WinControls.UI.RadLabel()
        Me.Label23 = New Telerik.WinControls.UI.RadLabel()
        Me.LabelTitle7 = New Telerik.WinControls.UI.RadLabel()
        Me.Label6 = New Telerik.WinControls.UI.RadLabel()
        Me.Label14 = New Telerik.WinControls.UI.RadLabel()
        Me.NumericUpDefaultSize = New Telerik.WinControls.UI.RadSpinEditor()
        Me.Label1 = New Telerik.WinControls.UI.RadLabel()
        Me.LabelTitle6 = New Telerik.WinControls.UI.RadLabel()
        Me.LabelAutoSpellCheckNote = New Telerik.WinControls.UI.RadLabel()
        Me.Label10 = New Telerik.WinControls.UI.RadLabel()
        Me.LabelTitle5 = New Telerik.WinControls.UI.RadLabel()
        Me.Label8 = New Telerik.WinControls.UI.RadLabel()
        Me.LabelTitle4 = New Telerik.WinControls.UI.RadLabel()
        Me.CheckBoxResetMessages = New Telerik.WinControls.UI.RadCheckBox()
        Me.LabelTitle3 = New Telerik.WinControls.UI.RadLabel()
        Me.MyRadButtonClipart = New MyRadButton()
        Me.MyRadButtonReplaceSamples = New MyRadButton()
        Me.Label16 = New Telerik.WinControls.UI.RadLabel()
        Me.Label18 = New Telerik.WinControls.UI.RadLabel()
        Me.MyRadButtonDocuments = New MyRadButton()
        Me.LabelTitle2 = New Telerik.WinControls.UI.RadLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MyRadButtonDefaultClipart = New MyRadButton()
        Me.MyRadButtonReports = New MyRadButton()
        Me.MyRadButtonTemplates = New MyRadButton()
        Me.MyRadButtonExport = New MyRadButton()
        Me.RadPageView1 = New Telerik.WinControls.UI.RadPageView()
        Me.RadPageViewPage1 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadDropDownListThemes = New MyDropDownList()
        Me.RadPageViewPage2 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadTextBoxExport = New Telerik.WinControls.UI.RadTextBox()
        Me.RadLabel3 = New Telerik.WinControls.UI.RadLabel()
        Me.RadTextBoxTemplates = New Telerik.WinControls.UI.RadTextBox()
        Me.RadLabel2 = New Telerik.WinControls.UI.RadLabel()
        Me.RadTextBoxReports = New Telerik.WinControls.UI.RadTextBox()
        Me.RadLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.RadTextBoxClipart = New Telerik.WinControls.UI.RadTextBox()
        Me.RadTextBoxDocuments = New Telerik.WinControls.UI.RadTextBox()
        Me.RadPageViewPage3 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadCheckBoxResetPositionSize = New Telerik.WinControls.UI.RadCheckBox()
        Me.RadLabel5 = New Telerik.WinControls.UI.RadLabel()
        Me.RadPageViewPage4 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadDropDownListBackupInterval = New MyDropDownList()
        Me.RadPageViewPage5 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadDropDownListDictionaries = New MyDropDownList()
        Me.RadPageViewPage6 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadCheckBoxOnlyAlertIfUpdate = New Telerik.WinControls.UI.RadCheckBox()
        Me.RadDropDownListUpdates = New MyDropDownList()
        Me.RadPageViewPage7 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadPageViewPage8 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadDropDownListResolution = New MyDropDownList()
        Me.RadPageViewPage9 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadLabel4 = New Telerik.WinControls.UI.RadLabel()
        Me.RadTextBoxNumberingScript = New Telerik.WinControls.UI.RadTextBox()
        Me.RadDropDownListNumberingScript = New MyDropDownList()
        Me.RadLabelNumberingScript = New Telerik.WinControls.UI.RadLabel()
        Me.RadLabelTitle9 = New Telerik.WinControls.UI.RadLabel()
        Me.RadPageViewPage10 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadLabelAlternateTextProcessing = New MyRadLabel()
        Me.RadRadioButtonAlternate2 = New Telerik.WinControls.UI.RadRadioButton()
        Me.RadRadioButtonAlternate1 = New Telerik.WinControls.UI.RadRadioButton()
        Me.RadRadioButtonAlternate0 = New Telerik.WinControls.UI.RadRadioButton()
        Me.RadLabelTitle10 = New Telerik.WinControls.UI.RadLabel()
        Me.RadCheckBoxUseRtl = New Telerik.WinControls.UI.RadCheckBox()
        Me.RadLabel6 = New Telerik.WinControls.UI.RadLabel()
        Me.RadPageViewPage11 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadLabelTitle11 = New Telerik.WinControls.UI.RadLabel()
        Me.RadCheckBoxAutoReferences = New Telerik.WinControls.UI.RadCheckBox()
        Me.RadLabel7 = New Telerik.WinControls.UI.RadLabel()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxResetExerciseSets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxResetApplication, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxAutoCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelThemePreview1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelThemePreview1.SuspendLayout()
        CType(Me.PanelThemePreview2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelTitle1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxApplyResToSaved, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelTitle8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelTitle7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDefaultSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelTitle6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelAutoSpellCheckNote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelTitle5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelTitle4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxResetMessages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelTitle3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyRadButtonClipart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyRadButtonReplaceSamples, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyRadButtonDocuments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelTitle2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyRadButtonDefaultClipart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyRadButtonReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyRadButtonTemplates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyRadButtonExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView1.SuspendLayout()
        Me.RadPageViewPage1.SuspendLayout()
        CType(Me.RadDropDownListThemes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage2.SuspendLayout()
        CType(Me.RadTextBoxExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadTextBoxTemplates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadTextBoxReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadTextBoxClipart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadTextBoxDocuments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage3.SuspendLayout()
        CType(Me.RadCheckBoxResetPositionSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage4.SuspendLayout()
        CType(Me.RadDropDownListBackupInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage5.SuspendLayout()
        CType(Me.RadDropDownListDictionaries, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage6.SuspendLayout()
        CType(Me.RadCheckBoxOnlyAlertIfUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListUpdates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage7.SuspendLayout()
        Me.RadPageViewPage8.SuspendLayout()
        CType(Me.RadDropDownListResolution, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage9.SuspendLayout()
        CType(Me.RadLabel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadTextBoxNumberingScript, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListNumberingScript, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabelNumberingScript, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabelTitle9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage10.SuspendLayout()
        CType(Me.RadLabelAlternateTextProcessing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadRadioButtonAlternate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadRadioButtonAlternate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadRadioButtonAlternate0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabelTitle10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCheckBoxUseRtl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage11.SuspendLayout()
        CType(Me.RadLabelTitle11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCheckBoxAutoReferences, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(51, 227)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(145, 18)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Close all tests prior to reset."
        '
        'CheckBoxResetExerciseSets
        '
        Me.CheckBoxResetExerciseSets.Location = New System.Drawing.Point(20, 196)
        Me.CheckBoxResetExerciseSets.Name = "CheckBoxResetExerciseSets"
        Me.CheckBoxResetExerciseSets.Size = New System.Drawing.Size(374, 18)
        Me.CheckBoxResetExerciseSets.TabIndex = 5
        Me.CheckBoxResetExerciseSets.Text = "Reset all document and answer sheet options to default configuration."
        '
        'Label11
        '
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(51, 87)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(210, 18)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Application must be restarted after reset."
        '
        'CheckBoxResetApplication
        '
        Me.CheckBoxResetApplication.Location = New System.Drawing.Point(20, 60)
        Me.CheckBoxResetApplication.Name = "CheckBoxResetApplication"
        Me.CheckBoxResetApplication.Size = New System.Drawing.Size(288, 18)
        Me.CheckBoxResetApplication.TabIndex = 1
        Me.CheckBoxResetApplication.Text = "Reset all application options to default configuration."
        '
        'CheckBoxAutoCheck
        '
        Me.CheckBoxAutoCheck.Location = New System.Drawing.Point(23, 122)
        Me.CheckBoxAutoCheck.Name = "CheckBoxAutoCheck"
        Me.CheckBoxAutoCheck.Size = New System.Drawing.Size(181, 18)
        Me.CheckBoxAutoCheck.TabIndex = 3
        Me.CheckBoxAutoCheck.Text = "&Auto check spelling as you type"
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
        Me.ButtonOk.Location = New System.Drawing.Point(361, 401)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOk.TabIndex = 1
        Me.ButtonOk.Text = "&OK"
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
        Me.ButtonCancel.Location = New System.Drawing.Point(477, 401)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(110, 24)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "&Cancel"
        '
        'Label22
        '
        Me.Label22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label22.Location = New System.Drawing.Point(20, 111)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(50, 18)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "Preview: "
        '
        'PanelThemePreview1
        '
        Me.PanelThemePreview1.Controls.Add(Me.PanelThemePreview2)
        Me.PanelThemePreview1.Location = New System.Drawing.Point(20, 132)
        Me.PanelThemePreview1.Name = "PanelThemePreview1"
        Me.PanelThemePreview1.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelThemePreview1.RootElement.EnableElementShadow = False
        Me.PanelThemePreview1.Size = New System.Drawing.Size(338, 55)
        Me.PanelThemePreview1.TabIndex = 4
        '
        'PanelThemePreview2
        '
        Me.PanelThemePreview2.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelThemePreview2.Location = New System.Drawing.Point(1, 1)
        Me.PanelThemePreview2.Name = "PanelThemePreview2"
        Me.PanelThemePreview2.RootElement.EnableElementShadow = False
        Me.PanelThemePreview2.Size = New System.Drawing.Size(77, 53)
        Me.PanelThemePreview2.TabIndex = 0
        CType(Me.PanelThemePreview2.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).BoxStyle = Telerik.WinControls.BorderBoxStyle.FourBorders
        CType(Me.PanelThemePreview2.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).LeftWidth = 0.0!
        CType(Me.PanelThemePreview2.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).TopWidth = 0.0!
        CType(Me.PanelThemePreview2.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).BottomWidth = 0.0!
        CType(Me.PanelThemePreview2.GetChildAt(0).GetChildAt(1), Telerik.WinControls.VisualElement).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        '
        'Label21
        '
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(20, 60)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(46, 18)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Theme: "
        '
        'LabelTitle1
        '
        Me.LabelTitle1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelTitle1.Location = New System.Drawing.Point(13, 13)
        Me.LabelTitle1.Name = "LabelTitle1"
        Me.LabelTitle1.Size = New System.Drawing.Size(222, 18)
        Me.LabelTitle1.TabIndex = 0
        Me.LabelTitle1.Text = "Personalize your copy of Schoolhouse Test."
        '
        'CheckBoxApplyResToSaved
        '
        Me.CheckBoxApplyResToSaved.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxApplyResToSaved.Location = New System.Drawing.Point(23, 114)
        Me.CheckBoxApplyResToSaved.Name = "CheckBoxApplyResToSaved"
        Me.CheckBoxApplyResToSaved.Size = New System.Drawing.Size(350, 18)
        Me.CheckBoxApplyResToSaved.TabIndex = 3
        Me.CheckBoxApplyResToSaved.Text = "Apply selected resolution to pictures in saved tests when opened."
        '
        'LabelTitle8
        '
        Me.LabelTitle8.BackColor = System.Drawing.Color.Transparent
        Me.LabelTitle8.Location = New System.Drawing.Point(13, 13)
        Me.LabelTitle8.Name = "LabelTitle8"
        Me.LabelTitle8.Size = New System.Drawing.Size(159, 18)
        Me.LabelTitle8.TabIndex = 0
        Me.LabelTitle8.Text = "Set the default picture quality. "
        '
        'Label17
        '
        Me.Label17.AutoSize = False
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(20, 149)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(463, 101)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = resources.GetString("Label17.Text")
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(20, 60)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(122, 18)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Default max resolution:"
        '
        'LabelTitle7
        '
        Me.LabelTitle7.BackColor = System.Drawing.Color.Transparent
        Me.LabelTitle7.Location = New System.Drawing.Point(13, 13)
        Me.LabelTitle7.Name = "LabelTitle7"
        Me.LabelTitle7.Size = New System.Drawing.Size(181, 18)
        Me.LabelTitle7.TabIndex = 0
        Me.LabelTitle7.Text = "Set the default picture import size. "
        '
        'Label6
        '
        Me.Label6.AutoSize = False
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(20, 124)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(421, 76)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Set the default import for images selected in the image editor. Images will be red" &
    "uced when imported so that the height and the width do not exceed the maximum va" &
    "lue. Valid range is 10 to 2000."
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(20, 60)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(138, 18)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Maximum width or height:"
        '
        'NumericUpDefaultSize
        '
        Me.NumericUpDefaultSize.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDefaultSize.Location = New System.Drawing.Point(23, 81)
        Me.NumericUpDefaultSize.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NumericUpDefaultSize.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDefaultSize.Name = "NumericUpDefaultSize"
        Me.NumericUpDefaultSize.NullableValue = CType(800, Decimal)
        Me.NumericUpDefaultSize.Size = New System.Drawing.Size(180, 24)
        Me.NumericUpDefaultSize.TabIndex = 2
        Me.NumericUpDefaultSize.TabStop = False
        Me.NumericUpDefaultSize.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(20, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Check for updates: "
        '
        'LabelTitle6
        '
        Me.LabelTitle6.BackColor = System.Drawing.Color.Transparent
        Me.LabelTitle6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelTitle6.Location = New System.Drawing.Point(13, 13)
        Me.LabelTitle6.Name = "LabelTitle6"
        Me.LabelTitle6.Size = New System.Drawing.Size(273, 18)
        Me.LabelTitle6.TabIndex = 0
        Me.LabelTitle6.Text = "Schedule an automatic check for application updates."
        '
        'LabelAutoSpellCheckNote
        '
        Me.LabelAutoSpellCheckNote.AutoSize = False
        Me.LabelAutoSpellCheckNote.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelAutoSpellCheckNote.Location = New System.Drawing.Point(39, 160)
        Me.LabelAutoSpellCheckNote.Name = "LabelAutoSpellCheckNote"
        Me.LabelAutoSpellCheckNote.Size = New System.Drawing.Size(421, 82)
        Me.LabelAutoSpellCheckNote.TabIndex = 4
        Me.LabelAutoSpellCheckNote.Text = "Note: Auto spell check is incompatible with IME for input of Asian language chara" &
    "cters. Leave unchecked for IME."
        '
        'Label10
        '
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(20, 60)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(109, 18)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Dictionary language:"
        '
        'LabelTitle5
        '
        Me.LabelTitle5.Location = New System.Drawing.Point(13, 13)
        Me.LabelTitle5.Name = "LabelTitle5"
        Me.LabelTitle5.Size = New System.Drawing.Size(172, 18)
        Me.LabelTitle5.TabIndex = 0
        Me.LabelTitle5.Text = "Set options for checking spelling."
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(20, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 18)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Reminder interval: "
        '
        'LabelTitle4
        '
        Me.LabelTitle4.Location = New System.Drawing.Point(13, 13)
        Me.LabelTitle4.Name = "LabelTitle4"
        Me.LabelTitle4.Size = New System.Drawing.Size(215, 18)
        Me.LabelTitle4.TabIndex = 0
        Me.LabelTitle4.Text = "Set the interval for the save test reminder."
        '
        'CheckBoxResetMessages
        '
        Me.CheckBoxResetMessages.Location = New System.Drawing.Point(20, 270)
        Me.CheckBoxResetMessages.Name = "CheckBoxResetMessages"
        Me.CheckBoxResetMessages.Size = New System.Drawing.Size(216, 18)
        Me.CheckBoxResetMessages.TabIndex = 7
        Me.CheckBoxResetMessages.Text = "Reset all popup information messages."
        '
        'LabelTitle3
        '
        Me.LabelTitle3.Location = New System.Drawing.Point(13, 13)
        Me.LabelTitle3.Name = "LabelTitle3"
        Me.LabelTitle3.Size = New System.Drawing.Size(130, 18)
        Me.LabelTitle3.TabIndex = 0
        Me.LabelTitle3.Text = "Reset to default settings."
        '
        'MyRadButtonClipart
        '
        Me.MyRadButtonClipart.BackColor = System.Drawing.SystemColors.Control
        Me.MyRadButtonClipart.DisabledImage = Nothing
        Me.MyRadButtonClipart.EnabledImage = Nothing
        Me.MyRadButtonClipart.Image = CType(resources.GetObject("MyRadButtonClipart.Image"), System.Drawing.Image)
        Me.MyRadButtonClipart.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MyRadButtonClipart.ImageName = ""
        Me.MyRadButtonClipart.ImageSize = 16
        Me.MyRadButtonClipart.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MyRadButtonClipart.IsDisabled = False
        Me.MyRadButtonClipart.Location = New System.Drawing.Point(435, 127)
        Me.MyRadButtonClipart.Name = "MyRadButtonClipart"
        Me.MyRadButtonClipart.Size = New System.Drawing.Size(26, 26)
        Me.MyRadButtonClipart.TabIndex = 7
        Me.MyRadButtonClipart.Tag = "FolderEdit"
        Me.ToolTip1.SetToolTip(Me.MyRadButtonClipart, "Edit clipart folder.")
        '
        'MyRadButtonReplaceSamples
        '
        Me.MyRadButtonReplaceSamples.BackColor = System.Drawing.SystemColors.Control
        Me.MyRadButtonReplaceSamples.DisabledImage = Nothing
        Me.MyRadButtonReplaceSamples.EnabledImage = Nothing
        Me.MyRadButtonReplaceSamples.Image = CType(resources.GetObject("MyRadButtonReplaceSamples.Image"), System.Drawing.Image)
        Me.MyRadButtonReplaceSamples.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MyRadButtonReplaceSamples.ImageName = ""
        Me.MyRadButtonReplaceSamples.ImageSize = 16
        Me.MyRadButtonReplaceSamples.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MyRadButtonReplaceSamples.IsDisabled = False
        Me.MyRadButtonReplaceSamples.Location = New System.Drawing.Point(467, 80)
        Me.MyRadButtonReplaceSamples.Name = "MyRadButtonReplaceSamples"
        Me.MyRadButtonReplaceSamples.Size = New System.Drawing.Size(26, 26)
        Me.MyRadButtonReplaceSamples.TabIndex = 4
        Me.MyRadButtonReplaceSamples.Tag = "DocumentRefreshAll"
        Me.ToolTip1.SetToolTip(Me.MyRadButtonReplaceSamples, "Restore sample tests.")
        '
        'Label16
        '
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(20, 108)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 18)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Clipart:"
        '
        'Label18
        '
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(20, 61)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 18)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Test documents:"
        '
        'MyRadButtonDocuments
        '
        Me.MyRadButtonDocuments.BackColor = System.Drawing.SystemColors.Control
        Me.MyRadButtonDocuments.DisabledImage = Nothing
        Me.MyRadButtonDocuments.EnabledImage = Nothing
        Me.MyRadButtonDocuments.Image = CType(resources.GetObject("MyRadButtonDocuments.Image"), System.Drawing.Image)
        Me.MyRadButtonDocuments.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MyRadButtonDocuments.ImageName = ""
        Me.MyRadButtonDocuments.ImageSize = 16
        Me.MyRadButtonDocuments.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MyRadButtonDocuments.IsDisabled = False
        Me.MyRadButtonDocuments.Location = New System.Drawing.Point(435, 80)
        Me.MyRadButtonDocuments.Name = "MyRadButtonDocuments"
        Me.MyRadButtonDocuments.Size = New System.Drawing.Size(26, 26)
        Me.MyRadButtonDocuments.TabIndex = 3
        Me.MyRadButtonDocuments.Tag = "FolderEdit"
        Me.ToolTip1.SetToolTip(Me.MyRadButtonDocuments, "Edit documents folder.")
        '
        'LabelTitle2
        '
        Me.LabelTitle2.Location = New System.Drawing.Point(13, 13)
        Me.LabelTitle2.Name = "LabelTitle2"
        Me.LabelTitle2.Size = New System.Drawing.Size(286, 18)
        Me.LabelTitle2.TabIndex = 0
        Me.LabelTitle2.Text = "Select the default folders for test documents and clipart."
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 50
        '
        'MyRadButtonDefaultClipart
        '
        Me.MyRadButtonDefaultClipart.BackColor = System.Drawing.SystemColors.Control
        Me.MyRadButtonDefaultClipart.DisabledImage = Nothing
        Me.MyRadButtonDefaultClipart.EnabledImage = Nothing
        Me.MyRadButtonDefaultClipart.Image = CType(resources.GetObject("MyRadButtonDefaultClipart.Image"), System.Drawing.Image)
        Me.MyRadButtonDefaultClipart.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MyRadButtonDefaultClipart.ImageName = ""
        Me.MyRadButtonDefaultClipart.ImageSize = 16
        Me.MyRadButtonDefaultClipart.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MyRadButtonDefaultClipart.IsDisabled = False
        Me.MyRadButtonDefaultClipart.Location = New System.Drawing.Point(467, 127)
        Me.MyRadButtonDefaultClipart.Name = "MyRadButtonDefaultClipart"
        Me.MyRadButtonDefaultClipart.Size = New System.Drawing.Size(26, 26)
        Me.MyRadButtonDefaultClipart.TabIndex = 8
        Me.MyRadButtonDefaultClipart.Tag = "FolderRefresh"
        Me.ToolTip1.SetToolTip(Me.MyRadButtonDefaultClipart, "Reset the default clipart folder.")
        '
        'MyRadButtonReports
        '
        Me.MyRadButtonReports.BackColor = System.Drawing.SystemColors.Control
        Me.MyRadButtonReports.DisabledImage = Nothing
        Me.MyRadButtonReports.EnabledImage = Nothing
        Me.MyRadButtonReports.Image = CType(resources.GetObject("MyRadButtonReports.Image"), System.Drawing.Image)
        Me.MyRadButtonReports.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MyRadButtonReports.ImageName = ""
        Me.MyRadButtonReports.ImageSize = 16
        Me.MyRadButtonReports.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MyRadButtonReports.IsDisabled = False
        Me.MyRadButtonReports.Location = New System.Drawing.Point(435, 175)
        Me.MyRadButtonReports.Name = "MyRadButtonReports"
        Me.MyRadButtonReports.Size = New System.Drawing.Size(26, 26)
        Me.MyRadButtonReports.TabIndex = 11
        Me.MyRadButtonReports.Tag = "FolderEdit"
        Me.ToolTip1.SetToolTip(Me.MyRadButtonReports, "Edit reports folder.")
        '
        'MyRadButtonTemplates
        '
        Me.MyRadButtonTemplates.BackColor = System.Drawing.SystemColors.Control
        Me.MyRadButtonTemplates.DisabledImage = Nothing
        Me.MyRadButtonTemplates.EnabledImage = Nothing
        Me.MyRadButtonTemplates.Image = CType(resources.GetObject("MyRadButtonTemplates.Image"), System.Drawing.Image)
        Me.MyRadButtonTemplates.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MyRadButtonTemplates.ImageName = ""
        Me.MyRadButtonTemplates.ImageSize = 16
        Me.MyRadButtonTemplates.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MyRadButtonTemplates.IsDisabled = False
        Me.MyRadButtonTemplates.Location = New System.Drawing.Point(435, 223)
        Me.MyRadButtonTemplates.Name = "MyRadButtonTemplates"
        Me.MyRadButtonTemplates.Size = New System.Drawing.Size(26, 26)
        Me.MyRadButtonTemplates.TabIndex = 14
        Me.MyRadButtonTemplates.Tag = "FolderEdit"
        Me.ToolTip1.SetToolTip(Me.MyRadButtonTemplates, "Edit templates folder.")
        '
        'MyRadButtonExport
        '
        Me.MyRadButtonExport.BackColor = System.Drawing.SystemColors.Control
        Me.MyRadButtonExport.DisabledImage = Nothing
        Me.MyRadButtonExport.EnabledImage = Nothing
        Me.MyRadButtonExport.Image = CType(resources.GetObject("MyRadButtonExport.Image"), System.Drawing.Image)
        Me.MyRadButtonExport.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MyRadButtonExport.ImageName = ""
        Me.MyRadButtonExport.ImageSize = 16
        Me.MyRadButtonExport.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MyRadButtonExport.IsDisabled = False
        Me.MyRadButtonExport.Location = New System.Drawing.Point(435, 272)
        Me.MyRadButtonExport.Name = "MyRadButtonExport"
        Me.MyRadButtonExport.Size = New System.Drawing.Size(26, 26)
        Me.MyRadButtonExport.TabIndex = 17
        Me.MyRadButtonExport.Tag = "FolderEdit"
        Me.ToolTip1.SetToolTip(Me.MyRadButtonExport, "Edit export folder.")
        '
        'RadPageView1
        '
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage1)
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage2)
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage3)
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage4)
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage5)
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage6)
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage7)
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage8)
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage9)
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage10)
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage11)
        Me.RadPageView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPageView1.Location = New System.Drawing.Point(0, 0)
        Me.RadPageView1.Name = "RadPageView1"
        Me.RadPageView1.SelectedPage = Me.RadPageViewPage1
        Me.RadPageView1.Size = New System.Drawing.Size(604, 381)
        Me.RadPageView1.TabIndex = 0
        CType(Me.RadPageView1.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).StripButtons = CType(-1, Telerik.WinControls.UI.StripViewButtons)
        CType(Me.RadPageView1.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).StripAlignment = Telerik.WinControls.UI.StripViewAlignment.Left
        CType(CType(Me.RadPageView1.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement), Telerik.WinControls.UI.RadPageViewElement).ItemContentOrientation = Telerik.WinControls.UI.PageViewContentOrientation.Horizontal
        '
        'RadPageViewPage1
        '
        Me.RadPageViewPage1.Controls.Add(Me.RadDropDownListThemes)
        Me.RadPageViewPage1.Controls.Add(Me.Label22)
        Me.RadPageViewPage1.Controls.Add(Me.LabelTitle1)
        Me.RadPageViewPage1.Controls.Add(Me.PanelThemePreview1)
        Me.RadPageViewPage1.Controls.Add(Me.Label21)
        Me.RadPageViewPage1.ItemSize = New System.Drawing.SizeF(91.0!, 29.0!)
        Me.RadPageViewPage1.Location = New System.Drawing.Point(97, 6)
        Me.RadPageViewPage1.Name = "RadPageViewPage1"
        Me.RadPageViewPage1.Size = New System.Drawing.Size(501, 369)
        Me.RadPageViewPage1.Text = "Display"
        '
        'RadDropDownListThemes
        '
        Me.RadDropDownListThemes.DropDownHeight = 126
        Me.RadDropDownListThemes.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.RadDropDownListThemes.Location = New System.Drawing.Point(20, 80)
        Me.RadDropDownListThemes.Name = "RadDropDownListThemes"
        Me.RadDropDownListThemes.Size = New System.Drawing.Size(180, 24)
        Me.RadDropDownListThemes.TabIndex = 2
        '
        'RadPageViewPage2
        '
        Me.RadPageViewPage2.Controls.Add(Me.RadTextBoxExport)
        Me.RadPageViewPage2.Controls.Add(Me.MyRadButtonExport)
        Me.RadPageViewPage2.Controls.Add(Me.RadLabel3)
        Me.RadPageViewPage2.Controls.Add(Me.RadTextBoxTemplates)
        Me.RadPageViewPage2.Controls.Add(Me.MyRadButtonTemplates)
        Me.RadPageViewPage2.Controls.Add(Me.RadLabel2)
        Me.RadPageViewPage2.Controls.Add(Me.RadTextBoxReports)
        Me.RadPageViewPage2.Controls.Add(Me.MyRadButtonReports)
        Me.RadPageViewPage2.Controls.Add(Me.RadLabel1)
        Me.RadPageViewPage2.Controls.Add(Me.MyRadButtonDefaultClipart)
        Me.RadPageViewPage2.Controls.Add(Me.RadTextBoxClipart)
        Me.RadPageViewPage2.Controls.Add(Me.RadTextBoxDocuments)
        Me.RadPageViewPage2.Controls.Add(Me.MyRadButtonClipart)
        Me.RadPageViewPage2.Controls.Add(Me.LabelTitle2)
        Me.RadPageViewPage2.Controls.Add(Me.MyRadButtonReplaceSamples)
        Me.RadPageViewPage2.Controls.Add(Me.Label16)
        Me.RadPageViewPage2.Controls.Add(Me.MyRadButtonDocuments)
        Me.RadPageViewPage2.Controls.Add(Me.Label18)
        Me.RadPageViewPage2.ItemSize = New System.Drawing.SizeF(91.0!, 29.0!)
        Me.RadPageViewPage2.Location = New System.Drawing.Point(97, 6)
        Me.RadPageViewPage2.Name = "RadPageViewPage2"
        Me.RadPageViewPage2.Size = New System.Drawing.Size(501, 369)
        Me.RadPageViewPage2.Text = "Folders"
        '
        'RadTextBoxExport
        '
        Me.RadTextBoxExport.Location = New System.Drawing.Point(20, 273)
        Me.RadTextBoxExport.MaxLength = 300
        Me.RadTextBoxExport.Name = "RadTextBoxExport"
        Me.RadTextBoxExport.Size = New System.Drawing.Size(409, 24)
        Me.RadTextBoxExport.TabIndex = 16
        '
        'RadLabel3
        '
        Me.RadLabel3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadLabel3.Location = New System.Drawing.Point(20, 253)
        Me.RadLabel3.Name = "RadLabel3"
        Me.RadLabel3.Size = New System.Drawing.Size(41, 18)
        Me.RadLabel3.TabIndex = 15
        Me.RadLabel3.Text = "Export:"
        '
        'RadTextBoxTemplates
        '
        Me.RadTextBoxTemplates.Location = New System.Drawing.Point(20, 224)
        Me.RadTextBoxTemplates.MaxLength = 300
        Me.RadTextBoxTemplates.Name = "RadTextBoxTemplates"
        Me.RadTextBoxTemplates.Size = New System.Drawing.Size(409, 24)
        Me.RadTextBoxTemplates.TabIndex = 13
        '
        'RadLabel2
        '
        Me.RadLabel2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadLabel2.Location = New System.Drawing.Point(20, 204)
        Me.RadLabel2.Name = "RadLabel2"
        Me.RadLabel2.Size = New System.Drawing.Size(60, 18)
        Me.RadLabel2.TabIndex = 12
        Me.RadLabel2.Text = "Templates:"
        '
        'RadTextBoxReports
        '
        Me.RadTextBoxReports.Location = New System.Drawing.Point(20, 176)
        Me.RadTextBoxReports.MaxLength = 300
        Me.RadTextBoxReports.Name = "RadTextBoxReports"
        Me.RadTextBoxReports.Size = New System.Drawing.Size(409, 24)
        Me.RadTextBoxReports.TabIndex = 10
        '
        'RadLabel1
        '
        Me.RadLabel1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadLabel1.Location = New System.Drawing.Point(20, 156)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.Size = New System.Drawing.Size(47, 18)
        Me.RadLabel1.TabIndex = 9
        Me.RadLabel1.Text = "Reports:"
        '
        'RadTextBoxClipart
        '
        Me.RadTextBoxClipart.Location = New System.Drawing.Point(20, 128)
        Me.RadTextBoxClipart.MaxLength = 300
        Me.RadTextBoxClipart.Name = "RadTextBoxClipart"
        Me.RadTextBoxClipart.Size = New System.Drawing.Size(409, 24)
        Me.RadTextBoxClipart.TabIndex = 6
        '
        'RadTextBoxDocuments
        '
        Me.RadTextBoxDocuments.Location = New System.Drawing.Point(20, 81)
        Me.RadTextBoxDocuments.MaxLength = 300
        Me.RadTextBoxDocuments.Name = "RadTextBoxDocuments"
        Me.RadTextBoxDocuments.Size = New System.Drawing.Size(409, 24)
        Me.RadTextBoxDocuments.TabIndex = 2
        '
        'RadPageViewPage3
        '
        Me.RadPageViewPage3.Controls.Add(Me.RadCheckBoxResetPositionSize)
        Me.RadPageViewPage3.Controls.Add(Me.RadLabel5)
        Me.RadPageViewPage3.Controls.Add(Me.CheckBoxResetMessages)
        Me.RadPageViewPage3.Controls.Add(Me.LabelTitle3)
        Me.RadPageViewPage3.Controls.Add(Me.Label3)
        Me.RadPageViewPage3.Controls.Add(Me.CheckBoxResetApplication)
        Me.RadPageViewPage3.Controls.Add(Me.Label11)
        Me.RadPageViewPage3.Controls.Add(Me.CheckBoxResetExerciseSets)
        Me.RadPageViewPage3.ItemSize = New System.Drawing.SizeF(91.0!, 29.0!)
        Me.RadPageViewPage3.Location = New System.Drawing.Point(97, 6)
        Me.RadPageViewPage3.Name = "RadPageViewPage3"
        Me.RadPageViewPage3.Size = New System.Drawing.Size(501, 369)
        Me.RadPageViewPage3.Text = "Resets"
        '
        'RadCheckBoxResetPositionSize
        '
        Me.RadCheckBoxResetPositionSize.Location = New System.Drawing.Point(20, 126)
        Me.RadCheckBoxResetPositionSize.Name = "RadCheckBoxResetPositionSize"
        Me.RadCheckBoxResetPositionSize.Size = New System.Drawing.Size(197, 18)
        Me.RadCheckBoxResetPositionSize.TabIndex = 3
        Me.RadCheckBoxResetPositionSize.Text = "Reset all position and size settings."
        '
        'RadLabel5
        '
        Me.RadLabel5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadLabel5.Location = New System.Drawing.Point(51, 153)
        Me.RadLabel5.Name = "RadLabel5"
        Me.RadLabel5.Size = New System.Drawing.Size(210, 18)
        Me.RadLabel5.TabIndex = 4
        Me.RadLabel5.Text = "Application must be restarted after reset."
        '
        'RadPageViewPage4
        '
        Me.RadPageViewPage4.Controls.Add(Me.RadDropDownListBackupInterval)
        Me.RadPageViewPage4.Controls.Add(Me.LabelTitle4)
        Me.RadPageViewPage4.Controls.Add(Me.Label8)
        Me.RadPageViewPage4.ItemSize = New System.Drawing.SizeF(91.0!, 29.0!)
        Me.RadPageViewPage4.Location = New System.Drawing.Point(97, 6)
        Me.RadPageViewPage4.Name = "RadPageViewPage4"
        Me.RadPageViewPage4.Size = New System.Drawing.Size(501, 369)
        Me.RadPageViewPage4.Text = "Reminder"
        '
        'RadDropDownListBackupInterval
        '
        Me.RadDropDownListBackupInterval.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.RadDropDownListBackupInterval.Location = New System.Drawing.Point(20, 81)
        Me.RadDropDownListBackupInterval.Name = "RadDropDownListBackupInterval"
        Me.RadDropDownListBackupInterval.Size = New System.Drawing.Size(180, 24)
        Me.RadDropDownListBackupInterval.TabIndex = 2
        '
        'RadPageViewPage5
        '
        Me.RadPageViewPage5.Controls.Add(Me.RadDropDownListDictionaries)
        Me.RadPageViewPage5.Controls.Add(Me.LabelAutoSpellCheckNote)
        Me.RadPageViewPage5.Controls.Add(Me.LabelTitle5)
        Me.RadPageViewPage5.Controls.Add(Me.Label10)
        Me.RadPageViewPage5.Controls.Add(Me.CheckBoxAutoCheck)
        Me.RadPageViewPage5.ItemSize = New System.Drawing.SizeF(91.0!, 29.0!)
        Me.RadPageViewPage5.Location = New System.Drawing.Point(97, 6)
        Me.RadPageViewPage5.Name = "RadPageViewPage5"
        Me.RadPageViewPage5.Size = New System.Drawing.Size(501, 369)
        Me.RadPageViewPage5.Text = "Spelling"
        '
        'RadDropDownListDictionaries
        '
        Me.RadDropDownListDictionaries.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.RadDropDownListDictionaries.Location = New System.Drawing.Point(20, 80)
        Me.RadDropDownListDictionaries.Name = "RadDropDownListDictionaries"
        Me.RadDropDownListDictionaries.Size = New System.Drawing.Size(180, 24)
        Me.RadDropDownListDictionaries.TabIndex = 2
        '
        'RadPageViewPage6
        '
        Me.RadPageViewPage6.Controls.Add(Me.RadCheckBoxOnlyAlertIfUpdate)
        Me.RadPageViewPage6.Controls.Add(Me.RadDropDownListUpdates)
        Me.RadPageViewPage6.Controls.Add(Me.LabelTitle6)
        Me.RadPageViewPage6.Controls.Add(Me.Label1)
        Me.RadPageViewPage6.ItemSize = New System.Drawing.SizeF(91.0!, 29.0!)
        Me.RadPageViewPage6.Location = New System.Drawing.Point(97, 6)
        Me.RadPageViewPage6.Name = "RadPageViewPage6"
        Me.RadPageViewPage6.Size = New System.Drawing.Size(501, 369)
        Me.RadPageViewPage6.Text = "Updates"
        '
        'RadCheckBoxOnlyAlertIfUpdate
        '
        Me.RadCheckBoxOnlyAlertIfUpdate.BackColor = System.Drawing.Color.Transparent
        Me.RadCheckBoxOnlyAlertIfUpdate.Location = New System.Drawing.Point(20, 133)
        Me.RadCheckBoxOnlyAlertIfUpdate.Name = "RadCheckBoxOnlyAlertIfUpdate"
        Me.RadCheckBoxOnlyAlertIfUpdate.Size = New System.Drawing.Size(203, 18)
        Me.RadCheckBoxOnlyAlertIfUpdate.TabIndex = 3
        Me.RadCheckBoxOnlyAlertIfUpdate.Text = "Only alert if new update is available."
        '
        'RadDropDownListUpdates
        '
        Me.RadDropDownListUpdates.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        RadListDataItem1.Text = "Every day"
        RadListDataItem2.Text = "Every week"
        RadListDataItem3.Text = "Every month"
        RadListDataItem4.Text = "Never"
        Me.RadDropDownListUpdates.Items.Add(RadListDataItem1)
        Me.RadDropDownListUpdates.Items.Add(RadListDataItem2)
        Me.RadDropDownListUpdates.Items.Add(RadListDataItem3)
        Me.RadDropDownListUpdates.Items.Add(RadListDataItem4)
        Me.RadDropDownListUpdates.Location = New System.Drawing.Point(20, 81)
        Me.RadDropDownListUpdates.Name = "RadDropDownListUpdates"
        Me.RadDropDownListUpdates.Size = New System.Drawing.Size(180, 24)
        Me.RadDropDownListUpdates.TabIndex = 2
        '
        'RadPageViewPage7
        '
        Me.RadPageViewPage7.Controls.Add(Me.LabelTitle7)
        Me.RadPageViewPage7.Controls.Add(Me.Label6)
        Me.RadPageViewPage7.Controls.Add(Me.NumericUpDefaultSize)
        Me.RadPageViewPage7.Controls.Add(Me.Label14)
        Me.RadPageViewPage7.ItemSize = New System.Drawing.SizeF(91.0!, 29.0!)
        Me.RadPageViewPage7.Location = New System.Drawing.Point(97, 6)
        Me.RadPageViewPage7.Name = "RadPageViewPage7"
        Me.RadPageViewPage7.Size = New System.Drawing.Size(501, 369)
        Me.RadPageViewPage7.Text = "Image Size"
        '
        'RadPageViewPage8
        '
        Me.RadPageViewPage8.Controls.Add(Me.RadDropDownListResolution)
        Me.RadPageViewPage8.Controls.Add(Me.CheckBoxApplyResToSaved)
        Me.RadPageViewPage8.Controls.Add(Me.LabelTitle8)
        Me.RadPageViewPage8.Controls.Add(Me.Label23)
        Me.RadPageViewPage8.Controls.Add(Me.Label17)
        Me.RadPageViewPage8.ItemSize = New System.Drawing.SizeF(91.0!, 29.0!)
        Me.RadPageViewPage8.Location = New System.Drawing.Point(97, 6)
        Me.RadPageViewPage8.Name = "RadPageViewPage8"
        Me.RadPageViewPage8.Size = New System.Drawing.Size(501, 369)
        Me.RadPageViewPage8.Text = "Image Quality"
        '
        'RadDropDownListResolution
        '
        Me.RadDropDownListResolution.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        RadListDataItem5.Text = "High fidelity"
        RadListDataItem6.Text = "360 ppi"
        RadListDataItem7.Text = "300 ppi"
        RadListDataItem8.Text = "220 ppi"
        RadListDataItem9.Text = "150 ppi"
        RadListDataItem10.Text = "96 ppi"
        Me.RadDropDownListResolution.Items.Add(RadListDataItem5)
        Me.RadDropDownListResolution.Items.Add(RadListDataItem6)
        Me.RadDropDownListResolution.Items.Add(RadListDataItem7)
        Me.RadDropDownListResolution.Items.Add(RadListDataItem8)
        Me.RadDropDownListResolution.Items.Add(RadListDataItem9)
        Me.RadDropDownListResolution.Items.Add(RadListDataItem10)
        Me.RadDropDownListResolution.Location = New System.Drawing.Point(20, 80)
        Me.RadDropDownListResolution.Name = "RadDropDownListResolution"
        Me.RadDropDownListResolution.Size = New System.Drawing.Size(180, 24)
        Me.RadDropDownListResolution.TabIndex = 2
        '
        'RadPageViewPage9
        '
        Me.RadPageViewPage9.Controls.Add(Me.RadLabel4)
        Me.RadPageViewPage9.Controls.Add(Me.RadTextBoxNumberingScript)
        Me.RadPageViewPage9.Controls.Add(Me.RadDropDownListNumberingScript)
        Me.RadPageViewPage9.Controls.Add(Me.RadLabelNumberingScript)
        Me.RadPageViewPage9.Controls.Add(Me.RadLabelTitle9)
        Me.RadPageViewPage9.ItemSize = New System.Drawing.SizeF(91.0!, 29.0!)
        Me.RadPageViewPage9.Location = New System.Drawing.Point(97, 6)
        Me.RadPageViewPage9.Name = "RadPageViewPage9"
        Me.RadPageViewPage9.Size = New System.Drawing.Size(501, 369)
        Me.RadPageViewPage9.Text = "Numbering"
        '
        'RadLabel4
        '
        Me.RadLabel4.AutoSize = False
        Me.RadLabel4.BackColor = System.Drawing.Color.Transparent
        Me.RadLabel4.Location = New System.Drawing.Point(20, 160)
        Me.RadLabel4.Name = "RadLabel4"
        Me.RadLabel4.Size = New System.Drawing.Size(462, 90)
        Me.RadLabel4.TabIndex = 5
        Me.RadLabel4.Text = resources.GetString("RadLabel4.Text")
        Me.RadLabel4.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        '
        'RadTextBoxNumberingScript
        '
        Me.RadTextBoxNumberingScript.Location = New System.Drawing.Point(20, 114)
        Me.RadTextBoxNumberingScript.MaxLength = 100
        Me.RadTextBoxNumberingScript.Name = "RadTextBoxNumberingScript"
        Me.RadTextBoxNumberingScript.Size = New System.Drawing.Size(406, 24)
        Me.RadTextBoxNumberingScript.TabIndex = 3
        '
        'RadDropDownListNumberingScript
        '
        Me.RadDropDownListNumberingScript.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.RadDropDownListNumberingScript.Location = New System.Drawing.Point(20, 80)
        Me.RadDropDownListNumberingScript.Name = "RadDropDownListNumberingScript"
        Me.RadDropDownListNumberingScript.Size = New System.Drawing.Size(180, 24)
        Me.RadDropDownListNumberingScript.TabIndex = 2
        '
        'RadLabelNumberingScript
        '
        Me.RadLabelNumberingScript.BackColor = System.Drawing.Color.Transparent
        Me.RadLabelNumberingScript.Location = New System.Drawing.Point(20, 60)
        Me.RadLabelNumberingScript.Name = "RadLabelNumberingScript"
        Me.RadLabelNumberingScript.Size = New System.Drawing.Size(134, 18)
        Me.RadLabelNumberingScript.TabIndex = 1
        Me.RadLabelNumberingScript.Text = "Current numbering script:"
        '
        'RadLabelTitle9
        '
        Me.RadLabelTitle9.BackColor = System.Drawing.Color.Transparent
        Me.RadLabelTitle9.Location = New System.Drawing.Point(13, 13)
        Me.RadLabelTitle9.Name = "RadLabelTitle9"
        Me.RadLabelTitle9.Size = New System.Drawing.Size(258, 18)
        Me.RadLabelTitle9.TabIndex = 0
        Me.RadLabelTitle9.Text = "Set the numbering script for the desired language."
        '
        'RadPageViewPage10
        '
        Me.RadPageViewPage10.Controls.Add(Me.RadLabelAlternateTextProcessing)
        Me.RadPageViewPage10.Controls.Add(Me.RadRadioButtonAlternate2)
        Me.RadPageViewPage10.Controls.Add(Me.RadRadioButtonAlternate1)
        Me.RadPageViewPage10.Controls.Add(Me.RadRadioButtonAlternate0)
        Me.RadPageViewPage10.Controls.Add(Me.RadLabelTitle10)
        Me.RadPageViewPage10.Controls.Add(Me.RadCheckBoxUseRtl)
        Me.RadPageViewPage10.Controls.Add(Me.RadLabel6)
        Me.RadPageViewPage10.ItemSize = New System.Drawing.SizeF(91.0!, 29.0!)
        Me.RadPageViewPage10.Location = New System.Drawing.Point(97, 6)
        Me.RadPageViewPage10.Name = "RadPageViewPage10"
        Me.RadPageViewPage10.Size = New System.Drawing.Size(501, 369)
        Me.RadPageViewPage10.Text = "Language"
        '
        'RadLabelAlternateTextProcessing
        '
        Me.RadLabelAlternateTextProcessing.Image = CType(resources.GetObject("RadLabelAlternateTextProcessing.Image"), System.Drawing.Image)
        Me.RadLabelAlternateTextProcessing.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.RadLabelAlternateTextProcessing.Location = New System.Drawing.Point(20, 181)
        Me.RadLabelAlternateTextProcessing.Name = "RadLabelAlternateTextProcessing"
        Me.RadLabelAlternateTextProcessing.Size = New System.Drawing.Size(103, 18)
        Me.RadLabelAlternateTextProcessing.TabIndex = 8
        Me.RadLabelAlternateTextProcessing.Tag = "Help"
        Me.RadLabelAlternateTextProcessing.Text = "Text processing "
        Me.RadLabelAlternateTextProcessing.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'RadRadioButtonAlternate2
        '
        Me.RadRadioButtonAlternate2.Location = New System.Drawing.Point(79, 257)
        Me.RadRadioButtonAlternate2.Name = "RadRadioButtonAlternate2"
        Me.RadRadioButtonAlternate2.Size = New System.Drawing.Size(79, 18)
        Me.RadRadioButtonAlternate2.TabIndex = 7
        Me.RadRadioButtonAlternate2.TabStop = False
        Me.RadRadioButtonAlternate2.Text = "Alternate II "
        Me.RadRadioButtonAlternate2.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'RadRadioButtonAlternate1
        '
        Me.RadRadioButtonAlternate1.Location = New System.Drawing.Point(79, 233)
        Me.RadRadioButtonAlternate1.Name = "RadRadioButtonAlternate1"
        Me.RadRadioButtonAlternate1.Size = New System.Drawing.Size(76, 18)
        Me.RadRadioButtonAlternate1.TabIndex = 6
        Me.RadRadioButtonAlternate1.TabStop = False
        Me.RadRadioButtonAlternate1.Text = "Alternate I "
        Me.RadRadioButtonAlternate1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'RadRadioButtonAlternate0
        '
        Me.RadRadioButtonAlternate0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RadRadioButtonAlternate0.Location = New System.Drawing.Point(79, 209)
        Me.RadRadioButtonAlternate0.Name = "RadRadioButtonAlternate0"
        Me.RadRadioButtonAlternate0.Size = New System.Drawing.Size(59, 18)
        Me.RadRadioButtonAlternate0.TabIndex = 5
        Me.RadRadioButtonAlternate0.Text = "Primary"
        Me.RadRadioButtonAlternate0.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.RadRadioButtonAlternate0.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'RadLabelTitle10
        '
        Me.RadLabelTitle10.Location = New System.Drawing.Point(13, 13)
        Me.RadLabelTitle10.Name = "RadLabelTitle10"
        Me.RadLabelTitle10.Size = New System.Drawing.Size(97, 18)
        Me.RadLabelTitle10.TabIndex = 0
        Me.RadLabelTitle10.Text = "Language support"
        '
        'RadCheckBoxUseRtl
        '
        Me.RadCheckBoxUseRtl.Location = New System.Drawing.Point(20, 60)
        Me.RadCheckBoxUseRtl.Name = "RadCheckBoxUseRtl"
        Me.RadCheckBoxUseRtl.Size = New System.Drawing.Size(138, 18)
        Me.RadCheckBoxUseRtl.TabIndex = 1
        Me.RadCheckBoxUseRtl.Text = "Use right-to-left layout"
        '
        'RadLabel6
        '
        Me.RadLabel6.AutoSize = False
        Me.RadLabel6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadLabel6.Location = New System.Drawing.Point(20, 90)
        Me.RadLabel6.Name = "RadLabel6"
        Me.RadLabel6.Size = New System.Drawing.Size(465, 67)
        Me.RadLabel6.TabIndex = 2
        Me.RadLabel6.Text = "Switching to right-to-left layout must be done before beginning a new test. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Note that using right-to-left layout with non RTL l" &
    "anguages (or vice versa) will result in undesired formatting issues."
        Me.RadLabel6.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        '
        'RadPageViewPage11
        '
        Me.RadPageViewPage11.Controls.Add(Me.RadLabelTitle11)
        Me.RadPageViewPage11.Controls.Add(Me.RadCheckBoxAutoReferences)
        Me.RadPageViewPage11.Controls.Add(Me.RadLabel7)
        Me.RadPageViewPage11.ItemSize = New System.Drawing.SizeF(91.0!, 29.0!)
        Me.RadPageViewPage11.Location = New System.Drawing.Point(97, 6)
        Me.RadPageViewPage11.Name = "RadPageViewPage11"
        Me.RadPageViewPage11.Size = New System.Drawing.Size(503, 311)
        Me.RadPageViewPage11.Text = "References"
        '
        'RadLabelTitle11
        '
        Me.RadLabelTitle11.Location = New System.Drawing.Point(13, 13)
        Me.RadLabelTitle11.Name = "RadLabelTitle11"
        Me.RadLabelTitle11.Size = New System.Drawing.Size(103, 18)
        Me.RadLabelTitle11.TabIndex = 3
        Me.RadLabelTitle11.Text = "Reference selection"
        '
        'RadCheckBoxAutoReferences
        '
        Me.RadCheckBoxAutoReferences.Location = New System.Drawing.Point(20, 60)
        Me.RadCheckBoxAutoReferences.Name = "RadCheckBoxAutoReferences"
        Me.RadCheckBoxAutoReferences.Size = New System.Drawing.Size(145, 18)
        Me.RadCheckBoxAutoReferences.TabIndex = 4
        Me.RadCheckBoxAutoReferences.Text = "Auto reference selection"
        '
        'RadLabel7
        '
        Me.RadLabel7.AutoSize = False
        Me.RadLabel7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadLabel7.Location = New System.Drawing.Point(20, 108)
        Me.RadLabel7.Name = "RadLabel7"
        Me.RadLabel7.Size = New System.Drawing.Size(465, 67)
        Me.RadLabel7.TabIndex = 5
        Me.RadLabel7.Text = "If checked, reference selections for new test items are automatically applied " &
    " based on the references selected for the current test item. "
        Me.RadLabel7.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        '
        'FormOptions
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(604, 441)
        Me.Controls.Add(Me.RadPageView1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormOptions"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 0, 60)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Schoolhouse Test Options"
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxResetExerciseSets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxResetApplication, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxAutoCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelThemePreview1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelThemePreview1.ResumeLayout(False)
        CType(Me.PanelThemePreview2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelTitle1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxApplyResToSaved, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelTitle8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelTitle7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDefaultSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelTitle6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelAutoSpellCheckNote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelTitle5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelTitle4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxResetMessages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelTitle3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyRadButtonClipart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyRadButtonReplaceSamples, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyRadButtonDocuments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelTitle2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyRadButtonDefaultClipart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyRadButtonReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyRadButtonTemplates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyRadButtonExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView1.ResumeLayout(False)
        Me.RadPageViewPage1.ResumeLayout(False)
        Me.RadPageViewPage1.PerformLayout()
        CType(Me.RadDropDownListThemes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage2.ResumeLayout(False)
        Me.RadPageViewPage2.PerformLayout()
        CType(Me.RadTextBoxExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadTextBoxTemplates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadTextBoxReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadTextBoxClipart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadTextBoxDocuments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage3.ResumeLayout(False)
        Me.RadPageViewPage3.PerformLayout()
        CType(Me.RadCheckBoxResetPositionSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage4.ResumeLayout(False)
        Me.RadPageViewPage4.PerformLayout()
        CType(Me.RadDropDownListBackupInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage5.ResumeLayout(False)
        Me.RadPageViewPage5.PerformLayout()
        CType(Me.RadDropDownListDictionaries, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage6.ResumeLayout(False)
        Me.RadPageViewPage6.PerformLayout()
        CType(Me.RadCheckBoxOnlyAlertIfUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListUpdates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage7.ResumeLayout(False)
        Me.RadPageViewPage7.PerformLayout()
        Me.RadPageViewPage8.ResumeLayout(False)
        Me.RadPageViewPage8.PerformLayout()
        CType(Me.RadDropDownListResolution, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage9.ResumeLayout(False)
        Me.RadPageViewPage9.PerformLayout()
        CType(Me.RadLabel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadTextBoxNumberingScript, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListNumberingScript, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabelNumberingScript, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabelTitle9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage10.ResumeLayout(False)
        Me.RadPageViewPage10.PerformLayout()
        CType(Me.RadLabelAlternateTextProcessing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadRadioButtonAlternate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadRadioButtonAlternate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadRadioButtonAlternate0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabelTitle10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCheckBoxUseRtl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage11.ResumeLayout(False)
        Me.RadPageViewPage11.PerformLayout()
        CType(Me.RadLabelTitle11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCheckBoxAutoReferences, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonOk As MyRadButton
    Friend WithEvents ButtonCancel As MyRadButton
    Friend WithEvents CheckBoxResetExerciseSets As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents CheckBoxResetApplication As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents CheckBoxAutoCheck As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents Label3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label11 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LabelTitle2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label10 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LabelTitle5 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label8 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LabelTitle4 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LabelTitle3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label16 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label18 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MyRadButtonDocuments As MyRadButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabelTitle1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label21 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label22 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PanelThemePreview1 As MyRadPanel
    Friend WithEvents PanelThemePreview2 As MyRadPanel
    Friend WithEvents LabelAutoSpellCheckNote As Telerik.WinControls.UI.RadLabel
    Friend WithEvents CheckBoxResetMessages As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents MyRadButtonReplaceSamples As MyRadButton
    Friend WithEvents MyRadButtonClipart As MyRadButton
    Friend WithEvents Label1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LabelTitle6 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LabelTitle7 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label6 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label14 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents NumericUpDefaultSize As Telerik.WinControls.UI.RadSpinEditor
    Friend WithEvents CheckBoxApplyResToSaved As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents LabelTitle8 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label17 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label23 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadPageView1 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents RadPageViewPage1 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadPageViewPage2 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadPageViewPage3 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadPageViewPage4 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadPageViewPage5 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadPageViewPage6 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadPageViewPage7 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadPageViewPage8 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadPageViewPage9 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadTextBoxNumberingScript As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents RadDropDownListNumberingScript As MyDropDownList
    Friend WithEvents RadLabelNumberingScript As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabelTitle9 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadDropDownListThemes As MyDropDownList
    Friend WithEvents RadTextBoxClipart As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents RadTextBoxDocuments As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents RadDropDownListBackupInterval As MyDropDownList
    Friend WithEvents RadDropDownListDictionaries As MyDropDownList
    Friend WithEvents RadDropDownListUpdates As MyDropDownList
    Friend WithEvents RadDropDownListResolution As MyDropDownList
    Friend WithEvents RadTextBoxTemplates As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents MyRadButtonTemplates As MyRadButton
    Friend WithEvents RadLabel2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadTextBoxReports As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents MyRadButtonReports As MyRadButton
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents MyRadButtonDefaultClipart As MyRadButton
    Friend WithEvents RadTextBoxExport As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents MyRadButtonExport As MyRadButton
    Friend WithEvents RadLabel3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadCheckBoxOnlyAlertIfUpdate As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RadLabel4 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadPageViewPage10 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadLabelTitle10 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadCheckBoxUseRtl As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RadLabel6 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadPageViewPage11 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadLabelTitle11 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadCheckBoxAutoReferences As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RadLabel7 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadRadioButtonAlternate2 As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents RadRadioButtonAlternate1 As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents RadRadioButtonAlternate0 As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents RadLabelAlternateTextProcessing As MyRadLabel
    Friend WithEvents RadCheckBoxResetPositionSize As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RadLabel5 As Telerik.WinControls.UI.RadLabel
End Class
