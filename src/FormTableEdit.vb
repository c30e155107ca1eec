Imports Telerik.WinControls.UI
Imports ZallaLor.RalleFen.MyCollections

''' <summary>
''' Edits the columns and rows of a table: adds and removes them and sets their properties in the
''' property grid. The caller passes copies in Columns and Rows and takes them back after OK, so
''' Cancel changes nothing. Only a table question has answer columns; for a design table OK clears
''' the answer column setting.
''' </summary>
Public Class FormTableEdit

    Private ReadOnly m_isTableQuestion As Boolean

    Friend Property Columns As New TCollection(Of TableDataColumn)
    Friend Property Rows As New TCollection(Of TableDataRow)

    Public Sub New(isTableQuestion As Boolean)
        InitializeComponent()
        m_isTableQuestion = isTableQuestion
        If isTableQuestion Then Text = "Edit Table Question"
        Dim messageBoxFont As Font = SystemFonts.MessageBoxFont
        Font = New Font(messageBoxFont.Name, 9, messageBoxFont.Style)
        RadPropertyGrid1.PropertySort = PropertySort.Categorized
    End Sub

    Private Sub FormTableEdit_Load(sender As Object, e As EventArgs) Handles Me.Load
        ListBoxColumns.Items.AddRange(Columns.ToArray)
        ListBoxRows.Items.AddRange(Rows.ToArray)
        If ListBoxColumns.Items.Count > 0 Then ListBoxColumns.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The grid shows the column or row last selected; selecting in one list clears the other.
    ''' </summary>
    Private Sub ListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxColumns.SelectedIndexChanged, ListBoxRows.SelectedIndexChanged
        Dim list As ListBox = CType(sender, ListBox)
        If list.SelectedItem Is Nothing Then Exit Sub
        If list Is ListBoxColumns Then ListBoxRows.ClearSelected() Else ListBoxColumns.ClearSelected()
        RadPropertyGrid1.SelectedObject = list.SelectedItem
    End Sub

    ''' <summary>
    ''' Shows a changed name in its list.
    ''' </summary>
    Private Sub RadPropertyGrid1_PropertyValueChanged(sender As Object, e As PropertyGridItemValueChangedEventArgs) Handles RadPropertyGrid1.PropertyValueChanged
        For Each list As ListBox In {ListBoxColumns, ListBoxRows}
            Dim index As Integer = list.Items.IndexOf(RadPropertyGrid1.SelectedObject)
            If index >= 0 Then list.Items(index) = RadPropertyGrid1.SelectedObject
        Next
    End Sub

    ''' <summary>
    ''' A new column goes after the selected one, with a new identifier so no old cell text is
    ''' matched to it; its width share is scaled with the others when the table is rebuilt.
    ''' </summary>
    Private Sub ButtonAddColumn_Click(sender As Object, e As EventArgs) Handles ButtonAddColumn.Click
        Dim column As New TableDataColumn With {.Name = "Column " & (Columns.Count + 1), .Identifier = Guid.NewGuid.ToString,
                                                .PercentWidth = Math.Max(10, 100 \ (Columns.Count + 1))}
        Insert(ListBoxColumns, Columns, column)
    End Sub

    Private Sub ButtonAddRow_Click(sender As Object, e As EventArgs) Handles ButtonAddRow.Click
        Dim row As New TableDataRow With {.Name = "Row " & (Rows.Count + 1), .Identifier = Guid.NewGuid.ToString, .Height = 30}
        Insert(ListBoxRows, Rows, row)
    End Sub

    Private Shared Sub Insert(Of T)(list As ListBox, collection As TCollection(Of T), entry As T)
        Dim index As Integer = If(list.SelectedIndex >= 0, list.SelectedIndex + 1, collection.Count)
        collection.Insert(index, entry)
        list.Items.Insert(index, entry)
        list.SelectedIndex = index
    End Sub

    Private Sub ButtonRemoveColumn_Click(sender As Object, e As EventArgs) Handles ButtonRemoveColumn.Click
        RemoveSelected(ListBoxColumns, Columns)
    End Sub

    Private Sub ButtonRemoveRow_Click(sender As Object, e As EventArgs) Handles ButtonRemoveRow.Click
        RemoveSelected(ListBoxRows, Rows)
    End Sub

    ''' <summary>
    ''' A table keeps at least one column and one row.
    ''' </summary>
    Private Sub RemoveSelected(Of T)(list As ListBox, collection As TCollection(Of T))
        Dim index As Integer = list.SelectedIndex
        If index < 0 OrElse collection.Count < 2 Then Exit Sub
        collection.RemoveAt(index)
        list.Items.RemoveAt(index)
        RadPropertyGrid1.SelectedObject = Nothing
        list.SelectedIndex = Math.Min(index, list.Items.Count - 1)
    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        RadPropertyGrid1.EndEdit()
        For i As Integer = 0 To Columns.Count - 1
            Columns(i).Index = i
            If Not m_isTableQuestion Then Columns(i).IsAnswerColumn = False
        Next
        For i As Integer = 0 To Rows.Count - 1
            Rows(i).Index = i
        Next
        DialogResult = DialogResult.OK
    End Sub

End Class
