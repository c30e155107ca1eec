Imports Telerik.WinControls
Imports Telerik.WinControls.UI

''' <summary>
''' Property grid editor for colours: it opens the colour dialog, titled with the item's name, on
''' the current colour and takes the colour chosen with OK.
''' </summary>
Public Class CustomColorEditor
    Inherits BaseInputEditor

    ''' <summary>
    ''' The grid item being edited; its label titles the dialog.
    ''' </summary>
    Public Property PropertyItem As PropertyGridItem

    Protected Overrides Function CreateEditorElement() As RadElement
        Return New RadColorBoxElement()
    End Function

    Private ReadOnly Property ColorBox As RadColorBoxElement
        Get
            Return DirectCast(EditorElement, RadColorBoxElement)
        End Get
    End Property

    Public Overrides Property Value As Object
        Get
            Return ColorBox.Value
        End Get
        Set(ByVal value As Object)
            ColorBox.Value = If(TypeOf value Is Color, DirectCast(value, Color), Color.Empty)
        End Set
    End Property

    Public Overrides ReadOnly Property DataType As Type
        Get
            Return GetType(Color)
        End Get
    End Property

    Public Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If PropertyItem IsNot Nothing Then ColorBox.ColorDialog.ColorDialogForm.Text = PropertyItem.Label
        If ColorBox.ShowDialog() = DialogResult.OK Then OnValueChanged()
    End Sub
End Class
