''' <summary>
''' One cell of the table editors: a bordered panel holding the cell's rich text box. CellIndex is
''' the cell's place in row-major order (a title row counts as one cell) and RowIndex the table row
''' it stands in.
''' </summary>
Public Class MyTableCell
    Inherits MyRadPanel

    Friend ReadOnly Property TextBox1 As New MyAytRichTextBox
    Friend Property CellIndex As Integer
    Friend Property RowIndex As Integer

    Public Sub New()
        Padding = New Padding(1)
        PanelElement.PanelBorder.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        TextBox1.Dock = DockStyle.Fill
        TextBox1.BorderStyle = BorderStyle.None
        TextBox1.Multiline = True
        TextBox1.HideSelection = False
        TextBox1.DetectUrls = False
        TextBox1.AcceptsTab = True
        TextBox1.ScrollBars = RichTextBoxScrollBars.None
        TextBox1.MaxLength = 1000
        Controls.Add(TextBox1)
    End Sub

End Class
