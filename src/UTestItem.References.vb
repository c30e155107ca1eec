' Fills the eight reference drop-down lists (level, category, group, objective, standard and three
' tags) from the active entries in RadFormWorkspace.AppSettings.MyReferences, and lets the user
' add new entries by typing into a list. LoadReferences builds one BindingList per drop-down,
' keeps it in the matching m_data field and binds it. ShowSelectedReferences then selects the
' stored m_current values. Text typed into a list and confirmed with Enter, or by leaving the
' control, is inserted into both the settings collection and the bound list. The BlockChangeEvent
' flag is shared by ShowSelectedReferences, ChangeStatusSelectedIndex and the shared
' SelectedIndexChanged handler, so that selections made from code do not trigger
' EventUpdateFilters.
Imports System.ComponentModel
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Data
Imports ZallaLor.RalleFen.MyCollections

Partial Public Class UTestItem
    Inherits System.Windows.Forms.UserControl


#Region "Properties - Ref Management"

    'New Code To Get References

    Public Sub ShowSelectedReferences()

        ' Raising the flag makes RadDropDownList_SelectedIndexChanged exit early, so the nine
        ' selections below are applied without calling EventUpdateFilters once per list. The flag
        ' must be cleared at the end, otherwise later user selections would be ignored too.
        BlockChangeEvent = True

        ' The status list is hidden while its index is set from m_currentStatus and shown again
        ' afterwards; unlike the other lists it is positioned by index, not by value.
        RadDropDownListStatus.Visible = False
        RadDropDownListStatus.SelectedIndex = m_currentStatus
        RadDropDownListStatus.Visible = True

        ' The remaining lists are bound to plain strings, so each stored m_current value is looked
        ' up among the strings that LoadReferences bound to that drop-down.
        Me.RadDropDownListLevel.SelectedValue = m_currentLevel
        Me.RadDropDownListCategory.SelectedValue = m_currentCategory
        Me.RadDropDownListGroup.SelectedValue = m_currentGroup
        Me.RadDropDownListObjective.SelectedValue = m_currentObjective
        Me.RadDropDownListStandard.SelectedValue = m_currentStandard
        Me.RadDropDownListTag1.SelectedValue = m_currentTag1
        Me.RadDropDownListTag2.SelectedValue = m_currentTag2
        Me.RadDropDownListTag3.SelectedValue = m_currentTag3

        ' Re-enables the shared SelectedIndexChanged handler, so changes the user makes from here
        ' on refresh the filters again.
        BlockChangeEvent = False

    End Sub

    ''' <summary>
    ''' Rebuilds the bound item list for each reference drop-down from
    ''' RadFormWorkspace.AppSettings.MyReferences. Every block follows the same steps: start a new
    ''' BindingList, copy the trimmed Text of each entry whose RefIsActive is True, skip a word
    ''' already present, add the dash entry once, pass the list to GetSortedList and bind it. For
    ''' example, active Levels " Beginner ", "Advanced" and "Beginner" give the items "Beginner",
    ''' "Advanced" and "------"; an inactive entry never appears.
    ''' </summary>
    Public Sub LoadReferences()

        Dim currentWord As String = String.Empty
        ' Dash entry added to every list, so each drop-down has one item that is not a settings
        ' entry; the Contains check keeps it single even if a settings entry has the same text.
        Dim initialSelectValue As String = "------"
        Dim i As Integer


        ' A fresh list replaces the field. Words that the KeyUp and Leave handlers added to the
        ' old list only survive a reload because those handlers also inserted them into the
        ' settings collection.
        m_dataLevels = New BindingList(Of String)
        ' Entries are read in collection order; those with RefIsActive False are left out of the
        ' drop-down but stay in the settings collection.
        For i = 0 To RadFormWorkspace.AppSettings.MyReferences.Levels.Count - 1
            If RadFormWorkspace.AppSettings.MyReferences.Levels(i).RefIsActive = True Then
                currentWord = RadFormWorkspace.AppSettings.MyReferences.Levels(i).Text.Trim
                If currentWord Is String.Empty Then
                Else
                    ' Contains compares strings exactly, so "Advanced" and "advanced" both stay;
                    ' only identical trimmed texts collapse into one item.
                    If m_dataLevels.Contains(currentWord) Then
                    Else
                        m_dataLevels.Add(currentWord)
                    End If
                End If
            End If
        Next
        If m_dataLevels.Contains(initialSelectValue) Then
        Else
            m_dataLevels.Add(initialSelectValue)
        End If
        ' The list is handed to GetSortedList before binding, so the drop-down receives it in
        ' whatever order that call leaves it.
        GetSortedList(m_dataLevels)
        ' The KeyUp and Leave handlers later insert into this same m_dataLevels object, and a
        ' BindingList reports such inserts, so their additions show up in the control without
        ' rebinding.
        Me.RadDropDownListLevel.DataSource = m_dataLevels

        ' Categories, groups, objectives, standards and the three tag lists below repeat the same
        ' steps, each against its own settings collection, field and drop-down.
        m_dataCategories = New BindingList(Of String)
        For i = 0 To RadFormWorkspace.AppSettings.MyReferences.Categories.Count - 1
            If RadFormWorkspace.AppSettings.MyReferences.Categories(i).RefIsActive = True Then
                currentWord = RadFormWorkspace.AppSettings.MyReferences.Categories(i).Text.Trim
                If currentWord Is String.Empty Then
                Else
                    If m_dataCategories.Contains(currentWord) Then
                    Else
                        m_dataCategories.Add(currentWord)
                    End If
                End If
            End If
        Next
        If m_dataCategories.Contains(initialSelectValue) Then
        Else
            m_dataCategories.Add(initialSelectValue)
        End If
        GetSortedList(m_dataCategories)
        Me.RadDropDownListCategory.DataSource = m_dataCategories

        m_dataGroups = New BindingList(Of String)
        For i = 0 To RadFormWorkspace.AppSettings.MyReferences.Groups.Count - 1
            If RadFormWorkspace.AppSettings.MyReferences.Groups(i).RefIsActive = True Then
                currentWord = RadFormWorkspace.AppSettings.MyReferences.Groups(i).Text.Trim
                If currentWord Is String.Empty Then
                Else
                    If m_dataGroups.Contains(currentWord) Then
                    Else
                        m_dataGroups.Add(currentWord)
                    End If
                End If
            End If
        Next
        If m_dataGroups.Contains(initialSelectValue) Then
        Else
            m_dataGroups.Add(initialSelectValue)
        End If
        GetSortedList(m_dataGroups)
        Me.RadDropDownListGroup.DataSource = m_dataGroups

        m_dataObjectives = New BindingList(Of String)
        For i = 0 To RadFormWorkspace.AppSettings.MyReferences.Objectives.Count - 1
            If RadFormWorkspace.AppSettings.MyReferences.Objectives(i).RefIsActive = True Then
                currentWord = RadFormWorkspace.AppSettings.MyReferences.Objectives(i).Text.Trim
                If currentWord Is String.Empty Then
                Else
                    If m_dataObjectives.Contains(currentWord) Then
                    Else
                        m_dataObjectives.Add(currentWord)
                    End If
                End If
            End If
        Next
        If m_dataObjectives.Contains(initialSelectValue) Then
        Else
            m_dataObjectives.Add(initialSelectValue)
        End If
        GetSortedList(m_dataObjectives)
        Me.RadDropDownListObjective.DataSource = m_dataObjectives

        m_dataStandards = New BindingList(Of String)
        For i = 0 To RadFormWorkspace.AppSettings.MyReferences.Standards.Count - 1
            If RadFormWorkspace.AppSettings.MyReferences.Standards(i).RefIsActive = True Then
                currentWord = RadFormWorkspace.AppSettings.MyReferences.Standards(i).Text.Trim
                If currentWord Is String.Empty Then
                Else
                    If m_dataStandards.Contains(currentWord) Then
                    Else
                        m_dataStandards.Add(currentWord)
                    End If
                End If
            End If
        Next
        If m_dataStandards.Contains(initialSelectValue) Then
        Else
            m_dataStandards.Add(initialSelectValue)
        End If
        GetSortedList(m_dataStandards)
        Me.RadDropDownListStandard.DataSource = m_dataStandards

        ' Tags1, Tags2 and Tags3 are separate settings collections; a word that is active in more
        ' than one of them appears in each matching drop-down.
        m_dataTags1 = New BindingList(Of String)
        For i = 0 To RadFormWorkspace.AppSettings.MyReferences.Tags1.Count - 1
            If RadFormWorkspace.AppSettings.MyReferences.Tags1(i).RefIsActive = True Then
                currentWord = RadFormWorkspace.AppSettings.MyReferences.Tags1(i).Text.Trim
                If currentWord Is String.Empty Then
                Else
                    If m_dataTags1.Contains(currentWord) Then
                    Else
                        m_dataTags1.Add(currentWord)
                    End If
                End If
            End If
        Next
        If m_dataTags1.Contains(initialSelectValue) Then
        Else
            m_dataTags1.Add(initialSelectValue)
        End If
        GetSortedList(m_dataTags1)
        Me.RadDropDownListTag1.DataSource = m_dataTags1

        m_dataTags2 = New BindingList(Of String)
        For i = 0 To RadFormWorkspace.AppSettings.MyReferences.Tags2.Count - 1
            If RadFormWorkspace.AppSettings.MyReferences.Tags2(i).RefIsActive = True Then
                currentWord = RadFormWorkspace.AppSettings.MyReferences.Tags2(i).Text.Trim
                If currentWord Is String.Empty Then
                Else
                    If m_dataTags2.Contains(currentWord) Then
                    Else
                        m_dataTags2.Add(currentWord)
                    End If
                End If
            End If
        Next
        If m_dataTags2.Contains(initialSelectValue) Then
        Else
            m_dataTags2.Add(initialSelectValue)
        End If
        GetSortedList(m_dataTags2)
        Me.RadDropDownListTag2.DataSource = m_dataTags2

        m_dataTags3 = New BindingList(Of String)
        For i = 0 To RadFormWorkspace.AppSettings.MyReferences.Tags3.Count - 1
            If RadFormWorkspace.AppSettings.MyReferences.Tags3(i).RefIsActive = True Then
                currentWord = RadFormWorkspace.AppSettings.MyReferences.Tags3(i).Text.Trim
                If currentWord Is String.Empty Then
                Else
                    If m_dataTags3.Contains(currentWord) Then
                    Else
                        m_dataTags3.Add(currentWord)
                    End If
                End If
            End If
        Next
        If m_dataTags3.Contains(initialSelectValue) Then
        Else
            m_dataTags3.Add(initialSelectValue)
        End If
        GetSortedList(m_dataTags3)
        Me.RadDropDownListTag3.DataSource = m_dataTags3

    End Sub

    ''' <summary>
    ''' Handles Enter in any of the eight reference drop-downs: text typed into the editable part
    ''' that is not yet an item becomes a new reference. The control is identified by its Name
    ''' string, so a control renamed in the designer falls through the Select Case and nothing
    ''' happens.
    ''' </summary>
    Private Sub RadDropDownList_KeyUp(sender As Object, e As KeyEventArgs) Handles RadDropDownListLevel.KeyUp, RadDropDownListCategory.KeyUp, RadDropDownListGroup.KeyUp, RadDropDownListObjective.KeyUp, RadDropDownListStandard.KeyUp, RadDropDownListTag1.KeyUp, RadDropDownListTag2.KeyUp, RadDropDownListTag3.KeyUp

        ' Other keys are ignored, so text is committed only on Enter here, or on leaving the
        ' control in RadDropDownList_Leave.
        If e.KeyCode = Keys.Enter Then
            Dim RefProp As ReferenceProperties = Nothing

            Dim currentRadropdown As RadDropDownList = TryCast(sender, RadDropDownList)
            If currentRadropdown Is Nothing Then
            Else
                ' Reads the editor text rather than SelectedValue, because a newly typed word is
                ' not yet an item of the bound list.
                Dim currentValue As String = currentRadropdown.DropDownListElement.Text
                ' Blank or whitespace-only input adds nothing to either the settings collection or
                ' the bound list.
                If currentValue.Trim = String.Empty Then
                Else
                    Select Case currentRadropdown.Name
                        Case "RadDropDownListLevel"
                            ' A new word goes to index 0 of both the settings collection and the
                            ' bound list, keeping the two in step; GetSortedList is then applied
                            ' to the list, and selecting the word makes it the current item. Any
                            ' resulting SelectedIndexChanged goes through the shared handler,
                            ' which calls EventUpdateFilters unless BlockChangeEvent is set.
                            If m_dataLevels.Contains(currentValue) Then
                            Else
                                RefProp = New ReferenceProperties(currentValue)
                                RadFormWorkspace.AppSettings.MyReferences.Levels.Insert(0, RefProp)
                                m_dataLevels.Insert(0, currentValue)
                                GetSortedList(m_dataLevels)
                                currentRadropdown.SelectedValue = currentValue
                            End If
                        ' The other seven cases differ only in the settings collection and m_data
                        ' field they touch; a word that already exists, including the dash entry,
                        ' is left as it is.
                        Case "RadDropDownListCategory"
                            If m_dataCategories.Contains(currentValue) Then
                            Else
                                RefProp = New ReferenceProperties(currentValue)
                                RadFormWorkspace.AppSettings.MyReferences.Categories.Insert(0, RefProp)
                                m_dataCategories.Insert(0, currentValue)
                                GetSortedList(m_dataCategories)
                                currentRadropdown.SelectedValue = currentValue
                            End If
                        Case "RadDropDownListGroup"
                            If m_dataGroups.Contains(currentValue) Then
                            Else
                                RefProp = New ReferenceProperties(currentValue)
                                RadFormWorkspace.AppSettings.MyReferences.Groups.Insert(0, RefProp)
                                m_dataGroups.Insert(0, currentValue)
                                GetSortedList(m_dataGroups)
                                currentRadropdown.SelectedValue = currentValue
                            End If
                        Case "RadDropDownListObjective"
                            If m_dataObjectives.Contains(currentValue) Then
                            Else
                                RefProp = New ReferenceProperties(currentValue)
                                RadFormWorkspace.AppSettings.MyReferences.Objectives.Insert(0, RefProp)
                                m_dataObjectives.Insert(0, currentValue)
                                GetSortedList(m_dataObjectives)
                                currentRadropdown.SelectedValue = currentValue
                            End If
                        Case "RadDropDownListStandard"
                            If m_dataStandards.Contains(currentValue) Then
                            Else
                                RefProp = New ReferenceProperties(currentValue)
                                RadFormWorkspace.AppSettings.MyReferences.Standards.Insert(0, RefProp)
                                m_dataStandards.Insert(0, currentValue)
                                GetSortedList(m_dataStandards)
                                currentRadropdown.SelectedValue = currentValue
                            End If
                        Case "RadDropDownListTag1"
                            If m_dataTags1.Contains(currentValue) Then
                            Else
                                RefProp = New ReferenceProperties(currentValue)
                                RadFormWorkspace.AppSettings.MyReferences.Tags1.Insert(0, RefProp)
                                m_dataTags1.Insert(0, currentValue)
                                GetSortedList(m_dataTags1)
                                currentRadropdown.SelectedValue = currentValue
                            End If
                        Case "RadDropDownListTag2"
                            If m_dataTags2.Contains(currentValue) Then
                            Else
                                RefProp = New ReferenceProperties(currentValue)
                                RadFormWorkspace.AppSettings.MyReferences.Tags2.Insert(0, RefProp)
                                m_dataTags2.Insert(0, currentValue)
                                GetSortedList(m_dataTags2)
                                currentRadropdown.SelectedValue = currentValue
                            End If
                        Case "RadDropDownListTag3"
                            If m_dataTags3.Contains(currentValue) Then
                            Else
                                RefProp = New ReferenceProperties(currentValue)
                                RadFormWorkspace.AppSettings.MyReferences.Tags3.Insert(0, RefProp)
                                m_dataTags3.Insert(0, currentValue)
                                GetSortedList(m_dataTags3)
                                currentRadropdown.SelectedValue = currentValue
                            End If
                    End Select
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same commit logic as the Enter key when focus leaves a reference drop-down. If
    ''' the user pressed Enter first, the word is already in the bound list, so Contains is True and
    ''' nothing is added twice. For example, typing "Draft", pressing Enter and then Tab inserts a
    ''' single "Draft".
    ''' </summary>
    Private Sub RadDropDownList_Leave(sender As Object, e As EventArgs) Handles RadDropDownListLevel.Leave, RadDropDownListCategory.Leave, RadDropDownListGroup.Leave, RadDropDownListObjective.Leave, RadDropDownListStandard.Leave, RadDropDownListTag1.Leave, RadDropDownListTag2.Leave, RadDropDownListTag3.Leave

        Dim RefProp As ReferenceProperties = Nothing

        Dim currentRadropdown As RadDropDownList = TryCast(sender, RadDropDownList)
        If currentRadropdown Is Nothing Then
        Else
            Dim currentValue As String = currentRadropdown.DropDownListElement.Text
            ' Leaving a list whose editor is empty or blank changes nothing, so tabbing through
            ' the lists does not add entries.
            If currentValue.Trim = String.Empty Then
            Else
                Select Case currentRadropdown.Name

                    Case "RadDropDownListLevel"
                        ' For a word that already exists, the current selection is not touched
                        ' here.
                        If m_dataLevels.Contains(currentValue) Then
                        Else
                            RefProp = New ReferenceProperties(currentValue)
                            RadFormWorkspace.AppSettings.MyReferences.Levels.Insert(0, RefProp)
                            m_dataLevels.Insert(0, currentValue)
                            GetSortedList(m_dataLevels)
                            currentRadropdown.SelectedValue = currentValue
                        End If
                    Case "RadDropDownListCategory"
                        If m_dataCategories.Contains(currentValue) Then
                        Else
                            RefProp = New ReferenceProperties(currentValue)
                            RadFormWorkspace.AppSettings.MyReferences.Categories.Insert(0, RefProp)
                            m_dataCategories.Insert(0, currentValue)
                            GetSortedList(m_dataCategories)
                            currentRadropdown.SelectedValue = currentValue
                        End If
                    Case "RadDropDownListGroup"
                        If m_dataGroups.Contains(currentValue) Then
                        Else
                            RefProp = New ReferenceProperties(currentValue)
                            RadFormWorkspace.AppSettings.MyReferences.Groups.Insert(0, RefProp)
                            m_dataGroups.Insert(0, currentValue)
                            GetSortedList(m_dataGroups)
                            currentRadropdown.SelectedValue = currentValue
                        End If
                    Case "RadDropDownListObjective"
                        If m_dataObjectives.Contains(currentValue) Then
                        Else
                            RefProp = New ReferenceProperties(currentValue)
                            RadFormWorkspace.AppSettings.MyReferences.Objectives.Insert(0, RefProp)
                            m_dataObjectives.Insert(0, currentValue)
                            GetSortedList(m_dataObjectives)
                            currentRadropdown.SelectedValue = currentValue
                        End If
                    Case "RadDropDownListStandard"
                        If m_dataStandards.Contains(currentValue) Then
                        Else
                            RefProp = New ReferenceProperties(currentValue)
                            RadFormWorkspace.AppSettings.MyReferences.Standards.Insert(0, RefProp)
                            m_dataStandards.Insert(0, currentValue)
                            GetSortedList(m_dataStandards)
                            currentRadropdown.SelectedValue = currentValue
                        End If
                    Case "RadDropDownListTag1"
                        If m_dataTags1.Contains(currentValue) Then
                        Else
                            RefProp = New ReferenceProperties(currentValue)
                            RadFormWorkspace.AppSettings.MyReferences.Tags1.Insert(0, RefProp)
                            m_dataTags1.Insert(0, currentValue)
                            GetSortedList(m_dataTags1)
                            currentRadropdown.SelectedValue = currentValue
                        End If
                    Case "RadDropDownListTag2"
                        If m_dataTags2.Contains(currentValue) Then
                        Else
                            RefProp = New ReferenceProperties(currentValue)
                            RadFormWorkspace.AppSettings.MyReferences.Tags2.Insert(0, RefProp)
                            m_dataTags2.Insert(0, currentValue)
                            GetSortedList(m_dataTags2)
                            currentRadropdown.SelectedValue = currentValue
                        End If
                    Case "RadDropDownListTag3"
                        If m_dataTags3.Contains(currentValue) Then
                        Else
                            RefProp = New ReferenceProperties(currentValue)
                            RadFormWorkspace.AppSettings.MyReferences.Tags3.Insert(0, RefProp)
                            m_dataTags3.Insert(0, currentValue)
                            GetSortedList(m_dataTags3)
                            currentRadropdown.SelectedValue = currentValue
                        End If
                End Select
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets the status list from code. A value below 0 is ignored, so -1 leaves the status
    ''' unchanged; a value of 2 moves the list to index 2 and runs EventUpdateStatusLimited. The
    ''' flag is raised around both steps, so the shared SelectedIndexChanged handler does not also
    ''' call EventUpdateFilters.
    ''' </summary>
    Public Sub ChangeStatusSelectedIndex(value As Integer)

        BlockChangeEvent = True
        If value > -1 Then
            RadDropDownListStatus.SelectedIndex = value
            EventUpdateStatusLimited()
        End If
        BlockChangeEvent = False
    End Sub

    ''' <summary>
    ''' One handler serves the eight reference lists and the status list. An index change made while
    ''' BlockChangeEvent is False refreshes the filters through EventUpdateFilters; changes made
    ''' while it is True are dropped.
    ''' </summary>
    Private Sub RadDropDownList_SelectedIndexChanged(sender As Object, e As PositionChangedEventArgs) Handles RadDropDownListLevel.SelectedIndexChanged, RadDropDownListCategory.SelectedIndexChanged, RadDropDownListGroup.SelectedIndexChanged, RadDropDownListObjective.SelectedIndexChanged, RadDropDownListStandard.SelectedIndexChanged, RadDropDownListTag1.SelectedIndexChanged, RadDropDownListTag2.SelectedIndexChanged, RadDropDownListTag3.SelectedIndexChanged, RadDropDownListStatus.SelectedIndexChanged

        If BlockChangeEvent = True Then
            Exit Sub
        Else
            EventUpdateFilters()
        End If

    End Sub

    ''' <summary>
    ''' Handles the eight edit buttons. A sender that is not a MyRadButton is ignored.
    ''' </summary>
    Private Sub RadButtonEditReference_Click(sender As Object, e As EventArgs) Handles RadButtonEditLevel.Click, RadButtonEditCategory.Click, RadButtonEditGroup.Click, RadButtonEditObjective.Click, RadButtonEditStandard.Click, RadButtonEditTag1.Click, RadButtonEditTag2.Click, RadButtonEditTag3.Click

        Dim currentRadButton As MyRadButton = TryCast(sender, MyRadButton)
        If currentRadButton Is Nothing Then
        Else
            ' Four lookups map the button's own Name to its drop-down, settings collection,
            ' reference name and bound list, and EditReferences receives all four together. A name
            ' outside the known set gives Nothing from the two lookups in this file.
            Dim currentDropDownList As RadDropDownList = GetReferenceDropDownList(currentRadButton.Name)
            Dim currentReferenceProperty As TCollection(Of ReferenceProperties) = GetReferenceProperties(currentRadButton.Name)
            Dim currentReferenceName As String = GetReferenceName(currentRadButton.Name)
            Dim currentReferenceBindingList As BindingList(Of String) = GetReferenceBindingList(currentRadButton.Name)

            EditReferences(currentDropDownList, currentReferenceProperty, currentReferenceName, currentReferenceBindingList)
        End If

    End Sub

    ''' <summary>
    ''' Maps an edit button name to the drop-down it edits. Names that are not listed return
    ''' Nothing, so a new button needs a case here and in GetReferenceProperties.
    ''' </summary>
    Private Function GetReferenceDropDownList(buttonName As String) As RadDropDownList

        Dim outDropDownList As RadDropDownList = Nothing

        Select Case buttonName

            Case "RadButtonEditLevel"

                outDropDownList = Me.RadDropDownListLevel
            Case "RadButtonEditCategory"
                outDropDownList = Me.RadDropDownListCategory
            Case "RadButtonEditGroup"
                outDropDownList = Me.RadDropDownListGroup
            Case "RadButtonEditObjective"
                outDropDownList = Me.RadDropDownListObjective
            Case "RadButtonEditStandard"
                outDropDownList = Me.RadDropDownListStandard
            Case "RadButtonEditTag1"
                outDropDownList = Me.RadDropDownListTag1
            Case "RadButtonEditTag2"
                outDropDownList = Me.RadDropDownListTag2
            Case "RadButtonEditTag3"
                outDropDownList = Me.RadDropDownListTag3

        End Select

        Return outDropDownList

    End Function

    ''' <summary>
    ''' Maps an edit button name to the matching collection in
    ''' RadFormWorkspace.AppSettings.MyReferences. These are the same collections that
    ''' LoadReferences reads and that the KeyUp and Leave handlers insert into; an unknown name
    ''' returns Nothing.
    ''' </summary>
    Private Function GetReferenceProperties(buttonName As String) As TCollection(Of ReferenceProperties)

        Dim outReferenceProperties As TCollection(Of ReferenceProperties) = Nothing

        Select Case buttonName
            Case "RadButtonEditLevel"
                outReferenceProperties = RadFormWorkspace.AppSettings.MyReferences.Levels
            Case "RadButtonEditCategory"
                outReferenceProperties = RadFormWorkspace.AppSettings.MyReferences.Categories
            Case "RadButtonEditGroup"
                outReferenceProperties = RadFormWorkspace.AppSettings.MyReferences.Groups
            Case "RadButtonEditObjective"
                outReferenceProperties = RadFormWorkspace.AppSettings.MyReferences.Objectives
            Case "RadButtonEditStandard"
                outReferenceProperties = RadFormWorkspace.AppSettings.MyReferences.Standards
            Case "RadButtonEditTag1"
                outReferenceProperties = RadFormWorkspace.AppSettings.MyReferences.Tags1
            Case "RadButtonEditTag2"
                outReferenceProperties = RadFormWorkspace.AppSettings.MyReferences.Tags2
            Case "RadButtonEditTag3"
                outReferenceProperties = RadFormWorkspace.AppSettings.MyReferences.Tags3
        End Select

        Return outReferenceProperties

    End Function

#End Region


End Class
