Imports Telerik.WinControls.UI


Public Class UItemSpacing

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        'any app-specific initialization here

        'set the data object name
        ItemName = "Spacing"
        RadLabelItemTitle.Text = "Spacing"


        ' Runs after InitializeComponent so the controls exist when the tab order is set.
        Dim tabOrderManager As New TabOrderManager(Me)
        tabOrderManager.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)

        ' Add any initialization after the InitializeComponent() call.
        'this should be done with all forms that use correctly sized images
        ScaledImages.GetLabelScaledImage(LabelX1, 16)
    End Sub

    Public Overrides Sub PreLoad()
        MyBase.PreLoad()
        ' Subtracts a scaled 16-pixel margin on each side to match the panel's left edge at 16.
        ' For example, a 500-pixel display width at 100% scaling gives a 468-pixel panel.
        PanelSpacing.Width = MyBase.RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32) ' Take out the margins 16 times TWO margins each side
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        'buttons and labels, etc.
        PrepareButtonsAndLabels()
    End Sub

    Private Sub PrepareButtonsAndLabels()

        'add screen tips to buttons and labels
        AddScreenTipsAndShortcuts()

        'get the scaled images for all components defined in GetScaledImages
        GetScaledImages()

    End Sub

    Private Sub AddScreenTipsAndShortcuts()

        Dim screentip As RadOffice2007ScreenTipElement = Nothing

        'spacing
        screentip = New RadOffice2007ScreenTipElement
        screentip.CaptionLabel.Text = "Spacing"
        ' The 1 to 400 range here must match the spin editor's Minimum and Maximum.
        screentip.MainTextLabel.Text = "Sets the vertical spacing in 100ths of an inch (25 = 1/4 inch, 40 = 1 cm). Valid range is 1 to 400."

        screentip.PrepareRadScreenTip(Font)
        LabelX1.LabelElement.ScreenTip = screentip


    End Sub


    Private Sub GetScaledImages()
    End Sub

    ''' <summary>
    ''' CType throws if the item is not an ItemSpacing. Setting Value raises ValueChanged when the
    ''' value differs, so loading an item can report a change.
    ''' </summary>
    Friend Overrides Sub SetValues(ByVal objDataItem As TestItem)

        'set this module level object so it can be used in any sub or function in this module
        MyBase.SetValues(objDataItem)

        'typecast the data object for this form type
        Dim myPageObject As ItemSpacing = CType(objDataItem, ItemSpacing)

        'set the form data from the data object
        IntegerInputSpacing.Value = myPageObject.Height

    End Sub

    Private Sub IntegerInputSpacing_ValueChanged(sender As Object, e As EventArgs) Handles IntegerInputSpacing.ValueChanged

        EventItemChanged()
    End Sub

End Class
