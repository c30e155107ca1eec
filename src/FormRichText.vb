''' <summary>
''' A dialog with one rich text box. Button1 closes it with DialogResult.OK through the designer
''' settings, not through its empty Click handler.
''' </summary>
Public Class FormRichText

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub FormRichText_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub
End Class
