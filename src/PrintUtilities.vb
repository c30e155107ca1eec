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
        If String.IsNullOrEmpty(printerName) Then Return False
        Dim settings As New PrinterSettings With {.PrinterName = printerName}
        Return settings.IsValid
    End Function

End Module
