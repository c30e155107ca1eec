''' <summary>
''' A block of text shown on the test but not on the answer sheet. It is kept and saved like
''' instructions, with the default Text Blocks font, and is edited in UItemTextBlock.
''' </summary>
<Serializable()> Public Class ItemTextBlock
    Inherits ItemInstructions

    Public Sub New()
        MyInternalName = "Text Block"
        IsEvaluationItem = RadFormWorkspace.GetItemReferenceIsEvaluationItem(MyInternalName)
        TextFont = CType(RadFormWorkspace.AppSettings.MyDefaultFonts.TextBlocks.Font.Clone, Font)
        TextColor = RadFormWorkspace.AppSettings.MyDefaultFonts.TextBlocks.Color
    End Sub

    Protected Overrides ReadOnly Property ElementName As String
        Get
            Return "TextBlock"
        End Get
    End Property

    ''' <summary>
    ''' The instructions update leaves the text alone for this editor, so the text and the
    ''' keep-together setting are read here.
    ''' </summary>
    Friend Overrides Sub Update(objUTestItem As UTestItem)
        MyBase.Update(objUTestItem)
        Dim objItem As UItemTextBlock
        Try
            objItem = CType(objUTestItem, UItemTextBlock)
        Catch ex As InvalidCastException
            Exit Sub
        End Try
        If objItem Is Nothing Then Exit Sub
        TextRtf1 = objItem.TextBlock.Rtf
        TextString1 = objItem.TextBlock.Text
        KeepTogether = objItem.CheckBoxKeepTogether.Checked
    End Sub
End Class
