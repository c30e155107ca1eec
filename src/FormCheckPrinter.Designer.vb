<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormCheckPrinter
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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.MyRadButtonCopy = New ZallaLor.RalleFen.MyRadButton()
        Me.MyRadButtonDone = New ZallaLor.RalleFen.MyRadButton()
        CType(Me.MyRadButtonCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyRadButtonDone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(454, 372)
        Me.TextBox1.TabIndex = 3
        Me.TextBox1.UseWaitCursor = True
        '
        'MyRadButtonCopy
        '
        Me.MyRadButtonCopy.DisabledImage = Nothing
        Me.MyRadButtonCopy.EnabledImage = Nothing
        Me.MyRadButtonCopy.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MyRadButtonCopy.ImageName = ""
        Me.MyRadButtonCopy.ImageSize = 16
        Me.MyRadButtonCopy.IsDisabled = False
        Me.MyRadButtonCopy.Location = New System.Drawing.Point(186, 394)
        Me.MyRadButtonCopy.Name = "MyRadButtonCopy"
        Me.MyRadButtonCopy.Size = New System.Drawing.Size(140, 24)
        Me.MyRadButtonCopy.TabIndex = 2
        Me.MyRadButtonCopy.Text = "Copy to Clipboard"
        Me.MyRadButtonCopy.UseWaitCursor = True
        '
        'MyRadButtonDone
        '
        Me.MyRadButtonDone.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.MyRadButtonDone.DisabledImage = Nothing
        Me.MyRadButtonDone.EnabledImage = Nothing
        Me.MyRadButtonDone.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MyRadButtonDone.ImageName = ""
        Me.MyRadButtonDone.ImageSize = 16
        Me.MyRadButtonDone.IsDisabled = False
        Me.MyRadButtonDone.Location = New System.Drawing.Point(332, 394)
        Me.MyRadButtonDone.Name = "MyRadButtonDone"
        Me.MyRadButtonDone.Size = New System.Drawing.Size(110, 24)
        Me.MyRadButtonDone.TabIndex = 1
        Me.MyRadButtonDone.Text = "Done"
        Me.MyRadButtonDone.UseWaitCursor = True
        '
        'FormCheckPrinter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(454, 430)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.MyRadButtonCopy)
        Me.Controls.Add(Me.MyRadButtonDone)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCheckPrinter"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Printer Info"
        Me.UseWaitCursor = True
        CType(Me.MyRadButtonCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyRadButtonDone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MyRadButtonDone As MyRadButton
    Friend WithEvents MyRadButtonCopy As MyRadButton
    Friend WithEvents TextBox1 As TextBox
End Class
