Imports Telerik.WinControls
Imports Telerik.WinControls.UI

''' <summary>
''' What the document, answer sheet and solution views share. On the left, the property grid shows
''' one group of the container's settings, and the drop-down above it chooses the group. On the
''' right, the container's pages are drawn one below the other at the container's Zoom, in a
''' double-buffered picture box sized to the pages and scrolled by its panel. Each view says how its
''' container is reached through the overridable members below.
''' </summary>
Public Class UPagedView

    ''' <summary>
    ''' The gray margin around and between the pages on screen, in pixels.
    ''' </summary>
    Private Const PageGap As Integer = 16

    Private m_dropDownMenu As PropertyGridDefaultContextMenu
    ''' <summary>
    ''' One entry per group in the drop-down: the object the grid edits and the saved expansion of
    ''' its categories (Nothing when none is saved). Both are read when the group is shown, because
    ''' opening a test or handing settings over can replace the objects.
    ''' </summary>
    Private ReadOnly m_choices As New List(Of Tuple(Of Func(Of Object), Func(Of PropertyExpansion)))
    Private m_shownChoice As Integer = -1

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        Dim myFont As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(myFont.Name, 9, myFont.Style)
        Me.RadPropertyGrid1.Font = New Font(myFont.Name, 9.75, myFont.Style)
        Me.RadPropertyGrid1.ItemHeight = 27
        Me.RadPropertyGrid1.TabStop = False
    End Sub

#Region " The container "

    ''' <summary>
    ''' Where the application keeps which categories of each group of settings are expanded.
    ''' </summary>
    Protected Shared ReadOnly Property Expansions As PropertyGridExpansion
        Get
            Return RadFormWorkspace.AppSettings.MyPropertyGridExpansion
        End Get
    End Property

    Protected Overridable ReadOnly Property PageCount As Integer
        Get
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' The size of one page at 100 percent.
    ''' </summary>
    Protected Overridable ReadOnly Property PageSize As Size
        Get
            Return Size.Empty
        End Get
    End Property

    ''' <summary>
    ''' The container's Zoom, a percentage.
    ''' </summary>
    Protected Overridable Property PageZoom As Integer

    ''' <summary>
    ''' The container's PageCurrent, the zero-based page its Draw paints.
    ''' </summary>
    Protected Overridable Property PageIndex As Integer

    ''' <summary>
    ''' Draws the container's current page at its zoom, with the page's top-left corner at the
    ''' origin.
    ''' </summary>
    Protected Overridable Sub DrawCurrentPage(graphics As Graphics)
    End Sub

    ''' <summary>
    ''' Called after the user changed a property in the grid: the view rebuilds its pages and tells
    ''' the test that it changed.
    ''' </summary>
    Friend Overridable Sub PropertiesChanged(propertyName As String)
    End Sub

#End Region

#Region " Pages "

    ''' <summary>
    ''' Sets the container's zoom and redraws, keeping the page at the top of the view in view.
    ''' </summary>
    Public Sub SetZoom(zoom As Integer)
        Dim page As Integer = PageAtScrollPosition()
        PageZoom = zoom
        DrawPages()
        ScrollToPage(page, 0)
    End Sub

    ''' <summary>
    ''' Sizes the picture box to the pages at the current zoom and repaints it.
    ''' </summary>
    Protected Sub DrawPages()
        Dim page As Size = ZoomedPageSize()
        Me.PictureBoxPages.Size = New Size(Math.Max(Me.PanelPages.ClientSize.Width, page.Width + 2 * PageGap),
                                           PageCount * (page.Height + PageGap) + PageGap)
        Me.PictureBoxPages.Invalidate()
    End Sub

    ''' <summary>
    ''' Scrolls the view to the item numbered itemNumber (one-based, as ItemIndex), or to the
    ''' nearest laid-out item before it when that item has no layout (inactive, or not shown in this
    ''' view). A question is scrolled to its number; any other item to the top of its first page.
    ''' </summary>
    Protected Sub ScrollToItem(items As DocumentItemCollection, itemNumber As Integer)
        If items Is Nothing Then Exit Sub
        Dim found As DocumentItem = Nothing
        For Each item As DocumentItem In items
            If item.ItemIndex > itemNumber Then Exit For
            found = item
        Next
        If found Is Nothing AndAlso items.Count > 0 Then found = items(0)
        If found Is Nothing Then Exit Sub
        ScrollToPage(found.StartingPageIndex, If(found.NumberLabel Is Nothing, 0, found.NumberLabel.Top))
    End Sub

    ''' <summary>
    ''' Scrolls so that the point top (in page units at 100 percent) of the page is just below the
    ''' top of the view, and makes that page the current one.
    ''' </summary>
    Protected Sub ScrollToPage(page As Integer, top As Decimal)
        If PageCount = 0 Then Exit Sub
        page = Math.Max(0, Math.Min(page, PageCount - 1))
        Dim y As Integer = page * (ZoomedPageSize().Height + PageGap) + CInt(top * PageZoom / 100)
        Me.PanelPages.AutoScrollPosition = New Point(-Me.PanelPages.AutoScrollPosition.X, y)
        PageIndex = page
    End Sub

    Private Function ZoomedPageSize() As Size
        Return New Size(CInt(PageSize.Width * PageZoom / 100), CInt(PageSize.Height * PageZoom / 100))
    End Function

    ''' <summary>
    ''' The page that shows at the top of the view.
    ''' </summary>
    Private Function PageAtScrollPosition() As Integer
        Dim index As Integer = -Me.PanelPages.AutoScrollPosition.Y \ (ZoomedPageSize().Height + PageGap)
        Return Math.Max(0, Math.Min(index, PageCount - 1))
    End Function

    ''' <summary>
    ''' Paints each page in the area to repaint: the container draws its current page, so each page
    ''' is made current in turn, clipped to its place and moved there. Afterwards the page at the top
    ''' of the view is left current, which is the page the print dialog starts from.
    ''' </summary>
    Private Sub PictureBoxPages_Paint(sender As Object, e As PaintEventArgs) Handles PictureBoxPages.Paint
        Dim page As Size = ZoomedPageSize()
        Dim left As Integer = Math.Max(PageGap, (Me.PictureBoxPages.Width - page.Width) \ 2)
        For index As Integer = 0 To PageCount - 1
            Dim bounds As New Rectangle(left, PageGap + index * (page.Height + PageGap), page.Width, page.Height)
            If Not bounds.IntersectsWith(e.ClipRectangle) Then Continue For
            e.Graphics.DrawRectangle(Pens.DimGray, bounds.Left - 1, bounds.Top - 1, bounds.Width + 1, bounds.Height + 1)
            Dim state As Drawing2D.GraphicsState = e.Graphics.Save()
            ' The page clears its own background, which the clip keeps to the page.
            e.Graphics.SetClip(bounds, Drawing2D.CombineMode.Intersect)
            e.Graphics.TranslateTransform(bounds.Left, bounds.Top)
            PageIndex = index
            DrawCurrentPage(e.Graphics)
            e.Graphics.Restore(state)
        Next
        PageIndex = PageAtScrollPosition()
    End Sub

    ''' <summary>
    ''' The pages follow the panel's width only once the view is shown: while the designer code runs
    ''' the view's container does not exist yet.
    ''' </summary>
    Private Sub UPagedView_Load(sender As Object, e As EventArgs) Handles Me.Load
        AddHandler Me.PanelPages.Resize, AddressOf PanelPages_Resize
        DrawPages()
    End Sub

    Private Sub PanelPages_Resize(sender As Object, e As EventArgs)
        DrawPages()
    End Sub

#End Region

#Region " Property grid "

    ''' <summary>
    ''' Adds a group of settings to the drop-down. The first group added is shown first.
    ''' </summary>
    Protected Sub AddPropertyChoice(text As String, properties As Func(Of Object), expansion As Func(Of PropertyExpansion))
        m_choices.Add(Tuple.Create(properties, expansion))
        Me.RadDropDownListProperties.Items.Add(text)
        Me.RadDropDownListProperties.Visible = m_choices.Count > 1
    End Sub

    ''' <summary>
    ''' Puts the chosen group in the grid, unless the grid already shows that very object.
    ''' </summary>
    Protected Sub ShowProperties()
        If m_choices.Count = 0 Then Exit Sub
        If Me.RadDropDownListProperties.SelectedIndex < 0 Then Me.RadDropDownListProperties.SelectedIndex = 0
        Dim choice As Integer = Me.RadDropDownListProperties.SelectedIndex
        If choice = m_shownChoice AndAlso Me.RadPropertyGrid1.SelectedObject Is m_choices(choice).Item1.Invoke() Then Exit Sub
        SavePropertyExpansion()
        m_shownChoice = choice
        Me.RadPropertyGrid1.SelectedObject = m_choices(choice).Item1.Invoke()
        Utilities.OrderPropertyGridItems(Me.RadPropertyGrid1)
        Dim expansion As PropertyExpansion = If(m_choices(choice).Item2 Is Nothing, Nothing, m_choices(choice).Item2.Invoke())
        If expansion Is Nothing Then
            Me.RadPropertyGrid1.ExpandAllGridItems()
        Else
            Utilities.ApplyPropertyExpansion(expansion, Me.RadPropertyGrid1)
        End If
    End Sub

    ''' <summary>
    ''' Keeps which categories of the shown group are expanded, for the next time it is shown.
    ''' </summary>
    Private Sub SavePropertyExpansion()
        If m_shownChoice < 0 OrElse m_choices(m_shownChoice).Item2 Is Nothing Then Exit Sub
        Utilities.SavePropertyExpansion(m_choices(m_shownChoice).Item2.Invoke(), Me.RadPropertyGrid1)
    End Sub

    ''' <summary>
    ''' Lets go of the container's settings. Each view then disposes its container.
    ''' </summary>
    Public Overridable Sub Close()
        SavePropertyExpansion()
        m_shownChoice = -1
        Me.RadPropertyGrid1.SelectedObject = Nothing
    End Sub

    Private Sub RadDropDownListProperties_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles RadDropDownListProperties.SelectedIndexChanged
        ShowProperties()
    End Sub

    Private Sub RadPropertyGrid1_EditorRequired(sender As Object, e As PropertyGridEditorRequiredEventArgs) Handles RadPropertyGrid1.EditorRequired
        If e.Item.Name.Contains("Font") Then
            e.Editor = New CustomFontEditor()
        End If
        If e.Item.Name.Contains("Color") Then
            Dim colorEditor As New CustomColorEditor()
            colorEditor.PropertyItem = DirectCast(e.Item, PropertyGridItem)
            e.Editor = colorEditor
        End If
        ' The header's and footer's picture: the grid object is a HeaderProperties or a
        ' FooterProperties, which both keep the picture in MyImage.
        If e.Item.Name.Equals("MyPicture") Then
            Dim imageEditor As New CustomImageEditor()
            imageEditor.MyImage = ImageUtilities.GetClonedImage(Me.RadPropertyGrid1.SelectedObject.MyImage)
            imageEditor.IsEditedFor = "header"
            AddHandler imageEditor.OnImageEdited, AddressOf UpdateAfterImageChange
            e.Editor = imageEditor
        End If
    End Sub

    Private Sub UpdateAfterImageChange(sender As Object, e As EventArguments.ImageEditedEventArgs)
        If e.MyImage IsNot Nothing Then
            Me.RadPropertyGrid1.SelectedObject.MyImage = ImageUtilities.GetClonedImage(e.MyImage)
            PropertiesChanged("MyImage")
        End If
        Me.RadPropertyGrid1.EndEdit()
    End Sub

    ''' <summary>
    ''' A drop-down choice takes effect as soon as it is made.
    ''' </summary>
    Private Sub RadPropertyGrid1_ValueChanged(sender As Object, e As EventArgs) Handles RadPropertyGrid1.ValueChanged
        If TypeOf sender Is PropertyGridDropDownListEditor Then
            Me.RadPropertyGrid1.EndEdit()
        End If
    End Sub

    Private Sub RadPropertyGrid1_PropertyValueChanged(sender As Object, e As PropertyGridItemValueChangedEventArgs) Handles RadPropertyGrid1.PropertyValueChanged
        PropertiesChanged(e.Item.Name)
    End Sub

    Private Sub RadPropertyGrid1_ContextMenuOpening(sender As Object, e As PropertyGridContextMenuOpeningEventArgs) Handles RadPropertyGrid1.ContextMenuOpening
        m_dropDownMenu = TryCast(e.Menu, PropertyGridDefaultContextMenu)
        RemoveHandler e.Menu.DropDownOpening, AddressOf Menu_DropDownOpening
        AddHandler e.Menu.DropDownOpening, AddressOf Menu_DropDownOpening
    End Sub

    ''' <summary>
    ''' Leaves only the first entry and those after the seventh of the grid's menu, as the other
    ''' property grids of the program do.
    ''' </summary>
    Private Sub Menu_DropDownOpening(sender As Object, e As System.ComponentModel.CancelEventArgs)
        If m_dropDownMenu IsNot Nothing Then
            For index As Integer = 1 To 7
                m_dropDownMenu.Items(index).Visibility = ElementVisibility.Collapsed
            Next
            m_dropDownMenu.SortMenuItem.Visibility = ElementVisibility.Collapsed
        End If
    End Sub

#End Region

End Class
