''' <summary>
''' Shows the report of an unhandled error (built by Exceptions.Handle): what went wrong and the
''' full report, which the user can copy to send it on.
''' </summary>
Public Class FormExceptions
    Inherits System.Windows.Forms.Form

    Private ReadOnly LabelTitle As New Label()
    Private ReadOnly TextBoxReport As New TextBox()
    Private ReadOnly ButtonCopy As New Button()
    Private ReadOnly ButtonClose As New Button()

    ''' <summary>
    ''' The three texts are read only in OnLoad and by the Copy button, so they must be set before
    ''' the form is shown; ErrorApp replaces the caption "Error" set in the constructor.
    ''' </summary>
    Public Property ErrorApp As String = String.Empty
    Public Property ErrorTitle As String = String.Empty
    Public Property ErrorReport As String = String.Empty

    Public Sub New()
        Me.Text = "Error"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(560, 360)

        LabelTitle.SetBounds(12, 12, 536, 48)
        TextBoxReport.SetBounds(12, 66, 536, 246)
        TextBoxReport.Multiline = True
        TextBoxReport.ReadOnly = True
        TextBoxReport.ScrollBars = ScrollBars.Both
        ' With wrapping off and both scroll bars, report lines stay as written and long ones
        ' scroll sideways.
        TextBoxReport.WordWrap = False
        ButtonCopy.SetBounds(362, 322, 90, 28)
        ButtonCopy.Text = "Copy"
        ButtonClose.SetBounds(458, 322, 90, 28)
        ButtonClose.Text = "Close"
        ButtonClose.DialogResult = DialogResult.OK
        ' Close is both the accept and cancel button, so Enter and Esc each close the dialog with
        ' OK.
        Me.AcceptButton = ButtonClose
        Me.CancelButton = ButtonClose
        Me.Controls.AddRange(New Control() {LabelTitle, TextBoxReport, ButtonCopy, ButtonClose})
        AddHandler ButtonCopy.Click, AddressOf ButtonCopy_Click
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        Me.Text = ErrorApp
        LabelTitle.Text = ErrorTitle
        TextBoxReport.Text = ErrorReport
    End Sub

    Private Sub ButtonCopy_Click(sender As Object, e As EventArgs)
        ' The properties are copied, not the text box, with the title on the first line.
        Clipboard.SetText(ErrorTitle & vbCrLf & ErrorReport)
    End Sub
End Class
