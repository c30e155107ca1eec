Imports System.ComponentModel
Imports System.Runtime.InteropServices
''' <summary>
''' Serializable, so the private fields are what gets stored; renaming or retyping one changes the
''' stored shape.
''' </summary>
<Serializable()>
Public Class MyRichTextLine
    Inherits Particle
    Implements ICloneable
#Region "Persisted Properties"
    ''' <summary>
    ''' Set by GetWordsFromRichText and GetCharactersFromRichText, and read by DrawWords and
    ''' DrawCharacters. The matching Get...FromRichText call has to run before the draw.
    ''' </summary>
    Private m_maxFont As Font = Nothing
    Private _characters As RichTextCharacterCollection = New RichTextCharacterCollection()
    Private _rtf As String = String.Empty
    Private _text As String = String.Empty
    Private _isCRLine As Boolean
    Private _height As Decimal
    Private _textHeight As Decimal
    Private _top As Decimal
    Private _baselineOffset As Integer
    Private _left As Decimal
    Private _width As Decimal
    Private _numberOfCharacters As Integer
    Private _noLineSpacing As Boolean
    Private _lineSpacing As Decimal
    Private _isExtraLine As Boolean
    Private _keyColor As Color = System.Drawing.Color.Red
    Private _hiddenTextColor As Color = System.Drawing.Color.Blue
    Private _underlineColor As Color = System.Drawing.Color.DarkGray
    Private _indent As Integer
    Private _hangingIndent As Integer
    Private _doHangingIndent As Boolean
    Private _bulleted As Boolean
    Private _alignment As HorizontalAlignment
    ''' <summary>
    ''' Both default to True, so the underline and answer-line underscores are drawn unless turned
    ''' off.
    ''' </summary>
    Private _hasUnderline As Boolean = True
    Private _hasUnderscore As Boolean = True
    Private _myDefaultFont As Font
    ''' <summary>
    ''' Tenths of a pixel added per emitted character, cumulatively, in GetCharactersFromRichText.
    ''' </summary>
    Private _subKerning As Integer = 0
    Private _isRightToLeft As Boolean
    Private _isNotDisplayed As Boolean
    Private _myAnswerLineDashStyle As System.Drawing.Drawing2D.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
    Private _myAnswerLineColor As Color = System.Drawing.Color.Black
    Private _myAnswerLineWidth As Integer = 1
    ''' <summary>
    ''' Compared against InlineNumberingDecorationEnumeration in GetNumberingStyleCharacter.
    ''' </summary>
    Private _inlineNumberingDecoration As Integer
    Private _alternateTextProcessingLeftAdjust As Decimal
    Public ReadOnly Property Characters() As RichTextCharacterCollection
        Get
            Return _characters
        End Get
    End Property
    Public Property Rtf() As String
        Get
            Return _rtf
        End Get
        Set
            _rtf = Value
        End Set
    End Property
    Public Property Text() As String
        Get
            Return _text
        End Get
        Set
            _text = Value
        End Set
    End Property
    Public Property IsCRLine() As Boolean
        Get
            Return _isCRLine
        End Get
        Set
            _isCRLine = Value
        End Set
    End Property
    Public Property Height() As Decimal
        Get
            Return _height
        End Get
        Set
            _height = Value
        End Set
    End Property
    Public Property TextHeight() As Decimal
        Get
            Return _textHeight
        End Get
        Set
            _textHeight = Value
        End Set
    End Property
    Public Property Top() As Decimal
        Get
            Return _top
        End Get
        Set
            _top = Value
        End Set
    End Property
    Public Property BaselineOffset() As Integer
        Get
            Return _baselineOffset
        End Get
        Set
            _baselineOffset = Value
        End Set
    End Property
    Public Property Left() As Decimal
        Get
            Return _left
        End Get
        Set
            _left = Value
        End Set
    End Property
    Public Property Width() As Decimal
        Get
            Return _width
        End Get
        Set
            _width = Value
        End Set
    End Property
    Public Property NumberOfCharacters() As Integer
        Get
            Return _numberOfCharacters
        End Get
        Set
            _numberOfCharacters = Value
        End Set
    End Property
    Public Property NoLineSpacing() As Boolean
        Get
            Return _noLineSpacing
        End Get
        Set
            _noLineSpacing = Value
        End Set
    End Property
    Public Property LineSpacing() As Decimal
        Get
            Return _lineSpacing
        End Get
        Set
            _lineSpacing = Value
        End Set
    End Property
    Public Property IsExtraLine() As Boolean
        Get
            Return _isExtraLine
        End Get
        Set
            _isExtraLine = Value
        End Set
    End Property
    Public Property KeyColor() As Color
        Get
            Return _keyColor
        End Get
        Set
            _keyColor = Value
        End Set
    End Property
    Public Property HiddenTextColor() As Color
        Get
            Return _hiddenTextColor
        End Get
        Set
            _hiddenTextColor = Value
        End Set
    End Property
    Public Property UnderlineColor() As Color
        Get
            Return _underlineColor
        End Get
        Set
            _underlineColor = Value
        End Set
    End Property
    Public Property Indent() As Integer
        Get
            Return _indent
        End Get
        Set
            _indent = Value
        End Set
    End Property
    Public Property HangingIndent() As Integer
        Get
            Return _hangingIndent
        End Get
        Set
            _hangingIndent = Value
        End Set
    End Property
    Public Property DoHangingIndent() As Boolean
        Get
            Return _doHangingIndent
        End Get
        Set
            _doHangingIndent = Value
        End Set
    End Property
    Public Property Bulleted() As Boolean
        Get
            Return _bulleted
        End Get
        Set
            _bulleted = Value
        End Set
    End Property
    Public Property Alignment() As HorizontalAlignment
        Get
            Return _alignment
        End Get
        Set
            _alignment = Value
        End Set
    End Property
    Public Property HasUnderline() As Boolean
        Get
            Return _hasUnderline
        End Get
        Set
            _hasUnderline = Value
        End Set
    End Property
    Public Property HasUnderscores() As Boolean
        Get
            Return _hasUnderscore
        End Get
        Set
            _hasUnderscore = Value
        End Set
    End Property
    Public Property MyDefaultFont() As Font
        Get
            Return _myDefaultFont
        End Get
        Set
            _myDefaultFont = Value
        End Set
    End Property
    Public Property SubKerning() As Integer
        Get
            Return _subKerning
        End Get
        Set
            _subKerning = Value
        End Set
    End Property
    Public Property IsRightToLeft() As Boolean
        Get
            Return _isRightToLeft
        End Get
        Set
            _isRightToLeft = Value
        End Set
    End Property
    Public Property IsNotDisplayed() As Boolean
        Get
            Return _isNotDisplayed
        End Get
        Set
            _isNotDisplayed = Value
        End Set
    End Property
    Public Property MyAnswerLineDashStyle() As System.Drawing.Drawing2D.DashStyle
        Get
            Return _myAnswerLineDashStyle
        End Get
        Set
            _myAnswerLineDashStyle = Value
        End Set
    End Property
    Public Property MyAnswerLineColor() As Color
        Get
            Return _myAnswerLineColor
        End Get
        Set
            _myAnswerLineColor = Value
        End Set
    End Property
    Public Property MyAnswerLineWidth() As Integer
        Get
            Return _myAnswerLineWidth
        End Get
        Set
            _myAnswerLineWidth = Value
        End Set
    End Property
    Public Property InlineNumberingDecoration() As Integer
        Get
            Return _inlineNumberingDecoration
        End Get
        Set
            _inlineNumberingDecoration = Value
        End Set
    End Property
    Public Property AlternateTextProcessingLeftAdjust() As Decimal
        Get
            Return _alternateTextProcessingLeftAdjust
        End Get
        Set
            _alternateTextProcessingLeftAdjust = Value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Replaces Left; the value is not added to the current one.
    ''' </summary>
    Public Sub IncrementX(ByVal left As Decimal)
        Me.Left = left
    End Sub
    Public Sub PositionY(ByVal top As Decimal)
        Me.Top = top
    End Sub
    Friend Function GetActualTextWidth() As Integer
        Return RichTextUtilities.GetTextWidth(Rtf, Text)
    End Function
    ''' <summary>
    ''' Nothing at all is drawn for a line that is not displayed, underline included. The underline
    ''' is drawn after the text on every drawing path and does not depend on drawKey.
    ''' </summary>
    Friend Overrides Sub Draw(ByVal myGraphics As Graphics, ByVal zoom As Decimal, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal myStringFormat As StringFormat, ByVal drawKey As Boolean, ByVal drawToPrinter As Boolean)
        'Do not draw here if not displayed...
        If IsNotDisplayed Then
            Exit Sub
        End If
        'Use alternate text processing?
        Select Case MyGlobalVariables.AlternateTextProcessing
            Case Enumerations.AlternateTextProcessingEnumeration.RichTextBoxDrawing
                '=================================================================
                'Draw text...
                '=================================================================
                Me.DrawText(myGraphics, leftOffset, topOffset, zoom, myStringFormat, drawKey, drawToPrinter)
            Case Enumerations.AlternateTextProcessingEnumeration.WordByWordDrawing
                '=================================================================
                'Draws the text one word at a time...
                '=================================================================
                Me.DrawTextByWord(myGraphics, leftOffset, topOffset, zoom, myStringFormat, drawKey, drawToPrinter)
            Case Enumerations.AlternateTextProcessingEnumeration.LineByLineDrawing
                '=================================================================
                'Draws the text one line at a time...
                '=================================================================
                Me.DrawTextByLine(myGraphics, leftOffset, topOffset, zoom, myStringFormat, drawKey, drawToPrinter)
        End Select
        If Me.HasUnderline Then Me.DrawUnderline(myGraphics, zoom, leftOffset, topOffset)
    End Sub
    ''' <summary>
    ''' Draws the whole line in one call, using the font and colour of the full selection. When the
    ''' selection mixes fonts, SelectionFont is Nothing and the default font is used. Indent and
    ''' alignment are not applied on this path.
    ''' </summary>
    Public Sub DrawTextByLine(ByVal myGraphics As Graphics, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal zoom As Decimal, ByVal myStringFormat As StringFormat, ByVal drawKey As Boolean, ByVal toPrinter As Boolean)

        Dim useRightToLeft As Boolean

        'Get our current regional settings...
        Dim myCultureInfo As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture
        Dim myDefaultInputLanguage As InputLanguage = InputLanguage.DefaultInputLanguage
        Dim myCurrentInputLanguage As InputLanguage = InputLanguage.CurrentInputLanguage

        'Get the right to left...
        If IsRightToLeft Then
            useRightToLeft = True
        Else
            useRightToLeft = False
        End If

        ' The box is never shown. It only parses the RTF and reports formatting and positions, and
        ' it is released in Finally.
        Dim myRichTextBox As RichTextBox = New RichTextBox()

        Try
            'Set the layout...
            myRichTextBox.Width = Convert.ToInt32(Me.Width * MyGlobalVariables.CurrentDrawingPersistedScaleFactor)
            ' With wrapping off, the whole line stays on one row, so every character index maps
            ' onto a single row of X positions.
            myRichTextBox.WordWrap = False 'This fixes number of characters problem...
            myRichTextBox.ScrollBars = RichTextBoxScrollBars.None
            myRichTextBox.ShowSelectionMargin = False

            'Create a new stringFormat...
            Dim myNewStringFormat As StringFormat = CType(myStringFormat.Clone(), System.Drawing.StringFormat)

            'Set the right to left...
            If useRightToLeft Then
                myRichTextBox.RightToLeft = RightToLeft.Yes
                ' Adds StringFormatFlags.DirectionRightToLeft (value 1) to the clone only, so the
                ' caller's format is not changed.
                myNewStringFormat.FormatFlags = 1 + myNewStringFormat.FormatFlags
            Else
                myRichTextBox.RightToLeft = RightToLeft.No
            End If

            ' RTF the box rejects is replaced by the plain Text. Formatting is then lost and fonts
            ' come from the defaults.
            Try
                'Set the text...
                myRichTextBox.Rtf = Me.Rtf
            Catch argumentEx As ArgumentException
                myRichTextBox.Text = Me.Text
            Catch win32Ex As Win32Exception
                myRichTextBox.Text = Me.Text
            End Try

            'Select all...
            myRichTextBox.Select(0, myRichTextBox.TextLength)

            'Reset the font step values...
            Dim selectionFont As Font = GetValidFont(myRichTextBox)
            Dim lineColor As Color = myRichTextBox.SelectionColor

            'Draw a line..
            Dim uiScaledTextBrush As SolidBrush = New SolidBrush(System.Drawing.Color.Black)
            Dim uiScaledPenWidth As Single = Convert.ToSingle(ScalingUtilities.ScaleDrawingValue(1) * zoom)
            Dim uiScaledPen As New System.Drawing.Pen(System.Drawing.Color.Black, uiScaledPenWidth)
            Dim uiScaledFont As Font = Nothing
            'Scale the font...
            uiScaledFont = New Font(selectionFont.Name, selectionFont.Size * Convert.ToSingle(zoom), selectionFont.Style)

            'NOTE: Text left is the SCALED offset value subtracted from the DRAWING-SCALED LINE left...
            Dim textLeft As Decimal = Me.Left * zoom - leftOffset  'Note: Left comes in a unscaled...
            Dim textTop As Decimal = Me.Top * zoom - topOffset  'Note: Top comes in a unscaled...
            Dim textHeight As Decimal = Me.Height * zoom 'Note: Height comes in as a scaled value...
            '==================================================================================================================
            'NOTE: Text width must also be scaled as linewidth could be set in "counter" scaled mode...
            'NOTE:			Text width is scaled and then set to drawing scale factor...
            '==================================================================================================================
            Dim textWidth As Decimal = Me.Width * zoom 'Note: Width comes in as a scaled value...
            'Position the text point - scaled from unit to screen...
            Dim myTextPoint As Point = New Point(Convert.ToInt32(textLeft), Convert.ToInt32(textTop))
            'Set the drawing color...
            uiScaledTextBrush.Color = Me.GetLineColor(drawKey, myRichTextBox)
            'Get the text left...
            Dim lineStringBufferedLeft As Decimal
            If useRightToLeft Then
                ' With the right-to-left flag, DrawString treats the point as the right end of the
                ' text. Example: textLeft 130 plus width 300 anchors it at 430.
                lineStringBufferedLeft = textLeft + textWidth 'This makes right to left work - begin drawing at the right point of the rectangle...
            Else
                lineStringBufferedLeft = textLeft
            End If
            'Draw the line...
            myGraphics.DrawString(myRichTextBox.Text, uiScaledFont, uiScaledTextBrush, Convert.ToSingle(lineStringBufferedLeft), Convert.ToSingle(textTop), myNewStringFormat)
            uiScaledTextBrush.Dispose()
            uiScaledPen.Dispose()
            uiScaledFont.Dispose()
            selectionFont.Dispose()
            myNewStringFormat.Dispose()
        Finally
            If myRichTextBox IsNot Nothing AndAlso Not myRichTextBox.IsDisposed Then
                myRichTextBox.Rtf = String.Empty
                myRichTextBox.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' An answer-key line drawn without drawKey keeps the default Color, which has zero alpha.
    ''' </summary>
    Private Function GetLineColor(ByVal drawKey As Boolean, ByVal myRichTextBox As RichTextBox) As Color
        'Declare...
        Dim myColor As Color
        If Me.IsAnswerKey Then
            If drawKey Then
                myColor = Me.KeyColor
            End If
        Else
            myColor = myRichTextBox.SelectionColor
        End If
        ' The hidden-text background overrides KeyColor as well as the selection colour.
        If (myRichTextBox.SelectionBackColor.ToArgb() = System.Drawing.Color.FromArgb(255, 254, 255).ToArgb()) Then
            myColor = Me.HiddenTextColor
        End If
        Return myColor
    End Function
    ''' <summary>
    ''' Draws word by word, so each space-separated word keeps its own font and colour.
    ''' </summary>
    Public Sub DrawTextByWord(ByVal myGraphics As Graphics, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal zoom As Decimal, ByVal myStringFormat As StringFormat, ByVal drawKey As Boolean, ByVal toPrinter As Boolean)

        Dim useRightToLeft As Boolean

        'Get our current regional settings...
        Dim myCultureInfo As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture
        Dim myDefaultInputLanguage As InputLanguage = InputLanguage.DefaultInputLanguage
        Dim myCurrentInputLanguage As InputLanguage = InputLanguage.CurrentInputLanguage

        'Get the right to left...
        If IsRightToLeft Then
            useRightToLeft = True
        Else
            useRightToLeft = False
        End If

        Dim myRichTextBox As RichTextBox = New RichTextBox()

        Try
            'Set the layout...
            myRichTextBox.Width = Convert.ToInt32(Me.Width * MyGlobalVariables.CurrentDrawingPersistedScaleFactor)
            myRichTextBox.WordWrap = False 'This fixes number of characters problem...
            myRichTextBox.ScrollBars = RichTextBoxScrollBars.None
            myRichTextBox.ShowSelectionMargin = False

            'Set the right to left...
            If useRightToLeft Then
                myRichTextBox.RightToLeft = RightToLeft.Yes
            Else
                myRichTextBox.RightToLeft = RightToLeft.No
            End If

            Try
                'Set the text...
                myRichTextBox.Rtf = Me.Rtf
            Catch argumentEx As ArgumentException
                myRichTextBox.Text = Me.Text
            Catch win32Ex As Win32Exception
                myRichTextBox.Text = Me.Text
            End Try

            'Select all...
            myRichTextBox.Select(0, myRichTextBox.TextLength)

            ' Indent, hanging indent and alignment are applied to the whole text before the words
            ' are read.
            myRichTextBox.SelectionIndent = Me.Indent
            myRichTextBox.SelectionHangingIndent = Me.HangingIndent
            myRichTextBox.SelectionAlignment = Me.Alignment

            'Get the words from the richtext box...
            Dim myWords As MyCollections.TCollection(Of RichTextWord)
            myWords = Me.GetWordsFromRichText(myRichTextBox, drawKey)

            'Draw the words...
            DrawWords(myGraphics, leftOffset, topOffset, zoom, myStringFormat, drawKey, toPrinter, useRightToLeft, myWords)

        Finally
            If myRichTextBox IsNot Nothing AndAlso Not myRichTextBox.IsDisposed Then
                myRichTextBox.Rtf = String.Empty
                myRichTextBox.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Splits on single spaces only. For "ab cd" this gives (0,2) and (3,2). Two spaces in a row
    ''' make a zero-length word, and a final space stays in the last word. Empty text gives no
    ''' words.
    ''' </summary>
    Private Function GetWordsFromRichText(ByVal myRichTextBox As RichTextBox, ByVal drawKey As Boolean) As MyCollections.TCollection(Of RichTextWord)
        'gets words based on space delineation...

        'Declare...
        Dim myCollection As New MyCollections.TCollection(Of RichTextWord)
        Dim myWord As RichTextWord = Nothing
        Dim currentSelectionText As String = String.Empty
        Dim currentLastSelectionText As String = String.Empty

        'Get and set initital attributes...
        Me.m_maxFont = FontUtilities.GetMaxFont(myRichTextBox)
        Dim proposedLineHeight As Integer = FontUtilities.GetFontAscentHeight(Me.m_maxFont)
        Dim lineHeight As Integer = proposedLineHeight
        Dim richtextboxTextLength As Integer = myRichTextBox.TextLength
        Dim lastLoopFont As Font = Nothing

        Dim currentSelectionStart As Integer
        Dim currentSelectionLength As Integer
        Dim wordWidth As Decimal
        For currentSelectionEnd As Integer = 0 To myRichTextBox.TextLength - 1

            'Select and get our current selection text...
            myRichTextBox.Select(currentSelectionEnd, 1)
            currentSelectionText = myRichTextBox.SelectedText

            'First, is this the last character of the richtext? If so, add word regardless of selection text or not...
            If currentSelectionEnd = myRichTextBox.TextLength - 1 Then
                currentSelectionLength += 1
                myWord = New RichTextWord
                myWord.SelectionStart = currentSelectionStart
                myWord.SelectionLength = currentSelectionLength
                myCollection.Add(myWord)
            Else
                '================================================================
                'Else, depending on whether current selection is a space, close out the word?
                'Note: At least one word yet unfinished needs to be added...
                '================================================================
                If currentSelectionText = " " Then
                    'Close out the last space-delineated word...
                    myWord = New RichTextWord
                    myWord.SelectionStart = currentSelectionStart
                    myWord.SelectionLength = currentSelectionLength
                    myCollection.Add(myWord)
                    'Reset start of selection for the next word to the next character past this one...
                    currentSelectionStart = currentSelectionEnd + 1
                    'Reset current word length...
                    currentSelectionLength = 0
                Else
                    'Increment the length of the current word character...
                    currentSelectionLength += 1
                End If
            End If
        Next

        'MARK: 5-22-16 move positioning code to later so don't have to do twice, as we now get words first. Do this before final positioning later...
        'Figure out a valid size for the richtextbox word.
        'Go back through the code and get the text, color, font, etc.

        Dim currentLineWordWidth As Decimal
        For currentWordCount As Integer = 0 To myCollection.Count - 1
            myWord = myCollection(currentWordCount)

            'Get the text, and selectedRTF...
            If (myWord.SelectionStart + myWord.SelectionLength) > myRichTextBox.TextLength Then
                myRichTextBox.Select(myWord.SelectionStart, myRichTextBox.TextLength - myWord.SelectionStart)
            Else
                myRichTextBox.Select(myWord.SelectionStart, myWord.SelectionLength)
            End If
            myWord.Rtf = myRichTextBox.SelectedRtf()
            myWord.Text = myRichTextBox.SelectedText()

            'Set the font...
            If myRichTextBox.SelectionFont Is Nothing Then
                myWord.Font = Me.GetValidFont(myRichTextBox, lastLoopFont)
            Else
                myWord.Font = myRichTextBox.SelectionFont
                lastLoopFont = myRichTextBox.SelectionFont
            End If

            'Get the color, based on currently selected alternate drawing method...
            myWord.Color = Me.GetWordColor(drawKey, myRichTextBox)

            'Get the word width...
            myWord.Width = StringUtilities.GetBufferedStringWidthSlim(myWord.Text, myWord.Font)

            'Set the default word height right now, because of code dependency...
            myWord.Height = proposedLineHeight

            'Now adjust for specific font...
            myWord.FontAscentHeight = FontUtilities.GetFontAscentHeight(myWord.Font)
            'NOTE: Can do 2 things here - adjust the rectangle height, or the top point?
            'THIS WORKS WELL FOR BOTH, OR FOR EITHER, OR...
            'I COULD HAVE ONE FIXED BUT BASED ON HEIGHT OF CAP OF FONT 
            'AND FONT ASCENT TOP ADJUSTED FOR EACH WORD OR RICH WORD.... 
            'THIS FIXES PRIMARILY NON MS FONTS. CORRECTS UNDERLINE...

            'Adjust rectangle top as well for uline...
            Dim wordTop As Decimal = Me.Top + proposedLineHeight - myWord.FontAscentHeight
            myWord.Top = wordTop

        Next

        'Returns...
        Return myCollection
    End Function
    ''' <summary>
    ''' Lays the words out one after another from Left, or from Left + Width when right to left.
    ''' Positions come from measured widths, not from the RichTextBox.
    ''' </summary>
    Public Sub DrawWords(ByVal myGraphics As Graphics, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal zoom As Decimal, ByVal myStringFormat As StringFormat, ByVal drawKey As Boolean, ByVal toPrinter As Boolean, ByVal processAsRightToLeft As Boolean, ByVal myWords As MyCollections.TCollection(Of RichTextWord))

        Dim myWord As RichTextWord = Nothing

        Dim wordLeft As Decimal
        Dim wordTop As Decimal
        Dim wordWidth As Decimal

        'Draw a line..
        Dim uiScaledTextBrush As SolidBrush = New SolidBrush(System.Drawing.Color.Black)
        Dim uiScaledPenWidth As Single = Convert.ToSingle(ScalingUtilities.ScaleDrawingValue(1) * zoom)
        Dim uiScaledPen As New System.Drawing.Pen(System.Drawing.Color.Black, uiScaledPenWidth)

        Dim wordUiScaledFont As Font = Nothing

        Dim adjustedLeft As Decimal
        Dim currentLeft As Decimal

        ' The underline depth is 95% of the tallest font height, e.g. 20 gives 19. It is
        ' counter-scaled, then zoomed.
        Dim proposedWordHeight As Decimal = Me.m_maxFont.GetHeight() * 0.95
        Dim uiScaledCounterLineHeight As Single = (ScalingUtilities.CounterScaleDrawingValue(proposedWordHeight)) * zoom

        'Make a new string format...
        Dim myNewStringFormat As StringFormat = CType(myStringFormat.Clone(), System.Drawing.StringFormat)
        ' Near alignment makes the x passed to DrawString the word's left edge.
        myNewStringFormat.Alignment = StringAlignment.Near
        myNewStringFormat.LineAlignment = StringAlignment.Near

        Try
            'Set the line box... assuming we get the lefts right - this looks good...
            If processAsRightToLeft Then
                currentLeft = Me.Left + Me.Width
            Else
                currentLeft = Me.Left
            End If

            'Draw the words..
            Dim currentSpaceWidth As Decimal
            For currentWordCount As Integer = 0 To myWords.Count - 1
                'Get the word...
                myWord = myWords.Item(currentWordCount)

                If wordUiScaledFont IsNot Nothing Then wordUiScaledFont.Dispose()
                wordUiScaledFont = New Font(myWord.Font.Name, myWord.Font.Size * Convert.ToSingle(zoom), myWord.Font.Style)
                ' The gap between words is the width of "." in the word's unzoomed font, not the
                ' width of a space.
                currentSpaceWidth = StringUtilities.GetBufferedStringWidthWide(".", myWord.Font)

                'This is where the leftright positioning fix takes place!...
                If processAsRightToLeft Then
                    currentLeft = currentLeft - myWord.Width
                    adjustedLeft = currentLeft * zoom - leftOffset
                    currentLeft = currentLeft - currentSpaceWidth
                Else
                    adjustedLeft = currentLeft * zoom - leftOffset
                    currentLeft = currentLeft + (myWord.Width + currentSpaceWidth)
                End If

                'Scale the width and bottom...
                wordWidth = myWord.Width * zoom
                wordTop = myWord.Top * zoom - topOffset

                'set the color...
                uiScaledTextBrush.Color = myWord.Color
                myGraphics.DrawString(myWord.Text, wordUiScaledFont, uiScaledTextBrush, Convert.ToSingle(adjustedLeft), Convert.ToSingle(wordTop), myNewStringFormat)
                If myWord.IsUnderLined Then
                    myGraphics.DrawLine(uiScaledPen, Convert.ToSingle(adjustedLeft), Convert.ToSingle(wordTop) + uiScaledCounterLineHeight, Convert.ToSingle(adjustedLeft + wordWidth), Convert.ToSingle(wordTop) + uiScaledCounterLineHeight)
                End If
            Next
        Finally
            If uiScaledTextBrush IsNot Nothing Then uiScaledTextBrush.Dispose()
            If uiScaledPen IsNot Nothing Then uiScaledPen.Dispose()
            If wordUiScaledFont IsNot Nothing Then wordUiScaledFont.Dispose()
            If myNewStringFormat IsNot Nothing Then myNewStringFormat.Dispose()
        End Try
    End Sub
    Private Function GetWordColor(ByVal drawKey As Boolean, ByVal myRichTextBox As RichTextBox) As Color
        'Declare...
        Dim myColor As Color
        If Me.IsAnswerKey Then
            If drawKey Then
                myColor = Me.KeyColor
            End If
        Else
            myColor = myRichTextBox.SelectionColor
        End If
        If (myRichTextBox.SelectionBackColor.ToArgb() = System.Drawing.Color.FromArgb(255, 254, 255).ToArgb()) Then
            myColor = Me.HiddenTextColor
        End If
        Return myColor
    End Function

    ''' <summary>
    ''' Draws character by character; answer-line underscores are drawn on top afterwards.
    ''' </summary>
    Public Sub DrawText(ByVal myGraphics As Graphics, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal zoom As Decimal, ByVal myStringFormat As StringFormat, ByVal drawKey As Boolean, ByVal toPrinter As Boolean)

        Dim useRightToLeft As Boolean

        'Get our current regional settings...
        Dim myCultureInfo As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture
        Dim myDefaultInputLanguage As InputLanguage = InputLanguage.DefaultInputLanguage
        Dim myCurrentInputLanguage As InputLanguage = InputLanguage.CurrentInputLanguage

        'Get the right to left...
        If IsRightToLeft Then
            useRightToLeft = True
        Else
            useRightToLeft = False
        End If

        Dim myRichTextBox As RichTextBox = New RichTextBox()
        myRichTextBox.CreateControl() ' Mono gives character positions only in a created box; Windows creates it when the Rtf is set

        Try
            'Set the layout...
            myRichTextBox.Width = Convert.ToInt32(Me.Width * MyGlobalVariables.CurrentDrawingPersistedScaleFactor)
            myRichTextBox.WordWrap = False 'This fixes number of characters problem...
            myRichTextBox.ScrollBars = RichTextBoxScrollBars.None
            myRichTextBox.ShowSelectionMargin = False

            'Set the right to left...
            If useRightToLeft Then
                myRichTextBox.RightToLeft = RightToLeft.Yes
            Else
                myRichTextBox.RightToLeft = RightToLeft.No
            End If

            Try
                'Set the text...
                myRichTextBox.Rtf = Me.Rtf
            Catch argumentEx As ArgumentException
                myRichTextBox.Text = Me.Text
            Catch win32Ex As Win32Exception
                myRichTextBox.Text = Me.Text
            End Try

            'Select all...
            myRichTextBox.Select(0, myRichTextBox.TextLength)

            myRichTextBox.SelectionIndent = Me.Indent
            myRichTextBox.SelectionHangingIndent = Me.HangingIndent
            MonoRichTextBox.ForgetKernedFonts() ' setting the alignment lays the line out again
            myRichTextBox.SelectionAlignment = Me.Alignment

            'Get the characters from the richtext box...
            Dim myCharacters As MyCollections.TCollection(Of RichTextCharacter) = Me.GetCharactersFromRichText(myRichTextBox, useRightToLeft, drawKey)

            'Draw the characters...
            Me.DrawCharacters(myGraphics, leftOffset, topOffset, zoom, myStringFormat, drawKey, toPrinter, myCharacters)

            'Draw the underscores...
            If Me.HasUnderscores Then Me.DrawUnderscores(myGraphics, leftOffset, topOffset, Convert.ToSingle(zoom), myCharacters)

        Finally
            If myRichTextBox IsNot Nothing AndAlso Not myRichTextBox.IsDisposed Then
                myRichTextBox.Rtf = String.Empty
                myRichTextBox.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Splits the line into drawable units by walking the RichTextBox one character at a time. A
    ''' base character and any combining or non-spacing marks after it collect in currentText and
    ''' are emitted as one RichTextCharacter. Positions come from GetPositionFromCharIndex, so the
    ''' box width, direction and indents set by the caller change the result.
    ''' </summary>
    Private Function GetCharactersFromRichText(ByVal myRichTextBox As RichTextBox, ByVal processAsRightToLeft As Boolean, ByVal drawKey As Boolean) As MyCollections.TCollection(Of RichTextCharacter)
        'NOTE: To fill the character collection, we step through the RichTextBox one character at a time... if the fonts, colors and indexes agree for the next rtb character,
        'we add this character to the current collection character (adding another char to the collection char string) otherwise on a change, we create another collection 
        'character (with a new color and font, etc.)...  (We also add or subract spaces with each rtb character positioning and adjust the current left with widths... such that
        'the character collection text is now aware of spaces where the rtb characters are...)
        'Note the font and fontsteps...

        'We need to calculate the scaled application window offset in the calling procedure...
        'This is different from the zoom factor (the zoom factor currently is the screen's inches per dpi and the printer's inches per dpi). That zoomfactor should be applied
        'in the calling procedure to the coordinates of where the text should be drawn. This method sets the rectangles where the text should be drawn and redraws the 
        'text within those rectangles. The rectangles are calculated in the screen's dpi units, which are much larger than either the printer or project's bitmap display dpi.
        'Thus, the calling method should 'descale' these rectangles to calculate coordinates for drawing with e.g. the screen's dpi... The Zoomfactor includes the base
        'application scale factor. Thus, if I include the application window scale factor and the zoomfactor, the result should be properly scaled to the screen's dpi...

        'Declare...
        Dim myCollection As New MyCollections.TCollection(Of RichTextCharacter)
        Dim myCharacter As RichTextCharacter

        Dim wordLeft As Decimal
        Dim wordTop As Decimal
        Dim wordWidth As Decimal
        Dim wordHeight As Decimal
        Dim wordAdjustedLeft As Decimal
        Dim wordAdjustedTop As Decimal
        Dim wordAdjustedWidth As Decimal
        Dim wordAdjustedHeight As Decimal
        Dim isCharacterCombining As Boolean
        Dim lineTop As Decimal

        Dim currentText As String = String.Empty
        Dim currentLastSelectionText As String = String.Empty
        Dim currentNextSelectionText As String = String.Empty

        'Get and set initial attributes...
        Me.m_maxFont = FontUtilities.GetMaxFont(myRichTextBox)
        Dim isSubscript As Boolean
        Dim isSuperscript As Boolean
        Dim originalFontAscentHeight As Integer = FontUtilities.GetFontAscentHeight(Me.m_maxFont)
        Dim proposedCharHeight As Integer = originalFontAscentHeight
        Dim proposedBottomHeight As Integer = originalFontAscentHeight
        Dim characterCombiningValue As Decimal = 0D
        Dim summationWidth As Decimal
        Dim currentLeft As Decimal = Me.Left
        Dim myAdjustedLeft As Decimal
        Dim myAdjustedRight As Decimal

        'Figure out if the character is combining or nonspacing...
        Dim currentEnumeratedCharacterType As Enumerations.CharTypeEnumeration = Enumerations.CharTypeEnumeration.Normal
        Dim nextEnumeratedCharacterType As Enumerations.CharTypeEnumeration = Enumerations.CharTypeEnumeration.Normal
        Dim previousEnumeratedCharacterType As Enumerations.CharTypeEnumeration = Enumerations.CharTypeEnumeration.Normal
        Dim currentCharacterCount As Integer
        Dim characterCombiningWidthReduction As Decimal
        Dim richTextBoxTextLength As Integer = myRichTextBox.TextLength

        For currentSelectionStart As Integer = 0 To myRichTextBox.TextLength - 1

            'Get range - diagnostic...
            currentCharacterCount += 1

            'Select and get our current selection text...
            myRichTextBox.Select(currentSelectionStart, 1)
            currentLastSelectionText = myRichTextBox.SelectedText
            'This is where it gets a bit tricky...

            'Determine size changes for subscript and superscript (and smaller)...
            If myRichTextBox.SelectedRtf().Contains("\sub\") Then
                isSubscript = True
            ElseIf myRichTextBox.SelectedRtf().Contains("\super\") Then
                isSuperscript = True
            Else
                isSubscript = False
                isSuperscript = False
                originalFontAscentHeight = FontUtilities.GetFontAscentHeight(myRichTextBox.SelectionFont())
            End If

            'This is the prime filter for drawing characters!...
            If Not IsCharacterOkToDraw(drawKey, myRichTextBox) Then Continue For

            'Convert to unicode...
            Dim myUnicodeIntegerValue As String = AscW(currentLastSelectionText).ToString("X4")

            'Get current text - next two characters if it exists...
            Dim myUnicodeCharacterSpacingCategory As Integer = CInt(System.Char.GetUnicodeCategory(currentLastSelectionText, 0))

            'Get current enumerated character type...
            'Note that the char.category value for combining change diacritical character is non-spacing mark...
            Select Case CBool(True)
                Case StringUtilities.IsCharacterNonSpacing(currentLastSelectionText)
                    currentEnumeratedCharacterType = Enumerations.CharTypeEnumeration.NonSpacing
                Case StringUtilities.IsCharacterCombining(currentLastSelectionText)
                    currentEnumeratedCharacterType = Enumerations.CharTypeEnumeration.Combining
                Case Else
                    currentEnumeratedCharacterType = Enumerations.CharTypeEnumeration.Normal
            End Select

            'Get next enumerated character type...
            If (currentSelectionStart + 1) <= (myRichTextBox.TextLength - 1) Then
                currentNextSelectionText = myRichTextBox.Text.Substring(currentSelectionStart + 1, 1)
                Select Case CBool(True)
                    Case StringUtilities.IsCharacterNonSpacing(currentNextSelectionText)
                        nextEnumeratedCharacterType = Enumerations.CharTypeEnumeration.NonSpacing
                    Case StringUtilities.IsCharacterCombining(currentNextSelectionText)
                        nextEnumeratedCharacterType = Enumerations.CharTypeEnumeration.Combining
                    Case Else
                        nextEnumeratedCharacterType = Enumerations.CharTypeEnumeration.Normal
                End Select
            Else
                nextEnumeratedCharacterType = Enumerations.CharTypeEnumeration.Normal
            End If

            'get current left and set width reduction on current character combine...
            If (currentEnumeratedCharacterType <> Enumerations.CharTypeEnumeration.NonSpacing) Then
                'Begin combining positioning fix...
                'RIGHT TO LEFT...
                If myRichTextBox.RightToLeft = RightToLeft.Yes Then
                    'Get the current positional left...
                    If currentEnumeratedCharacterType = Enumerations.CharTypeEnumeration.Normal Then
                        ' Right to left mirrors the left-to-right branch: accumulated kerning is
                        ' subtracted and the width reduction is added.
                        myAdjustedLeft = myRichTextBox.GetPositionFromCharIndex(currentSelectionStart).X - characterCombiningValue + characterCombiningWidthReduction
                    End If
                    'Get the right position...
                    If CInt(currentEnumeratedCharacterType) = 0 OrElse nextEnumeratedCharacterType = Enumerations.CharTypeEnumeration.Normal Then
                        myAdjustedRight = myRichTextBox.GetPositionFromCharIndex(currentSelectionStart + 1).X - characterCombiningValue + characterCombiningWidthReduction
                    End If
                    'LEFT TO RIGHT...
                Else
                    'Get the current positional left...
                    If currentEnumeratedCharacterType = Enumerations.CharTypeEnumeration.Normal Then
                        myAdjustedLeft = myRichTextBox.GetPositionFromCharIndex(currentSelectionStart).X + characterCombiningValue - characterCombiningWidthReduction
                    End If
                    'Get the right position...
                    If CInt(currentEnumeratedCharacterType) = 0 OrElse nextEnumeratedCharacterType = Enumerations.CharTypeEnumeration.Normal Then
                        myAdjustedRight = myRichTextBox.GetPositionFromCharIndex(currentSelectionStart + 1).X + characterCombiningValue - characterCombiningWidthReduction
                    End If
                End If
            End If

            ' The reduction is 10% of this character's unbuffered width, e.g. 12 px gives 1.2. It
            ' stays in effect for every later position until another such character replaces it.
            If StringUtilities.IsCharacterCombiningWithReduction(currentLastSelectionText) Then
                characterCombiningWidthReduction = (StringUtilities.GetNonBufferedStringWidth(currentLastSelectionText, myRichTextBox.SelectionFont)) * 0.1
            End If

            'NOW build the string...
            'First do noncombining... take the nonspacing char and add the next combining char (using composite character)...
            If currentEnumeratedCharacterType = Enumerations.CharTypeEnumeration.NonSpacing Then
                currentText = currentText + currentLastSelectionText
            End If
            'If the next char is combining or polyglyph, add the current combining or polyglyph char...
            If (nextEnumeratedCharacterType = Enumerations.CharTypeEnumeration.Combining) OrElse (nextEnumeratedCharacterType = Enumerations.CharTypeEnumeration.NonSpacing) Then
                currentText += currentLastSelectionText
            Else
                'Then, just add the character like normal if this an anormal or combining character...
                If CInt(currentEnumeratedCharacterType) = 0 OrElse currentEnumeratedCharacterType = Enumerations.CharTypeEnumeration.Combining Then
                    currentText += currentLastSelectionText
                End If

                'Add this as a new character...
                myCharacter = New RichTextCharacter()
                myCharacter.Text = currentText
                currentText = String.Empty
                isCharacterCombining = False

                'Get the correct font, even if it's null...
                myCharacter.Font = Me.GetValidFont(myRichTextBox, isSubscript, isSuperscript)

                'Prepare font location adjustments...
                If myCharacter.Font.Underline Then
                    myCharacter.IsUnderlined = True
                    myCharacter.Font = FontUtilities.GetFontWithoutUnderline(myCharacter.Font)
                End If

                myCharacter.FontAscentHeight = FontUtilities.GetFontAscentHeight(myCharacter.Font)

                ' A raised or lowered offset set in the box is kept unless sub/super overrides it
                ' below.
                If myRichTextBox.SelectionCharOffset <> 0 Then
                    myCharacter.CharOffset = myRichTextBox.SelectionCharOffset
                End If

                'Subscript over-ride...
                If isSubscript Then
                    ' Subscript drops by 10% of the ascent and superscript rises by 33%. With an
                    ' ascent of 20 that is -2 and +6.6. Either one replaces any
                    ' SelectionCharOffset taken above.
                    myCharacter.CharOffset = -1.0 * originalFontAscentHeight * 0.1
                End If
                If isSuperscript Then
                    myCharacter.CharOffset = originalFontAscentHeight * 0.33
                End If

                'Adjust the final top to make sure the underline hits...
                wordTop = Me.Top + proposedCharHeight - myCharacter.FontAscentHeight - myCharacter.CharOffset
                myCharacter.Top = wordTop

                'Get and set the height...
                wordHeight = proposedCharHeight
                myCharacter.Height = wordHeight

                'Get the summation width...
                summationWidth = myAdjustedRight - myAdjustedLeft
                'Check for problems - this should fix space problems...
                If summationWidth < 1 Then
                    'Get the character width unselected in this instance... does richedit use selected or unselected?
                    summationWidth = StringUtilities.GetNonBufferedStringWidthAsDecimal(myCharacter.Text, myCharacter.Font)
                End If
                'Set the width...
                myCharacter.Width = ScalingUtilities.CounterScaleDrawingValue(summationWidth)

                'Set the left - store this as summationwidth so you can compare in the subsequent call to the function...
                wordLeft = myAdjustedLeft
                If Me.DoHangingIndent Then wordLeft += Me.HangingIndent
                'HangingIndent is in turn, balanced by the lines'
                'numbered identifiers (based on numbered line offset (spaces) or offset2 (tag width)).
                'The makeup offset is the highest number of these identifiers (actually the highest line with number spaces or tag width)...
                'This goes with the words to keep them in line no matter what the text amount is in a given line...
                'Actually, the entire line can move in here...
                myCharacter.Left = currentLeft + ScalingUtilities.CounterScaleDrawingValue(wordLeft)


                'This code enables the characters in an underbox to be blank or hidden, and for the answer key
                'to show them in the given ColorOTSels.KeyColor...
                If (myRichTextBox.SelectionBackColor.ToArgb() = System.Drawing.Color.FromArgb(254, 254, 254).ToArgb()) OrElse (myRichTextBox.SelectionBackColor.ToArgb() = System.Drawing.Color.FromArgb(255, 254, 254).ToArgb()) Then
                    myCharacter.Underscore = True
                    If (myCharacter.Text = "§") OrElse (myCharacter.Text = "|") Then myCharacter.Text = ""
                End If

                'This code allows the user to exchange the three standard number style choices for the
                'x or z (and any other types of x's or z's used) so that the user can more easily see and
                'edit where the numbers are with x or z for (x)..., [x]... or x... or x - 
                If (myRichTextBox.SelectionBackColor.ToArgb() = System.Drawing.Color.FromArgb(255, 254, 254).ToArgb()) Then
                    myCharacter.Text = Me.GetNumberingStyleCharacter(myCharacter.Text)
                    myCharacter.Underscore = True
                End If

                'Get if bulleted character (nul CR line)...
                If (myRichTextBox.SelectionBullet() AndAlso Me.IsCRLine() AndAlso (currentSelectionStart = 0)) Then
                    myCharacter.IsBulleted = True
                End If

                'Get the character color...
                myCharacter.Color = GetCharacterColor(drawKey, myRichTextBox)

                'Add the character...
                myCollection.Add(myCharacter)

                'Add the kerning change to the positioning of the following characters...
                characterCombiningValue += SubKerning * 0.1

                'Reset the text...
                currentText = String.Empty
            End If
        Next

        'Returns...
        Return myCollection
    End Function
    ''' <summary>
    ''' The trimmed text must be exactly "x" (start) or "z" (end). Example: with the parenthesis
    ''' style, "x" becomes "(". A decoration value that matches no case turns both into empty
    ''' strings.
    ''' </summary>
    Private Function GetNumberingStyleCharacter(ByVal myCurrentCharacterText As String) As String
        Dim startCharacter As String = String.Empty
        Dim endCharacter As String = String.Empty

        Select Case Me.InlineNumberingDecoration
            Case Enumerations.InlineNumberingDecorationEnumeration.SpacedNumberedLinesAmongSpaceDelineatedWords
                startCharacter = " "
                endCharacter = " "
            Case Enumerations.InlineNumberingDecorationEnumeration.ParenthesisNumberedLinesAmongSpaceDelineatedWords
                startCharacter = "("
                endCharacter = ")"
            Case Enumerations.InlineNumberingDecorationEnumeration.BracketNumberedLinesAmongSpaceDelineatedWords
                startCharacter = "["
                endCharacter = "]"
            Case Enumerations.InlineNumberingDecorationEnumeration.DashNumberedLinesAmongSpaceDelineatedWords
                startCharacter = "-"
                endCharacter = "-"
        End Select

        Dim stringForStartingAnswerLine As String = "x"
        Dim stringForEndingAnswerLine As String = "z"
        If myCurrentCharacterText.Trim() = stringForStartingAnswerLine Then
            myCurrentCharacterText = startCharacter
        End If
        If myCurrentCharacterText.Trim() = stringForEndingAnswerLine Then
            myCurrentCharacterText = endCharacter
        End If

        Return myCurrentCharacterText
    End Function
    Public Sub DrawCharacters(ByVal myGraphics As Graphics, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal zoom As Decimal, ByVal myStringFormat As StringFormat, ByVal drawKey As Boolean, ByVal toPrinter As Boolean, ByVal myCharacters As MyCollections.TCollection(Of RichTextCharacter))

        'NOTE: 3 basic factors in the word positioning - threshold (measures insertion of the current rtb word in the currentlinetext), hanging indent (indent of 2nd line to first) and actual RichTextBox number of characters in the line...
        'NOTE: One is missed... but which one?
        'NOTE: The number of lines. This is the one that is missed...

        'TO BUILD THE LINE FOR HANGING INDENT - DEPENDING ON THRESHOLD, HANGING INDENT AND NUMBER OF WORDS
        'FIRST ARE PHASE ONE -WORDS ARE BUILT BASED ON LEFT OF ZERO (LEFT ADJUSTMENT MADE) AND THRESHOLD...
        'THEN ALL THE WORDS ARE PLACED SEQUENTIALLY BY LOOPING THROUGH THE WORDLIST TO THRESHOLDWIDTH AFTER FIRST WORD LEFT...
        'IF NOT THE FIRST LINE (OR NOT BOLDED OR FONTS DON'T CHANGE), ADJUST THE FIRST WORD INDENT BY THE HANGING INDENT...

        'Begin methods - draw the text...
        Dim tempChar As RichTextCharacter = Nothing
        Dim wordAdjustedWidth As Decimal
        Dim wordAdjustedHeight As Decimal
        Dim hasAdjustedWidthChanged As Boolean
        Dim rectangleFLine As RectangleF = New RectangleF
        Dim characterLeft As Decimal
        Dim characterTop As Decimal
        Dim characterWidth As Decimal
        Dim characterHeight As Decimal

        'Draw a line..
        Dim uiScaledTextBrush As SolidBrush = New SolidBrush(System.Drawing.Color.Black)
        Dim uiScaledPenWidth As Single = Convert.ToSingle(ScalingUtilities.ScaleDrawingValue(1) * zoom)
        Dim uiScaledPen As New System.Drawing.Pen(System.Drawing.Color.Black, uiScaledPenWidth)
        Dim wordUiScaledFont As Font = Nothing
        Dim numberOfCharactersToUse As Integer
        Dim adjustedLineWidthInPixels As Decimal
        Dim characterCombiningWidthReduction As Decimal
        Dim adjustedLineHeightInPixels As Decimal

        Dim proposedWordHeight As Decimal = (Me.m_maxFont.GetHeight() * 0.95)
        Dim uiScaledCounterLineHeight As Single = (ScalingUtilities.CounterScaleDrawingValue(proposedWordHeight)) * zoom

        Dim bulletedFont As Font = Nothing
        Dim bulletLeft As Decimal
        Dim bulletTop As Decimal

        'Make a new string format...
        Dim myNewStringFormat As StringFormat = CType(myStringFormat.Clone(), System.Drawing.StringFormat)
        ' Each character is centred in its own rectangle, so small differences between the
        ' measured and drawn glyph widths stay inside that rectangle.
        myNewStringFormat.Alignment = StringAlignment.Center
        myNewStringFormat.LineAlignment = StringAlignment.Near

        'Make a bullet string format...
        Dim bulletStringFormat As StringFormat = CType(myStringFormat.Clone(), System.Drawing.StringFormat)
        bulletStringFormat.Alignment = StringAlignment.Near
        bulletStringFormat.LineAlignment = StringAlignment.Near

        Try
            'Draw the characters..
            For currentCharacterCount As Integer = 0 To myCharacters.Count - 1

                'Get the character...
                tempChar = myCharacters.Item(currentCharacterCount)

                ' Zoom the unscaled character box, then subtract the scaled offsets, as on the
                ' other paths.
                characterLeft = ((tempChar.Left + characterCombiningWidthReduction) * zoom) - leftOffset
                characterTop = (tempChar.Top * zoom - topOffset)
                characterHeight = (tempChar.Height * zoom)
                characterWidth = (tempChar.Width * zoom)

                If wordUiScaledFont IsNot Nothing Then wordUiScaledFont.Dispose()
                wordUiScaledFont = New Font(tempChar.Font.Name, tempChar.Font.Size * Convert.ToSingle(zoom), tempChar.Font.Style)

                'Set the linebox...
                rectangleFLine = New RectangleF(Convert.ToSingle(characterLeft), Convert.ToSingle(characterTop), Convert.ToSingle(characterWidth), Convert.ToSingle(characterHeight))

                'set the color...
                uiScaledTextBrush.Color = tempChar.Color

                'Draw the bullet, reduced...
                If tempChar.IsBulleted Then
                    ' The bullet uses 1.5 times the character's zoomed font size and is raised by a
                    ' sixth of that font's height.
                    If bulletedFont IsNot Nothing Then bulletedFont.Dispose()
                    bulletedFont = New Font(tempChar.Font.Name, CType(tempChar.Font.Size * 1.5 * zoom, Single), tempChar.Font.Style)
                    bulletTop = (characterTop - (bulletedFont.Height / 6))
                    bulletLeft = GetBulletIndent(CType(tempChar.Font.Size * 1.5, Single), characterLeft, zoom)
                    myGraphics.DrawString("•", bulletedFont, uiScaledTextBrush, Convert.ToSingle(bulletLeft), Convert.ToSingle(bulletTop), bulletStringFormat)
                End If

                ' Skipping White leaves a blank where the answer goes. The underline below and the
                ' underscores drawn later still appear.
                If tempChar.Color <> System.Drawing.Color.White Then
                    'Draw the character string...
                    myGraphics.DrawString(tempChar.Text, wordUiScaledFont, uiScaledTextBrush, rectangleFLine, myNewStringFormat)
                End If

                'The line top does not need a text height adjustment
                'Draw a line if underlined...
                If (tempChar.IsUnderlined) Then
                    myGraphics.DrawLine(uiScaledPen, Convert.ToSingle(characterLeft), Convert.ToSingle(characterTop) + uiScaledCounterLineHeight, Convert.ToSingle(characterLeft + characterWidth), Convert.ToSingle(characterTop) + uiScaledCounterLineHeight)
                End If

                'Increment the current left - use absolute left...
                'account for word adjustment here...
                'Nope - that's not here... this is another line by line problem...
            Next

            Exit Sub

        Finally
            If uiScaledTextBrush IsNot Nothing Then
                uiScaledTextBrush.Dispose()
            End If
            If wordUiScaledFont IsNot Nothing Then
                wordUiScaledFont.Dispose()
            End If
            If myNewStringFormat IsNot Nothing Then
                myNewStringFormat.Dispose()
            End If
            If uiScaledPen IsNot Nothing Then uiScaledPen.Dispose()
            If bulletStringFormat IsNot Nothing Then bulletStringFormat.Dispose()
            If bulletedFont IsNot Nothing Then bulletedFont.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' The bullet is pulled left by a stepped amount chosen from the enlarged, unzoomed size and
    ''' zoomed with the text. A 10 pt character gives a 15 pt bullet, which falls in the over-12
    ''' step.
    ''' </summary>
    Private Function GetBulletIndent(ByVal bulletSize As Single, ByVal adjustedLeft As Decimal, ByVal zoom As Decimal) As Decimal
        If bulletSize > 45 Then
            Return adjustedLeft - ScalingUtilities.ScaleDrawingValue(45) * zoom
        ElseIf bulletSize > 24 Then
            Return adjustedLeft - ScalingUtilities.ScaleDrawingValue(35) * zoom
        ElseIf bulletSize > 12 Then
            Return adjustedLeft - ScalingUtilities.ScaleDrawingValue(25) * zoom
        Else
            Return adjustedLeft - ScalingUtilities.ScaleDrawingValue(20) * zoom
        End If
    End Function
    ''' <summary>
    ''' Text on a 254,254,254 background shows in KeyColor when drawing the key and is White
    ''' otherwise. DrawCharacters does not draw White text, so the answer stays blank while its
    ''' underscore is still drawn.
    ''' </summary>
    Private Function GetCharacterColor(ByVal drawKey As Boolean, ByVal myRichTextBox As RichTextBox) As Color
        'Declare...
        Dim myColor As Color

        If Me.IsAnswerKey Then
            If drawKey Then
                myColor = Me.KeyColor
            End If
        Else
            If (myRichTextBox.SelectionBackColor.ToArgb() = System.Drawing.Color.FromArgb(254, 254, 254).ToArgb()) Then
                If drawKey Then
                    myColor = Me.KeyColor
                Else
                    myColor = System.Drawing.Color.White
                End If
            Else
                myColor = myRichTextBox.SelectionColor
            End If
        End If
        ' The hidden-text background 255,254,255 overrides every colour chosen above, KeyColor
        ' included.
        If (myRichTextBox.SelectionBackColor.ToArgb() = System.Drawing.Color.FromArgb(255, 254, 255).ToArgb()) Then
            myColor = Me.HiddenTextColor
        End If

        Return myColor
    End Function
    ''' <summary>
    ''' Answer-key lines and hidden-text characters are drawn only when drawKey is set. Everything
    ''' else is always drawn.
    ''' </summary>
    Private Function IsCharacterOkToDraw(ByVal drawKey As Boolean, ByVal myRichTextBox As RichTextBox) As Boolean
        If Me.IsAnswerKey Then
            If drawKey Then
                Return True
            Else
                Return False
            End If
        Else
            If (myRichTextBox.SelectionBackColor.ToArgb() = System.Drawing.Color.FromArgb(255, 254, 255).ToArgb()) Then
                If drawKey Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Picks the first character with the greatest font height; ties keep the earlier one. With no
    ''' usable font the box's own font is returned.
    ''' </summary>
    Private Function GetMaxFont(ByVal myRichTextBox As RichTextBox) As Font

        'Uses richedit fonts...
        Dim maxFontIndex As Integer
        Dim maxFontHeight As Integer
        Dim myFont As Font = Nothing

        For index As Integer = 0 To (myRichTextBox.TextLength - 1)
            myRichTextBox.Select(index, 1)
            If myRichTextBox.SelectionFont IsNot Nothing Then
                'Why is this necessary?... Let's try not converting null to current font (this may be why a character in a space was getting the same color)...
                If myRichTextBox.SelectionFont.Height > maxFontHeight Then
                    maxFontHeight = myRichTextBox.SelectionFont.Height
                    maxFontIndex = index
                End If
            End If
        Next

        myRichTextBox.Select(maxFontIndex, 1)
        If (myRichTextBox.SelectionFont IsNot Nothing) Then
            myFont = New Font(myRichTextBox.SelectionFont.Name, myRichTextBox.SelectionFont.Size, myRichTextBox.SelectionFont.Style)
        Else
            myFont = myRichTextBox.Font
        End If

        Return myFont
    End Function
    ''' <summary>
    ''' Each branch returns a new Font except the currentFont branch, which hands back the same
    ''' instance it was given.
    ''' </summary>
    Private Function GetValidFont(ByVal myRichTextBox As RichTextBox, ByVal currentFont As Font) As Font
        If myRichTextBox.SelectionFont IsNot Nothing Then
            Return New Font(myRichTextBox.SelectionFont.Name, myRichTextBox.SelectionFont.Size, myRichTextBox.SelectionFont.Style)
        Else
            If currentFont IsNot Nothing Then
                Return currentFont
            Else
                'Else get the default font for the box...
                If Me.MyDefaultFont IsNot Nothing Then
                    Return New Font(Me.MyDefaultFont.Name, Me.MyDefaultFont.Size, Me.MyDefaultFont.Style)
                Else
                    Return New Font(RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Name, RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Size, RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Style)
                End If
            End If
        End If
    End Function
    Private Function GetValidFont(ByVal myRichTextBox As RichTextBox) As Font
        If myRichTextBox.SelectionFont IsNot Nothing Then
            Return New Font(myRichTextBox.SelectionFont.Name, myRichTextBox.SelectionFont.Size, myRichTextBox.SelectionFont.Style)
        Else
            'Else get the default font for the box...
            If Me.MyDefaultFont IsNot Nothing Then
                Return New Font(Me.MyDefaultFont.Name, Me.MyDefaultFont.Size, Me.MyDefaultFont.Style)
            Else
                Return New Font(RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Name, RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Size, RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Style)
            End If
        End If
    End Function
    Private Function GetValidFont(ByVal myRichTextBox As RichTextBox, ByVal isSubscript As Boolean, ByVal isSuperscript As Boolean) As Font

        'Declare...
        Dim myFont As Font

        If myRichTextBox.SelectionFont IsNot Nothing Then
            myFont = New Font(myRichTextBox.SelectionFont.Name, myRichTextBox.SelectionFont.Size, myRichTextBox.SelectionFont.Style)
        Else
            'Else get the default font for the box...
            If Me.MyDefaultFont IsNot Nothing Then
                myFont = New Font(Me.MyDefaultFont.Name, Me.MyDefaultFont.Size, Me.MyDefaultFont.Style)
            Else
                myFont = New Font(RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Name, RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Size, RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Style)
            End If
        End If

        'Resize if necessary, and set the fontname and adjusted font size...
        If isSubscript OrElse isSuperscript Then
            ' Worked through Decimal: 12 gives 8 and 10 gives about 6.67.
            Dim subSuperScriptFontSize As Single = Convert.ToSingle(CDec(myFont.Size / 3 * 2))
            Dim baseFont As Font = myFont
            myFont = New Font(baseFont.Name, subSuperScriptFontSize, baseFont.Style)
            baseFont.Dispose()
        End If

        'Return the newly sized font...
        Return myFont
    End Function
#Region "Draw Underscores"

    ''' <summary>
    ''' Each run of consecutive underscore characters becomes one horizontal line at Top + Height
    ''' less line spacing. Direction here follows MyGlobalVariables.IsRightToLeft, not this line's
    ''' IsRightToLeft.
    ''' </summary>
    Private Sub DrawUnderscores(ByVal myGraphics As Graphics, ByVal offsetLeft As Integer, ByVal offsetTop As Integer, ByVal zoom As Single, ByVal myCharacters As MyCollections.TCollection(Of RichTextCharacter))

        'Declare...
        Dim dashValuesSolid() As Single = {3.0F, 2.0F, 3.0F, 2.0F}
        Dim dashValuesDotted() As Single = {1.0F, 2.0F, 1.0F, 2.0F}
        ' Pen width scales with zoom, e.g. width 1 at zoom 2 draws 2.
        Dim myPen As Pen = New Pen(Me.MyAnswerLineColor, Me.MyAnswerLineWidth * zoom)

        If (Me.MyAnswerLineDashStyle = Drawing2D.DashStyle.Dot) Then
            myPen.DashPattern = dashValuesDotted
        ElseIf (Me.MyAnswerLineDashStyle = Drawing2D.DashStyle.Dash) Then
            myPen.DashPattern = dashValuesSolid
        ElseIf (Me.MyAnswerLineDashStyle = Drawing2D.DashStyle.Solid) Then
            myPen.DashStyle = Drawing2D.DashStyle.Solid
        Else
            myPen.DashStyle = Me.MyAnswerLineDashStyle
        End If

        'Declare loop necessary variables...
        Dim startLeft As Single
        Dim endLeft As Single
        Dim topLine As Single
        Dim botLine As Single
        Dim isStarted As Boolean
        Dim startUnderscoreLeft As Single
        Dim endUnderscoreLeft As Single
        Dim currentCharacter As RichTextCharacter = Nothing

        ' With NoLineSpacing set, the line sits at Top + Height; otherwise LineSpacing is
        ' subtracted from that.
        Dim useLineSpacing = Me.LineSpacing
        If Me.NoLineSpacing Then useLineSpacing = 0

        Try
            If MyGlobalVariables.IsRightToLeft Then
                For currentCount As Integer = 0 To myCharacters.Count - 1
                    'Get the current character...
                    currentCharacter = myCharacters.Item(currentCount)
                    'Get the state...
                    If currentCharacter.Underscore Then
                        If Not isStarted Then
                            'Set is started to true, get the first char...
                            isStarted = True
                            ' Right to left, a run starts at the right edge of its first character
                            ' and ends at the left edge of its latest one.
                            startUnderscoreLeft = currentCharacter.Left + currentCharacter.Width
                            endUnderscoreLeft = currentCharacter.Left
                        Else
                            'If already started, get the last char...
                            endUnderscoreLeft = currentCharacter.Left
                        End If
                    Else
                        If isStarted Then
                            'Turn boolean off and draw...
                            isStarted = False
                            startLeft = startUnderscoreLeft * zoom - offsetLeft
                            endLeft = endUnderscoreLeft * zoom - offsetLeft
                            topLine = CType(Me.Top + Me.Height - useLineSpacing, Single) * zoom - offsetTop
                            botLine = CType(Me.Top + Me.Height - useLineSpacing, Single) * zoom - offsetTop
                            myGraphics.DrawLine(myPen, startLeft, topLine, endLeft, botLine)
                        Else
                            'Else turn boolean off, don't draw...
                            isStarted = False
                        End If
                    End If
                    ' A run still open at the last character is drawn here; a run already closed
                    ' in this pass is not drawn twice.
                    If currentCount = (myCharacters.Count - 1) Then
                        If isStarted Then
                            startLeft = startUnderscoreLeft * zoom - offsetLeft
                            endLeft = endUnderscoreLeft * zoom - offsetLeft
                            topLine = CType(Me.Top + Me.Height - useLineSpacing, Single) * zoom - offsetTop
                            botLine = CType(Me.Top + Me.Height - useLineSpacing, Single) * zoom - offsetTop
                            myGraphics.DrawLine(myPen, startLeft, topLine, endLeft, botLine)
                        End If
                    End If
                Next
            Else
                For currentCount As Integer = 0 To myCharacters.Count - 1
                    'Get the current character...
                    currentCharacter = myCharacters.Item(currentCount)
                    'Get the state
                    If currentCharacter.Underscore Then
                        If Not isStarted Then
                            'Set is started to true, get the first char...
                            isStarted = True
                            startUnderscoreLeft = currentCharacter.Left
                            endUnderscoreLeft = currentCharacter.Left + currentCharacter.Width
                        Else
                            'If already started, get the last char...
                            endUnderscoreLeft = currentCharacter.Left + currentCharacter.Width
                        End If
                    Else
                        If isStarted Then
                            'Turn boolean off and draw...
                            isStarted = False
                            startLeft = startUnderscoreLeft * zoom - offsetLeft
                            endLeft = endUnderscoreLeft * zoom - offsetLeft
                            topLine = CType(Me.Top + Me.Height - useLineSpacing, Single) * zoom - offsetTop
                            botLine = CType(Me.Top + Me.Height - useLineSpacing, Single) * zoom - offsetTop
                            myGraphics.DrawLine(myPen, startLeft, topLine, endLeft, botLine)
                        Else
                            'Else turn boolean off, don't draw...
                            isStarted = False
                        End If
                    End If
                    If currentCount = (myCharacters.Count - 1) Then
                        If isStarted Then
                            startLeft = startUnderscoreLeft * zoom - offsetLeft
                            endLeft = endUnderscoreLeft * zoom - offsetLeft
                            topLine = CType(Me.Top + Me.Height - useLineSpacing, Single) * zoom - offsetTop
                            botLine = CType(Me.Top + Me.Height - useLineSpacing, Single) * zoom - offsetTop
                            myGraphics.DrawLine(myPen, startLeft, topLine, endLeft, botLine)
                        End If
                    End If
                Next
            End If
        Finally
            If myPen IsNot Nothing Then
                myPen.Dispose()
            End If
        End Try
    End Sub

#End Region
#Region "DrawUnderline"

    ''' <summary>
    ''' Spans the full line width, so both directions use the same ends. Example: Top 50, Height 20,
    ''' scale factor 1, spacing 4, zoom 1 gives y = 68.
    ''' </summary>
    Private Sub DrawUnderline(ByVal myGraphics As Graphics, ByVal zoom As Decimal, ByVal leftOffset As Integer, ByVal topOffset As Integer)
        'Declare...
        Dim myPen As System.Drawing.Pen = Nothing
        Dim selectionRectLeft As Decimal
        Dim scaledLeft As Decimal
        Dim scaledRight As Decimal
        Dim scaledTop As Decimal
        Dim scaledBottom As Decimal
        Dim textBottom As Decimal

        selectionRectLeft = Me.Left

        Dim useLineSpacing = Me.LineSpacing
        If Me.NoLineSpacing Then useLineSpacing = 0
        'Draw the underline...
        Dim distanceToAdjustBelowBottom As Decimal = 2 * MyGlobalVariables.CurrentDrawingScaleFactor
        Try
            'Draw the underline one pixel below the bottom...
            Dim scaledPenPixels = ScalingUtilities.ScaleDrawingValue(1) * zoom

            'Right to left is completely different...
            If Me.IsRightToLeft Then
                scaledLeft = selectionRectLeft * zoom - leftOffset
                scaledRight = (selectionRectLeft + Me.Width) * zoom - leftOffset
            Else
                scaledLeft = selectionRectLeft * zoom - leftOffset
                scaledRight = (selectionRectLeft + Me.Width) * zoom - leftOffset
            End If
            Dim offsetRectTop As Decimal = (Me.Top + Me.Height + distanceToAdjustBelowBottom - useLineSpacing) * zoom - topOffset
            scaledTop = offsetRectTop
            scaledBottom = offsetRectTop

            myPen = New Pen(Me.UnderlineColor, Convert.ToSingle(scaledPenPixels))
            myGraphics.DrawLine(myPen, Convert.ToSingle(scaledLeft), Convert.ToSingle(scaledTop), Convert.ToSingle(scaledRight), Convert.ToSingle(scaledBottom))
        Finally
            If myPen IsNot Nothing Then
                myPen.Dispose()
            End If
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Hatches the whole line box. CType from Decimal to Integer rounds half to even, so 10.5
    ''' becomes 10 and 11.5 becomes 12.
    ''' </summary>
    Friend Overrides Sub DrawObscuredText(ByVal graphics As Graphics, ByVal zoom As Single, ByVal offsetLeft As Integer, ByVal offsetTop As Integer)
        If graphics Is Nothing Then Throw New ArgumentNullException("graphics")

        Dim rectTop As Integer
        Dim rectBottom As Integer
        Dim rectLeft As Integer
        Dim rectRight As Integer
        Dim rectWidth As Integer
        Dim rectHeight As Integer

        'This is for partially defined box or 3-sided rectangle...
        'getting the partial left and right is the hard thing here...
        rectTop = CType(Me.Top, Integer)
        rectBottom = CType(Me.Top + Me.Height, Integer)
        rectLeft = CType(Me.Left, Integer)
        rectRight = CType(Me.Left + Me.Width, Integer)
        rectWidth = CType(Me.Width, Integer)
        rectHeight = CType(Me.Height, Integer)
        Me.DrawHatchBackgroundRectangular(graphics, rectLeft, rectTop, rectWidth, rectHeight, zoom, offsetLeft, offsetTop)
    End Sub
    Private Sub DrawHatchBackgroundRectangular(ByVal graphics As Graphics, ByVal left As Integer, ByVal top As Integer, ByVal width As Integer, ByVal height As Integer, ByVal zoom As Single, ByVal offsetLeft As Integer, ByVal offsetTop As Integer)
        If graphics Is Nothing Then Throw New ArgumentNullException("graphics")

        'Fill the rectangle...
        Dim foreColor As Color = System.Drawing.Color.White
        Dim backColor As Color = System.Drawing.Color.Transparent
        ' A white checkerboard over transparent leaves half the text underneath visible.
        Dim myHatchBrush As Drawing2D.HatchBrush = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.LargeCheckerBoard, foreColor, backColor)
        Try
            Dim scaledLeft As Single = left * zoom - offsetLeft
            Dim scaledTop As Single = top * zoom - offsetTop
            Dim scaledWidth As Single = width * zoom
            Dim scaledHeight As Single = height * zoom
            Dim scaledHatchBrushRectF As RectangleF = New RectangleF(scaledLeft, scaledTop, scaledWidth, scaledHeight)
            Try
                graphics.FillRectangle(myHatchBrush, scaledHatchBrushRectF)
            Catch accessViolationEx As AccessViolationException
                Utilities.PauseForEvents(100)
                graphics.FillRectangle(myHatchBrush, scaledHatchBrushRectF)
            End Try
        Finally
            If myHatchBrush IsNot Nothing Then
                myHatchBrush.Dispose()
            End If
        End Try
    End Sub
    'Printing Operations...
    Private Structure FORMATRANGE
        Public hdc As IntPtr 'Device Context to draw to
        Public hdcTarget As IntPtr 'Device Context for rendering
        Public rc As RECT  'Region of the DC to draw to (in thousandths of an inch)
        Public rcPage As RECT 'Region of the entire DC (page size) (in thousandths of an inch)
        Public chrg As CHARRANGE  'Range of text to draw (see earlier declaration)
    End Structure
    Private Structure CHARRANGE
        Public cpMin As Integer 'First character of range (0 for start of doc)
        ''' <summary>
        ''' A cpMax of -1 means the end of the text.
        ''' </summary>
        Public cpMax As Integer 'Last character of range (-1 for end of doc)
    End Structure
    Private Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure
    Private Const WM_USER As Integer = &H400
    Private Const EM_FORMATRANGE As Integer = WM_USER + 57
    ''' <summary>
    ''' PrintPageEventArgs bounds are in hundredths of an inch. Times 14.4 gives twips: 100 × 14.4 =
    ''' 1440 per inch.
    ''' </summary>
    Private Const AnInch As Double = 14.4 'Sets the term an inch; referencing Microsoft's documentation for the device in thousandths of an inch.
    Public Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        'Declare and get the range for printing...
        Dim printRange As CHARRANGE
        printRange.cpMin = charFrom
        printRange.cpMax = charTo

        'Declare and get the margin bounds for print...
        Dim printMarginBounds As RECT
        printMarginBounds.Top = CInt(e.MarginBounds.Top * AnInch)
        printMarginBounds.Bottom = CInt(e.MarginBounds.Bottom * AnInch)
        printMarginBounds.Left = CInt(e.MarginBounds.Left * AnInch)
        printMarginBounds.Right = CInt(e.MarginBounds.Right * AnInch)

        'Declare and get the pageBounds for borders...
        Dim printPageBounds As RECT
        printPageBounds.Top = CInt(e.PageBounds.Top * AnInch)
        printPageBounds.Bottom = CInt(e.PageBounds.Bottom * AnInch)
        printPageBounds.Left = CInt(e.PageBounds.Left * AnInch)
        printPageBounds.Right = CInt(e.PageBounds.Right * AnInch)

        'Declare and convert to an IntPtr for the richedit...
        Dim hdc As IntPtr = e.Graphics.GetHdc
        Dim printFormatRange As FORMATRANGE
        printFormatRange.chrg = printRange
        printFormatRange.hdc = hdc
        printFormatRange.hdcTarget = hdc
        printFormatRange.rc = printMarginBounds
        printFormatRange.rcPage = printPageBounds

        'Create the wparam and lparams necessary for richedit...
        Dim res As IntPtr = IntPtr.Zero
        Dim wParam As IntPtr = IntPtr.Zero
        wParam = New IntPtr(1)
        Dim lParam As IntPtr = IntPtr.Zero

        'Allocate and transfer the structure information...
        lParam = Marshal.AllocCoTaskMem(Marshal.SizeOf(printFormatRange))
        Marshal.StructureToPtr(printFormatRange, lParam, False)

        'Free the hdc...
        Marshal.FreeCoTaskMem(lParam)
        ' ReleaseHdc pairs with GetHdc; the Graphics cannot be used while the handle is held.
        e.Graphics.ReleaseHdc(hdc)

        Return res.ToInt32
    End Function
    ''' <summary>
    ''' The flag stops a second call disposing the font again. The base Dispose runs on every call,
    ''' in Finally.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Check to see if Dispose has already been called.
            If Not Me.disposedValue Then
                If disposing Then
                    'Managed, disposed...
                    If _myDefaultFont IsNot Nothing Then _myDefaultFont.Dispose()
                End If
            End If
            Me.disposedValue = True
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean 'To detect redundant calls
#End Region
#Region "Clone"
    ''' <summary>
    ''' MemberwiseClone is shallow, so the clone shares the Characters collection and the fonts.
    ''' Disposing either copy disposes the shared MyDefaultFont.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim clonedLine As MyRichTextLine = CType(Me.MemberwiseClone(), MyRichTextLine)
        Return clonedLine
    End Function

#End Region
End Class
