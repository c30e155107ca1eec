''' <summary>
''' Asks for the name under which the current test is saved as a template, beside a thumbnail of
''' its first page. OK is allowed only with a name that can be a file name.
''' </summary>
Public Class FormAddQuickDocument
    Inherits System.Windows.Forms.Form

    Friend ReadOnly PictureBox As New PictureBox()
    Friend ReadOnly TextBoxName As New TextBox()
    Private ReadOnly LabelName As New Label()
    Private ReadOnly ButtonOk As New Button()
    Private ReadOnly ButtonCancel As New Button()

    Public Sub New()
        Me.Text = "Save as Template"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(420, 226)
        PictureBox.SetBounds(12, 12, 155, 200)
        PictureBox.BorderStyle = BorderStyle.FixedSingle
        PictureBox.SizeMode = PictureBoxSizeMode.Zoom
        LabelName.SetBounds(180, 12, 228, 20)
        LabelName.Text = "Template name:"
        TextBoxName.SetBounds(180, 36, 228, 24)
        ButtonOk.SetBounds(236, 184, 82, 28)
        ButtonOk.Text = "OK"
        ButtonOk.DialogResult = DialogResult.OK
        ButtonOk.Enabled = False
        ButtonCancel.SetBounds(326, 184, 82, 28)
        ButtonCancel.Text = "Cancel"
        ButtonCancel.DialogResult = DialogResult.Cancel
        Me.AcceptButton = ButtonOk
        Me.CancelButton = ButtonCancel
        Me.Controls.AddRange(New Control() {PictureBox, LabelName, TextBoxName, ButtonOk, ButtonCancel})
        AddHandler TextBoxName.TextChanged, AddressOf TextBoxName_TextChanged
    End Sub

    Private Sub TextBoxName_TextChanged(sender As Object, e As EventArgs)
        Dim name = TextBoxName.Text.Trim()
        ButtonOk.Enabled = name <> String.Empty AndAlso name.IndexOfAny(IO.Path.GetInvalidFileNameChars()) < 0
    End Sub
End Class
