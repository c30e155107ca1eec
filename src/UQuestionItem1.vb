' A question editor with a single text field that builds on UQuestionItem. SetValues copies a
' TestItem's RTF text, picture, number, picture alignment and keep-together flag into the
' controls. The control event handlers pass edits back through the base class's EventItemChanged,
' EditRtfText and EditPicture members. QuestionImage and OriginalQuestionImage hold this control's
' own image copies; the button, the picture box and ChangePictureAfterEdit all read or replace
' them.
Option Strict On

Partial Public Class UQuestionItem1
    Inherits UQuestionItem

    ''' <summary>
    ''' SetValues copies this value into TextQuestion.Tag, so it must be assigned before SetValues
    ''' runs.
    ''' </summary>
    Public Property CurrentTextBoxIndex As Integer

#Region "Initialization"

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Overrides Sub PreLoad()
        MyBase.PreLoad()
        ' Fits the question table to the panel's usable width minus a scaled margin of 32. For
        ' example, a 600-pixel display rectangle with an unscaled margin gives a width of 568.
        TableLayoutPanelQuestion.Width = Me.RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
    End Sub

    Private Sub UQuestionItem1_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Tab order is set first, then the screen tips are attached.
        SetTabIndexes()
        PrepareButtonsAndLabels()
    End Sub

    Private Sub PrepareButtonsAndLabels()
        AddScreenTipsAndShortcuts()
        GetScaledImages()
    End Sub

    Private Sub AddScreenTipsAndShortcuts()
        Dim RadOffice2007ScreenTip As Telerik.WinControls.UI.RadOffice2007ScreenTipElement = Nothing
        ' A new screen tip element is created for each control, so the two tips never share one
        ' instance.
        RadOffice2007ScreenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement
        RadOffice2007ScreenTip.CaptionLabel.Text = "Question Text"
        RadOffice2007ScreenTip.MainTextLabel.Text = "Enter the text for your question. " & vbCrLf & vbCrLf &
                                                    "Tip: To hide text on the test document but show in the solution, wrap the text in double curly braces. Example: {{chapter 7}}. " & vbCrLf & vbCrLf &
                                                    "An editor is available to make adding hidden text easier and can be accessed from the right-click context menu or using the keyboard shortcut (Ctrl+H)."
        RadOffice2007ScreenTip.PrepareRadScreenTip(Me.Font)
        LabelQuestion.LabelElement.ScreenTip = RadOffice2007ScreenTip

        RadOffice2007ScreenTip = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement
        RadOffice2007ScreenTip.CaptionLabel.Text = "Keep Together"
        RadOffice2007ScreenTip.MainTextLabel.Text = "When checked, all elements of the question will be kept together in a single column if there is sufficient space."
        RadOffice2007ScreenTip.PrepareRadScreenTip(Me.Font)
        RadCheckBoxKeepTogether.ButtonElement.ScreenTip = RadOffice2007ScreenTip
    End Sub

    Private Sub GetScaledImages()
    End Sub

#End Region

#Region "Form Specific Code"

    Friend Overrides Sub SetValues(objDataItem As TestItem)
        MyBase.SetValues(objDataItem)

        'Set text
        TextQuestion.Font = CType(TextFont.Clone, Font)
        TextQuestion.ForeColor = TextColor
        TextQuestion.Tag = CurrentTextBoxIndex
        ' Focus and key-up events on the question box are routed to the shared base handlers.
        AddHandler TextQuestion.GotFocus, AddressOf RichTextBoxGotFocus
        AddHandler TextQuestion.KeyUp, AddressOf TextBoxKeyUp
        AddTextBoxToRapidSpell(TextQuestion)
        If Not TextQuestion.IsDisposed Then
            ' The reading direction is applied before the content is loaded, so the RTF appears in
            ' the global direction.
            TextQuestion.RightToLeft = RichTextUtilities.BooleanToRtl(MyGlobalVariables.IsRightToLeft)
            Try
                ' Assigning malformed RTF throws ArgumentException, which the catch below handles.
                TextQuestion.Rtf = objDataItem.TextRtf1
            Catch e As ArgumentException
                TextQuestion.Text = objDataItem.TextString1     'Some converted RTF data cannot be loaded, so fall back to the plain text that was saved with it
            End Try
        End If

        'Set image
        If objDataItem.PictureImage IsNot Nothing Then
            ' Working copies are cloned so picture edits never change the data item's images. The
            ' thumbnail is scaled to fit the picture box.
            QuestionImage = ImageUtilities.GetClonedImage(objDataItem.PictureImage)
            OriginalQuestionImage = ImageUtilities.GetClonedImage(objDataItem.OriginalPictureImage)
            PictureBoxQuestion.Image = ImageUtilities.GetProportionalThumbnailImage(QuestionImage, PictureBoxQuestion.Width, PictureBoxQuestion.Height)
        End If

        'Set number
        QuestionNumber = objDataItem.QuestionNumber

        'Set combo box
        RadDropDownListAlignmentQuestion.Text = objDataItem.PictureAlignment

        'Set check box
        RadCheckBoxKeepTogether.Checked = objDataItem.KeepTogether
    End Sub

    Friend Overrides Sub SetTabIndexes()
        MyBase.SetTabIndexes()
    End Sub

#End Region

#Region "Control Event Handlers"

    Private Sub RadDropDownListAlignmentQuestion_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles RadDropDownListAlignmentQuestion.SelectedIndexChanged
        ' Alignment changes are reported with no BlockChangeEvent check.
        EventItemChanged()
    End Sub

    Private Sub RadButtonEditQuestionText_Click(sender As Object, e As EventArgs) Handles RadButtonEditQuestionText.Click
        EditRtfText(TextQuestion)
    End Sub

    Private Sub ButtonPictureQuestion_Click(sender As Object, e As EventArgs) Handles ButtonPictureQuestion.Click
        ' The button and a double-click on the picture (below) both open the editor on the same
        ' pair of stored images.
        EditPicture(QuestionImage, OriginalQuestionImage)
    End Sub

    Private Sub PictureBoxQuestion_DoubleClick(sender As Object, e As EventArgs) Handles PictureBoxQuestion.DoubleClick
        EditPicture(QuestionImage, OriginalQuestionImage)
    End Sub

    Private Sub RadCheckBoxKeepTogether_ToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles RadCheckBoxKeepTogether.ToggleStateChanged
        If BlockChangeEvent Then Exit Sub
        EventItemChanged()
    End Sub

    Public Overrides Sub ChangePictureAfterEdit(modifiedImage As Image, originalImage As Image)
        MyBase.ChangePictureAfterEdit(modifiedImage, originalImage)
        QuestionImage = modifiedImage
        OriginalQuestionImage = originalImage
        ' The old thumbnail is kept until the new one is assigned, so the picture box never shows
        ' a disposed image.
        Dim oldThumbnail As Image = PictureBoxQuestion.Image
        If OriginalQuestionImage IsNot Nothing Then
            ' The thumbnail is built from the original image; if that is Nothing, the picture box
            ' is cleared.
            PictureBoxQuestion.Image = ImageUtilities.GetProportionalThumbnailImage(OriginalQuestionImage, PictureBoxQuestion.Width, PictureBoxQuestion.Height)
        Else
            PictureBoxQuestion.Image = Nothing
        End If
        If oldThumbnail IsNot Nothing Then oldThumbnail.Dispose()
        ' The change event is raised only after the stored images and the thumbnail have been
        ' updated.
        EventPictureChanged()
    End Sub

#End Region

#Region "Form Utilities"

    Friend Overrides Sub SetFocus()
        MyBase.SetFocus()
        ' Base focus handling runs first, then focus moves to the question text box.
        TextQuestion.Focus()
    End Sub

#End Region

    Private Sub UQuestionItem1_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

    End Sub
End Class
