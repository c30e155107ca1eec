Imports Telerik.WinControls.UI
Imports ZallaLor.RalleFen.MyCollections

''' <summary>
''' Base of the question editors whose entries stand in rows below the question (list, statements,
''' checklist, matching, multi-part). Each row is one TableLayoutPanel in PanelItems with its
''' content lines and a 10 pixel gap below. Rows are only added or removed at the end, so row i is
''' entry i in every per-row collection of the derived editors.
''' </summary>
Public Class UQuestionItemRows
    Inherits UQuestionItem1

    Private m_arrayRows As New TCollection(Of TableLayoutPanel)
    ''' <summary>
    ''' The row picture being edited and its thumbnail box; Nothing while the question picture is
    ''' edited, so ChangePictureAfterEdit can tell the two apart.
    ''' </summary>
    Private m_editImage As MyImage
    Private m_editPictureBox As PictureBox

    ''' <summary>
    ''' Heights before scaling of the content lines of a row. Derived editors set it in their
    ''' constructor, before any row exists.
    ''' </summary>
    Protected LineHeights As Integer() = {60}

    Public Sub New()
        InitializeComponent()
        PanelItems.PanelElement.PanelBorder.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        PanelItems.BackColor = RadPanelBase.BackColor
    End Sub

    Public Overrides Sub PreLoad()
        MyBase.PreLoad()
        PanelItems.Width = RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
    End Sub

    Friend ReadOnly Property RowsCount As Integer
        Get
            Return m_arrayRows.Count
        End Get
    End Property

    ''' <summary>
    ''' Adds the derived editor's columns and controls to a new row.
    ''' </summary>
    Protected Overridable Sub AddRowControls(row As TableLayoutPanel)
    End Sub

    ''' <summary>
    ''' Takes the last row's entries out of the derived editor's collections; the base disposes the
    ''' row's controls.
    ''' </summary>
    Protected Overridable Sub RemoveRowControls(index As Integer)
    End Sub

    ''' <summary>
    ''' Stores the row count as the default for the next item of this kind.
    ''' </summary>
    Protected Overridable Sub SaveDefaultItemCount()
    End Sub

    ''' <summary>
    ''' Builds the rows on the first load only: one per stored entry, or the item's active count
    ''' when nothing is stored.
    ''' </summary>
    Protected Sub AddRowsForLoad(storedCount As Integer, activeCount As Integer)
        If m_arrayRows.Count > 0 Then Exit Sub
        For i As Integer = 1 To If(storedCount > 0, storedCount, activeCount)
            AddRow()
        Next
    End Sub

    Private Sub AddRow()
        Dim row As New TableLayoutPanel
        PanelItems.Controls.Add(row)
        row.Dock = DockStyle.Top
        ' Top-docked controls dock from the back of the z-order, so the new row lands below the rest.
        row.BringToFront()
        row.Padding = New Padding(0)
        row.RowCount = LineHeights.Length + 1
        For Each lineHeight As Integer In LineHeights
            row.RowStyles.Add(New RowStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(lineHeight)))
        Next
        row.RowStyles.Add(New RowStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(10)))
        row.Height = ScalingUtilities.ScaleInterfaceValue(LineHeights.Sum() + 10)
        m_arrayRows.Add(row)
        AddRowControls(row)

        PanelItems.Height += row.Height
        ButtonAdd.Top = PanelItems.Bottom
        ButtonRemove.Top = PanelItems.Bottom
        RowsChanged()
    End Sub

    ''' <summary>
    ''' Removes the last row. Its text boxes leave spell checking before the row is disposed.
    ''' </summary>
    Private Sub RemoveRow()
        Dim row As TableLayoutPanel = m_arrayRows(m_arrayRows.Count - 1)
        For Each box As MyAytRichTextBox In TextBoxesIn(row)
            RemoveHandler box.GotFocus, AddressOf RichTextBoxGotFocus
            RemoveTextBoxFromRapidSpell(box)
        Next
        RemoveRowControls(m_arrayRows.Count - 1)
        PanelItems.Controls.Remove(row)
        m_arrayRows.Remove(row)
        PanelItems.Height -= row.Height
        row.Dispose()

        ButtonAdd.Top = PanelItems.Bottom
        ButtonRemove.Top = PanelItems.Bottom
        RowsChanged()
    End Sub

    ''' <summary>
    ''' Renumbers the boxes, rebuilds the tab order and allows 1 to 26 rows.
    ''' </summary>
    Private Sub RowsChanged()
        ' Each box's Tag is its place in GetAllTextBoxes, which NavigateTextBoxes and the spell
        ' check rely on.
        Dim boxes As TCollection(Of MyAytRichTextBox) = GetAllTextBoxes()
        For i As Integer = 0 To boxes.Count - 1
            boxes(i).Tag = i
        Next
        Dim tabOrder As New TabOrderManager(Me)
        tabOrder.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)
        ButtonAdd.Enabled = m_arrayRows.Count < 26
        ButtonRemove.Enabled = m_arrayRows.Count > 1
    End Sub

    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click
        AddRow()
        RadPanelBase.ScrollControlIntoView(ButtonAdd)
        SaveDefaultItemCount()
        EventItemChanged()
    End Sub

    Private Sub ButtonRemove_Click(sender As Object, e As EventArgs) Handles ButtonRemove.Click
        ' At least one row always stays.
        If m_arrayRows.Count > 1 Then
            RemoveRow()
            SaveDefaultItemCount()
            EventItemChanged()
        End If
    End Sub

    ''' <summary>
    ''' The question box first, then the row boxes in row order and, within a row, left to right.
    ''' </summary>
    Friend Overrides Function GetAllTextBoxes() As TCollection(Of MyAytRichTextBox)
        Dim boxes As New TCollection(Of MyAytRichTextBox)
        boxes.Add(TextQuestion)
        For Each row As TableLayoutPanel In m_arrayRows
            For Each box As MyAytRichTextBox In TextBoxesIn(row)
                boxes.Add(box)
            Next
        Next
        Return boxes
    End Function

    Private Shared Iterator Function TextBoxesIn(parent As Control) As IEnumerable(Of MyAytRichTextBox)
        For Each child As Control In parent.Controls
            If TypeOf child Is MyAytRichTextBox Then
                Yield DirectCast(child, MyAytRichTextBox)
            Else
                For Each box As MyAytRichTextBox In TextBoxesIn(child)
                    Yield box
                Next
            End If
        Next
    End Function

#Region "Row controls"

    ''' <summary>
    ''' Adds the row's columns: a positive width is pixels before scaling, a negative one a percent
    ''' share of what is left (-100 is 100%).
    ''' </summary>
    Protected Shared Sub AddColumns(row As TableLayoutPanel, ParamArray widths() As Integer)
        row.ColumnCount = widths.Length
        For Each width As Integer In widths
            If width < 0 Then
                row.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, -width))
            Else
                row.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(width)))
            End If
        Next
    End Sub

    Protected Shared Function AddLabel(row As TableLayoutPanel, column As Integer, text As String, Optional line As Integer = 0) As RadLabel
        Dim label As New RadLabel
        label.Text = text
        label.AutoSize = True
        row.Controls.Add(label, column, line)
        Return label
    End Function

    ''' <summary>
    ''' A rich text box in its bordered panel at the column, with its text edit button in the next
    ''' column. Each box gets its own copy of the font.
    ''' </summary>
    Protected Function AddTextBox(row As TableLayoutPanel, column As Integer, textFont As Font, textColor As Color, Optional line As Integer = 0) As MyAytRichTextBox
        Dim panel As New MyRadPanel
        panel.Padding = New Padding(1)
        panel.BackColor = RadFormWorkspace.MyThemeColorGray1
        panel.PanelElement.PanelBorder.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        panel.Dock = DockStyle.Fill

        Dim box As New MyAytRichTextBox
        box.MaxLength = 500
        box.Multiline = True
        box.HideSelection = False
        box.DetectUrls = False
        box.AcceptsTab = True
        box.ScrollBars = RichTextBoxScrollBars.Vertical
        box.Dock = DockStyle.Fill
        box.BorderStyle = BorderStyle.None
        box.Font = CType(textFont.Clone, Font)
        box.ForeColor = textColor
        box.RightToLeft = RichTextUtilities.BooleanToRtl(MyGlobalVariables.IsRightToLeft)
        AddHandler box.GotFocus, AddressOf RichTextBoxGotFocus
        AddTextBoxToRapidSpell(box)
        panel.Controls.Add(box)
        row.Controls.Add(panel, column, line)

        Dim buttonTextEdit As MyRadButton = NewRowButton("NotebookEdit")
        AddHandler buttonTextEdit.Click, Sub(sender, e) EditRtfText(box)
        row.Controls.Add(buttonTextEdit, column + 1, line)
        Return box
    End Function

    ''' <summary>
    ''' A picture thumbnail at the column and its picture button in the next column; both open the
    ''' picture editor on image.
    ''' </summary>
    Protected Function AddPicture(row As TableLayoutPanel, column As Integer, image As MyImage, Optional line As Integer = 0) As PictureBox
        Dim panel As New MyRadPanel
        panel.Padding = New Padding(1)
        panel.Dock = DockStyle.Fill
        Dim pictureBox As New PictureBox
        pictureBox.SizeMode = PictureBoxSizeMode.Zoom
        pictureBox.Dock = DockStyle.Fill
        pictureBox.BackColor = Color.White
        AddHandler pictureBox.Click, Sub(sender, e) EditRowPicture(image, pictureBox)
        panel.Controls.Add(pictureBox)
        row.Controls.Add(panel, column, line)

        Dim buttonPicture As MyRadButton = NewRowButton("Image")
        AddHandler buttonPicture.Click, Sub(sender, e) EditRowPicture(image, pictureBox)
        row.Controls.Add(buttonPicture, column + 1, line)
        Return pictureBox
    End Function

    ''' <summary>
    ''' A toggle button showing offImage, or onImage while it is on; each toggle reports a change.
    ''' </summary>
    Protected Function AddToggleButton(row As TableLayoutPanel, column As Integer, offImage As String, onImage As String, caption As String, tip As String) As MyRadToggleButton
        Dim button As New MyRadToggleButton
        button.Size = New Size(ScalingUtilities.ScaleInterfaceValue(24), ScalingUtilities.ScaleInterfaceValue(24))
        button.ImageName = offImage
        button.ImageSize = 16
        Dim screenTip As New RadOffice2007ScreenTipElement
        screenTip.CaptionLabel.Text = caption
        screenTip.MainTextLabel.Text = tip
        RadExtensions.PrepareRadScreenTip(screenTip, Font)
        button.ButtonElement.ScreenTip = screenTip
        AddHandler button.ToggleStateChanged,
            Sub(sender, args)
                button.ImageName = If(button.IsChecked, onImage, offImage)
                ScaledImages.GetButtonElementScaledImage(button.ButtonElement, 16, button.ImageName)
                EventItemChanged()
            End Sub
        row.Controls.Add(button, column, 0)
        Return button
    End Function

    Private Shared Function NewRowButton(imageName As String) As MyRadButton
        Dim button As New MyRadButton
        button.Size = New Size(ScalingUtilities.ScaleInterfaceValue(24), ScalingUtilities.ScaleInterfaceValue(24))
        button.Dock = DockStyle.Bottom
        button.ImageName = imageName
        button.ImageSize = 16
        Return button
    End Function

#End Region

#Region "Loading and pictures"

    ''' <summary>
    ''' Loads the stored RTF, or the plain text when there is no RTF or the RTF cannot be read.
    ''' </summary>
    Friend Shared Sub LoadText(box As RichTextBox, rtf As String, text As String)
        If String.IsNullOrEmpty(rtf) Then
            box.Text = text
            Exit Sub
        End If
        Try
            MonoRichTextBox.SetRtf(box, rtf) ' through the base class Mono would read the final \par as one more line
        Catch ex As ArgumentException
            box.Text = text
        End Try
    End Sub

    ''' <summary>
    ''' Takes copies of a stored picture, so the editor and the item never share an image.
    ''' </summary>
    Protected Shared Sub LoadPicture(target As MyImage, pictureBox As PictureBox, image As Image, originalImage As Image)
        If image Is Nothing Then Exit Sub
        target.Image = ImageUtilities.GetClonedImage(image)
        target.OriginalImage = ImageUtilities.GetClonedImage(If(originalImage, image))
        ShowThumbnail(pictureBox, target)
    End Sub

    Protected Shared Sub ShowThumbnail(pictureBox As PictureBox, image As MyImage)
        If image.OriginalImage Is Nothing Then
            pictureBox.Image = Nothing
        Else
            pictureBox.Image = ImageUtilities.GetProportionalThumbnailImage(image.OriginalImage, pictureBox.Width, pictureBox.Height)
        End If
    End Sub

    Private Sub EditRowPicture(image As MyImage, pictureBox As PictureBox)
        m_editImage = image
        m_editPictureBox = pictureBox
        Try
            EditPicture(image.Image, image.OriginalImage)
        Finally
            m_editImage = Nothing
            m_editPictureBox = Nothing
        End Try
    End Sub

    Public Overrides Sub ChangePictureAfterEdit(modifiedImage As Image, originalImage As Image)
        If m_editImage Is Nothing Then
            MyBase.ChangePictureAfterEdit(modifiedImage, originalImage)
            Exit Sub
        End If
        m_editImage.Image = modifiedImage
        m_editImage.OriginalImage = originalImage
        ShowThumbnail(m_editPictureBox, m_editImage)
        EventItemChanged()
    End Sub

#End Region

End Class
