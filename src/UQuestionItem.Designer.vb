<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UQuestionItem
    Inherits ZallaLor.RalleFen.UTextItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UQuestionItem))
        Me.RadLabelMarks = New MyRadLabel()
        Me.RadCheckBoxSample = New Telerik.WinControls.UI.RadCheckBox()
        Me.RadSpinEditorMarks = New Telerik.WinControls.UI.RadSpinEditor()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.RadLabelSample = New MyRadLabel()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.RadLabelMarks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCheckBoxSample, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadSpinEditorMarks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.RadLabelSample, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RapidSpell1
        '
        Me.RapidSpell1.CheckAsYouType = False
        Me.RapidSpell1.DictFilePath = ""
        Me.RapidSpell1.OptionsEnabled = False
        Me.RapidSpell1.OptionsStorageLocation = CType(2, Keyoti.RapidSpell.Options.UserOptions.StorageType)
        Me.RapidSpell1.UserDictionaryFile = ""
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.TableLayoutPanel1)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        '
        'RadLabelMarks
        '
        Me.RadLabelMarks.AutoSize = False
        Me.RadLabelMarks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadLabelMarks.Image = CType(resources.GetObject("RadLabelMarks.Image"), System.Drawing.Image)
        Me.RadLabelMarks.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.RadLabelMarks.Location = New System.Drawing.Point(3, 3)
        Me.RadLabelMarks.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.RadLabelMarks.Name = "RadLabelMarks"
        Me.RadLabelMarks.Size = New System.Drawing.Size(63, 21)
        Me.RadLabelMarks.TabIndex = 34
        Me.RadLabelMarks.Tag = "Help"
        Me.RadLabelMarks.Text = "Marks:"
        Me.RadLabelMarks.TextAlignment = System.Drawing.ContentAlignment.BottomLeft
        Me.RadLabelMarks.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'RadCheckBoxSample
        '
        Me.RadCheckBoxSample.AutoSize = False
        Me.RadCheckBoxSample.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadCheckBoxSample.Location = New System.Drawing.Point(75, 27)
        Me.RadCheckBoxSample.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.RadCheckBoxSample.Name = "RadCheckBoxSample"
        Me.RadCheckBoxSample.Size = New System.Drawing.Size(61, 24)
        Me.RadCheckBoxSample.TabIndex = 31
        Me.RadCheckBoxSample.Text = "Sample"
        '
        'RadSpinEditorMarks
        '
        Me.RadSpinEditorMarks.AutoSize = False
        Me.RadSpinEditorMarks.DecimalPlaces = 1
        Me.RadSpinEditorMarks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadSpinEditorMarks.Location = New System.Drawing.Point(0, 24)
        Me.RadSpinEditorMarks.Margin = New System.Windows.Forms.Padding(0)
        Me.RadSpinEditorMarks.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.RadSpinEditorMarks.Name = "RadSpinEditorMarks"
        Me.RadSpinEditorMarks.Size = New System.Drawing.Size(69, 30)
        Me.RadSpinEditorMarks.TabIndex = 30
        Me.RadSpinEditorMarks.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.RadLabelMarks, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RadCheckBoxSample, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.RadSpinEditorMarks, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.RadLabelSample, 2, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(16, 46)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(165, 66)
        Me.TableLayoutPanel1.TabIndex = 39
        '
        'RadLabelSample
        '
        Me.RadLabelSample.AutoSize = False
        Me.RadLabelSample.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadLabelSample.Image = CType(resources.GetObject("RadLabelSample.Image"), System.Drawing.Image)
        Me.RadLabelSample.Location = New System.Drawing.Point(142, 27)
        Me.RadLabelSample.Name = "RadLabelSample"
        Me.RadLabelSample.Size = New System.Drawing.Size(20, 24)
        Me.RadLabelSample.TabIndex = 35
        Me.RadLabelSample.Tag = "Help"
        '
        'UQuestionItem
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UQuestionItem"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.RadLabelMarks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCheckBoxSample, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadSpinEditorMarks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.RadLabelSample, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RadLabelMarks As MyRadLabel
    Friend WithEvents RadCheckBoxSample As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents RadSpinEditorMarks As Telerik.WinControls.UI.RadSpinEditor
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents RadLabelSample As MyRadLabel
End Class
