''' <summary>
''' Lets the user choose which grid columns are shown: one checked entry per column, by its header
''' text. OK writes the checks back into IsVisible of the entries given; Cancel leaves them as they were.
''' </summary>
Public Class FormSelectColumns

    Private ReadOnly _columnInfoCollection As TCollection(Of GridColumnInfo)

    Public Sub New(columnInfoCollection As TCollection(Of GridColumnInfo))
        ' This call is required by the designer.
        InitializeComponent()

        Dim messageFont As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(messageFont.Name, 9.0!, messageFont.Style)

        _columnInfoCollection = columnInfoCollection
        For Each colInfo As GridColumnInfo In columnInfoCollection
            CheckedListBoxColumns.Items.Add(colInfo.HeaderText, colInfo.IsVisible)
        Next
    End Sub

    ''' <summary>
    ''' The entries given, in the same order.
    ''' </summary>
    Public ReadOnly Property ColumnInfoCollection As TCollection(Of GridColumnInfo)
        Get
            Return _columnInfoCollection
        End Get
    End Property

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        For i As Integer = 0 To _columnInfoCollection.Count - 1
            _columnInfoCollection(i).IsVisible = CheckedListBoxColumns.GetItemChecked(i)
        Next
    End Sub

End Class
