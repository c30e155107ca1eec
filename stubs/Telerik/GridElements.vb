' Stand-in for Telerik UI for WinForms: the grid's elements (the row and cell elements it paints
' and hands to the formatting events) and the arguments of the grid's events.
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.Enumerations

Namespace Telerik.WinControls.UI

#Region "Elements"

    ''' <summary>The element of a grid: the group panel above the table and the table itself.</summary>
    Public Class RadGridViewElement
        Inherits LightVisualElement

        ''' <summary>
        ''' Both the group panel and the table start collapsed in this stub. In Telerik the table
        ''' element is shown, and the group panel is shown while ShowGroupPanel is True, which is
        ''' its default.
        ''' </summary>
        Public Sub New()
            Children.Add(GroupPanelElement)
            Children.Add(TableElement)
            GroupPanelElement.Visibility = ElementVisibility.Collapsed
            TableElement.Visibility = ElementVisibility.Collapsed
        End Sub

        Public ReadOnly Property GroupPanelElement As New GroupPanelElement()
        Public ReadOnly Property TableElement As New GridTableElement()
    End Class

    ''' <summary>The strip where the user drops a column header to group by it.</summary>
    Public Class GroupPanelElement
        Inherits LightVisualElement

        Public Sub New()
            Text = Localization.RadGridLocalizationProvider.Text(Localization.RadGridStringId.GroupingPanelDefaultMessage)
            ForeColor = SystemColors.GrayText
        End Sub
    End Class

    ''' <summary>The table of rows; the parent of the row elements.</summary>
    Public Class GridTableElement
        Inherits LightVisualElement

        Private m_rowHeaderColumnWidth As Integer = 40

        Friend Property Grid As RadGridView

        Public Property RowHeaderColumnWidth As Integer
            Get
                Return m_rowHeaderColumnWidth
            End Get
            Set(value As Integer)
                m_rowHeaderColumnWidth = value
                If Grid IsNot Nothing Then Grid.OnSettingsChanged()
            End Set
        End Property

        ''' <summary>Scrolls until the row at that index of the rows shows.</summary>
        Public Sub ScrollToRow(rowIndex As Integer)
            If Grid Is Nothing OrElse rowIndex < 0 OrElse rowIndex >= Grid.Rows.Count Then Return
            Grid.EnsureRowVisible(Grid.Rows(rowIndex))
        End Sub
    End Class

    ''' <summary>The element of a row on screen; its colours and font pass to its cells.</summary>
    Public Class GridRowElement
        Inherits LightVisualElement

        Friend Sub New(row As GridViewRowInfo)
            RowInfo = row
        End Sub

        Public ReadOnly Property RowInfo As GridViewRowInfo
    End Class

    Public Class GridNewRowElement
        Inherits GridRowElement

        Friend Sub New(row As GridViewRowInfo)
            MyBase.New(row)
        End Sub
    End Class

    ''' <summary>
    ''' The element of one cell as it is painted. The grid makes it afresh for each painting, fills
    ''' in the defaults, lets the formatting events change it, and then paints it.
    ''' </summary>
    Public Class GridCellElement
        Inherits LightVisualElement

        Private ReadOnly m_defaultDrawFill As Boolean
        Private m_defaultBackColor As Color = Color.Empty
        Private m_defaultForeColor As Color = Color.Empty
        Friend m_defaultDrawText As Boolean = True

        Friend Sub New(column As GridViewColumn, rowElement As GridRowElement)
            ColumnInfo = column
            Me.RowElement = rowElement
            Parent = rowElement
            DrawFill = True
            m_defaultDrawFill = True
            If column IsNot Nothing Then TextAlignment = column.TextAlignment
        End Sub

        Public ReadOnly Property ColumnInfo As GridViewColumn
        Public ReadOnly Property RowElement As GridRowElement

        Public ReadOnly Property RowInfo As GridViewRowInfo
            Get
                Return If(RowElement Is Nothing, Nothing, RowElement.RowInfo)
            End Get
        End Property

        Public ReadOnly Property ColumnIndex As Integer
            Get
                Return If(ColumnInfo Is Nothing, -1, ColumnInfo.Index)
            End Get
        End Property

        Public ReadOnly Property RowIndex As Integer
            Get
                Return If(RowInfo Is Nothing, -1, RowInfo.Index)
            End Get
        End Property

        Friend Property IsSelected As Boolean
        Friend Property IsCurrent As Boolean

        ''' <summary>The value of the cell this element shows (the header text for a header).</summary>
        Public Overridable Property Value As Object
            Get
                If RowInfo Is Nothing OrElse ColumnInfo Is Nothing OrElse RowInfo.ViewTemplate Is Nothing Then Return Nothing
                Return RowInfo.Cells(ColumnInfo).Value
            End Get
            Set(value As Object)
                If RowInfo Is Nothing OrElse ColumnInfo Is Nothing Then Return
                RowInfo.Cells(ColumnInfo).Value = value
            End Set
        End Property

        ''' <summary>The colours of the cell's state (selected, matched by the search); ResetValue returns to them.</summary>
        Friend Sub SetDefaults(back As Color, fore As Color)
            m_defaultBackColor = back
            m_defaultForeColor = fore
            BackColor = back
            ForeColor = fore
        End Sub

        ''' <summary>
        ''' Whatever the flags, each listed property is set back to a default kept here: the colours
        ''' last given to SetDefaults, one colour, image before text, no image, and the stored fill
        ''' and text switches. Telerik instead drops the local value so that the theme's value
        ''' applies.
        ''' </summary>
        Public Overrides Sub ResetValue([property] As RadProperty, flags As ValueResetFlags)
            MyBase.ResetValue([property], flags)
            If [property] Is BackColorProperty Then
                BackColor = m_defaultBackColor
            ElseIf [property] Is ForeColorProperty Then
                ForeColor = m_defaultForeColor
            ElseIf [property] Is DrawFillProperty Then
                DrawFill = m_defaultDrawFill
            ElseIf [property] Is NumberOfColorsProperty Then
                NumberOfColors = 1
            ElseIf [property] Is TextImageRelationProperty Then
                TextImageRelation = TextImageRelation.ImageBeforeText
            ElseIf [property] Is ImageProperty Then
                Image = Nothing
            ElseIf [property] Is DrawTextProperty Then
                DrawText = m_defaultDrawText
            End If
        End Sub

        ''' <summary>Paints fill, image and text, then the border: one per side for FourBorders.</summary>
        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            If Visibility <> ElementVisibility.Visible Then Return
            Dim fourBorders = DrawBorder AndAlso BorderBoxStyle = BorderBoxStyle.FourBorders
            If fourBorders Then DrawBorder = False
            MyBase.PaintElement(g, bounds)
            If fourBorders Then
                DrawBorder = True
                PaintSide(g, BorderLeftColor, BorderLeftWidth, bounds.Left, bounds.Top, bounds.Left, bounds.Bottom - 1)
                PaintSide(g, BorderTopColor, BorderTopWidth, bounds.Left, bounds.Top, bounds.Right - 1, bounds.Top)
                PaintSide(g, BorderRightColor, BorderRightWidth, bounds.Right - 1, bounds.Top, bounds.Right - 1, bounds.Bottom - 1)
                PaintSide(g, BorderBottomColor, BorderBottomWidth, bounds.Left, bounds.Bottom - 1, bounds.Right - 1, bounds.Bottom - 1)
            End If
        End Sub

        Private Shared Sub PaintSide(g As Graphics, color As Color, width As Single, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
            If width <= 0 Then Return
            Using pen As New Pen(color, width)
                g.DrawLine(pen, x1, y1, x2, y2)
            End Using
        End Sub
    End Class

    ''' <summary>A cell of a data row (also of the new row).</summary>
    Public Class GridDataCellElement
        Inherits GridCellElement

        Friend Sub New(column As GridViewColumn, rowElement As GridRowElement)
            MyBase.New(column, rowElement)
        End Sub
    End Class

    ''' <summary>A data cell of a check box column; child 0 is the check box it paints.</summary>
    Public Class GridCheckBoxCellElement
        Inherits GridDataCellElement

        Friend Sub New(column As GridViewColumn, rowElement As GridRowElement)
            MyBase.New(column, rowElement)
            Dim box As New RadCheckBoxEditorElement()
            Children.Add(box)
            Dim value = Me.Value
            box.ToggleState = If(value IsNot Nothing AndAlso Not TypeOf value Is DBNull AndAlso CBool(value), ToggleState.On, ToggleState.Off)
            m_defaultDrawText = False
            DrawText = False
        End Sub
    End Class

    ''' <summary>The check box of a check box cell: a mark centred in the cell.</summary>
    Public Class RadCheckBoxEditorElement
        Inherits LightVisualElement

        Public ReadOnly Property Checkmark As New RadCheckmark()
        Public Property ToggleState As ToggleState

        ''' <summary>
        ''' The mark is a flat 13-pixel system check box drawn with ControlPaint, centred in the
        ''' bounds, rather than a check box styled by the Telerik theme.
        ''' </summary>
        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            Dim r As New Rectangle(bounds.Left + (bounds.Width - 13) \ 2, bounds.Top + (bounds.Height - 13) \ 2, 13, 13)
            Checkmark.Bounds = r
            Dim state = ButtonState.Flat
            If ToggleState = ToggleState.On Then state = state Or ButtonState.Checked
            If Not Enabled Then state = state Or ButtonState.Inactive
            ControlPaint.DrawCheckBox(g, r, state)
        End Sub
    End Class

    ''' <summary>A column header cell; shows the header text, the sort arrow and the filter button.</summary>
    Public Class GridHeaderCellElement
        Inherits GridCellElement

        Friend Sub New(column As GridViewColumn, rowElement As GridRowElement)
            MyBase.New(column, rowElement)
            Text = column.HeaderText
            TextAlignment = column.HeaderTextAlignment
        End Sub

        Public Overrides Property Value As Object
            Get
                Return ColumnInfo.HeaderText
            End Get
            Set(value As Object)
            End Set
        End Property
    End Class

    ''' <summary>The header of a check box column that shows a check box for the whole column.</summary>
    Public Class GridCheckBoxHeaderCellElement
        Inherits GridHeaderCellElement

        Friend Sub New(column As GridViewColumn, rowElement As GridRowElement, state As ToggleState)
            MyBase.New(column, rowElement)
            CheckBox.ToggleState = state
            CheckBox.Text = column.HeaderText
            Text = String.Empty
        End Sub

        Public ReadOnly Property CheckBox As New RadCheckBoxElement()

        ''' <summary>The box at the left of the header, where a click toggles the column.</summary>
        Friend Shared Function BoxBounds(bounds As Rectangle) As Rectangle
            Return New Rectangle(bounds.Left + 4, bounds.Top + (bounds.Height - 13) \ 2, 13, 13)
        End Function

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            MyBase.PaintElement(g, bounds)
            Dim box = BoxBounds(bounds)
            ControlPaint.DrawCheckBox(g, box, If(CheckBox.ToggleState = ToggleState.On, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
            Dim textBounds = Rectangle.FromLTRB(box.Right + 4, bounds.Top, bounds.Right - 2, bounds.Bottom)
            TextRenderer.DrawText(g, CheckBox.Text, CheckBox.Font, textBounds, ForeColor,
                                  TextFormatFlags.EndEllipsis Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End Sub
    End Class

    ''' <summary>The cell above the row headers and left of the column headers.</summary>
    Public Class GridTableHeaderCellElement
        Inherits GridCellElement

        Friend Sub New(rowElement As GridRowElement)
            MyBase.New(Nothing, rowElement)
            ImageAlignment = ContentAlignment.MiddleCenter
        End Sub
    End Class

    ''' <summary>The cell at the left of a row; marks the current row.</summary>
    Public Class GridRowHeaderCellElement
        Inherits GridCellElement

        Friend Sub New(rowElement As GridRowElement)
            MyBase.New(Nothing, rowElement)
        End Sub
    End Class

    ''' <summary>A cell of a summary row: the totals of its column.</summary>
    Public Class GridSummaryCellElement
        Inherits GridCellElement

        Friend Sub New(column As GridViewColumn, rowElement As GridRowElement)
            MyBase.New(column, rowElement)
        End Sub

        Public Overrides Property Value As Object
            Get
                Return Text
            End Get
            Set(value As Object)
            End Set
        End Property
    End Class

    ''' <summary>A cell of the search row.</summary>
    Public Class GridSearchCellElement
        Inherits GridCellElement

        Friend Sub New(rowElement As GridRowElement)
            MyBase.New(Nothing, rowElement)
        End Sub
    End Class

#End Region

#Region "Event arguments"

    Public Class GridViewCellEventArgs
        Inherits EventArgs

        Public Sub New(row As GridViewRowInfo, column As GridViewColumn, activeEditor As Object)
            Me.Row = row
            Me.Column = column
            Me.ActiveEditor = activeEditor
        End Sub

        Public ReadOnly Property Row As GridViewRowInfo
        Public ReadOnly Property Column As GridViewColumn
        Public ReadOnly Property ActiveEditor As Object

        Public ReadOnly Property RowIndex As Integer
            Get
                Return If(Row Is Nothing, -1, Row.Index)
            End Get
        End Property

        Public ReadOnly Property ColumnIndex As Integer
            Get
                Return If(Column Is Nothing, -1, Column.Index)
            End Get
        End Property

        ''' <summary>The value of the cell (Nothing outside data cells).</summary>
        Public ReadOnly Property Value As Object
            Get
                If Row Is Nothing OrElse Column Is Nothing OrElse Row.ViewTemplate Is Nothing Then Return Nothing
                Return Row.Cells(Column).Value
            End Get
        End Property
    End Class

    Public Class GridViewCellCancelEventArgs
        Inherits CancelEventArgs

        Public Sub New(row As GridViewRowInfo, column As GridViewColumn, activeEditor As Object)
            Me.Row = row
            Me.Column = column
            Me.ActiveEditor = activeEditor
        End Sub

        Public ReadOnly Property Row As GridViewRowInfo
        Public ReadOnly Property Column As GridViewColumn
        Public ReadOnly Property ActiveEditor As Object
    End Class

    Public Class GridViewRowEventArgs
        Inherits EventArgs

        Public Sub New(row As GridViewRowInfo)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row As GridViewRowInfo
    End Class

    Public Class GridViewHeaderCellEventArgs
        Inherits EventArgs

        Public Sub New(column As GridViewColumn, state As ToggleState)
            Me.Column = column
            Me.State = state
        End Sub

        Public ReadOnly Property Column As GridViewColumn
        Public ReadOnly Property State As ToggleState
    End Class

    Public Class CellFormattingEventArgs
        Inherits EventArgs

        Public Sub New(cellElement As GridCellElement)
            Me.CellElement = cellElement
        End Sub

        Public ReadOnly Property CellElement As GridCellElement

        Public ReadOnly Property Column As GridViewColumn
            Get
                Return CellElement.ColumnInfo
            End Get
        End Property

        Public ReadOnly Property Row As GridViewRowInfo
            Get
                Return CellElement.RowInfo
            End Get
        End Property

        Public ReadOnly Property ColumnIndex As Integer
            Get
                Return CellElement.ColumnIndex
            End Get
        End Property

        Public ReadOnly Property RowIndex As Integer
            Get
                Return CellElement.RowIndex
            End Get
        End Property
    End Class

    Public Class RowFormattingEventArgs
        Inherits EventArgs

        Public Sub New(rowElement As GridRowElement)
            Me.RowElement = rowElement
        End Sub

        Public ReadOnly Property RowElement As GridRowElement
    End Class

    Public Class CurrentRowChangingEventArgs
        Inherits CancelEventArgs

        Public Sub New(currentRow As GridViewRowInfo, newRow As GridViewRowInfo)
            Me.CurrentRow = currentRow
            Me.NewRow = newRow
        End Sub

        Public ReadOnly Property CurrentRow As GridViewRowInfo
        Public ReadOnly Property NewRow As GridViewRowInfo
    End Class

    Public Class CurrentRowChangedEventArgs
        Inherits EventArgs

        Public Sub New(oldRow As GridViewRowInfo, currentRow As GridViewRowInfo)
            Me.OldRow = oldRow
            Me.CurrentRow = currentRow
        End Sub

        Public ReadOnly Property OldRow As GridViewRowInfo
        Public ReadOnly Property CurrentRow As GridViewRowInfo
    End Class

    Public Class CurrentColumnChangedEventArgs
        Inherits EventArgs

        Public Sub New(oldColumn As GridViewColumn, newColumn As GridViewColumn)
            Me.OldColumn = oldColumn
            Me.NewColumn = newColumn
        End Sub

        Public ReadOnly Property OldColumn As GridViewColumn
        Public ReadOnly Property NewColumn As GridViewColumn
    End Class

    Public Class CurrentCellChangedEventArgs
        Inherits EventArgs

        Public Sub New(oldCell As GridViewCellInfo, newCell As GridViewCellInfo)
            Me.OldCell = oldCell
            Me.NewCell = newCell
        End Sub

        Public ReadOnly Property OldCell As GridViewCellInfo
        Public ReadOnly Property NewCell As GridViewCellInfo
    End Class

    Public Class GridViewCustomSortingEventArgs
        Inherits EventArgs

        Public Sub New(template As GridViewTemplate, row1 As GridViewRowInfo, row2 As GridViewRowInfo)
            Me.Template = template
            Me.Row1 = row1
            Me.Row2 = row2
        End Sub

        Public ReadOnly Property Template As GridViewTemplate
        Public ReadOnly Property Row1 As GridViewRowInfo
        Public ReadOnly Property Row2 As GridViewRowInfo
        ''' <summary>Negative when Row1 goes first, positive when Row2 goes first.</summary>
        Public Property SortResult As Integer
        ''' <summary>Set False to let the grid compare the rows itself.</summary>
        Public Property Handled As Boolean = True
    End Class

    Public Class GridViewSelectionCancelEventArgs
        Inherits CancelEventArgs

        Public Sub New(rows As IList(Of GridViewRowInfo))
            Me.Rows = rows
        End Sub

        ''' <summary>The rows that are to be selected.</summary>
        Public ReadOnly Property Rows As IList(Of GridViewRowInfo)
    End Class

    Public Class GridViewCollectionChangedEventArgs
        Inherits NotifyCollectionChangedEventArgs

        Public Sub New(template As GridViewTemplate, action As NotifyCollectionChangedAction, newItems As Object, oldItems As Object, index As Integer)
            MyBase.New(action, AsList(newItems), AsList(oldItems), index, index)
            Me.GridViewTemplate = template
        End Sub

        Public ReadOnly Property GridViewTemplate As GridViewTemplate

        Friend Shared Function AsList(items As Object) As IList
            If items Is Nothing Then Return New Object() {}
            Return If(TryCast(items, IList), New Object() {items})
        End Function
    End Class

    Public Class GridViewCollectionChangingEventArgs
        Inherits NotifyCollectionChangingEventArgs

        Public Sub New(template As GridViewTemplate, action As NotifyCollectionChangedAction, newItems As Object, oldItems As Object, index As Integer)
            MyBase.New(action, GridViewCollectionChangedEventArgs.AsList(newItems), GridViewCollectionChangedEventArgs.AsList(oldItems), index, index)
            Me.GridViewTemplate = template
        End Sub

        Public ReadOnly Property GridViewTemplate As GridViewTemplate
    End Class

#End Region

End Namespace
