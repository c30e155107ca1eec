Imports Telerik.WinControls
Imports Telerik.WinControls.UI

''' <summary>
''' Property grid editor for a picture: it opens the picture editor on a copy of MyImage. On OK it
''' raises OnImageEdited with the edited picture and the item's value becomes the picture's file
''' name (the label the picture editor gives it).
''' </summary>
Public Class CustomImageEditor
    Inherits BaseInputEditor

    Private _value As Object

    Public Event OnImageEdited As EventHandler(Of EventArguments.ImageEditedEventArgs)

    ''' <summary>
    ''' The picture to edit. The caller owns it; the editor works on copies.
    ''' </summary>
    Public Property MyImage As Image

    ''' <summary>
    ''' What the picture belongs to ("header" for a title group).
    ''' </summary>
    Public Property IsEditedFor As String = String.Empty

    Protected Overrides Function CreateEditorElement() As RadElement
        Return New LightVisualElement()
    End Function

    Public Overrides Property Value As Object
        Get
            Return _value
        End Get
        Set(ByVal value As Object)
            _value = value
            DirectCast(EditorElement, LightVisualElement).Text = If(value Is Nothing, String.Empty, value.ToString())
        End Set
    End Property

    Public Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        Using pictureEditor As New DesignElements.FormPictureEditor()
            If MyImage IsNot Nothing Then
                pictureEditor.ModifiedOriginalImage = ImageUtilities.GetClonedImage(MyImage)
                pictureEditor.OriginalImage = ImageUtilities.GetClonedImage(MyImage)
            End If
            If pictureEditor.ShowDialog() = DialogResult.OK Then
                Dim edited As Image = Nothing
                If pictureEditor.ModifiedOriginalImage IsNot Nothing Then edited = ImageUtilities.GetClonedImage(pictureEditor.ModifiedOriginalImage)
                If pictureEditor.ImageFileName.Length > 0 Then Value = pictureEditor.ImageFileName
                OnValueChanged()
                RaiseEvent OnImageEdited(Me, New EventArguments.ImageEditedEventArgs(edited))
            End If
        End Using
    End Sub
End Class
