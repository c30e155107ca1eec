Public Class UItemNumbering
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        ItemName = "Numbering Restart"
        Me.RadLabelItemTitle.Text = "Numbering Restart"

        ' Built after InitializeComponent so the child controls already exist.
        Dim tabOrder As New TabOrderManager(Me)
        tabOrder.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)

    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Friend Overrides Sub SetValues(objDataItem As TestItem)
        MyBase.SetValues(objDataItem)
        ' The designer limits this spin editor to 1 through 9999.
        Me.IntegerInputNumber.Value = objDataItem.NumberingRestartNumber
    End Sub

    Private Sub ButtonApply_Click(sender As Object, e As EventArgs) Handles ButtonApply.Click
        ' The number takes effect only on Apply, not while it is being edited.
        Me.EventUpdateNumbering()
    End Sub

    ''' <summary>
    ''' Gets all the rich text controls for this item.
    ''' This one has no independent rich text.
    ''' </summary>
    Friend Overrides Function GetAllTextBoxes() As ZallaLor.RalleFen.MyCollections.TCollection(Of ZallaLor.RalleFen.MyAytRichTextBox)
        ' This panel has no rich text of its own.
        Return MyBase.GetAllTextBoxes()
    End Function

End Class
