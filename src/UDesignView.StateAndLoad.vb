Imports Telerik.WinControls
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Data
Imports Telerik.WinControls.UI.Docking
Imports ZallaLor.RalleFen.EventArguments
Imports System.ComponentModel

Partial Public Class UDesignView
    Inherits UserControl

#Region "Declarations"

    Private WithEvents splitter1 As SplitterElement
    Private WithEvents splitter2 As SplitterElement
    Private WithEvents splitPanel1 As SplitPanel
    ''' <summary>
    ''' This starts true so that events raised while the control is being built and loaded are
    ''' treated as loading.
    ''' </summary>
    Private m_isLoading As Boolean = True
    Dim m_selectedRowIndexes As New List(Of Int32)
    Dim m_shadowGrid As New ShadowGrid
    Dim m_currentFindWhat As String = String.Empty
    Private m_isNewTextBox As Boolean = True
    Dim m_changeAllItem As New ChangeAllItem
    Dim m_spellCheckLocation As Point = New Point
    Dim m_currentLevel As String = String.Empty
    Dim m_currentCategory As String = String.Empty
    Dim m_currentGroup As String = String.Empty
    Dim m_currentObjective As String = String.Empty
    Dim m_currentStandard As String = String.Empty
    Dim m_currentTag1 As String = String.Empty
    Dim m_currentTag2 As String = String.Empty
    Dim m_currentTag3 As String = String.Empty
    Dim m_isInitialDropDown As Boolean = True

#Region "Version and Serial Number"

    ''' <summary>
    ''' A new test starts at version 1, not 0.
    ''' </summary>
    Private _testVersion As Integer = 1
    Public Property CurrentTestVersion As Integer
        Get
            Return _testVersion
        End Get
        Set(ByVal value As Integer)
            _testVersion = value
        End Set
    End Property

    Private _testSerialNumber As String = String.Empty
    Public Property CurrentTestSerialNumber As String
        Get
            Return _testSerialNumber
        End Get
        Set(ByVal value As String)
            _testSerialNumber = value
        End Set
    End Property

#End Region

#Region "Test Variables"

    Private _testItems As New TestItemCollection
    Friend Property TestItems As TestItemCollection
        Get
            Return _testItems
        End Get
        Set(ByVal value As TestItemCollection)
            _testItems = value
        End Set
    End Property

    Public Property CurrentUTestItem As UTestItem
        Get
            Return _currentUTestItem
        End Get
        Set(ByVal value As UTestItem)
            _currentUTestItem = value
        End Set
    End Property

    Public Property CurrentDataItemIndex As Integer
        Get
            Return _currentDataItemIndex
        End Get
        Set(ByVal value As Integer)
            _currentDataItemIndex = value
        End Set
    End Property

    Public Property DocumentMustRedraw As Boolean
        Get
            Return _documentMustRedraw
        End Get
        Set(ByVal value As Boolean)
            _documentMustRedraw = value
        End Set
    End Property

    Public Property AnswerSheetMustRedraw As Boolean
        Get
            Return _answerSheetMustRedraw
        End Get
        Set(ByVal value As Boolean)
            _answerSheetMustRedraw = value
        End Set
    End Property

    Public Property SolutionMustRedraw As Boolean
        Get
            Return _solutionMustRedraw
        End Get
        Set(ByVal value As Boolean)
            _solutionMustRedraw = value
        End Set
    End Property

    Public Property BlockAddUndo As Boolean
        Get
            Return _blockAddUndo
        End Get
        Set(ByVal value As Boolean)
            _blockAddUndo = value
        End Set
    End Property

    Private _undoRedo As New UndoRedo
    Public Property UndoRedo As UndoRedo
        Get
            Return _undoRedo
        End Get
        Set(ByVal value As UndoRedo)
            _undoRedo = value
        End Set
    End Property

    Public Property TotalMarks As Decimal
        Get
            Return _totalMarks
        End Get
        Set(ByVal value As Decimal)
            _totalMarks = value
        End Set
    End Property

    Public Property NumberOfItems As Integer
        Get
            Return _numberOfItems
        End Get
        Set(ByVal value As Integer)
            _numberOfItems = value
        End Set
    End Property

    Public Property NumberOfQuestions As Integer
        Get
            Return _numberOfQuestions
        End Get
        Set(value As Integer)
            _numberOfQuestions = value
        End Set
    End Property

#End Region

#Region "Legacy Kludgerisms"

    Private _legacyDocumentFontsAndColors As New LegacySolutionPropertiesV3
    Public ReadOnly Property LegacyDocumentFontsAndColors As LegacySolutionPropertiesV3
        Get
            Return _legacyDocumentFontsAndColors
        End Get
    End Property

    Private _legacyAnswerSheetFontsAndColors As New LegacyAnswerSheetPropertiesV3
    Public ReadOnly Property LegacyAnswerSheetFontsAndColors As LegacyAnswerSheetPropertiesV3
        Get
            Return _legacyAnswerSheetFontsAndColors
        End Get
    End Property

#End Region

#End Region

#Region "Constructor"

    Public Sub New()

        ' Change font to user's current system font
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Dim myFont As System.Drawing.Font = System.Drawing.SystemFonts.MessageBoxFont
        ' The system message box font's name and style are kept, but the size is fixed at 9 so
        ' that layout does not depend on the user's font size.
        Me.Font = New System.Drawing.Font(myFont.Name, 9, myFont.Style)
        ' m_isLoading is cleared only while the saved column positions are applied, so the
        ' CollectionChanging handler attached just before sees that work as not loading.
        m_isLoading = False

        AddHandler RadGridView1.Columns.CollectionChanging, AddressOf RadGridView1_ColumnsCollectionChanging
        ' Load grid column positions from saved settings.
        LoadGridColumnPositions()
        ' Loading is switched back on here and stays on until the first TimerEndLoad tick, not
        ' until the end of the constructor or Load.
        m_isLoading = True
        ' CollectionChanged is attached only after the saved positions are applied, so that
        ' restore never raises it.
        AddHandler RadGridView1.Columns.CollectionChanged, AddressOf RadGridView1_ColumnsCollectionChanged

        ' Restrict the allowed dock states of all dock windows.
        For Each dw As DockWindow In RadDock1.DockWindows
            ' The bitwise Not clears only the Floating flag, so every other dock state stays
            ' allowed and no tool window can be torn off.
            dw.AllowedDockState = Not AllowedDockState.Floating
        Next

        ' Very important to set font on the grid, else it will revert on resize of 
        ' app to a font that is non-scalable.  Also, set max scale factor in 
        ' User control properties to 1.25.
        Me.RadGridView1.Font = New Font(myFont.Name, 9, myFont.Style)

        'I have disabled the 'Show row find' button on the grid, but by default it is active and switched on with ctrl+alt+f. We need to keep search enabled, but disable ctrl+alt+f as this re-introduces the button. Code below disables this

        RadGridView1.MasterView.TableSearchRow.ShowCloseButton = False
        ' With this off, Escape no longer closes the search row, so searching stays available
        ' after the find shortcut.
        RadGridView1.MasterView.TableSearchRow.CloseOnEscape = False

        ' When a RadGridView search is performed, if only one result is found the grid will automatically select and perform an action on the first matched value.
        ' This obfuscates other search results that have been found but not selected.
        RadGridView1.MasterView.TableSearchRow.AutomaticallySelectFirstResult = False

        ' Set column types.
        RadGridView1.Columns("columnItemIndex").DataType = GetType(Int32)

        With RadGridView1.MasterTemplate
            ' The grid's built-in context menus are turned off for cells and for both headers.
            .AllowCellContextMenu = False
            .AllowColumnHeaderContextMenu = False
            .AllowRowHeaderContextMenu = False
        End With

        ' Disable drag/drop of tabpage handles from tabstrip to tabstrip. //
        ' Get drag/drop service to prevent tab/autohide pin drag.
        Dim dragService As DragDropService = RadDock1.GetService(Of DragDropService)()

        ' If clicked on it make sure nothing happens.
        AddHandler dragService.Starting, AddressOf service_Starting

        ' Scale the command bar imagery.
        ScaledImages.GetCommandBarScaledImages(RadCommandBarItems)
        AddCommandBarItemsScreenTipsAndShortcuts()

        ' Scale the navigation imagery.
        GetNavBarScaledImages()
        AddNavigationScreenTipsAndShortcuts()

        ScaledImages.GetCommandBarScaledImages(RadCommandBarDesignLayout)
        AddCommandBarDesignLayoutScreenTipsAndShortcuts()

        ' Set default item grid to disabled.
        CommandBarDropDownButtonColumns.Enabled = False

        ' This prevents access to tab and shift-tab
        Me.Dock = DockStyle.Fill
        RadDock1.TabStop = False
        DocumentContainerItemDisplay.TabStop = False
        ToolWindowItems.TabStop = False
        ToolWindowDesign.TabStop = False
        RadCommandBarDesignLayout.TabStop = False
        RadCommandBarItems.TabStop = False
        RadTreeViewItems.TabStop = False
        ' The quick navigator is disabled here, and its Ctrl+Tab command is unregistered below, so
        ' keyboard switching between dock windows is blocked both ways.
        RadDock1.QuickNavigatorSettings.Enabled = False

        ' Disable ctrl+tab command 
        RadDock1.CommandManager.UnregisterCommand("DisplayQuickNavigator")

        ' Disable standard context menu.
        Dim menuService As ContextMenuService = RadDock1.GetService(Of ContextMenuService)()
        AddHandler menuService.ContextMenuDisplaying, AddressOf menuService_ContextMenuDisplaying

        ' Get splitters for panel 1
        splitPanel1 = RadDock1.SplitPanels(0)
        ' This assumes the dock has at least one split panel and that its container has a
        ' splitter; otherwise the indexing throws at construction.
        splitter1 = splitPanel1.SplitContainer.Splitters(0)
        splitter1.CaptureOnMouseDown = True
        ' This indexes the dock's own splitter list, not the panel's, and needs at least two
        ' splitters to exist.
        splitter2 = RadDock1.Splitters(1)

    End Sub

#End Region

#Region "Form Events"

    Private Sub UDesignView_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        Me.DocumentContainerItemDisplay.SizeInfo.SizeMode = SplitPanelSizeMode.Relative
        Me.ToolWindowItems.TabStrip.SizeInfo.SizeMode = SplitPanelSizeMode.Relative
        Me.ToolWindowDesign.TabStrip.SizeInfo.SizeMode = SplitPanelSizeMode.Relative

        Dim radio1 As Single = My.Forms.RadFormWorkspace.MyPositionSize.DesignViewLocationSize.SplitterRatio1
        ' Only the width ratio comes from the saved settings. The height part is 0, so the
        ' vertical size is not set by a relative ratio.
        Me.ToolWindowItems.TabStrip.SizeInfo.RelativeRatio = New SizeF(radio1, 0F)

        Dim radio3 As Single = My.Forms.RadFormWorkspace.MyPositionSize.DesignViewLocationSize.SplitterRatio3
        Me.ToolWindowDesign.TabStrip.SizeInfo.RelativeRatio = New SizeF(radio3, 0F)

        LoadTreeItems()
        UpdateNavigationState()

        ' The saved location is stored unscaled and is multiplied by the current interface scale
        ' factor, then converted to Int32. For example, a Left of 100 at a factor of 1.25 gives
        ' 125.
        Dim spellX As Int32 = My.Forms.RadFormWorkspace.MyPositionSize.DesignViewSpellCheckLocationSize.Left * MyGlobalVariables.CurrentInterfaceScaleFactor
        Dim spellY As Int32 = My.Forms.RadFormWorkspace.MyPositionSize.DesignViewSpellCheckLocationSize.Top * MyGlobalVariables.CurrentInterfaceScaleFactor
        m_spellCheckLocation = New Point(spellX, spellY)

        Me.RadTreeViewItems.TreeViewElement.BorderWidth = 0
        Dim m_tsdp As DockTabStrip = RadDock1.GetDefaultDocumentTabStrip(False)

        ' Remove padding on stripped document //
        m_tsdp.TabStripElement.ContentArea.Padding = New Padding(0)

        ' Remove the element that draws the border around the document content area
        Dim cae As RadPageViewContentAreaElement = DirectCast(DocumentTabStripItemDisplay.GetChildAt(0).GetChildAt(2).GetChildAt(1), RadPageViewContentAreaElement)
        cae.Visibility = ElementVisibility.Collapsed

        ' Historically the following processsing occurred before this point. This actually required a call to OnSetModeUnchanged()
        ' before setting the m_isLoading flag.  
        ' After significant testing and breaking of program logic, this flag must remain true until end load.
        TimerEndLoad.Enabled = True

    End Sub

    Private Sub TimerEndLoad_Tick(sender As Object, e As EventArgs) Handles TimerEndLoad.Tick
        ' The timer is disabled first so that the tick runs only once per load.
        TimerEndLoad.Enabled = False
        ' Historically, flag m_isLoading was then set after form load to true to prevent events from firing during processing. If this flag is set,
        ' then the design changed event fires immediately if one of the processed events in OnSetModeUnchanged() toggled one of the redraw switches.
        ' As a result, unnecessary pdf writing was occurring on entry and exit of design view.
        ' NOTE: starting Your Tests will still force the reading and writing of PDF and RAM files to ensure correctness!!!
        m_isLoading = False
    End Sub

#End Region

#Region "Regeneration of Data, Documents and Movement"

    ''' <summary>
    ''' These are all of the toggles to redraw the document, answer sheet and solution.
    ''' </summary>
    Public Sub ToggleRedrawSwitches()
        DocumentMustRedraw = True
        AnswerSheetMustRedraw = True
        SolutionMustRedraw = True
        ' The event is raised only after all three flags are set, so handlers see every redraw
        ' flag true.
        RaiseEvent OnDesignChanged(Me, New MyEventArgs())
    End Sub

    ''' <summary>
    ''' This sets the same flags as ToggleRedrawSwitches but raises no OnDesignChanged, for callers
    ''' that must not trigger a redraw notice.
    ''' </summary>
    Public Sub ToggleRedrawSwitchesNoEvent()
        DocumentMustRedraw = True
        AnswerSheetMustRedraw = True
        SolutionMustRedraw = True
    End Sub

    ''' <summary>
    ''' Any exception from these steps still propagates, but only after the Finally block has
    ''' restored the cursors.
    ''' </summary>
    Public Sub UpdateTestData()
        Try
            UseWaitCursor = True
            UpdateInfo()
            UpdateItemGuids()
            UpdateItemTypeCounts()
            UpdateItemReferences()
            RadResetGridView()
            ResetQuestionNumbers()
            AcquireReferences()
        Finally
            UseWaitCursor = False
            ' The grid's own cursor is reset as well as UseWaitCursor, so the grid is not left
            ' showing a wait cursor after the update.
            Me.RadGridView1.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

End Class
