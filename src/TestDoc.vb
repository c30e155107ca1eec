' Hosts one test in a tabbed page control with four pages: a design view that owns the TestItems
' list, and document, answer-sheet and solution views built from that list. SaveData writes the
' test properties, the three output property sets, every item and a thumbnail into one XML file.
' Open reads that same layout back, and OpenLegacy maps an older attribute-based format onto the
' same objects. The output views are rebuilt lazily: edits set DocumentMustRedraw,
' AnswerSheetMustRedraw and SolutionMustRedraw, and a page switch or Print rebuilds only the
' flagged views. The constructor creates all four views, and LoadTest must run before edits can
' mark the test changed.
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Drawing.Printing
Imports System.Text
Imports ZallaLor.RalleFen.EventArguments
Imports ZallaLor.RalleFen.Enumerations
''' <summary>
''' Coordinates one open test across its four views and the workspace. It owns the design, document,
''' answer-sheet and solution view controls and their lazy redraw flags, and it routes save, open,
''' print and close requests through them. Properties marked XmlIgnore hold runtime state only, so
''' XML serialization of the class leaves them out.
''' </summary>
Public Class TestDoc
    ''' <summary>
    ''' Only changes the wording of the save prompt in IsOkToClose; Save and SaveAs treat templates
    ''' the same way.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore>
    Public Property IsTemplate As Boolean
    ''' <summary>
    ''' Holds the Text of the page last reached through SelectedPageChanging.
    ''' IncrementTestVersioning, UpdateSerialNumber, Print and the page-change handler compare it
    ''' against the literal captions "Design View", "Document View", "Answer Sheet View" and
    ''' "Solution View", so renaming a page caption changes which branches run.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore>
    Public Property CurrentView As String = "Design View"
    ''' <summary>
    ''' Name with its extension. SaveAs offers it as the suggested file name and resets it after a
    ''' successful save.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore>
    Public Property TestFileName As String = String.Empty
    ''' <summary>
    ''' Name without its extension. The save prompts show it, and Initialize, Open and OpenLegacy
    ''' copy it into the three output views.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore>
    Public Property TestFileNameNoExt As String = String.Empty
    ''' <summary>
    ''' Full path of the saved file. An empty value means the test has never been saved, and Save
    ''' then hands off to SaveAs.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore>
    Public Property TestFilePath As String = String.Empty

    ''' <summary>
    ''' The four view controls are created in Initialize and placed on their pages in LoadTest.
    ''' Nearly every method here dereferences them without checking for Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore>
    Public Property MyDesignView As UDesignView
    <System.Xml.Serialization.XmlIgnore>
    Public Property MyDocumentView As UDocumentView
    <System.Xml.Serialization.XmlIgnore>
    Public Property MySolutionView As USolutionView
    <System.Xml.Serialization.XmlIgnore>
    Public Property MyAnswerSheetView As UAnswerSheetView

    <System.Xml.Serialization.XmlIgnore>
    Public Property Index As Integer
    <System.Xml.Serialization.XmlIgnore>
    Public Property Key As String = String.Empty

    ''' <summary>
    ''' TestChanged sets this flag. A successful SaveData, Open or OpenLegacy clears it, and
    ''' IsOkToClose checks it to decide whether to ask before closing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore>
    Public Property TestIsChanged As Boolean

    ''' <summary>
    ''' Created once with the instance and never replaced. Open reads it first and SaveData writes
    ''' it first among the property sets. It is the source of SerialNumber and CurrentTestVersion
    ''' for the output views.
    ''' </summary>
    Public ReadOnly Property MyProperties As TestDocProperties = New TestDocProperties()

    ''' <summary>
    ''' Raised from SelectedPageChanged with the new page's Name, such as "PageSolutionView", not
    ''' the caption that CurrentView stores.
    ''' </summary>
    Public Event ViewChanged As EventHandler(Of ViewChangedEventArgs)

    ''' <summary>
    ''' The order matters. InitializeComponent must create the page controls before they are
    ''' touched. The three file-name fields are set before Initialize because Initialize copies
    ''' TestFileNameNoExt into the output views it creates.
    ''' </summary>
    Sub New(fileName As String, fileNameNoExt As String, filePath As String)
        InitializeComponent()
        ' Copies the application-wide right-to-left and alternate text settings into this test's
        ' properties when the test is created.
        MyProperties.IsRightToLeft = MyGlobalVariables.IsRightToLeft
        MyProperties.AlternateTextProcessing = MyGlobalVariables.AlternateTextProcessing

        ' Keeps keyboard Tab focus off the page container and all four of its pages.
        Me.RadPageView1.TabStop = False
        Me.PageDesignView.TabStop = False
        Me.PageDocumentView.TabStop = False
        Me.PageSolutionView.TabStop = False
        Me.PageAnswerSheetView.TabStop = False

        TestFileName = fileName
        TestFileNameNoExt = fileNameNoExt
        TestFilePath = filePath

        ' Runs after the file-name fields are set, so each new output view receives the real name
        ' rather than an empty string.
        Initialize()
    End Sub

    Private Sub Initialize()
        ' Switches to DPI scaling and then scales the control by the interface factor on both
        ' axes. For example, a factor of 1.25 turns a 200-pixel-wide child into 250 pixels.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi

        Me.Scale(New SizeF(CSng(MyGlobalVariables.CurrentInterfaceScaleFactor), CSng(MyGlobalVariables.CurrentInterfaceScaleFactor)))

        Dim font As Font = SystemFonts.MessageBoxFont
        ' Reuses the system message-box font family and style at 9 points for the control, and at
        ' 12 points for the page control below.
        Me.Font = New Font(font.Name, 9, font.Style)

        ' Collapsing the strip's item container hides the tabs. Pages therefore change through
        ' code that sets SelectedPage, not by clicking a tab.
        Dim stripElement As Telerik.WinControls.UI.RadPageViewStripElement = CType(Me.RadPageView1.ViewElement, Telerik.WinControls.UI.RadPageViewStripElement)
        stripElement.ItemContainer.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        CType(Me.RadPageView1.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).StripButtons =
            CType(-1, Telerik.WinControls.UI.StripViewButtons)

        Me.RadPageView1.Font = New Font(font.Name, 12, font.Style)

        ' Focuses the design page before the views exist. LoadTest later makes it the selected
        ' page.
        Me.PageDesignView.Select()

        ' All four views are created here, so the other members can use them at once. They stay
        ' off-screen until LoadTest adds them to the pages.
        Me.MyDesignView = New UDesignView()
        Me.MyDocumentView = New UDocumentView()
        Me.MyAnswerSheetView = New UAnswerSheetView()
        Me.MySolutionView = New USolutionView()
        ' Each output view gets the file name without its extension. It also gets
        ' MyProperties.SerialNumber as it stands on a freshly created TestDocProperties.
        ' AddSerialNumber or UpdateSerialNumber must run later to change what the views show.
        Me.MyDocumentView.MyDocument.TestFileName = Me.TestFileNameNoExt
        Me.MyAnswerSheetView.MyAnswerSheet.TestFileName = Me.TestFileNameNoExt
        Me.MySolutionView.MySolution.TestFileName = Me.TestFileNameNoExt
        Me.MyDocumentView.MyDocument.SerialNumber = Me.MyProperties.SerialNumber
        Me.MyAnswerSheetView.MyAnswerSheet.SerialNumber = Me.MyProperties.SerialNumber
        Me.MySolutionView.MySolution.SerialNumber = Me.MyProperties.SerialNumber
    End Sub

    ''' <summary>
    ''' Runs once, the first time the control loads, before any test content is laid out.
    ''' </summary>
    Private Sub TestDoc_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        PrimingRichTextCreation()
    End Sub

    ''' <summary>
    ''' Subscribes to the design view's change and font events, and to the change event of each
    ''' output view. It also gives the document view a delegate that reaches UpdateFillBlankStyle
    ''' here, then places the views on their pages. Each call adds the handlers again, so a second
    ''' call would make TestChanged and the font updaters run twice per event.
    ''' </summary>
    Public Sub LoadTest()
        ' Every view's change event funnels into TestChanged, so any edit, whatever view it comes
        ' from, marks the whole test as changed.
        AddHandler Me.MyDesignView.OnDesignChanged, AddressOf TestChanged
        AddHandler Me.MyDesignView.OnDocumentNumberingFontChanged, AddressOf UpdateDocumentNumberingFonts
        AddHandler Me.MyDesignView.OnAnswerSheetNumberingFontChanged, AddressOf UpdateAnswerSheetNumberingFonts
        AddHandler Me.MyDesignView.OnMarksFontChanged, AddressOf UpdateMarksFonts
        AddHandler Me.MyDesignView.OnWordBanksFontChanged, AddressOf UpdateWordBanksFonts
        AddHandler Me.MyDocumentView.OnDocumentChanged, AddressOf TestChanged
        AddHandler Me.MyAnswerSheetView.OnAnswerSheetChanged, AddressOf TestChanged
        AddHandler Me.MySolutionView.OnSolutionChanged, AddressOf TestChanged
        ' The document view calls back through this delegate, and UpdateFillBlankStyle then
        ' forwards the call to the design view. The document view needs no reference to the design
        ' view.
        Me.MyDocumentView.DelegateUpdateFillBlankStyle = AddressOf Me.UpdateFillBlankStyle

        ' Until this point the pages are empty. Anything that needs a view visible on screen must
        ' run after LoadTest.
        Me.PageDesignView.Controls.Add(Me.MyDesignView)
        Me.PageDocumentView.Controls.Add(Me.MyDocumentView)
        Me.PageAnswerSheetView.Controls.Add(Me.MyAnswerSheetView)
        Me.PageSolutionView.Controls.Add(Me.MySolutionView)

        ' The test opens on the design page. The design case of SelectedPageChanging does no
        ' rebuilding; it only records CurrentView.
        Me.RadPageView1.SelectedPage = Me.PageDesignView

        ' Refreshes the design view's summary information. The first item is shown only when the
        ' list has items, because ShowItem is skipped for an empty test.
        MyDesignView.UpdateInfo()
        If MyDesignView.TestItems.Count > 0 Then
            MyDesignView.ShowItem(True)
        End If
    End Sub

    Public Sub LoadDocument()
    End Sub

    ''' <summary>
    ''' Converts a fixed sample sentence to RTF and passes it once through CreateRichTextLines, with
    ''' a 600 width and fixed colours and flags. The resulting collection is local to this method
    ''' and nothing from it is stored on the control.
    ''' </summary>
    Private Sub PrimingRichTextCreation()
        Dim text As String = "Once upon a time in the west."
        Dim rtfText As String = RichTextUtilities.TextToRtf(text)

        ' Create rich text lines.
        Dim lines As RichTextLineCollection = RichTextLineCreation.CreateRichTextLines(rtfText, text, 600, False, False, 2, 2, 0, Color.Red, False, Color.Gray, False, Color.Blue, True, String.Empty, False)

    End Sub

    ''' <summary>
    ''' Returns a count, not a Boolean: the number of items that are both evaluation items and have
    ''' text. For example, three evaluation items of which two have text give 2. Print only checks
    ''' whether the result is above zero.
    ''' </summary>
    Private Function HasEvaluationTextItems() As Integer
        Dim count As Integer
        For Each item As TestItem In MyDesignView.TestItems
            If item.IsEvaluationItem Then
                If item.HasText Then
                    count += 1
                End If
            End If
        Next
        Return count
    End Function

    ''' <summary>
    ''' Shared handler for every change event wired in LoadTest. It marks the test dirty, then asks
    ''' the workspace to refresh its save and backstage buttons.
    ''' </summary>
    Private Sub TestChanged(sender As Object, e As MyEventArgs)
        Me.TestIsChanged = True
        RadFormWorkspace.UpdateSaveButtonState()
        RadFormWorkspace.UpdateBackstageButtonState()
        ' The three property grids are refreshed after any change, wherever it came from, so they
        ' show values that another view may have altered.
        Me.MyDocumentView.RadPropertyGrid1.Refresh()
        Me.MyAnswerSheetView.RadPropertyGrid1.Refresh()
        Me.MySolutionView.RadPropertyGrid1.Refresh()
    End Sub

    ''' <summary>
    ''' Returns OK when the caller may go ahead and close, and Cancel when it must not. An unchanged
    ''' test returns OK with no prompt. Yes saves, and returns Cancel if the save fails or the
    ''' SaveAs dialog is dismissed. No discards the changes and returns OK. Cancel returns Cancel.
    ''' </summary>
    Public Function IsOkToClose() As DialogResult
        ' A clean test closes at once, with no dialog.
        If TestIsChanged = False Then Return DialogResult.OK
        Dim result As DialogResult
        If Me.IsTemplate Then
            result = ShowQuestionMessageYesNoCancel(Me, "Do you want to save your changes to (Template) " & Me.TestFileNameNoExt & "?")
        Else
            result = ShowQuestionMessageYesNoCancel(Me, "Do you want to save your changes to " & Me.TestFileNameNoExt & "?")
        End If

        Select Case result
            Case DialogResult.Yes
                ' Save may turn into SaveAs. Dismissing the file dialog there returns False, which
                ' keeps the test open here.
                If Save() = False Then Return DialogResult.Cancel
                Return DialogResult.OK
            Case DialogResult.No
                Return DialogResult.OK
            Case DialogResult.Cancel
                Return DialogResult.Cancel
        End Select
        Return DialogResult.OK
    End Function

    ''' <summary>
    ''' The design view is flagged with BlockEventsOnClose before any view closes. The solution,
    ''' answer-sheet and document views close first, and the design view closes last.
    ''' </summary>
    Public Sub CloseViews()
        Me.MyDesignView.BlockEventsOnClose = True
        Me.MySolutionView.Close()
        Me.MyAnswerSheetView.Close()
        Me.MyDocumentView.Close()
        Me.MyDesignView.Close()

    End Sub

    ''' <summary>
    ''' With no path yet, the call is handed to SaveAs. Otherwise the test is written in place
    ''' behind an hourglass, a progress window and an application lock. SaveData reports its own
    ''' failures and returns False. Save does not change the path or file-name fields.
    ''' </summary>
    Public Function Save() As Boolean
        If Me.TestFilePath = String.Empty Then Return SaveAs()
        Try
            ' The Using block restores the cursor on every exit from the block, including the
            ' Return statements inside it.
            Using New Hourglass 'Show hourglass cursor
                RadFormWorkspace.ProgressStart("Please wait while your test is saved.")
                PauseForEvents(200)
                RadFormWorkspace.LockApplication(True)
                PauseForEvents(1000)

                ' SaveData is what clears TestIsChanged on success. A False result leaves the test
                ' marked as changed.
                If Me.SaveData(Me.TestFilePath) Then
                    Return True
                Else
                    Return False
                End If
            End Using
        Finally
            ' The Finally block runs on every exit, including the Return inside Using and any
            ' exception SaveData does not catch itself. The progress window is therefore always
            ' closed and the application unlocked.
            PauseForEvents(1000)
            RadFormWorkspace.ProgressClose()
            PauseForEvents(500)
            RadFormWorkspace.LockApplication(False)
        End Try

    End Function

    ''' <summary>
    ''' Asks for a target file, then saves there. On success it takes on that file as the test's
    ''' identity. A dismissed dialog returns False and changes nothing. A failed save returns False
    ''' and keeps the old path and names.
    ''' </summary>
    Public Function SaveAs() As Boolean
        Dim filePath As String = String.Empty
        ' The dialog forces the .tst extension, warns before overwriting, starts in the tests
        ' folder from AcquireTestsFolder(True), and suggests the current TestFileName.
        Using dialog As New SaveFileDialog
            dialog.ValidateNames = True
            dialog.DefaultExt = ".tst"
            dialog.AddExtension = True
            dialog.OverwritePrompt = True
            dialog.InitialDirectory = FileUtilities.AcquireTestsFolder(True)
            dialog.FileName = Me.TestFileName
            dialog.Filter = "Test Document (*.tst)|*.tst"
            If dialog.ShowDialog = DialogResult.OK Then
                Try
                    ' Reading FileName can raise PathTooLongException. The user sees the length
                    ' limits and the method returns False before any file work starts.
                    filePath = dialog.FileName  'Save the file path
                Catch ex As PathTooLongException
                    ShowWarningMessage("The specified path, file name, or both are too long. The fully qualified file name must be less than 260 characters, and the directory name must be less than 248 characters. This is a limit set by the Windows operating system.")
                    Return False
                End Try
                If filePath Is Nothing Then Return False
            Else
                Return False
            End If
            filePath = dialog.FileName  'Save the file path
        End Using

        ' The chosen directory becomes the default tests folder before the save is attempted. It
        ' therefore sticks even when SaveData then fails.
        If System.IO.Path.GetDirectoryName(filePath) <> RadFormWorkspace.AppSettings.MyDefaultFolders.TestsFolder Then
            RadFormWorkspace.AppSettings.MyDefaultFolders.TestsFolder = System.IO.Path.GetDirectoryName(filePath)
        End If

        Try
            Using New Hourglass 'Show hourglass cursor
                RadFormWorkspace.ProgressStart("Please wait while your test is saved.")
                PauseForEvents(200)
                RadFormWorkspace.LockApplication(True)
                PauseForEvents(1000)

                ' The save runs behind the same hourglass, progress and lock sequence as Save. The
                ' Finally block below unlocks first and closes the progress window after.
                If Me.SaveData(filePath) Then
                    ' The path and both name fields change only after a successful write, so a
                    ' failed SaveAs leaves the test tied to its previous file, or to none.
                    Me.TestFilePath = filePath
                    Me.TestFileName = System.IO.Path.GetFileName(filePath)
                    Me.TestFileNameNoExt = System.IO.Path.GetFileNameWithoutExtension(filePath)
                    ' The file tags are refreshed from the new path before it is added to the
                    ' recent documents list.
                    UpdateFileTags(filePath)
                    RecentTestUtilities.AddToRecentDocuments(filePath)
                    Return True
                Else
                    Return False
                End If
            End Using
        Finally
            ' Runs on every exit from the Try block, so the application is unlocked even if
            ' SaveData throws.
            RadFormWorkspace.LockApplication(False)
            PauseForEvents(1000)
            RadFormWorkspace.ProgressClose()
        End Try
    End Function


    ''' <summary>
    ''' Pushes the new file name into the document and answer sheet. Path.GetFileName keeps the
    ''' extension here, while Initialize and Open give the views the name without it. Each view is
    ''' rebuilt and redrawn only if its header, footer or title group carries a file tag. The
    ''' solution view is not touched here.
    ''' </summary>
    Private Sub UpdateFileTags(filePath As String)
        Dim fileName As String = System.IO.Path.GetFileName(filePath)
        ' The name is assigned before the tag check, so even without a visible tag the document
        ' holds the new name the next time it builds.
        Me.MyDocumentView.MyDocument.TestFileName = fileName
        If (Me.MyDocumentView.MyDocument.MyProperties.MyHeaderProperties.HasFileTag) OrElse
            (Me.MyDocumentView.MyDocument.MyProperties.MyFooterProperties.HasFileTag) OrElse
            (Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.HasFileTag) Then
            Using New Hourglass 'Show hourglass cursor
                Try
                    RadFormWorkspace.LockApplication(True)
                    ' The document rebuild runs under the application lock, and the lock is
                    ' released in Finally even if drawing throws. The answer-sheet rebuild below
                    ' runs without a lock.
                    Me.MyDocumentView.MyDocument.BuildView(True, False)
                    Me.MyDocumentView.DrawDocument()
                Finally
                    RadFormWorkspace.LockApplication(False)
                End Try
            End Using
        End If
        ' Same pattern for the answer sheet. BuildView and DrawAnswerSheet run only when one of
        ' its three regions has a file tag.
        Me.MyAnswerSheetView.MyAnswerSheet.TestFileName = fileName
        If (Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyHeaderProperties.HasFileTag) OrElse
            (Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyFooterProperties.HasFileTag) OrElse
            (Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyTitleGroupProperties.HasFileTag) Then
            Me.MyAnswerSheetView.MyAnswerSheet.BuildView()
            Me.MyAnswerSheetView.DrawAnswerSheet()
        End If

    End Sub

    ''' <summary>
    ''' Moves the test version by increment. MyProperties and the design view each add increment to
    ''' their own counter, so the two stay equal only if they were equal before. For example, both
    ''' at 2 with an increment of 1 become 3. The output views then take MyProperties' value.
    ''' </summary>
    Friend Sub IncrementTestVersioning(increment As Integer)
        ' Each counter is changed by its own addition, so the design view's value is never copied
        ' from MyProperties.
        Me.MyProperties.CurrentTestVersion += increment
        Me.MyDesignView.CurrentTestVersion += increment

        ' The three output views are set to the value MyProperties now holds, overwriting whatever
        ' they had before.
        Me.MyDocumentView.MyDocument.CurrentTestVersion = Me.MyProperties.CurrentTestVersion
        Me.MySolutionView.MySolution.CurrentTestVersion = Me.MyProperties.CurrentTestVersion
        Me.MyAnswerSheetView.MyAnswerSheet.CurrentTestVersion = Me.MyProperties.CurrentTestVersion

        ' All three outputs are marked for a redraw first. Only the currently visible one is
        ' rebuilt below; the others rebuild the next time their page is selected.
        Me.MyDesignView.UpdateInfo()
        Me.MyDesignView.DocumentMustRedraw = True
        Me.MyDesignView.AnswerSheetMustRedraw = True
        Me.MyDesignView.SolutionMustRedraw = True

        ' Only the visible output is redrawn, and only when its header, footer or title group
        ' shows a version tag. Without a tag the version is not visible there, so the view is left
        ' as drawn.
        If Me.CurrentView = "Document View" Then
            If (Me.MyDocumentView.MyDocument.MyProperties.MyHeaderProperties.HasVersionTag) OrElse
                (Me.MyDocumentView.MyDocument.MyProperties.MyFooterProperties.HasVersionTag) OrElse
                (Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.HasVersionTag) Then
                Using New Hourglass 'Show hourglass cursor
                    Try
                        RadFormWorkspace.LockApplication(True)
                        Me.MyDocumentView.MyDocument.BuildView(True, False)
                        Me.MyDocumentView.DrawDocument()
                    Finally
                        RadFormWorkspace.LockApplication(False)
                    End Try
                End Using
            End If
            ' The flag is cleared even when no version tag forced a rebuild, so switching back to
            ' this page will not rebuild it for the version change alone.
            Me.MyDesignView.DocumentMustRedraw = False
        End If

        ' The answer-sheet rebuild runs without the hourglass and lock that the document and
        ' solution branches use.
        If Me.CurrentView = "Answer Sheet View" Then
            If (Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyHeaderProperties.HasVersionTag) OrElse
                (Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyFooterProperties.HasVersionTag) OrElse
                (Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyTitleGroupProperties.HasVersionTag) Then
                Me.MyAnswerSheetView.MyAnswerSheet.BuildView()
                Me.MyAnswerSheetView.DrawAnswerSheet()
            End If
            Me.MyDesignView.AnswerSheetMustRedraw = False
        End If

        ' The solution branch checks the solution's own header, footer and title-group tags, not
        ' the document's.
        If Me.CurrentView = "Solution View" Then
            If (Me.MySolutionView.MySolution.MyProperties.MyHeaderProperties.HasVersionTag) OrElse
                (Me.MySolutionView.MySolution.MyProperties.MyFooterProperties.HasVersionTag) OrElse
                (Me.MySolutionView.MySolution.MyProperties.MyTitleGroupProperties.HasVersionTag) Then
                Using New Hourglass 'Show hourglass cursor
                    Try
                        RadFormWorkspace.LockApplication(True)
                        Me.MySolutionView.MySolution.BuildView(True, False)
                        Me.MySolutionView.DrawDocument()
                    Finally
                        RadFormWorkspace.LockApplication(False)
                    End Try
                End Using
            End If
            Me.MyDesignView.SolutionMustRedraw = False
        End If

    End Sub

    ''' <summary>
    ''' Stores the serial number on MyProperties and then pushes it to the views. UpdateSerialNumber
    ''' on its own leaves MyProperties.SerialNumber unchanged.
    ''' </summary>
    Friend Sub AddSerialNumber(mySerialNumber As String)
        Me.MyProperties.SerialNumber = mySerialNumber
        UpdateSerialNumber(mySerialNumber)
    End Sub

    ''' <summary>
    ''' Copies the serial number into the design view and the three output views, then marks all
    ''' three outputs for a redraw. As in IncrementTestVersioning, only the visible output is
    ''' rebuilt now, and only if it shows a serial-number tag.
    ''' </summary>
    Friend Sub UpdateSerialNumber(mySerialNumber As String)
        Me.MyDesignView.CurrentTestSerialNumber = mySerialNumber
        Me.MyDocumentView.MyDocument.SerialNumber = mySerialNumber
        Me.MySolutionView.MySolution.SerialNumber = mySerialNumber
        Me.MyAnswerSheetView.MyAnswerSheet.SerialNumber = mySerialNumber

        ' The outputs that are not on screen keep these flags and rebuild when their page is next
        ' selected.
        Me.MyDesignView.DocumentMustRedraw = True
        Me.MyDesignView.AnswerSheetMustRedraw = True
        Me.MyDesignView.SolutionMustRedraw = True

        ' Each branch below clears its own flag whether or not a serial-number tag forced the
        ' rebuild.
        If Me.CurrentView = "Document View" Then
            If (Me.MyDocumentView.MyDocument.MyProperties.MyHeaderProperties.HasSerialNumberTag) OrElse
                (Me.MyDocumentView.MyDocument.MyProperties.MyFooterProperties.HasSerialNumberTag) OrElse
                (Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.HasSerialNumberTag) Then
                Using New Hourglass 'Show hourglass cursor
                    Try
                        RadFormWorkspace.LockApplication(True)
                        Me.MyDocumentView.MyDocument.BuildView(True, False)
                        Me.MyDocumentView.DrawDocument()
                    Finally
                        RadFormWorkspace.LockApplication(False)
                    End Try
                End Using
            End If
            ' Cleared even without a serial-number tag, because nothing on the visible page
            ' depends on the serial number.
            Me.MyDesignView.DocumentMustRedraw = False
        End If

        If Me.CurrentView = "Answer Sheet View" Then
            If (Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyHeaderProperties.HasSerialNumberTag) OrElse
                (Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyFooterProperties.HasSerialNumberTag) OrElse
                (Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyTitleGroupProperties.HasSerialNumberTag) Then
                Me.MyAnswerSheetView.MyAnswerSheet.BuildView()
                Me.MyAnswerSheetView.DrawAnswerSheet()
            End If
            Me.MyDesignView.AnswerSheetMustRedraw = False
        End If

        If Me.CurrentView = "Solution View" Then
            If (Me.MySolutionView.MySolution.MyProperties.MyHeaderProperties.HasSerialNumberTag) OrElse
                (Me.MySolutionView.MySolution.MyProperties.MyFooterProperties.HasSerialNumberTag) OrElse
                (Me.MySolutionView.MySolution.MyProperties.MyTitleGroupProperties.HasSerialNumberTag) Then
                Using New Hourglass 'Show hourglass cursor
                    Try
                        RadFormWorkspace.LockApplication(True)
                        Me.MySolutionView.MySolution.BuildView(True, False)
                        Me.MySolutionView.DrawDocument()
                    Finally
                        RadFormWorkspace.LockApplication(False)
                    End Try
                End Using
            End If
            Me.MyDesignView.SolutionMustRedraw = False
        End If
    End Sub

    ''' <summary>
    ''' Saves a copy of the test into the templates folder, under a name the user types, with a
    ''' thumbnail of the first document page. The test's own path and names stay as they were.
    ''' SaveData still clears TestIsChanged on success.
    ''' </summary>
    Friend Function SaveAsTemplate() As Boolean
        'Need to prompt for name and save location
        Dim templatePath As String
        ' The target folder comes from AcquireTemplatesFolder(True). The user never picks a folder
        ' here, only a name.
        templatePath = FileUtilities.AcquireTemplatesFolder(True)

        ' Building the thumbnail may build the document's pages if none exist yet. The image is
        ' 155 by 200, the same size WriteDocumentThumbnail stores in the file.
        Dim pageImage As DocumentPage = GetDocumentPageForThumbnail()
        Dim myThumbnail As Image = Nothing
        If pageImage IsNot Nothing Then
            myThumbnail = ImageUtilities.GetDocumentThumbnail(pageImage, 155, 200)
        End If

        Dim newFilePath As String = String.Empty
        ' The thumbnail is shown in the naming dialog only when one could be made.
        Using myDialog As New FormAddQuickDocument
            If myThumbnail IsNot Nothing Then
                myDialog.PictureBox.Image = myThumbnail
            End If
            Dim result As DialogResult = myDialog.ShowDialog()
            If result = DialogResult.OK Then
                ' The path is built as folder, backslash, typed name and ".tst". For the name
                ' "Unit 3" that gives "<templates folder>\Unit 3.tst".
                newFilePath = templatePath & "\" & myDialog.TextBoxName.Text & ".tst"
            End If
        End Using

        ' newFilePath stays empty only when the dialog is not confirmed. In that case nothing is
        ' written and False is returned.
        If newFilePath.Trim <> String.Empty Then
            Try
                Using New Hourglass 'Show hourglass cursor
                    RadFormWorkspace.ProgressStart("Please wait while your template is saved.")
                    PauseForEvents(200)
                    RadFormWorkspace.LockApplication(True)
                    PauseForEvents(1000)

                    ' The Return inside Using and Try still runs the Finally block, so the lock
                    ' and the progress window are released whatever SaveData returns.
                    Return Me.SaveData(newFilePath)
                End Using
            Finally
                ' The lock is released before the progress window closes, the same order as
                ' SaveAs.
                RadFormWorkspace.LockApplication(False)
                PauseForEvents(1000)
                RadFormWorkspace.ProgressClose()
            End Try
        End If
        Return False
    End Function

    Public Function SaveData(ByVal filePath As String) As Boolean
        ' Flushes the item being edited in the design view into its data first, so unsaved edits
        ' in the editor reach the file. The writer then emits the document info, the test
        ' properties, the document, answer-sheet and solution property sets, a TestData element
        ' with one entry per item, and a thumbnail. Each WriteProperties call returns the writer
        ' it continues with. Open reads the four property sets from the same Test element.
        Dim writer As XmlWriter = Nothing
        '---Update internal data items---
        Me.MyDesignView.UpdateCurrentUTestItem()

        '---Configure xml writer
        Dim settings As XmlWriterSettings = New XmlWriterSettings
        ' The output is indented, and the encoding is set explicitly in the writer settings.
        settings.Indent = True
        settings.Encoding = System.Text.Encoding.UTF8   'forces UTF-8 encoding

        ' Only the exception types listed below are caught, and each one shows its message and
        ' returns False with TestIsChanged left as it was. Any other exception reaches the caller
        ' after the Finally block disposes the writer.
        Try
            ' XmlWriter.Create opens the target file for writing straight away, replacing any
            ' existing file at that path.
            writer = XmlWriter.Create(filePath, settings)
            ' Write header
            writer.WriteStartDocument()
            ' Write comments.
            FileUtilities.WriteComments(writer)
            ' Write data.
            writer.WriteStartElement("Test", "http://www.zallalor.com")
            ' The document info is written as the first child of the Test root, ahead of all
            ' property sets.
            FileUtilities.WriteDocumentInfo(writer, "Document", RadFormWorkspace.DocumentInfo)

            'Save Test Document Properties
            writer = Me.MyProperties.WriteProperties(writer, True)
            'Save Document Properties
            writer = Me.MyDocumentView.MyDocument.WriteProperties(writer, True)
            'Save AnswerSheet Properties
            writer = Me.MyAnswerSheetView.MyAnswerSheet.WriteProperties(writer, True)
            'Save Solution Properties
            writer = Me.MySolutionView.MySolution.WriteProperties(writer, True)


            ' Write test items.
            writer.WriteStartElement("TestData")

            ' Items are written in TestItems order, which is the order ReadTestItems adds them
            ' back on Open.
            Dim count As Integer
            For Each item In Me.MyDesignView.TestItems
                item.WriteProperties(writer)
                count += 1
                ' Application.DoEvents runs once per item, so the message queue is serviced while
                ' a long test is written.
                Application.DoEvents()
            Next
            writer.WriteEndElement()

            'Write Thumbnail
            WriteDocumentThumbnail(writer)

            ' WriteEndDocument closes the still-open Test root element before the writer is
            ' flushed and closed.
            writer.WriteEndDocument()
            writer.Flush()
            writer.Close()

            ' Reached only after the whole file was written and closed, so a failure anywhere
            ' above leaves the test marked as changed.
            Me.TestIsChanged = False
            Return True

        Catch ex As ArgumentNullException
            ' ArgumentNullException and ArgumentOutOfRangeException come before ArgumentException,
            ' which they derive from. The three path and file exceptions likewise come before
            ' IOException. Every branch shows the same message and returns False.
            ShowWarningMessage("Test could not be saved. Reason: " & ex.Message)
            Return False
        Catch ex As ArgumentOutOfRangeException
            ShowWarningMessage("Test could not be saved. Reason: " & ex.Message)
            Return False
        Catch ex As ArgumentException
            ShowWarningMessage("Test could not be saved. Reason: " & ex.Message)
            Return False
        Catch ex As UnauthorizedAccessException
            ShowWarningMessage("Test could not be saved. Reason: " & ex.Message)
            Return False
        Catch ex As NotSupportedException
            ShowWarningMessage("Test could not be saved. Reason: " & ex.Message)
            Return False
        Catch ex As DirectoryNotFoundException
            ShowWarningMessage("Test could not be saved. Reason: " & ex.Message)
            Return False
        Catch ex As PathTooLongException
            ShowWarningMessage("Test could not be saved. Reason: " & ex.Message)
            Return False
        Catch ex As FileNotFoundException
            ShowWarningMessage("Test could not be saved. Reason: " & ex.Message)
            Return False
        Catch ex As IOException
            ShowWarningMessage("Test could not be saved. Reason: " & ex.Message)
            Return False
        Finally
            ' The writer is disposed on every exit from the method. A MissingMethodException from
            ' Dispose is swallowed here, so it cannot replace the result already chosen.
            Try
                If writer IsNot Nothing Then
                    writer.Dispose()
                End If
            Catch ex As MissingMethodException
                'Known .Net Bug - ENTER THE VICIOUS CYCLE
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Writes a Thumbnail element holding one base64 "image" string of the first document page at
    ''' 155 by 200. Nothing is written when there is no page or no image, and the same writer is
    ''' returned in either case.
    ''' </summary>
    Private Function WriteDocumentThumbnail(writer As XmlWriter) As XmlWriter
        Dim docPage As DocumentPage = GetDocumentPageForThumbnail()

        ' The thumbnail is optional. When no page is available, the file simply has no Thumbnail
        ' element.
        If docPage Is Nothing Then Return writer

        Dim myThumbnail As Image = ImageUtilities.GetDocumentThumbnail(docPage, 155, 200)
        If myThumbnail IsNot Nothing Then
            writer.WriteStartElement("Thumbnail", "http://www.zallalor.com")
            writer.WriteElementString("image", ImageUtilities.ImageToBase64String(myThumbnail))
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    ''' <summary>
    ''' Returns the first page of the document view. When the document has no pages yet, it builds
    ''' them first with BuildView(False, True), so calling this can build the document as a side
    ''' effect.
    ''' </summary>
    Private Function GetDocumentPageForThumbnail() As DocumentPage
        If Me.MyDocumentView.MyDocument.Pages.Count = 0 Then
            Me.MyDocumentView.MyDocument.BuildView(False, True)
        End If
        Return Me.MyDocumentView.MyDocument.Pages.Item(0)
    End Function

    ''' <summary>
    ''' Prepares a brand-new test. It sets the printer and page settings for the document and answer
    ''' sheet, builds all three outputs from the current items, and clears each redraw flag because
    ''' the outputs now match the items.
    ''' </summary>
    Public Sub CreateNew()
        Me.MyDocumentView.MyDocument.SetPrinterAndPageSettings()
        Me.MyAnswerSheetView.MyAnswerSheet.SetPrinterAndPageSettings()
        ' The item position passed here is CurrentDataItemIndex + 1, the same offset used with
        ' GoToItem in the page-change handler. For example, an index of 0 is passed as 1.
        Me.MyDocumentView.UpdateView(Me.MyDesignView.TestItems, False, Me.MyDesignView.CurrentDataItemIndex + 1)
        Me.MyDesignView.DocumentMustRedraw = False
        Me.MyAnswerSheetView.CreateView(Me.MyDesignView.TestItems)
        Me.MyDesignView.AnswerSheetMustRedraw = False
        Me.MySolutionView.CreateView(Me.MyDesignView.TestItems, False, Me.MyDesignView.CurrentDataItemIndex + 1)
        Me.MyDesignView.SolutionMustRedraw = False
    End Sub

    ''' <summary>
    ''' Loads a test in the current format. The four property sets are read from the Test root, the
    ''' items are appended to TestItems, and the outputs are marked for a redraw rather than built.
    ''' A missing document or navigator returns False. Other exceptions reach the caller, but the
    ''' Finally block still runs. The version argument only changes how Fill-in-the-Blanks items are
    ''' read.
    ''' </summary>
    Public Function Open(ByVal filePath As String, version As Integer) As Boolean
        Dim xmlDoc As XmlDocument = Nothing
        Dim xPathNav As XPathNavigator = Nothing

        'OPEN TEST DOCUMENT PROPERTIES ********************************************
        Try
            ' A Nothing result from the reader ends the load with False before any property is
            ' touched.
            xmlDoc = XmlUtilities.GetNewXmlDocumentForRead(filePath, True)
            If xmlDoc Is Nothing Then Return False
            xPathNav = xmlDoc.CreateNavigator
            If xPathNav Is Nothing Then Return False


            ' Selects the Test root element in the namespace SaveData writes. MoveNext positions
            ' the iterator on that root, and the same iterator is then handed to all four property
            ' readers.
            Dim nodeIterTest As XPathNodeIterator = xPathNav.SelectChildren("Test", "http://www.zallalor.com")
            nodeIterTest.MoveNext()

            Me.MyProperties.ReadProperties(nodeIterTest, True)

            Me.MyDocumentView.MyDocument.ReadProperties(nodeIterTest, True, 1)

            Me.MyAnswerSheetView.MyAnswerSheet.ReadProperties(nodeIterTest, True)

            Me.MySolutionView.MySolution.ReadProperties(nodeIterTest, True)

            ' Passing True lets the search match the starting node itself as well as its
            ' descendants. ReadTestItems only uses the first TestData element found.
            Dim nodeIter As XPathNodeIterator = xPathNav.SelectDescendants("TestData", "http://www.zallalor.com", True)
            '---a document with no test items will return a nothing nodeIter---
            If nodeIter.Count > 0 Then
                ReadTestItems(nodeIter, version)
            End If

            ' UpdateTestData runs only when items were read.
            If Me.MyDesignView.TestItems.Count > 0 Then Me.MyDesignView.UpdateTestData()
            ' Application.DoEvents lets pending UI messages run after the items are loaded and
            ' before the printer and page settings are applied.
            Application.DoEvents()

            '--- START NEW V4 CODE ---
            Me.MyDocumentView.MyDocument.SetPrinterAndPageSettings()
            ' The printer and page settings are applied after the properties are read.
            Me.MyAnswerSheetView.MyAnswerSheet.SetPrinterAndPageSettings()
            '--- END NEW V4 CODE ---

            Me.TestIsChanged = False
            ' The load counts as clean. Each output view then gets the name without its extension,
            ' the same form Initialize gives them.
            Me.MyDocumentView.MyDocument.TestFileName = Me.TestFileNameNoExt
            Me.MyAnswerSheetView.MyAnswerSheet.TestFileName = Me.TestFileNameNoExt
            Me.MySolutionView.MySolution.TestFileName = Me.TestFileNameNoExt

            '---initial drawing---
            Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.TotalMarks = StringUtilities.GetFormattedMarksValue(MyDesignView.TotalMarks)
            ' The output views are not built here. The redraw flags make the first page switch, or
            ' Print, build each view with the total marks set here.
            Me.MyDesignView.DocumentMustRedraw = True

            ' The total marks are formatted from the design view's TotalMarks and pushed into each
            ' of the three title groups before any view is built.
            Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyTitleGroupProperties.TotalMarks = StringUtilities.GetFormattedMarksValue(MyDesignView.TotalMarks)
            Me.MyDesignView.AnswerSheetMustRedraw = True

            Me.MySolutionView.MySolution.MyProperties.MyTitleGroupProperties.TotalMarks = StringUtilities.GetFormattedMarksValue(MyDesignView.TotalMarks)
            Me.MyDesignView.SolutionMustRedraw = True

            '--- ADD TO RECENT LISTS ---
            RecentTestUtilities.AddToRecentDocuments(filePath)

            Return True
        Finally
            If xPathNav IsNot Nothing Then xPathNav = Nothing
            If xmlDoc IsNot Nothing Then xmlDoc = Nothing
            GC.Collect()
        End Try
    End Function

    ''' <summary>
    ''' Reads the child elements of the first node the iterator yields and turns each one into a
    ''' TestItem. The element name is matched without regard to case, and unknown names are skipped
    ''' without error. For example, an element named fillBlanks becomes "FILLBLANKS" and produces an
    ''' ItemFillBlank. Items are appended to the existing list.
    ''' </summary>
    Private Sub ReadTestItems(iteratorItems As XPathNodeIterator, version As Integer)
        Dim iteratorProperties As XPathNodeIterator
        '---Loop through each item---
        Dim myType As String = String.Empty
        Dim ti As TestItem = Nothing
        ' Only the first TestData node is used, and an element with no children ends the method
        ' with nothing added.
        iteratorItems.MoveNext()
        '---get this item's properties---
        iteratorProperties = iteratorItems.Current.SelectChildren(XPathNodeType.Element)
        'Process this item's properties
        If iteratorProperties.Count = 0 Then
            Exit Sub
        End If
        ' Each loop pass handles one item element. The element's own name is its type.
        While iteratorProperties.MoveNext

            '---Create instance of test item---
            myType = iteratorProperties.Current.Name.ToUpperInvariant
            ' Both the element name and the case literals are upper-cased with the invariant
            ' culture, so the match ignores case. For example, "TrueFalse" and "TRUEFALSE" both
            ' select ItemTrueFalse.
            Select Case myType
                Case "MULTIPLECHOICE".ToUpperInvariant
                    ti = New ItemMultipleChoice()
                Case "TRUEFALSE".ToUpperInvariant
                    ti = New ItemTrueFalse()
                Case "STATEMENTS".ToUpperInvariant
                    ti = New ItemStatements()
                Case "CHECKLIST".ToUpperInvariant
                    ti = New ItemChecklist()
                Case "INSTRUCTIONS".ToUpperInvariant
                    ti = New ItemInstructions()
                Case "TEXTBLOCK".ToUpperInvariant
                    ti = New ItemTextBlock()
                Case "TEXTBLOCKBORDER".ToUpperInvariant
                    ti = New ItemTextBlockBorder()
                Case "SHORTANSWER".ToUpperInvariant
                    ti = New ItemShortAnswer()
                Case "LIST".ToUpperInvariant
                    ti = New ItemList()
                Case "LISTWITHPROMPTS".ToUpperInvariant
                    ti = New ItemListWithPrompts()
                Case "ORDER".ToUpperInvariant
                    ti = New ItemOrder()
                Case "MATCHING".ToUpperInvariant
                    ti = New ItemMatching()
                Case "MULTIPART".ToUpperInvariant
                    ti = New ItemMultiPart()
                Case "PICTURE".ToUpperInvariant
                    ti = New ItemPicture()
                Case "DIVIDER".ToUpperInvariant
                    ti = New ItemDivider()
                Case "SECTIONTITLE".ToUpperInvariant
                    ti = New ItemSectionTitle()
                Case "LONGANSWER".ToUpperInvariant
                    ti = New ItemLongAnswer()
                Case "FILLBLANKS".ToUpperInvariant
                    ti = New ItemFillBlank()
                Case "DIAGRAM".ToUpperInvariant
                    ti = New ItemDiagram()
                Case "PAGEBREAK".ToUpperInvariant 'legacy
                    ti = New ItemPageBreak()
                Case "NUMBERINGRESTART".ToUpperInvariant 'legacy
                    ti = New ItemNumbering()
                Case "TABLE".ToUpperInvariant
                    ti = New ItemTableDesign()
                Case "TABLEQUESTION".ToUpperInvariant
                    ti = New ItemTableQuestion()
                Case "SPACING".ToUpperInvariant
                    ti = New ItemSpacing()
                Case "BEGINGROUP".ToUpperInvariant
                    ti = New ItemBeginGroup()
                Case "ENDGROUP".ToUpperInvariant
                    ti = New ItemEndGroup()
                ' Unrecognised element names leave ti as Nothing, so the element is skipped and
                ' nothing is added for it.
                Case Else
                    ti = Nothing
            End Select

            ' Each reader receives a clone of the iterator, so it can move freely without moving
            ' this loop off the current item.
            If ti IsNot Nothing Then
                ' For version 3 files, items whose MyInternalName is "Fill-in-the-Blanks" are read
                ' with ReadPropertiesV3. Every other item, and every item in files of any other
                ' version, uses ReadProperties.
                Select Case version
                    Case 3
                        '----Read in the properties ---
                        Select Case ti.MyInternalName
                            Case "Fill-in-the-Blanks"
                                ti.ReadPropertiesV3(iteratorProperties.Clone())
                            Case Else
                                ti.ReadProperties(iteratorProperties.Clone())
                        End Select
                    Case Else
                        ti.ReadProperties(iteratorProperties.Clone())
                End Select
                '---Add item to list---
                Me.MyDesignView.TestItems.Add(ti)
            End If

            ' Application.DoEvents runs once per element, including elements that were skipped.
            Application.DoEvents()
        End While

    End Sub

    ''' <summary>
    ''' Loads the older format. The property sections are read first, because the item readers take
    ''' the fonts and colours those sections set. The reader is then chosen by version and by
    ''' MyGlobalVariables.Starter. After reading, the item bookkeeping is rebuilt: legacy fonts,
    ''' GUIDs, question numbers, type counts, references and the grid.
    ''' </summary>
    Public Function OpenLegacy(filePath As String, version As Integer) As Boolean
        Dim xmlDoc As XmlDocument = Nothing
        Dim xPathNav As XPathNavigator = Nothing
        Dim iteratorProperties As XPathNodeIterator

        'OPEN TEST DOCUMENT PROPERTIES ********************************************
        Try
            ' Same opening checks as Open: a Nothing document or navigator returns False.
            xmlDoc = XmlUtilities.GetNewXmlDocumentForRead(filePath, True)
            If xmlDoc Is Nothing Then Return False
            xPathNav = xmlDoc.CreateNavigator
            If xPathNav Is Nothing Then Return False

            ' This must run before any item reader. ReadV2LegacyTestItems clones fonts from
            ' LegacyDocumentFontsAndColors, which this call fills in.
            ReadLegacyDocumentProperties(xPathNav)

            iteratorProperties = xPathNav.SelectDescendants("TestData", "http://www.zallalor.com", True)
            '---a legacy (old training program) document with no test items will return a nothing iteratorProperties---
            If iteratorProperties.Count > 0 Then
                ' A version of exactly 2 uses the V2 readers. Any other value, 1 included, uses
                ' the V1 readers.
                If version = 2 Then
                    ' When MyGlobalVariables.Starter is set, the reader that accepts only a short,
                    ' exact-case list of item types is used instead of the full one.
                    If MyGlobalVariables.Starter Then
                        ReadV2LegacyTestItemsMultipleChoice(iteratorProperties)
                    Else
                        ReadV2LegacyTestItems(iteratorProperties)
                    End If
                Else
                    If MyGlobalVariables.Starter Then
                        ReadV1LegacyTestItemsMultipleChoice(iteratorProperties)
                    Else
                        ReadV1LegacyTestItems(iteratorProperties)
                    End If
                End If

                ' ApplyLegacyFontsAndColors runs only when a TestData element was found, whether
                ' or not any item was recognised.
                Me.MyDesignView.ApplyLegacyFontsAndColors()
            End If

            ' The bookkeeping steps run only when at least one item was read.
            If Me.MyDesignView.TestItems.Count > 0 Then
                Me.MyDesignView.UpdateInfo()
                ' GUIDs are refreshed before the question numbers, type counts and references are
                ' recalculated.
                Me.MyDesignView.UpdateItemGuids()
                Me.MyDesignView.ResetQuestionNumbers()
                Me.MyDesignView.UpdateItemTypeCounts()

                Me.MyDesignView.UpdateItemReferences()
                Me.MyDesignView.ShowItem(True)
                Me.MyDesignView.RadResetGridView()
            End If

            '---initial drawing---
            Me.MyDesignView.DocumentMustRedraw = True
            ' All three outputs are flagged, so each one builds on first display or on Print.
            Me.MyDesignView.AnswerSheetMustRedraw = True
            Me.MyDesignView.SolutionMustRedraw = True

            '--- START NEW V4 CODE ---
            Me.MyDocumentView.MyDocument.SetPrinterAndPageSettings()
            ' The printer and page settings are applied after the legacy paper and margin values
            ' have been copied in.
            Me.MyAnswerSheetView.MyAnswerSheet.SetPrinterAndPageSettings()
            '--- END NEW V4 CODE ---

            Me.TestIsChanged = False
            ' The load counts as clean, and the output views get the name without its extension,
            ' just as in Open.
            Me.MyDocumentView.MyDocument.TestFileName = Me.TestFileNameNoExt
            Me.MyAnswerSheetView.MyAnswerSheet.TestFileName = Me.TestFileNameNoExt
            Me.MySolutionView.MySolution.TestFileName = Me.TestFileNameNoExt

            '--- ADD TO RECENT LISTS ---
            RecentTestUtilities.AddToRecentDocuments(filePath)

            ' The locals are cleared here and again in the Finally block, which also forces a
            ' garbage collection on every exit.
            xmlDoc = Nothing
            xPathNav = Nothing
            iteratorProperties = Nothing
            Return True
        Finally
            ' This block runs on True, False and exceptions alike.
            If xPathNav IsNot Nothing Then
                xPathNav = Nothing
            End If
            If xmlDoc IsNot Nothing Then
                xmlDoc = Nothing
            End If
            GC.Collect()
        End Try
    End Function

    ''' <summary>
    ''' Full V2 reader. The item type comes from the item element's first attribute and is matched
    ''' without regard to case. Each recognised type picks a cloned font and a colour from
    ''' LegacyDocumentFontsAndColors: the question set by default, the section-title set for section
    ''' titles, and the instructions or caption set when present. Instructions and pictures fall
    ''' back to the question set when their own font is Nothing.
    ''' </summary>
    Private Sub ReadV2LegacyTestItems(iteratorProperties As XPathNodeIterator)
        Dim iteratorItem As XPathNodeIterator
        Dim iteratorItemPropertyItems As XPathNodeIterator
        Dim myType As String = String.Empty
        Dim ti As TestItem = Nothing
        ' Only the first TestData node is used.
        iteratorProperties.MoveNext()

        '-------
        iteratorItem = iteratorProperties.Current.SelectChildren(XPathNodeType.Element)

        'Process this item's properties
        If iteratorItem.Count = 0 Then
            Exit Sub
        End If
        ' These starting values matter for a Divider. Its branch assigns no font or colour, so it
        ' receives the question defaults, or whatever the previous recognised item left.
        Dim font As Font = CType(MyDesignView.LegacyDocumentFontsAndColors.QuestionFont.Clone, Font)
        Dim color As Color = MyDesignView.LegacyDocumentFontsAndColors.QuestionColor
        ' After reading the type attribute, the navigator is moved back to its parent at the end
        ' of each pass, so the next MoveNext continues among the item elements.
        While iteratorItem.MoveNext
            ' The item's child elements are selected while Current is still on the element itself,
            ' before it is moved onto the attribute.
            iteratorItemPropertyItems = iteratorItem.Current.SelectChildren(XPathNodeType.Element)

            '---Get type of test item---
            iteratorItem.Current.MoveToFirstAttribute() 'we know the type attribute is first
            ' Upper-casing both sides makes the match ignore case. For example, "Multiple Choice"
            ' and "MULTIPLE CHOICE" both match.
            myType = iteratorItem.Current.Value.ToUpperInvariant
            '---Create instance of test item---
            Select Case myType
                Case "MULTIPLE CHOICE".ToUpperInvariant
                    ti = New ItemMultipleChoice()
                    font = CType(MyDesignView.LegacyDocumentFontsAndColors.QuestionFont.Clone, Font)
                    color = MyDesignView.LegacyDocumentFontsAndColors.QuestionColor
                Case "TRUE FALSE".ToUpperInvariant
                    ti = New ItemTrueFalse()
                    font = CType(MyDesignView.LegacyDocumentFontsAndColors.QuestionFont.Clone, Font)
                    color = MyDesignView.LegacyDocumentFontsAndColors.QuestionColor
                Case "INSTRUCTIONS".ToUpperInvariant
                    ti = New ItemInstructions()
                    If MyDesignView.LegacyDocumentFontsAndColors.InstructionsFont Is Nothing Then
                        font = CType(MyDesignView.LegacyDocumentFontsAndColors.QuestionFont.Clone, Font)
                        color = MyDesignView.LegacyDocumentFontsAndColors.QuestionColor
                    Else
                        font = CType(MyDesignView.LegacyDocumentFontsAndColors.InstructionsFont.Clone, Font)
                        color = MyDesignView.LegacyDocumentFontsAndColors.InstructionsColor

                    End If
                Case "SHORT ANSWER".ToUpperInvariant
                    ti = New ItemShortAnswer()
                    font = CType(MyDesignView.LegacyDocumentFontsAndColors.QuestionFont.Clone, Font)
                    color = MyDesignView.LegacyDocumentFontsAndColors.QuestionColor
                Case "LIST".ToUpperInvariant
                    ti = New ItemList()
                    font = CType(MyDesignView.LegacyDocumentFontsAndColors.QuestionFont.Clone, Font)
                    color = MyDesignView.LegacyDocumentFontsAndColors.QuestionColor
                Case "ORDER".ToUpperInvariant
                    ti = New ItemOrder()
                    font = CType(MyDesignView.LegacyDocumentFontsAndColors.QuestionFont.Clone, Font)
                    color = MyDesignView.LegacyDocumentFontsAndColors.QuestionColor
                Case "MATCHING".ToUpperInvariant
                    ti = New ItemMatching()
                    font = CType(MyDesignView.LegacyDocumentFontsAndColors.QuestionFont.Clone, Font)
                    color = MyDesignView.LegacyDocumentFontsAndColors.QuestionColor
                Case "PICTURE".ToUpperInvariant
                    ti = New ItemPicture()
                    If MyDesignView.LegacyDocumentFontsAndColors.CaptionFont Is Nothing Then
                        font = CType(MyDesignView.LegacyDocumentFontsAndColors.QuestionFont.Clone, Font)
                        color = MyDesignView.LegacyDocumentFontsAndColors.QuestionColor
                    Else
                        font = CType(MyDesignView.LegacyDocumentFontsAndColors.CaptionFont.Clone, Font)
                        color = MyDesignView.LegacyDocumentFontsAndColors.CaptionColor
                    End If
                ' No font or colour is set here, so the Divider keeps the values from earlier in
                ' the loop.
                Case "DIVIDER".ToUpperInvariant
                    ti = New ItemDivider()
                Case "SECTION TITLE".ToUpperInvariant
                    ti = New ItemSectionTitle()
                    font = CType(MyDesignView.LegacyDocumentFontsAndColors.SectionTitleFont.Clone, Font)
                    color = MyDesignView.LegacyDocumentFontsAndColors.SectionTitleColor
                Case "LONG ANSWER".ToUpperInvariant
                    ti = New ItemLongAnswer()
                    font = CType(MyDesignView.LegacyDocumentFontsAndColors.QuestionFont.Clone, Font)
                    color = MyDesignView.LegacyDocumentFontsAndColors.QuestionColor
                Case "FILL-IN-THE-BLANKS".ToUpperInvariant
                    ti = New ItemFillBlank()
                    font = CType(MyDesignView.LegacyDocumentFontsAndColors.QuestionFont.Clone, Font)
                    color = MyDesignView.LegacyDocumentFontsAndColors.QuestionColor
                ' Unknown type names produce no item and are skipped.
                Case Else
                    ti = Nothing
            End Select

            '------
            If ti IsNot Nothing Then
                '---Read in all test item properties---
                ti.OpenLegacyV2(iteratorItemPropertyItems.Clone(), font, color)
                '---Add item to list---
                Me.MyDesignView.TestItems.Add(ti)
            End If
            '------
            iteratorItem.Current.MoveToParent()
        End While
    End Sub

    ''' <summary>
    ''' Restricted V2 reader, used when MyGlobalVariables.Starter is set. Only five type names are
    ''' accepted, and they must match exactly, including case. "multiple choice" in lower case is
    ''' skipped here, while the full reader accepts it. The font selection, the Divider behaviour
    ''' and the attribute navigation are the same as in ReadV2LegacyTestItems.
    ''' </summary>
    Private Sub ReadV2LegacyTestItemsMultipleChoice(iteratorProperties As XPathNodeIterator)
        Dim iteratorItem As XPathNodeIterator
        Dim iteratorItemPropertyItems As XPathNodeIterator
        Dim myType As String = String.Empty
        Dim ti As TestItem = Nothing
        iteratorProperties.MoveNext()

        '-------
        iteratorItem = iteratorProperties.Current.SelectChildren(XPathNodeType.Element)

        'Process this item's properties
        If iteratorItem.Count = 0 Then
            Exit Sub
        End If
        Dim font As Font = CType(MyDesignView.LegacyDocumentFontsAndColors.QuestionFont.Clone, Font)
        Dim color As Color = MyDesignView.LegacyDocumentFontsAndColors.QuestionColor
        While iteratorItem.MoveNext
            iteratorItemPropertyItems = iteratorItem.Current.SelectChildren(XPathNodeType.Element)

            '---Get type of test item---
            iteratorItem.Current.MoveToFirstAttribute() 'we know the type attribute is first
            ' The type name is not upper-cased here, so the comparison below is case-sensitive.
            myType = iteratorItem.Current.Value
            '---Create instance of test item---
            Select Case myType
                Case "Multiple Choice"
                    ti = New ItemMultipleChoice()
                    font = CType(MyDesignView.LegacyDocumentFontsAndColors.QuestionFont.Clone, Font)
                    color = MyDesignView.LegacyDocumentFontsAndColors.QuestionColor
                Case "Instructions"
                    ti = New ItemInstructions()
                    If MyDesignView.LegacyDocumentFontsAndColors.InstructionsFont Is Nothing Then
                        font = CType(MyDesignView.LegacyDocumentFontsAndColors.QuestionFont.Clone, Font)
                        color = MyDesignView.LegacyDocumentFontsAndColors.QuestionColor
                    Else
                        font = CType(MyDesignView.LegacyDocumentFontsAndColors.InstructionsFont.Clone, Font)
                        color = MyDesignView.LegacyDocumentFontsAndColors.InstructionsColor

                    End If
                Case "Picture"
                    ti = New ItemPicture()
                    If MyDesignView.LegacyDocumentFontsAndColors.CaptionFont Is Nothing Then
                        font = CType(MyDesignView.LegacyDocumentFontsAndColors.QuestionFont.Clone, Font)
                        color = MyDesignView.LegacyDocumentFontsAndColors.QuestionColor
                    Else
                        font = CType(MyDesignView.LegacyDocumentFontsAndColors.CaptionFont.Clone, Font)
                        color = MyDesignView.LegacyDocumentFontsAndColors.CaptionColor
                    End If
                ' As in the full reader, a Divider takes whichever font and colour are current at
                ' that point in the loop.
                Case "Divider"
                    ti = New ItemDivider()
                Case "Section Title"
                    ti = New ItemSectionTitle()
                    font = CType(MyDesignView.LegacyDocumentFontsAndColors.SectionTitleFont.Clone, Font)
                    color = MyDesignView.LegacyDocumentFontsAndColors.SectionTitleColor
                Case Else
                    ti = Nothing
            End Select

            '------
            If ti IsNot Nothing Then
                '---Read in V2 legacy test item properties---
                ti.OpenLegacyV2(iteratorItemPropertyItems.Clone(), font, color)
                '---Add item to list---
                Me.MyDesignView.TestItems.Add(ti)
            End If
            '------
            iteratorItem.Current.MoveToParent()
        End While
    End Sub

    ''' <summary>
    ''' Full V1 reader, limited to five item types, matched without regard to case. Unlike the V2
    ''' readers, every item gets the single question font and colour read before the loop. The type
    ''' name is read through iteratorItemPropertyItems.Current after two attribute moves, and no
    ''' MoveToParent follows.
    ''' </summary>
    Private Sub ReadV1LegacyTestItems(iteratorProperties As XPathNodeIterator)
        Dim iteratorItem As XPathNodeIterator
        Dim iteratorItemPropertyItems As XPathNodeIterator
        Dim myType As String = String.Empty
        Dim ti As TestItem = Nothing
        iteratorProperties.MoveNext()

        '-------
        iteratorItem = iteratorProperties.Current.SelectChildren(XPathNodeType.Element)

        'Process this item's properties
        If iteratorItem.Count = 0 Then
            Exit Sub
        End If
        ' The font is not cloned, so every item created in this method receives the same Font
        ' instance.
        Dim font As Font = MyDesignView.LegacyDocumentFontsAndColors.QuestionFont
        Dim color As Color = MyDesignView.LegacyDocumentFontsAndColors.QuestionColor
        While iteratorItem.MoveNext
            ' This iterator is both the source of the type name below and the one cloned for
            ' OpenLegacyV1.
            iteratorItemPropertyItems = iteratorItem.Current.SelectChildren(XPathNodeType.Element)

            '---Get type of test item---
            iteratorItemPropertyItems.Current.MoveToFirstAttribute() 'we know the type attribute is first
            iteratorItemPropertyItems.Current.MoveToNextAttribute() 'we know the type_name attribute is second
            ' The type name is upper-cased, so, for example, "short answer" matches the SHORT
            ' ANSWER case.
            myType = iteratorItemPropertyItems.Current.Value.ToUpperInvariant
            '---Create instance of test item---
            Select Case myType
                Case "MULTIPLE CHOICE".ToUpperInvariant
                    ti = New ItemMultipleChoice()
                Case "TRUE FALSE".ToUpperInvariant
                    ti = New ItemTrueFalse()
                Case "INSTRUCTIONS".ToUpperInvariant
                    ti = New ItemInstructions()
                Case "SHORT ANSWER".ToUpperInvariant
                    ti = New ItemShortAnswer()
                Case "LIST".ToUpperInvariant
                    ti = New ItemList()
                Case Else
                    ti = Nothing
            End Select

            '------
            If ti IsNot Nothing Then
                '---Read in all test item properties---
                ti.OpenLegacyV1(iteratorItemPropertyItems.Clone(), font, color)
                '---Add item to list---
                Me.MyDesignView.TestItems.Add(ti)
            End If
            '------
        End While
    End Sub

    ''' <summary>
    ''' Restricted V1 reader for MyGlobalVariables.Starter. It accepts only "Multiple Choice" and
    ''' "Instructions" with exact case, and shares one font and one colour across all items, as
    ''' ReadV1LegacyTestItems does.
    ''' </summary>
    Private Sub ReadV1LegacyTestItemsMultipleChoice(iteratorProperties As XPathNodeIterator)
        Dim iteratorItem As XPathNodeIterator
        Dim iteratorItemPropertyItems As XPathNodeIterator
        Dim myType As String = String.Empty
        Dim ti As TestItem = Nothing
        iteratorProperties.MoveNext()

        '-------
        iteratorItem = iteratorProperties.Current.SelectChildren(XPathNodeType.Element)

        'Process this item's properties
        If iteratorItem.Count = 0 Then
            Exit Sub
        End If
        Dim font As Font = MyDesignView.LegacyDocumentFontsAndColors.QuestionFont
        Dim color As Color = MyDesignView.LegacyDocumentFontsAndColors.QuestionColor
        While iteratorItem.MoveNext
            iteratorItemPropertyItems = iteratorItem.Current.SelectChildren(XPathNodeType.Element)

            '---Get type of test item---
            iteratorItemPropertyItems.Current.MoveToFirstAttribute() 'we know the type attribute is first
            iteratorItemPropertyItems.Current.MoveToNextAttribute() 'we know the type_name attribute is second
            ' No upper-casing here, so "multiple choice" in lower case does not match.
            myType = iteratorItemPropertyItems.Current.Value
            '---Create instance of test item---
            Select Case myType
                Case "Multiple Choice"
                    ti = New ItemMultipleChoice()
                Case "Instructions"
                    ti = New ItemInstructions()
                Case Else
                    ti = Nothing
            End Select

            '------
            If ti IsNot Nothing Then
                '---Read in all test item properties---
                ti.OpenLegacyV1(iteratorItemPropertyItems.Clone(), font, color)
                '---Add item to list---
                Me.MyDesignView.TestItems.Add(ti)
            End If
            '------
        End While
    End Sub

    ''' <summary>
    ''' Maps the seven legacy property sections onto the current objects, in a fixed order. The
    ''' sections are document, marks, title group, page header, footer, answer sheet, and
    ''' answer-sheet header and footer. Fonts pass through GetShortFontValue and then
    ''' GetFontFromString, and colours through GetShortColorValue and then GetColorFromValue. Names
    ''' with empty branches are read and dropped. A section missing from the file yields an empty
    ''' collection, and its loop does nothing.
    ''' </summary>
    Private Sub ReadLegacyDocumentProperties(navigator As XPathNavigator)
        Dim myLegacyValueCollection As LegacyPropertyCollection
        Dim myValue As String
        Dim myLegacyPropertyItem As LegacyPropertyItem
        Dim myFont As String = String.Empty
        Dim myColor As String = String.Empty
        Dim pageNumberingField As String = String.Empty
        Dim totalMarksField As String = String.Empty

        ' Each section is fetched by its element name, and its entries are walked in file order.
        ' When a name repeats, or two names feed the same target, the last entry in the file wins.
        myLegacyValueCollection = GetLegacyPropertyValues(navigator, "DocumentProperties")
        For Each myLegacyPropertyItem In myLegacyValueCollection
            myValue = myLegacyPropertyItem.PropertyName
            Select Case myValue
                ' Font, TextFont and QuestionFont all set the legacy question font that the item
                ' readers clone later. The last of them in the section decides the value.
                Case "Font"
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyDocumentFontsAndColors.QuestionFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "TextFont"
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyDocumentFontsAndColors.QuestionFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "TextColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyDocumentFontsAndColors.QuestionColor =
                        XmlUtilities.GetColorFromValue(myColor)
                ' PrinterName goes into the application-wide saved printer settings, not into this
                ' test. The answer-sheet section below can set it again, and its value is the one
                ' kept.
                Case "PrinterName"
                    RadFormWorkspace.AppSettings.SavedPrinterSettings.PrinterName =
                        myLegacyPropertyItem.PropertyValue
                Case "PaperName"
                    Me.MyDocumentView.MyDocument.MyProperties.PageSettings.PaperName =
                        myLegacyPropertyItem.PropertyValue
                ' PaperSizeRawKind, BoundsWidth and BoundsHeight are matched and ignored. Names
                ' that are not listed at all fall through the Select and are ignored the same way.
                Case "PaperSizeRawKind"
                Case "PaperSource"
                    Me.MyDocumentView.MyDocument.MyProperties.PageSettings.PaperSource =
                        myLegacyPropertyItem.PropertyValue
                Case "PaperWidth"
                    Me.MyDocumentView.MyDocument.MyProperties.PageSettings.PaperWidth =
                        myLegacyPropertyItem.PropertyValue
                Case "PaperHeight"
                    Me.MyDocumentView.MyDocument.MyProperties.PageSettings.PaperHeight =
                        myLegacyPropertyItem.PropertyValue
                Case "Landscape"
                    Me.MyDocumentView.MyDocument.MyProperties.PageSettings.Landscape =
                        myLegacyPropertyItem.PropertyValue
                Case "BoundsWidth"
                Case "BoundsHeight"
                Case "MarginsLeft"
                    Me.MyDocumentView.MyDocument.MyProperties.PageSettings.MarginLeft =
                        myLegacyPropertyItem.PropertyValue
                Case "MarginsRight"
                    Me.MyDocumentView.MyDocument.MyProperties.PageSettings.MarginRight =
                        myLegacyPropertyItem.PropertyValue
                Case "MarginsTop"
                    Me.MyDocumentView.MyDocument.MyProperties.PageSettings.MarginTop =
                        myLegacyPropertyItem.PropertyValue
                Case "MarginsBottom"
                    Me.MyDocumentView.MyDocument.MyProperties.PageSettings.MarginBottom =
                        myLegacyPropertyItem.PropertyValue
                ' QuestionFont and QuestionColor overwrite anything that Font, TextFont or
                ' TextColor set earlier in the same section, and the reverse holds too, depending
                ' on file order.
                Case "QuestionFont"
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyDocumentFontsAndColors.QuestionFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "QuestionColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyDocumentFontsAndColors.QuestionColor = XmlUtilities.GetColorFromValue(myColor)
                Case "QuestionPadding"
                    Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.Indent =
                        myLegacyPropertyItem.PropertyValue
                Case "KeyColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.KeyTextColor =
                        XmlUtilities.GetColorFromValue(myColor)
                ' Only "1" and "2" are recognised. Any other string gives one column; see
                ' GetDocumentColumnEnumerationFromString.
                Case "Columns"
                    Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.Columns =
                        GetDocumentColumnEnumerationFromString(myLegacyPropertyItem.PropertyValue)
                Case "ColumnLineColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.ColumnLineColor =
                        XmlUtilities.GetColorFromValue(myColor)
                Case "ItemSpacing"
                    Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.ItemSpacing =
                        myLegacyPropertyItem.PropertyValue
                Case "ElementSpacing"
                    Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.VerticalElementSpacing =
                        myLegacyPropertyItem.PropertyValue
                ' The element numbering string sets both the element numbering style and the
                ' bubble label style of the document.
                Case "ElementNumbering"
                    ApplyElementNumberingStyleFromString(myLegacyPropertyItem.PropertyValue)
                Case "ElementNumberingSecondary"
                    ApplySecondaryElementNumberingStyleFromString(myLegacyPropertyItem.PropertyValue)
                Case "SectionTitleFont"
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyDocumentFontsAndColors.SectionTitleFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "SectionTitleColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyDocumentFontsAndColors.SectionTitleColor = XmlUtilities.GetColorFromValue(myColor)
                Case "DividerWidth"
                    Me.MyDocumentView.MyDocument.MyProperties.MyDesignItems.DividerLineWidth =
                        myLegacyPropertyItem.PropertyValue
                Case "DividerColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyDesignItems.DividerColor =
                        XmlUtilities.GetColorFromValue(myColor)
                Case "InstructionsFont"
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyDocumentFontsAndColors.InstructionsFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "InstructionsColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyDocumentFontsAndColors.InstructionsColor =
                        XmlUtilities.GetColorFromValue(myColor)
                Case "CaptionFont"
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyDocumentFontsAndColors.CaptionFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "CaptionColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyDocumentFontsAndColors.CaptionColor =
                        XmlUtilities.GetColorFromValue(myColor)
                ' The Yes/No text is turned into a Boolean that switches the answer circles for
                ' multiple-choice items.
                Case "ShowAnswerCircles"
                    Me.MyDocumentView.MyDocument.MyProperties.MyQuestionItems.MCAnswerCirclesVisible =
                        XmlUtilities.GetBooleanFromYesNo(myLegacyPropertyItem.PropertyValue)
                ' AnswerCircleSpacing has no counterpart in the current properties and is dropped.
                Case "AnswerCircleSpacing"
                Case "MultipleChoiceLayout"
                    ' These two layout strings are handed unchanged to the question-item settings,
                    ' which do their own conversion into column settings.
                    Me.MyDocumentView.MyDocument.MyProperties.MyQuestionItems.MC_LegacyValueToColumns(myLegacyPropertyItem.PropertyValue)
                Case "TrueFalseLayout"
                    Me.MyDocumentView.MyDocument.MyProperties.MyQuestionItems.TFLegacyValueToColumns(myLegacyPropertyItem.PropertyValue)
            End Select
        Next

        ' The marks section only reaches the document layout and the legacy marks font and colour.
        ' The answer sheet picks these up separately.
        myLegacyValueCollection = GetLegacyPropertyValues(navigator, "MarksProperties")
        For Each myLegacyPropertyItem In myLegacyValueCollection
            myValue = myLegacyPropertyItem.PropertyName
            Select Case myValue
                Case "MarksVisible"
                    Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.MarksVisible =
                        XmlUtilities.GetBooleanFromYesNo(myLegacyPropertyItem.PropertyValue)
                Case "MarksFont"
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyDocumentFontsAndColors.MarksFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "MarksColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyDocumentFontsAndColors.MarksColor =
                        XmlUtilities.GetColorFromValue(myColor)
                Case "MarksAlignment"
                    Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.MarksAlignment =
                        GetAlignmentEnumerationFromString(myLegacyPropertyItem.PropertyValue)
            End Select
        Next

        ' The "DocumentHeader" section fills the document's title group. The page header is read
        ' from a separate section below.
        myLegacyValueCollection = GetLegacyPropertyValues(navigator, "DocumentHeaderProperties")
        For Each myLegacyPropertyItem In myLegacyValueCollection
            myValue = myLegacyPropertyItem.PropertyName
            Select Case myValue
                Case "Visible"
                    Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.Visible =
                        XmlUtilities.GetBooleanFromYesNo(myLegacyPropertyItem.PropertyValue)
                ' This only records the value. pageNumberingField is not cleared after this loop,
                ' so it is still set when the page-header section is read next.
                Case "PageNumbering"
                    pageNumberingField = myLegacyPropertyItem.PropertyValue
                Case "Field1"
                    Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.Field1 =
                        myLegacyPropertyItem.PropertyValue
                Case "Field2"
                    Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.Field2 =
                        myLegacyPropertyItem.PropertyValue
                Case "Field3"
                    Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.Field3 =
                        myLegacyPropertyItem.PropertyValue
                Case "Field4"
                    Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.Field4 =
                        myLegacyPropertyItem.PropertyValue
                Case "FieldFont"
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.FieldFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "Font" 'properties for schoolhouse test starter use either Font or FieldFont, but if Font appears and FieldFont does not, then Font should be applied to FieldFont
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.FieldFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "FieldColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.FieldColor =
                        XmlUtilities.GetColorFromValue(myColor)
                Case "TextColor" 'properties for schoolhouse test starter use either TextColor or FieldColor, but if TextColor appears and FieldColor does not, then TextColor should be applied to FieldColor
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.FieldColor =
                        XmlUtilities.GetColorFromValue(myColor)
                Case "Title"
                    Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.TitleText =
                        myLegacyPropertyItem.PropertyValue
                Case "TitleFont"
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.TitleFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "TitleColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.TitleColor =
                        XmlUtilities.GetColorFromValue(myColor)
                ' TotalMarks and TotalMarksText are ignored. The total marks shown come from the
                ' design view when the views are built.
                Case "TotalMarks"
                Case "TotalMarksText"
                ' The field name is only recorded here. The placeholder is applied after the loop.
                Case "TotalMarksField"
                    totalMarksField = myLegacyPropertyItem.PropertyValue
                Case "LineVisible"
                    Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.LineVisible =
                        XmlUtilities.GetBooleanFromYesNo(myLegacyPropertyItem.PropertyValue)
                Case "LinesVisible" 'schoolhouse test starter has a bug here
                    Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.LineVisible =
                        XmlUtilities.GetBooleanFromYesNo(myLegacyPropertyItem.PropertyValue)
                Case "LineColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.LineColor =
                        XmlUtilities.GetColorFromValue(myColor)
                Case "LineWidth"
                    Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.LineWidth =
                        myLegacyPropertyItem.PropertyValue
            End Select
        Next
        ' Applied after the whole section is read, so the "<m>" placeholder replaces any text a
        ' Field entry set, whatever their order in the file. These names contain a space, "Field
        ' 2", unlike the page-numbering names, "Field2". For example, TotalMarksField "Field 2"
        ' together with Field2 "Name:" ends with Field2 = "<m>".
        Select Case totalMarksField
            Case "Field 1"
                Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.Field1 = "<m>"
            Case "Field 2"
                Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.Field2 = "<m>"
            Case "Field 3"
                Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.Field3 = "<m>"
            Case "Field 4"
                Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.Field4 = "<m>"
        End Select
        ' Both title-group images are cleared after the title section, for the document and for
        ' the answer sheet.
        Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.MyImage = Nothing
        Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyTitleGroupProperties.MyImage = Nothing

        ' The page header has three fields, so only Field1 to Field3 can receive the "<p>"
        ' placeholder.
        myLegacyValueCollection = GetLegacyPropertyValues(navigator, "PageHeaderProperties")
        For Each myLegacyPropertyItem In myLegacyValueCollection
            myValue = myLegacyPropertyItem.PropertyName
            Select Case myValue
                Case "Visible"
                    Me.MyDocumentView.MyDocument.MyProperties.MyHeaderProperties.Visible =
                        XmlUtilities.GetBooleanFromYesNo(myLegacyPropertyItem.PropertyValue)
                Case "PageNumbering"
                    pageNumberingField = myLegacyPropertyItem.PropertyValue
                Case "Field1"
                    Me.MyDocumentView.MyDocument.MyProperties.MyHeaderProperties.Field1 =
                        myLegacyPropertyItem.PropertyValue
                Case "Field2"
                    Me.MyDocumentView.MyDocument.MyProperties.MyHeaderProperties.Field2 =
                        myLegacyPropertyItem.PropertyValue
                Case "Field3"
                    Me.MyDocumentView.MyDocument.MyProperties.MyHeaderProperties.Field3 =
                        myLegacyPropertyItem.PropertyValue
                Case "FieldFont"
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyHeaderProperties.FieldFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "Font" 'properties for schoolhouse test starter use either Font or FieldFont, but if Font appears and FieldFont does not, then Font should be applied to FieldFont
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyHeaderProperties.FieldFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "FieldColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyHeaderProperties.FieldColor =
                        XmlUtilities.GetColorFromValue(myColor)
                Case "TextColor" 'properties for schoolhouse test starter use either TextColor or FieldColor, but if TextColor appears and FieldColor does not, then TextColor should be applied to FieldColor
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyHeaderProperties.FieldColor =
                        XmlUtilities.GetColorFromValue(myColor)
                Case "LineVisible"
                    Me.MyDocumentView.MyDocument.MyProperties.MyHeaderProperties.Visible =
                        XmlUtilities.GetBooleanFromYesNo(myLegacyPropertyItem.PropertyValue)
                Case "LineColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyHeaderProperties.LineColor =
                        XmlUtilities.GetColorFromValue(myColor)
                Case "LineWidth"
                    Me.MyDocumentView.MyDocument.MyProperties.MyHeaderProperties.LineWidth =
                        myLegacyPropertyItem.PropertyValue
            End Select
        Next
        ' After the loop, the recorded field is replaced by "<p>", overriding any text read for
        ' it. A value such as "Field 1", with a space, or "Field4" matches nothing and changes
        ' nothing.
        Select Case pageNumberingField
            Case "Field1"
                Me.MyDocumentView.MyDocument.MyProperties.MyHeaderProperties.Field1 = "<p>"
            Case "Field2"
                Me.MyDocumentView.MyDocument.MyProperties.MyHeaderProperties.Field2 = "<p>"
            Case "Field3"
                Me.MyDocumentView.MyDocument.MyProperties.MyHeaderProperties.Field3 = "<p>"
        End Select

        ' Cleared so a value from the header sections is not applied again to the footer.
        pageNumberingField = String.Empty

        ' The footer section mirrors the page header, field for field, and places its own "<p>"
        ' afterwards.
        myLegacyValueCollection = GetLegacyPropertyValues(navigator, "FooterProperties")
        For Each myLegacyPropertyItem In myLegacyValueCollection
            myValue = myLegacyPropertyItem.PropertyName
            Select Case myValue
                Case "Visible"
                    Me.MyDocumentView.MyDocument.MyProperties.MyFooterProperties.Visible =
                        XmlUtilities.GetBooleanFromYesNo(myLegacyPropertyItem.PropertyValue)
                Case "PageNumbering"
                    pageNumberingField = myLegacyPropertyItem.PropertyValue
                Case "Field1"
                    Me.MyDocumentView.MyDocument.MyProperties.MyFooterProperties.Field1 =
                        myLegacyPropertyItem.PropertyValue
                Case "Field2"
                    Me.MyDocumentView.MyDocument.MyProperties.MyFooterProperties.Field2 =
                        myLegacyPropertyItem.PropertyValue
                Case "Field3"
                    Me.MyDocumentView.MyDocument.MyProperties.MyFooterProperties.Field3 =
                        myLegacyPropertyItem.PropertyValue
                Case "FieldFont"
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyFooterProperties.FieldFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "Font" 'properties for schoolhouse test starter use either Font or FieldFont, but if Font appears and FieldFont does not, then Font should be applied to FieldFont
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyFooterProperties.FieldFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "FieldColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyFooterProperties.FieldColor =
                        XmlUtilities.GetColorFromValue(myColor)
                Case "TextColor" 'properties for schoolhouse test starter use either TextColor or FieldColor, but if TextColor appears and FieldColor does not, then TextColor should be applied to FieldColor
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyFooterProperties.FieldColor =
                        XmlUtilities.GetColorFromValue(myColor)
                Case "LineVisible"
                    Me.MyDocumentView.MyDocument.MyProperties.MyFooterProperties.Visible =
                        XmlUtilities.GetBooleanFromYesNo(myLegacyPropertyItem.PropertyValue)
                Case "LineColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDocumentView.MyDocument.MyProperties.MyFooterProperties.LineColor =
                        XmlUtilities.GetColorFromValue(myColor)
                Case "LineWidth"
                    Me.MyDocumentView.MyDocument.MyProperties.MyFooterProperties.LineWidth =
                        myLegacyPropertyItem.PropertyValue
            End Select
        Next
        ' Same placement rule as the header: "Field1", "Field2" or "Field3" with no space, and any
        ' other value does nothing.
        Select Case pageNumberingField
            Case "Field1"
                Me.MyDocumentView.MyDocument.MyProperties.MyFooterProperties.Field1 = "<p>"
            Case "Field2"
                Me.MyDocumentView.MyDocument.MyProperties.MyFooterProperties.Field2 = "<p>"
            Case "Field3"
                Me.MyDocumentView.MyDocument.MyProperties.MyFooterProperties.Field3 = "<p>"
        End Select

        pageNumberingField = String.Empty

        ' The answer-sheet section feeds LegacyAnswerSheetFontsAndColors and the answer sheet's
        ' page and layout settings, not the document's.
        myLegacyValueCollection = GetLegacyPropertyValues(navigator, "AnswerSheetProperties")
        For Each myLegacyPropertyItem In myLegacyValueCollection
            myValue = myLegacyPropertyItem.PropertyName
            Select Case myValue
                ' Font and TextFont both set the legacy answer-sheet text font. The last one in
                ' the file wins.
                Case "Font"
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyAnswerSheetFontsAndColors.TextFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "TextFont" 'properties for schoolhouse test starter use either Font or FieldFont, but if Font appears and FieldFont does not, then Font should be applied to FieldFont
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyAnswerSheetFontsAndColors.TextFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "TextColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyAnswerSheetFontsAndColors.TextColor =
                        XmlUtilities.GetColorFromValue(myColor)
                ' This overwrites the PrinterName taken from the document section, because the
                ' answer-sheet section is read later.
                Case "PrinterName"
                    RadFormWorkspace.AppSettings.SavedPrinterSettings.PrinterName =
                        myLegacyPropertyItem.PropertyValue
                Case "PaperName"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.PageSettings.PaperName =
                        myLegacyPropertyItem.PropertyValue
                Case "PaperSizeRawKind"
                Case "PaperSource"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.PageSettings.PaperSource =
                        myLegacyPropertyItem.PropertyValue
                Case "PaperWidth"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.PageSettings.PaperWidth =
                        myLegacyPropertyItem.PropertyValue
                Case "PaperHeight"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.PageSettings.PaperHeight =
                        myLegacyPropertyItem.PropertyValue
                Case "Landscape"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.PageSettings.Landscape =
                        myLegacyPropertyItem.PropertyValue
                Case "BoundsWidth"
                Case "BoundsHeight"
                Case "MarginsLeft"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.PageSettings.MarginLeft =
                        myLegacyPropertyItem.PropertyValue
                Case "MarginsRight"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.PageSettings.MarginRight =
                        myLegacyPropertyItem.PropertyValue
                Case "MarginsTop"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.PageSettings.MarginTop =
                        myLegacyPropertyItem.PropertyValue
                Case "MarginsBottom"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.PageSettings.MarginBottom =
                        myLegacyPropertyItem.PropertyValue
                Case "KeyColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.AnswerSheetLayout.KeyTextColor =
                        XmlUtilities.GetColorFromValue(myColor)
                ' The answer sheet accepts one to four columns. Anything else falls back to one.
                Case "Columns"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.AnswerSheetLayout.Columns =
                        GetFourColumnEnumerationFromString(myLegacyPropertyItem.PropertyValue)
                Case "ColumnLineColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.AnswerSheetLayout.ColumnLineColor =
                        XmlUtilities.GetColorFromValue(myColor)
                Case "ItemSpacing"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.AnswerSheetLayout.ItemSpacing =
                        myLegacyPropertyItem.PropertyValue
                Case "ElementSpacing"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.AnswerSheetLayout.VerticalElementSpacing =
                        myLegacyPropertyItem.PropertyValue
                Case "ElementNumbering"
                    ApplyAnswerSheetElementNumberingStyleFromString(myLegacyPropertyItem.PropertyValue)
                Case "ElementNumberingSecondary"
                    ApplyAnswerSheetSecondaryElementNumberingStyleFromString(myLegacyPropertyItem.PropertyValue)
                Case "SectionTitleFont"
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyAnswerSheetFontsAndColors.SectionTitleFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "SectionTitleColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyDesignView.LegacyAnswerSheetFontsAndColors.SectionTitleColor =
                        XmlUtilities.GetColorFromValue(myColor)
                Case "DividerWidth"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.DesignItems.DividerLineWidth =
                        myLegacyPropertyItem.PropertyValue
                Case "DividerColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.DesignItems.DividerColor =
                        XmlUtilities.GetColorFromValue(myColor)
            End Select
        Next

        ' The answer-sheet header and footer sections handle only visibility, page numbering,
        ' fields, fonts and colours. Line settings are not read for them.
        myLegacyValueCollection = GetLegacyPropertyValues(navigator, "AnswerSheetHeaderProperties")
        For Each myLegacyPropertyItem In myLegacyValueCollection
            myValue = myLegacyPropertyItem.PropertyName
            Select Case myValue
                Case "Visible"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyHeaderProperties.Visible =
                        XmlUtilities.GetBooleanFromYesNo(myLegacyPropertyItem.PropertyValue)
                Case "PageNumbering"
                    pageNumberingField = myLegacyPropertyItem.PropertyValue
                Case "Field1"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyHeaderProperties.Field1 =
                        myLegacyPropertyItem.PropertyValue
                Case "Field2"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyHeaderProperties.Field2 =
                        myLegacyPropertyItem.PropertyValue
                Case "Field3"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyHeaderProperties.Field3 =
                        myLegacyPropertyItem.PropertyValue
                Case "FieldFont"
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyHeaderProperties.FieldFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "Font"
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyHeaderProperties.FieldFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "FieldColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyHeaderProperties.FieldColor =
                        XmlUtilities.GetColorFromValue(myColor)
                Case "TextColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyHeaderProperties.FieldColor =
                        XmlUtilities.GetColorFromValue(myColor)
            End Select
        Next
        ' As with the document header, the "<p>" placeholder replaces the recorded field after the
        ' loop.
        Select Case pageNumberingField
            Case "Field1"
                Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyHeaderProperties.Field1 = "<p>"
            Case "Field2"
                Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyHeaderProperties.Field2 = "<p>"
            Case "Field3"
                Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyHeaderProperties.Field3 = "<p>"
        End Select

        ' Reset before the answer-sheet footer, so the header's page-number field is not repeated
        ' there.
        pageNumberingField = String.Empty
        ' This is the last section read, and its PageNumbering value is applied just below.
        myLegacyValueCollection = GetLegacyPropertyValues(navigator, "AnswerSheetFooterProperties")
        For Each myLegacyPropertyItem In myLegacyValueCollection
            myValue = myLegacyPropertyItem.PropertyName
            Select Case myValue
                Case "Visible"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyFooterProperties.Visible =
                        XmlUtilities.GetBooleanFromYesNo(myLegacyPropertyItem.PropertyValue)
                Case "PageNumbering"
                    pageNumberingField = myLegacyPropertyItem.PropertyValue
                Case "Field1"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyFooterProperties.Field1 =
                        myLegacyPropertyItem.PropertyValue
                Case "Field2"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyFooterProperties.Field2 =
                        myLegacyPropertyItem.PropertyValue
                Case "Field3"
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyFooterProperties.Field3 =
                        myLegacyPropertyItem.PropertyValue
                Case "FieldFont"
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyFooterProperties.FieldFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "Font"
                    myFont = XmlUtilities.GetShortFontValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyFooterProperties.FieldFont =
                        FontUtilities.GetFontFromString(myFont)
                Case "FieldColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyFooterProperties.FieldColor =
                        XmlUtilities.GetColorFromValue(myColor)
                Case "TextColor"
                    myColor = XmlUtilities.GetShortColorValue(myLegacyPropertyItem.PropertyValue)
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyFooterProperties.FieldColor =
                        XmlUtilities.GetColorFromValue(myColor)
            End Select
        Next
        Select Case pageNumberingField
            Case "Field1"
                Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyFooterProperties.Field1 = "<p>"
            Case "Field2"
                Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyFooterProperties.Field2 = "<p>"
            Case "Field3"
                Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyFooterProperties.Field3 = "<p>"
        End Select

        ' Left empty at the end of the method.
        pageNumberingField = String.Empty

    End Sub

    ''' <summary>
    ''' Finds the first element named by prefix in the file's namespace and turns each of its child
    ''' elements into a LegacyPropertyItem. The first three attributes are read by position as name,
    ''' type and value. For example, attributes in the order "Columns", a type string, "2" give
    ''' PropertyName "Columns" and PropertyValue "2". A missing section returns an empty collection.
    ''' </summary>
    Private Shared Function GetLegacyPropertyValues(navigator As XPathNavigator, prefix As String) As LegacyPropertyCollection
        Dim documentProperties As New LegacyPropertyCollection
        Dim documentProperty As LegacyPropertyItem = Nothing
        Dim iterator As XPathNodeIterator
        Dim iterPropItems As XPathNodeIterator
        '---get boilerplate---
        iterator = navigator.SelectDescendants(prefix, "http://www.zallalor.com", True)
        ' With no matching section, the callers' loops get an empty collection and change nothing.
        If iterator.Count = 0 Then Return documentProperties
        ' Only the first matching element is used, even when the file has several with this name.
        iterator.MoveNext()
        '---
        '---get iterator for boilerplate child nodes---
        iterPropItems = iterator.Current.SelectChildren(XPathNodeType.Element)
        ' Each child element yields one property entry, and the entries are added in document
        ' order.
        While iterPropItems.MoveNext
            documentProperty = New LegacyPropertyItem()
            ' The values are taken by attribute position, not by attribute name, so an element
            ' whose attributes come in a different order fills the wrong fields.
            iterPropItems.Current.MoveToFirstAttribute()
            documentProperty.PropertyName = iterPropItems.Current.Value
            iterPropItems.Current.MoveToNextAttribute()
            documentProperty.PropertyType = iterPropItems.Current.Value
            iterPropItems.Current.MoveToNextAttribute()
            documentProperty.PropertyValue = iterPropItems.Current.Value
            documentProperties.Add(documentProperty)
            ' Moves back from the third attribute to the element, so the next MoveNext continues
            ' among the sibling elements.
            iterPropItems.Current.MoveToParent()
        End While

        Return documentProperties
    End Function

    ''' <summary>
    ''' One legacy setting drives two document styles: element numbering and bubble labels.
    ''' </summary>
    Private Sub ApplyElementNumberingStyleFromString(value As String)
        Dim style As NumberingStyleEnumeration = GetNumberingStyleFromString(value)
        Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.ElementNumberingStyle = style
        Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.BubbleLabelStyle = style
    End Sub
    ''' <summary>
    ''' The secondary style goes only to the document's MASecondaryNumberingStyleDMA setting.
    ''' </summary>
    Private Sub ApplySecondaryElementNumberingStyleFromString(value As String)
        Dim style As NumberingStyleEnumeration = GetNumberingStyleFromString(value)
        Me.MyDocumentView.MyDocument.MyProperties.MyQuestionItems.MASecondaryNumberingStyleDMA = style
    End Sub

    ''' <summary>
    ''' Only the answer sheet's element numbering style is set. Its bubble label style is not
    ''' changed here.
    ''' </summary>
    Private Sub ApplyAnswerSheetElementNumberingStyleFromString(value As String)
        Dim style As NumberingStyleEnumeration = GetNumberingStyleFromString(value)
        Me.MyAnswerSheetView.MyAnswerSheet.Properties.AnswerSheetLayout.ElementNumberingStyle = style
    End Sub

    ''' <summary>
    ''' The secondary style is applied to the answer sheet's matching questions.
    ''' </summary>
    Private Sub ApplyAnswerSheetSecondaryElementNumberingStyleFromString(value As String)
        Dim style As NumberingStyleEnumeration = GetNumberingStyleFromString(value)
        Me.MyAnswerSheetView.MyAnswerSheet.Properties.QuestionItems.Matching.SecondaryElementNumberingStyle = style
    End Sub

    ''' <summary>
    ''' Exact, case-sensitive match on "Upper Case", "Lower Case" and "Numeric". Any other string,
    ''' including "upper case", gives Lowercase.
    ''' </summary>
    Private Shared Function GetNumberingStyleFromString(value As String) As NumberingStyleEnumeration
        Select Case value
            Case "Upper Case"
                Return NumberingStyleEnumeration.Uppercase
            Case "Lower Case"
                Return NumberingStyleEnumeration.Lowercase
            Case "Numeric"
                Return NumberingStyleEnumeration.Numeric
        End Select
        ' This fallback also covers an empty or Nothing value.
        Return NumberingStyleEnumeration.Lowercase
    End Function

    ''' <summary>
    ''' "1" gives One and "2" gives Two. Anything else, including "3", falls back to One.
    ''' </summary>
    Private Shared Function GetDocumentColumnEnumerationFromString(value As String) As DocumentColumnEnumeration
        Select Case value
            Case "1"
                Return DocumentColumnEnumeration.One
            Case "2"
                Return DocumentColumnEnumeration.Two
        End Select
        Return DocumentColumnEnumeration.One
    End Function

    ''' <summary>
    ''' "1" to "4" map to One to Four. Anything else, such as "5" or "", gives One.
    ''' </summary>
    Private Shared Function GetFourColumnEnumerationFromString(value As String) As FourColumnEnumeration
        Select Case value
            Case "1"
                Return FourColumnEnumeration.One
            Case "2"
                Return FourColumnEnumeration.Two
            Case "3"
                Return FourColumnEnumeration.Three
            Case "4"
                Return FourColumnEnumeration.Four
        End Select
        Return FourColumnEnumeration.One
    End Function

    ''' <summary>
    ''' Only "Left" and "Right" are recognised. "Center" or any other value gives Left.
    ''' </summary>
    Private Shared Function GetAlignmentEnumerationFromString(value As String) As AlignmentEnumeration
        Select Case value
            Case "Left"
                Return AlignmentEnumeration.Left
            Case "Right"
                Return AlignmentEnumeration.Right
        End Select
        Return AlignmentEnumeration.Left
    End Function

    ''' <summary>
    ''' Runs before the new page is shown and rebuilds that page's view if its redraw flag is set.
    ''' CurrentView is updated only near the end, so during the checks it still names the page being
    ''' left. The tests for "Design View" therefore mean "arriving from the design page".
    ''' </summary>
    Private Sub RadPageView1_SelectedPageChanging(sender As Object, e As Telerik.WinControls.UI.RadPageViewCancelEventArgs) Handles RadPageView1.SelectedPageChanging
        ' The wait cursor covers any rebuild below and is reset to the default before the handler
        ' returns.
        Cursor.Current = Cursors.WaitCursor
        ' The cases are keyed on the page Name, while CurrentView later stores the page Text.
        Select Case e.Page.Name
            Case "PageDocumentView"
                ' Before building, the item open in the design editor is flushed into its data and
                ' the total marks are refreshed, so the document reflects edits not yet committed.
                If Me.MyDesignView.DocumentMustRedraw Then
                    MyDesignView.UpdateCurrentUTestItem()
                    Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.TotalMarks = StringUtilities.GetFormattedMarksValue(MyDesignView.TotalMarks)
                    ' CreateView also receives the design view's current item position (index +
                    ' 1), the same value GoToItem uses below.
                    Me.MyDocumentView.CreateView(MyDesignView.TestItems, True, Me.MyDesignView.CurrentDataItemIndex + 1)
                    Me.MyDesignView.DocumentMustRedraw = False
                Else
                    ' Without a rebuild, arriving from the design page only scrolls an already
                    ' created document to the current item.
                    If Me.CurrentView = "Design View" Then
                        If Me.MyDocumentView.IsCreated Then
                            '--- scroll to item ---
                            Me.MyDocumentView.GoToItem(Me.MyDesignView.CurrentDataItemIndex + 1)
                        End If
                    End If
                End If
                ' The workspace zoom display is updated to the document's zoom on every switch to
                ' this page, with or without a rebuild.
                RadFormWorkspace.UpdateDocumentZoom(Me.MyDocumentView.MyDocument.Zoom)
            Case "PageAnswerSheetView"
                ' The answer sheet is rebuilt when either the design view or the document view has
                ' flagged it. Both flags are cleared afterwards, so a single rebuild satisfies
                ' both.
                If (Me.MyDesignView.AnswerSheetMustRedraw) OrElse (Me.MyDocumentView.AnswerSheetMustRedraw) Then
                    MyDesignView.UpdateCurrentUTestItem()
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyTitleGroupProperties.TotalMarks = StringUtilities.GetFormattedMarksValue(MyDesignView.TotalMarks)
                    ' The answer sheet copies its shared settings from the document properties
                    ' before it is built, so changes to the document's layout carry over to it.
                    Me.MyAnswerSheetView.MyAnswerSheet.Properties.UpdateFromDocument(Me.MyDocumentView.MyDocument.MyProperties)
                    Me.MyAnswerSheetView.CreateView(MyDesignView.TestItems)
                    Me.MyDesignView.AnswerSheetMustRedraw = False
                    Me.MyDocumentView.AnswerSheetMustRedraw = False
                End If
                RadFormWorkspace.UpdateAnswerSheetZoom(Me.MyAnswerSheetView.MyAnswerSheet.Zoom)
            Case "PageSolutionView"
                If (Me.MyDesignView.SolutionMustRedraw) OrElse (Me.MyDocumentView.SolutionMustRedraw) Then
                    MyDesignView.UpdateCurrentUTestItem()
                    ' The solution copies the document's print document and properties before it
                    ' builds, so it follows the document's page setup. Both solution flags are
                    ' cleared afterwards.
                    Me.MySolutionView.MySolution.TransferPrintDocument(Me.MyDocumentView.MyDocument.MyPrintDocument)
                    Me.MySolutionView.MySolution.MyProperties.TransferDocumentProperties(Me.MyDocumentView.MyDocument.MyProperties)
                    Me.MySolutionView.MySolution.MyProperties.MyTitleGroupProperties.TotalMarks = StringUtilities.GetFormattedMarksValue(MyDesignView.TotalMarks)
                    ' Built with the same item position argument as the document view.
                    Me.MySolutionView.CreateView(MyDesignView.TestItems, True, Me.MyDesignView.CurrentDataItemIndex + 1)
                    Me.MyDesignView.SolutionMustRedraw = False
                    Me.MyDocumentView.SolutionMustRedraw = False
                Else
                    ' As with the document, arriving from the design page without a rebuild only
                    ' scrolls an existing solution to the current item.
                    If Me.CurrentView = "Design View" Then
                        If Me.MySolutionView.IsCreated Then
                            '--- scroll to item ---
                            Me.MySolutionView.GoToItem(Me.MyDesignView.CurrentDataItemIndex + 1)
                        End If
                    End If
                End If
                RadFormWorkspace.UpdateSolutionZoom(Me.MySolutionView.MySolution.Zoom)
            Case "PageDesignView"
        End Select
        ' CurrentView becomes the caption of the page now being shown.
        CurrentView = e.Page.Text
        RadFormWorkspace.CheckMemoryUsage()
        Cursor.Current = Cursors.Default

        ' Switching to the solution page starts Timer1, which shows the solution tip after this
        ' handler has returned.
        If e.Page.Name = "PageSolutionView" Then
            Timer1.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Runs after the switch has completed. Listeners receive the new page's Name through
    ''' ViewChanged.
    ''' </summary>
    Private Sub RadPageView1_SelectedPageChanged(sender As Object, e As EventArgs) Handles RadPageView1.SelectedPageChanged
        ' The event argument carries SelectedPage.Name, for example "PageDocumentView".
        RaiseEvent ViewChanged(Me, New ViewChangedEventArgs(Me.RadPageView1.SelectedPage.Name))

        If Me.RadPageView1.TabIndex = 0 Then
            If Me.MyDesignView IsNot Nothing Then
                If Me.MyDesignView.CurrentUTestItem IsNot Nothing Then
                    Me.MyDesignView.CurrentUTestItem.BlockChangeEvent = False
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' One-shot: the timer disables itself first, so the tip is considered once for each switch to
    ''' the solution page.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        PauseForEvents(200)
        ' The tip is shown only while it has not been hidden. The value ShowInfoPop returns is
        ' stored as the new hidden setting.
        If Not RadFormWorkspace.AppSettings.MyInfoPops.HideSolutionView Then
            RadFormWorkspace.AppSettings.MyInfoPops.HideSolutionView =
                RadFormWorkspace.ShowInfoPop(My.Resources.TextFileSolutionView, "Solution View", False)
        End If
    End Sub

    ''' <summary>
    ''' Makes the three outputs current, matches their printers to the workspace's current printer
    ''' settings, and opens the print dialog. For each requested job it then prints the document,
    ''' the answer sheet and the solution, re-randomizing the items between jobs when the user asked
    ''' for that.
    ''' </summary>
    Public Sub Print()
        MyDesignView.UpdateCurrentUTestItem()
        ' Rebuilding the document also flags the solution, because the solution copies the
        ' document's print document and properties in the step below.
        If Me.MyDesignView.DocumentMustRedraw Then
            Me.MyDocumentView.MyDocument.MyProperties.MyTitleGroupProperties.TotalMarks = StringUtilities.GetFormattedMarksValue(MyDesignView.TotalMarks)
            Me.MyDocumentView.CreateView(MyDesignView.TestItems, False)
            Me.MyDesignView.DocumentMustRedraw = False
            ' This forces the solution block below to run whenever the document was just rebuilt.
            Me.MyDesignView.SolutionMustRedraw = True
        End If
        ' The same transfer-then-build sequence as the solution page switch. The solution is built
        ' with False and with no item position.
        If (Me.MyDesignView.SolutionMustRedraw) OrElse (Me.MyDocumentView.SolutionMustRedraw) Then
            Me.MySolutionView.MySolution.TransferPrintDocument(Me.MyDocumentView.MyDocument.MyPrintDocument)
            Me.MySolutionView.MySolution.MyProperties.TransferDocumentProperties(Me.MyDocumentView.MyDocument.MyProperties)
            Me.MySolutionView.MySolution.MyProperties.MyTitleGroupProperties.TotalMarks = StringUtilities.GetFormattedMarksValue(MyDesignView.TotalMarks)
            Me.MySolutionView.CreateView(MyDesignView.TestItems, False)
            Me.MyDesignView.SolutionMustRedraw = False
            Me.MyDocumentView.SolutionMustRedraw = False
        End If
        ' The answer sheet copies its shared settings from the document before it is built, as on
        ' the page switch.
        If (Me.MyDesignView.AnswerSheetMustRedraw) OrElse (Me.MyDocumentView.AnswerSheetMustRedraw) Then
            Me.MyAnswerSheetView.MyAnswerSheet.Properties.MyTitleGroupProperties.TotalMarks = StringUtilities.GetFormattedMarksValue(MyDesignView.TotalMarks)
            Me.MyAnswerSheetView.MyAnswerSheet.Properties.UpdateFromDocument(Me.MyDocumentView.MyDocument.MyProperties)
            Me.MyAnswerSheetView.CreateView(MyDesignView.TestItems)
            Me.MyDesignView.AnswerSheetMustRedraw = False
            Me.MyDocumentView.AnswerSheetMustRedraw = False
        End If

        ' Each output's printer name is replaced by the workspace's current name for that output
        ' whenever the two differ.
        If Me.MyDocumentView.MyDocument.MyPrintDocument.PrinterSettings.PrinterName <>
            RadFormWorkspace.CurrentDocumentPrinterSettings.PrinterName Then
            Me.MyDocumentView.MyDocument.MyPrintDocument.PrinterSettings.PrinterName =
                RadFormWorkspace.CurrentDocumentPrinterSettings.PrinterName
        End If
        If Me.MyAnswerSheetView.MyAnswerSheet.MyPrintDocument.PrinterSettings.PrinterName <>
            RadFormWorkspace.CurrentAnswerSheetPrinterSettings.PrinterName Then
            Me.MyAnswerSheetView.MyAnswerSheet.MyPrintDocument.PrinterSettings.PrinterName =
                RadFormWorkspace.CurrentAnswerSheetPrinterSettings.PrinterName
        End If
        If Me.MySolutionView.MySolution.MyPrintDocument.PrinterSettings.PrinterName <>
            RadFormWorkspace.CurrentSolutionPrinterSettings.PrinterName Then
            Me.MySolutionView.MySolution.MyPrintDocument.PrinterSettings.PrinterName =
                RadFormWorkspace.CurrentSolutionPrinterSettings.PrinterName
        End If

        ' The allowed and default range runs from page 1 to the current page count. For example, a
        ' 4-page document gets Minimum 1, Maximum 4, From 1 and To 4.
        Me.MyDocumentView.MyDocument.MyPrintDocument.PrinterSettings.MinimumPage = 1
        Me.MyDocumentView.MyDocument.MyPrintDocument.PrinterSettings.MaximumPage =
            Me.MyDocumentView.MyDocument.Pages.Count
        Me.MyDocumentView.MyDocument.MyPrintDocument.PrinterSettings.FromPage = 1
        Me.MyDocumentView.MyDocument.MyPrintDocument.PrinterSettings.ToPage =
            Me.MyDocumentView.MyDocument.Pages.Count

        ' StandardPrintController prints without the per-page status dialog that the default
        ' controller shows.
        Me.MyDocumentView.MyDocument.MyPrintDocument.PrintController = New StandardPrintController()
        ' OriginAtMargins places the graphics origin at the margin corner instead of the
        ' printable-area corner.
        Me.MyDocumentView.MyDocument.MyPrintDocument.OriginAtMargins = True

        Me.MyAnswerSheetView.MyAnswerSheet.MyPrintDocument.PrinterSettings.MinimumPage = 1
        Me.MyAnswerSheetView.MyAnswerSheet.MyPrintDocument.PrinterSettings.MaximumPage =
            Me.MyAnswerSheetView.MyAnswerSheet.Pages.Count
        Me.MyAnswerSheetView.MyAnswerSheet.MyPrintDocument.PrinterSettings.FromPage = 1
        Me.MyAnswerSheetView.MyAnswerSheet.MyPrintDocument.PrinterSettings.ToPage =
            Me.MyAnswerSheetView.MyAnswerSheet.Pages.Count

        Me.MyAnswerSheetView.MyAnswerSheet.MyPrintDocument.PrintController = New StandardPrintController()
        Me.MyAnswerSheetView.MyAnswerSheet.MyPrintDocument.OriginAtMargins = True

        Me.MySolutionView.MySolution.MyPrintDocument.PrinterSettings.MinimumPage = 1
        Me.MySolutionView.MySolution.MyPrintDocument.PrinterSettings.MaximumPage =
            Me.MySolutionView.MySolution.Pages.Count
        Me.MySolutionView.MySolution.MyPrintDocument.PrinterSettings.FromPage = 1
        Me.MySolutionView.MySolution.MyPrintDocument.PrinterSettings.ToPage =
            Me.MySolutionView.MySolution.Pages.Count

        Me.MySolutionView.MySolution.MyPrintDocument.PrintController = New StandardPrintController()
        Me.MySolutionView.MySolution.MyPrintDocument.OriginAtMargins = True


        ' The notice is shown when at least one evaluation item has text. The value
        ' ShowEditionsPop returns is stored as HideEvaluationPrint.
        If HasEvaluationTextItems() > 0 Then
            RadFormWorkspace.AppSettings.MyInfoPops.HideEvaluationPrint =
                                    RadFormWorkspace.ShowEditionsPop("At least one item in your test is for evaluation purposes in your current edition of Schoolhouse Test and the text will print obscured.", "Evaluation Items in Test", True)
        End If

        ' These stay at their defaults, False and zero, unless the dialog is confirmed. printIsOk
        ' gates all printing below.
        Dim printIsOk As Boolean
        Dim documentCopies As Short
        Dim docKeyCopies As Short
        Dim answerCopies As Short
        Dim answerKeyCopies As Short
        Dim solutionCopies As Short
        Dim jobs As Integer
        Dim randomize As Boolean

        ' The dialog works on the three print documents directly, together with the saved dialog
        ' settings, one-based current page numbers for each output, and the design view's test
        ' version.
        Using myDialog As New FormPrintDialog(Me.MyDocumentView.MyDocument.MyPrintDocument,
            Me.MyAnswerSheetView.MyAnswerSheet.MyPrintDocument,
            Me.MySolutionView.MySolution.MyPrintDocument,
            RadFormWorkspace.AppSettings.DocumentPrintDialogSettings,
            RadFormWorkspace.AppSettings.AnswerSheetPrintDialogSettings,
            RadFormWorkspace.AppSettings.SolutionPrintDialogSettings,
            Me.MyDocumentView.MyDocument.PageCurrent + 1,
            Me.MyAnswerSheetView.MyAnswerSheet.PageCurrent + 1,
            Me.MySolutionView.MySolution.PageCurrent + 1,
            Me.MyDesignView.CurrentTestVersion)

            ' Printer changes made inside the dialog are passed straight to the matching view
            ' while the dialog is open.
            AddHandler myDialog.OnDocumentPrinterChanged, AddressOf MyDocumentView.OnPrinterChanged
            AddHandler myDialog.OnAnswerSheetPrinterChanged, AddressOf MyAnswerSheetView.OnPrinterChanged
            AddHandler myDialog.OnSolutionPrinterChanged, AddressOf MySolutionView.OnPrinterChanged
            ' All settings are applied only on OK. A cancelled dialog leaves the print documents
            ' as the dialog left them, and printIsOk stays False.
            If myDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The dialog's printer settings are the print documents' own: Mono's PrinterSettings.Clone
                ' would drop the page range.
                Me.MyDocumentView.MyDocument.MyPrintDocument.PrinterSettings = myDialog.MyDocumentPrinterSettings
                ' The page settings are copied through DeepClone rather than shared, so later
                ' changes to the dialog's object do not reach the document.
                Me.MyDocumentView.MyDocument.MyPrintDocument.DefaultPageSettings = DeepClone(myDialog.MyDocumentPrinterSettings.DefaultPageSettings)
                ' Collate is reset to False first, and becomes True only for the first choice in
                ' the collating list.
                Me.MyDocumentView.MyDocument.MyPrintDocument.PrinterSettings.Collate = False
                If myDialog.RadDropDownListDocumentCollating.SelectedIndex = 0 Then
                    Me.MyDocumentView.MyDocument.MyPrintDocument.PrinterSettings.Collate = True
                End If
                ' Pages list: choice 1 or 2 turns on a custom page range, and choice 3 or 4
                ' selects even or odd pages. The even/odd choice is honoured only when the
                ' document has more than one page.
                Me.MyDocumentView.MyDocument.PrintCustomPageRange = False
                If myDialog.RadDropDownListDocumentPages.SelectedIndex = 1 OrElse
                    myDialog.RadDropDownListDocumentPages.SelectedIndex = 2 Then
                    Me.MyDocumentView.MyDocument.PrintCustomPageRange = True
                End If
                Me.MyDocumentView.MyDocument.PrintEvenOrOddPages = False
                ' With a single page, the even/odd setting stays False whatever was chosen.
                If Me.MyDocumentView.MyDocument.Pages.Count > 1 Then
                    If myDialog.RadDropDownListDocumentPages.SelectedIndex = 3 OrElse
                        myDialog.RadDropDownListDocumentPages.SelectedIndex = 4 Then
                        Me.MyDocumentView.MyDocument.PrintEvenOrOddPages = True
                    End If
                End If
                '---ANSWER---
                Me.MyAnswerSheetView.MyAnswerSheet.MyPrintDocument.PrinterSettings =
                    myDialog.MyAnswerSheetPrinterSettings
                ' The answer sheet follows the same rules as the document: a cloned page-settings
                ' copy, collating choice 0, and page-list choices 1 and 2 for a range or 3 and 4
                ' for even/odd.
                Me.MyAnswerSheetView.MyAnswerSheet.MyPrintDocument.DefaultPageSettings =
                    DeepClone(myDialog.MyAnswerSheetPrinterSettings.DefaultPageSettings)
                Me.MyAnswerSheetView.MyAnswerSheet.MyPrintDocument.PrinterSettings.Collate = False
                If myDialog.RadDropDownListAnswerSheetCollating.SelectedIndex = 0 Then
                    Me.MyAnswerSheetView.MyAnswerSheet.MyPrintDocument.PrinterSettings.Collate = True
                End If
                Me.MyAnswerSheetView.MyAnswerSheet.PrintCustomPageRange = False
                If myDialog.RadDropDownListAnswerSheetPages.SelectedIndex = 1 OrElse myDialog.RadDropDownListAnswerSheetPages.SelectedIndex = 2 Then
                    Me.MyAnswerSheetView.MyAnswerSheet.PrintCustomPageRange = True
                End If
                Me.MyAnswerSheetView.MyAnswerSheet.PrintEvenOrOddPages = False
                If Me.MyAnswerSheetView.MyAnswerSheet.Pages.Count > 1 Then
                    If myDialog.RadDropDownListAnswerSheetPages.SelectedIndex = 3 OrElse myDialog.RadDropDownListAnswerSheetPages.SelectedIndex = 4 Then
                        Me.MyAnswerSheetView.MyAnswerSheet.PrintEvenOrOddPages = True
                    End If
                End If
                '---SOLUTION---
                Me.MySolutionView.MySolution.MyPrintDocument.PrinterSettings = myDialog.MySolutionPrinterSettings
                Me.MySolutionView.MySolution.MyPrintDocument.DefaultPageSettings = DeepClone(myDialog.MySolutionPrinterSettings.DefaultPageSettings)
                Me.MySolutionView.MySolution.MyPrintDocument.PrinterSettings.Collate = False
                If myDialog.RadDropDownListSolutionCollating.SelectedIndex = 0 Then
                    Me.MySolutionView.MySolution.MyPrintDocument.PrinterSettings.Collate = True
                End If
                Me.MySolutionView.MySolution.PrintCustomPageRange = False
                If myDialog.RadDropDownListSolutionPages.SelectedIndex = 1 OrElse
                    myDialog.RadDropDownListSolutionPages.SelectedIndex = 2 Then
                    Me.MySolutionView.MySolution.PrintCustomPageRange = True
                End If
                Me.MySolutionView.MySolution.PrintEvenOrOddPages = False
                If Me.MySolutionView.MySolution.Pages.Count > 1 Then
                    If myDialog.RadDropDownListSolutionPages.SelectedIndex = 3 OrElse
                        myDialog.RadDropDownListSolutionPages.SelectedIndex = 4 Then
                        Me.MySolutionView.MySolution.PrintEvenOrOddPages = True
                    End If
                End If
                ' The copy counts are read per output. The document and answer sheet each have a
                ' separate key-copy count, and the solution has one count.
                documentCopies = myDialog.DocumentCopies
                docKeyCopies = myDialog.DocumentKeyCopies
                answerCopies = myDialog.AnswerSheetCopies
                answerKeyCopies = myDialog.AnswerSheetKeyCopies
                solutionCopies = myDialog.SolutionCopies
                ' The number of jobs and the randomize option come from the dialog controls as
                ' they stand when OK is pressed.
                jobs = myDialog.RadSpinEditorPrintJobs.Value
                randomize = myDialog.RadCheckBoxRandomize.Checked
                printIsOk = True
            End If
        End Using

        ' Runs after the dialog has been disposed, whether or not it was confirmed.
        PauseForEvents(200)
        If printIsOk Then
            Dim progressText As String = String.Empty
            ' The progress text uses the plural only when more than one job will be sent.
            If jobs > 1 Then
                progressText = "Please wait while the print jobs are sent to the printer."
            Else
                progressText = "Please wait while the print job is sent to the printer."
            End If
            RadFormWorkspace.ProgressStart(progressText)
            RadFormWorkspace.LockApplication(True)

            ' The items are prepared for randomization once, before the first job.
            If randomize Then
                Me.MyDesignView.PrepareForPrintJobRandomization()
            End If

            Try
                ' Each pass prints one full job: the document, the answer sheet and the solution.
                ' With jobs at 0 the loop body never runs, but the Finally block still unlocks the
                ' application.
                For i As Integer = 0 To jobs - 1
                    Me.MyDocumentView.PrintDocument(documentCopies, docKeyCopies)
                    Me.MyAnswerSheetView.PrintDocument(answerCopies, answerKeyCopies)
                    Me.MySolutionView.PrintDocument(solutionCopies)
                    ' Re-randomizing happens only between jobs, never after the last one. For
                    ' example, three jobs give two reshuffles, after job 1 and after job 2.
                    If randomize Then
                        ' After each reshuffle the document and answer sheet receive the reordered
                        ' TestItems, and all three outputs are rebuilt before the next job prints.
                        If i < (jobs - 1) Then
                            PauseForEvents(1000)
                            Me.MyDesignView.PerformPrintJobRandomization()
                            Me.MyDocumentView.MyDocument.DataItems = Me.MyDesignView.TestItems
                            Me.MyAnswerSheetView.MyAnswerSheet.DataItems = Me.MyDesignView.TestItems
                            Me.MyDocumentView.MyDocument.BuildView(False, False)
                            Me.MyAnswerSheetView.MyAnswerSheet.BuildView()
                            Me.MySolutionView.MySolution.BuildView(False, False)
                        End If
                    End If
                Next
            Finally
                ' The Finally block runs even if printing throws. It finalizes the randomization,
                ' and after more than one job it rebuilds the views, except when the design page
                ' is showing.
                If randomize Then
                    Me.MyDesignView.FinalizePrintJobRandomization()
                    ' With a single job no reshuffle happened, so the views are not rebuilt.
                    If jobs > 1 Then
                        If Not Me.CurrentView = "Design View" Then
                            Me.MyDocumentView.CreateView(False)
                            Me.MyAnswerSheetView.CreateView()
                            Me.MySolutionView.CreateView(False)
                        End If
                    End If
                End If
                ' The lock and the progress window opened before the loop are released here on
                ' every exit.
                RadFormWorkspace.LockApplication(False)
                RadFormWorkspace.ProgressClose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Target of the document view's DelegateUpdateFillBlankStyle, set in LoadTest. It simply
    ''' forwards to the design view.
    ''' </summary>
    Public Sub UpdateFillBlankStyle()
        Me.MyDesignView.UpdateFillBlankStyle()
    End Sub

    ''' <summary>
    ''' Handles the design view's document-numbering font event. When the matching flag is set, it
    ''' copies the workspace default numbering font and colour into the bubble label, question
    ''' numbering and element numbering settings. Each property gets its own clone of the font, so
    ''' the three do not share one Font object.
    ''' </summary>
    Friend Sub UpdateDocumentNumberingFonts(sender As Object, e As UpdateFontsEventArgs)
        If e.ApplyFont Then
            ' ApplyFont and ApplyColor are independent, so an event can change only the font or
            ' only the colour.
            Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.BubbleLabelFont =
                CType(RadFormWorkspace.AppSettings.MyDefaultFonts.DocumentNumbering.Font.Clone, Font)
            Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.QuestionNumberingFont =
                CType(RadFormWorkspace.AppSettings.MyDefaultFonts.DocumentNumbering.Font.Clone, Font)
            Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.ElementNumberingFont =
                CType(RadFormWorkspace.AppSettings.MyDefaultFonts.DocumentNumbering.Font.Clone, Font)
        End If
        If e.ApplyColor Then
            Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.BubbleLabelColor =
                RadFormWorkspace.AppSettings.MyDefaultFonts.DocumentNumbering.Color
            Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.QuestionNumberingColor =
                RadFormWorkspace.AppSettings.MyDefaultFonts.DocumentNumbering.Color
            Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.ElementNumberingColor =
                RadFormWorkspace.AppSettings.MyDefaultFonts.DocumentNumbering.Color
        End If
    End Sub

    ''' <summary>
    ''' Same as the document version, but it writes the answer-sheet layout from the answer-sheet
    ''' numbering defaults.
    ''' </summary>
    Friend Sub UpdateAnswerSheetNumberingFonts(sender As Object, e As UpdateFontsEventArgs)
        If e.ApplyFont Then
            Me.MyAnswerSheetView.MyAnswerSheet.Properties.AnswerSheetLayout.BubbleLabelFont =
                CType(RadFormWorkspace.AppSettings.MyDefaultFonts.AnswerSheetNumbering.Font.Clone, Font)
            Me.MyAnswerSheetView.MyAnswerSheet.Properties.AnswerSheetLayout.QuestionNumberingFont =
                CType(RadFormWorkspace.AppSettings.MyDefaultFonts.AnswerSheetNumbering.Font.Clone, Font)
            Me.MyAnswerSheetView.MyAnswerSheet.Properties.AnswerSheetLayout.ElementNumberingFont =
                CType(RadFormWorkspace.AppSettings.MyDefaultFonts.AnswerSheetNumbering.Font.Clone, Font)
        End If
        If e.ApplyColor Then
            Me.MyAnswerSheetView.MyAnswerSheet.Properties.AnswerSheetLayout.BubbleLabelColor =
                RadFormWorkspace.AppSettings.MyDefaultFonts.AnswerSheetNumbering.Color
            Me.MyAnswerSheetView.MyAnswerSheet.Properties.AnswerSheetLayout.QuestionNumberingColor =
                RadFormWorkspace.AppSettings.MyDefaultFonts.AnswerSheetNumbering.Color
            Me.MyAnswerSheetView.MyAnswerSheet.Properties.AnswerSheetLayout.ElementNumberingColor =
                RadFormWorkspace.AppSettings.MyDefaultFonts.AnswerSheetNumbering.Color
        End If
    End Sub

    ''' <summary>
    ''' The marks defaults go to both the document and the answer sheet, and each receives its own
    ''' font clone.
    ''' </summary>
    Friend Sub UpdateMarksFonts(sender As Object, e As UpdateFontsEventArgs)
        If e.ApplyFont Then
            Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.MarksFont =
                CType(RadFormWorkspace.AppSettings.MyDefaultFonts.Marks.Font.Clone, Font)
            Me.MyAnswerSheetView.MyAnswerSheet.Properties.AnswerSheetLayout.MarksFont =
                CType(RadFormWorkspace.AppSettings.MyDefaultFonts.Marks.Font.Clone, Font)
        End If
        If e.ApplyColor Then
            Me.MyDocumentView.MyDocument.MyProperties.DocumentLayout.MarksColor =
                RadFormWorkspace.AppSettings.MyDefaultFonts.Marks.Color
            Me.MyAnswerSheetView.MyAnswerSheet.Properties.AnswerSheetLayout.MarksColor =
                RadFormWorkspace.AppSettings.MyDefaultFonts.Marks.Color
        End If
    End Sub

    ''' <summary>
    ''' The word-bank defaults apply only to the document's fill-in-the-blank word bank. The answer
    ''' sheet is not touched.
    ''' </summary>
    Friend Sub UpdateWordBanksFonts(sender As Object, e As UpdateFontsEventArgs)
        If e.ApplyFont Then
            Me.MyDocumentView.MyDocument.MyProperties.MyQuestionItems.FBWordBank.WordBankFont =
                CType(RadFormWorkspace.AppSettings.MyDefaultFonts.WordBanks.Font.Clone, Font)
        End If
        If e.ApplyColor Then
            Me.MyDocumentView.MyDocument.MyProperties.MyQuestionItems.FBWordBank.WordBankColor =
                RadFormWorkspace.AppSettings.MyDefaultFonts.WordBanks.Color
        End If
    End Sub

End Class
