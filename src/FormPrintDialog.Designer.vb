<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormPrintDialog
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupBoxDocument = New System.Windows.Forms.GroupBox()
        Me.ComboBoxDocumentPrinter = New System.Windows.Forms.ComboBox()
        Me.NumericUpDownDocumentCopies = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownDocumentKeyCopies = New System.Windows.Forms.NumericUpDown()
        Me.RadDropDownListDocumentPages = New System.Windows.Forms.ComboBox()
        Me.NumericUpDownDocumentFromPage = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownDocumentToPage = New System.Windows.Forms.NumericUpDown()
        Me.RadDropDownListDocumentCollating = New System.Windows.Forms.ComboBox()
        Me.GroupBoxAnswerSheet = New System.Windows.Forms.GroupBox()
        Me.ComboBoxAnswerSheetPrinter = New System.Windows.Forms.ComboBox()
        Me.NumericUpDownAnswerSheetCopies = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownAnswerSheetKeyCopies = New System.Windows.Forms.NumericUpDown()
        Me.RadDropDownListAnswerSheetPages = New System.Windows.Forms.ComboBox()
        Me.NumericUpDownAnswerSheetFromPage = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownAnswerSheetToPage = New System.Windows.Forms.NumericUpDown()
        Me.RadDropDownListAnswerSheetCollating = New System.Windows.Forms.ComboBox()
        Me.GroupBoxSolution = New System.Windows.Forms.GroupBox()
        Me.ComboBoxSolutionPrinter = New System.Windows.Forms.ComboBox()
        Me.NumericUpDownSolutionCopies = New System.Windows.Forms.NumericUpDown()
        Me.RadDropDownListSolutionPages = New System.Windows.Forms.ComboBox()
        Me.NumericUpDownSolutionFromPage = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownSolutionToPage = New System.Windows.Forms.NumericUpDown()
        Me.RadDropDownListSolutionCollating = New System.Windows.Forms.ComboBox()
        Me.LabelPrintJobs = New System.Windows.Forms.Label()
        Me.RadSpinEditorPrintJobs = New System.Windows.Forms.NumericUpDown()
        Me.RadCheckBoxRandomize = New System.Windows.Forms.CheckBox()
        Me.LabelTestVersion = New System.Windows.Forms.Label()
        Me.CheckBoxSaveCopySettings = New System.Windows.Forms.CheckBox()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'GroupBoxDocument, GroupBoxAnswerSheet, GroupBoxSolution
        '
        LayOutPart(Me.GroupBoxDocument, "Test Document", 12, Me.ComboBoxDocumentPrinter, Me.NumericUpDownDocumentCopies, Me.NumericUpDownDocumentKeyCopies,
                   Me.RadDropDownListDocumentPages, Me.NumericUpDownDocumentFromPage, Me.NumericUpDownDocumentToPage, Me.RadDropDownListDocumentCollating)
        LayOutPart(Me.GroupBoxAnswerSheet, "Answer Sheet", 276, Me.ComboBoxAnswerSheetPrinter, Me.NumericUpDownAnswerSheetCopies, Me.NumericUpDownAnswerSheetKeyCopies,
                   Me.RadDropDownListAnswerSheetPages, Me.NumericUpDownAnswerSheetFromPage, Me.NumericUpDownAnswerSheetToPage, Me.RadDropDownListAnswerSheetCollating)
        LayOutPart(Me.GroupBoxSolution, "Solution", 540, Me.ComboBoxSolutionPrinter, Me.NumericUpDownSolutionCopies, Nothing,
                   Me.RadDropDownListSolutionPages, Me.NumericUpDownSolutionFromPage, Me.NumericUpDownSolutionToPage, Me.RadDropDownListSolutionCollating)
        '
        'LabelPrintJobs
        '
        Me.LabelPrintJobs.Location = New System.Drawing.Point(12, 232)
        Me.LabelPrintJobs.Size = New System.Drawing.Size(80, 20)
        Me.LabelPrintJobs.Text = "Print jobs:"
        Me.LabelPrintJobs.Name = "LabelPrintJobs"
        '
        'RadSpinEditorPrintJobs
        '
        Me.RadSpinEditorPrintJobs.Location = New System.Drawing.Point(96, 230)
        Me.RadSpinEditorPrintJobs.Size = New System.Drawing.Size(60, 20)
        Me.RadSpinEditorPrintJobs.Minimum = 1
        Me.RadSpinEditorPrintJobs.Maximum = 99
        Me.RadSpinEditorPrintJobs.Value = 1
        Me.RadSpinEditorPrintJobs.TabIndex = 3
        Me.RadSpinEditorPrintJobs.Name = "RadSpinEditorPrintJobs"
        '
        'RadCheckBoxRandomize
        '
        Me.RadCheckBoxRandomize.Location = New System.Drawing.Point(176, 230)
        Me.RadCheckBoxRandomize.Size = New System.Drawing.Size(260, 22)
        Me.RadCheckBoxRandomize.Text = "Randomize the test between print jobs"
        Me.RadCheckBoxRandomize.TabIndex = 4
        Me.RadCheckBoxRandomize.Name = "RadCheckBoxRandomize"
        '
        'LabelTestVersion
        '
        Me.LabelTestVersion.Location = New System.Drawing.Point(444, 232)
        Me.LabelTestVersion.Size = New System.Drawing.Size(340, 20)
        Me.LabelTestVersion.Name = "LabelTestVersion"
        '
        'CheckBoxSaveCopySettings
        '
        Me.CheckBoxSaveCopySettings.Location = New System.Drawing.Point(12, 266)
        Me.CheckBoxSaveCopySettings.Size = New System.Drawing.Size(300, 22)
        Me.CheckBoxSaveCopySettings.Text = "Remember the numbers of copies"
        Me.CheckBoxSaveCopySettings.TabIndex = 5
        Me.CheckBoxSaveCopySettings.Name = "CheckBoxSaveCopySettings"
        '
        'ButtonOk
        '
        Me.ButtonOk.Location = New System.Drawing.Point(604, 264)
        Me.ButtonOk.Size = New System.Drawing.Size(88, 26)
        Me.ButtonOk.Text = "Print"
        Me.ButtonOk.TabIndex = 6
        Me.ButtonOk.Name = "ButtonOk"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(700, 264)
        Me.ButtonCancel.Size = New System.Drawing.Size(88, 26)
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.TabIndex = 7
        Me.ButtonCancel.Name = "ButtonCancel"
        '
        'FormPrintDialog
        '
        Me.AcceptButton = Me.ButtonOk
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(800, 302)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print"
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBoxDocument, Me.GroupBoxAnswerSheet, Me.GroupBoxSolution, Me.LabelPrintJobs,
            Me.RadSpinEditorPrintJobs, Me.RadCheckBoxRandomize, Me.LabelTestVersion, Me.CheckBoxSaveCopySettings, Me.ButtonOk, Me.ButtonCancel})
        Me.Name = "FormPrintDialog"
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Places one part's controls, each under a label, in its group box at the given left: the
    ''' printer, the copies and answer-key copies (none for the solution), the pages with their
    ''' range, and collating.
    ''' </summary>
    Private Sub LayOutPart(group As System.Windows.Forms.GroupBox, title As String, left As Integer, printer As System.Windows.Forms.ComboBox,
                           copies As System.Windows.Forms.NumericUpDown, keyCopies As System.Windows.Forms.NumericUpDown, pages As System.Windows.Forms.ComboBox,
                           fromPage As System.Windows.Forms.NumericUpDown, toPage As System.Windows.Forms.NumericUpDown, collating As System.Windows.Forms.ComboBox)
        group.Text = title
        group.Bounds = New System.Drawing.Rectangle(left, 8, 252, 210)
        group.TabIndex = left \ 264
        Dim rows As System.Windows.Forms.Control() = {printer, copies, keyCopies, pages, fromPage, collating}
        Dim labels As String() = {"Printer:", "Copies:", "Answer keys:", "Pages:", "From page:", "Collating:"}
        For row As Integer = 0 To rows.Length - 1
            If rows(row) Is Nothing Then Continue For
            group.Controls.Add(New System.Windows.Forms.Label With {.Text = labels(row), .Bounds = New System.Drawing.Rectangle(8, 24 + row * 30, 80, 20)})
            rows(row).Bounds = New System.Drawing.Rectangle(92, 22 + row * 30, 150, 22)
            rows(row).TabIndex = row
            group.Controls.Add(rows(row))
        Next
        printer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        pages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        pages.Items.AddRange(New Object() {"All pages", "Current page", "Page range", "Even pages", "Odd pages"})
        collating.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        collating.Items.AddRange(New Object() {"Collated", "Uncollated"})
        For Each number As System.Windows.Forms.NumericUpDown In {copies, keyCopies}
            If number IsNot Nothing Then number.Maximum = 999
        Next
        fromPage.Width = 60
        fromPage.Minimum = 1
        toPage.Minimum = 1
        group.Controls.Add(New System.Windows.Forms.Label With {.Text = "to", .Bounds = New System.Drawing.Rectangle(156, 144, 20, 20)})
        toPage.Bounds = New System.Drawing.Rectangle(182, 142, 60, 22)
        toPage.TabIndex = 5
        group.Controls.Add(toPage)
    End Sub

    Friend WithEvents GroupBoxDocument As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxDocumentPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDownDocumentCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownDocumentKeyCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadDropDownListDocumentPages As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDownDocumentFromPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownDocumentToPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadDropDownListDocumentCollating As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxAnswerSheet As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxAnswerSheetPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDownAnswerSheetCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownAnswerSheetKeyCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadDropDownListAnswerSheetPages As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDownAnswerSheetFromPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownAnswerSheetToPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadDropDownListAnswerSheetCollating As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxSolution As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxSolutionPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDownSolutionCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadDropDownListSolutionPages As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDownSolutionFromPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownSolutionToPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadDropDownListSolutionCollating As System.Windows.Forms.ComboBox
    Friend WithEvents LabelPrintJobs As System.Windows.Forms.Label
    Friend WithEvents RadSpinEditorPrintJobs As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadCheckBoxRandomize As System.Windows.Forms.CheckBox
    Friend WithEvents LabelTestVersion As System.Windows.Forms.Label
    Friend WithEvents CheckBoxSaveCopySettings As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
