<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class UQuestionItem1
    Inherits UQuestionItem

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If PictureBoxQuestion.Image IsNot Nothing Then
                    PictureBoxQuestion.Image.Dispose()
                    PictureBoxQuestion.Image = Nothing
                End If

                If components IsNot Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UQuestionItem1))
        Dim RadListDataItem6 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem7 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem8 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem9 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem10 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem11 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem12 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem13 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Me.PanelPictureBoxQuestion = New ZallaLor.RalleFen.MyRadPanel()
        Me.PictureBoxQuestion = New System.Windows.Forms.PictureBox()
        Me.PanelQuestion = New ZallaLor.RalleFen.MyRadPanel()
        Me.TextQuestion = New ZallaLor.RalleFen.MyAytRichTextBox()
        Me.LabelQuestion = New ZallaLor.RalleFen.MyRadLabel()
        Me.ButtonPictureQuestion = New ZallaLor.RalleFen.MyRadButton()
        Me.LabelPicture = New Telerik.WinControls.UI.RadLabel()
        Me.LabelPictureAlign = New Telerik.WinControls.UI.RadLabel()
        Me.RadCheckBoxKeepTogether = New Telerik.WinControls.UI.RadCheckBox()
        Me.RadDropDownListAlignmentQuestion = New Telerik.WinControls.UI.RadDropDownList()
        Me.RadButtonEditQuestionText = New ZallaLor.RalleFen.MyRadButton()
        Me.TableLayoutPanelQuestion = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.PanelPictureBoxQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPictureBoxQuestion.SuspendLayout()
        CType(Me.PictureBoxQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelQuestion.SuspendLayout()
        CType(Me.LabelQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonPictureQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelPictureAlign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCheckBoxKeepTogether, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListAlignmentQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonEditQuestionText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelQuestion.SuspendLayout()
        Me.SuspendLayout()
        '
        'RapidSpell1
        '
        Me.RapidSpell1.CheckAsYouType = True
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.TableLayoutPanelQuestion)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.TableLayoutPanelQuestion, 0)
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
        'PanelQuestion
        '
        Me.PanelQuestion.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.PanelQuestion.Controls.Add(Me.TextQuestion)
        Me.PanelQuestion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelQuestion.Location = New System.Drawing.Point(3, 27)
        Me.PanelQuestion.Name = "PanelQuestion"
        Me.PanelQuestion.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelQuestion.RootElement.EnableElementShadow = False
        Me.TableLayoutPanelQuestion.SetRowSpan(Me.PanelQuestion, 3)
        Me.PanelQuestion.Size = New System.Drawing.Size(296, 118)
        Me.PanelQuestion.TabIndex = 50
        Me.PanelQuestion.TabStop = False
        CType(Me.PanelQuestion.GetChildAt(0), Telerik.WinControls.UI.RadPanelElement).Padding = New System.Windows.Forms.Padding(1)
        CType(Me.PanelQuestion.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        CType(Me.PanelQuestion.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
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
        'LabelQuestion
        '
        Me.LabelQuestion.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelQuestion.Image = CType(resources.GetObject("LabelQuestion.Image"), System.Drawing.Image)
        Me.LabelQuestion.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelQuestion.Location = New System.Drawing.Point(0, 3)
        Me.LabelQuestion.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.LabelQuestion.Name = "LabelQuestion"
        Me.LabelQuestion.Size = New System.Drawing.Size(73, 21)
        Me.LabelQuestion.TabIndex = 50
        Me.LabelQuestion.Tag = "Help"
        Me.LabelQuestion.Text = "Question: "
        Me.LabelQuestion.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.LabelQuestion.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ButtonPictureQuestion
        '
        Me.ButtonPictureQuestion.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonPictureQuestion.DisabledImage = Nothing
        Me.ButtonPictureQuestion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPictureQuestion.EnabledImage = Nothing
        Me.ButtonPictureQuestion.Image = CType(resources.GetObject("ButtonPictureQuestion.Image"), System.Drawing.Image)
        Me.ButtonPictureQuestion.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonPictureQuestion.ImageName = ""
        Me.ButtonPictureQuestion.ImageSize = 16
        Me.ButtonPictureQuestion.IsDisabled = False
        Me.ButtonPictureQuestion.Location = New System.Drawing.Point(415, 67)
        Me.ButtonPictureQuestion.Name = "ButtonPictureQuestion"
        Me.ButtonPictureQuestion.Size = New System.Drawing.Size(24, 24)
        Me.ButtonPictureQuestion.TabIndex = 53
        Me.ButtonPictureQuestion.Tag = "Image"
        '
        'LabelPicture
        '
        Me.LabelPicture.AutoSize = False
        Me.LabelPicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelPicture.Location = New System.Drawing.Point(345, 3)
        Me.LabelPicture.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.LabelPicture.Name = "LabelPicture"
        Me.LabelPicture.Size = New System.Drawing.Size(64, 21)
        Me.LabelPicture.TabIndex = 230
        Me.LabelPicture.Text = "Picture:"
        Me.LabelPicture.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'LabelPictureAlign
        '
        Me.LabelPictureAlign.AutoSize = False
        Me.TableLayoutPanelQuestion.SetColumnSpan(Me.LabelPictureAlign, 2)
        Me.LabelPictureAlign.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelPictureAlign.Location = New System.Drawing.Point(345, 97)
        Me.LabelPictureAlign.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.LabelPictureAlign.Name = "LabelPictureAlign"
        Me.LabelPictureAlign.Size = New System.Drawing.Size(94, 21)
        Me.LabelPictureAlign.TabIndex = 232
        Me.LabelPictureAlign.Text = "Picture align:"
        Me.LabelPictureAlign.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'RadCheckBoxKeepTogether
        '
        Me.RadCheckBoxKeepTogether.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RadCheckBoxKeepTogether.Location = New System.Drawing.Point(2, 151)
        Me.RadCheckBoxKeepTogether.Margin = New System.Windows.Forms.Padding(2, 3, 3, 3)
        Me.RadCheckBoxKeepTogether.Name = "RadCheckBoxKeepTogether"
        Me.RadCheckBoxKeepTogether.Size = New System.Drawing.Size(141, 18)
        Me.RadCheckBoxKeepTogether.TabIndex = 55
        Me.RadCheckBoxKeepTogether.Text = "Keep question together"
        Me.RadCheckBoxKeepTogether.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'RadDropDownListAlignmentQuestion
        '
        Me.TableLayoutPanelQuestion.SetColumnSpan(Me.RadDropDownListAlignmentQuestion, 3)
        Me.RadDropDownListAlignmentQuestion.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadDropDownListAlignmentQuestion.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        RadListDataItem6.Text = "Top Left"
        RadListDataItem7.Text = "Top Center"
        RadListDataItem8.Text = "Top Right"
        RadListDataItem9.Text = "Left of Text"
        RadListDataItem10.Text = "Right of Text"
        RadListDataItem11.Text = "Bottom Left"
        RadListDataItem12.Text = "Bottom Center"
        RadListDataItem13.Text = "Bottom Right"
        Me.RadDropDownListAlignmentQuestion.Items.Add(RadListDataItem6)
        Me.RadDropDownListAlignmentQuestion.Items.Add(RadListDataItem7)
        Me.RadDropDownListAlignmentQuestion.Items.Add(RadListDataItem8)
        Me.RadDropDownListAlignmentQuestion.Items.Add(RadListDataItem9)
        Me.RadDropDownListAlignmentQuestion.Items.Add(RadListDataItem10)
        Me.RadDropDownListAlignmentQuestion.Items.Add(RadListDataItem11)
        Me.RadDropDownListAlignmentQuestion.Items.Add(RadListDataItem12)
        Me.RadDropDownListAlignmentQuestion.Items.Add(RadListDataItem13)
        Me.RadDropDownListAlignmentQuestion.Location = New System.Drawing.Point(345, 121)
        Me.RadDropDownListAlignmentQuestion.Name = "RadDropDownListAlignmentQuestion"
        Me.RadDropDownListAlignmentQuestion.Size = New System.Drawing.Size(114, 24)
        Me.RadDropDownListAlignmentQuestion.TabIndex = 54
        '
        'RadButtonEditQuestionText
        '
        Me.RadButtonEditQuestionText.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.RadButtonEditQuestionText.DisabledImage = Nothing
        Me.RadButtonEditQuestionText.EnabledImage = Nothing
        Me.RadButtonEditQuestionText.Image = CType(resources.GetObject("RadButtonEditQuestionText.Image"), System.Drawing.Image)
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
        'TableLayoutPanelQuestion
        '
        Me.TableLayoutPanelQuestion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelQuestion.ColumnCount = 6
        Me.TableLayoutPanelQuestion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelQuestion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelQuestion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanelQuestion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanelQuestion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelQuestion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelQuestion.Controls.Add(Me.LabelQuestion, 0, 0)
        Me.TableLayoutPanelQuestion.Controls.Add(Me.ButtonPictureQuestion, 4, 1)
        Me.TableLayoutPanelQuestion.Controls.Add(Me.RadDropDownListAlignmentQuestion, 3, 3)
        Me.TableLayoutPanelQuestion.Controls.Add(Me.PanelPictureBoxQuestion, 3, 1)
        Me.TableLayoutPanelQuestion.Controls.Add(Me.LabelPictureAlign, 3, 2)
        Me.TableLayoutPanelQuestion.Controls.Add(Me.PanelQuestion, 0, 1)
        Me.TableLayoutPanelQuestion.Controls.Add(Me.LabelPicture, 3, 0)
        Me.TableLayoutPanelQuestion.Controls.Add(Me.RadCheckBoxKeepTogether, 0, 4)
        Me.TableLayoutPanelQuestion.Controls.Add(Me.RadButtonEditQuestionText, 1, 3)
        Me.TableLayoutPanelQuestion.Location = New System.Drawing.Point(16, 108)
        Me.TableLayoutPanelQuestion.Name = "TableLayoutPanelQuestion"
        Me.TableLayoutPanelQuestion.RowCount = 5
        Me.TableLayoutPanelQuestion.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelQuestion.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanelQuestion.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelQuestion.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelQuestion.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelQuestion.Size = New System.Drawing.Size(462, 178)
        Me.TableLayoutPanelQuestion.TabIndex = 239
        '
        'UQuestionItem1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UQuestionItem1"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.PanelPictureBoxQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPictureBoxQuestion.ResumeLayout(False)
        CType(Me.PictureBoxQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelQuestion.ResumeLayout(False)
        CType(Me.LabelQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonPictureQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelPictureAlign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCheckBoxKeepTogether, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListAlignmentQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonEditQuestionText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelQuestion.ResumeLayout(False)
        Me.TableLayoutPanelQuestion.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelPictureBoxQuestion As MyRadPanel
    Friend WithEvents PictureBoxQuestion As PictureBox
    Friend WithEvents PanelQuestion As MyRadPanel
    Friend WithEvents TextQuestion As MyAytRichTextBox
    Friend WithEvents LabelQuestion As MyRadLabel
    Friend WithEvents ButtonPictureQuestion As MyRadButton
    Friend WithEvents LabelPicture As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LabelPictureAlign As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadCheckBoxKeepTogether As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RadDropDownListAlignmentQuestion As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents RadButtonEditQuestionText As MyRadButton
    Friend WithEvents TableLayoutPanelQuestion As TableLayoutPanel
End Class
