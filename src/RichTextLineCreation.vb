' Lays rich text out in a hidden word-wrapping RichTextBox that is as wide as the target, then
' cuts each visual line into a MyRichTextLine that carries its own RTF, text, height, indents and
' underline flag. RichTextBoxSetup has to run first: it creates the shared box and hooks
' ContentsResized. That handler stores the content height, and GetTextLinesStartAndEnd probes
' every pixel row up to that height to find where lines wrap. Background colours in the box act as
' tags between the steps. 255,254,255 marks hidden text, and 253,253,253 marks kept trailing line
' feeds. Both colours later decide each line's underline.
Imports System.Drawing
Imports System.Drawing.Text.TextRenderingHint
Imports System.Drawing.Font
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Windows
Imports System.Windows.Forms
Imports ZallaLor.RalleFen.MyCollections
Imports ZallaLor.RalleFen.ScalingUtilities

Public Module RichTextLineCreation
    Private m_myRichTextBoxHeight As Integer
    Private m_lineHeight As Decimal
    Private WithEvents m_rtbLineHeight As New RichTextBox
    Private WithEvents m_myRichTextBox As New RichTextBox
    Dim m_contentsResizedCalled As Boolean

    ''' <summary>
    ''' Run once before any CreateRichTextLines call. The width of 10 is only a placeholder, because
    ''' each creation sets the real width.
    ''' </summary>
    Public Sub RichTextBoxSetup()

        m_rtbLineHeight.WordWrap = False
        m_rtbLineHeight.ScrollBars = RichTextBoxScrollBars.None
        m_rtbLineHeight.ShowSelectionMargin = False
        m_rtbLineHeight.Rtf = "{\rtf1\fbidis\ansi\ansicpg1252\deff0{\fonttbl{\f0\fnil\fcharset0 Segoe UI;}}\uc1\pard\ltrpar\lang4105\ltrch\expndtw20\f0\fs24 ZZZ}"

        m_myRichTextBox.CreateControl() ' Mono lays text out only in a box with a handle; made later, it resets the text to the box's font
        m_myRichTextBox.WordWrap = True
        m_myRichTextBox.ScrollBars = RichTextBoxScrollBars.None
        m_myRichTextBox.ShowSelectionMargin = False
        m_myRichTextBox.Width = 10
        AddHandler m_myRichTextBox.ContentsResized, AddressOf MyRichTextBox_ContentsResized

    End Sub

    ''' <summary>
    ''' Returns one line per visual line of rtf at the given width, followed by extraLines blank
    ''' lines. Each line's Height is its measured text height plus the scaled lineSpacing and
    ''' answerLineSpacing. The collection Height is the sum of those heights minus the spacing of
    ''' the last line. If rtf is rejected, the plain text is used instead.
    ''' </summary>
    Public Function CreateRichTextLines(ByVal rtf As String, ByVal text As String, ByVal width As Decimal, ByVal isAnswerKey As Boolean, ByVal isHideOnKey As Boolean, ByVal lineSpacing As Decimal, ByVal answerLineSpacing As Decimal, ByVal extraLines As Integer, ByVal keyColor As Drawing.Color, ByVal hasUnderline As Boolean, ByVal underlineColor As Drawing.Color, ByVal allowHiddenText As Boolean, ByVal hiddenTextColor As Drawing.Color, ByVal isEvaluationItem As Boolean, ByVal hiddenTextLeader As String, ByVal allowTrailingLineReturns As Boolean) As RichTextLineCollection
        Dim myRichTextLines As New RichTextLineCollection
        Dim isRightToLeft As Boolean = MyGlobalVariables.IsRightToLeft
        Dim myRichTextLine As MyRichTextLine = Nothing
        Dim myTotalHeight As Decimal
        Dim firstTime As Boolean = True
        Dim mySelectionStart As Integer
        Dim mySelectionEnd As Integer
        Dim lineHeight As Decimal
        Dim isHangingIndent As Boolean
        Dim leftAdjust As Decimal
        Dim textLines As New TCollection(Of TextLineStartAndLength)
        Dim firstTimeAdjust As Decimal
        firstTimeAdjust = ScaleDrawingValue(answerLineSpacing)
        Dim secondTimeAdjust As Decimal
        secondTimeAdjust = ScaleDrawingValue(lineSpacing)
        Try
            Dim workingWidth As Decimal = width

            ' Alternate processing modes 1 and 2 lay text out in 95% of the width, and each line
            ' is shifted by the remainder. For example, a width of 200 gives a working width of
            ' 190 and leftAdjust 10.
            If MyGlobalVariables.AlternateTextProcessing = 1 OrElse MyGlobalVariables.AlternateTextProcessing = 2 Then
                workingWidth = width * 0.95
                leftAdjust = width - workingWidth
            End If
            Dim myWorkingWidth As Integer
            ' The working width is converted to box pixels with the persisted scale factor. It is
            ' clamped to 1 so that a zero or negative width still gives a usable control width.
            myWorkingWidth = CType((workingWidth * (MyGlobalVariables.CurrentDrawingPersistedScaleFactor)), Integer)
            If myWorkingWidth < 1 Then
                myWorkingWidth = 1
            End If

            m_myRichTextBox.Clear()
            m_myRichTextBox.Width = myWorkingWidth
            m_myRichTextBox.Select(0, m_myRichTextBox.TextLength)
            ' The flag shows whether loading the RTF raised ContentsResized. Without that event
            ' the stored content height would be stale, and line probing would use a wrong row
            ' range. In that case the box is emptied and loaded again.
            m_contentsResizedCalled = False
            Try
                m_myRichTextBox.Rtf = rtf
            Catch ex As ArgumentException
                m_myRichTextBox.Text = text
            End Try

            If Not m_contentsResizedCalled Then
                m_myRichTextBox.Text = String.Empty
                Try
                    m_myRichTextBox.Rtf = rtf
                    If Not m_contentsResizedCalled Then
                    End If
                Catch ex As ArgumentException
                    m_myRichTextBox.Text = text
                End Try
            End If

            ' Text between {{ and }} is hidden text. If it isn't allowed, the whole span including
            ' the braces is deleted and the scan resumes at the same index. If it is allowed, the
            ' closing }} is deleted, the opening {{ is replaced by hiddenTextLeader, and the
            ' result is tagged. Example: "a{{xy}}b" with leader "_" gives start 1, end 7 and
            ' length 6. The text becomes "a_xyb", "_xy" is tagged (length 6-4+1=3), and the scan
            ' resumes at 4.
            If Regex.IsMatch(m_myRichTextBox.Text, "\{{") AndAlso Regex.IsMatch(m_myRichTextBox.Text, "\}}") Then
                While mySelectionStart > -1
                    mySelectionStart = m_myRichTextBox.Text.IndexOf("{{", mySelectionEnd, StringComparison.Ordinal)
                    If mySelectionStart > -1 Then
                        ' When no "}}" follows, IndexOf returns -1 and the end becomes 1. That is
                        ' never more than start+1, so the else branch only steps one character
                        ' past this "{{".
                        mySelectionEnd = m_myRichTextBox.Text.IndexOf("}}", mySelectionStart, StringComparison.Ordinal) + 2
                        If mySelectionEnd > mySelectionStart + 1 Then

                            If Not allowHiddenText Then

                                Dim myLength As Integer
                                myLength = mySelectionEnd - mySelectionStart
                                m_myRichTextBox.Select(mySelectionStart, myLength)
                                m_myRichTextBox.SelectedText = String.Empty
                                mySelectionEnd = mySelectionStart

                            Else
                                Dim mySelectionLength As Integer
                                mySelectionLength = mySelectionEnd - mySelectionStart
                                m_myRichTextBox.Select(mySelectionStart + mySelectionLength - 2, 2)
                                m_myRichTextBox.SelectedText = String.Empty
                                m_myRichTextBox.Select(mySelectionStart, 2)
                                m_myRichTextBox.SelectedText = hiddenTextLeader
                                Dim myLength As Integer
                                myLength = mySelectionLength - 2 - 2 + hiddenTextLeader.Length
                                m_myRichTextBox.Select(mySelectionStart, myLength)

                                m_myRichTextBox.SelectionBackColor = Color.FromArgb(255, 254, 255)
                                mySelectionEnd = mySelectionStart + myLength
                                Dim myTextLength As Integer
                                myTextLength = m_myRichTextBox.TextLength
                            End If

                        Else
                            mySelectionEnd = mySelectionStart + 1
                        End If
                    End If
                End While
            End If


            ' Trailing spaces, tabs and line feeds are removed from the end backwards, stopping at
            ' the first other character. When trailing returns are allowed, line feeds are kept
            ' but tagged so their lines get no underline.
            For myCounter As Integer = m_myRichTextBox.TextLength - 1 To 0 Step -1
                m_myRichTextBox.Select(myCounter, 1)
                Select Case m_myRichTextBox.SelectedText
                    Case vbLf
                        If allowTrailingLineReturns Then
                            m_myRichTextBox.SelectionBackColor = Color.FromArgb(253, 253, 253)
                        Else
                            m_myRichTextBox.SelectedText = ""
                        End If
                    Case vbTab
                        m_myRichTextBox.SelectedText = ""
                    Case " "
                        m_myRichTextBox.SelectedText = ""
                    Case Else
                        Exit For
                End Select
            Next

            MonoRichTextBox.RaiseContentsResized(m_myRichTextBox) ' Mono's box raises no ContentsResized itself
            ' Each entry holds a line's character start, its length and its unscaled height.
            textLines = GetTextLinesStartAndEnd(m_myRichTextBox, isRightToLeft)
            MonoRichTextBox.Unwrap(m_myRichTextBox) ' Mono's box selects wrongly across line wraps


            For Each textLine As TextLineStartAndLength In textLines


                myRichTextLine = New MyRichTextLine
                myRichTextLine.AlternateTextProcessingLeftAdjust = leftAdjust
                myRichTextLine.IsEvaluationItem = isEvaluationItem
                myRichTextLine.IsRightToLeft = isRightToLeft
                myRichTextLine.UnderlineColor = underlineColor
                myRichTextLine.IsHideOnKey = isHideOnKey
                myRichTextLine.IsAnswerKey = isAnswerKey
                myRichTextLine.KeyColor = keyColor
                myRichTextLine.HiddenTextColor = hiddenTextColor

                m_myRichTextBox.SelectionLength = 0 ' Mono's box selects nothing when the new selection starts where the last one ended
                ' Negative starts and lengths from probing are clamped to 0 so the selection stays
                ' valid.
                If textLine.SelectionStart < 0 Then

                    m_myRichTextBox.SelectionStart = 0
                Else

                    m_myRichTextBox.SelectionStart = textLine.SelectionStart
                End If
                If textLine.SelectionLength < 0 Then
                    m_myRichTextBox.SelectionLength = 0
                Else

                    m_myRichTextBox.SelectionLength = textLine.SelectionLength
                End If

                ' Hidden text is never underlined. A kept trailing line feed is not underlined
                ' either, and its tag is reset to white before SelectedRtf is read so the tag
                ' colour does not end up in the line's RTF.
                If m_myRichTextBox.SelectionBackColor.ToArgb = Color.FromArgb(255, 254, 255).ToArgb Then
                    myRichTextLine.HasUnderline = False
                Else
                    If m_myRichTextBox.SelectionBackColor.ToArgb = Color.FromArgb(253, 253, 253).ToArgb Then
                        myRichTextLine.HasUnderline = False
                        m_myRichTextBox.SelectionBackColor = Color.FromArgb(255, 255, 255)
                    Else
                        myRichTextLine.HasUnderline = hasUnderline
                    End If
                End If
                myRichTextLine.Indent = m_myRichTextBox.SelectionIndent
                myRichTextLine.HangingIndent = m_myRichTextBox.SelectionHangingIndent

                ' A line is drawn with a hanging indent only when an earlier line set the flag,
                ' the line itself has a nonzero hanging indent and no bullet, and it doesn't start
                ' a paragraph. For example, a paragraph with hanging indent 20 has first line
                ' false and second line true.
                If myRichTextLine.HangingIndent = 0 OrElse m_myRichTextBox.SelectionBullet Then
                    isHangingIndent = False
                End If

                If firstTime Then
                    isHangingIndent = False

                End If

                If isHangingIndent Then
                    myRichTextLine.DoHangingIndent = True
                End If
                If myRichTextLine.HangingIndent > 0 Then
                    isHangingIndent = True
                End If

                myRichTextLine.Alignment = m_myRichTextBox.SelectionAlignment

                myRichTextLine.Rtf = MonoRichTextBox.WithTextEscaped(m_myRichTextBox.SelectedRtf, m_myRichTextBox.SelectedText) ' Mono writes some characters wrongly
                myRichTextLine.Text = m_myRichTextBox.SelectedText
                lineHeight = textLine.LineHeight
                myRichTextLine.TextHeight = lineHeight
                myRichTextLine.LineSpacing = secondTimeAdjust + firstTimeAdjust

                ' Each line's height, including its spacing, is added to the running total. The
                ' last line's spacing is taken back out after the loop.
                myRichTextLine.Height = myRichTextLine.TextHeight + myRichTextLine.LineSpacing


                myTotalHeight += myRichTextLine.Height

                ' The font is only read when the line has text in one font (a line that mixes fonts has no
                ' SelectionFont, and Mono's box has none where the size or style changes either).
                If m_myRichTextBox.SelectedText.Length > 0 AndAlso m_myRichTextBox.SelectionFont IsNot Nothing Then
                    myRichTextLine.MyDefaultFont = CType(m_myRichTextBox.SelectionFont.Clone(), Font)
                End If
                ' A line starts a paragraph (IsCRLine) at the beginning and after any line whose
                ' text ends in a line feed. Whitespace-only lines leave the state unchanged.
                myRichTextLine.IsCRLine = firstTime
                If myRichTextLine.Text.Trim <> String.Empty Then
                    If myRichTextLine.Text.Substring(myRichTextLine.Text.Length - 1, 1) = Convert.ToChar(10) Then
                        firstTime = True
                    Else
                        firstTime = False
                    End If
                End If


                myRichTextLine.Width = width
                myRichTextLines.Add(myRichTextLine)


            Next
            ' The font is set before the text is cleared, so the emptied box keeps the last
            ' selection's font. The extra lines then read their indent and alignment from that
            ' emptied box.
            If m_myRichTextBox.Text.Length > 0 Then
                m_myRichTextBox.Font = m_myRichTextBox.SelectionFont

            End If
            m_myRichTextBox.Text = String.Empty
            ' Extra lines reuse the last measured text height. If there was none, or it was below
            ' 1, one scaled unit is used.
            If lineHeight < 1 Then lineHeight = ScaleDrawingValue(1)

            For i As Integer = 0 To extraLines - 1
                myRichTextLine = New MyRichTextLine
                myRichTextLine.AlternateTextProcessingLeftAdjust = leftAdjust
                myRichTextLine.IsExtraLine = True
                myRichTextLine.IsRightToLeft = isRightToLeft
                myRichTextLine.HasUnderline = hasUnderline
                myRichTextLine.UnderlineColor = underlineColor
                myRichTextLine.IsHideOnKey = isHideOnKey
                myRichTextLine.IsAnswerKey = isAnswerKey
                myRichTextLine.KeyColor = keyColor
                myRichTextLine.HiddenTextColor = hiddenTextColor
                myRichTextLine.Width = width
                myRichTextLine.TextHeight = lineHeight
                myRichTextLine.LineSpacing = secondTimeAdjust + firstTimeAdjust
                myRichTextLine.Height = myRichTextLine.TextHeight + myRichTextLine.LineSpacing
                myTotalHeight += myRichTextLine.Height
                myRichTextLine.Indent = m_myRichTextBox.SelectionIndent
                myRichTextLine.HangingIndent = m_myRichTextBox.SelectionHangingIndent
                myRichTextLine.Alignment = m_myRichTextBox.SelectionAlignment
                myRichTextLines.Add(myRichTextLine)

            Next

            ' The last line, whether text or extra, gets no spacing. For example, two lines of 20
            ' plus 5 spacing each give 25+25-5=45.
            If Not myRichTextLine Is Nothing Then
                myRichTextLine.Height -= myRichTextLine.LineSpacing
                myRichTextLine.NoLineSpacing = True
                myTotalHeight -= myRichTextLine.LineSpacing
            End If
            myRichTextLines.Height = myTotalHeight
            Return myRichTextLines

        Finally
            ' This runs on both success and exception, so the next call starts from an empty box.
            m_myRichTextBox.Rtf = String.Empty
            m_myRichTextBox.SelectionBackColor = m_myRichTextBox.BackColor ' Mono's box would give the next RTF it reads the last background set (a hidden-text tag)
        End Try

    End Function

    ''' <summary>
    ''' The height in box pixels bounds the row probing in GetTextLinesStartAndEnd.
    ''' </summary>
    Private Sub MyRichTextBox_ContentsResized(sender As Object, e As ContentsResizedEventArgs)

        m_myRichTextBoxHeight = e.NewRectangle.Height
        m_contentsResizedCalled = True
    End Sub

    ''' <summary>
    ''' The measuring box is given zero height and the RTF is loaded. A blank text is replaced by
    ''' "A" so there is a line to measure. The result relies on ContentsResized updating
    ''' m_lineHeight during the load, and one scaled unit is subtracted from that height.
    ''' </summary>
    Private Function GetLineHeight(ByVal rtf As String) As Decimal
        m_rtbLineHeight.Clear()
        m_rtbLineHeight.Height = 0
        m_rtbLineHeight.Rtf = rtf
        If m_rtbLineHeight.Text.Trim = String.Empty Then
            m_rtbLineHeight.Text = "A"

        End If

        Return m_lineHeight - ScaleDrawingValue(1)

    End Function

    Private Sub m_rtbLineHeight_ContentsResized(sender As Object, e As ContentsResizedEventArgs) Handles m_rtbLineHeight.ContentsResized
        m_lineHeight = e.NewRectangle.Height
    End Sub

    Private Function GetTextLinesStartAndEnd(ByVal myRichTextBox As RichTextBox, ByVal isRightToLeft As Boolean) _
        As TCollection(Of TextLineStartAndLength)
        Dim myTextLines As New TCollection(Of TextLineStartAndLength)
        Dim myIndex As Integer
        Dim myTotalHeight As Integer
        Dim myPoint As Point
        Dim myTextLineStartAndLength As TextLineStartAndLength
        Dim myLineHeight As Decimal
        Dim myLastTheoreticalLineHeight As Decimal = 1
        Dim lastRealLineHeight As Integer
        Dim lastRealLineNumber As Integer
        Dim textLineLineHeight As Decimal
        Dim myCorrectionFactor As Decimal = 0.95D

        For myHeight As Integer = 0 To m_myRichTextBoxHeight
            If isRightToLeft Then

                myPoint = New Point((myRichTextBox.ClientRectangle.Width), myHeight)
            Else
                myPoint = New Point(0, myHeight)

            End If
            myIndex = myRichTextBox.GetCharIndexFromPosition(myPoint)
            Dim myLine As Integer = myRichTextBox.GetLineFromCharIndex(myIndex)
            If myLine <> lastRealLineNumber Then
                lastRealLineNumber = myLine

                myTextLineStartAndLength = New TextLineStartAndLength
                myTextLineStartAndLength.SelectionStart = myTotalHeight
                myTextLineStartAndLength.SelectionLength = myIndex - myTotalHeight

                textLineLineHeight = myHeight - myLastTheoreticalLineHeight
                textLineLineHeight = CounterScaleDrawingValue(textLineLineHeight)

                myTextLineStartAndLength.LineHeight = textLineLineHeight * myCorrectionFactor
                myLastTheoreticalLineHeight = myHeight

                If myTextLineStartAndLength.SelectionLength < 0 Then
                End If

                myTotalHeight = myIndex
                myTextLines.Add(myTextLineStartAndLength)
            End If
            lastRealLineHeight = myHeight
        Next

        ' The final line runs to the end of the text. Its height is measured to the last probed
        ' row and capped at the previous line's height, so blank space under the text does not
        ' enlarge it.
        myTextLineStartAndLength = New TextLineStartAndLength
        myTextLineStartAndLength.SelectionStart = myTotalHeight
        myTextLineStartAndLength.SelectionLength = myRichTextBox.TextLength - myTotalHeight

        myLineHeight = lastRealLineHeight - myLastTheoreticalLineHeight
        myLineHeight = CounterScaleDrawingValue(myLineHeight)
        If textLineLineHeight <> 0 Then
            If myLineHeight > textLineLineHeight Then
                myLineHeight = textLineLineHeight
            End If
        End If
        myTextLineStartAndLength.LineHeight = myLineHeight * myCorrectionFactor
        If myTextLineStartAndLength.SelectionLength < 0 Then
        End If
        myTextLines.Add(myTextLineStartAndLength)
        Return myTextLines

    End Function
End Module
