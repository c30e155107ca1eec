' Lets the user browse a folder of image files as thumbnails, pick or paste one picture, and
' resize it before use. The path runs Load → Timer1 tick → GetNewClipartWithThumbnails, which
' fills ListViewClipart and stores each full path in the item's Tag. Selecting an item runs
' SelectImage, which decodes the file or renders a metafile and hands the result to ProcessImage.
' ProcessImage stores a normalized copy in OriginalImage, a size-capped copy in
' ModifiedOriginalImage, and a display copy in PictureBoxPreview. The resize, cut, copy, paste and
' delete commands all change these three together, then call EnableDisableButtonElements so the
' buttons and menu items match the preview.
Option Explicit On
Option Strict On
Imports System.IO
Imports Telerik.WinControls
Imports Telerik.WinControls.Layouts
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.UI

Namespace DesignElements
''' <summary>
''' Holds its state in the three image properties and in the scratch fields below. The shared
''' scratch fields mean SelectImage, PasteImage and the metafile loaders must not overlap. Each of
''' them sets a field and then disposes and clears it in its own Finally.
''' </summary>
Public Class FormPictureEditor
    'These are used when loading images from files.
    Private m_myImage As Image = Nothing
    ''' <summary>
    ''' Render target inside ProcessMetaFileImage. It is disposed in that function's Finally, after
    ''' a clone has been taken for the return value.
    ''' </summary>
    Private m_myBitmap As Bitmap = Nothing
    ''' <summary>
    ''' Metafile being loaded by the two GetMetaFile... functions. Each of them disposes and clears
    ''' it in its Finally.
    ''' </summary>
    Private m_myMetaFile As Imaging.Metafile = Nothing
    ''' <summary>
    ''' Assigned in the Load handler. GetThumbnailImage and GetMetaFileThumbnailImageFromFile pass
    ''' it to Image.GetThumbnailImage, so they expect Load to have run first. The Timer1 tick that
    ''' triggers thumbnail loading only starts from Load.
    ''' </summary>
    Private m_dummyCallBack As Image.GetThumbnailImageAbort   'Used to create thumbnail images.
    ''' <summary>
    ''' Largest width or height, measured with resolution, that ProcessImage allows for
    ''' ModifiedOriginalImage. It is 800 until Load copies the saved setting, which is clamped to
    ''' 2000. The Options dialog can replace it with any nonzero value.
    ''' </summary>
    Private m_defaultImageSize As Integer = 800
    Private m_myCommandBarButton As CommandBarButton = Nothing
    Private _originalImage As Image
    Private _modifiedOriginalImage As Image
    Private _imageFileName As String = String.Empty

    ''' <summary>
    ''' Resolution-normalized copy of the loaded or pasted image. Increase, decrease and edit-size
    ''' all scale from this copy, so repeated resizes never compound the loss of an earlier resize.
    ''' </summary>
    Public Property OriginalImage() As Image
        Get
            Return _originalImage
        End Get
        Set(ByVal value As Image)
            _originalImage = value
        End Set
    End Property

    ''' <summary>
    ''' The image at its currently chosen size. The preview is always built from it,
    ''' EnableDisableButtonElements reads its display size, and DeleteImage sets it to Nothing.
    ''' </summary>
    Public Property ModifiedOriginalImage() As Image
        Get
            Return _modifiedOriginalImage
        End Get
        Set(ByVal value As Image)
            _modifiedOriginalImage = value
        End Set
    End Property

    ''' <summary>
    ''' Bare file name of the selected picture, or "Pasted from Clipboard" after a paste. It changes
    ''' only after ProcessImage returns, so a failed load keeps the previous name.
    ''' </summary>
    Public Property ImageFileName() As String
        Get
            Return _imageFileName
        End Get
        Set(ByVal value As String)
            _imageFileName = value
        End Set
    End Property
    ''' <summary>
    ''' PrepareRibbonBar walks the ribbon tabs and groups created by InitializeComponent. It must
    ''' therefore come after that call.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any intialization after the InitializeComponent() call.
        Dim myshellFont = System.Drawing.SystemFonts.MessageBoxFont
        ' Takes the family and style of the system message-box font but fixes the size at 9
        ' points. This keeps the form's text consistent whatever font the designer assigned.
        Me.Font = New Font(myshellFont.Name, 9, myshellFont.Style)
        RadRibbonBar1.Font = New Font(myshellFont.Name, 9, myshellFont.Style)

        PrepareRibbonBar()
    End Sub

    ''' <summary>
    ''' Runs before the form first shows. It restores size and splitter, attaches screen tips and
    ''' shortcuts, creates the thumbnail callback, and starts Timer1. It also shows a preview when a
    ''' caller set OriginalImage before showing the form. That preview is drawn from
    ''' ModifiedOriginalImage, so both properties must be set together.
    ''' </summary>
    Private Sub FormPictureEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        'Initialize some controls.
        ScalingUtilities.AdjustFormLocationSizeForScreen(RadFormWorkspace.MyPositionSize.PictureEditorLocationSize, Me)
        ' FormClosing saves this ratio, so the splitter reopens where the user left it. Only the
        ' width component of the relative ratio is used; height is left at zero.
        Dim sf As Single = RadFormWorkspace.MyPositionSize.PictureEditorLocationSize.SplitterRatio2
        SplitPanel1.SizeInfo.RelativeRatio = New SizeF(sf, 0F)
        AddScreenTipsAndShortcuts()

        'Load the default clipart folder with thumbnails.
        'Must use a callback during GetThumbnailImage.
        m_dummyCallBack = New Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback)
        Timer1.Enabled = True    'Use this to load the thumbnails to allow the form to show before lengthy processing.

        ' The test is on OriginalImage, but the preview comes from ModifiedOriginalImage.
        ' GetEditorPreviewImage therefore receives whatever the caller stored there.
        If OriginalImage IsNot Nothing Then
            PictureBoxPreview.Image = ImageUtilities.GetEditorPreviewImage(ModifiedOriginalImage)
        End If

        'Make sure the default import size is within limit. This can't be done in My.Settings because min/max values can't be set.
        If RadFormWorkspace.AppSettings.MyPictureEditorSettings.DefaultImageImportSize > 2000 Then _
            RadFormWorkspace.AppSettings.MyPictureEditorSettings.DefaultImageImportSize = 2000
        ' After the clamp, a stored setting of 3500 is written back as 2000. m_defaultImageSize
        ' therefore starts at no more than 2000, though no lower bound is applied here.
        m_defaultImageSize = RadFormWorkspace.AppSettings.MyPictureEditorSettings.DefaultImageImportSize
    End Sub

    ''' <summary>
    ''' Reevaluates the buttons every time the form regains focus. Clipboard contents can change
    ''' while another window is active, which changes whether Paste should be enabled.
    ''' </summary>
    Private Sub FormPictureEditor_Activated(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Activated
        EnableDisableButtonElements()
    End Sub

    ''' <summary>
    ''' Neither this handler nor ButtonCancel_Click sets a dialog result or touches the images; both
    ''' only close. Closing still raises FormClosing, which saves geometry.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub FormPictureEditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing
        ' Saving here lets ScalingUtilities.AdjustFormLocationSizeForScreen in the next Load
        ' restore the same position and size.
        ScalingUtilities.SaveFormLocationSize(RadFormWorkspace.MyPositionSize.PictureEditorLocationSize, Me)
        'Save the splitter ratio
        RadFormWorkspace.MyPositionSize.PictureEditorLocationSize.SplitterRatio2 = SplitPanel1.SizeInfo.RelativeRatio.Width
    End Sub

    ''' <summary>
    ''' Format the ribbon bar objects.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PrepareRibbonBar()
        ' A zero width leaves the ribbon's width unconstrained while its height is capped at 90.
        RadRibbonBar1.RibbonBarElement.MaxSize = New Size(0, 90)
        Dim myGroup As RadRibbonBarGroup = Nothing
        ' Only RadRibbonBarGroup items get the 72-pixel height cap and 4-pixel left and right
        ' padding. Other tab items are left as they are.
        For Each mytab As RibbonTab In RadRibbonBar1.CommandTabs
            For Each myItem In mytab.Items
                If TypeOf myItem Is RadRibbonBarGroup Then
                    myGroup = CType(myItem, RadRibbonBarGroup)
                    myGroup.MaxSize = New Size(0, 72)
                    myGroup.Padding = New Windows.Forms.Padding(4, 0, 4, 0)
                End If
            Next
        Next
        ' Scaled images are applied before the border and caption changes. Those two helpers reach
        ' into each group's child elements by fixed index.
        ScaledImages.GetRibbonBarScaledImages(RadRibbonBar1)
        RemoveRibbonGroupBorders()
        RemoveRibbonGroupCaptions()
    End Sub

    ''' <summary>
    ''' Cancel KeyTips so that they don't appear.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RadRibbonBar1_KeyTipShowing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles RadRibbonBar1.KeyTipShowing
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Add screen tips to RadRibbonBar objects.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddScreenTipsAndShortcuts()
        ' Each button gets its own new screen-tip element. The shortcuts registered here are the
        ' keyboard route into the Click handlers. Those handlers test IsEnabled themselves, so a
        ' shortcut only acts once EnableDisableButtonElements has enabled its button.
        Dim myScreenTip As RadOffice2007ScreenTipElement = Nothing

        myScreenTip = New RadOffice2007ScreenTipElement()
        myScreenTip.CaptionLabel.Text = "Open Folder (Ctrl+O)"
        myScreenTip.MainTextLabel.Text = "Select a folder with clipart images to open in the editor."
        RadButtonElementOpen.ScreenTip = myScreenTip
        RadButtonElementOpen.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.O))

        myScreenTip = New RadOffice2007ScreenTipElement()
        myScreenTip.CaptionLabel.Text = "Refresh Folder"
        myScreenTip.MainTextLabel.Text = "Refresh the clipart folder in the event that changes were made to the image files contained within."
        RadButtonElementRefresh.ScreenTip = myScreenTip

        myScreenTip = New RadOffice2007ScreenTipElement()
        myScreenTip.CaptionLabel.Text = "Reset Folder"
        myScreenTip.MainTextLabel.Text = "Resets the clipart folder to the original default program clipart folder."
        RadButtonElementReset.ScreenTip = myScreenTip

        myScreenTip = New RadOffice2007ScreenTipElement()
        myScreenTip.CaptionLabel.Text = "Paste (Ctrl+V)"
        myScreenTip.MainTextLabel.Text = "Paste any image on the Clipboard to the editor pane."
        RadButtonElementPaste.ScreenTip = myScreenTip
        RadButtonElementPaste.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.V))

        myScreenTip = New RadOffice2007ScreenTipElement()
        myScreenTip.CaptionLabel.Text = "Copy (Ctrl+C)"
        myScreenTip.MainTextLabel.Text = "Put a copy of the current image on the Clipboard so you can paste it somewhere else."
        RadButtonElementCopy.ScreenTip = myScreenTip
        RadButtonElementCopy.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.C))

        myScreenTip = New RadOffice2007ScreenTipElement()
        myScreenTip.CaptionLabel.Text = "Cut (Ctrl+X)"
        myScreenTip.MainTextLabel.Text = "Remove the current image and put it on the Clipboard so you can paste it somewhere else."
        RadButtonElementCut.ScreenTip = myScreenTip
        RadButtonElementCut.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.X))

        myScreenTip = New RadOffice2007ScreenTipElement()
        myScreenTip.CaptionLabel.Text = "Delete (Del)"
        myScreenTip.MainTextLabel.Text = "Delete the current image."
        RadButtonElementDelete.ScreenTip = myScreenTip
        ' Keys.None as the modifier makes the Delete key act alone, with no Ctrl.
        RadButtonElementDelete.Shortcuts.Add(New RadShortcut(Keys.None, Keys.Delete))

        myScreenTip = New RadOffice2007ScreenTipElement()
        myScreenTip.CaptionLabel.Text = "Increase Size (Ctrl+Up)"
        myScreenTip.MainTextLabel.Text = "Increase the size of the image in 10% increments."
        RadButtonElementIncrease.ScreenTip = myScreenTip
        RadButtonElementIncrease.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.Up))

        myScreenTip = New RadOffice2007ScreenTipElement()
        myScreenTip.CaptionLabel.Text = "Decrease Size (Ctrl+Down)"
        myScreenTip.MainTextLabel.Text = "Decrease the size of the image in 10% increments."
        RadButtonElementDecrease.ScreenTip = myScreenTip
        RadButtonElementDecrease.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.Down))

        myScreenTip = New RadOffice2007ScreenTipElement()
        myScreenTip.CaptionLabel.Text = "Edit Size"
        myScreenTip.MainTextLabel.Text = "Edit the size of the current image."
        RadButtonElementEdit.ScreenTip = myScreenTip

        myScreenTip = New RadOffice2007ScreenTipElement()
        myScreenTip.CaptionLabel.Text = "Options"
        myScreenTip.MainTextLabel.Text = "Set the default import size option."
        RadButtonElementOptions.ScreenTip = myScreenTip
    End Sub

    ''' <summary>
    ''' Increase time between when mouse pointer stops on an element and screen tip appears.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RadRibbonBar1_ScreenTipNeeded(ByVal sender As Object, ByVal e As ScreenTipNeededEventArgs) _
        Handles RadRibbonBar1.ScreenTipNeeded
        ' Sets the hover delay to 400 ms for every tip. Only tips of the Office 2007 screen-tip
        ' type are then prepared with the form's font; other tip types pass through unchanged.
        e.Delay = 400
        Dim myScreenTipElement As RadOffice2007ScreenTipElement = TryCast(e.Item.ScreenTip, RadOffice2007ScreenTipElement)

        If myScreenTipElement IsNot Nothing Then
            myScreenTipElement.PrepareRadScreenTip(Me.Font)
        End If
    End Sub

    ''' <summary>
    ''' Remove borders in RadRibbon control in order to match menu bars.
    ''' </summary>
    ''' <remarks></remarks> 
    Private Sub RemoveRibbonGroupBorders()
        ' Assumes each group's child at index 2 is a BorderPrimitive. DirectCast throws
        ' InvalidCastException if a theme or control layout puts something else there. Setting
        ' only BottomWidth to zero removes the line under each group.
        Dim group As RadRibbonBarGroup

        For Each tab As RibbonTab In RadRibbonBar1.CommandTabs
            For Each item In tab.Items
                If TypeOf item Is RadRibbonBarGroup Then
                    group = CType(item, RadRibbonBarGroup)
                    'This removes an individual group box border.
                    DirectCast(group.GetChildAt(2), BorderPrimitive).BottomWidth = 0
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Remove captions in ribbon group so that it displays more like a toolbar.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RemoveRibbonGroupCaptions()
        ' Assumes each group's child at index 1 is an ElementWithCaptionLayoutPanel. DirectCast
        ' throws if that layout differs.
        Dim group As RadRibbonBarGroup

        For Each tab As RibbonTab In RadRibbonBar1.CommandTabs
            For Each item In tab.Items
                If TypeOf item Is RadRibbonBarGroup Then
                    group = CType(item, RadRibbonBarGroup)
                    'This removes an individual group box caption.
                    DirectCast(group.GetChildAt(1), ElementWithCaptionLayoutPanel).ShowCaption = False
                    ' ShowCaption is turned off but the panel itself stays Visible, so only the
                    ' caption text is removed.
                    DirectCast(group.GetChildAt(1), ElementWithCaptionLayoutPanel).Visibility = Telerik.WinControls.ElementVisibility.Visible
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' OpenClipartFolder writes the chosen folder to settings only when at least one thumbnail
    ''' loads from it.
    ''' </summary>
    Private Sub RadButtonElementOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButtonElementOpen.Click
        OpenClipartFolder()
    End Sub

    ''' <summary>
    ''' Reloads the folder saved in settings from scratch. Files added, removed or edited on disk
    ''' since the last load are reflected.
    ''' </summary>
    Private Sub RadButtonElementRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButtonElementRefresh.Click
        GetNewClipartWithThumbnails(RadFormWorkspace.AppSettings.MyDefaultFolders.ClipartFolder)
        EnableDisableButtonElements()
    End Sub

    ''' <summary>
    ''' Loads the original clipart folder without writing it to settings. The next Refresh or form
    ''' load goes back to the saved folder.
    ''' </summary>
    Private Sub RadButtonElementReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButtonElementReset.Click
        Dim defaultClipartFolder As String = FileUtilities.AcquireOriginalClipartFolder
        GetNewClipartWithThumbnails(defaultClipartFolder)
        EnableDisableButtonElements()
    End Sub

    ''' <summary>
    ''' This and the following Click handlers check IsEnabled themselves. Keyboard shortcuts
    ''' therefore reach the action only when EnableDisableButtonElements allowed it.
    ''' </summary>
    Private Sub RadButtonElementPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButtonElementPaste.Click
        If RadButtonElementPaste.IsEnabled = True Then
            PasteImage()
        End If
    End Sub

    Private Sub RadButtonElementCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButtonElementCut.Click
        If RadButtonElementCut.IsEnabled = True Then
            CutImage()
        End If
    End Sub

    Private Sub RadButtonElementCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButtonElementCopy.Click
        If RadButtonElementCopy.IsEnabled = True Then
            CopyImageToClipboard()
        End If
    End Sub

    Private Sub RadButtonElementDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButtonElementDelete.Click
        If RadButtonElementDelete.IsEnabled = True Then
            DeleteImage()
        End If
    End Sub

    Private Sub RadButtonElementIncrease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButtonElementIncrease.Click
        If RadButtonElementIncrease.IsEnabled = True Then
            IncreaseSize()
        End If
    End Sub

    Private Sub RadButtonElementDecrease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButtonElementDecrease.Click
        If RadButtonElementDecrease.IsEnabled = True Then
            DecreaseSize()
        End If
    End Sub

    Private Sub RadButtonElementEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButtonElementEdit.Click
        If RadButtonElementEdit.IsEnabled = True Then
            EditSize()
        End If
    End Sub

    ''' <summary>
    ''' The dialog is pre-filled from the saved picture-editor settings. A new size affects only
    ''' images processed afterwards, because the current preview is not rebuilt here.
    ''' </summary>
    Private Sub RadButtonElementOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButtonElementOptions.Click
        Using myform = New FormPictureEditorOptions

            With myform
                .NumericUpDefaultSize.Value = CDec(RadFormWorkspace.AppSettings.MyPictureEditorSettings.DefaultImageImportSize)
                .ComboBoxResolution.Text = RadFormWorkspace.AppSettings.MyPictureEditorSettings.DefaultImageResolution
                .CheckBoxApplyResToSaved.Checked = RadFormWorkspace.AppSettings.MyPictureEditorSettings.ApplyDefaultImageResolutionToSaved
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' A size of zero discards the whole OK result, so resolution and the
                    ' apply-to-saved checkbox are not stored either.
                    If .NumericUpDefaultSize.Value <> 0 Then
                        m_defaultImageSize = CInt(.NumericUpDefaultSize.Value)
                        RadFormWorkspace.AppSettings.MyPictureEditorSettings.DefaultImageImportSize = CInt(.NumericUpDefaultSize.Value)
                        RadFormWorkspace.AppSettings.MyPictureEditorSettings.DefaultImageResolution = .ComboBoxResolution.Text
                        RadFormWorkspace.AppSettings.MyPictureEditorSettings.ApplyDefaultImageResolutionToSaved = .CheckBoxApplyResToSaved.Checked
                    End If
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Enable or disable buttons and menu items depending on whether an item is selected or copied.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EnableDisableButtonElements()
        ' The cut, copy, delete and edit states depend only on whether the preview holds an image.
        ' Increase and decrease also depend on ModifiedOriginalImage's display size. For 1990x500,
        ' both are enabled. For 2000x300, increase is disabled. For 8x400, decrease is disabled.
        ' Paste is decided separately from the clipboard.
        If PictureBoxPreview.Image Is Nothing Then
            RadButtonElementDelete.IsEnabled = False
            RadButtonElementCut.IsEnabled = False
            RadButtonElementCopy.IsEnabled = False
            ContextMenuItemCopy.Enabled = False
            ContextMenuItemCut.Enabled = False
            ContextMenuItemDelete.Enabled = False
            RadButtonElementIncrease.IsEnabled = False
            RadButtonElementDecrease.IsEnabled = False
            RadButtonElementEdit.IsEnabled = False
        Else
            RadButtonElementDelete.IsEnabled = True
            RadButtonElementCut.IsEnabled = True
            RadButtonElementCopy.IsEnabled = True
            ContextMenuItemCopy.Enabled = True
            ContextMenuItemCut.Enabled = True
            ContextMenuItemDelete.Enabled = True
            RadButtonElementEdit.IsEnabled = True

            ' Relies on a non-null preview meaning ModifiedOriginalImage is also set.
            ' ProcessImage, the three resize routines and DeleteImage all change the two together.
            Dim myImageHeight As Integer = ImageUtilities.GetImageDisplayHeight(ModifiedOriginalImage)
            Dim myImageWidth As Integer = ImageUtilities.GetImageDisplayWidth(ModifiedOriginalImage)
            If myImageHeight > 10 AndAlso myImageWidth > 10 Then
                RadButtonElementDecrease.IsEnabled = True
            Else
                RadButtonElementDecrease.IsEnabled = False
            End If

            If myImageHeight < 2000 AndAlso myImageWidth < 2000 Then
                RadButtonElementIncrease.IsEnabled = True
            Else
                RadButtonElementIncrease.IsEnabled = False
            End If
        End If

        'Enable paste if the clipboard has any image available.
        If ClipboardHasImage() = True Then
            RadButtonElementPaste.IsEnabled = True
            ContextMenuItemPaste.Enabled = True
        Else
            RadButtonElementPaste.IsEnabled = False
            ContextMenuItemPaste.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens a clipart folder that can contain subfolders.
    ''' </summary>
    ''' <remarks>If successful, stores the last-opened folder name in My.Settings.</remarks>
    Private Sub OpenClipartFolder()
        ' Cancelling the folder dialog returns before the button states are refreshed. Nothing has
        ' changed in that case.
        Dim folderName As String = String.Empty
        Using myFolderBrowserDialog As New Windows.Forms.FolderBrowserDialog
            myFolderBrowserDialog.ShowNewFolderButton = False
            myFolderBrowserDialog.Description = "Select a folder with pictures."
            ' Opens the dialog at the folder currently saved in settings.
            myFolderBrowserDialog.SelectedPath = RadFormWorkspace.AppSettings.MyDefaultFolders.ClipartFolder
            If myFolderBrowserDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                folderName = myFolderBrowserDialog.SelectedPath
            Else
                Return
            End If
        End Using
        Utilities.PauseForEvents(100)
        'Opens the selected picture folder and reloads clipart.
        If Directory.Exists(folderName) Then
            If GetNewClipartWithThumbnails(folderName) = True Then
                RadFormWorkspace.AppSettings.MyDefaultFolders.ClipartFolder = folderName
            End If
        End If
        EnableDisableButtonElements()
    End Sub

    ''' <summary>Tick event for the timer. Enables the timer and ListViewClipart.SelectedItemChanged 
    ''' to provide a one-time event to activate the routine below during 
    ''' form construction. If Timer1 calls the routine directly, 
    ''' the underlying form does not appear until the interval has expired.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling first makes the tick a one-shot. The thumbnail load then starts only after
        ' Load has finished and the form can appear.
        Timer1.Enabled = False
        'Load the default clipart folder with thumbnails.
        GetNewClipartWithThumbnails(RadFormWorkspace.AppSettings.MyDefaultFolders.ClipartFolder)
    End Sub

    ''' <summary>Returns a value to the requirement.</summary>
    ''' <returns>False.</returns>
    ''' <remarks></remarks>
    Private Function ThumbnailCallback() As Boolean
        ' Image.GetThumbnailImage requires an abort delegate. Returning False never asks for an
        ' abort.
        Return False
    End Function

    ''' <summary>Loads all of the image files within the specified folder. It creates
    ''' a thumbnail for each image file and stores it in a ClipartParam class 
    ''' object within the ClipartParamsCollection object. The ListViewClipart 
    ''' object is populated with the thumbnail and the file name for each 
    ''' clipart file.</summary>
    ''' <param name="clipartFolder"></param>
    ''' <returns>True if successful, otherwise false.</returns>
    ''' <remarks></remarks>
    Private Function GetNewClipartWithThumbnails(ByVal clipartFolder As String) As Boolean
        ' Problems are recorded in noFilesFound and longPath and reported together in the Finally.
        ' Early returns and the normal return all show the warnings. A folder rejected by
        ' IsSafeClipartFolder gets the same "could not be found" warning and leaves the existing
        ' list untouched. The list is only cleared after that check passes.
        Dim noFilesFound As Boolean
        Dim longPath As Boolean

        Using myHourglass As New Hourglass()
            Dim newImage As Image = Nothing
            Dim thumbnailList As List(Of Image) = Nothing
            Dim thumbnail As Image = Nothing

            Try
                If Not FileUtilities.IsSafeClipartFolder(clipartFolder) Then
                    noFilesFound = True
                    Return False
                End If

                'Always clear the Clipboard to prevent holding large bitmaps in memory.
                'This is not necessary with the newer 4.5 framework.
                System.Windows.Forms.Clipboard.Clear()

                ' Clearing the clipboard on every load also discards anything the user copied.
                ' Paste becomes disabled the next time EnableDisableButtonElements runs.
                Dim clipartDirectory As New DirectoryInfo(clipartFolder)

                Dim fileInfos() As FileInfo = Nothing
                ' The pattern is end-anchored and case-insensitive, and it is tested against
                ' FileInfo.Extension, which includes the dot. ".JPG" and ".tiff" match; ".jpgx"
                ' and ".pdf" do not.
                Dim r As New System.Text.RegularExpressions.Regex("\.bmp$|\.gif$|\.jpg$|\.jpeg$|\.wmf$|\.emf$|\.png$|\.tif$|\.tiff$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)

                ' GetFiles with a search pattern lists only files directly inside the folder.
                ' Subfolders are not scanned.
                fileInfos = clipartDirectory.GetFiles("*.*")

                'Don't allow ListViewClipart.SelectedItemChanged to occur before everything is ready.
                ListViewClipart.Items.Clear()
                ' BeginUpdate here and in the batch block below must each be paired with EndUpdate
                ' before the list can repaint.
                ListViewClipart.BeginUpdate()
                Me.UseWaitCursor = True
                Dim myClipart As ClipartItem
                Dim count As Integer
                Dim myListViewDataItem As ListViewDataItem
                For Each myFileInfo As FileInfo In fileInfos
                    'If the filename extension matches one of the extensions in the search pattern...
                    If r.IsMatch(myFileInfo.Extension) = True Then
                        myClipart = New ClipartItem
                        myClipart.FileName = Path.GetFileName(myFileInfo.Name)
                        'Skip any file paths that are too long for the system.
                        Try
                            ' Reading FullName can throw PathTooLongException. Such a file is
                            ' skipped, and a single combined warning is shown at the end however
                            ' many files were affected.
                            myClipart.FilePath = myFileInfo.FullName
                        Catch ex As PathTooLongException
                            longPath = True
                            Continue For
                        End Try

                        If r.IsMatch(myFileInfo.Extension) = True Then
                            ' A file that cannot be decoded still appears, with the ImageError
                            ' resource as its picture. Only a Nothing thumbnail, from a
                            ' GetThumbnailImage failure, drops a file from the list.
                            newImage = GetImageFromFile(myFileInfo.FullName)

                            If newImage IsNot Nothing Then
                                thumbnail = GetThumbnailImage(newImage)
                                ' The full-size decoded image is released right after its 96x96
                                ' thumbnail is made. Memory held per file is then only the
                                ' thumbnail.
                                newImage.Dispose()
                                newImage = Nothing
                            Else
                                thumbnail = My.Resources.ImageError
                            End If

                            'If the thumbnail is Nothing skip it without adding an item to the ListView.
                            If thumbnail Is Nothing Then
                                Continue For
                            End If
                            myListViewDataItem = New ListViewDataItem
                            myListViewDataItem.Image = CType(thumbnail, Image)
                            myListViewDataItem.ImageAlignment = ContentAlignment.MiddleCenter
                            myListViewDataItem.Text = myClipart.FileName
                            ' ListViewClipart_SelectedItemChanged reads this Tag back with
                            ' ToString and opens it. The Tag must stay the full file path.
                            myListViewDataItem.Tag = CType(myClipart.FilePath, String)
                            myListViewDataItem.TextAlignment = ContentAlignment.BottomCenter
                            myListViewDataItem.TextImageRelation = TextImageRelation.ImageAboveText
                            ListViewClipart.Items.Add(myListViewDataItem)
                        End If
                    End If
                    ' Counts every file, image or not. The counter reaches 501 on the 501st file,
                    ' which triggers a flush, repaint and short pause so the list shows progress
                    ' during long loads; it then starts again from zero.
                    count += 1
                    If count > 500 Then
                        count = 0
                        ListViewClipart.EndUpdate()
                        ListViewClipart.Refresh()
                        Utilities.PauseForEvents(200)
                        ListViewClipart.BeginUpdate()
                    End If
                Next

                ListViewClipart.EndUpdate()
                ListViewClipart.Refresh()
                Me.UseWaitCursor = False

                ' Also true when every image file was skipped for a long path or a failed
                ' thumbnail. The caller then gets False and the user sees the no-clipart warning.
                If ListViewClipart.Items.Count = 0 Then
                    noFilesFound = True
                    Return False
                End If
                Return True

            Finally
                ' Runs on every exit from the Try, including the successful Return True.
                Utilities.PauseForEvents(100)
                If noFilesFound = True Then
                    Utilities.ShowWarningMessage("Clipart could not be found in the selected folder. Please select and open a folder that contains clipart.")
                End If
                If longPath = True Then
                    Utilities.ShowWarningMessage("The specified path, file name, or both were too long for one or more images. " + _
                        "The fully qualified file name must be less than 260 characters, and the directory name must be less than 248 characters. " + _
                        "This is a limit set by the Windows operating system.")
                End If
            End Try
        End Using
    End Function

    ''' <summary>Retrieves the image file. If it is corrupt or is not an image 
    ''' file return to the calling routine.</summary>
    ''' <param name="filePath"></param>
    ''' <returns>The image if successful, otherwise Nothing.</returns>
    ''' <remarks></remarks>
    Private Function GetImageFromFile(ByVal filePath As String) As Image
        ' Opens the file read-only and decodes it with embedded color management enabled. Decode
        ' failures, such as ArgumentException or the OutOfMemoryException raised for unrecognized
        ' formats, leave tempImage as Nothing. So does each listed open or IO failure. Any
        ' exception type not caught here propagates to the caller.
        Dim tempImage As Image = Nothing
        Try
            Using fs As New FileStream(filePath, FileMode.Open, FileAccess.Read)
                Try
                    tempImage = Image.FromStream(fs, True)
                Catch ex As ArgumentException
                    Exit Try
                Catch ox As OutOfMemoryException
                    Exit Try
                End Try
            End Using
        Catch ex As ArgumentNullException
            Exit Try
        Catch ex As ArgumentOutOfRangeException
            Exit Try
        Catch ex As ArgumentException
            Exit Try
        Catch ex As System.NotSupportedException
            Exit Try
        Catch ex As DirectoryNotFoundException
            Exit Try
        Catch ex As FileNotFoundException
            Exit Try
        Catch ex As PathTooLongException
            Exit Try
        Catch ex As System.IO.IOException
            Exit Try
        Catch ex As System.Security.SecurityException
            Exit Try
        Catch ex As UnauthorizedAccessException
            Exit Try
        End Try
        Return tempImage
    End Function

    ''' <summary>Create a thumbnail image.</summary>
    ''' <param name="sourceImage"></param>
    ''' <returns>Thumbnail image.</returns>
    ''' <remarks></remarks>
    Private Function GetThumbnailImage(ByVal sourceImage As Image) As Image
        ' Fits the image into a 96x96 box without changing proportions, then centers it on a white
        ' square. A 400x200 image gets scale min(0.24, 0.48) = 0.24, so 96x48, drawn at x 0, y 24.
        ' A 32x16 image is enlarged by min(3, 6) = 3 to 96x48. Returns Nothing when the size
        ' cannot be read or the thumbnail call fails.
        Dim boxHeight As Integer = 96
        Dim boxWidth As Integer = 96
        Dim originalWidth, originalHeight As Integer
        'Basic trap in case the image isn't a image file after all.
        Try
            originalWidth = sourceImage.Width
            originalHeight = sourceImage.Height
        Catch ex As ArgumentException
            ' Exit Function here returns Nothing, the function's default value.
            Exit Function
        End Try
        ' In Visual Basic, "/" on two Integers gives a Double. The ratios keep their fractions,
        ' for example 96 / 400 = 0.24, not 0.
        Dim scaleFactor As Double = (Math.Min((boxWidth / originalWidth), (boxHeight / originalHeight)))
        Dim scaledWidth As Integer = CInt((scaleFactor * originalWidth))
        Dim scaledHeight As Integer = CInt((scaleFactor * originalHeight))
        Dim thumbnail As Image = Nothing
        Dim resizedImage As Bitmap = Nothing
        Dim g As Graphics = Nothing

        Try
            thumbnail = sourceImage.GetThumbnailImage(scaledWidth, scaledHeight, m_dummyCallBack, IntPtr.Zero)
            'The "Parameter must be positive" error can occur during GetThumbnailImage for extremely small files such as 16 pixels or less.
            'Return an empty image in case of error. It will be deleted and not appear in the list.
        Catch ex As AccessViolationException
            GetThumbnailImage = Nothing
            Exit Function
        Catch ex As OutOfMemoryException
            GetThumbnailImage = Nothing
            Exit Function
        Catch ex As ArgumentException
            GetThumbnailImage = Nothing
            Exit Function
        End Try

        Try
            ' Every list item gets the same 96x96 white canvas, whatever the thumbnail's
            ' proportions.
            resizedImage = New Bitmap(96, 96)
            g = Graphics.FromImage(resizedImage)
            g.Clear(Color.White)

            Dim xx As Integer = 0
            Dim yy As Integer = 0
            If thumbnail.Width < 96 Then
                ' Integer division centers the thumbnail. A width of 61 gives (96 - 61) \ 2 = 17,
                ' leaving 17 pixels on the left and 18 on the right.
                xx = (96 - thumbnail.Width) \ 2
            End If
            If thumbnail.Height < 96 Then
                yy = (96 - thumbnail.Height) \ 2
            End If
            g.DrawImage(thumbnail, xx, yy, thumbnail.Width, thumbnail.Height)
            'clonedImage does not have to be disposed because the ListView will be disposed.
            Return ImageUtilities.GetClonedImage(resizedImage)
        Finally
            If resizedImage IsNot Nothing Then
                resizedImage.Dispose()
                resizedImage = Nothing
            End If
            If thumbnail IsNot Nothing Then
                thumbnail.Dispose()
                thumbnail = Nothing
            End If
            If g IsNot Nothing Then
                g.Dispose()
                g = Nothing
            End If

        End Try
    End Function

    ''' <summary>Create an error image thumbnail.</summary>
    ''' <returns>Error image file.</returns>
    ''' <remarks></remarks>
    Private Function GetErrorThumbnail() As Image
        ' Both this function and ProcessImage use this resource when an image cannot be used, so
        ' the error picture is the same everywhere.
        Return My.Resources.ImageError
    End Function

    ''' <summary>Retrieve the path/name of the selected image file and send it 
    ''' to the routine that processes the image.</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ListViewClipart_SelectedItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewClipart.SelectedItemChanged
        ' A path whose file has since been deleted is ignored without a message. SelectImage's own
        ' existence check is therefore never what reports it on this route.
        If ListViewClipart.Items.Count > 0 Then
            If ListViewClipart.SelectedItems.Count > 0 Then
                Dim imageFilePath As String = ListViewClipart.SelectedItems(0).Tag.ToString()
                If File.Exists(imageFilePath) Then
                    ' Shows a wait cursor while SelectImage decodes and scales the file, then
                    ' restores the default cursor.
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    System.Windows.Forms.Cursor.Show()
                    SelectImage(imageFilePath)
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                End If
            End If
        End If
    End Sub

    ''' <summary>Select the requested image and process it.</summary>
    ''' <param name="imageFilePath"></param>
    ''' <remarks></remarks>
    Private Sub SelectImage(ByVal imageFilePath As String)
        ' Each early exit shows the same warning, whether the path is empty, missing or has an
        ' invalid extension.
        If imageFilePath = String.Empty Then
            Utilities.ShowWarningMessage("Picture file cannot be opened. It may be corrupt or in the wrong format.")
            Return
        End If

        If Not File.Exists(imageFilePath) Then
            Utilities.ShowWarningMessage("Picture file cannot be opened. It may be corrupt or in the wrong format.")
            Return
        End If

        Dim fileExt As String = String.Empty
        Dim usage As Integer
        Try
            fileExt = Path.GetExtension(imageFilePath)
        Catch ex As System.ArgumentException
            Utilities.ShowWarningMessage("Picture file cannot be opened. It may be corrupt or in the wrong format.")
            Exit Sub
        End Try

        Try
            ' The extension test uses ToUpperInvariant, so ".wmf", ".Emf" and ".EMF" all take the
            ' metafile route. Every other extension goes through the ordinary decoder.
            If fileExt.ToUpperInvariant = ".WMF" OrElse fileExt.ToUpperInvariant = ".EMF" Then
                m_myImage = GetMetaFileImageFromFile(imageFilePath)
            Else
                m_myImage = GetImageFromFile(imageFilePath)
            End If
            ' A Nothing image from either loader is replaced inside ProcessImage with the error
            ' picture. ProcessImage keeps only clones, which is why the Finally can dispose
            ' m_myImage right afterwards.
            ProcessImage(m_myImage)
            ImageFileName = Path.GetFileName(imageFilePath)
        Finally
            'Used the GDI Handle Viewer to probe the number of handles being used during continuous image paste/crop cycles in order to eliminate handle leak.
            usage = ImageUtilities.GetMemoryUsage()

            If m_myImage IsNot Nothing Then
                m_myImage.Dispose()
                m_myImage = Nothing
            End If
        End Try
    End Sub

    ''' <summary>Puts the image into the PictureBoxPreview control for editing or displaying.</summary>
    ''' <param name="myImage"></param>
    ''' <remarks>
    ''' </remarks>
    Private Sub ProcessImage(ByVal myImage As Image)
        ' Normalizes resolution first: below 96 in either axis is raised, and above
        ' GetDefaultResolution is lowered. The result is cloned into OriginalImage. If its
        ' resolution-aware width or height exceeds m_defaultImageSize, ModifiedOriginalImage
        ' becomes an aspect-preserving scaled copy; otherwise it is a plain clone. The preview and
        ' buttons are then rebuilt from it.
        If ImageUtilities.IsImageValid(myImage) = False Then
            myImage = GetErrorThumbnail()
        End If

        Dim minimumResolutionX As Integer = 96
        Dim minimumResolutionY As Integer = 96
        If myImage.HorizontalResolution < minimumResolutionX OrElse myImage.VerticalResolution < minimumResolutionY Then
            myImage = ImageUtilities.IncreaseResolution(myImage)
        End If
        Dim defaultResolution As Integer = ImageUtilities.GetDefaultResolution
        If myImage.HorizontalResolution > defaultResolution OrElse myImage.VerticalResolution > defaultResolution Then
            myImage = ImageUtilities.DecreaseResolution(myImage, defaultResolution)
        End If

        'The original image for reference.
        OriginalImage = ImageUtilities.GetClonedImage(myImage)

        Dim originalImageWidth As Integer = ImageUtilities.GetImageWidthWithResolution(OriginalImage)
        Dim originalImageHeight As Integer = ImageUtilities.GetImageHeightWithResolution(OriginalImage)

        If originalImageWidth > m_defaultImageSize OrElse originalImageHeight > m_defaultImageSize Then
            'Enforce constraints while maintaining aspect ratio.
            If originalImageWidth > m_defaultImageSize Then
                originalImageHeight = CInt(((m_defaultImageSize / originalImageWidth) * originalImageHeight))
                originalImageWidth = m_defaultImageSize
            End If
            If originalImageHeight > m_defaultImageSize Then
                originalImageWidth = CInt(((m_defaultImageSize / originalImageHeight) * originalImageWidth))
                originalImageHeight = m_defaultImageSize
            End If

            ' The capped sizes are resolution-aware. These helpers convert them back into pixel
            ' sizes of OriginalImage before ScaleImage is called.
            Dim resizedimageCid As Integer = ImageUtilities.GetResizedImageWidthWithoutResolution(OriginalImage, originalImageWidth)
            Dim resizedimageRid As Integer = ImageUtilities.GetResizedImageHeightWithoutResolution(OriginalImage, originalImageHeight)

            ModifiedOriginalImage = ImageUtilities.ScaleImage(OriginalImage, resizedimageCid, resizedimageRid, True)
        Else
            ModifiedOriginalImage = ImageUtilities.GetClonedImage(OriginalImage)
        End If
        PictureBoxPreview.Image = ImageUtilities.GetEditorPreviewImage(ModifiedOriginalImage)
        EnableDisableButtonElements()
        ' The forced collection runs after the new preview and button states are already set,
        ' between two short pauses.
        Utilities.PauseForEvents(200)
        GC.Collect()
        Utilities.PauseForEvents(200)
    End Sub

    ''' <summary>
    ''' Handles context menu mode cut command.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButtonItemCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuItemCut.Click
        ' The context-menu handlers call the same routines without an IsEnabled check. They rely
        ' on EnableDisableButtonElements having disabled the menu items instead.
        CutImage()
    End Sub

    ''' <summary>
    ''' Handles context menu mode copy command.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButtonItemCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuItemCopy.Click
        CopyImageToClipboard()
    End Sub

    ''' <summary>
    ''' Handles context menu mode paste command.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButtonItemPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuItemPaste.Click
        PasteImage()
    End Sub

    ''' <summary>
    ''' Handles context menu mode delete command.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButtonItemDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuItemDelete.Click
        DeleteImage()
    End Sub

    ''' <summary>
    ''' Copy must come before delete, because DeleteImage clears PictureBoxPreview.Image, which
    ''' CopyImageToClipboard reads.
    ''' </summary>
    Private Sub CutImage()
        If PictureBoxPreview.Image IsNot Nothing Then
            CopyImageToClipboard()
            DeleteImage()
        End If
        EnableDisableButtonElements()
    End Sub

    Private Sub CopyImageToClipboard()
        If PictureBoxPreview.Image IsNot Nothing Then
            ' What is copied is the preview image, not OriginalImage or ModifiedOriginalImage. A
            ' clone is placed on the clipboard. The button refresh that follows then enables
            ' Paste.
            Clipboard.SetImage(ImageUtilities.GetClonedImage(PictureBoxPreview.Image))
        End If
        EnableDisableButtonElements()
    End Sub

    ''' <summary>
    ''' Pastes a recognizable image format from the Clipboard. No save prompt is given.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PasteImage()
        ' Tries sources in a fixed order. A file drop uses only the first path, and only if it is
        ' an image file. Otherwise, when an enhanced metafile is present, a plain image on the
        ' clipboard is preferred over rendering the metafile. Otherwise any plain image is used.
        ' The result is cropped, cloned into ProcessImage and named "Pasted from Clipboard", and
        ' the Finally always disposes m_myImage.
        Try
            If ClipboardHasImage() = False Then Exit Sub
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim clipboardDataObject As System.Windows.Forms.IDataObject = System.Windows.Forms.Clipboard.GetDataObject
            Dim fileExt As String = String.Empty

            If clipboardDataObject.GetDataPresent(DataFormats.FileDrop) Then
                'The file format copied is "System.Windows.Forms.DataFormats.FileDrop" in Visual Studio.
                'Contains path/name of the image.
                Dim filePaths As String()
                filePaths = DirectCast(clipboardDataObject.GetData(DataFormats.FileDrop), String())
                'Don't use files beyond the first file.
                'The Array filePaths could contain many names due to copying several files to Clipboard.

                'Just reference first file even though several may have been copied to the Clipboard since only one file can be processed.
                Dim myfilePath As String = filePaths(0)
                ' A dropped file that is not an image leaves m_myImage as Nothing. Nothing is then
                ' pasted and no message is shown.
                If ImageUtilities.IsAnImageFile(myfilePath) Then
                    fileExt = Path.GetExtension(myfilePath)
                    If fileExt.ToUpperInvariant = ".WMF" OrElse fileExt.ToUpperInvariant = ".EMF" Then
                        m_myImage = GetMetaFileImageFromFile(myfilePath)
                    Else
                        ' A Bitmap built from a path keeps that file open until it is disposed.
                        ' The Finally releases it once ProcessImage has made its own copies.
                        m_myImage = New Bitmap(myfilePath)
                    End If
                End If
            Else
                If clipboardDataObject.GetDataPresent(DataFormats.EnhancedMetafile) = True Then
                    'Prioritize the RTF image over the non-RTF image, since using a non-RTF image
                    'when an RTF image is available may create invalid images upon export.
                    If Clipboard.ContainsImage = True Then
                        ' CType to Bitmap requires the clipboard image to be a Bitmap; any other
                        ' Image type would throw InvalidCastException here.
                        m_myImage = CType(Clipboard.GetImage(), Bitmap)
                    Else
                        ' GetMetaFileImageFromClipboard returns Nothing after showing its own
                        ' message when conversion fails. CType of Nothing stays Nothing, so the
                        ' processing block below is skipped.
                        m_myImage = CType(GetMetaFileImageFromClipboard(), Bitmap)
                    End If
                Else
                    If System.Windows.Forms.Clipboard.ContainsImage = True Then
                        m_myImage = CType(Clipboard.GetImage(), Bitmap)
                    End If
                End If
            End If

            If m_myImage IsNot Nothing Then
                'Some images may be cropped near to white space.
                m_myImage = ImageUtilities.CropImageWhiteSpace(m_myImage)
                ' ProcessImage stores its own clones, so the Using can dispose this copy as soon
                ' as it returns.
                Using clonedImage As Image = ImageUtilities.GetClonedImage(m_myImage)
                    ProcessImage(clonedImage)
                End Using
                ImageFileName = "Pasted from Clipboard"
            End If

        Finally
            If m_myImage IsNot Nothing Then
                m_myImage.Dispose()
                m_myImage = Nothing
            End If
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>Retrieves a metafile image from the Clipboard.</summary>
    ''' <returns>Image when successful otherwise Nothing.</returns>
    ''' <remarks></remarks>
    Private Function GetMetaFileImageFromClipboard() As Image
        'Create a metafile from clipboard data.
        Dim metafileHandle As IntPtr
        '14 is the CF_ENHMETAFILE clipboard format.
        If NativeMethods.OpenClipboard(Me.Handle) Then
            If NativeMethods.IsClipboardFormatAvailable(14) <> 0 Then
                metafileHandle = NativeMethods.GetClipboardData(14)
                NativeMethods.CloseClipboard()
            End If
        End If
        Try
            ' Passing True asks the Metafile to delete the handle when the Metafile is disposed.
            m_myMetaFile = New Imaging.Metafile(metafileHandle, True)
            m_myImage = ProcessMetaFileImage(m_myMetaFile)
            ' A clone is returned because the Finally disposes both m_myMetaFile and m_myImage.
            Return ImageUtilities.GetClonedImage(m_myImage)
        Catch ex As ArgumentException
            ' An ArgumentException from building or rendering the metafile is reported to the
            ' user. The Nothing returned makes PasteImage skip processing.
            Utilities.ShowInfoMessage(Me, "Cannot convert the current clipboard data to an image.")
            Return Nothing
        Finally
            If m_myMetaFile IsNot Nothing Then
                m_myMetaFile.Dispose()
                m_myMetaFile = Nothing
            End If
            If m_myImage IsNot Nothing Then
                m_myImage.Dispose()
                m_myImage = Nothing
            End If
        End Try
    End Function

    ''' <summary>Use a GDI call to retrieve a metafile from a file.</summary>
    ''' <returns>Image file.</returns>
    ''' <remarks>Uses APIs because the System.Drawing.Imaging.Metafile 
    ''' methods render it unusable.</remarks>
    Private Function GetMetaFileImageFromFile(ByVal filePath As String) As Image
        ' Renders the metafile through ProcessMetaFileImage. If rendering returns Nothing, or
        ' opening the metafile throws ArgumentException, it falls back to
        ' GetMetaFileThumbnailImageFromFile. That fallback returns the error picture when the file
        ' cannot be decoded at all.
        Try
            'header.Bounds may not be available for WMF files using .NET 4.5.
            'The WMF clipboard data cannot be retrieved in Windows 7 as EMF, but this code does correctly retrieve the data from older system files and is future safe.
            m_myMetaFile = New Imaging.Metafile(filePath)
            m_myImage = ProcessMetaFileImage(m_myMetaFile)
            If m_myImage IsNot Nothing Then
                Return ImageUtilities.GetClonedImage(m_myImage)
            End If
            Return GetMetaFileThumbnailImageFromFile(filePath)
        Catch ex As ArgumentException
            Return GetMetaFileThumbnailImageFromFile(filePath)
        Finally
            If m_myMetaFile IsNot Nothing Then
                m_myMetaFile.Dispose()
                m_myMetaFile = Nothing
            End If
            If m_myImage IsNot Nothing Then
                m_myImage.Dispose()
                m_myImage = Nothing
            End If
        End Try
    End Function

    ''' <summary>Renders a metafile to a bitmap, reducing its resolution and size to allowed limits.</summary>
    ''' <param name="myMetaFile"></param>
    ''' <returns>Rendered image, or Nothing if the metafile cannot be drawn.</returns>
    ''' <remarks></remarks>
    Private Function ProcessMetaFileImage(ByVal myMetaFile As Imaging.Metafile) As Image
        ' Reads bounds and DPI from the header of a clone, so the caller's metafile is never drawn
        ' or disposed here. DPI above 361 scales both DPI and size down by one factor. A side
        ' above 3000 then scales both down again, keeping size and DPI in step. For example,
        ' 4000x2000 at 96 DPI skips the DPI step and takes only the size step.
        Dim imageWidth, imageHeight As Integer
        Dim dpiX, dpiY As Decimal
        Dim header As Imaging.MetafileHeader
        Dim reductionFactor As Decimal
        Dim g As Graphics = Nothing
        Dim clonedMetaFile As Imaging.Metafile = Nothing
        Try
            ' Drawing and disposal work on a clone held in clonedMetaFile, which the Finally below
            ' disposes. The metafile passed in is only read here.
            clonedMetaFile = CType(myMetaFile.Clone(), Imaging.Metafile)
            header = clonedMetaFile.GetMetafileHeader()
            imageWidth = header.Bounds.Width
            imageHeight = header.Bounds.Height
            dpiX = CDec(header.DpiX)
            dpiY = CDec(header.DpiY)
            If dpiX > 361 OrElse dpiY > 361 Then
                reductionFactor = ImageUtilities.GetAllowedResolutionReductionFactor(dpiX, dpiY)
                dpiX = dpiX * reductionFactor
                dpiY = dpiY * reductionFactor
                ' CInt rounds halves to the even neighbor. A scaled width of 1250.5 becomes 1250
                ' and 1251.5 becomes 1252.
                imageWidth = CInt(imageWidth * reductionFactor)
                imageHeight = CInt(imageHeight * reductionFactor)
            End If
            If imageWidth > 3000 OrElse imageHeight > 3000 Then
                reductionFactor = ImageUtilities.GetAllowedBitmapSizeReductionFactor(imageWidth, imageHeight)
                imageWidth = CInt(imageWidth * reductionFactor)
                imageHeight = CInt(imageHeight * reductionFactor)
                dpiX = dpiX * reductionFactor
                dpiY = dpiY * reductionFactor
            End If
            Dim drawRectangle As New Rectangle(0, 0, imageWidth, imageHeight)
            m_myBitmap = New Bitmap(imageWidth, imageHeight)
            ' The bitmap carries the adjusted DPI. Resolution-aware helpers such as
            ' GetImageWidthWithResolution then see the same physical size as the metafile.
            m_myBitmap.SetResolution(CSng(dpiX), CSng(dpiY))
            g = Graphics.FromImage(m_myBitmap)
            ' A new Bitmap starts transparent. Clearing to white gives any area the metafile does
            ' not paint a white background.
            g.Clear(Color.White)
            Try
                g.DrawImage(clonedMetaFile, drawRectangle)
            Catch ex As System.Runtime.InteropServices.ExternalException
                ' A drawing failure returns Nothing. GetMetaFileImageFromFile uses that to switch
                ' to its thumbnail fallback.
                Return Nothing
            End Try
            ' A clone is returned because m_myBitmap is disposed in the Finally below.
            Return ImageUtilities.GetClonedImage(m_myBitmap)
        Finally
            If g IsNot Nothing Then
                g.Dispose()
                g = Nothing
            End If
            If m_myBitmap IsNot Nothing Then m_myBitmap.Dispose()
            If clonedMetaFile IsNot Nothing Then clonedMetaFile.Dispose()
        End Try
    End Function

    ''' <summary>Loads a metafile through the standard image loader, bounded to 800 pixels.</summary>
    ''' <param name="filePath"></param>
    ''' <returns>Image, or the error image if the file cannot be loaded.</returns>
    ''' <remarks></remarks>
    Private Function GetMetaFileThumbnailImageFromFile(ByVal filePath As String) As Image
        ' Fits the decoded image into an 800x800 box, enlarging small images as well as shrinking
        ' large ones. 1600x400 gets min(0.5, 2) = 0.5, giving 800x200. 200x100 gets min(4, 8) = 4,
        ' giving 800x400. An image that cannot be decoded, or a thumbnail call that fails, yields
        ' the error picture instead.
        Dim thumbnail As Image = Nothing
        Dim newImage As Image = Nothing

        Try
            newImage = GetImageFromFile(filePath)
            If newImage Is Nothing Then
                Return My.Resources.ImageError
            End If
            Dim originalWidth As Integer = newImage.Width
            Dim originalHeight As Integer = newImage.Height
            Dim boxWidth As Integer = 800
            Dim boxHeight As Integer = 800
            Dim scaleFactor As Double = Math.Min((boxWidth / originalWidth), (boxHeight / originalHeight))
            Dim scaledWidth As Integer = CInt((scaleFactor * originalWidth))
            Dim scaledHeight As Integer = CInt((scaleFactor * originalHeight))
            Try
                thumbnail = newImage.GetThumbnailImage(scaledWidth, scaledHeight, m_dummyCallBack, IntPtr.Zero)
            Catch ex As AccessViolationException
                Return GetErrorThumbnail()
            Catch ex As OutOfMemoryException
                Return GetErrorThumbnail()
            Catch ex As ArgumentException
                Return GetErrorThumbnail()
            End Try
            ' A clone is returned because the Finally disposes both newImage and thumbnail.
            Return ImageUtilities.GetClonedImage(thumbnail)
        Finally
            If newImage IsNot Nothing Then
                newImage.Dispose()
                newImage = Nothing
            End If
            If thumbnail IsNot Nothing Then
                thumbnail.Dispose()
                thumbnail = Nothing
            End If
        End Try
    End Function

    ''' <summary>
    ''' Clears the preview and both image properties together; ImageFileName is left as it was. The
    ''' button refresh then disables everything except a possible Paste.
    ''' </summary>
    Private Sub DeleteImage()
        PictureBoxPreview.Image = Nothing
        OriginalImage = Nothing
        ModifiedOriginalImage = Nothing
        EnableDisableButtonElements()
    End Sub

    ''' <summary>
    ''' The current size is the preview size times CurrentInterfaceCounterScaleFactor. Paint,
    ''' EditSize and IncreaseSize use the same product, so all four agree on the displayed size. The
    ''' new width is 90% of it, rounded, with a floor of 10. The image is then rebuilt from
    ''' OriginalImage.
    ''' </summary>
    Private Sub DecreaseSize()
        If ModifiedOriginalImage Is Nothing Then Exit Sub
        Dim newWidthCd As Integer = CInt(PictureBoxPreview.Image.Size.Width * MyGlobalVariables.CurrentInterfaceCounterScaleFactor)
        Dim newHeightCd As Integer = CInt(PictureBoxPreview.Image.Size.Height * MyGlobalVariables.CurrentInterfaceCounterScaleFactor)

        If newWidthCd > 10 AndAlso newHeightCd > -1 Then
            Dim newImage As Image = Nothing
            Dim newWidth As Integer
            Try
                ' CInt rounds halves to even. A width of 400 becomes 400 - 40 = 360. A width of 15
                ' becomes 15 - CInt(1.5) = 13. A width of 11 becomes 11 - 1 = 10.
                newWidth = newWidthCd - CInt((newWidthCd * 0.1))
                If newWidth < 10 Then newWidth = 10
                newWidth = ImageUtilities.GetResizedImageWidthWithoutResolution(OriginalImage, newWidth)
                newImage = ImageUtilities.ScaleImageToWidth(OriginalImage, newWidth)
                PictureBoxPreview.Image = ImageUtilities.GetEditorPreviewImage(newImage)
                ModifiedOriginalImage = ImageUtilities.GetClonedImage(newImage)

            Finally
                If newImage IsNot Nothing Then
                    newImage.Dispose()
                    newImage = Nothing
                End If
            End Try
        End If
        EnableDisableButtonElements()
    End Sub

    ''' <summary>
    ''' Grows the displayed width by 10%, rounded, up to 2000, and rebuilds the image from
    ''' OriginalImage. For example, 500 becomes 550, and 1900 becomes 2090, which is cut to 2000.
    ''' The guard below uses the same product as EnableDisableButtonElements, so an enabled button
    ''' normally passes it.
    ''' </summary>
    Private Sub IncreaseSize()
        'If the size increase happens on the second or greater time, use the modified original image.
        'The modified original is the scaled saved original before the size increase.
        If ModifiedOriginalImage Is Nothing Then Exit Sub
        Dim newWidthCd As Integer = CInt(PictureBoxPreview.Image.Size.Width * MyGlobalVariables.CurrentInterfaceCounterScaleFactor)
        Dim newHeightCd As Integer = CInt(PictureBoxPreview.Image.Size.Height * MyGlobalVariables.CurrentInterfaceCounterScaleFactor)

        If newWidthCd < 2000 AndAlso newHeightCd < 2000 Then
            Dim newImage As Image = Nothing
            Dim newWidth As Integer
            Try
                newWidth = newWidthCd + CInt((newWidthCd * 0.1))
                If newWidth > 2000 Then newWidth = 2000
                newWidth = ImageUtilities.GetResizedImageWidthWithoutResolution(OriginalImage, newWidth)
                newImage = ImageUtilities.ScaleImageToWidth(OriginalImage, newWidth)
                PictureBoxPreview.Image = ImageUtilities.GetEditorPreviewImage(newImage)
                ModifiedOriginalImage = ImageUtilities.GetClonedImage(newImage)

            Finally
                If newImage IsNot Nothing Then
                    newImage.Dispose()
                    newImage = Nothing
                End If
            End Try
        End If
        EnableDisableButtonElements()
    End Sub

    ''' <summary>
    ''' Pre-fills the dialog with the displayed size clamped to 10–2000 in each direction. After OK,
    ''' any side over 2000 is reduced to 2000 and the other side is reduced in proportion. The
    ''' entered sizes are converted to OriginalImage pixels and scaled, with aspect kept only when
    ''' the checkbox is ticked.
    ''' </summary>
    Private Sub EditSize()
        If PictureBoxPreview.Image IsNot Nothing Then
            Using myform = New FormImageResize
                Dim imageWidth As Integer = CInt(PictureBoxPreview.Image.Size.Width * MyGlobalVariables.CurrentInterfaceCounterScaleFactor)
                Dim imageHeight As Integer = CInt(PictureBoxPreview.Image.Size.Height * MyGlobalVariables.CurrentInterfaceCounterScaleFactor)

                If imageWidth < 10 Then
                    myform.NumericUpDownWidth.Value = 10
                ElseIf imageWidth > 2000 Then
                    myform.NumericUpDownWidth.Value = 2000
                Else
                    myform.NumericUpDownWidth.Value = imageWidth
                End If

                If imageHeight < 10 Then
                    myform.NumericUpDownHeight.Value = 10
                ElseIf imageHeight > 2000 Then
                    myform.NumericUpDownHeight.Value = 2000
                Else
                    myform.NumericUpDownHeight.Value = imageHeight
                End If

                If myform.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim newWidth As Integer = CInt(myform.NumericUpDownWidth.Value)
                    Dim newHeight As Integer = CInt(myform.NumericUpDownHeight.Value)
                    Dim maintainAspectRatio As Boolean = myform.CheckBoxMaintainRatio.Checked
                    Dim newResizedImageWidth As Integer
                    Dim newResizedImageHeight As Integer
                    Dim newImage As Image = Nothing
                    If newWidth > 2000 Then
                        ' For 3000x1500, height becomes 2000 / 3000 * 1500 = 1000 and width
                        ' becomes 2000. For 500x4000, the second check gives width 2000 / 4000 *
                        ' 500 = 250 and height 2000.
                        newHeight = CInt((2000 / newWidth) * newHeight)
                        newWidth = 2000
                    End If
                    If newHeight > 2000 Then
                        newWidth = CInt((2000 / newHeight) * newWidth)
                        newHeight = 2000
                    End If
                    Try
                        newResizedImageWidth = ImageUtilities.GetResizedImageWidthWithoutResolution(OriginalImage, newWidth)
                        newResizedImageHeight = ImageUtilities.GetResizedImageHeightWithoutResolution(OriginalImage, newHeight)
                        newImage = ImageUtilities.ScaleImage(OriginalImage, newResizedImageWidth, newResizedImageHeight, maintainAspectRatio)
                        PictureBoxPreview.Image = ImageUtilities.GetEditorPreviewImage(newImage)
                        ModifiedOriginalImage = ImageUtilities.GetClonedImage(newImage)

                    Finally
                        If newImage IsNot Nothing Then
                            newImage.Dispose()
                            newImage = Nothing
                        End If
                    End Try
                    EnableDisableButtonElements()
                End If
            End Using
        Else
            Utilities.ShowInfoMessage(Me, "No image is available to edit.")
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the size labels on every repaint of the preview. It uses the same counter-scaled
    ''' size as the resize commands and passes it to helpers that treat it as hundredths of an inch.
    ''' The singular "inch" is used only when the reduced fraction trims to "1".
    ''' </summary>
    Private Sub PictureBoxPreview_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxPreview.Paint
        'Retrieve the size of the image.
        If PictureBoxPreview.Image IsNot Nothing Then
            Dim iWidth As Integer = CInt(PictureBoxPreview.Image.Size.Width * MyGlobalVariables.CurrentInterfaceCounterScaleFactor)
            Dim iHeight As Integer = CInt(PictureBoxPreview.Image.Size.Height * MyGlobalVariables.CurrentInterfaceCounterScaleFactor)

            Dim tenths1 As Integer = Utilities.HundredthsOfInchToTenthsOfInch(iWidth)
            Dim tenths2 As Integer = Utilities.HundredthsOfInchToTenthsOfInch(iHeight)
            Dim frac1 As String = Utilities.FractionToLowestTermString(tenths1, 10)
            Dim frac2 As String = Utilities.FractionToLowestTermString(tenths2, 10)
            Dim cm1 As String = Utilities.HundredthsOfInchToCM(iWidth)
            Dim cm2 As String = Utilities.HundredthsOfInchToCM(iHeight)

            Dim myWord1 As String = String.Empty
            If frac1.Trim = "1" Then
                myWord1 = " inch"
            Else
                myWord1 = " inches"
            End If

            Dim myWord2 As String = String.Empty
            If frac2.Trim = "1" Then
                myWord2 = " inch"
            Else
                myWord2 = " inches"
            End If

            RadLabelElementWidth.Text = "Image width: " & CStr(iWidth) & " (" & frac1 & myWord1 & ") (" & cm1 & " cm)"
            RadLabelElementHeight.Text = "Image height: " & CStr(iHeight) & " (" & frac2 & myWord2 & ") (" & cm2 & " cm)"
        Else
            RadLabelElementWidth.Text = "Image width: 0"
            RadLabelElementHeight.Text = "Image height: 0"
        End If
    End Sub

    ''' <summary>
    ''' Provides an alternative to the Help button.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="hlpevent"></param>
    ''' <remarks></remarks>
    Private Sub FormPictureEditor_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Appends HelpFile directly to the startup path with no separator. HelpFile must therefore
        ' start with one for the path to resolve.
        Help.ShowHelp(Me, Application.StartupPath & RadFormWorkspace.HelpFile,
            "PictureEditor.htm")
    End Sub

    ''' <summary>
    ''' Suppress help icon and supply custom help in lieu of it.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FormPictureEditor_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles Me.HelpButtonClicked
        ' Cancelling the event stops the standard help-cursor mode. The topic opens directly
        ' instead.
        e.Cancel = True
        Help.ShowHelp(Me, Application.StartupPath & RadFormWorkspace.HelpFile,
            "PictureEditor.htm")
    End Sub

    ''' <summary>
    ''' Fetching the clipboard can fail while another program holds it; that case counts as "no
    ''' image". When a file drop is present, only its first path decides the result. Copying a .txt
    ''' and then a .png therefore reports False, even if image data is also present.
    ''' </summary>
    Private Function ClipboardHasImage() As Boolean
        Dim clipData As System.Windows.Forms.IDataObject = Nothing
        Try
            clipData = Clipboard.GetDataObject
        Catch ex As System.Runtime.InteropServices.COMException
            Return False
        Catch ex As System.Runtime.InteropServices.ExternalException
            Return False
        End Try
        If clipData Is Nothing Then Return False

        If clipData.GetDataPresent(DataFormats.FileDrop) = True Then
            Dim filePaths As String()
            filePaths = DirectCast(clipData.GetData(DataFormats.FileDrop), String())
            If filePaths IsNot Nothing Then
                If filePaths.Length > 0 Then
                    Dim myfilePath As String = filePaths(0)
                    If ImageUtilities.IsAnImageFile(myfilePath) = True Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If

        End If
        If clipData.GetDataPresent(DataFormats.EnhancedMetafile) = True OrElse
                System.Windows.Forms.Clipboard.ContainsImage = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Layout the content on the splitter containing the PictureBox editing control when the scroll bar is moved.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PanelPictureBox_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        'Prevent PictureBox from lagging behind scrolling when enlarged.
        SplitPanel2.Refresh()
    End Sub

    ''' <summary>
    ''' Loading a picture is driven by SelectedItemChanged, not by this Click handler.
    ''' </summary>
    Private Sub ListViewClipart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ListViewClipart.Click
        Dim myint1 As Integer = CInt(0)
    End Sub

    Private Sub FormPictureEditor_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeEnd
    End Sub
End Class
End Namespace
