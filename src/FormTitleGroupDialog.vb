' Runs a dialog in which the user edits a TitleGroupProperties object in a Telerik property grid
' and sees a live preview painted into PictureBox1. Load binds the grid to MyTitleGroupProperties
' and calls Build. Every committed property change, edited image, applied option set and finished
' resize calls Build again. Build lays out MyTitleGroup from the properties plus TestFileName,
' TestVersion and SerialNumber, then DrawDisplay paints it. IsDocument picks which of two default
' property sets in the workspace settings SaveOptions writes and LoadOptions reads, so callers
' should set these public properties before the form loads.
Imports System.ComponentModel

Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Public Class FormTitleGroupDialog
    Private m_allowColorSelectorScaling As Boolean
    ''' <summary>
    ''' Holds the context menu captured in ContextMenuOpening so that Menu_DropDownOpening can hide
    ''' its entries; it stays Nothing when the menu is not a PropertyGridDefaultContextMenu.
    ''' </summary>
    Private m_dropDownMenu As Telerik.WinControls.UI.PropertyGridDefaultContextMenu

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' The form font must be set before PreparePropertyGrid, because that method builds the
        ' grid font from this font's name and style.
        Dim myFont As Font = SystemFonts.MessageBoxFont
        Font = New Font(myFont.Name, 9, myFont.Style)
        PreparePropertyGrid()
        ScaledImages.GetCommandBarScaledImages(RadCommandBarOptions)
        AddCommandBarScreenTipsAndShortcuts()
        ' Restores the save-on-close toggle from the stored setting; FormClosing writes this
        ' setting back only when the dialog closes with OK.
        CommandBarToggleButtonSaveOnClose.CheckState = My.Forms.RadFormWorkspace.AppSettings.MySaveOptionsOnClose.SaveTitleGroupOptionsOnClose
    End Sub
    ''' <summary>
    ''' Passed to Build on every rebuild, so a value set after Load shows only at the next rebuild.
    ''' </summary>
    Private _testFileName As String = String.Empty
    Public Property TestFileName() As String
        Get
            Return _testFileName
        End Get

        Set(ByVal value As String)
            _testFileName = value
        End Set
    End Property


    ''' <summary>
    ''' Defaults to "1" and, like the file name and serial number, goes straight into the preview
    ''' layout.
    ''' </summary>
    Private _testVersion As String = "1"
    Public Property TestVersion() As String
        Get
            Return _testVersion
        End Get

        Set(ByVal value As String)
            _testVersion = value
        End Set
    End Property

    Private _serialNumber As String = String.Empty
    Public Property SerialNumber() As String
        Get
            Return _serialNumber
        End Get

        Set(ByVal value As String)
            _serialNumber = value
        End Set
    End Property


    ''' <summary>
    ''' True selects the document defaults and False the answer sheet defaults in both LoadOptions
    ''' and SaveOptions.
    ''' </summary>
    Private _isDocument As Boolean

    Public Property IsDocument() As Boolean
        Get
            Return _isDocument
        End Get

        Set(ByVal value As Boolean)
            _isDocument = value
        End Set
    End Property

    ''' <summary>
    ''' Layout and drawing object that Build rebuilds from MyTitleGroupProperties each time it runs.
    ''' </summary>
    Private _myTitleGroup As New TitleGroup

    Public Property MyTitleGroup() As TitleGroup
        Get
            Return _myTitleGroup
        End Get

        Set(ByVal value As TitleGroup)
            _myTitleGroup = value
        End Set
    End Property

    ''' <summary>
    ''' The object the grid edits. LoadOptions swaps it for a clone of the stored defaults, so a
    ''' reference a caller took before "Apply Options" will not see later edits.
    ''' </summary>
    Private _myTitleGroupProperties As New TitleGroupProperties
    Public Property MyTitleGroupProperties() As TitleGroupProperties
        Get
            Return _myTitleGroupProperties
        End Get

        Set(ByVal value As TitleGroupProperties)
            _myTitleGroupProperties = value
        End Set
    End Property

    ''' <summary>
    ''' Expansion and ordering act on the grid's items, which exist only once SelectedObject is set,
    ''' so they come after the binding; Build runs last to draw the first preview.
    ''' </summary>
    Private Sub FormTitleGroupDialogLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ScalingUtilities.AdjustFormLocationSizeForScreen(My.Forms.RadFormWorkspace.MyPositionSize.TitleGroupLocationSize, Me)
        RadPropertyGrid1.SelectedObject = Me.MyTitleGroupProperties
        Utilities.ApplyPropertyExpansion(My.Forms.RadFormWorkspace.AppSettings.MyPropertyGridExpansion.TitleGroupPropertyExpansion, RadPropertyGrid1)
        Utilities.OrderPropertyGridItems(RadPropertyGrid1)
        Me.Build()
    End Sub


    ''' <summary>
    ''' The size and location are saved on every close. Expansion state, the toggle and the default
    ''' options are saved only for OK, so Cancel leaves the settings as they were.
    ''' </summary>
    Private Sub FormTitleGroupDialog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ScalingUtilities.SaveFormLocationSize(My.Forms.RadFormWorkspace.MyPositionSize.TitleGroupLocationSize, Me)
        If DialogResult = Windows.Forms.DialogResult.OK Then
            Utilities.SavePropertyExpansion(My.Forms.RadFormWorkspace.AppSettings.MyPropertyGridExpansion.TitleGroupPropertyExpansion, RadPropertyGrid1)
            My.Forms.RadFormWorkspace.AppSettings.MySaveOptionsOnClose.SaveTitleGroupOptionsOnClose = CommandBarToggleButtonSaveOnClose.CheckState
            If CommandBarToggleButtonSaveOnClose.CheckState Then
                SaveOptions()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each button gets its own new screen tip element, so no two buttons share an instance.
    ''' </summary>
    Private Sub AddCommandBarScreenTipsAndShortcuts()
        Dim screenTip As RadOffice2007ScreenTipElement = Nothing

        screenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        screenTip.CaptionLabel.Text = "Collapse All"
        screenTip.MainTextLabel.Text = "Collapse all the options."
        CommandBarButtonCollapseAll.ScreenTip = screenTip

        screenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        screenTip.CaptionLabel.Text = "Expand All"
        screenTip.MainTextLabel.Text = "Expand all the options."
        CommandBarButtonExpandAll.ScreenTip = screenTip


        screenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        screenTip.CaptionLabel.Text = "Save Options"
        screenTip.MainTextLabel.Text = "Save the current option settings as the default settings."
        CommandBarButtonSaveOptions.ScreenTip = screenTip

        screenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        screenTip.CaptionLabel.Text = "Apply Options"
        screenTip.MainTextLabel.Text = "Load the currently saved options."
        CommandBarButtonApplyOptions.ScreenTip = screenTip


        screenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        screenTip.CaptionLabel.Text = "Save Options on Close"
        screenTip.MainTextLabel.Text = "If toggled on and the OK button is clicked to close this dialog, the current option settings are automatically saved as the default settings."
        CommandBarToggleButtonSaveOnClose.ScreenTip = screenTip
    End Sub
    ''' <summary>
    ''' Shows tips after 400 ms and formats any Office 2007 style tip with the form's font; other
    ''' tip types are left as they are.
    ''' </summary>
    Private Sub RadCommandBar1_ScreenTipNeeded(ByVal sender As Object, ByVal e As ScreenTipNeededEventArgs) _
        Handles RadCommandBarOptions.ScreenTipNeeded
        e.Delay = 400
        Dim screenTip = TryCast(e.Item.ScreenTip, RadOffice2007ScreenTipElement)
        If screenTip IsNot Nothing Then
            screenTip.PrepareRadScreenTip(Font)
        End If
    End Sub

    Private Sub CommandBarButtonCollapseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
       Handles CommandBarButtonCollapseAll.Click
        RadPropertyGrid1.CollapseAllGridItems()
    End Sub

    Private Sub CommandBarButtonExpandAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CommandBarButtonExpandAll.Click
        RadPropertyGrid1.ExpandAllGridItems()
    End Sub

    Private Sub CommandBarButtonSaveOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles CommandBarButtonSaveOptions.Click
        SaveOptions()
    End Sub

    Private Sub CommandBarButtonApplyOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles CommandBarButtonApplyOptions.Click
        LoadOptions()
    End Sub

    ''' <summary>
    ''' The icon is chosen from NewValue, the state being entered, so it already matches the toggle
    ''' when the change completes.
    ''' </summary>
    Private Sub CommandBarToggleButtonSaveOnClose_ToggleStateChanging(ByVal sender As Object, ByVal args As UI.StateChangingEventArgs) _
    Handles CommandBarToggleButtonSaveOnClose.ToggleStateChanging

        If args.NewValue = Telerik.WinControls.Enumerations.ToggleState.On Then
            CommandBarToggleButtonSaveOnClose.Image = ScaledImages.GetScaledImage("FieldYesNo", 16)
        Else
            CommandBarToggleButtonSaveOnClose.Image = ScaledImages.GetScaledImage("FieldYesNoEmpty", 16)
        End If
    End Sub

    ''' <summary>
    ''' The grid font is 9.75 pt with the form's font name and style; items are grouped by category
    ''' and sorted ascending.
    ''' </summary>
    Private Sub PreparePropertyGrid()
        RadPropertyGrid1.Font = New Font(Font.Name, 9.75, Font.Style)
        RadPropertyGrid1.ItemHeight = 27
        RadPropertyGrid1.PropertySort = PropertySort.Categorized
        RadPropertyGrid1.SortOrder = SortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Stores the result of GetClonedImage rather than the editor's own image and rebuilds the
    ''' preview. EndEdit runs even when no image came back, so the editor always closes.
    ''' </summary>
    Private Sub UpdateAfterImageChange(sender As Object, e As EventArguments.ImageEditedEventArgs)
        If e.MyImage IsNot Nothing Then
            MyTitleGroupProperties.MyImage = ImageUtilities.GetClonedImage(e.MyImage)
            Build()
        End If
        RadPropertyGrid1.EndEdit()
    End Sub

    ''' <summary>
    ''' Commits the text editor's value by ending the edit.
    ''' </summary>
    Private Sub UpdateAfterPropertyChange(sender As Object, e As EventArguments.PropertyUpdateEventArgs)
        RadPropertyGrid1.EndEdit()
    End Sub
    ''' <summary>
    ''' "Font" and "Color" are substring matches, while "MyPicture" and "InstructionsText" must
    ''' match exactly. A name holding both substrings, such as "FontColor", first gets the font
    ''' editor, which the color editor then replaces because it is assigned later.
    ''' </summary>
    Private Sub RadPropertyGrid1_EditorRequired(ByVal sender As System.Object,
        ByVal e As Telerik.WinControls.UI.PropertyGridEditorRequiredEventArgs) Handles RadPropertyGrid1.EditorRequired

        If e.Item.Name.Contains("Font") Then
            Dim myFontEditor As New CustomFontEditor()
            e.Editor = myFontEditor
        End If

        If e.Item.Name.Contains("Color") Then
            Dim colorEditor As CustomColorEditor = New CustomColorEditor()
            Dim myColorValueProvider As PropertyGridItem = DirectCast(e.Item, PropertyGridItem)
            colorEditor.PropertyItem = myColorValueProvider
            e.Editor = colorEditor
        End If

        If e.Item.Name.Equals("MyPicture") Then
            Dim myImageEditor As New CustomImageEditor
            ' The image editor starts from a clone of the current image, and the properties change
            ' only through UpdateAfterImageChange.
            myImageEditor.MyImage = ImageUtilities.GetClonedImage(Me.MyTitleGroupProperties.MyImage)
            myImageEditor.IsEditedFor = "header"
            AddHandler myImageEditor.OnImageEdited, AddressOf UpdateAfterImageChange
            e.Editor = myImageEditor
        End If
        If e.Item.Name.Equals("InstructionsText") Then
            Dim myTextEditor As New CustomTextEditor()
            AddHandler myTextEditor.OnPropertyUpdate, AddressOf UpdateAfterPropertyChange
            e.Editor = myTextEditor
        End If

    End Sub
    Private Sub RadPropertyGrid1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadPropertyGrid1.ValueChanged
        If TypeOf sender Is PropertyGridDropDownListEditor Then
            ' the IsDirty property is set to true when the value changed event has been fired so we should call End Edit to ensure that the property becomes dirty only after the change
            RadPropertyGrid1.EndEdit()
        End If
    End Sub

    ''' <summary>
    ''' Any committed value change redraws the preview.
    ''' </summary>
    Private Sub RadPropertyGrid1_PropertyValueChanged(ByVal sender As System.Object, _
        ByVal e As Telerik.WinControls.UI.PropertyGridItemValueChangedEventArgs) Handles RadPropertyGrid1.PropertyValueChanged
        Build()
    End Sub
    Private Sub RadPropertyGrid1_ToolTipTextNeeded(ByVal sender As System.Object, _
        ByVal e As Telerik.WinControls.ToolTipTextNeededEventArgs) Handles RadPropertyGrid1.ToolTipTextNeeded
        ' Only item elements carry a PropertyGridItem whose Description becomes the tooltip; other
        ' senders get no text.
        Dim element As PropertyGridItemElement = TryCast(sender, PropertyGridItemElement)
        If element IsNot Nothing Then
            Dim item As PropertyGridItem = TryCast(element.Data, PropertyGridItem)
            e.ToolTipText = item.Description
        End If
    End Sub

    Private Sub RadPropertyGrid1_ContextMenuOpening(ByVal sender As System.Object, _
        ByVal e As Telerik.WinControls.UI.PropertyGridContextMenuOpeningEventArgs) Handles RadPropertyGrid1.ContextMenuOpening
        ' The handler is removed before it is added, so it stays attached at most once however
        ' often the menu opens.
        m_dropDownMenu = TryCast(e.Menu, PropertyGridDefaultContextMenu)
        RemoveHandler e.Menu.DropDownOpening, AddressOf Menu_DropDownOpening
        AddHandler e.Menu.DropDownOpening, AddressOf Menu_DropDownOpening
    End Sub
    Private Sub Menu_DropDownOpening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Collapses the entries at indices 1 to 7 and the sort entry, so entry 0 and any entry
        ' past index 7 stay visible.
        If m_dropDownMenu IsNot Nothing Then
            m_dropDownMenu.Items(1).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
            m_dropDownMenu.Items(2).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
            m_dropDownMenu.Items(3).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
            m_dropDownMenu.Items(4).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
            m_dropDownMenu.Items(5).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
            m_dropDownMenu.Items(6).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
            m_dropDownMenu.Items(7).Visibility = Telerik.WinControls.ElementVisibility.Collapsed
            m_dropDownMenu.SortMenuItem.Visibility = Telerik.WinControls.ElementVisibility.Collapsed 'sort
        End If
    End Sub
    Private Sub RadPropertyGrid1_EditorInitialized(ByVal sender As System.Object, _
        ByVal e As Telerik.WinControls.UI.PropertyGridItemEditorInitializedEventArgs) Handles RadPropertyGrid1.EditorInitialized

    End Sub

    ''' <summary>
    ''' The layout width is 20 pixels less than the picture box width; for example, a 600-pixel box
    ''' gives a 580-pixel layout. The preview counts as one page, and DrawDisplay then paints the
    ''' result.
    ''' </summary>
    Private Sub Build()
        MyTitleGroup.Build(0, 0, PictureBox1.Width - 20, MyTitleGroupProperties, TestFileName, TestVersion, SerialNumber)
        MyTitleGroup.InsertTotalPageCount(1)
        DrawDisplay()
    End Sub

    ''' <summary>
    ''' Each call builds a new 32-bit bitmap the size of the picture box and clears it to white, so
    ''' the preview always matches the box's current size.
    ''' </summary>
    Private Sub DrawDisplay()
        Dim myGraphics As System.Drawing.Graphics
        Dim myStringFormat As New System.Drawing.StringFormat
        PictureBox1.Image = New System.Drawing.Bitmap(PictureBox1.Width, PictureBox1.Height, System.Drawing.Imaging.PixelFormat.Format32bppRgb)
        myGraphics = System.Drawing.Graphics.FromImage(PictureBox1.Image)
        myGraphics.Clear(System.Drawing.Color.White)
        myGraphics.CompositingQuality = Drawing2D.CompositingQuality.Default
        myGraphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        myGraphics.InterpolationMode = Drawing2D.InterpolationMode.Bilinear
        myGraphics.PixelOffsetMode = Drawing2D.PixelOffsetMode.Default
        myGraphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        myGraphics.TextContrast = 4
        myStringFormat = StringFormat.GenericDefault
        ' Draws the group as page 1 with an offset of -10,-10 onto the new bitmap.
        MyTitleGroup.Draw(myGraphics, 1, -10, -10, myStringFormat, True)
        If myGraphics IsNot Nothing Then myGraphics.Dispose()
        If myStringFormat IsNot Nothing Then myStringFormat.Dispose()
    End Sub
    ''' <summary>
    ''' Replaces the edited properties with a clone of the stored defaults for the current mode.
    ''' </summary>
    Private Sub LoadOptions()
        If IsDocument Then
            MyTitleGroupProperties = DirectCast(My.Forms.RadFormWorkspace.AppSettings.MyDesignProperties.DefaultDocumentTitleGroupProperties.Clone, TitleGroupProperties)
        Else
            MyTitleGroupProperties = DirectCast(My.Forms.RadFormWorkspace.AppSettings.MyDesignProperties.DefaultAnswerSheetTitleGroupProperties.Clone, TitleGroupProperties)
        End If
        ' The grid must be rebound because it still points at the replaced object; without this,
        ' edits would go to the old object.
        RadPropertyGrid1.SelectedObject = Me.MyTitleGroupProperties
        Build()

    End Sub

    ''' <summary>
    ''' Stores a clone rather than the live object the grid edits, so later edits in the dialog do
    ''' not change the saved defaults.
    ''' </summary>
    Private Sub SaveOptions()
        If IsDocument Then
            My.Forms.RadFormWorkspace.AppSettings.MyDesignProperties.DefaultDocumentTitleGroupProperties = DirectCast(MyTitleGroupProperties.Clone, TitleGroupProperties)
        Else
            My.Forms.RadFormWorkspace.AppSettings.MyDesignProperties.DefaultAnswerSheetTitleGroupProperties = DirectCast(MyTitleGroupProperties.Clone, TitleGroupProperties)
        End If
    End Sub


    ''' <summary>
    ''' The layout width depends on the picture box width, so the preview is rebuilt once when a
    ''' resize ends rather than on every step of the drag.
    ''' </summary>
    Private Sub FormTitleGroupDialog_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        Build()
    End Sub

End Class
