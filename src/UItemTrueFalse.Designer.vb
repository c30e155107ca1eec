<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UItemTrueFalse
    Inherits UQuestionItem1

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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LabelChoices = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanelChoices = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBoxTrue = New Telerik.WinControls.UI.RadCheckBox()
        Me.CheckBoxFalse = New Telerik.WinControls.UI.RadCheckBox()
        Me.PanelChoice1 = New ZallaLor.RalleFen.MyRadPanel()
        Me.PanelChoice2 = New ZallaLor.RalleFen.MyRadPanel()
        Me.TextChoice1 = New ZallaLor.RalleFen.MyAytRichTextBox()
        Me.TextChoice2 = New ZallaLor.RalleFen.MyAytRichTextBox()
        Me.RadButtonEditChoice1 = New ZallaLor.RalleFen.MyRadButton()
        Me.RadButtonEditChoice2 = New ZallaLor.RalleFen.MyRadButton()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.LabelChoices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelChoices.SuspendLayout()
        CType(Me.CheckBoxTrue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxFalse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelChoice1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelChoice1.SuspendLayout()
        CType(Me.PanelChoice2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelChoice2.SuspendLayout()
        CType(Me.RadButtonEditChoice1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButtonEditChoice2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.TableLayoutPanelChoices)
        Me.RadPanelBase.Controls.Add(Me.LabelChoices)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.LabelChoices, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.TableLayoutPanelChoices, 0)
        '
        'LabelChoices
        '
        Me.LabelChoices.Location = New System.Drawing.Point(16, 308)
        Me.LabelChoices.Name = "LabelChoices"
        Me.LabelChoices.Size = New System.Drawing.Size(170, 18)
        Me.LabelChoices.TabIndex = 19
        Me.LabelChoices.Text = "Choices (tick the answer):"
        '
        'TableLayoutPanelChoices
        '
        Me.TableLayoutPanelChoices.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelChoices.ColumnCount = 3
        Me.TableLayoutPanelChoices.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelChoices.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelChoices.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelChoices.Controls.Add(Me.CheckBoxTrue, 0, 0)
        Me.TableLayoutPanelChoices.Controls.Add(Me.PanelChoice1, 1, 0)
        Me.TableLayoutPanelChoices.Controls.Add(Me.RadButtonEditChoice1, 2, 0)
        Me.TableLayoutPanelChoices.Controls.Add(Me.CheckBoxFalse, 0, 1)
        Me.TableLayoutPanelChoices.Controls.Add(Me.PanelChoice2, 1, 1)
        Me.TableLayoutPanelChoices.Controls.Add(Me.RadButtonEditChoice2, 2, 1)
        Me.TableLayoutPanelChoices.Location = New System.Drawing.Point(16, 332)
        Me.TableLayoutPanelChoices.Name = "TableLayoutPanelChoices"
        Me.TableLayoutPanelChoices.RowCount = 2
        Me.TableLayoutPanelChoices.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.TableLayoutPanelChoices.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.TableLayoutPanelChoices.Size = New System.Drawing.Size(462, 132)
        Me.TableLayoutPanelChoices.TabIndex = 60
        '
        'CheckBoxTrue
        '
        Me.CheckBoxTrue.Name = "CheckBoxTrue"
        Me.CheckBoxTrue.TabIndex = 70
        '
        'CheckBoxFalse
        '
        Me.CheckBoxFalse.Name = "CheckBoxFalse"
        Me.CheckBoxFalse.TabIndex = 80
        '
        'PanelChoice1
        '
        Me.PanelChoice1.Controls.Add(Me.TextChoice1)
        Me.PanelChoice1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelChoice1.Name = "PanelChoice1"
        Me.PanelChoice1.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelChoice1.RootElement.EnableElementShadow = False
        Me.PanelChoice1.TabIndex = 70
        '
        'TextChoice1
        '
        Me.TextChoice1.AcceptsTab = True
        Me.TextChoice1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextChoice1.DetectUrls = False
        Me.TextChoice1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextChoice1.HideSelection = False
        Me.TextChoice1.IsAnswer = False
        Me.TextChoice1.MaxLength = 500
        Me.TextChoice1.Name = "TextChoice1"
        Me.TextChoice1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextChoice1.ShowBorder = True
        Me.TextChoice1.TabIndex = 71
        Me.TextChoice1.Text = ""
        '
        'RadButtonEditChoice1
        '
        Me.RadButtonEditChoice1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.RadButtonEditChoice1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.RadButtonEditChoice1.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonEditChoice1.ImageName = "NotebookEdit"
        Me.RadButtonEditChoice1.ImageSize = 16
        Me.RadButtonEditChoice1.Name = "RadButtonEditChoice1"
        Me.RadButtonEditChoice1.Size = New System.Drawing.Size(24, 24)
        Me.RadButtonEditChoice1.TabIndex = 72
        '
        'PanelChoice2
        '
        Me.PanelChoice2.Controls.Add(Me.TextChoice2)
        Me.PanelChoice2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelChoice2.Name = "PanelChoice2"
        Me.PanelChoice2.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelChoice2.RootElement.EnableElementShadow = False
        Me.PanelChoice2.TabIndex = 80
        '
        'TextChoice2
        '
        Me.TextChoice2.AcceptsTab = True
        Me.TextChoice2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextChoice2.DetectUrls = False
        Me.TextChoice2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextChoice2.HideSelection = False
        Me.TextChoice2.IsAnswer = False
        Me.TextChoice2.MaxLength = 500
        Me.TextChoice2.Name = "TextChoice2"
        Me.TextChoice2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextChoice2.ShowBorder = True
        Me.TextChoice2.TabIndex = 81
        Me.TextChoice2.Text = ""
        '
        'RadButtonEditChoice2
        '
        Me.RadButtonEditChoice2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.RadButtonEditChoice2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.RadButtonEditChoice2.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonEditChoice2.ImageName = "NotebookEdit"
        Me.RadButtonEditChoice2.ImageSize = 16
        Me.RadButtonEditChoice2.Name = "RadButtonEditChoice2"
        Me.RadButtonEditChoice2.Size = New System.Drawing.Size(24, 24)
        Me.RadButtonEditChoice2.TabIndex = 82
        '
        'UItemTrueFalse
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemTrueFalse"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.LabelChoices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelChoices.ResumeLayout(False)
        CType(Me.CheckBoxTrue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxFalse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelChoice1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelChoice1.ResumeLayout(False)
        CType(Me.PanelChoice2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelChoice2.ResumeLayout(False)
        CType(Me.RadButtonEditChoice1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButtonEditChoice2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelChoices As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanelChoices As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CheckBoxTrue As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents CheckBoxFalse As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents PanelChoice1 As MyRadPanel
    Friend WithEvents PanelChoice2 As MyRadPanel
    Friend WithEvents TextChoice1 As MyAytRichTextBox
    Friend WithEvents TextChoice2 As MyAytRichTextBox
    Friend WithEvents RadButtonEditChoice1 As MyRadButton
    Friend WithEvents RadButtonEditChoice2 As MyRadButton
End Class
