<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UQuestionItem2
    Inherits ZallaLor.RalleFen.UQuestionItem

    'UserControl overrides dispose to clean up the component list.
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
        Me.SuspendLayout()
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Size = New System.Drawing.Size(506, 898)
        '
        'RapidSpell1
        '
        Me.RapidSpell1.OptionsEnabled = False
        Me.RapidSpell1.OptionsStorageLocation = Global.Keyoti.RapidSpell.Options.UserOptions.StorageType.Registry
        '
        'UQuestionItem2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UQuestionItem2"
        Me.ResumeLayout(False)

    End Sub

End Class
