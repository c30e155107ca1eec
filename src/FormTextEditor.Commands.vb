Imports System.ComponentModel
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

''' <summary>
''' The editor's commands. Each works on the selection of AytRichTextBox1 (or on the caret font
''' when nothing is selected) and then brings the command bar in line with the selection.
''' m_blockEvents is True while the code itself sets the buttons and lists, so their change
''' handlers do not apply anything to the text.
''' </summary>
Partial Public Class FormTextEditor

    Private WithEvents m_findReplace As FormFindReplace
    ''' <summary>
    ''' Set when a KeyDown ran a command, so the character of that key is not typed; cleared on
    ''' KeyUp.
    ''' </summary>
    Private m_keyHandled As Boolean

#Region " Setup "

    Private Sub AddCommandBarOptionsScreenTipsAndShortcuts()
        ' The shortcuts named here are handled in the KeyDown handlers below or by the text box
        ' itself (Ctrl+X, Ctrl+C, Ctrl+V, Ctrl+Z, Ctrl+Y, Ctrl+A).
        AddScreenTip(CommandBarButtonCut, "Cut (Ctrl+X)", "Remove the selection and put it on the Clipboard.")
        AddScreenTip(CommandBarButtonCopy, "Copy (Ctrl+C)", "Put a copy of the selection on the Clipboard.")
        AddScreenTip(CommandBarDropDownButtonPaste, "Paste", "Paste the Clipboard text with its formatting (Ctrl+V) or as plain text (Ctrl+Shift+V).")
        AddScreenTip(CommandBarDropDownListFonts, "Font", "Change the font of the selection.")
        AddScreenTip(CommandBarDropDownListFontSize, "Font Size", "Change the font size of the selection.")
        AddScreenTip(CommandBarButtonBold, "Bold (Ctrl+B)", "Make the selection bold.")
        AddScreenTip(CommandBarButtonItalic, "Italic (Ctrl+I)", "Make the selection italic.")
        AddScreenTip(CommandBarButtonUnderline, "Underline (Ctrl+U)", "Underline the selection.")
        AddScreenTip(CommandBarButtonStrikeThrough, "Strikethrough", "Draw a line through the selection.")
        AddScreenTip(CommandBarButtonSubscript, "Subscript (Ctrl+=)", "Make the selection small letters below the line.")
        AddScreenTip(CommandBarButtonSuperscript, "Superscript (Ctrl+Shift+=)", "Make the selection small letters above the line.")
        AddScreenTip(CommandBarButtonClearFormatting, "Clear Formatting (Ctrl+Space)", "Take all formatting off the selection.")
        AddScreenTip(CommandBarButtonColor, "Font Color", "Change the color of the selection.")
        AddScreenTip(CommandBarButtonUndo, "Undo (Ctrl+Z)", "Undo the last change.")
        AddScreenTip(CommandBarButtonRedo, "Redo (Ctrl+Y)", "Redo the last change undone.")
        AddScreenTip(CommandBarButtonBullets, "Bullets", "Start or end a bulleted list.")
        AddScreenTip(CommandBarButtonDecreaseIndent, "Decrease Indent", "Move the paragraph closer to the margin.")
        AddScreenTip(CommandBarButtonIncreaseIndent, "Increase Indent", "Move the paragraph farther from the margin.")
        AddScreenTip(CommandBarToggleButtonHangingIndent, "Hanging Indent", "Indent every line of the paragraph but the first.")
        AddScreenTip(CommandBarButtonAlignLeft, "Align Left (Ctrl+L)", "Align the paragraph with the left margin.")
        AddScreenTip(CommandBarButtonAlignCenter, "Center (Ctrl+E)", "Center the paragraph.")
        AddScreenTip(CommandBarButtonAlignRight, "Align Right (Ctrl+R)", "Align the paragraph with the right margin.")
        AddScreenTip(CommandBarButtonSymbols, "Quick Symbols", "Insert symbols that are not on the keyboard.")
        AddScreenTip(CommandBarButtonCharacterMap, "Character Map", "Open the system Character Map to copy any character of any font.")
        AddScreenTip(CommandBarButtonHiddenText, "Hidden Text (Ctrl+H)", "Add text that shows in the solution but not on the test document.")
        AddScreenTip(CommandBarButtonSpellCheck, "Spelling (F7)", "Check the spelling of the text.")
        AddScreenTip(CommandBarButtonThesaurus, "Thesaurus (Shift+F7)", "Look up words with a similar meaning to the word at the cursor.")
        AddScreenTip(CommandBarButtonSelectAll, "Select All (Ctrl+A)", "Select all of the text.")
        AddScreenTip(CommandBarButtonFind, "Find (Ctrl+F)", "Find text in the editor.")
        AddScreenTip(CommandBarButtonReplace, "Replace", "Find text in the editor and replace it with other text.")
        AddScreenTip(CommandBarButtonOptions, "Settings", "Turn spelling checked as you type on or off.")
    End Sub

    Private Shared Sub AddScreenTip(item As RadItem, caption As String, text As String)
        Dim screenTip As New RadOffice2007ScreenTipElement()
        screenTip.CaptionLabel.Text = caption
        screenTip.MainTextLabel.Text = text
        item.ScreenTip = screenTip
    End Sub

    Private Sub RadCommandBar1_ScreenTipNeeded(sender As Object, e As ScreenTipNeededEventArgs) Handles RadCommandBar1.ScreenTipNeeded
        e.Delay = 400
        Dim screenTip = TryCast(e.Item.ScreenTip, RadOffice2007ScreenTipElement)
        If screenTip IsNot Nothing Then
            screenTip.PrepareRadScreenTip(Font)
        End If
    End Sub

    ''' <summary>
    ''' The strips of this editor are fixed: the menu that shows or hides them does not open.
    ''' </summary>
    Private Sub CustomizeContextMenu_DropDownOpening(sender As Object, e As CancelEventArgs)
        e.Cancel = True
    End Sub

    Private Sub AddFontList()
        ' Mono lists a family once for each of its font files, and unsorted.
        For Each name As String In FontFamily.Families.Select(Function(f) f.Name).Distinct().OrderBy(Function(n) n)
            CommandBarDropDownListFonts.Items.Add(name)
        Next
    End Sub

    Private Sub AddFontSizes()
        For Each size As Integer In {8, 9, 10, 11, 12, 14, 16, 18, 20, 22, 24, 26, 28, 36, 48, 72}
            CommandBarDropDownListFontSize.Items.Add(size.ToString())
        Next
    End Sub

    ''' <summary>
    ''' Both strips share the first row when the bar is wide enough for them; otherwise the second
    ''' strip goes to the second row, which is shown only then.
    ''' </summary>
    Private Sub AdjustCommandBar()
        Dim fitsOneRow As Boolean = GetStripWidth(CommandBarStripElement1) + GetStripWidth(CommandBarStripElement2) <= RadCommandBar1.ClientSize.Width
        Dim targetRow As CommandBarRowElement = If(fitsOneRow, CommandBarRowElement1, CommandBarRowElement2)
        If Not targetRow.Strips.Contains(CommandBarStripElement2) Then
            CommandBarRowElement1.Strips.Remove(CommandBarStripElement2)
            CommandBarRowElement2.Strips.Remove(CommandBarStripElement2)
            targetRow.Strips.Add(CommandBarStripElement2)
        End If
        CommandBarRowElement2.Visibility = If(fitsOneRow, ElementVisibility.Collapsed, ElementVisibility.Visible)
    End Sub

    Private Shared Function GetStripWidth(strip As CommandBarStripElement) As Integer
        Dim width As Integer = 0
        For Each item As RadCommandBarBaseItem In strip.Items
            If item.Visibility = ElementVisibility.Collapsed Then Continue For
            Dim imageWidth As Integer = If(item.Image Is Nothing, 0, item.Image.Width)
            width += Math.Max(item.MinSize.Width, imageWidth + item.Padding.Horizontal) + item.Margin.Horizontal
        Next
        Return width
    End Function

    Private Sub FormTextEditor_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Load arranges the bar the first time.
        If Not m_blockEvents Then AdjustCommandBar()
    End Sub

    Private Sub SpellingSetup()
        RapidSpellAsYouType1.DictFilePath = RadFormWorkspace.DictionaryFilePath
        RapidSpellAsYouType1.UserDictionaryFile = RadFormWorkspace.UserDictionaryFilePath
        RapidSpellAsYouType1.IncludeUserDictionaryInSuggestions = True
        RapidSpellAsYouType1.CheckAsYouType = AutoSpellCheck
        RapidSpellDialog1.DictFilePath = RadFormWorkspace.DictionaryFilePath
        RapidSpellDialog1.UserDictionaryFile = RadFormWorkspace.UserDictionaryFilePath
        RapidSpellDialog1.IncludeUserDictionaryInSuggestions = True
        RapidSpellDialog1.Location = m_spellCheckLocation
    End Sub

#End Region

#Region " Command bar state "

    Private Shared Sub SetChecked(button As CommandBarToggleButton, value As Boolean)
        button.CheckState = If(value, CheckState.Checked, CheckState.Unchecked)
    End Sub

    Private Sub UpdateAlignmentButtons()
        Dim blocked As Boolean = m_blockEvents
        m_blockEvents = True
        Dim alignment As HorizontalAlignment = AytRichTextBox1.SelectionAlignment
        SetChecked(CommandBarButtonAlignLeft, alignment = HorizontalAlignment.Left)
        SetChecked(CommandBarButtonAlignCenter, alignment = HorizontalAlignment.Center)
        SetChecked(CommandBarButtonAlignRight, alignment = HorizontalAlignment.Right)
        m_blockEvents = blocked
    End Sub

    ''' <summary>
    ''' Shows the formatting of the selection on the buttons and lists. A selection of mixed fonts
    ''' has no SelectionFont: the style buttons then keep their state and the lists go blank.
    ''' </summary>
    Private Sub UpdateFormatButtons()
        Dim box As RichTextBox = AytRichTextBox1
        Dim blocked As Boolean = m_blockEvents
        m_blockEvents = True
        Dim selectionFont As Font = MonoRichTextBox.SelectionFont(box)
        If selectionFont IsNot Nothing Then
            SetChecked(CommandBarButtonBold, selectionFont.Bold)
            SetChecked(CommandBarButtonItalic, selectionFont.Italic)
            SetChecked(CommandBarButtonUnderline, selectionFont.Underline)
            SetChecked(CommandBarButtonStrikeThrough, selectionFont.Strikeout)
        End If
        ' The lists are set only once the text is loaded, so the settings of the loading timer stand.
        If Not m_blockLoadTextEvents Then
            m_currentFontName = If(selectionFont Is Nothing, String.Empty, selectionFont.Name)
            m_currentFontSize = If(selectionFont Is Nothing, 0D, CDec(selectionFont.Size))
            CommandBarDropDownListFonts.Text = m_currentFontName
            CommandBarDropDownListFontSize.Text = If(selectionFont Is Nothing, String.Empty, selectionFont.Size.ToString())
        End If
        SetChecked(CommandBarButtonSuperscript, box.SelectionCharOffset > 0)
        SetChecked(CommandBarButtonSubscript, box.SelectionCharOffset < 0)
        SetChecked(CommandBarButtonBullets, box.SelectionBullet)
        SetChecked(CommandBarToggleButtonHangingIndent, box.SelectionHangingIndent > 0 AndAlso Not box.SelectionBullet)
        CommandBarButtonCut.Enabled = box.SelectionLength > 0
        CommandBarButtonCopy.Enabled = box.SelectionLength > 0
        UpdateAlignmentButtons()
        m_blockEvents = blocked
    End Sub

    Private Sub UpdateEditButtons()
        CommandBarButtonCut.Enabled = AytRichTextBox1.SelectionLength > 0
        CommandBarButtonCopy.Enabled = AytRichTextBox1.SelectionLength > 0
        CommandBarDropDownButtonPaste.Enabled = ClipboardWrapper.ContainsAnyText
        CommandBarButtonUndo.Enabled = AytRichTextBox1.CanUndo
        CommandBarButtonRedo.Enabled = AytRichTextBox1.CanRedo
    End Sub

    ''' <summary>
    ''' Every command ends here: the bar shows the new state and the text box has the focus again.
    ''' </summary>
    Private Sub CommandExecuted()
        MonoRichTextBox.LayOutAgain(AytRichTextBox1)
        UpdateFormatButtons()
        UpdateEditButtons()
        AytRichTextBox1.Focus()
    End Sub

#End Region

#Region " Text box and keys "

    Private Sub AytRichTextBox1_GotFocus(sender As Object, e As EventArgs) Handles AytRichTextBox1.GotFocus
        ' What the Clipboard holds may have changed while another window had the focus.
        UpdateEditButtons()
    End Sub

    Private Sub AytRichTextBox1_SelectionChanged(sender As Object, e As EventArgs) Handles AytRichTextBox1.SelectionChanged
        If Not m_blockEvents Then UpdateFormatButtons()
    End Sub

    ''' <summary>
    ''' Puts the text (or RTF) in place of the selection. The box raises SelectionChanged while the
    ''' change is half done (Mono's box then has no paragraph at the selection), so the caller
    ''' brings the bar up to date afterwards.
    ''' </summary>
    Private Sub ReplaceSelection(text As String, Optional isRtf As Boolean = False)
        Dim blocked As Boolean = m_blockEvents
        m_blockEvents = True
        If isRtf Then
            AytRichTextBox1.SelectedRtf = text
        Else
            AytRichTextBox1.SelectedText = text
        End If
        m_blockEvents = blocked
    End Sub

    Private Sub AytRichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles AytRichTextBox1.TextChanged
        ' The text set while loading is not a change of the user.
        If m_blockLoadTextEvents Then Exit Sub
        m_documentIsChanged = True
        CommandBarButtonUndo.Enabled = AytRichTextBox1.CanUndo
        CommandBarButtonRedo.Enabled = AytRichTextBox1.CanRedo
    End Sub

    ''' <summary>
    ''' The formatting shortcuts of the text box. Each clicks its command bar item, so a toggle
    ''' button changes state just as a mouse click changes it.
    ''' </summary>
    Private Sub AytRichTextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles AytRichTextBox1.KeyDown
        Dim command As RadItem = Nothing
        Select Case e.KeyData
            Case Keys.Control Or Keys.B : command = CommandBarButtonBold
            Case Keys.Control Or Keys.I : command = CommandBarButtonItalic
            Case Keys.Control Or Keys.U : command = CommandBarButtonUnderline
            Case Keys.Control Or Keys.Oemplus : command = CommandBarButtonSubscript
            Case Keys.Control Or Keys.Shift Or Keys.Oemplus : command = CommandBarButtonSuperscript
            Case Keys.Control Or Keys.Space : command = CommandBarButtonClearFormatting
            Case Keys.Control Or Keys.L : command = CommandBarButtonAlignLeft
            Case Keys.Control Or Keys.E : command = CommandBarButtonAlignCenter
            Case Keys.Control Or Keys.R : command = CommandBarButtonAlignRight
            Case Keys.Control Or Keys.Shift Or Keys.V : command = RadMenuItemPasteUnformatted
        End Select
        If command Is Nothing Then Exit Sub
        e.Handled = True
        m_keyHandled = True
        command.PerformClick()
    End Sub

    ''' <summary>
    ''' The shortcuts of the whole window (the form previews every key).
    ''' </summary>
    Private Sub FormTextEditor_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' A dialog opened by the last key may have taken its KeyUp.
        m_keyHandled = False
        Dim command As RadItem = Nothing
        Select Case e.KeyData
            Case Keys.F7 : command = CommandBarButtonSpellCheck
            Case Keys.Shift Or Keys.F7 : command = CommandBarButtonThesaurus
            Case Keys.Control Or Keys.F : command = CommandBarButtonFind
            Case Keys.Control Or Keys.H : command = CommandBarButtonHiddenText
        End Select
        If command Is Nothing Then Exit Sub
        e.Handled = True
        m_keyHandled = True
        command.PerformClick()
    End Sub

    ''' <summary>
    ''' The character of a key that ran a command is not typed (Ctrl+H would delete a character
    ''' and Ctrl+I insert a tab).
    ''' </summary>
    Private Sub FormTextEditor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress, AytRichTextBox1.KeyPress
        If m_keyHandled Then e.Handled = True
    End Sub

    Private Sub FormTextEditor_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        m_keyHandled = False
    End Sub

    ''' <summary>
    ''' The keys the text box handles itself (cut, copy, paste, undo, redo) change what the edit
    ''' buttons can do.
    ''' </summary>
    Private Sub AytRichTextBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles AytRichTextBox1.KeyUp
        UpdateEditButtons()
    End Sub

#End Region

#Region " Character formatting "

    ''' <summary>
    ''' Gives the selection the font that change makes of its font and character offset. A
    ''' selection of mixed fonts is changed character by character in a scratch box and put back
    ''' whole, so the change is one undo step.
    ''' </summary>
    Private Sub ChangeSelectionFont(change As Func(Of Font, Integer, Font))
        Dim box As RichTextBox = AytRichTextBox1
        Dim selectionFont As Font = MonoRichTextBox.SelectionFont(box)
        If selectionFont IsNot Nothing Then
            box.SelectionFont = change(selectionFont, box.SelectionCharOffset)
        Else
            Dim selectionStart As Integer = box.SelectionStart
            Dim selectionLength As Integer = box.SelectionLength
            Using scratch As New RichTextBox
                scratch.Rtf = box.SelectedRtf
                For i As Integer = 0 To Math.Min(selectionLength, scratch.TextLength) - 1
                    scratch.Select(i, 1)
                    ' A line break is left as it is: Mono's box gives its format to the character after it.
                    If scratch.SelectionFont IsNot Nothing AndAlso scratch.SelectedText <> vbLf Then scratch.SelectionFont = change(scratch.SelectionFont, scratch.SelectionCharOffset)
                Next
                MonoRichTextBox.CombineRuns(scratch)
                scratch.Select(0, selectionLength)
                ReplaceSelection(scratch.SelectedRtf, True)
            End Using
            box.Select(selectionStart, selectionLength)
        End If
        CommandExecuted()
    End Sub

    ''' <summary>
    ''' The button has already changed state when this runs: checked adds the style, unchecked
    ''' takes it off, keeping every other style of each character.
    ''' </summary>
    Private Sub ChangeFontStyle(button As CommandBarToggleButton, style As FontStyle)
        Dim addStyle As Boolean = button.CheckState = CheckState.Checked
        ChangeSelectionFont(Function(oldFont, offset) FontUtilities.GetFontWithSafeStyle(oldFont.Name, oldFont.Size,
                                If(addStyle, oldFont.Style Or style, oldFont.Style And Not style)))
    End Sub

    Private Sub CommandBarButtonBold_Click(sender As Object, e As EventArgs) Handles CommandBarButtonBold.Click
        ChangeFontStyle(CommandBarButtonBold, FontStyle.Bold)
    End Sub

    Private Sub CommandBarButtonItalic_Click(sender As Object, e As EventArgs) Handles CommandBarButtonItalic.Click
        ChangeFontStyle(CommandBarButtonItalic, FontStyle.Italic)
    End Sub

    Private Sub CommandBarButtonUnderline_Click(sender As Object, e As EventArgs) Handles CommandBarButtonUnderline.Click
        ChangeFontStyle(CommandBarButtonUnderline, FontStyle.Underline)
    End Sub

    Private Sub CommandBarButtonStrikeThrough_Click(sender As Object, e As EventArgs) Handles CommandBarButtonStrikeThrough.Click
        ChangeFontStyle(CommandBarButtonStrikeThrough, FontStyle.Strikeout)
    End Sub

    ''' <summary>
    ''' A choice in the list raises both events (Mono's list only SelectedIndexChanged); the
    ''' font applied last is remembered, so it is applied once.
    ''' </summary>
    Private Sub CommandBarDropDownListFonts_TextChanged(sender As Object, e As EventArgs) Handles CommandBarDropDownListFonts.TextChanged,
            CommandBarDropDownListFonts.SelectedIndexChanged
        If m_blockEvents OrElse m_blockLoadTextEvents OrElse CommandBarDropDownListFonts.Text = String.Empty OrElse
            CommandBarDropDownListFonts.Text = m_currentFontName Then Exit Sub
        m_currentFontName = CommandBarDropDownListFonts.Text
        ChangeSelectionFont(Function(oldFont, offset) FontUtilities.GetFontWithSafeStyle(m_currentFontName, oldFont.Size, oldFont.Style))
    End Sub

    ''' <summary>
    ''' Subscript and superscript characters take two thirds of the new size, as they do when
    ''' they are made.
    ''' </summary>
    Private Sub CommandBarDropDownListFontSize_TextChanged(sender As Object, e As EventArgs) Handles CommandBarDropDownListFontSize.TextChanged,
            CommandBarDropDownListFontSize.SelectedIndexChanged
        Dim newSize As Single
        If m_blockEvents OrElse m_blockLoadTextEvents OrElse Not Single.TryParse(CommandBarDropDownListFontSize.Text, newSize) OrElse
            CDec(newSize) = m_currentFontSize Then Exit Sub
        m_currentFontSize = CDec(newSize)
        ChangeSelectionFont(Function(oldFont, offset) FontUtilities.GetFontWithSafeStyle(oldFont.Name, If(offset = 0, newSize, newSize / 3 * 2), oldFont.Style))
    End Sub

    ''' <summary>
    ''' Plain text becomes two thirds of its size and moves up (superscript, a third of the font's
    ''' ascent) or down (subscript, a tenth of it but at least 2); text already moved goes back to
    ''' the line at its former size. A selection of mixed fonts is left as it is.
    ''' </summary>
    Private Sub ApplyCharOffset(raise As Boolean)
        Dim box As RichTextBox = AytRichTextBox1
        Dim selectionFont As Font = box.SelectionFont
        If selectionFont IsNot Nothing Then
            Dim ascent As Integer = FontUtilities.GetFontAscentHeight(selectionFont)
            If box.SelectionCharOffset = 0 Then
                box.SelectionFont = New Font(selectionFont.FontFamily, selectionFont.Size / 3 * 2, selectionFont.Style)
                box.SelectionCharOffset = If(raise, CInt(ascent * 0.33), Math.Min(-2, -CInt(ascent * 0.1)))
            Else
                box.SelectionFont = New Font(selectionFont.FontFamily, selectionFont.Size / 2 * 3, selectionFont.Style)
                box.SelectionCharOffset = 0
            End If
        End If
        CommandExecuted()
    End Sub

    Private Sub CommandBarButtonSuperscript_Click(sender As Object, e As EventArgs) Handles CommandBarButtonSuperscript.Click
        ApplyCharOffset(True)
    End Sub

    Private Sub CommandBarButtonSubscript_Click(sender As Object, e As EventArgs) Handles CommandBarButtonSubscript.Click
        ApplyCharOffset(False)
    End Sub

    Private Sub CommandBarButtonColor_Click(sender As Object, e As EventArgs) Handles CommandBarButtonColor.Click
        Using dialog As New ColorDialog
            dialog.Color = m_oldColor
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                ' The color chosen is offered first the next time.
                m_oldColor = dialog.Color
                AytRichTextBox1.SelectionColor = dialog.Color
            End If
        End Using
        CommandExecuted()
    End Sub

    ''' <summary>
    ''' The selection goes back to the box's own font in regular style, black, on the line, left
    ''' aligned and without bullets or indents.
    ''' </summary>
    Private Sub CommandBarButtonClearFormatting_Click(sender As Object, e As EventArgs) Handles CommandBarButtonClearFormatting.Click
        Dim box As RichTextBox = AytRichTextBox1
        box.SelectionFont = FontUtilities.GetFontWithSafeStyle(box.Font.Name, box.Font.Size, FontStyle.Regular)
        box.SelectionCharOffset = 0
        box.SelectionColor = Color.Black
        box.SelectionAlignment = HorizontalAlignment.Left
        box.SelectionBullet = False
        box.SelectionHangingIndent = 0
        box.SelectionIndent = 0
        CommandExecuted()
    End Sub

#End Region

#Region " Paragraph formatting "

    Private Sub CommandBarButtonAlign_CheckStateChanged(sender As Object, e As EventArgs) Handles CommandBarButtonAlignLeft.CheckStateChanged,
            CommandBarButtonAlignCenter.CheckStateChanged, CommandBarButtonAlignRight.CheckStateChanged
        If m_blockEvents Then Exit Sub
        ' Clicking the button of the current alignment keeps it: the buttons are set again below.
        If sender Is CommandBarButtonAlignCenter Then
            AytRichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        ElseIf sender Is CommandBarButtonAlignRight Then
            AytRichTextBox1.SelectionAlignment = HorizontalAlignment.Right
        Else
            AytRichTextBox1.SelectionAlignment = HorizontalAlignment.Left
        End If
        CommandExecuted()
    End Sub

    ''' <summary>
    ''' A bulleted paragraph is indented 25 with its bullet hanging 15 before the text; ending the
    ''' bullets takes both indents away.
    ''' </summary>
    Private Sub CommandBarButtonBullets_Click(sender As Object, e As EventArgs) Handles CommandBarButtonBullets.Click
        Dim bulleted As Boolean = CommandBarButtonBullets.CheckState = CheckState.Checked
        AytRichTextBox1.SelectionBullet = bulleted
        AytRichTextBox1.SelectionIndent = If(bulleted, 25, 0)
        AytRichTextBox1.SelectionHangingIndent = If(bulleted, 15, 0)
        CommandExecuted()
    End Sub

    Private Sub CommandBarToggleButtonHangingIndent_Click(sender As Object, e As EventArgs) Handles CommandBarToggleButtonHangingIndent.Click
        AytRichTextBox1.SelectionHangingIndent = If(CommandBarToggleButtonHangingIndent.CheckState = CheckState.Checked, 25, 0)
        CommandExecuted()
    End Sub

    Private Sub CommandBarButtonIncreaseIndent_Click(sender As Object, e As EventArgs) Handles CommandBarButtonIncreaseIndent.Click
        AytRichTextBox1.SelectionIndent += 25
        CommandExecuted()
    End Sub

    Private Sub CommandBarButtonDecreaseIndent_Click(sender As Object, e As EventArgs) Handles CommandBarButtonDecreaseIndent.Click
        AytRichTextBox1.SelectionIndent = Math.Max(0, AytRichTextBox1.SelectionIndent - 25)
        CommandExecuted()
    End Sub

#End Region

#Region " Editing "

    Private Sub CommandBarButtonCut_Click(sender As Object, e As EventArgs) Handles CommandBarButtonCut.Click
        AytRichTextBox1.Cut()
        CommandExecuted()
    End Sub

    Private Sub CommandBarButtonCopy_Click(sender As Object, e As EventArgs) Handles CommandBarButtonCopy.Click
        AytRichTextBox1.Copy()
        CommandExecuted()
    End Sub

    Private Sub RadMenuItemPasteFormatted_Click(sender As Object, e As EventArgs) Handles RadMenuItemPasteFormatted.Click
        If ClipboardWrapper.ContainsAnyText Then AytRichTextBox1.Paste()
        CommandExecuted()
    End Sub

    ''' <summary>
    ''' Only the text goes in, in the font at the cursor. RTF without plain text beside it is read
    ''' for its text.
    ''' </summary>
    Private Sub RadMenuItemPasteUnformatted_Click(sender As Object, e As EventArgs) Handles RadMenuItemPasteUnformatted.Click
        Dim plainText As String = ClipboardWrapper.GetAnyText()
        If plainText = String.Empty AndAlso ClipboardWrapper.ContainsRtf AndAlso RichTextUtilities.IsValidRtf(ClipboardWrapper.GetRtf()) Then
            plainText = RichTextUtilities.RtfToText(ClipboardWrapper.GetRtf())
        End If
        If plainText <> String.Empty Then ReplaceSelection(plainText)
        CommandExecuted()
    End Sub

    Private Sub CommandBarButtonUndo_Click(sender As Object, e As EventArgs) Handles CommandBarButtonUndo.Click
        If AytRichTextBox1.CanUndo Then AytRichTextBox1.Undo()
        CommandExecuted()
    End Sub

    Private Sub CommandBarButtonRedo_Click(sender As Object, e As EventArgs) Handles CommandBarButtonRedo.Click
        If AytRichTextBox1.CanRedo Then AytRichTextBox1.Redo()
        CommandExecuted()
    End Sub

    Private Sub CommandBarButtonSelectAll_Click(sender As Object, e As EventArgs) Handles CommandBarButtonSelectAll.Click
        AytRichTextBox1.SelectAll()
        CommandExecuted()
    End Sub

#End Region

#Region " Inserting "

    Private Sub CommandBarButtonSymbols_Click(sender As Object, e As EventArgs) Handles CommandBarButtonSymbols.Click
        Using dialog As New FormSymbols
            ' Symbols that are blank after Trim insert nothing; others go in untrimmed.
            If dialog.ShowDialog(Me) = DialogResult.OK AndAlso dialog.Symbols.Trim <> String.Empty Then
                ReplaceSelection(dialog.Symbols)
            End If
        End Using
        CommandExecuted()
    End Sub

    Private Sub CommandBarButtonCharacterMap_Click(sender As Object, e As EventArgs) Handles CommandBarButtonCharacterMap.Click
        Try
            Process.Start("charmap.exe")
        Catch ex As Win32Exception
            Utilities.ShowInfoMessage("Character Map utility could not be found on system.")
        End Try
    End Sub

    ''' <summary>
    ''' The selection, trimmed, goes into the hidden text editor inside double curly braces (unless
    ''' it already has them), with the caret after the opening braces. On OK the editor's text,
    ''' with its formatting, replaces the selection.
    ''' </summary>
    Private Sub CommandBarButtonHiddenText_Click(sender As Object, e As EventArgs) Handles CommandBarButtonHiddenText.Click
        Dim box As RichTextBox = AytRichTextBox1
        Using dialog As New FormHiddenText
            dialog.Left = Left + 25
            dialog.Top = Top + 150
            dialog.RichTextBox1.Font = If(box.SelectionFont, box.Font)
            dialog.RichTextBox1.MaxLength = box.MaxLength
            dialog.RichTextBox1.RightToLeft = box.RightToLeft
            Dim hiddenText As String = box.SelectedText.Trim
            If Not (hiddenText.StartsWith("{{", StringComparison.Ordinal) AndAlso hiddenText.EndsWith("}}", StringComparison.Ordinal)) Then
                hiddenText = "{{" & hiddenText & "}}"
            End If
            dialog.RichTextBox1.Text = hiddenText
            dialog.SelectionStart = 2
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                dialog.RichTextBox1.SelectAll()
                ReplaceSelection(dialog.RichTextBox1.SelectedRtf, True)
            End If
        End Using
        CommandExecuted()
    End Sub

#End Region

#Region " Spelling, thesaurus and options "

    Private Sub CommandBarButtonSpellCheck_Click(sender As Object, e As EventArgs) Handles CommandBarButtonSpellCheck.Click
        RapidSpellDialog1.Check()
        ' Where the user left the dialog is where it opens next, and is saved on closing.
        m_spellCheckLocation = RapidSpellDialog1.Location
        CommandExecuted()
    End Sub

    ''' <summary>
    ''' A word added from the context menu or from the spelling dialog. The caller reads
    ''' SpellCheckWordAdded to bring its own checkers up to date.
    ''' </summary>
    Private Sub RapidSpellAsYouType1_WordAdded(sender As Object, e As Keyoti.RapidSpell.WordAddedEventArgs) Handles RapidSpellAsYouType1.WordAdded, RapidSpellDialog1.WordAdded
        SpellCheckWordAdded = True
        RadFormWorkspace.UpdateUserDictionary()
    End Sub

    Private Sub CommandBarButtonThesaurus_Click(sender As Object, e As EventArgs) Handles CommandBarButtonThesaurus.Click
        Thesaurus1.ShowDialog()
        CommandExecuted()
    End Sub

    Private Sub CommandBarButtonOptions_Click(sender As Object, e As EventArgs) Handles CommandBarButtonOptions.Click
        AutoSpellCheck = Not AutoSpellCheck
        RapidSpellAsYouType1.CheckAsYouType = AutoSpellCheck
    End Sub

#End Region

#Region " Find and replace "

    Private Sub CommandBarButtonFind_Click(sender As Object, e As EventArgs) Handles CommandBarButtonFind.Click
        ShowFindReplace()
        m_findReplace.TextBoxFind.Focus()
    End Sub

    Private Sub CommandBarButtonReplace_Click(sender As Object, e As EventArgs) Handles CommandBarButtonReplace.Click
        ShowFindReplace()
        m_findReplace.TextBoxReplace.Focus()
    End Sub

    ''' <summary>
    ''' One find and replace window serves the editor while it is open. It searches only this
    ''' text, so its choice of items to look in is turned off.
    ''' </summary>
    Private Sub ShowFindReplace()
        If m_findReplace Is Nothing Then
            m_findReplace = New FormFindReplace
            m_findReplace.Left = Left + 25
            m_findReplace.Top = Top + 150
            m_findReplace.Owner = Me
            m_findReplace.Show()
            m_findReplace.ComboBoxLookWhere.Enabled = False
        End If
        m_findReplace.Activate()
    End Sub

    Private Sub m_findReplace_FormClosed(sender As Object, e As FormClosedEventArgs) Handles m_findReplace.FormClosed
        m_findReplace = Nothing
    End Sub

    ''' <summary>
    ''' Selects the next match after the selection, going on from the start of the text when
    ''' the end is reached.
    ''' </summary>
    Private Sub FindNext(findWhat As String, options As RichTextBoxFinds)
        Dim box As MyAytRichTextBox = AytRichTextBox1 ' its Find takes whole words as the Windows box does
        Dim start As Integer = box.SelectionStart + box.SelectionLength
        Dim found As Integer = If(start < box.TextLength, box.Find(findWhat, start, options), -1)
        If found < 0 AndAlso start > 0 Then found = box.Find(findWhat, 0, options)
        ' Mono's box does not select what Find finds.
        If found >= 0 Then
            box.Select(found, findWhat.Length)
        Else
            Utilities.ShowInfoMessage(m_findReplace, "The search item was not found.")
        End If
    End Sub

    Private Sub m_findReplace_OnFindNext(sender As Object, e As FindNextEventArgs) Handles m_findReplace.OnFindNext
        FindNext(e.FindWhat, e.SearchOptions)
    End Sub

    ''' <summary>
    ''' A selection that is a match is replaced, then the next match is selected.
    ''' </summary>
    Private Sub m_findReplace_OnReplace(sender As Object, e As ReplaceEventArgs) Handles m_findReplace.OnReplace
        Dim comparison As StringComparison = If(e.SearchOptions.HasFlag(RichTextBoxFinds.MatchCase), StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
        If String.Equals(AytRichTextBox1.SelectedText, e.FindWhat, comparison) Then
            ReplaceSelection(e.ReplaceWith)
        End If
        FindNext(e.FindWhat, e.SearchOptions)
    End Sub

    Private Sub m_findReplace_OnReplaceAll(sender As Object, e As ReplaceAllEventArgs) Handles m_findReplace.OnReplaceAll
        Dim box As MyAytRichTextBox = AytRichTextBox1
        Dim replacements As Integer = 0
        Dim position As Integer = box.Find(e.FindWhat, 0, e.SearchOptions)
        While position >= 0
            box.Select(position, e.FindWhat.Length)
            ReplaceSelection(e.ReplaceWith)
            replacements += 1
            ' The search goes on after the new text, so a replacement holding the searched text
            ' is not replaced again.
            position = box.Find(e.FindWhat, position + e.ReplaceWith.Length, e.SearchOptions)
        End While
        UpdateFormatButtons()
        Utilities.ShowInfoMessage(m_findReplace, "The search of the text is complete: " & replacements & " replacements were made.")
    End Sub

#End Region

    ''' <summary>
    ''' The track bar runs from 4 (100%) to 16 (400%) in steps of 25%; the value is kept for the
    ''' next editor.
    ''' </summary>
    Private Sub RadTrackBar1_ValueChanged(sender As Object, e As EventArgs) Handles RadTrackBar1.ValueChanged
        m_textEditorZoom = CInt(RadTrackBar1.Value)
        AytRichTextBox1.ZoomFactor = CSng(RadTrackBar1.Value / 4)
        RadLabelZoomPercent.Text = CInt(RadTrackBar1.Value * 25) & "%"
    End Sub

End Class
