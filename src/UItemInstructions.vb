' Provides the editing panel for an instructions test item: a single rich text box for the
' instruction text and a keep-together check box. The constructor sets the item kind, name and
' title, orders tabbing across first, and attaches the help screen tip. SetValues copies a stored
' ItemInstructions into the controls, and Load then puts the caret at the end of that text.
' Changes to the check box are reported through EventItemChanged, and the edit button opens the
' stored text in EditRtfText.
Imports Telerik.WinControls.UI

Public Class UItemInstructions
    Inherits UTextItem

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Kind = "Text"
        ItemName = "Instructions"
        Me.RadLabelItemTitle.Text = "Instructions"
        Dim tabOrderMan As New TabOrderManager(Me)
        tabOrderMan.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)

        PrepareButtonsAndLabels()
    End Sub

    Public Overrides Sub PreLoad()
        MyBase.PreLoad()
        ' The table fills the panel's display width, less a scaled 32-unit margin.
        Me.TableLayoutPanel1.Width = Me.RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        SetTabIndexes()
        ' The caret goes after the last character with nothing selected, so typing adds to the
        ' existing text.
        TextInstructions.SelectionStart = TextInstructions.TextLength
        TextInstructions.SelectionLength = 0
        TextInstructions.Focus()
    End Sub

    Private Sub PrepareButtonsAndLabels()
        AddScreenTipsAndShortcuts()
        GetScaledImages()
    End Sub

    Private Sub AddScreenTipsAndShortcuts()
        Dim screenTip As Telerik.WinControls.UI.RadOffice2007ScreenTipElement = Nothing
        screenTip = New RadOffice2007ScreenTipElement
        screenTip.CaptionLabel.Text = "Text"
        screenTip.MainTextLabel.Text = "Add the text for your instructions. " & vbNewLine & vbNewLine &
            "Tip: To hide text on the test document but show in the solution, wrap the text in double curly braces. Example: {{chapter 7}}. " + vbNewLine + vbNewLine +
            "An editor is available to make adding hidden text easier and can be accessed from the right-click context menu or using the keyboard shortcut (Ctrl+H)."

        RadExtensions.PrepareRadScreenTip(screenTip, Me.Font)
        LabelInstructionsText.LabelElement.ScreenTip = screenTip
    End Sub

    Private Sub RadLabels_ScreenTipNeeded(ByVal sender As Object, ByVal e As Telerik.WinControls.ScreenTipNeededEventArgs) Handles LabelInstructionsText.ScreenTipNeeded
    End Sub

    Private Sub GetScaledImages()

    End Sub

    Friend Overrides Sub SetValues(ByVal objDataItem As TestItem)
        ' The base values, including TextFont and TextColor, are applied first, because the text
        ' box styling below reads them.
        MyBase.SetValues(objDataItem)

        ' CType throws if the item passed in is not an ItemInstructions.
        Dim textItem As ItemInstructions = CType(objDataItem, ItemInstructions)

        ' The text box gets its own copy of the font rather than the TextFont object itself.
        TextInstructions.Font = TextFont.Clone
        TextInstructions.ForeColor = TextColor

        AddTextBoxToRapidSpell(TextInstructions)
        AddHandler TextInstructions.GotFocus, AddressOf RichTextBoxGotFocus

        ' Direction is set before the RTF is loaded, so the loaded text is laid out with it
        ' already in place.
        TextInstructions.RightToLeft = RichTextUtilities.BooleanToRtl(MyGlobalVariables.IsRightToLeft)
        TextInstructions.Rtf = textItem.TextRtf1

        CheckBoxKeepTogether.Checked = textItem.KeepTogether
    End Sub

    Friend Overrides Sub SetTabIndexes()
        MyBase.SetTabIndexes()
    End Sub

    Friend Overrides Function GetAllTextBoxes() As MyCollections.TCollection(Of MyAytRichTextBox)
        Dim allTextBoxes As MyCollections.TCollection(Of MyAytRichTextBox) = New MyCollections.TCollection(Of MyAytRichTextBox)
        ' This panel has only the one rich text box.
        allTextBoxes.Add(TextInstructions)
        Return allTextBoxes
    End Function

    Friend Overrides Sub SetFocus()
        TextInstructions.SelectionLength = 0
        TextInstructions.Focus()
    End Sub

    ''' <summary>
    ''' This handler runs on every CheckStateChanged event.
    ''' </summary>
    Private Sub CheckBoxKeepTogether_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxKeepTogether.CheckStateChanged
        EventItemChanged()
    End Sub

    Private Sub RadButtonEditText_Click(sender As Object, e As EventArgs) Handles RadButtonEditText.Click
        EditRtfText(TextInstructions)
    End Sub

End Class
