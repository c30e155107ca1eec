Imports System.Drawing.Printing

Public Module PrintUtilities

    ''' <summary>
    ''' True when at least one printer is installed.
    ''' </summary>
    Public Function PrinterInstalled() As Boolean
        Return PrinterSettings.InstalledPrinters.Count > 0
    End Function

    ''' <summary>
    ''' True when the name is that of a printer that can be used.
    ''' </summary>
    Public Function IsValidPrinter(ByVal printerName As String) As Boolean
        ' Mono fails on the name of a printer that is not installed.
        If String.IsNullOrEmpty(printerName) OrElse Not PrinterSettings.InstalledPrinters.Cast(Of String).Contains(printerName) Then Return False
        Dim settings As New PrinterSettings With {.PrinterName = printerName}
        Return settings.IsValid
    End Function

    ''' <summary>
    ''' Readies a printed page's Graphics for drawing in hundredths of an inch from the page corner,
    ''' or from the margins when the document asks for that. Mono's printer Graphics places text in
    ''' points but shapes in hundredths of an inch, ignores PageScale and OriginAtMargins, and keeps
    ''' its transform from page to page; points scaled by 0.72 put both in hundredths of an inch.
    ''' </summary>
    Public Sub PreparePrinterGraphics(ByVal e As PrintPageEventArgs, ByVal document As PrintDocument)
        e.Graphics.ResetTransform()
        e.Graphics.PageUnit = GraphicsUnit.Point
        e.Graphics.ScaleTransform(0.72F, 0.72F)
        If document.OriginAtMargins Then e.Graphics.TranslateTransform(e.MarginBounds.Left - e.PageSettings.HardMarginX, e.MarginBounds.Top - e.PageSettings.HardMarginY)
    End Sub

End Module
