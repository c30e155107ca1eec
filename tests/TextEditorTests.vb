''' <summary>
''' The editor shares the main window's settings, so these tests run alone.
''' </summary>
<Xunit.CollectionDefinition("Text editor", DisableParallelization:=True)>
Public Class TextEditorCollection
End Class

''' <summary>
''' Each test opens a text in FormTextEditor through an item editor's EditRtfText, works the editor
''' as the user would once its text has loaded, and looks at what comes back to the text box.
''' </summary>
<Xunit.Collection("Text editor")>
Public Class TextEditorTests

    ''' <summary>
    ''' Runs EditRtfText on the box; a timer does the work in the editor once its text is there, and
    ''' another chooses "±" in Quick Symbols whenever that dialog is open (a timer does not tick
    ''' while its own Tick runs, and the work runs in one).
    ''' </summary>
    Private Shared Function Edit(box As MyAytRichTextBox, work As Action(Of FormTextEditor)) As Boolean
        Dim started As Boolean
        Dim failure As Exception = Nothing
        Dim confirmed As Boolean
        Using editorTimer As New Timer With {.Interval = 50}, symbolsTimer As New Timer With {.Interval = 50}
            AddHandler symbolsTimer.Tick, Sub()
                                              Dim symbols As FormSymbols = Application.OpenForms.OfType(Of FormSymbols).FirstOrDefault
                                              If symbols Is Nothing Then Return
                                              symbols.RadTextBoxSelection.Text = "±"
                                              symbols.RadButtonOk.PerformClick()
                                          End Sub
            AddHandler editorTimer.Tick, Sub()
                                             Dim editor As FormTextEditor = Application.OpenForms.OfType(Of FormTextEditor).FirstOrDefault
                                             If started OrElse editor Is Nothing OrElse editor.AytRichTextBox1.TextLength = 0 Then Return
                                             started = True
                                             Try
                                                 work(editor)
                                             Catch ex As Exception
                                                 failure = ex
                                                 editor.Close()
                                             End Try
                                         End Sub
            editorTimer.Start()
            symbolsTimer.Start()
            Using item As New UItemSectionTitle
                confirmed = item.EditRtfText(box)
            End Using
        End Using
        If failure IsNot Nothing Then Throw failure
        Return confirmed
    End Function

    <Fact>
    Public Sub BoldReachesTheRtfHandedBack()
        Dim box As New MyAytRichTextBox With {.Text = "Hello world"}
        Dim confirmed As Boolean = Edit(box, Sub(editor)
                                                 editor.AytRichTextBox1.Select(0, 5)
                                                 editor.CommandBarButtonBold.PerformClick()
                                                 editor.ButtonOk.PerformClick()
                                             End Sub)
        Assert.True(confirmed)
        ' The rich text box of Mono ends the RTF it reads with a paragraph mark.
        Assert.StartsWith("Hello world", box.Text)
        box.Select(0, 5)
        Assert.True(box.SelectionFont.Bold)
        box.Select(6, 5)
        Assert.False(box.SelectionFont.Bold)
    End Sub

    <Fact>
    Public Sub StylesAddUpOnAWordChosenWithTheMouseAndAMixedSelectionKeepsThem()
        Dim box As New MyAytRichTextBox With {.Text = "Find the area of this circle now." & vbLf & "Delta"}
        Edit(box, Sub(editor)
                      ' a double click on "area", as the user chooses a word
                      Dim text As RichTextBox = editor.AytRichTextBox1
                      Dim place As Point = text.GetPositionFromCharIndex(10)
                      For Each handler As String In {"OnMouseDown", "OnMouseUp", "OnMouseDown", "OnMouseUp"}
                          GetType(Control).GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                              Invoke(text, New Object() {New MouseEventArgs(MouseButtons.Left, 1, place.X + 2, place.Y + 2, 0)})
                      Next
                      Assert.Equal("area ", text.SelectedText)
                      editor.CommandBarButtonBold.PerformClick()
                      editor.CommandBarButtonItalic.PerformClick()
                      ' "circle" in another face and size, all of the text made italic, then "the area" underlined
                      text.Select(22, 6)
                      editor.CommandBarDropDownListFonts.Text = "DejaVu Serif"
                      editor.CommandBarDropDownListFontSize.Text = "24"
                      text.Select(34, 5)
                      editor.CommandBarDropDownListFonts.Text = "DejaVu Sans Mono"
                      text.Select(0, 4)
                      editor.CommandBarButtonSelectAll.PerformClick()
                      editor.CommandBarButtonItalic.PerformClick()
                      ' the box lays out the text after "circle" after it, so it draws it
                      Assert.True(text.GetPositionFromCharIndex(32).X > text.GetPositionFromCharIndex(27).X)
                      text.Select(5, 8)
                      editor.CommandBarButtonUnderline.PerformClick()
                      editor.ButtonOk.PerformClick()
                  End Sub)
        box.Select(9, 4)
        Assert.Equal(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline, box.SelectionFont.Style)
        box.Select(5, 3)
        Assert.Equal(FontStyle.Italic Or FontStyle.Underline, box.SelectionFont.Style)
        For Each word As Integer() In {({0, 4}), ({14, 8}), ({22, 6})}
            box.Select(word(0), word(1))
            Assert.Equal(FontStyle.Italic, box.SelectionFont.Style)
        Next
        Assert.Equal({"DejaVu Serif", "24"}, {box.SelectionFont.Name, box.SelectionFont.Size.ToString})
        box.Select(34, 1)
        Assert.Equal({"DejaVu Sans Mono", "Italic"}, {box.SelectionFont.Name, box.SelectionFont.Style.ToString})
    End Sub

    <Fact>
    Public Sub CancelHandsBackNothing()
        Dim box As New MyAytRichTextBox With {.Text = "Hello world"}
        Dim rtf As String = box.Rtf
        Dim confirmed As Boolean = Edit(box, Sub(editor)
                                                 editor.AytRichTextBox1.SelectAll()
                                                 editor.CommandBarButtonItalic.PerformClick()
                                                 editor.AytRichTextBox1.SelectedText = "Goodbye"
                                                 editor.ButtonCancel.PerformClick()
                                             End Sub)
        Assert.False(confirmed)
        Assert.Equal(rtf, box.Rtf)
    End Sub

    <Fact>
    Public Sub ChosenSymbolLandsInTheText()
        Dim box As New MyAytRichTextBox With {.Text = "x = 1"}
        Dim confirmed As Boolean = Edit(box, Sub(editor)
                                                 editor.AytRichTextBox1.Select(2, 1)
                                                 editor.CommandBarButtonSymbols.PerformClick()
                                                 editor.ButtonOk.PerformClick()
                                             End Sub)
        Assert.True(confirmed)
        Assert.StartsWith("x ± 1", box.Text)
    End Sub

    ''' <summary>Add Hidden Text opens on the selected words in braces, and OK puts them back so.</summary>
    <Fact>
    Public Sub HiddenTextWrapsTheSelectedWords()
        Dim seen As String = Nothing
        Using box As New MyAytRichTextBox With {.Text = "Read chapter 7 now"}, timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       Dim dialog As FormHiddenText = Application.OpenForms.OfType(Of FormHiddenText).FirstOrDefault
                                       If dialog Is Nothing Then Return
                                       timer.Stop()
                                       seen = dialog.RichTextBox1.Text
                                       dialog.ButtonOk.PerformClick()
                                   End Sub
            timer.Start()
            box.Select(5, 9)
            Using item As New UItemSectionTitle
                item.AddHiddenText(box)
            End Using
            Assert.Equal("{{chapter 7}}", seen)
            Assert.StartsWith("Read {{chapter 7}} now", box.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SymbolsAndHiddenTextSurviveTheRtf()
        ' Mono's RichTextBox writes characters above 255, and braces after them, wrongly.
        Const text As String = "Is {{pi}} π → café?"
        Using box As New MyAytRichTextBox With {.Text = text}, copy As New RichTextBox
            copy.Rtf = box.Rtf
            Assert.StartsWith(text, copy.Text)
            copy.Rtf = MonoRichTextBox.WithTextEscaped(DirectCast(box, RichTextBox).Rtf, box.Text)
            Assert.StartsWith(text, copy.Text)
        End Using
    End Sub

End Class
