Imports System.Drawing.Printing

''' <summary>
''' A test printed as from the main window: TestDoc.Print opens the print dialog, a timer fills it
''' in and clicks Print, and the jobs go to a print controller that keeps their pages instead of a
''' printer. Mono prints only where a printer is installed, so these need the queue that
''' .ci/setup-pdf-printer adds, though no page reaches it.
''' </summary>
<Xunit.Collection("Test-wide tools")>
Public Class PrintingTests

    ''' <summary>
    ''' The main window is reached through the program's default form instance, so NewTest and the
    ''' program's own code both act on the same window and its CurrentTest.
    ''' </summary>
    Private Shared ReadOnly Property Workspace As RadFormWorkspace
        Get
            Return Global.ZallaLor.RalleFen.My.MyProject.Forms.RadFormWorkspace
        End Get
    End Property

    ''' <summary>One kept job: the part it printed, its copies, its pages, the document's order.</summary>
    Private Class Job
        Public Part As String
        Public Copies As Integer
        Public Pages As Integer
        ''' <summary>
        ''' The questions' TextString1 values, joined by commas and read as the job starts, so a
        ''' randomized job records the order it printed in.
        ''' </summary>
        Public Order As String
    End Class

    ''' <summary>Draws each job's pages on a bitmap instead of a printer, and keeps the jobs.</summary>
    Private Class PageKeeper
        Inherits PrintController

        ''' <summary>
        ''' One entry is added per OnStartPrint, in start order, and OnStartPage counts into the
        ''' last entry, so each page is credited to the job most recently started.
        ''' </summary>
        Public ReadOnly Jobs As New List(Of Job)
        ''' <summary>
        ''' This is used only to tell the test's three print documents apart by reference.
        ''' </summary>
        Private ReadOnly m_test As TestDoc
        ''' <summary>
        ''' This holds the bitmap for the page being drawn; it is replaced on each OnStartPage and
        ''' disposed in OnEndPage.
        ''' </summary>
        Private m_page As Bitmap

        Public Sub New(test As TestDoc)
            m_test = test
        End Sub

        Public Overrides Sub OnStartPrint(document As PrintDocument, e As PrintEventArgs)
            ' Any document that is neither the test's document nor its answer sheet is filed as
            ' Solution. Copies comes from the document's PrinterSettings, so a dialog asking for 2
            ' copies gives one job with Copies 2, not two jobs. Order is read for every job, the
            ' answer sheet's included.
            Jobs.Add(New Job With {
                .Part = If(document Is m_test.MyDocumentView.MyDocument.MyPrintDocument, "Document",
                           If(document Is m_test.MyAnswerSheetView.MyAnswerSheet.MyPrintDocument, "AnswerSheet", "Solution")),
                .Copies = document.PrinterSettings.Copies,
                .Order = String.Join(",", m_test.MyDocumentView.MyDocument.DataItems.Select(Function(item) item.TextString1))})
        End Sub

        ''' <summary>
        ''' The PrintDocument's page handler draws on the Graphics returned here, so pages are laid
        ''' out fully but land in a bitmap the size of the page bounds.
        ''' </summary>
        Public Overrides Function OnStartPage(document As PrintDocument, e As PrintPageEventArgs) As Graphics
            Jobs.Last.Pages += 1
            m_page = New Bitmap(e.PageBounds.Width, e.PageBounds.Height)
            Return Graphics.FromImage(m_page)
        End Function

        ''' <summary>
        ''' The Graphics is disposed before the bitmap it was made from.
        ''' </summary>
        Public Overrides Sub OnEndPage(document As PrintDocument, e As PrintPageEventArgs)
            e.Graphics.Dispose()
            m_page.Dispose()
        End Sub

        ''' <summary>The jobs of one part, each as copies x pages.</summary>
        Public Function Printed(part As String) As String()
            ' A document job with Copies 2 and 3 pages gives "2x3". Pages counts pages drawn once
            ' per job, and the tests expect copies to be carried only by Copies.
            Return Jobs.Where(Function(job) job.Part = part).Select(Function(job) job.Copies & "x" & job.Pages).ToArray
        End Function
    End Class

    ''' <summary>
    ''' Items get the RTF that a RichTextBox itself writes for the text; the box is disposed once
    ''' its Rtf is read.
    ''' </summary>
    Private Shared Function Rtf(text As String) As String
        Using box As New RichTextBox With {.Text = text}
            Return box.Rtf
        End Using
    End Function

    ''' <summary>A new test in the main window with questions enough for several pages.</summary>
    Private Shared Function NewTest(questions As Integer) As TestDoc
        ' Workspace.NewTest makes the test that CurrentTest then returns.
        Workspace.NewTest()
        Dim test As TestDoc = Workspace.CurrentTest
        For number As Integer = 1 To questions
            Dim text As String = "Question " & number
            ' Fonts are set on each item, and each item has four choices with only the first one
            ' marked as the key.
            Dim item As New ItemMultipleChoice With {.TextString1 = text, .TextRtf1 = Rtf(text), .QuestionNumber = CStr(number), .MarksValue = 1,
                .TextFont = New Font(FontFamily.GenericSansSerif, 10), .ElementFont = New Font(FontFamily.GenericSansSerif, 10)}
            For choice As Integer = 0 To 3
                item.Choices.Add(New ChoiceItem With {.TextString = "Choice " & choice, .TextRtf = Rtf("Choice " & choice), .SelectedKey = (choice = 0)})
            Next
            test.MyDesignView.TestItems.Add(item)
        Next
        ' The grid is reset and the three redraw flags are set only after every item is in, so all
        ' three views work from the full list.
        test.MyDesignView.RadResetGridView()
        test.MyDesignView.DocumentMustRedraw = True
        test.MyDesignView.AnswerSheetMustRedraw = True
        test.MyDesignView.SolutionMustRedraw = True
        Return test
    End Function

    ''' <summary>Prints the test with the dialog filled in by fill, its jobs kept.</summary>
    Private Shared Function Print(test As TestDoc, fill As Action(Of FormPrintDialog)) As PageKeeper
        ' test.Print shows the dialog modally and does not return until printing ends. The timer
        ' ticks inside that modal loop, and ticks before the dialog opens just return.
        Dim keeper As New PageKeeper(test)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       Dim dialog As FormPrintDialog = Application.OpenForms.OfType(Of FormPrintDialog).FirstOrDefault
                                       If dialog Is Nothing Then Return
                                       ' The timer stops first, so no later tick fills in a dialog
                                       ' again while jobs run.
                                       timer.Stop()
                                       ' The controllers must be set before the click, because the
                                       ' click starts the jobs; all three documents share one
                                       ' keeper so their jobs land in one list.
                                       test.MyDocumentView.MyDocument.MyPrintDocument.PrintController = keeper
                                       test.MyAnswerSheetView.MyAnswerSheet.MyPrintDocument.PrintController = keeper
                                       test.MySolutionView.MySolution.MyPrintDocument.PrintController = keeper
                                       fill(dialog)
                                       dialog.ButtonOk.PerformClick()
                                   End Sub
            timer.Start()
            test.Print()
        End Using
        ' The keeper is returned after Print returns, with every job already recorded.
        Return keeper
    End Function

    ''' <summary>
    ''' Thirty questions are enough for the document to run past one page, which the first assertion
    ''' checks.
    ''' </summary>
    <Fact>
    Public Sub DocumentAnswerSheetAndSolutionPrintTheirPagesAndCopies()
        Dim test As TestDoc = NewTest(30)
        Dim keeper As PageKeeper = Print(test, Sub(dialog)
                                                   dialog.RadDropDownListDocumentPages.SelectedIndex = 0
                                                   dialog.NumericUpDownDocumentCopies.Value = 2
                                                   dialog.NumericUpDownAnswerSheetCopies.Value = 1
                                                   dialog.NumericUpDownAnswerSheetKeyCopies.Value = 1
                                                   dialog.NumericUpDownSolutionCopies.Value = 1
                                               End Sub)
        ' Page counts are read after printing, so they match the layout that was printed.
        Dim pages As Integer() = {test.MyDocumentView.MyDocument.Pages.Count, test.MyAnswerSheetView.MyAnswerSheet.Pages.Count, test.MySolutionView.MySolution.Pages.Count}
        Assert.True(pages(0) > 1)
        Assert.Equal({"2x" & pages(0)}, keeper.Printed("Document"))
        ' Answer sheet copies and key copies of 1 each give two AnswerSheet jobs with the same
        ' page count.
        Assert.Equal({"1x" & pages(1), "1x" & pages(1)}, keeper.Printed("AnswerSheet"))
        Assert.Equal({"1x" & pages(2)}, keeper.Printed("Solution"))
    End Sub

    ''' <summary>
    ''' Thirty questions lay out on 3 pages. Choice 2 prints pages 2 to 3, so 2 pages. Choice 3
    ''' gives 1 page and choice 4 gives 2, the even page 2 and the odd pages 1 and 3. With choice 4
    ''' the range 1 to 1 is not applied, or only 1 page would print.
    ''' </summary>
    <Theory>
    <InlineData(2, 2, 3, 2)>
    <InlineData(3, 1, 1, 1)>
    <InlineData(4, 1, 1, 2)>
    Public Sub DocumentPrintsItsPageRangeOrItsEvenOrOddPages(pagesChoice As Integer, fromPage As Integer, toPage As Integer, expectedPages As Integer)
        Dim test As TestDoc = NewTest(30)
        Dim keeper As PageKeeper = Print(test, Sub(dialog)
                                                   dialog.RadDropDownListDocumentPages.SelectedIndex = pagesChoice
                                                   dialog.NumericUpDownDocumentFromPage.Value = fromPage
                                                   dialog.NumericUpDownDocumentToPage.Value = toPage
                                                   ' Zero copies for the answer sheet and solution
                                                   ' leave the document's job as the only one, as
                                                   ' Assert.Single checks.
                                                   dialog.NumericUpDownAnswerSheetCopies.Value = 0
                                                   dialog.NumericUpDownSolutionCopies.Value = 0
                                               End Sub)
        Assert.Equal(3, test.MyDocumentView.MyDocument.Pages.Count)
        Assert.Equal({"1x" & expectedPages}, keeper.Printed("Document"))
        Assert.Single(keeper.Jobs)
    End Sub

    ''' <summary>
    ''' Copies are set through Text, as typed, and not through Value; the job must still carry 2.
    ''' </summary>
    <Fact>
    Public Sub TypedCopiesCount()
        Dim test As TestDoc = NewTest(3)
        Dim keeper As PageKeeper = Print(test, Sub(dialog)
                                                   dialog.RadDropDownListDocumentPages.SelectedIndex = 0
                                                   dialog.NumericUpDownDocumentCopies.Text = "2"
                                                   dialog.NumericUpDownAnswerSheetCopies.Value = 0
                                                   dialog.NumericUpDownSolutionCopies.Value = 0
                                               End Sub)
        Assert.Equal({"2x" & test.MyDocumentView.MyDocument.Pages.Count}, keeper.Printed("Document"))
    End Sub

    ''' <summary>
    ''' Three print jobs with randomizing on must give three orders that all differ, yet each must
    ''' hold the same question texts, compared after sorting.
    ''' </summary>
    <Fact>
    Public Sub ThreeRandomizedJobsPrintTheQuestionsInThreeOrders()
        Workspace.AppSettings.MyRandomizeSettings.RandomizeSelection = 0
        Workspace.AppSettings.MyRandomizeSettings.RandomizeQuestionPosition = True
        Dim test As TestDoc = NewTest(12)
        Dim keeper As PageKeeper = Print(test, Sub(dialog)
                                                   dialog.RadDropDownListDocumentPages.SelectedIndex = 0
                                                   dialog.RadSpinEditorPrintJobs.Value = 3
                                                   dialog.RadCheckBoxRandomize.Checked = True
                                                   dialog.NumericUpDownDocumentCopies.Value = 1
                                                   dialog.NumericUpDownAnswerSheetCopies.Value = 0
                                                   dialog.NumericUpDownSolutionCopies.Value = 0
                                               End Sub)
        Dim orders As String() = keeper.Jobs.Select(Function(job) job.Order).ToArray
        Assert.Equal(3, orders.Length)
        Assert.Equal(3, orders.Distinct.Count)
        Assert.All(orders, Sub(order) Assert.Equal(orders(0).Split(","c).OrderBy(Function(text) text), order.Split(","c).OrderBy(Function(text) text)))
    End Sub
End Class
