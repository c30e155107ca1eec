<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class TestDoc
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.RadPageView1 = New Telerik.WinControls.UI.RadPageView()
        Me.PageDesignView = New Telerik.WinControls.UI.RadPageViewPage()
        Me.PageDocumentView = New Telerik.WinControls.UI.RadPageViewPage()
        Me.PageAnswerSheetView = New Telerik.WinControls.UI.RadPageViewPage()
        Me.PageSolutionView = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadPageView1
        '
        Me.RadPageView1.Controls.Add(Me.PageDesignView)
        Me.RadPageView1.Controls.Add(Me.PageDocumentView)
        Me.RadPageView1.Controls.Add(Me.PageAnswerSheetView)
        Me.RadPageView1.Controls.Add(Me.PageSolutionView)
        Me.RadPageView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPageView1.Location = New System.Drawing.Point(0, 0)
        Me.RadPageView1.Margin = New System.Windows.Forms.Padding(0)
        Me.RadPageView1.Name = "RadPageView1"
        Me.RadPageView1.SelectedPage = Me.PageDesignView
        Me.RadPageView1.ShowItemToolTips = False
        Me.RadPageView1.Size = New System.Drawing.Size(886, 602)
        Me.RadPageView1.TabIndex = 1
        CType(Me.RadPageView1.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).StripButtons = CType(-1, Telerik.WinControls.UI.StripViewButtons)
        CType(Me.RadPageView1.GetChildAt(0).GetChildAt(1), Telerik.WinControls.UI.RadPageViewContentAreaElement).BorderWidth = 0.0!
        '
        'PageDesignView
        '
        Me.PageDesignView.ItemSize = New System.Drawing.SizeF(78.0!, 28.0!)
        Me.PageDesignView.Location = New System.Drawing.Point(9, 36)
        Me.PageDesignView.Name = "PageDesignView"
        Me.PageDesignView.Size = New System.Drawing.Size(867, 556)
        Me.PageDesignView.Text = "Design View"
        '
        'PageDocumentView
        '
        Me.PageDocumentView.ItemSize = New System.Drawing.SizeF(95.0!, 28.0!)
        Me.PageDocumentView.Location = New System.Drawing.Point(5, 31)
        Me.PageDocumentView.Name = "PageDocumentView"
        Me.PageDocumentView.Size = New System.Drawing.Size(390, 264)
        Me.PageDocumentView.Text = "Document View"
        '
        'PageAnswerSheetView
        '
        Me.PageAnswerSheetView.ItemSize = New System.Drawing.SizeF(111.0!, 28.0!)
        Me.PageAnswerSheetView.Location = New System.Drawing.Point(5, 34)
        Me.PageAnswerSheetView.Name = "PageAnswerSheetView"
        Me.PageAnswerSheetView.Size = New System.Drawing.Size(876, 563)
        Me.PageAnswerSheetView.Text = "Answer Sheet View"
        '
        'PageSolutionView
        '
        Me.PageSolutionView.ItemSize = New System.Drawing.SizeF(85.0!, 28.0!)
        Me.PageSolutionView.Location = New System.Drawing.Point(5, 34)
        Me.PageSolutionView.Name = "PageSolutionView"
        Me.PageSolutionView.Size = New System.Drawing.Size(876, 563)
        Me.PageSolutionView.Text = "Solution View"
        '
        'Timer1
        '
        '
        'TestDoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.RadPageView1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "TestDoc"
        Me.Size = New System.Drawing.Size(886, 602)
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadPageView1 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents PageDesignView As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents PageDocumentView As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents PageAnswerSheetView As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents PageSolutionView As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
