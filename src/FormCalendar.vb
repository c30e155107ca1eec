Public Class FormCalendar
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim messageFont As Font = SystemFonts.MessageBoxFont
        ' Uses the system message box font at a fixed 9 points, in place of the designer's font.
        Me.Font = New Font(messageFont.Name, 9.0!, messageFont.Style)
    End Sub
End Class
