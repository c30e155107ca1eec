' Stand-in for Keyoti Thesaurus for Windows Forms (which can't be had here): synonyms for the word at
' the caret of a text box, read from Debian's mythes-en-us data (th_en_US_v2.idx/.dat), offered in
' a context menu or in a dialog (form and controls made by the two providers); the chosen synonym
' replaces the word.
Imports System.IO
Imports System.Text.RegularExpressions

Namespace Keyoti.Thesaurus.Windows

    Public Class Thesaurus
        Inherits Component

        Private _dialogFormProvider As DefaultDialogFormProvider
        Private _controlProvider As DefaultThesaurusControlProvider
        Private _form As Form
        Private _control As ThesaurusControl

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property TextBoxBase As TextBoxBase
        ''' <summary>Boxes to work on when TextBoxBase is not set: the one with focus.</summary>
        Public Property TextBoxBases As TextBoxBase()
        ''' <summary>
        ''' ThirdPartyTextComponent and ThirdPartyTextComponents are only stored in this stub:
        ''' Target looks for the box through TextBoxBase and TextBoxBases alone. In the library,
        ''' these properties let the thesaurus work on a third-party text control.
        ''' </summary>
        Public Property ThirdPartyTextComponent As Object
        Public Property ThirdPartyTextComponents As Object()

        Public Property DialogFormProvider As DefaultDialogFormProvider
            Get
                Return _dialogFormProvider
            End Get
            Set(value As DefaultDialogFormProvider)
                _dialogFormProvider = value
                DropDialog()
            End Set
        End Property

        Public Property ThesaurusControlProvider As DefaultThesaurusControlProvider
            Get
                Return _controlProvider
            End Get
            Set(value As DefaultThesaurusControlProvider)
                _controlProvider = value
                DropDialog()
            End Set
        End Property

        ''' <summary>The dialog form, made by DialogFormProvider and filled by ThesaurusControlProvider.</summary>
        Public ReadOnly Property DialogForm As Form
            Get
                If _form Is Nothing OrElse _form.IsDisposed Then
                    _form = If(_dialogFormProvider, New DefaultDialogFormProvider).CreateDialogForm()
                    _control = If(_controlProvider, New DefaultThesaurusControlProvider).CreateThesaurusControl()
                    _control.Dock = DockStyle.Fill
                    _form.Controls.Add(_control)
                    _form.AcceptButton = _control.ReplaceButton
                    _form.CancelButton = _control.CancelButton
                End If
                Return _form
            End Get
        End Property

        Private ReadOnly Property Target As TextBoxBase
            Get
                Return If(TextBoxBase, TextBoxBases?.FirstOrDefault(Function(b) b.Focused))
            End Get
        End Property

        ''' <summary>The word around position in text and where it starts: {word, start}; word is empty if none.</summary>
        Public Function GetWord(position As Integer, text As String) As Object()
            Dim isWordChar = Function(c As Char) Char.IsLetterOrDigit(c) OrElse c = "'"c OrElse c = "’"c OrElse c = "-"c
            Dim start = Math.Min(position, text.Length)
            While start > 0 AndAlso isWordChar(text(start - 1))
                start -= 1
            End While
            Dim finish = start
            While finish < text.Length AndAlso isWordChar(text(finish))
                finish += 1
            End While
            Dim word = text.Substring(start, finish - start).TrimEnd("'"c, "’"c, "-"c)
            Dim lead = word.Length - word.TrimStart("'"c, "’"c, "-"c).Length
            Return New Object() {word.Substring(lead), start + lead}
        End Function

        ''' <summary>Menu items with the synonyms of the word at the caret (or the selection); Nothing if none.</summary>
        Public Function GetSuggestionToolStripItems() As ToolStripItem()
            Dim box = Target
            Dim word As String = Nothing, start As Integer
            If box Is Nothing OrElse Not FindWord(box, word, start) Then Return Nothing
            Dim synonyms = MyThesData.Meanings(word).SelectMany(Function(m) m.Synonyms).Distinct(StringComparer.OrdinalIgnoreCase).
                Where(Function(s) Not s.Equals(word, StringComparison.OrdinalIgnoreCase)).Take(15).ToList()
            If synonyms.Count = 0 Then Return Nothing
            Return synonyms.Select(Function(s) CType(New ToolStripMenuItem(s, Nothing, Sub() Replace(box, start, word, s)), ToolStripItem)).ToArray()
        End Function

        ''' <summary>Shows the dialog for the word at the caret and puts the chosen synonym in its place.</summary>
        Public Sub ShowDialog()
            Dim box = Target
            If box Is Nothing Then Exit Sub
            Dim word As String = Nothing, start As Integer
            FindWord(box, word, start)
            Dim form = DialogForm
            _control.LookUp(word)
            If form.ShowDialog(box.FindForm()) = DialogResult.OK AndAlso Not String.IsNullOrEmpty(_control.SelectedSynonym) Then
                Replace(box, start, word, _control.SelectedSynonym)
            End If
        End Sub

        Private Function FindWord(box As TextBoxBase, ByRef word As String, ByRef start As Integer) As Boolean
            If box.SelectionLength > 0 Then
                ' Mono's box takes the punctuation after a word into a double-click's selection.
                word = box.SelectedText.Trim()
                word = word.Trim(word.Where(Function(c) Not Char.IsLetterOrDigit(c)).ToArray())
                start = box.SelectionStart + box.SelectedText.IndexOf(word, StringComparison.Ordinal)
            Else
                Dim found = GetWord(box.SelectionStart, box.Text)
                word = CStr(found(0))
                start = CInt(found(1))
            End If
            Return word <> String.Empty
        End Function

        ''' <summary>Replaces the word with the synonym, in the word's capitalisation.</summary>
        Private Shared Sub Replace(box As TextBoxBase, start As Integer, word As String, synonym As String)
            If word.Length > 1 AndAlso word = word.ToUpper() Then
                synonym = synonym.ToUpper()
            ElseIf word.Length > 0 AndAlso Char.IsUpper(word(0)) Then
                synonym = Char.ToUpper(synonym(0)) & synonym.Substring(1)
            End If
            TextEditing.ReplaceRange(box, start, word.Length, synonym)
        End Sub

        Private Sub DropDialog()
            _form?.Dispose()
            _form = Nothing
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then DropDialog()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>Makes the thesaurus dialog's form.</summary>
    Public Class DefaultDialogFormProvider
        Public Overridable Function CreateDialogForm() As Form
            Return New Form With {.Text = "Thesaurus", .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False,
                .MinimizeBox = False, .ShowInTaskbar = False, .ShowIcon = False, .StartPosition = FormStartPosition.CenterParent,
                .ClientSize = New Size(450, 300)}
        End Function
    End Class

    ''' <summary>Makes the controls inside the thesaurus dialog.</summary>
    Public Class DefaultThesaurusControlProvider
        Public Overridable Function CreateThesaurusControl() As ThesaurusControl
            Return New ThesaurusControl()
        End Function
    End Class

    ''' <summary>A look-up box, the meanings of the word, the synonyms of the chosen meaning, Replace and Cancel.</summary>
    Public Class ThesaurusControl
        Inherits UserControl

        Private ReadOnly _lookUp As New TextBox With {.Location = New Point(80, 8), .Width = 250}
        Private ReadOnly _meanings As New ListBox With {.Location = New Point(10, 60), .Size = New Size(210, 190), .IntegralHeight = False}
        Private ReadOnly _synonyms As New ListBox With {.Location = New Point(230, 60), .Size = New Size(210, 190), .IntegralHeight = False}
        Private _found As New List(Of ThesaurusMeaning)

        Public Sub New()
            Dim lookUpButton As New Button With {.Text = "&Look Up", .Location = New Point(340, 6), .Size = New Size(100, 26)}
            ReplaceButton = New Button With {.Text = "&Replace", .Location = New Point(250, 262), .Size = New Size(90, 28), .DialogResult = DialogResult.OK}
            CancelButton = New Button With {.Text = "Cancel", .Location = New Point(350, 262), .Size = New Size(90, 28), .DialogResult = DialogResult.Cancel}
            Controls.AddRange({New Label With {.Text = "Look up:", .Location = New Point(10, 11), .AutoSize = True}, _lookUp, lookUpButton,
                New Label With {.Text = "Meanings:", .Location = New Point(10, 40), .AutoSize = True}, _meanings,
                New Label With {.Text = "Synonyms:", .Location = New Point(230, 40), .AutoSize = True}, _synonyms, ReplaceButton, CancelButton})
            AddHandler lookUpButton.Click, Sub() LookUp(_lookUp.Text.Trim())
            AddHandler _meanings.SelectedIndexChanged, AddressOf ShowSynonyms
            AddHandler _synonyms.DoubleClick, Sub() If _synonyms.SelectedItem IsNot Nothing Then LookUp(_synonyms.SelectedItem.ToString())
        End Sub

        Public ReadOnly Property ReplaceButton As Button
        Public ReadOnly Property CancelButton As Button

        ''' <summary>The synonym to put in place of the word.</summary>
        Public ReadOnly Property SelectedSynonym As String
            Get
                Return If(_synonyms.SelectedItem?.ToString(), String.Empty)
            End Get
        End Property

        Public Sub LookUp(word As String)
            _lookUp.Text = If(word, String.Empty)
            _found = MyThesData.Meanings(word)
            _meanings.Items.Clear()
            _synonyms.Items.Clear()
            For Each meaning In _found
                _meanings.Items.Add($"({meaning.PartOfSpeech}) {meaning.Synonyms.FirstOrDefault()}")
            Next
            If _found.Count > 0 Then _meanings.SelectedIndex = 0 Else _meanings.Items.Add("(not found)")
            _meanings.Enabled = _found.Count > 0
            ReplaceButton.Enabled = _found.Count > 0
        End Sub

        Private Sub ShowSynonyms(sender As Object, e As EventArgs)
            _synonyms.Items.Clear()
            If _meanings.SelectedIndex < 0 OrElse _meanings.SelectedIndex >= _found.Count Then Exit Sub
            _synonyms.Items.AddRange(_found(_meanings.SelectedIndex).Synonyms.Cast(Of Object)().ToArray())
            If _synonyms.Items.Count > 0 Then _synonyms.SelectedIndex = 0
        End Sub
    End Class

    ''' <summary>One meaning of a word: its part of speech and synonyms.</summary>
    Public Class ThesaurusMeaning
        Public Sub New(partOfSpeech As String, synonyms As List(Of String))
            Me.PartOfSpeech = partOfSpeech
            Me.Synonyms = synonyms
        End Sub

        Public ReadOnly Property PartOfSpeech As String
        Public ReadOnly Property Synonyms As List(Of String)
    End Class

    ''' <summary>
    ''' Reads MyThes data: the .idx file has the encoding, the entry count, then "word|byte offset"
    ''' lines; at the offset the .dat file has "word|n" and n lines "(pos)|synonym|synonym...", each
    ''' synonym maybe marked "(similar term)", "(related term)", "(generic term)" or "(antonym)".
    ''' </summary>
    Friend NotInheritable Class MyThesData
        Private Const DataPath As String = "/usr/share/mythes/th_en_US_v2"
        Private Shared ReadOnly s_mark As New Regex("\s*\((?:similar|related|generic) term\)$")
        Private Shared s_index As Dictionary(Of String, Long)
        Private Shared s_encoding As Text.Encoding

        Friend Shared Function Meanings(word As String) As List(Of ThesaurusMeaning)
            Dim result As New List(Of ThesaurusMeaning)
            Dim offset As Long
            If String.IsNullOrWhiteSpace(word) OrElse Not Index.TryGetValue(word.Trim().ToLowerInvariant(), offset) Then Return result
            Using reader As New StreamReader(File.OpenRead(DataPath & ".dat"), s_encoding)
                reader.BaseStream.Seek(offset, SeekOrigin.Begin)
                Dim count = CInt(reader.ReadLine().Split("|"c)(1))
                For i = 1 To count
                    Dim parts = reader.ReadLine().Split("|"c)
                    Dim synonyms = parts.Skip(1).Where(Function(s) Not s.EndsWith("(antonym)")).Select(Function(s) s_mark.Replace(s, "")).
                        Where(Function(s) Not s.Equals(word, StringComparison.OrdinalIgnoreCase)).Distinct().ToList()
                    If synonyms.Count > 0 Then result.Add(New ThesaurusMeaning(parts(0).Trim("("c, ")"c), synonyms))
                Next
            End Using
            Return result
        End Function

        Private Shared ReadOnly Property Index As Dictionary(Of String, Long)
            Get
                If s_index Is Nothing Then
                    Dim lines = File.ReadAllLines(DataPath & ".idx")
                    s_encoding = Text.Encoding.GetEncoding(lines(0).Trim())
                    Dim entries As New Dictionary(Of String, Long)(lines.Length)
                    For Each line In lines.Skip(2)
                        Dim bar = line.LastIndexOf("|"c)
                        If bar > 0 Then entries(line.Substring(0, bar)) = Long.Parse(line.Substring(bar + 1))
                    Next
                    s_index = entries
                End If
                Return s_index
            End Get
        End Property
    End Class

End Namespace
