''' <summary>
''' The document view: the printed test's pages, and in the property grid the document's layout,
''' question item, design item, header and footer settings. The title group is edited in its own
''' dialog, and the page in the page setup dialog. Every change rebuilds the pages, marks the
''' answer sheet and the solution (which take settings from the document) for a rebuild, and
''' raises OnDocumentChanged.
''' </summary>
Public Class UDocumentView

    Public ReadOnly Property MyDocument As New Document

    ''' <summary>
    ''' True once the pages have been built, so that there is something to scroll to.
    ''' </summary>
    Public Property IsCreated As Boolean
    Public Property SolutionMustRedraw As Boolean
    Public Property AnswerSheetMustRedraw As Boolean

    ''' <summary>
    ''' Run when the fill-in-the-blanks numbering changes here, so that the design view renumbers
    ''' the blanks it shows.
    ''' </summary>
    Public Property DelegateUpdateFillBlankStyle As Action

    Public Event OnDocumentChanged As EventHandler(Of MyEventArgs)

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        AddPropertyChoice("Layout", Function() MyDocument.MyProperties.DocumentLayout, Function() Expansions.DocumentPropertyExpansionLayout)
        AddPropertyChoice("Question Items", Function() MyDocument.MyProperties.MyQuestionItems, Function() Expansions.DocumentPropertyExpansionQuestions)
        AddPropertyChoice("Design Items", Function() MyDocument.MyProperties.MyDesignItems, Function() Expansions.DocumentPropertyExpansionDesign)
        AddPropertyChoice("Header", Function() MyDocument.MyProperties.MyHeaderProperties, Function() Expansions.HeaderFooterPropertyExpansion)
        AddPropertyChoice("Footer", Function() MyDocument.MyProperties.MyFooterProperties, Function() Expansions.HeaderFooterPropertyExpansion)
    End Sub

#Region " Container "

    Protected Overrides ReadOnly Property PageCount As Integer
        Get
            Return MyDocument.Pages.Count
        End Get
    End Property

    Protected Overrides ReadOnly Property PageSize As Size
        Get
            Return New Size(MyDocument.BoundsWidth, MyDocument.BoundsHeight)
        End Get
    End Property

    Protected Overrides Property PageZoom As Integer
        Get
            Return MyDocument.Zoom
        End Get
        Set(value As Integer)
            MyDocument.Zoom = value
        End Set
    End Property

    Protected Overrides Property PageIndex As Integer
        Get
            Return MyDocument.PageCurrent
        End Get
        Set(value As Integer)
            MyDocument.PageCurrent = value
        End Set
    End Property

    Protected Overrides Sub DrawCurrentPage(graphics As Graphics)
        MyDocument.Draw(graphics)
    End Sub

#End Region

    ''' <summary>
    ''' Lays out items and shows the pages at the item numbered itemNumber (one-based; 0 leaves the
    ''' view at the top).
    ''' </summary>
    Public Sub CreateView(items As TestItemCollection, startEndProgress As Boolean, Optional itemNumber As Integer = 0)
        MyDocument.DataItems = items
        CreateView(startEndProgress)
        If itemNumber > 0 Then GoToItem(itemNumber)
    End Sub

    ''' <summary>
    ''' Lays out the items the document holds again and shows the pages.
    ''' </summary>
    Public Sub CreateView(startEndProgress As Boolean)
        MyDocument.BuildView(startEndProgress, False)
        IsCreated = True
        ShowProperties()
        DrawDocument()
    End Sub

    ''' <summary>
    ''' As CreateView, but a view already built keeps its scroll position; only a first build goes
    ''' to the item.
    ''' </summary>
    Public Sub UpdateView(items As TestItemCollection, startEndProgress As Boolean, itemNumber As Integer)
        Dim wasCreated As Boolean = IsCreated
        CreateView(items, startEndProgress, If(wasCreated, 0, itemNumber))
    End Sub

    Public Sub DrawDocument()
        DrawPages()
    End Sub

    Public Sub GoToItem(itemNumber As Integer)
        ScrollToItem(MyDocument.DocumentItems, itemNumber)
    End Sub

    Public Sub PrintDocument(worksheets As Short, answerKeys As Short)
        MyDocument.PrintWorksheets(worksheets)
        MyDocument.PrintAnswerKeys(answerKeys)
    End Sub

    ''' <summary>
    ''' The document's printer or page changed (page setup, or the print dialog): the page size and
    ''' margins are taken from the print document and the pages are laid out on them again.
    ''' </summary>
    Public Sub OnPrinterChanged(sender As Object, e As EventArgs)
        MyDocument.UpdatePageSettings()
        DocumentChanged()
    End Sub

    Friend Overrides Sub PropertiesChanged(propertyName As String)
        Select Case propertyName
            Case "FBElementNumberingStyle", "FBInlineNumberingDecoration"
                If DelegateUpdateFillBlankStyle IsNot Nothing Then DelegateUpdateFillBlankStyle.Invoke()
        End Select
        DocumentChanged()
    End Sub

    Private Sub DocumentChanged()
        Using New Hourglass
            CreateView(False)
        End Using
        SolutionMustRedraw = True
        AnswerSheetMustRedraw = True
        RaiseEvent OnDocumentChanged(Me, New MyEventArgs())
    End Sub

    Private Sub ButtonTitleGroup_Click(sender As Object, e As EventArgs) Handles ButtonTitleGroup.Click
        Using dialog As New FormTitleGroupDialog
            dialog.IsDocument = True
            dialog.TestFileName = MyDocument.TestFileName
            dialog.TestVersion = CStr(MyDocument.CurrentTestVersion)
            dialog.SerialNumber = MyDocument.SerialNumber
            dialog.MyTitleGroupProperties = DirectCast(MyDocument.MyProperties.MyTitleGroupProperties.Clone, TitleGroupProperties)
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                MyDocument.MyProperties.MyTitleGroupProperties = dialog.MyTitleGroupProperties
                DocumentChanged()
            End If
        End Using
    End Sub

    Private Sub ButtonPageSetup_Click(sender As Object, e As EventArgs) Handles ButtonPageSetup.Click
        If MyDocument.PageSetup() = DialogResult.OK Then OnPrinterChanged(Me, EventArgs.Empty)
    End Sub

    Public Overrides Sub Close()
        MyBase.Close()
        MyDocument.Dispose()
    End Sub

End Class
