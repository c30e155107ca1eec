Imports System.Drawing.Printing
Imports System.IO

''' <summary>
''' The main window. It holds the open tests (one TestDoc per tab), the application settings and the
''' saved places of the forms, and it offers the commands of the current test. The other classes
''' reach it through its default instance.
''' </summary>
Public Class RadFormWorkspace

#Region "Settings and shared state"

    ''' <summary>Loaded from appsettings.xml at start, saved on exit unless BlockSaveAppSettings.</summary>
    Public Property AppSettings As New ApplicationSettings
    ''' <summary>Loaded from positionsizesettings.xml at start, saved on exit unless BlockSaveAppSettings.</summary>
    Public Property MyPositionSize As New PositionSizeSettings
    ''' <summary>Set when the options reset the settings files, so the exit does not write them again.</summary>
    Public Property BlockSaveAppSettings As Boolean
    Public Property ClipartFolderHasChanged As Boolean

    ''' <summary>
    ''' One printer setup per kind of output: the printed test, the answer sheet and the solution.
    ''' The Check Printer command falls back to CurrentDocumentPrinterSettings when no test is open.
    ''' </summary>
    Public Property CurrentDocumentPrinterSettings As New PrinterSettings
    Public Property CurrentAnswerSheetPrinterSettings As New PrinterSettings
    Public Property CurrentSolutionPrinterSettings As New PrinterSettings

    Public ReadOnly Property MyThemeColorGray1 As Color = Color.FromArgb(240, 240, 240)
    Public ReadOnly Property MyThemeColorHighlight1 As Color = Color.FromArgb(204, 228, 247)
    Public ReadOnly Property MyAnswerKeyColor As Color = Color.FromArgb(255, 242, 204)

    ''' <summary>The help file, relative to the program's folder.</summary>
    Public ReadOnly Property HelpFile As String = "\Help.chm"
    ''' <summary>The description written into every saved test.</summary>
    Public ReadOnly Property DocumentInfo As String = "Test Document"
    ''' <summary>The number of columns a new page break starts with.</summary>
    Public ReadOnly Property DocumentDefaultColumns As Integer = 1

    ''' <summary>
    ''' A single checker is shared by every open test. LoadSpellchecker points it at the
    ''' dictionaries and then asks each test's design view to refresh, so a change of dictionary
    ''' reaches all tabs at once.
    ''' </summary>
    Friend MySpellChecker As New Keyoti.RapidSpell.RapidSpellAsYouType()
    Public ReadOnly Property LanguageType As Keyoti.RapidSpell.LanguageType = Keyoti.RapidSpell.LanguageType.English

    ''' <summary>
    ''' The progress form shown by ProgressStart, or Nothing when none is open. There is never more
    ''' than one, because ProgressStart closes the earlier one first.
    ''' </summary>
    Private m_progress As FormProgress

#End Region

#Region "Start and exit"

    ''' <summary>
    ''' The steps run in a fixed order. The DPI is measured first because every scale factor is
    ''' derived from it. The settings files are read before RtlLayout, AlternateTextProcessing, the
    ''' spelling dictionary, the window bounds, the reminder interval and the recent list are taken
    ''' from them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' CreateGraphics needs the form's handle, so this runs after InitializeComponent. The
        ' Using block releases the Graphics once the DPI has been read.
        Using g = CreateGraphics()
            MyGlobalVariables.CurrentDpi = CDec(g.DpiX)
        End Using
        ' The scale is a percentage of the 96 DPI baseline. At 144 DPI the scale is 150, the
        ' factor is 1.5 and the counter factor is 96/144, about 0.667. At 120 DPI the scale is
        ' 125.
        MyGlobalVariables.CurrentInterfaceScale = CInt(MyGlobalVariables.CurrentDpi * 100 / 96)
        MyGlobalVariables.CurrentInterfaceScaleFactor = MyGlobalVariables.CurrentDpi / 96
        MyGlobalVariables.CurrentInterfaceCounterScaleFactor = 96 / MyGlobalVariables.CurrentDpi
        ' Drawing starts with the same factors as the interface.
        MyGlobalVariables.CurrentDrawingScaleFactor = MyGlobalVariables.CurrentInterfaceScaleFactor
        MyGlobalVariables.CurrentDrawingCounterScaleFactor = MyGlobalVariables.CurrentInterfaceCounterScaleFactor

        RichTextLineCreation.RichTextBoxSetup()
        RichTextUtilities.RichTextBoxSetup()
        ' Both files are read here, before anything below uses their values. A missing file leaves
        ' the defaults of the settings classes in place.
        AppSettings.ReadProperties()
        MyPositionSize.ReadProperties()
        MyGlobalVariables.IsRightToLeft = AppSettings.RtlLayout
        MyGlobalVariables.AlternateTextProcessing = AppSettings.AlternateTextProcessing
        ' No tab exists yet at this point, so only the shared checker is set up; the loop over the
        ' test tabs does nothing.
        LoadSpellchecker()

        ' Manual placement lets the Bounds below take effect instead of a position chosen by
        ' Windows.
        Me.StartPosition = FormStartPosition.Manual
        Me.Bounds = New Rectangle(MyGlobalVariables.NewLeft, MyGlobalVariables.NewTop, MyGlobalVariables.NewWidth, MyGlobalVariables.NewHeight)
        ' AppScreen holds "left,top,width,height,state", as written in FormClosing. For example
        ' "100,80,1200,800,2" gives a 1200 by 800 window at 100,80 with state 2. Any other count
        ' of fields, such as the one field from an empty string, keeps the default bounds from
        ' MyGlobalVariables.
        Dim screen = AppSettings.AppScreen.Split(","c)
        If screen.Length = 5 Then
            Me.Bounds = New Rectangle(CInt(screen(0)), CInt(screen(1)), CInt(screen(2)), CInt(screen(3)))
            MyGlobalVariables.NewWindowState = CInt(screen(4))
        End If
        ' The integer maps onto FormWindowState: 0 is Normal, 1 is Minimized and 2 is Maximized.
        Me.WindowState = CType(MyGlobalVariables.NewWindowState, FormWindowState)
        SetSaveReminderInterval(AppSettings.SaveReminder)
        UpdateRecentMenu()
    End Sub

    ''' <summary>
    ''' The first test is created or opened only once the window is on screen. Element 0 of the
    ''' command-line arguments is the program itself, so element 1 is the file the program was asked
    ''' to open.
    ''' </summary>
    Private Sub RadFormWorkspace_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim args = Environment.GetCommandLineArgs()
        If args.Length > 1 Then MyGlobalVariables.OpenWithFilePath = args(1)
        ' A missing or nonexistent file starts a blank test instead. If OpenTest refuses the file,
        ' it shows its own warning and no tab is added.
        If Not String.IsNullOrEmpty(MyGlobalVariables.OpenWithFilePath) AndAlso File.Exists(MyGlobalVariables.OpenWithFilePath) Then
            OpenTest(MyGlobalVariables.OpenWithFilePath)
        Else
            NewTest()
        End If
    End Sub

    ''' <summary>
    ''' Closing takes two passes. First every test is asked whether it may close, and one Cancel
    ''' stops the exit before any view has been closed. Only when all tests agree are the views
    ''' closed in the second pass, so their layout reaches the settings before the files are
    ''' written.
    ''' </summary>
    Private Sub RadFormWorkspace_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        For Each page As TabPage In TabControlTests.TabPages
            Dim doc = TryCast(page.Controls(0), TestDoc)
            If doc IsNot Nothing AndAlso doc.IsOkToClose() = DialogResult.Cancel Then
                e.Cancel = True
                Return
            End If
        Next
        ' The views keep their layout (panel ratios, grid columns) in the settings as they close.
        For Each page As TabPage In TabControlTests.TabPages
            Dim doc = TryCast(page.Controls(0), TestDoc)
            If doc IsNot Nothing Then doc.CloseViews()
        Next
        If BlockSaveAppSettings Then Return
        ' RestoreBounds gives the normal-state rectangle while the window is maximized or
        ' minimized, so the saved size is the one the window returns to.
        Dim bounds = If(Me.WindowState = FormWindowState.Normal, Me.Bounds, Me.RestoreBounds)
        ' A minimized window is saved with state 0 (Normal), so the next start never opens
        ' minimized. A maximized one is saved with state 2.
        AppSettings.AppScreen = String.Join(",", bounds.Left, bounds.Top, bounds.Width, bounds.Height,
                                            If(Me.WindowState = FormWindowState.Minimized, 0, CInt(Me.WindowState)))
        AppSettings.WriteProperties()
        MyPositionSize.WriteProperties()
    End Sub

#End Region

#Region "Tests"

    ''' <summary>The test of the selected tab, or Nothing.</summary>
    Friend ReadOnly Property CurrentTest As TestDoc
        Get
            ' AddTest puts the TestDoc as the only control of its tab page, so a page's first
            ' control is its test. TryCast returns Nothing for anything else.
            If TabControlTests.SelectedTab Is Nothing Then Return Nothing
            Return TryCast(TabControlTests.SelectedTab.Controls(0), TestDoc)
        End Get
    End Property

    ''' <summary>
    ''' Shared by NewTest and OpenTest. The views take the zoom last chosen in the settings before
    ''' the test is loaded. Selecting the page makes this test CurrentTest, so the button updates at
    ''' the end describe it.
    ''' </summary>
    Private Sub AddTest(doc As TestDoc)
        doc.MyDocumentView.MyDocument.Zoom = AppSettings.DocumentZoom
        doc.MyAnswerSheetView.MyAnswerSheet.Zoom = AppSettings.AnswerSheetZoom
        doc.MySolutionView.MySolution.Zoom = AppSettings.SolutionZoom
        Dim page As New TabPage(doc.TestFileNameNoExt)
        doc.Dock = DockStyle.Fill
        page.Controls.Add(doc)
        TabControlTests.TabPages.Add(page)
        TabControlTests.SelectedTab = page
        AddHandler doc.ViewChanged, AddressOf Test_ViewChanged
        doc.LoadTest()
        UpdateSaveButtonState()
        UpdateDesignUndoButtonState()
    End Sub

    ''' <summary>
    ''' The counter numbers the unsaved tests: with a counter of 3 this creates "Test3.tst", named
    ''' "Test3", and the counter becomes 4. The empty file path marks a test that has never been
    ''' saved.
    ''' </summary>
    Friend Sub NewTest()
        Dim name = "Test" & MyGlobalVariables.CurrentDocumentNumber
        MyGlobalVariables.CurrentDocumentNumber += 1
        Dim doc As New TestDoc(name & ".tst", name, String.Empty)
        AddTest(doc)
        doc.CreateNew()
    End Sub

    ''' <summary>
    ''' Opens a test file: one of this version through TestDoc.Open, an older one through OpenLegacy.
    ''' A file that can't be read is refused with a message.
    ''' </summary>
    Friend Function OpenTest(filePath As String) As TestDoc
        ' The version decides the reader. Version 3 and above uses Open, and 1 or 2 uses
        ' OpenLegacy. A version of 0 or below runs neither reader, so opened stays False and the
        ' file is refused.
        Dim version = FileUtilities.GetDocumentVersion(filePath)
        Dim doc As New TestDoc(Path.GetFileName(filePath), Path.GetFileNameWithoutExtension(filePath), filePath)
        Dim opened As Boolean
        ' The readers take the version of the file being read; it is the current one again after.
        Dim currentVersion As Integer = MyGlobalVariables.DocumentVersion
        ' Finally puts back the saved value even when a reader throws. Exceptions other than
        ' XmlException still travel up to the caller.
        MyGlobalVariables.DocumentVersion = version
        Try
            Using New Hourglass
                If version >= 3 Then
                    opened = doc.Open(filePath, version)
                ElseIf version > 0 Then
                    opened = doc.OpenLegacy(filePath, version)
                End If
            End Using
        Catch ex As Xml.XmlException
            opened = False
        Finally
            MyGlobalVariables.DocumentVersion = currentVersion
        End Try
        ' The refused TestDoc was never added to a tab, so it is disposed here. Its path is taken
        ' out of the recent list so the menu stops offering it.
        If Not opened Then
            doc.Dispose()
            Utilities.ShowWarningMessage("The test " & filePath & " could not be opened.")
            RecentTestUtilities.RemoveFromRecentDocuments(filePath)
            UpdateRecentMenu()
            Return Nothing
        End If
        ' The design view and the views take the version the test was saved with.
        doc.MyDesignView.CurrentTestVersion = doc.MyProperties.CurrentTestVersion
        doc.IncrementTestVersioning(0)
        ' A test opened from the templates folder, where Save as Template writes, is a template.
        doc.IsTemplate = String.Equals(Path.GetDirectoryName(filePath), FileUtilities.AcquireTemplatesFolder(False))
        AddTest(doc)
        UpdateRecentMenu()
        Return doc
    End Function

    ''' <summary>
    ''' Asks the test first and closes nothing on Cancel. Disposing the page also disposes the
    ''' TestDoc it holds. The status bar is zeroed, and the selection handler is called directly, so
    ''' the menus, zoom box and info follow whichever test is now selected, or are disabled when
    ''' none remains.
    ''' </summary>
    Friend Sub CloseTest()
        Dim doc = CurrentTest
        If doc Is Nothing Then Return
        If doc.IsOkToClose() = DialogResult.Cancel Then Return
        doc.CloseViews()
        Dim page = TabControlTests.SelectedTab
        ' Mono moves the focus out of a removed page while the tab control still counts it.
        ActiveControl = TabControlTests
        TabControlTests.TabPages.Remove(page)
        page.Dispose()
        ' Mono leaves hidden a page that takes the removed one's index, and raises no SelectedIndexChanged.
        If TabControlTests.SelectedTab IsNot Nothing Then TabControlTests.SelectedTab.Show()
        UpdateStatusBarInfo(0, 0, 0, 0)
        TabControlTests_SelectedIndexChanged(TabControlTests, EventArgs.Empty)
        UpdateRecentMenu()
    End Sub

    ''' <summary>
    ''' The menu is rebuilt from AppSettings.RecentTests on every call. filePath is declared inside
    ''' the loop, so each item's lambda keeps its own path. The menu is disabled when the list is
    ''' empty.
    ''' </summary>
    Private Sub UpdateRecentMenu()
        MenuRecent.DropDownItems.Clear()
        For Each recent As RecentTest In AppSettings.RecentTests
            Dim filePath = recent.FilePath
            MenuRecent.DropDownItems.Add(filePath, Nothing, Sub() OpenTest(filePath))
        Next
        MenuRecent.Enabled = MenuRecent.DropDownItems.Count > 0
    End Sub

    ''' <summary>
    ''' Chooses among the test's four view pages by Name. A name that matches none changes nothing.
    ''' </summary>
    Private Sub SelectView(pageName As String)
        Dim doc = CurrentTest
        If doc Is Nothing Then Return
        For Each page In {doc.PageDesignView, doc.PageDocumentView, doc.PageAnswerSheetView, doc.PageSolutionView}
            If page.Name = pageName Then doc.RadPageView1.SelectedPage = page
        Next
    End Sub

    Private Sub Test_ViewChanged(sender As Object, e As ViewChangedEventArgs)
        ' The zoom box applies only to the document, answer sheet and solution views. Its handler
        ' ignores the design view, so the box is disabled there.
        ComboBoxZoom.Enabled = e.ViewName <> "PageDesignView"
        UpdateDesignUndoButtonState()
    End Sub

#End Region

#Region "Members the program calls"

    ''' <summary>Locks the window against input while a long task runs, and unlocks it.</summary>
    Public Sub LockApplication(lock As Boolean)
        ' Disabling the menu strip and the tab control blocks commands and switching tests while
        ' the wait cursor is shown.
        MenuStrip1.Enabled = Not lock
        TabControlTests.Enabled = Not lock
        Me.UseWaitCursor = lock
    End Sub

    ''' <summary>
    ''' The form is centred on the main window with integer halves. A window at Left 100 and 1000
    ''' wide, with a 300 wide progress form, puts the form at 100 + 500 - 150 = 450. Refresh paints
    ''' it at once rather than waiting for the message loop.
    ''' </summary>
    Public Sub ProgressStart(text As String)
        ProgressClose()
        m_progress = New FormProgress(text)
        m_progress.Owner = Me
        m_progress.Left = Me.Left + Me.Width \ 2 - m_progress.Width \ 2
        m_progress.Top = Me.Top + Me.Height \ 2 - m_progress.Height \ 2
        m_progress.Show()
        m_progress.Refresh()
    End Sub

    ''' <summary>
    ''' Does nothing when no progress form is open, so a repeated call has no effect. Finish runs
    ''' before the form is closed and disposed.
    ''' </summary>
    Public Sub ProgressClose()
        If m_progress Is Nothing Then Return
        m_progress.Finish()
        m_progress.Close()
        m_progress.Dispose()
        m_progress = Nothing
    End Sub

    ''' <summary>Tells the user what an edition offers; returns whether not to show it again.</summary>
    Public Function ShowEditionsPop(text As String, caption As String, isWarning As Boolean) As Boolean
        ' The editions notice uses the same dialog as any other piece of information.
        Return ShowInfoPop(text, caption, isWarning)
    End Function

    ''' <summary>
    ''' Shows a piece of information, as a warning when isWarning is set, with a "Don't show this
    ''' again" box, and returns whether the user checked it.
    ''' </summary>
    Public Function ShowInfoPop(text As String, caption As String, isWarning As Boolean) As Boolean
        ' The dialog is built in code with fixed pixel bounds. Only the check box decides the
        ' result, so closing with the title-bar button returns the same as OK. Disposing the form
        ' through Using also disposes its controls, after Checked has been read.
        Using pop As New Form()
            pop.Text = caption
            pop.FormBorderStyle = FormBorderStyle.FixedDialog
            pop.StartPosition = FormStartPosition.CenterParent
            pop.MinimizeBox = False
            pop.MaximizeBox = False
            pop.ShowInTaskbar = False
            pop.ClientSize = New Size(460, 200)
            Dim icon As New PictureBox With {.Bounds = New Rectangle(12, 12, 32, 32),
                .Image = If(isWarning, SystemIcons.Warning, SystemIcons.Information).ToBitmap()}
            Dim label As New Label With {.Text = text, .Bounds = New Rectangle(56, 12, 392, 130)}
            Dim check As New CheckBox With {.Text = "Don't show this again", .Bounds = New Rectangle(12, 160, 250, 24)}
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Bounds = New Rectangle(370, 158, 78, 28)}
            pop.Controls.AddRange(New Control() {icon, label, check, ok})
            pop.AcceptButton = ok
            pop.ShowDialog(Me)
            Return check.Checked
        End Using
    End Function

    ''' <summary>Whether an item kind, by its internal name, is only on trial in this edition.</summary>
    Public Function GetItemReferenceIsEvaluationItem(internalName As String) As Boolean
        ' With the evaluation flag every item kind is on trial. In the multiple-choice and starter
        ' editions all kinds except "Multiple Choice" are on trial. In any other edition none are.
        If MyGlobalVariables.Evaluation Then Return True
        If MyGlobalVariables.MultipleChoice OrElse MyGlobalVariables.Starter Then
            Return internalName <> "Multiple Choice"
        End If
        Return False
    End Function

    ''' <summary>Asks for a collection when the process uses much of the machine's memory.</summary>
    Public Sub CheckMemoryUsage()
        ' Collects only when GetMemoryUsage reports more than 1000.
        If ImageUtilities.GetMemoryUsage() > 1000 Then GC.Collect()
    End Sub

    ''' <summary>Sets the save reminder: 0 none, 1 every 5 minutes, 2 every 10, 3 every 15.</summary>
    Public Sub SetSaveReminderInterval(index As Integer)
        ' The timer is stopped first, so an old interval never keeps running. Index 2 gives 2 * 5
        ' * 60 * 1000 = 600000 ms, ten minutes. Any index outside 1 to 3 leaves the timer off.
        TimerSaveReminder.Enabled = False
        If index >= 1 AndAlso index <= 3 Then
            TimerSaveReminder.Interval = index * 5 * 60 * 1000
            TimerSaveReminder.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' With no test, or an unchanged one, nothing is asked and the timer keeps its rhythm.
    ''' Otherwise the timer is stopped while the question is open, so ticks do not stack up behind
    ''' the modal box. It is re-armed afterwards with a full interval from the current setting.
    ''' </summary>
    Private Sub TimerSaveReminder_Tick(sender As Object, e As EventArgs) Handles TimerSaveReminder.Tick
        Dim doc = CurrentTest
        If doc Is Nothing OrElse Not doc.TestIsChanged Then Return
        TimerSaveReminder.Enabled = False
        If MessageBox.Show(Me, "Do you want to save your changes to " & doc.TestFileNameNoExt & " now?", "Save Reminder",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            doc.Save()
            UpdateSaveButtonState()
            UpdateRecentMenu()
        End If
        SetSaveReminderInterval(AppSettings.SaveReminder)
    End Sub

    ''' <summary>
    ''' The marks pass through GetFormattedMarksValue, so they appear in the program's own format
    ''' for marks.
    ''' </summary>
    Public Sub UpdateStatusBarInfo(numberOfItems As Integer, numberOfQuestions As Integer, totalMarks As Decimal, testVersion As Integer)
        StatusLabelInfo.Text = String.Format("Items: {0}   Questions: {1}   Marks: {2}   Version: {3}",
                                             numberOfItems, numberOfQuestions, StringUtilities.GetFormattedMarksValue(totalMarks), testVersion)
    End Sub

    ''' <summary>
    ''' The three views report their zoom through these entry points, and each one only updates the
    ''' zoom box.
    ''' </summary>
    Public Sub UpdateDocumentZoom(zoom As Integer)
        ShowZoom(zoom)
    End Sub

    Public Sub UpdateAnswerSheetZoom(zoom As Integer)
        ShowZoom(zoom)
    End Sub

    Public Sub UpdateSolutionZoom(zoom As Integer)
        ShowZoom(zoom)
    End Sub

    ''' <summary>
    ''' Set while ShowZoom writes the box, so the SelectedIndexChanged it may raise does not zoom a
    ''' view again or rewrite the settings.
    ''' </summary>
    Private m_blockZoom As Boolean

    Private Sub ShowZoom(zoom As Integer)
        m_blockZoom = True
        ComboBoxZoom.Text = CStr(zoom)
        m_blockZoom = False
    End Sub

    ''' <summary>
    ''' The selected view page decides which view is zoomed and which setting keeps the value. The
    ''' design view changes nothing. The stored zoom is what AddTest gives the next test's views.
    ''' </summary>
    Private Sub ComboBoxZoom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxZoom.SelectedIndexChanged
        Dim doc = CurrentTest
        If m_blockZoom OrElse doc Is Nothing Then Return
        Dim zoom = CInt(ComboBoxZoom.Text)
        Select Case doc.RadPageView1.SelectedPage.Name
            Case "PageDocumentView"
                doc.MyDocumentView.SetZoom(zoom)
                AppSettings.DocumentZoom = zoom
            Case "PageAnswerSheetView"
                doc.MyAnswerSheetView.SetZoom(zoom)
                AppSettings.AnswerSheetZoom = zoom
            Case "PageSolutionView"
                doc.MySolutionView.SetZoom(zoom)
                AppSettings.SolutionZoom = zoom
        End Select
    End Sub

    ''' <summary>
    ''' The Save command is enabled only for a changed test, and the tab title gets a " *" while the
    ''' test is unsaved.
    ''' </summary>
    Public Sub UpdateSaveButtonState()
        Dim doc = CurrentTest
        MenuSave.Enabled = doc IsNot Nothing AndAlso doc.TestIsChanged
        If doc IsNot Nothing Then
            TabControlTests.SelectedTab.Text = doc.TestFileNameNoExt & If(doc.TestIsChanged, " *", String.Empty)
        End If
    End Sub

    ''' <summary>Enables the commands that need an open test.</summary>
    Public Sub UpdateBackstageButtonState()
        ' All the listed commands need an open test, so they are enabled or disabled together.
        Dim hasTest = CurrentTest IsNot Nothing
        For Each item As ToolStripItem In {MenuSaveAs, MenuSaveAsTemplate, MenuClose, MenuPrint, MenuPageSetup,
                                           MenuEdit, MenuView, MenuTools}
            item.Enabled = hasTest
        Next
    End Sub

    ''' <summary>
    ''' Undo and Redo belong to the design view only. They are enabled when its undo or redo stack
    ''' has entries while that view is selected.
    ''' </summary>
    Public Sub UpdateDesignUndoButtonState()
        Dim doc = CurrentTest
        Dim inDesign = doc IsNot Nothing AndAlso doc.RadPageView1.SelectedPage Is doc.PageDesignView
        MenuUndo.Enabled = inDesign AndAlso doc.MyDesignView.UndoRedo.UndoStack.Count > 0
        MenuRedo.Enabled = inDesign AndAlso doc.MyDesignView.UndoRedo.RedoStack.Count > 0
    End Sub

    ''' <summary>Raises the version of the current test by one after a randomization.</summary>
    Public Sub IncrementTestVersionAfterRandomization()
        If CurrentTest Is Nothing Then Return
        ' The callers have already raised the design view's counter, and IncrementTestVersioning
        ' raises it again with the test's own: it takes the test's first so that both end up equal.
        CurrentTest.MyDesignView.CurrentTestVersion = CurrentTest.MyProperties.CurrentTestVersion
        CurrentTest.IncrementTestVersioning(1)
    End Sub

    ''' <summary>Gives the current test a new serial number.</summary>
    Public Sub AddSerialNumber()
        If CurrentTest Is Nothing Then Return
        ' The serial number is the first eight characters of the string from GetNewGuid, in upper
        ' case.
        CurrentTest.AddSerialNumber(Utilities.GetNewGuid().Substring(0, 8).ToUpperInvariant())
    End Sub

    ''' <summary>Shows the version of a test that was just opened.</summary>
    Public Sub ApplyTestVersionAfterFileOpen(testVersion As Integer)
        ' Only the version is shown here; the counts and marks read zero until the test reports
        ' them.
        UpdateStatusBarInfo(0, 0, 0, testVersion)
    End Sub

#End Region

#Region "Spelling"

    Public ReadOnly Property DictionaryFilePath As String
        Get
            ' The dictionary chosen in the options, resolved to a file path by SpellingUtilities.
            Return SpellingUtilities.GetDictionaryFilePath(AppSettings.SpellingDictionaryName)
        End Get
    End Property

    Public ReadOnly Property UserDictionaryFilePath As String
        Get
            ' The user dictionary lives in the application data folder, which is created when it
            ' does not exist yet.
            Return Path.Combine(FileUtilities.AcquireApplicationDataFolder(True), "userdictionary.dict")
        End Get
    End Property

    ''' <summary>Points the test-wide checker at the dictionary chosen in the options.</summary>
    Public Sub LoadSpellchecker()
        ' The constructor calls this before any tab exists. A later call also refreshes the design
        ' view of each open test, so it picks up the new dictionary.
        MySpellChecker.DictFilePath = DictionaryFilePath
        MySpellChecker.UserDictionaryFile = UserDictionaryFilePath
        MySpellChecker.IncludeUserDictionaryInSuggestions = True
        MySpellChecker.LanguageParser = LanguageType
        For Each page As TabPage In TabControlTests.TabPages
            Dim doc = TryCast(page.Controls(0), TestDoc)
            If doc IsNot Nothing Then doc.MyDesignView.RefreshSpellchecker()
        Next
    End Sub

    ''' <summary>Reads the user dictionary again after a word was added to it.</summary>
    Public Sub UpdateUserDictionary()
        MySpellChecker.UserDictionaryFile = UserDictionaryFilePath
    End Sub

#End Region

#Region "Commands"

    Private Sub MenuNew_Click(sender As Object, e As EventArgs) Handles MenuNew.Click
        NewTest()
    End Sub

    Private Sub MenuOpen_Click(sender As Object, e As EventArgs) Handles MenuOpen.Click
        ' The dialog starts in the tests folder, which is created if it is missing.
        Using dialog As New OpenFileDialog
            dialog.Filter = "Test Document (*.tst)|*.tst"
            dialog.InitialDirectory = FileUtilities.AcquireTestsFolder(True)
            If dialog.ShowDialog(Me) = DialogResult.OK Then OpenTest(dialog.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' The button state and the recent menu are updated even with no test open, so they never show
    ''' a closed test.
    ''' </summary>
    Private Sub MenuSave_Click(sender As Object, e As EventArgs) Handles MenuSave.Click
        If CurrentTest IsNot Nothing Then CurrentTest.Save()
        UpdateSaveButtonState()
        UpdateRecentMenu()
    End Sub

    Private Sub MenuSaveAs_Click(sender As Object, e As EventArgs) Handles MenuSaveAs.Click
        If CurrentTest IsNot Nothing Then CurrentTest.SaveAs()
        UpdateSaveButtonState()
        UpdateRecentMenu()
    End Sub

    Private Sub MenuSaveAsTemplate_Click(sender As Object, e As EventArgs) Handles MenuSaveAsTemplate.Click
        If CurrentTest IsNot Nothing Then CurrentTest.SaveAsTemplate()
        UpdateSaveButtonState()
    End Sub

    Private Sub MenuClose_Click(sender As Object, e As EventArgs) Handles MenuClose.Click
        CloseTest()
    End Sub

    Private Sub MenuPrint_Click(sender As Object, e As EventArgs) Handles MenuPrint.Click
        If CurrentTest IsNot Nothing Then CurrentTest.Print()
    End Sub

    Private Sub MenuPageSetup_Click(sender As Object, e As EventArgs) Handles MenuPageSetup.Click
        ' As the document view's own Page Setup button: the document is laid out again on the new pages.
        If CurrentTest IsNot Nothing AndAlso CurrentTest.MyDocumentView.MyDocument.PageSetup() = DialogResult.OK Then
            CurrentTest.MyDocumentView.OnPrinterChanged(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub MenuCheckPrinter_Click(sender As Object, e As EventArgs) Handles MenuCheckPrinter.Click
        ' Describes the current test's document printer, or the workspace's document printer when
        ' no test is open.
        Dim printer = If(CurrentTest IsNot Nothing, CurrentTest.MyDocumentView.MyDocument.MyPrintDocument.PrinterSettings, CurrentDocumentPrinterSettings)
        Dim details As New System.Text.StringBuilder()
        details.AppendLine("Printer: " & printer.PrinterName)
        ' IsValidPrinter looks the name up among the installed printers before building settings
        ' for it.
        details.AppendLine("Installed: " & PrintUtilities.IsValidPrinter(printer.PrinterName))
        ' Paper, margins and capabilities are read only from a valid printer.
        If printer.IsValid Then
            Dim page = printer.DefaultPageSettings
            details.AppendLine("Paper: " & page.PaperSize.PaperName & " (" & page.PaperSize.Width & " x " & page.PaperSize.Height & ")")
            details.AppendLine("Landscape: " & page.Landscape)
            details.AppendLine("Margins: " & page.Margins.ToString())
            details.AppendLine("Resolution: " & page.PrinterResolution.X & " x " & page.PrinterResolution.Y)
            details.AppendLine("Color: " & printer.SupportsColor)
            details.AppendLine("Duplex: " & printer.CanDuplex)
            details.AppendLine("Maximum copies: " & printer.MaximumCopies)
        End If
        Using dialog As New FormCheckPrinter
            dialog.TextBox1.Text = details.ToString()
            dialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub MenuOptions_Click(sender As Object, e As EventArgs) Handles MenuOptions.Click
        Using dialog As New FormOptions
            ' Cancel leaves everything as it was. After OK the current test is refreshed as the
            ' dialog's flags require, and the settings are written at once. They are not written
            ' when the options reset the files, so the deleted files are not created again.
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            Dim doc = CurrentTest
            If doc IsNot Nothing Then
                If dialog.CurrentItemUpdateRequired OrElse dialog.ItemUpdateRequiredForAutoSpellChange Then doc.MyDesignView.RefreshCurrentItem()
                If dialog.DocumentRefreshRequired Then doc.MyDesignView.ToggleRedrawSwitches()
            End If
        End Using
        If Not BlockSaveAppSettings Then
            AppSettings.WriteProperties()
            MyPositionSize.WriteProperties()
        End If
    End Sub

    Private Sub MenuExit_Click(sender As Object, e As EventArgs) Handles MenuExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Every edit command acts on the design view, so that view is selected first. Moving an item
    ''' happens only when the view allows it. The undo buttons are updated afterwards because each
    ''' command can change the stacks.
    ''' </summary>
    Private Sub MenuEdit_Click(sender As Object, e As EventArgs) Handles MenuUndo.Click, MenuRedo.Click, MenuCut.Click,
            MenuCopy.Click, MenuPaste.Click, MenuRemove.Click, MenuMoveUp.Click, MenuMoveDown.Click
        Dim doc = CurrentTest
        If doc Is Nothing Then Return
        SelectView("PageDesignView")
        Dim view = doc.MyDesignView
        Select Case True
            Case sender Is MenuUndo : view.Undo()
            Case sender Is MenuRedo : view.Redo()
            Case sender Is MenuCut : view.CutItem()
            Case sender Is MenuCopy : view.CopyItem()
            Case sender Is MenuPaste : view.InsertItem()
            Case sender Is MenuRemove : view.RemoveItem()
            Case sender Is MenuMoveUp : If view.IsMoveUpPossible() Then view.CreateMoveItemUpCommand()
            Case sender Is MenuMoveDown : If view.IsMoveDownPossible() Then view.CreateMoveItemDownCommand()
        End Select
        UpdateDesignUndoButtonState()
    End Sub

    Private Sub MenuViews_Click(sender As Object, e As EventArgs) Handles MenuDesignView.Click, MenuDocumentView.Click,
            MenuAnswerSheetView.Click, MenuSolutionView.Click
        Select Case True
            Case sender Is MenuDesignView : SelectView("PageDesignView")
            Case sender Is MenuDocumentView : SelectView("PageDocumentView")
            Case sender Is MenuAnswerSheetView : SelectView("PageAnswerSheetView")
            Case sender Is MenuSolutionView : SelectView("PageSolutionView")
        End Select
    End Sub

    ''' <summary>
    ''' Like the edit commands, the tools run in the design view, which is selected first. The undo
    ''' buttons are updated afterwards because a tool such as randomizing can add to the undo stack.
    ''' </summary>
    Private Sub MenuTools_Click(sender As Object, e As EventArgs) Handles MenuDesignEdit.Click, MenuRandomize.Click, MenuSearch.Click,
            MenuSpellcheck.Click, MenuChangeFont.Click, MenuReorder.Click, MenuReport.Click, MenuImportData.Click, MenuImport.Click, MenuExport.Click
        Dim doc = CurrentTest
        If doc Is Nothing Then Return
        SelectView("PageDesignView")
        Dim view = doc.MyDesignView
        Select Case True
            Case sender Is MenuDesignEdit : view.DesignEdit()
            Case sender Is MenuRandomize : view.RandomizeTest()
            Case sender Is MenuSearch : view.Search()
            Case sender Is MenuSpellcheck : view.Spellcheck()
            Case sender Is MenuChangeFont : view.ChangeFont()
            Case sender Is MenuReorder : view.OpenReorderMultipleChoiceDialog()
            Case sender Is MenuReport : view.Report()
            Case sender Is MenuImportData : view.ImportData()
            Case sender Is MenuImport : view.Import()
            Case sender Is MenuExport : view.Export()
        End Select
        UpdateDesignUndoButtonState()
    End Sub

    Private Sub MenuHelpContents_Click(sender As Object, e As EventArgs) Handles MenuHelpContents.Click
        Try
            ' HelpFile begins with a backslash, so plain concatenation gives a path inside the
            ' program's folder. An ArgumentException from ShowHelp becomes a warning instead of an
            ' error.
            Help.ShowHelp(Me, Application.StartupPath & HelpFile)
        Catch ex As ArgumentException
            Utilities.ShowWarningMessage("The help file could not be opened.")
        End Try
    End Sub

    ''' <summary>
    ''' Also called directly by CloseTest, so it must cope with no test being left: the commands and
    ''' the zoom box are then disabled and nothing further runs.
    ''' </summary>
    Private Sub TabControlTests_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControlTests.SelectedIndexChanged
        UpdateBackstageButtonState()
        UpdateSaveButtonState()
        UpdateDesignUndoButtonState()
        ComboBoxZoom.Enabled = CurrentTest IsNot Nothing AndAlso CurrentTest.RadPageView1.SelectedPage IsNot CurrentTest.PageDesignView
        If CurrentTest Is Nothing Then Return
        CurrentTest.MyDesignView.UpdateInfo()
        ' The zoom box shows the zoom of the selected test's view, as when its view page changes.
        Select Case CurrentTest.RadPageView1.SelectedPage.Name
            Case "PageDocumentView" : UpdateDocumentZoom(CurrentTest.MyDocumentView.MyDocument.Zoom)
            Case "PageAnswerSheetView" : UpdateAnswerSheetZoom(CurrentTest.MyAnswerSheetView.MyAnswerSheet.Zoom)
            Case "PageSolutionView" : UpdateSolutionZoom(CurrentTest.MySolutionView.MySolution.Zoom)
        End Select
    End Sub

#End Region

End Class
