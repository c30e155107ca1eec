Imports Telerik.WinControls
Imports Telerik.WinControls.UI

''' <summary>
''' Resizes the images of controls, menus and bars to the interface scale, so icons drawn for 96
''' DPI keep their size on the screen. A size passed in is the design size in pixels at 96 DPI.
''' </summary>
Public Module ScaledImages

    ''' <summary>
    ''' The image resource of that name at the scaled square size, or Nothing when there is no such
    ''' image.
    ''' </summary>
    Public Function GetScaledImage(ByVal resourceName As String, ByVal size As Integer) As Image
        Dim resource As Image = TryCast(My.Resources.ResourceManager.GetObject(resourceName, My.Resources.Culture), Image)
        If resource Is Nothing Then Return Nothing
        Dim scaledSize As Integer = ScalingUtilities.ScaleInterfaceValue(size)
        Return ImageUtilities.ScaleImage(resource, scaledSize, scaledSize, True)
    End Function

    Public Function GetMenuItemScaledImage(ByVal resourceName As String, ByVal size As Integer) As Image
        Return GetScaledImage(resourceName, size)
    End Function

    ''' <summary>
    ''' The image at the scaled design size, keeping its proportions; Nothing stays Nothing.
    ''' </summary>
    Private Function ScaleToDesignSize(ByVal myImage As Image, ByVal size As Integer) As Image
        If myImage Is Nothing Then Return Nothing
        Dim scaledSize As Integer = ScalingUtilities.ScaleInterfaceValue(size)
        If myImage.Width = scaledSize AndAlso myImage.Height <= scaledSize Then Return myImage
        Return ImageUtilities.ScaleImage(myImage, scaledSize, scaledSize, True)
    End Function

    Public Sub GetLabelScaledImage(ByVal label As RadLabel, ByVal size As Integer)
        label.Image = ScaleToDesignSize(label.Image, size)
    End Sub

    Public Sub GetButtonScaledImage(ByVal button As RadButton, ByVal size As Integer)
        button.Image = ScaleToDesignSize(button.Image, size)
    End Sub

    Public Sub GetCheckBoxScaledImage(ByVal checkBox As RadCheckBox, ByVal size As Integer)
        checkBox.Image = ScaleToDesignSize(checkBox.Image, size)
    End Sub

    Public Sub GetRadioButtonScaledImage(ByVal radioButton As RadRadioButton, ByVal size As Integer)
        radioButton.Image = ScaleToDesignSize(radioButton.Image, size)
    End Sub

    ''' <summary>
    ''' Gives the button element the named image resource at the scaled size.
    ''' </summary>
    Public Sub GetButtonElementScaledImage(ByVal buttonElement As RadButtonElement, ByVal size As Integer, ByVal resourceName As String)
        buttonElement.Image = GetScaledImage(resourceName, size)
    End Sub

    ''' <summary>
    ''' Scales the image of every item on every strip of the bar from its own size.
    ''' </summary>
    Public Sub GetCommandBarScaledImages(ByVal commandBar As RadCommandBar)
        If MyGlobalVariables.CurrentInterfaceScaleFactor = 1 Then Exit Sub
        For Each row As CommandBarRowElement In commandBar.Rows
            For Each strip As CommandBarStripElement In row.Strips
                For Each item As RadCommandBarBaseItem In strip.Items
                    If item.Image IsNot Nothing Then item.Image = ScaleToDesignSize(item.Image, item.Image.Width)
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Scales the image of every button in every group of every tab from its own size.
    ''' </summary>
    Public Sub GetRibbonBarScaledImages(ByVal ribbonBar As RadRibbonBar)
        If MyGlobalVariables.CurrentInterfaceScaleFactor = 1 Then Exit Sub
        For Each tab As RibbonTab In ribbonBar.CommandTabs
            For Each group As RadRibbonBarGroup In tab.Items.OfType(Of RadRibbonBarGroup)()
                For Each button As RadButtonElement In group.Items.OfType(Of RadButtonElement)()
                    If button.Image IsNot Nothing Then button.Image = ScaleToDesignSize(button.Image, button.Image.Width)
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Scales the strip's image size and the image of every item and sub-item from its own size.
    ''' </summary>
    Public Sub GetContextMenuStripScaledImages(ByVal menuStrip As ContextMenuStrip)
        If MyGlobalVariables.CurrentInterfaceScaleFactor = 1 Then Exit Sub
        menuStrip.ImageScalingSize = New Size(ScalingUtilities.ScaleInterfaceValue(menuStrip.ImageScalingSize.Width),
                                              ScalingUtilities.ScaleInterfaceValue(menuStrip.ImageScalingSize.Height))
        ScaleItemImages(menuStrip.Items)
    End Sub

    Private Sub ScaleItemImages(ByVal items As ToolStripItemCollection)
        For Each item As ToolStripItem In items
            If item.Image IsNot Nothing Then item.Image = ScaleToDesignSize(item.Image, item.Image.Width)
            Dim dropDownItem As ToolStripDropDownItem = TryCast(item, ToolStripDropDownItem)
            If dropDownItem IsNot Nothing AndAlso dropDownItem.HasDropDownItems Then ScaleItemImages(dropDownItem.DropDownItems)
        Next
    End Sub

End Module
