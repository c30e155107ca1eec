Imports System.Drawing.Printing

''' <summary>
''' The print dialog of a test. For each of the document, the answer sheet and the solution: the
''' printer, the copies (and answer-key copies), the pages (0 all, 1 the current page, 2 a range,
''' 3 even pages, 4 odd pages) and collating (0 collated, 1 uncollated); then the number of print
''' jobs and whether the test is randomized between them. It works on the three print documents'
''' own printer settings (a printer chosen here is set on them at once and the view is told, so it
''' lays its pages out again), sets their first and last page on OK, and keeps the choices in the
''' three MyPrintDialogSettings. TestDoc.Print reads the rest from its controls.
''' </summary>
Public Class FormPrintDialog

    Public Event OnDocumentPrinterChanged As EventHandler
    Public Event OnAnswerSheetPrinterChanged As EventHandler
    Public Event OnSolutionPrinterChanged As EventHandler

    Public ReadOnly Property MyDocumentPrinterSettings As PrinterSettings
    Public ReadOnly Property MyAnswerSheetPrinterSettings As PrinterSettings
    Public ReadOnly Property MySolutionPrinterSettings As PrinterSettings

    ' Index 0 is the document, 1 the answer sheet, 2 the solution.
    Private ReadOnly m_printerSettings As PrinterSettings()
    Private ReadOnly m_dialogSettings As MyPrintDialogSettings()
    Private ReadOnly m_currentPages As Integer()
    Private m_printers As ComboBox()
    Private m_copies As NumericUpDown()
    Private m_keyCopies As NumericUpDown()
    Private m_pages As ComboBox()
    Private m_fromPages As NumericUpDown()
    Private m_toPages As NumericUpDown()
    Private m_collating As ComboBox()
    Private m_loaded As Boolean

    ''' <summary>
    ''' The current pages are one-based. The print documents' MaximumPage is their page count.
    ''' </summary>
    Public Sub New(documentPrintDocument As PrintDocument, answerSheetPrintDocument As PrintDocument, solutionPrintDocument As PrintDocument,
                   documentSettings As MyPrintDialogSettings, answerSheetSettings As MyPrintDialogSettings, solutionSettings As MyPrintDialogSettings,
                   documentCurrentPage As Integer, answerSheetCurrentPage As Integer, solutionCurrentPage As Integer, testVersion As Integer)
        InitializeComponent()
        MyDocumentPrinterSettings = documentPrintDocument.PrinterSettings
        MyAnswerSheetPrinterSettings = answerSheetPrintDocument.PrinterSettings
        MySolutionPrinterSettings = solutionPrintDocument.PrinterSettings
        m_printerSettings = {MyDocumentPrinterSettings, MyAnswerSheetPrinterSettings, MySolutionPrinterSettings}
        m_dialogSettings = {documentSettings, answerSheetSettings, solutionSettings}
        m_currentPages = {documentCurrentPage, answerSheetCurrentPage, solutionCurrentPage}
        m_printers = {ComboBoxDocumentPrinter, ComboBoxAnswerSheetPrinter, ComboBoxSolutionPrinter}
        m_copies = {NumericUpDownDocumentCopies, NumericUpDownAnswerSheetCopies, NumericUpDownSolutionCopies}
        m_keyCopies = {NumericUpDownDocumentKeyCopies, NumericUpDownAnswerSheetKeyCopies, Nothing}
        m_pages = {RadDropDownListDocumentPages, RadDropDownListAnswerSheetPages, RadDropDownListSolutionPages}
        m_fromPages = {NumericUpDownDocumentFromPage, NumericUpDownAnswerSheetFromPage, NumericUpDownSolutionFromPage}
        m_toPages = {NumericUpDownDocumentToPage, NumericUpDownAnswerSheetToPage, NumericUpDownSolutionToPage}
        m_collating = {RadDropDownListDocumentCollating, RadDropDownListAnswerSheetCollating, RadDropDownListSolutionCollating}
        LabelTestVersion.Text = "Test version of the first job: " & testVersion
        ' Randomizing is for the editions that may randomize a test (as in FormRandomize).
        RadCheckBoxRandomize.Enabled = Not (MyGlobalVariables.Starter OrElse MyGlobalVariables.Basic OrElse MyGlobalVariables.MultipleChoice)

        Dim printerNames As String() = PrinterSettings.InstalledPrinters.Cast(Of String).ToArray()
        For part As Integer = 0 To 2
            Dim settings As MyPrintDialogSettings = m_dialogSettings(part)
            Dim maximumPage As Integer = Math.Max(1, m_printerSettings(part).MaximumPage)
            m_printers(part).Items.AddRange(printerNames)
            m_printers(part).SelectedItem = m_printerSettings(part).PrinterName
            ' Without saved copy settings the document prints once and nothing else prints.
            m_copies(part).Value = If(settings.SaveCopySettings AndAlso settings.PrintDocuments >= 0, settings.PrintDocuments, If(part = 0, 1, 0))
            If m_keyCopies(part) IsNot Nothing Then m_keyCopies(part).Value = If(settings.SaveCopySettings AndAlso settings.PrintAnswerKeys >= 0, settings.PrintAnswerKeys, 0)
            m_collating(part).SelectedIndex = If(settings.Collate, 0, 1)
            m_fromPages(part).Maximum = maximumPage
            m_toPages(part).Maximum = maximumPage
            m_fromPages(part).Value = Math.Min(Math.Max(1, settings.CustomFromPage), maximumPage)
            m_toPages(part).Value = If(settings.CustomToPage < 1, maximumPage, Math.Min(settings.CustomToPage, maximumPage))
            m_pages(part).SelectedIndex = Math.Min(Math.Max(0, settings.PagesSelection), 4)
        Next
        CheckBoxSaveCopySettings.Checked = documentSettings.SaveCopySettings
        m_loaded = True
    End Sub

    Public ReadOnly Property DocumentCopies As Short
        Get
            Return CShort(NumericUpDownDocumentCopies.Value)
        End Get
    End Property

    Public ReadOnly Property DocumentKeyCopies As Short
        Get
            Return CShort(NumericUpDownDocumentKeyCopies.Value)
        End Get
    End Property

    Public ReadOnly Property AnswerSheetCopies As Short
        Get
            Return CShort(NumericUpDownAnswerSheetCopies.Value)
        End Get
    End Property

    Public ReadOnly Property AnswerSheetKeyCopies As Short
        Get
            Return CShort(NumericUpDownAnswerSheetKeyCopies.Value)
        End Get
    End Property

    Public ReadOnly Property SolutionCopies As Short
        Get
            Return CShort(NumericUpDownSolutionCopies.Value)
        End Get
    End Property

    ''' <summary>
    ''' A printer chosen for a part is set on its print document and on the workspace's printer for
    ''' that part (which the next print starts from), and the part's view is told.
    ''' </summary>
    Private Sub Printer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxDocumentPrinter.SelectedIndexChanged, ComboBoxAnswerSheetPrinter.SelectedIndexChanged, ComboBoxSolutionPrinter.SelectedIndexChanged
        If Not m_loaded Then Return
        Dim part As Integer = Array.IndexOf(m_printers, sender)
        Dim printerName As String = CStr(m_printers(part).SelectedItem)
        If printerName = m_printerSettings(part).PrinterName Then Return
        m_printerSettings(part).PrinterName = printerName
        Select Case part
            Case 0
                RadFormWorkspace.CurrentDocumentPrinterSettings.PrinterName = printerName
                RaiseEvent OnDocumentPrinterChanged(Me, EventArgs.Empty)
            Case 1
                RadFormWorkspace.CurrentAnswerSheetPrinterSettings.PrinterName = printerName
                RaiseEvent OnAnswerSheetPrinterChanged(Me, EventArgs.Empty)
            Case 2
                RadFormWorkspace.CurrentSolutionPrinterSettings.PrinterName = printerName
                RaiseEvent OnSolutionPrinterChanged(Me, EventArgs.Empty)
        End Select
    End Sub

    Private Sub Pages_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RadDropDownListDocumentPages.SelectedIndexChanged, RadDropDownListAnswerSheetPages.SelectedIndexChanged, RadDropDownListSolutionPages.SelectedIndexChanged
        Dim part As Integer = Array.IndexOf(m_pages, sender)
        If part < 0 Then Return
        m_fromPages(part).Enabled = m_pages(part).SelectedIndex = 2
        m_toPages(part).Enabled = m_pages(part).SelectedIndex = 2
    End Sub

    ''' <summary>
    ''' Sets each print document's first and last page from the choice of pages (even pages start
    ''' at page 2, odd pages at page 1, both go on to the last page), and keeps the choices.
    ''' </summary>
    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        ' A number typed into a box counts, as when the Windows box's Value is read: Mono's box
        ' leaves it out of Value until the box validates its text, which this click does not do.
        For Each box As NumericUpDown In m_copies.Concat(m_keyCopies).Concat(m_fromPages).Concat(m_toPages)
            Dim typed As Decimal
            If box IsNot Nothing AndAlso Decimal.TryParse(box.Text, typed) Then box.Value = Math.Min(Math.Max(typed, box.Minimum), box.Maximum)
        Next
        For part As Integer = 0 To 2
            Dim printer As PrinterSettings = m_printerSettings(part)
            Dim fromPage As Integer = CInt(Math.Min(m_fromPages(part).Value, m_toPages(part).Value))
            Dim toPage As Integer = CInt(Math.Max(m_fromPages(part).Value, m_toPages(part).Value))
            Select Case m_pages(part).SelectedIndex
                Case 1
                    fromPage = Math.Min(Math.Max(1, m_currentPages(part)), printer.MaximumPage)
                    toPage = fromPage
                Case 2
                Case 3
                    fromPage = If(printer.MaximumPage > 1, 2, 1)
                    toPage = printer.MaximumPage
                Case Else
                    fromPage = 1
                    toPage = printer.MaximumPage
            End Select
            printer.FromPage = fromPage
            printer.ToPage = toPage

            Dim settings As MyPrintDialogSettings = m_dialogSettings(part)
            settings.PrinterName = printer.PrinterName
            settings.SaveCopySettings = CheckBoxSaveCopySettings.Checked
            settings.PrintDocuments = If(settings.SaveCopySettings, CInt(m_copies(part).Value), -1)
            settings.PrintAnswerKeys = If(settings.SaveCopySettings AndAlso m_keyCopies(part) IsNot Nothing, CInt(m_keyCopies(part).Value), -1)
            settings.Collate = m_collating(part).SelectedIndex = 0
            settings.PagesSelection = m_pages(part).SelectedIndex
            settings.CustomFromPage = CInt(m_fromPages(part).Value)
            settings.CustomToPage = CInt(m_toPages(part).Value)
        Next
        DialogResult = DialogResult.OK
    End Sub

End Class
