Imports ZallaLor.RalleFen.MyCollections
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Reflection
Imports Telerik.WinControls
Imports Telerik.WinControls.UI


Imports ZallaLor.RalleFen.MyGlobalVariables
Imports ZallaLor.RalleFen.MyTypes

Public Class UItemFillBlank

    Private m_editNumbering As Integer
    Private m_blockTextChange As Boolean
    Private m_textChanged As Boolean         'track if text something has been changed


    Dim MyShadowRichTextBox As New RichTextBox

    'List of the subject item TextBoxes
    Dim _wordItems As New WordItemCollection


    Private _undoText As New UndoRedoText
    Private _undoList As New UndoRedoCollection

    Friend Property WordItems() As WordItemCollection
        Get
            Return _wordItems
        End Get
        Set(value As WordItemCollection)
            _wordItems = value
        End Set
    End Property

    Public Property UndoText() As UndoRedoText
        Get
            Return _undoText
        End Get
        Set(ByVal value As UndoRedoText)
            _undoText = value
        End Set
    End Property

    Public Property UndoList() As UndoRedoCollection
        Get
            Return _undoList
        End Get
        Set(ByVal value As UndoRedoCollection)
            _undoList = value
        End Set
    End Property

#Region " CONSTRUCTOR "

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        'Give the item a name
        Me.ItemName = "Fill-in-the-Blanks"
        RadLabelItemTitle.Text = "Fill-in-the-Blanks"

        Dim tabOrderManager As New TabOrderManager(Me)
        tabOrderManager.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)

    End Sub

#End Region

    Public Overrides Sub PreLoad()
        MyBase.PreLoad()

        TableLayoutQuestion.Width = RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
        TableLayoutAnswer.Width = RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)

        RadListViewWords.Width = RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)

    End Sub

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        PrepareButtonsAndLabels()

        AddTextUndo()
        AddListUndo()

    End Sub

#Region "Images and Screen Tips"

    Private Sub PrepareButtonsAndLabels()
        AddScreenTipsAndShortcuts()
        GetScaledImages()
    End Sub


    Private Sub AddScreenTipsAndShortcuts()
        Dim ScreenTip As RadOffice2007ScreenTipElement = Nothing

        ScreenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        ScreenTip.CaptionLabel.Text = "Question"
        ScreenTip.MainTextLabel.Text = "Enter the text for your question. Double-click words to remove them from your text. Or highlight a word or phrase and click Select. Hold down the Ctrl key and double-click a removal line to return a word or selection to your text." & vbCrLf & vbCrLf & "Note: Square brackets cannot be used in text. Do not edit removed words or lines."
        RadExtensions.PrepareRadScreenTip(ScreenTip, Font)
        Label2.LabelElement.ScreenTip = ScreenTip

        ScreenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        ScreenTip.CaptionLabel.Text = "Select"
        ScreenTip.MainTextLabel.Text = "Click to remove a highlighted word, part of word, or phrase. Also required to select values that include numeric characters."
        RadExtensions.PrepareRadScreenTip(ScreenTip, Font)
        ButtonSelect.ButtonElement.ScreenTip = ScreenTip

        ScreenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        ScreenTip.CaptionLabel.Text = "Reset"
        ScreenTip.MainTextLabel.Text = "Click to undo all removed words and return to the original text."
        RadExtensions.PrepareRadScreenTip(ScreenTip, Font)
        ButtonReset.ButtonElement.ScreenTip = ScreenTip

        ScreenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        ScreenTip.CaptionLabel.Text = "Clear"
        ScreenTip.MainTextLabel.Text = "Click to delete all text and words."
        RadExtensions.PrepareRadScreenTip(ScreenTip, Font)
        ButtonClear.ButtonElement.ScreenTip = ScreenTip

        ScreenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        ScreenTip.CaptionLabel.Text = "Undo"
        ScreenTip.MainTextLabel.Text = "Click to undo the last word removal."
        RadExtensions.PrepareRadScreenTip(ScreenTip, Font)
        MyRadButtonUndo.ButtonElement.ScreenTip = ScreenTip

        ScreenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        ScreenTip.CaptionLabel.Text = "Redo"
        ScreenTip.MainTextLabel.Text = "Click to redo the last word removal."
        RadExtensions.PrepareRadScreenTip(ScreenTip, Font)
        MyRadButtonRedo.ButtonElement.ScreenTip = ScreenTip

        ScreenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        ScreenTip.CaptionLabel.Text = "Keep Together"
        ScreenTip.MainTextLabel.Text = "When checked, all elements of the question will be kept together in a single column if there is sufficient space."
        RadExtensions.PrepareRadScreenTip(ScreenTip, Font)
        RadCheckBoxKeepTogetherFB.ButtonElement.ScreenTip = ScreenTip

    End Sub

    Private Sub GetScaledImages()


    End Sub

#End Region

    Friend Overrides Sub SetValues(ByVal objDataItem As TestItem)
        MyBase.SetValues(objDataItem)

        Dim objItem As ItemFillBlank = objDataItem

        TextQuestion.Font = TextFont.Clone
        TextQuestion.ForeColor = TextColor

        AddHandler TextQuestion.GotFocus, AddressOf RichTextBoxGotFocus
        AddHandler TextQuestion.KeyUp, AddressOf TextBoxKeyUp

        AddTextBoxToRapidSpell(TextQuestion)

        TextAnswer.Font = TextFont.Clone

        TextQuestion.RightToLeft = RichTextUtilities.BooleanToRtl(IsRightToLeft)
        TextAnswer.RightToLeft = RichTextUtilities.BooleanToRtl(IsRightToLeft)

        m_blockTextChange = True
        TextQuestion.Rtf = objItem.TextRtf1
        TextAnswer.Rtf = objItem.TextRtf2
        m_blockTextChange = False

        RadListViewWords.RightToLeft = RichTextUtilities.BooleanToRtl(IsRightToLeft)

        If objItem.Words IsNot Nothing Then
            Dim newWI As WordItem

            For i As Integer = 0 To objItem.Words.Count - 1
                newWI = New WordItem
                newWI.WordText = objItem.Words(i).WordText
                newWI.WordRtf = objItem.Words(i).WordRtf
                newWI.WordPosition = objItem.Words(i).WordPosition
                newWI.WordRtl = objItem.Words(i).WordRtl
                WordItems.Add(newWI)
            Next
        End If


        m_blockTextChange = True
        If CleanBackColorCoding() Then
            EventItemChanged()
        End If

        UpdateTextNumbering()
        UpdateAnswerText()
        UpdateWordList()

        m_blockTextChange = False

        If objItem.PictureImage IsNot Nothing Then
            QuestionImage = ImageUtilities.GetClonedImage(objItem.PictureImage)
            OriginalQuestionImage = ImageUtilities.GetClonedImage(objItem.OriginalPictureImage)

            If OriginalQuestionImage IsNot Nothing Then
                PictureBoxQuestion.Image = ImageUtilities.GetProportionalThumbnailImage(OriginalQuestionImage, PictureBoxQuestion.Width, PictureBoxQuestion.Height)
            End If

        End If

        QuestionNumber = objItem.QuestionNumber

        RadCheckBoxKeepTogetherFB.Checked = objItem.KeepTogether
        RadDropDownListAlignmentQuestion.Text = objItem.PictureAlignment

    End Sub


    Friend Overrides Function GetAllTextBoxes() As TCollection(Of MyAytRichTextBox)

        Dim textBoxes As New TCollection(Of MyAytRichTextBox)
        textBoxes.Add(TextQuestion)

        Return textBoxes

    End Function

    Friend Overrides Sub SetFocus()
        MyBase.SetFocus()

    End Sub


#Region "Remove/Return Words"

    Private Sub ButtonSelect_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelect.Click

        RemoveSelection()


    End Sub


    Private Sub TextQuestion_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextQuestion.DoubleClick
        If My.Computer.Keyboard.CtrlKeyDown Then
            ReturnWords()
        Else
            RemoveWords()
        End If

    End Sub

    Private Sub RemoveWords()
        'called when user double clicks on a word in the question textbox

        Dim charAt As String = String.Empty
        Dim charAfter As String = String.Empty


        Dim wordLength As Integer = 0
        Dim selectionStart As Integer
        Dim selectionLength As Integer
        Dim wordTextOverall As String = String.Empty
        Dim wordText As String = String.Empty
        Dim i, k, lastPos As Integer
        Dim s As String = "aàâáãäæåbcçdeéêëèfghïiîìíjklmnñoòóôőœøpqrstuùûúüűvwxyzöüß0123456789"

        If TextQuestion.Text.Trim.Length = 0 Then
            Exit Sub
        End If

        m_blockTextChange = True
        TextQuestion.SuspendLayout()

        'Find beginning and ending word bounds
        selectionStart = TextQuestion.SelectionStart
        k = selectionStart + TextQuestion.SelectionLength   'ending point

        s &= "'-’/\"
        wordTextOverall = TextQuestion.Text
        lastPos = wordTextOverall.Length - 1

        Dim sc As StringComparison = StringComparison.CurrentCulture

        Dim isLetter As Boolean

        'First find the beginning of a word
        Do
            If selectionStart < wordTextOverall.Length Then
                charAt = wordTextOverall.Substring(selectionStart, 1)
            End If

            If StringUtilities.IsWordCharacter(charAt) = False Then
                isLetter = False
                selectionStart += 1
            Else
                isLetter = True
            End If

            If selectionStart > k Then
                TextQuestion.ResumeLayout()
                m_blockTextChange = False
                Exit Sub
            End If
        Loop While isLetter = False

        'Find next space before beginning letter to locate beginning of word
        For i = selectionStart To 0 Step -1
            If i < wordTextOverall.Length Then
                charAt = wordTextOverall.Substring(i, 1)

                If charAt = " " Then
                    Exit For
                End If

                If StringUtilities.IsWordCharacter(charAt) = False Then
                    Exit For
                End If

            End If
        Next

        'Find end of word
        For k = selectionStart To lastPos
            If k < wordTextOverall.Length Then
                charAt = wordTextOverall.Substring(k, 1)

                If charAt = " " Then
                    Exit For
                End If

                If wordTextOverall.Length - 1 >= k + 1 Then
                    charAfter = wordTextOverall.Substring(k + 1, 1)
                Else
                    If StringUtilities.IsWordCharacter(charAt) OrElse StringUtilities.IsApostrophe(charAt) Then
                        k += 1
                    End If
                    Exit For
                End If

                If StringUtilities.IsWordCharacter(charAt) = False AndAlso StringUtilities.IsApostrophe(charAt) = False Then
                    Exit For
                End If
            End If
        Next

        Dim w As New WordItem

        wordLength = k - 1 - i  'the location of the last character

        TextQuestion.Select(i + 1, wordLength)

        w.WordRtf = TextQuestion.SelectedRtf
        w.WordText = TextQuestion.SelectedText
        w.WordPosition = RichTextUtilities.GetWordPositionFromText(TextQuestion.Text, i + 1)

        WordItems.Add(w)

        'Sort words according to their position
        WordItems = GetSortedWordItems(TextQuestion.TextLength)

        wordTextOverall = TextQuestion.Text

        wordText = wordTextOverall.Substring(i + 1, wordLength)

        selectionLength = wordText.Length

        Dim s2 As String = String.Empty
        For j As Integer = 0 To selectionLength - 1
            s2 &= "_"
        Next

        Dim newBlankText As String = "[#]" 'must have at least one character in case word is removed since any [# to # will be removed)

        TextQuestion.SelectedText = newBlankText & s2
        TextQuestion.Refresh()

        selectionLength = newBlankText.Length + s2.Length

        TextQuestion.Select(i + 1, selectionLength)
        TextQuestion.SelectionBackColor = Color.FromArgb(254, 254, 254)
        TextQuestion.Refresh()

        UpdateTextNumbering()

        UpdateAnswerText()
        UpdateWordList()
        TextQuestion.ResumeLayout()
        AddTextUndo()
        AddListUndo()
        m_blockTextChange = False

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub ReturnWords()

        Dim charBefore As String = String.Empty
        Dim charAt As String = String.Empty
        Dim charAfter As String = String.Empty

        Dim wordLength As Integer = 0
        Dim selectionStart As Integer
        Dim wordTextOverall As String = String.Empty
        Dim wordText As String = String.Empty
        Dim i, k, lastPos As Integer
        Dim s As String = "[]1234567890_'-’/\"
        Dim sc As StringComparison = StringComparison.CurrentCulture

        If TextQuestion.Text.Trim.Length = 0 Then
            Exit Sub
        End If

        m_blockTextChange = True

        'Find beginning and ending word bounds
        selectionStart = TextQuestion.SelectionStart
        k = selectionStart + TextQuestion.SelectionLength   'ending point


        wordTextOverall = TextQuestion.Text
        lastPos = wordTextOverall.Length - 1

        'First find the beginning of a word
        Dim itemLoc As Integer
        Do
            If selectionStart < wordTextOverall.Length Then
                charAt = wordTextOverall.Substring(selectionStart, 1)
            End If
            itemLoc = s.IndexOf(charAt.ToLower(CultureInfo.CurrentCulture), sc)
            If itemLoc = -1 Then
                selectionStart += 1
            End If

            If selectionStart > k Then
                m_blockTextChange = False
                Exit Sub
            End If
        Loop While itemLoc = -1

        'Find next space before beginning letter to locate beginning of word
        For i = selectionStart To 0 Step -1
            If i < wordTextOverall.Length Then
                charAt = wordTextOverall.Substring(i, 1)

                If charAt = " " Then
                    Exit For
                End If

                itemLoc = s.IndexOf(charAt.ToLower(CultureInfo.CurrentCulture), sc)

                If itemLoc = -1 Then
                    If i - 1 > -1 Then
                        charBefore = wordTextOverall.Substring(i - 1, 1)
                        If s.IndexOf(charBefore.ToLower(CultureInfo.CurrentCulture), sc) = -1 Then
                            Exit For
                        End If
                    End If

                End If
            End If
        Next

        'Find end of word
        For k = selectionStart To lastPos
            If k < wordTextOverall.Length Then
                charAt = wordTextOverall.Substring(k, 1)

                If charAt = " " Then
                    Exit For
                End If

                If wordTextOverall.Length - 1 >= k + 1 Then
                    charAfter = wordTextOverall.Substring(k + 1, 1)
                Else
                    If s.IndexOf(charAt.ToLower(CultureInfo.CurrentCulture), sc) <> -1 Then k += 1
                    Exit For
                End If

                itemLoc = s.IndexOf(charAt.ToLower(CultureInfo.CurrentCulture), sc)
                If itemLoc = -1 And s.IndexOf(charAfter.ToLower(CultureInfo.CurrentCulture), sc) = -1 Then
                    Exit For
                End If

            End If
        Next

        Dim rtBox As New RichTextBox
        wordLength = k - 1 - i  'the location of the last character


        TextQuestion.Select(i + 1, wordLength)
        TextAnswer.Select(i + 1, wordLength)


        'Replace the numbered blank with the selected text (which may include bold, underlining, etc
        MonoRichTextBox.SetRtf(rtBox, TextAnswer.SelectedRtf) ' Mono reads a final \par as one more line
        rtBox.Select(0, 1)
        Dim foreColor As System.Drawing.Color = rtBox.SelectionColor

        MonoRichTextBox.SetRtf(rtBox, Regex.Replace(rtBox.Rtf, "\[.*?\]", ""))


        'remove the yellow marker ink
        For j As Integer = 0 To rtBox.TextLength - 1
            rtBox.Select(j, 1)
            rtBox.SelectionColor = foreColor
            rtBox.SelectionBackColor = Color.White
        Next

        rtBox.Select(0, rtBox.TextLength) ' not SelectAll, which on Mono selects nothing in a box without a handle

        wordText = rtBox.SelectedText


        Dim blankMatch As Match = Regex.Match(TextAnswer.SelectedText, "\[([0-9]+)\]")
        Dim blankIndex As Integer = -1
        If blankMatch.Success Then
            blankIndex = Integer.Parse(blankMatch.Groups(1).Value, CultureInfo.InvariantCulture) - 1
        End If

        If blankIndex >= 0 AndAlso blankIndex < WordItems.Count AndAlso WordItems(blankIndex).WordText = wordText Then
            WordItems.RemoveAt(blankIndex)
        Else
            For j As Integer = 0 To WordItems.Count - 1
                If WordItems(j).WordText = wordText Then
                    WordItems.RemoveAt(j)
                    Exit For
                End If
            Next
        End If

        WordItems = GetSortedWordItems(TextQuestion.TextLength)

        TextQuestion.SelectedRtf = rtBox.SelectedRtf
        TextAnswer.SelectedRtf = rtBox.SelectedRtf
        rtBox.Dispose()

        UpdateTextNumbering()
        UpdateAnswerText()
        UpdateWordList()
        AddTextUndo()
        AddListUndo()
        m_blockTextChange = False

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub RemoveSelection()

        If TextQuestion.Text.Trim.Length = 0 Then
            Exit Sub
        End If

        If TextQuestion.SelectedText.Trim.Length = 0 Then
            Exit Sub
        End If

        TextQuestion.SuspendLayout()

        Dim s As String = "aàâáãäæåbcçdeéêëèfghïiîìíjklmnñoòóôőœøpqrstuùûúüűvwxyzöüß0123456789"

        Dim selectionStart As Integer
        Dim selectionLength As Integer

        If TextQuestion.SelectedText.Trim.Length = 0 Then
            Exit Sub
        End If

        m_blockTextChange = True


        Do While TextQuestion.SelectedText.Substring(TextQuestion.SelectedText.Length - 1, 1).Trim = String.Empty
            TextQuestion.SelectionLength -= 1
        Loop

        If TextQuestion.SelectedText.Trim.Length = 0 Then
            Exit Sub
        End If

        Try
            Do While TextQuestion.SelectedText.Substring(0, 1).Trim = String.Empty
                TextQuestion.SelectionStart += 1
                TextQuestion.SelectionLength -= 1
            Loop
        Catch ex As ArgumentOutOfRangeException

        End Try

        selectionStart = TextQuestion.SelectionStart
        selectionLength = TextQuestion.SelectionLength

        If TextQuestion.SelectedText.Trim.Length = 0 Then
            Exit Sub
        End If

        s &= "'-’/\"

        Dim w As New WordItem

        TextQuestion.Select(selectionStart, selectionLength)

        w.WordRtf = TextQuestion.SelectedRtf
        w.WordText = TextQuestion.SelectedText
        w.WordPosition = RichTextUtilities.GetWordPositionFromText(TextQuestion.Text, selectionStart)

        WordItems.Add(w)

        'Sort words according to their position
        WordItems = GetSortedWordItems(TextQuestion.TextLength)

        'replace selected text with [#]_ __ to reflect blank
        Dim newSelectionLength As Integer = TextQuestion.SelectionLength

        Dim s2 As String = String.Empty
        For j As Integer = 0 To newSelectionLength - 1
            s2 &= "_"
        Next

        Dim newBlankText As String = "[#]"  'must be at least one character in case word is removed since any [# to # will be removed)

        TextQuestion.SelectedText = newBlankText & s2
        TextQuestion.Refresh()

        selectionLength = newBlankText.Length + s2.Length

        TextQuestion.Select(selectionStart, selectionLength)
        TextQuestion.SelectionBackColor = Color.FromArgb(254, 254, 254)
        TextQuestion.Refresh()

        UpdateTextNumbering()

        UpdateAnswerText()
        UpdateWordList()
        TextQuestion.ResumeLayout()
        AddTextUndo()
        AddListUndo()
        m_blockTextChange = False

        Cursor.Current = Cursors.Default

    End Sub

#End Region

#Region "Update Question & Answer Text & Words"

    Private Function CleanBackColorCoding() As Boolean

        Dim blockStarted As Boolean

        Dim replaced As Boolean
        For i As Integer = 0 To TextQuestion.Text.Length - 1
            TextQuestion.SelectionStart = i
            TextQuestion.SelectionLength = 1

            Select Case TextQuestion.SelectedText
                Case "_"
                    Continue For
                Case "["
                    blockStarted = True
                Case "]"
                    blockStarted = False
                Case Else
                    If blockStarted = False Then
                        If TextQuestion.SelectionBackColor.ToArgb <> Color.FromArgb(255, 255, 255).ToArgb Then
                            TextQuestion.SelectionBackColor = Color.White
                            replaced = True
                        End If
                    End If
            End Select
        Next

        TextQuestion.Select(0, 0)

        Return replaced

    End Function

    Private Sub UpdateTextNumbering()
        Dim firstChar As Integer = TextQuestion.GetFirstVisibleCharIndex - 1
        If firstChar = -1 Then
            firstChar = 0
        End If
        Dim selStart As Integer = TextQuestion.SelectionStart

        TextQuestion.Rtf = ReorderNumbering(TextQuestion.Rtf)

        TextQuestion.SelectionStart = firstChar
        TextQuestion.ScrollToCaret()

        TextQuestion.SelectionStart = selStart

    End Sub

    Private Function GetSortedWordItems(ByVal characterCount As Integer) As WordItemCollection
        'Create a list of WordItems that are sorted from front-to-back in the question text
        Dim sortedWordItems As New WordItemCollection

        For i As Integer = 0 To characterCount     'Check each position of
            For Each w As WordItem In WordItems
                If w.WordPosition = i Then      'Add a word based on its position in the text
                    sortedWordItems.Add(w)
                    Exit For
                End If
            Next
        Next

        Return sortedWordItems
    End Function

    Private Function ReorderNumbering(ByVal rtf As String) As String
        'When a phrase is deleted, there may be breaks in the question numbering.
        'Reorder the question numbers so that they are sequential
        Dim i As Integer
        Dim startBrack As Boolean
        Dim s1 As String = String.Empty

        Dim rb As RichTextBox = Nothing

        Try
            rb = New RichTextBox

            Try
                MonoRichTextBox.SetRtf(rb, rtf) ' Mono reads a final \par as one more line
            Catch ex As ArgumentException
                Return rtf
            End Try

            'Replace [1] with [#]
            'Need to do this because any words that were inside brackets will have tags with numbers inside them
            'It must be replaced with a character that will not have any text removed and will be interpreted as a word-character so pre-inserted spaces will not be removed later

            MonoRichTextBox.SetRtf(rb, Regex.Replace(rb.Rtf, "\[.*?\]", "[#]"))
            m_editNumbering = 0

            While (i < rb.TextLength - 1)
                rb.Select(i, 1)
                s1 = rb.SelectedText
                If s1 = "[" Then
                    startBrack = True
                ElseIf s1 = "#" And startBrack = True Then
                    m_editNumbering += 1
                    rb.SelectedText = m_editNumbering
                    startBrack = False
                Else
                    startBrack = False
                End If
                i += 1
            End While

            ReorderNumbering = rb.Rtf


        Finally
            If rb IsNot Nothing AndAlso rb.IsDisposed = False Then
                rb.Rtf = String.Empty
                rb.Dispose()
            End If
        End Try


    End Function

    Private Sub UpdateShadowText()


    End Sub

    Private Sub UpdateAnswerText()
        'update text to RtfName2 text and the words

        Dim blankText As String = String.Empty
        Dim answerText As String = String.Empty
        Dim answerStart As Integer
        Dim answerLength As Integer
        Dim highlightedLength As Integer
        Dim highlightedStart As Integer
        Dim textDiff As Integer
        Dim sf As RichTextBoxFinds
        Dim find As Integer
        Dim editNumber As String = String.Empty

        Dim currentPosition As Integer = TextQuestion.SelectionStart

        Dim myFindRtb As RichTextBox = Nothing
        Dim myReplaceRtb As RichTextBox = Nothing
        Try
            myFindRtb = New RichTextBox
            myReplaceRtb = New RichTextBox

            'If a word was deleted, get rid of the item here
            Try
                MonoRichTextBox.SetRtf(myFindRtb, TextQuestion.Rtf) ' Mono reads a final \par as one more line
            Catch ex As ArgumentException
                myFindRtb.Text = TextQuestion.Text
            End Try

            For j As Integer = WordItems.Count - 1 To 0 Step -1
                editNumber = (j + 1)
                blankText = "[" & editNumber & "]"

                find = myFindRtb.Find(blankText, find, sf)

                If find = -1 Then
                    WordItems.RemoveAt(j)
                End If

                find = 0

            Next

            'Replace [1] with [#]
            'Need to do this because any words that were inside brackets will have tags with numbers inside them
            'It must be replaced with a character that will not have any text removed and will be 
            'interpreted as a word-character so pre-inserted spaces will not be removed later
            MonoRichTextBox.SetRtf(myFindRtb, ReorderNumbering(myFindRtb.Rtf))

            m_blockTextChange = True
            TextQuestion.Rtf = myFindRtb.Rtf
            TextQuestion.SelectionStart = currentPosition
            m_blockTextChange = False

            MonoRichTextBox.SetRtf(myFindRtb, Regex.Replace(myFindRtb.Rtf, "\[.*?\]", "[#]"))
            MonoRichTextBox.SetRtf(myFindRtb, Regex.Replace(myFindRtb.Rtf, "_", ""))

            For j As Integer = 0 To WordItems.Count - 1

                highlightedLength = 0

                If find <> -1 Then
                    blankText = "[#]"

                    editNumber = (j + 1)
                    MonoRichTextBox.SetRtf(myReplaceRtb, WordItems(j).WordRtf)
                    myReplaceRtb.SelectionStart = 0
                    myReplaceRtb.SelectedText = "[" & editNumber & "]"
                    myReplaceRtb.Select(0, myReplaceRtb.TextLength) ' not SelectAll, which on Mono selects nothing in a box without a handle

                    answerText = "[" & editNumber & "]" & WordItems(j).WordText
                    find = myFindRtb.Find(blankText, find, sf)
                    If find <> -1 Then myFindRtb.Select(find, blankText.Length) ' Mono's Find does not select what it finds

                    If find <> -1 Then

                        If myFindRtb.SelectionLength = 0 Then
                            Continue For
                        End If

                        myFindRtb.SelectedRtf = MonoRichTextBox.SelectedRtf(myReplaceRtb) ' Mono's ends it with a \par

                        answerStart = myFindRtb.Find(answerText, find, sf)
                        If answerStart <> -1 Then myFindRtb.Select(answerStart, answerText.Length)

                        If answerStart <> -1 Then
                            highlightedStart = answerStart
                            highlightedLength = myFindRtb.SelectionLength
                            answerLength = myFindRtb.SelectionLength

                            textDiff = 0
                            For k = answerStart To myFindRtb.TextLength - 1
                                textDiff += 1

                                myFindRtb.Select(k, 1)
                                If myFindRtb.SelectedText = "]" Then
                                    answerStart = k + 1
                                    answerLength -= textDiff
                                    Exit For
                                End If

                            Next

                            myFindRtb.SelectionStart = answerStart
                            myFindRtb.SelectionLength = answerLength
                            myFindRtb.SelectionColor = Color.FromArgb(254, 1, 1)

                            myFindRtb.SelectionStart = highlightedStart
                            myFindRtb.SelectionLength = highlightedLength
                            myFindRtb.SelectionBackColor = Color.FromArgb(254, 254, 254)

                        End If

                        find += 1

                    End If

                End If

            Next

            TextAnswer.Rtf = myFindRtb.Rtf
        Finally
            If myFindRtb IsNot Nothing Then
                If myFindRtb.IsDisposed = False Then
                    'not disposed because the RAD text editor then shows nothing
                End If
            End If
        End Try
    End Sub

    Private Sub UpdateWordList()
        'Update a sorted list of the WordItems

        RadListViewWords.Items.Clear()

        For i As Integer = 0 To WordItems.Count - 1
            RadListViewWords.Items.Add(WordItems(i).WordText)
        Next

    End Sub

    Private Sub btnReset_Click(sender As System.Object, e As System.EventArgs) Handles ButtonReset.Click
        'This removes the [#] numbers form the answer Region
        ResetAnswerText()

        TextQuestion.Rtf = TextAnswer.Rtf
        WordItems.Clear()
        RadListViewWords.Items.Clear()
        EventItemChanged()

        UndoText.Reset()
        UndoList.Reset()

        AddTextUndo()
        AddListUndo()

        UpdateUndoButtons()
    End Sub

    Private Sub ResetAnswerText()
        TextAnswer.ReadOnly = False

        Dim startPos As Integer
        Dim endPos As Integer
        Dim l As Integer


        Do
            startPos = TextAnswer.Text.IndexOf("[")
            endPos = TextAnswer.Text.IndexOf("]", Math.Max(startPos, 0))

            If startPos <> -1 AndAlso endPos <> -1 Then

                l = endPos - startPos + 1
                TextAnswer.Select(startPos, l)
                TextAnswer.SelectedText = ""

            End If

        Loop While startPos <> -1 AndAlso endPos <> -1

        TextAnswer.ReadOnly = True

        Dim textForeColor As System.Drawing.Color = TextAnswer.SelectionColor

        For i As Integer = 0 To TextAnswer.TextLength - 1
            TextAnswer.Select(i, 1)
            Dim currentColor = TextAnswer.SelectionColor
            If currentColor.Name = Color.FromArgb(254, 1, 1).Name Then
                TextAnswer.SelectionColor = textForeColor
            Else
                textForeColor = currentColor
            End If
            TextAnswer.SelectionBackColor = Color.White

        Next
    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClear.Click

        TextQuestion.Text = String.Empty
        TextAnswer.Text = String.Empty
        WordItems.Clear()
        UpdateWordList()
        UndoText.Reset()
        UndoList.Reset()

        AddTextUndo()
        AddListUndo()

        UpdateUndoButtons()

    End Sub

#End Region

    Private Sub RadCheckBoxKeepTogether_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadCheckBoxKeepTogetherFB.CheckStateChanged
        EventItemChanged()
    End Sub

    Private Sub TextQuestion_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextQuestion.TextChanged

        If m_blockTextChange = False Then
            UpdateAnswerText()
            EventItemChanged()
        End If

    End Sub

    Private Sub TextQuestion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextQuestion.KeyPress
        UndoText.SetCurrent(TextQuestion.Rtf)
    End Sub

    Private Sub PasteUnformattedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteUnformattedToolStripMenuItem.Click
        AddTextUndo()
        AddListUndo()
    End Sub

    Private Sub PasteFormattedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteFormattedToolStripMenuItem.Click
        AddTextUndo()
        AddListUndo()
    End Sub

    Private Sub TextEditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TextEditToolStripMenuItem.Click
    End Sub

    Private Sub RadDropDownListAlignmentQuestion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RadDropDownListAlignmentQuestion.SelectedIndexChanged
        EventItemChanged()
    End Sub

#Region " PICTURES "

    Private Sub ButtonPictureQuestion_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPictureQuestion.Click
        EditPicture(QuestionImage, OriginalQuestionImage)

    End Sub

    Private Sub PictureBoxQuestion_DoubleClick(sender As Object, e As EventArgs) Handles PictureBoxQuestion.DoubleClick
        EditPicture(QuestionImage, OriginalQuestionImage)

    End Sub

    Public Overrides Sub ChangePictureAfterEdit(modifiedImage As Image, originalImage As Image)

        MyBase.ChangePictureAfterEdit(modifiedImage, originalImage)

        QuestionImage = ImageUtilities.GetClonedImage(modifiedImage)
        OriginalQuestionImage = ImageUtilities.GetClonedImage(originalImage)

        Dim oldThumbnail As Image = PictureBoxQuestion.Image
        If OriginalQuestionImage IsNot Nothing Then
            PictureBoxQuestion.Image = ImageUtilities.GetProportionalThumbnailImage(OriginalQuestionImage, PictureBoxQuestion.Width, PictureBoxQuestion.Height)
        Else
            PictureBoxQuestion.Image = Nothing

        End If
        If oldThumbnail IsNot Nothing Then oldThumbnail.Dispose()

        EventItemChanged()

    End Sub

#End Region

    Private Sub TextAnswer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        'does nothing
    End Sub

    Private Sub AnswerBoldToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnswerBoldToolStripMenuItem.Click

        SelectedTextBold()

        EventItemChanged()

    End Sub

    Private Sub AnswerItalicToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnswerItalicToolStripMenuItem.Click

        SelectedTextItalic()

        EventItemChanged()

    End Sub

    Private Sub AnswerUnderlineToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnswerUnderlineToolStripMenuItem.Click

        SelectedTextUnderline()

        EventItemChanged()
    End Sub

    Private Sub AnswerClearFormattingToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnswerClearFormattingToolStripMenuItem.Click

        SelectedTextClearFormatting()

        EventItemChanged()

    End Sub

    Private Sub SelectedTextBold()
        Dim f As System.Drawing.Font 'old font
        Dim fs As System.Drawing.FontStyle 'old fontStyle
        Dim fst As System.Drawing.FontStyle 'new fontStyle

        'Bold Selected Text
        If TextAnswer.SelectionFont IsNot Nothing Then
            f = TextAnswer.SelectionFont
            fs = f.Style 'get fonts current notStyle
            If TextAnswer.SelectionFont.Bold Then
                fst = fs And Not FontStyle.Bold
            Else
                fst = fs Or FontStyle.Bold
            End If
            TextAnswer.SelectionFont = New Font(f.FontFamily, f.Size, fst)
        End If
    End Sub

    Private Sub SelectedTextItalic()
        Dim f As System.Drawing.Font 'old font
        Dim fs As System.Drawing.FontStyle 'old fontStyle
        Dim fst As System.Drawing.FontStyle 'new fontStyle

        'Italicize Selected Text
        If TextAnswer.SelectionFont IsNot Nothing Then
            f = TextAnswer.SelectionFont
            fs = f.Style 'get fonts current notStyle
            If TextAnswer.SelectionFont.Italic Then
                fst = fs And Not FontStyle.Italic
            Else
                fst = fs Or FontStyle.Italic
            End If
            TextAnswer.SelectionFont = New Font(f.FontFamily, f.Size, fst)
        End If
    End Sub

    Private Sub SelectedTextUnderline()
        Dim f As System.Drawing.Font 'old font
        Dim fs As System.Drawing.FontStyle 'old fontStyle
        Dim fst As System.Drawing.FontStyle 'new fontStyle

        'Underline Selected Text
        If TextAnswer.SelectionFont IsNot Nothing Then
            f = TextAnswer.SelectionFont
            fs = f.Style 'get fonts current notStyle
            If TextAnswer.SelectionFont.Underline Then
                fst = fs And Not FontStyle.Underline
            Else
                fst = fs Or FontStyle.Underline
            End If
            TextAnswer.SelectionFont = New Font(f.FontFamily, f.Size, fst)
        End If
    End Sub

    Private Sub SelectedTextClearFormatting()
        Dim f As System.Drawing.Font 'old font
        Dim fs As System.Drawing.FontStyle 'old fontStyle
        Dim fst As System.Drawing.FontStyle 'new fontStyle

        'Clear all Formats
        If TextAnswer.SelectionFont IsNot Nothing Then
            f = TextAnswer.SelectionFont
            fs = f.Style   'get fonts current notStyle
            fst = fs
            If TextAnswer.SelectionFont.Bold Then
                fst = fst And Not FontStyle.Bold
            End If
            If TextAnswer.SelectionFont.Italic Then
                fst = fst And Not FontStyle.Italic
            End If
            If TextAnswer.SelectionFont.Underline Then
                fst = fst And Not FontStyle.Underline
            End If
            TextAnswer.SelectionFont = New Font(f.FontFamily, f.Size, fst)
        End If
    End Sub


#Region "Undo/Redo"

    Private Sub MyRadButtonUndo_Click(sender As Object, e As EventArgs) Handles MyRadButtonUndo.Click
        HideButtonScreenTip(MyRadButtonUndo)    'because the button will be moving
        HideButtonScreenTip(MyRadButtonRedo)
        Undo()
        UpdateUndoButtons()
    End Sub

    Private Sub MyRadButtonRedo_Click(sender As Object, e As EventArgs) Handles MyRadButtonRedo.Click
        HideButtonScreenTip(MyRadButtonUndo)    'because the button will be moving
        HideButtonScreenTip(MyRadButtonRedo)
        Redo()
        UpdateUndoButtons()
    End Sub

    Public Sub AddTextUndo()

        If UndoText.CurrentText <> String.Empty Then
            UndoText.AddToStack(TextQuestion.Rtf)
        Else
            UndoText.SetCurrent(TextQuestion.Rtf)
        End If

    End Sub

    Public Sub AddListUndo()

        If UndoList.CurrentCollection IsNot Nothing Then
            UndoList.AddToStack(WordItems.Clone)
            UpdateUndoButtons()
        Else
            UndoList.SetCurrent(WordItems.Clone())
        End If

    End Sub

    Public Sub Undo()
        m_blockTextChange = True
        WordItems = UndoList.UndoPull
        UpdateWordList()

        TextQuestion.Rtf = UndoText.UndoPull
        UpdateTextNumbering()
        UpdateAnswerText()

        m_blockTextChange = False
    End Sub

    Public Sub Redo()
        m_blockTextChange = True
        WordItems = UndoList.RedoPull
        UpdateWordList()

        TextQuestion.Rtf = UndoText.RedoPull
        UpdateTextNumbering()

        UpdateAnswerText()

        m_blockTextChange = False
    End Sub

    Public Sub UpdateUndoButtons()
        HideButtonScreenTip(MyRadButtonUndo)    'because the button will be moving
        HideButtonScreenTip(MyRadButtonRedo)

        If UndoList.UndoStack.Count = 0 Then
            MyRadButtonUndo.Enabled = False
        Else
            MyRadButtonUndo.Enabled = True
        End If

        If UndoList.RedoStack.Count = 0 Then
            MyRadButtonRedo.Enabled = False
        Else
            MyRadButtonRedo.Enabled = True
        End If
    End Sub

#End Region

    Private Sub RadButtonEditQuestionText_Click(sender As Object, e As EventArgs) Handles RadButtonEditQuestionText.Click
        If EditRtfText(TextQuestion) = True Then
            AddTextUndo()
            AddListUndo()
        End If
    End Sub

    Private Sub HideButtonScreenTip(ByVal myButton As RadButton)

        If myButton IsNot Nothing Then
            Dim pi As PropertyInfo = GetType(ComponentBehavior).GetProperty("ScreenPresenter", BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.GetProperty)
            Dim presenterForm As Form = TryCast(pi.GetValue(myButton.Behavior, Nothing), Form)
            presenterForm.Hide()
        End If

    End Sub



End Class
