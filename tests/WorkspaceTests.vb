Imports System.IO

''' <summary>
''' The main window's own jobs: its settings and the saved places of the forms across a restart, a
''' test made, saved, opened again and closed, an older test opened, the spell checker behind the
''' test-wide check, the design view's navigation state and the randomization of a test.
''' </summary>
Public Class WorkspaceTests

    ''' <summary>
    ''' Every test uses the one default-instance main window, so open tests and settings carry from
    ''' test to test; each test clears TestIsChanged and closes what it opened.
    ''' </summary>
    Private Shared ReadOnly Property Workspace As RadFormWorkspace
        Get
            Return Global.ZallaLor.RalleFen.My.MyProject.Forms.RadFormWorkspace
        End Get
    End Property

    ''' <summary>
    ''' Lets a RichTextBox turn plain text into RTF; the box is disposed once its Rtf has been read.
    ''' </summary>
    Private Shared Function Rtf(text As String) As String
        Using box As New RichTextBox With {.Text = text}
            Return box.Rtf
        End Using
    End Function

    ''' <summary>
    ''' Two-mark item with the first choice always the key; both the plain text and the RTF are set,
    ''' so code that reads either one sees the same words.
    ''' </summary>
    Private Shared Function Question(text As String, ParamArray choices() As String) As ItemMultipleChoice
        Dim item As New ItemMultipleChoice With {.TextString1 = text, .TextRtf1 = Rtf(text), .MarksValue = 2}
        For i As Integer = 0 To choices.Length - 1
            item.Choices.Add(New ChoiceItem With {.TextString = choices(i), .TextRtf = Rtf(choices(i)), .SelectedKey = (i = 0)})
        Next
        Return item
    End Function

    ''' <summary>Runs the action with the file as it was put back afterwards.</summary>
    Private Shared Sub KeepingFile(filePath As String, action As Action)
        ' Keeps the original bytes, or Nothing when the file does not exist yet.
        Dim saved As Byte() = If(File.Exists(filePath), File.ReadAllBytes(filePath), Nothing)
        Try
            action()
        Finally
            ' Runs even if the action throws: a file the action created is deleted, and an
            ' existing one gets its original bytes back.
            If saved Is Nothing Then File.Delete(filePath) Else File.WriteAllBytes(filePath, saved)
        End Try
    End Sub

    ''' <summary>Runs the action, answering each message box it opens with Cancel.</summary>
    Private Shared Sub CancellingMessages(action As Action)
        ' A Forms timer ticks through the message loop that a modal dialog runs, so the ticks
        ' still arrive while the action waits in ShowDialog; the timer is disposed when the action
        ' returns.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' ToList copies the modal forms first, because closing them
                                       ' changes OpenForms while the loop runs.
                                       For Each modalForm As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList
                                           modalForm.DialogResult = DialogResult.Cancel
                                           modalForm.Close()
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
    End Sub

    <Fact>
    Public Sub ChangedOptionAndSavedFormPlaceSurviveARestart()
        ' The settings and place files are kept in this folder; each is saved and later put back
        ' by KeepingFile, so the machine's own settings are left as they were.
        Dim folder As String = FileUtilities.AcquireApplicationDataFolder(True)
        KeepingFile(folder & "\appsettings.xml",
            Sub()
                Workspace.AppSettings.SaveReminder = 3
                Workspace.AppSettings.SpellingDictionaryName = "English (U.S.)"
                Workspace.AppSettings.WriteProperties()
                ' A new ApplicationSettings can only get the value 3 from the written file, which
                ' stands in for a restart.
                Dim restarted As New ApplicationSettings
                restarted.ReadProperties()
                Assert.Equal(3, restarted.SaveReminder)
            End Sub)
        KeepingFile(folder & "\positionsizesettings.xml",
            Sub()
                ' A Manual start position keeps the form's bounds at 120, 90, 500 by 400 as set,
                ' so those numbers are what gets saved.
                Using placed As New Form With {.StartPosition = FormStartPosition.Manual, .Bounds = New Rectangle(120, 90, 500, 400)}
                    ScalingUtilities.SaveFormLocationSize(Workspace.MyPositionSize.TitleGroupLocationSize, placed)
                End Using
                Workspace.MyPositionSize.WriteProperties()
                Dim restarted As New PositionSizeSettings
                restarted.ReadProperties()
                Using reopened As New Form
                    ' The place read back from the file is applied to a new form, and the test
                    ' expects that form to come back with exactly the saved rectangle.
                    ScalingUtilities.AdjustFormLocationSizeForScreen(restarted.TitleGroupLocationSize, reopened)
                    Assert.Equal(New Rectangle(120, 90, 500, 400), reopened.Bounds)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub NewTestSavedOpensAgainTheSameAndAsksBeforeClosingWhenChanged()
        ' A fixed name in the temp folder; SaveData overwrites it on each run.
        Dim filePath As String = Path.Combine(Path.GetTempPath(), "workspace-test.tst")
        Workspace.NewTest()
        Dim test As TestDoc = Workspace.CurrentTest
        test.MyDesignView.TestItems.Add(Question("Capital of France?", "Paris", "Rome"))
        test.MyDesignView.TestItems.Add(New ItemSectionTitle With {.TextString1 = "Part B", .TextRtf1 = Rtf("Part B")})
        ' Each view gets its own distinct value (33, 44, "Remarks:"), so a mix-up between the
        ' views' properties after reopening would show.
        test.MyDocumentView.MyDocument.MyProperties.DocumentLayout.ItemSpacing = 33
        test.MyAnswerSheetView.MyAnswerSheet.Properties.AnswerSheetLayout.ItemSpacing = 44
        test.MySolutionView.MySolution.MyProperties.NotesLeader = "Remarks:"
        Assert.True(test.SaveData(filePath))
        ' The page size is taken from the saved test so it can be compared with both views of the
        ' reopened one.
        Dim pageSize As New Size(test.MyDocumentView.MyDocument.BoundsWidth, test.MyDocumentView.MyDocument.BoundsHeight)
        ' The zoom is set after the save, so the reopened document showing 90 means the zoom comes
        ' from the application settings and not from the file.
        Workspace.AppSettings.DocumentZoom = 90

        Dim opened As TestDoc = Workspace.OpenTest(filePath)
        Assert.Equal(pageSize, New Size(opened.MyDocumentView.MyDocument.BoundsWidth, opened.MyDocumentView.MyDocument.BoundsHeight))
        Assert.Equal(90, opened.MyDocumentView.MyDocument.Zoom)
        ' The solution page is selected before its bounds are read; the test expects it to have
        ' the document's page size once shown.
        opened.RadPageView1.SelectedPage = opened.PageSolutionView
        Assert.Equal(pageSize, New Size(opened.MySolutionView.MySolution.BoundsWidth, opened.MySolutionView.MySolution.BoundsHeight))
        ' Trailing whitespace is ignored, because text read back from a file may carry it.
        Assert.Equal({"Capital of France?", "Part B"}, opened.MyDesignView.TestItems.Select(Function(item) item.TextString1.TrimEnd()).ToArray)
        Dim choices = DirectCast(opened.MyDesignView.TestItems(0), ItemMultipleChoice).Choices
        Assert.Equal({"Paris", "Rome"}, choices.Select(Function(choice) choice.TextString.TrimEnd()).ToArray)
        Assert.True(choices(0).SelectedKey)
        ' CDec turns ItemSpacing into a Decimal, so it can be compared with the Decimal literal.
        Assert.Equal(33D, CDec(opened.MyDocumentView.MyDocument.MyProperties.DocumentLayout.ItemSpacing))
        Assert.Equal(44D, CDec(opened.MyAnswerSheetView.MyAnswerSheet.Properties.AnswerSheetLayout.ItemSpacing))
        Assert.Equal("Remarks:", opened.MySolutionView.MySolution.MyProperties.NotesLeader)

        ' An unchanged test closes without a prompt and answers OK.
        Assert.Equal(DialogResult.OK, opened.IsOkToClose())
        opened.TestIsChanged = True
        Dim answer As DialogResult
        ' A changed test makes IsOkToClose open a modal prompt; CancellingMessages answers Cancel,
        ' and that answer is returned.
        CancellingMessages(Sub() answer = opened.IsOkToClose())
        Assert.Equal(DialogResult.Cancel, answer)
        ' Cleared so CloseTest closes without asking.
        opened.TestIsChanged = False
        Workspace.CloseTest()
        ' Once closed, the test control sits in no tab page of the tab control.
        Assert.DoesNotContain(Workspace.TabControlTests.TabPages.Cast(Of TabPage), Function(page) page.Controls.Contains(opened))
    End Sub

    <Fact>
    Public Sub ExportRightAfterAnEditHoldsTheEdit()
        Workspace.NewTest()
        Dim view As UDesignView = Workspace.CurrentTest.MyDesignView
        view.TestItems.Add(Question("Old?", "Paris", "Rome"))
        ' The grid is reset and the first item is moved to, so its editor control is loaded; the
        ' new question text is typed into that control only, not into the item.
        view.RadResetGridView()
        view.MoveTo(0)
        DirectCast(view.CurrentUTestItem, UItemMultipleChoice).TextQuestion.Text = "Capital of France?"
        Dim filePath As String = Path.Combine(Path.GetTempPath(), "export-after-edit.txt")
        ' Export opens FormExport modally; the timer finds the form, stops first so no later tick
        ' repeats the work, calls its non-public ExportDataGift by reflection with the path, and
        ' closes the form.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       Dim exportForm = Application.OpenForms.OfType(Of FormExport).FirstOrDefault
                                       If exportForm Is Nothing Then Return
                                       timer.Stop()
                                       exportForm.GetType.GetMethod("ExportDataGift", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(exportForm, {filePath})
                                       exportForm.Close()
                                   End Sub
            timer.Start()
            view.Export()
        End Using
        ' The exported file has the typed text, so Export first commits the edit still pending in
        ' the editor.
        Assert.Contains("Capital of France?", File.ReadAllText(filePath))
        Workspace.CurrentTest.TestIsChanged = False
        Workspace.CloseTest()
    End Sub

    <Fact>
    Public Sub AfterClosingOneOfTwoTestsTheStatusBarShowsTheOthersCounts()
        Workspace.NewTest()
        Dim first As TestDoc = Workspace.CurrentTest
        first.MyDesignView.TestItems.Add(Question("One?", "a", "b"))
        first.MyDesignView.TestItems.Add(Question("Two?", "a", "b"))
        Workspace.NewTest()
        Workspace.CurrentTest.MyDesignView.TestItems.Add(Question("Three?", "a", "b"))
        ' A TestDoc's Parent is its TabPage, so selecting it makes the first test the one
        ' CloseTest closes.
        Workspace.TabControlTests.SelectedTab = CType(first.Parent, TabPage)
        first.TestIsChanged = False
        Workspace.CloseTest()
        ' The first test had two items and two questions; after it closes, the status bar counts
        ' the remaining test's single question.
        Assert.StartsWith("Items: 1   Questions: 1", Workspace.StatusLabelInfo.Text)
        Workspace.CurrentTest.TestIsChanged = False
        Workspace.CloseTest()
    End Sub

    <Fact>
    Public Sub ZoomBoxShowsTheZoomOfTheSelectedTestsView()
        Assert.NotEqual(IntPtr.Zero, Workspace.TabControlTests.Handle) ' as in the shown window, where a click on a tab raises SelectedIndexChanged
        Dim tests As New List(Of TestDoc)
        For Each zoom As String In {"80", "125"}
            Workspace.NewTest()
            tests.Add(Workspace.CurrentTest)
            ' Each test shows its document view when the zoom is picked, so the picked zoom
            ' belongs to that view.
            Workspace.CurrentTest.RadPageView1.SelectedPage = Workspace.CurrentTest.PageDocumentView
            Workspace.ComboBoxZoom.SelectedItem = zoom
        Next
        ' Switching tabs must set the zoom box to that test's own zoom: 80 for the first test, 125
        ' for the second.
        Workspace.TabControlTests.SelectedTab = CType(tests(0).Parent, TabPage)
        Assert.Equal("80", Workspace.ComboBoxZoom.Text)
        Workspace.TabControlTests.SelectedTab = CType(tests(1).Parent, TabPage)
        Assert.Equal("125", Workspace.ComboBoxZoom.Text)
        For Each test As TestDoc In tests
            test.TestIsChanged = False
            Workspace.TabControlTests.SelectedTab = CType(test.Parent, TabPage)
            Workspace.CloseTest()
        Next
    End Sub

    <Fact>
    Public Sub ErrorEscapingAnEventReachesTheErrorReport()
        ' The program's start, made as the program makes it, joins its handlers to the running program.
        Assert.NotNull(Global.ZallaLor.RalleFen.My.MyProject.Application)
        ' Filled in by the timer from the error form, then checked once the call returns.
        Dim report As String = Nothing
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       Dim reportForm = Application.OpenForms.OfType(Of FormExceptions).FirstOrDefault
                                       If reportForm Is Nothing Then Return
                                       timer.Stop()
                                       ' The title and the report text are joined, so the checks
                                       ' below can match in either part.
                                       report = reportForm.ErrorTitle & reportForm.ErrorReport
                                       reportForm.Close()
                                   End Sub
            timer.Start()
            ' OnThreadException raises the ThreadException event as an unhandled UI-thread error
            ' would; the program's handler shows FormExceptions modally, and the timer reads it
            ' and closes it.
            Application.OnThreadException(New InvalidOperationException("The command failed."))
        End Using
        Assert.Contains("System.InvalidOperationException: The command failed.", report)
        Assert.Contains("DESCRIPTION: The command failed.", report)
    End Sub

    <Fact>
    Public Sub OlderFormatTestOpens()
        Dim filePath As String = Path.Combine(Path.GetTempPath(), "older-test.tst")
        ' The file is written by hand with Text attributes on Item and Choice elements;
        ' GetDocumentVersion reports 2 for it, and OpenTest still loads it.
        File.WriteAllText(filePath,
            "<Test xmlns=""http://www.zallalor.com""><DocumentProperties /><TestData>" &
            "<Item Type=""Instructions"" Text=""Read every question."" IsActive=""true"" />" &
            "<Item Type=""Multiple Choice"" Text=""2 + 2 = ?"" Marks=""2"" IsActive=""true"">" &
            "<Choices><Choice Text=""3"" Key=""false"" /><Choice Text=""4"" Key=""true"" /></Choices></Item>" &
            "</TestData></Test>")
        Assert.Equal(2, FileUtilities.GetDocumentVersion(filePath))
        Dim opened As TestDoc = Workspace.OpenTest(filePath)
        ' Both items come back in file order, with their Text attributes as their texts.
        Assert.Equal({"Read every question.", "2 + 2 = ?"}, opened.MyDesignView.TestItems.Select(Function(item) item.TextString1).ToArray)
        Workspace.CloseTest()
    End Sub

    <Fact>
    Public Sub SpellCheckerFindsMisspeltWordsWhereTheyStandAndTakesAddedWords()
        Dim checker = Workspace.MySpellChecker.RapidSpellChecker
        Dim text As String = "The quick brwn fox jumpd over the dog"
        checker.Check(text)
        Dim found As New List(Of String)
        ' NextBadWord returns Nothing after the last misspelt word, which ends the loop.
        Dim bad = checker.NextBadWord()
        While bad IsNot Nothing
            found.Add(bad.Word & "@" & bad.StartPosition)
            ' EndPosition is one past the last character; e.g. "brwn" starts at 10, after "The
            ' quick ", and ends at 14.
            Assert.Equal(bad.Word, text.Substring(bad.StartPosition, bad.EndPosition - bad.StartPosition))
            bad = checker.NextBadWord()
        End While
        ' "jumpd" starts at 19, the length of "The quick brwn fox ".
        Assert.Equal({"brwn@10", "jumpd@19"}, found.ToArray)

        ' AddWord stores the word in the user dictionary file, so that file is kept and put back
        ' afterwards.
        KeepingFile(Workspace.UserDictionaryFilePath,
            Sub()
                checker.AddWord("brwn")
                checker.Check(text)
                ' Once "brwn" is added, the first misspelt word found is "jumpd".
                Assert.Equal("jumpd", checker.NextBadWord().Word)
            End Sub)

        ' Each "jumpd" in the RTF is replaced; the result is read back through a RichTextBox to
        ' compare the plain text.
        Dim changed As String = SpellingUtilities.ApplyChangeAllToRtf("jumpd", "jumped", Rtf("jumpd once, jumpd twice"))
        Using box As New RichTextBox With {.Rtf = changed}
            Assert.Equal("jumped once, jumped twice", box.Text.TrimEnd())
        End Using
    End Sub

    <Fact>
    Public Sub NavigationButtonsFollowTheCurrentItem()
        Workspace.NewTest()
        Dim view As UDesignView = Workspace.CurrentTest.MyDesignView
        view.TestItems.Add(Question("One?", "a", "b"))
        view.TestItems.Add(Question("Two?", "a", "b"))
        ' The grid is reset so that MoveTo can reach the two added items.
        view.RadResetGridView()
        view.MoveTo(0)
        ' On the first of two items only Next is enabled; on the last item only Previous is.
        Assert.False(view.RadButtonNavPrevious.Enabled)
        Assert.True(view.RadButtonNavNext.Enabled)
        view.MoveTo(1)
        Assert.True(view.RadButtonNavPrevious.Enabled)
        Assert.False(view.RadButtonNavNext.Enabled)
        Workspace.CurrentTest.TestIsChanged = False
        Workspace.CloseTest()
    End Sub

    <Fact>
    Public Sub RandomizedTestKeepsItsItemsAnswersAndFixedItems()
        ' These settings live on the shared application settings, so they stay set for the tests
        ' that run after this one.
        Dim settings = Workspace.AppSettings.MyRandomizeSettings
        settings.RandomizeQuestionElements = True
        settings.RandomizeQuestionPosition = True
        settings.RandomizeSelection = 0
        settings.IncludeDesignItems = False
        settings.IncrementVersionAfterRandomize = False
        settings.IncrementSerialNumberAfterRandomize = False
        Workspace.NewTest()
        Dim view As UDesignView = Workspace.CurrentTest.MyDesignView
        ' A title first, then six questions each keyed on "right n" as their first choice, then
        ' one question whose choices must keep their order.
        view.TestItems.Add(New ItemSectionTitle With {.TextString1 = "Title", .TextRtf1 = Rtf("Title")})
        For number As Integer = 1 To 6
            view.TestItems.Add(Question("Question " & number, "right " & number, "wrong A", "wrong B", "wrong C"))
        Next
        Dim fixedOrder = Question("Fixed order", "first", "second", "third", "fourth")
        fixedOrder.DoNotRandomizeQuestionElements = True
        view.TestItems.Add(fixedOrder)
        view.RadResetGridView()

        view.PerformRandomization()

        ' The test expects the title to stay first.
        Assert.Equal("Title", view.TestItems(0).TextString1)
        ' Both sides are sorted, so the order may change but the same seven question texts must
        ' all remain.
        Assert.Equal(Enumerable.Range(1, 6).Select(Function(n) "Question " & n).Concat({"Fixed order"}).OrderBy(Function(t) t),
                     view.TestItems.Skip(1).Select(Function(item) item.TextString1).OrderBy(Function(t) t))
        For Each item As ItemMultipleChoice In view.TestItems.OfType(Of ItemMultipleChoice)()
            Assert.Equal(4, item.Choices.Count)
            ' Each item still has four choices with exactly one key after its choices are
            ' shuffled.
            Assert.Single(item.Choices.Where(Function(choice) choice.SelectedKey))
            If item Is fixedOrder Then
                Assert.Equal({"first", "second", "third", "fourth"}, item.Choices.Select(Function(choice) choice.TextString).ToArray)
            Else
                ' The key is still the "right" choice, so the key flags move together with their
                ' choice texts.
                Assert.StartsWith("right", item.Choices.Single(Function(choice) choice.SelectedKey).TextString)
            End If
        Next
        Workspace.CurrentTest.TestIsChanged = False
        Workspace.CloseTest()
    End Sub

    <Fact>
    Public Sub GroupWhoseEndGroupIsLeftOutKeepsItsItemsOutOfTheNextGroup()
        Dim settings = Workspace.AppSettings.MyRandomizeSettings
        settings.RandomizeQuestionElements = False
        settings.RandomizeQuestionPosition = False
        settings.RandomizeWithinGroups = True
        settings.RandomizeSelection = 2 ' active items
        Workspace.AppSettings.MyInfoPops.HideGroupsRandomize = True
        Workspace.NewTest()
        Dim view As UDesignView = Workspace.CurrentTest.MyDesignView
        Dim first As New List(Of TestItem)
        ' Each group is a Begin Group, three questions and an End Group, so the items sit at
        ' indices 0–4 and 5–9.
        For Each group As Integer In {1, 2}
            view.TestItems.Add(New ItemBeginGroup)
            For number As Integer = 1 To 3
                view.TestItems.Add(Question("Group " & group & " question " & number, "right", "wrong"))
                ' Keeps the first group's question objects to compare against after randomizing.
                If group = 1 Then first.Add(view.TestItems.Last)
            Next
            ' The first group's End Group is inactive, so the active pass leaves that group alone.
            view.TestItems.Add(New ItemEndGroup With {.IsActive = (group = 2)})
        Next
        view.RadResetGridView()

        ' Every open randomize dialog is answered OK; the timer is not stopped, so it answers each
        ' one until RandomizeTest returns.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each dialog As FormRandomize In Application.OpenForms.OfType(Of FormRandomize).ToList
                                           dialog.DialogResult = DialogResult.OK
                                       Next
                                   End Sub
            timer.Start()
            view.RandomizeTest()
        End Using

        ' The very same items, not shuffled clones, still fill the first group's slots.
        Assert.Equal(first, view.TestItems.Skip(1).Take(3))
        ' Indices 6–8 follow the second Begin Group at 5 and must hold only the second group's
        ' questions, in any order.
        Assert.All(view.TestItems.Skip(6).Take(3), Sub(item) Assert.StartsWith("Group 2", item.TextString1))
        Workspace.CurrentTest.TestIsChanged = False
        Workspace.CloseTest()
    End Sub

End Class
