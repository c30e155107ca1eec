Imports Telerik.WinControls.UI

''' <summary>
''' A ribbon button that can look disabled while it stays clickable, so its screen tip still shows.
''' The Click handlers check IsEnabled. While IsEnabled is False the button shows DisabledImage, or
''' a greyed copy of its image when there is none, and grey text; EnabledImage, when set, is the
''' image it shows again once enabled.
''' </summary>
Public Class MyRibbonButtonElement
    Inherits RadButtonElement

    Private m_isEnabled As Boolean = True
    Private m_shownImage As Image
    Private m_shownForeColor As Color

    Public Property EnabledImage As Image
    Public Property DisabledImage As Image

    Public Property IsEnabled As Boolean
        Get
            Return m_isEnabled
        End Get
        Set(value As Boolean)
            If value = m_isEnabled Then Exit Property
            m_isEnabled = value
            If value Then
                Image = If(EnabledImage, m_shownImage)
                ForeColor = m_shownForeColor
            Else
                m_shownImage = Image
                m_shownForeColor = ForeColor
                If DisabledImage IsNot Nothing Then
                    Image = DisabledImage
                ElseIf Image IsNot Nothing Then
                    Image = ToolStripRenderer.CreateDisabledImage(Image)
                End If
                ForeColor = SystemColors.GrayText
            End If
        End Set
    End Property
End Class
