' Stand-in for Keyoti RapidSpell's RapidSpellAsYouType (which can't be had here): checks its text
' boxes shortly after each change, underlines the misspelt words and offers suggestions, Ignore All
' and Add for the word under a right-click (in its own menu, or through GetSuggestionsToolStripItems).
Namespace Keyoti.RapidSpell

    Public Class RapidSpellAsYouType
        Inherits SpellComponentBase

        Private ReadOnly _boxes As New List(Of AYTRichTextBox)
        Private ReadOnly _pending As New HashSet(Of AYTRichTextBox)
        Private WithEvents _timer As New Timer With {.Interval = 300}
        Private _menuBox As AYTRichTextBox
        Private _menuIndex As Integer
        Private _checkAsYouType As Boolean = True

        Public Event WordAdded(sender As Object, e As WordAddedEventArgs)

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property CheckAsYouType As Boolean
            Get
                Return _checkAsYouType
            End Get
            Set(value As Boolean)
                _checkAsYouType = value
                ForceCheckAll()
            End Set
        End Property

        Public Property ContextMenuStripEnabled As Boolean = True
        Public Property ShowSuggestionsContextMenu As Boolean = True
        Public Property ShowSuggestionsWhenTextIsSelected As Boolean
        Public Property ShowAddMenuOption As Boolean = True
        Public Property ShowCutCopyPasteMenuOnTextBoxBase As Boolean = True
        Public Property AddMenuText As String = "Add"
        Public Property IgnoreMenuText As String = "Ignore"
        Public Property IgnoreAllMenuText As String = "Ignore All"
        Public Property RemoveDuplicateWordText As String = "Remove duplicate word"
        Public Property UnderlineColor As Color = Color.Red
        Public Property UnderlineStyle As UnderlineStyle
        ''' <summary>After a word is added or ignored, every box is checked again (else only the one).</summary>
        Public Property UpdateAllTextBoxes As Boolean = True
        Public Property AutoCorrectEnabled As Boolean

        ''' <summary>A box to check (the designer's single box).</summary>
        Public Property TextComponent As AYTRichTextBox
            Get
                Return _boxes.FirstOrDefault()
            End Get
            Set(value As AYTRichTextBox)
                If value IsNot Nothing Then AddTextComponent(value)
            End Set
        End Property

        Public Property TextBoxBase As TextBoxBase
            Get
                Return TextComponent
            End Get
            Set(value As TextBoxBase)
                TextComponent = TryCast(value, AYTRichTextBox)
            End Set
        End Property

        Public Sub AddTextComponent(textBox As AYTRichTextBox)
            If _boxes.Contains(textBox) Then Exit Sub
            _boxes.Add(textBox)
            AddHandler textBox.TextChanged, AddressOf Box_TextChanged
            AddHandler textBox.MouseDown, AddressOf Box_MouseDown
            AddHandler textBox.Disposed, AddressOf Box_Disposed
            CheckLater(textBox)
        End Sub

        Public Sub RemoveTextComponent(textBox As AYTRichTextBox)
            If Not _boxes.Remove(textBox) Then Exit Sub
            RemoveHandler textBox.TextChanged, AddressOf Box_TextChanged
            RemoveHandler textBox.MouseDown, AddressOf Box_MouseDown
            RemoveHandler textBox.Disposed, AddressOf Box_Disposed
            _pending.Remove(textBox)
            If _menuBox Is textBox Then _menuBox = Nothing
            If Not textBox.IsDisposed Then textBox.BadWords = New List(Of BadWord)
        End Sub

        Public Sub RemoveAllTextComponents()
            For Each box In _boxes.ToArray()
                RemoveTextComponent(box)
            Next
        End Sub

        ''' <summary>Sets how long after a change (in ms) the box is checked and repainted.</summary>
        Public Sub SetRepaintTimer(milliseconds As Integer)
            _timer.Interval = Math.Max(1, milliseconds)
        End Sub

        ''' <summary>Checks every box again now.</summary>
        Public Sub ForceCheckAll()
            For Each box In _boxes.ToArray()
                CheckBox(box)
            Next
        End Sub

        ''' <summary>
        ''' The menu items for the misspelt word under the last right-click (or at the caret):
        ''' its suggestions, then Ignore All and Add; Nothing when there is no such word.
        ''' </summary>
        Public Function GetSuggestionsToolStripItems() As ToolStripItem()
            Dim box = If(_menuBox, _boxes.FirstOrDefault(Function(b) b.Focused))
            If box Is Nothing OrElse box.IsDisposed Then Return Nothing
            Dim index = If(box Is _menuBox, _menuIndex, box.SelectionStart)
            Dim bad = box.BadWords.FirstOrDefault(Function(b) index >= b.StartPosition AndAlso index <= b.EndPosition)
            If bad Is Nothing OrElse (box.SelectionLength > 0 AndAlso Not ShowSuggestionsWhenTextIsSelected) Then Return Nothing

            Dim items As New List(Of ToolStripItem)
            If bad.IsDuplicate Then
                items.Add(New ToolStripMenuItem(RemoveDuplicateWordText, Nothing, Sub() RemoveDuplicate(box, bad)))
            Else
                For Each suggestion In RapidSpellChecker.FindSuggestions(bad.Word).Take(10)
                    Dim newWord = suggestion
                    items.Add(New ToolStripMenuItem(newWord, Nothing, Sub() Replace(box, bad, newWord)) With {.Font = New Font(SystemFonts.MenuFont, FontStyle.Bold)})
                Next
                If items.Count = 0 Then items.Add(New ToolStripMenuItem("(no suggestions)") With {.Enabled = False})
                items.Add(New ToolStripSeparator())
                items.Add(New ToolStripMenuItem(IgnoreMenuText, Nothing, Sub() box.BadWords = box.BadWords.Where(Function(b) b IsNot bad).ToList()))
                items.Add(New ToolStripMenuItem(IgnoreAllMenuText, Nothing, Sub() IgnoreAll(box, bad.Word)))
                If ShowAddMenuOption Then items.Add(New ToolStripMenuItem(AddMenuText, Nothing, Sub() AddWord(box, bad.Word)))
            End If
            Return items.ToArray()
        End Function

        Protected Overrides Sub OnDictionaryChanged()
            ForceCheckAll()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                RemoveAllTextComponents()
                _timer.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private Sub CheckLater(box As AYTRichTextBox)
            _pending.Add(box)
            _timer.Stop()
            _timer.Start()
        End Sub

        Private Sub CheckBox(box As AYTRichTextBox)
            If box.IsDisposed Then Exit Sub
            box.UnderlineColor = UnderlineColor
            box.BadWords = If(CheckAsYouType AndAlso IsCheckable(box), RapidSpellChecker.FindBadWords(box.Text, 0).ToList(), New List(Of BadWord))
        End Sub

        Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles _timer.Tick
            _timer.Stop()
            For Each box In _pending.ToArray()
                CheckBox(box)
            Next
            _pending.Clear()
        End Sub

        Private Sub Box_TextChanged(sender As Object, e As EventArgs)
            CheckLater(DirectCast(sender, AYTRichTextBox))
        End Sub

        Private Sub Box_Disposed(sender As Object, e As EventArgs)
            RemoveTextComponent(DirectCast(sender, AYTRichTextBox))
        End Sub

        Private Sub Box_MouseDown(sender As Object, e As MouseEventArgs)
            If e.Button <> MouseButtons.Right Then Exit Sub
            _menuBox = DirectCast(sender, AYTRichTextBox)
            _menuIndex = _menuBox.GetCharIndexFromPosition(e.Location)
            If Not (ContextMenuStripEnabled AndAlso ShowSuggestionsContextMenu) Then Exit Sub
            Dim items = GetSuggestionsToolStripItems()
            If items Is Nothing Then Exit Sub
            Dim menu As New ContextMenuStrip()
            menu.Items.AddRange(items)
            If ShowCutCopyPasteMenuOnTextBoxBase Then
                Dim box = _menuBox
                menu.Items.Add(New ToolStripSeparator())
                menu.Items.Add(New ToolStripMenuItem("Cut", Nothing, Sub() box.Cut()) With {.Enabled = box.SelectionLength > 0})
                menu.Items.Add(New ToolStripMenuItem("Copy", Nothing, Sub() box.Copy()) With {.Enabled = box.SelectionLength > 0})
                menu.Items.Add(New ToolStripMenuItem("Paste", Nothing, Sub() box.Paste()))
            End If
            ' Shown instead of the box's own menu, which comes back when this one closes.
            Dim original = _menuBox.ContextMenuStrip
            Dim owner = _menuBox
            owner.ContextMenuStrip = menu
            AddHandler menu.Closed, Sub()
                                        owner.ContextMenuStrip = original
                                        owner.BeginInvoke(New Action(AddressOf menu.Dispose))
                                    End Sub
        End Sub

        Private Sub Replace(box As AYTRichTextBox, bad As BadWord, newWord As String)
            TextEditing.ReplaceRange(box, bad.StartPosition, bad.Word.Length, newWord)
        End Sub

        Private Sub RemoveDuplicate(box As AYTRichTextBox, bad As BadWord)
            Dim start = bad.StartPosition
            While start > 0 AndAlso Char.IsWhiteSpace(box.Text(start - 1))
                start -= 1
            End While
            TextEditing.ReplaceRange(box, start, bad.EndPosition - start, String.Empty)
        End Sub

        Private Sub IgnoreAll(box As AYTRichTextBox, word As String)
            RapidSpellChecker.IgnoreList.Add(word)
            Recheck(box)
        End Sub

        Private Sub AddWord(box As AYTRichTextBox, word As String)
            RapidSpellChecker.AddWord(word)
            Recheck(box)
            RaiseEvent WordAdded(Me, New WordAddedEventArgs(word))
        End Sub

        ''' <summary>Called by the dialog coupled to this component after it added a word to the user
        ''' dictionary: the word is read from there, and the boxes are checked again.</summary>
        Friend Sub OnWordAddedElsewhere()
            RapidSpellChecker.LoadUserDictionary()
            ForceCheckAll()
        End Sub

        Friend Sub Recheck(box As AYTRichTextBox)
            If UpdateAllTextBoxes OrElse box Is Nothing Then ForceCheckAll() Else CheckBox(box)
        End Sub
    End Class

End Namespace
