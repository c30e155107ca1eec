Imports Telerik.WinControls.UI
Imports ZallaLor.RalleFen.MyCollections

''' <summary>
''' Editor for a multi-part question: one row per part, lettered a), b) ..., each with a question
''' box and an answer box (both with a picture), extra answer lines, marks and keep together.
''' ItemMultiPart.Update reads the Array... collections and the two image collections by part.
''' </summary>
Public Class UItemMultiPart
    Inherits UQuestionItemRows

    ''' <summary>
    ''' Row-parallel collections: AddRowControls appends one entry to each of them, and
    ''' RemoveRowControls removes the same index from each, so index i always refers to part i.
    ''' </summary>
    Friend Property ArrayQuestionTextBox As New TCollection(Of MyAytRichTextBox)
    Friend Property ArrayAnswerTextBox As New TCollection(Of MyAytRichTextBox)
    Friend Property ArrayCheckBoxKeepTogether As New TCollection(Of RadCheckBox)
    Friend Property ArraySpinEditorLines As New TCollection(Of RadSpinEditor)
    Friend Property ArraySpinEditorMarks As New TCollection(Of RadSpinEditor)
    ''' <summary>
    ''' One image each for the question and the answer of every part; this control creates them and
    ''' disposes them when their parts are removed.
    ''' </summary>
    Friend Property QuestionImages As New TCollection(Of MyImage)
    Friend Property AnswerImages As New TCollection(Of MyImage)
    ''' <summary>
    ''' These picture boxes are private, whereas the images above are exposed through QuestionImages
    ''' and AnswerImages.
    ''' </summary>
    Private m_arrayQuestionPictureBox As New TCollection(Of PictureBox)
    Private m_arrayAnswerPictureBox As New TCollection(Of PictureBox)

    Public Sub New()
        InitializeComponent()
        ItemName = "Multi-Part"
        RadLabelItemTitle.Text = "Multi-Part"
        ' Question line, answer line and settings line.
        LineHeights = {60, 60, 30}
    End Sub

    Friend Overrides Sub SetValues(objDataItem As TestItem)
        MyBase.SetValues(objDataItem)
        Dim item As ItemMultiPart = CType(objDataItem, ItemMultiPart)
        ' Rows are created from the number of parts, so the loop below can index every per-row
        ' collection by part.
        AddRowsForLoad(item.MultiPartItems.Count, item.NumberOfActiveItems)
        For i As Integer = 0 To item.MultiPartItems.Count - 1
            Dim part As MultiPartItem = item.MultiPartItems(i)
            LoadText(ArrayQuestionTextBox(i), part.TextQuestionRtf, part.TextQuestionString)
            LoadText(ArrayAnswerTextBox(i), part.TextAnswerRtf, part.TextAnswerString)
            ArrayCheckBoxKeepTogether(i).Checked = part.KeepTogether
            ArraySpinEditorLines(i).Value = part.ExtraLines
            ' The marks editor allows one decimal place, so fractional marks load as they are.
            ArraySpinEditorMarks(i).Value = part.Marks
            LoadPicture(QuestionImages(i), m_arrayQuestionPictureBox(i), part.QuestionImage, part.QuestionOriginalImage)
            LoadPicture(AnswerImages(i), m_arrayAnswerPictureBox(i), part.AnswerImage, part.AnswerOriginalImage)
        Next
        RadCheckBoxKeepTogether.Checked = item.KeepTogether
    End Sub

    Protected Overrides Sub AddRowControls(row As TableLayoutPanel)
        ' Six columns: the letter in column 0, both text boxes in column 1 and both pictures in
        ' column 4; the settings panel spans all six.
        AddColumns(row, 24, -100, 30, 10, 60, 30)
        ' The letter is based on the count before this row's boxes are added, so the first part is
        ' a), the second b), and so on.
        AddLabel(row, 0, StringUtilities.GetLetterForNumber(ArrayQuestionTextBox.Count + 1, True) & ")")
        ' The roles give both boxes the question font when the default fonts change.
        Dim questionBox As MyAytRichTextBox = AddTextBox(row, 1, TextFont, TextColor)
        questionBox.TextBoxRole = "Question"
        ArrayQuestionTextBox.Add(questionBox)
        ' The extra 1, which the answer picture also gets, puts the answer box on the row's second
        ' line under the question box; the settings go on the third line.
        Dim answerBox As MyAytRichTextBox = AddTextBox(row, 1, TextFont, TextColor, 1)
        ' Shown in the answer key colour.
        answerBox.IsAnswer = True
        answerBox.TextBoxRole = "Answer"
        answerBox.DrawTextBoxBorder()
        ArrayAnswerTextBox.Add(answerBox)

        Dim questionImage As New MyImage
        Dim answerImage As New MyImage
        QuestionImages.Add(questionImage)
        AnswerImages.Add(answerImage)
        m_arrayQuestionPictureBox.Add(AddPicture(row, 4, questionImage))
        m_arrayAnswerPictureBox.Add(AddPicture(row, 4, answerImage, 1))

        Dim settings As New FlowLayoutPanel
        settings.Dock = DockStyle.Fill
        settings.Margin = New Padding(0)
        settings.WrapContents = False
        ' Lines run from 0 to 10 in whole numbers and start at 0; marks run from 0 to 1000 with
        ' one decimal place and start at 1.
        Dim spinLines As RadSpinEditor = NewSpinEditor(10, 0, 0)
        Dim spinMarks As RadSpinEditor = NewSpinEditor(1000, 1, 1)
        Dim checkKeepTogether As New RadCheckBox
        checkKeepTogether.Text = "Keep together"
        ' A new part starts with keep together on; SetValues then overwrites it with the loaded
        ' value.
        checkKeepTogether.Checked = True
        AddHandler checkKeepTogether.ToggleStateChanged, Sub(sender, args) EventItemChanged()
        settings.Controls.Add(New RadLabel With {.Text = "Lines:"})
        settings.Controls.Add(spinLines)
        settings.Controls.Add(New RadLabel With {.Text = "Marks:"})
        settings.Controls.Add(spinMarks)
        settings.Controls.Add(checkKeepTogether)
        row.Controls.Add(settings, 0, 2)
        row.SetColumnSpan(settings, 6)
        ArraySpinEditorLines.Add(spinLines)
        ArraySpinEditorMarks.Add(spinMarks)
        ArrayCheckBoxKeepTogether.Add(checkKeepTogether)
    End Sub

    ''' <summary>
    ''' Builds a spin editor with a minimum of 0 and the given maximum, decimal places and starting
    ''' value, which change-reports every later edit.
    ''' </summary>
    Private Function NewSpinEditor(maximum As Decimal, decimalPlaces As Integer, value As Decimal) As RadSpinEditor
        Dim spinEditor As New RadSpinEditor
        spinEditor.Width = ScalingUtilities.ScaleInterfaceValue(50)
        spinEditor.Minimum = 0
        spinEditor.Maximum = maximum
        spinEditor.DecimalPlaces = decimalPlaces
        spinEditor.Value = value
        ' The handler is attached only after Value is set, so setting the starting value does not
        ' report a change.
        AddHandler spinEditor.ValueChanged, Sub(sender, e) EventItemChanged()
        Return spinEditor
    End Function

    Protected Overrides Sub RemoveRowControls(index As Integer)
        ArrayQuestionTextBox.RemoveAt(index)
        ArrayAnswerTextBox.RemoveAt(index)
        ArrayCheckBoxKeepTogether.RemoveAt(index)
        ArraySpinEditorLines.RemoveAt(index)
        ArraySpinEditorMarks.RemoveAt(index)
        m_arrayQuestionPictureBox.RemoveAt(index)
        m_arrayAnswerPictureBox.RemoveAt(index)
        ' Each image is disposed before RemoveAt, because afterwards the same index refers to the
        ' next part's image.
        QuestionImages(index).Dispose()
        QuestionImages.RemoveAt(index)
        AnswerImages(index).Dispose()
        AnswerImages.RemoveAt(index)
    End Sub

    Protected Overrides Sub SaveDefaultItemCount()
        ' Stores the current number of parts as the default part count.
        RadFormWorkspace.AppSettings.DefaultItemCounts.MultiPartCount = RowsCount
    End Sub

End Class
