' Numbers the rows of the item grid by item type and labels each row with its position among all
' items of that type, such as 2/5. Two passes over RadGridView1 are needed. The first zeroes the
' per-type counter fields, walks the rows in order and stores each row's running count in
' columnTypeCount. The second runs once every counter holds its final total and writes the text
' "count/total" into columnTypeCountOfTotal. Type names are matched without regard to case, and
' the counter fields still hold the per-type totals after the method returns.
Imports Telerik.WinControls.UI


Partial Public Class FormTestDesign
    Inherits System.Windows.Forms.Form

    '    set progress control to nothing to stop progress bar


    Public Sub UpdateItemTypeCounts()
        '    This code will create a count of each item type
        '    Ex:
        '    Short Answer - 1
        '    Fill in the Blanks - 1
        '    Text Block - 1
        '    Short Answer - 2
        '    etc.

        '    Make sure counts begin at zero
        m_fillInTheBlanksCount = 0
        ' Every counter is zeroed before counting starts because the fields outlive the call;
        ' without this, a second run would continue from the previous run's totals and give 4/6
        ' where 1/3 is meant.
        m_listCount = 0
        m_checklistCount = 0
        m_statementsCount = 0
        m_listWithPromptsCount = 0
        m_longAnswerCount = 0
        m_matchingCount = 0
        m_multipleChoiceCount = 0
        m_multiPartCount = 0
        m_orderCount = 0
        m_shortAnswerCount = 0
        m_trueFalseCount = 0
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


        ' Begin and end group markers keep separate counters, so a matching pair gets the same
        ' running number: the second Begin Group and the second End Group are both 2.
        m_groupStartCount = 0
        m_groupEndCount = 0


        ' Suspends grid refresh while the first pass writes a cell on every counted row; the
        ' matching EndUpdate comes after the loop.
        RadGridView1.BeginUpdate()

        'progress
        Dim progressCounter As Integer

        Dim row As GridViewDataRowInfo
        Dim loopx As Integer
        ' Rows are visited in grid index order, so a row's count is one more than the number of
        ' earlier rows of the same type. Moving a row changes its number the next time this runs.
        For loopx = 0 To RadGridView1.Rows.Count - 1
            row = RadGridView1.Rows(loopx)
            ' Both sides of each comparison are uppercased with the invariant culture, so "Short
            ' Answer" and "short answer" reach the same case. The literals are already uppercase,
            ' so their ToUpperInvariant calls leave them unchanged.
            Select Case CStr(row.Cells("columnType").Value).ToUpperInvariant()
                Case "FILL-IN-THE-BLANKS".ToUpperInvariant()
                    m_fillInTheBlanksCount += 1
                    ' The counter is incremented before it is written, so the first matching row
                    ' gets 1 and the third gets 3.
                    row.Cells("columnTypeCount").Value = m_fillInTheBlanksCount
                Case "LIST".ToUpperInvariant()
                    m_listCount += 1
                    row.Cells("columnTypeCount").Value = m_listCount
                Case "CHECKLIST".ToUpperInvariant()
                    m_checklistCount += 1
                    row.Cells("columnTypeCount").Value = m_checklistCount
                Case "STATEMENTS".ToUpperInvariant()
                    m_statementsCount += 1
                    row.Cells("columnTypeCount").Value = m_statementsCount
                Case "LIST WITH PROMPTS".ToUpperInvariant()
                    m_listWithPromptsCount += 1
                    row.Cells("columnTypeCount").Value = m_listWithPromptsCount
                Case "LONG ANSWER".ToUpperInvariant()
                    m_longAnswerCount += 1
                    row.Cells("columnTypeCount").Value = m_longAnswerCount
                Case "MATCHING".ToUpperInvariant()
                    m_matchingCount += 1
                    row.Cells("columnTypeCount").Value = m_matchingCount
                Case "MULTIPLE CHOICE".ToUpperInvariant()
                    m_multipleChoiceCount += 1
                    row.Cells("columnTypeCount").Value = m_multipleChoiceCount
                Case "MULTI-PART".ToUpperInvariant()
                    m_multiPartCount += 1
                    row.Cells("columnTypeCount").Value = m_multiPartCount
                Case "ORDER".ToUpperInvariant()
                    m_orderCount += 1
                    row.Cells("columnTypeCount").Value = m_orderCount
                Case "SHORT ANSWER".ToUpperInvariant()
                    m_shortAnswerCount += 1
                    row.Cells("columnTypeCount").Value = m_shortAnswerCount
                Case "TRUE FALSE".ToUpperInvariant()
                    m_trueFalseCount += 1
                    row.Cells("columnTypeCount").Value = m_trueFalseCount
                ' Two spellings share one counter, so a grid holding one "Table (Design)" row and
                ' then one "Table Design" row numbers them 1 and 2.
                Case "TABLE (DESIGN)".ToUpperInvariant(), "TABLE DESIGN".ToUpperInvariant()
                    m_tableDesignCount += 1
                    row.Cells("columnTypeCount").Value = m_tableDesignCount
                ' The question-table spellings share a counter of their own, separate from the
                ' design-table counter.
                Case "TABLE (QUESTION)".ToUpperInvariant(), "TABLE QUESTION".ToUpperInvariant()
                    m_tableQuestionCount += 1
                    row.Cells("columnTypeCount").Value = m_tableQuestionCount
                Case "DIAGRAM".ToUpperInvariant()
                    m_diagramCount += 1
                    row.Cells("columnTypeCount").Value = m_diagramCount
                Case "DIVIDER".ToUpperInvariant()
                    m_dividerCount += 1
                    row.Cells("columnTypeCount").Value = m_dividerCount
                Case "VERTICAL SPACING".ToUpperInvariant()
                    m_spacingCount += 1
                    row.Cells("columnTypeCount").Value = m_spacingCount
                Case "INSTRUCTIONS".ToUpperInvariant()
                    m_instructionsCount += 1
                    row.Cells("columnTypeCount").Value = m_instructionsCount
                Case "TEXT BLOCK".ToUpperInvariant()
                    m_textBlockCount += 1
                    row.Cells("columnTypeCount").Value = m_textBlockCount
                ' Matching is on the whole string, so "Text Block With Border" rows never add to
                ' the plain Text Block count.
                Case "TEXT BLOCK WITH BORDER".ToUpperInvariant()
                    m_textBlockBorderCount += 1
                    row.Cells("columnTypeCount").Value = m_textBlockBorderCount
                Case "PICTURE".ToUpperInvariant()
                    m_pictureCount += 1
                    row.Cells("columnTypeCount").Value = m_pictureCount
                Case "SECTION TITLE".ToUpperInvariant()
                    m_sectionTitleCount += 1
                    row.Cells("columnTypeCount").Value = m_sectionTitleCount
                Case "PAGE BREAK".ToUpperInvariant()
                    m_pageBreakCount += 1
                    row.Cells("columnTypeCount").Value = m_pageBreakCount
                Case "NUMBERING RESTART".ToUpperInvariant()
                    m_numberingCount += 1
                    row.Cells("columnTypeCount").Value = m_numberingCount
                Case "BEGIN GROUP".ToUpperInvariant()
                    m_groupStartCount += 1
                    row.Cells("columnTypeCount").Value = m_groupStartCount
                Case "END GROUP".ToUpperInvariant()
                    m_groupEndCount += 1
                    row.Cells("columnTypeCount").Value = m_groupEndCount
                ' Rows of types not listed get no count, and their columnTypeCount cell is left as
                ' it was.
                Case Else
                    '    No count for these others
            End Select

            'Progress
            progressCounter += 1
            ' On every 100th row, and only when a progress control is set, the control is
            ' repainted and pending window messages are processed so the form keeps responding.
            ' With 250 rows this happens after rows 100 and 200.
            If progressCounter = 100 Then
                progressCounter = 0
                If MyProgress IsNot Nothing Then
                    MyProgress.Refresh()
                    ' DoEvents runs queued UI events partway through the loop, so any handler that
                    ' fires here sees counters holding only partial counts.
                    Application.DoEvents()
                End If
            End If
        Next

        ' Closes the first update block. The totals pass has to come after this loop because each
        ' counter reaches its final total only once every row has been seen.
        RadGridView1.EndUpdate()

        ' The second pass uses the same type matching, but each counter now holds the full total
        ' for its type, which becomes the denominator.
        RadGridView1.BeginUpdate()
        For loopx = 0 To RadGridView1.Rows.Count - 1
            row = RadGridView1.Rows(loopx)
            ' The case list mirrors the first pass, so every row handled here already has a
            ' columnTypeCount value. There is no Case Else, so unlisted types keep whatever
            ' columnTypeCountOfTotal text they already had.
            Select Case CStr(row.Cells("columnType").Value).ToUpperInvariant()
                Case "FILL-IN-THE-BLANKS".ToUpperInvariant()
                    ' Joins the row's running count and its type's total with a slash, so the
                    ' third of five Fill-in-the-Blanks rows reads 3/5.
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_fillInTheBlanksCount
                Case "LIST".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_listCount
                Case "CHECKLIST".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_checklistCount
                Case "STATEMENTS".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_statementsCount
                Case "LIST WITH PROMPTS".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_listWithPromptsCount
                Case "LONG ANSWER".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_longAnswerCount
                Case "MATCHING".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_matchingCount
                Case "MULTIPLE CHOICE".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_multipleChoiceCount
                Case "MULTI-PART".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_multiPartCount
                Case "ORDER".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_orderCount
                Case "SHORT ANSWER".ToUpperInvariant()
                    ' With three Short Answer rows the labels read 1/3, 2/3 and 3/3 from top to
                    ' bottom.
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_shortAnswerCount
                Case "TRUE FALSE".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_trueFalseCount
                ' Both table-design spellings divide by the shared total, which matches how the
                ' first pass counted them; one row of each spelling shows 1/2 and 2/2.
                Case "TABLE (DESIGN)".ToUpperInvariant(), "TABLE DESIGN".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_tableDesignCount
                Case "TABLE (QUESTION)".ToUpperInvariant(), "TABLE QUESTION".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_tableQuestionCount
                Case "DIAGRAM".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_diagramCount
                Case "DIVIDER".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_dividerCount
                Case "VERTICAL SPACING".ToUpperInvariant()
                    ' The "Vertical Spacing" type is tallied in m_spacingCount, so that counter
                    ' supplies the denominator here.
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_spacingCount
                Case "INSTRUCTIONS".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_instructionsCount
                Case "TEXT BLOCK".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_textBlockCount
                Case "TEXT BLOCK WITH BORDER".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_textBlockBorderCount
                Case "PICTURE".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_pictureCount
                Case "SECTION TITLE".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_sectionTitleCount
                Case "PAGE BREAK".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_pageBreakCount
                ' Numbering Restart rows get a count and total like any other item, so three
                ' restarts read 1/3, 2/3 and 3/3.
                Case "NUMBERING RESTART".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_numberingCount
                ' Begin and end groups divide by their own totals. Three Begin Group rows and two
                ' End Group rows show 2/3 on the second begin row and 2/2 on the second end row.
                Case "BEGIN GROUP".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_groupStartCount
                Case "END GROUP".ToUpperInvariant()
                    row.Cells("columnTypeCountOfTotal").Value = CStr(row.Cells("columnTypeCount").Value) & "/" & m_groupEndCount
            End Select
        Next
        ' Resumes grid refresh so the new columnTypeCountOfTotal text is drawn.
        RadGridView1.EndUpdate()
    End Sub

End Class
