' Provides the editor panel for a text-block test item, built on Telerik controls with one rich
' text box, TextBlock. The constructor sets the title and tab order and attaches a screen tip to
' the text label. SetValues copies font, color, direction, RTF content and the keep-together flag
' from the data item into the panel, and registers the box for spell checking. Changes to the
' checkbox raise the base item-changed event, and the edit button passes the box to EditRtfText.
Imports ZallaLor.RalleFen.MyCollections
Imports Telerik.WinControls.UI

Partial Public Class UItemTextBlock
    Inherits UTextItem

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        Me.ItemName = "Text Block"
        Me.RadLabelItemTitle.Text = "Text Block"
        ' Add any initialization after the InitializeComponent() call.
        Dim tabOrderManager As New TabOrderManager(Me)
        tabOrderManager.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)
        PrepareButtonsAndLabels()
    End Sub

    Public Overrides Sub PreLoad()
        MyBase.PreLoad()
        ' Takes the panel's usable width and subtracts a 32-unit margin, passed through
        ' ScaleInterfaceValue so the margin follows the interface scaling.
        TableLayoutPanel1.Width = Me.RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ScaledImages.GetLabelScaledImage(LabelTextBlockText, 16)
        Me.SetTabIndexes()
        ' Putting the selection start at TextLength with zero length places the caret after the
        ' last character, so typing continues at the end of the existing text.
        TextBlock.SelectionStart = TextBlock.TextLength
        TextBlock.SelectionLength = 0
        TextBlock.Focus()
    End Sub

    Private Sub PrepareButtonsAndLabels()
        AddScreenTipsAndShortcuts()
    End Sub

    Private Sub AddScreenTipsAndShortcuts()
        Dim screenTip1 As RadOffice2007ScreenTipElement = Nothing
        'Populate screen tip
        screenTip1 = New RadOffice2007ScreenTipElement()
        screenTip1.CaptionLabel.Text = "Text"
        screenTip1.MainTextLabel.Text = "Text blocks can be added anywhere in the test document but will not appear on the answer sheet. " & vbCrLf &
                                            vbCrLf &
                                            "Tip: To hide text on the test document but show in the solution, wrap the text in double curly braces. Example: {{chapter 7}}. " & vbCrLf &
                                            vbCrLf &
                                            "An editor is available to make adding hidden text easier and can be accessed from the right-click context menu or using the keyboard shortcut (Ctrl+H)."
        screenTip1.PrepareRadScreenTip(Me.Font)
        LabelTextBlockText.LabelElement.ScreenTip = screenTip1
    End Sub

    Friend Overrides Sub SetValues(objDataItem As TestItem)
        MyBase.SetValues(objDataItem)

        Dim itemTextBlock As ItemTextBlock = DirectCast(objDataItem, ItemTextBlock)

        ' The font is cloned, so the box gets its own Font instance rather than sharing the
        ' TextFont object.
        TextBlock.Font = CType(TextFont.Clone, Font)
        TextBlock.ForeColor = TextColor
        AddTextBoxToRapidSpell(TextBlock)
        AddHandler TextBlock.GotFocus, AddressOf RichTextBoxGotFocus
        TextBlock.RightToLeft = RichTextUtilities.BooleanToRtl(MyGlobalVariables.IsRightToLeft)
        TextBlock.Rtf = itemTextBlock.TextRtf1
        CheckBoxKeepTogether.Checked = objDataItem.KeepTogether
    End Sub

    Friend Overrides Sub SetTabIndexes()
        MyBase.SetTabIndexes()
    End Sub

    ''' <summary>
    ''' Builds a new collection on each call holding only TextBlock, the panel's single editable
    ''' box.
    ''' </summary>
    Friend Overrides Function GetAllTextBoxes() As TCollection(Of MyAytRichTextBox)
        Dim Collection As New TCollection(Of MyAytRichTextBox)
        Collection.Add(TextBlock)
        Return Collection
    End Function

    Friend Overrides Sub SetFocus()
        TextBlock.Focus()
        ' Unlike the Load handler, which puts the caret at the end, this puts it at the very start
        ' with nothing selected.
        TextBlock.Select(0, 0)

    End Sub

    ''' <summary>
    ''' Despite its name, this handles CheckStateChanged, so any change in the box's state marks the
    ''' item as changed.
    ''' </summary>
    Private Sub CheckBoxKeepTogether_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxKeepTogether.CheckStateChanged
        Me.EventItemChanged()
    End Sub

    Private Sub RadButtonEditText_Click(sender As Object, e As EventArgs) Handles RadButtonEditText.Click
        EditRtfText(TextBlock)
    End Sub
End Class
