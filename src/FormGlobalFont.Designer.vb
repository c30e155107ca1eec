<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGlobalFont
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListBoxParts = New System.Windows.Forms.ListBox()
        Me.LabelFont = New System.Windows.Forms.Label()
        Me.LabelSample = New System.Windows.Forms.Label()
        Me.ButtonFont = New System.Windows.Forms.Button()
        Me.ButtonColor = New System.Windows.Forms.Button()
        Me.LabelApply = New System.Windows.Forms.Label()
        Me.CheckBoxFace = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSize = New System.Windows.Forms.CheckBox()
        Me.CheckBoxStyle = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColor = New System.Windows.Forms.CheckBox()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListBoxParts
        '
        Me.ListBoxParts.IntegralHeight = False
        Me.ListBoxParts.Items.AddRange(New Object() {"Document numbering", "Answer sheet numbering", "Marks", "Questions", "Answers and elements", "Instructions", "Section titles", "Picture captions", "Text blocks", "Tables", "Word banks"})
        Me.ListBoxParts.Location = New System.Drawing.Point(12, 12)
        Me.ListBoxParts.Name = "ListBoxParts"
        Me.ListBoxParts.Size = New System.Drawing.Size(180, 220)
        Me.ListBoxParts.TabIndex = 0
        '
        'LabelFont
        '
        Me.LabelFont.Location = New System.Drawing.Point(204, 12)
        Me.LabelFont.Name = "LabelFont"
        Me.LabelFont.Size = New System.Drawing.Size(270, 20)
        Me.LabelFont.TabIndex = 1
        '
        'LabelSample
        '
        Me.LabelSample.BackColor = System.Drawing.Color.White
        Me.LabelSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelSample.Location = New System.Drawing.Point(204, 36)
        Me.LabelSample.Name = "LabelSample"
        Me.LabelSample.Size = New System.Drawing.Size(270, 60)
        Me.LabelSample.TabIndex = 2
        Me.LabelSample.Text = "AaBbYyZz 123"
        Me.LabelSample.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonFont
        '
        Me.ButtonFont.Location = New System.Drawing.Point(204, 104)
        Me.ButtonFont.Name = "ButtonFont"
        Me.ButtonFont.Size = New System.Drawing.Size(96, 26)
        Me.ButtonFont.TabIndex = 3
        Me.ButtonFont.Text = "Font..."
        '
        'ButtonColor
        '
        Me.ButtonColor.Location = New System.Drawing.Point(306, 104)
        Me.ButtonColor.Name = "ButtonColor"
        Me.ButtonColor.Size = New System.Drawing.Size(96, 26)
        Me.ButtonColor.TabIndex = 4
        Me.ButtonColor.Text = "Color..."
        '
        'LabelApply
        '
        Me.LabelApply.AutoSize = True
        Me.LabelApply.Location = New System.Drawing.Point(204, 140)
        Me.LabelApply.Name = "LabelApply"
        Me.LabelApply.TabIndex = 5
        Me.LabelApply.Text = "Apply to every item of the test:"
        '
        'CheckBoxFace
        '
        Me.CheckBoxFace.AutoSize = True
        Me.CheckBoxFace.Location = New System.Drawing.Point(208, 162)
        Me.CheckBoxFace.Name = "CheckBoxFace"
        Me.CheckBoxFace.TabIndex = 6
        Me.CheckBoxFace.Text = "Font face"
        '
        'CheckBoxSize
        '
        Me.CheckBoxSize.AutoSize = True
        Me.CheckBoxSize.Location = New System.Drawing.Point(340, 162)
        Me.CheckBoxSize.Name = "CheckBoxSize"
        Me.CheckBoxSize.TabIndex = 7
        Me.CheckBoxSize.Text = "Size"
        '
        'CheckBoxStyle
        '
        Me.CheckBoxStyle.AutoSize = True
        Me.CheckBoxStyle.Location = New System.Drawing.Point(208, 186)
        Me.CheckBoxStyle.Name = "CheckBoxStyle"
        Me.CheckBoxStyle.TabIndex = 8
        Me.CheckBoxStyle.Text = "Style"
        '
        'CheckBoxColor
        '
        Me.CheckBoxColor.AutoSize = True
        Me.CheckBoxColor.Location = New System.Drawing.Point(340, 186)
        Me.CheckBoxColor.Name = "CheckBoxColor"
        Me.CheckBoxColor.TabIndex = 9
        Me.CheckBoxColor.Text = "Color"
        '
        'ButtonOk
        '
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.Location = New System.Drawing.Point(318, 244)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(75, 26)
        Me.ButtonOk.TabIndex = 10
        Me.ButtonOk.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(399, 244)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 26)
        Me.ButtonCancel.TabIndex = 11
        Me.ButtonCancel.Text = "Cancel"
        '
        'FormGlobalFont
        '
        Me.AcceptButton = Me.ButtonOk
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(486, 282)
        Me.Controls.Add(Me.ListBoxParts)
        Me.Controls.Add(Me.LabelFont)
        Me.Controls.Add(Me.LabelSample)
        Me.Controls.Add(Me.ButtonFont)
        Me.Controls.Add(Me.ButtonColor)
        Me.Controls.Add(Me.LabelApply)
        Me.Controls.Add(Me.CheckBoxFace)
        Me.Controls.Add(Me.CheckBoxSize)
        Me.Controls.Add(Me.CheckBoxStyle)
        Me.Controls.Add(Me.CheckBoxColor)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormGlobalFont"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Change Fonts"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBoxParts As System.Windows.Forms.ListBox
    Friend WithEvents LabelFont As System.Windows.Forms.Label
    Friend WithEvents LabelSample As System.Windows.Forms.Label
    Friend WithEvents ButtonFont As System.Windows.Forms.Button
    Friend WithEvents ButtonColor As System.Windows.Forms.Button
    Friend WithEvents LabelApply As System.Windows.Forms.Label
    Friend WithEvents CheckBoxFace As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSize As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxStyle As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxColor As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
