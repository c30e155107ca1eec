' A question item with one rich-text question and an optional picture. Update copies the text,
' picture, alignment and keep-together setting from a UQuestionItem1 editor. It also records the
' chosen alignment as the default for later questions.
Imports Keyoti.RapidSpell
Imports ZallaLor.RalleFen.XmlUtilities
Imports ZallaLor.RalleFen.FontUtilities

<Serializable()>
Public Class TestQuestionItem1
    Inherits TestQuestionItem


#Region "Constructors"

    Public Sub New()

        MyBase.New()

    End Sub

#End Region


#Region "Internal Methods"
    Friend Overrides Sub Update(objUTestItem As UTestItem)
        MyBase.Update(objUTestItem)


        Dim objUItemQuestion1 As UQuestionItem1 = Nothing

        Try
            objUItemQuestion1 = CType(objUTestItem, UQuestionItem1)
        Catch ex As InvalidCastException
            ' If the editor is not a UQuestionItem1, only the base update has happened and this
            ' item's own fields stay as they were.
            Exit Sub
        End Try
        Me.TextRtf1 = objUItemQuestion1.TextQuestion.Rtf ' the box's own Rtf: Mono's RichTextBox writes braces and characters above 255 wrongly
        Me.TextString1 = CType(objUItemQuestion1.TextQuestion, AYTRichTextBox).Text

        ' The old images are disposed before being replaced. The new ones are cloned from the
        ' editor so this item owns them.
        If Me.PictureImage IsNot Nothing Then Me.PictureImage.Dispose()
        If Me.OriginalPictureImage IsNot Nothing Then Me.OriginalPictureImage.Dispose()
        If objUItemQuestion1.QuestionImage IsNot Nothing Then
            Me.PictureImage = ImageUtilities.GetClonedImage(objUItemQuestion1.QuestionImage)
            Me.OriginalPictureImage = ImageUtilities.GetClonedImage(objUItemQuestion1.OriginalQuestionImage)
        Else
            Me.PictureImage = Nothing
            Me.OriginalPictureImage = Nothing
        End If
        Me.PictureAlignment = objUItemQuestion1.RadDropDownListAlignmentQuestion.Text
        ' This writes into shared application settings, so the alignment picked here becomes the
        ' default for subsequently created questions.
        RadFormWorkspace.AppSettings.MyDesignProperties.DefaultControlProperties.QuestionPictureAlignment = Me.PictureAlignment

        Me.KeepTogether = objUItemQuestion1.RadCheckBoxKeepTogether.Checked

    End Sub

#End Region


End Class
