<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCustomActivation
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
        Me.LabelActivate = New System.Windows.Forms.Label()
        Me.RadSpinEditorValue = New Telerik.WinControls.UI.RadSpinEditor()
        Me.LabelUnit = New System.Windows.Forms.Label()
        Me.GroupBoxValue = New System.Windows.Forms.GroupBox()
        Me.RadRadioButtonValueAsNumber = New Telerik.WinControls.UI.RadRadioButton()
        Me.RadRadioButtonValueAsPercent = New Telerik.WinControls.UI.RadRadioButton()
        Me.GroupBoxSelection = New System.Windows.Forms.GroupBox()
        Me.RadRadioButtonSelectionOrdered = New Telerik.WinControls.UI.RadRadioButton()
        Me.RadRadioButtonSelectionRandom = New Telerik.WinControls.UI.RadRadioButton()
        Me.LabelColumn = New System.Windows.Forms.Label()
        Me.ComboBoxColumn = New System.Windows.Forms.ComboBox()
        Me.CheckedListBoxValues = New System.Windows.Forms.CheckedListBox()
        Me.GroupBoxSpread = New System.Windows.Forms.GroupBox()
        Me.RadRadioButtonBalancedTotal = New Telerik.WinControls.UI.RadRadioButton()
        Me.RadRadioButtonFromEach = New Telerik.WinControls.UI.RadRadioButton()
        Me.ButtonOk = New ZallaLor.RalleFen.MyRadButton()
        Me.ButtonCancel = New ZallaLor.RalleFen.MyRadButton()
        Me.GroupBoxValue.SuspendLayout()
        Me.GroupBoxSelection.SuspendLayout()
        Me.GroupBoxSpread.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelActivate
        '
        Me.LabelActivate.AutoSize = True
        Me.LabelActivate.Location = New System.Drawing.Point(12, 15)
        Me.LabelActivate.Name = "LabelActivate"
        Me.LabelActivate.Text = "Activate"
        '
        'RadSpinEditorValue
        '
        Me.RadSpinEditorValue.Location = New System.Drawing.Point(80, 12)
        Me.RadSpinEditorValue.Size = New System.Drawing.Size(70, 21)
        Me.RadSpinEditorValue.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.RadSpinEditorValue.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RadSpinEditorValue.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.RadSpinEditorValue.TabIndex = 0
        Me.RadSpinEditorValue.Name = "RadSpinEditorValue"
        '
        'LabelUnit
        '
        Me.LabelUnit.AutoSize = True
        Me.LabelUnit.Location = New System.Drawing.Point(156, 15)
        Me.LabelUnit.Name = "LabelUnit"
        Me.LabelUnit.Text = "items"
        '
        'GroupBoxValue
        '
        Me.GroupBoxValue.Controls.Add(Me.RadRadioButtonValueAsNumber)
        Me.GroupBoxValue.Controls.Add(Me.RadRadioButtonValueAsPercent)
        Me.GroupBoxValue.Location = New System.Drawing.Point(12, 44)
        Me.GroupBoxValue.Name = "GroupBoxValue"
        Me.GroupBoxValue.Size = New System.Drawing.Size(336, 50)
        Me.GroupBoxValue.TabIndex = 1
        Me.GroupBoxValue.Text = "The value is"
        '
        'RadRadioButtonValueAsNumber
        '
        Me.RadRadioButtonValueAsNumber.Location = New System.Drawing.Point(12, 22)
        Me.RadRadioButtonValueAsNumber.Name = "RadRadioButtonValueAsNumber"
        Me.RadRadioButtonValueAsNumber.TabIndex = 0
        Me.RadRadioButtonValueAsNumber.Text = "A number of items"
        Me.RadRadioButtonValueAsNumber.IsChecked = True
        '
        'RadRadioButtonValueAsPercent
        '
        Me.RadRadioButtonValueAsPercent.Location = New System.Drawing.Point(170, 22)
        Me.RadRadioButtonValueAsPercent.Name = "RadRadioButtonValueAsPercent"
        Me.RadRadioButtonValueAsPercent.TabIndex = 1
        Me.RadRadioButtonValueAsPercent.Text = "A percent of items"
        '
        'GroupBoxSelection
        '
        Me.GroupBoxSelection.Controls.Add(Me.RadRadioButtonSelectionOrdered)
        Me.GroupBoxSelection.Controls.Add(Me.RadRadioButtonSelectionRandom)
        Me.GroupBoxSelection.Location = New System.Drawing.Point(12, 100)
        Me.GroupBoxSelection.Name = "GroupBoxSelection"
        Me.GroupBoxSelection.Size = New System.Drawing.Size(336, 50)
        Me.GroupBoxSelection.TabIndex = 2
        Me.GroupBoxSelection.Text = "Choose the items"
        '
        'RadRadioButtonSelectionOrdered
        '
        Me.RadRadioButtonSelectionOrdered.Location = New System.Drawing.Point(12, 22)
        Me.RadRadioButtonSelectionOrdered.Name = "RadRadioButtonSelectionOrdered"
        Me.RadRadioButtonSelectionOrdered.TabIndex = 0
        Me.RadRadioButtonSelectionOrdered.Text = "In grid order"
        '
        'RadRadioButtonSelectionRandom
        '
        Me.RadRadioButtonSelectionRandom.Location = New System.Drawing.Point(170, 22)
        Me.RadRadioButtonSelectionRandom.Name = "RadRadioButtonSelectionRandom"
        Me.RadRadioButtonSelectionRandom.TabIndex = 1
        Me.RadRadioButtonSelectionRandom.Text = "At random"
        Me.RadRadioButtonSelectionRandom.IsChecked = True
        '
        'LabelColumn
        '
        Me.LabelColumn.AutoSize = True
        Me.LabelColumn.Location = New System.Drawing.Point(12, 160)
        Me.LabelColumn.Name = "LabelColumn"
        Me.LabelColumn.Text = "Only items with the checked values of"
        '
        'ComboBoxColumn
        '
        Me.ComboBoxColumn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxColumn.Items.AddRange(New Object() {"(All items shown)", "Level", "Category", "Group", "Objective", "Standard", "Tag 1", "Tag 2", "Tag 3", "Type"})
        Me.ComboBoxColumn.Location = New System.Drawing.Point(12, 180)
        Me.ComboBoxColumn.Name = "ComboBoxColumn"
        Me.ComboBoxColumn.Size = New System.Drawing.Size(336, 23)
        Me.ComboBoxColumn.TabIndex = 3
        '
        'CheckedListBoxValues
        '
        Me.CheckedListBoxValues.CheckOnClick = True
        Me.CheckedListBoxValues.DisplayMember = "Value"
        Me.CheckedListBoxValues.IntegralHeight = False
        Me.CheckedListBoxValues.Location = New System.Drawing.Point(12, 209)
        Me.CheckedListBoxValues.Name = "CheckedListBoxValues"
        Me.CheckedListBoxValues.Size = New System.Drawing.Size(336, 110)
        Me.CheckedListBoxValues.TabIndex = 4
        '
        'GroupBoxSpread
        '
        Me.GroupBoxSpread.Controls.Add(Me.RadRadioButtonBalancedTotal)
        Me.GroupBoxSpread.Controls.Add(Me.RadRadioButtonFromEach)
        Me.GroupBoxSpread.Location = New System.Drawing.Point(12, 325)
        Me.GroupBoxSpread.Name = "GroupBoxSpread"
        Me.GroupBoxSpread.Size = New System.Drawing.Size(336, 50)
        Me.GroupBoxSpread.TabIndex = 5
        Me.GroupBoxSpread.Text = "Take the value"
        '
        'RadRadioButtonBalancedTotal
        '
        Me.RadRadioButtonBalancedTotal.Location = New System.Drawing.Point(12, 22)
        Me.RadRadioButtonBalancedTotal.Name = "RadRadioButtonBalancedTotal"
        Me.RadRadioButtonBalancedTotal.TabIndex = 0
        Me.RadRadioButtonBalancedTotal.Text = "In total, balanced over them"
        Me.RadRadioButtonBalancedTotal.IsChecked = True
        '
        'RadRadioButtonFromEach
        '
        Me.RadRadioButtonFromEach.Location = New System.Drawing.Point(240, 22)
        Me.RadRadioButtonFromEach.Name = "RadRadioButtonFromEach"
        Me.RadRadioButtonFromEach.TabIndex = 1
        Me.RadRadioButtonFromEach.Text = "From each"
        '
        'ButtonOk
        '
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.Location = New System.Drawing.Point(122, 388)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOk.TabIndex = 6
        Me.ButtonOk.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(238, 388)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(110, 24)
        Me.ButtonCancel.TabIndex = 7
        Me.ButtonCancel.Text = "Cancel"
        '
        'FormCustomActivation
        '
        Me.AcceptButton = Me.ButtonOk
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(360, 424)
        Me.Controls.Add(Me.LabelActivate)
        Me.Controls.Add(Me.RadSpinEditorValue)
        Me.Controls.Add(Me.LabelUnit)
        Me.Controls.Add(Me.GroupBoxValue)
        Me.Controls.Add(Me.GroupBoxSelection)
        Me.Controls.Add(Me.LabelColumn)
        Me.Controls.Add(Me.ComboBoxColumn)
        Me.Controls.Add(Me.CheckedListBoxValues)
        Me.Controls.Add(Me.GroupBoxSpread)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCustomActivation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Custom Activation"
        Me.GroupBoxValue.ResumeLayout(False)
        Me.GroupBoxSelection.ResumeLayout(False)
        Me.GroupBoxSpread.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelActivate As System.Windows.Forms.Label
    Friend WithEvents RadSpinEditorValue As Telerik.WinControls.UI.RadSpinEditor
    Friend WithEvents LabelUnit As System.Windows.Forms.Label
    Friend WithEvents GroupBoxValue As System.Windows.Forms.GroupBox
    Friend WithEvents RadRadioButtonValueAsNumber As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents RadRadioButtonValueAsPercent As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents GroupBoxSelection As System.Windows.Forms.GroupBox
    Friend WithEvents RadRadioButtonSelectionOrdered As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents RadRadioButtonSelectionRandom As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents LabelColumn As System.Windows.Forms.Label
    Friend WithEvents ComboBoxColumn As System.Windows.Forms.ComboBox
    Friend WithEvents CheckedListBoxValues As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBoxSpread As System.Windows.Forms.GroupBox
    Friend WithEvents RadRadioButtonBalancedTotal As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents RadRadioButtonFromEach As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents ButtonOk As ZallaLor.RalleFen.MyRadButton
    Friend WithEvents ButtonCancel As ZallaLor.RalleFen.MyRadButton
End Class
