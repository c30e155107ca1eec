<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UItemChecklist
    Inherits UQuestionItemRows

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
                If ArrayItemsTextBox IsNot Nothing Then ArrayItemsTextBox.Dispose()
                If ArrayButtonChecked IsNot Nothing Then ArrayButtonChecked.Dispose()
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
        Me.ButtonRandomize = New ZallaLor.RalleFen.MyRadButton()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.ButtonRandomize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.ButtonRandomize)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonRandomize, 0)
        '
        'LabelItems
        '
        Me.LabelItems.Text = "Checklist items:"
        '
        'ButtonRandomize
        '
        Me.ButtonRandomize.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonRandomize.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonRandomize.ImageName = ""
        Me.ButtonRandomize.ImageSize = 16
        Me.ButtonRandomize.Location = New System.Drawing.Point(136, 306)
        Me.ButtonRandomize.Name = "ButtonRandomize"
        Me.ButtonRandomize.Size = New System.Drawing.Size(88, 23)
        Me.ButtonRandomize.TabIndex = 21
        Me.ButtonRandomize.Text = "&Randomize"
        '
        'UItemChecklist
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemChecklist"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.ButtonRandomize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ButtonRandomize As MyRadButton
End Class
