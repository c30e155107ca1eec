<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSpelling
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
        Me.LabelBadWord = New System.Windows.Forms.Label()
        Me.TextBoxBadWord = New System.Windows.Forms.TextBox()
        Me.LabelChangeTo = New System.Windows.Forms.Label()
        Me.TextBoxChangeTo = New System.Windows.Forms.TextBox()
        Me.LabelSuggestions = New System.Windows.Forms.Label()
        Me.ListBoxSuggestions = New System.Windows.Forms.ListBox()
        Me.ButtonIgnore = New System.Windows.Forms.Button()
        Me.ButtonIgnoreAll = New System.Windows.Forms.Button()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ButtonChange = New System.Windows.Forms.Button()
        Me.ButtonChangeAll = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelBadWord
        '
        Me.LabelBadWord.AutoSize = True
        Me.LabelBadWord.Location = New System.Drawing.Point(12, 15)
        Me.LabelBadWord.Name = "LabelBadWord"
        Me.LabelBadWord.TabIndex = 0
        Me.LabelBadWord.Text = "Not in dictionary:"
        '
        'TextBoxBadWord
        '
        Me.TextBoxBadWord.Location = New System.Drawing.Point(120, 12)
        Me.TextBoxBadWord.Name = "TextBoxBadWord"
        Me.TextBoxBadWord.ReadOnly = True
        Me.TextBoxBadWord.Size = New System.Drawing.Size(200, 23)
        Me.TextBoxBadWord.TabIndex = 1
        '
        'LabelChangeTo
        '
        Me.LabelChangeTo.AutoSize = True
        Me.LabelChangeTo.Location = New System.Drawing.Point(12, 44)
        Me.LabelChangeTo.Name = "LabelChangeTo"
        Me.LabelChangeTo.TabIndex = 2
        Me.LabelChangeTo.Text = "Change to:"
        '
        'TextBoxChangeTo
        '
        Me.TextBoxChangeTo.Location = New System.Drawing.Point(120, 41)
        Me.TextBoxChangeTo.Name = "TextBoxChangeTo"
        Me.TextBoxChangeTo.Size = New System.Drawing.Size(200, 23)
        Me.TextBoxChangeTo.TabIndex = 3
        '
        'LabelSuggestions
        '
        Me.LabelSuggestions.AutoSize = True
        Me.LabelSuggestions.Location = New System.Drawing.Point(12, 73)
        Me.LabelSuggestions.Name = "LabelSuggestions"
        Me.LabelSuggestions.TabIndex = 4
        Me.LabelSuggestions.Text = "Suggestions:"
        '
        'ListBoxSuggestions
        '
        Me.ListBoxSuggestions.IntegralHeight = False
        Me.ListBoxSuggestions.Location = New System.Drawing.Point(120, 70)
        Me.ListBoxSuggestions.Name = "ListBoxSuggestions"
        Me.ListBoxSuggestions.Size = New System.Drawing.Size(200, 120)
        Me.ListBoxSuggestions.TabIndex = 5
        '
        'ButtonIgnore
        '
        Me.ButtonIgnore.Location = New System.Drawing.Point(332, 11)
        Me.ButtonIgnore.Name = "ButtonIgnore"
        Me.ButtonIgnore.Size = New System.Drawing.Size(96, 26)
        Me.ButtonIgnore.TabIndex = 6
        Me.ButtonIgnore.Text = "Ignore"
        '
        'ButtonIgnoreAll
        '
        Me.ButtonIgnoreAll.Location = New System.Drawing.Point(332, 41)
        Me.ButtonIgnoreAll.Name = "ButtonIgnoreAll"
        Me.ButtonIgnoreAll.Size = New System.Drawing.Size(96, 26)
        Me.ButtonIgnoreAll.TabIndex = 7
        Me.ButtonIgnoreAll.Text = "Ignore All"
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(332, 71)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(96, 26)
        Me.ButtonAdd.TabIndex = 8
        Me.ButtonAdd.Text = "Add"
        '
        'ButtonChange
        '
        Me.ButtonChange.Location = New System.Drawing.Point(332, 101)
        Me.ButtonChange.Name = "ButtonChange"
        Me.ButtonChange.Size = New System.Drawing.Size(96, 26)
        Me.ButtonChange.TabIndex = 9
        Me.ButtonChange.Text = "Change"
        '
        'ButtonChangeAll
        '
        Me.ButtonChangeAll.Location = New System.Drawing.Point(332, 131)
        Me.ButtonChangeAll.Name = "ButtonChangeAll"
        Me.ButtonChangeAll.Size = New System.Drawing.Size(96, 26)
        Me.ButtonChangeAll.TabIndex = 10
        Me.ButtonChangeAll.Text = "Change All"
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(332, 164)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(96, 26)
        Me.ButtonClose.TabIndex = 11
        Me.ButtonClose.Text = "Close"
        '
        'FormSpelling
        '
        Me.AcceptButton = Me.ButtonChange
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(440, 202)
        Me.Controls.Add(Me.LabelBadWord)
        Me.Controls.Add(Me.TextBoxBadWord)
        Me.Controls.Add(Me.LabelChangeTo)
        Me.Controls.Add(Me.TextBoxChangeTo)
        Me.Controls.Add(Me.LabelSuggestions)
        Me.Controls.Add(Me.ListBoxSuggestions)
        Me.Controls.Add(Me.ButtonIgnore)
        Me.Controls.Add(Me.ButtonIgnoreAll)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.ButtonChange)
        Me.Controls.Add(Me.ButtonChangeAll)
        Me.Controls.Add(Me.ButtonClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormSpelling"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Spelling"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelBadWord As System.Windows.Forms.Label
    Friend WithEvents TextBoxBadWord As System.Windows.Forms.TextBox
    Friend WithEvents LabelChangeTo As System.Windows.Forms.Label
    Friend WithEvents TextBoxChangeTo As System.Windows.Forms.TextBox
    Friend WithEvents LabelSuggestions As System.Windows.Forms.Label
    Friend WithEvents ListBoxSuggestions As System.Windows.Forms.ListBox
    Friend WithEvents ButtonIgnore As System.Windows.Forms.Button
    Friend WithEvents ButtonIgnoreAll As System.Windows.Forms.Button
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonChange As System.Windows.Forms.Button
    Friend WithEvents ButtonChangeAll As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
End Class
