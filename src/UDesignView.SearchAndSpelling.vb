' Implements find/replace and spell checking across the test items shown in the designer, and a
' status-bar summary of marks. Find/replace keeps a cursor in shared fields: the text boxes of one
' item, the index of the box, a character position, and the item index the cursor was built for.
' Each FindNext call resumes from that cursor and walks the items in wrap-around order until it
' returns to the item where the search began. Spell checking runs as a chain: each bad word opens
' a modeless dialog, and every button handler except Close acts on the word and then calls
' FindSpellingError again. The chain ends when no error remains or the scan wraps back to the
' starting item.
Imports Keyoti.RapidSpell

Imports ZallaLor.RalleFen.MyCollections

Partial Public Class UDesignView
    Inherits UserControl

#Region "Search Properties"
#End Region

    ''' <summary>
    ''' Each call opens a new modeless find/replace form, unless MyGlobalVariables.MultipleChoice is
    ''' set, in which case only a message appears. The form sits 25 pixels right of and 150 below
    ''' the workspace's top-left corner and is owned by the workspace. Its three events drive
    ''' FindNext, Replace and ReplaceAll, which share the search cursor fields.
    ''' </summary>
    Public Sub Search()
        If MyGlobalVariables.MultipleChoice Then
            ShowInfoMessage(Me, "Global find And replace Is available In the Starter, Basic, And Professional editions.")
        Else
            Dim findSearch As FormFindReplace = New FormFindReplace()
            findSearch.Left = RadFormWorkspace.Left + 25
            findSearch.Top = RadFormWorkspace.Top + 150
            AddHandler findSearch.OnFindNext, AddressOf OnFindNext
            AddHandler findSearch.OnReplace, AddressOf OnReplace
            AddHandler findSearch.OnReplaceAll, AddressOf OnReplaceAll
            findSearch.Owner = RadFormWorkspace
            findSearch.Show()
        End If

    End Sub

    ''' <summary>
    ''' Each press resumes from the cursor fields rather than starting over, unless the displayed
    ''' item has changed since the cursor was built.
    ''' </summary>
    Private Sub OnFindNext(sender As Object, e As EventArguments.FindNextEventArgs)
        UpdateCurrentUTestItem()
        FindNext(e.FindWhat, e.LookWhere, e.SearchOptions)
    End Sub

    ''' <summary>
    ''' Replace acts on the text selected by the previous FindNext, then the search continues so the
    ''' next match is selected for the following press.
    ''' </summary>
    Private Sub OnReplace(sender As Object, e As EventArguments.ReplaceEventArgs)
        UseWaitCursor = True
        UpdateCurrentUTestItem()
        Replace(e.ReplaceWith)
        FindNext(e.FindWhat, e.LookWhere, e.SearchOptions)
        UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Replace All works on the item data in TestItems rather than on the editor's text boxes, so
    ''' it neither uses nor moves the FindNext cursor.
    ''' </summary>
    Private Sub OnReplaceAll(sender As Object, e As EventArguments.ReplaceAllEventArgs)
        UseWaitCursor = True
        UpdateCurrentUTestItem()
        ReplaceAll(e.FindWhat, e.ReplaceWith, e.LookWhere, e.SearchOptions)
        UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Finds the next match and leaves it selected in its text box. The cursor is rebuilt from the
    ''' current item when none exists or when the displayed item differs from the one it was built
    ''' for. That item is stored in m_startSearchPosition as the point where the wrap-around search
    ''' ends. A position of -1 means the last Find failed in that box, so the loop moves to the next
    ''' box or, after the last box, to the next matching item.
    ''' </summary>
    Private Sub FindNext(findWhat As String, lookWhere As Integer, searchOptions As RichTextBoxFinds)
        Dim searchValue As String = findWhat

        If m_currentTextBoxes Is Nothing Or m_currentItemIndex <> CurrentDataItemIndex Then
            ' Rebuilding also resets the box index and the position to the first character of the
            ' first box.
            m_startSearchPosition = CurrentDataItemIndex
            m_currentTextBoxes = GetInitialTextBoxCollection(searchValue, lookWhere, searchOptions)
            m_currentTextBox = 0
            m_currentTextBoxPosition = 0
            m_isNewTextBox = True
            If m_currentTextBoxes Is Nothing Then
                ShowInfoMessage("Schoolhouse Test has finished searching the test items. The search item was Not found.")
                Exit Sub
            End If
        End If

        ' Each pass either searches the current box or advances. The loop exits only when Find
        ' returns a position, or through Exit Sub when no matching item remains.
        Do
            If m_currentTextBoxPosition = -1 Then
                If m_currentTextBox < (m_currentTextBoxes.Count - 1) Then
                    m_currentTextBox += 1
                    m_currentTextBoxPosition = 0
                    m_isNewTextBox = True
                Else
                    m_currentTextBoxes = GetNextTextBoxCollection(searchValue, lookWhere, searchOptions)
                    m_currentTextBox = 0
                    m_currentTextBoxPosition = 0
                    m_isNewTextBox = True
                    If m_currentTextBoxes Is Nothing Then
                        ShowInfoMessage("Schoolhouse Test has finished searching the test items.")
                        Exit Sub
                    End If
                End If
            End If
            ' Test to be sure the text box has not changed from the last time we were here. If so,
            ' we will need to start searching from the beginning of the text box.
            Try
                ' If the box index no longer fits the collection, this item is treated as
                ' exhausted and the search moves on to the next matching item.
                If m_currentTextBox < m_currentTextBoxes.Count Then
                    ' Clearing the selection first means Replace, which only acts on a non-empty
                    ' selection, cannot act on an old match once the search has moved past it.
                    m_currentTextBoxes(m_currentTextBox).SelectionLength = 0
                    If m_isNewTextBox Then
                        m_isNewTextBox = False
                        ' The length is remembered when a box is first entered, so a later call
                        ' can tell whether the text was edited in between.
                        m_currentTextLength = m_currentTextBoxes(m_currentTextBox).TextLength
                    Else
                        If m_currentTextLength <> m_currentTextBoxes(m_currentTextBox).TextLength Then
                            m_currentTextBoxPosition = 0
                            m_currentTextLength = m_currentTextBoxes(m_currentTextBox).TextLength
                        End If
                    End If
                Else
                    m_currentTextBoxes = GetNextTextBoxCollection(searchValue, lookWhere, searchOptions)
                    m_currentTextBox = 0
                    m_currentTextBoxPosition = 0
                    m_isNewTextBox = True
                    If m_currentTextBoxes Is Nothing Then
                        ShowInfoMessage("Schoolhouse Test has finished searching the test items.")
                        Exit Sub
                    End If
                End If

            Catch ex As ArgumentOutOfRangeException
                ' This event occurs if the Choice collection changes while this routine is running. 
                ' In this case, just jump to the next item and proceed.
                m_currentTextBoxes = GetNextTextBoxCollection(searchValue, lookWhere, searchOptions)
                m_currentTextBox = 0
                m_currentTextBoxPosition = 0
                m_isNewTextBox = True
                If m_currentTextBoxes Is Nothing Then
                    ShowInfoMessage("Schoolhouse Test has finished searching the test items.")
                    Exit Sub
                End If
            Catch ex As ObjectDisposedException
                ' This event occurs if the Choice collection changes while this routine is running. 
                ' In this case, just jump to the next item and proceed.
                m_currentTextBoxes = GetNextTextBoxCollection(searchValue, lookWhere, searchOptions)
                m_currentTextBox = 0
                m_currentTextBoxPosition = 0
                m_isNewTextBox = True
                If m_currentTextBoxes Is Nothing Then
                    ShowInfoMessage("Schoolhouse Test has finished searching the test items.")
                    Exit Sub
                End If
            End Try
            ' RichTextBox.Find searches from the given position, selects the match and returns its
            ' start index. It returns -1 when there is no match, which sends the next pass to the
            ' following box.
            m_currentTextBoxPosition = m_currentTextBoxes(m_currentTextBox).Find(searchValue, m_currentTextBoxPosition, searchOptions)
        Loop Until m_currentTextBoxPosition <> -1
        ' The next search starts one character after the start of this match. Example: a match at
        ' index 10 makes the next Find start at 11, so overlapping matches such as "aa" twice
        ' inside "aaa" are both found.
        m_currentTextBoxPosition += 1
    End Sub

    ''' <summary>
    ''' Replaces the selection left by the last FindNext. Nothing happens when no cursor exists.
    ''' Nothing happens when the user has moved to another item since the cursor was built, because
    ''' the selection would belong to another item's boxes. Nothing happens when no text is
    ''' selected.
    ''' </summary>
    Private Sub Replace(replaceWith As String)
        If m_currentTextBoxes Is Nothing Then Exit Sub
        If m_currentItemIndex <> CurrentDataItemIndex Then Exit Sub
        Try
            If m_currentTextBoxes(m_currentTextBox).SelectionLength <> 0 Then
                m_currentTextBoxes(m_currentTextBox).SelectedText = replaceWith
                ' The item is marked changed and the redraw switches toggled only when text was
                ' actually replaced.
                CurrentUTestItem.IsChanged = True
                ToggleRedrawSwitches()
            End If
        Catch ex As ObjectDisposedException
            ' This event occurs if the Choice collection changes while this routine is running. 
            ' In this case, just exit the routine and allow the collection change to do its work.
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Replaces every occurrence in the items chosen by lookWhere: 0 for the current item, 1 for
    ''' active items, 2 for inactive items and 3 for all. Each item is first tested with PreSearch,
    ''' and only matching items get ReplaceAll. The counts ReplaceAll returns are summed for the
    ''' final message.
    ''' </summary>
    Private Sub ReplaceAll(findWhat As String, replaceWith As String, lookWhere As Integer, searchOptions As RichTextBoxFinds)
        Dim numberOfReplacements As Integer

        Dim k As Integer = CurrentDataItemIndex
        ' Only 0, 1, 2 and 3 are handled; any other lookWhere replaces nothing and reports 0
        ' replacements.
        Select Case lookWhere
            Case 0
                ' We are searching the current item only
                If TestItems(k).PreSearch(findWhat, searchOptions) Then
                    numberOfReplacements += TestItems(k).ReplaceAll(findWhat, replaceWith, searchOptions)
                End If
            Case 1
                ' We are searching for active items only
                Do
                    ' The walk starts at the current item, runs to the end, wraps to 0 and stops
                    ' on reaching the current item again, so each item is visited once. Example
                    ' with 5 items and current index 2: 2, 3, 4, 0, 1. With current index 0, the
                    ' Loop Until test never sees 0 after the wrap, so this Exit Do ends the walk
                    ' after items 0 to 4. It also ends the walk at once when the list is empty.
                    If k >= TestItems.Count Then
                        k = 0
                        If k = CurrentDataItemIndex Then Exit Do
                    End If
                    If TestItems(k).IsActive Then
                        If TestItems(k).PreSearch(findWhat, searchOptions) Then
                            numberOfReplacements += TestItems(k).ReplaceAll(findWhat, replaceWith, searchOptions)
                        End If
                    End If
                    k += 1
                Loop Until k = CurrentDataItemIndex

            Case 2
                ' We are searching for inactive items only
                Do
                    ' Same wrap-around walk as for active items, with the IsActive test reversed.
                    If k >= TestItems.Count Then
                        k = 0
                        If k = CurrentDataItemIndex Then Exit Do
                    End If
                    If Not TestItems(k).IsActive Then
                        If TestItems(k).PreSearch(findWhat, searchOptions) Then
                            numberOfReplacements += TestItems(k).ReplaceAll(findWhat, replaceWith, searchOptions)
                        End If
                    End If
                    k += 1
                Loop Until k = CurrentDataItemIndex
            Case 3
                ' We are searching for all items
                Do
                    ' Same wrap-around walk, with no IsActive filter.
                    If k >= TestItems.Count Then
                        k = 0
                        If k = CurrentDataItemIndex Then Exit Do
                    End If
                    If TestItems(k).PreSearch(findWhat, searchOptions) Then
                        numberOfReplacements += TestItems(k).ReplaceAll(findWhat, replaceWith, searchOptions)
                    End If
                    k += 1
                Loop Until k = CurrentDataItemIndex

        End Select
        ' The editor is reloaded from the data item at the current index, so the visible text
        ' shows the replacements made in TestItems.
        CurrentUTestItem.SetValues(TestItems(CurrentDataItemIndex))

        ' With zero replacements the item is not marked changed, though the message still reports
        ' 0.
        If numberOfReplacements > 0 Then
            CurrentUTestItem.IsChanged = True
            ToggleRedrawSwitches()
        End If
        ShowInfoMessage("Schoolhouse Test has completed its search Of the test document And made " & numberOfReplacements & " replacements.")
    End Sub

    ''' <summary>
    ''' Moves to the next item after the current one that matches lookWhere and passes PreSearch,
    ''' and returns that item's text boxes. It returns Nothing for lookWhere 0, for values outside 0
    ''' to 3, or when the walk reaches m_startSearchPosition, so the start item is not examined
    ''' again. Example with 4 items, start 1 and current 1: indexes 2, 3 and 0 are tried, then 1
    ''' stops the loop.
    ''' </summary>
    Private Function GetNextTextBoxCollection(searchValue As String, lookWhere As Integer, searchOptions As RichTextBoxFinds) As TCollection(Of MyAytRichTextBox)
        Dim returnValue As TCollection(Of MyAytRichTextBox) = Nothing
        Dim k As Integer = CurrentDataItemIndex + 1
        Select Case lookWhere
            Case 0
                Return Nothing
            Case 1
                ' We are searching for active items only
                Do Until returnValue IsNot Nothing
                    If k >= TestItems.Count Then k = 0
                    If k = m_startSearchPosition Then Exit Do
                    If TestItems(k).IsActive Then
                        If TestItems(k).PreSearch(searchValue, searchOptions) Then
                            MoveTo(k)
                            returnValue = CurrentUTestItem.GetAllTextBoxes
                        End If
                    End If
                    k += 1
                Loop
            Case 2
                ' We are searching for inactive items only
                Do Until returnValue IsNot Nothing
                    If k >= TestItems.Count Then k = 0
                    If k = m_startSearchPosition Then Exit Do
                    If Not TestItems(k).IsActive Then
                        If TestItems(k).PreSearch(searchValue, searchOptions) Then
                            MoveTo(k)
                            returnValue = CurrentUTestItem.GetAllTextBoxes
                        End If
                    End If
                    k += 1
                Loop
            Case 3
                ' We are searching for all items
                Do Until returnValue IsNot Nothing
                    If k >= TestItems.Count Then k = 0
                    If k = m_startSearchPosition Then Exit Do
                    If TestItems(k).PreSearch(searchValue, searchOptions) Then
                        MoveTo(k)
                        returnValue = CurrentUTestItem.GetAllTextBoxes
                    End If
                    k += 1
                Loop
        End Select
        ' Recording the item index after any MoveTo lets FindNext treat its next call as a
        ' continuation of this cursor rather than a fresh start. For lookWhere 0 the function
        ' returns before reaching this line.
        m_currentItemIndex = CurrentDataItemIndex

        Return returnValue
    End Function

    ''' <summary>
    ''' Builds the first cursor. It returns the current item's boxes if that item matches lookWhere
    ''' and passes PreSearch, and otherwise the result of walking on to the next matching item. An
    ''' ArgumentOutOfRangeException while reading the current item leaves returnValue Nothing, so
    ''' that case also falls through to the walk.
    ''' </summary>
    Private Function GetInitialTextBoxCollection(searchValue As String, lookWhere As Integer, searchOptions As RichTextBoxFinds) As TCollection(Of MyAytRichTextBox)
        Dim returnValue As TCollection(Of MyAytRichTextBox) = Nothing
        ' This is set before any lookup, so FindNext's item-change test matches even when the
        ' current item supplies the boxes.
        m_currentItemIndex = CurrentDataItemIndex
        Select Case lookWhere
            ' Only the current index is checked here. GetNextTextBoxCollection returns Nothing for
            ' 0, so a miss ends the search.
            Case 0
                ' We are searching for all items
                Try
                    If TestItems(m_currentItemIndex).PreSearch(searchValue, searchOptions) Then
                        If CurrentUTestItem IsNot Nothing Then
                            returnValue = CurrentUTestItem.GetAllTextBoxes
                        End If
                    End If
                Catch ex As ArgumentOutOfRangeException

                End Try

            Case 1
                ' We are searching for active items only
                Try
                    If TestItems(m_currentItemIndex).IsActive Then
                        If TestItems(m_currentItemIndex).PreSearch(searchValue, searchOptions) Then
                            If CurrentUTestItem IsNot Nothing Then
                                returnValue = CurrentUTestItem.GetAllTextBoxes
                            End If
                        End If
                    End If
                Catch ex As ArgumentOutOfRangeException

                End Try
            Case 2
                ' We are searching for inactive items only
                Try
                    If Not TestItems(m_currentItemIndex).IsActive Then
                        If TestItems(m_currentItemIndex).PreSearch(searchValue, searchOptions) Then
                            If CurrentUTestItem IsNot Nothing Then
                                returnValue = CurrentUTestItem.GetAllTextBoxes
                            End If
                        End If
                    End If
                Catch ex As ArgumentOutOfRangeException

                End Try
            Case 3
                ' We are searching for all items
                Try
                    If TestItems(m_currentItemIndex).PreSearch(searchValue, searchOptions) Then
                        If CurrentUTestItem IsNot Nothing Then
                            returnValue = CurrentUTestItem.GetAllTextBoxes
                        End If
                    End If
                Catch ex As ArgumentOutOfRangeException

                End Try
        End Select

        ' A miss on the current item continues with the following items in wrap-around order.
        If returnValue Is Nothing Then returnValue = GetNextTextBoxCollection(searchValue, lookWhere, searchOptions)
        Return returnValue
    End Function
#Region "Spell Check "

    ''' <summary>
    ''' Reloads the spell checker of the displayed item only; it does nothing when no item is shown.
    ''' </summary>
    Public Sub RefreshSpellchecker()
        If CurrentUTestItem IsNot Nothing Then CurrentUTestItem.LoadSpellchecker()
    End Sub

    Private Sub RunSpellCheck(sender As Object, e As EventArgs)
        Spellcheck()
    End Sub

    ''' <summary>
    ''' Clears the highlight left on the last checked box when the spelling window closes. A
    ''' disposed box is skipped.
    ''' </summary>
    Private Sub ToolWindowSpellingClosing()
        If m_currentSpellCheckTextBox IsNot Nothing Then
            If Not m_currentSpellCheckTextBox.IsDisposed Then
                m_currentSpellCheckTextBox.SelectionStart = 0
                m_currentSpellCheckTextBox.SelectionLength = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts a spell check from the current item. It resets the resume point to the first string
    ''' of that item and remembers the item as the place where the wrap-around scan ends. Nothing
    ''' happens with an empty grid, and when MyGlobalVariables.MultipleChoice is set only a message
    ''' is shown.
    ''' </summary>
    Public Sub Spellcheck()
        If MyGlobalVariables.MultipleChoice Then
            ShowInfoMessage(Me, "Global spell checking Is available In the Starter, Basic, And Professional editions.")
        Else
            If RadGridView1.Rows.Count > 0 Then
                UpdateCurrentUTestItem()
                m_currentSpellCheckItemIndex = CurrentDataItemIndex
                m_startSpellCheckItemIndex = CurrentDataItemIndex
                m_currentSpellCheckTextBoxIndex = 0
                m_currentSpellCheckTextBoxStartPosition = 0
                m_spellCheckCompleted = False
                FindSpellingError(True)
                ToggleRedrawSwitches()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Replaces the highlighted bad word with newWord, then looks for the next error. The word is
    ''' reselected by the start and length stored in FindSpellingError, and the resume position is
    ''' moved to the end of the new word. Example: "teh" at 10 had EndPosition 13; replaced by
    ''' "there", the check resumes at 10 + 5 = 15. An empty newWord changes nothing and does not
    ''' move on.
    ''' </summary>
    Private Sub ChangeSpellingError(newWord As String)
        If RadFormWorkspace.MySpellChecker.RapidSpellChecker.CurrentBadWord Is Nothing Then Exit Sub
        If newWord <> String.Empty Then
            If m_currentSpellCheckTextBox IsNot Nothing Then
                If Not m_currentSpellCheckTextBox.IsDisposed Then
                    ' This procedure is a workaround for the disappearing spell check highlight in
                    ' the larger tests.
                    ' Instead of using a string search to find the highlighted word (which can take 
                    ' a very long time), we simply select the highlighted word by its stored
                    ' start position and length.
                    Try
                        m_currentSpellCheckTextBox.Select(m_badWordStartPosition, m_badWordLength)
                        m_currentSpellCheckTextBox.SelectedText = newWord
                        m_currentSpellCheckTextBoxStartPosition =
                        RadFormWorkspace.MySpellChecker.RapidSpellChecker.CurrentBadWord.StartPosition + newWord.Length
                    Catch ex As ObjectDisposedException
                    End Try
                End If
            End If
            If CurrentUTestItem IsNot Nothing Then CurrentUTestItem.IsChanged = True
            UpdateCurrentUTestItem()
            FindSpellingError(False)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the current bad word in the data of every item, reloads the editor from the current
    ''' item, then resumes the check from the saved position. An empty newWord changes nothing and
    ''' does not move on.
    ''' </summary>
    Private Sub ChangeAllSpellingErrors(newWord As String)
        If RadFormWorkspace.MySpellChecker.RapidSpellChecker.CurrentBadWord Is Nothing Then Exit Sub
        If newWord <> String.Empty Then
            If m_currentSpellCheckTextBox IsNot Nothing Then
                m_changeAllItem.BadWord = RadFormWorkspace.MySpellChecker.RapidSpellChecker.CurrentBadWord.Word
                m_changeAllItem.NewWord = newWord
            End If
            CurrentUTestItem.IsChanged = True
            UpdateCurrentUTestItem()
            Dim j As Integer
            For j = 0 To TestItems.Count - 1
                TestItems(j).ApplySpellingChangeAll(m_changeAllItem.BadWord, m_changeAllItem.NewWord)
            Next
            ' The current item is reloaded from a clone of its data, so the editor shows the
            ' changes applied to TestItems.
            CurrentUTestItem.SetValues(CType(TestItems(CurrentDataItemIndex).Clone, TestItem))
            PauseForEvents(100)
            FindSpellingError(False)
        End If
    End Sub

    ''' <summary>
    ''' Finds the next bad word, or the first one when findFirst is True, and makes its item
    ''' current. It then selects the word in the matching text box and opens a spelling dialog for
    ''' it. With no bad word left, or once FindNextError has flagged the wrap back to the starting
    ''' item, it ends the check instead.
    ''' </summary>
    Private Sub FindSpellingError(findFirst As Boolean)
        Dim currentTextBoxes As TCollection(Of MyAytRichTextBox) = Nothing
        Dim currentBadWord As BadWord = Nothing

        If findFirst Then
            currentBadWord = FindFirstError(CurrentDataItemIndex)
        Else
            currentBadWord = FindNextError(m_currentSpellCheckItemIndex, m_currentSpellCheckTextBoxIndex,
                                           m_currentSpellCheckTextBoxStartPosition)
        End If

        If m_spellCheckCompleted OrElse currentBadWord Is Nothing Then
            SpellcheckCompleted()
        Else

            If currentBadWord IsNot Nothing Then
                ' The resume position is set to the end of the bad word, so Ignore and Add move
                ' past it.
                m_currentSpellCheckTextBoxStartPosition = currentBadWord.EndPosition

                If m_currentSpellCheckItemIndex <> CurrentDataItemIndex Then MoveTo(m_currentSpellCheckItemIndex)

                If CurrentUTestItem IsNot Nothing Then
                    currentTextBoxes = CurrentUTestItem.GetAllTextBoxes
                    Try
                        ' The string index from the scan is used as the text-box index, so
                        ' GetAllTextStrings and GetAllTextBoxes must list an item's fields in the
                        ' same order. If the index is out of range, the previous box stays in
                        ' m_currentSpellCheckTextBox.
                        If m_currentSpellCheckTextBoxIndex < currentTextBoxes.Count Then
                            m_currentSpellCheckTextBox = currentTextBoxes(m_currentSpellCheckTextBoxIndex)
                        End If
                    Catch ex As ArgumentOutOfRangeException

                    End Try

                    If m_currentSpellCheckTextBox IsNot Nothing Then
                        If Not m_currentSpellCheckTextBox.IsDisposed Then
                            ' This procedure is a workaround for the disappearing spell check highlight in
                            ' the larger tests.
                            ' Instead of using a string search to find the highlighted word (which can take 
                            ' a very long time), we simply store the highlighted word's start position
                            ' and length and select it by those values.
                            m_badWordStartPosition = currentBadWord.StartPosition
                            m_badWordLength = currentBadWord.Word.Length
                            m_currentSpellCheckTextBox.Select(currentBadWord.StartPosition, currentBadWord.Word.Length)
                            m_currentSpellCheckTextBox.Focus()
                        End If
                    End If
                End If
                ShowSpellingDialog(currentBadWord.Word)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens a new modeless spelling dialog for each bad word, at the location saved when the last
    ''' dialog closed. When both saved coordinates are below 10, as before any dialog has closed, it
    ''' opens 100 pixels right of and below the workspace's corner. Every handler except OnClose
    ''' calls on to the next error, which continues the chain.
    ''' </summary>
    Private Sub ShowSpellingDialog(badWord As String)
        Dim findWord As FormSpelling = New FormSpelling(badWord)
        If m_spellCheckLocation.X < 10 AndAlso m_spellCheckLocation.Y < 10 Then
            m_spellCheckLocation.X = RadFormWorkspace.Left + 100
            m_spellCheckLocation.Y = RadFormWorkspace.Top + 100
        End If
        findWord.Location = m_spellCheckLocation
        AddHandler findWord.OnIgnore, AddressOf OnIgnore
        AddHandler findWord.OnIgnoreAll, AddressOf OnIgnoreAll
        AddHandler findWord.OnAdd, AddressOf OnAdd
        AddHandler findWord.OnChange, AddressOf OnChange
        AddHandler findWord.OnChangeAll, AddressOf OnChangeAll
        AddHandler findWord.OnClose, AddressOf OnClose
        findWord.Owner = RadFormWorkspace
        findWord.Show()
    End Sub

    ''' <summary>
    ''' Moves on without changing text. The resume position already lies past the word, so only this
    ''' occurrence is skipped.
    ''' </summary>
    Private Sub OnIgnore(sender As Object, e As EventArgs)
        FindSpellingError(False)
    End Sub

    ''' <summary>
    ''' Adds the word to the checker's ignore list so later occurrences are not reported, then moves
    ''' on.
    ''' </summary>
    Private Sub OnIgnoreAll(sender As Object, e As EventArgs)
        If RadFormWorkspace.MySpellChecker.RapidSpellChecker.CurrentBadWord IsNot Nothing Then
            RadFormWorkspace.MySpellChecker.RapidSpellChecker.IgnoreList.Add(RadFormWorkspace.MySpellChecker.RapidSpellChecker.CurrentBadWord.Word)
        End If
        FindSpellingError(False)
    End Sub

    ''' <summary>
    ''' Adds the word to the checker's dictionary and lets the current item update its user
    ''' dictionary, then moves on.
    ''' </summary>
    Private Sub OnAdd(sender As Object, e As EventArgs)
        If RadFormWorkspace.MySpellChecker.RapidSpellChecker.CurrentBadWord IsNot Nothing Then
            Dim newWord As String = RadFormWorkspace.MySpellChecker.RapidSpellChecker.CurrentBadWord.Word
            RadFormWorkspace.MySpellChecker.RapidSpellChecker.AddWord(newWord)
            If CurrentUTestItem IsNot Nothing Then CurrentUTestItem.UpdateUserDictionary()
        End If
        FindSpellingError(False)
    End Sub

    Private Sub OnChange(sender As Object, e As EventArguments.ChangeEventArgs)
        ChangeSpellingError(e.NewWord)
    End Sub

    Private Sub OnChangeAll(sender As Object, e As EventArguments.ChangeEventArgs)
        ChangeAllSpellingErrors(e.NewWord)
    End Sub

    ''' <summary>
    ''' Only saves where the dialog was, so the next dialog opens in the same place.
    ''' </summary>
    Private Sub OnClose(sender As Object, e As EventArguments.LocationEventArgs)
        m_spellCheckLocation = e.Location
    End Sub

    ''' <summary>
    ''' Clears the selection on the last checked box before showing the completion message. The
    ''' catch covers a box disposed between the IsDisposed test and the assignments.
    ''' </summary>
    Private Sub SpellcheckCompleted()
        If m_currentSpellCheckTextBox IsNot Nothing Then
            If Not m_currentSpellCheckTextBox.IsDisposed Then
                Try
                    m_currentSpellCheckTextBox.SelectionStart = 0
                    m_currentSpellCheckTextBox.SelectionLength = 0
                Catch ex As ObjectDisposedException

                End Try
            End If
        End If

        ShowInfoMessage(Me, "Spelling check completed. You're good to go.")
    End Sub

    ''' <summary>
    ''' Scans items from itemIndex to the end, then from 0 up to itemIndex - 1, checking each text
    ''' string of each item from position 0. The first bad word found records its item and string
    ''' index in the resume fields and is returned; Nothing means no errors were found. Example with
    ''' 4 items and itemIndex 2: items 2, 3, 0 and 1, in that order.
    ''' </summary>
    Private Function FindFirstError(itemIndex As Integer) As BadWord
        Dim textStrings As TCollection(Of String) = Nothing
        Dim currentString As String = String.Empty
        Dim currentBadWord As BadWord = Nothing

        For i As Integer = itemIndex To TestItems.Count - 1
            textStrings = TestItems(i).GetAllTextStrings
            If textStrings IsNot Nothing Then
                For j As Integer = 0 To textStrings.Count - 1
                    currentString = textStrings.Item(j)
                    RadFormWorkspace.MySpellChecker.RapidSpellChecker.Check(currentString)
                    ' Search each string using a 0 starting location so that it starts at the top
                    RadFormWorkspace.MySpellChecker.RapidSpellChecker.SetPosition(0)
                    currentBadWord = RadFormWorkspace.MySpellChecker.RapidSpellChecker.NextBadWord
                    If currentBadWord IsNot Nothing Then
                        m_currentSpellCheckItemIndex = i
                        m_currentSpellCheckTextBoxIndex = j
                        Return currentBadWord
                    End If
                Next
            End If
        Next

        ' With itemIndex 0 the first loop has already covered every item.
        If itemIndex <> 0 Then
            For i As Integer = 0 To itemIndex - 1
                textStrings = TestItems(i).GetAllTextStrings
                If textStrings IsNot Nothing Then
                    For j As Integer = 0 To textStrings.Count - 1
                        currentString = textStrings.Item(j)
                        RadFormWorkspace.MySpellChecker.RapidSpellChecker.Check(currentString)
                        ' Search each string using a 0 starting location so that it starts at the top
                        RadFormWorkspace.MySpellChecker.RapidSpellChecker.SetPosition(0)
                        currentBadWord = RadFormWorkspace.MySpellChecker.RapidSpellChecker.NextBadWord
                        If currentBadWord IsNot Nothing Then
                            m_currentSpellCheckItemIndex = i
                            m_currentSpellCheckTextBoxIndex = j
                            Return currentBadWord
                        End If
                    Next
                End If
            Next
        End If

        Return currentBadWord
    End Function

    ''' <summary>
    ''' Resumes the scan at string textStringIndex of item itemIndex, starting at character
    ''' textStartPosition. Only the first string uses the saved position, and only the first item
    ''' starts at the saved string index; after that both reset to 0. The scan wraps like
    ''' FindFirstError but stops and sets m_spellCheckCompleted when it would enter
    ''' m_startSpellCheckItemIndex again, since the check began at that item's first string.
    ''' </summary>
    Private Function FindNextError(itemIndex As Integer, textStringIndex As Integer, textStartPosition As Integer) As BadWord
        Dim textStrings As TCollection(Of String) = Nothing
        Dim currentString As String = String.Empty
        Dim currentBadWord As BadWord = Nothing

        For i As Integer = itemIndex To TestItems.Count - 1
            textStrings = TestItems(i).GetAllTextStrings
            If textStrings IsNot Nothing Then
                For j As Integer = textStringIndex To textStrings.Count - 1
                    currentString = textStrings.Item(j)
                    RadFormWorkspace.MySpellChecker.RapidSpellChecker.Check(currentString)
                    ' Resume from the saved position; later strings start at the top
                    RadFormWorkspace.MySpellChecker.RapidSpellChecker.SetPosition(textStartPosition)
                    currentBadWord = RadFormWorkspace.MySpellChecker.RapidSpellChecker.NextBadWord
                    If currentBadWord IsNot Nothing Then
                        m_currentSpellCheckItemIndex = i
                        m_currentSpellCheckTextBoxIndex = j
                        Return currentBadWord
                    End If
                    textStartPosition = 0
                Next
            End If
            textStringIndex = 0
            ' Example with 5 items and the check started at item 2, resuming in item 0: items 0
            ' and 1 are scanned, and the loop stops before entering 2. The last item has no
            ' successor here, so wrapping past it is left to the second loop.
            If (i + 1) < TestItems.Count Then
                If (i + 1) = m_startSpellCheckItemIndex Then
                    m_spellCheckCompleted = True
                    Return Nothing
                End If
            End If
        Next

        ' Items before itemIndex are reached only after wrapping, and meeting the start item here
        ' ends the check. Example with 5 items, start 3, resuming in item 4: items 0, 1 and 2 are
        ' scanned, then 3 ends it.
        For i As Integer = 0 To itemIndex - 1
            If i = m_startSpellCheckItemIndex Then
                m_spellCheckCompleted = True
                Return Nothing
            End If
            textStrings = TestItems(i).GetAllTextStrings
            If textStrings IsNot Nothing Then
                For j As Integer = textStringIndex To textStrings.Count - 1
                    currentString = textStrings.Item(j)

                    RadFormWorkspace.MySpellChecker.RapidSpellChecker.Check(currentString)

                    ' Resume from the saved position; later strings start at the top
                    RadFormWorkspace.MySpellChecker.RapidSpellChecker.SetPosition(textStartPosition)
                    currentBadWord = RadFormWorkspace.MySpellChecker.RapidSpellChecker.NextBadWord
                    If currentBadWord IsNot Nothing Then
                        m_currentSpellCheckItemIndex = i
                        m_currentSpellCheckTextBoxIndex = j
                        Return currentBadWord
                    End If
                    textStartPosition = 0
                Next
            End If
            textStringIndex = 0
        Next
        ' This line is reached only when the wrapped scan finds nothing without meeting the start
        ' item. It returns Nothing without setting m_spellCheckCompleted, and FindSpellingError
        ' ends the check either way.
        Return currentBadWord
    End Function

#End Region

#Region "#Info"
    ''' <summary>
    ''' Recomputes the status-bar totals. Marks and the question count cover only non-null items
    ''' that are questions, active and not samples, while NumberOfItems counts every entry. Example:
    ''' an active question worth 2.5, an active sample question worth 1 and an inactive question
    ''' worth 3 give 2.5 marks, 1 question and 3 items.
    ''' </summary>
    Public Sub UpdateInfo()
        Dim markTotal As Decimal
        Dim questionCount As Integer
        For Each currentItem As TestItem In TestItems
            If currentItem IsNot Nothing Then
                If currentItem.IsQuestion Then
                    If currentItem.IsActive Then
                        If Not currentItem.IsSample Then
                            markTotal = Decimal.Add(markTotal, currentItem.MarksValue)
                            questionCount += 1
                        End If
                    End If
                End If
            End If
        Next

        TotalMarks = markTotal
        NumberOfItems = TestItems.Count
        NumberOfQuestions = questionCount
        RadFormWorkspace.UpdateStatusBarInfo(NumberOfItems, NumberOfQuestions, TotalMarks, CurrentTestVersion)
    End Sub

#End Region

End Class
