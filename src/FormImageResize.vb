' A form for picking a new pixel width and height for an image. The two numeric controls hold
' their starting values when the form loads, and those values are kept as the original size. When
' maintain aspect ratio is checked, editing one dimension recomputes the other from that original
' ratio and clamps it to the other control's range. A shared flag stops the two ValueChanged
' handlers from setting each other off. The caption help button and F1 both open the same help
' topic.
Imports Telerik.WinControls.UI

Public Class FormImageResize
    ''' <summary>
    ''' Starts True so that value changes raised during designer setup and Load are ignored; Load
    ''' clears it once the limits are adjusted.
    ''' </summary>
    Private m_blockNumericUpDownEvents As Boolean = True
    Private m_originalWidth As Integer
    Private m_originalHeight As Integer

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Set the default font to what is being used by Windows and Word for user forms
        Dim fontMessageBox = System.Drawing.SystemFonts.MessageBoxFont
        Me.Font = New Font(fontMessageBox.Name, 9, fontMessageBox.Style)
        ' The title keeps the same font family but uses 12 point, so it stands out above the 9
        ' point controls.
        LabelTitle1.Font = New Font(fontMessageBox.Name, 12, fontMessageBox.Style)

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub FormImageResize_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The values already in the controls at load time become the fixed reference ratio for
        ' every later recalculation.
        m_originalWidth = Convert.ToInt32(NumericUpDownWidth.Value)
        m_originalHeight = Convert.ToInt32(NumericUpDownHeight.Value)
        ' The smaller dimension's maximum is scaled down and the larger one's minimum is scaled
        ' up, so a proportional value stays inside its control. For example, with an 800x400
        ' original and limits of 2000 and 10, the height maximum becomes 1000 and the width
        ' minimum becomes 20. A square image leaves all limits unchanged.
        If m_originalWidth > m_originalHeight Then
            'Width is bigger.  Adjust height maximum value accordingly.
            NumericUpDownHeight.Maximum = GetProportionedHeight(NumericUpDownWidth.Maximum, m_originalWidth, m_originalHeight)
            'Adjust width minimum value accordingly.
            NumericUpDownWidth.Minimum = GetProportionedWidth(NumericUpDownHeight.Minimum, m_originalHeight, m_originalWidth)
        ElseIf m_originalHeight > m_originalWidth Then
            'Height is bigger.  Adjust width maximum value accordingly.
            NumericUpDownWidth.Maximum = GetProportionedWidth(NumericUpDownHeight.Maximum, m_originalHeight, m_originalWidth)
            'Adjust height minimum value accordingly.
            NumericUpDownHeight.Minimum = GetProportionedHeight(NumericUpDownWidth.Minimum, m_originalWidth, m_originalHeight)
        End If
        m_blockNumericUpDownEvents = False

        PrepareButtonsAndLabels()
    End Sub

    Private Sub PrepareButtonsAndLabels()
        AddScreenTipsAndShortcuts()
        GetScaledImages()
    End Sub

    Private Sub AddScreenTipsAndShortcuts()
        'Tooltips
        Dim screenTip As RadOffice2007ScreenTipElement = Nothing
        screenTip = New RadOffice2007ScreenTipElement
        screenTip.CaptionLabel.Text = "Adjust Image Size"
        screenTip.MainTextLabel.Text = "Set the exact width and/or height for the image. If maintain aspect ratio is checked, you need only adjust the width or the height and the value for the other dimension will be set automatically." & vbCrLf & vbCrLf & "Maximum width or height is 2000." & vbCrLf & "Minimum width or height is 10."
        screenTip.PrepareRadScreenTip(Me.Font)
        ' Attaching the tip to the title label shows it when the pointer hovers over the heading.
        LabelTitle1.LabelElement.ScreenTip = screenTip
    End Sub

    Private Sub GetScaledImages()
    End Sub

    Private Sub FormImageResize_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        'On context / question help, don't open any form
        e.Cancel = True

        'Open the HTML Help and display the appropriate topic
        Help.ShowHelp(Me, Application.StartupPath & RadFormWorkspace.HelpFile, "ImageResize.htm")
    End Sub

    Private Sub FormImageResize_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        'Open the HTML Help and display the appropriate topic
        Help.ShowHelp(Me, Application.StartupPath & RadFormWorkspace.HelpFile, "ImageResize.htm")
    End Sub

    Private Sub NumericUpDownWidth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownWidth.ValueChanged
        If m_blockNumericUpDownEvents Then
            Return
        End If
        If CheckBoxMaintainRatio.Checked Then
            Dim proportionedHeight As Integer = GetProportionedHeight(NumericUpDownWidth.Value, m_originalWidth, m_originalHeight)
            ' Setting the flag keeps the height handler from firing and recomputing the width,
            ' which could round it away from what the user entered.
            m_blockNumericUpDownEvents = True
            ' The proportioned value is clamped to the height control's current Minimum and
            ' Maximum before it is assigned.
            If proportionedHeight < NumericUpDownHeight.Minimum Then
                NumericUpDownHeight.Value = NumericUpDownHeight.Minimum
            ElseIf proportionedHeight > NumericUpDownHeight.Maximum Then
                NumericUpDownHeight.Value = NumericUpDownHeight.Maximum
            Else
                NumericUpDownHeight.Value = proportionedHeight
            End If
            NumericUpDownHeight.Refresh()
            m_blockNumericUpDownEvents = False
        End If
    End Sub

    Private Sub NumericUpDownHeight_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownHeight.ValueChanged
        If m_blockNumericUpDownEvents Then
            Return
        End If
        If CheckBoxMaintainRatio.Checked Then
            ' This mirrors the width handler in the other direction, using the original
            ' height-to-width ratio.
            Dim proportionedWidth As Integer = GetProportionedWidth(NumericUpDownHeight.Value, m_originalHeight, m_originalWidth)
            m_blockNumericUpDownEvents = True
            If proportionedWidth < NumericUpDownWidth.Minimum Then
                NumericUpDownWidth.Value = NumericUpDownWidth.Minimum
            ElseIf proportionedWidth > NumericUpDownWidth.Maximum Then
                NumericUpDownWidth.Value = NumericUpDownWidth.Maximum
            Else
                NumericUpDownWidth.Value = proportionedWidth
            End If
            NumericUpDownWidth.Refresh()
            m_blockNumericUpDownEvents = False
        End If
    End Sub

    ''' <summary>
    ''' The ratio is computed with floating-point division and stored as Decimal, and converting the
    ''' product to Integer rounds to the nearest value. For example, height 300 of original 600 with
    ''' width 800 gives ratio 0.5 and width 400. The original height must be nonzero, because a zero
    ''' divisor makes the ratio non-finite.
    ''' </summary>
    Private Shared Function GetProportionedWidth(ByVal newHeight As Integer, ByVal originalHeight As Integer, ByVal originalWidth As Integer) As Integer
        Dim ratio As Decimal = newHeight / originalHeight
        Dim proportionedWidth As Integer = originalWidth * ratio
        Return proportionedWidth
    End Function

    ''' <summary>
    ''' For example, width 333 of original 1000 with height 600 gives 199.8, which rounds to a
    ''' height of 200.
    ''' </summary>
    Private Shared Function GetProportionedHeight(ByVal newWidth As Integer, ByVal originalWidth As Integer, ByVal originalHeight As Integer) As Integer
        Dim ratio As Decimal = newWidth / originalWidth
        Dim proportionedHeight As Integer = originalHeight * ratio
        Return proportionedHeight
    End Function
End Class
