' Stand-in for Keyoti RapidSpell (which can't be had here): the options that RapidSpellAsYouType and
' RapidSpellDialog share, and the checking engine (RapidSpellChecker) they own.
Namespace Keyoti.RapidSpell

    Public MustInherit Class SpellComponentBase
        Inherits Component

        Private _userDictionaryFile As String

        Protected Sub New()
            RapidSpellChecker = New RapidSpellChecker(Me)
        End Sub

        ''' <summary>The engine that checks with these options.</summary>
        Public ReadOnly Property RapidSpellChecker As RapidSpellChecker

        ''' <summary>The Hunspell .dic file (its .aff beside it); empty for Debian's en_US.</summary>
        Public Property DictFilePath As String

        ''' <summary>The user dictionary file. Setting it (again) reads its words (again).</summary>
        Public Property UserDictionaryFile As String
            Get
                Return _userDictionaryFile
            End Get
            Set(value As String)
                _userDictionaryFile = value
                RapidSpellChecker.LoadUserDictionary()
                OnDictionaryChanged()
            End Set
        End Property

        Public Property IgnoreCapitalizedWords As Boolean
        Public Property IgnoreURLsAndEmailAddresses As Boolean = True
        Public Property IgnoreWordsWithDigits As Boolean = True
        Public Property IncludeUserDictionaryInSuggestions As Boolean = True
        Public Property WarnDuplicates As Boolean
        Public Property CheckReadOnlyTextBoxes As Boolean
        Public Property CheckDisabledTextBoxes As Boolean

        ' Kept for the designer; the checking above does not depend on them.
        Public Property AllowAnyCase As Boolean
        Public Property AllowMixedCase As Boolean
        Public Property CheckCompoundWords As Boolean
        Public Property ConsiderationRange As Integer = 500
        Public Property FindCapitalizedSuggestions As Boolean = True
        Public Property GUILanguage As LanguageType
        Public Property IgnoreIncorrectSentenceCapitalization As Boolean
        Public Property IgnoreInEnglishLowerCaseI As Boolean
        Public Property IgnoreXML As Boolean
        Public Property LanguageParser As LanguageType
        Public Property LookIntoHyphenatedText As Boolean = True
        Public Property OptionsEnabled As Boolean
        Public Property OptionsFileName As String
        Public Property OptionsStorageLocation As Options.UserOptions.StorageType
        Public Property SeparateHyphenWords As Boolean
        Public Property SuggestionsMethod As SuggestionsMethodType
        Public Property SuggestSplitWords As Boolean = True
        Public Property V2Parser As Boolean = True

        ''' <summary>Called when the user dictionary has been read again.</summary>
        Protected Overridable Sub OnDictionaryChanged()
        End Sub

        ''' <summary>Whether the box is checked at all under CheckReadOnlyTextBoxes/CheckDisabledTextBoxes.</summary>
        Friend Function IsCheckable(box As TextBoxBase) As Boolean
            Return box IsNot Nothing AndAlso Not box.IsDisposed AndAlso (CheckReadOnlyTextBoxes OrElse Not box.ReadOnly) AndAlso (CheckDisabledTextBoxes OrElse box.Enabled)
        End Function
    End Class

End Namespace
