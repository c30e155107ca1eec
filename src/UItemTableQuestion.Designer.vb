<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UItemTableQuestion
    Inherits UQuestionItem1

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
                ' DataColumns, DataRows and DataCells are left alone: Update has handed them to the item.
                If Not ArrayTableCells Is Nothing Then ArrayTableCells.Dispose()
                If Not MyRichTextBox Is Nothing Then MyRichTextBox.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelTable As Telerik.WinControls.UI.RadLabel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LabelTable = New Telerik.WinControls.UI.RadLabel()
        Me.TableLayoutPanelTable = New ZallaLor.RalleFen.MyTableLayoutPanel()
        Me.ButtonEditTable = New ZallaLor.RalleFen.MyRadButton()
        Me.MyRadButtonAutoSizeCols = New ZallaLor.RalleFen.MyRadButton()
        Me.MyRadButtonAutoSizeRows = New ZallaLor.RalleFen.MyRadButton()
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanelBase.SuspendLayout()
        CType(Me.LabelTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEditTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyRadButtonAutoSizeCols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyRadButtonAutoSizeRows, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPanelBase
        '
        Me.RadPanelBase.Controls.Add(Me.MyRadButtonAutoSizeRows)
        Me.RadPanelBase.Controls.Add(Me.MyRadButtonAutoSizeCols)
        Me.RadPanelBase.Controls.Add(Me.ButtonEditTable)
        Me.RadPanelBase.Controls.Add(Me.TableLayoutPanelTable)
        Me.RadPanelBase.Controls.Add(Me.LabelTable)
        Me.RadPanelBase.RootElement.EnableElementShadow = False
        Me.RadPanelBase.Size = New System.Drawing.Size(510, 896)
        Me.RadPanelBase.Controls.SetChildIndex(Me.LabelTable, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.TableLayoutPanelTable, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.ButtonEditTable, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.MyRadButtonAutoSizeCols, 0)
        Me.RadPanelBase.Controls.SetChildIndex(Me.MyRadButtonAutoSizeRows, 0)
        '
        'LabelTable
        '
        Me.LabelTable.Location = New System.Drawing.Point(16, 308)
        Me.LabelTable.Name = "LabelTable"
        Me.LabelTable.Size = New System.Drawing.Size(280, 18)
        Me.LabelTable.TabIndex = 7
        Me.LabelTable.Text = "Table (cells of answer columns are the answers):"
        '
        'TableLayoutPanelTable
        '
        Me.TableLayoutPanelTable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelTable.AutoSize = True
        Me.TableLayoutPanelTable.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelTable.BlockResizeEvent = True
        Me.TableLayoutPanelTable.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanelTable.ColumnCount = 1
        Me.TableLayoutPanelTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTable.Location = New System.Drawing.Point(16, 366)
        Me.TableLayoutPanelTable.MyTableWidth = 0
        Me.TableLayoutPanelTable.Name = "TableLayoutPanelTable"
        Me.TableLayoutPanelTable.RowCount = 1
        Me.TableLayoutPanelTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTable.Size = New System.Drawing.Size(462, 52)
        Me.TableLayoutPanelTable.SplitterSize = 6
        Me.TableLayoutPanelTable.TabIndex = 24
        Me.TableLayoutPanelTable.TabStop = True
        '
        'ButtonEditTable
        '
        Me.ButtonEditTable.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonEditTable.DisabledImage = Nothing
        Me.ButtonEditTable.EnabledImage = Nothing
        Me.ButtonEditTable.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonEditTable.ImageName = ""
        Me.ButtonEditTable.ImageSize = 16
        Me.ButtonEditTable.IsDisabled = False
        Me.ButtonEditTable.Location = New System.Drawing.Point(16, 334)
        Me.ButtonEditTable.Name = "ButtonEditTable"
        Me.ButtonEditTable.Size = New System.Drawing.Size(88, 23)
        Me.ButtonEditTable.TabIndex = 21
        Me.ButtonEditTable.Text = "&Edit Table"
        '
        'MyRadButtonAutoSizeCols
        '
        Me.MyRadButtonAutoSizeCols.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.MyRadButtonAutoSizeCols.DisabledImage = Nothing
        Me.MyRadButtonAutoSizeCols.EnabledImage = Nothing
        Me.MyRadButtonAutoSizeCols.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MyRadButtonAutoSizeCols.ImageName = ""
        Me.MyRadButtonAutoSizeCols.ImageSize = 16
        Me.MyRadButtonAutoSizeCols.IsDisabled = False
        Me.MyRadButtonAutoSizeCols.Location = New System.Drawing.Point(110, 334)
        Me.MyRadButtonAutoSizeCols.Name = "MyRadButtonAutoSizeCols"
        Me.MyRadButtonAutoSizeCols.Size = New System.Drawing.Size(123, 23)
        Me.MyRadButtonAutoSizeCols.TabIndex = 22
        Me.MyRadButtonAutoSizeCols.Text = "Auto-size &Columns"
        '
        'MyRadButtonAutoSizeRows
        '
        Me.MyRadButtonAutoSizeRows.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.MyRadButtonAutoSizeRows.DisabledImage = Nothing
        Me.MyRadButtonAutoSizeRows.EnabledImage = Nothing
        Me.MyRadButtonAutoSizeRows.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MyRadButtonAutoSizeRows.ImageName = ""
        Me.MyRadButtonAutoSizeRows.ImageSize = 16
        Me.MyRadButtonAutoSizeRows.IsDisabled = False
        Me.MyRadButtonAutoSizeRows.Location = New System.Drawing.Point(239, 334)
        Me.MyRadButtonAutoSizeRows.Name = "MyRadButtonAutoSizeRows"
        Me.MyRadButtonAutoSizeRows.Size = New System.Drawing.Size(123, 23)
        Me.MyRadButtonAutoSizeRows.TabIndex = 23
        Me.MyRadButtonAutoSizeRows.Text = "Auto-size &Rows"
        '
        'UItemTableQuestion
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Name = "UItemTableQuestion"
        CType(Me.RadPanelBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanelBase.ResumeLayout(False)
        Me.RadPanelBase.PerformLayout()
        CType(Me.LabelTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEditTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyRadButtonAutoSizeCols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyRadButtonAutoSizeRows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelTable As MyTableLayoutPanel
    Friend WithEvents ButtonEditTable As MyRadButton
    Friend WithEvents MyRadButtonAutoSizeCols As MyRadButton
    Friend WithEvents MyRadButtonAutoSizeRows As MyRadButton

End Class
