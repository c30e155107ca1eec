''' <summary>
''' Editor for a page break: the number of columns used after the break. ItemPageBreak.Update reads
''' CheckBox1Column; any other choice means two columns.
''' </summary>
Public Class UItemPageBreak

    Public Sub New()
        InitializeComponent()
        ItemName = "Page Break"
        RadLabelItemTitle.Text = "Page Break"
        Dim tabOrder As New TabOrderManager(Me)
        tabOrder.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)
    End Sub

    Friend Overrides Sub SetValues(objDataItem As TestItem)
        MyBase.SetValues(objDataItem)
        If CType(objDataItem, ItemPageBreak).Columns = 1 Then
            CheckBox1Column.IsChecked = True
        Else
            CheckBox2Column.IsChecked = True
        End If
    End Sub

    Private Sub CheckBoxColumn_ToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles CheckBox1Column.ToggleStateChanged, CheckBox2Column.ToggleStateChanged
        ' Turning one button on turns the other off; only the change to on is reported.
        If CType(sender, Telerik.WinControls.UI.RadRadioButton).IsChecked Then EventItemChanged()
    End Sub

End Class
