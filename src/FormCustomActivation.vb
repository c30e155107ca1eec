''' <summary>
''' Asks how many items the Design Editor activates: a number or a percent of the items shown, in
''' grid order or at random, optionally only items with chosen values of one reference column
''' (level, category, group, objective, standard, tags or type), spread evenly over the chosen
''' values or taken from each of them. The editor reads the choices back after OK.
''' </summary>
Public Class FormCustomActivation

    ' The value lists in the order of the entries of ComboBoxColumn after "(All items)".
    Private ReadOnly _columnNames As String() = {"columnLevel", "columnCategory", "columnGroup", "columnObjective", "columnStandard", "columnTag1", "columnTag2", "columnTag3", "columnType"}
    Private ReadOnly _filterLists As TCollection(Of FilterItem)()

    Public Sub New(levels As TCollection(Of FilterItem), categories As TCollection(Of FilterItem), groups As TCollection(Of FilterItem),
                   objectives As TCollection(Of FilterItem), standards As TCollection(Of FilterItem), tags1 As TCollection(Of FilterItem),
                   tags2 As TCollection(Of FilterItem), tags3 As TCollection(Of FilterItem), types As TCollection(Of FilterItem))
        ' This call is required by the designer.
        InitializeComponent()

        Dim f As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(f.Name, 9, f.Style)

        _filterLists = {levels, categories, groups, objectives, standards, tags1, tags2, tags3, types}
        ComboBoxColumn.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The grid column whose values choose the items, or String.Empty for all items shown.
    ''' </summary>
    Public ReadOnly Property FilteredColumn As String
        Get
            If ComboBoxColumn.SelectedIndex <= 0 Then Return String.Empty
            Return _columnNames(ComboBoxColumn.SelectedIndex - 1)
        End Get
    End Property

    ''' <summary>
    ''' The checked values of FilteredColumn, in list order.
    ''' </summary>
    Public ReadOnly Property FilteredItems As TCollection(Of FilterItem)
        Get
            Dim result As New TCollection(Of FilterItem)
            For Each item As FilterItem In CheckedListBoxValues.CheckedItems
                result.Add(item)
            Next
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Shows the values of the chosen column; the spread choice only counts once a column is chosen.
    ''' </summary>
    Private Sub ComboBoxColumn_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxColumn.SelectedIndexChanged
        CheckedListBoxValues.Items.Clear()
        If ComboBoxColumn.SelectedIndex > 0 Then
            For Each item As FilterItem In _filterLists(ComboBoxColumn.SelectedIndex - 1)
                CheckedListBoxValues.Items.Add(item)
            Next
        End If
        CheckedListBoxValues.Enabled = ComboBoxColumn.SelectedIndex > 0
        GroupBoxSpread.Enabled = ComboBoxColumn.SelectedIndex > 0
    End Sub

    ''' <summary>
    ''' A percent runs from 1 to 100.
    ''' </summary>
    Private Sub RadRadioButtonValueAsPercent_ToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles RadRadioButtonValueAsPercent.ToggleStateChanged
        RadSpinEditorValue.Maximum = If(RadRadioButtonValueAsPercent.IsChecked, 100, 9999)
        LabelUnit.Text = If(RadRadioButtonValueAsPercent.IsChecked, "%", "items")
    End Sub

End Class
