Imports System.Reflection

''' <summary>
''' The design view's test-wide tools share the main window's settings and spell checker, so these
''' tests run alone.
''' </summary>
<Xunit.CollectionDefinition("Test-wide tools", DisableParallelization:=True)>
Public Class ToolsCollection
End Class

''' <summary>
''' Each test works a dialog as the user would (its fields and buttons) and lets the design view
''' handle its events on a test of three items, with the first item open in its editor. The
''' message boxes the design view shows at the end are closed by a timer.
''' </summary>
<Xunit.Collection("Test-wide tools")>
Public Class ToolsTests

    ''' <summary>The main window as the program's own code reaches it (its default instance).</summary>
    Private Shared ReadOnly Property Workspace As RadFormWorkspace
        Get
            Return Global.ZallaLor.RalleFen.My.MyProject.Forms.RadFormWorkspace
        End Get
    End Property

    Private Shared Function Rtf(text As String) As String
        Using box As New RichTextBox With {.Text = text}
            Return box.Rtf
        End Using
    End Function

    Private Shared Function Title(text As String) As ItemSectionTitle
        Return New ItemSectionTitle With {.TextString1 = text, .TextRtf1 = Rtf(text)}
    End Function

    ''' <summary>A design view holding the items, the first one open in its editor.</summary>
    Private Shared Function DesignView(ParamArray items() As TestItem) As UDesignView
        Dim view As New UDesignView
        view.TestItems = New TestItemCollection
        For Each item As TestItem In items
            view.TestItems.Add(item)
        Next
        view.CurrentDataItemIndex = 0
        Dim editor As New UItemSectionTitle
        editor.SetValues(items(0))
        editor.IsChanged = False
        view.CurrentUTestItem = editor
        Return view
    End Function

    Private Shared Function Run(target As Object, method As String, ParamArray args() As Object) As Object
        Return target.GetType.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

    ''' <summary>Runs the action, closing every modal window (the message boxes) it opens.</summary>
    Private Shared Sub ClosingMessages(action As Action)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each modalForm As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList
                                           modalForm.Close()
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
    End Sub

    <Fact>
    Public Sub ReplaceAllChangesEveryOccurrenceAndNothingElse()
        Dim view As UDesignView = DesignView(Title("cat and Cat"), Title("concat, cat."), Title("no match"))
        view.TestItems(1).IsActive = False
        Using form As New FormFindReplace
            AddHandler form.OnReplaceAll, Sub(sender, e) Run(view, "OnReplaceAll", sender, e)
            form.Show()
            form.TextBoxFind.Text = "cat"
            form.TextBoxReplace.Text = "dog"
            form.CheckBoxMatchCase.Checked = True
            form.CheckBoxMatchWord.Checked = True
            form.ComboBoxLookWhere.SelectedIndex = 3
            ClosingMessages(Sub() form.ButtonReplaceAll.PerformClick())
        End Using

        Assert.Equal("dog and Cat", view.TestItems(0).TextString1)
        Assert.Equal("concat, dog.", view.TestItems(1).TextString1)
        Assert.Equal("no match", view.TestItems(2).TextString1)
        Assert.Contains("dog and Cat", view.CurrentUTestItem.GetAllTextBoxes()(0).Text)
    End Sub

    <Fact>
    Public Sub ReplaceChangesTheTextFindNextSelected()
        Dim view As UDesignView = DesignView(Title("a cat here"), Title("no match"))
        Run(view, "FindNext", "cat", 3, RichTextBoxFinds.None)
        Run(view, "Replace", "dog")
        Assert.Equal("a dog here", view.CurrentUTestItem.GetAllTextBoxes()(0).Text)
    End Sub

    <Fact>
    Public Sub RandomizingRaisesBothVersionCountersOnce()
        Workspace.NewTest()
        Dim test As TestDoc = Workspace.CurrentTest
        ' PerformRandomization raises the design view's counter, then asks the main window.
        test.MyDesignView.CurrentTestVersion += 1
        Workspace.IncrementTestVersionAfterRandomization()
        Assert.Equal(2, test.MyDesignView.CurrentTestVersion)
        Assert.Equal(2, test.MyProperties.CurrentTestVersion)
    End Sub

    <Fact>
    Public Sub SpellingChangeAllReachesTheItemInTheEditorAndTheOthersWithNoExtraLine()
        Dim view As New UDesignView
        view.CreateControl() ' as on its page in the window, where the editor is made as it joins the view
        ' The first item, open in the editor, ends in an empty line (as Change All used to leave one).
        For Each text As String In {"Teh start" & vbLf, "middle", "Teh end, Teh"}
            view.TestItems.Add(New ItemMultipleChoice With {.TextString1 = text, .TextRtf1 = Rtf(text)})
        Next
        view.RadResetGridView()
        view.MoveTo(0)
        Dim checker As Keyoti.RapidSpell.RapidSpellChecker = Workspace.MySpellChecker.RapidSpellChecker
        ' The check has stopped on the first bad word, selected in the open item's text box.
        checker.Check(view.TestItems(0).TextString1)
        Assert.Equal("Teh", checker.NextBadWord().Word)
        Dim questionBox As MyAytRichTextBox = view.CurrentUTestItem.GetAllTextBoxes()(0)
        view.GetType.GetField("m_currentSpellCheckTextBox", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(view, questionBox)
        DirectCast(view.CurrentUTestItem, UTextItem).RichTextBoxGotFocus(questionBox, EventArgs.Empty)
        questionBox.Select(0, 3)

        Using form As New FormSpelling("Teh")
            AddHandler form.OnChangeAll, Sub(sender, e) Run(view, "OnChangeAll", sender, e)
            form.Show()
            form.TextBoxChangeTo.Text = "The"
            ClosingMessages(Sub() form.ButtonChangeAll.PerformClick())
        End Using

        Assert.Equal({"The start" & vbLf, "middle", "The end, The"}, view.TestItems.Select(Function(item) item.TextString1).ToArray)
        Assert.Equal("The start" & vbLf, view.CurrentUTestItem.GetAllTextBoxes()(0).Text)
        For Each item As TestItem In view.TestItems
            Using box As New MyAytRichTextBox With {.Rtf = item.TextRtf1}
                Assert.Equal(item.TextString1, box.Text)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub FontChangeReachesEveryItem()
        ' The answer is two paragraphs, a word of the first bold.
        Dim answer As String = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil DejaVu Sans;}}\pard\f0\fs24 It is \b so\b0 .\par Because.\par}"
        Dim question As New ItemLongAnswer With {.TextString1 = "Why?", .TextRtf1 = Rtf("Why?"), .TextString2 = "It is so." & vbLf & "Because.", .TextRtf2 = answer}
        Dim view As UDesignView = DesignView(Title("One"), question, Title("Two"))
        Dim fonts As DefaultFonts = CType(Workspace.AppSettings.MyDefaultFonts.Clone, DefaultFonts)
        fonts.Questions.Font = New Font("DejaVu Serif", 20)
        fonts.SectionTitles.Font = New Font(FontFamily.GenericSansSerif, 20)

        Dim newFonts As DefaultFonts
        Using form As New FormGlobalFont With {.CurrentDefaultFonts = fonts}
            form.Show()
            ' Questions and section titles: their size is applied to the test, and the questions' face.
            For Each part As Integer In {3, 6}
                form.ListBoxParts.SelectedIndex = part
                form.CheckBoxSize.Checked = True
                form.CheckBoxFace.Checked = (part = 3)
            Next
            form.ButtonOk.PerformClick()
            newFonts = form.NewDefaultFonts
        End Using
        Run(view, "ApplyFontChanges", newFonts)

        For Each rtfText As String In {view.TestItems(0).TextRtf1, question.TextRtf1, question.TextRtf2, view.TestItems(2).TextRtf1}
            Using box As New MyAytRichTextBox With {.Rtf = rtfText}
                Assert.NotEqual(String.Empty, box.Text)
                For i As Integer = 0 To box.TextLength - 1
                    box.Select(i, 1)
                    Assert.Equal(20.0F, box.SelectionFont.SizeInPoints)
                Next
            End Using
        Next
        Using box As New MyAytRichTextBox With {.Rtf = question.TextRtf2}
            Assert.Equal("It is so." & vbLf & "Because.", box.Text)
            box.Select(6, 2)
            Assert.True(box.SelectionFont.Bold)
            Assert.Equal("DejaVu Serif", box.SelectionFont.Name)
            box.Select(0, 5)
            Assert.False(box.SelectionFont.Bold)
        End Using
    End Sub

    <Fact>
    Public Sub ColourChangeWordByWordReachesEveryWord()
        Dim red As String = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil DejaVu Sans;}}{\colortbl ;\red255\green0\blue0;}\pard\f0\fs24\cf1 Red words here\par}"
        Dim view As UDesignView = DesignView(New ItemSectionTitle With {.TextString1 = "Red words here", .TextRtf1 = red}, Title("Two"), Title("Three"))
        Dim fonts As DefaultFonts = CType(Workspace.AppSettings.MyDefaultFonts.Clone, DefaultFonts)
        fonts.SectionTitles.Color = Color.Green
        Dim newFonts As DefaultFonts
        Using form As New FormGlobalFont With {.CurrentDefaultFonts = fonts}
            form.Show()
            form.ListBoxParts.SelectedIndex = 6 ' section titles: only their colour is applied
            form.CheckBoxColor.Checked = True
            form.ButtonOk.PerformClick()
            newFonts = form.NewDefaultFonts
        End Using
        ' Options, Language, text processing Alternate I
        MyGlobalVariables.AlternateTextProcessing = AlternateTextProcessingEnumeration.WordsInRichText
        Try
            Run(view, "ApplyFontChanges", newFonts)
        Finally
            MyGlobalVariables.AlternateTextProcessing = AlternateTextProcessingEnumeration.CharacterByCharacterProcessing
        End Try

        Using box As New MyAytRichTextBox With {.Rtf = view.TestItems(0).TextRtf1}
            Assert.Equal("Red words here", box.Text.TrimEnd)
            For i As Integer = 0 To 13
                box.Select(i, 1)
                Assert.Equal(Color.Green.ToArgb, box.SelectionColor.ToArgb)
            Next
        End Using
    End Sub

End Class
