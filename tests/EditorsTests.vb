Imports System.Reflection

''' <summary>
''' The editors share the main window's settings, so these tests run alone.
''' </summary>
<Xunit.CollectionDefinition("Editors", DisableParallelization:=True)>
Public Class EditorsCollection
End Class

''' <summary>
''' Each editor loads an item as the design view's ShowItem does (SetValues, then PostLoad), its
''' fields are edited as the user would, and a new item of the same kind reads them back through its
''' own Update, as UpdateCurrentUTestItem does.
''' </summary>
<Xunit.Collection("Editors")>
Public Class EditorsTests

    Private Shared Function Prepared(Of T As TestItem)(item As T) As T
        ' Gives the item text and element fonts and colours, plus question text with matching RTF,
        ' so each editor has formatted text to load.
        Using font As New Font(FontFamily.GenericSansSerif, 10)
            item.ChangeTextFontAndColor(font, Color.Black)
            item.ChangeElementFontAndColor(font, Color.Navy)
        End Using
        item.TextString1 = "Question"
        Using box As New RichTextBox With {.Text = "Question"}
            item.TextRtf1 = box.Rtf
        End Using
        Return item
    End Function

    Private Shared Function RoundTrip(Of T As TestItem)(item As T, editor As UTestItem, edit As Action) As T
        editor.SetValues(item)
        editor.PostLoad()
        edit()
        ' A new instance of T, made through its parameterless constructor, is filled only by
        ' Update. Anything the assertions see must therefore have passed through the editor, not
        ' been left over from the input item.
        Dim result As T = CType(Activator.CreateInstance(GetType(T)), T)
        result.Update(editor)
        Return result
    End Function

    Private Shared Sub Run(target As Object, method As String)
        ' Calls a non-public handler by name, with the target as sender and EventArgs.Empty. A
        ' misspelt name makes GetMethod return Nothing, and the Invoke then throws.
        target.GetType.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {target, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The texts without the line end the rich text box may add when it reads RTF back.
    ''' </summary>
    Private Shared Function Texts(entries As IEnumerable(Of ChoiceItem)) As String()
        Return entries.Select(Function(entry) entry.TextString.TrimEnd).ToArray
    End Function

    <Fact>
    Public Sub RowEditorsHandBackTheirRows()
        Dim list As ItemList = Prepared(New ItemList)
        list.ListItems.Add(New ChoiceItem With {.TextString = "red"})
        list.ListItems.Add(New ChoiceItem With {.TextString = "blue"})
        Using editor As New UItemList
            ' The second row's text box is changed from blue to green, so red and green come back.
            Dim result As ItemList = RoundTrip(list, editor, Sub() editor.ArrayItemsTextBox(1).Text = "green")
            Assert.Equal({"red", "green"}, Texts(result.ListItems))
            Assert.Equal("Question", result.TextString1.TrimEnd)
        End Using

        Dim statements As ItemStatements = Prepared(New ItemStatements)
        statements.StatementItems.Add(New StatementItem With {.TextString = "Water is wet"})
        statements.StatementItems.Add(New StatementItem With {.TextString = "Fire is cold", .IsFalse = True})
        Using editor As New UItemStatements
            ' Ticking False on the first statement, when the second is already false, makes every
            ' statement false.
            Dim result As ItemStatements = RoundTrip(statements, editor, Sub() editor.ArrayButtonFalse(0).IsChecked = True)
            Assert.Equal({"Water is wet", "Fire is cold"}, result.StatementItems.Select(Function(s) s.TextString).ToArray)
            Assert.True(result.StatementItems.All(Function(s) s.IsFalse))
        End Using

        Dim checklist As ItemChecklist = Prepared(New ItemChecklist)
        checklist.ChecklistItems.Add(New ChecklistItem With {.TextString = "Oak", .IsChecked = True})
        checklist.ChecklistItems.Add(New ChecklistItem With {.TextString = "Rose"})
        Using editor As New UItemChecklist
            ' The second row is emptied, so only the first comes back.
            Dim result As ItemChecklist = RoundTrip(checklist, editor, Sub() editor.ArrayItemsTextBox(1).Clear())
            Assert.Equal("Oak", result.ChecklistItems.Single.TextString)
            Assert.True(result.ChecklistItems.Single.IsChecked)
        End Using

        Dim multiPart As ItemMultiPart = Prepared(New ItemMultiPart)
        multiPart.MultiPartItems.Add(New MultiPartItem With {.TextQuestionString = "Part a", .TextAnswerString = "a", .ExtraLines = 1, .Marks = 0.5D})
        Using editor As New UItemMultiPart
            ' Marks change from 0.5 to 2 and keep together is unticked, while ExtraLines stays at
            ' 1. CDec lets ExtraLines sit in the same Decimal array as the marks.
            Dim result As ItemMultiPart = RoundTrip(multiPart, editor,
                Sub()
                    editor.ArraySpinEditorMarks(0).Value = 2D
                    editor.ArrayCheckBoxKeepTogether(0).Checked = False
                End Sub)
            Dim part As MultiPartItem = result.MultiPartItems.Single
            Assert.Equal({"Part a", "a"}, {part.TextQuestionString, part.TextAnswerString})
            Assert.Equal({1D, 2D}, {CDec(part.ExtraLines), part.Marks})
            Assert.False(part.KeepTogether)
        End Using
    End Sub

    ''' <summary>
    ''' Matches are edited, then the right entries are shuffled: every left entry keeps its partner.
    ''' </summary>
    <Fact>
    Public Sub MatchingHandsBackItsPairsAndRandomizeKeepsThem()
        Dim matching As ItemMatching = Prepared(New ItemMatching)
        Dim rights As String() = {"meow", "woof", "moo"}
        For Each left As String In {"cat", "dog", "cow"}
            ' Each right entry is added before its left one, so LeftMatchItems.Count is 0, 1 and 2
            ' in turn. This pairs cat with meow and index 1, dog with woof and index 2, and cow
            ' with moo and index 3.
            matching.RightMatchItems.Add(New ChoiceItem With {.TextString = rights(matching.LeftMatchItems.Count)})
            matching.LeftMatchItems.Add(New ChoiceItem With {.TextString = left})
            matching.MatchIndexes.Add(New MatchIndex With {.Index = CStr(matching.MatchIndexes.Count + 1)})
        Next
        Using editor As New UItemMatching
            Dim result As ItemMatching = RoundTrip(matching, editor,
                Sub()
                    ' The first two right texts and the first two indexes are both swapped. Cat's
                    ' index 2 then points at the second right entry, meow, and dog's index 1
                    ' points at woof, so the pairs stay as they began.
                    editor.ArrayMatchTextBox(0).Text = "woof"
                    editor.ArrayMatchTextBox(1).Text = "meow"
                    editor.ArrayMatchIndexTextBox(0).Text = "2"
                    editor.ArrayMatchIndexTextBox(1).Text = "1"
                    Run(editor, "ButtonRandomize_Click")
                End Sub)
            Assert.Equal({"cat", "dog", "cow"}, Texts(result.LeftMatchItems))
            ' Each index is a 1-based number held as text. It is turned back into the right entry
            ' it names, so the partners are checked after the shuffle, whatever order it left.
            Dim partners As String() = result.MatchIndexes.Select(Function(m) result.RightMatchItems(CInt(m.Index) - 1).TextString.TrimEnd).ToArray
            Assert.Equal({"meow", "woof", "moo"}, partners)
        End Using
    End Sub

    <Fact>
    Public Sub TrueFalseAndPageBreakHandBackTheirChoice()
        Using editor As New UItemTrueFalse
            Dim result As ItemTrueFalse = RoundTrip(Prepared(New ItemTrueFalse), editor,
                Sub()
                    editor.CheckBoxFalse.Checked = True
                    editor.TextChoice2.Text = "Not true"
                End Sub)
            ' Ticking False on a fresh item gives the choices keys False and True, and the second
            ' choice takes the typed text.
            Assert.Equal({False, True}, result.Choices.Select(Function(c) c.SelectedKey).ToArray)
            Assert.Equal("Not true", result.Choices(1).TextString)
            ' Ticking the other choice clears the first.
            editor.CheckBoxTrue.Checked = True
            ' The same result is updated again in place from the editor's new state.
            result.Update(editor)
            Assert.Equal({True, False}, result.Choices.Select(Function(c) c.SelectedKey).ToArray)
        End Using

        Using editor As New UItemPageBreak
            ' The item starts with two columns. Ticking the 1-column box gives Columns 1 and
            ' leaves the 2-column box unticked.
            Dim result As ItemPageBreak = RoundTrip(New ItemPageBreak With {.Columns = 2}, editor, Sub() editor.CheckBox1Column.IsChecked = True)
            Assert.Equal(1, result.Columns)
            Assert.False(editor.CheckBox2Column.IsChecked)
        End Using
    End Sub

    ''' <summary>
    ''' A title row spans the table; the cells of the answer column are answers, numbered in order.
    ''' </summary>
    <Fact>
    Public Sub TableQuestionHandsBackItsCellsAndAnswers()
        Dim table As ItemTableQuestion = Prepared(New ItemTableQuestion)
        table.Columns.Add(New TableDataColumn With {.Name = "Word", .PercentWidth = 50, .Identifier = "c1"})
        table.Columns.Add(New TableDataColumn With {.Name = "Meaning", .PercentWidth = 50, .Identifier = "c2", .IsAnswerColumn = True})
        ' Two columns, with one title row and one plain row, give three cells, because the title
        ' row has a single cell. The answer cell in the Meaning column starts empty.
        table.Rows.Add(New TableDataRow With {.Name = "Title", .Identifier = "r1", .IsTitleRow = True})
        table.Rows.Add(New TableDataRow With {.Name = "Row", .Identifier = "r2"})
        table.Cells.Add(New TableDataCell With {.Text = "Words", .RowIdentifier = "r1", .ColumnIdentifier = "c1", .IsTitleRowCell = True})
        table.Cells.Add(New TableDataCell With {.Text = "big", .RowIndex = 1, .RowIdentifier = "r2", .ColumnIdentifier = "c1"})
        table.Cells.Add(New TableDataCell With {.Text = "", .RowIndex = 1, .ColumnIndex = 1, .RowIdentifier = "r2", .ColumnIdentifier = "c2", .IsAnswer = True})
        Using editor As New UItemTableQuestion
            Dim result As ItemTableQuestion = RoundTrip(table, editor, Sub() editor.ArrayTableCells(2).TextBox1.Text = "large")
            Assert.Equal(3, editor.ArrayTableCells.Count)
            Assert.Equal({"Words", "big", "large"}, result.Cells.Select(Function(c) c.Text).ToArray)
            ' Only the answer cell is numbered, as answer 1, and its text is the one entry in
            ' ListItems.
            Assert.Equal({0, 0, 1}, result.Cells.Select(Function(c) c.AnswerNumber).ToArray)
            Assert.Equal({"large"}, Texts(result.ListItems))
        End Using
        Using editor As New UItemTableQuestion
            ' An item with no columns, rows or cells loads as a two-by-two table of four cells.
            editor.SetValues(Prepared(New ItemTableQuestion))
            Assert.Equal({2, 2, 4}, {editor.DataColumns.Count, editor.DataRows.Count, editor.DataCells.Count})
        End Using
    End Sub

    <Fact>
    Public Sub DialogsHandBackWhatWasChosen()
        Using form As New FormTableEdit(False)
            form.Columns.Add(New TableDataColumn With {.Name = "A", .IsAnswerColumn = True})
            form.Rows.Add(New TableDataRow With {.Name = "R"})
            Run(form, "FormTableEdit_Load")
            ' After Load, one column is added, named Column 2, and one row is added. Two removals
            ' still leave R, so the table keeps at least one row. OK then hands back the columns
            ' numbered 0 and 1, with the dialog result OK.
            Run(form, "ButtonAddColumn_Click")
            Run(form, "ButtonAddRow_Click")
            Run(form, "ButtonRemoveRow_Click")
            Run(form, "ButtonRemoveRow_Click")
            Run(form, "ButtonOk_Click")
            Assert.Equal({"A", "Column 2"}, form.Columns.Select(Function(c) c.Name).ToArray)
            Assert.Equal({0, 1}, form.Columns.Select(Function(c) c.Index).ToArray)
            Assert.False(form.Columns(0).IsAnswerColumn)
            Assert.Equal("R", form.Rows.Single.Name)
            Assert.Equal(DialogResult.OK, form.DialogResult)
        End Using

        Using form As New FormFontEditor With {.MyFont = New Font(FontFamily.GenericSansSerif, 12)}
            ' Ticking bold after Load gives a bold font at the same size of 12.
            Run(form, "FormFontEditor_Load")
            form.CheckBoxBold.Checked = True
            Run(form, "ButtonOk_Click")
            Assert.True(form.MyFont.Bold)
            Assert.Equal(12.0F, form.MyFont.Size)
        End Using
    End Sub

    ''' <summary>
    ''' A row loaded from stored RTF reads back without an added line (Mono's box reads a final \par
    ''' as one more line), so saving and opening a test again keeps its text.
    ''' </summary>
    <Fact>
    Public Sub RowTextKeepsItsLinesThroughRoundTrips()
        Dim list As ItemList = Prepared(New ItemList)
        ' The row's RTF comes from a box holding red, as a stored test would have it.
        Using box As New RichTextBox With {.Text = "red"}
            list.ListItems.Add(New ChoiceItem With {.TextString = "red", .TextRtf = box.Rtf})
        End Using
        ' Two round trips with no edits, each through a new editor, must still give exactly red.
        ' No TrimEnd is used here, unlike the other checks.
        For i As Integer = 1 To 2
            Using editor As New UItemList
                list = RoundTrip(list, editor, Sub()
                                               End Sub)
            End Using
        Next
        Assert.Equal("red", list.ListItems.Single.TextString)
    End Sub

    ''' <summary>Typing keeps the question as typed, and a picked word becomes a numbered blank.</summary>
    <Fact>
    Public Sub FillBlankTakesTypingAndPicksAWord()
        Using editor As New UItemFillBlank
            editor.SetValues(Prepared(New ItemFillBlank))
            editor.PostLoad()
            editor.TextQuestion.Text = "The cat sat."
            ' Position 5 falls inside cat, so RemoveWords takes that word. The question shows the
            ' numbered blank and the answer shows the word after the same number.
            editor.TextQuestion.Select(5, 0)
            editor.GetType.GetMethod("RemoveWords", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(editor, Nothing)
            Assert.Equal("The [1]___ sat.", editor.TextQuestion.Text)
            Assert.Equal("The [1]cat sat.", editor.TextAnswer.Text)
        End Using
    End Sub

    ''' <summary>The last word of the text becomes a blank whole, and Ctrl+double-click gives it back.</summary>
    <Fact>
    Public Sub FillBlankTakesAndReturnsTheLastWord()
        Using editor As New UItemFillBlank
            editor.SetValues(Prepared(New ItemFillBlank))
            editor.PostLoad()
            editor.TextQuestion.Text = "The cat sat"
            ' Position 9 falls inside sat, the last word with nothing after it, and the whole word
            ' is taken.
            editor.TextQuestion.Select(9, 0)
            editor.GetType.GetMethod("RemoveWords", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(editor, Nothing)
            Assert.Equal("The cat [1]___", editor.TextQuestion.Text)
            Assert.Equal("The cat [1]sat", editor.TextAnswer.Text)
            ' Position 9 now falls inside the [1] marker of the blank, and ReturnWords puts sat
            ' back.
            editor.TextQuestion.Select(9, 0)
            editor.GetType.GetMethod("ReturnWords", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(editor, Nothing)
            Assert.Equal("The cat sat", editor.TextQuestion.Text)
        End Using
    End Sub

    ''' <summary>
    ''' A choice picture made larger in the picture editor (the shipped clipart listed, so no warning
    ''' stops it) keeps its original, unscaled picture.
    ''' </summary>
    <Fact>
    Public Sub ChoicePictureKeepsItsOriginal()
        ' At 96 dpi, the 200 by 100 picture grows to 300 wide and keeps its shape, giving 300 by
        ' 150. The original must stay 200 by 100.
        Dim picture As New Bitmap(200, 100)
        picture.SetResolution(96, 96)
        Dim item As ItemMultipleChoice = Prepared(New ItemMultipleChoice)
        item.Choices.Add(New ChoiceItem With {.TextString = "a", .Image = picture, .OriginalImage = picture})
        Dim folders = Global.ZallaLor.RalleFen.My.MyProject.Forms.RadFormWorkspace.AppSettings.MyDefaultFolders
        Dim oldFolder As String = folders.ClipartFolder
        ' The clipart folder points at the Clipart folder next to the tests, so the picture editor
        ' lists clipart. The shared setting is put back in the Finally block.
        folders.ClipartFolder = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Clipart")
        Dim opening, resized As Boolean
        Try
            Using editor As New UItemMultipleChoice, timer As New Timer With {.Interval = 100}
                AddHandler timer.Tick, Sub()
                                           Dim pictures = Application.OpenForms.OfType(Of DesignElements.FormPictureEditor).FirstOrDefault
                                           Dim sizeDialog = Application.OpenForms.OfType(Of FormImageResize).FirstOrDefault
                                           ' The steps run in order across ticks. Once clipart is
                                           ' listed, Edit is clicked once. When the size dialog
                                           ' appears, its width is set to 300 and it is accepted.
                                           ' After that, the picture editor is closed with OK. A
                                           ' tick that finds none of these waits.
                                           If sizeDialog IsNot Nothing Then
                                               sizeDialog.NumericUpDownWidth.Value = 300
                                               resized = True
                                               sizeDialog.ButtonOk.PerformClick()
                                           ElseIf pictures Is Nothing OrElse pictures.ListViewClipart.Items.Count = 0 Then
                                           ElseIf resized Then
                                               pictures.RadButtonOK.PerformClick()
                                           ElseIf Not opening Then
                                               opening = True
                                               ' BeginInvoke lets this tick return before the size
                                               ' dialog opens, so the timer keeps ticking and can
                                               ' answer that dialog.
                                               pictures.BeginInvoke(New Action(Sub() pictures.RadButtonElementEdit.PerformClick()))
                                           End If
                                       End Sub
                editor.SetValues(item)
                editor.PostLoad()
                timer.Start()
                ' The picture button opens the picture editor, and the timer drives it to close.
                ' The asserts below then read the choice's scaled and original pictures.
                editor.ArrayButtonPicture(0).PerformClick()
                Assert.Equal(New Size(300, 150), editor.ChoiceImages(0).Image.Size)
                Assert.Equal(New Size(200, 100), editor.ChoiceImages(0).OriginalImage.Size)
            End Using
        Finally
            folders.ClipartFolder = oldFolder
        End Try
    End Sub

End Class
