Imports System.ComponentModel

Imports Telerik.WinControls


''' <summary>
''' Export dialog: the user picks one of five formats, then OK asks for a .txt path and writes the
''' active questions in that format.
''' </summary>
Public Class FormExport

    ''' <summary>
    ''' Running question count used by the GIFT and standard exports. Each export resets it to 0
    ''' before its loop.
    ''' </summary>
    Private m_questionNumbering As Integer
    Private _testItems As TestItemCollection
    Friend Property TestItems() As TestItemCollection
        Get
            Return _testItems
        End Get
        Set(ByVal value As TestItemCollection)
            _testItems = value
        End Set
    End Property
    Public Sub New(testItems As TestItemCollection)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        'use the standard windows font for our form
        Dim fontMgr As System.Drawing.Font = System.Drawing.SystemFonts.MessageBoxFont
        ' Keeps the designer's 9-point size but takes the name and style of the system message-box
        ' font. This must come before AddScreenTipsAndShortcuts, which formats the tips with
        ' Me.Font.
        Me.Font = New System.Drawing.Font(fontMgr.Name, 9, fontMgr.Style)

        ' The form keeps what Clone returns, not the reference passed in. Passing Nothing throws
        ' NullReferenceException here.
        Me.TestItems = CType(testItems.Clone, TestItemCollection)

        ' The designer turns UseWaitCursor on for the form and every control. Clearing it on the
        ' form after InitializeComponent also clears it on the child controls.
        Me.UseWaitCursor = False
        ' Tab order is set after InitializeComponent, once all controls exist.
        Dim tabOrderManager As New TabOrderManager(Me)
        tabOrderManager.SetTabOrder(TabOrderManager.TabScheme.DownFirst)

    End Sub


    Private Sub FormExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PrepareButtonsAndLabels()

    End Sub

    Private Sub PrepareButtonsAndLabels()
        AddScreenTipsAndShortcuts()
        GetScaledImages()
    End Sub


    ''' <summary>
    ''' Each option gets its own screen tip element, prepared with the form font already set in the
    ''' constructor.
    ''' </summary>
    Private Sub AddScreenTipsAndShortcuts()
        Dim screenTipElement As Telerik.WinControls.UI.RadOffice2007ScreenTipElement = Nothing


        screenTipElement = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        screenTipElement.CaptionLabel.Text = "Delimited Format"
        screenTipElement.MainTextLabel.Text = "Export to a delimited text file that can be opened for further editing in any spreadsheet application and is suitable for import to LMS (Learning Management System) services that accept delimited text imports such as Blackboard." & ControlChars.NewLine & ControlChars.NewLine _
            & "The following question types can be imported to Blackboard: multiple choice, true false, fill-in-the-blanks, essay, short response, order, matching, and multiple answer (checklist and statements)." & ControlChars.NewLine & ControlChars.NewLine _
            & "Note that every question with choices requires at least one correct answer." & ControlChars.NewLine & ControlChars.NewLine _
            & "Example:" & ControlChars.NewLine & ControlChars.NewLine _
            & "MC|Ganymede Is a moon Of which planet?|Saturn|incorrect|Uranus|incorrect|Jupiter|correct|Neptune|incorrect"
        RadExtensions.PrepareRadScreenTip(screenTipElement, Me.Font)
        RadRadioButtonDelimitedBlackboard.ButtonElement.ScreenTip = screenTipElement

        screenTipElement = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        screenTipElement.CaptionLabel.Text = "Standard Format"
        screenTipElement.MainTextLabel.Text = "Export to standard format text file that can be opened in any text editor and is suitable for import to Respondus for conversion to other LMS (Learning Management System) formats." & ControlChars.NewLine & ControlChars.NewLine _
            & "The following question types are compatible with the Respondus format: multiple choice, true false, fill-in-the-blanks, matching, essay, short answer, and multiple answer (checklist and statements)." & ControlChars.NewLine & ControlChars.NewLine _
            & "Example:" & ControlChars.NewLine & ControlChars.NewLine _
            & "Points: 1" & ControlChars.NewLine & "1. Ganymede Is a moon of which planet?" & ControlChars.NewLine & ControlChars.NewLine _
            & "a.Saturn" & ControlChars.NewLine & "b.Uranus" & ControlChars.NewLine & "*c.Jupiter" & ControlChars.NewLine & "d.Neptune" & ControlChars.NewLine & ControlChars.NewLine
        RadExtensions.PrepareRadScreenTip(screenTipElement, Me.Font)
        RadRadioButtonRespondusStandard.ButtonElement.ScreenTip = screenTipElement

        screenTipElement = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        screenTipElement.CaptionLabel.Text = "GIFT Format"
        screenTipElement.MainTextLabel.Text = "Export to GIFT (General Import Format Technology) text file that can be opened in any text editor and is suitable for import to LMS (Learning Management System) services such as Moodle and Adobe Captivate." & ControlChars.NewLine & ControlChars.NewLine _
            & "The following question types are permitted in the GIFT format: multiple choice, true-false, matching, short answer, essay, fill-in-the-blanks (one blank), checklist and statements as multiple choice." & ControlChars.NewLine & ControlChars.NewLine _
            & "Example:" & ControlChars.NewLine & ControlChars.NewLine _
            & "Q0001:" & ControlChars.NewLine & "Ganymede Is a moon of which planet?" & ControlChars.NewLine & "{" & ControlChars.NewLine _
            & "~Saturn" & ControlChars.NewLine & "~Uranus" & ControlChars.NewLine & "=Jupiter" & ControlChars.NewLine & "~Neptune" & ControlChars.NewLine & "}" & ControlChars.NewLine & ControlChars.NewLine
        RadExtensions.PrepareRadScreenTip(screenTipElement, Me.Font)
        RadRadioButtonGift.ButtonElement.ScreenTip = screenTipElement

        screenTipElement = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        screenTipElement.CaptionLabel.Text = "Aiken Format"
        screenTipElement.MainTextLabel.Text = "Export to Aiken format text file that can be opened in any text editor and is suitable for import to LMS (Learning Management System) services such as Moodle." & ControlChars.NewLine & ControlChars.NewLine _
            & "Only multiple-choice and true-false type questions are accomodated in the Aiken format." & ControlChars.NewLine & ControlChars.NewLine _
            & "Example:" & ControlChars.NewLine & ControlChars.NewLine _
            & "Coal deposits are formed as a result of" & ControlChars.NewLine & "A.magmatic activity" & ControlChars.NewLine & "B.mineral precipitation" & ControlChars.NewLine & "C.hydrothermal activity" & ControlChars.NewLine & "D.sedimentary processes" & ControlChars.NewLine _
            & "ANSWER: D" & ControlChars.NewLine & ControlChars.NewLine
        RadExtensions.PrepareRadScreenTip(screenTipElement, Me.Font)
        RadRadioButtonAiken.ButtonElement.ScreenTip = screenTipElement

        screenTipElement = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        screenTipElement.CaptionLabel.Text = "Aiken Format Modified"
        screenTipElement.MainTextLabel.Text = "Identical to Aiken Format except correct answers are identified with asterisk." & ControlChars.NewLine & ControlChars.NewLine _
            & "Only multiple-choice and true-false type questions are accomodated in the Aiken modified format." & ControlChars.NewLine & ControlChars.NewLine _
            & "Example:" & ControlChars.NewLine & ControlChars.NewLine _
            & "Coal deposits are formed as a result of" & ControlChars.NewLine & "A.magmatic activity" & ControlChars.NewLine & "B.mineral precipitation" & ControlChars.NewLine & "C.hydrothermal activity" & ControlChars.NewLine & "*D.sedimentary processes" & ControlChars.NewLine & ControlChars.NewLine
        RadExtensions.PrepareRadScreenTip(screenTipElement, Me.Font)
        RadRadioButtonAikenModified.ButtonElement.ScreenTip = screenTipElement


    End Sub


    ''' <summary>
    ''' TryCast skips the label, so only the radio buttons in RadPanel1 get a 16-pixel scaled image.
    ''' Controls outside RadPanel1 are not visited.
    ''' </summary>
    Private Sub GetScaledImages()
        'get scaled images for this form's controls
        Dim boxCheckBox As Telerik.WinControls.UI.RadRadioButton = Nothing
        For Each ctl As Control In Me.RadPanel1.Controls
            boxCheckBox = TryCast(ctl, Telerik.WinControls.UI.RadRadioButton)
            If Not boxCheckBox Is Nothing Then
                ScaledImages.GetRadioButtonScaledImage(boxCheckBox, 16)
            End If
        Next
    End Sub

    Private Sub FormExport_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click

        Me.Export()


    End Sub

    ''' <summary>
    ''' Only the first checked option is acted on. The designer checks the delimited option, and if
    ''' none is checked nothing happens.
    ''' </summary>
    Private Sub Export()
        'export data

        If RadRadioButtonDelimitedBlackboard.IsChecked = True Then
            'export delimited blackboard format
            ExportDelimited()

        ElseIf RadRadioButtonRespondusStandard.IsChecked = True Then
            'export standard format
            ExportStandard()

        ElseIf Me.RadRadioButtonGift.IsChecked = True Then
            'export GIFT format
            ExportGift()

        ElseIf Me.RadRadioButtonAiken.IsChecked = True Then
            'export Aiken format
            ExportAiken()

        ElseIf Me.RadRadioButtonAikenModified.IsChecked = True Then
            'export Aiken modified format
            ExportAikenModified()

        ElseIf Me.RadRadioButtonDesignData.IsChecked = True Then
            'export the design data with a choice of fields and delimiter
            Using myForm As New FormExportWizardDelimited(Me.TestItems)
                myForm.ShowDialog(Me)
            End Using

        End If

    End Sub

    ''' <summary>
    ''' Asks for a .txt path, then writes the Aiken export. Cancel returns without writing or
    ''' changing the stored folder.
    ''' </summary>
    Private Sub ExportAiken()
        'Choose where to save the exported data.
        'Export the data in the specified format.

        Dim filePath As String
        Dim fileNameDefault As String

        fileNameDefault = "MyExport"

        Using saveDialog = New SaveFileDialog()
            saveDialog.ValidateNames = True
            saveDialog.DefaultExt = ".txt"
            saveDialog.AddExtension = True
            saveDialog.OverwritePrompt = True
            ' The dialog opens in the folder from FileUtilities.AcquireExportFolder, and only the
            ' bare default name is filled in.
            saveDialog.InitialDirectory = FileUtilities.AcquireExportFolder(True)
            saveDialog.FileName = fileNameDefault 'do not use full path name for this 
            saveDialog.Filter = "Text (*.txt)|*.txt"

            If saveDialog.ShowDialog() = DialogResult.OK Then
                filePath = saveDialog.FileName

                If filePath Is Nothing Then Return
                ' The chosen folder is stored in the settings as soon as the dialog returns OK,
                ' before anything is written, so it is kept even if writing fails.
                RadFormWorkspace.AppSettings.MyDefaultFolders.ExportFolder = System.IO.Path.GetDirectoryName(filePath)
            Else
                'cancel
                Exit Sub
            End If

            'see https://msdn.microsoft.com/en-us/library/krzb9e4z%28v=vs.71%29.aspx
            filePath = saveDialog.FileName
        End Using

        ' Hourglass is disposed when the Using block ends, including when the export throws.
        Using New Hourglass()
            'open the streamwriter that writes a new file fresh
            ExportDataAiken(filePath)
        End Using
    End Sub


    Private Sub ExportDataAiken(filePath As String)
        'Export data in Aiken format

        Dim result As New System.Text.StringBuilder
        Dim strItem As String = String.Empty

        'clean up 
        m_questionNumbering = 0

        For Each item As TestItem In Me.TestItems
            If item.IsQuestion = True AndAlso item.IsActive = True Then
                ' Only multiple choice and true-false are written, and other types are skipped
                ' without a message. The match on MyInternalName is exact and case-sensitive. The
                ' CType in each formatter throws InvalidCastException if an item with this name is
                ' not of the expected class.
                Select Case item.MyInternalName
                    Case "Multiple Choice"
                        strItem = GetMultipleChoiceAiken(item)
                        result.Append(strItem)
                    Case "True False"
                        strItem = GetTrueFalseAiken(item)
                        result.Append(strItem)

                End Select
            End If
        Next

        ' The whole file is built in memory first, so an exception while formatting any item is
        ' thrown before the file is opened. If OpenStreamWriter returns Nothing, nothing is
        ' written and no message is shown.
        Using sw As IO.StreamWriter = FileUtilities.OpenStreamWriter(filePath, True, True)
            If sw Is Nothing Then
                'do nothing
            Else
                sw.Write(result.ToString)
            End If
        End Using
    End Sub

    Private Function GetMultipleChoiceAiken(item As TestItem) As String
        'Get the multiple choice question and choices formatted for an Aiken format file.


        Dim strItem As String = String.Empty
        Dim correctChoice As Integer
        Dim strCorrectChoice As String = "ANSWER: "

        Dim Item1 As ItemMultipleChoice = CType(item, ItemMultipleChoice)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        strItem &= questionText
        strItem &= ControlChars.NewLine

        For i As Integer = 0 To Item1.Choices.Count - 1

            'get correct choice
            If Item1.Choices(i).SelectedKey = True Then
                ' An Aiken ANSWER line holds one letter. If several choices are keyed the last one
                ' wins: keys on choices 2 and 4 leave correctChoice at 4. With no key it stays 0
                ' and 0 is passed on.
                correctChoice = i + 1
            End If

            'append letter to choice
            strItem &= StringUtilities.GetLetterForNumber(i + 1, False) & ". "

            'get choice text
            strItem &= Item1.Choices(i).TextString

            'write answer choice text to file
            strItem &= ControlChars.NewLine
        Next
        strCorrectChoice &= StringUtilities.GetLetterForNumber(correctChoice, False)
        strItem &= strCorrectChoice
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine


        Return strItem

    End Function

    Private Function GetTrueFalseAiken(item As TestItem) As String
        'Get true false question and choices formatted for an Aiken format file.


        Dim strItem As String = String.Empty
        Dim correctChoice As Integer
        Dim strCorrectChoice As String = "ANSWER: "

        'get question details specific to true false
        Dim Item1 As ItemTrueFalse = CType(item, ItemTrueFalse)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        strItem &= questionText
        strItem &= ControlChars.NewLine

        'get the "True" value
        strItem &= StringUtilities.GetLetterForNumber(1, False) & ". "
        strItem &= "True"
        strItem &= ControlChars.NewLine

        'get the "False" value
        strItem &= StringUtilities.GetLetterForNumber(2, False) & ". "
        strItem &= "False"
        strItem &= ControlChars.NewLine

        'get the correct choice

        If Item1.Choices(0).SelectedKey = True Then
            correctChoice = 1
        Else
            correctChoice = 2
        End If

        strCorrectChoice &= StringUtilities.GetLetterForNumber(correctChoice, False)
        strItem &= strCorrectChoice
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine

        Return strItem


    End Function


    ''' <summary>
    ''' Same dialog steps as ExportAiken, then writes the modified Aiken export.
    ''' </summary>
    Private Sub ExportAikenModified()
        'Choose where to save the exported data.
        'Export the data in the specified format.

        Dim filePath As String
        Dim fileNameDefault As String


        fileNameDefault = "MyExport"

        Using saveDialog = New SaveFileDialog()
            saveDialog.ValidateNames = True
            saveDialog.DefaultExt = ".txt"
            saveDialog.AddExtension = True
            saveDialog.OverwritePrompt = True
            saveDialog.InitialDirectory = FileUtilities.AcquireExportFolder(True)
            saveDialog.FileName = fileNameDefault 'do not use full path name for this 
            saveDialog.Filter = "Text (*.txt)|*.txt"

            If saveDialog.ShowDialog() = DialogResult.OK Then
                filePath = saveDialog.FileName

                If filePath Is Nothing Then Return
                RadFormWorkspace.AppSettings.MyDefaultFolders.ExportFolder = System.IO.Path.GetDirectoryName(filePath)
            Else
                'cancel
                Exit Sub
            End If

            'see https://msdn.microsoft.com/en-us/library/krzb9e4z%28v=vs.71%29.aspx
            filePath = saveDialog.FileName
        End Using

        Using New Hourglass()
            'open the streamwriter that writes a new file fresh
            ExportDataAikenModified(filePath)
        End Using

    End Sub


    Private Sub ExportDataAikenModified(filePath As String)
        'Export data in Aiken modified format

        Dim result As New System.Text.StringBuilder
        Dim strItem As String = String.Empty


        'clean up 
        m_questionNumbering = 0

        For Each item As TestItem In Me.TestItems
            If item.IsQuestion = True AndAlso item.IsActive = True Then
                Select Case item.MyInternalName
                    Case "Multiple Choice"
                        strItem = GetMultipleChoiceAikenModified(item)
                        result.Append(strItem)
                    Case "True False"
                        strItem = GetTrueFalseAikenModified(item)
                        result.Append(strItem)

                End Select
            End If
        Next

        ' As in ExportDataAiken, the text is complete before the file is opened, and a Nothing
        ' writer means nothing is written.
        Using sw As IO.StreamWriter = FileUtilities.OpenStreamWriter(filePath, True, True)
            If sw Is Nothing Then
                'do nothing
            Else
                sw.Write(result.ToString)
            End If
        End Using
    End Sub


    Private Function GetMultipleChoiceAikenModified(item As TestItem) As String
        'Get the multiple choice question and choices formatted for an Aiken modified format file.


        Dim strItem As String = String.Empty


        Dim Item1 As ItemMultipleChoice = CType(item, ItemMultipleChoice)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        strItem &= questionText
        strItem &= ControlChars.NewLine

        For i As Integer = 0 To Item1.Choices.Count - 1

            'get correct choice
            If Item1.Choices(i).SelectedKey = True Then
                ' The asterisk goes before the letter, as in *D. text, and no ANSWER line follows,
                ' so every keyed choice is marked.
                strItem &= "*"
            End If

            'append letter to choice
            strItem &= StringUtilities.GetLetterForNumber(i + 1, False) & ". "

            'get choice text
            strItem &= Item1.Choices(i).TextString

            'write answer choice text to file
            strItem &= ControlChars.NewLine
        Next
        strItem &= ControlChars.NewLine


        Return strItem

    End Function

    Private Function GetTrueFalseAikenModified(item As TestItem) As String
        'Get true false question and choices formatted for an Aiken modified format file.


        Dim strItem As String = String.Empty

        'get question details specific to true false
        Dim Item1 As ItemTrueFalse = CType(item, ItemTrueFalse)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        strItem &= questionText
        strItem &= ControlChars.NewLine

        ' Every entry of Choices is written. Index 0 is labelled True and every later index False.
        For i As Integer = 0 To Item1.Choices.Count - 1
            'get correct choice
            If Item1.Choices(i).SelectedKey = True Then
                strItem &= "*"
            End If

            'append letter to choice
            strItem &= StringUtilities.GetLetterForNumber(i + 1, False) & ". "

            'get choice text
            'get the "True" value
            If i = 0 Then
                strItem &= "True"
            Else
                strItem &= "False"

            End If
            'write answer choice text to file
            strItem &= ControlChars.NewLine

        Next

        strItem &= ControlChars.NewLine

        Return strItem


    End Function

    ''' <summary>
    ''' Same dialog steps as ExportAiken, then writes the GIFT export.
    ''' </summary>
    Private Sub ExportGift()
        'Choose where to save the exported data.
        'Export the data in the specified format.

        Dim filePath As String
        Dim fileNameDefault As String

        fileNameDefault = "MyExport"

        Using saveDialog = New SaveFileDialog()
            saveDialog.ValidateNames = True
            saveDialog.DefaultExt = ".txt"
            saveDialog.AddExtension = True
            saveDialog.OverwritePrompt = True
            saveDialog.InitialDirectory = FileUtilities.AcquireExportFolder(True)
            saveDialog.FileName = fileNameDefault 'do not use full path name for this 
            saveDialog.Filter = "Text (*.txt)|*.txt"

            If saveDialog.ShowDialog() = DialogResult.OK Then
                filePath = saveDialog.FileName

                If filePath Is Nothing Then Return
                RadFormWorkspace.AppSettings.MyDefaultFolders.ExportFolder = System.IO.Path.GetDirectoryName(filePath)
            Else
                'cancel
                Exit Sub
            End If

            'see https://msdn.microsoft.com/en-us/library/krzb9e4z%28v=vs.71%29.aspx
            filePath = saveDialog.FileName
        End Using

        Using New Hourglass()
            'open the streamwriter that writes a new file fresh
            ExportDataGift(filePath)
        End Using
    End Sub

    Private Sub ExportDataGift(filePath As String)
        'Export data in GIFT format

        Dim result As New System.Text.StringBuilder
        Dim strItem As String = String.Empty

        'clean up 
        m_questionNumbering = 0

        For Each item As TestItem In Me.TestItems
            If item.IsQuestion = True AndAlso item.IsActive = True Then
                ' Matching is exact and case-sensitive. Order and List items, and any other
                ' unlisted type, are skipped without a message.
                Select Case item.MyInternalName
                    Case "Multiple Choice"
                        ' The running count gives each question a ::Q0001:: style title. Skipped
                        ' types and inactive items take no number, so titles stay consecutive.
                        m_questionNumbering += 1
                        strItem = "::Q" & GetQuestionNumberStringForGift(m_questionNumbering) & "::"
                        strItem &= ControlChars.NewLine
                        strItem &= GetMultipleChoiceGift(item)
                        result.Append(strItem)
                    Case "True False"
                        m_questionNumbering += 1
                        strItem = "::Q" & GetQuestionNumberStringForGift(m_questionNumbering) & "::"
                        strItem &= ControlChars.NewLine
                        strItem &= GetTrueFalseGift(item)
                        result.Append(strItem)
                    Case "Short Answer"
                        m_questionNumbering += 1
                        strItem = "::Q" & GetQuestionNumberStringForGift(m_questionNumbering) & "::"
                        strItem &= ControlChars.NewLine
                        strItem &= GetShortAnswerGift(item)
                        result.Append(strItem)
                    Case "Long Answer"
                        m_questionNumbering += 1
                        strItem = "::Q" & GetQuestionNumberStringForGift(m_questionNumbering) & "::"
                        strItem &= ControlChars.NewLine
                        strItem &= GetLongAnswerGift(item)
                        result.Append(strItem)
                    Case "Fill-in-the-Blanks"
                        m_questionNumbering += 1
                        strItem = "::Q" & GetQuestionNumberStringForGift(m_questionNumbering) & "::"
                        strItem &= ControlChars.NewLine
                        strItem &= GetFillBlankGift(item)
                        result.Append(strItem)
                    Case "Matching"
                        m_questionNumbering += 1
                        strItem = "::Q" & GetQuestionNumberStringForGift(m_questionNumbering) & "::"
                        strItem &= ControlChars.NewLine
                        strItem &= GetMatchingGift(item)
                        result.Append(strItem)
                    Case "Checklist"
                        m_questionNumbering += 1
                        strItem = "::Q" & GetQuestionNumberStringForGift(m_questionNumbering) & "::"
                        strItem &= ControlChars.NewLine
                        strItem &= GetChecklistGift(item)
                        result.Append(strItem)
                    Case "Statements"
                        m_questionNumbering += 1
                        strItem = "::Q" & GetQuestionNumberStringForGift(m_questionNumbering) & "::"
                        strItem &= ControlChars.NewLine
                        strItem &= GetStatementsGift(item)
                        result.Append(strItem)
                End Select
            End If
        Next

        ' The text is complete before the file is opened. A Nothing writer means nothing is
        ' written.
        Using sw As IO.StreamWriter = FileUtilities.OpenStreamWriter(filePath, True, True)
            If sw Is Nothing Then
                'do nothing
            Else
                sw.Write(result.ToString)
            End If
        End Using
    End Sub

    Private Function GetMultipleChoiceGift(item As TestItem) As String
        'Get the multiple choice question and choices formatted for a GIFT format file.


        Dim strItem As String = String.Empty
        Dim correctChoicesTotal As Integer
        Dim trueFraction As Decimal


        Dim Item1 As ItemMultipleChoice = CType(item, ItemMultipleChoice)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        strItem &= questionText
        strItem &= ControlChars.NewLine

        'write curly brace opening
        strItem &= "{"
        strItem &= ControlChars.NewLine

        'count the correct answers if more than one
        For i As Integer = 0 To Item1.Choices.Count - 1
            If Item1.Choices(i).SelectedKey = True Then
                correctChoicesTotal += 1
            End If
        Next

        ' With two or more correct choices, each correct one gets an equal share of 100 as a ~%n%
        ' weight and each wrong one a plain ~. Two correct give %50%. Three give 100/3 rounded to
        ' five places, 33.33333 each, which sums to 99.99999.
        If correctChoicesTotal > 1 Then
            'fraction = 100 percent
            trueFraction = CDec(100 / correctChoicesTotal)

            ' Decimal.Round with no mode rounds half to even. For example, seven correct choices
            ' give 14.2857142... and round to 14.28571.
            trueFraction = Decimal.Round(trueFraction, 5)

            'remove extra zeros ex. 50.00000 = 50
            trueFraction = RemoveTrailingZerosInDecimal(trueFraction)

            For i As Integer = 0 To Item1.Choices.Count - 1

                'get correct choice
                If Item1.Choices(i).SelectedKey = True Then
                    strItem &= "~" & "%" & trueFraction & "%"
                Else
                    strItem &= "~"
                End If

                'get choice text
                strItem &= Item1.Choices(i).TextString

                'write answer choice text to file
                strItem &= ControlChars.NewLine
            Next
        Else
            ' With exactly one correct choice that choice gets =. With none, every choice is
            ' written with ~ and the question has no right answer.
            For i As Integer = 0 To Item1.Choices.Count - 1

                'get correct choice
                If Item1.Choices(i).SelectedKey = True Then
                    strItem &= "="
                Else
                    strItem &= "~"
                End If

                'get choice text
                strItem &= Item1.Choices(i).TextString

                'write answer choice text to file
                strItem &= ControlChars.NewLine
            Next
        End If


        'write curly brace closing
        strItem &= "}"
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine


        Return strItem

    End Function

    Private Function GetChecklistGift(item As TestItem) As String
        'Get the checklist and choices formatted for a GIFT format file.
        'Display checklist as multiple choice.

        Dim strItem As String = String.Empty
        Dim correctChoicesTotal As Integer
        Dim trueFraction As Decimal

        Dim Item1 As ItemChecklist = CType(item, ItemChecklist)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        strItem &= questionText
        strItem &= ControlChars.NewLine

        'write curly brace opening
        strItem &= "{"
        strItem &= ControlChars.NewLine

        'count the correct answers if more than one
        For i As Integer = 0 To Item1.ChecklistItems.Count - 1
            ' A checked entry counts as correct. Uncounted entries become wrong choices below.
            If Item1.ChecklistItems(i).IsChecked = True Then
                correctChoicesTotal += 1
            End If
        Next

        If correctChoicesTotal > 1 Then
            'fraction = 100 percent
            trueFraction = CDec(100 / correctChoicesTotal)

            trueFraction = Decimal.Round(trueFraction, 5)

            'remove extra zeros ex. 50.00000 = 50
            trueFraction = RemoveTrailingZerosInDecimal(trueFraction)

            For i As Integer = 0 To Item1.ChecklistItems.Count - 1

                'get correct choice
                If Item1.ChecklistItems(i).IsChecked = True Then
                    strItem &= "~" & "%" & trueFraction & "%"
                Else
                    strItem &= "~"
                End If

                'get choice text
                strItem &= Item1.ChecklistItems(i).TextString

                'write answer choice text to file
                strItem &= ControlChars.NewLine
            Next
        Else
            For i As Integer = 0 To Item1.ChecklistItems.Count - 1

                'get correct choice
                If Item1.ChecklistItems(i).IsChecked = True Then
                    strItem &= "="
                Else
                    strItem &= "~"
                End If

                'get choice text
                strItem &= Item1.ChecklistItems(i).TextString

                'write answer choice text to file
                strItem &= ControlChars.NewLine
            Next
        End If

        'write curly brace closing
        strItem &= "}"
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine


        Return strItem

    End Function

    Private Function GetStatementsGift(item As TestItem) As String
        'Get statements and choices formatted for a GIFT format file.
        'Display statements as multiple choice.

        Dim strItem As String = String.Empty
        Dim correctChoicesTotal As Integer
        Dim trueFraction As Decimal

        Dim Item1 As ItemStatements = CType(item, ItemStatements)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        strItem &= questionText
        strItem &= ControlChars.NewLine

        'write curly brace opening
        strItem &= "{"
        strItem &= ControlChars.NewLine

        'count the correct answers if more than one
        For i As Integer = 0 To Item1.StatementItems.Count - 1
            ' A statement counts as correct when IsFalse is False.
            If Item1.StatementItems(i).IsFalse = False Then
                correctChoicesTotal += 1
            End If
        Next

        If correctChoicesTotal > 1 Then
            'fraction = 100 percent
            trueFraction = CDec(100 / correctChoicesTotal)

            trueFraction = Decimal.Round(trueFraction, 5)

            'remove extra zeros ex. 50.00000 = 50
            trueFraction = RemoveTrailingZerosInDecimal(trueFraction)

            For i As Integer = 0 To Item1.StatementItems.Count - 1

                'get correct choice
                If Item1.StatementItems(i).IsFalse = False Then
                    strItem &= "~" & "%" & trueFraction & "%"
                Else
                    strItem &= "~"
                End If

                'get choice text
                strItem &= Item1.StatementItems(i).TextString

                'write answer choice text to file
                strItem &= ControlChars.NewLine
            Next
        Else
            For i As Integer = 0 To Item1.StatementItems.Count - 1

                'get correct choice
                If Item1.StatementItems(i).IsFalse = False Then
                    strItem &= "="
                Else
                    strItem &= "~"
                End If

                'get choice text
                strItem &= Item1.StatementItems(i).TextString

                'write answer choice text to file
                strItem &= ControlChars.NewLine
            Next
        End If

        'write curly brace closing
        strItem &= "}"
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine


        Return strItem

    End Function
    Private Function GetTrueFalseGift(item As TestItem) As String
        'Get true-false question and choices formatted for a GIFT format file.


        Dim strItem As String = String.Empty


        'get question details specific to true false
        Dim Item1 As ItemTrueFalse = CType(item, ItemTrueFalse)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        strItem &= questionText
        strItem &= ControlChars.NewLine

        'write curly brace opening
        strItem &= "{"

        ' The first keyed choice decides: index 0 gives {TRUE} and any later index gives {FALSE}.
        ' With no key the braces stay empty. No newline follows the opening brace, so the answer
        ' stays on one line.
        For i As Integer = 0 To Item1.Choices.Count - 1

            'get correct choice
            If Item1.Choices(i).SelectedKey = True Then
                If i = 0 Then
                    strItem &= "TRUE"
                Else
                    strItem &= "FALSE"
                End If
                Exit For
            End If

        Next

        'write curly brace closing
        strItem &= "}"
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine


        Return strItem


    End Function

    Private Function GetShortAnswerGift(item As TestItem) As String
        'Get the short answer question and answers formatted for a GIFT format file.


        Dim strItem As String = String.Empty


        Dim Item1 As ItemShortAnswer = CType(item, ItemShortAnswer)


        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        'get short answer
        Dim answer As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString2)

        strItem &= questionText
        strItem &= ControlChars.NewLine


        'write short answer
        strItem &= "{" & answer & "}"
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine


        Return strItem

    End Function

    Private Function GetLongAnswerGift(item As TestItem) As String
        'Get the long answer question and answers formatted for a GIFT format file.


        Dim strItem As String = String.Empty


        Dim Item1 As ItemLongAnswer = CType(item, ItemLongAnswer)


        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        'get long answer
        Dim answer As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString2)

        strItem &= questionText
        strItem &= ControlChars.NewLine

        'write long answer
        strItem &= "{" & answer & "}"
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine


        Return strItem

    End Function

    Private Function GetMatchingGift(item As TestItem) As String
        'Get matching question and answers formatted for a GIFT format file.
        'Use badly formed question format.


        Dim strItem As String = String.Empty

        Dim Item1 As ItemMatching = CType(item, ItemMatching)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        Dim rightMatchIndex As String = String.Empty
        Dim leftMatchIndex As String = String.Empty

        strItem &= questionText
        strItem &= ControlChars.NewLine

        'write curly brace opening
        strItem &= "{"
        strItem &= ControlChars.NewLine

        'loop through the match sets
        For i As Integer = 0 To Item1.RightMatchItems.Count - 1

            'get current match index from left choices
            leftMatchIndex = Item1.MatchIndexes(i).Index


            'loop through right choices and compare their index match
            'to our current left match index
            'when we have a successful match, create that equals sign pair
            For j As Integer = 0 To Item1.ItemIndexes.Count - 1

                'get the currrent match index on the right
                rightMatchIndex = Item1.ItemIndexes(j).Value

                ' The whole MatchIndexes(i).Index is compared with
                ' ItemIndexes(j).Value, and the first equal entry wins. Each pair is written as
                ' =left -> right. A left item with no equal entry adds no line.
                If leftMatchIndex = rightMatchIndex Then
                    'write match pairs as equals sign bad format
                    strItem &= "="

                    'left item stem
                    strItem &= Item1.LeftMatchItems(i).TextString

                    'arrow separator
                    strItem &= " -> "

                    'right item choice
                    If j < Item1.RightMatchItems.Count Then
                        strItem &= Item1.RightMatchItems(j).TextString
                    Else
                        strItem &= "-" 'empty answer spots
                    End If

                    strItem &= ControlChars.NewLine

                    'break because we have a matched pair
                    Exit For
                End If

            Next

        Next

        'write curly brace closing
        strItem &= "}"
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine


        Return strItem

    End Function

    Private Function GetFillBlankGift(item As TestItem) As String
        'Get fill in the blank question and answer formatted for a GIFT format file.

        Dim strItem As String = String.Empty
        Dim questionText As String

        Dim Item1 As ItemFillBlank = CType(item, ItemFillBlank)

        'get the question text
        questionText = Me.ModifyFillBlanksForGiftExport(Item1.TextRtf2)

        'convert newlines and tabs
        questionText = StringUtilities.StripNewLinesAndTabs(questionText)

        'strip out any hidden notes in question stem text
        questionText = Me.StripHiddenNotes(questionText)


        ' The blanks sit inside the stem as {=word}, so no separate answer block follows.
        strItem &= questionText
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine


        Return strItem

    End Function

    ''' <summary>
    ''' Same dialog steps as ExportAiken, then writes the standard-format export.
    ''' </summary>
    Private Sub ExportStandard()
        'Choose where to save the exported data.
        'Export the data in the specified format.

        Dim filePath As String
        Dim fileNameDefault As String

        fileNameDefault = "MyExport"

        Using saveDialog = New SaveFileDialog()
            saveDialog.ValidateNames = True
            saveDialog.DefaultExt = ".txt"
            saveDialog.AddExtension = True
            saveDialog.OverwritePrompt = True
            saveDialog.InitialDirectory = FileUtilities.AcquireExportFolder(True)
            saveDialog.FileName = fileNameDefault 'do not use full path name for this 
            saveDialog.Filter = "Text (*.txt)|*.txt"

            If saveDialog.ShowDialog() = DialogResult.OK Then
                filePath = saveDialog.FileName

                If filePath Is Nothing Then Return
                RadFormWorkspace.AppSettings.MyDefaultFolders.ExportFolder = System.IO.Path.GetDirectoryName(filePath)
            Else
                'cancel
                Exit Sub
            End If

            'see https://msdn.microsoft.com/en-us/library/krzb9e4z%28v=vs.71%29.aspx
            filePath = saveDialog.FileName
        End Using

        Using New Hourglass()
            'open the streamwriter that writes a new file fresh
            ExportDataStandard(filePath)
        End Using
    End Sub

    Private Sub ExportDataStandard(filePath As String)
        'Export data in standard format

        Dim result As New System.Text.StringBuilder
        Dim strItem As String = String.Empty


        'clean up 
        m_questionNumbering = 0

        For Each item As TestItem In Me.TestItems
            If item.IsQuestion = True AndAlso item.IsActive = True Then
                Select Case item.MyInternalName
                    Case "Multiple Choice"
                        ' Every record opens with a Points line from MarksValue. Matching, order,
                        ' checklist, statements, short answer, long answer and fill-in-the-blanks
                        ' follow it with a Type line. Multiple choice and true-false have none.
                        strItem = "Points: " & item.MarksValue
                        strItem &= ControlChars.NewLine
                        strItem &= GetMultipleChoiceStandard(item)
                        result.Append(strItem)
                    Case "True False"
                        strItem = "Points: " & item.MarksValue
                        strItem &= ControlChars.NewLine
                        strItem &= GetTrueFalseStandard(item)
                        result.Append(strItem)
                    Case "Short Answer"
                        strItem = "Points: " & item.MarksValue
                        strItem &= ControlChars.NewLine
                        strItem &= GetShortAnswerStandard(item)
                        result.Append(strItem)
                    Case "Long Answer"
                        strItem = "Points: " & item.MarksValue
                        strItem &= ControlChars.NewLine
                        strItem &= GetLongAnswerStandard(item)
                        result.Append(strItem)
                    Case "Fill-in-the-Blanks"
                        strItem = "Points: " & item.MarksValue
                        strItem &= ControlChars.NewLine
                        strItem &= GetFillBlankStandard(item)
                        result.Append(strItem)
                    Case "Matching"
                        strItem = "Points: " & item.MarksValue
                        strItem &= ControlChars.NewLine
                        strItem &= GetMatchingStandard(item)
                        result.Append(strItem)
                    Case "Order"
                        strItem = "Points: " & item.MarksValue
                        strItem &= ControlChars.NewLine
                        strItem &= GetOrderStandard(item)
                        result.Append(strItem)
                    Case "Checklist"
                        strItem = "Points: " & item.MarksValue
                        strItem &= ControlChars.NewLine
                        strItem &= GetChecklistStandard(item)
                        result.Append(strItem)
                    Case "Statements"
                        strItem = "Points: " & item.MarksValue
                        strItem &= ControlChars.NewLine
                        strItem &= GetStatementsStandard(item)
                        result.Append(strItem)
                End Select
            End If
        Next

        ' The text is complete before the file is opened. A Nothing writer means nothing is
        ' written.
        Using sw As IO.StreamWriter = FileUtilities.OpenStreamWriter(filePath, True, True)
            If sw Is Nothing Then
                'do nothing
            Else
                sw.Write(result.ToString)
            End If
        End Using
    End Sub

    Private Function GetMultipleChoiceStandard(item As TestItem) As String
        'Get the multiple choice question and choices formatted for a standard format file.


        Dim strItem As String = String.Empty


        Dim Item1 As ItemMultipleChoice = CType(item, ItemMultipleChoice)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)


        ' The number advances inside each formatter, so it counts only the questions this export
        ' writes, starting at 1.
        m_questionNumbering += 1
        strItem &= m_questionNumbering & ". "
        strItem &= questionText
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine


        For i As Integer = 0 To Item1.Choices.Count - 1

            'get correct choice
            If Item1.Choices(i).SelectedKey = True Then
                ' An asterisk before the letter marks each keyed choice. Several keys give several
                ' asterisks.
                strItem &= "*"
            End If

            'append letter to choice
            strItem &= StringUtilities.GetLetterForNumber(i + 1, True) & ". "

            'get choice text
            strItem &= Item1.Choices(i).TextString

            'write answer choice text to file
            strItem &= ControlChars.NewLine

        Next

        strItem &= ControlChars.NewLine

        Return strItem

    End Function

    Private Function GetMatchingStandard(item As TestItem) As String
        'Get the matching question and choices formatted for a standard format file.


        Dim strItem As String = String.Empty

        Dim Item1 As ItemMatching = CType(item, ItemMatching)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        Dim rightMatchIndex As String = String.Empty
        Dim leftMatchIndex As String = String.Empty

        strItem &= "Type: MT"
        strItem &= ControlChars.NewLine


        m_questionNumbering += 1
        strItem &= m_questionNumbering & ". "
        strItem &= questionText
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine


        'loop through the match sets
        For i As Integer = 0 To Item1.RightMatchItems.Count - 1

            'get current match index from left choices
            leftMatchIndex = Item1.MatchIndexes(i).Index


            'loop through right choices and compare their index match
            'to our current left match index
            'when we have a successful match, create that equals sign pair
            For j As Integer = 0 To Item1.ItemIndexes.Count - 1

                'get the currrent match index on the right
                rightMatchIndex = Item1.ItemIndexes(j).Value

                ' Here, as in the GIFT and delimited exports, the whole Index string is
                ' compared. Pairs are written as letter. left = right.
                If leftMatchIndex = rightMatchIndex Then
                    'write match pairs as equals sign
                    strItem &= StringUtilities.GetLetterForNumber(i + 1, True) & ". "

                    'left item stem
                    strItem &= Item1.LeftMatchItems(i).TextString

                    'equals sign separator
                    strItem &= " = "

                    'right item choice
                    If j < Item1.RightMatchItems.Count Then
                        strItem &= Item1.RightMatchItems(j).TextString
                    Else
                        strItem &= "-" 'empty answer spots
                    End If

                    strItem &= ControlChars.NewLine

                    'break because we have a matched pair
                    Exit For
                End If

            Next

        Next

        strItem &= ControlChars.NewLine

        Return strItem

    End Function

    Private Function GetOrderStandard(item As TestItem) As String
        'Get the order question and choices formatted for a standard format file.


        Dim strItem As String = String.Empty

        Dim Item1 As ItemOrder = CType(item, ItemOrder)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        Dim rightMatchIndex As String = String.Empty
        Dim leftMatchIndex As String = String.Empty

        strItem &= "Type: ORD"
        strItem &= ControlChars.NewLine


        Dim orderNumber As Integer
        m_questionNumbering += 1
        strItem &= m_questionNumbering & ". "
        strItem &= questionText
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine


        'loop through the listitems
        For i As Integer = 0 To Item1.ListItems.Count - 1

            'loop through the order items
            For x As Integer = 0 To Item1.OrderItems.Count - 1
                ' Same lookup as the delimited order export. The entry whose text parses to i + 1
                ' picks ListItems at that index and is lettered by position: order texts 2, 1, 3
                ' over A, B, C give a. B, b. A, c. C.
                If Integer.TryParse(Item1.OrderItems(x).TextString, orderNumber) Then
                    If orderNumber - 1 = i Then

                        strItem &= StringUtilities.GetLetterForNumber(i + 1, True) & ". "

                        'listItem
                        strItem &= Item1.ListItems(x).TextString
                        strItem &= ControlChars.NewLine

                        Exit For
                    End If
                End If
            Next

        Next

        strItem &= ControlChars.NewLine

        Return strItem

    End Function


    Private Function GetStatementsStandard(item As TestItem) As String
        'Get the statements question and choices formatted for a standard format file.


        Dim strItem As String = String.Empty

        Dim Item1 As ItemStatements = CType(item, ItemStatements)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        Dim rightMatchIndex As String = String.Empty
        Dim leftMatchIndex As String = String.Empty

        strItem &= "Type: MA"
        strItem &= ControlChars.NewLine


        m_questionNumbering += 1
        strItem &= m_questionNumbering & ". "
        strItem &= questionText
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine


        'loop through the listitems
        For i As Integer = 0 To Item1.StatementItems.Count - 1

            'if the statement is correct
            If Item1.StatementItems(i).IsFalse = False Then
                strItem &= "*"
            End If

            strItem &= StringUtilities.GetLetterForNumber(i + 1, True) & ". "

            'statement item
            strItem &= Item1.StatementItems(i).TextString
            strItem &= ControlChars.NewLine


        Next

        strItem &= ControlChars.NewLine

        Return strItem

    End Function


    Private Function GetChecklistStandard(item As TestItem) As String
        'Get the checklist and choices formatted for a standard format file.


        Dim strItem As String = String.Empty

        Dim Item1 As ItemChecklist = CType(item, ItemChecklist)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        Dim rightMatchIndex As String = String.Empty
        Dim leftMatchIndex As String = String.Empty

        strItem &= "Type: MA"
        strItem &= ControlChars.NewLine


        m_questionNumbering += 1
        strItem &= m_questionNumbering & ". "
        strItem &= questionText
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine


        'loop through the listitems
        For i As Integer = 0 To Item1.ChecklistItems.Count - 1

            'if the choice is checked
            If Item1.ChecklistItems(i).IsChecked = True Then
                strItem &= "*"
            End If

            strItem &= StringUtilities.GetLetterForNumber(i + 1, True) & ". "

            'checklist item
            strItem &= Item1.ChecklistItems(i).TextString
            strItem &= ControlChars.NewLine


        Next

        strItem &= ControlChars.NewLine


        Return strItem


    End Function


    Private Function GetTrueFalseStandard(item As TestItem) As String
        'Get true false question and choices formatted for a standard format file.


        Dim strItem As String = String.Empty


        'get question details specific to true false
        Dim Item1 As ItemTrueFalse = CType(item, ItemTrueFalse)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)


        m_questionNumbering += 1
        strItem &= m_questionNumbering & ". "
        strItem &= questionText
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine

        'write answer choice text to file

        For i As Integer = 0 To Item1.Choices.Count - 1

            'get correct choice
            If Item1.Choices(i).SelectedKey = True Then
                strItem &= "*"
            End If

            'append letter to choice
            strItem &= StringUtilities.GetLetterForNumber(i + 1, True) & ". "

            'get choice text
            'get the "True" value
            If i = 0 Then
                strItem &= "True"
            Else
                strItem &= "False"

            End If
            'write answer choice text to file
            strItem &= ControlChars.NewLine

        Next

        strItem &= ControlChars.NewLine

        Return strItem


    End Function

    Private Function GetShortAnswerStandard(item As TestItem) As String
        'Get the short answer question and answers formatted for a standard format file.


        Dim strItem As String = String.Empty


        Dim Item1 As ItemShortAnswer = CType(item, ItemShortAnswer)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        'get short answer
        Dim answer As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString2)

        strItem &= "Type: S"
        strItem &= ControlChars.NewLine


        m_questionNumbering += 1
        strItem &= m_questionNumbering & ". "
        strItem &= questionText
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine

        ' The stored answer is written as choice 1 under the stem.
        strItem &= StringUtilities.GetLetterForNumber(1, True) & ". "
        'write short answer
        strItem &= answer
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine


        Return strItem

    End Function

    Private Function GetLongAnswerStandard(item As TestItem) As String
        'Get the long answer question and answers formatted for a standard format file.


        Dim strItem As String = String.Empty


        Dim Item1 As ItemLongAnswer = CType(item, ItemLongAnswer)


        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        'get long answer
        Dim answer As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString2)

        strItem &= "Type: E"
        strItem &= ControlChars.NewLine


        m_questionNumbering += 1
        strItem &= m_questionNumbering & ". "
        strItem &= questionText
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine

        strItem &= StringUtilities.GetLetterForNumber(1, True) & ". "
        'write long answer
        strItem &= answer
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine


        Return strItem

    End Function

    Private Function GetFillBlankStandard(item As TestItem) As String
        'Get fill in blank question and blank formatted for a standard format file.


        Dim strItem As String = String.Empty
        Dim questionText As String


        ' Blanks are found by their colour, so the RTF in TextRtf2 is read rather than plain text.
        Dim Item1 As ItemFillBlank = CType(item, ItemFillBlank)

        'get the question text
        questionText = Me.ModifyFillBlanksForStandardExport(Item1.TextRtf2)

        'convert newlines and tabs
        questionText = StringUtilities.StripNewLinesAndTabs(questionText)

        'strip out any hidden notes in question stem text
        questionText = Me.StripHiddenNotes(questionText)

        'NOTES:
        'Respondus 3.5 accepts two math blanks per line entered [a] and [b]
        'Up to 5 blanks can currently be entered per line by entering [a], [b], [c], [d], [e]
        'The line goes into review with just the 05.00 for the answer and pulls in for individual
        'parts of the FIB line.  A blank line comes in when imported after the line.

        m_questionNumbering += 1

        ' The Type line comes before the question number. The caller has already written the
        ' Points line above it.
        strItem &= "Type: " & "FMB"
        strItem &= ControlChars.NewLine
        strItem &= m_questionNumbering & ". "
        strItem &= questionText
        strItem &= ControlChars.NewLine
        strItem &= ControlChars.NewLine


        Return strItem

    End Function


    ''' <summary>
    ''' Same dialog steps as ExportAiken, then writes the tab-delimited export.
    ''' </summary>
    Private Sub ExportDelimited()
        'export in blackboard term-delimited format


        'Choose where to save the exported data.
        'Export the data in the specified format.

        Dim filePath As String
        Dim fileNameDefault As String

        fileNameDefault = "MyExport"

        Using saveDialog = New SaveFileDialog()
            saveDialog.ValidateNames = True
            saveDialog.DefaultExt = ".txt"
            saveDialog.AddExtension = True
            saveDialog.OverwritePrompt = True
            saveDialog.InitialDirectory = FileUtilities.AcquireExportFolder(True)
            saveDialog.FileName = fileNameDefault 'do not use full path name for this 
            saveDialog.Filter = "Text (*.txt)|*.txt"

            If saveDialog.ShowDialog() = DialogResult.OK Then
                filePath = saveDialog.FileName

                If filePath Is Nothing Then Return
                RadFormWorkspace.AppSettings.MyDefaultFolders.ExportFolder = System.IO.Path.GetDirectoryName(filePath)
            Else
                'cancel
                Exit Sub
            End If

            'see https://msdn.microsoft.com/en-us/library/krzb9e4z%28v=vs.71%29.aspx
            filePath = saveDialog.FileName
        End Using

        Using New Hourglass()
            'open the streamwriter that writes a new file fresh
            ExportDataDelimited(filePath)
        End Using
    End Sub

    Private Sub ExportDataDelimited(filePath As String)
        'export in blackboard tab-delimited format

        Dim result As New System.Text.StringBuilder
        Dim strItem As String = String.Empty

        ' Tab separates fields and newline separates records. That is why question and choice text
        ' go through StripNewLinesAndTabs: a tab left in the text would start a new field and a
        ' newline would start a new record.
        Const del As String = vbTab

        For Each item As TestItem In Me.TestItems
            If item.IsQuestion = True AndAlso item.IsActive = True Then
                ' Both sides are upper-cased, so unlike the other formats this match ignores case.
                ' List is handled only in this export.
                Select Case item.MyInternalName.ToUpperInvariant
                    Case "MULTIPLE CHOICE".ToUpperInvariant
                        strItem = GetMultipleChoiceDelimited(item, del)
                        result.Append(strItem)
                        ' Every record ends with its own newline. A fill-in-the-blanks item with
                        ' no words still adds one, leaving an empty line.
                        result.Append(ControlChars.NewLine)
                    Case "TRUE FALSE".ToUpperInvariant
                        strItem = GetTrueFalseDelimited(item, del)
                        result.Append(strItem)
                        result.Append(ControlChars.NewLine)
                    Case "ORDER".ToUpperInvariant
                        strItem = GetOrderDelimited(item, del)
                        result.Append(strItem)
                        result.Append(ControlChars.NewLine)
                    Case "MATCHING".ToUpperInvariant
                        strItem = GetMatchingDelimited(item, del)
                        result.Append(strItem)
                        result.Append(ControlChars.NewLine)
                    Case "SHORT ANSWER".ToUpperInvariant
                        strItem = GetShortAnswerDelimited(item, del)
                        result.Append(strItem)
                        result.Append(ControlChars.NewLine)
                    Case "LONG ANSWER".ToUpperInvariant
                        strItem = GetLongAnswerDelimited(item, del)
                        result.Append(strItem)
                        result.Append(ControlChars.NewLine)
                    Case "STATEMENTS".ToUpperInvariant
                        strItem = GetStatementsDelimited(item, del)
                        result.Append(strItem)
                        result.Append(ControlChars.NewLine)
                    Case "LIST".ToUpperInvariant
                        strItem = GetListDelimited(item, del)
                        result.Append(strItem)
                        result.Append(ControlChars.NewLine)
                    Case "CHECKLIST".ToUpperInvariant
                        strItem = GetChecklistDelimited(item, del)
                        result.Append(strItem)
                        result.Append(ControlChars.NewLine)
                    Case "FILL-IN-THE-BLANKS".ToUpperInvariant
                        strItem = GetFillBlankDelimited(item, del)
                        result.Append(strItem)
                        result.Append(ControlChars.NewLine)
                End Select
            End If
        Next

        ' The text is complete before the file is opened. A Nothing writer means nothing is
        ' written.
        Using sw As IO.StreamWriter = FileUtilities.OpenStreamWriter(filePath, True, True)
            If sw Is Nothing Then
                'do nothing
            Else
                sw.Write(result.ToString)
            End If
        End Using
    End Sub


    Private Function GetMultipleChoiceDelimited(item As TestItem, del As String) As String
        'Get multiple choice question and choices formatted for a delimited format file.
        'Note that there cannot be more than one correct answer for multiple-response-type questions.

        Dim strItem As String = String.Empty

        Dim Item1 As ItemMultipleChoice = CType(item, ItemMultipleChoice)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)


        strItem = "MC" & del & questionText


        ' StripHiddenNotes runs on the whole line built so far on each pass, not only on the newly
        ' added choice.
        For i As Integer = 0 To Item1.Choices.Count - 1

            'get choice text
            strItem &= del & StringUtilities.StripNewLinesAndTabs(Item1.Choices(i).TextString)

            'strip out any hidden notes in choice text
            strItem = StripHiddenNotes(strItem)

            'get correct choice
            If Item1.Choices(i).SelectedKey = True Then
                ' Each keyed choice gets its own correct field, so several keyed choices give
                ' several correct fields.
                strItem &= del & "correct"
            Else
                strItem &= del & "incorrect"
            End If

            'ensure no more than twenty choices
            If i = 19 Then
                ' The loop exits after index 19, so at most twenty choices are written and later
                ' ones are dropped without notice.
                Exit For
            End If


        Next

        Return strItem

    End Function

    Private Function GetStatementsDelimited(item As TestItem, del As String) As String
        'Get statements question and choices formatted for a tab-delimited format file.


        Dim strItem As String = String.Empty

        Dim Item1 As ItemStatements = CType(item, ItemStatements)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)


        strItem = "MA" & del & questionText


        'FORMAT EXAMPLE
        'MA <TAB> Question text <TAB> choice text <TAB> incorrect <TAB> choice text <TAB> correct

        For i As Integer = 0 To Item1.StatementItems.Count - 1

            'get choice text
            strItem &= del & StringUtilities.StripNewLinesAndTabs(Item1.StatementItems(i).TextString)

            'strip out any hidden notes in choice text
            strItem = StripHiddenNotes(strItem)

            'get correct choice
            If Item1.StatementItems(i).IsFalse = True Then
                strItem &= del & "incorrect"
            Else
                strItem &= del & "correct"
            End If

            'ensure no more than twenty choices
            If i = 19 Then
                ' As in the multiple-choice record, at most twenty statements are written.
                Exit For
            End If


        Next

        Return strItem

    End Function

    Private Function GetChecklistDelimited(item As TestItem, del As String) As String
        'Get checklist and answer choices formatted for a tab-delimited format file.
        'export in blackboard term-delimited format

        Dim strItem As String = String.Empty

        Dim Item1 As ItemChecklist = CType(item, ItemChecklist)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)


        strItem = "MA" & del & questionText


        For i As Integer = 0 To Item1.ChecklistItems.Count - 1

            'get choice text
            strItem &= del & StringUtilities.StripNewLinesAndTabs(Item1.ChecklistItems(i).TextString)

            'strip out any hidden notes in choice text
            strItem = StripHiddenNotes(strItem)

            'get correct choice
            If Item1.ChecklistItems(i).IsChecked = True Then
                strItem &= del & "correct"
            Else
                strItem &= del & "incorrect"
            End If

            'ensure no more than twenty choices
            If i = 19 Then
                ' At most twenty checklist entries are written. Checked entries are marked
                ' correct.
                Exit For
            End If


        Next

        Return strItem

    End Function

    Private Function GetListDelimited(item As TestItem, del As String) As String
        'Get a list question formatted for a tab-delimited format file.
        'export in blackboard term-delimited format

        Dim strItem As String = String.Empty

        Dim Item1 As ItemList = CType(item, ItemList)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)


        strItem = "LST" & del & questionText

        For i As Integer = 0 To Item1.ListItems.Count - 1

            strItem &= del & StringUtilities.StripNewLinesAndTabs(Item1.ListItems(i).TextString)
            strItem = StripHiddenNotes(strItem)

            'ensure no more than twenty entries
            If i = 19 Then
                ' At most twenty list entries are written.
                Exit For
            End If

        Next

        Return strItem

    End Function

    Private Function GetOrderDelimited(item As TestItem, del As String) As String
        'Get an order question formatted for a tab-delimited format file.
        'export in blackboard term-delimited format

        'Note that with this format there should be no extra choices.

        Dim strItem As String = String.Empty

        Dim Item1 As ItemOrder = CType(item, ItemOrder)

        Dim iOrderNumber As Integer

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)


        strItem = "ORD" & del & questionText


        ' For each position i, the OrderItems entry whose text parses to i + 1 selects the
        ' ListItems entry at that same index, so the two lists must line up by index. For example,
        ' order texts 2, 1, 3 over items A, B, C give ORD, stem, B, A, C.
        For i As Integer = 0 To Item1.ListItems.Count - 1

            For j As Integer = 0 To Item1.OrderItems.Count - 1

                ' Order text that is not a whole number is skipped. A position that no entry
                ' claims is left out, and only the first entry claiming a position is used.
                If Integer.TryParse(Item1.OrderItems(j).TextString, iOrderNumber) Then

                    If iOrderNumber - 1 = i Then
                        strItem &= del & StringUtilities.StripNewLinesAndTabs(Item1.ListItems(j).TextString)
                        strItem = StripHiddenNotes(strItem)
                        Exit For
                    End If
                End If

            Next

            'ensure no more than twenty listitems
            If i = 19 Then
                ' At most twenty positions are filled. A position with no entry adds nothing, so
                ' the count check still goes by position.
                Exit For
            End If

        Next

        Return strItem

    End Function

    Private Function GetMatchingDelimited(item As TestItem, del As String) As String
        'Get matching question and answer pairs formatted for a tab-delimited format file.
        'export in blackboard term-delimited format

        Dim strItem As String = String.Empty

        Dim Item1 As ItemMatching = CType(item, ItemMatching)


        Dim rightMatchIndex As String = String.Empty
        Dim leftMatchIndex As String = String.Empty

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)


        strItem = "MAT" & del & questionText


        'loop through the match sets
        For i As Integer = 0 To Item1.RightMatchItems.Count - 1

            'get current match index from left choices
            leftMatchIndex = Item1.MatchIndexes(i).Index


            'loop through right choices and compare their index match
            'to our current left match index
            'when we have a successful match, create that pair
            For j As Integer = 0 To Item1.ItemIndexes.Count - 1

                'get the currrent match index on the right
                rightMatchIndex = Item1.ItemIndexes(j).Value

                ' The whole Index is compared, and the first equal
                ' ItemIndexes entry wins. A left item with no equal entry adds no fields, which
                ' shifts the later pairs in the record.
                If leftMatchIndex = rightMatchIndex Then
                    'left item stem
                    strItem &= del & StringUtilities.StripNewLinesAndTabs(Item1.LeftMatchItems(i).TextString)

                    'right item choice
                    If j < Item1.RightMatchItems.Count Then
                        ' When the matched index j is past the end of RightMatchItems, "-" is
                        ' written in the answer field so the left text still has a partner field.
                        strItem &= del & StringUtilities.StripNewLinesAndTabs(Item1.RightMatchItems(j).TextString)

                    Else
                        strItem &= del & "-" 'empty answer spots
                    End If

                    'strip out any hidden notes
                    strItem = StripHiddenNotes(strItem)

                    'break because we have a matched pair
                    Exit For
                End If

            Next
            'ensure no more than twenty answers
            If i = 19 Then
                ' At most twenty match sets are examined, whether or not each produced a pair.
                Exit For
            End If

        Next

        Return strItem

    End Function


    Private Function GetTrueFalseDelimited(item As TestItem, del As String) As String
        'Get true false question and choices formatted for a tab-delimited format file.


        Dim strItem As String = String.Empty


        'get question details specific to true false
        Dim Item1 As ItemTrueFalse = CType(item, ItemTrueFalse)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        strItem = "TF" & del & questionText


        'get the "True" value
        If Item1.Choices(0).SelectedKey = True Then
            ' Only the first choice is checked. Keyed gives TRUE, and anything else, including no
            ' key at all, gives FALSE.
            strItem &= del & "TRUE"
        Else
            strItem &= del & "FALSE"
        End If


        Return strItem

    End Function


    Private Function GetShortAnswerDelimited(item As TestItem, del As String) As String
        'Get the short answer question and answers formatted for a tab-delimited format file.


        Dim strItem As String = String.Empty


        Dim Item1 As ItemShortAnswer = CType(item, ItemShortAnswer)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        'get short answer
        Dim answer As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString2)


        strItem = "SR" & del & questionText
        strItem &= del & answer


        Return strItem

    End Function

    Private Function GetFillBlankDelimited(item As TestItem, del As String) As String
        'Get fill in the blank question and answer choice formatted for a tab-delimited format file.


        Dim strItem As String = String.Empty
        Dim strOutput As String = String.Empty


        Dim Item1 As ItemFillBlank = CType(item, ItemFillBlank)

        'get the question text
        strOutput = StringUtilities.StripUnderscores(Item1.TextString1)
        strOutput = StringUtilities.StripNewLinesAndTabs(strOutput)

        'strip out any hidden notes in question stem text
        strOutput = StripHiddenNotes(strOutput)


        ' Two or more words give FIB_PLUS with numbered blank and answer pairs: words red and blue
        ' give FIB_PLUS, stem, 1, red, 2, blue, tab-separated. One word gives FIB, stem, word. No
        ' words returns an empty string.
        If Item1.Words.Count > 1 Then
            strItem = "FIB_PLUS" & del & strOutput

            'get fill blanks and answer choices for plus
            For i As Integer = 0 To Item1.Words.Count - 1
                strItem &= del & CStr(i + 1) 'fill blank
                strItem &= del & Item1.Words(i).WordText
                'ensure no more than twenty answers
                If i = 19 Then
                    ' At most twenty blanks are written.
                    Exit For
                End If
            Next

        ElseIf Item1.Words.Count = 1 Then
            strItem = "FIB" & del & strOutput
            'get fill blank and answer choice for fib
            strItem &= del & Item1.Words(0).WordText
        End If


        Return strItem

    End Function

    Private Function GetLongAnswerDelimited(item As TestItem, del As String) As String
        'Get the long answer question and answers formatted for a tab-delimited format file.


        Dim strItem As String = String.Empty


        Dim Item1 As ItemLongAnswer = CType(item, ItemLongAnswer)

        'get the question text
        Dim questionText As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString1)

        'strip out any hidden notes in question stem text
        questionText = StripHiddenNotes(questionText)

        'get long answer
        Dim answer As String = StringUtilities.StripNewLinesAndTabs(Item1.TextString2)


        strItem = "ESS" & del & questionText
        strItem &= del & answer


        Return strItem

    End Function

    ''' <summary>
    ''' Removes hidden notes written as {{...}}. Both markers become § and each shortest §...§ span
    ''' is then deleted. A § already present in the text acts as a marker too, and an unpaired {{ or
    ''' }} leaves a lone § in the output.
    ''' </summary>
    Private Function StripHiddenNotes(ByVal originalText As String) As String

        Dim modifiedText As String = String.Empty

        Try

            'i.e. {{This is a hidden note}} becomes §This is a hidden note§
            modifiedText = System.Text.RegularExpressions.Regex.Replace(originalText, "\{{", "§")
            ' The pattern's . does not match a newline, so a note spanning lines would stay. Every
            ' caller runs StripNewLinesAndTabs before this. Passing Nothing makes Regex.Replace
            ' throw ArgumentNullException.
            modifiedText = System.Text.RegularExpressions.Regex.Replace(modifiedText, "\}}", "§")

            'i.e. this note exists §some hidden note§, so it does. 
            'becomes this note exists , so it does.
            modifiedText = System.Text.RegularExpressions.Regex.Replace(modifiedText, "\§.*?\§", "")

            Return modifiedText
        Finally


        End Try


    End Function

    ''' <summary>
    ''' Pads the count to four digits: 7 gives 0007 and 42 gives 0042. Values from 10000 up are
    ''' returned unpadded.
    ''' </summary>
    Private Function GetQuestionNumberStringForGift(number As Integer) As String

        Dim strNumber As String

        strNumber = CStr(number)

        If strNumber.Length = 1 Then
            strNumber = "000" & strNumber
        ElseIf strNumber.Length = 2 Then
            strNumber = "00" & strNumber
        ElseIf strNumber.Length = 3 Then
            strNumber = "0" & strNumber
        End If

        Return strNumber

    End Function

    Private Function ModifyFillBlanksForStandardExport(originalRtf As String) As String
        'change underlined string to closing bracket and highlighted or blank to opening bracket

        Dim answerChoiceFinished As Boolean
        Dim answerChoiceNext As Boolean
        Dim answerChoiceAdded As Boolean

        Dim modifiedText As String = String.Empty

        Dim rtfTextBox As System.Windows.Forms.RichTextBox = Nothing

        Try

            rtfTextBox = New System.Windows.Forms.RichTextBox()
            ' Assigning RTF the control cannot parse throws ArgumentException, and the Finally
            ' block still disposes the box. The next step deletes every [ ] span from the RTF
            ' source, brackets included, so the only brackets in the result are the ones this
            ' method inserts.
            rtfTextBox.Rtf = originalRtf

            'remove everything inside the brackets including the brackets
            rtfTextBox.Rtf = System.Text.RegularExpressions.Regex.Replace(rtfTextBox.Rtf, "\[.*?\]", "")


            ' Walk the plain text from the end backward, so a marker inserted after position i
            ' only shifts characters already visited and the indexes still to visit stay valid.
            For i As Integer = rtfTextBox.Text.Length - 1 To 0 Step -1

                rtfTextBox.Select(i, 1)

                ' Answer characters are recognised only by the exact colour 254,1,1. Any other
                ' colour, including a near shade, counts as ordinary text.
                If rtfTextBox.SelectionColor = System.Drawing.Color.FromArgb(254, 1, 1) Then
                    'this is an underlined character close bracket
                    If Not answerChoiceFinished Then
                        'finished current word, add closing bracket
                        rtfTextBox.SelectedText &= "]"
                        rtfTextBox.Update()
                        ' Going backward, the first coloured character met is the last letter of a
                        ' blank. answerChoiceFinished stops the rest of that run from adding more
                        ' closing brackets, and answerChoiceNext asks for an opening bracket
                        ' before the run.
                        answerChoiceFinished = True
                        answerChoiceAdded = False
                        answerChoiceNext = True
                    End If
                Else
                    'this is a highlighted character
                    If answerChoiceNext Then
                        ' The first uncoloured character before a run gets "[" appended, which
                        ' puts the bracket right before the run's first letter. Two coloured runs
                        ' with no uncoloured character between them form a single blank.
                        If Not answerChoiceAdded Then
                            'starting new word, add opening bracket
                            rtfTextBox.SelectedText &= "["
                            rtfTextBox.Update()
                            answerChoiceAdded = True
                            answerChoiceFinished = False
                            answerChoiceNext = False
                        End If
                    End If

                End If

                ' A run that starts at index 0 has no earlier character to carry the opening
                ' bracket, so it goes in front of character 0. For example, "The sky is blue."
                ' with "blue" coloured becomes "The sky is [blue]."
                If i = 0 Then
                    If answerChoiceNext Then
                        'last character could be a left bracket
                        rtfTextBox.SelectedText = "[" & rtfTextBox.SelectedText
                        rtfTextBox.Update()
                    End If
                End If
            Next

            ' Text, not Rtf, is returned, so all formatting, the answer colour included, is
            ' dropped once the brackets are in place.
            modifiedText = rtfTextBox.Text

        Finally

            ' The box exists only for this conversion and is never shown, so it is disposed here
            ' whether or not an exception was thrown.
            If Not rtfTextBox Is Nothing Then
                If Not rtfTextBox.IsDisposed Then
                    rtfTextBox.Rtf = String.Empty
                    rtfTextBox.Dispose()
                End If
            End If

        End Try

        Return modifiedText

    End Function

    ''' <summary>
    ''' This is the same backward walk as ModifyFillBlanksForStandardExport, with GIFT markers: "{="
    ''' before each coloured run and "}" after it. For example, "The sky is blue." with "blue"
    ''' coloured becomes "The sky is {=blue}."
    ''' </summary>
    Private Function ModifyFillBlanksForGiftExport(originalRtf As String) As String
        'change underlined string to equal sign and highlighted or blank to closing curly brace

        Dim answerChoiceFinished As Boolean
        Dim answerChoiceNext As Boolean
        Dim answerChoiceAdded As Boolean
        Dim modifiedText As String = String.Empty

        Dim rtfTextBox As System.Windows.Forms.RichTextBox = Nothing

        Try

            rtfTextBox = New System.Windows.Forms.RichTextBox()
            ' Square-bracketed spans are removed here even though this format marks blanks with
            ' braces. Braces already in the text are left as they are.
            rtfTextBox.Rtf = originalRtf

            'remove everything inside the brackets including the brackets
            rtfTextBox.Rtf = System.Text.RegularExpressions.Regex.Replace(rtfTextBox.Rtf, "\[.*?\]", "")


            'use step of -1
            For i As Integer = rtfTextBox.Text.Length - 1 To 0 Step -1

                rtfTextBox.Select(i, 1)

                ' The first coloured character met, which is the last letter of a blank, gets "}"
                ' appended. The flags then wait for the character before the run.
                If rtfTextBox.SelectionColor = System.Drawing.Color.FromArgb(254, 1, 1) Then
                    'this is an underlined character close bracket
                    If Not answerChoiceFinished Then
                        'finished current word, add closing bracket
                        rtfTextBox.SelectedText = rtfTextBox.SelectedText & "}"
                        rtfTextBox.Update()
                        answerChoiceFinished = True
                        answerChoiceAdded = False
                        answerChoiceNext = True
                    End If
                Else
                    'this is a highlighted character

                    If answerChoiceNext Then
                        ' "{=" is appended to the uncoloured character just before the run, so it
                        ' lands right before the run's first letter.
                        If Not answerChoiceAdded Then
                            'starting new word, add opening bracket
                            rtfTextBox.SelectedText = rtfTextBox.SelectedText & "{="
                            rtfTextBox.Update()
                            answerChoiceAdded = True
                            answerChoiceFinished = False
                            answerChoiceNext = False
                        End If
                    End If

                End If

                ' A blank that starts at index 0 gets "{=" in front of character 0, because no
                ' earlier character can carry it.
                If i = 0 Then
                    If answerChoiceNext Then
                        'last character could be a left bracket but for gift file first character
                        rtfTextBox.SelectedText = "{=" & rtfTextBox.SelectedText
                        rtfTextBox.Update()
                    End If
                End If
            Next

            modifiedText = rtfTextBox.Text

        Finally

            If Not rtfTextBox Is Nothing Then
                If Not rtfTextBox.IsDisposed Then
                    rtfTextBox.Rtf = String.Empty
                    rtfTextBox.Dispose()
                End If
            End If

        End Try

        Return modifiedText


    End Function

    ''' <summary>
    ''' The round trip through Double drops trailing zeros from the scale, so 50.00000 comes back as
    ''' 50 and the weight prints without them. Double keeps about 15 significant digits, more than
    ''' the five decimals the callers keep for shares of 100.
    ''' </summary>
    Private Function RemoveTrailingZerosInDecimal(dec As Decimal) As Decimal

        Dim tempDec As Decimal = Nothing

        ' Decimal to Double here and Double to Decimal on the next line are both implicit
        ' conversions.
        Dim convertDec As Double = Decimal.ToDouble(dec)

        tempDec = convertDec

        Return tempDec

    End Function

End Class
