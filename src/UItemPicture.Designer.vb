<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class UItemPicture
    Inherits ZallaLor.RalleFen.UTextItem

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

    Friend WithEvents Label5 As MyRadLabel
    Friend WithEvents PictureBoxQuestion As PictureBox
    Friend WithEvents TextCaption As MyAytRichTextBox
    Friend WithEvents LabelPictureText As MyRadLabel
    Friend WithEvents Label1 As MyRadLabel
    Friend WithEvents ButtonPictureQuestion As MyRadButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim RadListDataItem1 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem2 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem3 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem4 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem5 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem6 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem7 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem8 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UItemPicture))
        Me.ButtonPictureQuestion = New ZallaLor.RalleFen.MyRadButton()
        Me.Label1 = New ZallaLor.RalleFen.MyRadLabel()
        Me.Label5 = New ZallaLor.RalleFen.MyRadLabel()
        Me.PictureBoxQuestion = New System.Windows.Forms.PictureBox()
        Me.TextCaption = New ZallaLor.RalleFen.MyAytRichTextBox()
        Me.LabelPictureText = New ZallaLor.RalleFen.MyRadLabel()
        Me.PanelPictureBoxQuestion = New ZallaLor.RalleFen.MyRadPanel()
        Me.PanelText = New ZallaLor.RalleFen.MyRadPanel()
        Me.LabelUsage = New Telerik.WinControls.UI.RadLabel()
        Me.RadDropDownListAlignmentQuestion = New Telerik.WinControls.UI.RadDropDownList()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.RadButtonEditText = New ZallaLor.RalleFen.MyRadButton()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.ButtonPictureQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelPictureText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelPictureBoxQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPictureBoxQuestion.SuspendLayout()
        CType(Me.PanelText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelText.SuspendLayout()
        CType(Me.LabelUsage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListAlignmentQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.RapidSpell1.OptionsStorageLocation = CType(2, Keyoti.RapidSpell.Options.UserOptions.StorageType)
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
        Me.ButtonPictureQuestion.Location = New System.Drawing.Point(421, 67)
        Me.ButtonPictureQuestion.Name = "ButtonPictureQuestion"
        Me.ButtonPictureQuestion.Size = New System.Drawing.Size(24, 24)
        Me.ButtonPictureQuestion.TabIndex = 22
        Me.ButtonPictureQuestion.Tag = "Image"
        '
        'Label1
        '
        Me.Label1.AutoSize = False
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(351, 97)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 21)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Picture align:"
        Me.Label1.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = False
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(351, 3)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 21)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Picture:"
        Me.Label5.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        '
        'PictureBoxQuestion
        '
        Me.PictureBoxQuestion.BackColor = System.Drawing.Color.White
        Me.PictureBoxQuestion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxQuestion.Location = New System.Drawing.Point(1, 1)
        Me.PictureBoxQuestion.Name = "PictureBoxQuestion"
        Me.PictureBoxQuestion.Size = New System.Drawing.Size(62, 62)
        Me.PictureBoxQuestion.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxQuestion.TabIndex = 101
        Me.PictureBoxQuestion.TabStop = False
        '
        'TextCaption
        '
        Me.TextCaption.AcceptsTab = True
        Me.TextCaption.AutoWordSelection = True
        Me.TextCaption.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextCaption.ContextMenuDefault = Nothing
        Me.TextCaption.ContextMenuStripDefault = Nothing
        Me.TextCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCaption.HideSelection = False
        Me.TextCaption.IsAnswer = False
        Me.TextCaption.Location = New System.Drawing.Point(1, 1)
        Me.TextCaption.MaxLength = 1000
        Me.TextCaption.Name = "TextCaption"
        Me.TextCaption.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextCaption.ShowCutCopyPasteContextMenu = False
        Me.TextCaption.ShowCutCopyPasteContextMenuStrip = False
        Me.TextCaption.Size = New System.Drawing.Size(300, 116)
        Me.TextCaption.TabIndex = 21
        Me.TextCaption.Text = ""
        Me.TextCaption.TextBoxRole = ""
        Me.TextCaption.UnderlineYOffset = 0
        Me.TextCaption.UseAccurateBaselineOffsetMethod = False
        Me.TextCaption.UseUndoCompatibleTextAccess = False
        '
        'LabelPictureText
        '
        Me.LabelPictureText.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelPictureText.Image = My.Resources.Resources.Help_16x16_scale_100
        Me.LabelPictureText.Location = New System.Drawing.Point(0, 3)
        Me.LabelPictureText.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.LabelPictureText.Name = "LabelPictureText"
        Me.LabelPictureText.Size = New System.Drawing.Size(49, 18)
        Me.LabelPictureText.TabIndex = 0
        Me.LabelPictureText.Tag = "Help"
        Me.LabelPictureText.Text = "Text: "
        Me.LabelPictureText.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        Me.LabelPictureText.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'PanelPictureBoxQuestion
        '
        Me.PanelPictureBoxQuestion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelPictureBoxQuestion.Controls.Add(Me.PictureBoxQuestion)
        Me.PanelPictureBoxQuestion.Location = New System.Drawing.Point(351, 27)
        Me.PanelPictureBoxQuestion.Name = "PanelPictureBoxQuestion"
        Me.PanelPictureBoxQuestion.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelPictureBoxQuestion.RootElement.EnableElementShadow = False
        Me.PanelPictureBoxQuestion.Size = New System.Drawing.Size(64, 64)
        Me.PanelPictureBoxQuestion.TabIndex = 226
        '
        'PanelText
        '
        Me.PanelText.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.PanelText.Controls.Add(Me.TextCaption)
        Me.PanelText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelText.Location = New System.Drawing.Point(3, 27)
        Me.PanelText.Name = "PanelText"
        Me.PanelText.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelText.RootElement.EnableElementShadow = False
        Me.TableLayoutPanel1.SetRowSpan(Me.PanelText, 3)
        Me.PanelText.Size = New System.Drawing.Size(302, 118)
        Me.PanelText.TabIndex = 20
        CType(Me.PanelText.GetChildAt(0), Telerik.WinControls.UI.RadPanelElement).Padding = New System.Windows.Forms.Padding(1)
        CType(Me.PanelText.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        CType(Me.PanelText.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'LabelUsage
        '
        Me.LabelUsage.Location = New System.Drawing.Point(16, 210)
        Me.LabelUsage.Name = "LabelUsage"
        Me.LabelUsage.Size = New System.Drawing.Size(142, 18)
        Me.LabelUsage.TabIndex = 227
        Me.LabelUsage.Text = "Usage: test document only."
        '
        'RadDropDownListAlignmentQuestion
        '
        Me.RadDropDownListAlignmentQuestion.AutoSize = False
        Me.TableLayoutPanel1.SetColumnSpan(Me.RadDropDownListAlignmentQuestion, 3)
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
        Me.RadDropDownListAlignmentQuestion.Location = New System.Drawing.Point(351, 121)
        Me.RadDropDownListAlignmentQuestion.Name = "RadDropDownListAlignmentQuestion"
        Me.RadDropDownListAlignmentQuestion.Size = New System.Drawing.Size(114, 20)
        Me.RadDropDownListAlignmentQuestion.TabIndex = 238
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.RadButtonEditText, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelText, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelPictureText, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RadDropDownListAlignmentQuestion, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelPictureBoxQuestion, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonPictureQuestion, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 3, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(16, 50)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(468, 154)
        Me.TableLayoutPanel1.TabIndex = 239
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
        Me.RadButtonEditText.Location = New System.Drawing.Point(311, 121)
        Me.RadButtonEditText.Name = "RadButtonEditText"
        Me.RadButtonEditText.Size = New System.Drawing.Size(24, 24)
        Me.RadButtonEditText.TabIndex = 240
        Me.RadButtonEditText.Tag = "NotebookEdit"
        '
        'UItemPicture
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemPicture"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.ButtonPictureQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelPictureText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelPictureBoxQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPictureBoxQuestion.ResumeLayout(False)
        CType(Me.PanelText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelText.ResumeLayout(False)
        CType(Me.LabelUsage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListAlignmentQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.RadButtonEditText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelPictureBoxQuestion As MyRadPanel
    Friend WithEvents LabelUsage As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadDropDownListAlignmentQuestion As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents RadButtonEditText As MyRadButton
    Friend WithEvents PanelText As MyRadPanel
End Class
