''' <summary>
''' A flat button for a tool bar: it shows its face and border only while the mouse is over it.
''' </summary>
Public Class MyRadToolbarButton
    Inherits MyRadButton

    Public Sub New()
        ShowFace(False)
    End Sub

    Private Sub ShowFace(ByVal visible As Boolean)
        ButtonElement.ShowBorder = visible
        ButtonElement.ButtonFillElement.Visibility = If(visible, Telerik.WinControls.ElementVisibility.Visible, Telerik.WinControls.ElementVisibility.Hidden)
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        ShowFace(Enabled)
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        ShowFace(False)
        MyBase.OnMouseLeave(e)
    End Sub
End Class
