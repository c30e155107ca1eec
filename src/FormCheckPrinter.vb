Public Class FormCheckPrinter

    ''' <summary>
    ''' The designer turns on the wait cursor; clearing it here also clears the controls.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        UseWaitCursor = False

    End Sub

    Private Sub FormCheckPrinter_Load(sender As Object, e As EventArgs) Handles MyBase.Load

	End Sub

	Private Sub MyRadButtonCopy_Click(sender As Object, e As EventArgs) Handles MyRadButtonCopy.Click

		' SetText throws when the text box is empty.
		Clipboard.SetText(TextBox1.Text)

	End Sub
End Class
