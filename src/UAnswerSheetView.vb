''' <summary>
''' The answer sheet view: the answer sheet's pages, and in the property grid its layout, design
''' item, header and footer settings; its title group is edited in its own dialog. Every change
''' rebuilds the pages and raises OnAnswerSheetChanged.
''' </summary>
Public Class UAnswerSheetView

    Public ReadOnly Property MyAnswerSheet As New AnswerSheetDocument

    Public Event OnAnswerSheetChanged As EventHandler(Of MyEventArgs)

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        AddPropertyChoice("Layout", Function() MyAnswerSheet.Properties.AnswerSheetLayout, Function() Expansions.AnswerSheetPropertyExpansionLayout)
        AddPropertyChoice("Design Items", Function() MyAnswerSheet.Properties.DesignItems, Function() Expansions.AnswerSheetPropertyExpansionDesign)
        AddPropertyChoice("Header", Function() MyAnswerSheet.Properties.MyHeaderProperties, Function() Expansions.HeaderFooterPropertyExpansion)
        AddPropertyChoice("Footer", Function() MyAnswerSheet.Properties.MyFooterProperties, Function() Expansions.HeaderFooterPropertyExpansion)
    End Sub

#Region " Container "

    Protected Overrides ReadOnly Property PageCount As Integer
        Get
            Return MyAnswerSheet.Pages.Count
        End Get
    End Property

    Protected Overrides ReadOnly Property PageSize As Size
        Get
            Return New Size(MyAnswerSheet.BoundsWidth, MyAnswerSheet.BoundsHeight)
        End Get
    End Property

    Protected Overrides Property PageZoom As Integer
        Get
            Return MyAnswerSheet.Zoom
        End Get
        Set(value As Integer)
            MyAnswerSheet.Zoom = value
        End Set
    End Property

    Protected Overrides Property PageIndex As Integer
        Get
            Return MyAnswerSheet.PageCurrent
        End Get
        Set(value As Integer)
            MyAnswerSheet.PageCurrent = value
        End Set
    End Property

    Protected Overrides Sub DrawCurrentPage(graphics As Graphics)
        MyAnswerSheet.Draw(graphics)
    End Sub

#End Region

    ''' <summary>
    ''' Lays out the answer entries of items and shows the pages.
    ''' </summary>
    Public Sub CreateView(items As TestItemCollection)
        MyAnswerSheet.DataItems = items
        CreateView()
    End Sub

    ''' <summary>
    ''' Lays out the items the answer sheet holds again and shows the pages.
    ''' </summary>
    Public Sub CreateView()
        MyAnswerSheet.BuildView()
        ShowProperties()
        DrawAnswerSheet()
    End Sub

    Public Sub DrawAnswerSheet()
        DrawPages()
    End Sub

    Public Sub PrintDocument(answerSheets As Short, answerKeys As Short)
        MyAnswerSheet.PrintWorksheets(answerSheets)
        MyAnswerSheet.PrintAnswerKeys(answerKeys)
    End Sub

    ''' <summary>
    ''' The answer sheet's printer changed (print dialog): its saved paper and margins are set on
    ''' that printer and the pages are laid out on them again.
    ''' </summary>
    Public Sub OnPrinterChanged(sender As Object, e As EventArgs)
        MyAnswerSheet.SetPrinterAndPageSettings()
        AnswerSheetChanged()
    End Sub

    Friend Overrides Sub PropertiesChanged(propertyName As String)
        AnswerSheetChanged()
    End Sub

    Private Sub AnswerSheetChanged()
        Using New Hourglass
            CreateView()
        End Using
        RaiseEvent OnAnswerSheetChanged(Me, New MyEventArgs())
    End Sub

    Private Sub ButtonTitleGroup_Click(sender As Object, e As EventArgs) Handles ButtonTitleGroup.Click
        Using dialog As New FormTitleGroupDialog
            dialog.IsDocument = False
            dialog.TestFileName = MyAnswerSheet.TestFileName
            dialog.TestVersion = CStr(MyAnswerSheet.CurrentTestVersion)
            dialog.SerialNumber = MyAnswerSheet.SerialNumber
            dialog.MyTitleGroupProperties = DirectCast(MyAnswerSheet.Properties.MyTitleGroupProperties.Clone, TitleGroupProperties)
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                MyAnswerSheet.Properties.MyTitleGroupProperties = dialog.MyTitleGroupProperties
                AnswerSheetChanged()
            End If
        End Using
    End Sub

    Public Overrides Sub Close()
        MyBase.Close()
        MyAnswerSheet.Dispose()
    End Sub

End Class
