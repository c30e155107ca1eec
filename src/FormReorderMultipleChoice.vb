''' <summary>
''' Asks before the answers of every multiple-choice item are reordered: OK lets the design view
''' put each item's unlocked key answers first and its other unlocked answers after them.
''' </summary>
Public Class FormReorderMultipleChoice

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        Dim messageFont As Font = SystemFonts.MessageBoxFont
        Me.Font = New Font(messageFont.Name, 9.0!, messageFont.Style)
    End Sub

End Class
