' Stand-in for Keyoti RapidSpell's RapidSpellDialog and RapidSpellAYTDialogCoupler (which can't be
' had here): Check() walks TextBoxBaseToCheck word by word and, for each misspelt word, shows a
' modal spelling dialog (Ignore, Ignore All, Add, Change, Change All, Cancel). The coupler shares
' added and ignored words with a RapidSpellAsYouType.
Namespace Keyoti.RapidSpell

    Public Class RapidSpellDialog
        Inherits SpellComponentBase

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property TextBoxBaseToCheck As TextBoxBase
        Public ReadOnly Property Texts As New RapidSpellDialogTexts
        Public Property ModalOwner As Control
        Public Property ShowFinishedBoxAtEnd As Boolean = True
        Public Property QueryTextBoxMultiline As Boolean = True
        ' Applied to the dialog form. Location is also where the form was when it last closed.
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property ControlBox As Boolean = True
        Public Property FormBorderStyle As FormBorderStyle = FormBorderStyle.FixedDialog
        Public Property Icon As Icon
        Public Property Location As Point
        Public Property MinimizeBox As Boolean
        Public Property ShowInTaskbar As Boolean
        Public Property SizeGripStyle As SizeGripStyle
        Public Property StartPosition As FormStartPosition = FormStartPosition.CenterParent
        Public Property TopMost As Boolean

        ' Kept for the designer; the dialog does not depend on them.
        Public Property AllOperationScope As OperationScope
        Public Property AlwaysShowDialog As Boolean
        Public Property CheckFromStartOfTextOnMultiples As Boolean = True
        Public Property MdiParent As Form
        Public Property Modal As Boolean = True
        Public Property ModalAutoDispose As Boolean
        Public Property NumberSuggestionList As Boolean
        Public Property ShowContextSentence As Boolean = True
        Public Property ShowOptionForCheckAsYouType As Boolean
        Public Property ShowOptionForMultipleUserDictionaries As Boolean
        Public Property ShowOptionsButton As Boolean
        Public Property ShowUndoButton As Boolean
        Public Property ThirdPartyTextComponentToCheck As Object
        Public Property TopLevel As Boolean = True

        Friend Property Coupler As RapidSpellAYTDialogCoupler

        ''' <summary>Raised when the user adds a word to the user dictionary.</summary>
        Public Event WordAdded(sender As Object, e As WordAddedEventArgs)

        ''' <summary>Checks TextBoxBaseToCheck from its start, asking about each misspelt word.</summary>
        Public Sub Check()
            Dim box = TextBoxBaseToCheck
            If Not IsCheckable(box) Then Exit Sub
            Dim engine = RapidSpellChecker
            Dim ayt = Coupler?.RapidSpellAsYouType
            engine.LoadUserDictionary()
            If ayt IsNot Nothing Then engine.IgnoreList.AddRange(ayt.RapidSpellChecker.IgnoreList.Except(engine.IgnoreList).ToList())
            Dim changeAll As New Dictionary(Of String, String)
            Dim position = 0
            Using form As New SpellingForm(Me)
                Do
                    engine.Check(box.Text)
                    engine.SetPosition(position)
                    Dim bad = engine.NextBadWord()
                    If bad Is Nothing Then Exit Do
                    Dim newWord As String = Nothing
                    If Not bad.IsDuplicate AndAlso changeAll.TryGetValue(bad.Word, newWord) Then
                        position = Replace(box, bad, newWord)
                        Continue Do
                    End If
                    box.Select(bad.StartPosition, bad.Word.Length)
                    box.ScrollToCaret()
                    Dim action = form.Ask(bad, If(bad.IsDuplicate, New List(Of String), engine.FindSuggestions(bad.Word)), If(ModalOwner, box).FindForm())
                    Location = form.Location
                    position = bad.EndPosition
                    Select Case action
                        Case SpellingForm.Action.IgnoreAll
                            engine.IgnoreList.Add(bad.Word)
                            ayt?.RapidSpellChecker.IgnoreList.Add(bad.Word)
                        Case SpellingForm.Action.Add
                            engine.AddWord(bad.Word)
                            ayt?.OnWordAddedElsewhere()
                            RaiseEvent WordAdded(Me, New WordAddedEventArgs(bad.Word))
                        Case SpellingForm.Action.Change
                            position = Replace(box, bad, form.NewWord)
                        Case SpellingForm.Action.ChangeAll
                            changeAll(bad.Word) = form.NewWord
                            position = Replace(box, bad, form.NewWord)
                        Case SpellingForm.Action.Cancel
                            ayt?.ForceCheckAll()
                            Exit Sub
                    End Select
                Loop
            End Using
            ayt?.ForceCheckAll()
            If ShowFinishedBoxAtEnd Then MessageBox.Show(If(ModalOwner, box).FindForm(), Texts.CheckCompletePopUpText, Texts.CheckCompletePopUpTitle)
        End Sub

        ''' <summary>Puts newWord in place of the bad word (an empty one removes it with the space before it).</summary>
        Private Shared Function Replace(box As TextBoxBase, bad As BadWord, newWord As String) As Integer
            Dim start = bad.StartPosition
            If newWord = String.Empty Then
                While start > 0 AndAlso Char.IsWhiteSpace(box.Text(start - 1))
                    start -= 1
                End While
            End If
            TextEditing.ReplaceRange(box, start, bad.EndPosition - start, newWord)
            Return start + newWord.Length
        End Function

        ''' <summary>The modal form that asks about one misspelt word.</summary>
        Private Class SpellingForm
            Inherits Form

            Friend Enum Action
                Ignore
                IgnoreAll
                Add
                Change
                ChangeAll
                Cancel
            End Enum

            Private ReadOnly _owner As RapidSpellDialog
            Private ReadOnly _label As New Label With {.Location = New Point(10, 8), .AutoSize = True}
            Private ReadOnly _query As New TextBox With {.Location = New Point(10, 28), .Width = 280}
            Private ReadOnly _suggestions As New ListBox With {.Location = New Point(10, 108), .Size = New Size(280, 130), .IntegralHeight = False}
            Private _chosen As Action
            Private _badWord As String

            Friend Sub New(owner As RapidSpellDialog)
                _owner = owner
                Dim t = owner.Texts
                Text = t.DialogTitleText
                ClientSize = New Size(420, 250)
                MaximizeBox = False
                MinimizeBox = owner.MinimizeBox
                ControlBox = owner.ControlBox
                FormBorderStyle = owner.FormBorderStyle
                ShowInTaskbar = owner.ShowInTaskbar
                SizeGripStyle = owner.SizeGripStyle
                TopMost = owner.TopMost
                If owner.Icon IsNot Nothing Then Icon = owner.Icon Else ShowIcon = False
                If Not owner.BackColor.IsEmpty Then BackColor = owner.BackColor
                If Not owner.ForeColor.IsEmpty Then ForeColor = owner.ForeColor
                StartPosition = owner.StartPosition
                If StartPosition = FormStartPosition.Manual Then Location = owner.Location
                _query.Multiline = owner.QueryTextBoxMultiline
                _query.Height = If(_query.Multiline, 50, _query.Height)
                Controls.AddRange({_label, _query, New Label With {.Text = t.SuggestionsLabelText, .Location = New Point(10, 88), .AutoSize = True}, _suggestions})
                Dim captions = {t.IgnoreButtonText, t.IgnoreAllButtonText, t.AddButtonText, t.ChangeButtonText, t.ChangeAllButtonText, t.CancelButtonText}
                For i = 0 To captions.Length - 1
                    Dim chosen = CType(i, Action)
                    Dim button As New Button With {.Text = captions(i), .Location = New Point(305, 28 + i * 34), .Size = New Size(105, 28)}
                    AddHandler button.Click, Sub()
                                                 _chosen = chosen
                                                 DialogResult = DialogResult.OK
                                             End Sub
                    Controls.Add(button)
                    If chosen = Action.Change Then AcceptButton = button
                Next
                AddHandler _suggestions.DoubleClick, Sub()
                                                         _chosen = Action.Change
                                                         DialogResult = DialogResult.OK
                                                     End Sub
            End Sub

            ''' <summary>The query text once edited, else the chosen suggestion.</summary>
            Friend ReadOnly Property NewWord As String
                Get
                    If _query.Text <> _badWord OrElse _suggestions.SelectedIndex < 0 OrElse Not _suggestions.Enabled Then Return _query.Text.Trim()
                    Return _suggestions.SelectedItem.ToString()
                End Get
            End Property

            Friend Function Ask(bad As BadWord, suggestions As List(Of String), ownerForm As Form) As Action
                Dim t = _owner.Texts
                _badWord = bad.Word
                _label.Text = If(bad.IsDuplicate, t.RemoveDuplicateWordText, t.NotInDictionaryLabelText)
                _query.Text = If(bad.IsDuplicate, String.Empty, bad.Word)
                _suggestions.Items.Clear()
                _suggestions.Enabled = suggestions.Count > 0
                If suggestions.Count > 0 Then
                    _suggestions.Items.AddRange(suggestions.Cast(Of Object)().ToArray())
                    _suggestions.SelectedIndex = 0
                Else
                    _suggestions.Items.Add(t.NoSuggestionsText)
                End If
                _chosen = Action.Cancel
                If ShowDialog(ownerForm) <> DialogResult.OK Then _chosen = Action.Cancel
                StartPosition = FormStartPosition.Manual
                Return _chosen
            End Function
        End Class
    End Class

    ''' <summary>The dialog's captions and messages.</summary>
    Public Class RapidSpellDialogTexts
        Public AddButtonText As String = "A&dd", CancelButtonText As String = "Canc&el",
            ChangeAllButtonText As String = "Chan&ge All", ChangeButtonText As String = "&Change",
            CheckCompletePopUpText As String = "The spelling check is complete.", CheckCompletePopUpTitle As String = "Spelling",
            DialogTitleText As String = "Spelling", IgnoreAllButtonText As String = "Ignore &All", IgnoreButtonText As String = "&Ignore",
            NoSuggestionsText As String = "No Suggestions.", NotInDictionaryLabelText As String = "Not In Dictionary:",
            RemoveDuplicateWordText As String = "Remove duplicate word", SuggestionsLabelText As String = "Suggestions:"
        ' Kept for the designer; the dialog does not show them.
        Public CheckingSpellingText, FindingSuggestionsLabelText, FindSuggestionsLabelText, FinishedCheckingSelectionPopUpText,
            FinishedCheckingSelectionPopUpTitle, InDictionaryLabelText, LoadingDictionaryText, OptionsButtonText,
            OptionsFormAdvancedSettingsText, OptionsFormAlwaysSuggestCorrectionsText, OptionsFormBasicSettingsText, OptionsFormCancelText,
            OptionsFormCheckAsYouTypeText, OptionsFormIgnoreImproperCaseText, OptionsFormIgnoreInternetAddressesText,
            OptionsFormIgnoreWordsInUppercaseText, OptionsFormIgnoreWordsWithNumbersText, OptionsFormOKText, OptionsFormRecheckTextText,
            OptionsFormSuggestFromMainDictionaryOnlyText, OptionsFormTitleText, OptionsFormUserDictionaryEditText, ResumeButtonText,
            UndoButtonText, UserDictionaryFormAddText, UserDictionaryFormCancelText, UserDictionaryFormContentsText,
            UserDictionaryFormDeleteText, UserDictionaryFormDictionaryLabelText, UserDictionaryFormOKText, UserDictionaryFormTitleText,
            UserDictionaryFormWordLabelText, UserDictionarySelectFormAddFileText, UserDictionarySelectFormCancelText,
            UserDictionarySelectFormChangeDefaultText, UserDictionarySelectFormDeleteText, UserDictionarySelectFormDictionaryLabelText,
            UserDictionarySelectFormEditFileText, UserDictionarySelectFormGroupBoxTitleText, UserDictionarySelectFormNewFileText,
            UserDictionarySelectFormOKText, UserDictionarySelectFormRemoveFileText, UserDictionarySelectFormTitleText As String
    End Class

    ''' <summary>Couples a RapidSpellDialog with a RapidSpellAsYouType: words the dialog adds or ignores
    ''' are added or ignored as you type too, and its boxes are checked again after the dialog.</summary>
    Public Class RapidSpellAYTDialogCoupler
        Inherits Component

        Private _dialog As RapidSpellDialog

        Public Property RapidSpellAsYouType As RapidSpellAsYouType

        Public Property RapidSpellDialog As RapidSpellDialog
            Get
                Return _dialog
            End Get
            Set(value As RapidSpellDialog)
                _dialog = value
                If value IsNot Nothing Then value.Coupler = Me
            End Set
        End Property
    End Class

End Namespace
