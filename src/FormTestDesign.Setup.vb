' Sets up the test design editor form and saves its layout when it closes. The constructor sets
' fonts and grid behaviour, fills the fixed filter value lists and builds the ribbon screen tips.
' Load restores the window placement and the saved column layout, then starts Timer1. Timer1 fills
' the grid and then starts Timer2, which may disable Apply and show an edition notice. Closing may
' renumber sorted items first, then saves the column layout, the hide-empty setting and the window
' state. The column menu handlers change which columns are visible, and IsColPermanentlyNotVisible
' keeps certain columns out of every show, hide, list and save step.
Imports Telerik.WinControls
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.UnitConversion
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Data
Imports System.Data.SqlClient
Imports ZallaLor.RalleFen.MyCollections

Partial Public Class FormTestDesign
    Inherits Form

#Region "Class Level Declares"
    Private WithEvents m_myContextMenu As New ContextMenu
    Private WithEvents m_myScreenTip As New RadOffice2007ScreenTipElement

    Private WithEvents m_shadowGrid As New ShadowGrid

    ''' <summary>
    ''' The Active and Status lists get fixed values in the constructor; the other filter lists
    ''' below are not filled here.
    ''' </summary>
    Private m_filterActive As New TCollection(Of FilterItem)
    Private m_filterStatus As New TCollection(Of FilterItem)

    Private m_filterTypes As New TCollection(Of FilterItem)
    Private m_filterLevels As New TCollection(Of FilterItem)
    Private m_filterCategories As New TCollection(Of FilterItem)
    Private m_filterGroups As New TCollection(Of FilterItem)
    Private m_filterObjectives As New TCollection(Of FilterItem)
    Private m_filterStandards As New TCollection(Of FilterItem)
    Private m_filterTags1 As New TCollection(Of FilterItem)
    Private m_filterTags2 As New TCollection(Of FilterItem)
    Private m_filterTags3 As New TCollection(Of FilterItem)

    Private m_currentSortDirections As New ArrayList
    Private m_currentSortColumnNames As New ArrayList

    Private m_isApplyingFilter As Boolean
    Private m_isInitialDropDown As Boolean = True

    ''' <summary>
    ''' Starts True and is cleared only at the end of the Load handler, after the saved column
    ''' layout has been applied, so handlers that read it can tell setup-time grid changes from
    ''' later ones.
    ''' </summary>
    Private m_blockGridEvents As Boolean = True

    Private m_clipboardRowsCollection As New TCollection(Of GridViewDataRowInfo)

    Private m_myScreenTipFont As Font
    Private m_myMenuFont As Font

    ''' <summary>
    ''' Friend rather than Private, so code elsewhere in the same assembly can reach the item list.
    ''' </summary>
    Friend _dataItems As New ZallaLor.RalleFen.MyCollections.TCollection(Of DataItem)
    Private _modifiedTestItems As New TestItemCollection
    Private _testItemsForRandomize As New TestItemCollection

    Private _undoRedo As New UndoRedoData

#End Region

#Region "Constructors"
    ''' <summary>
    ''' The grid fonts are built here from the system message box font, so the form's font is set
    ''' before PrepareRibbonBar uses it for the screen tips.
    ''' </summary>
    Public Sub New()
        'The initialize component function does not get scaled, so we must scale the new fonts
        'in this constructor instead of in the InitialSetup.
        InitializeComponent()
        ' Each control gets a new Font built from the name, size and style, so no control holds
        ' the system font object itself.
        Dim myFont As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(myFont.Name, myFont.Size, myFont.Style)
        m_myGridCellFont = New Font(myFont.Name, myFont.Size, myFont.Style)
        ' The header font uses the same family and style but a fixed 9.75 point size, whatever
        ' size the system font has.
        m_myGridHeaderFont = New Font(myFont.Name, 9.75F, myFont.Style)
        RadGridView1.Font = New Font(myFont.Name, myFont.Size, myFont.Style)
        RadGridView1.GridViewElement.DrawBorder = False
        ' The search row can't be closed with a button or with Escape, and typing in it doesn't
        ' jump to the first match.
        RadGridView1.MasterView.TableSearchRow.ShowCloseButton = False
        RadGridView1.MasterView.TableSearchRow.CloseOnEscape = False
        RadGridView1.MasterView.TableSearchRow.AutomaticallySelectFirstResult = False

        'The following is for our column search feature that sequences by a value that will no longer be set to integer
        'when the form is run in the designer.
        RadGridView1.Columns("columnItemIndex").DataType = GetType(Integer)

        RadGridView1.GridViewElement.DrawBorder = False
        RadGridView1.GridViewElement.GroupPanelElement.ForeColor = Color.FromArgb(51, 153, 255)

        RadGridView1.MasterTemplate.AllowCellContextMenu = False ' Turn off adding Print to context menu
        ' Turn off Telerik Export functionality
        RadGridView1.ClipboardCopyMode = GridViewClipboardCopyMode.Disable
        ' Cut and paste are turned off along with copy, so the grid's own clipboard handling never
        ' acts on rows.
        RadGridView1.ClipboardCutMode = GridViewClipboardCutMode.Disable
        RadGridView1.ClipboardPasteMode = GridViewClipboardPasteMode.Disable

        ' This line allows us to fire our sort event so we can renumber after the sort.
        RadGridView1.MasterTemplate.EnableCustomSorting = True
        ' This indexes the first summary row, so at least one must already exist after
        ' InitializeComponent; AddCustomSummaryQuestions runs only later.
        RadGridView1.MasterView.SummaryRows(0).PinPosition = PinnedRowPosition.Top ' display header as pinned row

        ' Set up our drop down menu items
        Dim dropDownItem As FilterItem = Nothing
        ' The Status filter offers these three values in this order.
        dropDownItem = New FilterItem : dropDownItem.Value = "Complete" : m_filterStatus.Add(dropDownItem)
        dropDownItem = New FilterItem : dropDownItem.Value = "Needs Review" : m_filterStatus.Add(dropDownItem)
        dropDownItem = New FilterItem : dropDownItem.Value = "Under Construction" : m_filterStatus.Add(dropDownItem)

        ' Active values are the strings "True" and "False", not Boolean values.
        dropDownItem = New FilterItem : dropDownItem.Value = "True" : m_filterActive.Add(dropDownItem)
        dropDownItem = New FilterItem : dropDownItem.Value = "False" : m_filterActive.Add(dropDownItem)

        ' Must run after the form font is set above, because each screen tip is given Me.Font.
        PrepareRibbonBar()

        AddCustomSummaryQuestions()

        ' Set initial theme color values to prevent errors
        m_lineColor = RadFormWorkspace.MyThemeColorGray1
        ' Colors are taken from the workspace theme values before any grid drawing can read them.
        m_gridSelectedRowColor = RadFormWorkspace.MyThemeColorHighlight1

        ' Set the Hide Empty Columns setting
        m_isHideEmptyColumns = RadFormWorkspace.AppSettings.MyGridColumns.DesignEditHideEmpty
    End Sub

#End Region

#Region "Functions and Subs"
    ''' <summary>
    ''' Restores the window placement and column layout, then hands data loading to Timer1 so that
    ''' it runs on a later tick, after Load has returned.
    ''' </summary>
    Private Sub FormTestDesign_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ScalingUtilities.AdjustFormLocationSizeForScreen(RadFormWorkspace.MyPositionSize.DesignEditorLocationSize, Me)

        ' Retrieve the last window state if exists
        If RadFormWorkspace.MyPositionSize.DesignEditorLocationSize.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        ElseIf RadFormWorkspace.MyPositionSize.DesignEditorLocationSize.WindowState = FormWindowState.Minimized Then
            ' A saved Minimized state opens as Normal, so the editor never starts minimized.
            Me.WindowState = FormWindowState.Normal
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        RadGridView1.GridViewElement.GroupPanelElement.Text = "Drag a column here to group by that column."

        ' The column layout is restored before the grid is filled, because Timer1 starts only
        ' after this call.
        LoadGridColumnPositionsAndWidths()

        Timer1.Enabled = True
        ' Cleared only here, once the layout restore has finished.
        m_blockGridEvents = False

    End Sub

    ''' <summary>
    ''' One-shot handler: the timer is disabled first so a later tick can't run ShowData again.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False

        ' started setting this bool to true so we don't check if empty with the first 
        ' populate of the gridview.
        m_isLoading = True

        ShowData()

        Utilities.PauseForEvents(100)

        ' Add checkbox headers to columns
        Dim checkColumn As GridViewCheckBoxColumn = Nothing

        ' TryCast gives Nothing when the column is missing or is not a check box column, so the
        ' header check box is enabled only when the column exists with that type.
        checkColumn = TryCast(RadGridView1.Columns("columnActive"), GridViewCheckBoxColumn)
        If checkColumn IsNot Nothing Then
            checkColumn.EnableHeaderCheckBox = True
        End If

        checkColumn = TryCast(RadGridView1.Columns("columnKeepTogether"), GridViewCheckBoxColumn)
        If checkColumn IsNot Nothing Then
            checkColumn.EnableHeaderCheckBox = True
        End If

        ' Finally set this back to false
        m_isLoading = False

        ' Timer2 starts only after the grid has been filled, so the edition notice always comes
        ' after the data is shown.
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' One-shot handler that disables Apply and shows a notice for limited editions.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False

        Utilities.PauseForEvents(200)

        Dim edition As String = String.Empty
        ' Select Case True takes the first flag that is set, so Starter outranks Basic, and Basic
        ' outranks MultipleChoice; if none is set, edition stays empty.
        Select Case True
            Case MyGlobalVariables.Starter : edition = "Starter Edition"
            Case MyGlobalVariables.Basic : edition = "Basic Edition"
            Case MyGlobalVariables.MultipleChoice : edition = "Multiple Choice Edition"
        End Select

        ' This reduces to Starter OrElse Basic OrElse MultipleChoice; for example, with only Basic
        ' set, Not(True AndAlso False) is True, so Apply is disabled, while with no flag set Apply
        ' stays enabled.
        If Not (Not MyGlobalVariables.Starter AndAlso Not MyGlobalVariables.Basic) OrElse MyGlobalVariables.MultipleChoice Then
            RadButtonApply.Enabled = False
            RadFormWorkspace.ShowEditionsPop("The Design Editor is functional for evaluation purposes in the " & edition & " of Schoolhouse Test. However, please be aware that changes cannot be applied to the current test. The Design Editor is fully functional in the Professional edition.", "Design Editor Limitation", True)
        End If

    End Sub

    Private Sub FormTestDesign_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' The question is asked only when closing with OK while a sort is active. Yes renumbers
        ' first and No closes as sorted. Cancel keeps the form open and exits before the layout
        ' and window state are saved.
        If DialogResult = DialogResult.OK AndAlso RadGridView1.SortDescriptors.Count > 0 Then ' Don't ask moving our cancel option
            Select Case Utilities.ShowQuestionMessageYesNoCancel(Me, "Your test items are currently sorted. Do you want to apply your test items as sorted (items will be renumbered before applying)?")
                Case DialogResult.Yes : ReorderSorterBeforeClosing()
                Case DialogResult.No
                Case DialogResult.Cancel : e.Cancel = True : Exit Sub
            End Select
        End If

        ' Save the column order and width
        SaveGridColumnPositions()

        'Save the last window state
        RadFormWorkspace.MyPositionSize.DesignEditorLocationSize.WindowState = CInt(Me.WindowState)

        ' The window state stored just above is read back by Load, which turns Minimized into
        ' Normal.
        ScalingUtilities.SaveFormLocationSize(RadFormWorkspace.MyPositionSize.DesignEditorLocationSize, Me)

    End Sub

    ''' <summary>
    ''' Sets Fill mode and a minimum width for every column, then either best-fits (when nothing is
    ''' saved) or applies each saved entry's visibility, width and position by column name.
    ''' </summary>
    Public Sub LoadGridColumnPositionsAndWidths()

        RadGridView1.AutoSizeColumnsMode = GridViewAutoSizeColumnsMode.Fill
        For i As Integer = 0 To RadGridView1.Columns.Count - 1
            ' The minimum of 40 goes through CounterScaleInterfaceValue before it is applied.
            RadGridView1.Columns(i).MinWidth = ScalingUtilities.CounterScaleInterfaceValue(40)
        Next

        ' With no saved layout, only the cells on screen are measured for the best fit.
        If RadFormWorkspace.AppSettings.MyGridColumns.DesignEdit.Count = 0 Then
            RadGridView1.BestFitColumns(BestFitColumnMode.DisplayedCells)
        Else
            ' rearrange columns and set column width
            RadGridView1.BestFitColumns(BestFitColumnMode.AllCells)
            ' Every column is set to size on all cells before the saved widths are applied.
            For i As Integer = 0 To RadGridView1.Columns.Count - 1
                RadGridView1.Columns(i).AutoSizeMode = BestFitColumnMode.AllCells
            Next

            Dim colInfoCollection As TCollection(Of GridColumnInfo) = RadFormWorkspace.AppSettings.MyGridColumns.DesignEdit
            Dim colInfo As GridColumnInfo = Nothing
            For Each colInfo In colInfoCollection
                ' A saved entry whose index is past the current column count is skipped entirely.
                If colInfo.ColumnIndex < RadGridView1.Columns.Count Then
                    For i As Integer = 0 To RadGridView1.Columns.Count - 1
                        Dim dataCol As GridViewDataColumn = RadGridView1.Columns(i)
                        ' Only the first column with a matching name is handled, because every
                        ' branch below ends with Exit For.
                        If dataCol.Name = colInfo.Name Then
                            dataCol.IsVisible = colInfo.IsVisible
                            ' A saved width of zero keeps the best-fit width.
                            If colInfo.Width <> 0 Then
                                dataCol.Width = colInfo.Width
                            End If
                            ' A column is moved only when its Index is not -1 and differs from the
                            ' saved index; entries are saved in grid order, so applying them in
                            ' sequence rebuilds the saved order.
                            If dataCol.Index <> -1 Then
                                If dataCol.Index <> colInfo.ColumnIndex Then
                                    RadGridView1.Columns.Move(dataCol.Index, colInfo.ColumnIndex)
                                    Exit For
                                Else
                                    Exit For
                                End If
                            Else
                                Exit For
                            End If

                        End If
                    Next
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Saves name, index, visibility and width for every column that is not permanently hidden, and
    ''' replaces the stored layout with this new list.
    ''' </summary>
    Public Sub SaveGridColumnPositions()

        Dim colInfoCollection As New TCollection(Of GridColumnInfo)
        Dim colInfo As GridColumnInfo = Nothing
        For Each col As GridViewDataColumn In RadGridView1.Columns
            If Not IsColPermanentlyNotVisible(col.Name) Then
                colInfo = New GridColumnInfo
                colInfo.ColumnIndex = col.Index
                colInfo.Name = col.Name
                colInfo.IsVisible = col.IsVisible
                ' The width is multiplied by the counter-scale factor and rounded by CInt; for
                ' example, a width of 300 with a factor of 0.5 is stored as 150.
                colInfo.Width = CInt(col.Width * MyGlobalVariables.CurrentInterfaceCounterScaleFactor)
                colInfoCollection.Add(colInfo)
            End If
        Next

        ' Save settings to RadFormWorkspace
        RadFormWorkspace.AppSettings.MyGridColumns.DesignEdit = colInfoCollection
        ' Stored beside the layout so the constructor can read it back on the next open.
        RadFormWorkspace.AppSettings.MyGridColumns.DesignEditHideEmpty = m_isHideEmptyColumns

    End Sub

    ''' <summary>
    ''' Only Hide Empty leaves m_isHideEmptyColumns True; Show All and Specify both clear it.
    ''' </summary>
    Private Sub RadMenuItemShowAll_Click(sender As Object, e As EventArgs) Handles RadMenuItemShowAll.Click
        ShowAllColumns()
        m_isHideEmptyColumns = False
    End Sub

    Private Sub RadMenuItemHideEmpty_Click(sender As Object, e As EventArgs) Handles RadMenuItemHideEmpty.Click
        HideEmptyColumns()
        m_isHideEmptyColumns = True
    End Sub

    Private Sub RadMenuItemSpecify_Click(sender As Object, e As EventArgs) Handles RadMenuItemSpecify.Click
        ColumnSelection()
        m_isHideEmptyColumns = False
    End Sub

    ''' <summary>
    ''' The Finally block resets the wait cursor even if setting a column's visibility throws.
    ''' </summary>
    Private Sub ShowAllColumns()
        Me.UseWaitCursor = True
        Try
            For Each col As GridViewColumn In RadGridView1.Columns
                ' Make sure we only change permanently visible cols
                If Not IsColPermanentlyNotVisible(col.Name) Then
                    col.IsVisible = True
                End If
            Next
        Finally
            Me.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Checks each column again: empty columns are hidden and columns that hold data are shown, so
    ''' columns hidden earlier reappear once they have data.
    ''' </summary>
    Private Sub HideEmptyColumns()
        Me.UseWaitCursor = True
        Try
            For Each col As GridViewColumn In RadGridView1.Columns
                ' Make sure we only change permanently visible cols
                If Not IsColPermanentlyNotVisible(col.Name) Then
                    If Not ColumnHasData(col.Name) Then
                        col.IsVisible = False
                    Else
                        col.IsVisible = True
                    End If
                End If
            Next
        Finally
            Me.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' A column counts as having data if any grid row has a value whose text is neither empty nor
    ''' "------". The function returns False when no row qualifies, including when the grid has no
    ''' rows.
    ''' </summary>
    Private Function ColumnHasData(ByVal columnName As String) As Boolean
        For Each row As GridViewDataRowInfo In RadGridView1.Rows
            If row.Cells(columnName).Value IsNot Nothing Then
                If row.Cells(columnName).Value.ToString <> String.Empty AndAlso row.Cells(columnName).Value.ToString <> "------" Then
                    Return True
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Builds the list from the current visibility and applies the edited list only when the dialog
    ''' returns OK.
    ''' </summary>
    Private Sub ColumnSelection()
        Dim colInfoCollection As TCollection(Of GridColumnInfo) = GetColumns()

        Using frmColumns As New FormSelectColumns(colInfoCollection)
            frmColumns.ShowDialog()
            If frmColumns.DialogResult = DialogResult.OK Then
                UpdateColumns(frmColumns.ColumnInfoCollection)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Only header text and visibility are recorded, so UpdateColumns has to find columns again by
    ''' header text.
    ''' </summary>
    Private Function GetColumns() As TCollection(Of GridColumnInfo)
        Dim colInfoCollection As New TCollection(Of GridColumnInfo)
        Dim colInfo As GridColumnInfo = Nothing
        For Each col As GridViewColumn In RadGridView1.Columns
            ' Make sure we only show permanently visible cols
            If Not IsColPermanentlyNotVisible(col.Name) Then
                colInfo = New GridColumnInfo
                colInfo.HeaderText = col.HeaderText
                colInfo.IsVisible = col.IsVisible
                colInfoCollection.Add(colInfo)
            End If
        Next
        Return colInfoCollection
    End Function

    ''' <summary>
    ''' Matching is by header text, so every column with the same header takes the same visibility,
    ''' and entries with no matching header change nothing.
    ''' </summary>
    Private Sub UpdateColumns(ByVal colInfoCollection As TCollection(Of GridColumnInfo))
        Dim colInfo As GridColumnInfo = Nothing
        For Each colInfo In colInfoCollection
            For i As Integer = 0 To RadGridView1.Columns.Count - 1
                Dim col As GridViewColumn = RadGridView1.Columns(i)
                If col.HeaderText = colInfo.HeaderText Then
                    col.IsVisible = colInfo.IsVisible
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Names these six columns as always excluded from show, hide, the column list and the saved
    ''' layout; any other name gets the implicit False.
    ''' </summary>
    Private Function IsColPermanentlyNotVisible(ByVal columnName As String) As Boolean
        Select Case columnName
            Case "columnIsQuestion", "columnOriginalItemIndex", "columnIsNumberingRestart", "columnTypeCount", "columnIndex", "columnHasKeepTogether"
                Return True
        End Select
    End Function

    ''' <summary>
    ''' Every key tip is cancelled as it is about to show, so none appear on the ribbon.
    ''' </summary>
    Private Sub RadRibbonBar1_KeyTipShowing(sender As Object, e As ComponentModel.CancelEventArgs) Handles RadRibbonBar1.KeyTipShowing
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Loads the scaled ribbon images, then attaches screen tips to the ribbon buttons.
    ''' </summary>
    Private Sub PrepareRibbonBar()

        ScaledImages.GetRibbonBarScaledImages(RadRibbonBar1)
        AddScreenTipsAndShortcuts()

    End Sub

    ''' <summary>
    ''' Each button gets its own screen tip element, and each is formatted by PrepareRadScreenTip
    ''' with the form font.
    ''' </summary>
    Private Sub AddScreenTipsAndShortcuts()

        Dim myScreenTip As RadOffice2007ScreenTipElement = Nothing

        ' Clear Filters
        myScreenTip = New RadOffice2007ScreenTipElement
        myScreenTip.CaptionLabel.Text = "Clear Filters"
        myScreenTip.MainTextLabel.Text = "Clear all the filters currently set on columns."
        PrepareRadScreenTip(myScreenTip, Me.Font)
        RadButtonElementClearFilters.ScreenTip = myScreenTip

        ' Clear Sorting
        myScreenTip = New RadOffice2007ScreenTipElement
        myScreenTip.CaptionLabel.Text = "Clear Sorting"
        myScreenTip.MainTextLabel.Text = "Clear all the current sorting on columns."
        PrepareRadScreenTip(myScreenTip, Me.Font)
        RadButtonElementClearSorting.ScreenTip = myScreenTip

        ' Custom Activation
        myScreenTip = New RadOffice2007ScreenTipElement
        myScreenTip.CaptionLabel.Text = "Custom Activation"
        myScreenTip.MainTextLabel.Text = "Specify a set number or percentage of items to activate."
        PrepareRadScreenTip(myScreenTip, Me.Font)
        RadButtonElementCustomActivation.ScreenTip = myScreenTip

        ' Columns
        myScreenTip = New RadOffice2007ScreenTipElement
        myScreenTip.CaptionLabel.Text = "Column Selection"
        myScreenTip.MainTextLabel.Text = "Select which columns to show in the design layout grid."
        PrepareRadScreenTip(myScreenTip, Me.Font)
        ' On the Columns drop-down the tip goes on its ActionButton, not on the drop-down element
        ' itself.
        RadDropDownButtonElementColumns.ActionButton.ScreenTip = myScreenTip

        ' Randomize
        myScreenTip = New RadOffice2007ScreenTipElement
        myScreenTip.CaptionLabel.Text = "Randomize"
        myScreenTip.MainTextLabel.Text = "Randomize items based on visibility or selection."
        PrepareRadScreenTip(myScreenTip, Me.Font)
        RadButtonElementRandomize.ScreenTip = myScreenTip

        ' Renumber
        myScreenTip = New RadOffice2007ScreenTipElement
        myScreenTip.CaptionLabel.Text = "Renumber"
        myScreenTip.MainTextLabel.Text = "Reorder the item indexes and question numbers."
        PrepareRadScreenTip(myScreenTip, Me.Font)
        RadButtonElementRenumber.ScreenTip = myScreenTip

        ' Fill Up
        myScreenTip = New RadOffice2007ScreenTipElement
        myScreenTip.CaptionLabel.Text = "Fill Up"
        myScreenTip.MainTextLabel.Text = "Continue a selected value to all selected cells above the selected value."
        PrepareRadScreenTip(myScreenTip, Me.Font)
        RadButtonElementFillUp.ScreenTip = myScreenTip

        ' Fill Down
        myScreenTip = New RadOffice2007ScreenTipElement
        myScreenTip.CaptionLabel.Text = "Fill Down"
        myScreenTip.MainTextLabel.Text = "Continue a selected value to all selected cells below the selected value."
        PrepareRadScreenTip(myScreenTip, Me.Font)
        RadButtonElementFillDown.ScreenTip = myScreenTip

        ' Move Up
        myScreenTip = New RadOffice2007ScreenTipElement
        myScreenTip.CaptionLabel.Text = "Move Up"
        myScreenTip.MainTextLabel.Text = "Move the selected item(s) up one position in the item order."
        PrepareRadScreenTip(myScreenTip, Me.Font)
        RadButtonElementMoveUp.ScreenTip = myScreenTip

        ' Move Down
        myScreenTip = New RadOffice2007ScreenTipElement
        myScreenTip.CaptionLabel.Text = "Move Down"
        myScreenTip.MainTextLabel.Text = "Move the selected item(s) down one position in the item order."
        PrepareRadScreenTip(myScreenTip, Me.Font)
        RadButtonElementMoveDown.ScreenTip = myScreenTip

        ' Cut Row(s)
        myScreenTip = New RadOffice2007ScreenTipElement
        myScreenTip.CaptionLabel.Text = "Cut Row(s)"
        myScreenTip.MainTextLabel.Text = "Cut the selected item rows and place them on the item clipboard for insertion to another location."
        PrepareRadScreenTip(myScreenTip, Me.Font)
        RadButtonElementCutRows.ScreenTip = myScreenTip

        ' Copy Row(s)
        myScreenTip = New RadOffice2007ScreenTipElement
        myScreenTip.CaptionLabel.Text = "Copy Row(s)"
        myScreenTip.MainTextLabel.Text = "Copy the selected item rows and place them on the item clipboard for insertion to another location."
        PrepareRadScreenTip(myScreenTip, Me.Font)
        RadButtonElementCopyRows.ScreenTip = myScreenTip

        ' Insert Row(s)
        myScreenTip = New RadOffice2007ScreenTipElement
        myScreenTip.CaptionLabel.Text = "Insert Row(s)"
        myScreenTip.MainTextLabel.Text = "Insert item rows that are currently on the item clipboard below the selected position on the grid."
        PrepareRadScreenTip(myScreenTip, Me.Font)
        RadButtonElementInsertRows.ScreenTip = myScreenTip

        ' Delete Row(s)
        myScreenTip = New RadOffice2007ScreenTipElement
        myScreenTip.CaptionLabel.Text = "Delete Row(s)"
        myScreenTip.MainTextLabel.Text = "Delete the selected item rows from the collection."
        PrepareRadScreenTip(myScreenTip, Me.Font)
        RadButtonElementDeleteRows.ScreenTip = myScreenTip

        ' Undo
        myScreenTip = New RadOffice2007ScreenTipElement
        myScreenTip.CaptionLabel.Text = "Undo"
        myScreenTip.MainTextLabel.Text = "Undo the last change to the item collection. Applies to randomize, move, fill, and edit changes."
        PrepareRadScreenTip(myScreenTip, Me.Font)
        RadButtonElementUndo.ScreenTip = myScreenTip

        ' Redo
        myScreenTip = New RadOffice2007ScreenTipElement
        myScreenTip.CaptionLabel.Text = "Redo"
        myScreenTip.MainTextLabel.Text = "Redo the last reversed change to the item collection."
        PrepareRadScreenTip(myScreenTip, Me.Font)
        RadButtonElementRedo.ScreenTip = myScreenTip

    End Sub

    Private Sub RadRibbonBar1_ScreenTipNeeded(sender As Object, e As ScreenTipNeededEventArgs) Handles RadRibbonBar1.ScreenTipNeeded

    End Sub

    ''' <summary>
    ''' Sets the bottom width of the third child of every ribbon group to zero; CType throws if that
    ''' child is not a BorderPrimitive, and GetChildAt(2) needs at least three children.
    ''' </summary>
    Private Sub RemoveRibbonGroupBorders()
        For Each tab1 As RibbonTab In RadRibbonBar1.CommandTabs
            For Each item As RadItem In tab1.Items
                If TypeOf item Is RadRibbonBarGroup Then
                    Dim group1 As RadRibbonBarGroup = CType(item, RadRibbonBarGroup)
                    CType(group1.GetChildAt(2), BorderPrimitive).BottomWidth = 0
                End If
            Next
        Next
    End Sub

#End Region

End Class
