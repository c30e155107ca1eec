' Converts between plain text and RTF, and reformats RTF, by working through hidden RichTextBox
' controls: text goes into a box, selections move over the whole text, over words or over single
' characters, and the box's Rtf is read back. Two module-level boxes are shared scratch space, so
' IsValidRtf, TextToRtf, RtfToText and the per-character font change each overwrite whatever the
' previous call left in them. A third box, prepared by RichTextBoxSetup, is used only to measure
' text width. ApplyFontChange picks one of three reformatting strategies from a global setting,
' and each strategy reads the existing formatting through GetValidFont, GetValidColor, HasSameFont
' or GetWordsFromRichText. PrepareAnswerTextForDocumentDisplay pads blank regions that are marked
' by a near-white back colour and then numbers them, marking the labels with a second near-white
' colour so their size can be changed afterwards.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports ZallaLor.RalleFen.MyCollections
Imports ZallaLor.RalleFen.Enumerations

''' <summary>
''' As a module, its boxes live for the whole process and are shared by every caller, so work done
''' through one method can leave content and selection behind for the next.
''' </summary>
Public Module RichTextUtilities

#Region "  Private Declarations  "

    ''' <summary>
    ''' Scratch box reused by validation, conversion, and the per-character font change, so its
    ''' content after any call is whatever that call loaded.
    ''' </summary>
    Private m_myRichTextBox1 As New RichTextBox
    ''' <summary>
    ''' Receives the characters copied one by one from the first box during
    ''' ApplyFontChangePerCharacter, already preset to the target font and colour.
    ''' </summary>
    Private m_myRichTextBox2 As New RichTextBox

    ''' <summary>
    ''' Measuring box, usable only after RichTextBoxSetup has configured it.
    ''' </summary>
    Private myDrawingRichTextBox As New RichTextBox

#End Region

#Region "  Methods  "
    ''' <summary>
    ''' Has to be called before GetTextWidth: a 3000-wide single-line box with no wrapping keeps
    ''' long text on one row, so the x-coordinate of its last character reflects the full text
    ''' width.
    ''' </summary>
    Public Sub RichTextBoxSetup()
        myDrawingRichTextBox.Width = 3000
        myDrawingRichTextBox.Multiline = False
        myDrawingRichTextBox.WordWrap = False
        myDrawingRichTextBox.ScrollBars = RichTextBoxScrollBars.None
        myDrawingRichTextBox.ShowSelectionMargin = False
        myDrawingRichTextBox.CreateControl() ' Mono's box lays text out only once it has a handle
    End Sub

    ''' <summary>
    ''' Mutates the item in place, rebuilding each RTF value from its matching plain-text string
    ''' whenever the box rejects it.
    ''' </summary>
    Public Sub ValidateRtf(ByVal item As TestItem)
        'ensures rtf property is valid and gets the text property
        If Not IsValidRtf(item.TextRtf1) Then item.TextRtf1 = TextToRtf(item.TextString1)
        If Not IsValidRtf(item.TextRtf2) Then item.TextRtf2 = TextToRtf(item.TextString2)
    End Sub

    ''' <summary>
    ''' Same check as the overload above, but the caller gets the result back and nothing is
    ''' mutated; valid RTF is returned unchanged.
    ''' </summary>
    Public Function ValidateRtf(ByVal rtf As String, ByVal text As String) As String
        'ensures rtf property is valid and gets the text property
        Dim returnValue As String = rtf
        If Not IsValidRtf(rtf) Then returnValue = TextToRtf(text)
        Return returnValue
    End Function

    ''' <summary>
    ''' RichTextBox.Rtf throws ArgumentException for malformed RTF, which is the only failure
    ''' treated as invalid; any other exception propagates. As a side effect, the shared box keeps
    ''' the loaded content.
    ''' </summary>
    Public Function IsValidRtf(ByVal rtf As String) As Boolean
        Try
            m_myRichTextBox1.Rtf = rtf
        Catch ex As ArgumentException
            Return False
        End Try
        Return True
    End Function

    Public Function TextToRtf(ByVal text As String) As String
        'This function gets the rtf property for a given text value
        ' using default settings from file
        ' (this is done by using n arbitrary instance of the richtextbox control to
        ' create the rtf, then the rtf property to extract the value

        m_myRichTextBox1.Font = FontUtilities.AcquireDefaultDocumentFont
        ' The colour comes from the Questions default in app settings while the font comes from
        ' FontUtilities, so the two can be changed independently.
        m_myRichTextBox1.ForeColor = RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Color
        m_myRichTextBox1.Text = text
        Return MonoRichTextBox.WithTextEscaped(m_myRichTextBox1.Rtf, m_myRichTextBox1.Text)
    End Function

    ''' <summary>
    ''' Unlike TextToRtf, this uses a fresh box that the Using block disposes, so the shared scratch
    ''' box is untouched, and paragraph direction follows the global right-to-left flag.
    ''' </summary>
    Public Function TextToRtfWithRtl(ByVal text As String, ByVal myFont As Font, ByVal myColor As Color) As String

        Using myRichTextBox As New RichTextBox

            myRichTextBox.RightToLeft = BooleanToRtl(MyGlobalVariables.IsRightToLeft)
            myRichTextBox.Font = myFont
            myRichTextBox.ForeColor = myColor
            myRichTextBox.Text = text

            Return myRichTextBox.Rtf

        End Using

    End Function

    ''' <summary>
    ''' Malformed RTF is not caught here, so the ArgumentException from the Rtf setter reaches the
    ''' caller; use IsValidRtf first when the input is unsure.
    ''' </summary>
    Public Function RtfToText(ByVal rtf As String) As String
        'This function gets the text property for a given rtf value
        ' (this is done by using an arbitrary instance of the richtextbox control to
        ' to get the text value
        m_myRichTextBox1.Rtf = rtf
        Return m_myRichTextBox1.Text
    End Function

    ''' <summary>
    ''' Builds RTF with an explicit font and colour in a private box; the Rtf value is read before
    ''' the Finally block clears and disposes that box.
    ''' </summary>
    Public Function LegacyTextToRtf(ByVal text As String, ByVal textFont As Font, ByVal textColor As Color) As String

        Dim myRichTextBox As RichTextBox = Nothing

        Try
            myRichTextBox = New RichTextBox
            myRichTextBox.Font = textFont
            myRichTextBox.ForeColor = textColor
            myRichTextBox.Text = text
            Return myRichTextBox.Rtf

        Finally
            If myRichTextBox IsNot Nothing Then
                If myRichTextBox.IsDisposed = False Then
                    myRichTextBox.Rtf = String.Empty
                    myRichTextBox.Dispose()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Measures the rendered width of the text. The box is loaded from RTF, or from plain text when
    ''' the RTF is rejected, then "ii" is appended at the end and the x-coordinate of the last
    ''' character is returned. The result is the text's width plus the width of the first appended
    ''' i.
    ''' </summary>
    Friend Function GetTextWidth(ByVal rtf As String, ByVal text As String) As Integer
        Try
            MonoRichTextBox.SetRtf(myDrawingRichTextBox, rtf) ' Mono reads a final \par as one more line
        Catch ex As ArgumentException
            myDrawingRichTextBox.Text = text
        End Try
        ' Added at the end, not through Text, which on Mono sets the whole text in the box's own font.
        myDrawingRichTextBox.Select(myDrawingRichTextBox.TextLength, 0)
        ' Inserting at the end through SelectedText gives the added characters the formatting in
        ' effect at the end of the text.
        myDrawingRichTextBox.SelectedText = "ii"
        myDrawingRichTextBox.Select(0, m_myRichTextBox1.TextLength)
        Dim myPoint As Point = myDrawingRichTextBox.GetPositionFromCharIndex(myDrawingRichTextBox.TextLength - 1)
        Return myPoint.X
    End Function

    ''' <summary>
    ''' When any character falls in the CJK Unified Ideographs block, the character position is
    ''' returned unchanged, because words are not space-delimited there. Otherwise the position is
    ''' converted to a 1-based word index.
    ''' </summary>
    Friend Function GetWordPositionFromText(ByVal text As String, ByVal characterPosition As Integer) As Integer

        Dim testString As String = String.Empty
        Dim wasHebrewCharacterIsFound As Boolean

        For i = 0 To text.Length - 1
            testString = text.Substring(i, 1)
            If Regex.IsMatch(testString, "\p{IsCJKUnifiedIdeographs}") Then
                wasHebrewCharacterIsFound = True
                Exit For
            End If
        Next

        If wasHebrewCharacterIsFound Then
            Return characterPosition
        Else
            Return GetWordPositionFromAlphaText(text, characterPosition)
        End If

    End Function

    ''' <summary>
    ''' Counts the words that end before characterPosition and adds one for the word containing it,
    ''' which gives a 1-based word index. Words are split on spaces and line feeds, and runs of
    ''' separators count once. Example: for "ab cd" with position 3, the space at index 2 closes
    ''' "ab" (count 1), then index 3 matches the position and the count becomes 2. A position past
    ''' the end counts every word, so "ab cd" with position 10 gives 2.
    ''' </summary>
    Private Function GetWordPositionFromAlphaText(ByVal text As String, ByVal characterPosition As Integer) As Integer

        Dim buffer As String = String.Empty
        Dim testString As String = String.Empty
        Dim returnValue As Integer

        For i = 0 To text.Length - 1
            ' Landing on the requested position counts the current word even when the buffer is
            ' still empty, so a position sitting on a space after "ab" returns 1.
            If i = characterPosition Then
                returnValue += 1
                Exit For
            End If
            testString = text.Substring(i, 1)
            If testString = String.Empty Then
                Continue For
            ElseIf testString = ChrW(32) Then
                If buffer.Length > 0 Then
                    'we have reached a space.
                    'check if it is the position
                    returnValue += 1
                    'no sooner we have a space, it means we hav reached a word, reset buffer
                    buffer = String.Empty
                End If
            ElseIf testString = ChrW(10) Then
                'nwline
                If buffer.Length > 0 Then
                    'we have reached a space.
                    'check if it is the position
                    returnValue += 1
                    'no sooner we have a space, it means we hav reached a word, reset buffer
                    buffer = String.Empty
                End If
            Else
                buffer &= testString
                ' The last character closes the final word, because no separator follows it.
                If i = text.Length - 1 Then
                    If buffer.Length > 0 Then
                        'we are at the end of the string
                        returnValue += 1
                    End If
                End If
            End If
        Next

        Return returnValue

    End Function

    Public Function RtlToBoolean(ByVal rtl As RightToLeft) As Boolean
        If rtl = RightToLeft.Yes Then Return True Else Return False
    End Function

    Public Function BooleanToRtl(ByVal rtl As Boolean) As RightToLeft
        If rtl = True Then Return RightToLeft.Yes Else Return RightToLeft.No
    End Function

    ''' <summary>
    ''' Dispatches on the global processing mode; a mode matching none of the three cases returns an
    ''' empty string.
    ''' </summary>
    Public Function ApplyFontChange(ByVal myFontInfo As FontInfo, ByVal rtf As String, ByVal text As String) As String

        Dim returnValue As String = String.Empty

        Select Case MyGlobalVariables.AlternateTextProcessing
            Case AlternateTextProcessingEnumeration.CharacterByCharacterProcessing
                returnValue = RichTextUtilities.ApplyFontChangePerCharacter(myFontInfo, rtf, text)
            Case AlternateTextProcessingEnumeration.WordsInRichText
                returnValue = RichTextUtilities.ApplyFontChangePerWord(myFontInfo, rtf, text)
            Case AlternateTextProcessingEnumeration.WholeStringAtOnce
                returnValue = RichTextUtilities.ApplyFontChangePerString(myFontInfo, rtf, text)
        End Select

        Return returnValue

    End Function

    ''' <summary>
    ''' Rebuilds the text from plain characters under a single font and colour, so any mixed per-run
    ''' formatting in the source is lost. The font is the changed one when FontInfo asks for a
    ''' change; otherwise it is the existing font.
    ''' </summary>
    Public Function ApplyFontChangePerString(ByVal myFontInfo As FontInfo, ByVal rtf As String, ByVal text As String) As String

        Try
            Dim myRichTextBox As New RichTextBox

            Try
                myRichTextBox.Rtf = rtf
            Catch ex As ArgumentException
                myRichTextBox.Text = text
            End Try

            ' Font and colour have to be read before the box is cleared below, because clearing
            ' removes the formatting they come from.
            Dim currentFont As Font = GetValidFont(myRichTextBox)
            Dim currentColor As Color = GetValidColor(myRichTextBox)
            Dim currentText As String = myRichTextBox.Text
            myRichTextBox.SelectedText = String.Empty
            myRichTextBox.Rtf = String.Empty
            If MyGlobalVariables.IsRightToLeft Then
                myRichTextBox.RightToLeft = RightToLeft.Yes
            Else
                myRichTextBox.RightToLeft = RightToLeft.No
            End If

            Dim myFont As Font = Nothing
            If FontUtilities.HasFontChange(myFontInfo) Then
                myFont = FontUtilities.GetFontChange(myFontInfo.Font, currentFont, myFontInfo.ApplyFace, myFontInfo.ApplySize, myFontInfo.ApplyStyle, False)
            Else
                myFont = currentFont
            End If

            Dim myColor As Color
            If myFontInfo.ApplyColor Then
                myColor = myFontInfo.Color
            Else
                myColor = currentColor
            End If

            ' A clone is assigned to the box's Font so the box does not share the instance that is
            ' also given to SelectionFont.
            myRichTextBox.Font = CType(myFont.Clone, Font)
            myRichTextBox.ForeColor = myColor
            myRichTextBox.Select(0, myRichTextBox.TextLength)
            myRichTextBox.SelectionFont = myFont
            myRichTextBox.SelectionColor = myColor
            myRichTextBox.Text = currentText

            Return myRichTextBox.Rtf

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Preserves mixed formatting by changing the font and colour either in one pass over the whole
    ''' text, when it is already uniform, or word by word, so each word's change is derived from
    ''' that word's own current font. The spaces between words belong to no word and keep their
    ''' formatting.
    ''' </summary>
    Public Function ApplyFontChangePerWord(ByVal myFontInfo As FontInfo, ByVal rtf As String, ByVal text As String) As String

        Dim myRichTextBox As New RichTextBox

        Try
            If MyGlobalVariables.IsRightToLeft Then
                myRichTextBox.RightToLeft = RightToLeft.Yes
            Else
                myRichTextBox.RightToLeft = RightToLeft.No
            End If

            Try
                myRichTextBox.Rtf = rtf
            Catch ex As ArgumentException
                myRichTextBox.Text = text
            End Try

            Dim myWord As RichTextWord = Nothing
            Dim currentFont As Font = GetValidFont(myRichTextBox)
            Dim currentColor As Color = GetValidColor(myRichTextBox)
            Dim isSameOverallFont As Boolean = HasSameFont(myRichTextBox)
            Dim isUniformColor As Boolean = False
            myRichTextBox.Select(0, myRichTextBox.TextLength)
            ' A mixed-colour selection reports an empty Color, whose Name is "0", so any other
            ' name means the whole text shares one colour.
            If myRichTextBox.SelectionColor.Name <> "0" Then isUniformColor = True
            ' Word ranges are collected before any formatting changes; font and colour changes
            ' never alter the text length, so these ranges stay valid for both passes below.
            Dim words As TCollection(Of RichTextWord) = GetWordsFromRichText(myRichTextBox)

            If isSameOverallFont = True Then
                If FontUtilities.HasFontChange(myFontInfo) Then
                    myRichTextBox.SelectAll()
                    myRichTextBox.SelectionFont = FontUtilities.GetFontChange(myFontInfo.Font, myRichTextBox.SelectionFont, myFontInfo.ApplyFace, myFontInfo.ApplySize, myFontInfo.ApplyStyle, False)
                End If
            Else
                If FontUtilities.HasFontChange(myFontInfo) Then
                    For i = 0 To words.Count - 1
                        myWord = words.Item(i)
                        myRichTextBox.Select(myWord.SelectionStart, myWord.SelectionLength)
                        myRichTextBox.SelectionFont = FontUtilities.GetFontChange(myFontInfo.Font, myRichTextBox.SelectionFont, myFontInfo.ApplyFace, myFontInfo.ApplySize, myFontInfo.ApplyStyle, False)
                    Next
                End If
            End If

            If isUniformColor = True Then
                If myFontInfo.ApplyColor Then
                    myRichTextBox.Select(0, myRichTextBox.TextLength)
                    myRichTextBox.SelectionColor = myFontInfo.Color
                End If
            Else
                If myFontInfo.ApplyColor Then
                    For i = 0 To words.Count - 1
                        myWord = words.Item(i)
                        myRichTextBox.Select(myWord.SelectionStart, myWord.SelectionLength)
                        myRichTextBox.SelectionColor = myFontInfo.Color
                    Next
                End If
            End If

            Return myRichTextBox.Rtf

        Finally
            If myRichTextBox IsNot Nothing Then
                If myRichTextBox.IsDisposed = False Then
                    myRichTextBox.Rtf = String.Empty
                    myRichTextBox.Dispose()
                End If
            End If

        End Try

    End Function

    ''' <summary>
    ''' Splits on single spaces in two passes: the first records start and length for each word, and
    ''' the second selects each range to capture its RTF, text, font and colour. Example: "ab cd"
    ''' gives (0,2) and (3,2). The final character always closes a word and is included even when it
    ''' is a space, so "ab " gives (0,3). Consecutive spaces produce zero-length words.
    ''' </summary>
    Public Function GetWordsFromRichText(ByVal myRichTextBox As RichTextBox) As TCollection(Of RichTextWord)

        Dim returnValue As New TCollection(Of RichTextWord)

        Dim myWord As RichTextWord = Nothing
        Dim myText As String = String.Empty
        Dim myBuffer As String = String.Empty
        Dim currentFont As Font = Nothing

        Dim wordStart As Integer
        Dim wordLength As Integer

        For i = 0 To myRichTextBox.TextLength - 1

            myRichTextBox.Select(i, 1)
            myText = myRichTextBox.SelectedText

            If i = myRichTextBox.TextLength - 1 Then
                wordLength += 1
                myWord = New RichTextWord
                myWord.SelectionStart = wordStart
                myWord.SelectionLength = wordLength
                returnValue.Add(myWord)
            ElseIf myText <> ChrW(32) Then
                wordLength += 1
            Else
                myWord = New RichTextWord
                myWord.SelectionStart = wordStart
                myWord.SelectionLength = wordLength
                returnValue.Add(myWord)
                wordStart = i + 1
                wordLength = 0
            End If

        Next i

        For i = 0 To returnValue.Count - 1
            myWord = returnValue.Item(i)
            ' Clamps the selection so it never runs past the end of the text.
            If myWord.SelectionStart + myWord.SelectionLength > myRichTextBox.TextLength Then
                myRichTextBox.Select(myWord.SelectionStart, myRichTextBox.TextLength - myWord.SelectionStart)
            Else
                myRichTextBox.Select(myWord.SelectionStart, myWord.SelectionLength)
            End If
            myWord.Rtf = myRichTextBox.SelectedRtf
            myWord.Text = myRichTextBox.SelectedText
            ' A mixed-font selection reports no font, so the word inherits the last font that was
            ' found, or falls back to the default through GetValidFont.
            If myRichTextBox.SelectionFont Is Nothing Then
                myWord.Font = GetValidFont(myRichTextBox, currentFont)
            Else
                myWord.Font = myRichTextBox.SelectionFont
                currentFont = myRichTextBox.SelectionFont
            End If
            myWord.Color = myRichTextBox.SelectionColor
        Next

        Return returnValue

    End Function

    ''' <summary>
    ''' Picks the selection's own font as a new Font, else the fallback passed in, else the
    ''' Questions default font from app settings.
    ''' </summary>
    Private Function GetValidFont(ByVal myRichTextBox As RichTextBox, ByVal currentFont As Font) As Font

        Dim returnValue As Font
        If myRichTextBox.SelectionFont IsNot Nothing Then
            returnValue = New Font(myRichTextBox.SelectionFont.Name, myRichTextBox.SelectionFont.Size, myRichTextBox.SelectionFont.Style)
        ElseIf currentFont IsNot Nothing Then
            returnValue = currentFont
        Else
            returnValue = New Font(RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Name, RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Size, RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Style)
        End If
        Return returnValue

    End Function

    ''' <summary>
    ''' Applies the font change through the shared boxes. The second box is cleared and preset to
    ''' the target font and colour, the source is loaded into the first box, and the changed text is
    ''' copied into the second box either all at once, when the font is uniform, or one character at
    ''' a time. Characters raised or lowered with a character offset get a font change flagged as
    ''' subscript, and their offsets are rescaled to the new size.
    ''' </summary>
    Public Function ApplyFontChangePerCharacter(ByVal myFontInfo As FontInfo, ByVal rtf As String, ByVal text As String) As String

        Try
            m_myRichTextBox1.Text = String.Empty
            m_myRichTextBox2.Text = String.Empty
            m_myRichTextBox2.Font = CType(myFontInfo.Font.Clone, Font)
            If myFontInfo.ApplyColor = True Then m_myRichTextBox2.ForeColor = myFontInfo.Color

            If MyGlobalVariables.IsRightToLeft = True Then
                m_myRichTextBox1.RightToLeft = RightToLeft.Yes
                m_myRichTextBox2.RightToLeft = RightToLeft.Yes
            Else
                m_myRichTextBox1.RightToLeft = RightToLeft.No
                m_myRichTextBox2.RightToLeft = RightToLeft.No
            End If

            Try
                MonoRichTextBox.SetRtf(m_myRichTextBox1, rtf) ' Mono reads a final \par as one more line
            Catch ex As ArgumentException
                m_myRichTextBox1.Text = text
            End Try

            Dim charOffsetRatio As Integer
            Dim isSubscript As Boolean
            Dim isSameOverallFont As Boolean = HasSameFont(m_myRichTextBox1)
            m_myRichTextBox1.Select(0, m_myRichTextBox1.TextLength) ' Mono's SelectAll selects nothing in text ending in a line break
            ' The alignment is captured before any copying so every piece placed in the second box
            ' can be given the same alignment.
            Dim currentAlignment As HorizontalAlignment = m_myRichTextBox1.SelectionAlignment

            If isSameOverallFont = True Then
                If FontUtilities.HasFontChange(myFontInfo) Then
                    m_myRichTextBox1.SelectionFont = FontUtilities.GetFontChange(myFontInfo.Font, m_myRichTextBox1.SelectionFont, myFontInfo.ApplyFace, myFontInfo.ApplySize, myFontInfo.ApplyStyle, False)
                End If
                If myFontInfo.ApplyColor = True Then m_myRichTextBox1.SelectionColor = myFontInfo.Color
                m_myRichTextBox2.Select(0, 0)
                MonoRichTextBox.CopySelection(m_myRichTextBox1, m_myRichTextBox2) ' Mono's box can't take the pieces
                m_myRichTextBox2.SelectionAlignment = currentAlignment
            Else
                ' Ascent of the box font is the starting reference; it is refreshed only from
                ' characters on the baseline, so raised or lowered characters scale from the most
                ' recent baseline font.
                Dim fontHeight As Integer = FontUtilities.GetFontAscentHeight(m_myRichTextBox1.Font)
                For i = 0 To m_myRichTextBox1.Text.Length - 1
                    m_myRichTextBox1.Select(i, 1)
                    If FontUtilities.HasFontChange(myFontInfo) Then
                        If m_myRichTextBox1.SelectionCharOffset <> 0 Then
                            isSubscript = True
                        Else
                            isSubscript = False
                        End If
                        m_myRichTextBox1.SelectionFont = FontUtilities.GetFontChange(myFontInfo.Font, m_myRichTextBox1.SelectionFont, myFontInfo.ApplyFace, myFontInfo.ApplySize, myFontInfo.ApplyStyle, isSubscript)
                        If m_myRichTextBox1.SelectionCharOffset = 0 Then fontHeight = FontUtilities.GetFontAscentHeight(m_myRichTextBox1.SelectionFont)
                        If m_myRichTextBox1.SelectionCharOffset < 0 Then
                            ' Example: an ascent of 30 gives -3. An ascent of 12 gives CInt(1.2) =
                            ' 1, which becomes -1 and is then clamped to -2.
                            charOffsetRatio = -CInt(fontHeight * 0.1)
                            If charOffsetRatio > -2 Then charOffsetRatio = -2 'absolute minimum offset
                            m_myRichTextBox1.SelectionCharOffset = charOffsetRatio
                        End If
                        ' Raised characters are lifted by a third of the ascent; for example, an
                        ' ascent of 12 gives CInt(3.96) = 4.
                        If m_myRichTextBox1.SelectionCharOffset > 0 Then m_myRichTextBox1.SelectionCharOffset = CInt(fontHeight * 0.33)
                    End If
                    If myFontInfo.ApplyColor = True Then m_myRichTextBox1.SelectionColor = myFontInfo.Color
                    ' Inserting at index i keeps the second box's character order identical to the
                    ' first box's.
                    m_myRichTextBox2.Select(i, 0)
                    MonoRichTextBox.CopySelection(m_myRichTextBox1, m_myRichTextBox2) ' Mono's box can't take the pieces
                    m_myRichTextBox2.SelectionAlignment = currentAlignment
                Next
            End If

            If m_myRichTextBox2.TextLength = 0 Then m_myRichTextBox2.Text = String.Empty

            Return MonoRichTextBox.CopiedRtf(m_myRichTextBox1, m_myRichTextBox2)

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Reads the font of the whole text when it is uniform, otherwise the font of the first
    ''' character, and falls back to the Questions default from app settings when neither is
    ''' available, for example on empty text.
    ''' </summary>
    Private Function GetValidFont(ByVal myRichTextBox As RichTextBox) As Font

        Dim returnValue As Font = Nothing

        myRichTextBox.SelectAll()
        If myRichTextBox.SelectionFont IsNot Nothing Then
            returnValue = New Font(myRichTextBox.SelectionFont.Name, myRichTextBox.SelectionFont.Size, myRichTextBox.SelectionFont.Style)
        Else
            If myRichTextBox.TextLength > 0 Then
                myRichTextBox.Select(0, 1)
                returnValue = myRichTextBox.SelectionFont
            End If

            If returnValue Is Nothing Then returnValue = New Font(RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Name, RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Size, RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Style)
        End If
        Return returnValue

    End Function
    Private Function GetValidColor(ByVal myRichTextBox As RichTextBox) As Color

        ' Colour (1,2,3) serves as a sentinel meaning no colour was found, so it is replaced by
        ' the Questions default at the end; real text of exactly that colour would be replaced
        ' too.
        Dim returnValue As Color = Color.FromArgb(1, 2, 3)

        myRichTextBox.SelectAll()
        If myRichTextBox.SelectionColor.Name <> "0" Then
            returnValue = myRichTextBox.SelectionColor
        Else
            If myRichTextBox.TextLength > 0 Then
                myRichTextBox.Select(0, 1)
                returnValue = myRichTextBox.SelectionColor
            End If

            If returnValue.ToArgb = Color.FromArgb(1, 2, 3).ToArgb Then
                returnValue = RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Color
            End If
        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' Compares family name, size and style of every character with the first and stops at the
    ''' first difference. Empty text counts as the same font.
    ''' </summary>
    Private Function HasSameFont(ByVal myRichTextBox As RichTextBox) As Boolean

        Dim returnValue As Boolean = True
        Dim latestFontFamilyName As String = String.Empty
        Dim latestFontSize As Single
        Dim latestFontStyle As String = String.Empty

        For i = 0 To myRichTextBox.TextLength - 1
            myRichTextBox.Select(i, 1)
            If i = 0 Then
                latestFontFamilyName = myRichTextBox.SelectionFont.FontFamily.Name
                latestFontSize = myRichTextBox.SelectionFont.Size
                latestFontStyle = myRichTextBox.SelectionFont.Style.ToString
            Else
                If myRichTextBox.SelectionFont.FontFamily.Name <> latestFontFamilyName Then
                    returnValue = False
                    Exit For
                End If
                If myRichTextBox.SelectionFont.Size <> latestFontSize Then
                    returnValue = False
                    Exit For
                End If
                If myRichTextBox.SelectionFont.Style.ToString <> latestFontStyle Then
                    returnValue = False
                    Exit For
                End If
            End If
        Next

        Return returnValue

    End Function

    ''' <summary>
    ''' Concatenates all span texts first and then walks a running offset to format each span.
    ''' Example: spans "ab" and "cde" format (0,2) and then (2,3).
    ''' </summary>
    Friend Function TextSpansToRtf(ByVal spans As RichTextSpanCollection) As String

        Dim myRichTextBox As RichTextBox = Nothing
        Dim i As Integer

        Try
            myRichTextBox = New RichTextBox
            myRichTextBox.WordWrap = True
            myRichTextBox.ScrollBars = RichTextBoxScrollBars.None
            myRichTextBox.ShowSelectionMargin = False
            myRichTextBox.Width = 500
            For i = 0 To spans.Count - 1
                myRichTextBox.Text &= spans(i).Text
            Next

            Dim spanPosition As Integer
            For i = 0 To spans.Count - 1
                myRichTextBox.SelectionStart = spanPosition
                myRichTextBox.SelectionLength = spans(i).Text.Length
                myRichTextBox.SelectionFont = spans(i).Font
                myRichTextBox.SelectionColor = spans(i).Color
                myRichTextBox.SelectionCharOffset = spans(i).CharOffset
                spanPosition += spans(i).Text.Length
            Next
            Return myRichTextBox.Rtf

        Finally
            If myRichTextBox IsNot Nothing Then
                If myRichTextBox.IsDisposed = False Then
                    myRichTextBox.Rtf = String.Empty
                    myRichTextBox.Dispose()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Formats position i with element i, so each element's Text must be exactly one character for
    ''' the formatting to line up with the text.
    ''' </summary>
    Friend Function CharactersToRtf(ByVal characters As RichTextCharacterCollection) As String

        Dim myRichTextBox As RichTextBox = Nothing
        Dim i As Integer

        Try
            myRichTextBox = New RichTextBox
            myRichTextBox.WordWrap = True
            myRichTextBox.ScrollBars = RichTextBoxScrollBars.None
            myRichTextBox.ShowSelectionMargin = False
            myRichTextBox.Width = 500
            For i = 0 To characters.Count - 1
                myRichTextBox.Text &= characters(i).Text
            Next

            For i = 0 To characters.Count - 1
                myRichTextBox.SelectionStart = i
                myRichTextBox.SelectionLength = 1
                myRichTextBox.SelectionFont = characters(i).Font
                myRichTextBox.SelectionColor = characters(i).Color
                myRichTextBox.SelectionCharOffset = characters(i).CharOffset
            Next
            Return myRichTextBox.Rtf

        Finally
            If myRichTextBox IsNot Nothing Then
                If myRichTextBox.IsDisposed = False Then
                    myRichTextBox.Rtf = String.Empty
                    myRichTextBox.Dispose()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Works on the raw RTF string: switching to right-to-left also right-aligns the paragraph
    ''' through \qr, and switching back only matches the exact \rtlpar\qr pair written by the first
    ''' branch.
    ''' </summary>
    Public Function SwitchRightLeftRtf(ByVal rtf As String, ByVal isRightToLeft As Boolean) As String
        Dim returnValue As String = rtf
        If isRightToLeft Then
            If rtf.IndexOf("\ltrpar", StringComparison.Ordinal) > -1 Then returnValue = rtf.Replace("\ltrpar", "\rtlpar\qr")
        Else
            If rtf.IndexOf("\rtlpar\qr", StringComparison.Ordinal) > -1 Then returnValue = rtf.Replace("\rtlpar\qr", "\ltrpar")
        End If
        Return returnValue
    End Function

    ''' <summary>
    ''' Finds runs of answer text whose back colour is the (254,254,254) marker and pads each run
    ''' shorter than FBLineLength with marked "§" characters. It then turns bracketed blanks into
    ''' numbered labels, resizes those labels, and writes the result back to TextRtf2.
    ''' </summary>
    Public Sub PrepareAnswerTextForDocumentDisplay(ByVal objItem As TestItem, ByVal properties As DocumentQuestionItemProperties)
        Dim minimumLineLength As Integer = properties.FBLineLength
        Dim inputRichTextBox As RichTextBox = Nothing
        Dim outputRichTextBox As RichTextBox = Nothing

        Dim newSegmentLength As Integer
        Dim subLength As Integer

        Dim isInRectangle As Boolean
        Dim rectangleStart As Integer

        Dim index As Integer = 0

        Try

            inputRichTextBox = New RichTextBox
            inputRichTextBox.WordWrap = False

            outputRichTextBox = New RichTextBox
            outputRichTextBox.WordWrap = False

            If MyGlobalVariables.IsRightToLeft Then
                inputRichTextBox.RightToLeft = RightToLeft.Yes
                outputRichTextBox.RightToLeft = RightToLeft.Yes
            End If

            inputRichTextBox.Rtf = objItem.TextRtf2
            ' Removing the "§" padding left by an earlier call keeps repeated calls from piling up
            ' padding.
            inputRichTextBox.Rtf = Regex.Replace(inputRichTextBox.Rtf, "§", "")

            Dim textLength As Integer = inputRichTextBox.TextLength

            While index < textLength
                inputRichTextBox.Select(index, 1)
                If inputRichTextBox.SelectionBackColor = Color.FromArgb(254, 254, 254) Then
                    'rectangle
                    If isInRectangle = False Then
                        'start a rectangle
                        isInRectangle = True
                        ' The output box is cleared at the start of each run, so the padding built
                        ' for one run never carries into the next.
                        outputRichTextBox.Clear()
                        rectangleStart = index
                    Else
                        'at the end of the rectangle, or the end of the string
                        If index = textLength - 1 Then
                            'end of the string
                            newSegmentLength = index
                            ' For a run that reaches the end of the text, subLength is the last
                            ' index minus the start. Example: a run starting at 5 in 8 characters
                            ' gives 2, and a minimum of 10 pads 8 characters after the last one. A
                            ' run that begins on the very last character takes the start branch
                            ' and gets no padding.
                            subLength = newSegmentLength - rectangleStart
                            If subLength < minimumLineLength Then
                                Dim padCount As Integer = minimumLineLength - subLength
                                For j = 0 To padCount - 1
                                    outputRichTextBox.Text &= "§"
                                Next
                                outputRichTextBox.SelectAll()
                                outputRichTextBox.SelectionBackColor = Color.FromArgb(254, 254, 254)
                                inputRichTextBox.Select(index + 1, 0)
                                Try
                                    inputRichTextBox.SelectedRtf = outputRichTextBox.SelectedRtf
                                Catch ex As ArgumentException

                                End Try
                            End If
                        End If
                    End If
                Else
                    'not rectangle
                    If isInRectangle = True Then
                        'at the end of the rectangle
                        isInRectangle = False
                        newSegmentLength = index
                        ' Example: with a minimum of 10, a run from 4 whose first unmarked
                        ' character is at 7 has length 3, so 7 "§" characters are inserted at
                        ' index 7.
                        subLength = newSegmentLength - rectangleStart
                        If subLength < minimumLineLength Then
                            Dim padCount As Integer = minimumLineLength - subLength
                            For j = 0 To padCount - 1
                                outputRichTextBox.Text &= "§"
                            Next
                            outputRichTextBox.SelectAll()
                            outputRichTextBox.SelectionBackColor = Color.FromArgb(254, 254, 254)
                            inputRichTextBox.Select(index, 0)
                            Try
                                inputRichTextBox.SelectedRtf = outputRichTextBox.SelectedRtf
                            Catch ex As ArgumentException

                            End Try
                            ' Skips the inserted padding and extends the bound, so the scan
                            ' resumes on the original text after the padding.
                            index += padCount
                            textLength += padCount
                        End If
                    End If
                End If
                index += 1
            End While

            ' Numbering runs after padding, so the "§" padding is already in place and does not
            ' count as a blank.
            ChangeInlineNumbering(inputRichTextBox, "#", properties.FBElementNumberingStyle, MyGlobalVariables.IsRightToLeft)
            ChangeNumberingFontSize(inputRichTextBox, properties.FBInlineNumberingSize)

            objItem.TextRtf2 = inputRichTextBox.Rtf

        Finally
            If inputRichTextBox IsNot Nothing Then
                inputRichTextBox.Rtf = String.Empty
                inputRichTextBox.Dispose()
            End If
            If outputRichTextBox IsNot Nothing Then
                outputRichTextBox.Rtf = String.Empty
                outputRichTextBox.Dispose()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' With style None, every bracketed group in the raw RTF is deleted. Otherwise each group is
    ''' replaced by a label built from the processing character, framed by ChrW(120) and ChrW(122)
    ''' and followed by a bar; the label is marked with back colour (255,254,254), and each
    ''' processing character is then replaced by the running blank number in the chosen style.
    ''' </summary>
    Private Sub ChangeInlineNumbering(ByVal myRichTextBox As RichTextBox, ByVal processingCharacter As String, ByVal style As FillBlanksNumberingStyleEnumeration, ByVal isRightToLeft As Boolean)

        Dim j As Integer
        Dim currentBlankNumber As Integer

        Try
            If style = FillBlanksNumberingStyleEnumeration.None Then
                myRichTextBox.Rtf = Regex.Replace(myRichTextBox.Rtf, "\[.*?\]", "")
                Exit Sub
            End If

            Dim leftChar As Char = ChrW(120)
            Dim rightChar As Char = ChrW(122)
            Dim pattern As String = String.Format(CultureInfo.InvariantCulture, leftChar & "{0}" & rightChar & "|", processingCharacter)


            ' The non-greedy pattern matches from each "[" to the nearest "]" in the RTF string
            ' itself, so the RTF control words lying between them are removed as well.
            myRichTextBox.Rtf = Regex.Replace(myRichTextBox.Rtf, "\[.*?\]", pattern, RegexOptions.CultureInvariant)
            myRichTextBox = ChangeSelectionBackColor(myRichTextBox, pattern, Color.FromArgb(255, 254, 254))

            Dim numberText As String = String.Empty

            Dim prevLetter As String = String.Empty

            ' TextLength is read again on every pass because replacing "#" with a longer label
            ' such as "10" lengthens the text.
            While j < myRichTextBox.TextLength - 1

                myRichTextBox.Select(j, 1)
                prevLetter = myRichTextBox.SelectedText
                If prevLetter = processingCharacter Then
                    currentBlankNumber += 1

                    Select Case style
                        Case FillBlanksNumberingStyleEnumeration.Lowercase
                            numberText = StringUtilities.GetLetterForNumber(currentBlankNumber, True)
                        Case FillBlanksNumberingStyleEnumeration.Uppercase
                            numberText = StringUtilities.GetLetterForNumber(currentBlankNumber, False)
                        Case FillBlanksNumberingStyleEnumeration.Numeric
                            numberText = CStr(currentBlankNumber)
                    End Select

                    myRichTextBox.SelectedText = numberText
                End If
                j += 1
            End While

        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Searches the plain text captured once at the start, which stays valid because changing back
    ''' colour never changes the text. Moving on by one after each hit also finds overlapping
    ''' matches. The caret is returned to position 0 and the same box instance is returned.
    ''' </summary>
    Private Function ChangeSelectionBackColor(ByVal myRichTextBox As RichTextBox, ByVal myString As String, ByVal myColor As Color) As RichTextBox

        Dim index As Integer
        Dim text As String = myRichTextBox.Text
        Dim selectStart As Integer
        Dim complete As Boolean

        While Not complete
            Dim foundIndex As Integer = text.IndexOf(myString, selectStart)
            If foundIndex < 0 Then
                complete = True
            Else
                myRichTextBox.Select(foundIndex, myString.Length)
                myRichTextBox.SelectionBackColor = myColor
                selectStart = foundIndex + 1
            End If
        End While

        myRichTextBox.Select(index, 0)
        Return myRichTextBox

    End Function

    ''' <summary>
    ''' Takes the font size of the first character marked with the rectangle colour (254,254,254) as
    ''' the base, falling back to the first character and then to the box font. That base is scaled
    ''' and applied to every character marked with the label colour (255,254,254). Example: a base
    ''' of 12 gives 9.6 for Small and 6 for Smallest.
    ''' </summary>
    Private Sub ChangeNumberingFontSize(ByVal myRichTextBox As RichTextBox, ByVal numberingSize As InlineNumberingSize)

        Dim standardFontSize As Single
        standardFontSize = myRichTextBox.Font.Size

        Dim newFontSize As Single

        For i = 0 To myRichTextBox.TextLength - 1
            myRichTextBox.Select(i, 1)
            ' ARGB values are compared because Color equality also compares name state, and a
            ' colour read back from the box may differ in that state from one built with FromArgb.
            If myRichTextBox.SelectionBackColor.ToArgb = Color.FromArgb(254, 254, 254).ToArgb Then
                standardFontSize = myRichTextBox.SelectionFont.Size
                Exit For
            End If
        Next

        If standardFontSize = 0 Then
            If myRichTextBox.TextLength > 0 Then
                myRichTextBox.Select(0, 1)
            End If
            standardFontSize = myRichTextBox.SelectionFont.Size
        End If
        If standardFontSize = 0 Then standardFontSize = myRichTextBox.Font.Size


        Select Case numberingSize
            Case InlineNumberingSize.Normal
                newFontSize = standardFontSize
            Case InlineNumberingSize.Small
                newFontSize = CSng(standardFontSize * 0.8)
            Case InlineNumberingSize.Smaller
                newFontSize = CSng(standardFontSize * 0.65)
            Case InlineNumberingSize.Smallest
                newFontSize = CSng(standardFontSize * 0.5)
        End Select

        For i = 0 To myRichTextBox.TextLength - 1
            myRichTextBox.Select(i, 1)
            If myRichTextBox.SelectionBackColor.ToArgb = Color.FromArgb(255, 254, 254).ToArgb Then
                myRichTextBox.SelectionFont = New Font(myRichTextBox.SelectionFont.Name, newFontSize, myRichTextBox.SelectionFont.Style)
            End If
        Next

    End Sub

#End Region

End Module
