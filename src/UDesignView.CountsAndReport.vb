' Numbers and labels the test items held by this control, and opens the test design and reporting
' dialogs on copies of them. UpdateItemTypeCounts walks TestItems twice: first to give each item
' its position within its type, then to turn those positions into "n/total" labels.
' ResetQuestionNumbers numbers the questions in list order and lets Numbering Restart items change
' where the count restarts. DesignEdit and Report both call UpdateCurrentUTestItem and then hand
' Clone results to a modal form. Only DesignEdit reads changes back, and only on OK.
Imports Telerik.WinControls.UI
Imports System.Runtime.InteropServices

Partial Public Class UDesignView
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Gives each item its position among items of the same type. It needs two passes because the
    ''' total for a type is known only after every item has been seen. For example, three Matching
    ''' items get MyTypeCount 1, 2 and 3 in the first pass, and then "1/3", "2/3" and "3/3" in the
    ''' second.
    ''' </summary>
    Public Sub UpdateItemTypeCounts()
        ' This method doesn't care about Active status. It counts all SpreadsheetTypes, regardless of Active
        m_fillInTheBlanksCount = 0
        m_listCount = 0
        m_listWithPromptsCount = 0
        m_longAnswerCount = 0
        m_matchingCount = 0
        m_multiPartCount = 0
        m_multipleChoiceCount = 0
        m_orderCount = 0
        m_shortAnswerCount = 0
        m_trueFalseCount = 0
        m_statementsCount = 0
        m_checkListCount = 0
        m_tableDesignCount = 0
        m_tableQuestionCount = 0
        m_diagramCount = 0
        m_dividerCount = 0
        m_spacingCount = 0
        m_instructionsCount = 0
        m_pictureCount = 0
        m_textBlockCount = 0
        m_textBlockBorderCount = 0
        m_sectionTitleCount = 0
        m_pageBreakCount = 0
        m_numberingCount = 0
        m_beginGroupCount = 0
        m_endGroupCount = 0

        ' Null slots are skipped and do not use up a position number, so numbering stays gapless
        ' for the items that are present.
        For Each item As TestItem In TestItems
            If item IsNot Nothing Then
                ' Both sides are upper-cased with the invariant culture, so the match ignores
                ' case: "Matching" and "MATCHING" land in the same branch.
                Select Case item.MyInternalName.ToUpperInvariant
                    Case "FILL-IN-THE-BLANKS".ToUpperInvariant
                        m_fillInTheBlanksCount += 1
                        item.MyTypeCount = m_fillInTheBlanksCount
                    Case "LIST".ToUpperInvariant
                        m_listCount += 1
                        item.MyTypeCount = m_listCount
                    Case "LIST WITH PROMPTS".ToUpperInvariant
                        m_listWithPromptsCount += 1
                        item.MyTypeCount = m_listWithPromptsCount
                    Case "LONG ANSWER".ToUpperInvariant
                        m_longAnswerCount += 1
                        item.MyTypeCount = m_longAnswerCount
                    Case "MATCHING".ToUpperInvariant
                        m_matchingCount += 1
                        item.MyTypeCount = m_matchingCount
                    Case "MULTI-PART".ToUpperInvariant
                        m_multiPartCount += 1
                        item.MyTypeCount = m_multiPartCount
                    Case "MULTIPLE CHOICE".ToUpperInvariant
                        m_multipleChoiceCount += 1
                        item.MyTypeCount = m_multipleChoiceCount
                    Case "ORDER".ToUpperInvariant
                        m_orderCount += 1
                        item.MyTypeCount = m_orderCount
                    Case "SHORT ANSWER".ToUpperInvariant
                        m_shortAnswerCount += 1
                        item.MyTypeCount = m_shortAnswerCount
                    Case "TRUE FALSE".ToUpperInvariant
                        m_trueFalseCount += 1
                        item.MyTypeCount = m_trueFalseCount
                    Case "STATEMENTS".ToUpperInvariant
                        m_statementsCount += 1
                        item.MyTypeCount = m_statementsCount
                    Case "CHECKLIST".ToUpperInvariant
                        m_checkListCount += 1
                        item.MyTypeCount = m_checkListCount
                    ' Both spellings share one counter, so one "Table (Design)" item and one
                    ' "Table Design" item are numbered 1/2 and 2/2 together.
                    Case "TABLE (DESIGN)".ToUpperInvariant, "TABLE DESIGN".ToUpperInvariant
                        m_tableDesignCount += 1
                        item.MyTypeCount = m_tableDesignCount
                    Case "TABLE (QUESTION)".ToUpperInvariant, "TABLE QUESTION".ToUpperInvariant
                        m_tableQuestionCount += 1
                        item.MyTypeCount = m_tableQuestionCount
                    Case "DIAGRAM".ToUpperInvariant
                        m_diagramCount += 1
                        item.MyTypeCount = m_diagramCount
                    Case "DIVIDER".ToUpperInvariant
                        m_dividerCount += 1
                        item.MyTypeCount = m_dividerCount
                    Case "VERTICAL SPACING".ToUpperInvariant
                        m_spacingCount += 1
                        item.MyTypeCount = m_spacingCount
                    Case "INSTRUCTIONS".ToUpperInvariant
                        m_instructionsCount += 1
                        item.MyTypeCount = m_instructionsCount
                    Case "TEXT BLOCK".ToUpperInvariant
                        m_textBlockCount += 1
                        item.MyTypeCount = m_textBlockCount
                    Case "TEXT BLOCK WITH BORDER".ToUpperInvariant
                        m_textBlockBorderCount += 1
                        item.MyTypeCount = m_textBlockBorderCount
                    Case "PICTURE".ToUpperInvariant
                        m_pictureCount += 1
                        item.MyTypeCount = m_pictureCount
                    Case "SECTION TITLE".ToUpperInvariant
                        m_sectionTitleCount += 1
                        item.MyTypeCount = m_sectionTitleCount
                    Case "PAGE BREAK".ToUpperInvariant
                        m_pageBreakCount += 1
                        item.MyTypeCount = m_pageBreakCount
                    Case "NUMBERING RESTART".ToUpperInvariant
                        m_numberingCount += 1
                        item.MyTypeCount = m_numberingCount
                    Case "BEGIN GROUP".ToUpperInvariant
                        m_beginGroupCount += 1
                        item.MyTypeCount = m_beginGroupCount
                    Case "END GROUP".ToUpperInvariant
                        m_endGroupCount += 1
                        item.MyTypeCount = m_endGroupCount
                    ' An item whose name matches no branch keeps the MyTypeCount it already had.
                    Case Else
                        ' no code
                End Select
            End If
        Next

        ' Runs only after the first loop has finished every item, because each label divides by a
        ' final total. Inside the first loop the totals would still be partial.
        For Each item As TestItem In TestItems
            If item IsNot Nothing Then
                Select Case item.MyInternalName.ToUpperInvariant
                    ' This case list must mirror the first loop's list. A type counted there but
                    ' missing here would keep a stale "n/total" string.
                    Case "FILL-IN-THE-BLANKS".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_fillInTheBlanksCount)
                    Case "LIST".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_listCount)
                    Case "LIST WITH PROMPTS".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_listWithPromptsCount)
                    Case "LONG ANSWER".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_longAnswerCount)
                    Case "MATCHING".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_matchingCount)
                    Case "MULTI-PART".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_multiPartCount)
                    Case "MULTIPLE CHOICE".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_multipleChoiceCount)
                    Case "ORDER".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_orderCount)
                    Case "SHORT ANSWER".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_shortAnswerCount)
                    Case "STATEMENTS".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_statementsCount)
                    Case "TRUE FALSE".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_trueFalseCount)
                    Case "CHECKLIST".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_checkListCount)
                    Case "TABLE (DESIGN)".ToUpperInvariant, "TABLE DESIGN".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_tableDesignCount)
                    Case "TABLE (QUESTION)".ToUpperInvariant, "TABLE QUESTION".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_tableQuestionCount)
                    Case "DIAGRAM".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_diagramCount)
                    Case "DIVIDER".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_dividerCount)
                    Case "VERTICAL SPACING".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_spacingCount)
                    Case "INSTRUCTIONS".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_instructionsCount)
                    Case "TEXT BLOCK".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_textBlockCount)
                    Case "TEXT BLOCK WITH BORDER".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_textBlockBorderCount)
                    Case "PICTURE".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_pictureCount)
                    Case "SECTION TITLE".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_sectionTitleCount)
                    Case "PAGE BREAK".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_pageBreakCount)
                    Case "NUMBERING RESTART".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_numberingCount)
                    Case "BEGIN GROUP".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_beginGroupCount)
                    Case "END GROUP".ToUpperInvariant
                        item.MyTypeCountOfTotal = CStr(item.MyTypeCount) & "/" & CStr(m_endGroupCount)
                    Case Else
                        ' no code
                End Select
                ' Rebuilt for every non-null item, including unmatched ones. For those it reuses
                ' whatever MyTypeCountOfTotal held before. A matched example is "Matching  2/3",
                ' with two spaces between the name and the count.
                item.MyTypeAndCount = item.MyInternalName & "  " & item.MyTypeCountOfTotal
            End If
        Next


    End Sub

    ''' <summary>
    ''' Sets QuestionNumber on every question in collection order. Active non-sample questions get a
    ''' running number, samples get "S", and inactive non-samples get "X".
    ''' </summary>
    Public Sub ResetQuestionNumbers()
        'This method will search for the next Numbering Restart item and reset the numbering
        Dim Qs As Integer = 0
        For Each item As TestItem In TestItems
            If item IsNot Nothing Then
                If item.IsQuestion Then
                    If item.IsActive Then
                        If Not item.IsSample Then Qs += 1
                    End If
                End If
            End If
        Next

        ' Holds the last number given out. A Numbering Restart item can overwrite it at any point
        ' in the walk.
        Dim count As Integer = 0
        For Each item As TestItem In TestItems
            If item IsNot Nothing Then
                If Not item.IsQuestion Then
                    ' This match is exact and case-sensitive, unlike the upper-cased matching in
                    ' UpdateItemTypeCounts. The restart item's own IsActive value is not checked.
                    ' Subtracting one makes the next counted question get exactly
                    ' NumberingRestartNumber. For example, a restart of 10 placed after question 4
                    ' makes the next active non-sample question 10.
                    If item.MyInternalName = "Numbering Restart" Then
                        count = item.NumberingRestartNumber - 1
                    End If
                End If
                ' Only active non-sample questions advance count. Samples and inactive questions
                ' get a letter and do not use up a number, so the numbers that follow stay
                ' consecutive.
                If item.IsQuestion Then
                    If item.IsActive Then
                        If Not item.IsSample Then
                            count += 1
                            item.QuestionNumber = CStr(count)
                        Else
                            ' Samples are marked "S" whether or not they are active.
                            item.QuestionNumber = "S"
                        End If
                    Else
                        If Not item.IsSample Then
                            item.QuestionNumber = "X"
                        Else
                            item.QuestionNumber = "S"
                        End If
                    End If

                End If
            End If
        Next
    End Sub

#Region "Design Edit and Report"

    ''' <summary>
    ''' Opens the test design dialog on a copy of the items. If the user confirms with OK, it
    ''' replaces TestItems with a copy of the edited items and refreshes the view.
    ''' </summary>
    Public Sub DesignEdit()

        ' Called before cloning, so whatever it writes into TestItems is included in the copy
        ' handed to the dialog.
        UpdateCurrentUTestItem()
        ' Collect array entries from UDesignView and send them to FormTestDesign
        ' When OK, rebuild UDesignView
        TestItems.ResetIndexing()
        Using form As New FormTestDesign
            ' The dialog works on a Clone result rather than on the live collection. TestItems is
            ' replaced only after OK, so any other result leaves it exactly as it was.
            form.OriginalTestItems = CType(Me.TestItems.Clone, TestItemCollection)
            Dim result As DialogResult = form.ShowDialog(Me)

            ' Any result other than OK, such as Cancel or closing the window, skips every step
            ' below. Nothing is written back.
            If result = System.Windows.Forms.DialogResult.OK Then
                ' Called before reading ModifiedTestItems, so that whatever it writes is part of
                ' the collection taken back.
                form.UpdateData()
                Me.TestItems = CType(form.ModifiedTestItems.Clone, TestItemCollection)
                ' The incoming collection is a new object, so its indexing is reset again before
                ' the view is rebuilt from it.
                Me.TestItems.ResetIndexing()
                UpdateLimited2()
                ShowItem(True)
                ' The colon joins both statements to the single-line If. Both the control's
                ' CurrentTestVersion and the workspace counter are incremented only when the
                ' dialog reports randomization.
                If form.IsRandomized Then CurrentTestVersion += 1 : RadFormWorkspace.IncrementTestVersionAfterRandomization() ' the test's own counter, which is saved, too
                ' Runs after the new collection is in place and after any version increment, so it
                ' sees both.
                UpdateInfo()
                'Repaint control
                ToggleRedrawSwitches()
            End If
        End Using
        ' Runs after the Using block has disposed the form, whatever the dialog result was.
        System.GC.Collect()
    End Sub

    ''' <summary>
    ''' Shows the reporting dialog on a copy of the items. It ignores the dialog result and reads
    ''' nothing back, so TestItems is left as it was.
    ''' </summary>
    Public Sub Report()
        UpdateCurrentUTestItem()

        ' Using disposes the form when ShowDialog returns, unlike a modeless Show call.
        Using form As New FormReporting
            form.OriginalTestItems = CType(Me.TestItems.Clone, TestItemCollection)
            Dim result As DialogResult = form.ShowDialog(Me)
        End Using
    End Sub

#End Region

End Class
