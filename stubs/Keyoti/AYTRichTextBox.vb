' Stand-in for Keyoti RapidSpell's AYTRichTextBox (which can't be had here): a RichTextBox that
' underlines the words RapidSpellAsYouType finds misspelt, painted over the text after each paint,
' so the text and its RTF stay untouched.
Namespace Keyoti.RapidSpell

    Public Class AYTRichTextBox
        Inherits RichTextBox

        Private Const WM_PAINT As Integer = &HF
        Private _badWords As New List(Of BadWord)

        ''' <summary>
        ''' The RTF of the box, as the Windows control reads and writes it. RTF ends its last line
        ''' with a \par, which the Windows control takes as the end of the text; Mono's RichTextBox
        ''' reads it as a line break with one more, empty line after it, and reads RTF without it
        ''' into a box whose last character can't be selected. So the RTF is read with its final
        ''' \par and the extra line break is taken out; and as Mono writes a \par only after a line
        ''' that ends in a line break, the one for the last line is written back on. The alignment of
        ''' centred and right-aligned paragraphs, which Mono's writer leaves out, is written too.
        ''' </summary>
        Public Shadows Property Rtf As String
            Get
                Dim value As String = WithParagraphAlignment(WithTextEscaped(MyBase.Rtf, Text))
                If System.Text.RegularExpressions.Regex.Matches(value, "(?<!\\)\\par\b").Count > Text.Split(ChrW(10)).Length - 1 Then Return value
                Return System.Text.RegularExpressions.Regex.Replace(value, "\}\s*$", "\par}")
            End Get
            Set(value As String)
                MyBase.Rtf = WithFinalPar(value)
                If Text.EndsWith(vbLf) Then
                    ' The extra line break goes as part of reading the RTF: no SelectionChanged is
                    ' raised for it (Mono's box can't give the SelectionFont at that moment).
                    _takingOutLineBreak = True
                    [Select](TextLength - 1, 1)
                    SelectedText = String.Empty
                    _takingOutLineBreak = False
                    ClearUndo()
                End If
                [Select](0, 0)
            End Set
        End Property

        Private _takingOutLineBreak As Boolean

        Protected Overrides Sub OnSelectionChanged(e As EventArgs)
            If Not _takingOutLineBreak Then MyBase.OnSelectionChanged(e)
        End Sub

        ''' <summary>
        ''' The RTF of the selection. Mono's RichTextBox ends it with a \par even where the selection
        ''' does not take in the end of a line, as the Windows control does not; and it reads a final
        ''' \par as a line break. It can give the text after RTF put in place of the selection the
        ''' format of the RTF's last run, so there the text goes in plain (where it differs from the
        ''' selection's) and each of its runs then takes its font and colour.
        ''' </summary>
        Public Shadows Property SelectedRtf As String
            Get
                Dim value As String = WithTextEscaped(MyBase.SelectedRtf, SelectedText)
                If SelectedText.EndsWith(vbLf) Then Return value
                Return WithoutFinalPar(value)
            End Get
            Set(value As String)
                If Type.GetType("Mono.Runtime") Is Nothing Then
                    MyBase.SelectedRtf = WithoutFinalPar(value)
                    Return
                End If
                Dim start As Integer = SelectionStart
                Using source As New RichTextBox With {.Rtf = WithFinalPar(value)}
                    Dim inserted As String = If(source.Text.EndsWith(vbLf), source.Text.Substring(0, source.TextLength - 1), source.Text)
                    If SelectedText <> inserted Then SelectedText = inserted
                    Dim runStart As Integer = 0
                    For i As Integer = 1 To inserted.Length
                        source.Select(runStart, 1)
                        Dim font As Font = source.SelectionFont, color As Color = source.SelectionColor
                        If i < inserted.Length Then source.Select(i, 1)
                        If i = inserted.Length OrElse Not font.Equals(source.SelectionFont) OrElse color <> source.SelectionColor Then
                            [Select](start + runStart, i - runStart)
                            SelectionFont = font
                            SelectionColor = color
                            runStart = i
                        End If
                    Next
                    [Select](start + inserted.Length, 0)
                End Using
            End Set
        End Property

        ''' <summary>
        ''' Finds the text from start on and selects it, as the Windows control does (Mono's
        ''' RichTextBox does not select it, and with WholeWord it misses a word before punctuation
        ''' and finds nothing when MatchCase is set too, so whole words are checked here).
        ''' </summary>
        Public Shadows Function Find(str As String, start As Integer, options As RichTextBoxFinds) As Integer
            Dim found As Integer = MyBase.Find(str, start, options And Not RichTextBoxFinds.WholeWord)
            While found >= 0 AndAlso options.HasFlag(RichTextBoxFinds.WholeWord) AndAlso
                  ((found > 0 AndAlso Char.IsLetterOrDigit(Text(found - 1))) OrElse
                   (found + str.Length < TextLength AndAlso Char.IsLetterOrDigit(Text(found + str.Length))))
                found = If(found + 1 < TextLength, MyBase.Find(str, found + 1, options And Not RichTextBoxFinds.WholeWord), -1)
            End While
            If found >= 0 AndAlso Not options.HasFlag(RichTextBoxFinds.NoHighlight) Then [Select](found, str.Length)
            Return found
        End Function

        ''' <summary>
        ''' Mono's RTF writer writes a character above 127 as \' and its code in hex however long
        ''' the code is, doubles that backslash when the same run holds a \, { or }, and leaves a
        ''' } or { unescaped once earlier escapes have made the run longer. The text says which
        ''' characters those are, so after the header each is written as RTF readers read it: \'hh
        ''' or \uN?, and braces escaped (the text has no groups of its own).
        ''' </summary>
        Private Shared Function WithTextEscaped(rtf As String, text As String) As String
            Dim start As Integer = rtf.IndexOf("Mono RichTextBox;}", StringComparison.Ordinal)
            If start < 0 Then Return rtf
            start += "Mono RichTextBox;}".Length
            Dim wide As List(Of Char) = text.Where(Function(c) AscW(c) > 127).ToList()
            Dim last As Integer = rtf.LastIndexOf("}"c)
            Dim result As New System.Text.StringBuilder(rtf.Substring(0, start))
            Dim i As Integer = start, k As Integer = 0
            While i < last
                Dim quote As Integer = If(rtf(i) <> "\"c, -1, If(rtf(i + 1) = "'"c, i + 1, If(rtf(i + 1) = "\"c AndAlso rtf(i + 2) = "'"c, i + 2, -1)))
                Dim code As Integer = If(k < wide.Count, AscW(wide(k)), 0)
                If quote > 0 AndAlso k < wide.Count AndAlso String.CompareOrdinal(rtf, quote + 1, Hex(code), 0, Hex(code).Length) = 0 Then
                    result.Append(If(code < 256, "\'" & code.ToString("x2"), "\u" & If(code > 32767, code - 65536, code) & "?"))
                    i = quote + 1 + Hex(code).Length
                    k += 1
                ElseIf rtf(i) = "\"c Then
                    result.Append(rtf, i, 2)
                    i += 2
                Else
                    If rtf(i) = "{"c OrElse rtf(i) = "}"c Then result.Append("\"c)
                    result.Append(rtf(i))
                    i += 1
                End If
            End While
            Return result.Append(rtf.Substring(last)).ToString()
        End Function

        ''' <summary>
        ''' Mono's RTF writer leaves out the alignment of each paragraph, though its reader takes it.
        ''' Its box keeps the alignment on each of its lines (a paragraph wrapped at the box's width
        ''' takes several), so where a paragraph is centred or right-aligned each paragraph's \ql, \qc
        ''' or \qr is written after the \pard or \par that starts it.
        ''' </summary>
        Private Function WithParagraphAlignment(rtf As String) As String
            If Not rtf.Contains("Mono RichTextBox;}") Then Return rtf
            Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            Dim document As Object = GetType(TextBoxBase).GetField("document", flags).GetValue(Me)
            Dim lineCount As Integer = CInt(document.GetType.GetProperty("Lines", flags).GetValue(document))
            Dim alignments As New List(Of HorizontalAlignment)
            Dim startsParagraph As Boolean = True
            For number As Integer = 1 To lineCount
                Dim line As Object = document.GetType.GetMethod("GetLine", flags).Invoke(document, New Object() {number})
                If startsParagraph Then alignments.Add(CType(line.GetType.GetField("alignment", flags).GetValue(line), HorizontalAlignment))
                startsParagraph = line.GetType.GetField("ending", flags).GetValue(line).ToString() <> "Wrap"
            Next
            If alignments.All(Function(alignment) alignment = HorizontalAlignment.Left) Then Return rtf
            Dim paragraph As Integer = 0
            Return System.Text.RegularExpressions.Regex.Replace(rtf, "(?<!\\)\\pard?\b ?",
                Function(found)
                    If paragraph >= alignments.Count Then Return found.Value
                    Dim code As String = {"\ql ", "\qr ", "\qc "}(alignments(paragraph))
                    paragraph += 1
                    Return found.Value.TrimEnd() & code
                End Function)
        End Function

        Private Shared Function WithFinalPar(rtf As String) As String
            If rtf Is Nothing OrElse System.Text.RegularExpressions.Regex.IsMatch(rtf, "\\par\s*\}\s*$") Then Return rtf
            Return System.Text.RegularExpressions.Regex.Replace(rtf, "\}\s*$", "\par}")
        End Function

        Private Shared Function WithoutFinalPar(rtf As String) As String
            If rtf Is Nothing Then Return Nothing
            Return System.Text.RegularExpressions.Regex.Replace(rtf, "\\par\s*\}\s*$", "}")
        End Function

        Public Property ContextMenuDefault As ContextMenu
        Public Property ContextMenuStripDefault As ContextMenuStrip
        Public Property ShowCutCopyPasteContextMenu As Boolean
        Public Property ShowCutCopyPasteContextMenuStrip As Boolean
        ''' <summary>Pixels to move the underline down (up when negative).</summary>
        Public Property UnderlineYOffset As Integer
        Public Property UseAccurateBaselineOffsetMethod As Boolean
        Public Property UseUndoCompatibleTextAccess As Boolean

        Friend Property UnderlineColor As Color = Color.Red

        ''' <summary>The misspelt words to underline; set by RapidSpellAsYouType.</summary>
        Friend Property BadWords As List(Of BadWord)
            Get
                Return _badWords
            End Get
            Set(value As List(Of BadWord))
                _badWords = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            If m.Msg = WM_PAINT AndAlso _badWords.Count > 0 AndAlso IsHandleCreated Then
                Using g = CreateGraphics(), pen As New Pen(UnderlineColor)
                    For Each bad In _badWords
                        DrawSquiggle(g, pen, bad)
                    Next
                End Using
            End If
        End Sub

        Private Sub DrawSquiggle(g As Graphics, pen As Pen, bad As BadWord)
            If bad.EndPosition > TextLength Then Exit Sub
            Dim start = GetPositionFromCharIndex(bad.StartPosition)
            Dim last = GetPositionFromCharIndex(bad.EndPosition - 1)
            Dim font = If(Me.Font, DefaultFont)
            Dim right = last.X + TextRenderer.MeasureText(g, bad.Word.Substring(bad.Word.Length - 1), font, Size.Empty, TextFormatFlags.NoPadding).Width
            Dim y = start.Y + font.Height + UnderlineYOffset
            If y < 0 OrElse start.Y > ClientSize.Height Then Exit Sub
            Dim points As New List(Of Point)
            For x = start.X To Math.Max(right, start.X + 2) Step 2
                points.Add(New Point(x, y - ((x - start.X) \ 2) Mod 2))
            Next
            g.DrawLines(pen, points.ToArray())
        End Sub
    End Class

End Namespace

Namespace Keyoti

    Friend Module TextEditing
        ''' <summary>
        ''' Puts newText in place of length characters at start. In a RichTextBox the new text takes
        ''' the font and colour of the first character it replaces (Mono's box would give it the
        ''' formatting of the text before it). The caret ends after the new text.
        ''' </summary>
        Friend Sub ReplaceRange(box As TextBoxBase, start As Integer, length As Integer, newText As String)
            Dim rich = TryCast(box, RichTextBox)
            Dim font As Font = Nothing, color As Color
            If rich IsNot Nothing AndAlso length > 0 Then
                rich.Select(start, 1)
                font = rich.SelectionFont
                color = rich.SelectionColor
            End If
            box.Select(start, length)
            box.SelectedText = newText
            If font IsNot Nothing AndAlso newText.Length > 0 Then
                rich.Select(start, newText.Length)
                rich.SelectionFont = font
                rich.SelectionColor = color
            End If
            box.Select(start + newText.Length, 0)
        End Sub
    End Module

End Namespace
