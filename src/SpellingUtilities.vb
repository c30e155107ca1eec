Imports System.Globalization
Imports System.IO

''' <summary>
''' Spelling dictionaries and Change All. A dictionary is a Hunspell pair (name.dic with name.aff
''' beside it) in the system's Hunspell folder. The options list it by language name, "English
''' (U.S.)" for en_US, and the spellcheckers are given its .dic file (GetDictionaryFilePath).
''' </summary>
Public Module SpellingUtilities

    Private Const HunspellFolder As String = "/usr/share/hunspell"

    ''' <summary>
    ''' Shared by every Change All: each call overwrites what the last one left.
    ''' </summary>
    Private m_changeAllRichTextBox As New RichTextBox

    ''' <summary>
    ''' The names of the installed dictionaries, in file name order.
    ''' </summary>
    Public Function GetAvailableSpellCheckDictionaries() As ArrayList
        Return New ArrayList(GetDictionaryFiles().Select(Function(dicFile) GetDictionaryName(dicFile)).ToList())
    End Function

    Public Function IsValidDictionary(ByVal dictionaryName As String) As Boolean
        Return GetAvailableSpellCheckDictionaries().Contains(dictionaryName)
    End Function

    ''' <summary>
    ''' The .dic file of the named dictionary, or Nothing when it is not installed.
    ''' </summary>
    Public Function GetDictionaryFilePath(ByVal dictionaryName As String) As String
        Return GetDictionaryFiles().FirstOrDefault(Function(dicFile) GetDictionaryName(dicFile) = dictionaryName)
    End Function

    Private Function GetDictionaryFiles() As IEnumerable(Of String)
        If Not Directory.Exists(HunspellFolder) Then Return New String() {}
        Return Directory.GetFiles(HunspellFolder, "*.dic").Where(Function(dicFile) File.Exists(Path.ChangeExtension(dicFile, ".aff"))).OrderBy(Function(dicFile) dicFile)
    End Function

    Private Function GetDictionaryName(ByVal dicFile As String) As String
        Dim languageCode As String = Path.GetFileNameWithoutExtension(dicFile)
        Select Case languageCode
            Case "en_US"
                Return "English (U.S.)"
            Case "en_GB"
                Return "English (U.K.)"
        End Select
        Try
            Return CultureInfo.GetCultureInfo(languageCode.Replace("_"c, "-"c)).EnglishName
        Catch ex As CultureNotFoundException
            Return languageCode
        End Try
    End Function

    ''' <summary>
    ''' Replaces every occurrence of badWord in the text of rtf with newWord, each in the font and
    ''' colour of the word it replaces. Like String.Replace, the match is ordinal and
    ''' case-sensitive, so the plain text changed the same way stays in step.
    ''' </summary>
    Public Function ApplyChangeAllToRtf(ByVal badWord As String, ByVal newWord As String, ByVal rtf As String) As String
        Dim box As RichTextBox = m_changeAllRichTextBox
        MonoRichTextBox.SetRtf(box, rtf) ' Mono reads a final \par as one more line
        ' From the last occurrence back, so the positions still to change do not move.
        Dim index As Integer = box.Text.LastIndexOf(badWord, StringComparison.Ordinal)
        While index >= 0
            box.Select(index, 1)
            Dim wordFont As Font = box.SelectionFont
            Dim wordColor As Color = box.SelectionColor
            box.Select(index, badWord.Length)
            box.SelectedText = newWord
            box.Select(index, newWord.Length)
            box.SelectionFont = wordFont
            box.SelectionColor = wordColor
            If index = 0 Then Exit While
            index = box.Text.LastIndexOf(badWord, index - 1, StringComparison.Ordinal)
        End While
        Return MonoRichTextBox.GetRtf(box)
    End Function

End Module
