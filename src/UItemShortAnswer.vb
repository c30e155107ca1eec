' Hosts the editor for a short-answer test item, built on the shared question-item editor base.
' SetValues copies answer text, answer picture, keep-together, alignment and extra-line count from
' an ItemShortAnswer into the controls, with images cloned. The answer-picture button and
' double-click set m_editAnswerPicture before calling the base EditPicture. When
' ChangePictureAfterEdit comes back, that flag decides whether the result replaces the answer
' picture here or goes to the base class as a question-picture edit. Alignment and extra-line
' changes raise EventItemChanged.
Option Explicit On

Imports ZallaLor.RalleFen.MyCollections

Public Class UItemShortAnswer
    Inherits UQuestionItem1

    ''' <summary>
    ''' Set just before EditPicture is opened for the answer picture and cleared once
    ''' ChangePictureAfterEdit consumes it. While false, edited pictures go to the base class as
    ''' question-picture edits.
    ''' </summary>
    Private m_editAnswerPicture As Boolean

    Private _answerImage As Image
    Public Property AnswerImage As Image
        Get
            Return _answerImage
        End Get
        Set(ByVal value As Image)
            _answerImage = value
        End Set
    End Property

    ''' <summary>
    ''' Kept alongside AnswerImage and passed back into EditPicture. The thumbnail in
    ''' PictureBoxAnswer is always built from this image, not from AnswerImage.
    ''' </summary>
    Private _originalAnswerImage As Image
    Public Property OriginalAnswerImage As Image
        Get
            Return _originalAnswerImage
        End Get
        Set(ByVal value As Image)
            _originalAnswerImage = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ItemName = "Short Answer"
        RadLabelItemTitle.Text = "Short Answer"
        Dim tabOrderManager As TabOrderManager = New TabOrderManager(Me)
        tabOrderManager.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)

    End Sub
    Public Overrides Sub PreLoad()
        MyBase.PreLoad()
        ' Fits the answer table to the panel's usable width, leaving a 32-unit margin that
        ' ScalingUtilities scales for the interface.
        TableLayoutPanelAnswer.Width = RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
    End Sub
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        PrepareButtonsAndLabels()
    End Sub

    Private Sub PrepareButtonsAndLabels()
        AddScreenTipsAndShortcuts()
        GetScaledImages()

    End Sub
    Private Sub AddScreenTipsAndShortcuts()

        Dim screenTip As Telerik.WinControls.UI.RadOffice2007ScreenTipElement = Nothing
        screenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        screenTip.CaptionLabel.Text = "Extra Answer Lines"
        screenTip.MainTextLabel.Text = "Sets the number of additional answer lines up to 10 lines. The base number of answer lines is determined by the length of the answer text."
        RadExtensions.PrepareRadScreenTip(screenTip, Font)
        Label6.LabelElement.ScreenTip = screenTip

    End Sub
    Private Sub GetScaledImages()

    End Sub
    Friend Overrides Sub SetValues(objDataItem As TestItem)
        MyBase.SetValues(objDataItem)
        Dim questionItem As ItemShortAnswer = DirectCast(objDataItem, ItemShortAnswer)

        ' Cloning gives the answer box its own Font object rather than sharing the TextFont
        ' instance.
        TextAnswer.Font = DirectCast(TextFont.Clone(), Font)
        TextAnswer.ForeColor = TextColor

        ' Each text box gets the next shared index as its Tag and the common focus handler, so the
        ' base class can tell which box has focus.
        CurrentTextBoxIndex += 1
        TextAnswer.Tag = CurrentTextBoxIndex
        AddHandler TextAnswer.GotFocus, AddressOf RichTextBoxGotFocus
        AddTextBoxToRapidSpell(TextAnswer)
        TextAnswer.RightToLeft = RichTextUtilities.BooleanToRtl(MyGlobalVariables.IsRightToLeft)

        ' If the stored value is not accepted as RTF and the setter throws ArgumentException, the
        ' plain-text version is shown instead.
        Try
            TextAnswer.Rtf = objDataItem.TextRtf2
        Catch ex As ArgumentException
            TextAnswer.Text = objDataItem.TextString2
        End Try

        ' The guard tests AnswerPictureImage, but the thumbnail comes from the original. Both are
        ' cloned so that edits in this control leave the data item's images untouched.
        If questionItem.AnswerPictureImage IsNot Nothing Then
            AnswerImage = ImageUtilities.GetClonedImage(questionItem.AnswerPictureImage)
            OriginalAnswerImage = ImageUtilities.GetClonedImage(questionItem.OriginalAnswerPictureImage)
            PictureBoxAnswer.Image = ImageUtilities.GetProportionalThumbnailImage(OriginalAnswerImage, PictureBoxAnswer.Width, PictureBoxAnswer.Height)
        End If


        RadCheckBoxKeepTogether.Checked = questionItem.KeepTogether
        RadDropDownListAlignmentAnswer.Text = questionItem.AnswerPictureAlignment

        IntegerInputExtraLines.Value = questionItem.ExtraLines

    End Sub
    ''' <summary>
    ''' Returns the question box first, then the answer box.
    ''' </summary>
    Friend Overrides Function GetAllTextBoxes() As TCollection(Of MyAytRichTextBox)
        Dim textBoxes As TCollection(Of MyAytRichTextBox) = New TCollection(Of MyAytRichTextBox)
        textBoxes.Add(TextQuestion)
        textBoxes.Add(TextAnswer)
        Return textBoxes
    End Function

    Private Sub RadButtonEditAnswerText_Click(sender As System.Object, e As System.EventArgs) Handles RadButtonEditAnswerText.Click
        EditRtfText(TextAnswer)
    End Sub

    Private Sub RadDropDownListAlignmentAnswer_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles RadDropDownListAlignmentAnswer.SelectedIndexChanged
        EventItemChanged()
    End Sub

    Private Sub ButtonPictureAnswer_Click(sender As Object, e As EventArgs) Handles ButtonPictureAnswer.Click
        m_editAnswerPicture = True
        EditPicture(AnswerImage, OriginalAnswerImage)
    End Sub

    Private Sub PictureBoxAnswser_DoubleClick(sender As Object, e As EventArgs) Handles PictureBoxAnswer.DoubleClick
        m_editAnswerPicture = True
        EditPicture(AnswerImage, OriginalAnswerImage)
    End Sub

    ''' <summary>
    ''' With the flag unset, the edit belongs to the question picture and the base class handles it.
    ''' Otherwise the flag is cleared first, so the next edit defaults back to the question picture.
    ''' </summary>
    Public Overrides Sub ChangePictureAfterEdit(modifiedImage As Image, originalImage As Image)
        If Not m_editAnswerPicture Then
            'edit question image
            MyBase.ChangePictureAfterEdit(modifiedImage, originalImage)
        Else
            m_editAnswerPicture = False
            AnswerImage = modifiedImage
            OriginalAnswerImage = originalImage
            ' The old thumbnail is held until the picture box shows its replacement and is only
            ' disposed afterwards. This also covers the case where the new original is Nothing and
            ' the box is cleared.
            Dim oldThumbnail As Image = PictureBoxAnswer.Image
            If OriginalAnswerImage IsNot Nothing Then
                PictureBoxAnswer.Image = ImageUtilities.GetProportionalThumbnailImage(OriginalAnswerImage, PictureBoxAnswer.Width, PictureBoxAnswer.Height)
            Else
                PictureBoxAnswer.Image = Nothing
            End If
            If oldThumbnail IsNot Nothing Then oldThumbnail.Dispose()
            ' Notifies listeners after the stored images and thumbnail are both updated.
            EventAnswerPictureChanged()
        End If
    End Sub

    Private Sub CheckBoxKeepTogether_CheckedChanged(sender As Object, e As EventArgs)
        EventItemChanged()
    End Sub

    ''' <summary>
    ''' Any change in the extra-lines value marks the item as changed, the same as an alignment
    ''' change.
    ''' </summary>
    Private Sub IntegerInputExtraLines_ValueChanged(sender As Object, e As EventArgs) Handles IntegerInputExtraLines.ValueChanged
        EventItemChanged()
    End Sub

End Class
