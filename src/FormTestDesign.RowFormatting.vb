Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Partial Public Class FormTestDesign
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inactive items are shown in grey text, as in the design view's grid. Row elements are reused
    ''' as the grid scrolls, so the colour is set again for every row shown.
    ''' </summary>
    Private Sub RadGridView1_ViewRowFormatting(sender As Object, e As RowFormattingEventArgs) Handles RadGridView1.ViewRowFormatting
        If TypeOf e.RowElement.RowInfo IsNot GridViewDataRowInfo Then Return
        If CBool(e.RowElement.RowInfo.Cells("columnActive").Value) Then
            e.RowElement.ResetValue(VisualElement.ForeColorProperty, ValueResetFlags.Local)
        Else
            e.RowElement.ForeColor = SystemColors.GrayText
        End If
    End Sub

End Class
