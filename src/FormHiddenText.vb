''' <summary>
''' Edits hidden text before UTestItem.AddHiddenText puts it into a text box: text in double curly
''' braces, which shows in the solution but not on the test. The caller fills RichTextBox1 and sets
''' SelectionStart, where the caret starts (2 is just inside the opening braces).
''' </summary>
Public Class FormHiddenText

    Public Property SelectionStart As Integer

    Private Sub FormHiddenText_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        RichTextBox1.Select(SelectionStart, 0)
        RichTextBox1.Focus()
    End Sub

End Class
