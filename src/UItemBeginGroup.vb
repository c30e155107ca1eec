Imports Telerik.WinControls.UI
''' <summary>
''' Edits the three randomization flags of an ItemBeginGroup, loading them from the data item in
''' SetValues and pushing each user change back through EventUpdateItem.
''' </summary>
Public Class UItemBeginGroup
    Inherits UDesignItem
    ' The dropped item on the design grid expects some
    ' user controls common to all item types. These are defined in the base
    ' class UDesignItem. Each specific item type user control should subclass
    ' from UDesignItem, so as to automatically inherit this 'common' behaviour.

#Region "Declarations"
    ' This flag is used to block events when setting the values of the
    ' data controls.
    Private m_blockOnSetValues As Boolean
#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because the title label, tab order and screen tips all
    ''' work on controls it creates.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' ItemName and the visible title get the same text, so the item is labelled the same in
        ' both places.
        Me.ItemName = "Begin Group"
        RadLabelItemTitle.Text = "Begin Group"
        'set buttons and labels
        Dim objManager As New TabOrderManager(Me) 'Set the tab order.
        ' The tab order is computed from the controls present at this point, so controls added
        ' after construction are not covered by it.
        objManager.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)
        PrepareButtonsAndLabels()
    End Sub

    Public Overrides Sub PreLoad()
        MyBase.PreLoad()
        ' Runs after the base PreLoad so the base panel's layout is in place before its
        ' DisplayRectangle is read; the group panel fills that width less a margin of 32 units
        ' passed through the interface scaling.
        Me.RadPanelBeginGroup.Width = Me.RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub PrepareButtonsAndLabels()
        AddScreenTipsAndShortcuts()
        GetScaledImages()
    End Sub

    ''' <summary>
    ''' Attaches one screen tip to each of the four labels; a new element is built for every label
    ''' rather than one being shared.
    ''' </summary>
    Private Sub AddScreenTipsAndShortcuts()
        Dim screenTip As RadOffice2007ScreenTipElement = Nothing

        screenTip = New RadOffice2007ScreenTipElement
        screenTip.CaptionLabel.Text = "Begin Group"
        screenTip.MainTextLabel.Text = "Use grouping to control randomization for groups of items. Enclose each group with a Begin Group and an End Group." &
            ControlChars.NewLine & ControlChars.NewLine &
            "Items will be randomized within each group based on randomization options that have been set for that group in the Begin Group item." &
            ControlChars.NewLine & ControlChars.NewLine &
            "Regardless of options set, items within groups will never be randomized out of the group."
        ' Each tip is prepared with this control's font, so tip text follows the same font as the
        ' rest of the item.
        PrepareRadScreenTip(screenTip, Me.Font)
        Me.MyRadLabel1.LabelElement.ScreenTip = screenTip

        screenTip = New RadOffice2007ScreenTipElement
        screenTip.CaptionLabel.Text = "Do Not Randomize Questions"
        screenTip.MainTextLabel.Text = "If checked, question position is not randomized within the group."
        PrepareRadScreenTip(screenTip, Me.Font)
        Me.MyRadLabel2.LabelElement.ScreenTip = screenTip

        screenTip = New RadOffice2007ScreenTipElement
        screenTip.CaptionLabel.Text = "Do Not Randomize Question Elements"
        screenTip.MainTextLabel.Text = "If checked, question elements are not randomized for questions within the group."
        PrepareRadScreenTip(screenTip, Me.Font)
        Me.MyRadLabel3.LabelElement.ScreenTip = screenTip

        screenTip = New RadOffice2007ScreenTipElement
        screenTip.CaptionLabel.Text = "Do Not Randomize Design Items"
        screenTip.MainTextLabel.Text = "If checked, design item position is not randomized within the group. "
        PrepareRadScreenTip(screenTip, Me.Font)
        Me.MyRadLabel4.LabelElement.ScreenTip = screenTip
    End Sub


    ''' <summary>
    ''' One handler serves all four labels; shortening the delay makes their tips appear almost as
    ''' soon as the pointer rests on a label.
    ''' </summary>
    Private Sub MyRadLabel_ScreenTipNeeded(sender As Object, e As Telerik.WinControls.ScreenTipNeededEventArgs) Handles MyRadLabel4.ScreenTipNeeded, MyRadLabel3.ScreenTipNeeded, MyRadLabel2.ScreenTipNeeded, MyRadLabel1.ScreenTipNeeded
        e.Delay = 1
    End Sub

    Private Sub GetScaledImages()
        Dim objCheckBox As RadCheckBox = Nothing
        ' Only direct children of RadPanelBase are visited, so check boxes nested inside another
        ' panel are not rescaled here.
        For Each ctl As Control In RadPanelBase.Controls
            'Get an image appropriate for the font size
            objCheckBox = TryCast(ctl, RadCheckBox)
            If objCheckBox IsNot Nothing Then
                ' Check boxes without an image are skipped, leaving them unchanged.
                If objCheckBox.Image IsNot Nothing Then
                    ScaledImages.GetCheckBoxScaledImage(objCheckBox, 16)
                End If
            End If
        Next
    End Sub

    Friend Overrides Sub SetValues(ByVal objDataItem As TestItem)
        'Called when user chooses a different item from the list of items in the datagrid
        'in the left overview panel.
        MyBase.SetValues(objDataItem)
        ' Precondition: objDataItem must actually be an ItemBeginGroup, otherwise this implicit
        ' conversion fails at run time.
        Dim objItemBeginGroup As ItemBeginGroup = objDataItem
        m_blockOnSetValues = True 'Disable events while we set values
        ' Setting Checked raises ToggleStateChanged; with the flag set, each handler returns
        ' before EventUpdateItem, so loading values is not treated as a user edit.
        Me.RadCheckBoxNoRandomizeQuestions.Checked = objItemBeginGroup.NoRandomizeQuestions
        Me.RadCheckBoxNoRandomizeDesignItems.Checked = objItemBeginGroup.NoRandomizeDesignItems
        Me.RadCheckBoxNoRandomizeQuestionElements.Checked = objItemBeginGroup.NoRandomizeQuestionElements

        m_blockOnSetValues = False
    End Sub

    Friend Overrides Function GetAllTextBoxes() As MyCollections.TCollection(Of MyAytRichTextBox)
        ' Adds no text boxes of its own and returns the base collection unchanged.
        Return MyBase.GetAllTextBoxes()
    End Function

    Private Sub CheckBoxColumn_CheckedChanged(sender As Object, e As EventArgs)
        If m_blockOnSetValues Then Exit Sub
        EventUpdateItem()
    End Sub

    ''' <summary>
    ''' Each of the three toggle handlers follows the same rule: ignore changes made while SetValues
    ''' runs, and otherwise report the edit through EventUpdateItem.
    ''' </summary>
    Private Sub RadCheckBoxNoRandomizeQuestions_ToggleStateChanged(sender As Object, args As StateChangedEventArgs) Handles RadCheckBoxNoRandomizeQuestions.ToggleStateChanged
        If m_blockOnSetValues Then Exit Sub
        EventUpdateItem()
    End Sub

    Private Sub RadCheckBoxNoRandomizeDesignItems_ToggleStateChanged(sender As Object, args As StateChangedEventArgs) Handles RadCheckBoxNoRandomizeDesignItems.ToggleStateChanged
        If m_blockOnSetValues Then Exit Sub
        EventUpdateItem()
    End Sub

    Private Sub RadCheckBoxNoRandomizeQuestionElements_ToggleStateChanged(sender As Object, args As StateChangedEventArgs) Handles RadCheckBoxNoRandomizeQuestionElements.ToggleStateChanged
        If m_blockOnSetValues Then Exit Sub
        EventUpdateItem()
    End Sub

End Class
