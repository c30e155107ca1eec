<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UItemShortAnswer
    Inherits ZallaLor.RalleFen.UQuestionItem1

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If AnswerImage IsNot Nothing Then
                    AnswerImage.Dispose()
                    AnswerImage = Nothing
                End If
                If components IsNot Nothing Then components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TextAnswer As MyAytRichTextBox
    Friend WithEvents Label3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label6 As MyRadLabel
    Friend WithEvents ButtonPictureAnswer As MyRadButton
    Friend WithEvents Label7 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label8 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PictureBoxAnswer As System.Windows.Forms.PictureBox
    Friend WithEvents PanelAnswer As MyRadPanel
    Friend WithEvents PanelPictureBoxAnswer As MyRadPanel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim RadListDataItem1 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem2 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem3 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem4 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem5 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem6 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UItemShortAnswer))
        Me.TextAnswer = New ZallaLor.RalleFen.MyAytRichTextBox()
        Me.Label3 = New Telerik.WinControls.UI.RadLabel()
        Me.ButtonPictureAnswer = New ZallaLor.RalleFen.MyRadButton()
        Me.Label7 = New Telerik.WinControls.UI.RadLabel()
        Me.Label8 = New Telerik.WinControls.UI.RadLabel()
        Me.PictureBoxAnswer = New System.Windows.Forms.PictureBox()
        Me.Label6 = New ZallaLor.RalleFen.MyRadLabel()
        Me.PanelPictureBoxAnswer = New ZallaLor.RalleFen.MyRadPanel()
        Me.PanelAnswer = New ZallaLor.RalleFen.MyRadPanel()
        Me.IntegerInputExtraLines = New Telerik.WinControls.UI.RadSpinEditor()
        Me.RadDropDownListAlignmentAnswer = New Telerik.WinControls.UI.RadDropDownList()
        Me.TableLayoutPanelAnswer = New System.Windows.Forms.TableLayoutPanel()
        Me.RadButtonEditAnswerText = New ZallaLor.RalleFen.MyRadButton()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonPictureAnswer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxAnswer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelPictureBoxAnswer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPictureBoxAnswer.SuspendLayout()
        CType(Me.PanelAnswer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelAnswer.SuspendLayout()
        CType(Me.IntegerInputExtraLines, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListAlignmentAnswer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelAnswer.SuspendLayout()
        CType(Me.RadButtonEditAnswerText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RapidSpell1
        '
        Me.RapidSpell1.AutoCorrectEnabled = False
        Me.RapidSpell1.CheckAsYouType = False
        Me.RapidSpell1.IgnoreIncorrectSentenceCapitalization = True
        Me.RapidSpell1.IncludeUserDictionaryInSuggestions = True
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.TableLayoutPanelAnswer)
        Me.RadPanelBase.Controls.Add(Me.IntegerInputExtraLines)
        Me.RadPanelBase.Controls.Add(Me.Label6)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.Label6, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.IntegerInputExtraLines, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.TableLayoutPanelAnswer, 0)
        '
        'TextAnswer
        '
        Me.TextAnswer.AcceptsTab = True
        Me.TextAnswer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextAnswer.ContextMenuDefault = Nothing
        Me.TextAnswer.ContextMenuStripDefault = Nothing
        Me.TextAnswer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextAnswer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextAnswer.HideSelection = False
        Me.TextAnswer.IsAnswer = False
        Me.TextAnswer.Location = New System.Drawing.Point(1, 1)
        Me.TextAnswer.MaxLength = 1000
        Me.TextAnswer.Name = "TextAnswer"
        Me.TextAnswer.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextAnswer.ShortcutsEnabled = False
        Me.TextAnswer.ShowBorder = True
        Me.TextAnswer.ShowCutCopyPasteContextMenu = False
        Me.TextAnswer.ShowCutCopyPasteContextMenuStrip = False
        Me.TextAnswer.Size = New System.Drawing.Size(300, 116)
        Me.TextAnswer.TabIndex = 50
        Me.TextAnswer.Tag = ""
        Me.TextAnswer.Text = ""
        Me.TextAnswer.TextBoxRole = "Answer"
        Me.TextAnswer.UnderlineYOffset = 0
        Me.TextAnswer.UseAccurateBaselineOffsetMethod = False
        Me.TextAnswer.UseUndoCompatibleTextAccess = False
        '
        'Label3
        '
        Me.Label3.AutoSize = False
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(0, 3)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(305, 21)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Answer:"
        Me.Label3.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'ButtonPictureAnswer
        '
        Me.ButtonPictureAnswer.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonPictureAnswer.DisabledImage = Nothing
        Me.ButtonPictureAnswer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPictureAnswer.EnabledImage = Nothing
        Me.ButtonPictureAnswer.Image = CType(resources.GetObject("ButtonPictureAnswer.Image"), System.Drawing.Image)
        Me.ButtonPictureAnswer.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonPictureAnswer.ImageName = ""
        Me.ButtonPictureAnswer.ImageSize = 16
        Me.ButtonPictureAnswer.IsDisabled = False
        Me.ButtonPictureAnswer.Location = New System.Drawing.Point(421, 67)
        Me.ButtonPictureAnswer.Name = "ButtonPictureAnswer"
        Me.ButtonPictureAnswer.Size = New System.Drawing.Size(24, 24)
        Me.ButtonPictureAnswer.TabIndex = 52
        Me.ButtonPictureAnswer.Tag = "Image"
        '
        'Label7
        '
        Me.Label7.AutoSize = False
        Me.TableLayoutPanelAnswer.SetColumnSpan(Me.Label7, 2)
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(351, 97)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 21)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Picture align:"
        Me.Label7.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = False
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(351, 3)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 21)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Picture:"
        Me.Label8.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'PictureBoxAnswer
        '
        Me.PictureBoxAnswer.BackColor = System.Drawing.Color.White
        Me.PictureBoxAnswer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxAnswer.Location = New System.Drawing.Point(1, 1)
        Me.PictureBoxAnswer.Name = "PictureBoxAnswer"
        Me.PictureBoxAnswer.Size = New System.Drawing.Size(62, 62)
        Me.PictureBoxAnswer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxAnswer.TabIndex = 219
        Me.PictureBoxAnswer.TabStop = False
        '
        'Label6
        '
        Me.Label6.Image = CType(resources.GetObject("Label6.Image"), System.Drawing.Image)
        Me.Label6.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Location = New System.Drawing.Point(16, 465)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 18)
        Me.Label6.TabIndex = 21
        Me.Label6.Tag = "Help"
        Me.Label6.Text = "Extra answer lines: "
        Me.Label6.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'PanelPictureBoxAnswer
        '
        Me.PanelPictureBoxAnswer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelPictureBoxAnswer.Controls.Add(Me.PictureBoxAnswer)
        Me.PanelPictureBoxAnswer.Location = New System.Drawing.Point(351, 27)
        Me.PanelPictureBoxAnswer.Name = "PanelPictureBoxAnswer"
        Me.PanelPictureBoxAnswer.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelPictureBoxAnswer.RootElement.EnableElementShadow = False
        Me.PanelPictureBoxAnswer.Size = New System.Drawing.Size(64, 64)
        Me.PanelPictureBoxAnswer.TabIndex = 226
        '
        'PanelAnswer
        '
        Me.PanelAnswer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.PanelAnswer.Controls.Add(Me.TextAnswer)
        Me.PanelAnswer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelAnswer.Location = New System.Drawing.Point(3, 27)
        Me.PanelAnswer.Name = "PanelAnswer"
        Me.PanelAnswer.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelAnswer.RootElement.EnableElementShadow = False
        Me.TableLayoutPanelAnswer.SetRowSpan(Me.PanelAnswer, 3)
        Me.PanelAnswer.Size = New System.Drawing.Size(302, 118)
        Me.PanelAnswer.TabIndex = 21
        Me.PanelAnswer.GetChildAt(0).Padding = New System.Windows.Forms.Padding(1)
        CType(Me.PanelAnswer.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.PanelAnswer.GetChildAt(0).GetChildAt(1).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'IntegerInputExtraLines
        '
        Me.IntegerInputExtraLines.Location = New System.Drawing.Point(16, 486)
        Me.IntegerInputExtraLines.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.IntegerInputExtraLines.Name = "IntegerInputExtraLines"
        Me.IntegerInputExtraLines.NullableValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.IntegerInputExtraLines.Size = New System.Drawing.Size(100, 24)
        Me.IntegerInputExtraLines.TabIndex = 54
        Me.IntegerInputExtraLines.TabStop = False
        Me.IntegerInputExtraLines.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RadDropDownListAlignmentAnswer
        '
        Me.TableLayoutPanelAnswer.SetColumnSpan(Me.RadDropDownListAlignmentAnswer, 3)
        Me.RadDropDownListAlignmentAnswer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadDropDownListAlignmentAnswer.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        RadListDataItem1.Text = "Top Left"
        RadListDataItem2.Text = "Top Center"
        RadListDataItem3.Text = "Top Right"
        RadListDataItem4.Text = "Bottom Left"
        RadListDataItem5.Text = "Bottom Center"
        RadListDataItem6.Text = "Bottom Right"
        Me.RadDropDownListAlignmentAnswer.Items.Add(RadListDataItem1)
        Me.RadDropDownListAlignmentAnswer.Items.Add(RadListDataItem2)
        Me.RadDropDownListAlignmentAnswer.Items.Add(RadListDataItem3)
        Me.RadDropDownListAlignmentAnswer.Items.Add(RadListDataItem4)
        Me.RadDropDownListAlignmentAnswer.Items.Add(RadListDataItem5)
        Me.RadDropDownListAlignmentAnswer.Items.Add(RadListDataItem6)
        Me.RadDropDownListAlignmentAnswer.Location = New System.Drawing.Point(351, 121)
        Me.RadDropDownListAlignmentAnswer.Name = "RadDropDownListAlignmentAnswer"
        Me.RadDropDownListAlignmentAnswer.Size = New System.Drawing.Size(114, 24)
        Me.RadDropDownListAlignmentAnswer.TabIndex = 53
        '
        'TableLayoutPanelAnswer
        '
        Me.TableLayoutPanelAnswer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelAnswer.ColumnCount = 6
        Me.TableLayoutPanelAnswer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAnswer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelAnswer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanelAnswer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanelAnswer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelAnswer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelAnswer.Controls.Add(Me.RadButtonEditAnswerText, 1, 3)
        Me.TableLayoutPanelAnswer.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanelAnswer.Controls.Add(Me.RadDropDownListAlignmentAnswer, 3, 3)
        Me.TableLayoutPanelAnswer.Controls.Add(Me.PanelAnswer, 0, 1)
        Me.TableLayoutPanelAnswer.Controls.Add(Me.Label8, 3, 0)
        Me.TableLayoutPanelAnswer.Controls.Add(Me.PanelPictureBoxAnswer, 3, 1)
        Me.TableLayoutPanelAnswer.Controls.Add(Me.ButtonPictureAnswer, 4, 1)
        Me.TableLayoutPanelAnswer.Controls.Add(Me.Label7, 3, 2)
        Me.TableLayoutPanelAnswer.Location = New System.Drawing.Point(16, 292)
        Me.TableLayoutPanelAnswer.Name = "TableLayoutPanelAnswer"
        Me.TableLayoutPanelAnswer.RowCount = 5
        Me.TableLayoutPanelAnswer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelAnswer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanelAnswer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelAnswer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelAnswer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanelAnswer.Size = New System.Drawing.Size(468, 160)
        Me.TableLayoutPanelAnswer.TabIndex = 240
        '
        'RadButtonEditAnswerText
        '
        Me.RadButtonEditAnswerText.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.RadButtonEditAnswerText.DisabledImage = Nothing
        Me.RadButtonEditAnswerText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadButtonEditAnswerText.EnabledImage = Nothing
        Me.RadButtonEditAnswerText.Image = CType(resources.GetObject("RadButtonEditAnswerText.Image"), System.Drawing.Image)
        Me.RadButtonEditAnswerText.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonEditAnswerText.ImageName = ""
        Me.RadButtonEditAnswerText.ImageSize = 16
        Me.RadButtonEditAnswerText.IsDisabled = False
        Me.RadButtonEditAnswerText.Location = New System.Drawing.Point(311, 121)
        Me.RadButtonEditAnswerText.Name = "RadButtonEditAnswerText"
        Me.RadButtonEditAnswerText.Size = New System.Drawing.Size(24, 24)
        Me.RadButtonEditAnswerText.TabIndex = 51
        Me.RadButtonEditAnswerText.Tag = "NotebookEdit"
        '
        'UItemShortAnswer
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemShortAnswer"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonPictureAnswer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxAnswer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelPictureBoxAnswer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPictureBoxAnswer.ResumeLayout(False)
        CType(Me.PanelAnswer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelAnswer.ResumeLayout(False)
        CType(Me.IntegerInputExtraLines, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListAlignmentAnswer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelAnswer.ResumeLayout(False)
        Me.TableLayoutPanelAnswer.PerformLayout()
        CType(Me.RadButtonEditAnswerText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents IntegerInputExtraLines As Telerik.WinControls.UI.RadSpinEditor
    Friend WithEvents RadDropDownListAlignmentAnswer As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents TableLayoutPanelAnswer As TableLayoutPanel
    Friend WithEvents RadButtonEditAnswerText As MyRadButton
End Class
