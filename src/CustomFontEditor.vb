Imports Telerik.WinControls
Imports Telerik.WinControls.UI

''' <summary>
''' Property grid editor for fonts: it opens the program's font editor on the current font and
''' takes the font chosen with OK.
''' </summary>
Public Class CustomFontEditor
    Inherits BaseInputEditor

    Private _font As Font

    ''' <summary>
    ''' Shows the font's name and size while it is edited.
    ''' </summary>
    Protected Overrides Function CreateEditorElement() As RadElement
        Return New LightVisualElement()
    End Function

    Public Overrides Property Value As Object
        Get
            Return _font
        End Get
        Set(ByVal value As Object)
            _font = TryCast(value, Font)
            DirectCast(EditorElement, LightVisualElement).Text = If(_font Is Nothing, String.Empty, _font.Name & ", " & _font.SizeInPoints.ToString() & "pt")
        End Set
    End Property

    Public Overrides ReadOnly Property DataType As Type
        Get
            Return GetType(Font)
        End Get
    End Property

    Public Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        Using fontEditor As New FormFontEditor
            fontEditor.MyFont = If(_font Is Nothing, Nothing, DirectCast(_font.Clone(), Font))
            If fontEditor.ShowDialog() = DialogResult.OK AndAlso fontEditor.MyFont IsNot Nothing Then
                Value = DirectCast(fontEditor.MyFont.Clone(), Font)
                OnValueChanged()
            End If
        End Using
    End Sub
End Class
