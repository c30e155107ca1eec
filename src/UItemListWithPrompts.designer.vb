<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UItemListWithPrompts
    Inherits ZallaLor.RalleFen.UQuestionItem1

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
                If ArrayItemsTextBox IsNot Nothing Then ArrayItemsTextBox.Dispose()
                If ArrayPromptsTextBox IsNot Nothing Then ArrayPromptsTextBox.Dispose()
                If m_arrayItemsLabel IsNot Nothing Then m_arrayItemsLabel.Dispose()
                If m_arrayPanelTextBox IsNot Nothing Then m_arrayPanelTextBox.Dispose()
                If m_arrayPanelPrompt IsNot Nothing Then m_arrayPanelPrompt.Dispose()
                If m_arrayTableLayoutPanel IsNot Nothing Then m_arrayTableLayoutPanel.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the component designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelPrompts As Telerik.WinControls.UI.RadLabel
    Friend WithEvents LabelAnswers As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PanelItems As ZallaLor.RalleFen.MyRadPanel

    'NOTE: The following procedure is required by the component designer
    'It can be modified using the component designer.  Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UItemListWithPrompts))
        Me.PanelItems = New ZallaLor.RalleFen.MyRadPanel()
        Me.LabelPrompts = New Telerik.WinControls.UI.RadLabel()
        Me.LabelAnswers = New Telerik.WinControls.UI.RadLabel()
        Me.ButtonRemove = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonAdd = New ZallaLor.RalleFen.MyRadButton()
        Me.RadLabel2 = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.PanelItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelPrompts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelAnswers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'RapidSpell1
        '
        Me.RapidSpell1.AutoCorrectEnabled = False
        Me.RapidSpell1.IgnoreIncorrectSentenceCapitalization = True
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.TableLayoutPanel2)
        Me.RadPanelBase.Controls.Add(Me.RadLabel2)
        Me.RadPanelBase.Controls.Add(Me.ButtonRemove)
        Me.RadPanelBase.Controls.Add(Me.ButtonAdd)
        Me.RadPanelBase.Controls.Add(Me.PanelItems)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.PanelItems, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonAdd, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonRemove, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.RadLabel2, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.TableLayoutPanel2, 0)
        '
        'PanelItems
        '
        Me.PanelItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItems.Location = New System.Drawing.Point(16, 351)
        Me.PanelItems.Name = "PanelItems"
        Me.PanelItems.RootElement.EnableElementShadow = False
        Me.PanelItems.Size = New System.Drawing.Size(468, 1)
        Me.PanelItems.TabIndex = 21
        '
        'LabelPrompts
        '
        Me.LabelPrompts.Location = New System.Drawing.Point(27, 3)
        Me.LabelPrompts.Name = "LabelPrompts"
        Me.LabelPrompts.Size = New System.Drawing.Size(51, 18)
        Me.LabelPrompts.TabIndex = 0
        Me.LabelPrompts.Text = "Prompts:"
        '
        'LabelAnswers
        '
        Me.LabelAnswers.Location = New System.Drawing.Point(204, 3)
        Me.LabelAnswers.Name = "LabelAnswers"
        Me.LabelAnswers.Size = New System.Drawing.Size(50, 18)
        Me.LabelAnswers.TabIndex = 0
        Me.LabelAnswers.Text = "Answers:"
        '
        'ButtonRemove
        '
        Me.ButtonRemove.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonRemove.DisabledImage = Nothing
        Me.ButtonRemove.EnabledImage = Nothing
        Me.ButtonRemove.Image = CType(resources.GetObject("ButtonRemove.Image"), System.Drawing.Image)
        Me.ButtonRemove.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonRemove.ImageName = "Minus"
        Me.ButtonRemove.ImageSize = 32
        Me.ButtonRemove.IsDisabled = False
        Me.ButtonRemove.Location = New System.Drawing.Point(89, 363)
        Me.ButtonRemove.Name = "ButtonRemove"
        Me.ButtonRemove.Size = New System.Drawing.Size(40, 40)
        Me.ButtonRemove.TabIndex = 101
        Me.ButtonRemove.Tag = "Minus"
        '
        'ButtonAdd
        '
        Me.ButtonAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonAdd.DisabledImage = Nothing
        Me.ButtonAdd.EnabledImage = Nothing
        Me.ButtonAdd.Image = CType(resources.GetObject("ButtonAdd.Image"), System.Drawing.Image)
        Me.ButtonAdd.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonAdd.ImageName = "Plus"
        Me.ButtonAdd.ImageSize = 32
        Me.ButtonAdd.IsDisabled = False
        Me.ButtonAdd.Location = New System.Drawing.Point(43, 363)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(40, 40)
        Me.ButtonAdd.TabIndex = 100
        Me.ButtonAdd.Tag = "Plus"
        '
        'RadLabel2
        '
        Me.RadLabel2.Location = New System.Drawing.Point(16, 300)
        Me.RadLabel2.Name = "RadLabel2"
        Me.RadLabel2.Size = New System.Drawing.Size(36, 18)
        Me.RadLabel2.TabIndex = 237
        Me.RadLabel2.Text = "Items:"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.LabelPrompts, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelAnswers, 2, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(16, 324)
        Me.TableLayoutPanel2.MinimumSize = New System.Drawing.Size(360, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(468, 25)
        Me.TableLayoutPanel2.TabIndex = 238
        '
        'UItemListWithPrompts
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemListWithPrompts"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.PanelItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelPrompts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelAnswers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonRemove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonRemove As MyRadButton
    Friend WithEvents ButtonAdd As MyRadButton
    Friend WithEvents RadLabel2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
End Class
