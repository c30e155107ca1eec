''' <summary>
''' A small window that asks the user to wait while a long task runs. Refresh repaints it between
''' steps of work done on the user interface thread; Finish shows the task as complete.
''' </summary>
Public Class FormProgress
    Inherits System.Windows.Forms.Form

    Private ReadOnly LabelText As New Label()
    Private ReadOnly ProgressBar1 As New ProgressBar()

    Public Sub New(text As String)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.Manual
        Me.ClientSize = New Size(360, 86)
        LabelText.SetBounds(12, 12, 336, 34)
        LabelText.Text = text
        ProgressBar1.SetBounds(12, 52, 336, 20)
        ProgressBar1.Style = ProgressBarStyle.Marquee
        Me.Controls.AddRange(New Control() {LabelText, ProgressBar1})
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        Application.DoEvents()
    End Sub

    Public Sub Finish()
        ProgressBar1.Style = ProgressBarStyle.Continuous
        ProgressBar1.Value = ProgressBar1.Maximum
        MyBase.Refresh()
    End Sub
End Class
