<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UItemDiagram
    Inherits ZallaLor.RalleFen.UQuestionItem1

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents PictureBoxDiagram As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents PictureBoxDiagramKey As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonDiagramKey As MyRadButton
    Friend WithEvents ButtonDiagram As MyRadButton
    Friend WithEvents CheckBoxBorder As Telerik.WinControls.UI.RadCheckBox

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UItemDiagram))
        Dim RadListDataItem1 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem2 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem3 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Me.PictureBoxDiagram = New System.Windows.Forms.PictureBox()
        Me.Label5 = New Telerik.WinControls.UI.RadLabel()
        Me.CheckBoxBorder = New Telerik.WinControls.UI.RadCheckBox()
        Me.ButtonDiagramKey = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonDiagram = New ZallaLor.RalleFen.MyRadButton()
        Me.Label3 = New Telerik.WinControls.UI.RadLabel()
        Me.PictureBoxDiagramKey = New System.Windows.Forms.PictureBox()
        Me.Label1 = New Telerik.WinControls.UI.RadLabel()
        Me.PanelEx3 = New ZallaLor.RalleFen.MyRadPanel()
        Me.PanelEx2 = New ZallaLor.RalleFen.MyRadPanel()
        Me.RadDropDownListAlignmentDiagram = New Telerik.WinControls.UI.RadDropDownList()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.PictureBoxDiagram, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonDiagramKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonDiagram, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDiagramKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelEx3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx3.SuspendLayout()
        CType(Me.PanelEx2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx2.SuspendLayout()
        CType(Me.RadDropDownListAlignmentDiagram, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RapidSpell1
        '
        Me.RapidSpell1.AutoCorrectEnabled = False
        Me.RapidSpell1.CheckAsYouType = False
        Me.RapidSpell1.IgnoreIncorrectSentenceCapitalization = True
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.RadDropDownListAlignmentDiagram)
        Me.RadPanelBase.Controls.Add(Me.PanelEx3)
        Me.RadPanelBase.Controls.Add(Me.PanelEx2)
        Me.RadPanelBase.Controls.Add(Me.ButtonDiagramKey)
        Me.RadPanelBase.Controls.Add(Me.CheckBoxBorder)
        Me.RadPanelBase.Controls.Add(Me.ButtonDiagram)
        Me.RadPanelBase.Controls.Add(Me.Label3)
        Me.RadPanelBase.Controls.Add(Me.Label5)
        Me.RadPanelBase.Controls.Add(Me.Label1)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.Label1, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.Label5, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.Label3, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonDiagram, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.CheckBoxBorder, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonDiagramKey, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.PanelEx2, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.PanelEx3, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.RadDropDownListAlignmentDiagram, 0)
        '
        'PictureBoxDiagram
        '
        Me.PictureBoxDiagram.BackColor = System.Drawing.Color.White
        Me.PictureBoxDiagram.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxDiagram.Location = New System.Drawing.Point(1, 1)
        Me.PictureBoxDiagram.Name = "PictureBoxDiagram"
        Me.PictureBoxDiagram.Size = New System.Drawing.Size(126, 126)
        Me.PictureBoxDiagram.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxDiagram.TabIndex = 65
        Me.PictureBoxDiagram.TabStop = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 303)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 18)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Diagram:"
        '
        'CheckBoxBorder
        '
        Me.CheckBoxBorder.Image = My.Resources.Resources.Help_16x16_scale_100
        Me.CheckBoxBorder.Location = New System.Drawing.Point(16, 524)
        Me.CheckBoxBorder.Name = "CheckBoxBorder"
        Me.CheckBoxBorder.Size = New System.Drawing.Size(159, 18)
        Me.CheckBoxBorder.TabIndex = 25
        Me.CheckBoxBorder.Tag = "Help"
        Me.CheckBoxBorder.Text = "Add border if no image "
        Me.CheckBoxBorder.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ButtonDiagramKey
        '
        Me.ButtonDiagramKey.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonDiagramKey.DisabledImage = Nothing
        Me.ButtonDiagramKey.EnabledImage = Nothing
        Me.ButtonDiagramKey.Image = CType(resources.GetObject("ButtonDiagramKey.Image"), System.Drawing.Image)
        Me.ButtonDiagramKey.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonDiagramKey.ImageName = ""
        Me.ButtonDiagramKey.ImageSize = 16
        Me.ButtonDiagramKey.IsDisabled = False
        Me.ButtonDiagramKey.Location = New System.Drawing.Point(331, 427)
        Me.ButtonDiagramKey.Name = "ButtonDiagramKey"
        Me.ButtonDiagramKey.Size = New System.Drawing.Size(24, 24)
        Me.ButtonDiagramKey.TabIndex = 24
        Me.ButtonDiagramKey.Tag = "Image"
        '
        'ButtonDiagram
        '
        Me.ButtonDiagram.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonDiagram.DisabledImage = Nothing
        Me.ButtonDiagram.EnabledImage = Nothing
        Me.ButtonDiagram.Image = CType(resources.GetObject("ButtonDiagram.Image"), System.Drawing.Image)
        Me.ButtonDiagram.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonDiagram.ImageName = ""
        Me.ButtonDiagram.ImageSize = 16
        Me.ButtonDiagram.IsDisabled = False
        Me.ButtonDiagram.Location = New System.Drawing.Point(150, 427)
        Me.ButtonDiagram.Name = "ButtonDiagram"
        Me.ButtonDiagram.Size = New System.Drawing.Size(24, 24)
        Me.ButtonDiagram.TabIndex = 23
        Me.ButtonDiagram.Tag = "Image"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(195, 303)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 18)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Diagram key:"
        '
        'PictureBoxDiagramKey
        '
        Me.PictureBoxDiagramKey.BackColor = System.Drawing.Color.White
        Me.PictureBoxDiagramKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxDiagramKey.Location = New System.Drawing.Point(1, 1)
        Me.PictureBoxDiagramKey.Name = "PictureBoxDiagramKey"
        Me.PictureBoxDiagramKey.Size = New System.Drawing.Size(126, 126)
        Me.PictureBoxDiagramKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxDiagramKey.TabIndex = 139
        Me.PictureBoxDiagramKey.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(15, 465)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 18)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Alignment:"
        '
        'PanelEx3
        '
        Me.PanelEx3.Controls.Add(Me.PictureBoxDiagramKey)
        Me.PanelEx3.Location = New System.Drawing.Point(197, 323)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelEx3.RootElement.EnableElementShadow = False
        Me.PanelEx3.Size = New System.Drawing.Size(128, 128)
        Me.PanelEx3.TabIndex = 230
        '
        'PanelEx2
        '
        Me.PanelEx2.Controls.Add(Me.PictureBoxDiagram)
        Me.PanelEx2.Location = New System.Drawing.Point(16, 323)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelEx2.RootElement.EnableElementShadow = False
        Me.PanelEx2.Size = New System.Drawing.Size(128, 128)
        Me.PanelEx2.TabIndex = 229
        '
        'RadDropDownListAlignmentDiagram
        '
        Me.RadDropDownListAlignmentDiagram.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        RadListDataItem1.Text = "Left"
        RadListDataItem2.Text = "Center"
        RadListDataItem3.Text = "Right"
        Me.RadDropDownListAlignmentDiagram.Items.Add(RadListDataItem1)
        Me.RadDropDownListAlignmentDiagram.Items.Add(RadListDataItem2)
        Me.RadDropDownListAlignmentDiagram.Items.Add(RadListDataItem3)
        Me.RadDropDownListAlignmentDiagram.Location = New System.Drawing.Point(16, 486)
        Me.RadDropDownListAlignmentDiagram.Name = "RadDropDownListAlignmentDiagram"
        Me.RadDropDownListAlignmentDiagram.Size = New System.Drawing.Size(105, 24)
        Me.RadDropDownListAlignmentDiagram.TabIndex = 243
        '
        'UItemDiagram
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemDiagram"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.PictureBoxDiagram, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxBorder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonDiagramKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonDiagram, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDiagramKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelEx3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx3.ResumeLayout(False)
        CType(Me.PanelEx2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx2.ResumeLayout(False)
        CType(Me.RadDropDownListAlignmentDiagram, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadDropDownListAlignmentDiagram As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents PanelEx3 As ZallaLor.RalleFen.MyRadPanel
    Friend WithEvents PanelEx2 As ZallaLor.RalleFen.MyRadPanel
End Class
