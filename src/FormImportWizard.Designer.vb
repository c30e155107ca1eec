<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormImportWizard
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
        Me.LabelFile = New System.Windows.Forms.Label()
        Me.TextBoxFile = New System.Windows.Forms.TextBox()
        Me.ButtonBrowse = New System.Windows.Forms.Button()
        Me.LabelDelimiter = New System.Windows.Forms.Label()
        Me.ComboBoxDelimiter = New System.Windows.Forms.ComboBox()
        Me.CheckBoxHeadings = New System.Windows.Forms.CheckBox()
        Me.LabelLayout = New System.Windows.Forms.Label()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelFile
        '
        Me.LabelFile.AutoSize = True
        Me.LabelFile.Location = New System.Drawing.Point(12, 15)
        Me.LabelFile.Name = "LabelFile"
        Me.LabelFile.TabIndex = 0
        Me.LabelFile.Text = "&File:"
        '
        'TextBoxFile
        '
        Me.TextBoxFile.Location = New System.Drawing.Point(90, 12)
        Me.TextBoxFile.Name = "TextBoxFile"
        Me.TextBoxFile.Size = New System.Drawing.Size(250, 23)
        Me.TextBoxFile.TabIndex = 1
        '
        'ButtonBrowse
        '
        Me.ButtonBrowse.Location = New System.Drawing.Point(346, 11)
        Me.ButtonBrowse.Name = "ButtonBrowse"
        Me.ButtonBrowse.Size = New System.Drawing.Size(86, 25)
        Me.ButtonBrowse.TabIndex = 2
        Me.ButtonBrowse.Text = "&Browse..."
        '
        'LabelDelimiter
        '
        Me.LabelDelimiter.AutoSize = True
        Me.LabelDelimiter.Location = New System.Drawing.Point(12, 48)
        Me.LabelDelimiter.Name = "LabelDelimiter"
        Me.LabelDelimiter.TabIndex = 3
        Me.LabelDelimiter.Text = "&Delimiter:"
        '
        'ComboBoxDelimiter
        '
        Me.ComboBoxDelimiter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDelimiter.Items.AddRange(New Object() {"Tab", "Pipe (|)", "Comma (,)", "Semi Colon (;)", "At (@)", "Tilda (~)"})
        Me.ComboBoxDelimiter.Location = New System.Drawing.Point(90, 45)
        Me.ComboBoxDelimiter.Name = "ComboBoxDelimiter"
        Me.ComboBoxDelimiter.Size = New System.Drawing.Size(150, 23)
        Me.ComboBoxDelimiter.TabIndex = 4
        '
        'CheckBoxHeadings
        '
        Me.CheckBoxHeadings.AutoSize = True
        Me.CheckBoxHeadings.Location = New System.Drawing.Point(90, 78)
        Me.CheckBoxHeadings.Name = "CheckBoxHeadings"
        Me.CheckBoxHeadings.TabIndex = 5
        Me.CheckBoxHeadings.Text = "First line holds column &headings"
        '
        'LabelLayout
        '
        Me.LabelLayout.Location = New System.Drawing.Point(12, 108)
        Me.LabelLayout.Name = "LabelLayout"
        Me.LabelLayout.Size = New System.Drawing.Size(420, 64)
        Me.LabelLayout.TabIndex = 6
        Me.LabelLayout.Text = "One question a line: the question, its choices, then the letter of the correct choice." & ControlChars.NewLine & "Example: Which planet has the moon Ganymede?,Saturn,Jupiter,Neptune,B"
        '
        'ButtonOk
        '
        Me.ButtonOk.Location = New System.Drawing.Point(226, 182)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(100, 25)
        Me.ButtonOk.TabIndex = 7
        Me.ButtonOk.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(332, 182)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(100, 25)
        Me.ButtonCancel.TabIndex = 8
        Me.ButtonCancel.Text = "Cancel"
        '
        'FormImportWizard
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(444, 219)
        Me.Controls.Add(Me.LabelFile)
        Me.Controls.Add(Me.TextBoxFile)
        Me.Controls.Add(Me.ButtonBrowse)
        Me.Controls.Add(Me.LabelDelimiter)
        Me.Controls.Add(Me.ComboBoxDelimiter)
        Me.Controls.Add(Me.CheckBoxHeadings)
        Me.Controls.Add(Me.LabelLayout)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormImportWizard"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import Multiple-Choice Questions"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelFile As System.Windows.Forms.Label
    Friend WithEvents TextBoxFile As System.Windows.Forms.TextBox
    Friend WithEvents ButtonBrowse As System.Windows.Forms.Button
    Friend WithEvents LabelDelimiter As System.Windows.Forms.Label
    Friend WithEvents ComboBoxDelimiter As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxHeadings As System.Windows.Forms.CheckBox
    Friend WithEvents LabelLayout As System.Windows.Forms.Label
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
