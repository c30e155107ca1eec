''' <summary>
''' The table of the table editors. The lines between columns and between rows are dragged to
''' resize them (within SplitterSize pixels of a line); ColSizeChanged or RowSizeChanged is raised
''' when a drag ends. Only absolute columns and rows are resized, so the last column, a 100% percent
''' column in the editors, keeps taking the width that is left.
''' </summary>
Public Class MyTableLayoutPanel
    Inherits TableLayoutPanel

    Public Event ColSizeChanged As EventHandler
    Public Event RowSizeChanged As EventHandler

    ''' <summary>
    ''' Set by the editors while they rebuild the table, so their SizeChanged handlers ignore it.
    ''' </summary>
    Public Property BlockResizeEvent As Boolean
    Public Property MinRowHeight As Integer
    ''' <summary>
    ''' The table width the columns were last laid out for.
    ''' </summary>
    Public Property MyTableWidth As Integer
    Public Property SplitterSize As Integer = 6

    Private m_dragColumn As Integer = -1
    Private m_dragRow As Integer = -1
    Private m_dragStart As Point
    Private m_dragStartSize As Integer

    Public Sub New()
        DoubleBuffered = True
    End Sub

    ''' <summary>
    ''' Lays the table out again after columns, rows or sizes changed.
    ''' </summary>
    Public Sub UpdateTable()
        MyTableWidth = Width
        PerformLayout()
        Invalidate()
    End Sub

    ''' <summary>
    ''' Sizes the columns from percentages scaled to add up to the whole width, so columns added in
    ''' an edit share the width in proportion. Example: 50, 50 and a new 25 give 40%, 40% and the
    ''' rest. The last column stays a percent column.
    ''' </summary>
    Public Sub UpdateTableAfterEdit(percentWidths As List(Of Integer))
        Dim total As Integer = percentWidths.Sum()
        For i As Integer = 0 To Math.Min(percentWidths.Count, ColumnStyles.Count) - 2
            ColumnStyles(i) = New ColumnStyle(SizeType.Absolute, CSng(Width * percentWidths(i) / total))
        Next
        UpdateTable()
    End Sub

    ''' <summary>
    ''' Gives every column the same width.
    ''' </summary>
    Public Sub AutoSizeColumns()
        For i As Integer = 0 To ColumnStyles.Count - 2
            ColumnStyles(i) = New ColumnStyle(SizeType.Absolute, CSng(Width / ColumnStyles.Count))
        Next
        UpdateTable()
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If e.Button <> MouseButtons.Left Then Exit Sub
        m_dragStart = e.Location
        m_dragColumn = LineAt(e.X, GetColumnWidths(), ColumnStyles.Cast(Of TableLayoutStyle).ToList, False)
        If m_dragColumn >= 0 Then
            m_dragStartSize = GetColumnWidths()(m_dragColumn)
        Else
            m_dragRow = LineAt(e.Y, GetRowHeights(), RowStyles.Cast(Of TableLayoutStyle).ToList, True)
            If m_dragRow >= 0 Then m_dragStartSize = GetRowHeights()(m_dragRow)
        End If
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If m_dragColumn >= 0 Then
            ColumnStyles(m_dragColumn).Width = Math.Max(SplitterSize, m_dragStartSize + e.X - m_dragStart.X)
        ElseIf m_dragRow >= 0 Then
            RowStyles(m_dragRow).Height = Math.Max(MinRowHeight, m_dragStartSize + e.Y - m_dragStart.Y)
        ElseIf LineAt(e.X, GetColumnWidths(), ColumnStyles.Cast(Of TableLayoutStyle).ToList, False) >= 0 Then
            Cursor = Cursors.VSplit
        ElseIf LineAt(e.Y, GetRowHeights(), RowStyles.Cast(Of TableLayoutStyle).ToList, True) >= 0 Then
            Cursor = Cursors.HSplit
        Else
            Cursor = Cursors.Default
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If m_dragColumn >= 0 Then RaiseEvent ColSizeChanged(Me, EventArgs.Empty)
        If m_dragRow >= 0 Then RaiseEvent RowSizeChanged(Me, EventArgs.Empty)
        m_dragColumn = -1
        m_dragRow = -1
    End Sub

    ''' <summary>
    ''' The absolute column or row whose far line lies within half the splitter size of position,
    ''' or -1. The table's right edge is not a column line; its bottom edge is a row line.
    ''' </summary>
    Private Function LineAt(position As Integer, sizes As Integer(), styles As List(Of TableLayoutStyle), includeLast As Boolean) As Integer
        Dim lineAtPosition As Integer
        For i As Integer = 0 To Math.Min(sizes.Length, styles.Count) - If(includeLast, 1, 2)
            ' Each cell border line adds a pixel.
            lineAtPosition += sizes(i) + 1
            If styles(i).SizeType = SizeType.Absolute AndAlso Math.Abs(position - lineAtPosition) <= SplitterSize \ 2 Then Return i
        Next
        Return -1
    End Function

End Class
