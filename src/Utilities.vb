Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

''' <summary>
''' General helpers: messages, pausing for events, shuffling, ordering, cloning, unit conversion,
''' border drawing and property grid state.
''' </summary>
Public Module Utilities

    Private ReadOnly m_random As New Random()

#Region "  Messages  "

    ''' <summary>
    ''' Message boxes carry the product name as caption and read right to left when the
    ''' application layout is right to left.
    ''' </summary>
    Private Function ShowMessage(ByVal owner As IWin32Window, ByVal message As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
        Dim options As MessageBoxOptions = 0
        If RadFormWorkspace.AppSettings.RtlLayout Then options = MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign
        Return MessageBox.Show(owner, message, Application.ProductName, buttons, icon, MessageBoxDefaultButton.Button1, options)
    End Function

    Public Sub ShowInfoMessage(ByVal message As String)
        ShowMessage(Nothing, message, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Sub ShowInfoMessage(ByVal owner As IWin32Window, ByVal message As String)
        ShowMessage(owner, message, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Sub ShowWarningMessage(ByVal message As String)
        ShowMessage(Nothing, message, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Public Sub ShowErrorMessage(ByVal message As String)
        ShowMessage(Nothing, message, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Public Function ShowQuestionMessageYesNo(ByVal owner As IWin32Window, ByVal message As String) As DialogResult
        Return ShowMessage(owner, message, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
    End Function

    Public Function ShowQuestionMessageYesNoCancel(ByVal owner As IWin32Window, ByVal message As String) As DialogResult
        Return ShowMessage(owner, message, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
    End Function

#End Region

    ''' <summary>
    ''' Keeps processing window messages for the given number of milliseconds.
    ''' </summary>
    Public Sub PauseForEvents(ByVal milliseconds As Integer)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If watch.ElapsedMilliseconds >= milliseconds Then Exit Do
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Function GetNewGuid() As String
        Return Guid.NewGuid().ToString()
    End Function

    Public Function IsEvenNumber(ByVal number As Integer) As Boolean
        Return number Mod 2 = 0
    End Function

    ''' <summary>
    ''' Equal when the ARGB values match, whatever the colours' names.
    ''' </summary>
    Public Function ColorsAreEqual(ByVal color1 As Color, ByVal color2 As Color) As Boolean
        Return color1.ToArgb = color2.ToArgb
    End Function

    ''' <summary>
    ''' Replaces each line break (CR LF, CR or LF) by a space.
    ''' </summary>
    Public Function StripReturns(ByVal text As String) As String
        If text Is Nothing Then Return String.Empty
        Return text.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
    End Function

    ''' <summary>
    ''' A copy of the object and everything it refers to, made by serialization. An object that
    ''' cannot be serialized is copied through ICloneable.
    ''' </summary>
    Public Function DeepClone(ByVal source As Object) As Object
        If source Is Nothing Then Return Nothing
        Try
            Using stream As New MemoryStream
                Dim formatter As New BinaryFormatter
                formatter.Serialize(stream, source)
                stream.Position = 0
                Return formatter.Deserialize(stream)
            End Using
        Catch ex As SerializationException
            Return CType(source, ICloneable).Clone()
        End Try
    End Function

#Region "  Shuffling and ordering  "

    Private Sub Shuffle(ByVal items As IList)
        For i As Integer = items.Count - 1 To 1 Step -1
            Dim j As Integer = m_random.Next(i + 1)
            Dim item As Object = items(i)
            items(i) = items(j)
            items(j) = item
        Next
    End Sub

    ''' <summary>
    ''' Shuffles the list in place and returns it.
    ''' </summary>
    Public Function RandomizeObjects(ByVal items As ArrayList) As ArrayList
        Shuffle(items)
        Return items
    End Function

    ''' <summary>
    ''' Shuffles the list box's items in place and returns the list box.
    ''' </summary>
    Public Function RandomizeObjects(ByVal myListBox As ListBox) As ListBox
        Dim items As New ArrayList(myListBox.Items)
        Shuffle(items)
        myListBox.Items.Clear()
        myListBox.Items.AddRange(items.ToArray)
        Return myListBox
    End Function

    Public Function GetOrderedIntegers(ByVal numbers As ArrayList, ByVal ascending As Boolean) As ArrayList
        Dim result As New ArrayList(numbers)
        result.Sort()
        If Not ascending Then result.Reverse()
        Return result
    End Function

    ''' <summary>
    ''' The indexes of the selected rows, smallest first.
    ''' </summary>
    Public Function GetOrderedSelectedRowsIndexes(ByVal rows As GridViewSelectedRowsCollection) As ArrayList
        Dim result As New ArrayList
        For Each row As GridViewRowInfo In rows
            result.Add(row.Index)
        Next
        result.Sort()
        Return result
    End Function

    ''' <summary>
    ''' Elements are placed row by row; this reorders them so their numbers run down the columns
    ''' instead. The first columns take one more element when the count does not divide evenly,
    ''' matching the short last row: 5 elements in 2 columns give 1, 4, 2, 5, 3.
    ''' </summary>
    Public Function GetReorderedItemIndexesForColumns(ByVal itemIndexes As List(Of ItemIndexProperties), ByVal numberOfColumns As Integer) As List(Of ItemIndexProperties)
        Dim count As Integer = itemIndexes.Count
        If numberOfColumns < 2 OrElse count = 0 Then Return New List(Of ItemIndexProperties)(itemIndexes)

        Dim rows As Integer = (count + numberOfColumns - 1) \ numberOfColumns
        Dim fullColumns As Integer = count - (rows - 1) * numberOfColumns
        Dim result As New List(Of ItemIndexProperties)
        For slot As Integer = 0 To count - 1
            Dim row As Integer = slot \ numberOfColumns
            Dim column As Integer = slot Mod numberOfColumns
            Dim columnStart As Integer = column * rows - Math.Max(0, column - fullColumns)
            result.Add(itemIndexes(columnStart + row))
        Next
        Return result
    End Function

#End Region

#Region "  Units  "

    Public Function HundredthsOfInchToTenthsOfInch(ByVal hundredths As Integer) As Integer
        Return CInt(Math.Round(hundredths / 10, MidpointRounding.AwayFromZero))
    End Function

    ''' <summary>
    ''' Centimetres with one decimal: 100 gives "2.5".
    ''' </summary>
    Public Function HundredthsOfInchToCM(ByVal hundredths As Integer) As String
        Return (hundredths * 2.54 / 100).ToString("0.0")
    End Function

    ''' <summary>
    ''' The fraction as a whole number and a reduced fraction: 15/10 gives "1 1/2", 10/10 "1" and
    ''' 4/10 "2/5".
    ''' </summary>
    Public Function FractionToLowestTermString(ByVal numerator As Integer, ByVal denominator As Integer) As String
        Dim whole As Integer = numerator \ denominator
        Dim remainder As Integer = numerator Mod denominator
        If remainder = 0 Then Return whole.ToString

        Dim a As Integer = remainder, b As Integer = denominator
        Do While b <> 0
            Dim r As Integer = a Mod b
            a = b
            b = r
        Loop
        Dim fraction As String = (remainder \ a).ToString & "/" & (denominator \ a).ToString
        If whole = 0 Then Return fraction
        Return whole.ToString & " " & fraction
    End Function

#End Region

#Region "  Borders  "

    ''' <summary>
    ''' Draws the chosen sides of the box. Coordinates are in drawing units and are multiplied by
    ''' zoom, then moved by the offsets.
    ''' </summary>
    Public Sub DrawBorderRectangular(ByVal myGraphics As Graphics, ByVal left As Decimal, ByVal right As Decimal, ByVal top As Decimal, ByVal bottom As Decimal,
                                     ByVal zoom As Decimal, ByVal leftOffset As Integer, ByVal topOffset As Integer,
                                     ByVal hasLeft As Boolean, ByVal hasRight As Boolean, ByVal hasTop As Boolean, ByVal hasBottom As Boolean,
                                     ByVal lineWidth As Decimal, ByVal lineColor As Color)
        Dim x1 As Single = CSng(left * zoom - leftOffset), x2 As Single = CSng(right * zoom - leftOffset)
        Dim y1 As Single = CSng(top * zoom - topOffset), y2 As Single = CSng(bottom * zoom - topOffset)
        Using myPen As New Pen(lineColor, CSng(lineWidth * zoom))
            myPen.StartCap = Drawing2D.LineCap.Square
            myPen.EndCap = Drawing2D.LineCap.Square
            If hasLeft Then myGraphics.DrawLine(myPen, x1, y1, x1, y2)
            If hasRight Then myGraphics.DrawLine(myPen, x2, y1, x2, y2)
            If hasTop Then myGraphics.DrawLine(myPen, x1, y1, x2, y1)
            If hasBottom Then myGraphics.DrawLine(myPen, x1, y2, x2, y2)
        End Using
    End Sub

    ''' <summary>
    ''' As DrawBorderRectangular, with a rounded corner wherever two drawn sides meet. The corner
    ''' radius is a tenth of the height, at most 20 units.
    ''' </summary>
    Public Sub DrawBorderRounded(ByVal myGraphics As Graphics, ByVal left As Decimal, ByVal right As Decimal, ByVal top As Decimal, ByVal bottom As Decimal, ByVal height As Decimal,
                                 ByVal zoom As Decimal, ByVal leftOffset As Integer, ByVal topOffset As Integer,
                                 ByVal hasLeft As Boolean, ByVal hasRight As Boolean, ByVal hasTop As Boolean, ByVal hasBottom As Boolean,
                                 ByVal lineWidth As Decimal, ByVal lineColor As Color)
        Dim x1 As Single = CSng(left * zoom - leftOffset), x2 As Single = CSng(right * zoom - leftOffset)
        Dim y1 As Single = CSng(top * zoom - topOffset), y2 As Single = CSng(bottom * zoom - topOffset)
        Dim radius As Single = CSng(Math.Min(height / 10, 20) * zoom)
        radius = Math.Min(radius, Math.Min(x2 - x1, y2 - y1) / 2)
        If radius <= 0 Then
            DrawBorderRectangular(myGraphics, left, right, top, bottom, zoom, leftOffset, topOffset, hasLeft, hasRight, hasTop, hasBottom, lineWidth, lineColor)
            Exit Sub
        End If
        Dim d As Single = radius * 2

        ' Each side is shortened by the radius at every end where it meets another drawn side.
        Dim topLeft As Boolean = hasTop AndAlso hasLeft, topRight As Boolean = hasTop AndAlso hasRight
        Dim bottomLeft As Boolean = hasBottom AndAlso hasLeft, bottomRight As Boolean = hasBottom AndAlso hasRight
        Using myPen As New Pen(lineColor, CSng(lineWidth * zoom))
            If hasTop Then myGraphics.DrawLine(myPen, x1 + If(topLeft, radius, 0), y1, x2 - If(topRight, radius, 0), y1)
            If hasBottom Then myGraphics.DrawLine(myPen, x1 + If(bottomLeft, radius, 0), y2, x2 - If(bottomRight, radius, 0), y2)
            If hasLeft Then myGraphics.DrawLine(myPen, x1, y1 + If(topLeft, radius, 0), x1, y2 - If(bottomLeft, radius, 0))
            If hasRight Then myGraphics.DrawLine(myPen, x2, y1 + If(topRight, radius, 0), x2, y2 - If(bottomRight, radius, 0))
            If topLeft Then myGraphics.DrawArc(myPen, x1, y1, d, d, 180, 90)
            If topRight Then myGraphics.DrawArc(myPen, x2 - d, y1, d, d, 270, 90)
            If bottomRight Then myGraphics.DrawArc(myPen, x2 - d, y2 - d, d, d, 0, 90)
            If bottomLeft Then myGraphics.DrawArc(myPen, x1, y2 - d, d, d, 90, 90)
        End Using
    End Sub

#End Region

#Region "  Property grids and themes  "

    ''' <summary>
    ''' Sorts the grid by category and by name. The categories and display names carry two-digit
    ''' prefixes ("00General", "01Picture"), so this gives the order they are numbered in.
    ''' </summary>
    Public Sub OrderPropertyGridItems(ByVal grid As RadPropertyGrid)
        grid.PropertySort = PropertySort.Categorized
        grid.SortOrder = SortOrder.None
        grid.SortOrder = SortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Expands the groups whose names were saved as expanded and collapses the others.
    ''' </summary>
    Public Sub ApplyPropertyExpansion(ByVal expansion As PropertyExpansion, ByVal grid As RadPropertyGrid)
        Dim expandedGroups As New HashSet(Of String)(expansion.ExpandedGroups.Split(";"c))
        For Each group As PropertyGridGroupItem In grid.Groups
            group.Expanded = expandedGroups.Contains(group.Name)
        Next
    End Sub

    ''' <summary>
    ''' Saves the names of the expanded groups, separated by semicolons.
    ''' </summary>
    Public Sub SavePropertyExpansion(ByVal expansion As PropertyExpansion, ByVal grid As RadPropertyGrid)
        Dim expandedGroups As New List(Of String)
        For Each group As PropertyGridGroupItem In grid.Groups
            If group.Expanded Then expandedGroups.Add(group.Name)
        Next
        expansion.ExpandedGroups = String.Join(";", expandedGroups)
    End Sub

    Public Function GetThemeRepositoryBackColor(ByVal repository As StyleRepository) As Color
        Return GetRepositoryColor(repository, "BackColor")
    End Function

    Public Function GetThemeRepositoryForeColor(ByVal repository As StyleRepository) As Color
        Return GetRepositoryColor(repository, "ForeColor")
    End Function

    ''' <summary>
    ''' The colour the repository sets for the property, or Color.Empty when it sets none.
    ''' </summary>
    Private Function GetRepositoryColor(ByVal repository As StyleRepository, ByVal propertyName As String) As Color
        If repository Is Nothing Then Return Color.Empty
        For Each setting As PropertySetting In repository.Settings
            If setting.Name = propertyName AndAlso TypeOf setting.Value Is Color Then Return CType(setting.Value, Color)
        Next
        Return Color.Empty
    End Function

#End Region

End Module
