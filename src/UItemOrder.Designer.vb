<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UItemOrder
    Inherits UQuestionItem1

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
                If _itemImages IsNot Nothing Then
                    _itemImages.Dispose()
                End If
                If m_arrayPictureButton IsNot Nothing Then
                    m_arrayPictureButton.Dispose()
                End If
                If Me.ArrayPictureBox IsNot Nothing Then
                    Me.ArrayPictureBox.Dispose()
                End If
                If Me.ArrayItemsTextBox IsNot Nothing Then
                    Me.ArrayItemsTextBox.Dispose()
                End If
                If Me.ArrayOrderTextBox IsNot Nothing Then
                    Me.ArrayOrderTextBox.Dispose()
                End If
                If m_arrayItemsLabel IsNot Nothing Then
                    m_arrayItemsLabel.Dispose()
                End If
                If m_arrayItemsPanel IsNot Nothing Then
                    m_arrayItemsPanel.Dispose()
                End If
                If m_arrayOrderPanel IsNot Nothing Then
                    m_arrayOrderPanel.Dispose()
                End If
                If m_arrayPicturePanel IsNot Nothing Then
                    m_arrayPicturePanel.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PanelItems As New MyRadPanel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UItemOrder))
        Me.Label1 = New Telerik.WinControls.UI.RadLabel()
        Me.PanelItems = New ZallaLor.RalleFen.MyRadPanel()
        Me.ButtonRemove = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonAdd = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonRandomize = New ZallaLor.RalleFen.MyRadButton()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonRandomize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RapidSpell1
        '
        Me.RapidSpell1.AutoCorrectEnabled = False
        Me.RapidSpell1.IgnoreIncorrectSentenceCapitalization = True
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.ButtonRandomize)
        Me.RadPanelBase.Controls.Add(Me.ButtonRemove)
        Me.RadPanelBase.Controls.Add(Me.ButtonAdd)
        Me.RadPanelBase.Controls.Add(Me.PanelItems)
        Me.RadPanelBase.Controls.Add(Me.Label1)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.Label1, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.PanelItems, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonAdd, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonRemove, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonRandomize, 0)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 308)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 18)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Items:"
        '
        'PanelItems
        '
        Me.PanelItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelItems.Location = New System.Drawing.Point(19, 339)
        Me.PanelItems.Name = "PanelItems"
        Me.PanelItems.RootElement.EnableElementShadow = False
        Me.PanelItems.Size = New System.Drawing.Size(468, 1)
        Me.PanelItems.TabIndex = 22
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
        Me.ButtonRemove.Location = New System.Drawing.Point(182, 351)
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
        Me.ButtonAdd.Location = New System.Drawing.Point(136, 351)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(40, 40)
        Me.ButtonAdd.TabIndex = 100
        Me.ButtonAdd.Tag = "Plus"
        '
        'ButtonRandomize
        '
        Me.ButtonRandomize.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonRandomize.DisabledImage = Nothing
        Me.ButtonRandomize.EnabledImage = Nothing
        Me.ButtonRandomize.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonRandomize.ImageName = ""
        Me.ButtonRandomize.ImageSize = 16
        Me.ButtonRandomize.IsDisabled = False
        Me.ButtonRandomize.Location = New System.Drawing.Point(136, 306)
        Me.ButtonRandomize.Name = "ButtonRandomize"
        Me.ButtonRandomize.Size = New System.Drawing.Size(88, 23)
        Me.ButtonRandomize.TabIndex = 21
        Me.ButtonRandomize.Text = "&Randomize"
        '
        'UItemOrder
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemOrder"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonRemove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonRandomize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ButtonRemove As MyRadButton
    Friend WithEvents ButtonAdd As MyRadButton
    Friend WithEvents ButtonRandomize As MyRadButton
End Class
