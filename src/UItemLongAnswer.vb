Imports Telerik.WinControls.UI

Public Class UItemLongAnswer
    Inherits UQuestionItem1

#Region " W i n d o w s   D e s i g n e r "

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        ItemName = "Long Answer"
        RadLabelItemTitle.Text = "Long Answer"
        'Set tab order
        Dim tabOrderManager As TabOrderManager = New TabOrderManager(Me)
        ' This has to run after InitializeComponent so every control is there to be ordered.
        tabOrderManager.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)
    End Sub

    'This must be called before the data is loaded
    Public Overrides Sub PreLoad()
        MyBase.PreLoad()

        'Set width
        TableLayoutPanelAnswer.Width = Me.RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
    End Sub

#End Region


#Region "Private and Protected Member Variables"


#End Region

#Region "Properties"
    Private m_editAnswerPicture As Boolean
    Private _answerImage As Image
    Private _originalAnswerImage As Image

    ''' <summary>
    ''' The image held here is disposed when the control is disposed. Replacing it does not dispose
    ''' the earlier image.
    ''' </summary>
    Public Property AnswerImage() As System.Drawing.Image

        Get
            Return Me._answerImage
        End Get
        Set(ByVal value As System.Drawing.Image)
            Me._answerImage = value
        End Set

    End Property

    Public Property OriginalAnswerImage() As System.Drawing.Image

        Get
            Return Me._originalAnswerImage
        End Get
        Set(ByVal value As System.Drawing.Image)
            Me._originalAnswerImage = value
        End Set

    End Property

#End Region

#Region "Sub Forms"


#End Region

#Region "Form Events"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        PrepareButtonsAndLabels()
    End Sub
    Private Sub PrepareButtonsAndLabels()
        'Add screen tips
        AddScreenTipsAndShortcuts()
        GetScaledImages()
    End Sub
    Private Sub AddScreenTipsAndShortcuts()
        Dim screentip100 As RadOffice2007ScreenTipElement = Nothing
        screentip100 = New RadOffice2007ScreenTipElement
        screentip100.CaptionLabel.Text = "Extra Answer Lines"
        screentip100.MainTextLabel.Text = "Sets the number of additional answer lines up to 100 lines. The base number of answer lines is determined by the length of the answer text."
        RadExtensions.PrepareRadScreenTip(screentip100, Me.Font)
        Label6.LabelElement.ScreenTip = screentip100
    End Sub
    Private Sub GetScaledImages()
    End Sub
#End Region

#Region "Methods and Functions"
    'This overrides the method in the parent class
    Friend Overrides Sub SetValues(objDataItem As TestItem)
        'First call the parent class method
        'Note that the parent class is UQuestionItem1, not the parent control class
        MyBase.SetValues(objDataItem)

        ' Any item that is not an ItemLongAnswer throws an InvalidCastException here.
        Dim item As ItemLongAnswer = CType(objDataItem, ItemLongAnswer)

        'Use the default control font for the rich text boxes
        TextAnswer.Font = CType(Me.TextFont.Clone, System.Drawing.Font)
        TextAnswer.ForeColor = Me.TextColor

        'Set some properties
        Me.CurrentTextBoxIndex = Me.CurrentTextBoxIndex + 1
        ' Each text box gets its own index in the Tag, and this one takes the next number after
        ' those already used.
        TextAnswer.Tag = CurrentTextBoxIndex

        'Add gotfocus event handler
        AddHandler TextAnswer.GotFocus, AddressOf RichTextBoxGotFocus

        'Add to list of text boxes and register with Rapidspell
        AddTextBoxToRapidSpell(Me.TextAnswer)
        'Set RTL
        TextAnswer.RightToLeft = RichTextUtilities.BooleanToRtl(MyGlobalVariables.IsRightToLeft)
        'Set the rich text and formatting
        Try
            ' Rich text that fails to load falls back to the plain string, so the answer's
            ' formatting is lost.
            TextAnswer.Rtf = objDataItem.TextRtf2
        Catch ex As System.ArgumentException
            'If we get here, probably a bad bmp file
            TextAnswer.Text = objDataItem.TextString2
        End Try

        'Answer picture
        If item.AnswerPictureImage IsNot Nothing Then
            'Make copies
            AnswerImage = ImageUtilities.GetClonedImage(item.AnswerPictureImage)
            ' Both images are cloned only when the item has an answer picture, so an item without
            ' one leaves the previous values in place.
            OriginalAnswerImage = ImageUtilities.GetClonedImage(item.OriginalAnswerPictureImage)
            'Create thumbnail
            If OriginalAnswerImage IsNot Nothing Then
                ' The thumbnail is built from the original image, not the modified one, and sized
                ' to the picture box's current size.
                PictureBoxAnswer.Image = ImageUtilities.GetProportionalThumbnailImage(OriginalAnswerImage, PictureBoxAnswer.Width, PictureBoxAnswer.Height)
            End If
        End If

        'Set remaining fields
        'Checkboxes
        RadCheckBoxKeepTogether.Checked = item.KeepTogether
        'Dropdown
        RadDropDownListAlignmentAnswer.Text = item.AnswerPictureAlignment
        'Integer input extra lines
        IntegerInputExtraLines.Value = item.ExtraLines

    End Sub
    ''' <summary>
    ''' Returns the question box first, then the answer box.
    ''' </summary>
    Friend Overrides Function GetAllTextBoxes() As MyCollections.TCollection(Of MyAytRichTextBox)
        Dim colTextBoxes As MyCollections.TCollection(Of MyAytRichTextBox) = New MyCollections.TCollection(Of MyAytRichTextBox)
        colTextBoxes.Add(Me.TextQuestion)
        colTextBoxes.Add(Me.TextAnswer)
        Return colTextBoxes
    End Function
#End Region

    Private Sub RadButtonTextAnswerEdit_Click(sender As Object, e As EventArgs) Handles RadButtonTextAnswerEdit.Click
        EditRtfText(TextAnswer)
    End Sub

    Private Sub RadDropDownListAlignmentAnswer_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles RadDropDownListAlignmentAnswer.SelectedIndexChanged
        EventItemChanged()
    End Sub

    Private Sub ButtonPictureAnswer_Click(sender As Object, e As EventArgs) Handles ButtonPictureAnswer.Click
        ' Must be set before EditPicture so the result lands in the answer picture and not in a
        ' base picture.
        m_editAnswerPicture = True
        EditPicture(AnswerImage, OriginalAnswerImage)
    End Sub

    Private Sub PictureBoxAnswser_DoubleClick(sender As Object, e As EventArgs) Handles PictureBoxAnswer.DoubleClick
        m_editAnswerPicture = True
        EditPicture(AnswerImage, OriginalAnswerImage)
    End Sub
    ''' <summary>
    ''' Picture edits come back through this shared callback. The flag tells an answer picture edit
    ''' apart from one of the base class's pictures, which are passed on unchanged.
    ''' </summary>
    Public Overrides Sub ChangePictureAfterEdit(modifiedImage As Image, originalImage As Image)
        'Only change the answer picture
        If Not m_editAnswerPicture Then
            'Do default
            MyBase.ChangePictureAfterEdit(modifiedImage, originalImage)
            Exit Sub
        Else
            'Handle the answer picture 
            m_editAnswerPicture = False
            Me.AnswerImage = modifiedImage
            Me.OriginalAnswerImage = originalImage

            'Add the new thumbnail
            Dim oldThumbnail As Image = Me.PictureBoxAnswer.Image
            If Me.OriginalAnswerImage IsNot Nothing Then
                Me.PictureBoxAnswer.Image = ImageUtilities.GetProportionalThumbnailImage(Me.OriginalAnswerImage, Me.PictureBoxAnswer.Width, Me.PictureBoxAnswer.Height)
            Else
                ' With no original image the thumbnail is cleared, even if a modified image came
                ' back.
                Me.PictureBoxAnswer.Image = Nothing

            End If
            If oldThumbnail IsNot Nothing Then oldThumbnail.Dispose()
            'Notify of a change to the item
            EventAnswerPictureChanged()
        End If
    End Sub

    Private Sub CheckBoxKeepTogether_CheckedChanged(sender As Object, e As EventArgs)
        Me.EventItemChanged()
    End Sub

    Private Sub IntegerInputExtraLines_ValueChanged(sender As Object, e As EventArgs) Handles IntegerInputExtraLines.ValueChanged
        EventItemChanged()
    End Sub
End Class
