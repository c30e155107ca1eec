<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormQuestionBank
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
        Me.LabelTests = New System.Windows.Forms.Label()
        Me.ListBoxTests = New System.Windows.Forms.ListBox()
        Me.ButtonBrowse = New System.Windows.Forms.Button()
        Me.LabelItems = New System.Windows.Forms.Label()
        Me.CheckedListBoxItems = New System.Windows.Forms.CheckedListBox()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelTests
        '
        Me.LabelTests.AutoSize = True
        Me.LabelTests.Location = New System.Drawing.Point(12, 9)
        Me.LabelTests.Name = "LabelTests"
        Me.LabelTests.TabIndex = 0
        Me.LabelTests.Text = "Tests:"
        '
        'ListBoxTests
        '
        Me.ListBoxTests.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListBoxTests.IntegralHeight = False
        Me.ListBoxTests.Location = New System.Drawing.Point(12, 28)
        Me.ListBoxTests.Name = "ListBoxTests"
        Me.ListBoxTests.Size = New System.Drawing.Size(200, 330)
        Me.ListBoxTests.TabIndex = 1
        '
        'ButtonBrowse
        '
        Me.ButtonBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonBrowse.Location = New System.Drawing.Point(12, 366)
        Me.ButtonBrowse.Name = "ButtonBrowse"
        Me.ButtonBrowse.Size = New System.Drawing.Size(96, 26)
        Me.ButtonBrowse.TabIndex = 2
        Me.ButtonBrowse.Text = "Browse..."
        '
        'LabelItems
        '
        Me.LabelItems.AutoSize = True
        Me.LabelItems.Location = New System.Drawing.Point(224, 9)
        Me.LabelItems.Name = "LabelItems"
        Me.LabelItems.TabIndex = 3
        Me.LabelItems.Text = "Check the items to add:"
        '
        'CheckedListBoxItems
        '
        Me.CheckedListBoxItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckedListBoxItems.CheckOnClick = True
        Me.CheckedListBoxItems.HorizontalScrollbar = True
        Me.CheckedListBoxItems.IntegralHeight = False
        Me.CheckedListBoxItems.Location = New System.Drawing.Point(224, 28)
        Me.CheckedListBoxItems.Name = "CheckedListBoxItems"
        Me.CheckedListBoxItems.Size = New System.Drawing.Size(448, 330)
        Me.CheckedListBoxItems.TabIndex = 4
        '
        'ButtonOk
        '
        Me.ButtonOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.Location = New System.Drawing.Point(516, 366)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(75, 26)
        Me.ButtonOk.TabIndex = 5
        Me.ButtonOk.Text = "Add"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(597, 366)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 26)
        Me.ButtonCancel.TabIndex = 6
        Me.ButtonCancel.Text = "Cancel"
        '
        'FormQuestionBank
        '
        Me.AcceptButton = Me.ButtonOk
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(684, 404)
        Me.Controls.Add(Me.LabelTests)
        Me.Controls.Add(Me.ListBoxTests)
        Me.Controls.Add(Me.ButtonBrowse)
        Me.Controls.Add(Me.LabelItems)
        Me.Controls.Add(Me.CheckedListBoxItems)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.ButtonCancel)
        Me.MinimizeBox = False
        Me.Name = "FormQuestionBank"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Question Bank"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelTests As System.Windows.Forms.Label
    Friend WithEvents ListBoxTests As System.Windows.Forms.ListBox
    Friend WithEvents ButtonBrowse As System.Windows.Forms.Button
    Friend WithEvents LabelItems As System.Windows.Forms.Label
    Friend WithEvents CheckedListBoxItems As System.Windows.Forms.CheckedListBox
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
