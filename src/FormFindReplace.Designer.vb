<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFindReplace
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
        Me.LabelFind = New System.Windows.Forms.Label()
        Me.TextBoxFind = New System.Windows.Forms.TextBox()
        Me.LabelReplace = New System.Windows.Forms.Label()
        Me.TextBoxReplace = New System.Windows.Forms.TextBox()
        Me.CheckBoxMatchCase = New System.Windows.Forms.CheckBox()
        Me.CheckBoxMatchWord = New System.Windows.Forms.CheckBox()
        Me.LabelLookWhere = New System.Windows.Forms.Label()
        Me.ComboBoxLookWhere = New System.Windows.Forms.ComboBox()
        Me.ButtonFindNext = New System.Windows.Forms.Button()
        Me.ButtonReplace = New System.Windows.Forms.Button()
        Me.ButtonReplaceAll = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelFind
        '
        Me.LabelFind.AutoSize = True
        Me.LabelFind.Location = New System.Drawing.Point(12, 15)
        Me.LabelFind.Name = "LabelFind"
        Me.LabelFind.TabIndex = 0
        Me.LabelFind.Text = "Find what:"
        '
        'TextBoxFind
        '
        Me.TextBoxFind.Location = New System.Drawing.Point(100, 12)
        Me.TextBoxFind.Name = "TextBoxFind"
        Me.TextBoxFind.Size = New System.Drawing.Size(240, 23)
        Me.TextBoxFind.TabIndex = 1
        '
        'LabelReplace
        '
        Me.LabelReplace.AutoSize = True
        Me.LabelReplace.Location = New System.Drawing.Point(12, 44)
        Me.LabelReplace.Name = "LabelReplace"
        Me.LabelReplace.TabIndex = 2
        Me.LabelReplace.Text = "Replace with:"
        '
        'TextBoxReplace
        '
        Me.TextBoxReplace.Location = New System.Drawing.Point(100, 41)
        Me.TextBoxReplace.Name = "TextBoxReplace"
        Me.TextBoxReplace.Size = New System.Drawing.Size(240, 23)
        Me.TextBoxReplace.TabIndex = 3
        '
        'CheckBoxMatchCase
        '
        Me.CheckBoxMatchCase.AutoSize = True
        Me.CheckBoxMatchCase.Location = New System.Drawing.Point(15, 74)
        Me.CheckBoxMatchCase.Name = "CheckBoxMatchCase"
        Me.CheckBoxMatchCase.TabIndex = 4
        Me.CheckBoxMatchCase.Text = "Match case"
        '
        'CheckBoxMatchWord
        '
        Me.CheckBoxMatchWord.AutoSize = True
        Me.CheckBoxMatchWord.Location = New System.Drawing.Point(15, 98)
        Me.CheckBoxMatchWord.Name = "CheckBoxMatchWord"
        Me.CheckBoxMatchWord.TabIndex = 5
        Me.CheckBoxMatchWord.Text = "Whole words only"
        '
        'LabelLookWhere
        '
        Me.LabelLookWhere.AutoSize = True
        Me.LabelLookWhere.Location = New System.Drawing.Point(12, 128)
        Me.LabelLookWhere.Name = "LabelLookWhere"
        Me.LabelLookWhere.TabIndex = 6
        Me.LabelLookWhere.Text = "Look in:"
        '
        'ComboBoxLookWhere
        '
        Me.ComboBoxLookWhere.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLookWhere.Items.AddRange(New Object() {"Current item", "Active items", "Inactive items", "All items"})
        Me.ComboBoxLookWhere.Location = New System.Drawing.Point(100, 125)
        Me.ComboBoxLookWhere.Name = "ComboBoxLookWhere"
        Me.ComboBoxLookWhere.Size = New System.Drawing.Size(240, 23)
        Me.ComboBoxLookWhere.TabIndex = 7
        '
        'ButtonFindNext
        '
        Me.ButtonFindNext.Location = New System.Drawing.Point(352, 11)
        Me.ButtonFindNext.Name = "ButtonFindNext"
        Me.ButtonFindNext.Size = New System.Drawing.Size(96, 26)
        Me.ButtonFindNext.TabIndex = 8
        Me.ButtonFindNext.Text = "Find Next"
        '
        'ButtonReplace
        '
        Me.ButtonReplace.Location = New System.Drawing.Point(352, 43)
        Me.ButtonReplace.Name = "ButtonReplace"
        Me.ButtonReplace.Size = New System.Drawing.Size(96, 26)
        Me.ButtonReplace.TabIndex = 9
        Me.ButtonReplace.Text = "Replace"
        '
        'ButtonReplaceAll
        '
        Me.ButtonReplaceAll.Location = New System.Drawing.Point(352, 75)
        Me.ButtonReplaceAll.Name = "ButtonReplaceAll"
        Me.ButtonReplaceAll.Size = New System.Drawing.Size(96, 26)
        Me.ButtonReplaceAll.TabIndex = 10
        Me.ButtonReplaceAll.Text = "Replace All"
        '
        'ButtonClose
        '
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Location = New System.Drawing.Point(352, 123)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(96, 26)
        Me.ButtonClose.TabIndex = 11
        Me.ButtonClose.Text = "Close"
        '
        'FormFindReplace
        '
        Me.AcceptButton = Me.ButtonFindNext
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(460, 162)
        Me.Controls.Add(Me.LabelFind)
        Me.Controls.Add(Me.TextBoxFind)
        Me.Controls.Add(Me.LabelReplace)
        Me.Controls.Add(Me.TextBoxReplace)
        Me.Controls.Add(Me.CheckBoxMatchCase)
        Me.Controls.Add(Me.CheckBoxMatchWord)
        Me.Controls.Add(Me.LabelLookWhere)
        Me.Controls.Add(Me.ComboBoxLookWhere)
        Me.Controls.Add(Me.ButtonFindNext)
        Me.Controls.Add(Me.ButtonReplace)
        Me.Controls.Add(Me.ButtonReplaceAll)
        Me.Controls.Add(Me.ButtonClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormFindReplace"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Find and Replace"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelFind As System.Windows.Forms.Label
    Friend WithEvents TextBoxFind As System.Windows.Forms.TextBox
    Friend WithEvents LabelReplace As System.Windows.Forms.Label
    Friend WithEvents TextBoxReplace As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxMatchCase As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxMatchWord As System.Windows.Forms.CheckBox
    Friend WithEvents LabelLookWhere As System.Windows.Forms.Label
    Friend WithEvents ComboBoxLookWhere As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonFindNext As System.Windows.Forms.Button
    Friend WithEvents ButtonReplace As System.Windows.Forms.Button
    Friend WithEvents ButtonReplaceAll As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
End Class
