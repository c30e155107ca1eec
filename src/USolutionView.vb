''' <summary>
''' The solution view: the answer key's pages, and in the property grid the solution's own settings
''' (hidden text, hidden answers, notes). Its layout, header, footer, title group and page come
''' from the document, which hands them over before each build. Every change rebuilds the pages
''' and raises OnSolutionChanged.
''' </summary>
Public Class USolutionView

    Public ReadOnly Property MySolution As New SolutionDocument

    ''' <summary>
    ''' True once the pages have been built, so that there is something to scroll to.
    ''' </summary>
    Public Property IsCreated As Boolean

    Public Event OnSolutionChanged As EventHandler(Of MyEventArgs)

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        AddPropertyChoice("Solution", Function() MySolution.MyProperties, Nothing)
    End Sub

#Region " Container "

    Protected Overrides ReadOnly Property PageCount As Integer
        Get
            Return MySolution.Pages.Count
        End Get
    End Property

    Protected Overrides ReadOnly Property PageSize As Size
        Get
            Return New Size(MySolution.BoundsWidth, MySolution.BoundsHeight)
        End Get
    End Property

    Protected Overrides Property PageZoom As Integer
        Get
            Return MySolution.Zoom
        End Get
        Set(value As Integer)
            MySolution.Zoom = value
        End Set
    End Property

    Protected Overrides Property PageIndex As Integer
        Get
            Return MySolution.PageCurrent
        End Get
        Set(value As Integer)
            MySolution.PageCurrent = value
        End Set
    End Property

    Protected Overrides Sub DrawCurrentPage(graphics As Graphics)
        MySolution.Draw(graphics)
    End Sub

#End Region

    ''' <summary>
    ''' Lays out items and shows the pages at the item numbered itemNumber (one-based; 0 leaves the
    ''' view at the top).
    ''' </summary>
    Public Sub CreateView(items As TestItemCollection, startEndProgress As Boolean, Optional itemNumber As Integer = 0)
        MySolution.DataItems = items
        CreateView(startEndProgress)
        If itemNumber > 0 Then GoToItem(itemNumber)
    End Sub

    ''' <summary>
    ''' Lays out the items the solution holds again and shows the pages.
    ''' </summary>
    Public Sub CreateView(startEndProgress As Boolean)
        MySolution.BuildView(startEndProgress, False)
        IsCreated = True
        ShowProperties()
        DrawDocument()
    End Sub

    Public Sub DrawDocument()
        DrawPages()
    End Sub

    Public Sub GoToItem(itemNumber As Integer)
        ScrollToItem(MySolution.SolutionItems, itemNumber)
    End Sub

    Public Sub PrintDocument(copies As Short)
        MySolution.PrintSolutions(copies)
    End Sub

    ''' <summary>
    ''' The solution's printer changed (print dialog): the document's paper and margins, which the
    ''' solution shares, are set on that printer and the pages are laid out on them again.
    ''' </summary>
    Public Sub OnPrinterChanged(sender As Object, e As EventArgs)
        MySolution.SetPrinterAndPageSettings()
        SolutionChanged()
    End Sub

    Friend Overrides Sub PropertiesChanged(propertyName As String)
        SolutionChanged()
    End Sub

    Private Sub SolutionChanged()
        Using New Hourglass
            CreateView(False)
        End Using
        RaiseEvent OnSolutionChanged(Me, New MyEventArgs())
    End Sub

    Public Overrides Sub Close()
        MyBase.Close()
        MySolution.Dispose()
    End Sub

End Class
