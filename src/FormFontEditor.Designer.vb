<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormFontEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.LabelFont = New Telerik.WinControls.UI.RadLabel()
        Me.ListBoxFonts = New System.Windows.Forms.ListBox()
        Me.LabelSize = New Telerik.WinControls.UI.RadLabel()
        Me.RadSpinEditorSize = New Telerik.WinControls.UI.RadSpinEditor()
        Me.CheckBoxBold = New Telerik.WinControls.UI.RadCheckBox()
        Me.CheckBoxItalic = New Telerik.WinControls.UI.RadCheckBox()
        Me.CheckBoxUnderline = New Telerik.WinControls.UI.RadCheckBox()
        Me.CheckBoxStrikeout = New Telerik.WinControls.UI.RadCheckBox()
        Me.LabelPreview = New System.Windows.Forms.Label()
        Me.ButtonOk = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonCancel = New ZallaLor.RalleFen.MyRadButton()
        CType(Me.LabelFont, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadSpinEditorSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxBold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxItalic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxUnderline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBoxStrikeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelFont
        '
        Me.LabelFont.Location = New System.Drawing.Point(12, 12)
        Me.LabelFont.Size = New System.Drawing.Size(40, 18)
        Me.LabelFont.Text = "Font:"
        Me.LabelFont.Name = "LabelFont"
        '
        'ListBoxFonts
        '
        Me.ListBoxFonts.Location = New System.Drawing.Point(12, 34)
        Me.ListBoxFonts.Size = New System.Drawing.Size(240, 150)
        Me.ListBoxFonts.IntegralHeight = False
        Me.ListBoxFonts.TabIndex = 0
        Me.ListBoxFonts.Name = "ListBoxFonts"
        '
        'LabelSize
        '
        Me.LabelSize.Location = New System.Drawing.Point(266, 12)
        Me.LabelSize.Size = New System.Drawing.Size(40, 18)
        Me.LabelSize.Text = "Size:"
        Me.LabelSize.Name = "LabelSize"
        '
        'RadSpinEditorSize
        '
        Me.RadSpinEditorSize.Location = New System.Drawing.Point(266, 34)
        Me.RadSpinEditorSize.Size = New System.Drawing.Size(80, 21)
        Me.RadSpinEditorSize.DecimalPlaces = 1
        Me.RadSpinEditorSize.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.RadSpinEditorSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RadSpinEditorSize.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.RadSpinEditorSize.TabIndex = 1
        Me.RadSpinEditorSize.Name = "RadSpinEditorSize"
        '
        'CheckBoxBold
        '
        Me.CheckBoxBold.Location = New System.Drawing.Point(12, 196)
        Me.CheckBoxBold.Size = New System.Drawing.Size(80, 18)
        Me.CheckBoxBold.Text = "Bold"
        Me.CheckBoxBold.TabIndex = 3
        Me.CheckBoxBold.Name = "CheckBoxBold"
        '
        'CheckBoxItalic
        '
        Me.CheckBoxItalic.Location = New System.Drawing.Point(96, 196)
        Me.CheckBoxItalic.Size = New System.Drawing.Size(80, 18)
        Me.CheckBoxItalic.Text = "Italic"
        Me.CheckBoxItalic.TabIndex = 3
        Me.CheckBoxItalic.Name = "CheckBoxItalic"
        '
        'CheckBoxUnderline
        '
        Me.CheckBoxUnderline.Location = New System.Drawing.Point(180, 196)
        Me.CheckBoxUnderline.Size = New System.Drawing.Size(80, 18)
        Me.CheckBoxUnderline.Text = "Underline"
        Me.CheckBoxUnderline.TabIndex = 3
        Me.CheckBoxUnderline.Name = "CheckBoxUnderline"
        '
        'CheckBoxStrikeout
        '
        Me.CheckBoxStrikeout.Location = New System.Drawing.Point(264, 196)
        Me.CheckBoxStrikeout.Size = New System.Drawing.Size(80, 18)
        Me.CheckBoxStrikeout.Text = "Strikeout"
        Me.CheckBoxStrikeout.TabIndex = 3
        Me.CheckBoxStrikeout.Name = "CheckBoxStrikeout"
        '
        'LabelPreview
        '
        Me.LabelPreview.Location = New System.Drawing.Point(12, 224)
        Me.LabelPreview.Size = New System.Drawing.Size(400, 50)
        Me.LabelPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPreview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelPreview.Text = "AaBbYyZz"
        Me.LabelPreview.Name = "LabelPreview"
        '
        'ButtonOk
        '
        Me.ButtonOk.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonOk.Location = New System.Drawing.Point(228, 288)
        Me.ButtonOk.Size = New System.Drawing.Size(88, 24)
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.TabIndex = 4
        Me.ButtonOk.Name = "ButtonOk"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonCancel.Location = New System.Drawing.Point(324, 288)
        Me.ButtonCancel.Size = New System.Drawing.Size(88, 24)
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.TabIndex = 5
        Me.ButtonCancel.Name = "ButtonCancel"
        '
        'FormFontEditor
        '
        Me.AcceptButton = Me.ButtonOk
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(424, 324)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Font"
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.LabelPreview)
        Me.Controls.Add(Me.CheckBoxStrikeout)
        Me.Controls.Add(Me.CheckBoxUnderline)
        Me.Controls.Add(Me.CheckBoxItalic)
        Me.Controls.Add(Me.CheckBoxBold)
        Me.Controls.Add(Me.RadSpinEditorSize)
        Me.Controls.Add(Me.LabelSize)
        Me.Controls.Add(Me.ListBoxFonts)
        Me.Controls.Add(Me.LabelFont)
        Me.Name = "FormFontEditor"
        CType(Me.LabelFont, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadSpinEditorSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxBold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxItalic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxUnderline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBoxStrikeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonCancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelFont As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ListBoxFonts As System.Windows.Forms.ListBox
    Friend WithEvents LabelSize As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadSpinEditorSize As Telerik.WinControls.UI.RadSpinEditor
    Friend WithEvents CheckBoxBold As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents CheckBoxItalic As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents CheckBoxUnderline As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents CheckBoxStrikeout As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents LabelPreview As System.Windows.Forms.Label
    Friend WithEvents ButtonOk As ZallaLor.RalleFen.MyRadButton
    Friend WithEvents ButtonCancel As ZallaLor.RalleFen.MyRadButton
End Class
