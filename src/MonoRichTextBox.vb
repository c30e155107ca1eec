Imports System.Reflection
Imports System.Text.RegularExpressions

''' <summary>
''' Where Mono's RichTextBox differs from the Windows one in what the program relies on, these do
''' the job as the Windows box does it.
''' </summary>
Friend Module MonoRichTextBox

    Private ReadOnly IsMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
    Private ReadOnly KernedFonts As Hashtable = If(IsMono, CType(GetType(TextBoxBase).Assembly.GetType("System.Windows.Forms.Line").GetField("kerning_fonts", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing), Hashtable), Nothing)

    ''' <summary>
    ''' On Mono, wraps the box's text at its width, lays it out and raises the box's ContentsResized
    ''' with the size its contents ask for: the box's width and the height of its laid-out text.
    ''' Mono's box lays its text out only once it has a handle and never raises
    ''' ContentsResized; the Windows box makes its handle when it is given RTF and raises the event
    ''' whenever the height of its contents changes.
    ''' </summary>
    Friend Sub RaiseContentsResized(box As RichTextBox)
        If Not IsMono Then Return
        If Not box.IsHandleCreated Then
            ' Mono wraps the text of a new handle at the box's first width, not at its width now.
            box.WordWrap = False
            box.CreateControl()
        End If
        ForgetKernedFonts()
        box.WordWrap = True
        Dim document As Object = GetType(TextBoxBase).GetField("document", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)
        Dim textHeight As Integer = CInt(document.GetType.GetProperty("Height", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(document))
        Dim e As New ContentsResizedEventArgs(New Rectangle(box.Left, box.Top, box.Width, textHeight))
        GetType(RichTextBox).GetMethod("OnContentsResized", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, New Object() {e})
    End Sub

    ''' <summary>
    ''' On Mono, stops the box wrapping its text once its lines are measured. Across a line wrap
    ''' Mono's box selects the wrong characters (its SelectionLength counts the wrap as one), and
    ''' its SelectionAlignment throws NullReferenceException on a wrapped line of the first
    ''' paragraph.
    ''' </summary>
    Friend Sub Unwrap(box As RichTextBox)
        If IsMono Then box.WordWrap = False
    End Sub

    ''' <summary>
    ''' Puts the RTF in the box as the Windows box reads it. RTF ends its last line with a \par,
    ''' which the Windows box takes as the end of the text; Mono's box reads it as a line break with
    ''' one more, empty line after it, and reads RTF without it into a box whose last character
    ''' can't be selected. So on Mono the RTF is read with its final \par and the extra line break
    ''' is taken out. The text is then laid out as LayOutAgain does.
    ''' </summary>
    Friend Sub SetRtf(box As RichTextBox, rtf As String)
        If Not IsMono Then
            box.Rtf = rtf
            Return
        End If
        box.Rtf = WithFinalPar(rtf)
        If box.Text.EndsWith(vbLf) Then
            box.Select(box.TextLength - 1, 1)
            box.SelectedText = String.Empty
        End If
        box.Select(0, 0)
        LayOutAgain(box)
    End Sub

    ''' <summary>
    ''' The RTF of the box as the Windows box writes it, with a \par after every line: Mono's box
    ''' writes one only after a line that ends in a line break, and SetRtf leaves the last line
    ''' without one. Its text's characters are written as WithTextEscaped gives them.
    ''' </summary>
    Friend Function GetRtf(box As RichTextBox) As String
        Dim rtf As String = WithTextEscaped(box.Rtf, box.Text)
        If Not IsMono OrElse Regex.Matches(rtf, "(?<!\\)\\par\b").Count > box.Text.Split(ChrW(10)).Length - 1 Then Return rtf
        Return Regex.Replace(rtf, "\}\s*$", "\par}")
    End Function

    ''' <summary>
    ''' The RTF of the box's selection as the Windows box writes it: Mono's box ends it with a \par
    ''' even where the selection does not take in the end of a line.
    ''' </summary>
    Friend Function SelectedRtf(box As RichTextBox) As String
        If Not IsMono OrElse box.SelectedText.EndsWith(vbLf) Then Return box.SelectedRtf
        Return Regex.Replace(box.SelectedRtf, "\\par\s*\}\s*$", "}")
    End Function

    ''' <summary>
    ''' Puts the source box's selection, with its formatting, in place of the target box's
    ''' selection, as the Windows box does when given the source's SelectedRtf. Mono's box gives RTF
    ''' put there the formatting of the text around it, misplaces its line breaks and fails on a
    ''' final \par, so on Mono nothing is copied (CopiedRtf then reads the source box).
    ''' </summary>
    Friend Sub CopySelection(source As RichTextBox, target As RichTextBox)
        If Not IsMono Then target.SelectedRtf = source.SelectedRtf
    End Sub

    ''' <summary>
    ''' The RTF of the target box that CopySelection filled from the source box; on Mono, where it
    ''' copies nothing, the RTF of the source box itself, with its text written as Windows does.
    ''' </summary>
    Friend Function CopiedRtf(source As RichTextBox, target As RichTextBox) As String
        If Not IsMono Then Return target.Rtf
        CombineRuns(source)
        Return GetRtf(source)
    End Function

    ''' <summary>
    ''' On Mono, the RTF its writer gave for the text, with the text's characters written as the
    ''' Windows box writes them. Mono writes a character above 127 as \' and its code in hex
    ''' however long the code is, doubles that backslash when the same run holds a \, { or }, and
    ''' leaves a } or { unescaped once earlier escapes have made the run longer. The text says which
    ''' characters those are; after the header each is written as \'hh or \uN?, and braces are
    ''' escaped (Mono writes no groups of its own there).
    ''' </summary>
    Friend Function WithTextEscaped(rtf As String, text As String) As String
        Dim start As Integer = rtf.IndexOf("Mono RichTextBox;}", StringComparison.Ordinal)
        If Not IsMono OrElse start < 0 Then Return rtf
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
    ''' On Mono, has its boxes place the characters of the lines they lay out next by the width of
    ''' each character. Mono's box takes the font of a line as kerned once the line is not as wide
    ''' as its characters together, as a line that mixes fonts never is, and from then on places
    ''' each character of a line starting in that font at the width of all the text before it in the
    ''' character's own font: the characters after a change of font are misplaced.
    ''' </summary>
    Friend Sub ForgetKernedFonts()
        If IsMono Then KernedFonts.Clear()
    End Sub

    ''' <summary>
    ''' On Mono, lays the box's text out again with ForgetKernedFonts and draws it all. After a
    ''' change of font on a line that mixes fonts, Mono's box has placed the characters by the text
    ''' before them, and its line then ends short of them: the selection and the part it draws
    ''' again stop there, and the text after it is left undrawn.
    ''' </summary>
    Friend Sub LayOutAgain(box As RichTextBox)
        If Not IsMono Then Return
        ForgetKernedFonts()
        GetType(TextBoxBase).GetMethod("CalculateDocument", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, Nothing)
    End Sub

    ''' <summary>
    ''' The font of the box's selection as the Windows box gives it: Nothing where the selection
    ''' mixes fonts, and for an empty selection the font of the character before it. Mono's box
    ''' takes the selection's length from the last SelectionLength set, not from a selection made
    ''' with the mouse or keys, and compares the fonts of its first line only, so it gives the font
    ''' of the text before a selection, and a font for a selection that mixes them.
    ''' </summary>
    Friend Function SelectionFont(box As RichTextBox) As Font
        If Not IsMono Then Return box.SelectionFont
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Dim document As Object = GetType(TextBoxBase).GetField("document", flags).GetValue(box)
        Dim first As Integer = If(box.SelectionLength > 0, box.SelectionStart, Math.Max(box.SelectionStart - 1, 0))
        Dim result As Font = Nothing
        For index As Integer = first To Math.Max(first, box.SelectionStart + box.SelectionLength - 1)
            Dim found() As Object = {index, Nothing, Nothing, 0}
            document.GetType.GetMethod("CharIndexToLineTag", flags).Invoke(document, found)
            If result Is Nothing Then
                result = found(2).Font
            ElseIf Not result.Equals(found(2).Font) Then
                Return Nothing
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' On Mono, joins each run of the box's text to the next where both have one font and colour,
    ''' and takes out empty runs. Mono's box keeps every run that a change of format made, as the
    ''' Windows box does not, so text formatted a character at a time is written as runs of one
    ''' character, and Mono's RTF reader drops the font and colour of such a run.
    ''' </summary>
    Friend Sub CombineRuns(box As RichTextBox)
        If Not IsMono Then Return
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Dim document As Object = GetType(TextBoxBase).GetField("document", flags).GetValue(box)
        For number As Integer = 1 To CInt(document.GetType.GetProperty("Lines", flags).GetValue(document))
            Dim line As Object = document.GetType.GetMethod("GetLine", flags).Invoke(document, New Object() {number})
            Dim tag As Object = line.GetType.GetField("tags", flags).GetValue(line)
            While tag.Next IsNot Nothing
                If tag.Next.Length = 0 Then
                    tag.Next = tag.Next.Next
                    If tag.Next IsNot Nothing Then tag.Next.Previous = tag
                ElseIf Not tag.Combine(tag.Next) Then
                    tag = tag.Next
                End If
            End While
        Next
    End Sub

    Private Function WithFinalPar(rtf As String) As String
        If Regex.IsMatch(rtf, "\\par\s*\}\s*$") Then Return rtf
        Return Regex.Replace(rtf, "\}\s*$", "\par}")
    End Function

End Module
