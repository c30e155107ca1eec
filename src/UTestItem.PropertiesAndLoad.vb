' Holds the test item control's identifying values and display fonts and colours, builds a docking
' layout whose windows cannot float, be dragged, show context menus or open the quick navigator,
' and loads reference fields from a TestItem. The constructor sets m_isLoading, and the Load
' handler clears it only at the end; ToolWindow1_Resize writes the splitter ratio back to
' RadFormWorkspace.MyPositionSize.TestItemLocationSize only after that. PreLoad reads the same
' stored ratio and hidden flag, and the auto-hide handlers keep the flag current. SetValues turns
' a TestItem's reference fields into the m_current* values before the references are loaded and
' shown. Many Overridable members here do nothing or return Nothing, and subclasses may override
' them.
Option Strict On
Option Explicit On

Imports System.Windows.Forms
Imports System.Drawing.Text
Imports Telerik.WinControls
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking

Partial Public Class UTestItem
    Inherits UserControl


    ''' <summary>
    ''' A plain pass-through to _currentTextControl with no checks, so it may hold Nothing.
    ''' </summary>
    Friend Property CurrentTextControl() As Control
        Get
            Return _currentTextControl
        End Get
        Set(value As Control)
            _currentTextControl = value
        End Set
    End Property

    Friend Property Index() As Integer
        Get
            Return _index
        End Get
        Set(ByVal Value As Integer)
            _index = Value
        End Set
    End Property

    ''' <summary>
    ''' Key, Kind and ItemName start as an empty string rather than Nothing, so reading them before
    ''' assignment gives "".
    ''' </summary>
    Dim _key As String = String.Empty
    Friend Property Key() As String
        Get
            Return _key
        End Get
        Set(ByVal Value As String)
            _key = Value
        End Set
    End Property

    Dim _kind As String = String.Empty
    Friend Property Kind() As String
        Get
            Return _kind
        End Get
        Set(ByVal Value As String)
            _kind = Value
        End Set
    End Property

    Dim _itemName As String = String.Empty
    Friend Property ItemName() As String
        Get
            Return _itemName
        End Get
        Set(ByVal Value As String)
            _itemName = Value
        End Set
    End Property

    Friend Property QuestionNumber As String
        Get
            Return _questionNumber
        End Get
        Set(value As String)
            _questionNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Only a stored flag: setting it raises no event and changes nothing on screen.
    ''' </summary>
    Friend Property IsChanged() As Boolean
        Get
            Return _isChanged
        End Get
        Set(ByVal value As Boolean)
            _isChanged = value
        End Set
    End Property


    ''' <summary>
    ''' Each of these four setters only stores the value; no control is restyled when one is
    ''' assigned.
    ''' </summary>
    Public Property TextFont As Font
        Get
            Return _textFont
        End Get
        Set(ByVal value As Font)
            _textFont = value
        End Set
    End Property

    Public Property TextColor As Color
        Get
            Return _textColor
        End Get
        Set(ByVal value As Color)
            _textColor = value
        End Set
    End Property

    Public Property ElementFont As Font
        Get
            Return _elementFont
        End Get
        Set(ByVal value As Font)
            _elementFont = value
        End Set
    End Property

    Public Property ElementColor As Color
        Get
            Return _elementColor
        End Get
        Set(ByVal value As Color)
            _elementColor = value
        End Set
    End Property

    'Constructor
    Friend Sub New()
        ' Both flags are set before InitializeComponent, so anything raised while the designer
        ' code builds the controls sees the control as still loading.
        BlockChangeEvent = True
        m_isLoading = True

        InitializeComponent()

        'set the default font
        Dim objSystemFont = System.Drawing.SystemFonts.MessageBoxFont
        ' The font is rebuilt from the message box font's name, size and style, not assigned as
        ' the shared system font object.
        Me.Font = New Font(objSystemFont.Name, objSystemFont.Size, objSystemFont.Style)

        RadTextBoxNotes.RightToLeft = RichTextUtilities.BooleanToRtl(IsRightToLeft)

        For Each item As DockWindow In RadDockItem.DockWindows
            ' Not on this flags value clears only the Floating bit, so each dock window keeps
            ' every other dock state it was allowed.
            item.AllowedDockState = Not AllowedDockState.Floating
        Next

        ' The heading size of 16 goes through ScalingUtilities.CounterScaleInterfaceValue, and the
        ' title keeps the system font's name and style.
        Dim newHeadingFontSize As Single = ScalingUtilities.CounterScaleInterfaceValue(16)
        RadLabelItemTitle.Font = New Font(objSystemFont.Name, newHeadingFontSize, objSystemFont.Style)

        ' RootElement_RadPropertyChanging cancels any padding change on the dock's root element.
        AddHandler RadDockItem.RootElement.RadPropertyChanging, AddressOf RootElement_RadPropertyChanging

        'Disable drag & drop and window docking
        Dim dragService As DragDropService = RadDockItem.GetService(Of DragDropService)()
        ' service_Starting cancels every drag start, so windows can neither be moved nor redocked
        ' by dragging.
        AddHandler dragService.Starting, AddressOf service_Starting

        'Disable the right-click menu 
        Dim menuService As ContextMenuService = RadDockItem.GetService(Of ContextMenuService)()
        ' menuService_ContextMenuDisplaying cancels every display, so the dock's right-click menu
        ' never opens.
        AddHandler menuService.ContextMenuDisplaying, AddressOf menuService_ContextMenuDisplaying

        'Need to associate picture table controls with tag text
        TableLayoutPanelTags.BackColor = RadPanelBase.BackColor

        ' Set the scaled images
        ScaledImages.GetContextMenuStripScaledImages(ContextMenuStripBasic)

        ' Do not allow quick navigator
        RadDockItem.QuickNavigatorSettings.Enabled = False
        ' The setting and the command are both removed, so the navigator can be reached neither
        ' through the settings nor through the command.
        RadDockItem.CommandManager.UnregisterCommand("DisplayQuickNavigator")

    End Sub

    Public Overridable Sub PreLoad()

        ' The same factor is used for width and height; at a factor of 1.5 the base panel is
        ' scaled to 150% in both directions.
        Dim sizeF As New SizeF(Convert.ToSingle(CurrentInterfaceScaleFactor), Convert.ToSingle(CurrentInterfaceScaleFactor))
        RadPanelBase.Scale(sizeF)

        'Set Dock Item locations and scaling
        Dim splitterRatio As Single = RadFormWorkspace.MyPositionSize.TestItemLocationSize.SplitterRatio4
        DocumentContainerItem.SizeInfo.SizeMode = SplitPanelSizeMode.Relative
        ' Only the width part of the relative ratio carries the saved splitter value, for example
        ' 0.3; ToolWindow1_Resize saves this same width back.
        DocumentContainerItem.SizeInfo.RelativeRatio = New System.Drawing.SizeF(splitterRatio, 0)

        ' Restores the references window as auto-hidden or docked, following the flag kept by the
        ' auto-hide handlers.
        If RadFormWorkspace.MyPositionSize.TestItemLocationSize.IsHidden = True Then
            ToolWindowItemReferences.DockState = DockState.AutoHide
        Else
            ToolWindowItemReferences.DockState = DockState.Docked
        End If

        ' The 360 offset is scaled too: at a factor of 1.5 the panel's left edge sits at 540
        ' pixels.
        RadPanelForceHorizontalScroll.Left = Convert.ToInt32(360 * CurrentInterfaceScaleFactor)

    End Sub

    ''' <summary>
    ''' Empty here; a subclass may override it.
    ''' </summary>
    Public Overridable Sub PostLoad()
    End Sub

    Private Sub UTestItem_Load(sender As Object, e As EventArgs) Handles Me.Load

        'Set size of components on form
        Dim strip As DockTabStrip = RadDockItem.GetDefaultDocumentTabStrip(False)
        ' Removes the padding from the default document strip's content area and collapses that
        ' area.
        CType(strip.TabStripElement.ContentArea, RadPageViewContentAreaElement).Padding = New Padding(0)
        CType(strip.TabStripElement.ContentArea, RadPageViewContentAreaElement).Visibility = ElementVisibility.Collapsed

        'removes the border from the tool window
        CType(ToolTabStripItemReferences.GetChildAt(0).GetChildAt(1), BorderPrimitive).LeftWidth = 0
        CType(ToolTabStripItemReferences.GetChildAt(0).GetChildAt(1), BorderPrimitive).TopWidth = 0
        CType(ToolTabStripItemReferences.GetChildAt(0).GetChildAt(1), BorderPrimitive).BottomWidth = 0

        ' Each hosted text box of the drop-down lists gets a new strip with no items in place of
        ' its default menu; only the notes box gets ContextMenuStripBasic.
        CType(RadDropDownListLevel.DropDownListElement.TextBox.TextBoxItem, RadHostItem).HostedControl.ContextMenuStrip = New ContextMenuStrip
        CType(RadDropDownListCategory.DropDownListElement.TextBox.TextBoxItem, RadHostItem).HostedControl.ContextMenuStrip = New ContextMenuStrip
        CType(RadDropDownListGroup.DropDownListElement.TextBox.TextBoxItem, RadHostItem).HostedControl.ContextMenuStrip = New ContextMenuStrip
        CType(RadDropDownListObjective.DropDownListElement.TextBox.TextBoxItem, RadHostItem).HostedControl.ContextMenuStrip = New ContextMenuStrip
        CType(RadDropDownListStandard.DropDownListElement.TextBox.TextBoxItem, RadHostItem).HostedControl.ContextMenuStrip = New ContextMenuStrip
        CType(RadDropDownListTag1.DropDownListElement.TextBox.TextBoxItem, RadHostItem).HostedControl.ContextMenuStrip = New ContextMenuStrip
        CType(RadDropDownListTag2.DropDownListElement.TextBox.TextBoxItem, RadHostItem).HostedControl.ContextMenuStrip = New ContextMenuStrip
        CType(RadDropDownListTag3.DropDownListElement.TextBox.TextBoxItem, RadHostItem).HostedControl.ContextMenuStrip = New ContextMenuStrip
        CType(RadTextBoxNotes.TextBoxElement.TextBoxItem, RadHostItem).HostedControl.ContextMenuStrip = ContextMenuStripBasic

        'Set flag to know if we are finished loading the Control
        m_isLoading = False

    End Sub

    ''' <summary>
    ''' Cancels every dock context menu request (registered in the constructor).
    ''' </summary>
    Private Sub menuService_ContextMenuDisplaying(ByVal sender As Object, ByVal e As ContextMenuDisplayingEventArgs)
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Cancels every drag operation start (registered in the constructor).
    ''' </summary>
    Private Sub service_Starting(ByVal sender As Object, ByVal e As StateServiceStartingEventArgs)
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' The auto-hide popup is always cancelled. If it was for the references window, that window is
    ''' docked instead and the stored hidden flag is cleared, so PreLoad docks it next time too.
    ''' </summary>
    Private Sub RadDockItem_AutoHideWindowDisplaying(sender As Object, e As AutoHideWindowDisplayingEventArgs) Handles RadDockItem.AutoHideWindowDisplaying
        e.Cancel = True

        Dim newWindow As String = e.NewWindow.Name

        If newWindow = ToolWindowItemReferences.Name Then
            ToolWindowItemReferences.DockState = DockState.Docked
            RadFormWorkspace.MyPositionSize.TestItemLocationSize.IsHidden = False

        End If

    End Sub

    ''' <summary>
    ''' Records the hidden state so PreLoad restores the references window as auto-hidden next time.
    ''' </summary>
    Private Sub RadDockItem_AutoHideWindowHiding(sender As Object, e As DockWindowCancelEventArgs) Handles RadDockItem.AutoHideWindowHiding
        RadFormWorkspace.MyPositionSize.TestItemLocationSize.IsHidden = True
    End Sub

    ''' <summary>
    ''' Supplies a document or tool strip to match the requested dock type. It zeroes the strip's
    ''' content padding and collapses the split panel's fill element.
    ''' </summary>
    Private Sub RadDockItem_DockTabStripNeeded(sender As Object, e As DockTabStripNeededEventArgs) Handles RadDockItem.DockTabStripNeeded
        Dim strip As DockTabStrip

        If e.DockType = DockType.Document Then
            strip = New DocumentTabStrip()
        Else
            strip = New ToolTabStrip()
        End If
        'have to change first pageStripAndContentContainer padding in the collapsible item content area
        CType(strip.TabStripElement.ContentArea, RadPageViewContentAreaElement).Padding = New Padding(0)

        e.Strip = strip
        RadDockItem.SplitPanelElement.Fill.Visibility = ElementVisibility.Collapsed
    End Sub

    Private Sub RootElement_RadPropertyChanging(sender As Object, args As RadPropertyChangingEventArgs)
        Dim RootElement As RootRadElement = DirectCast(sender, RootRadElement)
        ' Only padding changes are cancelled; every other property change on the root element goes
        ' through.
        If (args.Property Is RadElement.PaddingProperty) Then
            args.Cancel = True
        End If
    End Sub

    Private Sub ToolWindow1_Resize(sender As Object, e As EventArgs) Handles ToolWindowItemReferences.Resize

        'Save the Dock Item locations and scaling
        If m_isLoading = True Then
            ' Skips the save while loading, so resizes during construction and layout don't
            ' overwrite the stored ratio before PreLoad has applied it.
            Exit Sub
        End If

        RadFormWorkspace.MyPositionSize.TestItemLocationSize.SplitterRatio4 = DocumentContainerItem.SizeInfo.RelativeRatio.Width

    End Sub

    ''' <summary>
    ''' Repeats the constructor's colour assignment so the tag table matches the base panel's
    ''' current back colour.
    ''' </summary>
    Friend Sub RefreshColors()

        'Need to associate picture table controls with tag text
        TableLayoutPanelTags.BackColor = RadPanelBase.BackColor

    End Sub

    ''' <summary>
    ''' GetCurrentReferences runs first and fills the m_current* fields, then LoadReferences and
    ''' ShowSelectedReferences run; the notes text is set last.
    ''' </summary>
    Friend Overridable Sub SetValues(ByVal objDataItem As TestItem)

        'get the current references fields
        GetCurrentReferences(objDataItem)
        LoadReferences()
        ShowSelectedReferences()
        RadTextBoxNotes.Text = objDataItem.Notes

    End Sub

    ''' <summary>
    ''' This and the following Overridable subs are empty here, so calling them on the base control
    ''' has no effect.
    ''' </summary>
    Friend Overridable Sub ResetAfterFontChange(ByVal objDataItem As TestItem)

    End Sub

    Friend Overridable Sub SetTabIndexes()
    End Sub

    Friend Overridable Sub Close()
    End Sub

    Friend Overridable Sub SetFocus()
    End Sub

    Friend Overridable Sub LoadSpellchecker()
    End Sub

    Friend Overridable Sub UpdateUserDictionary()
    End Sub

    ''' <summary>
    ''' The base version returns Nothing, so callers must check for Nothing before enumerating.
    ''' </summary>
    Friend Overridable Function GetAllTextBoxes() As MyCollections.TCollection(Of MyAytRichTextBox)
        Return Nothing
    End Function

    Friend Overridable Sub Search(searchValue As String)
    End Sub

    Friend Overridable Sub ChangeFontSize(fontSize As Single)
    End Sub

    Private Sub GetCurrentReferences(ByVal objDataItem As TestItem)

        ' A field that is Nothing, empty or only whitespace is stored as this placeholder.
        Const NOTAPPLICABLE As String = "------"

        ' Only Level and Category are stored trimmed. The other fields are trimmed just for the
        ' blank test: "  Unit 1 " becomes "Unit 1" as a Level but stays "  Unit 1 " as a Group.
        If objDataItem.Level IsNot Nothing Then
            If objDataItem.Level.Trim = String.Empty Then
                m_currentLevel = NOTAPPLICABLE
            Else
                m_currentLevel = objDataItem.Level.Trim()
            End If
        Else
            m_currentLevel = NOTAPPLICABLE
        End If
        If objDataItem.Category IsNot Nothing Then
            If objDataItem.Category.Trim = String.Empty Then
                m_currentCategory = NOTAPPLICABLE
            Else
                m_currentCategory = objDataItem.Category.Trim
            End If
        Else
            m_currentCategory = NOTAPPLICABLE
        End If
        If objDataItem.Group IsNot Nothing Then
            If objDataItem.Group.Trim = String.Empty Then
                m_currentGroup = NOTAPPLICABLE
            Else
                m_currentGroup = objDataItem.Group
            End If
        Else
            m_currentGroup = NOTAPPLICABLE
        End If
        If objDataItem.Objective IsNot Nothing Then
            If objDataItem.Objective.Trim = String.Empty Then
                m_currentObjective = NOTAPPLICABLE
            Else
                m_currentObjective = objDataItem.Objective
            End If
        Else
            m_currentObjective = NOTAPPLICABLE
        End If
        If objDataItem.Standard IsNot Nothing Then
            If objDataItem.Standard.Trim = String.Empty Then
                m_currentStandard = NOTAPPLICABLE
            Else
                m_currentStandard = objDataItem.Standard
            End If
        Else
            m_currentStandard = NOTAPPLICABLE
        End If
        If objDataItem.Tag IsNot Nothing Then
            If objDataItem.Tag.Trim = String.Empty Then
                m_currentTag1 = NOTAPPLICABLE
            Else
                m_currentTag1 = objDataItem.Tag
            End If
        Else
            m_currentTag1 = NOTAPPLICABLE
        End If
        If objDataItem.Tag2 IsNot Nothing Then
            If objDataItem.Tag2.Trim = String.Empty Then
                m_currentTag2 = NOTAPPLICABLE
            Else
                m_currentTag2 = objDataItem.Tag2
            End If
        Else
            m_currentTag2 = NOTAPPLICABLE
        End If
        If objDataItem.Tag3 IsNot Nothing Then
            If objDataItem.Tag3.Trim = String.Empty Then
                m_currentTag3 = NOTAPPLICABLE
            Else
                m_currentTag3 = objDataItem.Tag3
            End If
        Else
            m_currentTag3 = NOTAPPLICABLE

        End If

        ' The match is exact and case-sensitive under the default binary compare. Any other value,
        ' including Nothing or "needs review", falls to Case Else and becomes Complete.
        Select Case objDataItem.Status
            Case "Complete"
                m_currentStatus = StatusOptions.Complete
            Case "Needs Review"
                m_currentStatus = StatusOptions.NeedsReview
            Case "Under Construction"
                m_currentStatus = StatusOptions.UnderConstruction
            Case Else
                m_currentStatus = StatusOptions.Complete
        End Select

    End Sub

End Class
