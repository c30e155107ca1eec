' Inserts pasted test items, removes selected ones, re-applies default or legacy fonts, and undoes
' or redoes these edits for the design view. Each insert or remove is built as a command object
' that records its target indexes, plus clones of removed items for removals. A Do method applies
' the command, and AddUndo then pushes it onto the UndoRedo stack. Undo and Redo pull a command
' and dispatch on its Name string to the matching Undo or Do method, so the Do methods must be
' able to run again from only the data stored in the command. Inserting, removing, undoing and
' redoing all run between LockApplication(True) and LockApplication(False).
Imports ZallaLor.RalleFen.EventArguments
Imports ZallaLor.RalleFen.MyCollections

Partial Public Class UDesignView
    Inherits System.Windows.Forms.UserControl

#Region "Manage TestItems"

    ''' <summary>
    ''' Pastes the clipboard items as one undoable InsertCommand, placed directly after the first
    ''' selected row or at the top when nothing is selected. Nothing happens if the clipboard holds
    ''' no TestItemCollection.
    ''' </summary>
    Public Sub InsertItem()
        'Insert copied item from clipboard
        Dim myTestItems As TestItemCollection = Nothing
        Dim myTestItem As TestItem = Nothing
        'See if something in clipboard
        Dim dataObj As System.Windows.Forms.IDataObject = Clipboard.GetDataObject()
        If Not dataObj Is Nothing Then
            ' The clipboard format is the collection type's full name, so only data stored under
            ' that name is read. TryCast leaves myTestItems Nothing if the stored object is of
            ' another type.
            Dim frmtString As String = GetType(TestItemCollection).FullName
            If dataObj.GetDataPresent(frmtString) Then
                myTestItems = TryCast(dataObj.GetData(frmtString), TestItemCollection)
            End If
        End If
        If Not myTestItems Is Nothing Then
            'Something in clipboard so paste
            Dim myCommand As New InsertCommand
            ' Name must stay "InsertItem", because ProcessUndoCommand and ProcessRedoCommand
            ' dispatch on it.
            myCommand.Name = "InsertItem"
            myCommand.Description = "Insert Item"
            For Each x As TestItem In myTestItems
                ' The command keeps its own clones, so later changes to the clipboard data do not
                ' change what a redo reinserts.
                myTestItem = CType(x.Clone, TestItem)
                myCommand.Items.Add(myTestItem)
            Next
            'Insertion index
            Dim myIndex As Integer
            Dim mySelectionArray As Telerik.WinControls.UI.GridViewSelectedRowsCollection = RadGridView1.SelectedRows
            Dim firstSelectedRow As Telerik.WinControls.UI.GridViewRowInfo = Nothing
            If mySelectionArray.Count > 0 Then
                'Has selected row. Insert at current index
                firstSelectedRow = mySelectionArray(0)
                ' Insert just after the first selected row; for example, row index 3 gives a start
                ' of 4.
                myIndex = firstSelectedRow.Index + 1
            Else
                'No selected rows, so check if any rows
                If mySelectionArray.Count > 0 Then
                    myIndex = mySelectionArray.Count
                Else
                    'No rows
                    myIndex = 0
                End If
            End If
            ' Items get consecutive indexes in clipboard order. With a start of 4 and two items,
            ' ItemIndexes is 4, 5, so inserting in that order puts them side by side.
            For x = 0 To myCommand.Items.Count - 1
                myCommand.ItemIndexes.Add(myIndex)
                myIndex += 1
            Next
            ' Finally unlocks the application even if inserting throws, and AddUndo runs only
            ' after the insert has succeeded.
            Try
                RadFormWorkspace.LockApplication(True)
                DoInsertCommand(myCommand)
                AddUndo(myCommand)
                UpdateCommandState()
            Finally
                RadFormWorkspace.LockApplication(False)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Applies an InsertCommand, both for the first paste and for redo. Each inserted object is a
    ''' fresh clone with a new GUID from Utilities.GetNewGuid, so the command's stored items never
    ''' enter the collection themselves and stay reusable for later redos.
    ''' </summary>
    Private Sub DoInsertCommand(command As MyCommand)
        Dim myCommand As InsertCommand = CType(command, InsertCommand)
        'Insert items at correct index
        Dim myIndex As Integer
        Dim myNewItem As TestItem
        For z As Integer = 0 To myCommand.ItemIndexes.Count - 1
            myIndex = CType(myCommand.ItemIndexes(z), Integer)
            myNewItem = CType(myCommand.Items(z).Clone, TestItem)
            myNewItem.ItemGuid = Utilities.GetNewGuid()
            TestItems.Insert(myIndex, myNewItem)
        Next
        ' An empty list can leave the index at -1, so after inserting it is moved to the first
        ' item and ShowItem has something to show.
        If CurrentDataItemIndex < 0 Then CurrentDataItemIndex = 0
        UpdateAll() 'Updates all three tabs
        ShowItem(False)
    End Sub
    ''' <summary>
    ''' Reverses an InsertCommand by removing at the recorded indexes from last to first. With
    ''' indexes 4, 5 it removes 5 and then 4, so each removal leaves the next position still to be
    ''' removed unshifted.
    ''' </summary>
    Private Sub UndoInsertCommand(command As MyCommand)
        Dim myCommand As InsertCommand = CType(command, InsertCommand)
        'Delete item at index
        Dim myIndex As Integer
        'Remove most secondaryitem
        For z As Integer = myCommand.ItemIndexes.Count - 1 To 0 Step -1
            myIndex = CType(myCommand.ItemIndexes(z), Integer)
            TestItems.Remove(myIndex)
        Next
        ' Clamps the current index into range. For example, 3 items left and an index of 4 gives
        ' 2, while no items left gives -1, which the next line raises to 0.
        If CurrentDataItemIndex >= TestItems.Count Then CurrentDataItemIndex = TestItems.Count - 1
        If CurrentDataItemIndex < 0 Then CurrentDataItemIndex = 0
        UpdateAll() 'Updates all three tabs
        ' With nothing left to show, the editor is hidden instead of calling ShowItem, and the
        ' command buttons are refreshed.
        If TestItems.Count > 0 Then
            ShowItem(False)
        Else
            If CurrentUTestItem IsNot Nothing Then
                CurrentUTestItem.Visible = False
                UpdateCommandState()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes every selected grid row as one undoable RemoveCommand, and does nothing when no row
    ''' is selected.
    ''' </summary>
    Public Sub RemoveItem()
        'Delete the item at selected index
        Dim myRows As Telerik.WinControls.UI.GridViewSelectedRowsCollection = RadGridView1.SelectedRows()
        If myRows.Count > 0 Then
            Dim myCommand As New RemoveCommand
            ' Name must stay "RemoveItem" for undo and redo dispatch.
            myCommand.Name = "RemoveItem"
            myCommand.Description = "Remove Item"

            'Capture the indexes to be deleted
            Dim myIndex As Integer
            Dim myIndexes As ArrayList = Utilities.GetOrderedSelectedRowsIndexes(myRows)
            'Add items in reverse order so they are deleted in reverse order
            For z As Integer = myIndexes.Count - 1 To 0 Step -1
                myIndex = CType(myIndexes(z), Integer)
                If myIndex > -1 Then
                    ' When the helper returns ascending indexes such as 2, 5, ItemIndexes becomes
                    ' 5, 2. Removing 5 first keeps index 2 pointing at the same item, and
                    ' UndoRemoveCommand walks the list backwards to reinsert at 2 and then at 5.
                    ' Negative indexes are skipped above.
                    myCommand.ItemIndexes.Add(myIndex)
                End If
            Next

            'Delete the rows
            Try
                RadFormWorkspace.LockApplication(True)
                DoRemoveCommand(myCommand)
                AddUndo(myCommand)
            Finally
                RadFormWorkspace.LockApplication(False)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Applies a RemoveCommand, both for the first removal and for redo. DeletedItems is rebuilt on
    ''' every run, so its entries line up one to one with ItemIndexes and hold the items as they
    ''' were just before this removal.
    ''' </summary>
    Private Sub DoRemoveCommand(command As MyCommand)
        Dim myCommand As RemoveCommand = CType(command, RemoveCommand)
        Dim myIndex As Integer
        myCommand.DeletedItems.Clear()
        For z As Integer = 0 To myCommand.ItemIndexes.Count - 1
            myIndex = CType(myCommand.ItemIndexes(z), Integer)
            ' The undo copy is cloned before the item is disposed, so it is captured first.
            myCommand.DeletedItems.Add(CType(TestItems(myIndex).Clone, TestItem))
            'Rem. Must deal with image because not in collection!!!
            TestItems.Item(myIndex).Dispose()
            If TestItems(myIndex).PictureImage IsNot Nothing Then
                TestItems(myIndex).PictureImage.Dispose()
                TestItems(myIndex).PictureImage = Nothing
            End If
            TestItems.Remove(myIndex)
        Next
        ' Same clamping as in UndoInsertCommand: past the end moves to the last item, and -1
        ' becomes 0.
        If CurrentDataItemIndex >= TestItems.Count Then CurrentDataItemIndex = TestItems.Count - 1
        If CurrentDataItemIndex < 0 Then CurrentDataItemIndex = 0

        If TestItems.Count > 0 Then
            ShowItem(False)
        Else
            ' When the list is empty, the editor's content is cleared rather than shown.
            If CurrentUTestItem IsNot Nothing Then
                ClearCurrentTestItem()
                UpdateCommandState()
            End If
        End If
        GC.Collect() 'Help release disposed objects from memory
        UpdateAll() 'Updates all three tabs
    End Sub
    ''' <summary>
    ''' Reinserts clones of the stored items by walking ItemIndexes backwards, so descending stored
    ''' indexes are restored lowest first and each item returns to its original position. Cloning
    ''' leaves DeletedItems intact, although a redo rebuilds it anyway.
    ''' </summary>
    Private Sub UndoRemoveCommand(command As MyCommand)
        Dim myCommand As RemoveCommand = CType(command, RemoveCommand)
        'Restore deleted item to collection
        'Insert them in same order
        Dim myIndex As Integer
        Dim myTestItem As TestItem
        For z As Integer = myCommand.ItemIndexes.Count - 1 To 0 Step -1
            myIndex = CType(myCommand.ItemIndexes(z), Integer)
            myTestItem = CType(myCommand.DeletedItems(z).Clone, TestItem)
            TestItems.Insert(myIndex, myTestItem)
        Next
        ' Raises a -1 index, left behind by an emptied list, to the first item before ShowItem.
        If CurrentDataItemIndex < 0 Then CurrentDataItemIndex = 0
        ShowItem(False)
        UpdateAll() 'Updates all three tabs
    End Sub

    ''' <summary>
    ''' Lets the user pick new default fonts. On OK it stores them in the app settings and
    ''' re-applies them to every test item and to the open editor, while Cancel leaves both the
    ''' settings and the document unchanged.
    ''' </summary>
    Public Sub ChangeFont()
        Dim myFontResult As DialogResult = DialogResult.None
        'Show FontSizeEditor
        Using myForm As New FormGlobalFont
            ' The dialog works on a clone, so edits made before Cancel never reach the settings.
            myForm.CurrentDefaultFonts = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.Clone, DefaultFonts)
            myFontResult = myForm.ShowDialog(Me)
            If myFontResult = DialogResult.OK Then
                RadFormWorkspace.AppSettings.MyDefaultFonts = CType(myForm.NewDefaultFonts.Clone, DefaultFonts)
            End If
        End Using
        'Update fonts
        If myFontResult = DialogResult.OK Then
            Try
                Me.UseWaitCursor = True
                RadFormWorkspace.ProgressStart("Please wait While the font Is updated.")
                'Need to update all elements in document
                '  current Utestitem and all testitems
                'Update current testitem from current utestitem before updating currentutestitem
                If TestItems.Count > 0 Then
                    If CurrentDataItemIndex < TestItems.Count Then
                        If TestItems(CurrentDataItemIndex) IsNot Nothing Then
                            If CurrentUTestItem IsNot Nothing Then
                                TestItems(CurrentDataItemIndex).Update(CurrentUTestItem)
                                CurrentUTestItem.IsChanged = False
                            End If
                        End If
                    End If
                End If
                ' Order matters here: the data items are restyled first, and then the editor,
                ' which finally writes itself back over the current data item.
                ApplyFontChanges(RadFormWorkspace.AppSettings.MyDefaultFonts)
                ApplyFontChangesToCurrentUTestItem(RadFormWorkspace.AppSettings.MyDefaultFonts)
                ' All three views are flagged for redraw, and listeners are told that the design
                ' changed.
                DocumentMustRedraw = True : AnswerSheetMustRedraw = True : SolutionMustRedraw = True
                RaiseEvent OnDesignChanged(Me, New MyEventArgs())
            Finally
                ' The progress display and wait cursor are reset even if applying the fonts
                ' throws.
                RadFormWorkspace.ProgressClose()
                Me.UseWaitCursor = False
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Restyles each stored text item with the font category that matches its MyInternalName,
    ''' touching a category only when FontUtilities reports a font or color change for it. Both
    ''' spellings of each table name map to Tables, and both text block kinds share TextBlocks.
    ''' </summary>
    Private Sub ApplyFontChanges(myFonts As DefaultFonts)
        'Update fonts appFonts to be used as new default fonts
        For Each myTestItem In TestItems
            If myTestItem.HasText Then
                Select Case myTestItem.MyInternalName
                    Case "Section Title"
                        If FontUtilities.HasFontAndColorChange(myFonts.SectionTitles) Then
                            myTestItem.ChangeTextFontAndColor(myFonts.SectionTitles.Font, myFonts.SectionTitles.Color)
                            myTestItem.ApplyFontChangeToText(myFonts.SectionTitles)
                        End If
                    Case "Instructions"
                        If FontUtilities.HasFontAndColorChange(myFonts.Instructions) Then
                            myTestItem.ChangeTextFontAndColor(myFonts.Instructions.Font, myFonts.Instructions.Color)
                            myTestItem.ApplyFontChangeToText(myFonts.Instructions)
                        End If
                    Case "Picture"
                        If FontUtilities.HasFontAndColorChange(myFonts.PictureCaptions) Then
                            myTestItem.ChangeTextFontAndColor(myFonts.PictureCaptions.Font, myFonts.PictureCaptions.Color)
                            myTestItem.ApplyFontChangeToText(myFonts.PictureCaptions)
                        End If
                    Case "Text Block"
                        If FontUtilities.HasFontAndColorChange(myFonts.TextBlocks) Then
                            myTestItem.ChangeTextFontAndColor(myFonts.TextBlocks.Font, myFonts.TextBlocks.Color)
                            myTestItem.ApplyFontChangeToText(myFonts.TextBlocks)
                        End If
                    Case "Text Block with Border"
                        If FontUtilities.HasFontAndColorChange(myFonts.TextBlocks) Then
                            myTestItem.ChangeTextFontAndColor(myFonts.TextBlocks.Font, myFonts.TextBlocks.Color)
                            myTestItem.ApplyFontChangeToText(myFonts.TextBlocks)
                        End If
                    Case "Table Design", "Table (Design)"
                        If FontUtilities.HasFontAndColorChange(myFonts.Tables) Then
                            myTestItem.ChangeTextFontAndColor(myFonts.Tables.Font, myFonts.Tables.Color)
                            myTestItem.ApplyFontChangeToText(myFonts.Tables)
                        End If
                    Case "Table (Question)", "Table Question"
                        If FontUtilities.HasFontAndColorChange(myFonts.Tables) Then
                            myTestItem.ChangeTextFontAndColor(myFonts.Tables.Font, myFonts.Tables.Color)
                            myTestItem.ApplyFontChangeToText(myFonts.Tables)
                        End If
                    Case Else
                        'Questions, Pictures, and Tables
                        If FontUtilities.HasFontAndColorChange(myFonts.Elements) Then
                            ' Any other name gets both categories: Elements through
                            ' ChangeElementFontAndColor and then Questions through
                            ' ChangeTextFontAndColor, each only if it changed.
                            myTestItem.ChangeElementFontAndColor(myFonts.Elements.Font, myFonts.Elements.Color)
                            myTestItem.ApplyFontChangeToText(myFonts.Elements)
                        End If
                        If FontUtilities.HasFontAndColorChange(myFonts.Questions) Then
                            myTestItem.ChangeTextFontAndColor(myFonts.Questions.Font, myFonts.Questions.Color)
                            myTestItem.ApplyFontChangeToText(myFonts.Questions)
                        End If
                End Select
            End If
            ' Pumps pending window messages after each item, so the UI and the progress display
            ' keep updating during long runs.
            Application.DoEvents()
        Next
        ' Numbering, marks and word bank fonts are not stored on items here. These events pass the
        ' FontChanged and ApplyColor flags to subscribers, which apply them.
        If myFonts.DocumentNumbering.FontChanged OrElse myFonts.DocumentNumbering.ApplyColor Then
            RaiseEvent OnDocumentNumberingFontChanged(Me, New UpdateFontsEventArgs(myFonts.DocumentNumbering.FontChanged, myFonts.DocumentNumbering.ApplyColor))
        End If
        If myFonts.AnswerSheetNumbering.FontChanged OrElse myFonts.AnswerSheetNumbering.ApplyColor Then
            RaiseEvent OnAnswerSheetNumberingFontChanged(Me, New UpdateFontsEventArgs(myFonts.AnswerSheetNumbering.FontChanged, myFonts.AnswerSheetNumbering.ApplyColor))
        End If
        If myFonts.Marks.FontChanged OrElse myFonts.Marks.ApplyColor Then
            RaiseEvent OnMarksFontChanged(Me, New UpdateFontsEventArgs(myFonts.Marks.FontChanged, myFonts.Marks.ApplyColor))
        End If
        If myFonts.WordBanks.FontChanged OrElse myFonts.WordBanks.ApplyColor Then
            RaiseEvent OnWordBanksFontChanged(Me, New UpdateFontsEventArgs(myFonts.WordBanks.FontChanged, myFonts.WordBanks.ApplyColor))
        End If
    End Sub
    ''' <summary>
    ''' Restyles the open editor, but only when its Kind is "Text", choosing categories by ItemName
    ''' in the same way ApplyFontChanges does. Each text box's RTF is regenerated from its current
    ''' RTF and plain text, and the editor is then written back into the current data item,
    ''' replacing what ApplyFontChanges stored there.
    ''' </summary>
    Private Sub ApplyFontChangesToCurrentUTestItem(myFonts As DefaultFonts)
        'Update fonts in current UTestItem
        Dim myTextBoxes As New TCollection(Of MyAytRichTextBox)
        If CurrentUTestItem IsNot Nothing Then
            If CurrentUTestItem.Kind = "Text" Then
                Select Case CurrentUTestItem.ItemName
                    Case "Section Title"
                        If FontUtilities.HasFontAndColorChange(myFonts.SectionTitles) Then
                            myTextBoxes = CurrentUTestItem.GetAllTextBoxes
                            For z = 0 To myTextBoxes.Count - 1
                                myTextBoxes(z).Rtf = RichTextUtilities.ApplyFontChange(myFonts.SectionTitles, myTextBoxes(z).Rtf, myTextBoxes(z).Text)
                            Next
                        End If
                    Case "Instructions"
                        If FontUtilities.HasFontAndColorChange(myFonts.Instructions) Then
                            myTextBoxes = CurrentUTestItem.GetAllTextBoxes
                            For z = 0 To myTextBoxes.Count - 1
                                myTextBoxes(z).Rtf = RichTextUtilities.ApplyFontChange(myFonts.Instructions, myTextBoxes(z).Rtf, myTextBoxes(z).Text)
                            Next
                        End If
                    Case "Picture"
                        If FontUtilities.HasFontAndColorChange(myFonts.PictureCaptions) Then
                            myTextBoxes = CurrentUTestItem.GetAllTextBoxes
                            For z = 0 To myTextBoxes.Count - 1
                                myTextBoxes(z).Rtf = RichTextUtilities.ApplyFontChange(myFonts.PictureCaptions, myTextBoxes(z).Rtf, myTextBoxes(z).Text)
                            Next
                        End If
                    Case "Text Block"
                        If FontUtilities.HasFontAndColorChange(myFonts.TextBlocks) Then
                            myTextBoxes = CurrentUTestItem.GetAllTextBoxes
                            For z = 0 To myTextBoxes.Count - 1
                                myTextBoxes(z).Rtf = RichTextUtilities.ApplyFontChange(myFonts.TextBlocks, myTextBoxes(z).Rtf, myTextBoxes(z).Text)
                            Next
                        End If
                    Case "Text Block with Border"
                        If FontUtilities.HasFontAndColorChange(myFonts.TextBlocks) Then
                            myTextBoxes = CurrentUTestItem.GetAllTextBoxes
                            For z = 0 To myTextBoxes.Count - 1
                                myTextBoxes(z).Rtf = RichTextUtilities.ApplyFontChange(myFonts.TextBlocks, myTextBoxes(z).Rtf, myTextBoxes(z).Text)
                            Next
                        End If
                    Case "Table Design", "Table (Design)"
                        If FontUtilities.HasFontAndColorChange(myFonts.Tables) Then
                            If FontUtilities.HasFontChange(myFonts.Tables) Then
                                ' Font.Clone gives the editor its own Font object, separate from
                                ' the one held in the settings.
                                CurrentUTestItem.TextFont = CType(myFonts.Tables.Font.Clone, Font)
                            End If
                            If FontUtilities.HasColorChange(myFonts.Tables) Then
                                CurrentUTestItem.TextColor = CType(myFonts.Tables.Color, Color)
                            End If
                            myTextBoxes = CurrentUTestItem.GetAllTextBoxes
                            For z = 0 To myTextBoxes.Count - 1
                                myTextBoxes(z).Rtf = RichTextUtilities.ApplyFontChange(myFonts.Tables, myTextBoxes(z).Rtf, myTextBoxes(z).Text)
                            Next
                        End If
                    Case "Table (Question)", "Table Question"
                        If FontUtilities.HasFontAndColorChange(myFonts.Tables) Then
                            If FontUtilities.HasFontChange(myFonts.Tables) Then
                                CurrentUTestItem.TextFont = CType(myFonts.Tables.Font.Clone, Font)
                            End If
                            If FontUtilities.HasColorChange(myFonts.Tables) Then
                                CurrentUTestItem.TextColor = CType(myFonts.Tables.Color, Color)
                            End If
                            myTextBoxes = CurrentUTestItem.GetAllTextBoxes
                            For z = 0 To myTextBoxes.Count - 1
                                myTextBoxes(z).Rtf = RichTextUtilities.ApplyFontChange(myFonts.Tables, myTextBoxes(z).Rtf, myTextBoxes(z).Text)
                            Next
                        End If
                    Case Else
                        'Questions, Pictures, and Tables
                        If FontUtilities.HasFontAndColorChange(myFonts.Questions) Then
                            If FontUtilities.HasFontChange(myFonts.Questions) Then
                                CurrentUTestItem.TextFont = CType(myFonts.Questions.Font.Clone, Font)
                            End If
                            If FontUtilities.HasColorChange(myFonts.Questions) Then
                                CurrentUTestItem.TextColor = CType(myFonts.Questions.Color, Color)
                            End If
                            myTextBoxes = CurrentUTestItem.GetAllTextBoxes
                            For z = 0 To myTextBoxes.Count - 1
                                ' In this branch the Questions font goes only to boxes whose role
                                ' is Question or Answer, and Elements goes to all other boxes, so
                                ' each box gets at most one of the two.
                                If myTextBoxes(z).TextBoxRole.ToString = "Question" OrElse myTextBoxes(z).TextBoxRole.ToString = "Answer" Then
                                    myTextBoxes(z).Rtf = RichTextUtilities.ApplyFontChange(myFonts.Questions, myTextBoxes(z).Rtf, myTextBoxes(z).Text)
                                End If
                            Next
                        End If
                        If FontUtilities.HasFontAndColorChange(myFonts.Elements) Then
                            If FontUtilities.HasFontChange(myFonts.Elements) Then
                                CurrentUTestItem.ElementFont = CType(myFonts.Elements.Font.Clone, Font)
                            End If
                            If FontUtilities.HasColorChange(myFonts.Elements) Then
                                CurrentUTestItem.ElementColor = CType(myFonts.Elements.Color, Color)
                            End If
                            myTextBoxes = CurrentUTestItem.GetAllTextBoxes
                            For z = 0 To myTextBoxes.Count - 1
                                If myTextBoxes(z).TextBoxRole.ToString() <> "Question" AndAlso myTextBoxes(z).TextBoxRole.ToString <> "Answer" Then
                                    myTextBoxes(z).Rtf = RichTextUtilities.ApplyFontChange(myFonts.Elements, myTextBoxes(z).Rtf, myTextBoxes(z).Text)
                                End If
                            Next
                        End If
                End Select
                ' Guarded so that an empty list or an index past the end skips the write-back.
                ' IsChanged is cleared because the data item now matches the editor.
                If TestItems.Count > 0 AndAlso CurrentDataItemIndex < TestItems.Count Then
                    TestItems(CurrentDataItemIndex).Update(CurrentUTestItem)
                    CurrentUTestItem.IsChanged = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Overwrites text item styles with the fixed legacy set, with no change detection. Questions
    ''' take the question font, and section titles, instructions and pictures take their own, with
    ''' instructions and pictures falling back to the question font when theirs is Nothing. Other
    ''' non-question items are left as they are, and neither the editor nor the views are refreshed
    ''' here.
    ''' </summary>
    Public Sub ApplyLegacyFontsAndColors()
        For Each myTestItem In TestItems
            If myTestItem.HasText Then
                If myTestItem.IsQuestion Then
                    myTestItem.ChangeTextFontAndColor(CType(LegacyDocumentFontsAndColors.QuestionFont.Clone, Font), LegacyDocumentFontsAndColors.QuestionColor)
                Else
                    If myTestItem.MyInternalName = "Section Title" Then
                        myTestItem.ChangeTextFontAndColor(CType(LegacyDocumentFontsAndColors.SectionTitleFont.Clone, Font), LegacyDocumentFontsAndColors.SectionTitleColor)
                    ElseIf myTestItem.MyInternalName = "Instructions" Then
                        If LegacyDocumentFontsAndColors.InstructionsFont Is Nothing Then
                            myTestItem.ChangeTextFontAndColor(CType(LegacyDocumentFontsAndColors.QuestionFont.Clone, Font), LegacyDocumentFontsAndColors.QuestionColor)
                        Else
                            myTestItem.ChangeTextFontAndColor(CType(LegacyDocumentFontsAndColors.InstructionsFont.Clone, Font), LegacyDocumentFontsAndColors.InstructionsColor)
                        End If
                    ElseIf myTestItem.MyInternalName = "Picture" Then
                        If LegacyDocumentFontsAndColors.CaptionFont Is Nothing Then
                            myTestItem.ChangeTextFontAndColor(CType(LegacyDocumentFontsAndColors.QuestionFont.Clone, Font), LegacyDocumentFontsAndColors.QuestionColor)
                        Else
                            myTestItem.ChangeTextFontAndColor(CType(LegacyDocumentFontsAndColors.CaptionFont.Clone, Font), LegacyDocumentFontsAndColors.CaptionColor)
                        End If
                    End If
                End If
            End If
        Next
    End Sub

#End Region
#Region "Undo/Redo methods"
    ''' <summary>
    ''' Pushes a command that has already been applied and refreshes the state of the undo and redo
    ''' buttons.
    ''' </summary>
    Public Sub AddUndo(command As MyCommand)
        Me.UndoRedo.AddToStack(command)
        RadFormWorkspace.UpdateDesignUndoButtonState()
    End Sub
    ''' <summary>
    ''' Pulls a command from the undo side of UndoRedo and reverses it through ProcessUndoCommand.
    ''' </summary>
    Public Sub Undo()
        Dim myCommand As MyCommand
        'Pop Undo stack
        myCommand = UndoRedo.UndoPull()
        ProcessUndoCommand(myCommand)
    End Sub
    ''' <summary>
    ''' Redo re-runs the same Do methods that made the original edit, which is why those methods
    ''' rely only on data stored in the command.
    ''' </summary>
    Public Sub Redo()
        Dim myCommand As MyCommand
        myCommand = UndoRedo.RedoPull
        ProcessRedoCommand(myCommand)
    End Sub
    Private Sub ProcessUndoCommand(command As MyCommand)
        Try
            RadFormWorkspace.LockApplication(True)
            ' Dispatch relies on the Name set when the command was created. An unrecognised name
            ' changes nothing, but the lock still toggles and the buttons still refresh.
            Select Case command.Name
                Case "RemoveItem" : UndoRemoveCommand(command)
                Case "CutItem" : UndoCutCommand(command)
                Case "InsertItem" : UndoInsertCommand(command)
                Case "MoveUp", "MoveDown" : UndoMoveCommand(command)
            End Select
        Finally
            RadFormWorkspace.LockApplication(False)
        End Try
        ' Button state is refreshed after unlocking, so it reflects the stack after the pull.
        RadFormWorkspace.UpdateDesignUndoButtonState()
    End Sub
    Private Sub ProcessRedoCommand(command As MyCommand)
        Try
            RadFormWorkspace.LockApplication(True)
            ' Move commands use their own redo handler, while insert, remove and cut replay their
            ' Do methods.
            Select Case command.Name
                Case "RemoveItem" : DoRemoveCommand(command)
                Case "CutItem" : DoCutCommand(command)
                Case "InsertItem" : DoInsertCommand(command)
                Case "MoveUp", "MoveDown" : RedoMoveCommand(command)
            End Select
        Finally
            RadFormWorkspace.LockApplication(False)
        End Try
        RadFormWorkspace.UpdateDesignUndoButtonState()
    End Sub
#End Region
End Class
