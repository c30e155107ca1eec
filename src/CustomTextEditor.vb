Imports Telerik.WinControls
Imports Telerik.WinControls.UI

''' <summary>
''' Property grid editor for a longer text: it opens a window with a multi-line box on the text.
''' On OK the item's value becomes the edited text and OnPropertyUpdate is raised.
''' </summary>
Public Class CustomTextEditor
    Inherits BaseInputEditor

    ''' <summary>
    ''' Never Nothing: the Value setter stores String.Empty for Nothing.
    ''' </summary>
    Private _text As String = String.Empty

    Public Event OnPropertyUpdate As EventHandler(Of EventArguments.PropertyUpdateEventArgs)

    Protected Overrides Function CreateEditorElement() As RadElement
        Return New LightVisualElement()
    End Function

    Public Overrides Property Value As Object
        Get
            Return _text
        End Get
        Set(ByVal value As Object)
            ' Nothing becomes String.Empty and any other object its ToString, so the number 5 is
            ' kept as "5".
            _text = If(value Is Nothing, String.Empty, value.ToString())
            DirectCast(EditorElement, LightVisualElement).Text = _text
        End Set
    End Property

    Public Overrides ReadOnly Property DataType As Type
        Get
            Return GetType(String)
        End Get
    End Property

    Public Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        ' A new form is built on each edit, and Using disposes it and its controls, so the box
        ' text has to be read before the block ends.
        Using dialog As New Form()
            Dim box As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .AcceptsReturn = True, .Dock = DockStyle.Fill, .Text = _text}
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .AutoSize = True}
            Dim cancelButton As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
            Dim okButton As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
            ' With right-to-left flow the first control added sits rightmost, so Cancel ends up at
            ' the right edge and OK to its left.
            buttons.Controls.Add(cancelButton)
            buttons.Controls.Add(okButton)
            dialog.Controls.Add(box)
            dialog.Controls.Add(buttons)
            dialog.Text = "Text"
            ' Escape closes with Cancel. There is no AcceptButton, so Enter adds a line in the
            ' box.
            dialog.CancelButton = cancelButton
            dialog.StartPosition = FormStartPosition.CenterParent
            dialog.ShowInTaskbar = False
            dialog.MinimizeBox = False
            dialog.MaximizeBox = False
            dialog.ClientSize = New Size(ScalingUtilities.ScaleInterfaceValue(420), ScalingUtilities.ScaleInterfaceValue(260))
            ' Cancel or closing the window leaves the value unchanged and raises no event.
            If dialog.ShowDialog() = DialogResult.OK Then
                Value = box.Text
                OnValueChanged()
                ' Raised only after Value is set and OnValueChanged has run, so handlers see the
                ' new text.
                RaiseEvent OnPropertyUpdate(Me, New EventArguments.PropertyUpdateEventArgs())
            End If
        End Using
    End Sub
End Class
