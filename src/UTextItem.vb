''' <summary>
''' Defines the display and behavior of a UTextItem user control
''' </summary>
Public Class UTextItem
    ''' <summary>
    ''' Win32 rich-edit paragraph-format mask bits as named in the PARAFORMAT structure; being
    ''' distinct single bits, they can be OR-ed into one mask.
    ''' </summary>
    Private Const PFM_SPACEBEFORE As Integer = &H40
    Private Const PFM_SPACEAFTER As Integer = &H80
    Private Const PFM_LINESPACING As Integer = &H100

    Private Const SCF_SELECTION As Integer = &H1

    ''' <summary>
    ''' Win32 rich-edit message ID for setting paragraph formatting, used with the mask bits above
    ''' and the SCF_SELECTION flag.
    ''' </summary>
    Private Const EM_SETPARAFORMAT As Integer = &H447

    ''' <summary>
    ''' True only between its set and reset inside UpdateTextSelectionCommandState, so it reads
    ''' False at every other point.
    ''' </summary>
    Private m_blockCommandExecution As Boolean 'Set to true when internal command processes to avoid looping

    ''' <summary>
    ''' As-you-type spell checker for this item. Boxes are registered through
    ''' AddTextBoxToRapidSpell, every box is dropped in SetValues and Close, and the checker is
    ''' disposed with the control.
    ''' </summary>
    Public WithEvents RapidSpell1 As New Keyoti.RapidSpell.RapidSpellAsYouType

    ''' <summary>
    ''' Declared WithEvents, so assigning a new box moves the KeyDown, SelectionChanged and
    ''' TextChanged handlers below from the old box to the new one; only the current box drives
    ''' those handlers.
    ''' </summary>
    Private WithEvents _currentRichTextBox As MyAytRichTextBox

    ''' <summary>
    ''' Gets or sets the current richtextbox
    ''' </summary>
    Public Property CurrentRichTextBox() As MyAytRichTextBox
        Get
            Return _currentRichTextBox
        End Get
        Set(ByVal value As MyAytRichTextBox)
            ' The value must not be Nothing, because the next line dereferences it to attach this
            ' item's context menu to every box that becomes current.
            _currentRichTextBox = value
            _currentRichTextBox.ContextMenuStrip = ContextMenuStrip1
        End Set
    End Property

    ''' <summary>
    ''' The Disposed handler disposes this image and clears the field; OriginalQuestionImage is not
    ''' disposed there.
    ''' </summary>
    Private _questionImage As Drawing.Image

    Public Property QuestionImage() As Drawing.Image
        Get
            Return _questionImage
        End Get
        Set(ByVal value As Drawing.Image)
            _questionImage = value
        End Set
    End Property

    Private _originalQuestionImage As Drawing.Image

    Public Property OriginalQuestionImage() As Drawing.Image
        Get
            Return _originalQuestionImage
        End Get
        Set(ByVal value As Drawing.Image)
            _originalQuestionImage = value
        End Set
    End Property

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Kind is set after InitializeComponent so the base class reports this item as a text item
        ' once the designer setup has run.
        MyBase.Kind = "Text"

        ' Add any initialization after the InitializeComponent() call.
        ScaledImages.GetContextMenuStripScaledImages(ContextMenuStrip1)
    End Sub

    Public Overrides Sub PreLoad()
        MyBase.PreLoad()
    End Sub

    Private Sub UTextItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Configures the checker from workspace settings before any box is registered with it.
        LoadSpellchecker()
    End Sub

    Friend Overrides Sub SetValues(ByVal objDataItem As TestItem)
        Dim intOriginalWidth As Integer = Me.RadPanelBase.Width

        ' Drops every box from the checker before the base populates the item, so only boxes
        ' registered afterwards are checked.
        RapidSpell1.RemoveAllTextComponents()

        MyBase.SetValues(objDataItem)

        ' Runs after the base call, so it acts on the item's RTF once the base has applied the
        ' item's values.
        RichTextUtilities.ValidateRtf(objDataItem)

        If objDataItem.TextFont IsNot Nothing Then
            ' Cloned because the Disposed handler disposes Me.TextFont; sharing the data item's
            ' Font would dispose the item's font along with the control. A Nothing font keeps the
            ' current value, while the colors are always copied.
            Me.TextFont = FontUtilities.GetFontClone(objDataItem.TextFont)
        End If
        Me.TextColor = objDataItem.TextColor

        If objDataItem.ElementFont IsNot Nothing Then
            Me.ElementFont = FontUtilities.GetFontClone(objDataItem.ElementFont)
        End If

        Me.ElementColor = objDataItem.ElementColor
    End Sub

    Friend Overrides Sub ResetAfterFontChange(ByVal objDataItem As TestItem)
        ' Same font and color handling as SetValues, limited to the text font and text color.
        MyBase.ResetAfterFontChange(objDataItem)
        If objDataItem.TextFont IsNot Nothing Then
            Me.TextFont = FontUtilities.GetFontClone(objDataItem.TextFont)
        End If
        Me.TextColor = objDataItem.TextColor
    End Sub

    Friend Overrides Sub SetTabIndexes()
        MyBase.SetTabIndexes()
    End Sub

    Friend Overrides Sub Close()
        ' The base closes first, then every box is dropped from the checker so it no longer tracks
        ' this item's boxes.
        MyBase.Close()
        RapidSpell1.RemoveAllTextComponents()
    End Sub

    ''' <summary>
    ''' Called after each menu command that changes text or formatting, so listeners hear of the
    ''' change and the menu check marks match the new selection.
    ''' </summary>
    Private Sub CommandExecuted()
        EventItemChanged()
        UpdateTextSelectionCommandState()
    End Sub

    Public Overrides Sub UpdateTextSelectionCommandState()
        ' Exits quietly when no box has had focus yet or the current box is disposed, leaving the
        ' menu state unchanged.
        If CurrentRichTextBox Is Nothing Then
            Exit Sub
        End If

        If CurrentRichTextBox.IsDisposed Then
            Exit Sub
        End If

        UpdateTextEditCommandState()

        ' SelectionFont is Nothing when the selection spans more than one font, and in that case
        ' all check marks keep their previous state.
        If CurrentRichTextBox.SelectionFont IsNot Nothing Then
            BoldToolStripMenuItem.Checked = CurrentRichTextBox.SelectionFont.Bold
            ItalicsToolStripMenuItem.Checked = CurrentRichTextBox.SelectionFont.Italic
            UnderlineToolStripMenuItem.Checked = CurrentRichTextBox.SelectionFont.Underline
            SuperscriptToolStripMenuItem.Checked = False
            SubscriptToolStripMenuItem.Checked = False
            ' The sign of the character offset decides the mark: for example offset 5 checks
            ' Superscript, -2 checks Subscript and 0 leaves both cleared.
            If CurrentRichTextBox.SelectionCharOffset > 0 Then
                SuperscriptToolStripMenuItem.Checked = True
            ElseIf CurrentRichTextBox.SelectionCharOffset < 0 Then
                SubscriptToolStripMenuItem.Checked = True
            End If
        End If

        m_blockCommandExecution = True 'Disable command execution while updating

        Try
        Catch ex As NullReferenceException
            'Ignore rare error
        End Try

        m_blockCommandExecution = False
    End Sub

    ''' <summary>
    ''' Returns the one font size shared by the whole selection, or 0 when there is no current box
    ''' or the selected characters differ in size.
    ''' </summary>
    Private Function GetSelectionFontSize() As Decimal
        Dim sampleBox As MyAytRichTextBox
        Dim fontSize As Decimal
        Dim noPattern As Boolean

        If CurrentRichTextBox Is Nothing Then
            Return 0
        End If

        sampleBox = New MyAytRichTextBox
        ' With no selection, the size comes from the caret's font.
        If CurrentRichTextBox.SelectionLength = 0 Then
            Return CurrentRichTextBox.SelectionFont.Size
        Else
            ' Copies the selected RTF into a scratch box so each character can be selected and
            ' inspected without moving the user's selection.
            sampleBox.Rtf = CurrentRichTextBox.SelectedRtf
            For i As Integer = 0 To sampleBox.Text.Length - 1
                sampleBox.Select(i, 1)
                If i = 0 Then
                    fontSize = sampleBox.SelectionFont.Size
                Else
                    ' Any character whose size differs from the first one marks the selection as
                    ' mixed. For example, sizes 12, 12, 10 set noPattern, while 12, 12, 12 return
                    ' 12.
                    If Not CSng(fontSize) = sampleBox.SelectionFont.Size Then
                        noPattern = True
                    End If
                End If
            Next
            If noPattern = False Then
                Return fontSize
            End If
            ' Nothing converts to 0 for a Decimal, so a mixed selection gives the same result as
            ' having no current box.
            Return Nothing
        End If
    End Function

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' Rebuilds the dynamic part of the menu on every opening, so suggestions always reflect
        ' the word at the caret.
        ContextMenuStrip1 = Me.ContextMenuStripTextItemSetup(ContextMenuStrip1)
    End Sub

    Private Sub TextEditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextEditToolStripMenuItem.Click
        If Me.CurrentRichTextBox Is Nothing Then
            Exit Sub
        End If
        If Me.CurrentRichTextBox.IsDisposed Then
            Exit Sub
        End If
        Me.EditRtfText(Me.CurrentRichTextBox)
    End Sub
    Private Sub HiddenTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HiddenTextToolStripMenuItem.Click
        If Me.CurrentRichTextBox Is Nothing Then
            Exit Sub
        End If
        If Me.CurrentRichTextBox.IsDisposed Then
            Exit Sub
        End If
        Me.AddHiddenText(Me.CurrentRichTextBox)
    End Sub

    Private Sub ToolStripMenuItemUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemUndo.Click
        If Not CurrentRichTextBox.CanUndo Then
            Exit Sub
        End If
        CurrentRichTextBox.Undo()
        CommandExecuted()
    End Sub
    Private Sub ToolStripMenuItemRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemRedo.Click
        If Not CurrentRichTextBox.CanRedo Then
            Exit Sub
        End If
        CurrentRichTextBox.Redo()
        CommandExecuted()
    End Sub
    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        CurrentRichTextBox.SelectAll()
    End Sub
    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        CurrentRichTextBox.Cut()
        CommandExecuted()
    End Sub
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        CurrentRichTextBox.Copy()
        CommandExecuted()
    End Sub
    Private Sub PasteUnformattedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteUnformattedToolStripMenuItem.Click
        PasteTextUnformatted()
    End Sub
    Private Sub PasteFormattedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteFormattedToolStripMenuItem.Click
        PasteTextFormatted()
    End Sub
    Private Sub FontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontToolStripMenuItem.Click
        ShowFontDialog()
        CommandExecuted()
    End Sub
    Private Sub BoldToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoldToolStripMenuItem.Click
        ChangeFontBold()
        CommandExecuted()
    End Sub
    Private Sub ItalicsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItalicsToolStripMenuItem.Click
        ChangeFontItalic()
        CommandExecuted()
    End Sub
    Private Sub UnderlineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnderlineToolStripMenuItem.Click
        ChangeFontUnderline()
        CommandExecuted()
    End Sub
    Private Sub StrikethroughToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StrikethroughToolStripMenuItem.Click
        ChangeFontStrikethrough()
        CommandExecuted()
    End Sub
    Private Sub SuperscriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuperscriptToolStripMenuItem.Click
        ApplySuperscript()
        CommandExecuted()
    End Sub
    Private Sub SubscriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubscriptToolStripMenuItem.Click
        ApplySubscript()
        CommandExecuted()
    End Sub
    Private Sub ClearFormattingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearFormattingToolStripMenuItem.Click
        ClearFormatting(CurrentRichTextBox)
        CommandExecuted()
    End Sub

    Private Sub ToolStripMenuItemAlignLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemAlignLeft.Click
        AlignLeft()
    End Sub

    Private Sub ToolStripMenuItemAlignCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemAlignCenter.Click
        AlignCenter()
    End Sub

    Private Sub ToolStripMenuItemAlignRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemAlignRight.Click
        AlignRight()
    End Sub

    Private Sub QuickSymbolsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuickSymbolsToolStripMenuItem.Click
        InsertSymbol()
    End Sub
    Private Sub CharacterMapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CharacterMapToolStripMenuItem.Click
        LaunchCharacterMap()
    End Sub

    Friend Function ContextMenuStripTextItemSetup(ByVal menuStrip As System.Windows.Forms.ContextMenuStrip) As System.Windows.Forms.ContextMenuStrip
        ' The first 15 items are the fixed menu entries. Everything from index 15 on was appended
        ' by an earlier opening, so it is removed and disposed. With the two submenus added below,
        ' the count goes 15, 17, then back to 15 on the next opening.
        If menuStrip.Items.Count > 15 Then
            'Strip off any existing spellcheck stuff
            While menuStrip.Items.Count > 15
                Dim oldItem As ToolStripItem = menuStrip.Items(15)
                menuStrip.Items.RemoveAt(15)
                oldItem.Dispose()
            End While
        End If

        '*** Put suggestions from thesaurus
        Dim thesaurusMenu As New ToolStripMenuItem("Synonyms")
        Dim suggestionItem As System.Windows.Forms.ToolStripMenuItem

        Try
            ' A Nothing result, an out-of-range error or a null reference all produce the same
            ' single "No suggestions" entry.
            Dim items() As System.Windows.Forms.ToolStripItem = Thesaurus1.GetSuggestionToolStripItems()
            If items Is Nothing Then
                suggestionItem = New System.Windows.Forms.ToolStripMenuItem("No suggestions")
                thesaurusMenu.DropDownItems.Add(suggestionItem)
            Else
                thesaurusMenu.DropDownItems.AddRange(items)
            End If
        Catch ex As ArgumentOutOfRangeException
            suggestionItem = New System.Windows.Forms.ToolStripMenuItem("No suggestions")
            thesaurusMenu.DropDownItems.Add(suggestionItem)
        Catch ex As NullReferenceException
            suggestionItem = New System.Windows.Forms.ToolStripMenuItem("No suggestions")
            thesaurusMenu.DropDownItems.Add(suggestionItem)
        End Try

        thesaurusMenu.DropDownItems.Add(New System.Windows.Forms.ToolStripSeparator())
        Dim thesaurusItem As ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Thesaurus...", Nothing, AddressOf ContextMenuThesaurusClick)
        thesaurusItem.Tag = "Thesaurus"
        thesaurusItem.Image = ScaledImages.GetMenuItemScaledImage("Thesaurus", 16)
        Dim wordDetectInvalid() As Object
        Try
            ' Looks up the word at the caret; an empty first element means there is no word, so
            ' the Thesaurus command is disabled.
            wordDetectInvalid = Thesaurus1.GetWord(CurrentRichTextBox.SelectionStart, CurrentRichTextBox.Text)
            If wordDetectInvalid(0).ToString = String.Empty Then
                thesaurusItem.Enabled = False
            End If
        Catch ex As ArgumentOutOfRangeException
            'If the cursor is after all the text, just dont set the word
            thesaurusItem.Enabled = False
        End Try
        thesaurusMenu.DropDownItems.Add(thesaurusItem)
        menuStrip.Items.Add(thesaurusMenu)

        '*** Spelling
        Dim autoCorrectMenu As New ToolStripMenuItem("Auto Correct")
        'Get menu items
        Try
            ' The checker's own context menu is switched off in LoadSpellchecker, so its
            ' suggestions are shown through this submenu instead.
            Dim items() As System.Windows.Forms.ToolStripItem = RapidSpell1.GetSuggestionsToolStripItems()
            If items IsNot Nothing Then
                autoCorrectMenu.DropDownItems.AddRange(items)
            Else
                Dim item = New System.Windows.Forms.ToolStripMenuItem("No suggestions")
                autoCorrectMenu.DropDownItems.Add(item)
            End If
        Catch ex As NullReferenceException
            Dim item = New System.Windows.Forms.ToolStripMenuItem("No suggestions")
            autoCorrectMenu.DropDownItems.Add(item)
        End Try
        autoCorrectMenu.DropDownItems.Add(New System.Windows.Forms.ToolStripSeparator())
        Dim spellItem As ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Spelling...", Nothing, AddressOf ContextMenuSpellingClick)
        spellItem.Tag = "SpellCheck"
        spellItem.Image = ScaledImages.GetMenuItemScaledImage("SpellCheck", 16)
        autoCorrectMenu.DropDownItems.Add(spellItem)
        menuStrip.Items.Add(autoCorrectMenu)

        Return menuStrip
    End Function

    Private Sub ContextMenuThesaurusClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowThesaurus()
    End Sub

    Private Sub ContextMenuSpellingClick(ByVal sender As Object, ByVal e As System.EventArgs)
        EventRunSpellcheck()
    End Sub

    Private Sub PasteTextFormatted()
        ' Does nothing when the clipboard holds no text, so a clipboard holding only an image is
        ' never pasted here.
        If Not ClipboardWrapper.ContainsAnyText Then
            Exit Sub
        End If

        'Might try to set rtf containing image
        If ClipboardWrapper.ContainsRtf Then
        End If

        ' A plain Paste keeps the clipboard's formatting, and the caret moves past the inserted
        ' text.
        CurrentRichTextBox.Paste()
        CommandExecuted()
    End Sub

    Private Sub PasteTextUnformatted()
        If Not ClipboardWrapper.ContainsAnyText Then
            Exit Sub
        End If

        Dim plainText As String = String.Empty

        Dim containsText As Boolean = True
        ' containsText is always True, so this branch runs exactly when the clipboard holds RTF.
        If containsText = ClipboardWrapper.ContainsRtf() Then
            Dim rtb As New RichTextBox
            Try
                Try
                    ' The RTF is loaded into a scratch RichTextBox, and its Text property gives
                    ' the content with all formatting removed.
                    rtb.Rtf = ClipboardWrapper.GetRtf()
                    plainText = rtb.Text
                    CurrentRichTextBox.SelectedText = plainText
                Catch ex As ArgumentException
                    ' Setting Rtf throws ArgumentException when the data is not valid RTF; the
                    ' clipboard's plain-text form is used instead.
                    plainText = ClipboardWrapper.GetAnyText()
                    CurrentRichTextBox.SelectedText = plainText
                End Try
            Finally
                If rtb IsNot Nothing AndAlso Not rtb.IsDisposed Then
                    ' The scratch box is emptied before disposal, on both the success and the
                    ' fallback path.
                    rtb.Rtf = String.Empty
                    rtb.Dispose()
                End If
            End Try
        Else
            plainText = ClipboardWrapper.GetAnyText()
            CurrentRichTextBox.SelectedText = plainText
        End If
        CommandExecuted()
    End Sub

    Private Sub ShowThesaurus()
        ' Only acts while the current box has focus, since the thesaurus works on the box given to
        ' it in FocusGained.
        If CurrentRichTextBox.Focused = False Then
            Exit Sub
        End If
        Thesaurus1.DialogForm.StartPosition = FormStartPosition.CenterParent

        Dim messageBoxFont As System.Drawing.Font = System.Drawing.SystemFonts.MessageBoxFont
        ' The dialog uses the system message-box face and style at a fixed 9 points, whatever the
        ' user's message-box size is.
        Thesaurus1.DialogForm.Font = New Drawing.Font(messageBoxFont.Name, 9, messageBoxFont.Style)
        Thesaurus1.ShowDialog()
    End Sub
    Private Sub InsertSymbol()
        If CurrentRichTextBox.Focused = False Then
            Exit Sub
        End If

        Using dlg As New FormSymbols
            Dim result As DialogResult = dlg.ShowDialog(Me)
            If result = DialogResult.OK Then
                ' Input that is empty or only whitespace is ignored.
                If dlg.Symbols.Trim = String.Empty Then
                    ' Do nothing on empty symbol entry
                Else
                    ' The symbols are inserted by placing them on the clipboard and pasting, so
                    ' they replace whatever the clipboard held before.
                    ClipboardWrapper.SetText(dlg.Symbols)
                    CurrentRichTextBox.Paste()
                End If
            End If
        End Using
    End Sub

    Private Sub LaunchCharacterMap()
        Try
            ' Process.Start throws Win32Exception when the executable cannot be found, and that
            ' case becomes an information message.
            Process.Start("charmap.exe")
        Catch ex As ComponentModel.Win32Exception
            Utilities.ShowInfoMessage("Character Map utility could not be found on system.")
        End Try
    End Sub

    Private Sub ShowFontDialog()
        Using fontEditor As New FormFontEditor

            If CurrentRichTextBox.SelectionFont IsNot Nothing Then
                ' The dialog gets a clone so that editing it cannot change the Font object the box
                ' is using. A mixed selection has no SelectionFont and passes Nothing.
                fontEditor.MyFont = DirectCast(CurrentRichTextBox.SelectionFont.Clone(), Font)
            Else
                fontEditor.MyFont = Nothing
            End If

            If fontEditor.ShowDialog() = DialogResult.OK Then

                If CurrentRichTextBox Is Nothing Then
                    Exit Sub
                End If

                CurrentRichTextBox.SuspendLayout()
                ' Name, size and style are applied as three separate passes, each rewriting the
                ' selection through its own RTF round trip, in this order.
                ChangeFont(fontEditor.MyFont.Name)
                ChangeFontSize(fontEditor.MyFont.Size)
                ChangeFontStyle(fontEditor.MyFont.Style)
                CurrentRichTextBox.ResumeLayout()
            End If
        End Using
    End Sub

    Private Sub ApplySuperscript()
        Dim selectionFont As Font
        Dim fontAscentHeight As Integer
        Dim newFontSize As Decimal
        Dim newOffset As Integer

        If CurrentRichTextBox Is Nothing Then
            Exit Sub
        End If

        If Not CurrentRichTextBox.SelectionFont Is Nothing Then

            selectionFont = CurrentRichTextBox.SelectionFont
            fontAscentHeight = FontUtilities.GetFontAscentHeight(selectionFont)

            ' Works as a toggle. Baseline text shrinks to two thirds and is raised by a third of
            ' its ascent, for example 12 pt with ascent 15 becomes 8 pt raised by 4.95, stored as
            ' 5. Any nonzero offset, including subscript, grows back by three halves to baseline,
            ' for example 8 pt to 12 pt.
            If CurrentRichTextBox.SelectionCharOffset = 0 Then
                newFontSize = selectionFont.Size / 3 * 2
                newOffset = fontAscentHeight * 0.33
            Else
                newFontSize = selectionFont.Size / 2 * 3
                newOffset = 0
            End If

            CurrentRichTextBox.SelectionFont = New Font(selectionFont.FontFamily, newFontSize, selectionFont.Style)
            CurrentRichTextBox.SelectionCharOffset = newOffset

        End If
    End Sub

    Private Sub ApplySubscript()
        Dim selectionFont As Font
        Dim fontAscentHeight As Integer
        Dim newFontSize As Decimal
        Dim newOffset As Integer

        If CurrentRichTextBox Is Nothing Then
            Exit Sub
        End If

        If Not CurrentRichTextBox.SelectionFont Is Nothing Then
            selectionFont = CurrentRichTextBox.SelectionFont
            fontAscentHeight = FontUtilities.GetFontAscentHeight(selectionFont)

            ' Works as a toggle like ApplySuperscript, but lowers by a tenth of the ascent, with a
            ' floor of 2. Ascent 30 gives -3, ascent 15 gives 1.5, which CInt rounds to 2, giving
            ' -2, and ascent 10 gives -1, which is pushed down to -2.
            If CurrentRichTextBox.SelectionCharOffset = 0 Then
                newFontSize = selectionFont.Size / 3 * 2
                newOffset = -CInt(fontAscentHeight * 0.1)
                If newOffset > -2 Then newOffset = -2
            Else
                newFontSize = selectionFont.Size / 2 * 3
                newOffset = 0
            End If

            CurrentRichTextBox.SelectionFont = New Font(selectionFont.FontFamily, newFontSize, selectionFont.Style)
            CurrentRichTextBox.SelectionCharOffset = newOffset

        End If
    End Sub

    Private Sub ClearFormatting(ByVal targetBox As RichTextBox)
        Dim baseFont As Font
        Dim regularStyle As FontStyle

        ' Formatting returns to the box's own base Font, keeping its family and size and forcing
        ' the Regular style.
        baseFont = targetBox.Font
        regularStyle = FontStyle.Regular
        Try
            ' Throws ArgumentException when the family has no Regular style. The font is then left
            ' as it was, while the remaining resets below still apply.
            targetBox.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, regularStyle)
        Catch ex As ArgumentException
            'Catch possible type Microsoft.Win32.Interop.UnsafeNativeMethods+LOGFONT 
        End Try
        targetBox.SelectionCharOffset = 0
        targetBox.SelectionColor = Color.Black
        targetBox.SelectionAlignment = HorizontalAlignment.Left
        targetBox.SelectionBullet = False
        targetBox.SelectionHangingIndent = 0
        targetBox.SelectionIndent = 0
    End Sub


    ''' <summary>
    ''' Handles a textbox getting focus
    ''' </summary>
    Public Sub RichTextBoxGotFocus(ByVal sender As Object, ByVal e As EventArgs)
        ' This handler is public and not bound with Handles, so each box's GotFocus event must be
        ' wired to it for that box to become current.
        Dim box As MyAytRichTextBox = CType(sender, MyAytRichTextBox)

        If CurrentRichTextBox Is Nothing Then
        ElseIf CurrentRichTextBox.IsDisposed Then
        Else
            ' Boxes are told apart by TabIndex. When focus moves to a different box, the old box
            ' loses its selection, so only one box shows highlighted text.
            If Not box.TabIndex = CurrentRichTextBox.TabIndex Then
                CurrentRichTextBox.DeselectAll()
            End If
        End If

        ' Assigning through the property attaches the context menu and moves the WithEvents
        ' handlers to the newly focused box.
        CurrentRichTextBox = box
        FocusGained()
    End Sub

    Public Sub FocusGained()

        'Required Thesaurus properties to send in (Add in Design for object)
        Thesaurus1.TextBoxBase = CurrentRichTextBox

        UpdateTextEditCommandState()
    End Sub

    Friend Sub TextBoxKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.Control Then
        End If
    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _currentRichTextBox.KeyDown
        If e.Control Then
            ' Ctrl+Up and Ctrl+Down move focus between the item's boxes. SuppressKeyPress stops
            ' the box from also handling the key.
            If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
                e.SuppressKeyPress = True
                NavigateTextBoxes(sender, e)
                Exit Sub
            End If

            If e.Shift Then
                ' Ctrl+Shift with the plus/equals key toggles superscript, and Ctrl with the same
                ' key alone toggles subscript.
                If e.KeyCode = Keys.Oemplus Then
                    e.SuppressKeyPress = True
                    ApplySuperscript()
                End If
            Else 'Not shift
                If e.KeyCode = Keys.Oemplus Then
                    e.SuppressKeyPress = True
                    ApplySubscript()
                End If

            End If


        End If
    End Sub

    Private Sub CurrentRichTextBox_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _currentRichTextBox.SelectionChanged
        ' Selection events can arrive while the control is being torn down, and no menu updates
        ' are made then.
        If Me.Disposing Then
            Exit Sub
        End If
        EventItemChanged()
        UpdateTextSelectionCommandState()
    End Sub

    Private Sub CurrentRichTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _currentRichTextBox.TextChanged
        ' Undo and Redo are enabled from the box's own history after every text change, so the
        ' menu never offers an unavailable step.
        If CurrentRichTextBox.CanUndo Then
            ToolStripMenuItemUndo.Enabled = True
        Else
            ToolStripMenuItemUndo.Enabled = False
        End If

        If CurrentRichTextBox.CanRedo Then
            ToolStripMenuItemRedo.Enabled = True
        Else
            ToolStripMenuItemRedo.Enabled = False
        End If

        EventItemChanged()
    End Sub

    Friend Sub NavigateTextBoxes(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim textBoxes As MyCollections.TCollection(Of MyAytRichTextBox) = GetAllTextBoxes()
        Dim box As MyAytRichTextBox = CType(sender, MyAytRichTextBox)
        Dim targetIndex As Integer

        If e.KeyCode = Keys.Down Then
            ' Each box's Tag must hold its zero-based position in GetAllTextBoxes; CInt turns a
            ' Nothing Tag into 0. Movement wraps: with 3 boxes, Down from Tag 2 gives 3, which is
            ' not below 3, so focus goes to 0.
            targetIndex = CInt(box.Tag) + 1
            If targetIndex < textBoxes.Count Then 'Not final box
                textBoxes.Item(targetIndex).Focus()
            Else 'Final box, go to first
                targetIndex = 0
                textBoxes.Item(targetIndex).Focus()
            End If
        End If
        If e.KeyCode = Keys.Up Then
            ' Up from Tag 0 gives -1, so focus wraps to the last box, index Count - 1.
            targetIndex = CInt(box.Tag) - 1
            If targetIndex > -1 Then 'Not first box
                textBoxes.Item(targetIndex).Focus()
            Else 'First box, go to final
                targetIndex = textBoxes.Count - 1
                textBoxes.Item(targetIndex).Focus()
            End If
        End If

    End Sub

    Private Sub ChangeFont(ByVal fontName As String)
        If CurrentRichTextBox Is Nothing Then
            Exit Sub
        End If
        If CurrentRichTextBox.IsDisposed Then
            Exit Sub
        End If

        ' In an empty box there is nothing to select, so the whole control's Font is replaced,
        ' keeping the caret font's size and style.
        If CurrentRichTextBox.TextLength = 0 Then
            CurrentRichTextBox.Font = FontUtilities.GetSafeFont(fontName, CurrentRichTextBox.SelectionFont.Size, CurrentRichTextBox.SelectionFont.Style)
            Exit Sub
        End If

        If CurrentRichTextBox.SelectionFont IsNot Nothing Then
            Dim box As MyAytRichTextBox = Nothing
            Dim selectionStart As Integer
            Dim selectionLength As Integer
            Dim selectionAlignment As HorizontalAlignment
            Dim selectionFont As Font
            Dim newOffset As Integer

            Try
                selectionStart = CurrentRichTextBox.SelectionStart
                selectionLength = CurrentRichTextBox.SelectionLength
                selectionAlignment = CurrentRichTextBox.SelectionAlignment
                box = New MyAytRichTextBox
                ' The selection is edited in a scratch box one character at a time, so each
                ' character keeps its own size and style while only the face changes.
                box.Rtf = CurrentRichTextBox.SelectedRtf

                selectionFont = Nothing

                Dim fontAscentHeight As Integer = FontUtilities.GetFontAscentHeight(box.SelectionFont)
                For i As Integer = 0 To box.TextLength - 1
                    box.Select(i, 1)
                    Try
                        box.SelectionFont = FontUtilities.GetFontWithSafeStyle(fontName, box.SelectionFont.Size, box.SelectionFont.Style)

                        ' Only baseline characters update fontAscentHeight, so a raised or lowered
                        ' character takes its offset from the nearest baseline character before
                        ' it, or from the first character when none precedes it.
                        If box.SelectionCharOffset = 0 Then
                            fontAscentHeight = FontUtilities.GetFontAscentHeight(box.SelectionFont)
                        End If

                        ' Existing subscript and superscript offsets are recomputed for the new
                        ' face, using the same rules as ApplySubscript and ApplySuperscript.
                        If box.SelectionCharOffset < 0 Then
                            'Existing subscript
                            newOffset = -CInt(fontAscentHeight * 0.1)
                            If newOffset > -2 Then newOffset = -2
                            box.SelectionCharOffset = newOffset
                        End If

                        If box.SelectionCharOffset > 0 Then
                            'Existing superscript
                            box.SelectionCharOffset = fontAscentHeight * 0.33
                        End If

                    Catch ex As NullReferenceException

                    End Try
                Next i

                box.Select(0, box.TextLength)
                ' Alignment is reapplied to the scratch content and again after the paste, so the
                ' RTF swap cannot change the paragraph alignment.
                box.SelectionAlignment = selectionAlignment

                CurrentRichTextBox.SuspendLayout()

                ' Replacing the selected RTF moves the selection, so the original start and length
                ' saved above are restored afterwards.
                CurrentRichTextBox.SelectedRtf = box.SelectedRtf
                CurrentRichTextBox.SelectionStart = selectionStart
                CurrentRichTextBox.SelectionLength = selectionLength
                CurrentRichTextBox.SelectionAlignment = selectionAlignment

                CurrentRichTextBox.ResumeLayout()
            Finally
                If box Is Nothing Then
                Else
                    box.Rtf = String.Empty
                    box.Dispose()
                End If
            End Try
        Else
            ' A selection that mixes fonts has no SelectionFont, so the new face is applied to it
            ' in one step, using the box's base size and style.
            CurrentRichTextBox.SelectionFont = FontUtilities.GetSafeFont(fontName, CurrentRichTextBox.Font.Size, CurrentRichTextBox.Font.Style)
        End If

    End Sub

    Friend Overrides Sub ChangeFontSize(ByVal fontSize As Single)
        If CurrentRichTextBox Is Nothing Then
            Exit Sub
        End If

        ' As in ChangeFont, an empty box has its whole Font replaced, here with the caret font's
        ' face and style.
        If CurrentRichTextBox.TextLength = 0 Then
            CurrentRichTextBox.Font = FontUtilities.GetSafeFont(CurrentRichTextBox.SelectionFont.Name, fontSize, CurrentRichTextBox.SelectionFont.Style)
            Exit Sub
        End If

        If CurrentRichTextBox.SelectionFont IsNot Nothing Then
            Dim box As MyAytRichTextBox = Nothing
            Dim selectionStart As Integer
            Dim selectionLength As Integer
            Dim selectionAlignment As HorizontalAlignment
            Dim newFontSize As Single
            Dim newOffset As Integer

            Try
                selectionStart = CurrentRichTextBox.SelectionStart
                selectionLength = CurrentRichTextBox.SelectionLength
                selectionAlignment = CurrentRichTextBox.SelectionAlignment
                box = New MyAytRichTextBox
                box.Rtf = CurrentRichTextBox.SelectedRtf

                Dim fontAscentHeight As Integer = FontUtilities.GetFontAscentHeight(box.SelectionFont)
                For i As Integer = 0 To box.TextLength - 1
                    box.Select(i, 1)
                    Try
                        ' Raised or lowered characters get two thirds of the requested size, for
                        ' example 12 pt leaves baseline text at 12 pt and sets super- and
                        ' subscript text to 8 pt.
                        If box.SelectionCharOffset = 0 Then
                            newFontSize = fontSize
                        Else
                            newFontSize = CDec(fontSize / 3 * 2)
                        End If

                        box.SelectionFont = New Font(box.SelectionFont.FontFamily, newFontSize, box.SelectionFont.Style)

                        If box.SelectionCharOffset = 0 Then
                            fontAscentHeight = FontUtilities.GetFontAscentHeight(box.SelectionFont)
                        End If

                        ' Offsets are recomputed from the most recent baseline ascent, so scripts
                        ' keep their proportion to the new size.
                        If box.SelectionCharOffset < 0 Then
                            'Existing subscript
                            newOffset = -CInt(fontAscentHeight * 0.1)
                            If newOffset > -2 Then newOffset = -2
                            box.SelectionCharOffset = newOffset
                        End If

                        If box.SelectionCharOffset > 0 Then
                            'Existing superscript
                            box.SelectionCharOffset = fontAscentHeight * 0.33
                        End If

                    Catch ex As NullReferenceException

                    End Try
                Next i

                box.Select(0, box.TextLength)
                box.SelectionAlignment = selectionAlignment

                CurrentRichTextBox.SuspendLayout()

                CurrentRichTextBox.SelectedRtf = box.SelectedRtf
                CurrentRichTextBox.SelectionStart = selectionStart
                CurrentRichTextBox.SelectionLength = selectionLength
                CurrentRichTextBox.SelectionAlignment = selectionAlignment

                CurrentRichTextBox.ResumeLayout()
            Finally
                If box Is Nothing Then
                Else
                    box.Rtf = String.Empty
                    box.Dispose()
                End If
            End Try

        Else
            ' A selection that mixes fonts gets the new size in one step, with the box's base face
            ' and style.
            CurrentRichTextBox.SelectionFont = FontUtilities.GetSafeFont(CurrentRichTextBox.Font.Name, fontSize, CurrentRichTextBox.Font.Style)
        End If

    End Sub

    Private Sub ChangeFontBold()
        If CurrentRichTextBox Is Nothing Then
            Exit Sub
        End If
        ChangeFontStyle(FontStyle.Bold)
    End Sub

    Private Sub ChangeFontItalic()
        If CurrentRichTextBox Is Nothing Then
            Exit Sub
        End If
        ChangeFontStyle(FontStyle.Italic)
    End Sub

    Private Sub ChangeFontUnderline()
        If CurrentRichTextBox Is Nothing Then
            Exit Sub
        End If
        ChangeFontStyle(FontStyle.Underline)
    End Sub

    Private Sub ChangeFontStrikethrough()
        If CurrentRichTextBox Is Nothing Then
            Exit Sub
        End If
        ChangeFontStyle(FontStyle.Strikeout)
    End Sub

    Private Sub ChangeFontStyle(ByVal style As FontStyle)
        If CurrentRichTextBox Is Nothing Then
            Exit Sub
        End If

        Dim fontOld As Font = Nothing
        Dim fontNew As Font = Nothing

        ' With no selection, only the caret font is toggled, which affects text typed next. For
        ' example, Bold|Italic with Bold requested becomes Italic, and Italic alone becomes
        ' Bold|Italic.
        If CurrentRichTextBox.SelectionLength = 0 Then 'Editing current position
            fontOld = CurrentRichTextBox.SelectionFont
            Dim fontStyleNew As FontStyle
            Select Case style
                Case FontStyle.Bold
                    If fontOld.Bold Then
                        fontStyleNew = fontOld.Style And Not (fontOld.Style And style)
                    Else
                        fontStyleNew = fontOld.Style Or style
                    End If
                Case FontStyle.Italic
                    If fontOld.Italic Then
                        fontStyleNew = fontOld.Style And Not (fontOld.Style And style)
                    Else
                        fontStyleNew = fontOld.Style Or style
                    End If
                Case FontStyle.Underline
                    If fontOld.Underline Then
                        fontStyleNew = fontOld.Style And Not (fontOld.Style And style)
                    Else
                        fontStyleNew = fontOld.Style Or style
                    End If
                Case FontStyle.Strikeout
                    If fontOld.Strikeout Then
                        fontStyleNew = fontOld.Style And Not (fontOld.Style And style)
                    Else
                        fontStyleNew = fontOld.Style Or style
                    End If
                Case FontStyle.Italic Or FontStyle.Bold
            End Select
            fontNew = FontUtilities.GetFontWithSafeStyle(fontOld.Name, fontOld.Size, fontStyleNew)
            CurrentRichTextBox.SelectionFont = fontNew
            Exit Sub
        End If

        ' Every char in selected region has the same style?
        ' saving position and selection information
        Dim selectionStart As Integer = CurrentRichTextBox.SelectionStart
        Dim selectionLength As Integer = CurrentRichTextBox.SelectionLength
        Dim selectionAlignment = CurrentRichTextBox.SelectionAlignment
        Dim box As MyAytRichTextBox = New MyAytRichTextBox 'create a temp box for work do
        'fast set copy selected RichTextBox rtf string
        box.Rtf = CurrentRichTextBox.SelectedRtf

        Try
            Dim currentStyle As FontStyle
            Dim noPattern As Boolean
            ' The first pass checks whether every selected character has the same style and stops
            ' at the first character that differs.
            For i As Integer = 0 To box.Text.Length - 1
                box.Select(i, 1) 'select each character one by one
                fontOld = box.SelectionFont
                If i = 0 Then 'the first character 
                    currentStyle = fontOld.Style
                Else ' searching for pattern
                    If Not currentStyle = fontOld.Style Then
                        noPattern = True
                        Exit For
                    End If
                End If
            Next i

            ' A mixed selection is first made Regular throughout, taking the face and size of the
            ' first differing character, so the toggle below acts the same on every character. For
            ' example, "ab" bold and "c" plain with Bold requested becomes all bold.
            If noPattern Then 'if no pattern set all character to same style
                box.SelectionStart = 0
                box.SelectionLength = box.TextLength
                fontNew = FontUtilities.GetFontWithSafeStyle(fontOld.Name, fontOld.Size, FontStyle.Regular)
                box.SelectionFont = fontNew
            End If

            ' The second pass flips the requested bit on each character: the bit is cleared where
            ' it is set and added where it is missing.
            For i As Integer = 0 To box.Text.Length - 1
                box.Select(i, 1)
                fontOld = box.SelectionFont
                Select Case style
                    Case FontStyle.Bold
                        If fontOld.Bold Then
                            currentStyle = fontOld.Style And Not (fontOld.Style And style)
                        Else
                            currentStyle = fontOld.Style Or style
                        End If
                    Case FontStyle.Italic
                        If fontOld.Italic Then
                            currentStyle = fontOld.Style And Not (fontOld.Style And style)
                        Else
                            currentStyle = fontOld.Style Or style
                        End If
                    Case FontStyle.Underline
                        If fontOld.Underline Then
                            currentStyle = fontOld.Style And Not (fontOld.Style And style)
                        Else
                            currentStyle = fontOld.Style Or style
                        End If
                    Case FontStyle.Strikeout
                        If fontOld.Strikeout Then
                            currentStyle = fontOld.Style And Not (fontOld.Style And style)
                        Else
                            currentStyle = fontOld.Style Or style
                        End If
                    Case FontStyle.Italic Or FontStyle.Bold
                End Select
                fontNew = FontUtilities.GetFontWithSafeStyle(fontOld.Name, fontOld.Size, currentStyle)
                box.SelectionFont = fontNew
            Next i

            box.SelectionStart = 0
            box.SelectionLength = box.Text.Length
            box.SelectionAlignment = selectionAlignment
            'Set the selectFont to selected text

            CurrentRichTextBox.SuspendLayout()

            ' The restyled RTF replaces the selection, and the saved start, length and alignment
            ' are restored afterwards.
            CurrentRichTextBox.SelectedRtf = box.SelectedRtf
            CurrentRichTextBox.SelectionStart = selectionStart
            CurrentRichTextBox.SelectionLength = selectionLength
            CurrentRichTextBox.SelectionAlignment = selectionAlignment

            CurrentRichTextBox.ResumeLayout()
        Catch ex As OverflowException
        Finally
            ' The scratch box is emptied and disposed on every path, including after an
            ' OverflowException, which discards the change.
            box.Rtf = String.Empty
            box.Dispose()
        End Try

    End Sub

    'Bulleted - working
    Private Sub Bulleted()
        If CurrentRichTextBox Is Nothing Then 'NO selected text or null parameter
            Exit Sub
        End If
        ' Works as a toggle: bullets come with an indent of 25 and a hanging indent of 15, and
        ' turning them off sets both back to 0.
        If Not CurrentRichTextBox.SelectionBullet Then 'Begin bulleted text
            CurrentRichTextBox.SelectionBullet = True
            CurrentRichTextBox.SelectionIndent = 25
            CurrentRichTextBox.SelectionHangingIndent = 15
        Else 'Stop bulleted text
            CurrentRichTextBox.SelectionBullet = False
            CurrentRichTextBox.SelectionIndent = 0
            CurrentRichTextBox.SelectionHangingIndent = 0
        End If
    End Sub

    Private Sub HangingIndent()
    End Sub

    'IncreaseIndent - working
    Private Sub IncreaseIndent()
        If CurrentRichTextBox IsNot Nothing Then
            ' Each step moves the selected paragraphs by 25, the same amount Bulleted uses for its
            ' indent.
            CurrentRichTextBox.SelectionIndent += 25
        End If
    End Sub
    'DecreaseIndent - working
    Private Sub DecreaseIndent()
        If CurrentRichTextBox IsNot Nothing Then
            CurrentRichTextBox.SelectionIndent -= 25
        End If
    End Sub

    Private Sub AlignLeft()
        If CurrentRichTextBox Is Nothing Then
            Exit Sub
        End If

        CurrentRichTextBox.SelectionAlignment = HorizontalAlignment.Left
    End Sub

    Private Sub AlignCenter()
        If CurrentRichTextBox Is Nothing Then
            Exit Sub
        End If

        CurrentRichTextBox.SelectionAlignment = HorizontalAlignment.Center
    End Sub

    Private Sub AlignRight()
        If CurrentRichTextBox Is Nothing Then
            Exit Sub
        End If

        CurrentRichTextBox.SelectionAlignment = HorizontalAlignment.Right
    End Sub

    Private Sub RapidSpell1_WordAdded(ByVal sender As Object, ByVal e As Keyoti.RapidSpell.WordAddedEventArgs) Handles RapidSpell1.WordAdded
        ' When the user adds a word, the workspace is asked to refresh the user dictionary.
        RadFormWorkspace.UpdateUserDictionary()
    End Sub

    Friend Overrides Sub LoadSpellchecker()
        RapidSpell1.DictFilePath = RadFormWorkspace.DictionaryFilePath
        RapidSpell1.UserDictionaryFile = RadFormWorkspace.UserDictionaryFilePath
        RapidSpell1.LanguageParser = RadFormWorkspace.LanguageType
        RapidSpell1.IncludeUserDictionaryInSuggestions = True
        ' The checker's own menu is off because ContextMenuStripTextItemSetup builds the Auto
        ' Correct submenu from its suggestions.
        RapidSpell1.ContextMenuStripEnabled = False
        RapidSpell1.CheckAsYouType = RadFormWorkspace.AppSettings.AutoSpellcheck
        RapidSpell1.AutoCorrectEnabled = False
        RapidSpell1.IgnoreIncorrectSentenceCapitalization = True
        RapidSpell1.SetRepaintTimer(200)
    End Sub

    Friend Overrides Sub UpdateUserDictionary()
        RapidSpell1.UserDictionaryFile = RadFormWorkspace.UserDictionaryFilePath
        ' The file is reloaded and all registered text is rechecked, so words just added stop
        ' being marked.
        RapidSpell1.ForceCheckAll()
    End Sub

    ''' <summary>
    ''' Prepares textBox for using spellcheck
    ''' </summary>
    Public Sub AddTextBoxToRapidSpell(ByVal textBox As MyAytRichTextBox)
        ' The setting is read when a box is added, so a box added while as-you-type checking is
        ' off stays unregistered even if the setting is turned on later.
        If RadFormWorkspace.AppSettings.AutoSpellcheck Then
            RapidSpell1.AddTextComponent(textBox)
        End If
    End Sub

    ''' <summary>
    ''' Makes textbox stop using spellcheck
    ''' </summary>
    Public Sub RemoveTextBoxFromRapidSpell(ByVal textBox As MyAytRichTextBox)
        RapidSpell1.RemoveTextComponent(textBox)
    End Sub

    Private Sub UTextItem_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If RapidSpell1 IsNot Nothing Then
            RapidSpell1.Dispose()
        End If

        ' TextFont is a clone made in SetValues or ResetAfterFontChange, so disposing it here
        ' leaves the data item's font untouched.
        If Me.TextFont IsNot Nothing Then
            Me.TextFont.Dispose()
        End If

        If CurrentRichTextBox Is Nothing Then

        Else
            If CurrentRichTextBox.IsDisposed Then

            Else
                ' The current box is emptied before disposal, and this is skipped when it is
                ' missing or already disposed.
                CurrentRichTextBox.Rtf = String.Empty
                CurrentRichTextBox.Dispose()
            End If
        End If

        If _questionImage IsNot Nothing Then
            _questionImage.Dispose()
            _questionImage = Nothing
        End If
    End Sub

End Class
