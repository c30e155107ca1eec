Imports System.IO

''' <summary>
''' A report on the test's items: one row per item with its type, number, marks, state and
''' references, and the totals below. Save writes the report as tab-delimited text, by default
''' into the reports folder.
''' </summary>
Public Class FormReporting

    ''' <summary>
    ''' The design view passes a copy of its items.
    ''' </summary>
    Public Property OriginalTestItems As TestItemCollection

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        Dim messageFont As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(messageFont.Name, 9.0!, messageFont.Style)
    End Sub

    Private Sub FormReporting_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim markTotal As Decimal
        Dim questionCount As Integer
        Dim itemNumber As Integer
        For Each item As TestItem In OriginalTestItems
            itemNumber += 1
            DataGridViewItems.Rows.Add(itemNumber, item.MyInternalName, item.QuestionNumber, StringUtilities.GetFormattedMarksValue(item.MarksValue),
                                       StringUtilities.GetYesNoFromBoolean(item.IsActive), StringUtilities.GetYesNoFromBoolean(item.IsSample),
                                       item.Level, item.Category, item.Group, item.Objective, item.Standard, item.Tag, item.Tag2, item.Tag3,
                                       item.Status, item.TextString1)
            ' Marks and questions are counted as the design view's status bar counts them: active
            ' questions that are not samples.
            If item.IsQuestion AndAlso item.IsActive AndAlso Not item.IsSample Then
                markTotal += item.MarksValue
                questionCount += 1
            End If
        Next
        LabelSummary.Text = "Items: " & OriginalTestItems.Count & "    Questions: " & questionCount & "    Total marks: " & StringUtilities.GetFormattedMarksValue(markTotal)
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        Using dialog As New SaveFileDialog
            dialog.InitialDirectory = FileUtilities.AcquireReportFolder(True)
            dialog.Filter = "Text (*.txt)|*.txt"
            dialog.FileName = "Report.txt"
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Using writer As New StreamWriter(dialog.FileName, False)
                writer.WriteLine(String.Join(vbTab, DataGridViewItems.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText)))
                For Each row As DataGridViewRow In DataGridViewItems.Rows
                    ' Tabs and line breaks inside a text would split its row.
                    writer.WriteLine(String.Join(vbTab, row.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value).Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " "))))
                Next
                writer.WriteLine()
                writer.WriteLine(LabelSummary.Text)
            End Using
        End Using
    End Sub

End Class
