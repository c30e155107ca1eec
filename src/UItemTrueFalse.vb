Imports Telerik.WinControls.UI

''' <summary>
''' Editor for a true/false question: the two choices, each with a rich text box, a text edit button
''' and a check box marking it as the answer. ItemTrueFalse.Update reads TextChoice1, TextChoice2,
''' CheckBoxTrue and CheckBoxFalse.
''' </summary>
Public Class UItemTrueFalse

    Public Sub New()
        InitializeComponent()
        ItemName = "True False"
        RadLabelItemTitle.Text = "True False"
        Dim tabOrder As New TabOrderManager(Me)
        tabOrder.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)
    End Sub

    Public Overrides Sub PreLoad()
        MyBase.PreLoad()
        TableLayoutPanelChoices.Width = RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
    End Sub

    Friend Overrides Sub SetValues(objDataItem As TestItem)
        MyBase.SetValues(objDataItem)
        Dim item As ItemTrueFalse = CType(objDataItem, ItemTrueFalse)
        Dim textChoices() As MyAytRichTextBox = {TextChoice1, TextChoice2}
        Dim checkBoxes() As RadCheckBox = {CheckBoxTrue, CheckBoxFalse}
        For i As Integer = 0 To textChoices.Length - 1
            ' Tags 1 and 2 follow the question box's 0, the order of GetAllTextBoxes.
            textChoices(i).Font = CType(ElementFont.Clone, Font)
            textChoices(i).ForeColor = ElementColor
            textChoices(i).Tag = i + 1
            textChoices(i).RightToLeft = RichTextUtilities.BooleanToRtl(MyGlobalVariables.IsRightToLeft)
            AddHandler textChoices(i).GotFocus, AddressOf RichTextBoxGotFocus
            AddTextBoxToRapidSpell(textChoices(i))
            textChoices(i).DrawTextBoxBorder()
            If i < item.Choices.Count Then
                UQuestionItemRows.LoadText(textChoices(i), item.Choices(i).TextRtf, item.Choices(i).TextString)
                checkBoxes(i).Checked = item.Choices(i).SelectedKey
            End If
        Next
        RadCheckBoxKeepTogether.Checked = item.KeepTogether
    End Sub

    ''' <summary>
    ''' One choice is the answer: ticking one clears the other.
    ''' </summary>
    Private Sub CheckBoxAnswer_ToggleStateChanged(sender As Object, args As StateChangedEventArgs) Handles CheckBoxTrue.ToggleStateChanged, CheckBoxFalse.ToggleStateChanged
        If CType(sender, RadCheckBox).Checked Then
            If sender Is CheckBoxTrue Then
                CheckBoxFalse.Checked = False
            Else
                CheckBoxTrue.Checked = False
            End If
        End If
        EventItemChanged()
    End Sub

    Private Sub RadButtonEditChoice1_Click(sender As Object, e As EventArgs) Handles RadButtonEditChoice1.Click
        EditRtfText(TextChoice1)
    End Sub

    Private Sub RadButtonEditChoice2_Click(sender As Object, e As EventArgs) Handles RadButtonEditChoice2.Click
        EditRtfText(TextChoice2)
    End Sub

    ''' <summary>
    ''' The question box, then the two choices: the order of ItemTrueFalse.GetAllTextStrings.
    ''' </summary>
    Friend Overrides Function GetAllTextBoxes() As MyCollections.TCollection(Of MyAytRichTextBox)
        Dim boxes As New MyCollections.TCollection(Of MyAytRichTextBox)
        boxes.Add(TextQuestion)
        boxes.Add(TextChoice1)
        boxes.Add(TextChoice2)
        Return boxes
    End Function

End Class
