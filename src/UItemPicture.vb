' Edits a picture test item: it shows an image thumbnail, a rich-text caption and an alignment
' choice, and reports changes through EventItemChanged. SetValues fills the editor from an
' ItemPicture after the base class does its part. Picture edits from the button or a double-click
' go through EditPicture, which hands the result back through ChangePictureAfterEdit.
' QuestionImage and OriginalQuestionImage hold the two images between these calls, and the
' thumbnail is always built from the original.
Imports Telerik.WinControls.UI
Imports ZallaLor.RalleFen.MyCollections
Imports Keyoti.RapidSpell

Public Class UItemPicture

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.ItemName = "Picture"
        RadLabelItemTitle.Text = "Picture"

        ' Builds the tab order from the controls already created by InitializeComponent, so it
        ' must run after that call.
        Dim TabOrder As New TabOrderManager(Me)
        TabOrder.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)

        PrepareButtonsAndLabels()
    End Sub

    Public Overrides Sub PreLoad()
        MyBase.PreLoad()

        ' Fits the layout panel to the base panel's visible width, keeping a margin of 32
        ' interface units scaled for the current display.
        Me.TableLayoutPanel1.Width = MyBase.RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
    End Sub


    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Tab indexes are set before focus is placed, so the caption box is focused once the order
        ' is final.
        SetTabIndexes()

        'Put blinky cursor at end of answer text when form is loaded
        Me.TextCaption.SelectionStart = Me.TextCaption.TextLength
        Me.TextCaption.SelectionLength = 0
        Me.TextCaption.Focus()
    End Sub


    Private Sub PrepareButtonsAndLabels()

        AddScreenTipsAndShortcuts()
    End Sub

    Private Sub AddScreenTipsAndShortcuts()

        Dim KeyboardShortcutsHelp As RadOffice2007ScreenTipElement = Nothing

        ' The screen tip is attached to the caption label and explains the double-curly-brace
        ' hidden-text syntax and the Ctrl+H editor.
        KeyboardShortcutsHelp = New RadOffice2007ScreenTipElement()
        KeyboardShortcutsHelp.CaptionLabel.Text = "Text"
        KeyboardShortcutsHelp.MainTextLabel.Text =
"Add text to accompany your picture. " & vbNewLine & vbNewLine &
"Tip: To hide text on the test document but show in the solution, wrap the text in double curly braces. Example: {{chapter 7}}. " & vbNewLine & vbNewLine &
"An editor is available to make adding hidden text easier and can be accessed from the right-click context menu or using the keyboard shortcut (Ctrl+H)."

        RadExtensions.PrepareRadScreenTip(KeyboardShortcutsHelp, Me.Font)

        Me.LabelPictureText.LabelElement.ScreenTip = KeyboardShortcutsHelp

    End Sub

    Friend Overrides Sub SetValues(ByVal objDataItem As TestItem)

        ' The base values are applied first; the cast below throws if the item is not an
        ' ItemPicture.
        MyBase.SetValues(objDataItem)

        Dim clsPictureItem As ItemPicture = CType(objDataItem, ItemPicture)

        ' A clone is used so the caption box owns its own Font instance rather than sharing
        ' TextFont.
        Me.TextCaption.Font = CType(TextFont.Clone(), System.Drawing.Font)
        Me.TextCaption.ForeColor = TextColor
        AddTextBoxToRapidSpell(TextCaption)

        AddHandler TextCaption.GotFocus, AddressOf RichTextBoxGotFocus

        ' The right-to-left setting is applied before the RTF is loaded.
        Me.TextCaption.RightToLeft = RichTextUtilities.BooleanToRtl(MyGlobalVariables.IsRightToLeft)


        Me.TextCaption.Rtf = clsPictureItem.TextRtf1

        ' Without a stored picture, both image fields and the thumbnail are left as they were.
        If clsPictureItem.PictureImage IsNot Nothing Then
            Me.QuestionImage = ImageUtilities.GetClonedImage(clsPictureItem.PictureImage)
            Me.OriginalQuestionImage = ImageUtilities.GetClonedImage(clsPictureItem.OriginalPictureImage)
            ' The thumbnail is scaled from the original image to fit the picture box while keeping
            ' its proportions.
            Me.PictureBoxQuestion.Image = ImageUtilities.GetProportionalThumbnailImage(OriginalQuestionImage, Me.PictureBoxQuestion.Width, Me.PictureBoxQuestion.Height)
        End If
        Me.RadDropDownListAlignmentQuestion.Text = clsPictureItem.PictureAlignment

    End Sub

    Friend Overrides Sub SetTabIndexes()
        MyBase.SetTabIndexes()
    End Sub

    Friend Overrides Function GetAllTextBoxes() As TCollection(Of MyAytRichTextBox)

        Dim textboxCollection As New TCollection(Of MyAytRichTextBox)

        ' The caption is the only rich-text box this editor exposes.
        textboxCollection.Add(Me.TextCaption)

        Return textboxCollection

    End Function

    Friend Overrides Sub SetFocus()

        ' Clears any selection but keeps the caret where it was.
        Me.TextCaption.SelectionLength = 0
        Me.TextCaption.Focus()

    End Sub

    Private Sub RadButtonEditText_Click(sender As Object, e As EventArgs) Handles RadButtonEditText.Click
        EditRtfText(Me.TextCaption)
    End Sub
    Private Sub RadDropDownListAlignmentQuestion_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles RadDropDownListAlignmentQuestion.SelectedIndexChanged

        EventItemChanged()
    End Sub

    Private Sub ButtonPictureQuestion_Click(sender As Object, e As EventArgs) Handles ButtonPictureQuestion.Click
        EditPicture(Me.QuestionImage, Me.OriginalQuestionImage)
    End Sub

    Private Sub PictureBoxQuestion_DoubleClick(sender As Object, e As EventArgs) Handles PictureBoxQuestion.DoubleClick

        EditPicture(Me.QuestionImage, Me.OriginalQuestionImage)
    End Sub

    Public Overrides Sub ChangePictureAfterEdit(ByVal modifiedImage As Image, originalImage As Image)
        MyBase.ChangePictureAfterEdit(modifiedImage, originalImage)

        QuestionImage = modifiedImage
        OriginalQuestionImage = originalImage

        ' The old thumbnail is kept so it can be disposed after the picture box points at its
        ' replacement.
        Dim oldThumbnail As Image = Me.PictureBoxQuestion.Image
        If QuestionImage IsNot Nothing Then
            Me.PictureBoxQuestion.Image = ImageUtilities.GetProportionalThumbnailImage(OriginalQuestionImage, Me.PictureBoxQuestion.Width, Me.PictureBoxQuestion.Height)

        Else
            ' With no edited image, the picture box is cleared.
            PictureBoxQuestion.Image = Nothing
        End If
        If oldThumbnail IsNot Nothing Then oldThumbnail.Dispose()
        ' The change is reported only after both images and the thumbnail are updated.
        EventItemChanged()
    End Sub
End Class
