''' <summary>
''' Imports test questions from files in several text and XML formats into TestItems, one format per
''' radio button. ButtonOk_Click calls Import, which runs the routine of the first checked button.
''' That routine asks for a file and reads its lines or XML nodes. For text formats it first gathers
''' ImportItem records (question, answers, type, points, answer block), and builder functions then
''' turn them into ItemMultipleChoice, ItemTrueFalse, ItemMatching and other TestItem types.
''' Fill-in-the-blank items are made by rewriting RTF in hidden RichTextBox controls, where
''' bracketed answers become numbered blanks tagged with a near-red colour. Most routines append to
''' TestItems; the delimited multiple-choice route replaces it.
''' </summary>
Public Class FormImport

    ''' <summary>
    ''' Receives every imported item. Routines append to it, so a second import in the same form
    ''' adds to the first. ImportDelimitedMC is the exception: it assigns the wizard's cloned
    ''' collection and drops anything gathered before. Both Aiken routines only add items after a
    ''' whole file has been parsed, so an aborted Aiken import leaves this collection untouched.
    ''' </summary>
    Friend Property TestItems As TestItemCollection = New TestItemCollection

    ''' <summary>
    ''' Copied from MyGlobalVariables in the constructor and handed to the import wizard, so the
    ''' wizard gets the same text direction setting as this form.
    ''' </summary>
    Public Property IsRightToLeft As Boolean

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim defaultFont = System.Drawing.SystemFonts.MessageBoxFont
        ' Keeps the system message-box font family and style but fixes the size at 9 points.
        ' AddScreenTipsAndShortcuts later passes this Me.Font to every screen tip, so the tips
        ' share it.
        Me.Font = New Font(defaultFont.Name, 9, defaultFont.Style)
        Me.IsRightToLeft = MyGlobalVariables.IsRightToLeft

        ' The tab order can only be set after InitializeComponent has created the controls.
        ' TabOrderManager is given the whole form and the DownFirst scheme.
        Dim myTabOrderManager = New TabOrderManager(Me)
        myTabOrderManager.SetTabOrder(TabOrderManager.TabScheme.DownFirst)
    End Sub

    ''' <summary>
    ''' Runs on Load, after the constructor has set the form font that the screen tips receive.
    ''' </summary>
    Private Sub FormImport_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' set all the button images
        PrepareButtonsAndLabels()
    End Sub

    Private Sub PrepareButtonsAndLabels()
        ' Assign tooltips and keyboard shortcuts to buttons and menu items on form.
        AddScreenTipsAndShortcuts()
        GetScaledImages()
    End Sub

    ''' <summary>
    ''' Each radio button gets its own new RadOffice2007ScreenTipElement. The caption and body text
    ''' are set first, then PrepareRadScreenTip is called with the form font, and only then is the
    ''' tip attached to the button element. Only screen tips are assigned here; no keyboard
    ''' shortcuts are set, whatever the method name says.
    ''' </summary>
    Private Sub AddScreenTipsAndShortcuts()
        ' assign screen tips for all the buttons
        Dim screenTip As Telerik.WinControls.UI.RadOffice2007ScreenTipElement = Nothing

        ' Standard Text File (Aiken)
        screenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement
        screenTip.CaptionLabel.Text = "Standard Text File (Aiken)"
        screenTip.MainTextLabel.Text = "Import multiple-choice and true-false questions from an Aiken format text file. To view the accepted format, export a test in the same format."
        screenTip.PrepareRadScreenTip(Me.Font)
        Me.CheckBoxAiken.ButtonElement.ScreenTip = screenTip

        ' Standard Text File (Modified Aiken)
        screenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement
        screenTip.CaptionLabel.Text = "Standard Text File (Modified Aiken)"
        screenTip.MainTextLabel.Text = "Import multiple-choice and true-false questions from a modified Aiken format text file. To view the accepted format, export a test in the same format."
        screenTip.PrepareRadScreenTip(Me.Font)
        Me.CheckBoxModifiedAiken.ButtonElement.ScreenTip = screenTip

        ' Delimited Text File (Blackboard)
        screenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement
        screenTip.CaptionLabel.Text = "Delimited Text File"
        screenTip.MainTextLabel.Text = "Import from a tab delimited text file that has been formatted for import to the Blackboard LMS (Learning Management System). To view the accepted format, export a test in this format."
        screenTip.PrepareRadScreenTip(Me.Font)
        Me.CheckBoxDelimitedBlackboard.ButtonElement.ScreenTip = screenTip

        ' Standard Text File (Respondus)
        screenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement
        screenTip.CaptionLabel.Text = "Standard Text File (Respondus)"
        screenTip.MainTextLabel.Text = "Import a text file that has been formatted for import to Respondus. To view the accepted format, export a test in the same format."
        screenTip.PrepareRadScreenTip(Me.Font)
        Me.CheckBoxStandardRespondus.ButtonElement.ScreenTip = screenTip

        ' Standard Text File (GIFT)
        screenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement
        screenTip.CaptionLabel.Text = "Standard Text File (GIFT)"
        ' The body of the GIFT tip is built from three paragraphs joined by two vbCrLf pairs, so
        ' blank lines separate the format description, the supported question types and the escape
        ' rule.
        screenTip.MainTextLabel.Text = "Import a text file in the GIFT format (General Import Format Technology) compatible with import to Moodle and Adobe Captivate. To view the accepted format, export a test in the same format." + vbCrLf + vbCrLf +
            "GIFT supports these question types: multiple choice, true false, fill-in-the-blanks, matching, short answer, essay." + vbCrLf + vbCrLf +
            "These control characters ~ = # { } : cannot be used as normal text within questions unless preceded with a backslash (\)."
        screenTip.PrepareRadScreenTip(Me.Font)
        Me.CheckBoxStandardGIFT.ButtonElement.ScreenTip = screenTip

        ' Delimited Text File (Multiple-Choice)
        screenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement
        screenTip.CaptionLabel.Text = "Delimited Text File (Multiple-Choice)"
        screenTip.MainTextLabel.Text = "Import multiple-choice questions from a delimited text file. This is particularly useful for importing multiple-choice questions from files that are in a spreadsheet format such as Excel."
        screenTip.PrepareRadScreenTip(Me.Font)
        Me.CheckBoxMC.ButtonElement.ScreenTip = screenTip

        ' Data File (Blackboard)
        screenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement
        screenTip.CaptionLabel.Text = "Data File (Blackboard)"
        ' ChrW(160) adds a non-breaking space, with an ordinary space on each side, into the tip
        ' text.
        screenTip.MainTextLabel.Text = "Import test questions from a Blackboard " & ChrW(160) & " LMS (Learning Management System) data file (.dat) version 6 and higher. Currently imports multiple choice, true/false, and essay questions. Does not currently import pictures."
        screenTip.PrepareRadScreenTip(Me.Font)
        Me.CheckBoxDataBlackboard.ButtonElement.ScreenTip = screenTip

    End Sub

    ''' <summary>
    ''' Only direct children of RadPanel1 are visited, and only those that are RadRadioButton
    ''' controls. Each is passed to ScaledImages.GetRadioButtonScaledImage with a size of 16. A
    ''' button placed in a nested container inside the panel would not be reached.
    ''' </summary>
    Private Sub GetScaledImages()
        ' get all the radio button images and scale them
        Dim myCheckBox As Telerik.WinControls.UI.RadRadioButton = Nothing
        For Each myControl As Control In Me.RadPanel1.Controls
            myCheckBox = TryCast(myControl, Telerik.WinControls.UI.RadRadioButton)
            If myCheckBox IsNot Nothing Then ScaledImages.GetRadioButtonScaledImage(myCheckBox, 16)
        Next
    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        Import()
    End Sub

    ''' <summary>
    ''' Select Case True runs the first Case whose expression is True, so the order of the cases
    ''' decides which importer runs if more than one button reports IsChecked. When no button is
    ''' checked nothing happens and TestItems is left as it was.
    ''' </summary>
    Private Sub Import()
        Select Case True
            Case Me.CheckBoxDelimitedBlackboard.IsChecked
                ' delimited with control characters
                ImportDelimitedBlackboard()
            Case Me.CheckBoxDataBlackboard.IsChecked
                ' Blackboard .dat
                ImportBlackboardDat()
            Case Me.CheckBoxMC.IsChecked
                ' delimited MC
                ImportDelimitedMC()
            Case Me.CheckBoxStandardRespondus.IsChecked
                ' standard text file
                ImportStandardRS()
            Case Me.CheckBoxStandardGIFT.IsChecked
                ' standard GIFT text file
                ImportGIFT()
            Case Me.CheckBoxAiken.IsChecked
                ' standard text file
                ImportAiken()
            Case Me.CheckBoxModifiedAiken.IsChecked
                ' standard text file - Modified Aiken format
                ImportModifiedAiken()
            Case Me.CheckBoxMC.IsChecked
                ' Multiple Choice delimited text file
                ImportDelimitedMC()
            Case Else
                ' no checkbox selected
                ' do nothing
        End Select
    End Sub

#Region " Import Aiken "

    ''' <summary>
    ''' Shows an open dialog for .txt files, starting in the folder from
    ''' FileUtilities.AcquireTestsFolder. On OK the chosen file's folder is stored in the workspace
    ''' settings as the new tests folder; Cancel returns without touching TestItems. The Using block
    ''' disposes the dialog before the file is read.
    ''' </summary>
    Private Sub ImportAiken()
        ' get the text file name from the user
        Dim fileName = String.Empty
        Using openFileDialogBB As New OpenFileDialog
            openFileDialogBB.ValidateNames = True
            openFileDialogBB.InitialDirectory = FileUtilities.AcquireTestsFolder(True)
            openFileDialogBB.Multiselect = False
            openFileDialogBB.Filter = "Text" + " (*.txt)|*.txt"

            ' did user select file and press OK button?
            If openFileDialogBB.ShowDialog = DialogResult.OK Then
                fileName = openFileDialogBB.FileName
                If fileName Is Nothing Then
                    ' do nothing
                    Exit Sub
                End If
                ' save the folder name
                RadFormWorkspace.AppSettings.MyDefaultFolders.TestsFolder = IO.Path.GetDirectoryName(fileName)
            Else
                ' user did not click the OK button
                Exit Sub
            End If
        End Using

        ' test courtesy pause
        Utilities.PauseForEvents(100)
        ' Reading starts only after the dialog is gone and Utilities.PauseForEvents(100) has been
        ' called. Reading, parsing and building then all run synchronously inside the button
        ' click.
        ReadLinesAiken(fileName)
    End Sub

    ''' <summary>
    ''' Opens the file with FileUtilities.OpenStreamReader and returns silently if that yields
    ''' Nothing. Every line is stored, blank ones included. The stream is closed before
    ''' ImportDataAiken parses the array, so the file is not held open during parsing.
    ''' </summary>
    Private Sub ReadLinesAiken(ByVal filePath As String)
        Dim inputStream As System.IO.StreamReader = Nothing
        Try
            inputStream = FileUtilities.OpenStreamReader(filePath, True)
            If inputStream Is Nothing Then
                Return
            End If
        Finally
            ' do nothing
        End Try

        Cursor.Current = Cursors.WaitCursor

        Dim nextLine = String.Empty
        Dim readLinesIndex As Integer
        Dim readLines() As String = Nothing

        Do
            Try
                ' ReadLine yields Nothing at end of file, and that Nothing is still stored below
                ' before the loop test stops the loop. The array therefore always ends with one
                ' Nothing entry, which is why ImportDataAiken skips Nothing entries. ReDim
                ' Preserve copies the array on every line, growing it by one element each time.
                nextLine = inputStream.ReadLine
                'if end of file, nextLine = Nothing

                ReDim Preserve readLines(readLinesIndex)
                readLines(readLinesIndex) = nextLine

                readLinesIndex += 1
            Catch ex As System.IO.IOException
                ' do nothing
            Catch ex As OutOfMemoryException
                ' do nothing
            End Try
        Loop While Not nextLine Is Nothing

        inputStream.Close()

        If readLines Is Nothing Then
            Utilities.ShowWarningMessage("File has no readable data.")
            Exit Sub
        End If

        ImportDataAiken(readLines)
    End Sub

    ''' <summary>
    ''' Parses Aiken text in two passes. The first pass is a state machine over trimmed nonblank
    ''' lines, driven by four flags. isFirstQuestionLine searches for the first real question.
    ''' readingFirstQuestionLine collects lettered choices until the ANSWER: line. saveItem makes
    ''' the next line close the finished item and start a new one. readingTitleLine2 makes the next
    ''' line replace the question text. The second pass turns each collected ImportItem with at
    ''' least one answer into a multiple-choice or true-false TestItem. Nothing reaches TestItems
    ''' before the first pass ends.
    ''' </summary>
    Private Sub ImportDataAiken(ByVal readLines() As String)
        Dim myItem As TestItem = Nothing
        Dim saveItem As Boolean
        Dim isFirstQuestionLine As Boolean = True
        Dim readingFirstQuestionLine As Boolean
        Dim readingTitleLine2 As Boolean
        Dim myAnswer As ImportItemAnswer
        Dim myImportItem = New ImportItem
        Dim myImportItems = New MyCollections.TCollection(Of ImportItem)
        Dim line = String.Empty
        Dim testLine = String.Empty
        Dim tooManyChoices As Boolean
        Dim answerString = String.Empty
        Dim isMultipleChoice As Boolean
        Dim defaultCorrectAnswer = String.Empty

        ' build a list of all the Import Items in the file
        ' loop through each line
        For lineIndex = 0 To readLines.Length - 1
            If readLines(lineIndex) Is Nothing Then
                ' do nothing
                Continue For
            End If
            line = readLines(lineIndex).Trim
            If line = String.Empty Then
                ' do nothing
                Continue For
            End If

            ' Set when a line inside a question was neither a choice nor ANSWER:. The line after
            ' it becomes the current item's question text, with numbering stripped, and choice
            ' collection continues.
            If readingTitleLine2 Then
                readingTitleLine2 = False
                myImportItem.Question = StripAikenQuestionNumbering(line)

                readingFirstQuestionLine = True
            ElseIf saveItem Then
                ' saveItem was set by the previous ANSWER: line, so the first nonblank line after
                ' it closes the finished item, adds it to myImportItems and becomes the question
                ' of a new item.
                saveItem = False
                myImportItems.Add(myImportItem)
                myImportItem = New ImportItem
                myImportItem.Question = StripAikenQuestionNumbering(line)
                readingFirstQuestionLine = True
            ElseIf isFirstQuestionLine Then
                ' test to see if Part 2 is a label (ie BITE) or part of the question
                ' test how many lines are to the next answer 
                For myIndex = lineIndex + 1 To readLines.Length - 1
                    ' Looks ahead from the current line to the next nonblank line. If that line
                    ' starts with ANSWER: or a lettered choice, the current line is taken as the
                    ' first question. Otherwise the current line is dropped as a heading and
                    ' isFirstQuestionLine stays set, so the next line is tested the same way.
                    ' Example: 'Quiz 1', '1. What is 2+2?', 'A. 4' drops 'Quiz 1' and starts the
                    ' item at '1. What is 2+2?'.
                    If readLines(myIndex) Is Nothing Then
                        ' do nothing
                        Continue For
                    End If
                    ' are we at the next answer yet?
                    testLine = readLines(myIndex).Trim
                    If testLine = String.Empty Then
                        ' do nothing
                        Continue For
                    End If
                    If readLines(myIndex).ToUpper.StartsWith("ANSWER:", True, System.Globalization.CultureInfo.InvariantCulture) OrElse GetAnswerLetterLength(readLines(myIndex)) > 0 Then
                        isMultipleChoice = True
                    Else
                        isMultipleChoice = False
                    End If
                    Exit For
                Next
                ' Only a confirmed first question clears isFirstQuestionLine; every later question
                ' is started by the saveItem branch instead.
                If isMultipleChoice Then
                    isFirstQuestionLine = False
                    myImportItem = New ImportItem
                    myImportItem.Question = StripAikenQuestionNumbering(line)
                    readingFirstQuestionLine = True
                End If
            ElseIf readingFirstQuestionLine Then
                ' handle Answer line
                If line.ToUpper.StartsWith("ANSWER:", True, System.Globalization.CultureInfo.InvariantCulture) Then
                    readingFirstQuestionLine = False
                    saveItem = True
                    ' The answer starts as the text after 'ANSWER:'. A single letter such as 'C'
                    ' is kept as a choice letter. Longer text is either TRUE/FALSE or an essay
                    ' answer, and both are handled below.
                    answerString = GetAnswer(line)
                    defaultCorrectAnswer = answerString
                    ' determine answer type
                    If answerString.Length > 1 Then
                        ' A word answer of TRUE or FALSE, in any case, appends the choices True
                        ' and False. It then rewrites the answer to their letters, A for True and
                        ' B for False, matching the order just added. Example: 'ANSWER: false'
                        ' with no choice lines gives the answers True and False and CorrectAnswer
                        ' 'B'.
                        If answerString.ToUpper = "TRUE" OrElse answerString.ToUpper = "FALSE" Then
                            myAnswer = New ImportItemAnswer
                            myAnswer.Text = "True"
                            myImportItem.Answers.Add(myAnswer)
                            myAnswer = New ImportItemAnswer
                            myAnswer.Text = "False"
                            myImportItem.Answers.Add(myAnswer)

                            If answerString.ToUpper = "TRUE" Then answerString = "A"
                            If answerString.ToUpper = "FALSE" Then answerString = "B"
                        Else
                            ' essay
                            myImportItem.MyType = "Essay"
                            ' Any other answer longer than one character marks the item Essay and
                            ' stores that text as its only added answer. The second pass has no
                            ' Essay case, so these items are gathered but never added to
                            ' TestItems.
                            myAnswer = New ImportItemAnswer
                            myAnswer.Text = answerString
                            myImportItem.Answers.Add(myAnswer)
                        End If
                    End If
                    myImportItem.CorrectAnswer = answerString
                    ' check to see if this is really a True/False question
                    If myImportItem.Answers.Count = 2 Then
                        ' Two answers whose first text is TRUE or FALSE make the item true-false.
                        ' The answers may come from lettered choice lines ('A. True', 'B. False'
                        ' with 'ANSWER: A') or from the TRUE/FALSE branch above.
                        If myImportItem.Answers(0).Text.ToUpper = "TRUE" OrElse myImportItem.Answers(0).Text.ToUpper = "FALSE" Then
                            'handle true false question
                            myImportItem.MyType = "TRUEFALSE"
                        End If
                    End If
                Else
                    ' continue populating import item question
                    Dim letterLength = GetAnswerLetterLength(line)
                    ' A line with an answer letter prefix becomes a choice, with the prefix and
                    ' surrounding spaces removed; for example '[B] Lyon' gives 'Lyon'. A line
                    ' without a prefix sets readingTitleLine2 and is not stored itself.
                    If letterLength > 0 Then
                        myAnswer = New ImportItemAnswer
                        myAnswer.Text = line.Substring(letterLength).Trim
                        myImportItem.Answers.Add(myAnswer)
                        ' check if too many choices
                        If myImportItem.Answers.Count > 26 Then
                            ' A 27th choice stops parsing. Because TestItems is only filled after
                            ' the loop, the whole file is rejected with a warning and nothing is
                            ' imported.
                            tooManyChoices = True
                            Exit For
                        End If
                    Else
                        ' reading a stem
                        readingTitleLine2 = True
                    End If
                End If
            Else
            End If
        Next

        ' The last item has no following line to trigger saveItem, so it is added here. An initial
        ' ImportItem that never received answers is filtered out by the answer count check below.
        If Not tooManyChoices Then
            myImportItems.Add(myImportItem)
            ' now process the list of Import Items
            For index = 0 To myImportItems.Count - 1
                myImportItem = myImportItems(index)
                ' make sure we have text for answers
                If myImportItem.Answers.Count > 0 Then
                    ' The type decides the builder. An empty MyType means multiple choice and
                    ' TRUEFALSE means true-false. True-false items are built only when
                    ' MyGlobalVariables.Starter is False, and any other type is skipped.
                    Select Case myImportItem.MyType.ToUpper
                        Case String.Empty
                            ' multiple choice
                            myItem = GetAikenMultipleChoice(myImportItem)
                            myItem.Notes = myImportItem.Info
                            Me.TestItems.Add(myItem)
                        Case "TRUEFALSE"
                            ' true-false question
                            If Not MyGlobalVariables.Starter Then
                                myItem = GetAikenTrueFalse(myImportItem)
                                myItem.Notes = myImportItem.Info
                                Me.TestItems.Add(myItem)
                            End If
                    End Select
                End If
            Next
        Else
            Utilities.ShowWarningMessage("Cannot import the data. The data may not be in correct Aiken format.")
        End If

    End Sub

    ''' <summary>
    ''' 'ANSWER:' is seven characters long, so Substring(7) keeps everything after the colon;
    ''' 'Answer: true' returns 'true'. Callers only pass lines that start with 'ANSWER:', so the
    ''' line always has at least seven characters, and a bare 'ANSWER:' returns an empty string.
    ''' </summary>
    Private Function GetAnswer(line As String) As String
        Dim answer = String.Empty
        'ANSWER:   C 
        answer = line.Substring(7).Trim
        Return answer
    End Function

    ''' <summary>
    ''' Returns how many characters of choice prefix start the line. A bracketed letter such as
    ''' '[c]' gives 3, a letter and period such as 'b.' gives 2, and anything else gives 0.
    ''' Upper-casing makes both forms case-insensitive. Lines of three characters or fewer always
    ''' return 0, so 'A. x' gives 2 but 'A.x' gives 0. Callers use the result as a Substring start
    ''' to drop the prefix.
    ''' </summary>
    Private Function GetAnswerLetterLength(ByVal line As String) As Integer
        If line.Length > 3 Then
            Select Case line.Substring(0, 3).ToUpper
                Case "[A]"
                    Return "[A]".Length
                Case "[B]"
                    Return "[B]".Length
                Case "[C]"
                    Return "[C]".Length
                Case "[D]"
                    Return "[D]".Length
                Case "[E]"
                    Return "[E]".Length
                Case "[F]"
                    Return "[F]".Length
                Case "[G]"
                    Return "[G]".Length
                Case "[H]"
                    Return "[H]".Length
                Case "[I]"
                    Return "[I]".Length
                Case "[J]"
                    Return "[J]".Length
                Case "[K]"
                    Return "[K]".Length
                Case "[L]"
                    Return "[L]".Length
                Case "[M]"
                    Return "[M]".Length
                Case "[N]"
                    Return "[N]".Length
                Case "[O]"
                    Return "[O]".Length
                Case "[P]"
                    Return "[P]".Length
                Case "[Q]"
                    Return "[Q]".Length
                Case "[R]"
                    Return "[R]".Length
                Case "[S]"
                    Return "[S]".Length
                Case "[T]"
                    Return "[T]".Length
                Case "[U]"
                    Return "[U]".Length
                Case "[V]"
                    Return "[V]".Length
                Case "[W]"
                    Return "[W]".Length
                Case "[X]"
                    Return "[X]".Length
                Case "[Y]"
                    Return "[Y]".Length
                Case "[Z]"
                    Return "[Z]".Length
                Case Else
                    ' do nothing
            End Select

            ' Reached only when the bracket form did not match. The first two characters are then
            ' compared against a letter followed by a period.
            Select Case line.Substring(0, 2).ToUpper
                Case "A."
                    Return "A.".Length
                Case "B."
                    Return "B.".Length
                Case "C."
                    Return "C.".Length
                Case "D."
                    Return "D.".Length
                Case "E."
                    Return "E.".Length
                Case "F."
                    Return "F.".Length
                Case "G."
                    Return "G.".Length
                Case "H."
                    Return "H.".Length
                Case "I."
                    Return "I.".Length
                Case "J."
                    Return "J.".Length
                Case "K."
                    Return "K.".Length
                Case "L."
                    Return "L.".Length
                Case "M."
                    Return "M.".Length
                Case "N."
                    Return "N.".Length
                Case "O."
                    Return "O.".Length
                Case "P."
                    Return "P.".Length
                Case "Q."
                    Return "Q.".Length
                Case "R."
                    Return "R.".Length
                Case "S."
                    Return "S.".Length
                Case "T."
                    Return "T.".Length
                Case "U."
                    Return "U.".Length
                Case "V."
                    Return "V.".Length
                Case "W."
                    Return "W.".Length
                Case "X."
                    Return "X.".Length
                Case "Y."
                    Return "Y.".Length
                Case "Z."
                    Return "Z.".Length
                Case Else
                    Return 0
            End Select
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Removes a leading question number followed by a period, then trims. It tries '0.' through
    ''' '5000.' against the first five characters and cuts at the first number that matches.
    ''' Example: '12. What is 2+2?' fails for 1, whose second character is '2' rather than '.', and
    ''' matches at 12, giving 'What is 2+2?'. Text of five characters or fewer is only trimmed.
    ''' </summary>
    Private Function StripAikenQuestionNumbering(ByVal question As String) As String
        Dim result = question
        Dim questionNumber = ""

        If question.Length > 5 Then
            For myNumber = 0 To 5000
                questionNumber = myNumber.ToString + "."
                If question.Substring(0, 5).StartsWith(questionNumber) Then
                    Dim myLength = questionNumber.Length
                    result = question.Substring(myLength)
                    Exit For
                End If
            Next
        End If

        Return result.Trim
    End Function

    ''' <summary>
    ''' The question text is converted to RTF for display. Each answer becomes a ChoiceItem in file
    ''' order. The choice whose zero-based position equals StringUtilities.GetNumberForLetter of
    ''' CorrectAnswer is marked SelectedKey, so at most one choice is selected.
    ''' </summary>
    Private Function GetAikenMultipleChoice(ByVal myImportItem As ImportItem) As TestItem
        Dim result As New ItemMultipleChoice
        Dim myChoice As ChoiceItem = Nothing
        result.TextString1 = myImportItem.Question
        result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        Dim myAnswerText = String.Empty
        Dim correctKey = StringUtilities.GetNumberForLetter(myImportItem.CorrectAnswer)
        For answerIndex = 0 To myImportItem.Answers.Count - 1
            myChoice = New ChoiceItem
            myAnswerText = myImportItem.Answers(answerIndex).Text
            If answerIndex = correctKey Then
                myChoice.SelectedKey = True
            End If
            myChoice.TextString = myAnswerText
            myChoice.TextRtf = RichTextUtilities.TextToRtf(myChoice.TextString)
            result.Choices.Add(myChoice)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Built the same way as the multiple-choice item but on an ItemTrueFalse. The answers True and
    ''' False come from the parsed item, and the letter in CorrectAnswer picks the selected one.
    ''' </summary>
    Private Function GetAikenTrueFalse(ByVal myImportItem As ImportItem) As TestItem
        Dim result As New ItemTrueFalse
        Dim myChoice As ChoiceItem = Nothing
        result.TextString1 = myImportItem.Question
        result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        Dim myAnswerText = String.Empty

        Dim correctKey = StringUtilities.GetNumberForLetter(myImportItem.CorrectAnswer)
        ' A new ItemTrueFalse already holds two choices; GetTFItem sets Choices(0) and Choices(1)
        ' right after construction. They are cleared here so the item does not end up with four.
        result.Choices.Clear()

        For answerIndex = 0 To myImportItem.Answers.Count - 1
            myChoice = New ChoiceItem
            myAnswerText = myImportItem.Answers(answerIndex).Text
            If answerIndex = correctKey Then
                myChoice.SelectedKey = True
            End If
            myChoice.TextString = myAnswerText
            myChoice.TextRtf = RichTextUtilities.TextToRtf(myChoice.TextString)
            result.Choices.Add(myChoice)
        Next
        Return result
    End Function

#End Region

#Region " Modified Aiken "

    ''' <summary>
    ''' Same dialog flow as ImportAiken, including saving the chosen folder to the settings, before
    ''' the path is handed to ReadLinesModifiedAiken.
    ''' </summary>
    Private Sub ImportModifiedAiken()
        ' get the text file name from the user
        Dim fileName = String.Empty
        Using openFileDialogBB As New OpenFileDialog
            openFileDialogBB.ValidateNames = True
            openFileDialogBB.InitialDirectory = FileUtilities.AcquireTestsFolder(True)
            openFileDialogBB.Multiselect = False
            openFileDialogBB.Filter = "Text" + " (*.txt)|*.txt"

            ' did user select file and press OK button?
            If openFileDialogBB.ShowDialog = DialogResult.OK Then
                fileName = openFileDialogBB.FileName
                If fileName Is Nothing Then
                    ' do nothing
                    Exit Sub
                End If
                ' save the folder name
                RadFormWorkspace.AppSettings.MyDefaultFolders.TestsFolder = IO.Path.GetDirectoryName(fileName)
            Else
                ' user did not click the OK button
                Exit Sub
            End If
        End Using

        ' test courtesy pause
        Utilities.PauseForEvents(100)
        ReadLinesModifiedAiken(fileName)
    End Sub

    ''' <summary>
    ''' Reads every line into a List, including the final Nothing from ReadLine, and closes the
    ''' stream before parsing. Unlike the array-based readers, it does not switch to the wait
    ''' cursor.
    ''' </summary>
    Private Sub ReadLinesModifiedAiken(ByVal filePath As String)
        Dim inputStream As System.IO.StreamReader = Nothing
        Try
            inputStream = FileUtilities.OpenStreamReader(filePath, True)
            If inputStream Is Nothing Then
                Return
            End If
        Finally
            ' do nothing
        End Try

        Dim nextLine = String.Empty
        Dim readLinesIndex As Integer
        Dim readLines = New List(Of String)

        Do
            Try
                nextLine = inputStream.ReadLine
                'if end of file, nextLine = Nothing

                readLines.Add(nextLine)

                readLinesIndex += 1
            Catch ex As System.IO.IOException
                ' do nothing
            Catch ex As OutOfMemoryException
                ' do nothing
            End Try
        Loop While Not nextLine Is Nothing

        inputStream.Close()

        If readLines Is Nothing Then
            Utilities.ShowWarningMessage("File has no readable data.")
            Exit Sub
        End If

        ImportModifiedAikenData(readLines)
    End Sub

    ''' <summary>
    ''' Parses Modified Aiken text, where blank lines separate questions, in five passes. Pass one
    ''' groups consecutive nonblank trimmed lines. Pass two rejects the file if any group is too
    ''' long. Pass three turns each group into an ImportItem: its first long-enough line is the
    ''' question and every later line is a choice, kept with its letter. Pass four marks true-false
    ''' items, and pass five builds the TestItems.
    ''' </summary>
    Private Sub ImportModifiedAikenData(ByVal readLines As List(Of String))
        Dim myItem As TestItem = Nothing
        Dim myImportItemLines As List(Of String) = Nothing
        Dim myImportItemLinesCollection = New MyCollections.TCollection(Of List(Of String))
        Dim isFirstQuestionLine As Boolean = True
        Dim myImportItem = New ImportItem
        Dim myImportItems = New MyCollections.TCollection(Of ImportItem)
        Dim line = String.Empty
        Dim testLineLength As Integer
        Dim testLine = String.Empty
        Dim tooManyChoices As Boolean

        ' build a list of all the Import Items in the file
        ' loop through each line building list of questions
        For lineIndex = 0 To readLines.Count - 1
            ' check for end of file and process rest of file
            If lineIndex = readLines.Count - 1 Then
                ' The last list entry is the Nothing end-of-file marker, which the check below
                ' skips. The pending group is therefore flushed here, before that skip, or it
                ' would be lost.
                If myImportItemLines IsNot Nothing Then
                    myImportItemLinesCollection.Add(myImportItemLines)
                End If
            End If

            If readLines(lineIndex) Is Nothing Then
                ' do nothing
                Continue For
            End If
            line = readLines(lineIndex)

            ' A blank or whitespace-only line only arms isFirstQuestionLine, so a run of blank
            ' lines still makes a single break. Example: 'Q1 text', 'A. x', '', '', 'Q2 text'
            ' yields two groups.
            If line.Trim = String.Empty Then
                isFirstQuestionLine = True
            Else
                If isFirstQuestionLine Then
                    isFirstQuestionLine = False
                    If myImportItemLines IsNot Nothing Then
                        ' we have an existing question, lets save it to the collection
                        myImportItemLinesCollection.Add(myImportItemLines)
                    End If
                    ' start a new item/question collection
                    myImportItemLines = New List(Of String)
                    myImportItemLines.Add(line.Trim)
                Else
                    myImportItemLines.Add(line.Trim)
                End If
            End If
        Next

        ' check for more than 26 choices
        For Each myImportItemLines In myImportItemLinesCollection
            ' Any group longer than 29 lines (26 + 3) rejects the whole file with the warning
            ' below, and no group is imported.
            If myImportItemLines.Count > 26 + 3 Then
                tooManyChoices = True
            End If
        Next

        If Not tooManyChoices Then
            For Each myImportItemLines In myImportItemLinesCollection
                myImportItem = New ImportItem
                ' isFirstLine stays False until the question is found. Lines of fewer than six
                ' characters before it, such as a 'Q1' label, are skipped, and the first longer
                ' line becomes the question with its numbering stripped. Every later line, however
                ' short, is stored as a choice.
                Dim isFirstLine As Boolean = False
                ' loop through lines processing each question
                For index = 0 To myImportItemLines.Count - 1
                    ' get the next line
                    line = myImportItemLines(index)
                    ' determine if first line is a header/label line
                    If Not isFirstLine Then
                        ' check that line has some content (more than 5 characters)
                        If line.Length < 6 Then
                            ' do nothing
                            Continue For
                        Else
                            ' handle question line, if line length > 5
                            myImportItem.Question = StripAikenQuestionNumbering(line)
                            ' we are ready to start importing answers
                            isFirstLine = True
                        End If
                    Else
                        ' handle answer line
                        Dim myAnswer As ImportItemAnswer
                        myAnswer = New ImportItemAnswer
                        ' Choice text keeps its letter and any leading "*" until the choice is
                        ' made, where both are removed.
                        myAnswer.Text = line.Trim
                        myImportItem.Answers.Add(myAnswer)
                        ' check if too many choices
                        If myImportItem.Answers.Count >= 25 Then
                            ' do nothing
                            Continue For
                        End If
                    End If
                Next
                myImportItems.Add(myImportItem)
            Next

            For Each myImportItem In myImportItems
                ' insert first two lines for true-false questions
                If myImportItem.Answers.Count = 2 Then
                    ' A two-choice item is true-false only when its first choice reads 'A. TRUE'
                    ' or 'A. FALSE', in any case and optionally with a leading '*'. So 'a. true'
                    ' qualifies but 'A.True' does not.
                    Select Case myImportItem.Answers(0).Text.ToUpper
                        Case "A. TRUE", "*A. TRUE", "A. FALSE", "*A. FALSE"
                            myImportItem.MyType = "TRUEFALSE"
                        Case Else
                            ' process as regular question
                    End Select
                End If
            Next


            ' process the list of Import Items 
            For Each myImportItem In myImportItems
                If myImportItem.Answers.Count > 0 Then
                    ' determine question type and process accordingly
                    Select Case myImportItem.MyType.ToUpper
                        Case String.Empty
                            ' multiple choice
                            myItem = GetModifiedAikenMultipleChoice(myImportItem)
                            myItem.Notes = myImportItem.Info
                            Me.TestItems.Add(myItem)
                        Case "TRUEFALSE"
                            ' true-false question
                            If Not MyGlobalVariables.Starter Then
                                myItem = GetModifiedAikenTrueFalse(myImportItem)
                                myItem.Notes = myImportItem.Info
                                Me.TestItems.Add(myItem)
                            End If
                    End Select
                End If
            Next

        Else
            Utilities.ShowWarningMessage("Cannot import the data. The data may not be in correct Aiken format.")
        End If

    End Sub

    ''' <summary>
    ''' If CorrectAnswer is non-empty, the choice at the position given by GetNumberForLetter is
    ''' selected. Otherwise every choice starting with '*' is selected and loses the '*', so several
    ''' choices can be selected. Either way the letter prefix is removed afterwards.
    ''' </summary>
    Private Function GetModifiedAikenMultipleChoice(ByVal myImportItem As ImportItem) As TestItem
        Dim result As New ItemMultipleChoice
        Dim myChoice As ChoiceItem = Nothing
        result.TextString1 = myImportItem.Question
        result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        Dim myAnswerText = String.Empty
        Dim previouslyMarkedCorrect As Boolean
        If myImportItem.CorrectAnswer.Length > 0 Then previouslyMarkedCorrect = True
        Dim correctKey = StringUtilities.GetNumberForLetter(myImportItem.CorrectAnswer)

        For answerIndex = 0 To myImportItem.Answers.Count - 1
            myChoice = New ChoiceItem
            myAnswerText = myImportItem.Answers(answerIndex).Text
            If Not previouslyMarkedCorrect Then
                ' Choices come from nonblank lines, so a first character always exists. "*B. Rome"
                ' becomes the selected choice "Rome".
                If myAnswerText.Substring(0, 1) = "*" Then
                    myChoice.SelectedKey = True
                    ' remove indicator character in answer string
                    myAnswerText = myAnswerText.Substring(1)
                End If
            Else
                ' choose the correct answer based upon answer list ordering
                ' A. B. C. D. etc.
                If answerIndex = correctKey Then
                    myChoice.SelectedKey = True
                End If
            End If
            ' GetAnswerLetterLength gives the prefix length to skip: '[C] Lyon' gives 3 and leaves
            ' 'Lyon'. A bare 'C.' has only two characters, so it gets 0 and stays 'C.'.
            myAnswerText = myAnswerText.Substring(GetAnswerLetterLength(myAnswerText)).Trim
            myChoice.TextString = myAnswerText
            myChoice.TextRtf = RichTextUtilities.TextToRtf(myChoice.TextString)
            result.Choices.Add(myChoice)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Mirrors GetModifiedAikenMultipleChoice on an ItemTrueFalse, using the same
    ''' asterisk-or-letter rule to pick the selected choice.
    ''' </summary>
    Private Function GetModifiedAikenTrueFalse(ByVal myImportItem As ImportItem) As TestItem
        Dim result As New ItemTrueFalse
        Dim myChoice As ChoiceItem = Nothing
        result.TextString1 = myImportItem.Question
        result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        Dim myAnswerText = String.Empty
        Dim previouslyMarkedCorrect As Boolean
        If myImportItem.CorrectAnswer.Length > 0 Then previouslyMarkedCorrect = True
        Dim correctKey = StringUtilities.GetNumberForLetter(myImportItem.CorrectAnswer)
        ' Removes the two choices that a new ItemTrueFalse starts with, so only the file's two
        ' choices remain.
        result.Choices.Clear()

        For answerIndex = 0 To myImportItem.Answers.Count - 1
            myChoice = New ChoiceItem
            myAnswerText = myImportItem.Answers(answerIndex).Text
            If Not previouslyMarkedCorrect Then
                If myAnswerText.Substring(0, 1) = "*" Then
                    myChoice.SelectedKey = True
                    ' remove indicator character in answer string
                    myAnswerText = myAnswerText.Substring(1)
                End If
            Else
                ' choose the correct answer based upon answer list ordering
                ' A. B. C. D. etc.
                If answerIndex = correctKey Then
                    myChoice.SelectedKey = True
                End If
            End If
            myAnswerText = myAnswerText.Substring(GetAnswerLetterLength(myAnswerText)).Trim
            myChoice.TextString = myAnswerText
            myChoice.TextRtf = RichTextUtilities.TextToRtf(myChoice.TextString)
            result.Choices.Add(myChoice)
        Next
        Return result
    End Function


#End Region

#Region " Import Delimited Multiple-Choice "

    Private Sub ImportDelimitedMC()
        ' get the text file name from the user
        Dim fileName = String.Empty

        Dim myResult As DialogResult

        ' The wizard does its own file handling and parsing; this form only passes in the text
        ' direction and collects the result.
        Using myForm As New FormImportWizard
            myForm.IsRightToLeft = Me.IsRightToLeft
            myResult = myForm.ShowDialog
            If myResult = Windows.Forms.DialogResult.OK Then
                ' On OK, TestItems is replaced rather than appended to, using the Clone of the
                ' wizard's collection. Any other dialog result leaves TestItems unchanged.
                Me.TestItems = CType(myForm.TestItems.Clone, TestItemCollection)
            End If
        End Using

    End Sub

#End Region

#Region " Import Blackboard Delimited "

    ''' <summary>
    ''' Same dialog flow as the Aiken importers, except that the chosen folder is not stored back
    ''' into the settings.
    ''' </summary>
    Private Sub ImportDelimitedBlackboard()
        ' get the text file name from the user
        Dim fileName = String.Empty
        Using openFileDialogBB As New OpenFileDialog
            openFileDialogBB.ValidateNames = True
            openFileDialogBB.InitialDirectory = FileUtilities.AcquireTestsFolder(True)
            openFileDialogBB.Multiselect = False
            openFileDialogBB.Filter = "Text" + " (*.txt)|*.txt"

            ' did user select file and press OK button?
            If openFileDialogBB.ShowDialog = DialogResult.OK Then
                fileName = openFileDialogBB.FileName
                If fileName Is Nothing Then
                    ' do nothing
                    Exit Sub
                End If
            Else
                ' user did not click the OK button
                Exit Sub
            End If
        End Using

        ' test courtesy pause
        Utilities.PauseForEvents(100)
        ImportDataDelimitedBlackboard(fileName)
    End Sub

    ''' <summary>
    ''' Reads the file, keeping only lines that are not empty. Each line is then split on tabs and
    ''' dispatched on its first field. Unknown type codes are skipped silently, and the warning
    ''' appears only if TestItems is still empty at the end.
    ''' </summary>
    Private Sub ImportDataDelimitedBlackboard(ByVal filePath As String)
        Dim inputStream As System.IO.StreamReader = Nothing
        Try
            inputStream = FileUtilities.OpenStreamReader(filePath, True)
            If inputStream Is Nothing Then
                Return
            End If
        Finally
            ' do nothing
        End Try

        Cursor.Current = Cursors.WaitCursor

        Dim nextLine = String.Empty
        Dim readLinesIndex As Integer
        Dim readLines() As String = Nothing

        Do
            Try
                nextLine = inputStream.ReadLine
                'if end of file, nextLine = Nothing
                If nextLine <> String.Empty Then
                    ' In Visual Basic a Nothing string compares equal to String.Empty, so the test
                    ' above drops both empty lines and the end-of-file Nothing. readLines
                    ' therefore holds only non-empty lines and stays Nothing for a file without
                    ' any, which triggers the warning below. Lines made only of spaces or tabs are
                    ' kept.
                    ReDim Preserve readLines(readLinesIndex)
                    readLines(readLinesIndex) = nextLine

                    readLinesIndex += 1
                End If
            Catch ex As System.IO.IOException
                ' do nothing
            Catch ex As OutOfMemoryException
                ' do nothing
            End Try
        Loop While Not nextLine Is Nothing

        inputStream.Close()

        If readLines Is Nothing Then
            Utilities.ShowWarningMessage("File has no readable data.")
            Exit Sub
        End If

        Dim myItem As TestItem = Nothing
        Dim tabString = String.Empty
        tabString = ChrW(9)

        For index = 0 To readLines.Length - 1
            ' Split always returns at least one element, so splitout(0) exists. A line with no tab
            ' gives a single field, which matches no type and is skipped.
            Dim splitout() As String = Split(readLines(index), tabString)
            If splitout.Length > 0 Then

                ' The first field is upper-cased, so 'mc', 'Mc' and 'MC' all select the
                ' multiple-choice builder.
                Select Case splitout(0).ToUpper 'case does not matter
                    Case "MC"         ' multiple choice
                        myItem = GetMCItem(splitout)
                        Me.TestItems.Add(myItem)

                    Case "TF"         ' true false
                        myItem = GetTFItem(splitout)
                        Me.TestItems.Add(myItem)

                    Case "SR"         ' short answers
                        myItem = GetSRItem(splitout)
                        Me.TestItems.Add(myItem)

                    Case "ESS"        ' long answers
                        myItem = GetESSItem(splitout)
                        Me.TestItems.Add(myItem)

                    Case "ORD"        ' ordering
                        myItem = GetORDItem(splitout)
                        Me.TestItems.Add(myItem)

                    Case "MAT"        ' matching
                        myItem = GetMATItem(splitout)
                        Me.TestItems.Add(myItem)

                    Case "LST"        ' list
                        myItem = GetLSTItem(splitout)
                        Me.TestItems.Add(myItem)


                        ' new Blackboard types
                    Case "MA"        ' multiple answers
                        myItem = GetMAItem(splitout)
                        Me.TestItems.Add(myItem)


                    Case "FIB"       ' fill in blank simple
                        myItem = GetFIBItem(splitout)
                        Me.TestItems.Add(myItem)

                    Case "FIB_PLUS"  ' fill in blank including all answers
                        myItem = GetFIBPlusItem(splitout)
                        Me.TestItems.Add(myItem)

                End Select

            End If
        Next
        ' This checks the total count. If TestItems already held items from an earlier import on
        ' this form, a file that yields nothing shows no warning.
        If Me.TestItems.Count = 0 Then
            ' display error message
            Utilities.ShowWarningMessage("Cannot import the data. The data may not be in correct Blackboard LMS delimited format.")
        End If
    End Sub

    ''' <summary>
    ''' Field 1 is the question. From field 2 on, fields alternate between choice text and a flag,
    ''' and a choice is added only when its flag is read, so a final choice without a flag is
    ''' dropped. Only fields 2 to 25 are read, giving at most 12 choices. Empty fields are passed
    ''' over without advancing the alternation. Example: 'MC', 'Capital?', 'Paris', 'correct',
    ''' 'Rome', 'incorrect' gives Paris selected and Rome not.
    ''' </summary>
    Private Function GetMCItem(ByVal splitout() As String) As TestItem
        Dim result As New ItemMultipleChoice
        Dim myChoice As ChoiceItem = Nothing

        If splitout.Length > 1 Then
            result.TextString1 = splitout(1)
            result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        End If
        ' split even numbers is question type and odd numbers are Choices
        Dim isChoice As Boolean = True
        For index = 2 To splitout.Length - 1
            ' skip empty Choices
            If splitout(index) <> String.Empty Then
                ' create up to 25 answers
                If index < 26 Then
                    ' odd numbers are Choices
                    If isChoice Then
                        myChoice = New ChoiceItem
                        myChoice.TextString = splitout(index)
                        myChoice.TextRtf = RichTextUtilities.TextToRtf(myChoice.TextString)
                        isChoice = False
                    Else
                        ' even numbers are flags
                        ' default value is false
                        ' set to correct if user file default is true
                        ' else leave as default
                        If splitout(index).ToUpper = "CORRECT" Then myChoice.SelectedKey = True
                        ' 'correct' in any case selects the choice. Any other flag leaves
                        ' SelectedKey at the value a new ChoiceItem has.
                        result.Choices.Add(myChoice)
                        ' set to default to create new answer and question
                        isChoice = True
                    End If
                End If
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Same field layout as GetMCItem, but empty fields are not skipped, so an empty statement text
    ''' or flag still takes its place in the alternation. Fields 2 to 25 give at most 12 statements.
    ''' </summary>
    Private Function GetMAItem(ByVal splitout() As String) As TestItem
        Dim result As New ItemStatements
        Dim statement As StatementItem = Nothing

        If splitout.Length > 1 Then
            result.TextString1 = splitout(1)
            result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        End If
        ' split even numbers is question type and odd numbers are Choices
        Dim isStatementText As Boolean = True
        For index = 2 To splitout.Length - 1
            ' don't skip empty statements?
            ' create up to 25 answers
            If index < 26 Then
                ' odd numbers are statement text
                If isStatementText Then
                    statement = New StatementItem
                    ' handle case where answer is Nothing
                    statement.TextString = splitout(index)
                    ' convert to RTF after because adding text appends \r\n
                    statement.TextRtf = RichTextUtilities.TextToRtf(statement.TextString)
                    isStatementText = False
                Else
                    ' even numbers are IsTrue/isFalse
                    ' default value is False
                    ' set to true if user file value is "correct"
                    ' else leave as default value "false"
                    If splitout(index).ToUpper = "CORRECT" Then
                        ' Only the flag 'correct', in any case, makes the statement true; every
                        ' other flag, including an empty one, makes it false.
                        statement.IsFalse = False
                    Else
                        statement.IsFalse = True
                    End If
                    result.StatementItems.Add(statement)
                    ' set to default to create new answer and question
                    isStatementText = True
                End If
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Every field from 2 to 25 is taken in file order as a list entry. Each is paired with an
    ''' order entry holding its one-based position. Example: 'ORD', 'Sort', 'one', 'two', 'three'
    ''' gives the list entries one, two, three with order entries 1, 2, 3. Randomize is called only
    ''' after both lists are complete.
    ''' </summary>
    Private Function GetORDItem(ByVal splitout() As String) As TestItem
        Dim result As New ItemOrder
        Dim myOrderItem As ChoiceItem = Nothing
        Dim myListItem As ChoiceItem = Nothing
        If splitout.Length > 1 Then
            result.TextString1 = splitout(1)
            result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        End If
        ' only even numbers are answer's
        Dim answerIndex As Integer
        For index = 2 To splitout.Length - 1
            ' skip empty answer's
            ' create up to 25 answers
            If index < 26 Then
                answerIndex += 1
                myOrderItem = New ChoiceItem
                ' answerIndex is an Integer assigned to a String property, so Visual Basic
                ' converts it implicitly and 1 becomes '1'.
                myOrderItem.TextString = answerIndex
                myListItem = New ChoiceItem
                myListItem.TextString = splitout(index)
                myListItem.TextRtf = RichTextUtilities.TextToRtf(myListItem.TextString)

                result.OrderItems.Add(myOrderItem)
                result.ListItems.Add(myListItem)
            End If
        Next

        ' randomize list
        result.Randomize()

        Return result
    End Function

    ''' <summary>
    ''' Fields 2 to 25 each become one list entry, in file order and without a flag.
    ''' </summary>
    Private Function GetLSTItem(ByVal splitout() As String) As TestItem
        Dim result As New ItemList
        Dim myListItem As ChoiceItem = Nothing
        If splitout.Length > 1 Then
            result.TextString1 = splitout(1)
            result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        End If
        ' only even numbers are answer's
        For index = 2 To splitout.Length - 1
            ' skip empty answer's
            ' create up to 25 answers
            If index < 26 Then
                myListItem = New ChoiceItem
                myListItem.TextString = splitout(index)
                myListItem.TextRtf = RichTextUtilities.TextToRtf(myListItem.TextString)
                result.ListItems.Add(myListItem)
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Fields from 2 alternate between a left and a right entry, and each left entry adds a
    ''' MatchIndex numbered from 1 in left-column order. A blank field where a left entry is due
    ''' switches to label mode, and that blank and the next field are both consumed without creating
    ''' entries. Example: 'cat', 'meow', '', 'x', 'dog', 'woof' gives the pairs cat/meow (1) and
    ''' dog/woof (2), and 'x' is dropped. Only fields 2 to 25 are read.
    ''' </summary>
    Private Function GetMATItem(ByVal splitout() As String) As TestItem
        Dim result As New ItemMatching
        Dim myLeftItem As LeftMatchItem = Nothing
        Dim myRightItem As RightMatchItem = Nothing
        Dim myMatchIndex As MatchIndex = Nothing
        If splitout.Length > 1 Then
            result.TextString1 = splitout(1)
            result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        End If
        ' initial value for processing left column
        Dim isLeftColumn As Boolean = True
        Dim isRightColumnLabel As Boolean
        Dim leftMatchIndex As Integer

        ' loop through two or four lines at a time
        ' loop through one then two lines until reads blank line x 2
        For index = 2 To splitout.Length - 1
            ' are looking at left column?
            If index < 26 Then
                ' then skip empty answer's
                If isLeftColumn Then
                    If splitout(index).Trim = String.Empty Then
                        isRightColumnLabel = True
                        isLeftColumn = False
                    Else
                        myLeftItem = New LeftMatchItem
                        myLeftItem.TextString = splitout(index)
                        myLeftItem.TextRtf = RichTextUtilities.TextToRtf(myLeftItem.TextString)
                        result.LeftMatchItems.Add(myLeftItem)
                        leftMatchIndex += 1
                        myMatchIndex = New MatchIndex
                        myMatchIndex.Index = leftMatchIndex
                        result.MatchIndexes.Add(myMatchIndex)
                        isLeftColumn = False
                    End If
                    ' right column
                Else
                    ' are we are reading right column label or blank line?
                    If isRightColumnLabel Then
                        isRightColumnLabel = False
                        isLeftColumn = True
                    Else
                        myRightItem = New RightMatchItem
                        If splitout(index).Trim = String.Empty Then
                            ' A blank right-hand field is stored as '?', so the left entry read
                            ' before it still has a partner.
                            myRightItem.TextString = "?"
                        Else
                            myRightItem.TextString = splitout(index)
                        End If
                        myRightItem.TextRtf = RichTextUtilities.TextToRtf(myRightItem.TextString)
                        result.RightMatchItems.Add(myRightItem)
                        isLeftColumn = True
                    End If
                End If
            End If
        Next

        ' Called after all left, right and MatchIndex entries exist, so Randomize sees the
        ' complete set of pairs.
        result.Randomize()

        Return result
    End Function

    ''' <summary>
    ''' Uses the two choices a new ItemTrueFalse already has. 'TRUE' in any case selects the first;
    ''' any other value selects the second. With no field 2, the choices stay as constructed.
    ''' </summary>
    Private Function GetTFItem(ByVal splitout() As String) As TestItem
        Dim result As New ItemTrueFalse
        If splitout.Length > 1 Then
            result.TextString1 = splitout(1)
            result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        End If
        If splitout.Length > 2 Then
            If splitout(2).ToUpper = "TRUE" Then ' set to correct
                result.Choices(0).SelectedKey = True
                result.Choices(1).SelectedKey = False
            Else ' set to incorrect (default)
                result.Choices(0).SelectedKey = False
                result.Choices(1).SelectedKey = True
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Field 1 is the question and field 2, if present, is the model answer; any further fields are
    ''' ignored.
    ''' </summary>
    Private Function GetSRItem(ByVal splitout() As String) As TestItem
        Dim result As New ItemShortAnswer
        If splitout.Length > 1 Then
            result.TextString1 = splitout(1)
            result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        End If
        If splitout.Length > 2 Then
            result.TextString2 = splitout(2)
            result.TextRtf2 = RichTextUtilities.TextToRtf(result.TextString2)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Same two-field layout as GetSRItem, producing an ItemLongAnswer instead.
    ''' </summary>
    Private Function GetESSItem(ByVal splitout() As String) As TestItem
        Dim result As New ItemLongAnswer
        If splitout.Length > 1 Then
            result.TextString1 = splitout(1)
            result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        End If
        If splitout.Length > 2 Then
            result.TextString2 = splitout(2)
            result.TextRtf2 = RichTextUtilities.TextToRtf(result.TextString2)
        End If
        Return result
    End Function

    ''' <summary>
    ''' The question has underscores appended after every ']' before it is converted to RTF. Fields
    ''' from index 2 alternate starting with a skip, so fields 3, 5, 7 and so on become WordItems
    ''' while fields 2, 4 and 6 are passed over. GetFillBlankAnswerText then writes each word into
    ''' the answer RTF, and UpdateFillBlankAnswerColoring gives the answer text its back colour.
    ''' </summary>
    Private Function GetFIBPlusItem(ByVal splitout() As String) As TestItem

        ' Blackboard "FIB_PLUS" delimited file format
        ' Column Index
        ' 0 Question type
        ' 1 Question string
        ' 2 Correct answer
        ' 3 Additional Correct answer (Optional)
        ' 4 Additional Correct answer (Optional)
        ' 5 Additional Correct answer (Optional)

        ' each new correct answer adds one or more index places 

        Dim result As New ItemFillBlank
        Dim word As New WordItem
        Dim isWord As Boolean
        If splitout.Length > 1 Then
            result.TextString1 = splitout(1)
            result.TextString1 = AddFillBlankAnswerLines(result.TextString1)
            result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        End If

        ' get words from split out array
        For index = 2 To splitout.Length - 1
            If isWord Then
                word = New WordItem
                word.WordText = splitout(index)
                word.WordRtf = RichTextUtilities.TextToRtf(word.WordText)
                ' now add the word to the collection of words
                result.Words.Add(word)
                ' now that we have a word, set to false to do next alternate
                isWord = False
            Else
                isWord = True
            End If
        Next
        ' mark up answer text
        result.TextRtf2 = GetFillBlankAnswerText(result.TextRtf1, result.Words)
        ' GetFillBlankAnswerText can remove words that have no matching '[n]' blank in the
        ' question, so result.Words is final only after that call.
        result.TextRtf2 = UpdateFillBlankAnswerColoring(result.TextRtf2)

        Return result
    End Function

    ''' <summary>
    ''' Single-answer form: field 2, if present, is the only word. The same answer-marking and
    ''' colouring steps as in GetFIBPlusItem follow.
    ''' </summary>
    Private Function GetFIBItem(ByVal splitout() As String) As TestItem
        Dim result As New ItemFillBlank
        Dim word As New WordItem
        If splitout.Length > 1 Then
            result.TextString1 = splitout(1)
            result.TextString1 = AddFillBlankAnswerLines(result.TextString1)
            result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        End If

        ' get words from split out array

        If splitout.Length > 2 Then
            word = New WordItem
            word.WordText = splitout(2)
            word.WordRtf = RichTextUtilities.TextToRtf(word.WordText)
            ' now add the word to the collection of words
            result.Words.Add(word)
        End If

        ' mark up answer text
        result.TextRtf2 = GetFillBlankAnswerText(result.TextRtf1, result.Words)
        result.TextRtf2 = UpdateFillBlankAnswerColoring(result.TextRtf2)

        Return result
    End Function

    ''' <summary>
    ''' Same dialog flow as the Aiken importers, except that the folder is not stored in the
    ''' settings; the file then goes to ReadLinesStandardRS.
    ''' </summary>
    Private Sub ImportStandardRS()
        ' get the text file name from the user
        Dim fileName = String.Empty
        Using openFileDialogBB As New OpenFileDialog
            openFileDialogBB.ValidateNames = True
            openFileDialogBB.InitialDirectory = FileUtilities.AcquireTestsFolder(True)
            openFileDialogBB.Multiselect = False
            openFileDialogBB.Filter = "Text" + " (*.txt)|*.txt"

            ' did user select file and press OK button?
            If openFileDialogBB.ShowDialog = DialogResult.OK Then
                fileName = openFileDialogBB.FileName
                If fileName Is Nothing Then
                    ' do nothing
                    Exit Sub
                End If
            Else
                ' user did not click the OK button
                Exit Sub
            End If
        End Using

        ' test courtesy pause
        Utilities.PauseForEvents(100)
        ReadLinesStandardRS(fileName)
    End Sub

    ''' <summary>
    ''' Same array reader as ReadLinesAiken, so the array ends with the Nothing that marked end of
    ''' file, and ImportDataStandardRS skips it.
    ''' </summary>
    Private Sub ReadLinesStandardRS(ByVal filePath As String)
        Dim inputStream As System.IO.StreamReader = Nothing
        Try
            inputStream = FileUtilities.OpenStreamReader(filePath, True)
            If inputStream Is Nothing Then
                Return
            End If
        Finally
            ' do nothing
        End Try

        Cursor.Current = Cursors.WaitCursor

        Dim nextLine = String.Empty
        Dim readLinesIndex As Integer
        Dim readLines() As String = Nothing

        Do
            Try
                nextLine = inputStream.ReadLine
                'if end of file, nextLine = Nothing

                ReDim Preserve readLines(readLinesIndex)
                readLines(readLinesIndex) = nextLine

                readLinesIndex += 1
            Catch ex As System.IO.IOException
                ' do nothing
            Catch ex As OutOfMemoryException
                ' do nothing
            End Try
        Loop While Not nextLine Is Nothing

        inputStream.Close()

        If readLines Is Nothing Then
            Utilities.ShowWarningMessage("File has no readable data.")
            Exit Sub
        End If

        ImportDataStandardRS(readLines)
    End Sub

    ''' <summary>
    ''' Parses the standard text format line by line. A line starting with a digit starts a
    ''' question, and 'Points:' and 'Type:' lines set the points and type. Lines starting 'a.' to
    ''' 'z.', optionally starred, start choices. Other lines containing a colon go to Info, and any
    ''' remaining lines continue the current question or choice. isQuestion and isAnswer track which
    ''' part is open and decide when an item is closed. The collected ImportItems are then
    ''' dispatched on their lower-cased type to the GetStandardRS builders.
    ''' </summary>
    Private Sub ImportDataStandardRS(ByVal readLines() As String)


        Dim item As TestItem = Nothing
        Dim isAnswer As Boolean
        Dim isQuestion As Boolean
        Dim importAnswer As ImportItemAnswer
        Dim currentItem = New ImportItem
        Dim importItems = New MyCollections.TCollection(Of ImportItem)
        Dim line = String.Empty

        ' build a list of all the Import Items in the file
        ' loop through each line
        For index = 0 To readLines.Length - 1
            If readLines(index) Is Nothing Then
                ' do nothing
                Continue For
            End If
            line = readLines(index).Trim
            If line = String.Empty Then
                ' do nothing
                Continue For
            End If

            If isAnswer OrElse isQuestion Then
                ' look for section subtitle or info
                If line.ToLower.StartsWith("points:") OrElse line.ToLower.StartsWith("type:") OrElse IsNumeric(line.Substring(0, 1)) Then
                    ' An item is closed only when a Points:, Type: or numbered line follows its
                    ' choices or its question. Points: and Type: lines therefore belong to the
                    ' question after them.
                    isAnswer = False
                    ' Points: or Type: lines before the first question find nothing open yet, so
                    ' they apply to the initial item instead of closing it.
                    importItems.Add(currentItem)
                    currentItem = New ImportItem

                    '          end answers
                End If

            End If
            If line.ToLower.StartsWith("points:") Then
                Dim points As Integer
                ' The text after the first colon is parsed as an Integer. 'Points: 3' gives 3
                ' because leading spaces are allowed; 'Points: 2.5' or 'Points: x' fails and falls
                ' back to 1.
                If Not Integer.TryParse(line.Substring(line.IndexOf(":") + 1), points) Then
                    points = 1
                End If
                currentItem.Points = points
                isQuestion = False
                ' set the MyType, default to Essay type
            ElseIf line.ToLower.StartsWith("type:") Then
                ' The type code is stored as written after the colon, so 'Type: MT' gives 'MT'.
                ' The dispatch below compares it lower-cased.
                currentItem.MyType = line.Substring(line.IndexOf(":") + 1).Trim
                isQuestion = False
                ' read the question 
            ElseIf IsNumeric(line.Substring(0, 1)) Then
                ' The whole line, number included, becomes the question; StripLeadingNumber
                ' removes the number when the item is built. When the type read so far is FMB,
                ' isAnswer is set as well as isQuestion.
                currentItem.Question = line
                ' set isAnswer if FMB type so I can handle internal numbers
                If currentItem.MyType = "FMB" Then
                    isAnswer = True
                End If
                isQuestion = True
                ' read the answer title
            ElseIf LineStartsWithLetter(line) Then
                ' end adding to Info/Instructions
                importAnswer = New ImportItemAnswer
                ' LineStartsWithLetter is tested before the colon check, so a choice such as 'b.
                ' Time: 5 min' is still a choice. The line is stored with its letter and any '*',
                ' and the builders strip both.
                importAnswer.Text = line
                currentItem.Answers.Add(importAnswer)
                isAnswer = True
                isQuestion = False
            ElseIf LineStartsWithSubTitle(line) Then
                ' add line if line is Info/Instruction
                currentItem.Info += line + vbCrLf
            ElseIf isQuestion Then
                ' read the question line  (may be more than one line)
                currentItem.Question += vbCrLf + vbCrLf
                ' A continuation line is joined to the question after two CRLFs. A continuation
                ' that contains ':' never gets here, because the Info branch above takes it.
                currentItem.Question += line
            ElseIf isAnswer Then
                ' continue reading question (more than one line)
                currentItem.Answers(currentItem.Answers.Count - 1).Text += vbCrLf + vbCrLf
                ' Continuation text goes to the most recent choice, also after two CRLFs.
                currentItem.Answers(currentItem.Answers.Count - 1).Text += line
            Else
                ' after all answers, look for subtitle/Info again
            End If

        Next


        ' add the last item to the collection
        importItems.Add(currentItem)

        ' process the list of Import Items
        For index = 0 To importItems.Count - 1
            ' Dispatch table: an empty type is multiple choice or true-false, 's' is short answer,
            ' 'e' essay, 'ord' ordering, 'mt' matching, 'ma' statements and 'fmb'
            ' fill-in-the-blanks. Items with any other type are dropped.
            currentItem = importItems(index)
            Select Case currentItem.MyType.ToLower
                Case String.Empty
                    ' multiple choice
                    If currentItem.Answers.Count = 2 Then
                        ' An untyped item with exactly two choices, the first of which ends in
                        ' 'true' in any case, becomes true-false. 'a. True' qualifies, and so does
                        ' 'a. Mostly true'.
                        If currentItem.Answers(0).Text.ToLower.EndsWith("true") Then
                            item = GetStandardRSTrueFalse(currentItem)
                        Else
                            item = GetStandardRSMultipleChoice(currentItem)
                        End If
                    Else
                        item = GetStandardRSMultipleChoice(currentItem)
                    End If
                    TestItems.Add(item)
                Case "s"
                    ' short answer
                    item = GetStandardRSShortAnswer(currentItem)
                    TestItems.Add(item)
                Case "e"
                    ' essay
                    item = GetStandardRSLongAnswer(currentItem)
                    TestItems.Add(item)
                Case "ord"
                    ' ordering
                    item = GetStandardRSOrder(currentItem)
                    TestItems.Add(item)
                Case "mt"
                    ' matching
                    item = GetStandardRSMatching(currentItem)
                    TestItems.Add(item)
                Case "ma"
                    ' statements
                    item = GetStandardRSStatements(currentItem)
                    TestItems.Add(item)
                Case "fmb"
                    ' fill-in-the-blanks - enhanced
                    item = GetStandardRSFillBlank(currentItem)
                    TestItems.Add(item)
                Case Else

            End Select
        Next

    End Sub

    ''' <summary>
    ''' Any colon anywhere in the line counts, not only a leading label such as 'Instructions:'.
    ''' </summary>
    Private Function LineStartsWithSubTitle(ByVal line As String) As Boolean
        Dim result As Boolean
        If line.Contains(":") Then result = True
        Return result
    End Function
#Region " GetImportItemInStandardTextFormatType "

    ''' <summary>
    ''' Choices become list entries in file order with their letter stripped, each paired with an
    ''' order entry holding its one-based position as text. Randomize is called once both lists are
    ''' complete. Notes and marks come from the ImportItem's Info and Points.
    ''' </summary>
    Private Function GetStandardRSOrder(ByVal myImportItem As ImportItem) As TestItem
        Dim result As New ItemOrder
        Dim myOrderItem As ChoiceItem = Nothing
        Dim myListItem As ChoiceItem = Nothing

        result.Notes = myImportItem.Info
        result.MarksValue = myImportItem.Points
        result.TextString1 = Me.StripLeadingNumber(myImportItem.Question)
        result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)

        Dim myLine = String.Empty

        For index = 0 To myImportItem.Answers.Count - 1
            myListItem = New ChoiceItem
            myOrderItem = New ChoiceItem
            myOrderItem.TextString = (index + 1).ToString
            myLine = myImportItem.Answers(index).Text
            myListItem.TextString = Me.StripLeadingLetter(myLine)
            myListItem.TextRtf = RichTextUtilities.TextToRtf(myListItem.TextString)
            result.ListItems.Add(myListItem)
            result.OrderItems.Add(myOrderItem)

        Next

        ' randomize the list
        result.Randomize()

        Return result

    End Function

    ''' <summary>
    ''' Each choice holds a pair written as left = right. The letter is stripped, the text is split
    ''' on '=', and the trimmed halves become the left and right entries, with MatchIndex set to the
    ''' one-based choice position. Example: 'a. Paris = France' gives Paris and France with index 1.
    ''' Text after a second '=' is not used, and a choice without '=' leaves the right entry's text
    ''' unset.
    ''' </summary>
    Private Function GetStandardRSMatching(ByVal myImportItem As ImportItem) As TestItem
        Dim result As New ItemMatching
        Dim myLeftItem As LeftMatchItem = Nothing
        Dim myRightItem As RightMatchItem = Nothing
        Dim myMatchIndex As MatchIndex = Nothing
        result.Notes = myImportItem.Info
        result.MarksValue = myImportItem.Points
        result.TextString1 = Me.StripLeadingNumber(myImportItem.Question)
        result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)

        Dim line = String.Empty
        Dim items() As String = Nothing

        For index = 0 To myImportItem.Answers.Count - 1
            myLeftItem = New LeftMatchItem
            myRightItem = New RightMatchItem
            line = myImportItem.Answers(index).Text
            line = Me.StripLeadingLetter(line)
            items = Split(line, "=")
            If items.Length > 0 Then myLeftItem.TextString = items(0).Trim
            myLeftItem.TextRtf = RichTextUtilities.TextToRtf(myLeftItem.TextString)
            If items.Length > 1 Then myRightItem.TextString = items(1).Trim
            myRightItem.TextRtf = RichTextUtilities.TextToRtf(myRightItem.TextString)
            myMatchIndex = New MatchIndex
            myMatchIndex.Index = index + 1
            result.MatchIndexes.Add(myMatchIndex)
            result.LeftMatchItems.Add(myLeftItem)
            result.RightMatchItems.Add(myRightItem)
        Next

        ' randomize the list
        result.Randomize()

        Return result

    End Function

    ''' <summary>
    ''' Each choice starting with '*' is selected and loses the star before its letter is stripped,
    ''' so '*b. Rome' gives the selected choice 'Rome'. Several starred choices are all selected.
    ''' </summary>
    Private Function GetStandardRSMultipleChoice(ByVal myImportItem As ImportItem) As TestItem
        Dim result As New ItemMultipleChoice
        Dim myChoice As ChoiceItem = Nothing
        result.Notes = myImportItem.Info
        result.MarksValue = myImportItem.Points
        result.TextString1 = Me.StripLeadingNumber(myImportItem.Question)
        result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        Dim myAnswerText = String.Empty
        For answerIndex = 0 To myImportItem.Answers.Count - 1
            myChoice = New ChoiceItem
            myAnswerText = myImportItem.Answers(answerIndex).Text
            If myAnswerText.Substring(0, 1) = "*" Then
                myChoice.SelectedKey = True
                ' remove indicator character in answer string
                myAnswerText = myAnswerText.Substring(1)
            End If
            myChoice.TextString = Me.StripLeadingLetter(myAnswerText)
            myChoice.TextRtf = RichTextUtilities.TextToRtf(myChoice.TextString)
            result.Choices.Add(myChoice)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Same star rule as for multiple choice, but a star makes the statement true (IsFalse False)
    ''' and its absence makes it false.
    ''' </summary>
    Private Function GetStandardRSStatements(ByVal myImportItem As ImportItem) As TestItem
        Dim result As New ItemStatements
        Dim statement As StatementItem = Nothing
        result.Notes = myImportItem.Info
        result.MarksValue = myImportItem.Points
        result.TextString1 = Me.StripLeadingNumber(myImportItem.Question)
        result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        Dim myAnswerText = String.Empty
        For answerIndex = 0 To myImportItem.Answers.Count - 1
            statement = New StatementItem
            myAnswerText = myImportItem.Answers(answerIndex).Text
            If myAnswerText.Substring(0, 1) = "*" Then
                statement.IsFalse = False
                ' remove indicator character in answer string
                myAnswerText = myAnswerText.Substring(1)
            Else
                statement.IsFalse = True
            End If
            statement.TextString = Me.StripLeadingLetter(myAnswerText)
            statement.TextRtf = RichTextUtilities.TextToRtf(statement.TextString)
            result.StatementItems.Add(statement)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Clears the two default choices of a new ItemTrueFalse, then adds the file's choices using
    ''' the same star rule as multiple choice.
    ''' </summary>
    Private Function GetStandardRSTrueFalse(ByVal myImportItem As ImportItem) As TestItem
        Dim result As New ItemTrueFalse
        Dim myChoice As ChoiceItem = Nothing
        result.Notes = myImportItem.Info
        result.MarksValue = myImportItem.Points
        result.TextString1 = Me.StripLeadingNumber(myImportItem.Question)
        result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        Dim myAnswerText = String.Empty
        result.Choices.Clear()
        For answerIndex = 0 To myImportItem.Answers.Count - 1
            myChoice = New ChoiceItem
            myAnswerText = myImportItem.Answers(answerIndex).Text
            If myAnswerText.Substring(0, 1) = "*" Then
                myChoice.SelectedKey = True
                ' remove indicator character in answer string
                myAnswerText = myAnswerText.Substring(1)
            End If
            myChoice.TextString = Me.StripLeadingLetter(myAnswerText)
            myChoice.TextRtf = RichTextUtilities.TextToRtf(myChoice.TextString)
            result.Choices.Add(myChoice)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Only the first choice is used, with its letter stripped, as the model answer; further
    ''' choices are ignored. GetStandardRSLongAnswer below does the same for an essay item.
    ''' </summary>
    Private Function GetStandardRSShortAnswer(ByVal myImportItem As ImportItem) As TestItem
        Dim result As New ItemShortAnswer
        result.Notes = myImportItem.Info
        result.MarksValue = myImportItem.Points
        result.TextString1 = Me.StripLeadingNumber(myImportItem.Question)
        result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        If myImportItem.Answers.Count > 0 Then
            result.TextString2 = StripLeadingLetter(myImportItem.Answers(0).Text)
            result.TextRtf2 = RichTextUtilities.TextToRtf(result.TextString2)
        End If
        Return result
    End Function

    ''' <summary>
    ''' All three RTF helpers start from the same question RTF with its numbering stripped. Words
    ''' are read from the '[...]' spans, the question gets numbered blanks in place of those spans,
    ''' and the answer gets numbered, coloured answer text; plain text is then derived from each
    ''' RTF. Example: '3. Sky is [blue].' gives the word 'blue', the question 'Sky is [1]' followed
    ''' by underscores and a period, and the answer 'Sky is [1]blue.'.
    ''' </summary>
    Private Function GetStandardRSFillBlank(ByVal myImportItem As ImportItem) As TestItem
        Dim result As New ItemFillBlank
        result.Notes = myImportItem.Info
        result.MarksValue = myImportItem.Points

        Dim strippedLine = Me.StripLeadingNumber(myImportItem.Question)
        Dim rtf = RichTextUtilities.TextToRtf(strippedLine)
        ' begin recognizing answer text and blocks
        result.Words = GetFillBlankWordsForStandardImport(rtf)
        ' locate blanks in text and fill with answer lines
        result.TextRtf1 = GetFillBlankQuestionForStandardImport(rtf)
        result.TextString1 = RichTextUtilities.RtfToText(result.TextRtf1)
        ' handle case where [and] are at beginning and end of fill blank
        result.TextRtf2 = GetFillBlankAnswerForStandardImport(rtf)
        ' color the answer blocks
        result.TextRtf2 = UpdateFillBlankAnswerColoring(result.TextRtf2)
        result.TextString2 = RichTextUtilities.RtfToText(result.TextRtf2)
        Return result
    End Function

    Private Function GetStandardRSLongAnswer(ByVal myImportItem As ImportItem) As TestItem
        Dim result As New ItemLongAnswer
        result.Notes = myImportItem.Info
        result.MarksValue = myImportItem.Points
        result.TextString1 = Me.StripLeadingNumber(myImportItem.Question)
        result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        If myImportItem.Answers.Count > 0 Then
            result.TextString2 = StripLeadingLetter(myImportItem.Answers(0).Text)
            result.TextRtf2 = RichTextUtilities.TextToRtf(result.TextString2)
        End If
        Return result
    End Function

#End Region

#End Region

#Region " Import GIFT  "

    ''' <summary>
    ''' Same dialog flow as the other text importers, without storing the folder.
    ''' </summary>
    Private Sub ImportGIFT()
        ' get the text file name from the user
        Dim fileName = String.Empty
        Using openFileDialogBB As New OpenFileDialog
            openFileDialogBB.ValidateNames = True
            openFileDialogBB.InitialDirectory = FileUtilities.AcquireTestsFolder(True)
            openFileDialogBB.Multiselect = False
            openFileDialogBB.Filter = "Text" + " (*.txt)|*.txt"

            ' did user select file and press OK button?
            If openFileDialogBB.ShowDialog = DialogResult.OK Then
                fileName = openFileDialogBB.FileName
                If fileName Is Nothing Then
                    ' do nothing
                    Exit Sub
                End If
            Else
                ' user did not click the OK button
                Exit Sub
            End If
        End Using

        ' test courtesy pause
        Utilities.PauseForEvents(100)
        ReadLinesGIFT(fileName)
    End Sub

    ''' <summary>
    ''' Reads all lines as ReadLinesAiken does. The first nonblank line of two or more characters
    ''' that starts with '//' or '::' then chooses the parser. Lines before it that start with
    ''' neither are passed over. If no line qualifies, nothing is imported and no warning is shown.
    ''' </summary>
    Private Sub ReadLinesGIFT(ByVal filePath As String)
        Dim inputStream As System.IO.StreamReader = Nothing
        Try
            inputStream = FileUtilities.OpenStreamReader(filePath, True)
            If inputStream Is Nothing Then
                Return
            End If
        Finally
            ' do nothing
        End Try

        Cursor.Current = Cursors.WaitCursor

        Dim nextLine = String.Empty
        Dim readLinesIndex As Integer
        Dim readLines() As String = Nothing

        Do
            Try
                nextLine = inputStream.ReadLine
                'if end of file, nextLine = Nothing

                ReDim Preserve readLines(readLinesIndex)
                readLines(readLinesIndex) = nextLine

                readLinesIndex += 1
            Catch ex As System.IO.IOException
                ' do nothing
            Catch ex As OutOfMemoryException
                ' do nothing
            End Try
        Loop While Not nextLine Is Nothing

        inputStream.Close()

        If readLines Is Nothing Then
            Utilities.ShowWarningMessage("File has no readable data.")
            Exit Sub
        End If

        Dim line As String
        For myIndex = 0 To readLines.Length - 1
            If readLines(myIndex) Is Nothing Then
                ' do nothing
                Continue For
            End If

            If readLines(myIndex).Trim = String.Empty Then
                ' do nothing
                Continue For
            End If
            line = readLines(myIndex).Trim
            If line.Length < 2 Then
                ' do nothing
                Continue For
            End If

            ' A '//' comment first selects ImportDataGift2, which treats the file as one string
            ' split at comments. A '::' title first selects the line-based ImportDataGift.
            ' Example: a file whose first text line is '// Week 1' goes to ImportDataGift2.
            If line.TrimStart.Substring(0, 2) = "//" Then ' check for comment line
                ImportDataGift2(readLines) ' read as single string
                Exit For
            ElseIf line.TrimStart.Substring(0, 2) = "::" Then ' check for newer line
                ImportDataGift(readLines) ' read as lines
                Exit For
            Else
                ' do nothing
            End If
        Next

    End Sub

    ''' <summary>
    ''' Line-based GIFT parser. A blank line arms isQuestionPart1Line, and a '::title::' line after
    ''' it stores the item built so far and starts a new one. The text after the title, or the next
    ''' line if there is none, becomes the question. A line starting with '{' opens the answer
    ''' block, later lines are appended to it, and a line ending with '}' closes it. Lines starting
    ''' with '//' are ignored, and the collected items go to ProcessImportDataGift.
    ''' </summary>
    Private Sub ImportDataGift(ByVal readLines() As String) ' read as lines

        Dim item As TestItem = Nothing
        Dim isAnswerBlock As Boolean
        Dim isQuestionPart1Line As Boolean
        Dim isQuestionPart2Line As Boolean
        Dim myImportItem = New ImportItem
        Dim myImportItems = New MyCollections.TCollection(Of ImportItem)
        Dim line = String.Empty
        Dim cannotConvert As Boolean

        ' build a list of all the Import Items in the file
        ' loop through each line
        For lineIndex = 0 To readLines.Length - 1
            If readLines(lineIndex) Is Nothing Then
                ' do nothing
                Continue For
            End If

            ' give up if no question has been found in the first 50 lines
            If lineIndex = 50 Then
                ' When line index 50 is reached and no item has been stored yet, parsing stops and
                ' the warning is shown. Items are only stored when a title follows a blank line.
                If myImportItems.Count = 0 Then
                    cannotConvert = True
                    Exit For
                End If
            End If

            line = readLines(lineIndex).Trim

            If line = String.Empty Then
                ' reset line at blank line
                isQuestionPart1Line = True
                isQuestionPart2Line = False
                isAnswerBlock = False
            Else
                If line.TrimStart.Length >= 2 Then
                    If line.TrimStart.StartsWith("//") Then
                        ' do nothing
                        Continue For
                    End If
                End If
                ' look for title line after a blank line
                If isQuestionPart1Line Then
                    isQuestionPart1Line = False

                    If line.TrimStart.Length >= 2 Then
                        If line.TrimStart.StartsWith("::") Then
                            isQuestionPart2Line = True
                            ' isQuestionPart1Line starts False, so a title on the very first line
                            ' fills the initial item without adding it; only titles after blank
                            ' lines store the item built so far.
                            myImportItems.Add(myImportItem)
                            myImportItem = New ImportItem
                            line = GetGiftTextAfterTitle(line)
                            ' With nothing after '::title::', isQuestionPart2Line stays set and
                            ' the next nonblank line becomes the question.
                            If line = String.Empty Then Continue For
                        End If
                    End If
                End If
                If line.TrimStart.Length >= 2 Then
                    ' Title text is not kept. The text after a title becomes the question.
                    If line.TrimStart.StartsWith("::") Then
                        ' A title that does not follow a blank line sets the question of the
                        ' current item without starting a new one.
                        isQuestionPart2Line = True
                        line = GetGiftTextAfterTitle(line)
                        If line = String.Empty Then Continue For
                    End If
                End If
                If isQuestionPart2Line Then
                    isQuestionPart2Line = False ' there is only one line currently
                    myImportItem.Question = line
                    ' A question that carries its answers on the same line is split at the first
                    ' '{'. Example: 'What is 2+2? {=4 ~3}' gives the question 'What is 2+2?' and
                    ' the line '{=4 ~3}', which the answer test below consumes. A line with '{' at
                    ' position 0 is left whole.
                    If line.EndsWith("}") AndAlso line.IndexOf("{") > 0 Then
                        myImportItem.Question = line.Substring(0, line.IndexOf("{")).Trim
                        line = line.Substring(line.IndexOf("{"))
                    End If
                End If
                If line.Trim.Length >= 1 Then
                    ' A one-line block such as '{=4 ~3}' contributes '=4 ~3' and closes at once.
                    ' An opening line without '}' contributes its text after '{' and leaves the
                    ' block open.
                    If line.TrimStart.StartsWith("{") Then ' look for answers start
                        isAnswerBlock = True
                        If line.TrimEnd.EndsWith("}") Then ' look for end of answers
                            myImportItem.AnswerBlock += line.Substring(1, line.Length - 2)
                            isAnswerBlock = False
                        Else
                            myImportItem.AnswerBlock += line.Substring(1)
                        End If
                        Continue For
                    End If
                End If
                If line.Trim.Length >= 1 Then
                    ' Block lines are appended with no separator, so '{', '=Paris', '~Rome', '}'
                    ' gives '=Paris~Rome'. The '=' and '~' markers still separate the choices.
                    If line.EndsWith("}") Then ' look for end of answers
                        isAnswerBlock = False
                        If line.Length > 1 Then
                            myImportItem.AnswerBlock += line.Substring(0, line.Length - 1)
                        End If
                        Continue For
                    End If
                End If
                ' read the answer block

                If isAnswerBlock Then
                    ' loop through answers adding to answer block
                    myImportItem.AnswerBlock += line
                End If
            End If

        Next

        ' The item still open at the end of the file is added here before the list is processed.
        If Not cannotConvert Then
            myImportItems.Add(myImportItem)
            ProcessImportDataGift(myImportItems)
        Else
            ' display error message
            Utilities.ShowWarningMessage("Cannot import the data. The data may not be in correct GIFT format.")
        End If


    End Sub

    ''' <summary>
    ''' Example: '::Capital::What is it?' finds the closing '::' at index 9 and returns 'What is
    ''' it?'. A line with no closing '::' returns an empty string, which callers skip.
    ''' </summary>
    Private Function GetGiftTextAfterTitle(ByVal line As String) As String
        ' the title runs from the opening "::" to the next "::"
        Dim titleEnd = line.IndexOf("::", line.IndexOf("::") + 2)
        If titleEnd = -1 Then Return String.Empty
        Return line.Substring(titleEnd + 2).Trim
    End Function

    ''' <summary>
    ''' Joins all lines without separators, removes new lines and tabs with
    ''' StringUtilities.StripNewLinesAndTabs, and splits the result at every '//', so each comment
    ''' starts a new segment. The question and answer block are taken from each segment, and
    ''' segments that have neither are ignored.
    ''' </summary>
    Private Sub ImportDataGift2(ByVal readLines() As String) ' read as single string

        Dim dataString = String.Empty
        For lineIndex = 0 To readLines.Length - 1
            If readLines(lineIndex) Is Nothing Then
                ' do nothing
                Continue For
            End If

            dataString += readLines(lineIndex)

        Next

        Dim cleanString = StringUtilities.StripNewLinesAndTabs(dataString)


        ' split all lines up into two elements - title & answer block
        ' look for { and }
        Dim cleanStrings() As String = Split(cleanString, "//")
        Dim currentItem As ImportItem = Nothing
        Dim importItems = New MyCollections.TCollection(Of ImportItem)

        Dim title As String = String.Empty
        Dim answerBlock = String.Empty
        Dim startBrace As Integer
        Dim endBrace As Integer
        Dim startTitle As Integer
        Dim braceDistance As Integer
        For cleanIndex = 0 To cleanStrings.Length - 1
            If cleanStrings(cleanIndex).Trim = String.Empty Then
                ' do nothing
                Continue For
            End If

            title = String.Empty
            answerBlock = String.Empty

            ' locate title in line
            startTitle = cleanStrings(cleanIndex).LastIndexOf("::")
            startBrace = cleanStrings(cleanIndex).IndexOf("{")
            braceDistance = startBrace - startTitle
            If startTitle > -1 AndAlso braceDistance > 0 Then
                ' The question is the text between the last '::' and the first '{'. Example: the
                ' segment ' Q1 ::Cap::What is the capital?{=Paris ~Rome}' gives 'What is the
                ' capital?'. If the first '{' comes before the last '::', no question is taken.
                title = cleanStrings(cleanIndex).Substring(startTitle + 2, braceDistance - 2)
            End If

            ' locate answer block in line
            startBrace = cleanStrings(cleanIndex).IndexOf("{")
            endBrace = cleanStrings(cleanIndex).IndexOf("}")
            braceDistance = endBrace - startBrace
            If startBrace > -1 AndAlso braceDistance > 0 Then
                ' The answer block is the text between the first '{' and the first '}', here
                ' '=Paris ~Rome'. A segment with no '}' after its '{' has no block.
                answerBlock = cleanStrings(cleanIndex).Substring(startBrace + 1, braceDistance - 1)
            End If

            ' do not process a blank question without an answer block
            If title.Trim <> String.Empty OrElse answerBlock.Trim <> String.Empty Then
                currentItem = New ImportItem
                currentItem.Question = title.Trim
                currentItem.AnswerBlock = answerBlock.Trim
                importItems.Add(currentItem)
            End If
        Next

        If importItems.Count > 0 Then
            ProcessImportDataGift(importItems)
        Else
            ' display error message
            Utilities.ShowWarningMessage("Cannot import the data. The data may not be in correct GIFT format.")
        End If

    End Sub

    ''' <summary>
    ''' Classifies each item by counting marker characters in its answer block: '=' or '~' together,
    ''' '=' alone, '%', '~' and '&gt;'. Escaped markers are counted too. The counts choose among
    ''' fill-in-the-blanks, true-false, short answer, essay, matching and the two multiple-choice
    ''' builders. When MyGlobalVariables.Starter is True, only the multiple-choice builders run.
    ''' </summary>
    Private Sub ProcessImportDataGift(ByVal myImportItems As MyCollections.TCollection(Of ImportItem))
        Dim myImportItem As ImportItem = Nothing
        Dim item As TestItem = Nothing
        Dim foundAt As Integer
        Dim myChars() As Char = {"="c, "~"c}
        For index = 0 To myImportItems.Count - 1
            myImportItem = myImportItems(index)

            foundAt = -1

            ' choose class of question, MC, TF, Fill, Essay, matching
            ' the test line has only one element per question line
            Dim elementsInMyChars As Integer = 0
            ' Each search restarts one past the previous hit, so every '=' and '~' is counted
            ' once; the loops below count single characters the same way.
            Do
                ' keep track of answer elements
                foundAt = myImportItem.AnswerBlock.IndexOfAny(myChars, foundAt + 1)
                If foundAt <> -1 Then elementsInMyChars += 1
            Loop While foundAt <> -1

            ' count matching element and MC element
            foundAt = -1
            Dim elementsEq As Integer = 0
            Do
                foundAt = myImportItem.AnswerBlock.IndexOf("=", foundAt + 1)
                If foundAt <> -1 Then elementsEq += 1
            Loop While foundAt <> -1

            ' count multiple choice elements
            foundAt = -1
            Dim elementsPercent As Integer = 0
            Do
                foundAt = myImportItem.AnswerBlock.IndexOf("%", foundAt + 1)
                If foundAt <> -1 Then elementsPercent += 1
            Loop While foundAt <> -1

            ' count multiple choice elements
            foundAt = -1
            Dim elementsTilda As Integer = 0
            Do
                foundAt = myImportItem.AnswerBlock.IndexOf("~", foundAt + 1)
                If foundAt <> -1 Then elementsTilda += 1
            Loop While foundAt <> -1

            ' count matching choices
            foundAt = -1
            Dim elementsRt As Integer = 0
            Do
                foundAt = myImportItem.AnswerBlock.IndexOf(">", foundAt + 1)
                If foundAt <> -1 Then elementsRt += 1
            Loop While foundAt <> -1

            ' process rules
            ' no answer = fill-in-the-blanks question
            ' true or false answer = true or false question
            ' other answer = short or long answer question
            ' = -> matching question
            ' % and no = multiple choice question with several correct answers
            ' ~ and = multiple choice question

            If elementsEq = 0 AndAlso elementsTilda = 0 AndAlso elementsRt = 0 AndAlso elementsPercent = 0 Then
                ' With none of '=', '~', '>' or '%', the text of the block decides the type. An
                ' empty block means fill-in-the-blanks, with the blanks in the question. 'true' or
                ' 'false' in any case means true-false, under 200 characters means a short answer,
                ' and anything longer is an essay. Example: '{It depends on the context}' has 25
                ' characters and becomes a short answer.
                If myImportItem.AnswerBlock.Trim = String.Empty Then
                    ' fill-in-the-blanks
                    If Not MyGlobalVariables.Starter Then
                        item = GetFillBlankForGIFT(myImportItem)
                        Me.TestItems.Add(item)
                    End If
                ElseIf myImportItem.AnswerBlock.ToLower = "true" OrElse myImportItem.AnswerBlock.ToLower = "false" Then
                    ' true-false question
                    If Not MyGlobalVariables.Starter Then
                        item = GetTrueFalseForGIFT(myImportItem)
                        Me.TestItems.Add(item)
                    End If
                ElseIf myImportItem.AnswerBlock.Length < 200 Then
                    ' short answer
                    If Not MyGlobalVariables.Starter Then
                        item = GetShortAnswerForGIFT(myImportItem)
                        Me.TestItems.Add(item)
                    End If
                Else
                    ' essay
                    If Not MyGlobalVariables.Starter Then
                        item = GetLongAnswerForGIFT(myImportItem)
                        Me.TestItems.Add(item)
                    End If
                End If
            Else
                ' Matching applies when every '=' or '~' is matched by a '>'. For example '=cat ->
                ' meow =dog -> woof' has two of each.
                If elementsRt = elementsInMyChars Then
                    ' matching question
                    If Not MyGlobalVariables.Starter Then
                        item = GetMatchingForGIFT(myImportItem)
                        Me.TestItems.Add(item)
                    End If
                ElseIf elementsPercent \ 2 > 0 AndAlso elementsEq = 0 Then
                    ' multiple choice
                    item = GetMCMultipleForGIFT(myImportItem)
                    ' Two or more '%' with no '=' give a multiple-choice item with weighted
                    ' choices. Because of the integer division, a single '%' is not enough.
                    ' Example: '~%50%Paris ~%50%Lyon ~%-100%Rome' has six.
                    Me.TestItems.Add(item)
                ElseIf elementsEq + elementsTilda = elementsInMyChars Then
                    ' multiple choice
                    item = GetMCForGIFT(myImportItem)
                    ' Remaining blocks with '=' or '~' markers become single-answer multiple
                    ' choice, where '=' marks the correct choice.
                    Me.TestItems.Add(item)
                Else
                    ' unknown choice
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' The question itself holds the GIFT blank, for example 'The sky is {=blue} today.'. The
    ''' helpers read 'blue' as the word, number the blank as [1] and colour the answer text.
    ''' </summary>
    Private Function GetFillBlankForGIFT(ByVal myImportItem As ImportItem) As TestItem
        Dim result As New ItemFillBlank
        Dim strippedLine = myImportItem.Question
        Dim rtf = RichTextUtilities.TextToRtf(strippedLine)
        ' begin recognizing answer text and blocks
        result.Words = GetFillBlankWordsForGIFTImport(rtf)
        ' locate blanks in text and fill with answer lines
        result.TextRtf1 = GetFillBlankQuestionForGIFTImport(rtf)
        result.TextString1 = RichTextUtilities.RtfToText(result.TextRtf1)
        ' handle case where [and] are at beginning and end of fill blank
        result.TextRtf2 = GetFillBlankAnswerForGIFTImport(rtf)
        ' color the answer blocks
        result.TextRtf2 = UpdateFillBlankAnswerColoring(result.TextRtf2)
        result.TextString2 = RichTextUtilities.RtfToText(result.TextRtf2)
        Return result
    End Function

    ''' <summary>
    ''' Splits the block at each unescaped '=' into pairs, and each pair at '-&gt;' into a left and
    ''' a right entry, numbered from 1 in order. Empty pairs are skipped. Example: '=cat -&gt; meow
    ''' =dog -&gt; woof' gives cat/meow (1) and dog/woof (2). Randomize runs after all pairs are
    ''' added.
    ''' </summary>
    Private Function GetMatchingForGIFT(ByVal myImportItem As ImportItem) As TestItem

        Dim result As New ItemMatching

        Dim fullString = String.Empty
        Dim testString = String.Empty

        ' generate match items from match answers and match labels
        Dim isAnswer As Boolean = True
        Dim isPreviousEscape As Boolean
        Dim matchStrings = New MyCollections.TCollection(Of String)
        Dim currentMatchString As String = String.Empty
        Dim myLeftItem As LeftMatchItem = Nothing
        Dim myRightItem As RightMatchItem = Nothing
        Dim myMatchIndex As MatchIndex = Nothing
        result.TextString1 = myImportItem.Question
        result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)

        fullString = myImportItem.AnswerBlock.Trim

        ' loop through answer block
        For stringIndex = 0 To fullString.Length - 1
            testString = fullString.Substring(stringIndex, 1)
            ' A backslash is dropped and only flags the next character, so '\=' adds a literal '='
            ' to the current text instead of starting a new pair.
            If testString = "\"c Then
                isPreviousEscape = True
            Else
                ' The first unescaped '=' only ends the leading part; each later one stores the
                ' text gathered since then as a finished pair.
                If testString = "="c AndAlso Not isPreviousEscape Then
                    If Not isAnswer Then
                        matchStrings.Add(currentMatchString.Clone)
                        currentMatchString = String.Empty
                    Else
                        isAnswer = False
                    End If
                Else
                    ' gather answer/match text
                    currentMatchString += testString ' drop back slash character
                End If
                isPreviousEscape = False
            End If
        Next

        ' The last pair has no '=' after it, so it is stored here.
        matchStrings.Add(currentMatchString.Clone)

        Dim matchCount As Integer
        For index = 0 To matchStrings.Count - 1
            If matchStrings(index).Trim <> String.Empty Then
                myLeftItem = New LeftMatchItem
                myRightItem = New RightMatchItem
                myMatchIndex = New MatchIndex
                Dim myItems() As String = Split(matchStrings(index), "->")
                If myItems.Length > 0 Then myLeftItem.TextString = myItems(0).Trim
                myLeftItem.TextRtf = RichTextUtilities.TextToRtf(myLeftItem.TextString)
                If myItems.Length > 1 Then myRightItem.TextString = myItems(1).Trim
                myRightItem.TextRtf = RichTextUtilities.TextToRtf(myRightItem.TextString)
                matchCount += 1
                myMatchIndex.Index = matchCount
                result.LeftMatchItems.Add(myLeftItem)
                result.RightMatchItems.Add(myRightItem)
                result.MatchIndexes.Add(myMatchIndex)
            End If
        Next

        ' scramble the answer order
        result.Randomize()

        Return result

    End Function


    ''' <summary>
    ''' Walks the block one character at a time: '~' starts a new choice, the text between a pair of
    ''' '%' is the weight, and all other characters build the choice text. A positive weight selects
    ''' the choice. Example: '~%50%Paris~%-50%Rome' gives Paris selected and Rome not. Choice text
    ''' is not trimmed, and RTF is made for all choices once the walk ends.
    ''' </summary>
    Private Function GetMCMultipleForGIFT(ByVal myImportItem As ImportItem) As TestItem

        Dim result As New ItemMultipleChoice

        Dim fullString = String.Empty
        Dim testString = String.Empty
        Dim myChoice As ChoiceItem = Nothing
        result.TextString1 = myImportItem.Question
        result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        fullString = myImportItem.AnswerBlock.Trim

        Dim isCorrect As Boolean
        Dim weightText = String.Empty
        Dim isPercentPrefix As Boolean
        Dim isPreviousEscape As Boolean
        For stringIndex = 0 To fullString.Length - 1
            testString = fullString.Substring(stringIndex, 1)
            If testString = "\"c Then
                isPreviousEscape = True
            Else
                ' check for multiple choice char
                If testString = "~"c AndAlso Not isPreviousEscape Then
                    ' At index 0 there is no earlier choice to store. At any later '~', the choice
                    ' built so far is added before a new one starts.
                    If stringIndex <> 0 Then
                        result.Choices.Add(myChoice)
                    End If
                    myChoice = New ChoiceItem
                    isCorrect = True
                    isPreviousEscape = False
                ElseIf testString = "%"c AndAlso Not isPreviousEscape Then
                    ' check for percent char
                    If isPercentPrefix Then
                        ' mark line correct
                        isPercentPrefix = False
                        ' The first "%" opens a weight and the second closes it. Text between them
                        ' is not added to the choice, and a positive weight marks the choice
                        ' selected.
                        Dim weight As Decimal
                        If Decimal.TryParse(weightText, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, weight) AndAlso weight > 0 Then
                            myChoice.SelectedKey = True
                        End If
                    Else
                        isPercentPrefix = True
                        weightText = String.Empty
                    End If
                Else
                    ' gather answer match text
                    If Not isPercentPrefix Then
                        ' Characters go to the weight while a '%' is open and to the choice text
                        ' otherwise. Escaped markers arrive here as plain text, with their
                        ' backslash dropped.
                        myChoice.TextString += testString ' drop back slash character
                    Else
                        weightText += testString
                    End If
                End If
                isPreviousEscape = False
            End If
        Next
        ' The last choice is not followed by a '~', so it is added after the loop.
        result.Choices.Add(myChoice)

        For Each myChoice In result.Choices
            myChoice.TextRtf = RichTextUtilities.TextToRtf(myChoice.TextString)
        Next

        Return result


    End Function

    ''' <summary>
    ''' '=' starts a selected choice and '~' an unselected one. Text before the first marker is
    ''' dropped because no choice exists yet. Example: '=Paris ~Rome ~Lyon' gives three choices with
    ''' only 'Paris ' selected. Spaces before the next marker stay at the end of each choice's text.
    ''' </summary>
    Private Function GetMCForGIFT(ByVal myImportItem As ImportItem) As TestItem

        Dim result As New ItemMultipleChoice

        Dim fullString = String.Empty
        Dim testString = String.Empty
        Dim myChoice As ChoiceItem = Nothing
        result.TextString1 = myImportItem.Question
        result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        fullString = myImportItem.AnswerBlock.Trim

        Dim isPreviousEscape As Boolean
        For stringIndex = 0 To fullString.Length - 1
            testString = fullString.Substring(stringIndex, 1)
            If testString = "\"c Then
                isPreviousEscape = True
            Else
                ' check for multiple choice char
                If testString = "="c AndAlso Not isPreviousEscape Then
                    ' The IsNot Nothing checks cover a block whose first marker is not at index 0,
                    ' where no choice has been created yet.
                    If stringIndex <> 0 Then
                        If myChoice IsNot Nothing Then result.Choices.Add(myChoice)
                    End If
                    myChoice = New ChoiceItem
                    myChoice.SelectedKey = True
                    isPreviousEscape = False
                ElseIf testString = "~"c AndAlso Not isPreviousEscape Then
                    If stringIndex <> 0 Then
                        If myChoice IsNot Nothing Then result.Choices.Add(myChoice)
                    End If
                    myChoice = New ChoiceItem
                    isPreviousEscape = False
                Else
                    ' gather answer match text
                    If myChoice IsNot Nothing Then myChoice.TextString += testString ' drop back slash character
                End If
                isPreviousEscape = False
            End If
        Next

        If myChoice IsNot Nothing Then result.Choices.Add(myChoice)


        For Each myChoice In result.Choices
            myChoice.TextRtf = RichTextUtilities.TextToRtf(myChoice.TextString)
        Next

        Return result

    End Function


    ''' <summary>
    ''' 'true' in any case selects the first of the two default choices. Anything else clears the
    ''' first and selects the second.
    ''' </summary>
    Private Function GetTrueFalseForGIFT(ByVal myImportItem As ImportItem) As TestItem
        Dim result As New ItemTrueFalse
        result.TextString1 = myImportItem.Question
        result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        If myImportItem.AnswerBlock.ToLower = "true" Then
            ' set to correct
            result.Choices(0).SelectedKey = True
        Else
            ' set to incorrect default value
            result.Choices(0).SelectedKey = False
            result.Choices(1).SelectedKey = True
        End If

        Return result
    End Function

    ''' <summary>
    ''' The whole answer block, unparsed, becomes the model answer. GetLongAnswerForGIFT does the
    ''' same for essay items.
    ''' </summary>
    Private Function GetShortAnswerForGIFT(ByVal myImportItem As ImportItem) As TestItem
        ' there is a single "answer"

        Dim result As New ItemShortAnswer
        result.TextString1 = myImportItem.Question
        result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        result.TextString2 = myImportItem.AnswerBlock
        result.TextRtf2 = RichTextUtilities.TextToRtf(result.TextString2)
        Return result
    End Function

    Private Function GetLongAnswerForGIFT(ByVal myImportItem As ImportItem) As TestItem
        ' there is a single "answer"

        Dim result As New ItemLongAnswer
        result.TextString1 = myImportItem.Question
        result.TextRtf1 = RichTextUtilities.TextToRtf(result.TextString1)
        result.TextString2 = myImportItem.AnswerBlock
        result.TextRtf2 = RichTextUtilities.TextToRtf(result.TextString2)
        Return result

    End Function

#End Region

#Region " Import QTI "

    Private Sub ImportQti()
        ' get the text file name from the user
        Dim fileName = String.Empty
        Using openFileDialogBB As New OpenFileDialog
            openFileDialogBB.ValidateNames = True
            openFileDialogBB.InitialDirectory = FileUtilities.AcquireTestsFolder(True)
            openFileDialogBB.Multiselect = False
            openFileDialogBB.Filter = "QTI" + " (*.xml)|*.xml"

            ' did user select file and press OK button?
            If openFileDialogBB.ShowDialog = DialogResult.OK Then
                fileName = openFileDialogBB.FileName
                If fileName Is Nothing Then
                    ' do nothing
                    Exit Sub
                End If
            Else
                ' user did not click the OK button
                Exit Sub
            End If
        End Using

        ' test courtesy pause
        Utilities.PauseForEvents(100)
        OpenQTIData(fileName)
    End Sub

    Public Sub OpenQTIData(ByVal filePath As String)
        Dim myStream As System.IO.FileStream = Nothing
        Dim myXmlDocument As Xml.XmlDocument = Nothing
        Dim myXmlNavigator As Xml.XPath.XPathNavigator = Nothing

        Dim x = String.Empty

        Try
            myXmlDocument = XmlUtilities.GetNewXmlDocumentForRead(filePath, True)   'NOTE: The Xml document also defines the XmlNavigator
            If myXmlDocument Is Nothing Then Exit Sub
            myXmlNavigator = myXmlDocument.CreateNavigator
            If myXmlNavigator Is Nothing Then Exit Sub
            Dim myXmlNodeIterator0 = myXmlNavigator.SelectDescendants("questestinterop", "http://www.imsproject.org/question", True)
            ' set to top question detail node
            x = myXmlNodeIterator0.Current.Name
            myXmlNodeIterator0.MoveNext()

            x = myXmlNodeIterator0.Current.Name
            Dim y = myXmlNodeIterator0.Count
            Dim myXmlNodeIterator1 = myXmlNodeIterator0.Current.SelectChildren("section", "http://www.imsproject.org/question")

            x = myXmlNodeIterator1.Current.Name
            myXmlNodeIterator1.MoveNext()
            x = myXmlNodeIterator1.Current.Name
            y = myXmlNodeIterator1.Count

            Dim myXmlNodeIterator2 = myXmlNodeIterator1.Current.SelectChildren("item", "http://www.imsproject.org/question")
            x = myXmlNodeIterator2.Current.Name
            myXmlNodeIterator2.MoveNext()
            x = myXmlNodeIterator2.Current.Name
            y = myXmlNodeIterator2.Count
            ' loop through items

            ' set to all "item" nodes descendent of the current question detail node
            Dim myXmlNodeIterator3 As Xml.XPath.XPathNodeIterator
            Do While myXmlNodeIterator2.MoveNext
                myXmlNodeIterator3 = myXmlNodeIterator2.Current.SelectChildren("presentation", "http://www.imsproject.org/question")
                myXmlNodeIterator3.MoveNext()
                x = myXmlNodeIterator3.Current.Name
            Loop
        Finally
            'Make the myXmlNavigator Nothing
            If Not myXmlNavigator Is Nothing Then myXmlNavigator = Nothing
            'Make the MyXmlDocument Nothing
            If Not myXmlDocument Is Nothing Then myXmlDocument = Nothing
            'Dispose the stream to clear the file lock.
            If myStream IsNot Nothing Then myStream.Dispose()
        End Try

    End Sub

#End Region

#Region " Import Blackboard Data (*.dat) "


    ''' <summary>
    ''' Same dialog flow as the text importers, but for .dat files and without storing the folder.
    ''' The file is then read as XML by ReadBlackboardData.
    ''' </summary>
    Private Sub ImportBlackboardDat()
        ' get the text file name from the user
        Dim fileName = String.Empty
        Using openFileDialogBB As New OpenFileDialog
            openFileDialogBB.ValidateNames = True
            openFileDialogBB.InitialDirectory = FileUtilities.AcquireTestsFolder(True)
            openFileDialogBB.Multiselect = False
            openFileDialogBB.Filter = "Data" + " (*.dat)|*.dat"

            ' did user select file and press OK button?
            If openFileDialogBB.ShowDialog = DialogResult.OK Then
                fileName = openFileDialogBB.FileName
                If fileName Is Nothing Then
                    ' do nothing
                    Exit Sub
                End If
            Else
                ' user did not click the OK button
                Exit Sub
            End If
        End Using

        ' test courtesy pause
        Utilities.PauseForEvents(100)
        ReadBlackboardData(fileName)
    End Sub

    ''' <summary>
    ''' Loads the file as an XmlDocument, rejects pool files, and walks every
    ''' questestinterop/assessment/section/item node. Each item's bbmd_questiontype picks a builder
    ''' for multiple choice, true/false or essay, and items of other types are skipped. Each built
    ''' item gets notes from bbmd_keywords and marks from qmd_absolutescore_max before it is
    ''' appended to TestItems.
    ''' </summary>
    Public Sub ReadBlackboardData(ByVal filePath As String)
        Dim myStream As System.IO.FileStream = Nothing
        Dim myXmlDocument As Xml.XmlDocument = Nothing
        Dim myTestItem As TestItem = Nothing
        Dim myXmlNodeDescription As Xml.XmlNode = Nothing
        Dim questionType = String.Empty
        Dim noteText = String.Empty
        Dim noteText2 = String.Empty

        Try
            myXmlDocument = XmlUtilities.GetNewXmlDocumentForRead(filePath, True)
            If myXmlDocument Is Nothing Then Exit Sub
            ' The name of the document's last child is compared with POOL; a match ends the import
            ' with a warning and nothing is added.
            Dim myRootElementName = myXmlDocument.LastChild.Name
            If myRootElementName = "POOL" Then
                Utilities.ShowWarningMessage("Sorry, this Blackboard " + ChrW(160) + ".dat file appears to be a Pool file rather than a Test file. Blackboard pool files cannot be imported.")
                Exit Sub
            End If

            ' This is an absolute XPath, so only items under questestinterop, then assessment,
            ' then section are found. An empty list imports nothing and shows no warning.
            Dim myXmlNodeList = myXmlDocument.SelectNodes("/questestinterop/assessment/section/item")

            For Each myXmlNode As Xml.XmlNode In myXmlNodeList
                myTestItem = Nothing
                myXmlNodeDescription = myXmlNode.SelectSingleNode("itemmetadata/bbmd_questiontype")
                If myXmlNodeDescription IsNot Nothing Then questionType = myXmlNodeDescription.InnerText

                ' The type text is lower-cased invariantly, so 'Multiple Choice' and 'multiple
                ' choice' both match.
                Select Case questionType.ToLowerInvariant
                    Case "multiple choice"
                        myTestItem = GetBlackboardDatMC(myXmlNode)
                    Case "true/false"
                        myTestItem = GetBlackboardDatTF(myXmlNode)
                    Case "essay"
                        myTestItem = GetBlackboardDatEssay(myXmlNode)
                    Case Else
                        ' do nothing
                End Select
                ' Notes and marks are set only on items a builder produced, and the keywords text
                ' becomes Notes as it is.
                If myTestItem IsNot Nothing Then
                    ' handle notes
                    myXmlNodeDescription = myXmlNode.SelectSingleNode("itemmetadata/bbmd_keywords")
                    If myXmlNodeDescription IsNot Nothing Then
                        noteText = myXmlNodeDescription.InnerText
                        myTestItem.Notes = noteText
                    End If
                    ' handle points
                    myXmlNodeDescription = myXmlNode.SelectSingleNode("itemmetadata/qmd_absolutescore_max")
                    If myXmlNodeDescription IsNot Nothing Then
                        noteText2 = myXmlNodeDescription.InnerText
                        Dim myValue As Decimal
                        ' Decimal.TryParse uses the invariant number format. A value it
                        ' cannot parse leaves MarksValue as the new item had it.
                        If Decimal.TryParse(noteText2, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, myValue) Then
                            myTestItem.MarksValue = myValue
                        End If

                    End If
                    Me.TestItems.Add(myTestItem)
                End If
            Next myXmlNode

        Finally
            'Make the MyXmlDocument Nothing
            If Not myXmlDocument Is Nothing Then myXmlDocument = Nothing
            'Dispose the stream to clear the file lock.
            If myStream IsNot Nothing Then myStream.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Reads the QUESTION_BLOCK and RESPONSE_BLOCK flows under presentation/flow/flow. The question
    ''' text and each choice text go through tag stripping and character decoding, and each choice
    ''' keeps its response_label ident in Identity. The first respcondition titled 'correct' then
    ''' names the ident to select.
    ''' </summary>
    Private Function GetBlackboardDatMC(ByVal itemNode As System.Xml.XmlNode) As TestItem
        Dim myItemMultipleChoice = New ItemMultipleChoice
        Dim myChoiceItem As ChoiceItem = Nothing
        Dim attribute As System.Xml.XmlAttribute = Nothing

        Dim questionNode As System.Xml.XmlNode = Nothing
        Dim responseNode As System.Xml.XmlNode = Nothing
        Dim secondNode As System.Xml.XmlElement = Nothing
        Dim noteText As String = String.Empty
        Dim choiceText = String.Empty
        Dim correctResponse = String.Empty

        For Each flowNode As Xml.XmlNode In itemNode.SelectNodes("presentation/flow/flow") ' should be presentation/flow/flow for BB 8
            attribute = flowNode.Attributes("class")
            If attribute IsNot Nothing Then
                Select Case attribute.Value.ToUpperInvariant
                    Case "QUESTION_BLOCK"
                        noteText = flowNode.InnerText
                        ' strip formatting tags
                        If noteText.Contains("<"c) Then
                            ' InnerText returns text only, so a '<' here comes from escaped markup
                            ' or CDATA text in the file, not from XML elements.
                            ' StripFormattingTags removes such tags.
                            noteText = Me.StripFormattingTags(noteText)
                        End If
                        ' remove unicode character sequences
                        If noteText.Contains("&#") Then
                            ' Likewise, an '&#' left after InnerText comes from doubly encoded or
                            ' CDATA text, such as '&amp;#8217;' in the file, and
                            ' GetDecodedCharacterString converts it.
                            noteText = GetDecodedCharacterString(noteText)
                        End If
                        myItemMultipleChoice.TextString1 = noteText
                        myItemMultipleChoice.TextRtf1 = RichTextUtilities.TextToRtf(noteText)
                    Case "RESPONSE_BLOCK"
                        For Each responseLabel As Xml.XmlNode In flowNode.SelectNodes("response_lid/render_choice/flow_label")
                            secondNode = CType(responseLabel.SelectSingleNode("response_label"), System.Xml.XmlElement)
                            attribute = secondNode.Attributes("ident")
                            If attribute IsNot Nothing Then
                                correctResponse = attribute.Value
                            End If

                            choiceText = responseLabel.InnerText
                            ' strip formatting tags
                            If choiceText.Contains("<"c) Then
                                choiceText = Me.StripFormattingTags(choiceText)
                            End If
                            ' remove unicode character sequences
                            If choiceText.Contains("&#") Then
                                choiceText = GetDecodedCharacterString(choiceText)
                            End If
                            myChoiceItem = New ChoiceItem
                            ' Identity links the choice to the ident that resprocessing names as
                            ' correct.
                            myChoiceItem.Identity = correctResponse
                            myChoiceItem.TextString = choiceText
                            myChoiceItem.TextRtf = RichTextUtilities.TextToRtf(choiceText)
                            myItemMultipleChoice.Choices.Add(myChoiceItem)
                        Next
                End Select
            End If
        Next

        ' get correct answer number
        Dim myNode As System.Xml.XmlElement = itemNode.SelectSingleNode("resprocessing")
        Dim firstChild As System.Xml.XmlNode

        ' Only the first respcondition titled 'correct' is used. Its conditionvar text is compared
        ' with the Identity of every choice, and each match is selected.
        For Each firstChild In myNode.ChildNodes
            If firstChild.Name = "respcondition" Then
                attribute = firstChild.Attributes("title")
                If attribute IsNot Nothing Then
                    If attribute.Value = "correct" Then
                        secondNode = firstChild.SelectSingleNode("conditionvar")
                        correctResponse = secondNode.InnerText
                        For choiceIndex = 0 To myItemMultipleChoice.Choices.Count - 1
                            If myItemMultipleChoice.Choices(choiceIndex).Identity = correctResponse Then
                                myItemMultipleChoice.Choices(choiceIndex).SelectedKey = True
                            End If
                        Next
                        Exit For
                    End If
                End If
            End If
        Next

        Return myItemMultipleChoice
    End Function

    ''' <summary>
    ''' The question text is read as in GetBlackboardDatMC. The first respcondition titled 'correct'
    ''' holds 'true' or 'false', which selects the first or second default choice; any other value
    ''' leaves both choices as constructed.
    ''' </summary>
    Private Function GetBlackboardDatTF(ByVal itemNode As System.Xml.XmlNode) As TestItem

        Dim myItemTrueFalse = New ItemTrueFalse
        Dim attribute0 As System.Xml.XmlAttribute = Nothing
        Dim attribute1 As System.Xml.XmlAttribute = Nothing
        Dim myNode As System.Xml.XmlNode = Nothing
        Dim secondNode As System.Xml.XmlNode = Nothing
        Dim secondNode1 As System.Xml.XmlElement = Nothing

        Dim questionText As String = String.Empty
        Dim correctResponse = String.Empty

        ' loop through nodes deeper than flow_label nodes
        For Each flowNode As Xml.XmlNode In itemNode.SelectNodes("presentation/flow/flow") ' should be presentation/flow/flow for BB 8
            attribute0 = flowNode.Attributes("class")
            If attribute0 IsNot Nothing Then
                Select Case attribute0.Value.ToUpperInvariant
                    Case "QUESTION_BLOCK"
                        questionText = flowNode.InnerText
                        ' strip formatting tags
                        If questionText.Contains("<"c) Then
                            questionText = Me.StripFormattingTags(questionText)
                        End If
                        ' remove unicode character sequences
                        If questionText.Contains("&#") Then
                            questionText = GetDecodedCharacterString(questionText)
                        End If
                        myItemTrueFalse.TextString1 = questionText
                        myItemTrueFalse.TextRtf1 = RichTextUtilities.TextToRtf(questionText)
                    Case Else
                        ' do nothing
                End Select
            End If
        Next

        myNode = itemNode.SelectSingleNode("resprocessing")
        For Each childNode As Xml.XmlNode In myNode.ChildNodes
            If childNode.Name = "respcondition" Then
                attribute1 = childNode.Attributes("title")
                If attribute1 IsNot Nothing Then
                    If attribute1.Value = "correct" Then
                        secondNode1 = childNode.SelectSingleNode("conditionvar")
                        correctResponse = secondNode1.InnerText
                        Select Case correctResponse.ToLowerInvariant
                            Case "true"
                                myItemTrueFalse.Choices(0).SelectedKey = True
                            Case "false"
                                myItemTrueFalse.Choices(1).SelectedKey = True
                            Case Else
                                ' do nothing
                        End Select
                        Exit For
                    End If
                End If
            End If
        Next

        Return myItemTrueFalse

    End Function

    ''' <summary>
    ''' The question comes from QUESTION_BLOCK. The sample answer comes from the solution child of
    ''' the first itemfeedback whose ident is 'solution', cleaned the same way. Without such
    ''' feedback the answer fields stay as constructed.
    ''' </summary>
    Private Function GetBlackboardDatEssay(ByVal itemNode As System.Xml.XmlNode) As TestItem

        Dim myItemLongAnswer = New ItemLongAnswer
        Dim attribute0 As System.Xml.XmlAttribute = Nothing
        Dim attribute1 As System.Xml.XmlAttribute = Nothing
        Dim myNode As System.Xml.XmlNode = Nothing
        Dim secondNode As System.Xml.XmlElement = Nothing
        Dim questionText As String = String.Empty
        Dim sampleAnswerText As String = String.Empty

        For Each flowNode As Xml.XmlNode In itemNode.SelectNodes("presentation/flow/flow")
            attribute0 = flowNode.Attributes("class")
            If attribute0 IsNot Nothing Then
                Select Case attribute0.Value.ToUpperInvariant
                    Case "QUESTION_BLOCK"
                        questionText = flowNode.InnerText
                        ' strip formatting tags
                        If questionText.Contains("<"c) Then
                            questionText = Me.StripFormattingTags(questionText)
                        End If
                        ' remove unicode character sequences
                        If questionText.Contains("&#") Then
                            questionText = GetDecodedCharacterString(questionText)
                        End If
                        myItemLongAnswer.TextString1 = questionText
                        myItemLongAnswer.TextRtf1 = RichTextUtilities.TextToRtf(questionText)
                    Case Else
                        ' do nothing
                End Select
            End If
        Next

        ' to get sample answer text
        For Each itemChild As Xml.XmlNode In itemNode.ChildNodes
            If itemChild.Name = "itemfeedback" Then
                attribute1 = itemChild.Attributes("ident")
                If attribute1 IsNot Nothing Then
                    If attribute1.Value = "solution" Then
                        secondNode = itemChild.SelectSingleNode("solution")
                        sampleAnswerText = secondNode.InnerText
                        ' strip formatting tags
                        If sampleAnswerText.Contains("<"c) Then
                            sampleAnswerText = Me.StripFormattingTags(sampleAnswerText)
                        End If
                        ' remove unicode character sequences
                        If sampleAnswerText.Contains("&#") Then
                            sampleAnswerText = GetDecodedCharacterString(sampleAnswerText)
                        End If
                        myItemLongAnswer.TextString2 = sampleAnswerText
                        myItemLongAnswer.TextRtf2 = RichTextUtilities.TextToRtf(sampleAnswerText)
                        Exit For
                    End If
                End If
            End If
        Next

        Return myItemLongAnswer

    End Function

#End Region

#Region " Enable Import Answer Controls "

    Private Sub EnableControls(ByVal enabled As Boolean)
        ' enables frame controls and dock menu items
        Dim myControl As Control = Nothing
        For Each myControl In Controls
            myControl.Enabled = enabled
        Next

    End Sub

#End Region

#Region " Process Answers "

    Private Function ProcessAnswersForGIFT(ByVal myImportItem As ImportItem) As ImportItem
        ' count letters
        Dim result = myImportItem
        Dim answer = myImportItem.AnswerBlock
        For answerIndex = 0 To answer.Length - 1

        Next
        Return result
    End Function

#End Region

#Region " Fill in the Blank Import "

    ''' <summary>
    ''' Appends a fixed run of underscores after every ']' so that each blank shows a writing line.
    ''' Example: 'Sky is [1].' becomes 'Sky is [1]____________.'.
    ''' </summary>
    Private Function AddFillBlankAnswerLines(ByVal text As String) As String

        Dim line = System.Text.RegularExpressions.Regex.Replace(text, "\]", "]____________")

        Return line
    End Function

    ''' <summary>
    ''' Makes two passes over a hidden RichTextBox, one character at a time. The first recolours
    ''' pure red (255, 0, 0) text to the marker colour (254, 1, 1). The second gives every
    ''' marker-coloured character a near-white back colour (254, 254, 254), including text the other
    ''' helpers already set to the marker colour.
    ''' </summary>
    Private Function UpdateFillBlankAnswerColoring(ByVal rtf As String) As String
        ' handles case where [and] are at beginning and end of fill blank
        Dim rtb As System.Windows.Forms.RichTextBox = Nothing
        Dim color1 As System.Drawing.Color
        Try
            rtb = New System.Windows.Forms.RichTextBox
            rtb.Rtf = rtf

            ' change colored blocks to invisible color
            color1 = System.Drawing.Color.FromArgb(255, 255, 0, 0)
            For charIndex As Integer = 0 To rtb.Text.Length - 1
                rtb.Select(charIndex, 1)
                If Utilities.ColorsAreEqual(rtb.SelectionColor, System.Drawing.Color.FromArgb(255, 0, 0)) Then
                    rtb.SelectionColor = System.Drawing.Color.FromArgb(254, 1, 1)
                End If
            Next

            For charIndex As Integer = 0 To rtb.Text.Length - 1
                rtb.Select(charIndex, 1)
                If Utilities.ColorsAreEqual(rtb.SelectionColor, System.Drawing.Color.FromArgb(254, 1, 1)) Then
                    rtb.SelectionBackColor = System.Drawing.Color.FromArgb(254, 254, 254)
                End If
            Next

            Return MonoRichTextBox.WithTextEscaped(rtb.Rtf, rtb.Text)
        Finally
            ' Finally runs on every exit, so the hidden control is emptied and disposed even if
            ' loading the RTF throws.
            If rtb IsNot Nothing Then
                If Not rtb.IsDisposed Then
                    rtb.Rtf = String.Empty
                    rtb.Dispose()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Writes each answer word into the question RTF in three steps. First, words without a
    ''' matching '[n]' blank in the question are removed from wordItems, which is the caller's
    ''' collection. Next, every '[...]' becomes '[#]' and all underscores are deleted. Last, each
    ''' '[#]' in turn is replaced by '[n]' plus the word, and the word is coloured (254, 1, 1).
    ''' Example: 'Sky is [1]____.' with the word 'blue' gives 'Sky is [1]blue.' with 'blue'
    ''' coloured.
    ''' </summary>
    Private Function GetFillBlankAnswerText(ByVal rtf As String, ByVal wordItems As WordItemCollection) As String
        ' handles case where [and] are at beginning and end of fill blank
        Dim answerString = String.Empty
        Dim answerText = String.Empty
        Dim answerIndex As Integer
        Dim rtbFinds As System.Windows.Forms.RichTextBoxFinds
        Dim rtb As System.Windows.Forms.RichTextBox = Nothing
        Dim uniqueIndexText = String.Empty

        Try
            rtb = New System.Windows.Forms.RichTextBox
            MonoRichTextBox.SetRtf(rtb, rtf) ' Mono reads a final \par as one more line

            ' check that we have a blank for each answer
            ' if not, then delete the answer
            For wordIndex = wordItems.Count - 1 To 0 Step -1
                ' Walking from the last word down lets RemoveAt drop an entry without shifting the
                ' ones still to be checked. Each search starts again at 0 because answerIndex is
                ' reset after every pass.
                uniqueIndexText = (wordIndex + 1).ToString
                answerString = "[" + uniqueIndexText + "]"
                answerIndex = rtb.Find(answerString, answerIndex, rtbFinds)
                If answerIndex = -1 Then
                    ' no blank is present for this answer so delete the answer
                    wordItems.RemoveAt(wordIndex)
                End If
                answerIndex = 0
            Next

            'convert all underscore blocks to "#"
            MonoRichTextBox.SetRtf(rtb, System.Text.RegularExpressions.Regex.Replace(MonoRichTextBox.GetRtf(rtb), "\[.*?\]", "[#]"))
            MonoRichTextBox.SetRtf(rtb, System.Text.RegularExpressions.Regex.Replace(MonoRichTextBox.GetRtf(rtb), "_", ""))


            ' handle case where [and] are at beginning and end of fill blank
            ' insert answer string prior to underscore blocks 
            Dim secondIndex As Integer
            Dim answerLength As Integer
            Dim answerLengthModifier As Integer
            ' answerIndex carries each found position into the next search and moves one past it
            ' after an insert, so the words fill the '[#]' blanks from left to right.
            For wordIndex = 0 To wordItems.Count - 1
                If answerIndex <> -1 Then
                    answerString = "[#]"
                    uniqueIndexText = (wordIndex + 1).ToString
                    answerText = "[" + uniqueIndexText + "]" + wordItems(wordIndex).WordText
                    ' iterate thru Rtf loading Rtf into rich text box
                    answerIndex = rtb.Find(answerString, answerIndex, rtbFinds)
                    If answerIndex <> -1 Then rtb.Select(answerIndex, answerString.Length) ' Mono's Find does not select what it finds
                    If answerIndex <> -1 Then
                        If rtb.SelectionLength <> 0 Then
                            ' replace the underscore block
                            rtb.SelectedText = answerText
                            ' find inserted text
                            secondIndex = rtb.Find(answerText, answerIndex, rtbFinds)
                            If secondIndex <> -1 Then rtb.Select(secondIndex, answerText.Length)
                            If secondIndex <> -1 Then
                                ' Works out how much of the inserted text is the word. '[1]blue'
                                ' has 7 characters and the scan reaches ']' after 3, so the 4
                                ' characters just past ']' are coloured.
                                answerLength = rtb.SelectionLength
                                answerLengthModifier = 0
                                ' look for the "]" char to eliminate
                                For selectionIndex As Integer = secondIndex To rtb.TextLength - 1
                                    answerLengthModifier += 1
                                    rtb.Select(selectionIndex, 1)
                                    If rtb.SelectedText = "]" Then
                                        ' change start of select to one past this character
                                        secondIndex = selectionIndex + 1
                                        answerLength = answerLength - answerLengthModifier
                                        Exit For
                                    End If
                                Next
                                rtb.SelectionStart = secondIndex
                                rtb.SelectionLength = answerLength
                                rtb.SelectionColor = System.Drawing.Color.FromArgb(254, 1, 1)
                            End If
                            answerIndex += 1
                        End If
                    End If
                End If
            Next

            Return MonoRichTextBox.WithTextEscaped(rtb.Rtf, rtb.Text)

        Finally
            If rtb IsNot Nothing Then
                If Not rtb.IsDisposed Then
                    rtb.Rtf = String.Empty
                    rtb.Dispose()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Rewrites every '[...]' span as '[#]' followed by underscores, then numbers the '#' marks in
    ''' order. Example: 'Sky is [blue] and grass [green].' becomes 'Sky is [1]' plus underscores,
    ''' then ' and grass [2]' plus underscores, then the period. The regex is non-greedy, so each
    ''' bracket pair is replaced separately.
    ''' </summary>
    Private Function GetFillBlankQuestionForStandardImport(ByVal originalRtf As String) As String
        Dim answerFound As String = String.Empty
        Dim rtb As System.Windows.Forms.RichTextBox = Nothing
        Dim answerNumber As Integer
        Dim selectionIndex As Integer
        Dim bracketIndex As Boolean
        Try
            rtb = New System.Windows.Forms.RichTextBox
            rtb.Rtf = originalRtf
            ' replace answer blocks with answer lines
            rtb.Rtf = System.Text.RegularExpressions.Regex.Replace(MonoRichTextBox.WithTextEscaped(rtb.Rtf, rtb.Text), "\[.*?\]", "[#]____________")
            ' TextLength is read again on every pass, so replacing '#' with a two-digit number
            ' such as 10 still leaves the scan on the right characters. A '#' counts only when it
            ' comes directly after '['.
            Do While selectionIndex < rtb.TextLength - 1
                rtb.Select(selectionIndex, 1)
                answerFound = rtb.SelectedText
                If answerFound = "[" Then
                    bracketIndex = True
                Else
                    If answerFound = "#" And bracketIndex Then
                        answerNumber += 1
                        rtb.SelectedText = answerNumber
                        bracketIndex = False
                    Else
                        bracketIndex = False
                    End If
                End If
                selectionIndex += 1
            Loop

            Return MonoRichTextBox.WithTextEscaped(rtb.Rtf, rtb.Text)
        Finally
            If rtb IsNot Nothing Then
                If Not rtb.IsDisposed Then
                    rtb.Rtf = String.Empty
                    rtb.Dispose()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Colours the text inside each '[...]' with (254, 1, 1), removes every ']', turns every '['
    ''' into '[#]' and numbers the '#' marks in order. Example: 'Sky is [blue].' becomes 'Sky is
    ''' [1]blue.' with 'blue' coloured; UpdateFillBlankAnswerColoring later adds its back colour.
    ''' </summary>
    Private Function GetFillBlankAnswerForStandardImport(ByVal originalRtf As String) As String
        Dim answerStart As Integer
        Dim answerFound As String = String.Empty
        Dim rtb As System.Windows.Forms.RichTextBox = Nothing
        Dim answerNumber As Integer
        Dim selectionIndex As Integer
        Dim bracketIndex As Boolean
        Dim bracketIndex2 As Boolean
        Dim selectionIndex2 As Integer
        Try
            rtb = New System.Windows.Forms.RichTextBox
            MonoRichTextBox.SetRtf(rtb, originalRtf) ' Mono reads a final \par as one more line
            ' get the answer text
            ' mark bracket text to color #FE0101
            For selectionIndex = 0 To rtb.Text.Length - 1
                rtb.Select(selectionIndex, 1)
                If rtb.SelectedText = "[" Then
                    bracketIndex = True
                    answerStart = selectionIndex + 1
                Else
                    If rtb.SelectedText = "]" Then
                        bracketIndex = False
                        ' Coloured as one run: Mono's RTF reader drops the colour of a run of one
                        ' letter, and colouring letter by letter gives each letter its own run.
                        rtb.Select(answerStart, selectionIndex - answerStart)
                        rtb.SelectionColor = System.Drawing.Color.FromArgb(254, 1, 1)
                    End If
                End If
            Next

            ' remove the ending brackets "]"
            MonoRichTextBox.SetRtf(rtb, System.Text.RegularExpressions.Regex.Replace(MonoRichTextBox.GetRtf(rtb), "\]", ""))

            ' replace the opening bracket "[" with a label "[#]"
            MonoRichTextBox.SetRtf(rtb, System.Text.RegularExpressions.Regex.Replace(MonoRichTextBox.GetRtf(rtb), "\[", "[#]"))

            ' create answer string in blanks
            Do While selectionIndex2 < rtb.TextLength - 1
                rtb.Select(selectionIndex2, 1)
                answerFound = rtb.SelectedText
                If answerFound = "[" Then
                    bracketIndex2 = True
                Else
                    If answerFound = "#" And bracketIndex2 Then
                        answerNumber += 1
                        rtb.SelectedText = answerNumber
                        bracketIndex2 = False
                    Else
                        bracketIndex2 = False
                    End If
                End If
                selectionIndex2 += 1
            Loop

            Return MonoRichTextBox.WithTextEscaped(rtb.Rtf, rtb.Text)
        Finally
            If rtb IsNot Nothing Then
                If Not rtb.IsDisposed Then
                    rtb.Rtf = String.Empty
                    rtb.Dispose()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Collects the text between each '[' and the following ']' as a WordItem, both as plain text
    ''' and as RTF, in order of appearance. Example: in 'Sky is [blue].' the '[' at index 7 sets the
    ''' start to 8, four characters follow, and ']' selects 'blue'. An empty pair '[]' gives an
    ''' empty word.
    ''' </summary>
    Private Function GetFillBlankWordsForStandardImport(ByVal originalRtf As String) As WordItemCollection
        Dim answer As String = String.Empty
        Dim rtb As System.Windows.Forms.RichTextBox = Nothing
        Dim result As WordItemCollection
        Dim newWord As WordItem
        Dim indexStart As Integer
        Dim indexLength As Integer
        Try
            rtb = New System.Windows.Forms.RichTextBox
            rtb.Rtf = originalRtf
            ' get the answer text between the brackets
            result = New WordItemCollection
            newWord = Nothing
            For index = 0 To rtb.Text.Length - 1
                rtb.Select(index, 1)
                If rtb.SelectedText = "[" Then
                    indexStart = index + 1
                    indexLength = 0
                Else
                    If rtb.SelectedText = "]" Then
                        newWord = New WordItem
                        rtb.SelectionStart = indexStart
                        rtb.SelectionLength = indexLength
                        newWord.WordRtf += rtb.SelectedRtf
                        newWord.WordText += rtb.SelectedText
                        result.Add(newWord)
                    End If
                    indexLength += 1
                End If
            Next

            Return result
        Finally
            If rtb IsNot Nothing Then
                If Not rtb.IsDisposed Then
                    rtb.Rtf = String.Empty
                    rtb.Dispose()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Works like GetFillBlankWordsForStandardImport but reads between GIFT braces, after every '='
    ''' has been removed, so '{=blue}' gives 'blue'. The '=' removal applies to the whole question,
    ''' not only inside braces.
    ''' </summary>
    Private Function GetFillBlankWordsForGIFTImport(ByVal originalRtf As String) As WordItemCollection
        Dim answer As String = String.Empty
        Dim rtb As System.Windows.Forms.RichTextBox = Nothing
        Dim result As WordItemCollection
        Dim newWord As WordItem
        Dim indexStart As Integer
        Dim indexLength As Integer
        Try
            rtb = New System.Windows.Forms.RichTextBox
            rtb.Rtf = originalRtf
            ' remove the equals
            rtb.Rtf = System.Text.RegularExpressions.Regex.Replace(MonoRichTextBox.WithTextEscaped(rtb.Rtf, rtb.Text), "\=", "")

            ' get the answer text between the braces
            result = New WordItemCollection
            newWord = Nothing
            For index = 0 To rtb.Text.Length - 1
                rtb.Select(index, 1)
                If rtb.SelectedText = "{" Then
                    indexStart = index + 1
                    indexLength = 0
                Else
                    If rtb.SelectedText = "}" Then
                        newWord = New WordItem
                        rtb.SelectionStart = indexStart
                        rtb.SelectionLength = indexLength
                        newWord.WordRtf += rtb.SelectedRtf
                        newWord.WordText += rtb.SelectedText
                        result.Add(newWord)
                    End If
                    indexLength += 1
                End If
            Next

            Return result
        Finally
            If rtb IsNot Nothing Then
                If Not rtb.IsDisposed Then
                    rtb.Rtf = String.Empty
                    rtb.Dispose()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Turns GIFT braces into brackets one character at a time, then applies the same
    ''' numbered-blank rewrite as GetFillBlankQuestionForStandardImport. Example: 'The sky is
    ''' {=blue} today.' becomes 'The sky is [1]' followed by underscores and ' today.'.
    ''' </summary>
    Private Function GetFillBlankQuestionForGIFTImport(ByVal originalRtf As String) As String
        Dim answer As String = String.Empty
        Dim rtb As System.Windows.Forms.RichTextBox = Nothing
        Dim answerNumber As Integer
        Dim selectionIndex As Integer
        Dim bracketIndex As Boolean
        Try
            rtb = New System.Windows.Forms.RichTextBox
            rtb.Rtf = originalRtf
            ' change braces to brackets
            For charIndex = 0 To rtb.TextLength - 1
                rtb.Select(charIndex, 1)
                If rtb.SelectedText = "{" Then
                    rtb.SelectedText = "["
                End If
                If rtb.SelectedText = "}" Then
                    rtb.SelectedText = "]"
                End If
            Next

            ' replace answer blocks with answer lines
            rtb.Rtf = System.Text.RegularExpressions.Regex.Replace(MonoRichTextBox.WithTextEscaped(rtb.Rtf, rtb.Text), "\[.*?\]", "[#]____________")
            While selectionIndex < rtb.TextLength - 1
                rtb.Select(selectionIndex, 1)
                answer = rtb.SelectedText
                If answer = "[" Then
                    bracketIndex = True
                Else
                    If answer = "#" And bracketIndex Then
                        answerNumber += 1
                        rtb.SelectedText = answerNumber
                        bracketIndex = False
                    Else
                        bracketIndex = False
                    End If
                End If
                selectionIndex += 1
            End While

            Return MonoRichTextBox.WithTextEscaped(rtb.Rtf, rtb.Text)
        Finally
            If rtb IsNot Nothing Then
                If Not rtb.IsDisposed Then
                    rtb.Rtf = String.Empty
                    rtb.Dispose()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Braces become brackets and the bracketed text is coloured (254, 1, 1). Then every ']' and
    ''' '=' is removed and each '[' becomes a numbered '[n]'. Because '=' is removed after
    ''' colouring, the answer word itself stays coloured: '{=blue}' ends as '[1]blue'.
    ''' </summary>
    Private Function GetFillBlankAnswerForGIFTImport(ByVal originalRtf As String) As String
        Dim answerStart As Integer
        Dim answer As String = String.Empty
        Dim rtb As System.Windows.Forms.RichTextBox = Nothing
        Dim answerNumber As Integer
        Dim selectionIndex As Integer
        Dim bracketIndex As Boolean
        Dim bracketIndex2 As Boolean
        Dim selectionIndex2 As Integer

        Try
            rtb = New System.Windows.Forms.RichTextBox
            MonoRichTextBox.SetRtf(rtb, originalRtf) ' Mono reads a final \par as one more line

            ' change braces to brackets
            For selectionIndex = 0 To rtb.TextLength - 1
                rtb.Select(selectionIndex, 1)
                If rtb.SelectedText = "{" Then
                    rtb.SelectedText = "["
                End If
                If rtb.SelectedText = "}" Then
                    rtb.SelectedText = "]"
                End If
            Next

            ' mark bracket text to color #FE0101
            For selectionIndex = 0 To rtb.Text.Length - 1
                rtb.Select(selectionIndex, 1)
                If rtb.SelectedText = "[" Then
                    bracketIndex = True
                    answerStart = selectionIndex + 1
                Else
                    If rtb.SelectedText = "]" Then
                        bracketIndex = False
                        ' Coloured as one run: Mono's RTF reader drops the colour of a run of one
                        ' letter, and colouring letter by letter gives each letter its own run.
                        rtb.Select(answerStart, selectionIndex - answerStart)
                        rtb.SelectionColor = System.Drawing.Color.FromArgb(254, 1, 1)
                    End If
                End If
            Next

            ' remove the ending brackets "]"
            MonoRichTextBox.SetRtf(rtb, System.Text.RegularExpressions.Regex.Replace(MonoRichTextBox.GetRtf(rtb), "\]", ""))

            ' remove the equals
            MonoRichTextBox.SetRtf(rtb, System.Text.RegularExpressions.Regex.Replace(MonoRichTextBox.GetRtf(rtb), "\=", ""))

            ' replace the opening bracket "[" with a label "[#]"
            MonoRichTextBox.SetRtf(rtb, System.Text.RegularExpressions.Regex.Replace(MonoRichTextBox.GetRtf(rtb), "\[", "[#]"))

            Do While selectionIndex2 < rtb.TextLength - 1
                rtb.Select(selectionIndex2, 1)
                answer = rtb.SelectedText
                If answer = "[" Then
                    bracketIndex2 = True
                Else
                    If answer = "#" And bracketIndex2 Then
                        answerNumber += 1
                        rtb.SelectedText = answerNumber
                        bracketIndex2 = False
                    Else
                        bracketIndex2 = False
                    End If
                End If
                selectionIndex2 += 1
            Loop

            Return MonoRichTextBox.WithTextEscaped(rtb.Rtf, rtb.Text)
        Finally
            If rtb IsNot Nothing Then
                If Not rtb.IsDisposed Then
                    rtb.Rtf = String.Empty
                    rtb.Dispose()
                End If
            End If
        End Try

    End Function


    Private Function ModifyFillBlanksForStandardImport(ByVal originalRtf As String) As String
        ' process underscore answer blocks in RTF
        ' insert "]" marker
        ' insert "[" marker
        Dim answer As String = String.Empty
        Dim rtb As System.Windows.Forms.RichTextBox = Nothing
        Dim bracketEnd As Boolean
        Dim bracketStart As Boolean
        Dim bracketIndex As Boolean
        Try
            rtb = New System.Windows.Forms.RichTextBox
            rtb.Rtf = originalRtf
            ' remove answer text
            rtb.Rtf = System.Text.RegularExpressions.Regex.Replace(rtb.Rtf, "\[.*?\]", "")
            ' mark the end bracket and start bracket of the underscore blocks
            For selectionIndex = rtb.Text.Length - 1 To 0 Step -1
                rtb.Select(selectionIndex, 1)
                If rtb.SelectionColor = System.Drawing.Color.FromArgb(254, 1, 1) Then
                    If Not bracketStart Then
                        rtb.SelectedText = rtb.SelectedText + "]"
                        rtb.Update()
                        bracketStart = True
                        bracketIndex = False
                        bracketEnd = True
                    End If
                Else
                    If bracketEnd Then
                        If Not bracketIndex Then
                            rtb.SelectedText = rtb.SelectedText + "["
                            rtb.Update()
                            bracketIndex = True
                            bracketStart = False
                            bracketEnd = False
                        End If
                    End If
                End If
                If selectionIndex = 0 Then
                    If bracketEnd Then
                        rtb.SelectedText = "[" + rtb.SelectedText
                        rtb.Update()
                    End If
                End If
            Next


            Return rtb.Text
        Finally
            If rtb IsNot Nothing Then
                If Not rtb.IsDisposed Then
                    rtb.Rtf = String.Empty
                    rtb.Dispose()
                End If
            End If
        End Try
    End Function


#End Region

#Region " Common Utilities "

    ''' <summary>
    ''' Removes all leading digits, then one '.' after optional spaces, trimming around it, so '12.
    ''' What' gives 'What'. When the text runs out, Substring throws ArgumentOutOfRangeException and
    ''' the original text is returned, so an all-digit '12' or an empty string comes back unchanged.
    ''' </summary>
    Private Function StripLeadingNumber(ByVal text As String) As String
        Dim result = text
        Try
            Do
                If IsNumeric(result.Substring(0, 1)) Then
                    result = result.Substring(1)
                Else
                    '  do nothing
                End If
            Loop While IsNumeric(result.Substring(0, 1))

            result = result.Trim
            If result.Substring(0, 1) = "." Then
                result = result.Substring(1)
            End If
            result = result.Trim
            Return result
        Catch ex As ArgumentOutOfRangeException
            Return text
        End Try
    End Function

    ''' <summary>
    ''' Drops the first character after trimming, whatever it is, then a '.' if one follows: 'a.
    ''' Paris' gives 'Paris' and 'b) Rome' gives ') Rome'. If the text becomes empty, Substring
    ''' throws and the original is returned, so 'a' comes back as 'a'.
    ''' </summary>
    Private Function StripLeadingLetter(ByVal text As String) As String
        Dim result = text
        Try
            result = result.Trim
            result = result.Substring(1)
            result = result.Trim
            If result.Substring(0, 1) = "." Then
                result = result.Substring(1)
            End If
            result = result.Trim
            Return result
        Catch ex As ArgumentOutOfRangeException
            Return text
        End Try
    End Function

    ''' <summary>
    ''' True when the trimmed, lower-cased line starts with a letter from a to z followed by '.',
    ''' optionally after '*'. 'B. Rome' and '*c. Lyon' qualify; 'B) Rome' does not.
    ''' </summary>
    Private Function LineStartsWithLetter(ByVal line As String) As Boolean
        Dim result As Boolean
        Dim letters = "abcdefghijklmnopqrstuvwxyz"
        Dim testLetter = String.Empty
        Dim testString = String.Empty
        Try
            For letterIndex = 0 To 25
                testLetter = letters.Substring(letterIndex, 1) + "."
                testString = "*" + testLetter
                ' check for asterisk too "*" indicating correct answer
                If line.Trim.ToLower.StartsWith(testLetter) OrElse line.Trim.ToLower.StartsWith(testString) Then
                    result = True
                    Exit For
                End If
            Next

        Catch ex As System.ArgumentOutOfRangeException
            ' do nothing
        Finally

        End Try
        Return result

    End Function

    Private Function FindAnswerLettersInString(ByVal value As String) As String
        Dim alphabet = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Dim firstPos As Integer
        Dim secondPos As Integer
        Dim myLength As Integer
        Dim result As String = String.Empty
        firstPos = value.IndexOf("(")
        secondPos = value.IndexOf(")")
        myLength = secondPos - firstPos + 1
        result = value.Substring(firstPos, myLength)
        Dim myArray = result.ToUpperInvariant
        Dim answerString = String.Empty
        For compare = 0 To 10

            If myArray.Contains(alphabet(compare)) Then
                answerString += alphabet(compare)
            End If
        Next

        Return answerString
    End Function

    ''' <summary>
    ''' Removes each '&lt;...&gt;' tag with a non-greedy pattern and keeps the text between tags, so
    ''' '&lt;p&gt;Hi &lt;b&gt;there&lt;/b&gt;&lt;/p&gt;' gives 'Hi there'. Because '.' does not
    ''' match a newline by default, a tag that spans lines is left in place.
    ''' </summary>
    Private Function StripFormattingTags(ByVal text As String) As String
        Dim result As String = String.Empty
        Dim pattern = "\<.*?\>"
        Dim replace = String.Empty

        result = System.Text.RegularExpressions.Regex.Replace(text, pattern, replace)

        Return result
    End Function

    Private Function GetCorrectChoiceIndex(ByVal correctResponse As String) As Integer
        If correctResponse.Trim = String.Empty Then
            Return -1
        End If
        Dim letter = correctResponse.Substring(correctResponse.Length - 1)
        Dim Letters = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"

        Return Letters.IndexOf(letter.ToUpper)
    End Function

    ''' <summary>
    ''' Finds every '&amp;#' start position from left to right, then replaces the sequences from
    ''' right to left in a hidden TextBox. Working backwards means a replacement that shortens the
    ''' text never moves a position still to be handled. Example: in 'It&amp;#8217;s' the
    ''' seven-character sequence is replaced by the right single quotation mark.
    ''' </summary>
    Private Function GetDecodedCharacterString(ByVal text As String) As String
        Dim result As String = text
        Dim indexList = New System.Collections.ArrayList
        Dim indexStart As Integer
        Do
            ' collect the start index of each encoded character sequence
            indexStart = text.IndexOf("&#", indexStart)
            If indexStart > -1 Then
                indexList.Add(indexStart)
                ' The next search starts one past the hit, so adjacent sequences such as
                ' '&#39;&#39;' are both found.
                indexStart = indexStart + 1
            End If
        Loop While indexStart > -1

        If indexList.Count > 0 Then
            Dim testString As String = String.Empty
            Dim newChar As String = String.Empty
            Dim myApostrophes As New System.Windows.Forms.TextBox
            myApostrophes.Text = text
            For itemIndex = indexList.Count - 1 To 0 Step -1
                indexStart = indexList(itemIndex)
                ' A sequence is tried at 7, 6 and then 5 characters until one ends in ";". For
                ' example, "&#8217;" fits 7. "&#39;" followed by more text fails at 7 and 6 and
                ' fits at 5. If fewer than 5 characters remain, the sequence is left as it is.
                If myApostrophes.TextLength >= indexStart + 7 Then
                    myApostrophes.Select(indexStart, 7)
                Else
                    If myApostrophes.TextLength >= indexStart + 6 Then
                        myApostrophes.Select(indexStart, 6)
                    Else
                        If myApostrophes.TextLength >= indexStart + 5 Then
                            myApostrophes.Select(indexStart, 5)
                        Else
                            ' do nothing
                            Continue For
                        End If
                    End If
                End If
                testString = myApostrophes.SelectedText
                If testString.Substring(testString.Length - 1, 1) <> ";" Then
                    If myApostrophes.TextLength >= indexStart + 6 Then
                        myApostrophes.Select(indexStart, 6)
                        testString = myApostrophes.SelectedText
                    End If
                End If
                If testString.Substring(testString.Length - 1, 1) <> ";" Then
                    If myApostrophes.TextLength >= indexStart + 5 Then
                        myApostrophes.Select(indexStart, 5)
                        testString = myApostrophes.SelectedText
                    End If
                End If

                If testString.Substring(testString.Length - 1, 1) = ";" Then
                    ' remove ";"
                    testString = testString.Substring(0, testString.Length - 1)
                Else
                    ' do nothing
                End If
                testString = testString.Replace("&#", "")
                ' Only the digits are passed on. "&#8217;" arrives as "8217".
                newChar = GetDecodedCharacter(testString)
                ' replace the encoded character string with the decoded character
                myApostrophes.SelectedText = newChar
            Next

            ' The TextBox is created only when at least one sequence exists, and it is disposed
            ' once its text has been read.
            result = myApostrophes.Text
            myApostrophes.Dispose()
        End If
        Return result
    End Function

    ''' <summary>
    ''' The selected sequence, semicolon included, is replaced by whatever string this returns.
    ''' </summary>
    Private Function GetDecodedCharacter(ByVal encodedString As String) As String
        Dim result = encodedString
        ' Only the listed codes are converted. Any other digits come back unchanged, so "&#1234;"
        ' ends up as "1234" in the text. The three-digit and four-digit forms with leading zeros
        ' are accepted for the shorter codes.
        Select Case encodedString
            Case "8216" ' left single quotation mark
                result = Char.ConvertFromUtf32(8216)
            Case "8217" ' right single quotation mark (curly apostrophe)
                result = Char.ConvertFromUtf32(8217)
            Case "8220" ' left double quotation mark
                result = Char.ConvertFromUtf32(8220)
            Case "8221" ' right double quotation mark
                result = Char.ConvertFromUtf32(8221)
            Case "8212" ' em dash
                result = Char.ConvertFromUtf32(8212)
            Case "0091", "091", "91"
                result = Char.ConvertFromUtf32(91)
            Case "0093", "093", "93"
                result = Char.ConvertFromUtf32(93)
            Case "0039", "039", "39"
                result = Char.ConvertFromUtf32(39)
            Case "0034", "034", "34"
                result = Char.ConvertFromUtf32(34)
            Case Else
                ' do nothing
        End Select
        Return result
    End Function


#End Region

End Class
