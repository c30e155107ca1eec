' Provides the editor panel for a diagram item, which holds two image pairs: the main diagram and
' its key. Each pair has a working image and an original image. SetValues copies clones of both
' pairs from the data item and shows thumbnails drawn from the originals. The button and
' double-click handlers store which pair is being edited in m_imageEdit before calling
' EditPicture. ChangePictureAfterEdit reads that value to decide which pair and thumbnail to
' replace. Each handled change ends with EventItemChanged.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports ZallaLor.RalleFen.MyCollections

Public Class UItemDiagram

#Region "Properties"

    ''' <summary>
    ''' Selects the pair that ChangePictureAfterEdit updates: 1 is the diagram, 2 is the key, and 0
    ''' defers to the base class. Handlers set it just before EditPicture, and it returns to 0 after
    ''' a handled edit.
    ''' </summary>
    Private m_imageEdit As Integer
    Private _imageDiagram As Image
    Public Property ImageDiagram() As Image
        Get
            Return _imageDiagram
        End Get
        Set(ByVal value As Image)
            _imageDiagram = value

        End Set
    End Property
    ''' <summary>
    ''' Thumbnails are always built from this original, not from the working ImageDiagram, so the
    ''' preview ignores the edited version.
    ''' </summary>
    Private _originalImageDiagram As Image
    Public Property OriginalImageDiagram() As Image
        Get
            Return _originalImageDiagram
        End Get
        Set(ByVal value As Image)
            _originalImageDiagram = value
        End Set
    End Property

    Private _imageDiagramKey As Image
    Public Property ImageDiagramKey() As Image
        Get
            Return _imageDiagramKey
        End Get
        Set(ByVal value As Image)
            _imageDiagramKey = value
        End Set
    End Property
    Private _originalImageDiagramKey As Image
    Public Property OriginalImageDiagramKey() As Image
        Get
            Return _originalImageDiagramKey
        End Get
        Set(ByVal value As Image)
            _originalImageDiagramKey = value
        End Set
    End Property


#End Region

#Region "Initialization"


    ''' <summary>
    ''' Captions and tab order are set after InitializeComponent because they touch controls that
    ''' the designer creates.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        ItemName = "Diagram"
        RadLabelItemTitle.Text = "Diagram"

        'make the appropriate tab order
        Dim tabMgr As New TabOrderManager(Me)
        tabMgr.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)

    End Sub


    ''' <summary>
    ''' Runs at form load, so screen tips and scaled images are applied once the controls exist.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PrepareButtonsAndLabels()

    End Sub

    Private Sub PrepareButtonsAndLabels()

        AddScreenTipsAndShortcuts()

        GetScaledImages()

    End Sub


    ''' <summary>
    ''' Only the border checkbox gets a screen tip. PrepareRadScreenTip receives the panel font so
    ''' the tip text matches the panel.
    ''' </summary>
    Private Sub AddScreenTipsAndShortcuts()

        Dim screenTip As RadOffice2007ScreenTipElement = Nothing

        screenTip = New RadOffice2007ScreenTipElement()
        screenTip.CaptionLabel.Text = "Add Border if No Image"
        screenTip.MainTextLabel.Text = "Check to add a blank bordered frame in place of an actual diagram image. The border size is based on the diagram KEY image which must exist."
        screenTip.PrepareRadScreenTip(Me.Font)
        Me.CheckBoxBorder.ButtonElement.ScreenTip = screenTip

    End Sub

    Private Sub GetScaledImages()

        ' All three controls ask ScaledImages for the same size argument, 16.
        ScaledImages.GetButtonScaledImage(ButtonDiagram, 16)
        ScaledImages.GetButtonScaledImage(ButtonDiagramKey, 16)

        ScaledImages.GetCheckBoxScaledImage(CheckBoxBorder, 16)

    End Sub

    ''' <summary>
    ''' The base values are set first. The item is then treated as an ItemDiagram, and the fields
    ''' specific to diagrams are copied onto the controls.
    ''' </summary>
    Friend Overrides Sub SetValues(ByVal objDataItem As TestItem)
        MyBase.SetValues(objDataItem)

        'set the values of the UI for each type of item
        Dim objItem As ItemDiagram
        objItem = objDataItem

        ' The original is read only when the working image exists. With no diagram image, the
        ' properties and thumbnail keep whatever they held before.
        If (objItem.ImageDiagram IsNot Nothing) Then

            ' Both images are cloned, so edits in the panel do not change the data item's images
            ' until they are saved elsewhere.
            ImageDiagram = ImageUtilities.GetClonedImage(objItem.ImageDiagram)
            OriginalImageDiagram = ImageUtilities.GetClonedImage(objItem.OriginalImageDiagram)

            ' The thumbnail is scaled proportionally to the picture box's current size. A null
            ' original leaves the box unchanged.
            If (OriginalImageDiagram IsNot Nothing) Then
                PictureBoxDiagram.Image = ImageUtilities.GetProportionalThumbnailImage(OriginalImageDiagram, PictureBoxDiagram.Width, PictureBoxDiagram.Height)
            End If

        End If

        If (objItem.ImageDiagramKey IsNot Nothing) Then

            ImageDiagramKey = ImageUtilities.GetClonedImage(objItem.ImageDiagramKey)
            OriginalImageDiagramKey = ImageUtilities.GetClonedImage(objItem.OriginalImageDiagramKey)

            If (OriginalImageDiagramKey IsNot Nothing) Then
                PictureBoxDiagramKey.Image = ImageUtilities.GetProportionalThumbnailImage(OriginalImageDiagramKey, PictureBoxDiagramKey.Width, PictureBoxDiagramKey.Height)
            End If

        End If

        QuestionNumber = objItem.QuestionNumber
        RadCheckBoxKeepTogether.Checked = objItem.KeepTogether

        ' Alignment is set through the list's Text, so the stored value must match one of its
        ' items' text.
        RadDropDownListAlignmentDiagram.Text = objItem.DiagramAlignment

        CheckBoxBorder.Checked = objItem.Border

    End Sub

    ''' <summary>
    ''' Only the question text box is returned, because a diagram item has no other rich text
    ''' fields.
    ''' </summary>
    Friend Overrides Function GetAllTextBoxes() As TCollection(Of MyAytRichTextBox)

        Dim allTextBoxes As New MyCollections.TCollection(Of MyAytRichTextBox)

        allTextBoxes.Add(TextQuestion)

        Return allTextBoxes

    End Function

#End Region


#Region "Event handlers"

    ''' <summary>
    ''' Double-clicking the thumbnail and clicking the button both lead to the same edit of the
    ''' diagram pair.
    ''' </summary>
    Private Sub PictureBoxDiagram_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxDiagram.DoubleClick
        'not for over ride in picture class
        m_imageEdit = 1
        EditPicture(ImageDiagram, OriginalImageDiagram)

    End Sub
    Private Sub PictureBoxDiagramKey_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxDiagramKey.DoubleClick
        'not for over ride in picture class
        m_imageEdit = 2
        EditPicture(ImageDiagramKey, OriginalImageDiagramKey)
    End Sub

    Private Sub ButtonDiagram_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDiagram.Click
        m_imageEdit = 1
        EditPicture(ImageDiagram, OriginalImageDiagram)
    End Sub
    Private Sub ButtonDiagramKey_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDiagramKey.Click
        m_imageEdit = 2
        EditPicture(ImageDiagramKey, OriginalImageDiagramKey)
    End Sub

    ''' <summary>
    ''' With m_imageEdit at 0, the edit did not come from this panel's diagram or key controls, so
    ''' the base class handles it. Otherwise both the modified image and the original of the chosen
    ''' pair are replaced.
    ''' </summary>
    Public Overrides Sub ChangePictureAfterEdit(modifiedImage As Image, originalImage As Image)

        If (m_imageEdit = 0) Then
            MyBase.ChangePictureAfterEdit(modifiedImage, originalImage)
        Else
            If (m_imageEdit = 1) Then
                ImageDiagram = modifiedImage
                OriginalImageDiagram = originalImage

                ' The old thumbnail is disposed only after the box shows its replacement, so the
                ' box never displays a disposed image. A null original clears the box.
                Dim oldThumbnail As Image = PictureBoxDiagram.Image
                If (OriginalImageDiagram IsNot Nothing) Then
                    PictureBoxDiagram.Image = ImageUtilities.GetProportionalThumbnailImage(OriginalImageDiagram, PictureBoxDiagram.Width, PictureBoxDiagram.Height)
                Else
                    PictureBoxDiagram.Image = Nothing
                End If
                If oldThumbnail IsNot Nothing Then oldThumbnail.Dispose()
            ElseIf (m_imageEdit = 2) Then
                ImageDiagramKey = modifiedImage
                OriginalImageDiagramKey = originalImage

                Dim oldThumbnail As Image = PictureBoxDiagramKey.Image
                If (OriginalImageDiagramKey IsNot Nothing) Then
                    PictureBoxDiagramKey.Image = ImageUtilities.GetProportionalThumbnailImage(OriginalImageDiagramKey, PictureBoxDiagramKey.Width, PictureBoxDiagramKey.Height)
                Else
                    PictureBoxDiagramKey.Image = Nothing
                End If
                If oldThumbnail IsNot Nothing Then oldThumbnail.Dispose()
            End If

            ' The change is raised for both pairs. Resetting the value to 0 sends any later call
            ' without a new selection back to the base class.
            EventItemChanged()
            m_imageEdit = 0
        End If

    End Sub

    Private Sub ComboBoxAlignmentQuestion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        EventItemChanged()

    End Sub

    Private Sub CheckBoxKeepTogether_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        EventItemChanged()
    End Sub

    ''' <summary>
    ''' This handler is tied to CheckStateChanged, so any change in check state marks the item as
    ''' changed.
    ''' </summary>
    Private Sub CheckBoxBorder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxBorder.CheckStateChanged
        EventItemChanged()

    End Sub

#End Region

End Class
