Imports System.Runtime.CompilerServices
Imports Telerik.WinControls.UI

''' <summary>
''' Helpers for the screen tips. PrepareRadScreenTip must run after the caption and the main text
''' are filled in, because it sizes the tip to them.
''' </summary>
Public Module RadExtensions

    ''' <summary>
    ''' Gives the tip the font (bold for the caption) and a width limit of 300 scaled pixels, and
    ''' sizes it to its caption and wrapped main text.
    ''' </summary>
    <Extension()>
    Public Sub PrepareRadScreenTip(ByVal screenTip As RadOffice2007ScreenTipElement, ByVal font As Font)
        Dim maxWidth As Integer = ScalingUtilities.ScaleInterfaceValue(300)
        screenTip.Font = font
        screenTip.CaptionLabel.Font = New Font(font, FontStyle.Bold)
        screenTip.MainTextLabel.Font = font
        screenTip.MainTextLabel.TextWrap = True
        screenTip.EnableCustomSize = True
        screenTip.MaxSize = New Size(maxWidth, 0)

        Dim captionSize As Size = TextRenderer.MeasureText(screenTip.CaptionLabel.Text, screenTip.CaptionLabel.Font, New Size(maxWidth, 0), TextFormatFlags.WordBreak)
        Dim textSize As Size = TextRenderer.MeasureText(screenTip.MainTextLabel.Text, font, New Size(maxWidth, 0), TextFormatFlags.WordBreak)
        screenTip.Size = New Size(Math.Max(captionSize.Width, textSize.Width), captionSize.Height + textSize.Height)
    End Sub

End Module
