Imports Telerik.WinControls.UI
Imports System.Data.Common
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.Layouts
Imports ZallaLor.RalleFen.MyCollections


''' <summary>
''' Item that closes a question group; it has no settings beyond the base item's.
''' </summary>
Public Class UItemEndGroup
    Inherits UDesignItem

    Private m_blockOnSetValues As Boolean

    Public Sub New()
        ' Add any initialization after the InitializeComponent() call.
        InitializeComponent()
        '== Set item name
        ItemName = "End Group"
        RadLabelItemTitle.Text = "End Group"
        'Do the Tab Stops Across First
        Dim tabOrderManager As TabOrderManager = New TabOrderManager(Me)
        ' Run after InitializeComponent, since the tab order is built from the controls it
        ' creates.
        tabOrderManager.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)
    End Sub

    '== Preload resets things
    Public Overrides Sub PreLoad()
        MyBase.PreLoad()
        ' Subtract 32 scaled pixels, 16 per side, so the bracket keeps the designer's 16 pixel
        ' left offset and an equal right gap at any interface scale.
        RadPanelEndGroup.Width = RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
    End Sub


    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub


    '== This gives an item its data to display. It's reversed when you leave, GetValues
    Friend Overrides Sub SetValues(objDataItem As TestItem)
        MyBase.SetValues(objDataItem)

        Dim objItem As ItemEndGroup
        objItem = objDataItem

        m_blockOnSetValues = True
        m_blockOnSetValues = False
    End Sub


    Friend Overrides Function GetAllTextBoxes() As ZallaLor.RalleFen.MyCollections.TCollection(Of MyAytRichTextBox)
        Return MyBase.GetAllTextBoxes()
    End Function

    Private Sub CheckBoxColumn_CheckedChanged(sender As Object, e As EventArgs)
        If m_blockOnSetValues Then Exit Sub
        Me.EventUpdateItem()
    End Sub
End Class
