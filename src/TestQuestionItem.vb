''' <summary>
''' Base for the question items. IsQuestion and HasText start True, and the text and the elements take
''' the default fonts and colours of questions and of elements. Update takes the marks and the
''' sample flag from the question editor before each item type reads its own fields.
''' </summary>
<Serializable()> _
Public MustInherit Class TestQuestionItem : Inherits TestItem
    Public Sub New()
        IsQuestion = True
        HasText = True
        TextFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Clone, Font)
        TextColor = RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Color
        ElementFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.Elements.Font.Clone, Font)
        ElementColor = RadFormWorkspace.AppSettings.MyDefaultFonts.Elements.Color
    End Sub

    ''' <summary>
    ''' An editor that is not a UQuestionItem leaves the marks and the sample flag unchanged.
    ''' </summary>
    Friend Overrides Sub Update(ByVal objUTestItem As UTestItem)
        MyBase.Update(objUTestItem)
        Dim item As UQuestionItem
        Try
            item = CType(objUTestItem, UQuestionItem)
        Catch ex As InvalidCastException
            Exit Sub
        End Try
        If item Is Nothing Then Exit Sub
        IsSample = item.RadCheckBoxSample.Checked
        MarksValue = CDec(item.RadSpinEditorMarks.Value)
    End Sub
End Class
