''' <summary>
''' One page of the printed test or of the answer sheet. It is laid out and drawn like a page of
''' the answer key (header, title group on the first page, border, columns, footer).
''' </summary>
Public Class DocumentPage
    Inherits SolutionPage

    ''' <summary>
    ''' A page of the printed test, from the document's own layout and title group settings.
    ''' </summary>
    Friend Sub New(boundsWidth As Integer, boundsHeight As Integer, innerPageDimensions As PageDimensions, properties As DocumentProperties, pageNumber As Integer, numberOfColumns As Integer,
                   header As Header, footer As Footer, fileName As String, testVersion As String, serialNumber As String)
        MyBase.New(boundsWidth, boundsHeight, innerPageDimensions, PageProperties(properties.DocumentLayout, properties.MyTitleGroupProperties), pageNumber, numberOfColumns, header, footer, fileName, testVersion, serialNumber)
    End Sub

    ''' <summary>
    ''' A page of the answer sheet: no border, and numberOfColumns equal columns with a dividing
    ''' line after each but the last.
    ''' </summary>
    Friend Sub New(boundsWidth As Integer, boundsHeight As Integer, innerPageDimensions As PageDimensions, properties As AnswerSheetProperties, pageNumber As Integer, numberOfColumns As Integer,
                   header As Header, footer As Footer, fileName As String, testVersion As String, serialNumber As String)
        MyBase.New(boundsWidth, boundsHeight, innerPageDimensions, PageProperties(Nothing, properties.MyTitleGroupProperties), pageNumber, 0, header, footer, fileName, testVersion, serialNumber)
        Dim columnWidth As Decimal = WorkArea.Width / numberOfColumns
        Dim outer As Decimal = ScalingUtilities.ScaleDrawingValue(2)
        Dim inner As Decimal = ScalingUtilities.ScaleDrawingValue(10)
        For i As Integer = 0 To numberOfColumns - 1
            Columns.Add(New PageColumn(WorkArea.Left + i * columnWidth, WorkArea.Top, columnWidth, WorkArea.Height, If(i = 0, outer, inner), If(i = numberOfColumns - 1, outer, inner),
                                       ScalingUtilities.ScaleDrawingValue(properties.AnswerSheetLayout.ColumnPaddingTop), ScalingUtilities.ScaleDrawingValue(properties.AnswerSheetLayout.ColumnPaddingBottom),
                                       i < numberOfColumns - 1, properties.AnswerSheetLayout, numberOfColumns))
        Next
    End Sub

    ''' <summary>
    ''' The settings a page reads: the layout (its border and columns; Nothing gives a new layout
    ''' with no border) and the title group.
    ''' </summary>
    Private Shared Function PageProperties(layout As DocumentLayoutProperties, titleGroup As TitleGroupProperties) As SolutionProperties
        Dim result As New SolutionProperties
        If layout IsNot Nothing Then result.SolutionLayout = layout
        result.MyTitleGroupProperties = titleGroup
        Return result
    End Function

End Class

''' <summary>
''' Pages in order; Add records each page's position in its Index. Dispose disposes every page.
''' </summary>
Public Class DocumentPageCollection
    Inherits ObjectModel.Collection(Of DocumentPage)
    Implements IDisposable

    Public Overloads Sub Add(item As DocumentPage)
        If item Is Nothing Then Throw New ArgumentNullException("item")
        MyBase.Add(item)
        item.Index = Count - 1
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each page As DocumentPage In Me
            If page IsNot Nothing Then page.Dispose()
        Next
        Clear()
        GC.SuppressFinalize(Me)
    End Sub

End Class
