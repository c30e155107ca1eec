' Stand-in for Keyoti RapidSpell (which can't be had here): the checking engine, its bad words and
' enumerations. Words are checked with WeCantSpell.Hunspell against a Hunspell dictionary (.dic with
' its .aff beside it; Debian's en_US when no path is given); added words go to the user dictionary
' file, one word a line.
Imports System.IO
Imports System.Text.RegularExpressions
Imports WeCantSpell.Hunspell

Namespace Keyoti.RapidSpell

    Public Enum LanguageType
        English
    End Enum

    Public Enum SuggestionsMethodType
        HashingSuggestions
    End Enum

    Public Enum UnderlineStyle
        Squiggle
    End Enum

    Public Enum OperationScope
        CurrentTextBox
    End Enum

    Public Class WordAddedEventArgs
        Inherits EventArgs

        Public Sub New(word As String)
            Me.Word = word
        End Sub

        Public ReadOnly Property Word As String
    End Class

    Public Class BadWord
        Public Sub New(word As String, startPosition As Integer, isDuplicate As Boolean)
            Me.Word = word
            Me.StartPosition = startPosition
            Me.IsDuplicate = isDuplicate
        End Sub

        Public ReadOnly Property Word As String
        Public ReadOnly Property StartPosition As Integer
        ''' <summary>The index just after the word.</summary>
        Public ReadOnly Property EndPosition As Integer
            Get
                Return StartPosition + Word.Length
            End Get
        End Property
        ''' <summary>The word repeats the one before it ("the the") rather than being misspelt.</summary>
        Friend ReadOnly Property IsDuplicate As Boolean
    End Class

    ''' <summary>
    ''' Checks one text at a time: Check sets the text, SetPosition the place to go on from and
    ''' NextBadWord finds the next misspelt word there. Its options are those of the component that
    ''' owns it (RapidSpellAsYouType or RapidSpellDialog).
    ''' </summary>
    Public Class RapidSpellChecker
        Friend Const DefaultDictionary As String = "/usr/share/hunspell/en_US.dic"
        Private Shared ReadOnly s_wordLists As New Dictionary(Of String, WordList)
        Private Shared ReadOnly s_word As New Regex("[\p{L}\p{N}]+(?:['’][\p{L}\p{N}]+)*")
        Private Shared ReadOnly s_address As New Regex("\S+@\S+\.\S+|\b(?:https?://|ftp://|www\.)\S+", RegexOptions.IgnoreCase)

        Private ReadOnly _owner As SpellComponentBase
        Private ReadOnly _known As New Dictionary(Of String, Boolean)
        Private _userWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Private _wordList As WordList
        Private _wordListPath As String
        Private _text As String = String.Empty
        Private _position As Integer

        Friend Sub New(owner As SpellComponentBase)
            _owner = owner
        End Sub

        Public ReadOnly Property IgnoreList As New List(Of String)
        Public ReadOnly Property CurrentBadWord As BadWord

        Public Sub Check(text As String)
            _text = If(text, String.Empty)
            _position = 0
            _CurrentBadWord = Nothing
        End Sub

        Public Sub SetPosition(position As Integer)
            _position = position
        End Sub

        Public Function NextBadWord() As BadWord
            _CurrentBadWord = FindBadWords(_text, _position).FirstOrDefault()
            If _CurrentBadWord IsNot Nothing Then _position = _CurrentBadWord.EndPosition
            Return _CurrentBadWord
        End Function

        ''' <summary>Adds the word to the user dictionary file, so it is accepted from now on.</summary>
        Public Sub AddWord(word As String)
            If String.IsNullOrWhiteSpace(word) OrElse _userWords.Contains(word) Then Exit Sub
            _userWords.Add(word)
            _known.Remove(word)
            Dim file = _owner.UserDictionaryFile
            If Not String.IsNullOrEmpty(file) Then
                Dim folder = Path.GetDirectoryName(Path.GetFullPath(file))
                If Not Directory.Exists(folder) Then Directory.CreateDirectory(folder)
                System.IO.File.AppendAllText(file, word & Environment.NewLine)
            End If
        End Sub

        ''' <summary>Reads the user dictionary file again (one word a line).</summary>
        Friend Sub LoadUserDictionary()
            _userWords = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim file = _owner.UserDictionaryFile
            If Not String.IsNullOrEmpty(file) AndAlso System.IO.File.Exists(file) Then
                For Each line In System.IO.File.ReadAllLines(file)
                    If line.Trim() <> String.Empty Then _userWords.Add(line.Trim())
                Next
            End If
            _known.Clear()
        End Sub

        Private ReadOnly Property Words As WordList
            Get
                Dim dicPath = If(String.IsNullOrEmpty(_owner.DictFilePath), DefaultDictionary, _owner.DictFilePath)
                If _wordList Is Nothing OrElse dicPath <> _wordListPath Then
                    SyncLock s_wordLists
                        If Not s_wordLists.TryGetValue(dicPath, _wordList) Then
                            _wordList = WordList.CreateFromFiles(dicPath)
                            s_wordLists(dicPath) = _wordList
                        End If
                    End SyncLock
                    _wordListPath = dicPath
                    _known.Clear()
                End If
                Return _wordList
            End Get
        End Property

        Friend Function LookUp(word As String) As Boolean
            If IgnoreList.Contains(word) OrElse _userWords.Contains(word) Then Return True
            Dim known As Boolean
            If Not _known.TryGetValue(word, known) Then
                known = Words.Check(word.Replace("’"c, "'"c))
                _known(word) = known
            End If
            Return known
        End Function

        ''' <summary>The misspelt (and, with WarnDuplicates, repeated) words of text from a position on.</summary>
        Friend Iterator Function FindBadWords(text As String, fromPosition As Integer) As IEnumerable(Of BadWord)
            Dim addresses = If(_owner.IgnoreURLsAndEmailAddresses, s_address.Matches(text).Cast(Of Match)().ToList(), New List(Of Match))
            Dim previous As Match = Nothing
            For Each m As Match In s_word.Matches(text)
                Dim word = m.Value
                Dim duplicate = _owner.WarnDuplicates AndAlso previous IsNot Nothing AndAlso
                    String.Equals(previous.Value, word, StringComparison.OrdinalIgnoreCase) AndAlso
                    text.Substring(previous.Index + previous.Length, m.Index - previous.Index - previous.Length).Trim() = String.Empty
                previous = m
                If m.Index < fromPosition Then Continue For
                If addresses.Any(Function(a) m.Index >= a.Index AndAlso m.Index < a.Index + a.Length) Then Continue For
                If word.Any(AddressOf Char.IsDigit) AndAlso (_owner.IgnoreWordsWithDigits OrElse word.All(AddressOf Char.IsDigit)) Then Continue For
                If _owner.IgnoreCapitalizedWords AndAlso word.Length > 1 AndAlso word = word.ToUpperInvariant() Then Continue For
                If duplicate OrElse Not LookUp(word) Then Yield New BadWord(word, m.Index, duplicate)
            Next
        End Function

        Public Function FindSuggestions(word As String) As List(Of String)
            Dim result = Words.Suggest(word).ToList()
            If _owner.IncludeUserDictionaryInSuggestions Then
                result.AddRange(_userWords.Where(Function(u) Not result.Contains(u) AndAlso EditDistance(u.ToLowerInvariant(), word.ToLowerInvariant()) <= 2))
            End If
            Return result
        End Function

        Private Shared Function EditDistance(a As String, b As String) As Integer
            Dim d(a.Length, b.Length) As Integer
            For i = 0 To a.Length : d(i, 0) = i : Next
            For j = 0 To b.Length : d(0, j) = j : Next
            For i = 1 To a.Length
                For j = 1 To b.Length
                    d(i, j) = Math.Min(Math.Min(d(i - 1, j) + 1, d(i, j - 1) + 1), d(i - 1, j - 1) + If(a(i - 1) = b(j - 1), 0, 1))
                Next
            Next
            Return d(a.Length, b.Length)
        End Function
    End Class

End Namespace

Namespace Keyoti.RapidSpell.Options
    Public Class UserOptions
        Public Enum StorageType
            AppData
            AppRegistry
            DoNotSave
            Registry
            RegistryCurrentUser
        End Enum
    End Class
End Namespace
