' Edits a list of reference texts, each with an active flag, in a Telerik grid and writes the
' result back when OK is pressed. On load, DataToGrid copies MyReferences into grid rows, skipping
' empty texts, and selects the row whose text matches MySelectedReference. GridToData later
' rebuilds MyReferences from every grid row in display order, with the texts trimmed. The
' m_blockGridEvents flag stops ValueChanged from refreshing the two toggle-button labels while
' code sets many check cells at once. A shared context menu is attached to each text editor the
' grid opens and acts on that editor's hosted text box.
Imports Telerik.WinControls.UI

Public Class FormReferenceEditor

    ''' <summary>
    ''' Filled by the caller before Load and read back after OK; entries with empty text are not
    ''' shown, so GridToData drops them, while grid rows left blank come back with empty text.
    ''' </summary>
    Public MyReferences As New MyCollections.TCollection(Of ReferenceProperties)
    ''' <summary>
    ''' If no text matches, RowSelectIndex stays 0, so the first row is selected.
    ''' </summary>
    Public MySelectedReference As String = String.Empty

    ''' <summary>
    ''' True while code fills the grid or changes many check cells, so ValueChanged skips the label
    ''' refresh for each cell.
    ''' </summary>
    Private m_blockGridEvents As Boolean

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Dim MyFont As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(MyFont.Name, 9, MyFont.Style)
        RadGridView1.Font = New Font(MyFont.Name, 9, MyFont.Style)
        ' The grid view element is cast to LightVisualElement so its border can be turned off.
        DirectCast(RadGridView1.GridViewElement, LightVisualElement).DrawBorder = False

        ' Only one globalization in the application.
        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New ReferencesGridViewLocalizationProvider()
        ' Wide enough for the 1-based row numbers written into row headers by ViewCellFormatting.
        RadGridView1.TableElement.RowHeaderColumnWidth = 50

        ScaledImages.GetContextMenuStripScaledImages(ContextMenuStripBasic)

    End Sub

    Private Sub FormReferenceEditor_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Restores the saved bounds before the grid is filled; FormClosing saves them to the same
        ' record.
        ScalingUtilities.AdjustFormLocationSizeForScreen(My.Forms.RadFormWorkspace.MyPositionSize.ReferenceEditorLocationSize, Me)
        DataToGrid()
    End Sub

    Private Sub FormReferenceEditor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ScalingUtilities.SaveFormLocationSize(My.Forms.RadFormWorkspace.MyPositionSize.ReferenceEditorLocationSize, Me)
    End Sub

    Private Sub RadButtonOk_Click(sender As Object, e As EventArgs) Handles RadButtonOk.Click
        GridToData()
    End Sub

#Region "Grid methods"

    Private Sub DataToGrid()

        m_blockGridEvents = True

        RadGridView1.BeginUpdate()

        Dim RowInfo As GridViewDataRowInfo
        Dim RowSelectIndex As Integer
        Dim RowIndex As Integer

        ' RowIndex counts only the rows actually added, so RowSelectIndex is a grid position: for
        ' texts "", "A", "B" with "B" selected, B is grid row 1 but collection item 2. When texts
        ' repeat, the last match wins.
        For i As Integer = 0 To MyReferences.Count - 1

            If MyReferences.Item(i).Text <> String.Empty Then
                RowInfo = New GridViewDataRowInfo(RadGridView1.MasterView)
                RowInfo.Cells("columnActive").Value = MyReferences.Item(i).RefIsActive
                RowInfo.Cells("columnReference").Value = MyReferences.Item(i).Text
                If MyReferences.Item(i).Text = MySelectedReference Then RowSelectIndex = RowIndex
                RadGridView1.Rows.Add(RowInfo)
                RowIndex += 1
            End If

        Next

        ' Clears any sort on the reference column so the rows keep the collection's order.
        RadGridView1.Columns(1).SortOrder = RadSortOrder.None

        RadGridView1.EndUpdate()

        ' Without this guard, Rows(0) would fail on an empty grid.
        If RadGridView1.Rows.Count > 0 Then
            RadGridView1.CurrentRow = RadGridView1.Rows(RowSelectIndex)
            RadGridView1.CurrentRow.IsSelected = True
        End If

        ' The labels are computed once, after the flag is cleared, rather than once for each cell
        ' set above.
        m_blockGridEvents = False
        UpdateCheckAllButtonText()
        UpdateSelectionButtonText()

    End Sub

    Private Sub GridToData()

        ' Cleared first, so the collection ends with exactly one entry per grid row, in row order.
        MyReferences.Clear()

        Dim RowInfo As GridViewDataRowInfo
        Dim MyRef As ReferenceProperties
        Dim RefIsActive As Boolean
        Dim ReferenceText As String = String.Empty

        For i As Integer = 0 To RadGridView1.Rows.Count - 1

            RowInfo = DirectCast(RadGridView1.Rows(i), GridViewDataRowInfo)

            ' An empty cell converts to False.
            RefIsActive = CBool(RowInfo.Cells("columnActive").Value)

            ReferenceText = String.Empty
            ' An empty cell gives an empty text instead of failing in CStr.
            If RowInfo.Cells("columnReference").Value IsNot Nothing Then ReferenceText = CStr(RowInfo.Cells("columnReference").Value).Trim

            MyRef = New ReferenceProperties
            MyRef.RefIsActive = RefIsActive
            MyRef.Text = ReferenceText
            MyReferences.Add(MyRef)

        Next

    End Sub

    Private Sub RadGridView1_ViewRowFormatting(sender As Object, e As RowFormattingEventArgs) Handles RadGridView1.ViewRowFormatting

        ' Only the placeholder row for adding a new row is recoloured.
        If TypeOf e.RowElement Is GridNewRowElement Then
            e.RowElement.ForeColor = Color.FromArgb(51, 153, 255)
        End If

    End Sub

    Private Sub RadGridView1_ViewCellFormatting(sender As Object, e As CellFormattingEventArgs) Handles RadGridView1.ViewCellFormatting

        If TypeOf e.CellElement.RowElement Is GridNewRowElement Then

            ' The hint appears only in column 1 while there are no data rows; after that, the
            ' new-row cells stay blank.
            If RadGridView1.Rows.Count = 0 Then

                If e.ColumnIndex = 1 Then
                    e.CellElement.Text = "Click here to add a new reference."
                Else
                    e.CellElement.Text = String.Empty
                End If

            Else

                e.CellElement.Text = String.Empty

            End If

            ' Hides the row-header cell of the new row, so it shows no number or image.
            If TypeOf e.CellElement Is GridRowHeaderCellElement Then
                e.CellElement.Visibility = Telerik.WinControls.ElementVisibility.Hidden
            End If

        End If

        If TypeOf e.CellElement Is GridTableHeaderCellElement Then
            e.CellElement.Image = ScaledImages.GetScaledImage("GridSelect", 16)
        End If

        If TypeOf e.CellElement Is GridRowHeaderCellElement AndAlso TypeOf e.Row Is GridViewDataRowInfo Then
            ' RowIndex is 0-based, so the first data row shows "1".
            e.CellElement.Text = (e.CellElement.RowIndex + 1).ToString()
            e.CellElement.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Else
            ' Cell elements can be reused for other rows, so the local TextImageRelation set for
            ' data row headers is reset here.
            e.CellElement.ResetValue(LightVisualElement.TextImageRelationProperty, Telerik.WinControls.ValueResetFlags.Local)
        End If

    End Sub

    Private Sub RadGridView1_CellFormatting(sender As Object, e As CellFormattingEventArgs) Handles RadGridView1.CellFormatting

        If TypeOf e.CellElement.ColumnInfo Is GridViewCheckBoxColumn Then
            ' Treats the first child of each check-box cell as its editor element and scales the
            ' checkmark border width to the interface scale.
            Dim CheckBoxElement As RadCheckBoxEditorElement = DirectCast(e.CellElement.Children(0), RadCheckBoxEditorElement)
            CheckBoxElement.Checkmark.Border.Width = ScalingUtilities.ScaleInterfaceValue(1)
        End If

    End Sub

    Private Sub RadGridView1_CellEditorInitialized(sender As Object, e As GridViewCellEventArgs) Handles RadGridView1.CellEditorInitialized

        ' Only text editors get the menu; the check-box column's editor is skipped.
        Dim TextBoxEditor As RadTextBoxEditor = TryCast(e.ActiveEditor, RadTextBoxEditor)

        If TextBoxEditor IsNot Nothing Then
            Dim TextBoxEditorElement As RadTextBoxEditorElement = TryCast(TextBoxEditor.EditorElement, RadTextBoxEditorElement)
            Dim MyTextBoxItem As RadTextBoxItem = DirectCast(TextBoxEditorElement, RadTextBoxElement).TextBoxItem
            MyTextBoxItem.TextBoxControl.ContextMenuStrip = ContextMenuStripBasic
        End If

    End Sub

    Private Sub RadGridView1_ValueChanged(sender As Object, e As EventArgs) Handles RadGridView1.ValueChanged

        If m_blockGridEvents = False Then
            UpdateCheckAllButtonText()
            UpdateSelectionButtonText()
        End If

    End Sub

    Private Sub RadGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles RadGridView1.SelectionChanged

        UpdateSelectionButtonText()

    End Sub

    Private Sub RadGridView1_DefaultValuesNeeded(sender As Object, e As GridViewRowEventArgs) Handles RadGridView1.DefaultValuesNeeded

        e.Row.Cells("columnActive").Value = True

    End Sub

    Private Sub RadGridView1_CellClick(sender As Object, e As GridViewCellEventArgs) Handles RadGridView1.CellClick

        ' A click on the top-left table header cell selects every row.
        Dim FakeSender As GridCellElement = DirectCast(sender, GridCellElement)
        If TypeOf FakeSender Is GridTableHeaderCellElement Then
            If TypeOf FakeSender Is GridTableHeaderCellElement Then RadGridView1.SelectAll()
        End If

    End Sub

#End Region

#Region "ReferenceBoxes"

    Private Sub RadGridView_ContextMenuOpening(sender As Object, e As ContextMenuOpeningEventArgs) Handles RadGridView1.ContextMenuOpening
        ' The grid's own context menu is always suppressed, so the only menu shown is the one
        ' attached inside text editors.
        e.Cancel = True
    End Sub

    Private Sub CutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CutToolStripMenuItemBasic.Click
        ' SourceControl is the hosted text box of the editor that opened the menu, as attached in
        ' CellEditorInitialized.
        Dim FakeSender As HostedTextBoxBase = DirectCast(Me.ContextMenuStripBasic.SourceControl, HostedTextBoxBase)
        FakeSender.Cut()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItemBasic.Click
        Dim FakeSender As HostedTextBoxBase = DirectCast(Me.ContextMenuStripBasic.SourceControl, HostedTextBoxBase)
        FakeSender.Copy()
    End Sub

    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItemBasic.Click
        Dim FakeSender As HostedTextBoxBase = DirectCast(Me.ContextMenuStripBasic.SourceControl, HostedTextBoxBase)
        FakeSender.Paste()
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectAllToolStripMenuItemBasic.Click
        Dim FakeSender As HostedTextBoxBase = DirectCast(Me.ContextMenuStripBasic.SourceControl, HostedTextBoxBase)
        FakeSender.SelectAll()
    End Sub

    Private Sub ContextMenuStripBasic_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripBasic.Opening

        Dim FakeSender As HostedTextBoxBase = DirectCast(Me.ContextMenuStripBasic.SourceControl, HostedTextBoxBase)

        ' Cut, Copy and Paste are disabled on each opening and are enabled here when there is a
        ' selection or clipboard text.
        CutToolStripMenuItemBasic.Enabled = False
        CopyToolStripMenuItemBasic.Enabled = False
        PasteToolStripMenuItemBasic.Enabled = False

        ' Cut and Copy need selected text in the editor.
        If FakeSender.SelectedText.Length > 0 Then
            CutToolStripMenuItemBasic.Enabled = True
            CopyToolStripMenuItemBasic.Enabled = True
        End If

        ' Paste is enabled only when ClipboardWrapper reports text on the clipboard.
        If ClipboardWrapper.ContainsAnyText Then PasteToolStripMenuItemBasic.Enabled = True

    End Sub

#End Region

    Private Sub MyRadButtonDelete_Click(sender As Object, e As EventArgs) Handles MyRadButtonDelete.Click

        Dim RowInfo As GridViewDataRowInfo
        ' Starts at the last selected index, so with no selection this is -1 and the loop does not
        ' run.
        Dim SelectedRowCount As Integer = RadGridView1.SelectedRows.Count - 1
        Dim RowIndex As Integer = SelectedRowCount

        RadGridView1.BeginUpdate()

        ' Counts down, so if a removal shrinks SelectedRows, the lower indexes still to be visited
        ' stay valid.
        Do While RowIndex >= 0
            RowInfo = DirectCast(RadGridView1.SelectedRows(RowIndex), GridViewDataRowInfo)
            RadGridView1.Rows.Remove(RowInfo)
            RowIndex -= 1
        Loop

        RadGridView1.EndUpdate()

    End Sub

#Region "Buttons"

    Private Sub RadButtonCheckAll_Click(sender As Object, e As EventArgs) Handles RadButtonCheckAll.Click

        ' Set so that the ValueChanged for each cell does not recompute the labels; the label of
        ' this button is flipped directly below.
        m_blockGridEvents = True

        If RadButtonCheckAll.Text = "Check all" Then
            CheckAllItems()
            RadButtonCheckAll.Text = "Uncheck all"
        Else
            UnCheckAllItems()
            RadButtonCheckAll.Text = "Check all"
        End If

        ' Changing every row also changes the selected rows, so the selection label is recomputed.
        UpdateSelectionButtonText()

        m_blockGridEvents = False

    End Sub

    Private Sub UpdateCheckAllButtonText()

        ' An empty grid counts as all checked, so the button then reads "Uncheck all".
        If AllItemsChecked() = True Then
            RadButtonCheckAll.Text = "Uncheck all"
        Else
            RadButtonCheckAll.Text = "Check all"
        End If

    End Sub

    Private Sub RadButtonCheckSelected_Click(sender As Object, e As EventArgs) Handles RadButtonCheckSelected.Click

        ' Same pattern as the check-all button; afterwards the check-all label is recomputed,
        ' because only some rows changed.
        m_blockGridEvents = True

        If RadButtonCheckSelected.Text = "Check selected" Then
            CheckSelectedItems()
            RadButtonCheckSelected.Text = "Uncheck selected"
        Else
            UnCheckSelectedItems()
            RadButtonCheckSelected.Text = "Check selected"
        End If

        UpdateCheckAllButtonText()

        m_blockGridEvents = False

    End Sub

    Private Sub UpdateSelectionButtonText()

        ' With no rows selected, this is True, so the label reads "Uncheck selected" and clicking
        ' it changes nothing.
        If AllSelectedItemsChecked() = True Then
            RadButtonCheckSelected.Text = "Uncheck selected"
        Else
            RadButtonCheckSelected.Text = "Check selected"
        End If

    End Sub

#End Region

#Region "Check box methods"

    Private Sub CheckAllItems()

        For i As Integer = 0 To RadGridView1.Rows.Count - 1
            ' Cells(0) is used as the active check cell throughout these methods.
            RadGridView1.Rows(i).Cells(0).Value = True
        Next

    End Sub

    Private Sub UnCheckAllItems()

        For i As Integer = 0 To RadGridView1.Rows.Count - 1
            RadGridView1.Rows(i).Cells(0).Value = False
        Next

    End Sub

    Private Function AllItemsChecked() As Boolean

        ' Starts True and stops at the first unchecked row; an empty cell converts to False and
        ' counts as unchecked.
        Dim Checked As Boolean = True

        For i As Integer = 0 To RadGridView1.Rows.Count - 1
            If CBool(RadGridView1.Rows(i).Cells(0).Value) = False Then
                Checked = False
                Exit For
            End If
        Next

        Return Checked

    End Function

    Private Function AllSelectedItemsChecked() As Boolean

        Dim Checked As Boolean = True

        ' Checks only the selected rows, in the order SelectedRows holds them; the first unchecked
        ' row ends the search.
        For i As Integer = 0 To RadGridView1.SelectedRows.Count - 1
            If CBool(RadGridView1.SelectedRows(i).Cells(0).Value) = False Then
                Checked = False
                Exit For
            End If
        Next

        Return Checked

    End Function

    Private Sub CheckSelectedItems()

        For i As Integer = 0 To RadGridView1.SelectedRows.Count - 1
            RadGridView1.SelectedRows(i).Cells(0).Value = True
        Next

    End Sub

    Private Sub UnCheckSelectedItems()

        For i As Integer = 0 To RadGridView1.SelectedRows.Count - 1
            RadGridView1.SelectedRows(i).Cells(0).Value = False
        Next

    End Sub

#End Region

End Class
