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
        ''' that ends in a line break, the one for the last line is written back on.
        ''' </summary>
        Public Shadows Property Rtf As String
            Get
                Dim value As String = MyBase.Rtf
                If System.Text.RegularExpressions.Regex.Matches(value, "(?<!\\)\\par\b").Count > Text.Split(ChrW(10)).Length - 1 Then Return value
                Return System.Text.RegularExpressions.Regex.Replace(value, "\}\s*$", "\par}")
            End Get
            Set(value As String)
                MyBase.Rtf = WithFinalPar(value)
                If Text.EndsWith(vbLf) Then
                    [Select](TextLength - 1, 1)
                    SelectedText = String.Empty
                    ClearUndo()
                End If
                [Select](0, 0)
            End Set
        End Property

        ''' <summary>
        ''' The RTF of the selection. Mono's RichTextBox ends it with a \par even where the selection
        ''' does not take in the end of a line, as the Windows control does not; and it reads a final
        ''' \par as a line break.
        ''' </summary>
        Public Shadows Property SelectedRtf As String
            Get
                If SelectedText.EndsWith(vbLf) Then Return MyBase.SelectedRtf
                Return WithoutFinalPar(MyBase.SelectedRtf)
            End Get
            Set(value As String)
                MyBase.SelectedRtf = WithoutFinalPar(value)
            End Set
        End Property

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
