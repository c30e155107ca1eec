' Lets a test item control run modal editors for its reference lists, rich text, hidden text and
' pictures, then write the results back to the control and to the shared workspace settings. For a
' reference list, an edit button's name is mapped to a settings key by GetReferenceName and to a
' binding list by GetReferenceBindingList. EditReferences then runs the editor, removes
' duplicates, stores the result through SetReferenceProperties and rebuilds the sorted drop-down
' with a "------" placeholder. The Event* methods raise the control's events; some do nothing
' while BlockChangeEvent is True, and some set IsChanged first. The overridable hooks are empty
' here, and the context-menu handlers act on whichever hosted text box opened the menu.
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking
Imports ZallaLor.RalleFen.MyCollections


Partial Public Class UTestItem
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Stores a cleaned list in the matching slot of the shared settings. The key must be exactly
    ''' one of the eight strings that GetReferenceName produces, such as "Tags 1" with its space;
    ''' any other key matches no case and the list is dropped without error.
    ''' </summary>
    Private Sub SetReferenceProperties(referenceName As String, updatedReferences As TCollection(Of ReferenceProperties))
        Select Case referenceName
            Case "Levels" : My.Forms.RadFormWorkspace.AppSettings.MyReferences.Levels = updatedReferences
            Case "Categories" : My.Forms.RadFormWorkspace.AppSettings.MyReferences.Categories = updatedReferences
            Case "Groups" : My.Forms.RadFormWorkspace.AppSettings.MyReferences.Groups = updatedReferences
            Case "Objectives" : My.Forms.RadFormWorkspace.AppSettings.MyReferences.Objectives = updatedReferences
            Case "Standards" : My.Forms.RadFormWorkspace.AppSettings.MyReferences.Standards = updatedReferences
            Case "Tags 1" : My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags1 = updatedReferences
            Case "Tags 2" : My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags2 = updatedReferences
            Case "Tags 3" : My.Forms.RadFormWorkspace.AppSettings.MyReferences.Tags3 = updatedReferences
        End Select
    End Sub

    ''' <summary>
    ''' Maps an edit button's control name to the reference key used as the editor title and by
    ''' SetReferenceProperties. An unknown name returns an empty string; NameOf keeps the cases in
    ''' step if a button is renamed.
    ''' </summary>
    Private Function GetReferenceName(buttonName As String) As String
        GetReferenceName = String.Empty

        Select Case buttonName
            Case NameOf(RadButtonEditLevel) : GetReferenceName = "Levels"
            Case NameOf(RadButtonEditCategory) : GetReferenceName = "Categories"
            Case NameOf(RadButtonEditGroup) : GetReferenceName = "Groups"
            Case NameOf(RadButtonEditObjective) : GetReferenceName = "Objectives"
            Case NameOf(RadButtonEditStandard) : GetReferenceName = "Standards"
            Case NameOf(RadButtonEditTag1) : GetReferenceName = "Tags 1"
            Case NameOf(RadButtonEditTag2) : GetReferenceName = "Tags 2"
            Case NameOf(RadButtonEditTag3) : GetReferenceName = "Tags 3"
        End Select
    End Function

    ''' <summary>
    ''' Uses the same button-to-reference mapping as GetReferenceName but returns this control's
    ''' binding list field for that reference. An unknown name yields Nothing, so both lookups
    ''' should be made with the same button name.
    ''' </summary>
    Private Function GetReferenceBindingList(buttonName As String) As ComponentModel.BindingList(Of String)
        GetReferenceBindingList = Nothing

        Select Case buttonName
            Case NameOf(RadButtonEditLevel) : GetReferenceBindingList = m_dataLevels
            Case NameOf(RadButtonEditCategory) : GetReferenceBindingList = m_dataCategories
            Case NameOf(RadButtonEditGroup) : GetReferenceBindingList = m_dataGroups
            Case NameOf(RadButtonEditObjective) : GetReferenceBindingList = m_dataObjectives
            Case NameOf(RadButtonEditStandard) : GetReferenceBindingList = m_dataStandards
            Case NameOf(RadButtonEditTag1) : GetReferenceBindingList = m_dataTags1
            Case NameOf(RadButtonEditTag2) : GetReferenceBindingList = m_dataTags2
            Case NameOf(RadButtonEditTag3) : GetReferenceBindingList = m_dataTags3
        End Select
    End Function

    Private Sub EditReferences(myReferencesDropDownList As RadDropDownList, ByVal myReferences As TCollection(Of ReferenceProperties), ByVal myReferenceName As String, ByVal myReferenceBindingList As ComponentModel.BindingList(Of String))

        Dim updatedReferences As New TCollection(Of ReferenceProperties)
        Dim myDialogResult As DialogResult
        Const blankListItem As String = "------"
        ' The trimmed drop-down text is remembered so that the same entry can be reselected after
        ' the list is rebuilt below.
        Dim selectedReference As String = myReferencesDropDownList.Text.Trim
        Using frmReferenceEditor As New FormReferenceEditor()
            selectedReference = myReferencesDropDownList.Text.Trim
            frmReferenceEditor.Text = myReferenceName

            For i As Integer = 0 To myReferences.Count - 1
                ' The "------" placeholder row is never handed to the editor; only real entries
                ' are.
                If myReferences(i).Text <> blankListItem Then frmReferenceEditor.MyReferences.Add(CType(myReferences(i).Clone, ReferenceProperties))
            Next

            ' When the placeholder is showing, no preselection is passed, so the editor opens
            ' without a chosen entry.
            If selectedReference <> blankListItem Then frmReferenceEditor.MySelectedReference = selectedReference

            ' myDialogResult keeps its default value, None, unless the dialog returns OK, so
            ' cancelling skips everything after the Using block.
            If frmReferenceEditor.ShowDialog() = DialogResult.OK Then
                updatedReferences = CType(frmReferenceEditor.MyReferences.Clone, TCollection(Of ReferenceProperties))
                myDialogResult = DialogResult.OK
            End If
        End Using

        If myDialogResult = DialogResult.OK Then

            Dim revisedReferences As New TCollection(Of ReferenceProperties)
            Dim updatedReference As ReferenceProperties
            Dim referenceText As String = String.Empty
            Dim testIsDuplicate As Boolean
            Dim referenceBindingList As ComponentModel.BindingList(Of String)

            ' Each text is trimmed, blanks are dropped, and only the first occurrence of each
            ' trimmed text is kept, together with that first entry's RefIsActive. Example: ["
            ' Easy" active, "Easy" inactive, "", "Hard"] becomes ["Easy" active, "Hard"].
            For i As Integer = 0 To updatedReferences.Count - 1
                referenceText = updatedReferences(i).Text.Trim
                If referenceText <> String.Empty Then
                    testIsDuplicate = False
                    ' Linear scan over the entries kept so far; a match marks the current text as
                    ' a duplicate.
                    For j As Integer = 0 To revisedReferences.Count - 1
                        If revisedReferences(j).Text.Trim = referenceText Then
                            testIsDuplicate = True
                            Exit For
                        End If
                    Next
                    If Not testIsDuplicate Then
                        updatedReference = New ReferenceProperties
                        updatedReference.Text = referenceText
                        updatedReference.RefIsActive = updatedReferences(i).RefIsActive
                        revisedReferences.Add(updatedReference)
                    End If
                End If
            Next

            ' The settings receive every kept entry, active or not, while the drop-down below gets
            ' only the active ones.
            SetReferenceProperties(myReferenceName, revisedReferences)

            ' A new list is built rather than editing the old one; only active, non-empty texts go
            ' in, and Contains blocks repeats a second time.
            referenceBindingList = New ComponentModel.BindingList(Of String)

            For i As Integer = 0 To revisedReferences.Count - 1
                If revisedReferences(i).RefIsActive Then
                    referenceText = revisedReferences(i).Text.Trim
                    If referenceText <> String.Empty Then
                        If Not referenceBindingList.Contains(referenceText) Then
                            Try
                                referenceBindingList.Add(referenceText)
                            Catch ex As ArgumentOutOfRangeException
                                ' If Add throws ArgumentOutOfRangeException, that text is left out
                                ' and the loop continues.
                                Exit Try
                            End Try
                        End If
                    End If
                End If
            Next

            ' The placeholder is always present so the user can pick no value, and it is the
            ' fallback selection below. It is sorted along with the other entries, so its position
            ' depends on MyStringComparer.
            If Not referenceBindingList.Contains(blankListItem) Then
                referenceBindingList.Add(blankListItem)
            End If

            ' Sorting works on the same list object that becomes the DataSource, so the drop-down
            ' shows the sorted order.
            GetSortedList(referenceBindingList)

            myReferenceBindingList = referenceBindingList
            myReferencesDropDownList.DataSource = myReferenceBindingList

            ' If the previous entry was removed or made inactive, the selection falls back to the
            ' placeholder. Example: "Hard" was selected and is now inactive, so "------" is shown.
            If myReferenceBindingList.Contains(selectedReference) Then
                myReferencesDropDownList.SelectedValue = selectedReference
            Else
                myReferencesDropDownList.SelectedValue = blankListItem
            End If

            ' Marks the item as changed and raises UpdateFilters, unless BlockChangeEvent is set.
            EventUpdateFilters()
        End If
    End Sub

    ''' <summary>
    ''' Copies the items into a List, sorts it, then clears and refills the same BindingList
    ''' instance, so anything bound to that instance sees the new order. Each Clear and Add raises
    ''' the list's change notifications.
    ''' </summary>
    Private Sub GetSortedList(ByRef myBindingList As ComponentModel.BindingList(Of String))

        Dim mySortableList As New List(Of String)(myBindingList)
        Try
            ' List.Sort wraps an exception thrown by the comparer in InvalidOperationException.
            ' That exception is swallowed here, and the list is refilled in whatever order
            ' mySortableList holds after the failed sort.
            mySortableList.Sort(New MyStringComparer())
        Catch ex As InvalidOperationException
        End Try

        myBindingList.Clear()
        For i As Integer = 0 To mySortableList.Count - 1
            myBindingList.Add(mySortableList(i))
        Next
    End Sub

    ''' <summary>
    ''' Moves focus off any child control onto the base panel, where PanelBase_PreviewKeyDown
    ''' listens for keys.
    ''' </summary>
    Private Sub PanelBase_Click(sender As Object, e As EventArgs)
        RadPanelBase.Focus()
    End Sub

    Private Sub PanelBase_Scroll(sender As Object, e As ScrollEventArgs)
        RadPanelBase.Focus()
    End Sub

    Private Sub PanelBase_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)
        'https://www.infragistics.com/community/forums/t/35332.aspx
        If e.KeyCode = Keys.PageDown Then
            ' PageDown jumps straight to the bottom, not by one page, and PageUp jumps straight to
            ' the top; in each case the same value is assigned twice in a row.
            RadPanelBase.VerticalScroll.Value = RadPanelBase.VerticalScroll.Maximum
            RadPanelBase.VerticalScroll.Value = RadPanelBase.VerticalScroll.Maximum
        End If
        If e.KeyCode = Keys.PageUp Then
            RadPanelBase.VerticalScroll.Value = RadPanelBase.VerticalScroll.Minimum
            RadPanelBase.VerticalScroll.Value = RadPanelBase.VerticalScroll.Minimum
        End If
    End Sub

    Private Sub CheckBoxStatus_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Leaving the filter combo box counts as an edit: it sets IsChanged and raises UpdateFilters
    ''' through EventUpdateFilters.
    ''' </summary>
    Private Sub ComboBoxFilters_Leave(sender As Object, e As EventArgs)
        EventUpdateFilters()
    End Sub

    Private Sub TextBoxNotes_Leave(sender As Object, e As EventArgs) Handles RadTextBoxNotes.Leave
        EventUpdateFilters()
    End Sub

    ''' <summary>
    ''' Does nothing while BlockChangeEvent is True, and unlike EventUpdateFilters it does not set
    ''' IsChanged.
    ''' </summary>
    Public Sub EventUpdateItem()
        If Not BlockChangeEvent Then
            RaiseEvent UpdateItem(Me, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Raised whatever the value of BlockChangeEvent.
    ''' </summary>
    Public Sub EventUpdateStatusLimited()
        RaiseEvent UpdateStatusLimited(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' IsChanged is set before the event is raised, so handlers already see the item as modified.
    ''' </summary>
    Public Sub EventUpdateFilters()
        If Not BlockChangeEvent Then
            IsChanged = True
            RaiseEvent UpdateFilters(Me, New EventArgs)
        End If
    End Sub

    Public Sub EventUpdateMarks()
        If Not BlockChangeEvent Then
            RaiseEvent UpdateMarks(Me, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Same guard as EventUpdateFilters but raises ItemChanged; EditRtfText calls it after an
    ''' accepted edit.
    ''' </summary>
    Public Sub EventItemChanged()
        If Not BlockChangeEvent Then
            IsChanged = True
            RaiseEvent ItemChanged(Me, New EventArgs)
        End If
    End Sub

    Public Sub EventItemChangedWithUpdate()
        If Not BlockChangeEvent Then
            IsChanged = True
            RaiseEvent ItemChangedWithUpdate(Me, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' These remaining raisers ignore BlockChangeEvent and do not touch IsChanged.
    ''' </summary>
    Public Sub EventRunSpellcheck()
        RaiseEvent RunSpellcheck(Me, New EventArgs)
    End Sub

    Public Sub EventUpdateNumbering()
        RaiseEvent UpdateNumbering(Me, New EventArgs)
    End Sub

    Public Sub EventPictureChanged()
        RaiseEvent PictureChanged(Me, New EventArgs)
    End Sub

    Public Sub EventAnswerPictureChanged()
        RaiseEvent AnswerPictureChanged(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Opens FormTextEditor loaded with the box's font, RTF, plain text and length limit. On OK it
    ''' writes the RTF back, refreshes the user dictionaries if a word was added, and raises
    ''' ItemChanged. Returns True only on OK; otherwise the result keeps its default, False.
    ''' </summary>
    Public Function EditRtfText(myTextBox As Windows.Forms.RichTextBox) As Boolean
        Dim myDialogResult As Windows.Forms.DialogResult
        Using EditTextWindow As New FormTextEditor()
            EditTextWindow.AytRichTextBox1.Font = myTextBox.Font
            ' The cast requires the box to be a MyAytRichTextBox; any other RichTextBox throws
            ' InvalidCastException here.
            EditTextWindow.MyRtf = CType(myTextBox, MyAytRichTextBox).Rtf ' through the base class Mono's own writer garbles characters above U+00FF
            EditTextWindow.MyText = myTextBox.Text
            EditTextWindow.AytRichTextBox1.MaxLength = myTextBox.MaxLength
            EditTextWindow.AutoSpellCheck = My.Forms.RadFormWorkspace.AppSettings.AutoSpellcheck
            EditTextWindow.ShowDialog()
            myDialogResult = EditTextWindow.DialogResult
            If myDialogResult = Windows.Forms.DialogResult.OK Then
                MonoRichTextBox.SetRtf(myTextBox, EditTextWindow.AytRichTextBox1.Rtf) ' through the base class Mono would read the final \par as one more line
                EditRtfText = True
                ' The workspace's user dictionary is refreshed first, then this control's own.
                If EditTextWindow.SpellCheckWordAdded Then
                    'add to spell check dictionary
                    My.Forms.RadFormWorkspace.UpdateUserDictionary()
                    UpdateUserDictionary()
                End If
                EventItemChanged()
            End If
        End Using
        ' The collection runs after the editor has been disposed, whether or not the edit was
        ' accepted.
        GC.Collect()
    End Function

    ''' <summary>
    ''' Opens FormHiddenText with the selection wrapped in "{{" and "}}" and, on OK, replaces that
    ''' selection with the dialog's RTF. Examples: a blank selection gives "{{}}"; " {{note}} " is
    ''' trimmed to "{{note}}"; "note" becomes "{{note}}".
    ''' </summary>
    Public Sub AddHiddenText(myTextBox As Windows.Forms.RichTextBox)

        Dim myCurrentPosStart As Integer
        Dim myCurrentPosLength As Integer
        Dim myInputString As String

        Using myFormHiddenText As New FormHiddenText

            myFormHiddenText.Left = My.Forms.RadFormWorkspace.Left + 25
            myFormHiddenText.Top = My.Forms.RadFormWorkspace.Top + 150
            myCurrentPosStart = myTextBox.SelectionStart
            myCurrentPosLength = myTextBox.SelectionLength
            ' Collapsing the selection to position 0 makes SelectionFont return the font at the
            ' start of the text rather than that of the selection; the original range is restored
            ' two lines down.
            myTextBox.Select(0, 0)
            myFormHiddenText.RichTextBox1.Font = myTextBox.SelectionFont
            myFormHiddenText.RichTextBox1.MaxLength = myTextBox.MaxLength
            myFormHiddenText.RichTextBox1.RightToLeft = myTextBox.RightToLeft
            myTextBox.Select(myCurrentPosStart, myCurrentPosLength)
            myInputString = myTextBox.SelectedText

            If myTextBox.SelectedText.Trim = String.Empty Then
                myFormHiddenText.RichTextBox1.Text = "{{}}"
                ' SelectionStart is set to 2, the length of the opening "{{" marker.
                myFormHiddenText.SelectionStart = 2
            ElseIf myTextBox.SelectedText.TrimStart.StartsWith("{{", StringComparison.Ordinal) AndAlso
                myTextBox.SelectedText.TrimEnd.EndsWith("}}", StringComparison.Ordinal) Then
                myFormHiddenText.RichTextBox1.Text = myTextBox.SelectedText.Trim
                myFormHiddenText.SelectionStart = 2
            Else
                myFormHiddenText.RichTextBox1.Text = "{{" & myTextBox.SelectedText.Trim & "}}"
                myFormHiddenText.SelectionStart = 2
            End If

            If myFormHiddenText.ShowDialog() = Windows.Forms.DialogResult.OK Then
                myFormHiddenText.RichTextBox1.SelectAll()
                ' The original range is selected again so that SelectedRtf replaces exactly the
                ' text that was passed to the dialog.
                myTextBox.Select(myCurrentPosStart, myCurrentPosLength)
                myTextBox.SelectedRtf = myFormHiddenText.RichTextBox1.SelectedRtf
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Gives the picture editor GetClonedImage results rather than the caller's images. On OK it
    ''' clones the edited pair into temporary images and passes fresh clones of those to
    ''' ChangePictureAfterEdit. The temporary images are disposed in Finally, then a collection and
    ''' a memory check run.
    ''' </summary>
    Public Sub EditPicture(modifiedImage As System.Drawing.Image, originalImage As System.Drawing.Image)
        Dim myDialogResult As Windows.Forms.DialogResult
        Dim tempModifiedImage As Drawing.Image = Nothing
        Dim tempOriginalImage As Drawing.Image = Nothing

        Using pictureEditor As New DesignElements.FormPictureEditor()

            If modifiedImage IsNot Nothing Then pictureEditor.ModifiedOriginalImage = ImageUtilities.GetClonedImage(modifiedImage)
            If originalImage IsNot Nothing Then pictureEditor.OriginalImage = ImageUtilities.GetClonedImage(originalImage)

            pictureEditor.ShowDialog(Me)
            myDialogResult = pictureEditor.DialogResult

            If myDialogResult = Windows.Forms.DialogResult.OK Then

                Try
                    ' When the editor returned no modified image, both temporary images stay
                    ' Nothing and ChangePictureAfterEdit receives (Nothing, Nothing).
                    Try
                        'attempt to get cropped Image for thumbnail
                        If pictureEditor.ModifiedOriginalImage IsNot Nothing Then
                            tempModifiedImage = ImageUtilities.GetClonedImage(pictureEditor.ModifiedOriginalImage)
                            tempOriginalImage = ImageUtilities.GetClonedImage(pictureEditor.OriginalImage)
                        End If

                    Catch ex As ArgumentException
                        ' An ArgumentException while cloning disposes any image already made and
                        ' clears both variables, so the picture is also passed as (Nothing,
                        ' Nothing).
                        If tempModifiedImage IsNot Nothing Then
                            tempModifiedImage.Dispose()
                            tempModifiedImage = Nothing
                        End If
                        If tempOriginalImage IsNot Nothing Then
                            tempOriginalImage.Dispose()
                            tempOriginalImage = Nothing
                        End If
                    End Try

                    If tempModifiedImage IsNot Nothing Then
                        ChangePictureAfterEdit(ImageUtilities.GetClonedImage(tempModifiedImage), ImageUtilities.GetClonedImage(tempOriginalImage))
                    Else
                        ChangePictureAfterEdit(Nothing, Nothing)
                    End If

                Finally

                    ' Finally also runs if ChangePictureAfterEdit throws, so the temporary images
                    ' are disposed and the memory check runs on every path after OK.
                    If tempModifiedImage IsNot Nothing Then
                        tempModifiedImage.Dispose()
                        tempModifiedImage = Nothing
                    End If
                    If tempOriginalImage IsNot Nothing Then
                        tempOriginalImage.Dispose()
                        tempOriginalImage = Nothing
                    End If
                    GC.Collect()
                    My.Forms.RadFormWorkspace.CheckMemoryUsage()

                End Try


            End If

        End Using
    End Sub

    ''' <summary>
    ''' Empty here; derived item types override these hooks, and calling them on the base class does
    ''' nothing.
    ''' </summary>
    Public Overridable Sub ChangePictureAfterEdit(modifiedImage As Drawing.Image, originalImage As Drawing.Image)
    End Sub

    Public Overridable Sub UpdateTextSelectionCommandState()

    End Sub

    Public Overridable Sub UpdateTextEditCommandState()

    End Sub

    Private Sub CutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CutToolStripMenuItemBasic.Click
        ' SourceControl must be a HostedTextBoxBase for the cast to succeed, which holds only
        ' while this menu is attached to such text boxes; the same holds for the three handlers
        ' below.
        Dim myHostedTextBoxBase As HostedTextBoxBase = CType(ContextMenuStripBasic.SourceControl, HostedTextBoxBase)
        myHostedTextBoxBase.Cut()

    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItemBasic.Click
        Dim myHostedTextBoxBase As HostedTextBoxBase = CType(ContextMenuStripBasic.SourceControl, HostedTextBoxBase)
        myHostedTextBoxBase.Copy()
    End Sub

    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItemBasic.Click
        Dim myHostedTextBoxBase As HostedTextBoxBase = CType(ContextMenuStripBasic.SourceControl, HostedTextBoxBase)
        myHostedTextBoxBase.Paste()
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectAllToolStripMenuItemBasic.Click
        Dim myHostedTextBoxBase As HostedTextBoxBase = CType(ContextMenuStripBasic.SourceControl, HostedTextBoxBase)
        myHostedTextBoxBase.SelectAll()
    End Sub

    Private Sub ContextMenuStripBasic_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripBasic.Opening
        Dim myHostedTextBoxBase As HostedTextBoxBase = Nothing
        myHostedTextBoxBase = CType(ContextMenuStripBasic.SourceControl, HostedTextBoxBase)
        ' Cut and Copy are enabled only when some text is selected, and Paste only when
        ' ClipboardWrapper reports text on the clipboard.
        Me.CutToolStripMenuItemBasic.Enabled = myHostedTextBoxBase.SelectedText.Length > 0
        Me.CopyToolStripMenuItemBasic.Enabled = myHostedTextBoxBase.SelectedText.Length > 0

        Me.PasteToolStripMenuItemBasic.Enabled = ClipboardWrapper.ContainsAnyText
    End Sub

    ''' <summary>
    ''' Disposes the current text control and font, drops the references to the eight reference
    ''' binding lists, and detaches two handlers from RadDockItem's root element and from its
    ''' drag-drop service.
    ''' </summary>
    Private Sub UTestItem_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If CurrentTextControl IsNot Nothing Then CurrentTextControl.Dispose()
        If MyFont IsNot Nothing Then MyFont.Dispose()
        If m_dataCategories IsNot Nothing Then m_dataCategories = Nothing
        If m_dataLevels IsNot Nothing Then m_dataLevels = Nothing
        If m_dataGroups IsNot Nothing Then m_dataGroups = Nothing
        If m_dataObjectives IsNot Nothing Then m_dataObjectives = Nothing
        If m_dataStandards IsNot Nothing Then m_dataStandards = Nothing
        If m_dataTags1 IsNot Nothing Then m_dataTags1 = Nothing
        If m_dataTags2 IsNot Nothing Then m_dataTags2 = Nothing
        If m_dataTags3 IsNot Nothing Then m_dataTags3 = Nothing

        ' RemoveHandler has an effect only for a handler added earlier with the same method, so
        ' these lines must name the same methods used when the handlers were attached.
        RemoveHandler RadDockItem.RootElement.RadPropertyChanging, AddressOf RootElement_RadPropertyChanging
        Dim service As DragDropService = RadDockItem.GetService(Of Telerik.WinControls.UI.Docking.DragDropService)()
        RemoveHandler service.Starting, AddressOf service_Starting

    End Sub

End Class
